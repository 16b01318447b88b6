''' <summary>
''' Shows tactical readings from mdCon in a small window. Load restores position, topmost and
''' opacity from settings, subscribes to mdCon.TacDataUpdated and draws the current data once. Every
''' update passes mdCon.TacData to the UI thread through Invoke. There the first entry picks the
''' alert panel colour and the next eight fill the labels. Closing saves the position and
''' unsubscribes.
''' </summary>
Public Class frmTactical
    Private Delegate Sub D_UpdateUI(ByVal data As List(Of String))

    Private Sub frmTactical_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Location = My.Settings.TacWindowPos
        Me.TopMost = My.Settings.TopMost
        Me.Opacity = My.Settings.Opacity
        AddHandler mdCon.TacDataUpdated, AddressOf ProcessTacData
        ProcessTacData()
    End Sub

    Private Sub frmTactical_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        My.Settings.TacWindowPos = Me.Location
        RemoveHandler mdCon.TacDataUpdated, AddressOf ProcessTacData
    End Sub

    Private Sub ProcessTacData()
        ' Invoke is called without checking InvokeRequired, so updates raised on a worker thread
        ' are marshalled to the UI thread.
        Me.Invoke(New D_UpdateUI(AddressOf UpdateUI), mdCon.TacData)
    End Sub

    Private Sub UpdateUI(ByVal data As List(Of String))
        ' 0 Alert
        ' 1 Hull
        ' 2 Sensors
        ' 3 Armor
        ' 4 Avg Laser
        ' 5 Avg. Cannon
        ' 6 Number of Lasers
        ' 7 Number of Cannons
        ' 8 Barden Rods

        Select Case data(0)
            Case "0"
                pnlAlert.BackColor = Color.DarkGray
            Case "1"
                pnlAlert.BackColor = Color.ForestGreen
            Case "2"
                pnlAlert.BackColor = Color.Gold
            Case "3"
                pnlAlert.BackColor = Color.DarkRed
            Case "4"
                pnlAlert.BackColor = Color.Blue
            ' Codes outside "0" to "4" get the same gray as "0".
            Case Else
                pnlAlert.BackColor = Color.DarkGray
        End Select

        ' The list must hold at least nine entries, and entries 1 to 8 are shown as received.
        lblHull.Text = data(1)
        lblSensors.Text = data(2)
        lblArmor.Text = data(3)
        lblAvgLaser.Text = data(4)
        lblAvgCannon.Text = data(5)
        lblLasers.Text = data(6)
        lblCannons.Text = data(7)
        lblBardenium.Text = data(8)
    End Sub
End Class
