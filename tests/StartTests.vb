Public Class StartTests

    <Fact>
    Public Sub MainFormLoadsSavedSettingsAndShowsNoTimes()
        Settings.MainWindowPos = New Point(40, 50)
        Settings.TopMost = False
        Settings.Opacity = 0.8
        Settings.ShowIn = 2
        Using app As New RunningApp(connect:=False)
            app.Ui(Sub()
                       Assert.Equal(New Point(40, 50), app.Main.Location)
                       Assert.False(app.Main.chkOnTop.Checked)
                       Assert.False(app.Main.TopMost)
                       Assert.Equal(0.8, app.Main.Opacity, 2)
                       Assert.True(app.Main.ShowInTaskbar)
                       Assert.False(app.Main.TrayIcon.Visible)
                       Assert.Equal(2, app.Main.PlusMinus.Images.Count)
                       Assert.Equal("None", app.Main.lblRoundtime.Text)
                       Assert.Equal("None", app.Main.lblStunTime.Text)
                   End Sub)
        End Using
        Settings.TopMost = True
        Settings.Opacity = 1
        Settings.ShowIn = 2
    End Sub

End Class

Public Class CrashDumpTests

    ''' <summary>The program with a way to raise its own UnhandledException event.</summary>
    Private Class CrashingApp
        Inherits ElvoVo.My.MyApplication
        Public Sub Crash(ByVal ex As Exception)
            OnUnhandledException(New ApplicationServices.UnhandledExceptionEventArgs(True, ex))
        End Sub
    End Class

    <Fact>
    Public Sub UnhandledExceptionWritesCrashDumpBesideTheProgram()
        Dim marker As String = "crash " & Guid.NewGuid.ToString
        Call New CrashingApp().Crash(New InvalidOperationException(marker))
        Dim dumps = IO.Directory.GetFiles(Application.StartupPath, "crashdump_*.txt").
            Select(Function(f) Tuple.Create(f, IO.File.ReadAllText(f))).Where(Function(d) d.Item2.Contains(marker)).ToList
        For Each dump In dumps
            IO.File.Delete(dump.Item1)
        Next
        Assert.Single(dumps)
        Assert.StartsWith("System.InvalidOperationException: " & marker, dumps(0).Item2)
    End Sub

End Class
