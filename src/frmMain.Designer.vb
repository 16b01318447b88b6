<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblRoundtime = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblStunTime = New System.Windows.Forms.Label()
        Me.btnWho = New System.Windows.Forms.Button()
        Me.btnMap = New System.Windows.Forms.Button()
        Me.btnTactical = New System.Windows.Forms.Button()
        Me.btnInjuries = New System.Windows.Forms.Button()
        Me.tmrTimes = New System.Windows.Forms.Timer(Me.components)
        Me.btnOptions = New System.Windows.Forms.Button()
        Me.chkOnTop = New System.Windows.Forms.CheckBox()
        Me.PlusMinus = New System.Windows.Forms.ImageList(Me.components)
        Me.ttMain = New System.Windows.Forms.ToolTip(Me.components)
        Me.TrayIcon = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.TrayIconStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ShowElvoVoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tmrKeepAlive = New System.Windows.Forms.Timer(Me.components)
        Me.TrayIconStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(70, 14)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Roundtime:"
        '
        'lblRoundtime
        '
        Me.lblRoundtime.AutoSize = True
        Me.lblRoundtime.BackColor = System.Drawing.SystemColors.Control
        Me.lblRoundtime.Location = New System.Drawing.Point(82, 5)
        Me.lblRoundtime.Name = "lblRoundtime"
        Me.lblRoundtime.Size = New System.Drawing.Size(36, 14)
        Me.lblRoundtime.TabIndex = 1
        Me.lblRoundtime.Text = "None"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(132, 5)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(65, 14)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Stun time:"
        '
        'lblStunTime
        '
        Me.lblStunTime.AutoSize = True
        Me.lblStunTime.Location = New System.Drawing.Point(195, 5)
        Me.lblStunTime.Name = "lblStunTime"
        Me.lblStunTime.Size = New System.Drawing.Size(36, 14)
        Me.lblStunTime.TabIndex = 1
        Me.lblStunTime.Text = "None"
        '
        'btnWho
        '
        Me.btnWho.Location = New System.Drawing.Point(245, 1)
        Me.btnWho.Name = "btnWho"
        Me.btnWho.Size = New System.Drawing.Size(80, 23)
        Me.btnWho.TabIndex = 4
        Me.btnWho.Text = "Who List"
        Me.ttMain.SetToolTip(Me.btnWho, "Show who list")
        Me.btnWho.UseVisualStyleBackColor = True
        '
        'btnMap
        '
        Me.btnMap.Location = New System.Drawing.Point(331, 1)
        Me.btnMap.Name = "btnMap"
        Me.btnMap.Size = New System.Drawing.Size(70, 23)
        Me.btnMap.TabIndex = 6
        Me.btnMap.Text = "Map"
        Me.ttMain.SetToolTip(Me.btnMap, "Show map")
        Me.btnMap.UseVisualStyleBackColor = True
        '
        'btnTactical
        '
        Me.btnTactical.Location = New System.Drawing.Point(407, 1)
        Me.btnTactical.Name = "btnTactical"
        Me.btnTactical.Size = New System.Drawing.Size(85, 23)
        Me.btnTactical.TabIndex = 6
        Me.btnTactical.Text = "Tactical"
        Me.ttMain.SetToolTip(Me.btnTactical, "Show tactical window")
        Me.btnTactical.UseVisualStyleBackColor = True
        '
        'btnInjuries
        '
        Me.btnInjuries.Location = New System.Drawing.Point(498, 1)
        Me.btnInjuries.Name = "btnInjuries"
        Me.btnInjuries.Size = New System.Drawing.Size(85, 23)
        Me.btnInjuries.TabIndex = 6
        Me.btnInjuries.Text = "Injuries"
        Me.ttMain.SetToolTip(Me.btnInjuries, "Show injuries window")
        Me.btnInjuries.UseVisualStyleBackColor = True
        '
        'tmrTimes
        '
        Me.tmrTimes.Enabled = True
        Me.tmrTimes.Interval = 1000
        '
        'btnOptions
        '
        Me.btnOptions.Image = CType(resources.GetObject("btnOptions.Image"), System.Drawing.Image)
        Me.btnOptions.Location = New System.Drawing.Point(589, 1)
        Me.btnOptions.Name = "btnOptions"
        Me.btnOptions.Size = New System.Drawing.Size(40, 23)
        Me.btnOptions.TabIndex = 7
        Me.ttMain.SetToolTip(Me.btnOptions, "Show options window")
        Me.btnOptions.UseVisualStyleBackColor = True
        '
        'chkOnTop
        '
        Me.chkOnTop.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkOnTop.Checked = True
        Me.chkOnTop.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkOnTop.ImageKey = "Collapsed.bmp"
        Me.chkOnTop.ImageList = Me.PlusMinus
        Me.chkOnTop.Location = New System.Drawing.Point(635, 1)
        Me.chkOnTop.Name = "chkOnTop"
        Me.chkOnTop.Size = New System.Drawing.Size(26, 23)
        Me.chkOnTop.TabIndex = 8
        Me.ttMain.SetToolTip(Me.chkOnTop, "Toggle always on top mode")
        Me.chkOnTop.UseVisualStyleBackColor = True
        '
        'PlusMinus
        '
        Me.PlusMinus.ImageStream = CType(resources.GetObject("PlusMinus.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.PlusMinus.TransparentColor = System.Drawing.Color.Fuchsia
        Me.PlusMinus.Images.SetKeyName(0, "Collapsed.bmp")
        Me.PlusMinus.Images.SetKeyName(1, "Expanded.bmp")
        '
        'TrayIcon
        '
        Me.TrayIcon.ContextMenuStrip = Me.TrayIconStrip
        Me.TrayIcon.Icon = CType(resources.GetObject("TrayIcon.Icon"), System.Drawing.Icon)
        Me.TrayIcon.Text = "ElvoVo"
        '
        'TrayIconStrip
        '
        Me.TrayIconStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ShowElvoVoToolStripMenuItem, Me.ToolStripSeparator1, Me.ExitToolStripMenuItem})
        Me.TrayIconStrip.Name = "TrayIconStrip"
        Me.TrayIconStrip.ShowImageMargin = False
        Me.TrayIconStrip.Size = New System.Drawing.Size(148, 54)
        '
        'ShowElvoVoToolStripMenuItem
        '
        Me.ShowElvoVoToolStripMenuItem.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ShowElvoVoToolStripMenuItem.Name = "ShowElvoVoToolStripMenuItem"
        Me.ShowElvoVoToolStripMenuItem.Size = New System.Drawing.Size(147, 22)
        Me.ShowElvoVoToolStripMenuItem.Text = "&Show ElvoVo"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(144, 6)
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(147, 22)
        Me.ExitToolStripMenuItem.Text = "&Exit"
        '
        'tmrKeepAlive
        '
        Me.tmrKeepAlive.Enabled = True
        Me.tmrKeepAlive.Interval = 240000
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(664, 28)
        Me.Controls.Add(Me.chkOnTop)
        Me.Controls.Add(Me.btnOptions)
        Me.Controls.Add(Me.btnInjuries)
        Me.Controls.Add(Me.btnTactical)
        Me.Controls.Add(Me.btnMap)
        Me.Controls.Add(Me.btnWho)
        Me.Controls.Add(Me.lblStunTime)
        Me.Controls.Add(Me.lblRoundtime)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(670, 50)
        Me.MinimumSize = New System.Drawing.Size(670, 50)
        Me.Name = "frmMain"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "ElvoVo"
        Me.TopMost = True
        Me.TrayIconStrip.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblRoundtime As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblStunTime As System.Windows.Forms.Label
    Friend WithEvents btnWho As System.Windows.Forms.Button
    Friend WithEvents btnMap As System.Windows.Forms.Button
    Friend WithEvents btnTactical As System.Windows.Forms.Button
    Friend WithEvents btnInjuries As System.Windows.Forms.Button
    Friend WithEvents tmrTimes As System.Windows.Forms.Timer
    Friend WithEvents btnOptions As System.Windows.Forms.Button
    Friend WithEvents chkOnTop As System.Windows.Forms.CheckBox
    Friend WithEvents PlusMinus As System.Windows.Forms.ImageList
    Friend WithEvents ttMain As System.Windows.Forms.ToolTip
    Friend WithEvents TrayIcon As System.Windows.Forms.NotifyIcon
    Friend WithEvents TrayIconStrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ShowElvoVoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tmrKeepAlive As System.Windows.Forms.Timer

End Class
