<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInjuries
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.pnlStickyMcFigure = New System.Windows.Forms.Panel
        Me.SuspendLayout()
        '
        'pnlStickyMcFigure
        '
        Me.pnlStickyMcFigure.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlStickyMcFigure.Location = New System.Drawing.Point(3, 3)
        Me.pnlStickyMcFigure.Name = "pnlStickyMcFigure"
        Me.pnlStickyMcFigure.Size = New System.Drawing.Size(103, 160)
        Me.pnlStickyMcFigure.TabIndex = 0
        '
        'frmInjuries
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(109, 167)
        Me.Controls.Add(Me.pnlStickyMcFigure)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximumSize = New System.Drawing.Size(115, 189)
        Me.MinimumSize = New System.Drawing.Size(115, 189)
        Me.Name = "frmInjuries"
        Me.ShowInTaskbar = False
        Me.Text = "Injuries"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlStickyMcFigure As System.Windows.Forms.Panel
End Class
