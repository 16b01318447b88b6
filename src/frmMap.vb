''' <summary>
''' Shows a text map and its legend in a form whose position, topmost state, opacity, width and
''' colors come from saved settings. Load subscribes ProcessMap to mdCon.MapUpdated and then calls
''' it once, so the form is filled before the first update arrives. FormClosing saves the location
''' and unsubscribes. ProcessMap turns mdCon.MapData into map and legend text and hands them to
''' UpdateUI on the form's own thread.
''' </summary>
Public Class frmMap

    Private Sub frmMap_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Restore saved form location
        Me.Location = My.Settings.MapWindowPos
        Me.TopMost = My.Settings.TopMost
        Me.Opacity = My.Settings.Opacity

        If My.Settings.MapLegend = True Then
            ' The 410 width leaves room for the legend label, while 206 shows only the map.
            Me.Size = New Size(410, 240)

        Else
            Me.Size = New Size(206, 240)

        End If


        ' Check to see if "alternate color scheme" option is enabled
        If My.Settings.UseSCPluginColors = True Then

            ' Set background and foreground colors if so
            pnlMap.BackColor = Color.FromArgb(255, 249, 225)
            pnlMap.ForeColor = Color.DarkGreen

            lblMap.BackColor = Color.FromArgb(255, 249, 225)
            lblMap.ForeColor = Color.DarkGreen

        End If

        AddHandler mdCon.MapUpdated, AddressOf ProcessMap
        Call ProcessMap()

    End Sub

    Private Sub frmMap_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        My.Settings.MapWindowPos = Me.Location
        ' Unsubscribing stops mdCon from calling ProcessMap on a form that has closed.
        RemoveHandler mdCon.MapUpdated, AddressOf ProcessMap

    End Sub

    Private Delegate Sub D_UpdateUI(ByVal map As String, ByVal legend As String)
    Public Sub ProcessMap()

        ' Each "?" becomes a line break, and character 27 (ESC) separates the map text from the
        ' legend text.
        Dim text As String = mdCon.MapData.Replace("?", vbNewLine)
        Dim MapArray() As String = text.Split(Chr(27))

        If Me.InvokeRequired Then
            ' Invoke blocks until UpdateUI has run on the UI thread, because MapUpdated may be
            ' raised from another thread.
            Me.Invoke(New D_UpdateUI(AddressOf UpdateUI), MapArray(0), MapArray(1))
        Else
            Call UpdateUI(MapArray(0), MapArray(1))
        End If

    End Sub

    Private Sub UpdateUI(ByVal map As String, ByVal legend As String)
        lblMap.Text = map
        lblLegend.Text = legend

    End Sub

End Class
