''' <summary>
''' Main window of a desktop tool that drives a handheld through one JavaLoader object. Buttons send
''' it commands such as deviceinfo, dir, save, load, erase, screenshot and eventlog, then show the
''' reply or a message from lang. A read lands in ReadSysBox, and the first column of that list (the
''' module name) later drives SaveCODs and RemoveCODs, so those two need a ReadSystem first.
''' ShowSide widens the window and shows one side view at a time (module list, event log or JAD
''' maker panel), and Compact shrinks the window back to the width saved at load. Other buttons hand
''' off to the input, OsSelectorForm, Form3 and Form4 forms.
''' </summary>
Public Class Form1

    ''' <summary>
    ''' Every device command goes through this one object: output returns a command's printed text,
    ''' and RunCommand returns a success flag, optionally running in a given folder.
    ''' </summary>
    Private jl As New JavaLoader
    ''' <summary>
    ''' Friend so that Form3 can read its messages as Form1.lang.
    ''' </summary>
    Friend lang As New language
    ''' <summary>
    ''' The window's width as Language.txt left it, which Compact goes back to.
    ''' </summary>
    Private narrowWidth As Integer

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Must come first: the connect text below and the width saved on the next line are both
        ' read after it.
        lang.Load()
        narrowWidth = Me.Width
        ConnectButton.Text = lang.connect_text
    End Sub

    ''' <summary>
    ''' Hides every side view and both save buttons, so ShowSide starts with none of them visible;
    ''' Compact's own button is left to the callers.
    ''' </summary>
    Private Sub HideSide()
        ReadSysBox.Visible = False
        EventLogBox.Visible = False
        Panel1.Visible = False
        SaveButton.Visible = False
        SaveButtonEventLog.Visible = False
    End Sub

    ''' <summary>
    ''' Widens the window as input.backup does and shows one side view, with its save button if
    ''' it has one.
    ''' </summary>
    Private Sub ShowSide(ByVal view As Control, ByVal button As Control)
        HideSide()
        view.Visible = True
        If button IsNot Nothing Then button.Visible = True
        ' Grows in 10-pixel steps until the width reaches at least 626, so it can overshoot: from
        ' 233 it takes 40 steps and ends at 633. A window already that wide is left as it is.
        While Me.Width < 626
            Me.Width += 10
        End While
        Compact.Visible = True
    End Sub

    ''' <summary>
    ''' The lines of a loader listing, without its header and its line of dashes.
    ''' </summary>
    Private Function ListLines(ByVal cmd As String) As List(Of String)
        Dim lines As New List(Of String)
        ' Splitting on both CR and LF, with empty entries removed, turns CRLF line ends into
        ' single breaks and leaves no blank lines.
        For Each line As String In jl.output(cmd).Split(New Char() {ControlChars.Cr, ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)
            ' Drops the header, whose first word is Name (for both "Name" and "Name Version
            ' Size"), and the dashed rule. A module really named Name would be dropped as well.
            If Not (line.Split(" "c)(0) = "Name" OrElse line.StartsWith("-")) Then lines.Add(line)
        Next
        Return lines
    End Function

    Private Function ChooseFiles(ByVal title As String, ByVal filter As String, ByVal multiselect As Boolean) As Boolean
        OpenFileDialog1.Title = title
        OpenFileDialog1.Filter = filter
        OpenFileDialog1.Multiselect = multiselect
        Return OpenFileDialog1.ShowDialog() = DialogResult.OK
    End Function

    ''' <summary>
    ''' Loads the chosen files from their folder, which the loader runs in.
    ''' </summary>
    Private Sub LoadFiles(ByVal files() As String)
        Dim names As String = ""
        For Each file As String In files
            ' Each name is quoted so that one with spaces stays a single argument: a.cod and b
            ' c.cod give load "a.cod" "b c.cod".
            names &= " """ & IO.Path.GetFileName(file) & """"
        Next
        ' Only the first file's folder is used, so all the files must sit there; files chosen in
        ' one OpenFileDialog selection do.
        If jl.RunCommand("load" & names, IO.Path.GetDirectoryName(files(0))) Then MsgBox(lang.InstallSuccess)
    End Sub

    Private Sub ConnectButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConnectButton.Click
        ' Empty output counts as no device. The checks run in this order, so a password prompt is
        ' reported before any look for a PIN.
        Dim info As String = jl.output("deviceinfo")
        If info = "" Then
            TextBox1.Text = lang.disconnect_text
            MsgBox(lang.nodevice, MsgBoxStyle.Exclamation)
        ElseIf info.StartsWith("Password") Then
            MsgBox(lang.Password, MsgBoxStyle.Exclamation)
        ElseIf Not info.Contains("PIN") Then
            MsgBox(lang.pinnotfound_text, MsgBoxStyle.Exclamation)
        Else
            TextBox1.Text = info
            ConnectButton.Text = lang.reconnect_text
        End If
    End Sub

    Private Sub KillProcesses_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KillProcesses.Click
        Dim killer As New ProcessKiller
        killer.killp()
    End Sub

    Private Sub BackupApps_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BackupApps.Click
        input.Show()
    End Sub

    Private Sub WipeDevice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WipeDevice.Click
        jl.WipeDevice()
    End Sub

    Private Sub FactoryReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FactoryReset.Click
        jl.itpolicy()
    End Sub

    Private Sub RestoreApps_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RestoreApps.Click
        If FolderBrowserDialog1.ShowDialog() = DialogResult.OK Then
            ' The device's apps are wiped before the chosen folder's backup.jad is loaded, so that
            ' folder must hold backup.jad and the .cod files it names.
            jl.wipeapps()
            If jl.RunCommand("load backup.jad", FolderBrowserDialog1.SelectedPath) Then MsgBox(lang.RestoreReboot)
        End If
    End Sub

    Private Sub LoadOS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LoadOS.Click
        OsSelectorForm.Show()
    End Sub

    Private Sub ReadSystem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReadSystem.Click
        ' Cleared first so a repeated read, such as the one RemoveCODs triggers, does not append
        ' to the old rows.
        ReadSysBox.Items.Clear()
        For Each line As String In ListLines("dir")
            ' Splits on runs of whitespace, so "SecurIDLib 3.0 4" gives SecurIDLib, 3.0 and 4. The
            ' first part becomes the item's Text, the module name that SaveCODs and RemoveCODs
            ' send.
            ReadSysBox.Items.Add(New ListViewItem(System.Text.RegularExpressions.Regex.Split(line.Trim, "\s+")))
        Next
        ShowSide(ReadSysBox, SaveButton)
    End Sub

    Private Sub SaveButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveButton.Click
        SaveFileDialog1.Filter = "Text|*.txt"
        If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
            Dim list As New IO.StreamWriter(SaveFileDialog1.FileName)
            For Each item As ListViewItem In ReadSysBox.Items
                ' Joins each row's columns with single spaces, so a row is written as SecurIDLib
                ' 3.0 4 whatever spacing the loader used.
                list.WriteLine(String.Join(" ", item.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text)))
            Next
            list.Close()
            MsgBox(lang.ReadSave)
        End If
    End Sub

    Private Sub InstallCODs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InstallCODs.Click
        If ChooseFiles(lang.InstallCOD, "COD|*.cod", True) Then LoadFiles(OpenFileDialog1.FileNames)
    End Sub

    Private Sub SaveCODs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveCODs.Click
        ' An empty list means no read has filled it. After that check, only the selected rows are
        ' saved.
        If ReadSysBox.Items.Count = 0 Then
            MsgBox(lang.ReadSysFirst, MsgBoxStyle.Exclamation)
        ElseIf FolderBrowserDialog1.ShowDialog() = DialogResult.OK Then
            Dim saved As Boolean = True
            For Each item As ListViewItem In ReadSysBox.SelectedItems
                ' A .cod already in the folder is not overwritten. It only draws a warning and
                ' leaves saved unchanged, so SaveSuccess can still follow.
                If IO.File.Exists(IO.Path.Combine(FolderBrowserDialog1.SelectedPath, item.Text & ".cod")) Then
                    MsgBox(lang.CodExists & " " & item.Text & ".cod", MsgBoxStyle.Exclamation)
                Else
                    ' And evaluates both sides, so every selected module is tried, and a single
                    ' failure is enough to hold back SaveSuccess.
                    saved = jl.RunCommand("save " & item.Text & ".cod", FolderBrowserDialog1.SelectedPath) And saved
                End If
            Next
            If saved Then MsgBox(lang.SaveSuccess)
        End If
    End Sub

    Private Sub RemoveCODs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoveCODs.Click
        If ReadSysBox.Items.Count = 0 Then
            MsgBox(lang.ReadSysFirst, MsgBoxStyle.Exclamation)
        ElseIf MsgBox(lang.RemoveRead, MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            Dim erased As Boolean = True
            For Each item As ListViewItem In ReadSysBox.SelectedItems
                ' Sends the bare module name with -f. Every selected row is tried, and any failure
                ' holds back EraseSuccess.
                erased = jl.RunCommand("erase -f " & item.Text) And erased
            Next
            If erased Then MsgBox(lang.EraseSuccess)
            ' Reads the device again so the list drops the erased modules, whether or not each
            ' erase succeeded.
            ReadSystem.PerformClick()
        End If
    End Sub

    Private Sub InstallJADButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InstallJADButton.Click
        If ChooseFiles(lang.InstallJAD, "JAD|*.jad", False) Then LoadFiles(OpenFileDialog1.FileNames)
    End Sub

    Private Sub JADMaker_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JADMaker.Click
        ShowSide(Panel1, Nothing)
    End Sub

    Private Sub AddCODFiles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddCODFiles.Click
        ' Full paths are stored, because CreateJad copies and measures each file. Duplicates are
        ' not filtered.
        If ChooseFiles(AddCODFiles.Text, "COD|*.cod", True) Then JadMakerBox.Items.AddRange(OpenFileDialog1.FileNames)
    End Sub

    Private Sub ClearAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearAll.Click
        JadMakerBox.Items.Clear()
    End Sub

    Private Sub SaveTo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveTo.Click
        If FolderBrowserDialog1.ShowDialog() = DialogResult.OK Then TextBox6.Text = FolderBrowserDialog1.SelectedPath
    End Sub

    ''' <summary>
    ''' Writes name.jad into the chosen folder with the .cod files beside it, numbering each
    ''' file's URL and size keys from 1 as input.MakeJad does.
    ''' </summary>
    Private Sub CreateJad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CreateJad.Click
        ' TextBox2 is the name and .jad file name, TextBox3 the vendor, TextBox4 the version,
        ' TextBox5 the description and TextBox6 the target folder; all must be non-empty.
        If JadMakerBox.Items.Count = 0 Then
            MsgBox(lang.NoJADCreated, MsgBoxStyle.Exclamation)
        ElseIf TextBox2.Text = "" Or TextBox3.Text = "" Or TextBox4.Text = "" Or TextBox5.Text = "" Or TextBox6.Text = "" Then
            MsgBox(lang.JADInfo, MsgBoxStyle.Exclamation)
        Else
            Dim jad As New IO.StreamWriter(IO.Path.Combine(TextBox6.Text, TextBox2.Text & ".jad"))
            jad.WriteLine("MIDlet-Name: " & TextBox2.Text)
            jad.WriteLine("MIDlet-Version: " & TextBox4.Text)
            jad.WriteLine("MIDlet-Vendor: " & TextBox3.Text)
            jad.WriteLine("MIDlet-Description: " & TextBox5.Text)
            Dim app_count As Integer = 1
            For Each cod As String In JadMakerBox.Items
                Dim beside As String = IO.Path.Combine(TextBox6.Text, IO.Path.GetFileName(cod))
                ' Comparing full paths skips a file that is already in the target folder, since
                ' File.Copy onto its own path fails.
                If IO.Path.GetFullPath(cod) <> IO.Path.GetFullPath(beside) Then IO.File.Copy(cod, beside, True)
                jad.WriteLine("RIM-COD-URL-" & app_count & ": " & IO.Path.GetFileName(cod))
                ' The size is the listed file's length in bytes: a three-byte file gives
                ' RIM-COD-Size-1: 3.
                jad.WriteLine("RIM-COD-Size-" & app_count & ": " & New IO.FileInfo(cod).Length)
                app_count += 1
            Next
            jad.Close()
            MsgBox(lang.JADCreated)
        End If
    End Sub

    Private Sub Screenshot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Screenshot.Click
        Dim shotfolder As String = IO.Path.Combine(IO.Path.GetTempPath(), "BBSAK")
        Dim shot As String = IO.Path.Combine(shotfolder, "screenshot.bmp")
        IO.Directory.CreateDirectory(shotfolder)
        ' Deleting the old bitmap first means a failed command leaves no file, so the no-device
        ' message shows instead of a stale picture.
        IO.File.Delete(shot)
        jl.RunCommand("screenshot screenshot.bmp", shotfolder)
        If IO.File.Exists(shot) Then
            ' Reading the bytes into a MemoryStream, rather than using Image.FromFile, leaves the
            ' file unlocked so the next screenshot can delete it.
            Form3.PictureBox1.Image = Image.FromStream(New IO.MemoryStream(IO.File.ReadAllBytes(shot)))
            Form3.Show()
        Else
            MsgBox(lang.nodevice, MsgBoxStyle.Exclamation)
        End If
    End Sub

    Private Sub DumpPhone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DumpPhone.Click
        If MsgBox(lang.DumpPhone, MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            MsgBox(lang.TwentyMin)
            If FolderBrowserDialog1.ShowDialog() = DialogResult.OK Then
                Dim modules As List(Of String) = ListLines("dir -1")
                ProgressBar1.Visible = True
                ProgressBar1.Value = 0
                ' One step per module, so the bar is full when the loop ends. With no modules the
                ' maximum is 0.
                ProgressBar1.Maximum = modules.Count
                Dim saved As Boolean = True
                For Each name As String In modules
                    saved = jl.RunCommand("save " & name & ".cod", FolderBrowserDialog1.SelectedPath) And saved
                    ProgressBar1.Value += 1
                Next
                If saved Then MsgBox(lang.DumpCompleted)
            End If
        End If
    End Sub

    Private Sub ReadEventLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReadEventLog.Click
        EventLogBox.Text = jl.output("eventlog")
        ShowSide(EventLogBox, SaveButtonEventLog)
    End Sub

    Private Sub SaveButtonEventLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveButtonEventLog.Click
        SaveFileDialog1.Filter = "Text|*.txt"
        If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
            IO.File.WriteAllText(SaveFileDialog1.FileName, EventLogBox.Text)
            MsgBox(lang.ELSave)
        End If
    End Sub

    Private Sub ClearEventLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearEventLog.Click
        If jl.RunCommand("cleareventlog") Then MsgBox(lang.ClearEL)
    End Sub

    Private Sub UpdateCheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpdateCheck.Click
        Try
            ' The trimmed text must parse as a Version such as 1.2.0.1. A failed download or parse
            ' lands in the Catch, which shows its message.
            Dim newest As New Version(New Net.WebClient().DownloadString(My.Settings.UpdateUrl).Trim)
            If newest > Reflection.Assembly.GetExecutingAssembly().GetName().Version Then
                MsgBox(lang.Update)
            Else
                MsgBox(lang.NoUpdate)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Form4.Show()
    End Sub

    Private Sub Compact_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Compact.Click
        HideSide()
        Compact.Visible = False
        ' narrowWidth is set only once, at load, so this undoes any number of ShowSide calls.
        Me.Width = narrowWidth
    End Sub

End Class
