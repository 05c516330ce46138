<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFloatScr
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFloatScr))
        Me.ctlContextMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ShowMain_ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.SkinSetting_ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Sound_ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.Exit_ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.txtSkinName = New System.Windows.Forms.TextBox
        Me.btmSaveSkin = New System.Windows.Forms.Button
        Me.lblClose = New System.Windows.Forms.Label
        Me.chkLockForm = New System.Windows.Forms.Label
        Me.lblTimeValue = New System.Windows.Forms.Label
        Me.lblTitle = New System.Windows.Forms.Label
        Me.ctlToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.ctlTimer = New System.Windows.Forms.Timer(Me.components)
        Me.ctlNowTimer = New System.Windows.Forms.Timer(Me.components)
        Me.ctlContextMenuStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'ctlContextMenuStrip
        '
        Me.ctlContextMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ShowMain_ToolStripMenuItem, Me.ToolStripSeparator1, Me.SkinSetting_ToolStripMenuItem, Me.Sound_ToolStripMenuItem, Me.ToolStripSeparator2, Me.Exit_ToolStripMenuItem})
        Me.ctlContextMenuStrip.Name = "ctlContextMenuStrip"
        Me.ctlContextMenuStrip.Size = New System.Drawing.Size(173, 104)
        '
        'ShowMain_ToolStripMenuItem
        '
        Me.ShowMain_ToolStripMenuItem.Name = "ShowMain_ToolStripMenuItem"
        Me.ShowMain_ToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.ShowMain_ToolStripMenuItem.Text = "显示打开主程序(&V)"
        Me.ShowMain_ToolStripMenuItem.ToolTipText = "显示打开主程序"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(169, 6)
        '
        'SkinSetting_ToolStripMenuItem
        '
        Me.SkinSetting_ToolStripMenuItem.Image = CType(resources.GetObject("SkinSetting_ToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SkinSetting_ToolStripMenuItem.Name = "SkinSetting_ToolStripMenuItem"
        Me.SkinSetting_ToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.SkinSetting_ToolStripMenuItem.Text = "设置皮肤..."
        Me.SkinSetting_ToolStripMenuItem.ToolTipText = "设置皮肤..."
        '
        'Sound_ToolStripMenuItem
        '
        Me.Sound_ToolStripMenuItem.Image = CType(resources.GetObject("Sound_ToolStripMenuItem.Image"), System.Drawing.Image)
        Me.Sound_ToolStripMenuItem.Name = "Sound_ToolStripMenuItem"
        Me.Sound_ToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.Sound_ToolStripMenuItem.Text = "报时"
        Me.Sound_ToolStripMenuItem.ToolTipText = "报时"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(169, 6)
        '
        'Exit_ToolStripMenuItem
        '
        Me.Exit_ToolStripMenuItem.Name = "Exit_ToolStripMenuItem"
        Me.Exit_ToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.Exit_ToolStripMenuItem.Text = "退出(&E)"
        Me.Exit_ToolStripMenuItem.ToolTipText = "退出"
        '
        'txtSkinName
        '
        Me.txtSkinName.Location = New System.Drawing.Point(281, 246)
        Me.txtSkinName.Name = "txtSkinName"
        Me.txtSkinName.Size = New System.Drawing.Size(100, 21)
        Me.txtSkinName.TabIndex = 6
        Me.txtSkinName.Visible = False
        '
        'btmSaveSkin
        '
        Me.btmSaveSkin.BackColor = System.Drawing.SystemColors.Window
        Me.btmSaveSkin.Location = New System.Drawing.Point(200, 245)
        Me.btmSaveSkin.Name = "btmSaveSkin"
        Me.btmSaveSkin.Size = New System.Drawing.Size(75, 23)
        Me.btmSaveSkin.TabIndex = 5
        Me.btmSaveSkin.Text = "保存"
        Me.btmSaveSkin.UseVisualStyleBackColor = False
        Me.btmSaveSkin.Visible = False
        '
        'lblClose
        '
        Me.lblClose.AutoSize = True
        Me.lblClose.BackColor = System.Drawing.Color.Transparent
        Me.lblClose.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblClose.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblClose.Location = New System.Drawing.Point(331, 17)
        Me.lblClose.Margin = New System.Windows.Forms.Padding(0)
        Me.lblClose.Name = "lblClose"
        Me.lblClose.Size = New System.Drawing.Size(17, 12)
        Me.lblClose.TabIndex = 4
        Me.lblClose.Text = "×"
        Me.lblClose.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkLockForm
        '
        Me.chkLockForm.AutoSize = True
        Me.chkLockForm.BackColor = System.Drawing.Color.Transparent
        Me.chkLockForm.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkLockForm.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.chkLockForm.Location = New System.Drawing.Point(314, 17)
        Me.chkLockForm.Margin = New System.Windows.Forms.Padding(0)
        Me.chkLockForm.Name = "chkLockForm"
        Me.chkLockForm.Size = New System.Drawing.Size(17, 12)
        Me.chkLockForm.TabIndex = 4
        Me.chkLockForm.Text = "○"
        Me.chkLockForm.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTimeValue
        '
        Me.lblTimeValue.AutoSize = True
        Me.lblTimeValue.BackColor = System.Drawing.Color.Transparent
        Me.lblTimeValue.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblTimeValue.Font = New System.Drawing.Font("新宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblTimeValue.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblTimeValue.Location = New System.Drawing.Point(79, 39)
        Me.lblTimeValue.Margin = New System.Windows.Forms.Padding(0)
        Me.lblTimeValue.Name = "lblTimeValue"
        Me.lblTimeValue.Size = New System.Drawing.Size(42, 14)
        Me.lblTimeValue.TabIndex = 3
        Me.lblTimeValue.Text = "Value"
        Me.lblTimeValue.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTitle
        '
        Me.lblTitle.AutoEllipsis = True
        Me.lblTitle.BackColor = System.Drawing.Color.Transparent
        Me.lblTitle.Font = New System.Drawing.Font("新宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblTitle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblTitle.Location = New System.Drawing.Point(62, 16)
        Me.lblTitle.Margin = New System.Windows.Forms.Padding(0)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(158, 20)
        Me.lblTitle.TabIndex = 1
        Me.lblTitle.Text = "默认"
        '
        'frmFloatScr
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(391, 273)
        Me.ContextMenuStrip = Me.ctlContextMenuStrip
        Me.Controls.Add(Me.txtSkinName)
        Me.Controls.Add(Me.lblTimeValue)
        Me.Controls.Add(Me.lblClose)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.btmSaveSkin)
        Me.Controls.Add(Me.chkLockForm)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmFloatScr"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "浮动窗"
        Me.TransparencyKey = Me.BackColor
        Me.ctlContextMenuStrip.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ctlContextMenuStrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents SkinSetting_ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Sound_ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents lblTimeValue As System.Windows.Forms.Label
    Friend WithEvents ctlToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents chkLockForm As System.Windows.Forms.Label
    Friend WithEvents ctlTimer As System.Windows.Forms.Timer
    Friend WithEvents ctlNowTimer As System.Windows.Forms.Timer
    Friend WithEvents lblClose As System.Windows.Forms.Label
    Friend WithEvents txtSkinName As System.Windows.Forms.TextBox
    Friend WithEvents btmSaveSkin As System.Windows.Forms.Button
    Friend WithEvents ShowMain_ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Exit_ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
End Class
