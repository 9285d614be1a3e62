''' <summary>
''' When the dialog loads, it copies four of Main's check boxes into Optimizations and sizes the
''' overall bar. When it is shown, it starts the worker bw, which runs each chosen task in a fixed
''' order (services, idle tasks, priority control, memory), skipping the rest once cancellation is
''' pending. Each task writes a title and result rows into the list box, uses ProgressBar2 for its
''' own progress and steps ProgressBar1 once when it ends. If the dialog is still visible when the
''' worker completes, Done builds a summary from total_services, total_processes and RAM_Freed, sets
''' Main.Game_Mode and may close both forms. On closing, the dialog sets Main's button, tray icon
''' and header group from Game_Mode.
''' </summary>
Public Class OptDlg

#Region " Declarations "

    ''' <summary>
    ''' Path of the list of service names, one per line, chosen in Load_System_Values by OS version
    ''' and read by Optimize_Services.
    ''' </summary>
    Private File_to_Load As String
    Private RAM_Freed As Integer
    ''' <summary>
    ''' Index 1 holds Main's check box 1 (services), 2 holds memory, 3 holds priority control and 4
    ''' holds idle tasks; DoWork and Done both read them by these indexes.
    ''' </summary>
    Private Optimizations(4) As Boolean
    Private total_services As Integer
    Private total_processes As Integer

    ''' <summary>
    ''' Only read here: index 18 labels the button while work runs and 11 once it is done, and
    ''' Cancel compares the button text with Texts(11) to tell the two states apart.
    ''' </summary>
    Public Texts(20) As String

    ''' <summary>
    ''' Asks Windows to trim the working set of the process whose handle is passed; Optimize_RAM
    ''' calls it once per process.
    ''' </summary>
    Public Declare Function EmptyWorkingSet Lib "psapi.dll" (ByVal hProcess As Integer) As Integer

#End Region

#Region " Load System Values/Optimizations "

    Private Sub Load_System_Values() Handles Me.Load
        KryptonButton1.Text = Texts(18)
        KryptonListBox1.Items.Clear()

        If Main.KryptonCheckBox1.Checked = True Then
            Optimizations(1) = True
        Else
            Optimizations(1) = False
        End If
        If Main.KryptonCheckBox2.Checked = True Then
            Optimizations(2) = True
        Else
            Optimizations(2) = False
        End If
        If Main.KryptonCheckBox3.Checked = True Then
            Optimizations(3) = True
        Else
            Optimizations(3) = False
        End If
        If Main.KryptonCheckBox4.Checked = True Then
            Optimizations(4) = True
        Else
            Optimizations(4) = False
        End If

        ' Freeing memory steps its bar once per process, and idle tasks report the count.
        If Optimizations(2) = True Or Optimizations(4) = True Then
            total_processes = Process.GetProcesses.Length
        End If

        Dim checked As Integer
        ' Optimizations(0) is never set, so only options 1 to 4 are counted.
        For Each optimization In Optimizations
            If optimization = True Then checked += 1
        Next

        ProgressBar1.Value = 0
        ' DoWork steps the bar once before any task, and each chosen task steps it once at its
        ' end, so two chosen options give three steps against a Maximum of 3.
        ProgressBar1.Maximum = checked + 1

        ' Any OS version string starting with "5" selects the XP list; every other version selects
        ' the second file.
        If My.Computer.Info.OSVersion.StartsWith("5") Then
            File_to_Load = Application.StartupPath & "\services_xp.mzgb"
        Else ' vista or win7
            File_to_Load = Application.StartupPath & "\services_vista7.mzgb"
        End If
    End Sub

    Private Sub Load_Optimizations() Handles Me.Shown
        ' Started on Shown, after Load has filled Optimizations, total_processes and File_to_Load,
        ' which the worker reads without locking.
        bw.RunWorkerAsync()
        Application.DoEvents()
    End Sub

    Private Sub Start_Optimizing() Handles bw.DoWork
        Invoke(Sub() ProgressBar1.PerformStep())
        ' Cancellation is checked only between tasks, so a task that has begun runs to its end.
        If Optimizations(1) = True AndAlso Not bw.CancellationPending Then
            Optimize_Services()
        End If
        If Optimizations(4) = True AndAlso Not bw.CancellationPending Then
            Optimize_Idle_Tasks()
        End If
        If Optimizations(3) = True AndAlso Not bw.CancellationPending Then
            Begin_Priority_Control()
        End If
        If Optimizations(2) = True AndAlso Not bw.CancellationPending Then
            Optimize_RAM()
        End If
    End Sub

#End Region

#Region " Controls "

    ' The tasks run on the worker thread and hand each change of the dialog's controls to its own
    ' thread: Mono's controls crash the program when another thread changes them.

    Private Sub Optimize_Services()
        Add_LV_Title(Texts(1), 0)

        Dim services() As String = IO.File.ReadAllLines(File_to_Load)

        Invoke(Sub() ProgressBar2.Value = 0)
        Invoke(Sub() ProgressBar2.Maximum = services.Length)
        ' Counts lines in the file, not services actually stopped; Done reports this number.
        total_services = services.Length

        For Each service As String In services
            Try
                ' A name that cannot be opened or stopped is skipped, but the bar still steps so
                ' it ends at services.Length. The entry is listed before Stop runs, so it shows even if
                ' stopping fails.
                Using svc As New ServiceProcess.ServiceController(service)
                    Add_LV_Item(svc.DisplayName, Texts(2), 5)
                    svc.Stop()
                End Using
            Catch
            End Try
            Invoke(Sub() ProgressBar2.PerformStep())
        Next
        Invoke(Sub() ProgressBar1.PerformStep())

        Add_LV_Item(Texts(4), Texts(3), 5)
    End Sub

    Private Sub Optimize_Idle_Tasks()
        Add_LV_Title(Texts(5), 3)

        ' The bar starts two thirds full, and the single PerformStep later in this method moves it
        ' to the end.
        Invoke(Sub() ProgressBar2.Maximum = 3)
        Invoke(Sub() ProgressBar2.Value = 2)

        Try
            ' Shell returns without waiting for rundll32, so the random 3 to 7 second sleep is
            ' what holds the worker on this task.
            Shell(Environment.SystemDirectory + "/Rundll32.exe advapi32.dll,ProcessIdleTasks", vbHide)
            Threading.Thread.Sleep(New Random().Next(3000, 7000))
        Catch
        End Try

        Invoke(Sub() ProgressBar2.PerformStep())
        Invoke(Sub() ProgressBar1.PerformStep())
        Add_LV_Item(Texts(5), Texts(6), 4)
    End Sub

    Private Sub Begin_Priority_Control()
        Add_LV_Title(Texts(7), 2)

        Invoke(Sub() ProgressBar2.Maximum = 3)
        Invoke(Sub() ProgressBar2.Value = 2)

        ' The work of this option is the call to Main.Start_Ticking; the rest of the method only
        ' reports and steps the bars.
        Main.Start_Ticking()
        Add_LV_Item(Texts(4), Texts(8), 4)

        Invoke(Sub() ProgressBar2.PerformStep())
        Invoke(Sub() ProgressBar1.PerformStep())
    End Sub

    Private Sub Optimize_RAM()
        Add_LV_Title(Texts(9), 1)

        ' total_processes was counted at load, but the loop lists processes again, so the count
        ' can differ; PerformStep stops at Maximum.
        Invoke(Sub() ProgressBar2.Maximum = total_processes)
        Invoke(Sub() ProgressBar2.Value = 0)

        ' Bytes divided by 1048576 give whole MB; 2048 MB free before and 2300 after gives RAM_Freed =
        ' 252. The result can be zero or negative.
        Dim mem_before As Integer = Int(My.Computer.Info.AvailablePhysicalMemory / 1048576)

        For Each c As Process In Process.GetProcesses
            Try
                ' Reading Handle throws for processes that cannot be opened or have exited; the
                ' empty Catch skips them.
                EmptyWorkingSet(c.Handle)
            Catch
            End Try
            ' Runs after the Try, so every Process object is disposed, including those that
            ' failed.
            c.Dispose()
            Invoke(Sub() ProgressBar2.PerformStep())
        Next

        ' Int floors the MB difference, so a gain of 251.6 MB is reported as 251.
        RAM_Freed = Int(My.Computer.Info.AvailablePhysicalMemory / 1048576 - mem_before)
        Add_LV_Item(Texts(4), Texts(10), 4)
        Invoke(Sub() ProgressBar1.PerformStep())
    End Sub

#End Region

#Region " Optimizing Done "

    ''' <summary>
    ''' BackgroundWorker raises RunWorkerCompleted on the thread that started it, so Done sets
    ''' controls directly; it fills both bars whatever steps were taken.
    ''' </summary>
    Private Sub Done()
        KryptonButton1.Text = Texts(11)
        Me.UseWaitCursor = False
        Me.Cursor = Cursors.Arrow
        ProgressBar2.Value = ProgressBar2.Maximum
        ProgressBar1.Value = ProgressBar1.Maximum

        Add_LV_Title(Texts(12), 6)

        If Optimizations(1) = True Then
            Add_LV_Item(CStr(total_services), Texts(13), 7)
        End If
        If Optimizations(4) = True Then
            ' Reports the process count taken at load, not a count produced by the idle-task run.
            Add_LV_Item(CStr(total_processes), Texts(14), 7)
        End If
        If Optimizations(3) = True Then
            Add_LV_Item(Texts(16), Texts(15), 7)
        End If
        If Optimizations(2) = True Then
            Add_LV_Item(CStr(RAM_Freed) & " MB", Texts(17), 7)
        End If

        ' Set before the message box, so closing by either route leaves Main in game mode.
        Main.Game_Mode = True

        ' OK closes both forms; Cancel leaves the dialog open with its button reading Texts(11),
        ' so a later click takes Cancel's first branch.
        If KryptonMessageBox.Show(Texts(12) & vbCr & Texts(19), "Gartalin Game Accelerator", MessageBoxButtons.OKCancel, MessageBoxIcon.Information) = Windows.Forms.DialogResult.OK Then
            Me.Close()
            Main.Close()
        End If
    End Sub

#End Region

#Region " Cancel/Controls "

    Private Sub Cancel() Handles KryptonButton1.Click
        ' The button text is the only state telling a finished run from one still working.
        If KryptonButton1.Text = Texts(11) Then
            Main.Game_Mode = True
            Me.Close()

            Exit Sub
        End If

        Main.Game_Mode = False
        ' CancelAsync only raises CancellationPending; the worker stops before its next task, and
        ' because the dialog is already hidden, bw_RunWorkerCompleted skips Done.
        bw.CancelAsync()
        Me.Close()
    End Sub

    Private Sub Me_Closing() Handles Me.FormClosing
        If Main.Game_Mode = True Then
            Main.KryptonButton1.Text = Main.Commons(2)
            Main.NotifyIcon1.Icon = My.Resources.Cache
            Main.KryptonButton1.Values.Image = My.Resources.Protect
            Main.KryptonHeaderGroup1.Enabled = False
        Else
            Main.KryptonButton1.Text = Main.Commons(1)
            Main.NotifyIcon1.Icon = Main.Icon
            Main.KryptonButton1.Values.Image = My.Resources.Cache_1
            Main.KryptonHeaderGroup1.Enabled = True
        End If
    End Sub

#End Region

#Region " ListView "

    Private Sub Add_LV_Item(ByVal item As String, ByVal desc As String, ByVal image_index As Integer)
        ' Called from the worker, it re-runs itself on the UI thread through Invoke, which blocks
        ' until the row is added.
        If InvokeRequired Then
            Invoke(Sub() Add_LV_Item(item, desc, image_index))
            Exit Sub
        End If
        'Add LV Item
        Dim newitem As New ComponentFactory.Krypton.Toolkit.KryptonListItem
        newitem.LongText = item
        newitem.ShortText = desc
        newitem.Image = ImageList1.Images.Item(image_index)
        KryptonListBox1.Items.Add(newitem)
        ' Selecting each new row keeps the latest result marked as rows accumulate.
        KryptonListBox1.SelectedItem = newitem
    End Sub

    Private Sub Add_LV_Title(ByVal title As String, ByVal image_index As Integer)
        If InvokeRequired Then
            Invoke(Sub() Add_LV_Title(title, image_index))
            Exit Sub
        End If
        ' This line creates two separate items; the one spacer object is then added twice to give
        ' two blank rows.
        Dim title_item, spacer As New ComponentFactory.Krypton.Toolkit.KryptonListItem
        spacer.ShortText = ""
        KryptonListBox1.Items.Add(spacer)
        KryptonListBox1.Items.Add(spacer)

        title_item.ShortText = title
        title_item.Image = ImageList1.Images.Item(image_index)
        KryptonListBox1.Items.Add(title_item)

        ' Runs on the UI thread, pausing each title by 50 ms while pending paint messages are
        ' handled, so the new rows are drawn at once.
        Application.DoEvents()
        System.Threading.Thread.Sleep(50)
        KryptonListBox1.Refresh()
    End Sub

#End Region

#Region " BW End "

    Private Sub bw_RunWorkerCompleted() Handles bw.RunWorkerCompleted
        ' A dialog closed before the work ended was cancelled: it reports nothing.
        If Not Visible Then Exit Sub
        Done()
    End Sub

#End Region
End Class
