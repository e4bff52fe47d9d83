Imports Microsoft.Win32

Public Class OsTests

    ''' <summary>
    ''' Registry backup path that the load test expects to be gone after flashing.
    ''' </summary>
    Private Shared ReadOnly Backup As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "bbsak.reg")

    <Fact>
    Public Sub LoadOsFlashesOnlyTheChosenPackageAndRestoresTheRegistry()
        Ui.Start(Sub(ui)
                     ui.Click(ui.Main.LoadOS)
                     Dim os As BBSAK.OsSelectorForm = ui.Forms.OsSelectorForm
                     Assert.Equal({"9700 5.0.0.1"}, os.ComboBox1.Items.Cast(Of String))
                     ' Choosing the only entry and clicking LoadOS must leave the 9700 OS module,
                     ' but not the 9800 one, in the device folder.
                     os.ComboBox1.SelectedIndex = 0
                     os.LoadOS.PerformClick()
                     Assert.Contains("net_rim_os_9700", ui.Modules)
                     Assert.DoesNotContain("net_rim_os_9800", ui.Modules)
                     ' The 32-bit view of the search paths key must again hold exactly subkeys 1
                     ' and 2.
                     Dim searchPaths As RegistryKey = Registry.LocalMachine.OpenSubKey("Software\Wow6432Node\Research In Motion\AppLoader\SearchPaths")
                     Assert.Equal({"1", "2"}, searchPaths.GetSubKeyNames().OrderBy(Function(k) k))
                     Assert.False(File.Exists(Backup))
                     Assert.True(os.IsDisposed)
                     Assert.Empty(ui.Seen)
                 End Sub)
    End Sub

    <Fact>
    Public Sub LoadOsNeedsAPackageForTheModelAndAChoice()
        Ui.Start(Sub(ui)
                     ' Another hardware ID in deviceinfo.txt makes the first click report
                     ' NoOsText; restoring the seed file lets the second click open the selector.
                     Dim info As String = Path.Combine(ui.Device, "deviceinfo.txt")
                     File.WriteAllText(info, "Hardware ID: 0x87001204" & vbLf & "PIN: 1")
                     ui.Answer("OK", "OK")
                     ui.Click(ui.Main.LoadOS)
                     File.Copy(Path.Combine(Ui.Seed, "deviceinfo.txt"), info, True)
                     ui.Click(ui.Main.LoadOS)
                     ' LoadOS with no entry chosen reports ChooseOS, and the two queued OKs close
                     ' both messages in order.
                     ui.Forms.OsSelectorForm.LoadOS.PerformClick()
                     Assert.Equal({ui.Lang.NoOsText, ui.Lang.ChooseOS}, ui.Seen)
                 End Sub)
    End Sub

    <Fact>
    Public Sub CheckPhoneTypeComparesAnEightCharacterIdWhole()
        Ui.Start(Sub(ui)
                     ' Rooted, so it lands on the current directory's drive; it is deleted right
                     ' after the click since Ui removes only folders made by Temp.
                     Dim package As String = "/Research In Motion/Shared/Loader Files/9860 6.0.0.2"
                     Directory.CreateDirectory(package)
                     File.WriteAllText(Path.Combine(ui.Device, "deviceinfo.txt"), "Hardware ID: 0x1d001404" & vbLf & "PIN: 1")
                     ui.Click(ui.Main.LoadOS)
                     Directory.Delete(package)
                     ' The list, filled before the deletion, holds only the new package.
                     Assert.Equal({"9860 6.0.0.2"}, ui.Forms.OsSelectorForm.ComboBox1.Items.Cast(Of String))
                 End Sub)
    End Sub

    <Fact>
    Public Sub CheckPhoneTypeQuotesAPasswordWithAQuoteOrTrailingBackslash()
        Ui.Start(Sub(ui)
                     ' Password file and typed password both hold a quote and a trailing
                     ' backslash; a listed package shows the check passed with it.
                     File.WriteAllText(Path.Combine(ui.Device, "password.txt"), "q""uote\")
                     ui.Main.MaskedTextBox1.Text = "q""uote\"
                     ui.Click(ui.Main.LoadOS)
                     Assert.Equal(1, ui.Forms.OsSelectorForm.ComboBox1.Items.Count)
                 End Sub)
    End Sub

End Class
