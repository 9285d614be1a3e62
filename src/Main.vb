Public Class Main

#Region " Declarations "

    Public Game_Mode As Boolean

    ''' <summary>
    ''' The button's text: Commons(1) in the normal state, Commons(2) in game mode.
    ''' </summary>
    Public Commons() As String = {"", "Start Game Mode", "Stop Game Mode"}

    ' Priority control is Shared: OptDlg starts it from its BackgroundWorker thread, where the default
    ' instance Main would be a new form of that thread.
    Private Shared WithEvents Ticker As New Timers.Timer(1000)
    Private Shared Used As New Dictionary(Of Integer, TimeSpan)

#End Region

#Region " Game Mode "

    Private Sub Load_Main() Handles Me.Load
        KryptonButton1.Text = Commons(1)
        NotifyIcon1.Icon = Me.Icon
    End Sub

    Private Sub Game_Mode_Click() Handles KryptonButton1.Click
        If Game_Mode = True Then
            Ticker.Stop()
            Game_Mode = False
            KryptonButton1.Text = Commons(1)
            NotifyIcon1.Icon = Me.Icon
            KryptonButton1.Values.Image = My.Resources.Cache_1
            KryptonHeaderGroup1.Enabled = True
            Exit Sub
        End If

        Dim dlg As New OptDlg
        dlg.Texts = {"", "Stopping unneeded services", "Stopped service:", "Unneeded services stopped:", "done",
            "Running idle tasks", "Finished:", "Starting priority control", "Priority control started:",
            "Freeing memory", "Memory freed:", "Close", "Optimization complete", "Services checked:",
            "Processes running:", "Priority control:", "on", "Memory freed:", "Cancel",
            "Press OK to close the accelerator and play, or Cancel to keep it open."}
        dlg.ShowDialog(Me)
    End Sub

#End Region

#Region " Priority Control "

    Public Shared Sub Start_Ticking()
        Ticker.Start()
    End Sub

    Private Shared Sub Raise_Game() Handles Ticker.Elapsed
        ' The game is the process, other than this one, that used the most processor time since the
        ' previous tick.
        Dim game As Process = Nothing
        Dim most As TimeSpan = TimeSpan.Zero
        Dim now As New Dictionary(Of Integer, TimeSpan)
        Dim self As Integer = Process.GetCurrentProcess.Id

        Dim all() As Process = Process.GetProcesses
        For Each p As Process In all
            Try
                Dim before As TimeSpan
                Used.TryGetValue(p.Id, before)
                now(p.Id) = p.TotalProcessorTime
                If p.Id <> self AndAlso now(p.Id) - before > most Then
                    most = now(p.Id) - before
                    game = p
                End If
            Catch
            End Try
        Next
        Used = now

        Try
            game.PriorityClass = ProcessPriorityClass.High
        Catch
        End Try
        For Each p As Process In all
            p.Dispose()
        Next
    End Sub

#End Region
End Class
