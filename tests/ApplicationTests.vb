''' <summary>
''' UI tests that click Form1's buttons and check both the form and the device folder. They cover
''' listing and saving modules, installing .cod files, saving and erasing selected modules, and
''' building a .jad that then installs. The expected values follow the starting device, whose seven
''' modules list in ordinal order as SecurIDLib, com_example_game, com_example_notes and four
''' net_rim_ modules. Messages are checked by comparing ui.Seen with the lang strings and dialog
''' titles that Form1 uses.
''' </summary>
Public Class ApplicationTests

    <Fact>
    Public Sub ReadSystemListsTheModulesAndSavesTheListing()
        Ui.Start(Sub(ui)
                     ui.Click(ui.Main.ReadSystem)
                     ' Row 0 is SecurIDLib because the names sort ordinally and uppercase S comes
                     ' before lowercase c. The 4 is that file's byte length, which the stub's dir
                     ' reports as the size.
                     Assert.Equal(7, ui.Main.ReadSysBox.Items.Count)
                     Assert.Equal({"SecurIDLib", "3.0", "4"}, ui.Main.ReadSysBox.Items(0).SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text))
                     ' ShowSide's loop stops at the first width of 626 or more.
                     Assert.True(ui.Main.ReadSysBox.Visible And ui.Main.SaveButton.Visible And ui.Main.Width >= 626)
                     Dim listing As String = Path.Combine(Ui.Temp(), "listing.txt")
                     ui.Main.SaveFileDialog1.FileName = listing
                     ui.Answer("Save", "OK")
                     ui.Click(ui.Main.SaveButton)
                     Assert.Equal("SecurIDLib 3.0 4", File.ReadLines(listing).First())
                     Assert.Equal(ui.Lang.ReadSave, ui.Seen.Last())
                     ui.Click(ui.Main.Compact)
                     ' 233 is the width saved in Form1_Load. Compact returns to it and hides the
                     ' view, its save button and itself.
                     Assert.Equal(233, ui.Main.Width)
                     Assert.False(ui.Main.ReadSysBox.Visible Or ui.Main.SaveButton.Visible Or ui.Main.Compact.Visible)
                 End Sub)
    End Sub

    <Fact>
    Public Sub InstallCodsLoadsTheChosenFiles()
        Ui.Start(Sub(ui)
                     Dim cod As String = Path.Combine(Ui.Temp(), "com_example_new.cod")
                     File.WriteAllText(cod, "1.0")
                     ui.Main.OpenFileDialog1.FileName = cod
                     ui.Answer("Open", "OK")
                     ui.Click(ui.Main.InstallCODs)
                     Assert.Contains("com_example_new", ui.Modules)
                     ' InstallCOD is the Open dialog title that ChooseFiles sets, so it comes
                     ' before the success message.
                     Assert.Equal({ui.Lang.InstallCOD, ui.Lang.InstallSuccess}, ui.Seen)
                 End Sub)
    End Sub

    <Fact>
    Public Sub SaveCodsSavesTheSelectedModulesButNoneThatIsThere()
        Ui.Start(Sub(ui)
                     ui.Answer("OK")
                     ui.Click(ui.Main.SaveCODs)
                     ui.Click(ui.Main.ReadSystem)
                     ' Rows 1 and 2 are com_example_game and com_example_notes.
                     ui.Main.ReadSysBox.Items(1).Selected = True
                     ui.Main.ReadSysBox.Items(2).Selected = True
                     Dim folder As String = Ui.Temp()
                     ' The existing notes file must survive: SaveCODs warns with CodExists and
                     ' skips it, yet SaveSuccess still follows because the game save succeeded.
                     File.WriteAllText(Path.Combine(folder, "com_example_notes.cod"), "old")
                     ui.Main.FolderBrowserDialog1.SelectedPath = folder
                     ' Three dialogs follow: the folder browser, the CodExists warning and
                     ' SaveSuccess.
                     ui.Answer("OK", "OK", "OK")
                     ui.Click(ui.Main.SaveCODs)
                     Assert.Equal("2.0", File.ReadAllText(Path.Combine(folder, "com_example_game.cod")).Trim())
                     Assert.Equal("old", File.ReadAllText(Path.Combine(folder, "com_example_notes.cod")))
                     ' Every entry equal to the second one seen is left out before comparing.
                     Assert.Equal({ui.Lang.ReadSysFirst, ui.Lang.CodExists & " com_example_notes.cod", ui.Lang.SaveSuccess}, ui.Seen.Where(Function(s) s <> ui.Seen(1)))
                 End Sub)
    End Sub

    <Fact>
    Public Sub RemoveCodsErasesTheSelectedModulesAndReadsAgain()
        Ui.Start(Sub(ui)
                     ui.Answer("OK")
                     ui.Click(ui.Main.RemoveCODs)
                     ui.Click(ui.Main.ReadSystem)
                     ui.Main.ReadSysBox.Items(1).Selected = True
                     ui.Answer("Yes", "OK")
                     ui.Click(ui.Main.RemoveCODs)
                     Assert.DoesNotContain("com_example_game", ui.Modules)
                     ' RemoveCODs reads the device again after erasing, so the list drops from
                     ' seven rows to six.
                     Assert.Equal(6, ui.Main.ReadSysBox.Items.Count)
                     Assert.Equal({ui.Lang.ReadSysFirst, ui.Lang.RemoveRead, ui.Lang.EraseSuccess}, ui.Seen)
                     ' With the folder gone the stub exits with 1 and prints nothing, and the test
                     ' expects RemoveRead, not EraseSuccess, to be the last message.
                     Directory.Delete(ui.Device, True)
                     ui.Main.ReadSysBox.Items(1).Selected = True
                     ui.Answer("Yes")
                     ui.Click(ui.Main.RemoveCODs)
                     Assert.Equal(ui.Lang.RemoveRead, ui.Seen.Last())
                 End Sub)
    End Sub

    <Fact>
    Public Sub JadMakerWritesAJadThatInstallJadLoads()
        Ui.Start(Sub(ui)
                     ui.Click(ui.Main.JADMaker)
                     Assert.True(ui.Main.Panel1.Visible)
                     ui.Answer("OK")
                     ' With no .cod files yet, CreateJad stops at NoJADCreated. Once a file is
                     ' added, the empty text boxes stop it at JADInfo.
                     ui.Main.CreateJad.PerformClick()
                     Dim cod As String = Path.Combine(Ui.Temp(), "com_example_jad.cod")
                     File.WriteAllText(cod, "1.0")
                     ui.Main.OpenFileDialog1.FileName = cod
                     ui.Answer("Open", "OK")
                     ui.Main.AddCODFiles.PerformClick()
                     ui.Main.CreateJad.PerformClick()
                     Assert.Equal({ui.Lang.NoJADCreated, ui.Lang.JADInfo}, ui.Seen.Where(Function(s) s <> ui.Seen(1)))
                     ui.Main.TextBox2.Text = "Maker"
                     ui.Main.TextBox3.Text = "Vendor"
                     ui.Main.TextBox4.Text = "1.0"
                     ui.Main.TextBox5.Text = "Made in a test"
                     Dim folder As String = Ui.Temp()
                     ui.Main.FolderBrowserDialog1.SelectedPath = folder
                     ui.Answer("OK", "OK")
                     ui.Main.SaveTo.PerformClick()
                     ui.Main.CreateJad.PerformClick()
                     Dim jad As String = Path.Combine(folder, "Maker.jad")
                     ' The size is 3 because File.WriteAllText wrote "1.0" as three bytes.
                     Assert.Equal({"MIDlet-Name: Maker", "MIDlet-Version: 1.0", "MIDlet-Vendor: Vendor", "MIDlet-Description: Made in a test", "RIM-COD-URL-1: com_example_jad.cod", "RIM-COD-Size-1: 3"}, File.ReadAllLines(jad))
                     Assert.True(File.Exists(Path.Combine(folder, "com_example_jad.cod")))
                     Assert.Equal(ui.Lang.JADCreated, ui.Seen.Last())
                     ' Deleting the original shows that the install reads the copy CreateJad put
                     ' beside Maker.jad.
                     File.Delete(cod)
                     ui.Main.OpenFileDialog1.FileName = jad
                     ui.Answer("Open", "OK")
                     ui.Click(ui.Main.InstallJADButton)
                     Assert.Contains("com_example_jad", ui.Modules)
                     Assert.Equal({ui.Lang.InstallJAD, ui.Lang.InstallSuccess}, ui.Seen.Skip(ui.Seen.Count - 2))
                     ui.Main.ClearAll.PerformClick()
                     Assert.Equal(0, ui.Main.JadMakerBox.Items.Count)
                 End Sub)
    End Sub

End Class
