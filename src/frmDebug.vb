''' <summary>
''' Shows the shared DebugConsole text in txtConsole and keeps it current. It subscribes to
''' DebugConsoleTextAdded on load and unsubscribes on close, and every update goes through
''' NewDebugData on the form's UI thread.
''' </summary>
Public Class frmDebug
    Private Delegate Sub D_UpdateUI(ByVal data As String)

    Private Sub frmDebug_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtConsole.Text = DebugConsole.ToString
        AddHandler DebugConsoleTextAdded, AddressOf NewDebugData
        ' Refreshes once after subscribing, so text added between the first copy and AddHandler
        ' still appears.
        NewDebugData()
    End Sub

    Private Sub frmDebug_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Unsubscribes so that later console text doesn't try to update a closed form.
        RemoveHandler DebugConsoleTextAdded, AddressOf NewDebugData
    End Sub

    Private Sub btnConnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConnect.Click
        ConnectLoop()
    End Sub

    Private Sub btnDisconnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDisconnect.Click
        Disconnect()
    End Sub

    Private Sub NewDebugData()
        ' The event can be raised off the UI thread, so Invoke sends the current text to UpdateUI
        ' on the form's thread.
        If Me.InvokeRequired Then
            Me.Invoke(New D_UpdateUI(AddressOf UpdateUI), DebugConsole.ToString)
        Else
            UpdateUI(DebugConsole.ToString)
        End If
    End Sub

    Private Sub UpdateUI(ByVal data As String)
        txtConsole.Text = data
        ' Moving the caret to the end and scrolling keeps the newest lines visible.
        txtConsole.SelectionStart = txtConsole.Text.Length
        txtConsole.SelectionLength = 0
        txtConsole.ScrollToCaret()
    End Sub

    Private Sub chkWordWrap_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkWordWrap.CheckedChanged
        If chkWordWrap.Checked Then
            txtConsole.WordWrap = True
        Else
            txtConsole.WordWrap = False
        End If
    End Sub

    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        txtConsole.Clear()
        ' Replaces the shared buffer as well, so a later refresh doesn't bring the cleared text
        ' back.
        DebugConsole = New System.Text.StringBuilder
    End Sub
End Class
