' Lets the user pick one installed operating-system loader folder that matches the attached
' device, then runs the desktop loader with only that folder registered. On load, CheckPhoneType
' asks an external command-line tool for device info and sets the shared phonetype field to a
' four-character model prefix. That prefix filters the folder names shown in ComboBox1.
' LoadOS_Click backs up the loader's search-path registry key with reg.exe, deletes each subkey
' whose Path is not in the chosen folder, runs Loader.exe and waits for it, then restores the key
' from the backup.
Imports System.IO

Public Class OsSelectorForm
    ''' <summary>
    ''' phonetype starts empty and only CheckPhoneType sets it; while it is empty no four-character
    ''' folder prefix can equal it, so no folder is listed.
    ''' </summary>
    Dim lang As New language, phonetype As String = ""
    Private Sub OsSelectorForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'OS part
        lang.Load()
        ' The common program files folder of the running process is tried first, and the fixed x86
        ' path is used only when that folder is missing.
        Dim newdirectory As String = String.Concat(Environment.GetFolderPath(Environment.SpecialFolder.CommonProgramFiles), "\Research In Motion\Shared\Loader Files")
        Dim hard_newdirectory As String = "C:\Program Files (x86)\Common Files\Research In Motion\Shared\Loader Files"
        ' If neither folder exists, nothing is added and the form stays open with an empty list,
        ' so Load only shows the choose prompt.
        If Directory.Exists(newdirectory) Then
            Dim Folder As String
            CheckPhoneType()
            For Each Folder In Directory.GetDirectories(newdirectory)
                ' A folder is listed only when its first four characters equal phonetype: with
                ' phonetype "9700", a folder named "9700M_x" is added and "9650_y" is not.
                If Path.GetFileName(Folder).Substring(0, 4) = phonetype Then
                    ComboBox1.Items.Add(Path.GetFileName(Folder))
                End If
            Next
            ' An empty list ends the form with a warning instead of offering a blank choice.
            If ComboBox1.Items.Count = 0 Then
                Close()
                MsgBox(lang.NoOsText, MsgBoxStyle.Exclamation)
            End If
        ElseIf Directory.Exists(hard_newdirectory) Then
            Dim Folder As String
            CheckPhoneType()
            For Each Folder In Directory.GetDirectories(hard_newdirectory)
                If Path.GetFileName(Folder).Substring(0, 4) = phonetype Then
                    ComboBox1.Items.Add(Path.GetFileName(Folder))
                End If
            Next
            If ComboBox1.Items.Count = 0 Then
                Close()
                MsgBox(lang.NoOsText, MsgBoxStyle.Exclamation)
            End If
        End If
    End Sub

    Private Sub LoadOS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LoadOS.Click
        ' An empty selection changes nothing on disk or in the registry.
        If ComboBox1.Text = "" Then
            MsgBox(lang.ChooseOS, MsgBoxStyle.Exclamation)
            Exit Sub
        Else
            Dim hard_Vendor, new_vendor As String
            hard_Vendor = "C:\Program Files (x86)\Common Files\Research In Motion\AppLoader\Vendor.xml"
            new_vendor = String.Concat(Environment.GetFolderPath(Environment.SpecialFolder.CommonProgramFiles), "\Research In Motion\AppLoader\Vendor.xml")
            ' Only the first existing location of the vendor file is deleted.
            If File.Exists(new_vendor) Then
                File.Delete(new_vendor)
            ElseIf File.Exists(hard_Vendor) Then
                File.Delete(hard_Vendor)
            End If
            Dim export As New Process
            export.StartInfo.UseShellExecute = False
            export.StartInfo.RedirectStandardOutput = True
            export.StartInfo.FileName = "reg.exe"
            ' A leftover backup is removed first, because reg.exe EXPORT asks before overwriting
            ' an existing file, and that prompt would stall the hidden process; the same path is
            ' later the IMPORT source.
            If File.Exists(String.Concat(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "\bbsak.reg")) Then
                File.Delete(String.Concat(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "\bbsak.reg"))
            End If
            ' IntPtr.Size gives the process bitness: 4 means a 32-bit process that opens the key
            ' directly, and 8 means a 64-bit process that must name the Wow6432Node view, where
            ' 32-bit programs' keys are stored.
            If IntPtr.Size = 4 Then
                export.StartInfo.Arguments = "EXPORT ""HKLM\Software\Research In Motion\AppLoader\SearchPaths"" """ & Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) + "\bbsak.reg"""
                export.StartInfo.CreateNoWindow = True
                export.Start()
                ' Waiting makes sure the backup is complete before any subkey is deleted, so the
                ' later import can restore the full original set.
                export.WaitForExit()
                Dim key As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software\Research In Motion\AppLoader\SearchPaths", True)
                Dim child As String = ""
                For Each child In key.GetSubKeyNames
                    Dim childKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software\Research In Motion\AppLoader\SearchPaths\" + child, True)
                    ' The Path value is reduced to the name of its parent folder:
                    ' "D:\L\9700A\app.alx" gives "D:\L\9700A" and then "9700A", and the subkey
                    ' survives only when that equals the selected folder name. GetSubKeyNames
                    ' returns an array, so deleting during the loop does not disturb the
                    ' iteration.
                    If Path.GetFileName(Path.GetDirectoryName(childKey.GetValue("Path"))) <> ComboBox1.Text Then
                        key.DeleteSubKey(child)
                    End If
                    childKey.Close()
                Next
                key.Close()
            ElseIf IntPtr.Size = 8 Then
                export.StartInfo.Arguments = "EXPORT ""HKLM\Software\Wow6432Node\Research In Motion\AppLoader\SearchPaths"" """ & Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) + "\bbsak.reg"""
                export.StartInfo.CreateNoWindow = True
                export.Start()
                export.WaitForExit()
                Dim key As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software\Wow6432Node\Research In Motion\AppLoader\SearchPaths", True)
                Dim child As String = ""
                For Each child In key.GetSubKeyNames
                    Dim childKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software\Wow6432Node\Research In Motion\AppLoader\SearchPaths\" + child, True)
                    ' Applies the same parent-folder filter as the 32-bit branch, but to the
                    ' Wow6432Node view.
                    If Path.GetFileName(Path.GetDirectoryName(childKey.GetValue("Path"))) <> ComboBox1.Text Then
                        key.DeleteSubKey(child)
                    End If
                    childKey.Close()
                Next
                key.Close()
            End If
            ' FileName is replaced by whichever Loader.exe path exists. If neither exists, no
            ' loader runs, yet the registry is still restored below.
            Dim Loader As New Process
            Loader.StartInfo.UseShellExecute = False
            Loader.StartInfo.RedirectStandardOutput = True
            Loader.StartInfo.FileName = "loader"
            Dim UserLocation, HardLocation As String
            UserLocation = String.Concat(Environment.GetFolderPath(Environment.SpecialFolder.CommonProgramFiles), "\Research In Motion\AppLoader\Loader.exe")
            HardLocation = "C:\Program Files (x86)\Common Files\Research In Motion\AppLoader\Loader.exe"

            If File.Exists(UserLocation) Then
                Loader.StartInfo.FileName = Path.GetFullPath(UserLocation)
                Loader.Start()
                Loader.WaitForExit()
            ElseIf File.Exists(HardLocation) Then
                Loader.StartInfo.FileName = HardLocation
                Loader.Start()
                Loader.WaitForExit()
            End If

            ' Importing the backup puts back the subkeys deleted above, so the other operating
            ' systems are registered again once the loader has exited.
            Dim import As New Process
            import.StartInfo.UseShellExecute = False
            import.StartInfo.RedirectStandardOutput = True
            import.StartInfo.FileName = "reg.exe"
            import.StartInfo.Arguments = "IMPORT """ & Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) + "\bbsak.reg"""
            import.StartInfo.CreateNoWindow = True
            import.Start()
            import.WaitForExit()
        End If
        ' File.Delete does not throw when the file is absent.
        File.Delete(String.Concat(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "\bbsak.reg"))
        ' Every process above is started and then waited on, so the form closes only after the
        ' loader and the restore have finished.
        Close()
    End Sub

    Private Sub Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel.Click
        Close()
    End Sub
    ''' <summary>
    ''' Runs the external tool with deviceinfo, reads the tail of its first output line and maps it
    ''' to a model prefix in phonetype, which OsSelectorForm_Load then uses as its folder filter.
    ''' </summary>
    Private Sub CheckPhoneType()

        ' The password comes from MaskedTextBox1 on Form1, and an empty box leaves out the -w
        ' option.
        Dim password As String = Form1.MaskedTextBox1.Text
        Dim usbget1 As New Process
        usbget1.StartInfo.UseShellExecute = False
        usbget1.StartInfo.RedirectStandardOutput = True
        usbget1.StartInfo.FileName = "javaloader.exe"
        If Form1.MaskedTextBox1.Text = "" Then
            usbget1.StartInfo.Arguments = "-u deviceinfo"
        Else
            ' Embedded quotes are backslash-escaped and a trailing backslash is doubled, so the
            ' closing quote stays a delimiter under the standard Windows argument parsing. For
            ' example, a"b\ becomes "-wa\"b\\", which the tool receives as -wa"b\.
            Dim quotedPassword As String = password.Replace("""", "\""")
            If quotedPassword.EndsWith("\") Then quotedPassword &= "\"
            usbget1.StartInfo.Arguments = "-u ""-w" + quotedPassword + """ deviceinfo"
        End If
        usbget1.StartInfo.CreateNoWindow = True
        usbget1.Start()
        Dim reader As StreamReader = usbget1.StandardOutput
        ' Only the first line of the loader's output is used. The rest is read so that the loader
        ' can exit before its handle is released.
        Dim data As String = reader.ReadLine()
        reader.ReadToEnd()
        usbget1.WaitForExit()
        usbget1.Close()
        ' ReadLine returns Nothing when there is no output, and VB compares Nothing as equal to
        ' "", so that case also shows the no-device message and leaves phonetype unchanged.
        If data = "" Then
            MsgBox(lang.nodevice, MsgBoxStyle.Exclamation)
        ElseIf data.Length - 8 >= 8 Then
            ' The eight-character labels are compared with the last eight characters, and the others
            ' with the last seven. When no label matches, phonetype keeps its previous value.
            Dim phone As String = data.Substring(data.Length - 8)
            ' For example, a line ending in "x4001507" gives the eight characters "x4001507",
            ' which are not in this list, so the first character is dropped and "4001507" sets
            ' phonetype to "9700". Array.IndexOf and Select Case both compare case-sensitively
            ' under VB's default Option Compare Binary, so each label's letter case must match the
            ' output exactly.
            If Array.IndexOf({"8C000F03", "04000e04", "85001503", "0e000f04", "16000d04", "16001404", "1d001404"}, phone) < 0 Then phone = phone.Substring(1)
            ' Several labels map to the same prefix, and only the first matching Case runs.
            Select Case phone
                Case "4000d03"
                    phonetype = "8100"
                Case "f000d03"
                    phonetype = "8110"
                Case "d000d03"
                    phonetype = "8120"
                Case "4000d04"
                    phonetype = "8130"
                Case "6000d04"
                    phonetype = "8130"
                Case "d001103"
                    phonetype = "8220"
                Case "4001104"
                    phonetype = "8230"
                Case "6001104"
                    phonetype = "8230"
                Case "6000f03"
                    phonetype = "8300"
                Case "d000f03"
                    phonetype = "8310"
                Case "4000f03"
                    phonetype = "8320"
                Case "4000f04"
                    phonetype = "8330"
                Case "6000f04"
                    phonetype = "8330"
                Case "4000f05"
                    phonetype = "8350"
                ' An eight-character Case can match only if its label is also in the list above;
                ' otherwise phone has already been cut to seven characters.
                Case "8C000F03"
                    phonetype = "8520"
                Case "5000F04"
                    phonetype = "8530"
                Case "4000e03"
                    phonetype = "8800"
                Case "d000e03"
                    phonetype = "8820"
                Case "04000e04"
                    phonetype = "8830"
                Case "6000e04"
                    phonetype = "8830"
                Case "4001503"
                    phonetype = "8900"
                Case "85001503"
                    phonetype = "8980"
                Case "4000e07"
                    phonetype = "9000"
                Case "5000d07"
                    phonetype = "9100"
                Case "4000f07"
                    phonetype = "9300"
                Case "0e000f04"
                    phonetype = "9330"
                Case "e001507"
                    phonetype = "9360"
                Case "c000f04"
                    phonetype = "9370"
                Case "4000e07"
                    phonetype = "9500"
                Case "d001404"
                    phonetype = "9520"
                Case "4001404"
                    phonetype = "9530"
                Case "c001404"
                    phonetype = "9550"
                Case "d000d04"
                    phonetype = "9630"
                Case "16000d04"
                    phonetype = "9630"
                Case "5001504"
                    phonetype = "9650"
                Case "7001504"
                    phonetype = "9650"
                Case "4001507"
                    phonetype = "9700"
                Case "5001807"
                    phonetype = "9800"
                Case "c001804"
                    phonetype = "9800"
                Case "16001404"
                    phonetype = "9850"
                Case "1d001404"
                    phonetype = "9860"
                Case "7001204"
                    phonetype = "9900"
                Case "5001204"
                    phonetype = "9930"
            End Select
        End If
    End Sub
End Class
