' Stand-in for the vendor's desktop application loader Loader.exe: loads onto the device folder
' (JAVALOADER_DEVICE, default: bbsak-device in the temp folder, as for the javaloader stand-in) the
' .cod files of the Path folder of every subkey of AppLoader\SearchPaths, and prints each one.
Imports Microsoft.Win32

Module Program

    Sub Main()
        Dim device As String = Environment.GetEnvironmentVariable("JAVALOADER_DEVICE")
        If String.IsNullOrEmpty(device) Then device = Path.Combine(Path.GetTempPath(), "bbsak-device")
        Dim searchPaths As RegistryKey = Registry.LocalMachine.OpenSubKey(If(Environment.Is64BitProcess, "Software\Wow6432Node\Research In Motion\AppLoader\SearchPaths", "Software\Research In Motion\AppLoader\SearchPaths"))
        For Each child As String In searchPaths.GetSubKeyNames()
            For Each cod As String In Directory.GetFiles(CStr(searchPaths.OpenSubKey(child).GetValue("Path")), "*.cod")
                File.Copy(cod, Path.Combine(device, Path.GetFileName(cod)), True)
                Console.WriteLine("Loaded " & Path.GetFileName(cod))
            Next
        Next
    End Sub

End Module
