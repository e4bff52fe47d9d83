Imports System.Drawing

Public Class StartTests

    <Fact>
    Public Sub StartShowsTheEnglishTextsOnEveryForm()
        Ui.Start(Sub(ui)
                     Assert.Equal(New Size(233, 389), ui.Main.Size)
                     Assert.Equal("Connect", ui.Main.ConnectButton.Text)
                     Assert.Equal("Tools", ui.Main.TabPage3.Text)
                     Assert.Equal("Check Update", ui.Main.UpdateCheck.Text)
                     Assert.Equal("Size", ui.Main.ColumnHeader3.Text)
                     ' Or evaluates every operand, so the assert fails if any one of these
                     ' controls is visible at start.
                     Assert.False(ui.Main.ReadSysBox.Visible Or ui.Main.EventLogBox.Visible Or ui.Main.Panel1.Visible Or ui.Main.ProgressBar1.Visible Or ui.Main.Compact.Visible)
                     ' Reading My.Forms creates the default selector and Form3 instances, so their
                     ' texts can be checked without showing them.
                     Assert.Equal("Installed OSs on PC:", ui.Forms.OsSelectorForm.Label1.Text)
                     Assert.Equal("Save", ui.Forms.Form3.Save.Text)
                     ' The input form stays open, as the dialog timer ignores forms from the
                     ' program's own assembly.
                     ui.Click(ui.Main.BackupApps)
                     Assert.True(ui.Forms.input.Visible)
                     Assert.Equal("OK", ui.Forms.input.OkButton.Text)
                     ' LinkClicked is raised only through the protected OnLinkClicked, so it is
                     ' invoked by reflection with the first link, which opens Form4.
                     Dim link As Reflection.MethodInfo = GetType(LinkLabel).GetMethod("OnLinkClicked", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                     link.Invoke(ui.Main.LinkLabel1, {New LinkLabelLinkClickedEventArgs(ui.Main.LinkLabel1.Links(0))})
                     Assert.True(ui.Forms.Form4.Visible)
                     Assert.Equal("BBSAK", ui.Forms.Form4.TextBox1.Text)
                     Assert.StartsWith("BBSAK manages a handheld", ui.Forms.Form4.TextBox2.Text)
                     Assert.Equal("No device found. Check the USB cable and try again.", ui.Lang.nodevice)
                 End Sub)
    End Sub

    <Fact>
    Public Sub AUtf8LanguageGivesTheEnlargedLayoutAndItsTexts()
        ' Run instead of Start, so Language.txt is replaced before the main window is shown.
        Ui.Run(Sub(ui)
                   ' The shipped file with three entries in German; WriteAllLines writes UTF-8, so
                   ' the umlaut makes the file non-ASCII.
                   Dim lines() As String = File.ReadAllLines(Path.Combine(Ui.Bin, "Language.txt"))
                   lines(1) = "Deutsch"
                   lines(2) = "Verbinden"
                   lines(8) = "Gerät"
                   ' The constructor set the current directory to Bin, so it moves to a new temp
                   ' folder holding this copy.
                   Environment.CurrentDirectory = Ui.Temp()
                   File.WriteAllLines("Language.txt", lines)
                   ui.Main.Show()
                   Assert.Equal(New Size(234, 487), ui.Main.Size)
                   Assert.Equal(New Point(7, 221), ui.Main.TabControl1.Location)
                   Assert.Equal(New Point(108, 133), ui.Main.UpdateCheck.Location)
                   Assert.Equal("Verbinden", ui.Main.ConnectButton.Text)
                   Assert.Equal("Gerät", ui.Main.TabPage1.Text)
                   ' TextBox1 begins with CRLF followed by entry 28 of the language file.
                   Assert.StartsWith(vbCrLf & lines(28), ui.Main.TextBox1.Text)
                   Assert.Equal(16, ui.Forms.Form4.TextBox1.Font.Size)
               End Sub)
    End Sub

End Class
