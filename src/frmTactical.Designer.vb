<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTactical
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
        Me.pnlAlert = New System.Windows.Forms.Panel
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblHull = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.lblSensors = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.lblArmor = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.lblAvgLaser = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.lblAvgCannon = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.lblLasers = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.lblCannons = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.lblBardenium = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'pnlAlert
        '
        Me.pnlAlert.BackColor = System.Drawing.Color.DarkGray
        Me.pnlAlert.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlAlert.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlAlert.Location = New System.Drawing.Point(0, 0)
        Me.pnlAlert.Name = "pnlAlert"
        Me.pnlAlert.Size = New System.Drawing.Size(154, 25)
        Me.pnlAlert.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(13, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(55, 14)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Damage:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(26, 54)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(30, 14)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Hull:"
        '
        'lblHull
        '
        Me.lblHull.AutoSize = True
        Me.lblHull.Location = New System.Drawing.Point(56, 54)
        Me.lblHull.Name = "lblHull"
        Me.lblHull.Size = New System.Drawing.Size(26, 14)
        Me.lblHull.TabIndex = 3
        Me.lblHull.Text = "0%"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(26, 68)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(53, 14)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Sensors:"
        '
        'lblSensors
        '
        Me.lblSensors.AutoSize = True
        Me.lblSensors.Location = New System.Drawing.Point(79, 68)
        Me.lblSensors.Name = "lblSensors"
        Me.lblSensors.Size = New System.Drawing.Size(26, 14)
        Me.lblSensors.TabIndex = 3
        Me.lblSensors.Text = "0%"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(26, 82)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(44, 14)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "Armor:"
        '
        'lblArmor
        '
        Me.lblArmor.AutoSize = True
        Me.lblArmor.Location = New System.Drawing.Point(70, 82)
        Me.lblArmor.Name = "lblArmor"
        Me.lblArmor.Size = New System.Drawing.Size(26, 14)
        Me.lblArmor.TabIndex = 3
        Me.lblArmor.Text = "0%"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(26, 96)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(68, 14)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "Avg. Laser:"
        '
        'lblAvgLaser
        '
        Me.lblAvgLaser.AutoSize = True
        Me.lblAvgLaser.Location = New System.Drawing.Point(94, 96)
        Me.lblAvgLaser.Name = "lblAvgLaser"
        Me.lblAvgLaser.Size = New System.Drawing.Size(26, 14)
        Me.lblAvgLaser.TabIndex = 3
        Me.lblAvgLaser.Text = "0%"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(26, 110)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(81, 14)
        Me.Label9.TabIndex = 2
        Me.Label9.Text = "Avg. Cannon:"
        '
        'lblAvgCannon
        '
        Me.lblAvgCannon.AutoSize = True
        Me.lblAvgCannon.Location = New System.Drawing.Point(107, 110)
        Me.lblAvgCannon.Name = "lblAvgCannon"
        Me.lblAvgCannon.Size = New System.Drawing.Size(26, 14)
        Me.lblAvgCannon.TabIndex = 3
        Me.lblAvgCannon.Text = "0%"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(13, 140)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(62, 14)
        Me.Label11.TabIndex = 1
        Me.Label11.Text = "Weapons:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(26, 162)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(44, 14)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Lasers:"
        '
        'lblLasers
        '
        Me.lblLasers.AutoSize = True
        Me.lblLasers.Location = New System.Drawing.Point(70, 162)
        Me.lblLasers.Name = "lblLasers"
        Me.lblLasers.Size = New System.Drawing.Size(26, 14)
        Me.lblLasers.TabIndex = 3
        Me.lblLasers.Text = "0/0"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(26, 176)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(57, 14)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "Cannons:"
        '
        'lblCannons
        '
        Me.lblCannons.AutoSize = True
        Me.lblCannons.Location = New System.Drawing.Point(83, 176)
        Me.lblCannons.Name = "lblCannons"
        Me.lblCannons.Size = New System.Drawing.Size(26, 14)
        Me.lblCannons.TabIndex = 3
        Me.lblCannons.Text = "0/0"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(26, 190)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(68, 14)
        Me.Label10.TabIndex = 2
        Me.Label10.Text = "Bardenium:"
        '
        'lblBardenium
        '
        Me.lblBardenium.AutoSize = True
        Me.lblBardenium.Location = New System.Drawing.Point(94, 190)
        Me.lblBardenium.Name = "lblBardenium"
        Me.lblBardenium.Size = New System.Drawing.Size(14, 14)
        Me.lblBardenium.TabIndex = 3
        Me.lblBardenium.Text = "0"
        '
        'frmTactical
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(154, 213)
        Me.Controls.Add(Me.lblBardenium)
        Me.Controls.Add(Me.lblCannons)
        Me.Controls.Add(Me.lblLasers)
        Me.Controls.Add(Me.lblAvgCannon)
        Me.Controls.Add(Me.lblAvgLaser)
        Me.Controls.Add(Me.lblArmor)
        Me.Controls.Add(Me.lblSensors)
        Me.Controls.Add(Me.lblHull)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.pnlAlert)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximumSize = New System.Drawing.Size(160, 235)
        Me.MinimumSize = New System.Drawing.Size(160, 235)
        Me.Name = "frmTactical"
        Me.ShowInTaskbar = False
        Me.Text = "Tactical"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnlAlert As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblHull As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblSensors As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblArmor As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblAvgLaser As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lblAvgCannon As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblLasers As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblCannons As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents lblBardenium As System.Windows.Forms.Label
End Class
