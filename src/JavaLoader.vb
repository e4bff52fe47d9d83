''' <summary>
''' Runs the command-line loader executable with one command per call and either reports success by
''' its exit code (RunCommand) or returns its printed output (output). Every call starts a new
''' hidden process with "-u" and reads the password from Form1's masked text box. When the password
''' is set, it is passed as "-w" followed by the password. The radio and wipe helpers are built on
''' RunCommand. Each wipe switches the radio off, reloads the language strings, asks for a Yes/No
''' confirmation and only then sends its command.
''' </summary>
Public Class JavaLoader

    Private lang As New language

    ''' <summary>
    ''' Runs one loader command and waits for it to exit. An empty jl_loc leaves the working
    ''' directory unset. Returns True when the loader exits with code 0.
    ''' </summary>
    Public Function RunCommand(ByVal myarg As String, Optional ByVal jl_loc As String = "") As Boolean

        ' The password is read again on every call, so an edit in the box applies to the next
        ' command.
        Dim jl_password = Form1.MaskedTextBox1.Text

        Dim CmdProcess As New Process
        CmdProcess.StartInfo.UseShellExecute = False
        CmdProcess.StartInfo.RedirectStandardOutput = True
        CmdProcess.StartInfo.FileName = IO.Path.GetFullPath("javaloader.exe")
        If jl_loc <> "" Then CmdProcess.StartInfo.WorkingDirectory = IO.Path.GetFullPath(jl_loc)

        If jl_password = "" Then
            CmdProcess.StartInfo.Arguments = "-u " & myarg
        Else
            ' There is no space between "-w" and the password: a password abc with myarg "radio
            ' on" gives "-u -wabc radio on".
            CmdProcess.StartInfo.Arguments = "-u -w" & jl_password & " " & myarg
        End If

        CmdProcess.StartInfo.CreateNoWindow = True
        CmdProcess.Start()
        ' The output is read to the end so that a full pipe cannot block the loader.
        CmdProcess.StandardOutput.ReadToEnd()
        CmdProcess.WaitForExit()
        RunCommand = CmdProcess.ExitCode = 0
        CmdProcess.Close()

    End Function

    Public Function output(ByVal cmd As String) As String
        Dim jl_password = Form1.MaskedTextBox1.Text

        Dim CmdProcess As New Process
        CmdProcess.StartInfo.UseShellExecute = False
        CmdProcess.StartInfo.RedirectStandardOutput = True
        ' Unlike RunCommand, the path is not made absolute and no working directory is set.
        CmdProcess.StartInfo.FileName = "javaloader.exe"

        If jl_password = "" Then
            CmdProcess.StartInfo.Arguments = "-u " & cmd
        Else
            CmdProcess.StartInfo.Arguments = "-u -w" & jl_password & " " & cmd
        End If

        CmdProcess.StartInfo.CreateNoWindow = True
        CmdProcess.Start()
        ' The result is the whole standard output. The exit code is not checked, so a failed
        ' command returns whatever it printed.
        output = CmdProcess.StandardOutput.ReadToEnd()
        CmdProcess.WaitForExit()
        CmdProcess.Close()
    End Function

    Public Sub onradio()
        RunCommand("radio on")
    End Sub

    Public Sub killradio()
        RunCommand("radio off")
    End Sub

    Public Sub itpolicy()
        ' The radio is switched off before the prompt, so it is already off if the user then
        ' answers No.
        killradio()
        lang.Load()
        If MsgBox(lang.FactoryReset, MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            ' The success message appears only for exit code 0. A failure shows no message.
            If RunCommand("resettofactory") Then MsgBox(lang.FactoryResetSuccess)
        End If

    End Sub

    Public Sub WipeDevice()
        killradio()
        lang.Load()
        If MsgBox(lang.FactoryReset, MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            ' This uses the same confirmation text as the factory reset. Only the command sent
            ' differs.
            If RunCommand("wipe") Then MsgBox(lang.DeviceWipeCompleted)
        End If

    End Sub

    Public Sub wipeapps()
        killradio()
        lang.Load()
        If MsgBox(lang.Erase3rdParty, MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            If RunCommand("wipe -a") Then MsgBox(lang.WipeComplete)
        End If

    End Sub

End Class
