Imports System.Net
Imports System.Threading

Public Class ToolTests

    <Fact>
    Public Sub ScreenshotShowsTheScreenToCopyOrSave()
        Ui.Start(Sub(ui)
                     ' The screenshot form opens showing a 240 by 320 image of the device screen.
                     ui.Click(ui.Main.Screenshot)
                     Dim shot As BBSAK.Form3 = ui.Forms.Form3
                     Assert.True(shot.Visible)
                     Assert.Equal(New Drawing.Size(240, 320), shot.PictureBox1.Image.Size)
                     Dim file As String = Path.Combine(Ui.Temp(), "shot.bmp")
                     shot.SaveFileDialog1.FileName = file
                     ' The first dialog recorded is the save dialog, closed with Save, hence
                     ' Skip(1) below; the two OKs close the PicSaved and ClipBoard messages.
                     ui.Answer("Save", "OK", "OK")
                     shot.Save.PerformClick()
                     Assert.Equal(New Drawing.Size(240, 320), New Drawing.Bitmap(file).Size)
                     shot.Copy.PerformClick()
                     ' Clipboard access needs an STA thread, which Ui.Run provides.
                     Assert.True(Clipboard.ContainsImage())
                     Assert.Equal({ui.Lang.PicSaved, ui.Lang.ClipBoard}, ui.Seen.Skip(1))
                     shot.Cancel.PerformClick()
                     ' Cancel closes and disposes the form.
                     Assert.True(shot.IsDisposed)
                 End Sub)
    End Sub

    <Fact>
    Public Sub DumpPhoneSavesEveryModule()
        Ui.Start(Sub(ui)
                     Dim folder As String = Ui.Temp()
                     ui.Main.FolderBrowserDialog1.SelectedPath = folder
                     ' Answers go in dialog order: Yes to the DumpPhone prompt, then OKs;
                     ' TwentyMin must come second and DumpCompleted last.
                     ui.Answer("Yes", "OK", "OK", "OK")
                     ui.Click(ui.Main.DumpPhone)
                     ' Every .cod module of the device folder must appear once in the chosen
                     ' folder, compared by file name without extension in the same ordinal order
                     ' Modules uses.
                     Assert.Equal(ui.Modules, Directory.GetFiles(folder).Select(Function(f) Path.GetFileNameWithoutExtension(f)).OrderBy(Function(n) n, StringComparer.Ordinal))
                     ' The progress bar must stop at 7 after dumping the seed device.
                     Assert.Equal(7, ui.Main.ProgressBar1.Value)
                     Assert.Equal({ui.Lang.DumpPhone, ui.Lang.TwentyMin}, ui.Seen.Take(2))
                     Assert.Equal(ui.Lang.DumpCompleted, ui.Seen.Last())
                 End Sub)
    End Sub

    <Fact>
    Public Sub EventLogIsReadSavedAndCleared()
        Ui.Start(Sub(ui)
                     ui.Click(ui.Main.ReadEventLog)
                     Assert.Contains("Radio on", ui.Main.EventLogBox.Text)
                     ' The event log gets its own save button while the general one stays hidden.
                     Assert.True(ui.Main.EventLogBox.Visible And ui.Main.SaveButtonEventLog.Visible And Not ui.Main.SaveButton.Visible)
                     Dim file As String = Path.Combine(Ui.Temp(), "log.txt")
                     ui.Main.SaveFileDialog1.FileName = file
                     ' Save closes the save dialog, recorded first; the OKs close the ELSave and
                     ' ClearEL messages.
                     ui.Answer("Save", "OK", "OK")
                     ui.Click(ui.Main.SaveButtonEventLog)
                     Assert.Equal(ui.Main.EventLogBox.Text, IO.File.ReadAllText(file))
                     ui.Click(ui.Main.ClearEventLog)
                     Assert.Equal("", IO.File.ReadAllText(Path.Combine(ui.Device, "eventlog.txt")))
                     Assert.Equal({ui.Lang.ELSave, ui.Lang.ClearEL}, ui.Seen.Skip(1))
                     ' With the device folder gone, clearing again must show no further dialog,
                     ' keeping the count at three.
                     Directory.Delete(ui.Device, True)
                     ui.Click(ui.Main.ClearEventLog)
                     Assert.Equal(3, ui.Seen.Count)
                 End Sub)
    End Sub

    <Fact>
    Public Sub UpdateCheckComparesTheServersVersionOrShowsItsError()
        Ui.Start(Sub(ui)
                     ' A local listener on a fixed port serves version.txt, and UpdateUrl in the
                     ' settings points the check at it.
                     Dim server As New HttpListener()
                     server.Prefixes.Add("http://127.0.0.1:18231/")
                     server.Start()
                     BBSAK.My.MySettings.Default("UpdateUrl") = "http://127.0.0.1:18231/version.txt"
                     For Each newest As String In {"1.0.1.0", "1.0.0.0"}
                         ' GetContext blocks until the check's request arrives, so each reply is
                         ' served on its own thread while the click runs; Join waits until it is
                         ' sent.
                         Dim answer As New Thread(Sub()
                                                      Dim context As HttpListenerContext = server.GetContext()
                                                      Dim body() As Byte = Text.Encoding.ASCII.GetBytes(newest & vbLf)
                                                      context.Response.OutputStream.Write(body, 0, body.Length)
                                                      context.Response.Close()
                                                  End Sub)
                         answer.Start()
                         ui.Answer("OK")
                         ui.Click(ui.Main.UpdateCheck)
                         answer.Join()
                     Next
                     ' Once the listener is closed the request fails, and the one message shown
                     ' must be neither Update nor NoUpdate.
                     server.Close()
                     ui.Answer("OK")
                     ui.Click(ui.Main.UpdateCheck)
                     Assert.Equal({ui.Lang.Update, ui.Lang.NoUpdate}, ui.Seen.Take(2))
                     Assert.DoesNotContain(ui.Seen.Last(), {ui.Lang.Update, ui.Lang.NoUpdate})
                 End Sub)
    End Sub

End Class
