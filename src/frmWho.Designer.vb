<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWho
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
        Me.lstWho = New System.Windows.Forms.ListBox
        Me.SuspendLayout()
        '
        'lstWho
        '
        Me.lstWho.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lstWho.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstWho.FormattingEnabled = True
        Me.lstWho.HorizontalScrollbar = True
        Me.lstWho.ItemHeight = 14
        Me.lstWho.Items.AddRange(New Object() {"0 players connected."})
        Me.lstWho.Location = New System.Drawing.Point(0, 0)
        Me.lstWho.Name = "lstWho"
        Me.lstWho.SelectionMode = System.Windows.Forms.SelectionMode.None
        Me.lstWho.Size = New System.Drawing.Size(184, 406)
        Me.lstWho.TabIndex = 0
        '
        'frmWho
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(184, 406)
        Me.Controls.Add(Me.lstWho)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.Name = "frmWho"
        Me.ShowInTaskbar = False
        Me.Text = "Who List"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lstWho As System.Windows.Forms.ListBox
End Class
