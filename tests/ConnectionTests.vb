''' <summary>
''' Each line from the server reaches the window that shows it, through mdCon as the program
''' joins them.
''' </summary>
Public Class ConnectionTests

    <Fact>
    Public Sub TimesFollowTheServerAndCountDownPerTick()
        ' With Show-in Taskbar Mono recreates the main window during Load and runs Load again.
        Settings.ShowIn = 2
        Try
            Using app As New RunningApp
                app.Ui(Sub() app.Main.tmrTimes.Stop())
                Dim shows = Function(label As Label, text As String) app.Ui(Function() label.Text = text)
                app.Send("RT 30")
                RunningApp.WaitFor(Function() shows(app.Main.lblRoundtime, "30"))
                app.Send("RT+ 1500")
                RunningApp.WaitFor(Function() shows(app.Main.lblRoundtime, "1200"))
                app.Send("RT- 2000")
                RunningApp.WaitFor(Function() shows(app.Main.lblRoundtime, "None"))
                app.Send("ST 5")
                app.Send("ST+ 3")
                app.Send("ST- 2")
                RunningApp.WaitFor(Function() shows(app.Main.lblStunTime, "6"))

                app.Send("RT 2")
                RunningApp.WaitFor(Function() shows(app.Main.lblRoundtime, "2"))
                app.Ui(Sub() app.Main.tmrTimes.Start())
                RunningApp.WaitFor(Function() shows(app.Main.lblRoundtime, "1"), 3)
                RunningApp.WaitFor(Function() shows(app.Main.lblRoundtime, "None"), 3)
            End Using
        Finally
            Settings.ShowIn = 1
        End Try
    End Sub

    <Fact>
    Public Sub WhoListShowsTheRows()
        Using app As New RunningApp
            app.Ui(Sub() app.Main.btnWho.PerformClick())
            app.Send("WHO Ann|Bo the Bold")
            RunningApp.WaitFor(Function() app.Ui(Function() String.Join(",", Forms.frmWho.lstWho.Items.Cast(Of String)) = "Ann,Bo the Bold"))
        End Using
    End Sub

    <Fact>
    Public Sub MapShowsRowsAndLegend()
        Using app As New RunningApp
            app.Ui(Sub() app.Main.btnMap.PerformClick())
            app.Send("MAP .#.?#@#" & Chr(27) & "@ you")
            RunningApp.WaitFor(Function() app.Ui(Function() Forms.frmMap.lblLegend.Text = "@ you"))
            Assert.Equal(".#." & vbNewLine & "#@#", app.Ui(Function() Forms.frmMap.lblMap.Text))
            app.Send("MAP ..." & Chr(27))
            RunningApp.WaitFor(Function() app.Ui(Function() Forms.frmMap.lblMap.Text = "..."))
            Assert.Equal("", app.Ui(Function() Forms.frmMap.lblLegend.Text))
        End Using
    End Sub

    <Fact>
    Public Sub TacticalShowsValuesAndAlertColour()
        Using app As New RunningApp
            app.Ui(Sub() app.Main.btnTactical.PerformClick())
            app.Send("TAC 3|55%|44%|33%|22%|11%|1/2|3/4|9")
            RunningApp.WaitFor(Function() app.Ui(Function() Forms.frmTactical.lblBardenium.Text = "9"))
            app.Ui(Sub()
                       Dim tac = Forms.frmTactical
                       Assert.Equal(Color.DarkRed, tac.pnlAlert.BackColor)
                       Assert.Equal({"55%", "44%", "33%", "22%", "11%", "1/2", "3/4"},
                                    {tac.lblHull.Text, tac.lblSensors.Text, tac.lblArmor.Text, tac.lblAvgLaser.Text,
                                     tac.lblAvgCannon.Text, tac.lblLasers.Text, tac.lblCannons.Text})
                   End Sub)
            app.Send("TAC 8|1%|1%|1%|1%|1%|0/0|0/0|0")
            RunningApp.WaitFor(Function() app.Ui(Function() Forms.frmTactical.pnlAlert.BackColor = Color.DarkGray))
        End Using
    End Sub

    <Fact>
    Public Sub InjuriesColourTheFigureWithLevelsClamped()
        Using app As New RunningApp
            app.Ui(Sub() app.Main.btnInjuries.PerformClick())
            app.Send("INJ 1|0|0|0|9")
            Dim pixel = Function(x As Integer, y As Integer) app.Ui(
                Function()
                    Dim panel = Forms.frmInjuries.pnlStickyMcFigure
                    Using picture As New Bitmap(panel.Width, panel.Height)
                        panel.DrawToBitmap(picture, New Rectangle(0, 0, panel.Width, panel.Height))
                        Return picture.GetPixel(x, y).ToArgb
                    End Using
                End Function)
            RunningApp.WaitFor(Function() pixel(50, 25) = Color.Cyan.ToArgb)
            Assert.Equal(Color.DarkRed.ToArgb, pixel(63, 130))
            Assert.Equal(Color.ForestGreen.ToArgb, pixel(37, 130))
        End Using
    End Sub

    <Fact>
    Public Sub DebugConsoleShowsTrafficClearsAndReconnects()
        Using app As New RunningApp
            app.Ui(Sub() GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).
                       Invoke(app.Main, {New KeyEventArgs(Keys.D Or Keys.Control Or Keys.Alt Or Keys.Shift)}))
            Assert.True(app.Ui(Function() Forms.frmDebug.Visible))
            app.Send("WHO Cy")
            RunningApp.WaitFor(Function() app.Ui(Function() Forms.frmDebug.txtConsole.Text.Contains("Received: WHO Cy")))

            app.Ui(Sub() Forms.frmDebug.btnClear.PerformClick())
            Assert.Equal("", app.Ui(Function() Forms.frmDebug.txtConsole.Text))
            Assert.Equal(0, ElvoVo.mdCon.DebugConsole.Length)

            app.Ui(Sub() Forms.frmDebug.btnDisconnect.PerformClick())
            Assert.Null(app.ReceiveLine())
            Assert.False(ElvoVo.mdCon.Connected)
            Assert.Contains("Disconnected.", app.Ui(Function() Forms.frmDebug.txtConsole.Text))
            app.Ui(Sub() Forms.frmDebug.btnConnect.PerformClick())
            app.Ui(Sub() Forms.frmDebug.btnConnect.PerformClick())
            app.Accept()
            app.Send("WHO Dee")
            RunningApp.WaitFor(Function() app.Ui(Function() Forms.frmDebug.txtConsole.Text.Contains("Received: WHO Dee")))
            Assert.False(app.Listener.Pending, "a second Connect opened a second connection")
            app.Ui(Sub() Forms.frmDebug.Close())
        End Using
    End Sub

    <Fact>
    Public Sub KeepaliveReachesTheServer()
        Using app As New RunningApp
            app.Ui(Sub() app.Main.tmrKeepAlive.Interval = 100)
            Assert.Equal("KA", app.ReceiveLine())
            RunningApp.WaitFor(Function() ElvoVo.mdCon.DebugConsole.ToString.Contains("Sent keepalive."))
        End Using
    End Sub

    <Fact>
    Public Sub LinesThatDoNotFitAreSkippedAndTheConnectionStays()
        Using app As New RunningApp
            app.Ui(Sub() app.Main.tmrTimes.Stop())
            Dim logStart As Integer = ElvoVo.mdCon.DebugConsole.Length
            For Each line In {"ZZZ 1", "RT abc", "ST+", "INJ 1|2|x|4|5", "TAC 1|2", "MAP no legend"}
                app.Send(line)
            Next
            app.Send("RT 7")
            RunningApp.WaitFor(Function() app.Ui(Function() app.Main.lblRoundtime.Text = "7"))
            Assert.True(ElvoVo.mdCon.Connected)
            Dim log As String = ElvoVo.mdCon.DebugConsole.ToString.Substring(logStart)
            Assert.Equal(6, log.Split({vbCrLf, vbLf}, StringSplitOptions.None).Count(Function(l) l.StartsWith("Skipped")))
        End Using
    End Sub

    <Fact>
    Public Sub ClosedWindowMissesNothingWhenReopened()
        Using app As New RunningApp
            app.Ui(Sub() app.Main.btnWho.PerformClick())
            app.Ui(Sub() app.Main.btnWho.PerformClick())
            app.Ui(Sub() app.Main.btnTactical.PerformClick())
            app.Ui(Sub() app.Main.btnTactical.PerformClick())
            app.Send("TAC 1|61%|0%|0%|0%|0%|0/0|0/0|0")
            app.Send("WHO Eve")
            RunningApp.WaitFor(Function() ElvoVo.mdCon.GetWhoData.Contains("Eve"))
            app.Ui(Sub() app.Main.btnTactical.PerformClick())
            Assert.Equal("61%", app.Ui(Function() Forms.frmTactical.lblHull.Text))
            app.Send("TAC 1|62%|0%|0%|0%|0%|0/0|0/0|0")
            RunningApp.WaitFor(Function() app.Ui(Function() Forms.frmTactical.lblHull.Text = "62%"))
            Assert.True(ElvoVo.mdCon.Connected)
            ' A closed window no longer holds a handler of the connection's events.
            For Each name In {"TacDataUpdatedEvent", "WhoListUpdatedEvent"}
                Dim handlers = CType(GetType(ElvoVo.mdCon).GetField(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).GetValue(Nothing), [Delegate])
                Assert.True(handlers Is Nothing OrElse Not handlers.GetInvocationList.Any(Function(h) CType(h.Target, Form).IsDisposed), name)
            Next
        End Using
    End Sub

End Class
