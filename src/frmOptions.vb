''' <summary>
''' Edits the saved display options: plugin colors, map legend, opacity and where the main window
''' appears. Load copies the settings into the controls, and OK writes them back. Opacity and the
''' ShowIn choice take effect at once on the open forms. The color and legend options are read by
''' frmMap only when it loads.
''' </summary>
Public Class frmOptions

    Private Sub frmOptions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.chkSCPlugin.Checked = My.Settings.UseSCPluginColors
        Me.chkMapLegend.Checked = My.Settings.MapLegend
        ' Opacity is stored as a fraction and the slider works in percent, so 0.85 becomes 85.
        Me.tbOpacity.Value = CInt(My.Settings.Opacity * 100)
        Me.lblOpacity.Text = Me.tbOpacity.Value.ToString + "%"

        ' Show In
        If My.Settings.ShowIn = frmMain.ShowIn.Taskbar Then
            ' The combo box order is tray (0), taskbar (1) and both (2).
            Me.cbShowIn.SelectedIndex = 1
        ElseIf My.Settings.ShowIn = frmMain.ShowIn.Both Then
            Me.cbShowIn.SelectedIndex = 2
        Else ' System tray (1)
            Me.cbShowIn.SelectedIndex = 0
        End If
    End Sub

    ' Save settings
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        My.Settings.UseSCPluginColors = Me.chkSCPlugin.Checked
        My.Settings.MapLegend = Me.chkMapLegend.Checked
        My.Settings.Opacity = Me.tbOpacity.Value / 100

        ' Set opacity of all open forms
        If frmMain.Visible = True Then frmMain.Opacity = Me.tbOpacity.Value / 100
        If frmWho.Visible = True Then frmWho.Opacity = Me.tbOpacity.Value / 100
        ' Only visible forms are changed here, and frmMap reads My.Settings.Opacity again when it
        ' next loads.
        If frmMap.Visible = True Then frmMap.Opacity = Me.tbOpacity.Value / 100
        If frmTactical.Visible = True Then frmTactical.Opacity = Me.tbOpacity.Value / 100
        If frmInjuries.Visible = True Then frmInjuries.Opacity = Me.tbOpacity.Value / 100

        ' Show system tray icon and/or taskbar button
        ' Show In
        My.Settings.ShowIn = Me.cbShowIn.SelectedIndex + 1
        ' The line above stores the index plus one, so index 0 becomes 1, which is the system tray
        ' value.
        If My.Settings.ShowIn = frmMain.ShowIn.Taskbar Then
            frmMain.ShowInTaskbar = True
            frmMain.TrayIcon.Visible = False
        ElseIf My.Settings.ShowIn = frmMain.ShowIn.Both Then
            frmMain.ShowInTaskbar = True
            frmMain.TrayIcon.Visible = True
        Else ' System tray (1)
            frmMain.ShowInTaskbar = False
            frmMain.TrayIcon.Visible = True
        End If

        Me.Close()

    End Sub

    Private Sub tbOpacity_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbOpacity.Scroll
        ' The label follows the slider while it is dragged, but nothing is saved until OK is
        ' clicked.
        Me.lblOpacity.Text = Me.tbOpacity.Value.ToString + "%"

    End Sub

End Class
