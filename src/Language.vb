Imports System.Text.Encoding
Imports System.Text

''' <summary>
''' Holds the message texts read from Language.txt. Load also writes control texts and layout
''' straight onto Form1, Form3, Form4, input and OsSelectorForm.
''' </summary>
Public Class language

    ''' <summary>
    ''' Every property below returns Nothing until Load has read its line. If Language.txt is
    ''' missing, none of them is ever set.
    ''' </summary>
    Public Property Password() As String
        Get
            ' The value comes from the 51st line of Language.txt. Load counts a skipped first line
            ' and the language-name line as the first two, so message texts begin at the third
            ' line.
            Return _Password_txt
        End Get
        Set(ByVal Value As String)
            ' The setter only replaces the stored text and never writes to Language.txt. A later
            ' Load call that reads the file overwrites whatever was set here.
            _Password_txt = Value
        End Set
    End Property
    ''' <summary>
    ''' Filled from the 3rd line of Language.txt, the first line after the two header lines.
    ''' </summary>
    Public Property connect_text() As String
        Get
            Return _connect_text
        End Get
        Set(ByVal Value As String)
            _connect_text = Value
        End Set
    End Property
    ''' <summary>
    ''' Filled from the 4th line of Language.txt.
    ''' </summary>
    Public Property reconnect_text() As String
        Get
            Return _reconnect_text
        End Get
        Set(ByVal Value As String)
            _reconnect_text = Value
        End Set
    End Property
    ''' <summary>
    ''' Filled from the 5th line of Language.txt.
    ''' </summary>
    Public Property disconnect_text() As String
        Get
            Return _disconnect_text
        End Get
        Set(ByVal Value As String)
            _disconnect_text = Value
        End Set
    End Property
    ''' <summary>
    ''' Filled from the 6th line of Language.txt.
    ''' </summary>
    Public Property pinnotfound_text() As String
        Get
            Return _pinnotfound_text
        End Get
        Set(ByVal Value As String)
            _pinnotfound_text = Value
        End Set
    End Property
    ''' <summary>
    ''' Filled from the 7th line, the last message before the file switches to control texts at the
    ''' 8th line. The backing field's name differs from the property name.
    ''' </summary>
    Public Property nodevice() As String
        Get
            Return _nodevice_text
        End Get
        Set(ByVal Value As String)
            _nodevice_text = Value
        End Set
    End Property
    Public Property InstallCOD() As String
        Get
            Return _installcod_text
        End Get
        Set(ByVal Value As String)
            _installcod_text = Value
        End Set
    End Property
    ''' <summary>
    ''' Filled from the 75th line. Its field is declared near the top, but in the file it comes
    ''' after BackupName, so file order and declaration order differ.
    ''' </summary>
    Public Property folderexists() As String
        Get
            Return _folderexists_text
        End Get
        Set(ByVal Value As String)
            _folderexists_text = Value
        End Set
    End Property
    ''' <summary>
    ''' Filled from the 76th line of Language.txt.
    ''' </summary>
    Public Property BackupCompleteText() As String
        Get
            Return _backupcomplete_text
        End Get
        Set(ByVal Value As String)
            _backupcomplete_text = Value
        End Set
    End Property
    ''' <summary>
    ''' Filled from the 53rd line of Language.txt.
    ''' </summary>
    Public Property ReadSysFirst() As String
        Get
            Return _readsysfirst_text
        End Get
        Set(ByVal Value As String)
            _readsysfirst_text = Value
        End Set
    End Property
    ''' <summary>
    ''' Filled from the 54th line of Language.txt.
    ''' </summary>
    Public Property CodExists() As String
        Get
            Return _codexists_text
        End Get
        Set(ByVal Value As String)
            _codexists_text = Value
        End Set
    End Property
    ''' <summary>
    ''' Filled from the 55th line of Language.txt.
    ''' </summary>
    Public Property SaveSuccess() As String
        Get
            Return _savesuccess_text
        End Get
        Set(ByVal Value As String)
            _savesuccess_text = Value
        End Set
    End Property
    ''' <summary>
    ''' Filled from the 56th line of Language.txt.
    ''' </summary>
    Public Property RemoveRead() As String
        Get
            Return _removeread_text
        End Get
        Set(ByVal Value As String)
            _removeread_text = Value
        End Set
    End Property
    ''' <summary>
    ''' Filled from the 57th line of Language.txt.
    ''' </summary>
    Public Property EraseSuccess() As String
        Get
            Return _erasesuccess_text
        End Get
        Set(ByVal Value As String)
            _erasesuccess_text = Value
        End Set
    End Property
    ''' <summary>
    ''' Filled from the 58th line of Language.txt.
    ''' </summary>
    Public Property ClearEL() As String
        Get
            Return _ClearEL_text
        End Get
        Set(ByVal Value As String)
            _ClearEL_text = Value
        End Set
    End Property
    ''' <summary>
    ''' Filled from the 59th line. The Form1.DumpPhone button gets its own text from the 23rd line,
    ''' so the two share a name but not a line.
    ''' </summary>
    Public Property DumpPhone() As String
        Get
            Return _DumpPhone_text
        End Get
        Set(ByVal Value As String)
            _DumpPhone_text = Value
        End Set
    End Property
    ''' <summary>
    ''' Filled from the 60th line of Language.txt.
    ''' </summary>
    Public Property TwentyMin() As String
        Get
            Return _TwentyMin_text
        End Get
        Set(ByVal Value As String)
            _TwentyMin_text = Value
        End Set
    End Property
    ''' <summary>
    ''' Filled from the 61st line of Language.txt.
    ''' </summary>
    Public Property Flash() As String
        Get
            Return _Flash_txt
        End Get
        Set(ByVal Value As String)
            _Flash_txt = Value
        End Set
    End Property
    ''' <summary>
    ''' Filled from the 62nd line of Language.txt.
    ''' </summary>
    Public Property DumpCompleted() As String
        Get
            Return _DumpCompleted_txt
        End Get
        Set(ByVal Value As String)
            _DumpCompleted_txt = Value
        End Set
    End Property
    ''' <summary>
    ''' Filled from the 63rd line of Language.txt.
    ''' </summary>
    Public Property ReadSave() As String
        Get
            Return _ReadSave_txt
        End Get
        Set(ByVal Value As String)
            _ReadSave_txt = Value
        End Set
    End Property
    ''' <summary>
    ''' Filled from the 64th line of Language.txt.
    ''' </summary>
    Public Property ELSave() As String
        Get
            Return _ELSave_txt
        End Get
        Set(ByVal Value As String)
            _ELSave_txt = Value
        End Set
    End Property
    ''' <summary>
    ''' Filled from the 65th line. Form1.InstallJADButton takes its label from the 20th line
    ''' instead.
    ''' </summary>
    Public Property InstallJAD() As String
        Get
            Return _InstallJAD_txt
        End Get
        Set(ByVal Value As String)
            _InstallJAD_txt = Value
        End Set
    End Property
    ''' <summary>
    ''' Filled from the 66th line of Language.txt.
    ''' </summary>
    Public Property InstallSuccess() As String
        Get
            Return _InstallSuccess_txt
        End Get
        Set(ByVal Value As String)
            _InstallSuccess_txt = Value
        End Set
    End Property
    ''' <summary>
    ''' Filled from the 67th line of Language.txt.
    ''' </summary>
    Public Property Reboot() As String
        Get
            Return _Reboot_txt
        End Get
        Set(ByVal Value As String)
            _Reboot_txt = Value
        End Set
    End Property
    ''' <summary>
    ''' Filled from the 68th line of Language.txt.
    ''' </summary>
    Public Property RestoreReboot() As String
        Get
            Return _RestoreReboot_txt
        End Get
        Set(ByVal Value As String)
            _RestoreReboot_txt = Value
        End Set
    End Property
    ''' <summary>
    ''' Filled from the 69th line of Language.txt.
    ''' </summary>
    Public Property JADInfo() As String
        Get
            Return _JADInfo_txt
        End Get
        Set(ByVal Value As String)
            _JADInfo_txt = Value
        End Set
    End Property
    ''' <summary>
    ''' Filled from the 70th line of Language.txt.
    ''' </summary>
    Public Property JADCreated() As String
        Get
            Return _JADCreated_txt
        End Get
        Set(ByVal Value As String)
            _JADCreated_txt = Value
        End Set
    End Property
    ''' <summary>
    ''' Filled from the 71st line of Language.txt.
    ''' </summary>
    Public Property NoJADCreated() As String
        Get
            Return _NoJADCreated_txt
        End Get
        Set(ByVal Value As String)
            _NoJADCreated_txt = Value
        End Set
    End Property
    ''' <summary>
    ''' Filled from the 72nd line of Language.txt.
    ''' </summary>
    Public Property NoUpdate() As String
        Get
            Return _NoUpdate_txt
        End Get
        Set(ByVal Value As String)
            _NoUpdate_txt = Value
        End Set
    End Property
    ''' <summary>
    ''' Filled from the 73rd line of Language.txt.
    ''' </summary>
    Public Property Update() As String
        Get
            Return _Update_txt
        End Get
        Set(ByVal Value As String)
            _Update_txt = Value
        End Set
    End Property
    ''' <summary>
    ''' Filled from the 74th line, just before the two lines that feed folderexists and
    ''' BackupCompleteText.
    ''' </summary>
    Public Property BackupName() As String
        Get
            Return _BackupName_txt
        End Get
        Set(ByVal Value As String)
            _BackupName_txt = Value
        End Set
    End Property
    ''' <summary>
    ''' Filled from the 77th line of Language.txt.
    ''' </summary>
    Public Property PicSaved() As String
        Get
            Return _PicSaved_txt
        End Get
        Set(ByVal Value As String)
            _PicSaved_txt = Value
        End Set
    End Property
    ''' <summary>
    ''' Filled from the 78th line of Language.txt.
    ''' </summary>
    Public Property ClipBoard() As String
        Get
            Return _ClipBoard_txt
        End Get
        Set(ByVal Value As String)
            _ClipBoard_txt = Value
        End Set
    End Property
    Public Property NoOsText() As String
        Get
            Return _NoOS_txt
        End Get
        Set(ByVal Value As String)
            _NoOS_txt = Value
        End Set
    End Property
    ''' <summary>
    ''' Filled from the 50th line of Language.txt.
    ''' </summary>
    Public Property ChooseOS() As String
        Get
            Return _ChooseOS_txt
        End Get
        Set(ByVal Value As String)
            _ChooseOS_txt = Value
        End Set
    End Property
    ''' <summary>
    ''' Filled from the 79th line. The Form1.FactoryReset button gets its label from the 26th line.
    ''' </summary>
    Public Property FactoryReset() As String
        Get
            Return _FactoryReset_txt
        End Get
        Set(ByVal Value As String)
            _FactoryReset_txt = Value
        End Set
    End Property

    ''' <summary>
    ''' Filled from the 80th line of Language.txt.
    ''' </summary>
    Public Property FactoryResetSuccess() As String
        Get
            Return _FactoryResetSuccess_txt
        End Get
        Set(ByVal Value As String)
            _FactoryResetSuccess_txt = Value
        End Set
    End Property

    ''' <summary>
    ''' Filled from the 81st line of Language.txt.
    ''' </summary>
    Public Property DeviceWipeCompleted() As String
        Get
            Return _DeviceWipeCompleted_txt
        End Get
        Set(ByVal Value As String)
            _DeviceWipeCompleted_txt = Value
        End Set
    End Property

    ''' <summary>
    ''' Filled from the 82nd line of Language.txt.
    ''' </summary>
    Public Property Erase3rdParty() As String
        Get
            Return _Erase3rdParty_txt
        End Get
        Set(ByVal Value As String)
            _Erase3rdParty_txt = Value
        End Set
    End Property

    Public Property WipeComplete() As String
        Get
            Return _WipeComplete_txt
        End Get
        Set(ByVal Value As String)
            _WipeComplete_txt = Value
        End Set
    End Property

    ''' <summary>
    ''' Load assigns these fields directly rather than through the property setters. Any logic added
    ''' to a setter would therefore not run while loading.
    ''' </summary>
    Private _Password_txt As String
    Private _connect_text As String
    Private _reconnect_text As String
    Private _disconnect_text As String
    Private _pinnotfound_text As String
    Private _nodevice_text As String
    Private _installcod_text As String
    Private _folderexists_text As String
    Private _backupcomplete_text As String
    Private _readsysfirst_text As String
    Private _codexists_text As String
    Private _savesuccess_text As String
    Private _removeread_text As String
    Private _erasesuccess_text As String
    Private _ClearEL_text As String
    Private _DumpPhone_text As String
    Private _TwentyMin_text As String
    Private _Flash_txt As String
    Private _DumpCompleted_txt As String
    Private _ReadSave_txt As String
    Private _ELSave_txt As String
    Private _InstallJAD_txt As String
    Private _InstallSuccess_txt As String
    Private _Reboot_txt As String
    Private _RestoreReboot_txt As String
    Private _JADInfo_txt As String
    Private _JADCreated_txt As String
    Private _NoJADCreated_txt As String
    Private _NoUpdate_txt As String
    Private _Update_txt As String
    Private _BackupName_txt As String
    Private _PicSaved_txt As String
    Private _ClipBoard_txt As String
    Private _NoOS_txt As String
    Private _ChooseOS_txt As String
    Private _FactoryReset_txt As String
    Private _FactoryResetSuccess_txt As String
    Private _DeviceWipeCompleted_txt As String
    Private _Erase3rdParty_txt As String
    Private _WipeComplete_txt As String

    ''' <summary>
    ''' Reads Language.txt from the current working directory. The file's line order is the format:
    ''' there are no keys, so each ReadLine call below maps to one fixed line number. The four
    ''' branches repeat the same 88-line sequence, so a line added, removed or moved must be changed
    ''' in all four in the same place.
    ''' </summary>
    Sub Load()
        ' With no file, nothing is read. Controls keep their designer texts, the layout is
        ' unchanged, and every message property stays Nothing.
        If IO.File.Exists("Language.txt") Then
            ' Holds the second line of Language.txt. This value decides the decoding, whether
            ' Form4.TextBox1 gets the larger font, and which window layout is applied.
            Dim languageName As String
            ' This first reader only finds the language name. It uses StreamReader's default UTF-8
            ' decoding, which is enough for a plain ASCII name.
            Dim nameReader As New IO.StreamReader("Language.txt")
            ' The first line is read and discarded. Load never uses its content, and each branch
            ' skips it again.
            nameReader.ReadLine()
            ' ReadLine returns Nothing when the file has fewer than two lines, and Nothing equals
            ' none of the names tested below. Such a file, like a misspelled name or one with
            ' trailing spaces, reads no texts but still gets the non-English layout.
            languageName = nameReader.ReadLine
            ' Closed before any second reader opens the same file, so the two readers never hold
            ' it at the same time.
            nameReader.Close()
            ' English is the only name that skips the layout code, so the designer layout stands
            ' for English.
            If languageName = "English" Then
                ' English keeps a shorter window (height 389). The non-English path enlarges it to
                ' 487 and rearranges the controls.
                Form1.Size = New Size(233, 389)
                ' This decodes with the system ANSI code page. If the file has a byte order mark,
                ' StreamReader detects it and uses that encoding instead.
                Dim sread2 As New IO.StreamReader("Language.txt", System.Text.Encoding.Default)
                ' Reading restarts at the top of the file, so both header lines are skipped again
                ' before the first message is read.
                sread2.ReadLine()
                sread2.ReadLine()
                ' Once the file runs out, ReadLine returns Nothing for every later call. A file
                ' shorter than 88 lines therefore leaves the remaining properties Nothing and
                ' assigns Nothing to the remaining control texts.
                _connect_text = sread2.ReadLine()
                _reconnect_text = sread2.ReadLine()
                _disconnect_text = sread2.ReadLine()
                _pinnotfound_text = sread2.ReadLine()
                _nodevice_text = sread2.ReadLine()
                ' The 8th line begins the Form1 control texts. The button texts that follow come
                ' in the same order as the three button groups placed by the layout code below.
                Form1.KillProcesses.Text = sread2.ReadLine()
                ' The 9th to 11th lines name the three tab pages.
                Form1.TabPage1.Text = sread2.ReadLine()
                Form1.TabPage2.Text = sread2.ReadLine()
                Form1.TabPage3.Text = sread2.ReadLine()
                Form1.BackupApps.Text = sread2.ReadLine()
                Form1.WipeDevice.Text = sread2.ReadLine()
                Form1.LoadOS.Text = sread2.ReadLine()
                Form1.RestoreApps.Text = sread2.ReadLine()
                Form1.ReadSystem.Text = sread2.ReadLine()
                Form1.InstallCODs.Text = sread2.ReadLine()
                Form1.SaveCODs.Text = sread2.ReadLine()
                Form1.RemoveCODs.Text = sread2.ReadLine()
                Form1.InstallJADButton.Text = sread2.ReadLine()
                Form1.JADMaker.Text = sread2.ReadLine()
                Form1.Screenshot.Text = sread2.ReadLine()
                Form1.DumpPhone.Text = sread2.ReadLine()
                Form1.ReadEventLog.Text = sread2.ReadLine()
                Form1.ClearEventLog.Text = sread2.ReadLine()
                Form1.FactoryReset.Text = sread2.ReadLine()
                Form1.UpdateCheck.Text = sread2.ReadLine()
                ' Filled from the 28th line of Language.txt.
                Form1.Label5.Text = sread2.ReadLine()
                ' The 29th line is used as read in this branch, with no line break added in front.
                Form1.TextBox1.Text = sread2.ReadLine()
                ' The 30th line is read once and given to both save buttons. Because of this, the
                ' branch sets one more target than it reads lines after the header.
                Dim savetext As String = sread2.ReadLine()
                Form1.SaveButton.Text = savetext
                Form1.SaveButtonEventLog.Text = savetext
                ' The 31st to 39th lines label the add and clear buttons, the five labels, SaveTo
                ' and CreateJad. These are the same controls the non-English layout moves near the
                ' bottom of Form1.
                Form1.AddCODFiles.Text = sread2.ReadLine()
                Form1.ClearAll.Text = sread2.ReadLine()
                Form1.Label7.Text = sread2.ReadLine()
                Form1.Label9.Text = sread2.ReadLine()
                Form1.Label8.Text = sread2.ReadLine()
                Form1.Label10.Text = sread2.ReadLine()
                Form1.Label11.Text = sread2.ReadLine()
                Form1.SaveTo.Text = sread2.ReadLine()
                Form1.CreateJad.Text = sread2.ReadLine()
                ' The 40th to 42nd lines go to Form3, the 43rd to 45th to input, and the 46th to
                ' 48th to OsSelectorForm. These form names use VB default instances, so the texts
                ' reach only the instances shown through those names.
                Form3.Copy.Text = sread2.ReadLine()
                Form3.Cancel.Text = sread2.ReadLine()
                Form3.Save.Text = sread2.ReadLine()
                ' Filled from the 43rd line of Language.txt.
                input.Label1.Text = sread2.ReadLine()
                input.OkButton.Text = sread2.ReadLine()
                input.Cancel.Text = sread2.ReadLine()
                ' OsSelectorForm gets three lines here. Its LoadOS button is a different control
                ' from Form1.LoadOS, which took the 14th line.
                OsSelectorForm.Label1.Text = sread2.ReadLine()
                OsSelectorForm.Cancel.Text = sread2.ReadLine()
                OsSelectorForm.LoadOS.Text = sread2.ReadLine()
                ' From here to the 83rd line every value is stored in this class instead of a
                ' control. The reading order follows neither the property order nor the field
                ' order, so a maintainer must match by field name. ReadLine without parentheses is
                ' the same call.
                _NoOS_txt = sread2.ReadLine
                _ChooseOS_txt = sread2.ReadLine
                ' Filled from the 51st line, which backs the Password property.
                _Password_txt = sread2.ReadLine
                _installcod_text = sread2.ReadLine
                _readsysfirst_text = sread2.ReadLine
                _codexists_text = sread2.ReadLine
                _savesuccess_text = sread2.ReadLine
                _removeread_text = sread2.ReadLine
                _erasesuccess_text = sread2.ReadLine
                _ClearEL_text = sread2.ReadLine
                _DumpPhone_text = sread2.ReadLine
                _TwentyMin_text = sread2.ReadLine
                _Flash_txt = sread2.ReadLine
                _DumpCompleted_txt = sread2.ReadLine
                _ReadSave_txt = sread2.ReadLine
                _ELSave_txt = sread2.ReadLine
                _InstallJAD_txt = sread2.ReadLine
                _InstallSuccess_txt = sread2.ReadLine
                _Reboot_txt = sread2.ReadLine
                _RestoreReboot_txt = sread2.ReadLine
                _JADInfo_txt = sread2.ReadLine
                _JADCreated_txt = sread2.ReadLine
                _NoJADCreated_txt = sread2.ReadLine
                _NoUpdate_txt = sread2.ReadLine
                _Update_txt = sread2.ReadLine
                _BackupName_txt = sread2.ReadLine
                ' The 75th and 76th lines come after BackupName, although their fields are
                ' declared near the top of the class.
                _folderexists_text = sread2.ReadLine()
                _backupcomplete_text = sread2.ReadLine()
                _PicSaved_txt = sread2.ReadLine()
                _ClipBoard_txt = sread2.ReadLine()
                _FactoryReset_txt = sread2.ReadLine()
                _FactoryResetSuccess_txt = sread2.ReadLine()
                _DeviceWipeCompleted_txt = sread2.ReadLine()
                _Erase3rdParty_txt = sread2.ReadLine()
                _WipeComplete_txt = sread2.ReadLine()
                ' The 84th and 85th lines fill Form4's two text boxes. In this branch
                ' Form4.TextBox1 keeps its designer font.
                Form4.TextBox1.Text = sread2.ReadLine()
                Form4.TextBox2.Text = sread2.ReadLine()
                ' The 86th to 88th lines name Form1's three list columns.
                Form1.ColumnHeader1.Text = sread2.ReadLine
                Form1.ColumnHeader2.Text = sread2.ReadLine
                Form1.ColumnHeader3.Text = sread2.ReadLine
                ' Reading stops after the 88th line, so any further lines in the file are never
                ' read.
                sread2.Close()
            Else
                ' Only these exact names select UTF-8 decoding. Each group below picks its own
                ' encoding, so a file must be saved in the encoding of the group its name belongs
                ' to.
                If languageName = "Deutsch" Or languageName = "Indonesian" Or languageName = "Arabic" Or languageName = "Chinese" Or languageName = "Vietnamese" Then
                    ' A byte order mark in the file overrides UTF-8 here, as it does in the other
                    ' branches.
                    Dim sread2 As New IO.StreamReader("Language.txt", System.Text.Encoding.UTF8)
                    ' The same two header lines are skipped, and the reads that follow keep the
                    ' English branch's order exactly.
                    sread2.ReadLine()
                    sread2.ReadLine()
                    _connect_text = sread2.ReadLine()
                    _reconnect_text = sread2.ReadLine()
                    _disconnect_text = sread2.ReadLine()
                    _pinnotfound_text = sread2.ReadLine()
                    _nodevice_text = sread2.ReadLine()
                    Form1.KillProcesses.Text = sread2.ReadLine()
                    Form1.TabPage1.Text = sread2.ReadLine()
                    Form1.TabPage2.Text = sread2.ReadLine()
                    Form1.TabPage3.Text = sread2.ReadLine()
                    Form1.BackupApps.Text = sread2.ReadLine()
                    Form1.WipeDevice.Text = sread2.ReadLine()
                    Form1.LoadOS.Text = sread2.ReadLine()
                    Form1.RestoreApps.Text = sread2.ReadLine()
                    Form1.ReadSystem.Text = sread2.ReadLine()
                    Form1.InstallCODs.Text = sread2.ReadLine()
                    Form1.SaveCODs.Text = sread2.ReadLine()
                    Form1.RemoveCODs.Text = sread2.ReadLine()
                    Form1.InstallJADButton.Text = sread2.ReadLine()
                    Form1.JADMaker.Text = sread2.ReadLine()
                    Form1.Screenshot.Text = sread2.ReadLine()
                    Form1.DumpPhone.Text = sread2.ReadLine()
                    Form1.ReadEventLog.Text = sread2.ReadLine()
                    Form1.ClearEventLog.Text = sread2.ReadLine()
                    Form1.FactoryReset.Text = sread2.ReadLine()
                    Form1.UpdateCheck.Text = sread2.ReadLine()
                    Form1.Label5.Text = sread2.ReadLine()
                    ' Only this group puts a CR LF in front of the text. This makes the text start
                    ' on the second line of Form1.TextBox1.
                    Form1.TextBox1.Text = Chr(13) + Chr(10) + sread2.ReadLine()
                    ' This is still the 30th line. The line break added to TextBox1 comes from
                    ' code and uses no line of the file.
                    Dim savetext As String = sread2.ReadLine()
                    Form1.SaveButton.Text = savetext
                    Form1.SaveButtonEventLog.Text = savetext
                    Form1.AddCODFiles.Text = sread2.ReadLine()
                    Form1.ClearAll.Text = sread2.ReadLine()
                    Form1.Label7.Text = sread2.ReadLine()
                    Form1.Label9.Text = sread2.ReadLine()
                    Form1.Label8.Text = sread2.ReadLine()
                    Form1.Label10.Text = sread2.ReadLine()
                    Form1.Label11.Text = sread2.ReadLine()
                    Form1.SaveTo.Text = sread2.ReadLine()
                    Form1.CreateJad.Text = sread2.ReadLine()
                    Form3.Copy.Text = sread2.ReadLine()
                    Form3.Cancel.Text = sread2.ReadLine()
                    Form3.Save.Text = sread2.ReadLine()
                    input.Label1.Text = sread2.ReadLine()
                    input.OkButton.Text = sread2.ReadLine()
                    input.Cancel.Text = sread2.ReadLine()
                    OsSelectorForm.Label1.Text = sread2.ReadLine()
                    OsSelectorForm.Cancel.Text = sread2.ReadLine()
                    OsSelectorForm.LoadOS.Text = sread2.ReadLine()
                    _NoOS_txt = sread2.ReadLine
                    _ChooseOS_txt = sread2.ReadLine
                    _Password_txt = sread2.ReadLine
                    _installcod_text = sread2.ReadLine
                    _readsysfirst_text = sread2.ReadLine
                    _codexists_text = sread2.ReadLine
                    _savesuccess_text = sread2.ReadLine
                    _removeread_text = sread2.ReadLine
                    _erasesuccess_text = sread2.ReadLine
                    _ClearEL_text = sread2.ReadLine
                    _DumpPhone_text = sread2.ReadLine
                    _TwentyMin_text = sread2.ReadLine
                    _Flash_txt = sread2.ReadLine
                    _DumpCompleted_txt = sread2.ReadLine
                    _ReadSave_txt = sread2.ReadLine
                    _ELSave_txt = sread2.ReadLine
                    _InstallJAD_txt = sread2.ReadLine
                    _InstallSuccess_txt = sread2.ReadLine
                    _Reboot_txt = sread2.ReadLine
                    _RestoreReboot_txt = sread2.ReadLine
                    _JADInfo_txt = sread2.ReadLine
                    _JADCreated_txt = sread2.ReadLine
                    _NoJADCreated_txt = sread2.ReadLine
                    _NoUpdate_txt = sread2.ReadLine
                    _Update_txt = sread2.ReadLine
                    _BackupName_txt = sread2.ReadLine
                    _folderexists_text = sread2.ReadLine()
                    _backupcomplete_text = sread2.ReadLine()
                    _PicSaved_txt = sread2.ReadLine()
                    _ClipBoard_txt = sread2.ReadLine()
                    _FactoryReset_txt = sread2.ReadLine()
                    _FactoryResetSuccess_txt = sread2.ReadLine()
                    _DeviceWipeCompleted_txt = sread2.ReadLine()
                    _Erase3rdParty_txt = sread2.ReadLine()
                    _WipeComplete_txt = sread2.ReadLine()
                    ' Filled from the 84th line; the font line right after it is what sets this
                    ' group apart from English.
                    Form4.TextBox1.Text = sread2.ReadLine()
                    ' Only the non-English groups set Tahoma at 16 points on Form4.TextBox1.
                    ' Setting the font after the text gives the same result as the other branches,
                    ' which set it before.
                    Form4.TextBox1.Font = New Font("Tahoma", 16, FontStyle.Regular, GraphicsUnit.Point)
                    Form4.TextBox2.Text = sread2.ReadLine()
                    ' The 86th to 88th lines again become the column headers, as in the other
                    ' branches.
                    Form1.ColumnHeader1.Text = sread2.ReadLine()
                    Form1.ColumnHeader2.Text = sread2.ReadLine()
                    Form1.ColumnHeader3.Text = sread2.ReadLine()
                    sread2.Close()
                ElseIf languageName = "Spanish" Or languageName = "French" Or languageName = "Italian" Then
                    ' This group decodes the file as UTF-7. Without a byte order mark, a file
                    ' saved in another encoding will decode to different characters.
                    Dim sread2 As New IO.StreamReader("Language.txt", System.Text.Encoding.UTF7)
                    ' The order matches the other branches. Only the decoding and the font on
                    ' Form4.TextBox1 differ from the English branch.
                    sread2.ReadLine()
                    sread2.ReadLine()
                    _connect_text = sread2.ReadLine()
                    _reconnect_text = sread2.ReadLine()
                    _disconnect_text = sread2.ReadLine()
                    _pinnotfound_text = sread2.ReadLine()
                    _nodevice_text = sread2.ReadLine()
                    Form1.KillProcesses.Text = sread2.ReadLine()
                    Form1.TabPage1.Text = sread2.ReadLine()
                    Form1.TabPage2.Text = sread2.ReadLine()
                    Form1.TabPage3.Text = sread2.ReadLine()
                    Form1.BackupApps.Text = sread2.ReadLine()
                    Form1.WipeDevice.Text = sread2.ReadLine()
                    Form1.LoadOS.Text = sread2.ReadLine()
                    Form1.RestoreApps.Text = sread2.ReadLine()
                    Form1.ReadSystem.Text = sread2.ReadLine()
                    Form1.InstallCODs.Text = sread2.ReadLine()
                    Form1.SaveCODs.Text = sread2.ReadLine()
                    Form1.RemoveCODs.Text = sread2.ReadLine()
                    Form1.InstallJADButton.Text = sread2.ReadLine()
                    Form1.JADMaker.Text = sread2.ReadLine()
                    Form1.Screenshot.Text = sread2.ReadLine()
                    Form1.DumpPhone.Text = sread2.ReadLine()
                    Form1.ReadEventLog.Text = sread2.ReadLine()
                    Form1.ClearEventLog.Text = sread2.ReadLine()
                    Form1.FactoryReset.Text = sread2.ReadLine()
                    Form1.UpdateCheck.Text = sread2.ReadLine()
                    Form1.Label5.Text = sread2.ReadLine()
                    ' Unlike the UTF-8 group, this group adds no line break before the text.
                    Form1.TextBox1.Text = sread2.ReadLine()
                    Dim savetext As String = sread2.ReadLine()
                    Form1.SaveButton.Text = savetext
                    Form1.SaveButtonEventLog.Text = savetext
                    Form1.AddCODFiles.Text = sread2.ReadLine()
                    Form1.ClearAll.Text = sread2.ReadLine()
                    Form1.Label7.Text = sread2.ReadLine()
                    Form1.Label9.Text = sread2.ReadLine()
                    Form1.Label8.Text = sread2.ReadLine()
                    Form1.Label10.Text = sread2.ReadLine()
                    Form1.Label11.Text = sread2.ReadLine()
                    Form1.SaveTo.Text = sread2.ReadLine()
                    Form1.CreateJad.Text = sread2.ReadLine()
                    Form3.Copy.Text = sread2.ReadLine()
                    Form3.Cancel.Text = sread2.ReadLine()
                    Form3.Save.Text = sread2.ReadLine()
                    input.Label1.Text = sread2.ReadLine()
                    input.OkButton.Text = sread2.ReadLine()
                    input.Cancel.Text = sread2.ReadLine()
                    OsSelectorForm.Label1.Text = sread2.ReadLine()
                    OsSelectorForm.Cancel.Text = sread2.ReadLine()
                    OsSelectorForm.LoadOS.Text = sread2.ReadLine()
                    _NoOS_txt = sread2.ReadLine
                    _ChooseOS_txt = sread2.ReadLine
                    _Password_txt = sread2.ReadLine
                    _installcod_text = sread2.ReadLine
                    _readsysfirst_text = sread2.ReadLine
                    _codexists_text = sread2.ReadLine
                    _savesuccess_text = sread2.ReadLine
                    _removeread_text = sread2.ReadLine
                    _erasesuccess_text = sread2.ReadLine
                    _ClearEL_text = sread2.ReadLine
                    _DumpPhone_text = sread2.ReadLine
                    _TwentyMin_text = sread2.ReadLine
                    _Flash_txt = sread2.ReadLine
                    _DumpCompleted_txt = sread2.ReadLine
                    _ReadSave_txt = sread2.ReadLine
                    _ELSave_txt = sread2.ReadLine
                    _InstallJAD_txt = sread2.ReadLine
                    _InstallSuccess_txt = sread2.ReadLine
                    _Reboot_txt = sread2.ReadLine
                    _RestoreReboot_txt = sread2.ReadLine
                    _JADInfo_txt = sread2.ReadLine
                    _JADCreated_txt = sread2.ReadLine
                    _NoJADCreated_txt = sread2.ReadLine
                    _NoUpdate_txt = sread2.ReadLine
                    _Update_txt = sread2.ReadLine
                    _BackupName_txt = sread2.ReadLine
                    _folderexists_text = sread2.ReadLine()
                    _backupcomplete_text = sread2.ReadLine()
                    _PicSaved_txt = sread2.ReadLine()
                    _ClipBoard_txt = sread2.ReadLine()
                    _FactoryReset_txt = sread2.ReadLine()
                    _FactoryResetSuccess_txt = sread2.ReadLine()
                    _DeviceWipeCompleted_txt = sread2.ReadLine()
                    _Erase3rdParty_txt = sread2.ReadLine()
                    _WipeComplete_txt = sread2.ReadLine()
                    ' The font is set before the text here. The order does not change the result.
                    Form4.TextBox1.Font = New Font("Tahoma", 16, FontStyle.Regular, GraphicsUnit.Point)
                    ' Filled from the 84th line, after the font has already been set.
                    Form4.TextBox1.Text = sread2.ReadLine()
                    Form4.TextBox2.Text = sread2.ReadLine()
                    Form1.ColumnHeader1.Text = sread2.ReadLine
                    Form1.ColumnHeader2.Text = sread2.ReadLine
                    Form1.ColumnHeader3.Text = sread2.ReadLine
                    sread2.Close()
                ElseIf languageName = "Dutch" Or languageName = "Turkish" Or languageName = "Afrikaans" Or languageName = "Croatian" Then
                    ' This group decodes with the same ANSI code page as English, but it still
                    ' gets the enlarged non-English layout that follows.
                    Dim sread2 As New IO.StreamReader("Language.txt", System.Text.Encoding.Default)
                    ' This branch differs from the English one only in the Form4.TextBox1 font and
                    ' in the layout applied after End If.
                    sread2.ReadLine()
                    sread2.ReadLine()
                    _connect_text = sread2.ReadLine()
                    _reconnect_text = sread2.ReadLine()
                    _disconnect_text = sread2.ReadLine()
                    _pinnotfound_text = sread2.ReadLine()
                    _nodevice_text = sread2.ReadLine()
                    Form1.KillProcesses.Text = sread2.ReadLine()
                    Form1.TabPage1.Text = sread2.ReadLine()
                    Form1.TabPage2.Text = sread2.ReadLine()
                    Form1.TabPage3.Text = sread2.ReadLine()
                    Form1.BackupApps.Text = sread2.ReadLine()
                    Form1.WipeDevice.Text = sread2.ReadLine()
                    Form1.LoadOS.Text = sread2.ReadLine()
                    Form1.RestoreApps.Text = sread2.ReadLine()
                    Form1.ReadSystem.Text = sread2.ReadLine()
                    Form1.InstallCODs.Text = sread2.ReadLine()
                    Form1.SaveCODs.Text = sread2.ReadLine()
                    Form1.RemoveCODs.Text = sread2.ReadLine()
                    Form1.InstallJADButton.Text = sread2.ReadLine()
                    Form1.JADMaker.Text = sread2.ReadLine()
                    Form1.Screenshot.Text = sread2.ReadLine()
                    Form1.DumpPhone.Text = sread2.ReadLine()
                    Form1.ReadEventLog.Text = sread2.ReadLine()
                    Form1.ClearEventLog.Text = sread2.ReadLine()
                    Form1.FactoryReset.Text = sread2.ReadLine()
                    Form1.UpdateCheck.Text = sread2.ReadLine()
                    Form1.Label5.Text = sread2.ReadLine()
                    Form1.TextBox1.Text = sread2.ReadLine()
                    Dim savetext As String = sread2.ReadLine()
                    Form1.SaveButton.Text = savetext
                    Form1.SaveButtonEventLog.Text = savetext
                    Form1.AddCODFiles.Text = sread2.ReadLine()
                    Form1.ClearAll.Text = sread2.ReadLine()
                    Form1.Label7.Text = sread2.ReadLine()
                    Form1.Label9.Text = sread2.ReadLine()
                    Form1.Label8.Text = sread2.ReadLine()
                    Form1.Label10.Text = sread2.ReadLine()
                    Form1.Label11.Text = sread2.ReadLine()
                    Form1.SaveTo.Text = sread2.ReadLine()
                    Form1.CreateJad.Text = sread2.ReadLine()
                    Form3.Copy.Text = sread2.ReadLine()
                    Form3.Cancel.Text = sread2.ReadLine()
                    Form3.Save.Text = sread2.ReadLine()
                    input.Label1.Text = sread2.ReadLine()
                    input.OkButton.Text = sread2.ReadLine()
                    input.Cancel.Text = sread2.ReadLine()
                    OsSelectorForm.Label1.Text = sread2.ReadLine()
                    OsSelectorForm.Cancel.Text = sread2.ReadLine()
                    OsSelectorForm.LoadOS.Text = sread2.ReadLine()
                    _NoOS_txt = sread2.ReadLine
                    _ChooseOS_txt = sread2.ReadLine
                    _Password_txt = sread2.ReadLine
                    _installcod_text = sread2.ReadLine
                    _readsysfirst_text = sread2.ReadLine
                    _codexists_text = sread2.ReadLine
                    _savesuccess_text = sread2.ReadLine
                    _removeread_text = sread2.ReadLine
                    _erasesuccess_text = sread2.ReadLine
                    _ClearEL_text = sread2.ReadLine
                    _DumpPhone_text = sread2.ReadLine
                    _TwentyMin_text = sread2.ReadLine
                    _Flash_txt = sread2.ReadLine
                    _DumpCompleted_txt = sread2.ReadLine
                    _ReadSave_txt = sread2.ReadLine
                    _ELSave_txt = sread2.ReadLine
                    _InstallJAD_txt = sread2.ReadLine
                    _InstallSuccess_txt = sread2.ReadLine
                    _Reboot_txt = sread2.ReadLine
                    _RestoreReboot_txt = sread2.ReadLine
                    _JADInfo_txt = sread2.ReadLine
                    _JADCreated_txt = sread2.ReadLine
                    _NoJADCreated_txt = sread2.ReadLine
                    _NoUpdate_txt = sread2.ReadLine
                    _Update_txt = sread2.ReadLine
                    _BackupName_txt = sread2.ReadLine
                    _folderexists_text = sread2.ReadLine()
                    _backupcomplete_text = sread2.ReadLine()
                    _PicSaved_txt = sread2.ReadLine()
                    _ClipBoard_txt = sread2.ReadLine()
                    _FactoryReset_txt = sread2.ReadLine()
                    _FactoryResetSuccess_txt = sread2.ReadLine()
                    _DeviceWipeCompleted_txt = sread2.ReadLine()
                    _Erase3rdParty_txt = sread2.ReadLine()
                    _WipeComplete_txt = sread2.ReadLine()
                    ' This is the same 16-point Tahoma font the other non-English groups use.
                    Form4.TextBox1.Font = New Font("Tahoma", 16, FontStyle.Regular, GraphicsUnit.Point)
                    Form4.TextBox1.Text = sread2.ReadLine()
                    Form4.TextBox2.Text = sread2.ReadLine()
                    Form1.ColumnHeader1.Text = sread2.ReadLine
                    Form1.ColumnHeader2.Text = sread2.ReadLine
                    Form1.ColumnHeader3.Text = sread2.ReadLine
                    sread2.Close()
                End If
                ' Every name other than "English" reaches this point, including a name that
                ' matches none of the branches above. In that case the designer texts stay, but
                ' the layout still changes.
                Form1.Size = New Size(234, 487)
                ' The TabControl starts at y 221 and is 219 high, so its bottom edge is at 440.
                ' The link label at y 442 sits just below it, inside the 487-high window.
                Form1.LinkLabel1.Location = New Point(25, 442)
                ' At x 7 and 216 wide, the TabControl's right edge is at 223, which lies within
                ' the 234-wide window.
                Form1.TabControl1.Size = New Size(216, 219)
                ' GroupBox2 is given the same 216 width as the TabControl.
                Form1.GroupBox2.Size = New Size(216, 48)
                ' The connect and kill buttons get the same 90 by 34 size.
                Form1.ConnectButton.Size = New Size(90, 34)
                Form1.KillProcesses.Size = New Size(90, 34)
                Form1.TabControl1.Location = New Point(7, 221)
                ' The tab buttons form a grid of 90 by 52 buttons. The columns are at x 8 and 108
                ' (90 wide plus a 10 gap). The rows are at y 11, 72 and 133 (52 high plus a 9
                ' gap). These points are relative to each button's parent.
                Form1.BackupApps.Size = New Size(90, 52)
                ' The grid's far corner lies at 108 + 90 = 198 across and 133 + 52 = 185 down,
                ' which fits within the TabControl's 216 by 219 area.
                Form1.BackupApps.Location = New Point(8, 11)
                Form1.WipeDevice.Size = New Size(90, 52)
                Form1.WipeDevice.Location = New Point(108, 11)
                ' This is Form1's LoadOS button. OsSelectorForm.LoadOS is a separate control and
                ' is not moved here.
                Form1.LoadOS.Size = New Size(90, 52)
                Form1.LoadOS.Location = New Point(8, 72)
                Form1.RestoreApps.Size = New Size(90, 52)
                Form1.RestoreApps.Location = New Point(108, 72)
                ' ReadSystem gets its size here and its location just after the comment below.
                ' Both belong to the second group.
                Form1.ReadSystem.Size = New Size(90, 52)
                ' The same grid starts again at y 11 for this next set of buttons. The coordinates
                ' repeat those used above.
                Form1.ReadSystem.Location = New Point(8, 11)
                Form1.InstallCODs.Size = New Size(90, 52)
                Form1.InstallCODs.Location = New Point(108, 11)
                Form1.SaveCODs.Size = New Size(90, 52)
                Form1.SaveCODs.Location = New Point(8, 72)
                Form1.RemoveCODs.Size = New Size(90, 52)
                Form1.RemoveCODs.Location = New Point(108, 72)
                ' This group has six buttons, so it uses the third row at y 133, which the first
                ' group leaves empty.
                Form1.InstallJADButton.Size = New Size(90, 52)
                Form1.InstallJADButton.Location = New Point(8, 133)
                Form1.JADMaker.Size = New Size(90, 52)
                Form1.JADMaker.Location = New Point(108, 133)
                Form1.Screenshot.Size = New Size(90, 52)
                ' The third set of buttons uses the same grid again, with three rows of two.
                Form1.Screenshot.Location = New Point(8, 11)
                Form1.DumpPhone.Size = New Size(90, 52)
                Form1.DumpPhone.Location = New Point(108, 11)
                Form1.ReadEventLog.Size = New Size(90, 52)
                Form1.ReadEventLog.Location = New Point(8, 72)
                Form1.ClearEventLog.Size = New Size(90, 52)
                Form1.ClearEventLog.Location = New Point(108, 72)
                ' FactoryReset and UpdateCheck fill the third row of this group.
                Form1.FactoryReset.Size = New Size(90, 52)
                Form1.FactoryReset.Location = New Point(8, 133)
                Form1.UpdateCheck.Size = New Size(90, 52)
                Form1.UpdateCheck.Location = New Point(108, 133)
                ' Both save buttons are sized like the grid buttons at 90 by 52.
                Form1.SaveButton.Size = New Size(90, 52)
                Form1.SaveButtonEventLog.Size = New Size(90, 52)
                ' ReadSysBox and EventLogBox get the same height of 380. The two save buttons
                ' below also share the point 522, 388.
                Form1.ReadSysBox.Height = 380
                ' Only the heights of ReadSysBox and EventLogBox change; their widths and
                ' positions stay as designed.
                Form1.EventLogBox.Height = 380
                ' Only Compact's position changes; it keeps its designer size.
                Form1.Compact.Location = New Point(229, 415)
                Form1.SaveButton.Location = New Point(522, 388)
                Form1.SaveButtonEventLog.Location = New Point(522, 388)
                ' The JadMakerBox is shortened to 270 so that the add and clear buttons at y 280
                ' sit just below it.
                Form1.JadMakerBox.Height = 270
                ' Only Panel1's height changes, to 435; its width and position stay as designed.
                Form1.Panel1.Height = 435
                ' The rows below are at y 311, 339 and 370. Each label sits 3 or 4 pixels lower
                ' than the text box in its row, for example 314 against 311 and 343 against 339.
                Form1.AddCODFiles.Location = New Point(15, 280)
                ' ClearAll shares the y 280 row with AddCODFiles but sits at x 208 instead of 15.
                Form1.ClearAll.Location = New Point(208, 280)
                Form1.Label7.Location = New Point(12, 314)
                ' The left text boxes share x 90 and the right ones share x 256, with labels at x
                ' 12 and x 205 in front of them.
                Form1.TextBox2.Location = New Point(90, 311)
                Form1.Label9.Location = New Point(205, 314)
                Form1.TextBox4.Location = New Point(256, 311)
                Form1.Label8.Location = New Point(12, 343)
                Form1.TextBox3.Location = New Point(90, 339)
                Form1.Label10.Location = New Point(205, 343)
                Form1.TextBox5.Location = New Point(256, 339)
                ' The third row holds only a left label and text box. No right-hand pair is placed
                ' at y 370.
                Form1.Label11.Location = New Point(12, 373)
                Form1.TextBox6.Location = New Point(90, 370)
                ' SaveTo and CreateJad share x 285 and are 42 pixels apart vertically, at y 368
                ' and y 410.
                Form1.SaveTo.Location = New Point(285, 368)
                ' This is the last layout step. Any Form1 control not named in this block keeps
                ' its designer size and position, even on the enlarged window.
                Form1.CreateJad.Location = New Point(285, 410)
            End If
        End If
    End Sub


End Class
