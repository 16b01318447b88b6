''' <summary>
''' Shows the who list from mdCon in a resizable window. Load restores geometry and display
''' settings, can apply fixed list colours, fills the list when connected and then subscribes to
''' WhoListUpdated. Each event refills the list on the UI thread. Closing saves the geometry and
''' unsubscribes.
''' </summary>
Public Class frmWho
    Private Delegate Sub D_UpdateWhoList()

    Private Sub frmWho_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Location = My.Settings.WhoWindowPos
        Me.Size = My.Settings.WhoWndowSize
        Me.TopMost = My.Settings.TopMost
        Me.Opacity = My.Settings.Opacity

        If My.Settings.UseSCPluginColors Then
            lstWho.BackColor = Color.FromArgb(255, 249, 225)
            lstWho.ForeColor = Color.DarkGreen
        End If

        ' When not connected, the list is left as it is until the first WhoListUpdated event.
        If mdCon.Connected Then
            lstWho.Items.Clear()
            lstWho.Items.AddRange(mdCon.GetWhoData.ToArray)
        End If
        AddHandler mdCon.WhoListUpdated, AddressOf WhoUpdatedEvent
    End Sub

    Private Sub frmWho_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        My.Settings.WhoWindowPos = Me.Location
        My.Settings.WhoWndowSize = Me.Size
        RemoveHandler mdCon.WhoListUpdated, AddressOf WhoUpdatedEvent
    End Sub

    Public Sub WhoUpdatedEvent()
        ' The event may come from a non-UI thread, so the refresh is marshalled through Invoke.
        If Me.InvokeRequired Then
            Me.Invoke(New D_UpdateWhoList(AddressOf UpdateWhoList))
        Else
            UpdateWhoList()
        End If
    End Sub

    Public Sub UpdateWhoList()
        If Not lstWho.Created Then
            lstWho = New ListBox
            lstWho.CreateControl()
        End If
        ' Clearing first makes the list hold exactly the latest GetWhoData result, with no
        ' repeated entries.
        lstWho.Items.Clear()
        lstWho.Items.AddRange(mdCon.GetWhoData.ToArray)
    End Sub
End Class
