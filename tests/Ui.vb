Imports System.Reflection
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs a test on its own STA thread, so that it gets its own default forms, against its own copy
''' of the seed device, and answers the program's modal dialogs: each dialog that opens is recorded
''' (a message box by its text, another dialog by its title) and closed with the next queued answer.
''' </summary>
Friend Class Ui
    Public Shared ReadOnly Bin As String = AppDomain.CurrentDomain.BaseDirectory
    ''' <summary>
    ''' The stub device folder, four levels above the test output folder; each test works on a copy.
    ''' </summary>
    Public Shared ReadOnly Seed As String = Path.GetFullPath(Path.Combine(Bin, "..", "..", "..", "..", "stubs", "javaloader", "device"))
    ''' <summary>
    ''' Field initializers run before the constructor body, so this folder exists and is registered
    ''' for cleanup before the seed is copied in.
    ''' </summary>
    Public ReadOnly Device As String = Temp()
    Public ReadOnly Seen As New List(Of String)
    Private ReadOnly answers As New Queue(Of String)
    ''' <summary>
    ''' Shared by all instances; with tests run one at a time, it holds only the running test's
    ''' folders until cleanup.
    ''' </summary>
    Private Shared ReadOnly made As New List(Of String)
    ''' <summary>
    ''' It ticks on the creating thread whenever that thread pumps messages, as a modal dialog's
    ''' loop does, so it can close a dialog the test is blocked on.
    ''' </summary>
    Private WithEvents Timer1 As New System.Windows.Forms.Timer With {.Interval = 50}

    Public Shared Sub Run(ByVal body As Action(Of Ui))
        ' Set on the worker and rethrown after Join, ExceptionDispatchInfo keeping the original
        ' stack trace.
        Dim failure As Exception = Nothing
        Dim worker As New Thread(Sub()
                                     Dim ui As New Ui()
                                     Try
                                         body(ui)
                                     Catch ex As Exception
                                         failure = ex
                                     Finally
                                         ' Stopped first so no dialog is answered during disposal;
                                         ' OpenForms is copied since disposing changes it.
                                         ui.Timer1.Stop()
                                         For Each form As Form In Application.OpenForms.Cast(Of Form).ToList()
                                             form.Dispose()
                                         Next
                                         For Each folder As String In made.Where(Function(f) Directory.Exists(f))
                                             Directory.Delete(folder, True)
                                         Next
                                         made.Clear()
                                     End Try
                                 End Sub)
        ' Windows Forms, common dialogs and the clipboard need a single-threaded apartment.
        worker.SetApartmentState(ApartmentState.STA)
        worker.Start()
        worker.Join()
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    ''' <summary>Runs a test with the main window open.</summary>
    Public Shared Sub Start(ByVal body As Action(Of Ui))
        Run(Sub(ui)
                ui.Main.Show()
                body(ui)
            End Sub)
    End Sub

    Public ReadOnly Property Main() As BBSAK.Form1
        Get
            Return BBSAK.My.MyProject.Forms.Form1
        End Get
    End Property

    Public ReadOnly Property Forms() As BBSAK.My.MyProject.MyForms
        Get
            Return BBSAK.My.MyProject.Forms
        End Get
    End Property

    Public ReadOnly Property Lang() As BBSAK.language
        Get
            Return Main.lang
        End Get
    End Property

    Private Sub New()
        ' Each test starts from Bin, since a test may move the current directory.
        Environment.CurrentDirectory = Bin
        For Each file As String In Directory.GetFiles(Seed)
            IO.File.Copy(file, Path.Combine(Device, Path.GetFileName(file)))
        Next
        ' Processes the program starts inherit this variable, which points them at the copy.
        Environment.SetEnvironmentVariable("JAVALOADER_DEVICE", Device)
        Timer1.Start()
    End Sub

    ''' <summary>A new empty folder.</summary>
    Public Shared Function Temp() As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), "bbsak-test-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        made.Add(folder)
        Return folder
    End Function

    ''' <summary>Clicks a button of the main window as a user does, on its tab page.</summary>
    Public Sub Click(ByVal button As Button)
        ' PerformClick ignores a button that cannot be selected, as one on a hidden tab page
        ' cannot.
        If TypeOf button.Parent Is TabPage Then Main.TabControl1.SelectedTab = CType(button.Parent, TabPage)
        button.PerformClick()
    End Sub

    ''' <summary>Queues the buttons that close the next dialogs, in order.</summary>
    Public Sub Answer(ByVal ParamArray buttons() As String)
        For Each button As String In buttons
            answers.Enqueue(button)
        Next
    End Sub

    Public ReadOnly Property Modules() As String()
        Get
            ' Sorted ordinally, so it compares with other sorted listings.
            Return Directory.GetFiles(Device, "*.cod").Select(Function(f) Path.GetFileNameWithoutExtension(f)).OrderBy(Function(n) n, StringComparer.Ordinal).ToArray()
        End Get
    End Property

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Timer1.Tick
        For Each dialog As Form In Application.OpenForms.Cast(Of Form).ToList()
            ' Only visible forms from other assemblies count as dialogs; the program's own forms
            ' are left to the tests.
            If dialog.GetType().Assembly Is GetType(BBSAK.Form1).Assembly OrElse Not dialog.Visible Then Continue For
            Dim text As FieldInfo = dialog.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
            Seen.Add(If(text Is Nothing, dialog.Text, CStr(text.GetValue(dialog))))
            Dim wanted As String = If(answers.Count > 0, answers.Dequeue(), "Cancel")
            ' Ampersands are dropped so a mnemonic caption such as &Yes matches Yes.
            Dim button As Button = Buttons(dialog).FirstOrDefault(Function(b) b.Text.Replace("&", "") = wanted)
            ' An unmatched answer is recorded so asserts on Seen fail, and the first button is
            ' clicked so the test does not hang.
            If button Is Nothing Then
                Seen.Add("No button " & wanted)
                button = Buttons(dialog).First()
            End If
            button.PerformClick()
            ' One dialog per tick; the next waits 50 ms.
            Return
        Next
    End Sub

    Private Shared Function Buttons(ByVal parent As Control) As IEnumerable(Of Button)
        ' Direct buttons first, then those of each child control, recursively.
        Return parent.Controls.OfType(Of Button).Concat(parent.Controls.Cast(Of Control).SelectMany(Function(c) Buttons(c)))
    End Function

End Class
