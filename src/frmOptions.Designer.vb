<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOptions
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
        Me.chkSCPlugin = New System.Windows.Forms.CheckBox
        Me.btnOK = New System.Windows.Forms.Button
        Me.chkMapLegend = New System.Windows.Forms.CheckBox
        Me.tbOpacity = New System.Windows.Forms.TrackBar
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblOpacity = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.cbShowIn = New System.Windows.Forms.ComboBox
        CType(Me.tbOpacity, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'chkSCPlugin
        '
        Me.chkSCPlugin.AutoSize = True
        Me.chkSCPlugin.Location = New System.Drawing.Point(12, 12)
        Me.chkSCPlugin.Name = "chkSCPlugin"
        Me.chkSCPlugin.Size = New System.Drawing.Size(252, 17)
        Me.chkSCPlugin.TabIndex = 2
        Me.chkSCPlugin.Text = "Use alternate color scheme on who list and map"
        Me.chkSCPlugin.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(208, 140)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 3
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'chkMapLegend
        '
        Me.chkMapLegend.AutoSize = True
        Me.chkMapLegend.Checked = True
        Me.chkMapLegend.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkMapLegend.Location = New System.Drawing.Point(12, 35)
        Me.chkMapLegend.Name = "chkMapLegend"
        Me.chkMapLegend.Size = New System.Drawing.Size(161, 17)
        Me.chkMapLegend.TabIndex = 4
        Me.chkMapLegend.Text = "Show legend in map window"
        Me.chkMapLegend.UseVisualStyleBackColor = True
        '
        'tbOpacity
        '
        Me.tbOpacity.Location = New System.Drawing.Point(12, 108)
        Me.tbOpacity.Maximum = 100
        Me.tbOpacity.Minimum = 10
        Me.tbOpacity.Name = "tbOpacity"
        Me.tbOpacity.Size = New System.Drawing.Size(157, 42)
        Me.tbOpacity.TabIndex = 5
        Me.tbOpacity.TickStyle = System.Windows.Forms.TickStyle.None
        Me.tbOpacity.Value = 100
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 92)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(86, 13)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Window opacity:"
        '
        'lblOpacity
        '
        Me.lblOpacity.AutoSize = True
        Me.lblOpacity.Location = New System.Drawing.Point(168, 112)
        Me.lblOpacity.Name = "lblOpacity"
        Me.lblOpacity.Size = New System.Drawing.Size(33, 13)
        Me.lblOpacity.TabIndex = 7
        Me.lblOpacity.Text = "100%"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(13, 62)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(48, 13)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Show in:"
        '
        'cbShowIn
        '
        Me.cbShowIn.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbShowIn.FormattingEnabled = True
        Me.cbShowIn.Items.AddRange(New Object() {"System tray", "Taskbar", "Both"})
        Me.cbShowIn.Location = New System.Drawing.Point(71, 59)
        Me.cbShowIn.Name = "cbShowIn"
        Me.cbShowIn.Size = New System.Drawing.Size(118, 21)
        Me.cbShowIn.TabIndex = 9
        '
        'frmOptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(295, 175)
        Me.ControlBox = False
        Me.Controls.Add(Me.cbShowIn)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblOpacity)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.tbOpacity)
        Me.Controls.Add(Me.chkMapLegend)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.chkSCPlugin)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximumSize = New System.Drawing.Size(301, 197)
        Me.MinimumSize = New System.Drawing.Size(301, 197)
        Me.Name = "frmOptions"
        Me.ShowInTaskbar = False
        Me.Text = "Options"
        Me.TopMost = True
        CType(Me.tbOpacity, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents chkSCPlugin As System.Windows.Forms.CheckBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents chkMapLegend As System.Windows.Forms.CheckBox
    Friend WithEvents tbOpacity As System.Windows.Forms.TrackBar
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblOpacity As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cbShowIn As System.Windows.Forms.ComboBox
End Class
