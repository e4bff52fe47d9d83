''' <summary>
''' Tests of the device actions against the device folder ui.Device: connecting with and without a
''' password, killing the desktop software, backing up, wiping, factory resetting and restoring.
''' They fix what the input form's backup and the loader's wipe, reset and restore must leave
''' behind. That covers which modules a backup keeps, what radio.txt holds afterwards and which
''' messages appear, in order. Each test changes the device folder's files directly to set up its
''' case.
''' </summary>
Public Class DeviceTests

    <Fact>
    Public Sub ConnectReadsTheDeviceOrSaysThereIsNone()
        Ui.Start(Sub(ui)
                     ui.Click(ui.Main.ConnectButton)
                     ' The PIN comes from deviceinfo.txt. Success also switches the button to the
                     ' reconnect text.
                     Assert.Contains("PIN: 0x2A4F01C3", ui.Main.TextBox1.Text)
                     Assert.Equal("Reconnect", ui.Main.ConnectButton.Text)
                     ' Without the folder the stub prints nothing, which ConnectButton takes as no
                     ' device.
                     Directory.Delete(ui.Device, True)
                     ui.Answer("OK")
                     ui.Click(ui.Main.ConnectButton)
                     Assert.Equal({ui.Lang.nodevice}, ui.Seen)
                     Assert.Equal(ui.Lang.disconnect_text, ui.Main.TextBox1.Text)
                 End Sub)
    End Sub

    <Fact>
    Public Sub ConnectSendsThePasswordAndNeedsAPinLine()
        Ui.Start(Sub(ui)
                     ' The stub compares the trimmed file text with the -w argument. The first
                     ' click, before any password is typed, and the second, with "se", therefore
                     ' both fail, and Password is seen twice.
                     File.WriteAllText(Path.Combine(ui.Device, "password.txt"), "se cret")
                     ui.Answer("OK", "OK")
                     ui.Click(ui.Main.ConnectButton)
                     ui.Main.MaskedTextBox1.Text = "se"
                     ui.Click(ui.Main.ConnectButton)
                     Assert.Equal({ui.Lang.Password, ui.Lang.Password}, ui.Seen)
                     File.WriteAllText(Path.Combine(ui.Device, "password.txt"), "secret")
                     ui.Main.MaskedTextBox1.Text = "secret"
                     ' With the file and MaskedTextBox1 both holding "secret", the connect gets
                     ' through.
                     ui.Click(ui.Main.ConnectButton)
                     Assert.Contains("PIN:", ui.Main.TextBox1.Text)
                     ' Device info without a PIN line is rejected with pinnotfound_text.
                     File.WriteAllText(Path.Combine(ui.Device, "deviceinfo.txt"), "Hardware ID: 0x84001507")
                     ui.Answer("OK")
                     ui.Click(ui.Main.ConnectButton)
                     Assert.Equal(ui.Lang.pinnotfound_text, ui.Seen.Last())
                 End Sub)
    End Sub

    <Fact>
    Public Sub KillProcessesEndsTheDesktopSoftware()
        Ui.Start(Sub(ui)
                     Dim desktop As String = Path.Combine(Ui.Temp(), "DesktopMgr")
                     ' A copy of /bin/sleep named DesktopMgr plays the desktop software. After the
                     ' click it must exit within 5 seconds, well before its 60.
                     File.Copy("/bin/sleep", desktop)
                     Dim running As Process = Process.Start(New ProcessStartInfo(desktop, "60") With {.UseShellExecute = False})
                     ui.Click(ui.Main.KillProcesses)
                     Assert.True(running.WaitForExit(5000))
                 End Sub)
    End Sub

    <Fact>
    Public Sub BackupSavesTheThirdPartyAndWhitelistedModules()
        Ui.Start(Sub(ui)
                     Dim name As String = "backup-" & Guid.NewGuid().ToString("N")
                     ui.Click(ui.Main.BackupApps)
                     ui.Forms.input.TextBox1.Text = name
                     ui.Answer("OK", "OK")
                     ui.Forms.input.OkButton.PerformClick()
                     Dim folder As String = Path.Combine(Application.StartupPath, "Backup", name)
                     ' Kept: both com_example modules and the facebook and twitter net_rim_
                     ' modules. Left out: SecurIDLib, net_rim_os and net_rim_bb_browser. The list
                     ' is in ordinal order to match the sorted file names.
                     Dim saved() As String = {"com_example_game.cod", "com_example_notes.cod", "net_rim_bb_facebook.cod", "net_rim_bb_twitter.cod"}
                     Assert.Equal({"backup.alx", "backup.jad"}.Concat(saved), Directory.GetFiles(folder).Select(Function(f) Path.GetFileName(f)).OrderBy(Function(f) f, StringComparer.Ordinal))
                     Dim alx As String = File.ReadAllText(Path.Combine(folder, "backup.alx"))
                     Assert.Contains("<application id=""com_example_game"">", alx)
                     Assert.DoesNotContain("SecurIDLib", alx)
                     Assert.DoesNotContain("net_rim_os", alx)
                     Dim jad As String = File.ReadAllText(Path.Combine(folder, "backup.jad"))
                     ' Four modules give URL keys 1 to 4 and none beyond.
                     Assert.Contains("RIM-COD-URL-4: net_rim_bb_twitter.cod", jad)
                     Assert.DoesNotContain("RIM-COD-URL-5", jad)
                     Assert.Equal(saved, ui.Main.EventLogBox.Lines.Where(Function(l) l <> ""))
                     Assert.Equal(ui.Main.ProgressBar1.Maximum, ui.Main.ProgressBar1.Value)
                     Assert.Equal({ui.Lang.Flash, ui.Lang.BackupCompleteText}, ui.Seen)
                     ' The stub's radio command writes its argument to radio.txt, so the backup
                     ' must leave the radio on.
                     Assert.Equal("on", File.ReadAllText(Path.Combine(ui.Device, "radio.txt")))
                     Directory.Delete(folder, True)
                 End Sub)
    End Sub

    <Fact>
    Public Sub BackupRefusesAnEmptyOrTakenNameAndADeviceWithoutApps()
        Ui.Start(Sub(ui)
                     Dim taken As String = Path.Combine(Application.StartupPath, "Backup", "taken-" & Guid.NewGuid().ToString("N"))
                     Directory.CreateDirectory(taken)
                     ui.Click(ui.Main.BackupApps)
                     ui.Answer("OK", "OK")
                     ' An empty name gives BackupName; the taken folder name gives folderexists
                     ' and clears the text box.
                     ui.Forms.input.OkButton.PerformClick()
                     ui.Forms.input.TextBox1.Text = Path.GetFileName(taken)
                     ui.Forms.input.OkButton.PerformClick()
                     Assert.Equal({ui.Lang.BackupName, ui.Lang.folderexists}, ui.Seen)
                     Assert.Equal("", ui.Forms.input.TextBox1.Text)
                     ' Leaves only SecurIDLib and net_rim_os, which the backup does not count as
                     ' third-party apps, so no backup folder may be created.
                     For Each cod As String In Directory.GetFiles(ui.Device, "*.cod").Where(Function(f) Not {"SecurIDLib.cod", "net_rim_os.cod"}.Contains(Path.GetFileName(f)))
                         File.Delete(cod)
                     Next
                     Dim name As String = "none-" & Guid.NewGuid().ToString("N")
                     ui.Forms.input.TextBox1.Text = name
                     ui.Answer("OK", "OK")
                     ui.Forms.input.OkButton.PerformClick()
                     Assert.Equal("No 3rd Party Apps Found.", ui.Seen.Last())
                     Assert.False(Directory.Exists(Path.Combine(Application.StartupPath, "Backup", name)))
                     Directory.Delete(taken)
                 End Sub)
    End Sub

    <Fact>
    Public Sub MakeJadNumbersOnlyNamedLinesWithTheirOwnSize()
        Ui.Run(Sub(ui)
                     ui.Forms.input.Show()
                     Dim folder As String = Path.Combine(Application.StartupPath, "Backup", "jad-" & Guid.NewGuid().ToString("N"))
                     Directory.CreateDirectory(folder)
                     ' Imitates a dir listing. The header and the blank line get no number, and
                     ' com_b has no size column, so it gets a URL key but no size key. Numbering
                     ' goes on to 3 for com_c.
                     File.WriteAllLines(Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "read_temp.txt"), {"Name Version Size", "com_a 1.0 100", "", "com_b 2.0", "com_c 1.0 300"})
                     ui.Forms.input.MakeJad(Path.GetFileName(folder))
                     Dim jad() As String = File.ReadAllLines(Path.Combine(folder, "backup.jad")).Where(Function(l) l.StartsWith("RIM")).ToArray()
                     Directory.Delete(folder, True)
                     Assert.Equal({"RIM-COD-URL-1: com_a.cod", "RIM-COD-Size-1: 100", "RIM-COD-URL-2: com_b.cod", "RIM-COD-URL-3: com_c.cod", "RIM-COD-Size-3: 300"}, jad)
                 End Sub)
    End Sub

    <Fact>
    Public Sub WipeLeavesOnlyTheSystemModules()
        Ui.Start(Sub(ui)
                     ' Enough modules that the loader's report of them fills more than a pipe.
                     For i As Integer = 1 To 2000
                         File.WriteAllText(Path.Combine(ui.Device, "com_example_module_with_a_long_name_" & i & ".cod"), "1.0")
                     Next
                     ui.Answer("Yes", "OK")
                     ui.Click(ui.Main.WipeDevice)
                     ' Every non-net_rim_ module is gone, including the 2000 added ones. The
                     ' emptied event log shows that the stub's wipe ran without -a.
                     Assert.Equal({"net_rim_bb_browser", "net_rim_bb_facebook", "net_rim_bb_twitter", "net_rim_os"}, ui.Modules)
                     Assert.Equal("", File.ReadAllText(Path.Combine(ui.Device, "eventlog.txt")))
                     Assert.Equal({ui.Lang.FactoryReset, ui.Lang.DeviceWipeCompleted}, ui.Seen)
                 End Sub)
    End Sub

    <Fact>
    Public Sub FactoryResetDropsTheItPolicyAndPassword()
        Ui.Start(Sub(ui)
                     File.WriteAllText(Path.Combine(ui.Device, "password.txt"), "pw")
                     ' Without the device password the reset must not happen: itpolicy.txt stays,
                     ' and only the confirmation was seen.
                     ui.Answer("Yes")
                     ui.Click(ui.Main.FactoryReset)
                     Assert.True(File.Exists(Path.Combine(ui.Device, "itpolicy.txt")))
                     Assert.Equal({ui.Lang.FactoryReset}, ui.Seen)
                     ui.Main.MaskedTextBox1.Text = "pw"
                     ui.Answer("Yes", "OK")
                     ' With MaskedTextBox1 holding the password, resettofactory removes
                     ' itpolicy.txt and password.txt, and radio.txt must read off.
                     ui.Click(ui.Main.FactoryReset)
                     Assert.False(File.Exists(Path.Combine(ui.Device, "itpolicy.txt")))
                     Assert.False(File.Exists(Path.Combine(ui.Device, "password.txt")))
                     Assert.Equal("off", File.ReadAllText(Path.Combine(ui.Device, "radio.txt")))
                     Assert.Equal(ui.Lang.FactoryResetSuccess, ui.Seen.Last())
                 End Sub)
    End Sub

    <Fact>
    Public Sub RestoreWipesTheAppsAndLoadsTheBackup()
        Ui.Start(Sub(ui)
                     Dim backup As String = Ui.Temp()
                     File.WriteAllText(Path.Combine(backup, "com_example_saved.cod"), "1.0")
                     File.WriteAllText(Path.Combine(backup, "backup.jad"), "RIM-COD-URL-1: com_example_saved.cod")
                     ui.Main.FolderBrowserDialog1.SelectedPath = backup
                     ' Four dialogs: the folder browser, the Erase3rdParty confirmation,
                     ' WipeComplete and RestoreReboot.
                     ui.Answer("OK", "Yes", "OK", "OK")
                     ui.Click(ui.Main.RestoreApps)
                     ' The wipe removed the three non-net_rim_ modules. The jad added
                     ' com_example_saved, whose URL line the stub resolves beside backup.jad.
                     Assert.Equal({"com_example_saved", "net_rim_bb_browser", "net_rim_bb_facebook", "net_rim_bb_twitter", "net_rim_os"}, ui.Modules)
                     Assert.Equal({ui.Lang.Erase3rdParty, ui.Lang.WipeComplete, ui.Lang.RestoreReboot}, ui.Seen.Skip(1))
                 End Sub)
    End Sub

End Class
