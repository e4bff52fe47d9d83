' Stand-in for Windows' reg.exe: "EXPORT <key> <file>" writes a key tree with its string values
' to a .reg text file, and "IMPORT <file>" writes such a file's keys and values back, both through
' Mono's own registry. Keys start with HKLM or HKEY_LOCAL_MACHINE.
Imports Microsoft.Win32

Module Program

    Function Main(ByVal args() As String) As Integer
        If args(0).ToUpper() = "EXPORT" Then
            Dim key As RegistryKey = Registry.LocalMachine.OpenSubKey(SubPath(args(1)))
            If key Is Nothing Then
                Console.WriteLine("ERROR: The system was unable to find the specified registry key or value.")
                Return 1
            End If
            Using reg As New StreamWriter(args(2))
                reg.WriteLine("Windows Registry Editor Version 5.00")
                Export(reg, "HKEY_LOCAL_MACHINE\" & SubPath(args(1)), key)
            End Using
        ElseIf args(0).ToUpper() = "IMPORT" Then
            Dim key As RegistryKey = Nothing
            For Each line As String In File.ReadAllLines(args(1))
                Dim value As Text.RegularExpressions.Match = Text.RegularExpressions.Regex.Match(line, "^""((?:[^""\\]|\\.)*)""=""((?:[^""\\]|\\.)*)""$")
                If line.StartsWith("[") Then
                    If key IsNot Nothing Then key.Close()
                    key = Registry.LocalMachine.CreateSubKey(SubPath(line.Trim().TrimStart("["c).TrimEnd("]"c)))
                ElseIf value.Success AndAlso key IsNot Nothing Then
                    key.SetValue(Unescape(value.Groups(1).Value), Unescape(value.Groups(2).Value))
                End If
            Next
            If key IsNot Nothing Then key.Close()
        End If
        Console.WriteLine("The operation completed successfully.")
        Return 0
    End Function

    ''' <summary>The key's path below HKEY_LOCAL_MACHINE.</summary>
    Private Function SubPath(ByVal name As String) As String
        ' Whatever root the name starts with is dropped and HKEY_LOCAL_MACHINE is used, unlike
        ' reg.exe, which honours roots such as HKCU.
        Return name.Substring(name.IndexOf("\"c) + 1)
    End Function

    Private Sub Export(ByVal reg As StreamWriter, ByVal name As String, ByVal key As RegistryKey)
        reg.WriteLine()
        reg.WriteLine("[" & name & "]")
        For Each value As String In key.GetValueNames()
            ' Every value is written as a quoted string through CStr, unlike reg.exe, which writes
            ' a DWORD of 7 as dword:00000007.
            reg.WriteLine("""" & Escape(value) & """=""" & Escape(CStr(key.GetValue(value))) & """")
        Next
        For Each child As String In key.GetSubKeyNames()
            Export(reg, name & "\" & child, key.OpenSubKey(child))
        Next
    End Sub

    Private Function Escape(ByVal text As String) As String
        Return text.Replace("\", "\\").Replace("""", "\""")
    End Function

    Private Function Unescape(ByVal text As String) As String
        Return System.Text.RegularExpressions.Regex.Replace(text, "\\(.)", "$1")
    End Function

End Module
