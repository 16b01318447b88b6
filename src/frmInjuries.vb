''' <summary>
''' Draws a stick figure whose head, arms and legs are tinted by injury level, using levels taken
''' from mdCon.InjuryData. On load it restores the window settings, subscribes to
''' mdCon.InjuryDataUpdated and pulls the current data once. Each update goes through
''' ProcessInjData, which marshals to the UI thread when needed, then to UpdateUI, then to
''' SetInjuries. SetInjuries clamps each level to 0–5, stores the levels in the five fields and
''' invalidates the panel, and the panel's Paint handler maps each stored level to a colour. Closing
''' the form saves the window position and unsubscribes.
''' </summary>
Public Class frmInjuries

    ''' <summary>
    ''' Injury level per body part, from 0 to 5 and kept in range by SetInjuries; each starts at 0,
    ''' so the figure first paints all green.
    ''' </summary>
    Private Head As Integer = 0, LeftArm As Integer = 0, RightArm As Integer = 0
    Private LeftLeg As Integer = 0, RightLeg As Integer = 0

    Private Sub pnlStickyMcFigure_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnlStickyMcFigure.Paint
        Dim g As Graphics = e.Graphics

        'Head
        Select Case Head
            ' The level picks the fill colour, from ForestGreen at 0 through Cyan, Blue, Gold and
            ' Orange to DarkRed at 5.
            Case 0
                g.FillEllipse(Brushes.ForestGreen, 30, 5, 40, 40)
            Case 1
                g.FillEllipse(Brushes.Cyan, 30, 5, 40, 40)
            Case 2
                g.FillEllipse(Brushes.Blue, 30, 5, 40, 40)
            Case 3
                g.FillEllipse(Brushes.Gold, 30, 5, 40, 40)
            Case 4
                g.FillEllipse(Brushes.Orange, 30, 5, 40, 40)
            Case 5
                g.FillEllipse(Brushes.DarkRed, 30, 5, 40, 40)
        End Select
        ' The outline is drawn after the fill so it stays visible on top of it, whatever the
        ' level.
        g.DrawEllipse(Pens.Black, 30, 5, 40, 40)

        'Torso
        Select Case 0
            Case 0
                g.FillRectangle(Brushes.ForestGreen, 30, 45, 40, 65)
            Case 1
                g.FillRectangle(Brushes.Cyan, 30, 45, 40, 65)
            Case 2
                g.FillRectangle(Brushes.Blue, 30, 45, 40, 65)
            Case 3
                g.FillRectangle(Brushes.Gold, 30, 45, 40, 65)
            Case 4
                g.FillRectangle(Brushes.Orange, 30, 45, 40, 65)
            Case 5
                g.FillRectangle(Brushes.DarkRed, 30, 45, 40, 65)
        End Select
        g.DrawRectangle(Pens.Black, 30, 45, 40, 65)

        'Left Arm
        Select Case LeftArm
            Case 0
                ' Arms are 27×8 bars hung off the torso sides: x 3–30 here and x 70–97 on the
                ' right, meeting the torso edges at x=30 and x=70.
                g.FillRectangle(Brushes.ForestGreen, 3, 47, 27, 8)
            Case 1
                g.FillRectangle(Brushes.Cyan, 3, 47, 27, 8)
            Case 2
                g.FillRectangle(Brushes.Blue, 3, 47, 27, 8)
            Case 3
                g.FillRectangle(Brushes.Gold, 3, 47, 27, 8)
            Case 4
                g.FillRectangle(Brushes.Orange, 3, 47, 27, 8)
            Case 5
                g.FillRectangle(Brushes.DarkRed, 3, 47, 27, 8)
        End Select
        g.DrawRectangle(Pens.Black, 3, 47, 27, 8)

        'Right Arm
        Select Case RightArm
            Case 0
                g.FillRectangle(Brushes.ForestGreen, 70, 47, 27, 8)
            Case 1
                g.FillRectangle(Brushes.Cyan, 70, 47, 27, 8)
            Case 2
                g.FillRectangle(Brushes.Blue, 70, 47, 27, 8)
            Case 3
                g.FillRectangle(Brushes.Gold, 70, 47, 27, 8)
            Case 4
                g.FillRectangle(Brushes.Orange, 70, 47, 27, 8)
            Case 5
                g.FillRectangle(Brushes.DarkRed, 70, 47, 27, 8)
        End Select
        g.DrawRectangle(Pens.Black, 70, 47, 27, 8)

        'Left Leg
        Select Case LeftLeg
            Case 0
                ' Legs are 8×42 bars running from y=110, the torso's bottom edge, down to y=152,
                ' inset within the torso's 30–70 width.
                g.FillRectangle(Brushes.ForestGreen, 33, 110, 8, 42)
            Case 1
                g.FillRectangle(Brushes.Cyan, 33, 110, 8, 42)
            Case 2
                g.FillRectangle(Brushes.Blue, 33, 110, 8, 42)
            Case 3
                g.FillRectangle(Brushes.Gold, 33, 110, 8, 42)
            Case 4
                g.FillRectangle(Brushes.Orange, 33, 110, 8, 42)
            Case 5
                g.FillRectangle(Brushes.DarkRed, 33, 110, 8, 42)
        End Select
        g.DrawRectangle(Pens.Black, 33, 110, 8, 42)

        'Right Leg
        Select Case RightLeg
            Case 0
                g.FillRectangle(Brushes.ForestGreen, 59, 110, 8, 42)
            Case 1
                g.FillRectangle(Brushes.Cyan, 59, 110, 8, 42)
            Case 2
                g.FillRectangle(Brushes.Blue, 59, 110, 8, 42)
            Case 3
                g.FillRectangle(Brushes.Gold, 59, 110, 8, 42)
            Case 4
                g.FillRectangle(Brushes.Orange, 59, 110, 8, 42)
            Case 5
                g.FillRectangle(Brushes.DarkRed, 59, 110, 8, 42)
        End Select
        g.DrawRectangle(Pens.Black, 59, 110, 8, 42)
    End Sub

    Public Sub SetInjuries(ByVal h As Integer, ByVal la As Integer, ByVal ra As Integer, _
                               ByVal ll As Integer, ByVal rl As Integer)
        ' Clamping keeps each level within the 0–5 cases the Paint handler covers; for example,
        ' h=7 becomes 5 (DarkRed) and h=-2 becomes 0 (ForestGreen). A value outside 0–5 would
        ' match no case and leave that part unfilled.
        If h > 5 Then h = 5
        If h < 0 Then h = 0
        If la > 5 Then la = 5
        If la < 0 Then la = 0
        If ra > 5 Then ra = 5
        If ra < 0 Then ra = 0
        If ll > 5 Then ll = 5
        If ll < 0 Then ll = 0
        If rl > 5 Then rl = 5
        If rl < 0 Then rl = 0

        Head = h
        LeftArm = la
        RightArm = ra
        LeftLeg = ll
        RightLeg = rl

        ' Invalidate only queues a repaint of the panel; the new colours appear when its Paint
        ' handler runs.
        Me.pnlStickyMcFigure.Invalidate()

    End Sub

    Private Sub frmInjuries_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Location = My.Settings.InjuriesWindowPos
        Me.TopMost = My.Settings.TopMost
        Me.Opacity = My.Settings.Opacity
        ' Subscribing before the first ProcessInjData call means updates arriving after it are not
        ' missed, while the direct call paints whatever data the connection already holds.
        AddHandler mdCon.InjuryDataUpdated, AddressOf ProcessInjData
        ProcessInjData()
    End Sub

    Private Sub frmInjuries_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        My.Settings.InjuriesWindowPos = Me.Location
        ' Unsubscribing stops the connection from calling into this form after it has closed.
        RemoveHandler mdCon.InjuryDataUpdated, AddressOf ProcessInjData
    End Sub

    Private Sub ProcessInjData()
        'ProcessInjData is called both from Load and by the connection's thread; if it's called by the
        '  connection's thread, we need to marshal across to the main thread to prevent threading violations.
        If Me.InvokeRequired Then
            ' mdCon.InjuryData is read here on the calling thread and passed as the argument;
            ' Invoke blocks until UpdateUI finishes on the UI thread.
            Me.Invoke(New D_UpdateUI(AddressOf UpdateUI), mdCon.InjuryData)
        Else
            UpdateUI(mdCon.InjuryData)
        End If
        Me.Invalidate()
    End Sub
    Private Delegate Sub D_UpdateUI(ByVal data As List(Of Integer))
    Private Sub UpdateUI(ByVal data As List(Of Integer))
        ' The list must hold at least five entries, in the order head, left arm, right arm, left
        ' leg, right leg; fewer raises an index exception.
        SetInjuries(data(0), data(1), data(2), data(3), data(4))
    End Sub

End Class
