<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSkinSetting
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSkinSetting))
        Me.btmOK = New System.Windows.Forms.Button
        Me.btmCancel = New System.Windows.Forms.Button
        Me.lsbSkinName = New System.Windows.Forms.ListBox
        Me.btmEdit = New System.Windows.Forms.Button
        Me.gpSkinEdit = New System.Windows.Forms.GroupBox
        Me.pnlTransparentColor = New System.Windows.Forms.Panel
        Me.pnlSkinEdit = New System.Windows.Forms.Panel
        Me.pnlEditSpace = New System.Windows.Forms.Panel
        Me.ctlTransparentColorContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.SelectTransparentColor_ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.lblClose = New System.Windows.Forms.Label
        Me.ctlColorContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.SetColor_ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.lblLockForm = New System.Windows.Forms.Label
        Me.lblValue = New System.Windows.Forms.Label
        Me.lblTitle = New System.Windows.Forms.Label
        Me.lblTransparentColor = New System.Windows.Forms.Label
        Me.ctlToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.btmSave = New System.Windows.Forms.Button
        Me.txtSkinName = New System.Windows.Forms.TextBox
        Me.lblSkinName = New System.Windows.Forms.Label
        Me.btmLoad = New System.Windows.Forms.Button
        Me.btmDelete = New System.Windows.Forms.Button
        Me.lblCancelSelect = New System.Windows.Forms.Label
        Me.gpSkinEdit.SuspendLayout()
        Me.pnlSkinEdit.SuspendLayout()
        Me.pnlEditSpace.SuspendLayout()
        Me.ctlTransparentColorContextMenu.SuspendLayout()
        Me.ctlColorContextMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'btmOK
        '
        Me.btmOK.Location = New System.Drawing.Point(14, 190)
        Me.btmOK.Name = "btmOK"
        Me.btmOK.Size = New System.Drawing.Size(75, 23)
        Me.btmOK.TabIndex = 1
        Me.btmOK.Text = "确定(&O)"
        Me.btmOK.UseVisualStyleBackColor = True
        '
        'btmCancel
        '
        Me.btmCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btmCancel.Location = New System.Drawing.Point(95, 190)
        Me.btmCancel.Name = "btmCancel"
        Me.btmCancel.Size = New System.Drawing.Size(75, 23)
        Me.btmCancel.TabIndex = 2
        Me.btmCancel.Text = "取消(&C)"
        Me.btmCancel.UseVisualStyleBackColor = True
        '
        'lsbSkinName
        '
        Me.lsbSkinName.FormattingEnabled = True
        Me.lsbSkinName.ItemHeight = 12
        Me.lsbSkinName.Location = New System.Drawing.Point(14, 12)
        Me.lsbSkinName.Name = "lsbSkinName"
        Me.lsbSkinName.Size = New System.Drawing.Size(156, 172)
        Me.lsbSkinName.TabIndex = 0
        '
        'btmEdit
        '
        Me.btmEdit.Location = New System.Drawing.Point(177, 190)
        Me.btmEdit.Name = "btmEdit"
        Me.btmEdit.Size = New System.Drawing.Size(75, 23)
        Me.btmEdit.TabIndex = 3
        Me.btmEdit.Text = "编辑(&E)"
        Me.btmEdit.UseVisualStyleBackColor = True
        '
        'gpSkinEdit
        '
        Me.gpSkinEdit.Controls.Add(Me.lblCancelSelect)
        Me.gpSkinEdit.Controls.Add(Me.pnlTransparentColor)
        Me.gpSkinEdit.Controls.Add(Me.pnlSkinEdit)
        Me.gpSkinEdit.Controls.Add(Me.lblTransparentColor)
        Me.gpSkinEdit.Location = New System.Drawing.Point(176, 5)
        Me.gpSkinEdit.Name = "gpSkinEdit"
        Me.gpSkinEdit.Size = New System.Drawing.Size(569, 179)
        Me.gpSkinEdit.TabIndex = 8
        Me.gpSkinEdit.TabStop = False
        Me.gpSkinEdit.Text = "皮肤编辑"
        '
        'pnlTransparentColor
        '
        Me.pnlTransparentColor.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pnlTransparentColor.BackColor = System.Drawing.Color.Fuchsia
        Me.pnlTransparentColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlTransparentColor.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pnlTransparentColor.Location = New System.Drawing.Point(542, 1)
        Me.pnlTransparentColor.Name = "pnlTransparentColor"
        Me.pnlTransparentColor.Padding = New System.Windows.Forms.Padding(2)
        Me.pnlTransparentColor.Size = New System.Drawing.Size(10, 10)
        Me.pnlTransparentColor.TabIndex = 3
        Me.ctlToolTip.SetToolTip(Me.pnlTransparentColor, "点击选取透明背景色")
        '
        'pnlSkinEdit
        '
        Me.pnlSkinEdit.AutoScroll = True
        Me.pnlSkinEdit.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlSkinEdit.Controls.Add(Me.pnlEditSpace)
        Me.pnlSkinEdit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlSkinEdit.Location = New System.Drawing.Point(3, 17)
        Me.pnlSkinEdit.Name = "pnlSkinEdit"
        Me.pnlSkinEdit.Size = New System.Drawing.Size(563, 159)
        Me.pnlSkinEdit.TabIndex = 0
        '
        'pnlEditSpace
        '
        Me.pnlEditSpace.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlEditSpace.ContextMenuStrip = Me.ctlTransparentColorContextMenu
        Me.pnlEditSpace.Controls.Add(Me.lblClose)
        Me.pnlEditSpace.Controls.Add(Me.lblLockForm)
        Me.pnlEditSpace.Controls.Add(Me.lblValue)
        Me.pnlEditSpace.Controls.Add(Me.lblTitle)
        Me.pnlEditSpace.Location = New System.Drawing.Point(0, 0)
        Me.pnlEditSpace.Margin = New System.Windows.Forms.Padding(0)
        Me.pnlEditSpace.Name = "pnlEditSpace"
        Me.pnlEditSpace.Size = New System.Drawing.Size(388, 103)
        Me.pnlEditSpace.TabIndex = 0
        Me.ctlToolTip.SetToolTip(Me.pnlEditSpace, "右击或双击选取透明背景色")
        '
        'ctlTransparentColorContextMenu
        '
        Me.ctlTransparentColorContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SelectTransparentColor_ToolStripMenuItem})
        Me.ctlTransparentColorContextMenu.Name = "ctlTransparentColorContextMenu"
        Me.ctlTransparentColorContextMenu.Size = New System.Drawing.Size(173, 26)
        '
        'SelectTransparentColor_ToolStripMenuItem
        '
        Me.SelectTransparentColor_ToolStripMenuItem.Image = CType(resources.GetObject("SelectTransparentColor_ToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SelectTransparentColor_ToolStripMenuItem.Name = "SelectTransparentColor_ToolStripMenuItem"
        Me.SelectTransparentColor_ToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.SelectTransparentColor_ToolStripMenuItem.Text = "选取背景透明色..."
        Me.SelectTransparentColor_ToolStripMenuItem.ToolTipText = "选取背景透明色"
        '
        'lblClose
        '
        Me.lblClose.AutoSize = True
        Me.lblClose.BackColor = System.Drawing.Color.Transparent
        Me.lblClose.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblClose.ContextMenuStrip = Me.ctlColorContextMenu
        Me.lblClose.Location = New System.Drawing.Point(154, 60)
        Me.lblClose.Margin = New System.Windows.Forms.Padding(0)
        Me.lblClose.Name = "lblClose"
        Me.lblClose.Size = New System.Drawing.Size(19, 14)
        Me.lblClose.TabIndex = 3
        Me.lblClose.Text = "×"
        Me.lblClose.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ctlToolTip.SetToolTip(Me.lblClose, "点击移动" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "右击或双击设置颜色")
        '
        'ctlColorContextMenu
        '
        Me.ctlColorContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SetColor_ToolStripMenuItem})
        Me.ctlColorContextMenu.Name = "ctlColorContextMenu"
        Me.ctlColorContextMenu.Size = New System.Drawing.Size(161, 26)
        '
        'SetColor_ToolStripMenuItem
        '
        Me.SetColor_ToolStripMenuItem.Image = CType(resources.GetObject("SetColor_ToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SetColor_ToolStripMenuItem.Name = "SetColor_ToolStripMenuItem"
        Me.SetColor_ToolStripMenuItem.Size = New System.Drawing.Size(160, 22)
        Me.SetColor_ToolStripMenuItem.Text = "设置字体颜色..."
        Me.SetColor_ToolStripMenuItem.ToolTipText = "设置字体颜色"
        '
        'lblLockForm
        '
        Me.lblLockForm.AutoSize = True
        Me.lblLockForm.BackColor = System.Drawing.Color.Transparent
        Me.lblLockForm.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLockForm.ContextMenuStrip = Me.ctlColorContextMenu
        Me.lblLockForm.Location = New System.Drawing.Point(36, 13)
        Me.lblLockForm.Margin = New System.Windows.Forms.Padding(0)
        Me.lblLockForm.Name = "lblLockForm"
        Me.lblLockForm.Size = New System.Drawing.Size(19, 14)
        Me.lblLockForm.TabIndex = 0
        Me.lblLockForm.Text = "○"
        Me.lblLockForm.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ctlToolTip.SetToolTip(Me.lblLockForm, "点击移动" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "右击或双击设置颜色")
        '
        'lblValue
        '
        Me.lblValue.AutoSize = True
        Me.lblValue.BackColor = System.Drawing.Color.Transparent
        Me.lblValue.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblValue.ContextMenuStrip = Me.ctlColorContextMenu
        Me.lblValue.Font = New System.Drawing.Font("新宋体", 10.5!)
        Me.lblValue.Location = New System.Drawing.Point(36, 40)
        Me.lblValue.Margin = New System.Windows.Forms.Padding(0)
        Me.lblValue.Name = "lblValue"
        Me.lblValue.Size = New System.Drawing.Size(44, 16)
        Me.lblValue.TabIndex = 1
        Me.lblValue.Text = "Value"
        Me.lblValue.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ctlToolTip.SetToolTip(Me.lblValue, "点击移动" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "右击或双击设置颜色")
        '
        'lblTitle
        '
        Me.lblTitle.AutoEllipsis = True
        Me.lblTitle.BackColor = System.Drawing.Color.Transparent
        Me.lblTitle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTitle.ContextMenuStrip = Me.ctlColorContextMenu
        Me.lblTitle.Font = New System.Drawing.Font("新宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(187, 40)
        Me.lblTitle.Margin = New System.Windows.Forms.Padding(0)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(158, 20)
        Me.lblTitle.TabIndex = 2
        Me.lblTitle.Text = "默认"
        Me.ctlToolTip.SetToolTip(Me.lblTitle, "点击移动" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "右击或双击设置颜色")
        '
        'lblTransparentColor
        '
        Me.lblTransparentColor.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblTransparentColor.AutoSize = True
        Me.lblTransparentColor.Location = New System.Drawing.Point(460, 0)
        Me.lblTransparentColor.Name = "lblTransparentColor"
        Me.lblTransparentColor.Size = New System.Drawing.Size(95, 12)
        Me.lblTransparentColor.TabIndex = 2
        Me.lblTransparentColor.Text = "背景透明颜色:  "
        '
        'ctlToolTip
        '
        '
        'btmSave
        '
        Me.btmSave.Location = New System.Drawing.Point(670, 190)
        Me.btmSave.Name = "btmSave"
        Me.btmSave.Size = New System.Drawing.Size(75, 23)
        Me.btmSave.TabIndex = 7
        Me.btmSave.Text = "保存(&S)"
        Me.btmSave.UseVisualStyleBackColor = True
        '
        'txtSkinName
        '
        Me.txtSkinName.Location = New System.Drawing.Point(564, 191)
        Me.txtSkinName.Name = "txtSkinName"
        Me.txtSkinName.Size = New System.Drawing.Size(100, 21)
        Me.txtSkinName.TabIndex = 6
        '
        'lblSkinName
        '
        Me.lblSkinName.AutoSize = True
        Me.lblSkinName.Location = New System.Drawing.Point(523, 195)
        Me.lblSkinName.Name = "lblSkinName"
        Me.lblSkinName.Size = New System.Drawing.Size(35, 12)
        Me.lblSkinName.TabIndex = 11
        Me.lblSkinName.Text = "名称:"
        '
        'btmLoad
        '
        Me.btmLoad.Location = New System.Drawing.Point(396, 191)
        Me.btmLoad.Name = "btmLoad"
        Me.btmLoad.Size = New System.Drawing.Size(121, 23)
        Me.btmLoad.TabIndex = 5
        Me.btmLoad.Text = "导入其他图片(&I)"
        Me.btmLoad.UseVisualStyleBackColor = True
        '
        'btmDelete
        '
        Me.btmDelete.Location = New System.Drawing.Point(259, 190)
        Me.btmDelete.Name = "btmDelete"
        Me.btmDelete.Size = New System.Drawing.Size(75, 23)
        Me.btmDelete.TabIndex = 4
        Me.btmDelete.Text = "删除(&D)"
        Me.btmDelete.UseVisualStyleBackColor = True
        '
        'lblCancelSelect
        '
        Me.lblCancelSelect.AutoSize = True
        Me.lblCancelSelect.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblCancelSelect.ForeColor = System.Drawing.Color.Red
        Me.lblCancelSelect.Location = New System.Drawing.Point(386, 0)
        Me.lblCancelSelect.Name = "lblCancelSelect"
        Me.lblCancelSelect.Size = New System.Drawing.Size(53, 12)
        Me.lblCancelSelect.TabIndex = 4
        Me.lblCancelSelect.Text = "取消操作"
        Me.lblCancelSelect.Visible = False
        '
        'frmSkinSetting
        '
        Me.AcceptButton = Me.btmOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btmCancel
        Me.ClientSize = New System.Drawing.Size(756, 221)
        Me.Controls.Add(Me.btmDelete)
        Me.Controls.Add(Me.btmLoad)
        Me.Controls.Add(Me.lblSkinName)
        Me.Controls.Add(Me.txtSkinName)
        Me.Controls.Add(Me.btmSave)
        Me.Controls.Add(Me.gpSkinEdit)
        Me.Controls.Add(Me.btmEdit)
        Me.Controls.Add(Me.lsbSkinName)
        Me.Controls.Add(Me.btmOK)
        Me.Controls.Add(Me.btmCancel)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSkinSetting"
        Me.ShowInTaskbar = False
        Me.Text = "皮肤管理"
        Me.gpSkinEdit.ResumeLayout(False)
        Me.gpSkinEdit.PerformLayout()
        Me.pnlSkinEdit.ResumeLayout(False)
        Me.pnlEditSpace.ResumeLayout(False)
        Me.pnlEditSpace.PerformLayout()
        Me.ctlTransparentColorContextMenu.ResumeLayout(False)
        Me.ctlColorContextMenu.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btmOK As System.Windows.Forms.Button
    Friend WithEvents btmCancel As System.Windows.Forms.Button
    Friend WithEvents lsbSkinName As System.Windows.Forms.ListBox
    Friend WithEvents btmEdit As System.Windows.Forms.Button
    Friend WithEvents gpSkinEdit As System.Windows.Forms.GroupBox
    Friend WithEvents pnlSkinEdit As System.Windows.Forms.Panel
    Friend WithEvents lblValue As System.Windows.Forms.Label
    Friend WithEvents pnlEditSpace As System.Windows.Forms.Panel
    Friend WithEvents ctlToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents lblLockForm As System.Windows.Forms.Label
    Friend WithEvents lblClose As System.Windows.Forms.Label
    Friend WithEvents btmSave As System.Windows.Forms.Button
    Friend WithEvents txtSkinName As System.Windows.Forms.TextBox
    Friend WithEvents lblSkinName As System.Windows.Forms.Label
    Friend WithEvents btmLoad As System.Windows.Forms.Button
    Friend WithEvents ctlColorContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents SetColor_ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btmDelete As System.Windows.Forms.Button
    Friend WithEvents ctlTransparentColorContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents SelectTransparentColor_ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pnlTransparentColor As System.Windows.Forms.Panel
    Friend WithEvents lblTransparentColor As System.Windows.Forms.Label
    Friend WithEvents lblCancelSelect As System.Windows.Forms.Label

End Class
