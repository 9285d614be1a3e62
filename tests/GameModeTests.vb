''' <summary>
''' Drives the Main window and its OptDlg through xUnit facts and theories, running each window test
''' on one shared STA thread that takes its work from a blocking queue, so all of them see the same
''' My.Forms default instance. On_Ui posts a test, waits for it to finish and rethrows its failure
''' on the calling thread. Optimize ticks boxes, presses the game-mode button and answers the
''' dialogs from a 20 ms timer that fires inside the modal dialog's message loop. The priority test
''' runs off that thread and starts Main's shared ticker against a busy shell loop.
''' </summary>
Public Class GameModeTests

    ' The tests' UI thread, one for all as in the program: there My.Forms' Main is the shown main window
    ' that OptDlg reads and restyles.
    Private Shared ReadOnly Ui_Work As New Concurrent.BlockingCollection(Of Action)

    Shared Sub New()
        ' OptDlg reads its service lists beside the exe, here the test host's.
        For Each list As String In IO.Directory.GetFiles(AppDomain.CurrentDomain.BaseDirectory, "*.mzgb")
            ' Overwrite is on, so a rerun into the same output folder does not fail on files
            ' copied before.
            IO.File.Copy(list, IO.Path.Combine(Application.StartupPath, IO.Path.GetFileName(list)), True)
        Next
        Dim ui As New Threading.Thread(
            Sub()
                ' Blocks until work arrives; the collection is never completed, so the loop ends
                ' only with the process, which the background flag allows.
                For Each work As Action In Ui_Work.GetConsumingEnumerable
                    work()
                Next
            End Sub) With {.IsBackground = True}
        ' Controls and modal dialogs need a single-threaded apartment, and it must be set before
        ' Start because it cannot change afterwards.
        ui.SetApartmentState(Threading.ApartmentState.STA)
        ui.Start()
    End Sub

    Private Shared Sub On_Ui(ByVal test As Action(Of Main))
        Dim failure As Exception = Nothing
        Using done As New Threading.ManualResetEventSlim
            Ui_Work.Add(
                Sub()
                    Try
                        ' The default instance is created on first use here; once the previous
                        ' test has disposed its window, My.Forms hands out a fresh one.
                        Dim window As Main = Global.MzGameAccelerator.My.MyProject.Forms.Main
                        window.Show()
                        test(window)
                        window.Dispose()
                    Catch ex As Exception
                        ' Caught rather than thrown so the queue thread survives and done is still
                        ' set; otherwise the caller would wait forever.
                        failure = ex
                    End Try
                    done.Set()
                End Sub)
            done.Wait()
        End Using
        ' ExceptionDispatchInfo keeps the original stack trace when the failure is rethrown on the
        ' test's own thread.
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    ' Ticks the boxes, presses the main window's button and answers the closing question; after Cancel
    ' it closes the finished dialog. With cancelAt, the dialog's Cancel is pressed as soon as it shows.
    ' Returns the report as listed when the question showed (Nothing if it never did).
    Private Shared Function Optimize(ByVal window As Main, ByVal boxes() As Integer, ByVal answer As DialogResult, Optional ByVal cancelAt As Boolean = False) As String()
        Dim checks() As CheckBox = {window.KryptonCheckBox1, window.KryptonCheckBox2, window.KryptonCheckBox3, window.KryptonCheckBox4}
        For Each box As Integer In boxes
            ' Box numbers are one-based: {1} ticks KryptonCheckBox1.
            checks(box - 1).Checked = True
        Next

        Dim report() As String = Nothing
        Dim dlg As OptDlg = Nothing
        Using poll As New Timer With {.Interval = 20}
            AddHandler poll.Tick,
                Sub()
                    ' The first visible OptDlg found is kept, so later ticks still reach it after
                    ' it hides.
                    dlg = If(dlg, Application.OpenForms.OfType(Of OptDlg).FirstOrDefault(Function(d) d.Visible))
                    ' Any other visible form is taken to be the closing question shown over the
                    ' dialog.
                    Dim question As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.Visible AndAlso f IsNot window AndAlso Not TypeOf f Is OptDlg)
                    If question IsNot Nothing Then
                        ' The list is read at the moment the question shows, before the answer can
                        ' change anything.
                        report = dlg.KryptonListBox1.Items.Cast(Of Object).Select(Function(i) i.ToString).ToArray
                        question.DialogResult = answer
                    ElseIf dlg IsNot Nothing AndAlso dlg.Visible AndAlso (cancelAt OrElse report IsNot Nothing) Then
                        dlg.KryptonButton1.PerformClick()
                    End If
                End Sub
            poll.Start()
            ' The dialog is shown modally, so this returns only once it closes; meanwhile the
            ' timer's ticks run inside its message loop.
            window.KryptonButton1.PerformClick()
            ' A cancelled worker may still be running: let it end, and its completion be handled.
            Do While dlg.bw.IsBusy
                Application.DoEvents()
            Loop
            Application.DoEvents()
        End Using
        Return report
    End Function

    ' The main window's look in game mode or in the normal state.
    Private Shared Sub Assert_Game_Mode(ByVal window As Main, ByVal inGame As Boolean)
        Assert.Equal(inGame, window.Game_Mode)
        Assert.Equal(window.Commons(If(inGame, 2, 1)), window.KryptonButton1.Text)
        Assert.Equal(Not inGame, window.KryptonHeaderGroup1.Enabled)
    End Sub

    <Fact>
    Public Sub Main_Window_Opens_In_Its_Normal_State()
        On_Ui(Sub(window)
                  Assert_Game_Mode(window, False)
              End Sub)
    End Sub

    <Theory>
    <InlineData(2, "Freeing memory", "Memory freed: ")>
    <InlineData(3, "Starting priority control", "Priority control: on")>
    <InlineData(4, "Running idle tasks", "Processes running: ")>
    Public Sub Game_Mode_Reports_Each_Optimization_And_Its_Button_Leaves_It(ByVal box As Integer, ByVal heading As String, ByVal line As String)
        On_Ui(Sub(window)
                  Dim report() As String = Optimize(window, {box}, DialogResult.Cancel)

                  Assert.Contains(heading, report)
                  Assert.StartsWith(line, report.Last)
                  Assert_Game_Mode(window, True)

                  ' A second press takes the Game_Mode branch of the click handler, which stops
                  ' the ticker and enables the header group again.
                  window.KryptonButton1.PerformClick()
                  Assert_Game_Mode(window, False)
              End Sub)
    End Sub

    <Fact>
    Public Sub Stopping_Services_Lists_The_Installed_Ones_Of_The_List()
        On_Ui(Sub(window)
                  Dim dir As String = AppDomain.CurrentDomain.BaseDirectory
                  ' A version beginning with "5" picks the XP list; every other version takes the
                  ' Vista/7 list.
                  Dim list() As String = IO.File.ReadAllLines(IO.Path.Combine(dir, If(Environment.OSVersion.Version.ToString.StartsWith("5"), "services_xp.mzgb", "services_vista7.mzgb")))
                  Dim installed = IO.File.ReadAllLines(IO.Path.Combine(dir, "services.tsv")).Select(Function(l) l.Split(ControlChars.Tab)).ToDictionary(Function(f) f(0), Function(f) f(1))

                  Dim report() As String = Optimize(window, {1}, DialogResult.Cancel)

                  ' Listed services missing from services.tsv give no "Stopped service:" line, yet
                  ' they still count in "Services checked:" below.
                  Assert.Equal(list.Where(Function(s) installed.ContainsKey(s)).Select(Function(s) "Stopped service: " & installed(s)),
                               report.Where(Function(l) l.StartsWith("Stopped service: ")))
                  Assert.Equal("Services checked: " & list.Length, report.Last)
              End Sub)
    End Sub

    <Fact>
    Public Sub Cancel_While_Optimizing_Leaves_The_Main_Window_Normal()
        On_Ui(Sub(window)
                  Dim report() As String = Optimize(window, {1, 2, 3, 4}, DialogResult.Cancel, cancelAt:=True)

                  ' Nothing means the closing question never showed.
                  Assert.Null(report)
                  Assert_Game_Mode(window, False)
              End Sub)
    End Sub

    <Fact>
    Public Sub Answering_OK_Closes_The_Dialog_And_The_Main_Window()
        On_Ui(Sub(window)
                  Optimize(window, {2}, DialogResult.OK)

                  Assert.True(window.Game_Mode)
                  ' A shown, non-modal form is disposed when it is closed, so IsDisposed proves
                  ' the window was closed rather than hidden.
                  Assert.True(window.IsDisposed)
                  Assert.DoesNotContain(Application.OpenForms.Cast(Of Form), Function(f) f.Visible)
              End Sub)
    End Sub

    <Fact>
    Public Sub Priority_Control_Raises_A_Busy_Process_To_High()
        ' Mono reads no processor time for its own children, so the busy loop is started one level down.
        Dim starter As New ProcessStartInfo("sh", "-c ""sh -c 'while :; do :; done' >/dev/null & echo $!""") With {.UseShellExecute = False, .RedirectStandardOutput = True}
        ' The outer shell prints the inner loop's process id and exits, so the loop runs as a
        ' grandchild of the test process.
        Dim busy As Process = Process.GetProcessById(CInt(Process.Start(starter).StandardOutput.ReadLine()))
        Try
            busy.PriorityClass = ProcessPriorityClass.Normal
            ' The ticker and its handler are Shared, so no window is needed; each tick compares
            ' processor time against the previous tick's sample.
            Main.Start_Ticking()
            ' Up to 50 waits of 200 ms, ten seconds in all, leaving room for several one-second
            ' ticks.
            For i As Integer = 1 To 50
                Threading.Thread.Sleep(200)
                ' Refresh drops the cached process information so that PriorityClass is read anew.
                busy.Refresh()
                If busy.PriorityClass = ProcessPriorityClass.High Then Exit For
            Next
            Assert.Equal(ProcessPriorityClass.High, busy.PriorityClass)
        Finally
            ' The loop is killed even when the assertion fails; otherwise it would keep a
            ' processor busy after the run.
            busy.Kill()
        End Try
    End Sub

End Class
