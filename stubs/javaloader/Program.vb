' Stand-in for the handheld and the vendor's USB loader javaloader.exe, called as
' "javaloader.exe -u [-w<password>] <command>". The device is a folder, named by the environment
' variable JAVALOADER_DEVICE (default: bbsak-device in the temp folder); no folder means no device
' connected, and every command prints nothing. The folder holds one <module>.cod file per module
' (first line: its version), deviceinfo.txt, eventlog.txt, and optionally password.txt and
' itpolicy.txt.
Module Program

    Private device As String

    Function Main(ByVal args() As String) As Integer
        device = Environment.GetEnvironmentVariable("JAVALOADER_DEVICE")
        If String.IsNullOrEmpty(device) Then device = Path.Combine(Path.GetTempPath(), "bbsak-device")
        If Not Directory.Exists(device) Then Return 1
        Dim rest As New List(Of String)(args)
        rest.Remove("-u")
        Dim password As String = ""
        If rest.Count > 0 AndAlso rest(0).StartsWith("-w") Then
            password = rest(0).Substring(2)
            rest.RemoveAt(0)
        End If
        Dim passwordFile As String = Path.Combine(device, "password.txt")
        If File.Exists(passwordFile) AndAlso File.ReadAllText(passwordFile).Trim() <> password Then
            Console.WriteLine("Password required")
            Return 1
        End If
        If rest.Count = 0 Then Return 1
        Dim names As List(Of String) = rest.Skip(1).ToList()
        Select Case rest(0)
            Case "deviceinfo"
                Console.Write(File.ReadAllText(Path.Combine(device, "deviceinfo.txt")))
            Case "dir"
                Dim terse As Boolean = names.Contains("-1")
                Console.WriteLine(If(terse, "Name", "Name Version Size"))
                Console.WriteLine(New String("-"c, 45))
                For Each cod As String In Modules()
                    If terse Then
                        Console.WriteLine(Path.GetFileNameWithoutExtension(cod))
                    Else
                        Console.WriteLine(Path.GetFileNameWithoutExtension(cod) & " " & File.ReadLines(cod).First().Trim() & " " & New FileInfo(cod).Length)
                    End If
                Next
            Case "save"
                For Each name As String In names
                    If File.Exists(Path.Combine(device, name)) Then
                        File.Copy(Path.Combine(device, name), name, True)
                    Else
                        Console.WriteLine("No module " & name)
                    End If
                Next
            Case "load"
                For Each name As String In names
                    If name.EndsWith(".jad", StringComparison.OrdinalIgnoreCase) Then
                        ' A .jad brings every file that its RIM-COD-URL lines name, from beside it.
                        For Each line As String In File.ReadAllLines(name)
                            Dim url As Text.RegularExpressions.Match = Text.RegularExpressions.Regex.Match(line, "^RIM-COD-URL(-\d+)?:\s*(.+)$")
                            If url.Success Then LoadModule(Path.Combine(Path.GetDirectoryName(Path.GetFullPath(name)), url.Groups(2).Value.Trim()))
                        Next
                    Else
                        LoadModule(name)
                    End If
                Next
            Case "erase"
                For Each name As String In names.Where(Function(n) n <> "-f")
                    File.Delete(Path.Combine(device, name & ".cod"))
                Next
            Case "wipe"
                ' Every module but the system's net_rim_ ones; "-a" leaves the event log.
                For Each cod As String In Modules().Where(Function(m) Not Path.GetFileName(m).StartsWith("net_rim_"))
                    File.Delete(cod)
                    Console.WriteLine("Erased " & Path.GetFileName(cod))
                Next
                If Not names.Contains("-a") Then File.WriteAllText(Path.Combine(device, "eventlog.txt"), "")
            Case "resettofactory"
                File.Delete(Path.Combine(device, "itpolicy.txt"))
                File.Delete(passwordFile)
            Case "radio"
                File.WriteAllText(Path.Combine(device, "radio.txt"), names(0))
            Case "eventlog"
                Console.Write(File.ReadAllText(Path.Combine(device, "eventlog.txt")))
            Case "cleareventlog"
                File.WriteAllText(Path.Combine(device, "eventlog.txt"), "")
            Case "screenshot"
                ' The screen shows the names of the device's modules.
                Using screen As New Drawing.Bitmap(240, 320), g As Drawing.Graphics = Drawing.Graphics.FromImage(screen)
                    g.Clear(Drawing.Color.White)
                    g.DrawString(String.Join(Environment.NewLine, Modules().Select(Function(m) Path.GetFileNameWithoutExtension(m))), New Drawing.Font(Drawing.FontFamily.GenericSansSerif, 9), Drawing.Brushes.Black, 4, 4)
                    screen.Save(names(0), Drawing.Imaging.ImageFormat.Bmp)
                End Using
            Case Else
                Console.WriteLine("Unknown command " & rest(0))
                Return 1
        End Select
        Return 0
    End Function

    Private Function Modules() As String()
        Dim cods As String() = Directory.GetFiles(device, "*.cod")
        Array.Sort(cods, StringComparer.Ordinal)
        Return cods
    End Function

    Private Sub LoadModule(ByVal file As String)
        IO.File.Copy(file, Path.Combine(device, Path.GetFileName(file)), True)
    End Sub

End Module
