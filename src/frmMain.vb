''' <summary>
''' Shows the main window with countdown labels for roundtime and stun time, buttons that open or
''' close the side windows, and the tray and taskbar presence chosen in the settings. The mdCon
''' connection adds to, subtracts from or resets the two delays through the handlers attached in
''' Load, while tmrTimes counts both down by one per tick. Every change is clamped to 0..1200 under
''' TimesLock, and the matching label is then updated on the UI thread. Closing the form saves the
''' window's position and top-most state, closes the visible side windows, hides the tray icon and
''' disconnects.
''' </summary>
Public Class frmMain

    ''' <summary>
    ''' Compared against My.Settings.ShowIn in Load, where any value other than Taskbar or Both,
    ''' Systray included, hides the taskbar button and shows the tray icon.
    ''' </summary>
    Friend Enum ShowIn As Integer
        Systray = 1
        Taskbar = 2
        Both = 3
    End Enum

    ''' <summary>
    ''' Remaining delays. Each writer clamps them to 0..1200, and each tmrTimes tick lowers them by
    ''' one until they reach zero.
    ''' </summary>
    Dim Roundtime As Integer = 0
    Dim Stuntime As Integer = 0
    ''' <summary>
    ''' Held while a delay is read and written, as the connection's thread and the timer both
    ''' change them.
    ''' </summary>
    Private ReadOnly TimesLock As New Object

    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Location = My.Settings.MainWindowPos
        chkOnTop.Checked = My.Settings.TopMost
        ' The checkbox's handler leaves the window itself alone while it is not visible yet.
        Me.TopMost = My.Settings.TopMost
        Me.Opacity = My.Settings.Opacity
        If My.Settings.ShowIn = ShowIn.Taskbar Then
            ShowInTaskbar = True
            TrayIcon.Visible = False
        ElseIf My.Settings.ShowIn = ShowIn.Both Then
            ShowInTaskbar = True
            TrayIcon.Visible = True
        Else
            ShowInTaskbar = False
            TrayIcon.Visible = True
        End If

        ' Handlers are attached only after ConnectLoop returns, so this form gets no timing events
        ' raised before that point.
        ' Mono runs Load again when setting ShowInTaskbar above recreates the window, so a handler
        ' that the first run attached is removed before it is attached.
        mdCon.ConnectLoop()
        ' RemoveHandler on a handler that is not attached does nothing, so the first run of Load
        ' is unaffected while a repeat run ends up with exactly one handler per event.
        RemoveHandler mdCon.RoundtimeChanged, AddressOf RoundtimeChange
        RemoveHandler mdCon.RoundtimeReset, AddressOf RoundtimeReset
        RemoveHandler mdCon.StuntimeChanged, AddressOf StuntimeChange
        RemoveHandler mdCon.StuntimeReset, AddressOf StuntimeReset
        AddHandler mdCon.RoundtimeChanged, AddressOf RoundtimeChange
        AddHandler mdCon.RoundtimeReset, AddressOf RoundtimeReset
        AddHandler mdCon.StuntimeChanged, AddressOf StuntimeChange
        AddHandler mdCon.StuntimeReset, AddressOf StuntimeReset
    End Sub

    Private Sub frmMain_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' TopMost is read from the form, not the checkbox; while the window is visible, the
        ' checkbox handler keeps the two equal.
        My.Settings.MainWindowPos = Me.Location
        My.Settings.TopMost = Me.TopMost
        ' Only visible side windows are closed; hidden ones are left as they are.
        If frmWho.Visible Then
            frmWho.Close()
        End If
        If frmMap.Visible Then
            frmMap.Close()
        End If
        If frmTactical.Visible Then
            frmTactical.Close()
        End If
        If frmInjuries.Visible Then
            frmInjuries.Close()
        End If
        ' A tray icon still shown when the program ends is hidden by Mono's finalizer after its X11
        ' driver has shut down, which ends the process with a fatal exception; hide it here.
        TrayIcon.Visible = False
        mdCon.Disconnect()
    End Sub

    Private Sub ShowElvoVoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowElvoVoToolStripMenuItem.Click
        ' Restores a minimized window before activating it, the same action as a double-click on
        ' the tray icon.
        Me.WindowState = FormWindowState.Normal
        Me.Activate()
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Application.Exit()
    End Sub

    Private Sub TrayIcon_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TrayIcon.MouseDoubleClick
        Me.WindowState = FormWindowState.Normal
        Me.Activate()
    End Sub

    Private Sub btnWho_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWho.Click
        ' Toggles the window: shows it when hidden and closes it when visible, the same pattern as
        ' the Map, Tactical and Injuries buttons.
        If Not frmWho.Visible Then
            frmWho.Show()
        Else
            frmWho.Close()
        End If
    End Sub

    Private Sub btnMap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMap.Click
        If Not frmMap.Visible Then
            frmMap.Show()
        Else
            frmMap.Close()
        End If
    End Sub

    Private Sub btnTactical_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTactical.Click
        If Not frmTactical.Visible Then
            frmTactical.Show()
        Else
            frmTactical.Close()
        End If
    End Sub

    Private Sub btnInjuries_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnInjuries.Click
        If Not frmInjuries.Visible Then
            frmInjuries.Show()
        Else
            frmInjuries.Close()
        End If
    End Sub

    Private Sub btnOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOptions.Click
        ' Modal, so this form waits until the options dialog is dismissed.
        frmOptions.ShowDialog()
    End Sub

    Private Sub chkOnTop_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkOnTop.CheckedChanged
        ' Applies the choice to this form and to every side window that is currently visible.
        ' Hidden windows keep whatever TopMost value they already had. ImageIndex 0 marks checked
        ' and 1 marks unchecked.
        If (chkOnTop.Checked = True) Then
            chkOnTop.ImageIndex = 0
            If Me.Visible Then
                Me.TopMost = True
            End If
            If frmWho.Visible Then
                frmWho.TopMost = True
            End If
            If frmMap.Visible Then
                frmMap.TopMost = True
            End If
            If frmInjuries.Visible Then
                frmInjuries.TopMost = True
            End If
            If frmTactical.Visible Then
                frmTactical.TopMost = True
            End If
        Else
            If Me.Visible Then
                Me.TopMost = False
            End If
            If frmWho.Visible Then
                frmWho.TopMost = False
            End If
            If frmMap.Visible Then
                frmMap.TopMost = False
            End If
            If frmInjuries.Visible Then
                frmInjuries.TopMost = False
            End If
            If frmTactical.Visible Then
                frmTactical.TopMost = False
            End If
            chkOnTop.ImageIndex = 1
        End If
    End Sub

    Private Sub tmrTimes_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrTimes.Tick
        ' Clamps before decrementing, so an out-of-range value is brought into range and then
        ' counted down. A Roundtime of 1 becomes 0, and its label shows "None".
        SyncLock TimesLock
            If Roundtime < 0 Then Roundtime = 0
            If Stuntime < 0 Then Stuntime = 0
            If Roundtime > 1200 Then Roundtime = 1200
            If Stuntime > 1200 Then Stuntime = 1200

            If Roundtime > 0 Then Roundtime = Roundtime - 1
            If Stuntime > 0 Then Stuntime = Stuntime - 1
        End SyncLock
        ' The labels are updated outside the lock, marshalled to the UI thread whenever the tick
        ' runs on another thread.
        If Me.InvokeRequired Then
            Me.Invoke(New D_RTLabelChange(AddressOf RTLabelChange))
        Else
            RTLabelChange()
        End If
        If Me.InvokeRequired Then
            Me.Invoke(New D_STLabelChange(AddressOf STLabelChange))
        Else
            STLabelChange()
        End If
    End Sub

    ''' <summary>
    ''' Adds or subtracts the amount, then clamps the result. A Roundtime of 5 minus 8 gives -3,
    ''' stored as 0. A Roundtime of 1190 plus 20 gives 1210, stored as 1200.
    ''' </summary>
    Public Sub RoundtimeChange(ByVal time As Integer, ByVal subtract As Boolean)
        SyncLock TimesLock
            If Not subtract Then
                Roundtime = Roundtime + time
            Else
                Roundtime = Roundtime - time
            End If
            If Roundtime < 0 Then Roundtime = 0
            If Roundtime > 1200 Then Roundtime = 1200
        End SyncLock
        If Me.InvokeRequired Then
            Me.Invoke(New D_RTLabelChange(AddressOf RTLabelChange))
        Else
            RTLabelChange()
        End If
    End Sub

    ''' <summary>
    ''' Replaces the delay with an absolute value instead of adjusting it. A reset to -4 stores 0,
    ''' and a reset to 5000 stores 1200.
    ''' </summary>
    Public Sub RoundtimeReset(ByVal time As Integer)
        SyncLock TimesLock
            Roundtime = time
            If Roundtime < 0 Then Roundtime = 0
            If Roundtime > 1200 Then Roundtime = 1200
        End SyncLock
        If Me.InvokeRequired Then
            Me.Invoke(New D_RTLabelChange(AddressOf RTLabelChange))
        Else
            RTLabelChange()
        End If
    End Sub

    ''' <summary>
    ''' Same add-or-subtract and clamping as RoundtimeChange, applied to Stuntime.
    ''' </summary>
    Public Sub StuntimeChange(ByVal time As Integer, ByVal subtract As Boolean)
        SyncLock TimesLock
            If Not subtract Then
                Stuntime = Stuntime + time
            Else
                Stuntime = Stuntime - time
            End If
            If Stuntime < 0 Then Stuntime = 0
            If Stuntime > 1200 Then Stuntime = 1200
        End SyncLock
        If Me.InvokeRequired Then
            Me.Invoke(New D_STLabelChange(AddressOf STLabelChange))
        Else
            STLabelChange()
        End If
    End Sub

    ''' <summary>
    ''' Same absolute set and clamping as RoundtimeReset, applied to Stuntime.
    ''' </summary>
    Public Sub StuntimeReset(ByVal time As Integer)
        SyncLock TimesLock
            Stuntime = time
            If Stuntime < 0 Then Stuntime = 0
            If Stuntime > 1200 Then Stuntime = 1200
        End SyncLock
        If Me.InvokeRequired Then
            Me.Invoke(New D_STLabelChange(AddressOf STLabelChange))
        Else
            STLabelChange()
        End If
    End Sub

    ''' <summary>
    ''' Lets a caller on another thread run RTLabelChange on the UI thread through Me.Invoke.
    ''' </summary>
    Public Delegate Sub D_RTLabelChange()
    ''' <summary>
    ''' Shows the number, or "None" at zero. It sets control text, so it runs on the UI thread,
    ''' which the callers ensure by using Invoke when it is required.
    ''' </summary>
    Public Sub RTLabelChange()
        If Roundtime <> 0 Then
            lblRoundtime.Text = Roundtime.ToString
        Else
            lblRoundtime.Text = "None"
        End If
    End Sub

    Public Delegate Sub D_STLabelChange()
    ''' <summary>
    ''' Same display rule as RTLabelChange, applied to Stuntime and lblStunTime.
    ''' </summary>
    Public Sub STLabelChange()
        If Stuntime <> 0 Then
            lblStunTime.Text = Stuntime.ToString
        Else
            lblStunTime.Text = "None"
        End If
    End Sub

    Private Sub frmMain_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Ctrl+Alt+Shift+D opens the debug window. The plain And evaluates all four tests, which
        ' changes nothing here because they are simple Boolean reads.
        If e.Alt And e.Control And e.Shift And e.KeyCode = Keys.D Then
            frmDebug.Show()
        End If
    End Sub

    Private Sub tmrKeepAlive_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrKeepAlive.Tick
        ' Sends only when both mdCon's Connected flag and its socket report a connection, so no
        ' keepalive is written after either side shows a disconnect.
        If mdCon.Connected = True AndAlso mdCon.Sock.Connected = True Then
            mdCon.SendKA()
            ' The keepalive is logged to the debug console after it has been sent.
            mdCon.DebugConsole.AppendLine("Sent keepalive.")
            mdCon.StupidDebugConsoleWorkaroundForKeepAliveFromfrmMain()
        End If
    End Sub
End Class
