''' <summary>
''' The main bar's own jobs: the options dialog, always-on-top, the tray menu, exit and the
''' buttons that open and close the companion windows.
''' </summary>
Public Class WindowTests

    <Fact>
    Public Sub OptionsLoadSaveAndApply()
        Settings.Opacity = 0.75
        Settings.ShowIn = 3
        Try
            Using app As New RunningApp
                app.Ui(Sub() app.Main.btnWho.PerformClick())
                app.UiLater(Sub() app.Main.btnOptions.PerformClick())
                RunningApp.WaitFor(Function() app.Ui(Function() Forms.frmOptions.Visible))
                app.Ui(Sub()
                           Dim options = Forms.frmOptions
                           Assert.False(options.chkSCPlugin.Checked)
                           Assert.True(options.chkMapLegend.Checked)
                           Assert.Equal("75%", options.lblOpacity.Text)
                           Assert.Equal(2, options.cbShowIn.SelectedIndex)
                           options.chkSCPlugin.Checked = True
                           options.chkMapLegend.Checked = False
                           options.tbOpacity.Value = 60
                           options.cbShowIn.SelectedIndex = 1
                           options.btnOK.PerformClick()
                       End Sub)
                Assert.True(Settings.UseSCPluginColors)
                Assert.False(Settings.MapLegend)
                Assert.Equal(0.6, Settings.Opacity, 2)
                Assert.Equal(2, Settings.ShowIn)
                app.Ui(Sub()
                           Assert.Equal(0.6, app.Main.Opacity, 2)
                           Assert.Equal(0.6, Forms.frmWho.Opacity, 2)
                           Assert.True(app.Main.ShowInTaskbar)
                           Assert.False(app.Main.TrayIcon.Visible)
                       End Sub)

                app.Ui(Sub() app.Main.btnWho.PerformClick())
                app.Ui(Sub() app.Main.btnWho.PerformClick())
                app.Ui(Sub() app.Main.btnMap.PerformClick())
                app.Ui(Sub()
                           Dim alternate As Color = Color.FromArgb(255, 249, 225)
                           Assert.Equal(alternate, Forms.frmWho.lstWho.BackColor)
                           Assert.Equal(alternate, Forms.frmMap.pnlMap.BackColor)
                           Assert.Equal(206, Forms.frmMap.Width)
                       End Sub)
            End Using
        Finally
            Settings.UseSCPluginColors = False
            Settings.MapLegend = True
            Settings.Opacity = 1
            Settings.ShowIn = 1
        End Try
    End Sub

    <Fact>
    Public Sub OnTopSwitchesEveryOpenWindowAndTheImage()
        Using app As New RunningApp
            app.Ui(Sub() app.Main.btnWho.PerformClick())
            For Each onTop In {False, True}
                app.Ui(Sub() app.Main.chkOnTop.Checked = onTop)
                app.Ui(Sub()
                           Assert.Equal(onTop, app.Main.TopMost)
                           Assert.Equal(onTop, Forms.frmWho.TopMost)
                           Assert.Equal(If(onTop, 0, 1), app.Main.chkOnTop.ImageIndex)
                       End Sub)
            Next
        End Using
    End Sub

    <Fact>
    Public Sub TrayShowAndDoubleClickRestoreTheWindow()
        Using app As New RunningApp
            app.Ui(Sub() app.Main.WindowState = FormWindowState.Minimized)
            Assert.Equal(FormWindowState.Minimized, app.Ui(Function() app.Main.WindowState))
            app.Ui(Sub() app.Main.ShowElvoVoToolStripMenuItem.PerformClick())
            Assert.Equal(FormWindowState.Normal, app.Ui(Function() app.Main.WindowState))
            app.Ui(Sub() app.Main.WindowState = FormWindowState.Minimized)
            app.Ui(Sub() GetType(NotifyIcon).GetMethod("OnMouseDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).
                       Invoke(app.Main.TrayIcon, {New MouseEventArgs(MouseButtons.Left, 2, 0, 0, 0)}))
            Assert.Equal(FormWindowState.Normal, app.Ui(Function() app.Main.WindowState))
        End Using
    End Sub

    <Fact>
    Public Sub ExitSavesPositionsThatComeBackOnTheNextStart()
        Using app As New RunningApp
            app.Ui(Sub() app.Main.btnWho.PerformClick())
            app.Ui(Sub()
                       app.Main.Location = New Point(60, 70)
                       Forms.frmWho.Location = New Point(300, 200)
                   End Sub)
            Dim who As Form = app.Ui(Function() Forms.frmWho)
            Dim tray As NotifyIcon = app.Main.TrayIcon
            app.ExitProgram()
            Assert.True(who.IsDisposed)
            Assert.False(tray.Visible)
            Assert.False(ElvoVo.mdCon.Connected)
            Assert.Equal(New Point(60, 70), Settings.MainWindowPos)

            app.Start()
            Assert.Equal(New Point(60, 70), app.Ui(Function() app.Main.Location))
            app.Ui(Sub() app.Main.btnWho.PerformClick())
            Assert.Equal(New Point(300, 200), app.Ui(Function() Forms.frmWho.Location))
        End Using
    End Sub

    <Fact>
    Public Sub ButtonsOpenAndCloseTheirWindows()
        Using app As New RunningApp
            Dim pairs As New List(Of Tuple(Of Button, Func(Of Form)))
            pairs.Add(Tuple.Create(Of Button, Func(Of Form))(app.Main.btnWho, Function() Forms.frmWho))
            pairs.Add(Tuple.Create(Of Button, Func(Of Form))(app.Main.btnMap, Function() Forms.frmMap))
            pairs.Add(Tuple.Create(Of Button, Func(Of Form))(app.Main.btnTactical, Function() Forms.frmTactical))
            pairs.Add(Tuple.Create(Of Button, Func(Of Form))(app.Main.btnInjuries, Function() Forms.frmInjuries))
            For Each pair In pairs
                app.Ui(Sub() pair.Item1.PerformClick())
                Assert.True(app.Ui(Function() pair.Item2.Invoke().Visible), pair.Item1.Text & " did not open")
                app.Ui(Sub() pair.Item1.PerformClick())
                Assert.False(app.Ui(Function() pair.Item2.Invoke().Visible), pair.Item1.Text & " did not close")
            Next
        End Using
    End Sub

End Class
