<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSetting
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSetting))
        Me.chkLoadSystemUp = New System.Windows.Forms.CheckBox
        Me.btmCancel = New System.Windows.Forms.Button
        Me.btmOK = New System.Windows.Forms.Button
        Me.btmApply = New System.Windows.Forms.Button
        Me.chkSoundEnabled = New System.Windows.Forms.CheckBox
        Me.grpSound = New System.Windows.Forms.GroupBox
        Me.btmBrowse = New System.Windows.Forms.Button
        Me.lblMusicPath = New System.Windows.Forms.Label
        Me.ctlToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.chkRunLast = New System.Windows.Forms.CheckBox
        Me.chkLoadMin = New System.Windows.Forms.CheckBox
        Me.chkFFormOn = New System.Windows.Forms.CheckBox
        Me.chkCloseMin = New System.Windows.Forms.CheckBox
        Me.chkWithYear = New System.Windows.Forms.CheckBox
        Me.grpSound.SuspendLayout()
        Me.SuspendLayout()
        '
        'chkLoadSystemUp
        '
        Me.chkLoadSystemUp.AutoSize = True
        Me.chkLoadSystemUp.Location = New System.Drawing.Point(12, 13)
        Me.chkLoadSystemUp.Name = "chkLoadSystemUp"
        Me.chkLoadSystemUp.Size = New System.Drawing.Size(198, 16)
        Me.chkLoadSystemUp.TabIndex = 0
        Me.chkLoadSystemUp.Text = "当我登陆 Windows 自动运行程序"
        Me.chkLoadSystemUp.UseVisualStyleBackColor = True
        '
        'btmCancel
        '
        Me.btmCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btmCancel.Location = New System.Drawing.Point(93, 211)
        Me.btmCancel.Name = "btmCancel"
        Me.btmCancel.Size = New System.Drawing.Size(75, 23)
        Me.btmCancel.TabIndex = 8
        Me.btmCancel.Text = "取消(&C)"
        Me.btmCancel.UseVisualStyleBackColor = True
        '
        'btmOK
        '
        Me.btmOK.Location = New System.Drawing.Point(12, 211)
        Me.btmOK.Name = "btmOK"
        Me.btmOK.Size = New System.Drawing.Size(75, 23)
        Me.btmOK.TabIndex = 7
        Me.btmOK.Text = "确定(&O)"
        Me.btmOK.UseVisualStyleBackColor = True
        '
        'btmApply
        '
        Me.btmApply.Location = New System.Drawing.Point(174, 211)
        Me.btmApply.Name = "btmApply"
        Me.btmApply.Size = New System.Drawing.Size(75, 23)
        Me.btmApply.TabIndex = 9
        Me.btmApply.Text = "应用(&A)"
        Me.btmApply.UseVisualStyleBackColor = True
        '
        'chkSoundEnabled
        '
        Me.chkSoundEnabled.AutoSize = True
        Me.chkSoundEnabled.Location = New System.Drawing.Point(12, 100)
        Me.chkSoundEnabled.Name = "chkSoundEnabled"
        Me.chkSoundEnabled.Size = New System.Drawing.Size(96, 16)
        Me.chkSoundEnabled.TabIndex = 5
        Me.chkSoundEnabled.Text = "整点报时功能"
        Me.chkSoundEnabled.UseVisualStyleBackColor = True
        '
        'grpSound
        '
        Me.grpSound.Controls.Add(Me.btmBrowse)
        Me.grpSound.Controls.Add(Me.lblMusicPath)
        Me.grpSound.Location = New System.Drawing.Point(12, 126)
        Me.grpSound.Name = "grpSound"
        Me.grpSound.Size = New System.Drawing.Size(237, 79)
        Me.grpSound.TabIndex = 4
        Me.grpSound.TabStop = False
        Me.grpSound.Text = "自定义提示音"
        '
        'btmBrowse
        '
        Me.btmBrowse.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btmBrowse.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btmBrowse.Image = CType(resources.GetObject("btmBrowse.Image"), System.Drawing.Image)
        Me.btmBrowse.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btmBrowse.Location = New System.Drawing.Point(154, 50)
        Me.btmBrowse.Name = "btmBrowse"
        Me.btmBrowse.Size = New System.Drawing.Size(75, 23)
        Me.btmBrowse.TabIndex = 0
        Me.btmBrowse.Text = "浏览(&B)"
        Me.btmBrowse.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btmBrowse.UseVisualStyleBackColor = True
        '
        'lblMusicPath
        '
        Me.lblMusicPath.AutoEllipsis = True
        Me.lblMusicPath.Location = New System.Drawing.Point(8, 17)
        Me.lblMusicPath.Name = "lblMusicPath"
        Me.lblMusicPath.Size = New System.Drawing.Size(221, 28)
        Me.lblMusicPath.TabIndex = 1
        Me.lblMusicPath.Text = "Path"
        '
        'chkRunLast
        '
        Me.chkRunLast.AutoSize = True
        Me.chkRunLast.Location = New System.Drawing.Point(12, 34)
        Me.chkRunLast.Name = "chkRunLast"
        Me.chkRunLast.Size = New System.Drawing.Size(168, 16)
        Me.chkRunLast.TabIndex = 1
        Me.chkRunLast.Text = "程序打开默认运行上次方案"
        Me.chkRunLast.UseVisualStyleBackColor = True
        '
        'chkLoadMin
        '
        Me.chkLoadMin.AutoSize = True
        Me.chkLoadMin.Location = New System.Drawing.Point(12, 55)
        Me.chkLoadMin.Name = "chkLoadMin"
        Me.chkLoadMin.Size = New System.Drawing.Size(120, 16)
        Me.chkLoadMin.TabIndex = 2
        Me.chkLoadMin.Text = "程序打开后最小化"
        Me.chkLoadMin.UseVisualStyleBackColor = True
        '
        'chkFFormOn
        '
        Me.chkFFormOn.AutoSize = True
        Me.chkFFormOn.Location = New System.Drawing.Point(12, 78)
        Me.chkFFormOn.Name = "chkFFormOn"
        Me.chkFFormOn.Size = New System.Drawing.Size(120, 16)
        Me.chkFFormOn.TabIndex = 3
        Me.chkFFormOn.Text = "浮动窗随程序打开"
        Me.chkFFormOn.UseVisualStyleBackColor = True
        '
        'chkCloseMin
        '
        Me.chkCloseMin.AutoSize = True
        Me.chkCloseMin.Location = New System.Drawing.Point(138, 78)
        Me.chkCloseMin.Name = "chkCloseMin"
        Me.chkCloseMin.Size = New System.Drawing.Size(96, 16)
        Me.chkCloseMin.TabIndex = 4
        Me.chkCloseMin.Text = "关闭时最小化"
        Me.chkCloseMin.UseVisualStyleBackColor = True
        '
        'chkWithYear
        '
        Me.chkWithYear.AutoSize = True
        Me.chkWithYear.Location = New System.Drawing.Point(138, 100)
        Me.chkWithYear.Name = "chkWithYear"
        Me.chkWithYear.Size = New System.Drawing.Size(108, 16)
        Me.chkWithYear.TabIndex = 6
        Me.chkWithYear.Text = "报时包括年月日"
        Me.chkWithYear.UseVisualStyleBackColor = True
        '
        'frmSetting
        '
        Me.AcceptButton = Me.btmOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btmCancel
        Me.ClientSize = New System.Drawing.Size(261, 244)
        Me.Controls.Add(Me.chkWithYear)
        Me.Controls.Add(Me.chkCloseMin)
        Me.Controls.Add(Me.chkFFormOn)
        Me.Controls.Add(Me.chkLoadMin)
        Me.Controls.Add(Me.chkRunLast)
        Me.Controls.Add(Me.grpSound)
        Me.Controls.Add(Me.btmApply)
        Me.Controls.Add(Me.btmOK)
        Me.Controls.Add(Me.chkSoundEnabled)
        Me.Controls.Add(Me.btmCancel)
        Me.Controls.Add(Me.chkLoadSystemUp)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSetting"
        Me.Text = "参数设置"
        Me.grpSound.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents chkLoadSystemUp As System.Windows.Forms.CheckBox
    Friend WithEvents btmCancel As System.Windows.Forms.Button
    Friend WithEvents btmOK As System.Windows.Forms.Button
    Friend WithEvents btmApply As System.Windows.Forms.Button
    Friend WithEvents chkSoundEnabled As System.Windows.Forms.CheckBox
    Friend WithEvents grpSound As System.Windows.Forms.GroupBox
    Friend WithEvents btmBrowse As System.Windows.Forms.Button
    Friend WithEvents lblMusicPath As System.Windows.Forms.Label
    Friend WithEvents ctlToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents chkRunLast As System.Windows.Forms.CheckBox
    Friend WithEvents chkLoadMin As System.Windows.Forms.CheckBox
    Friend WithEvents chkFFormOn As System.Windows.Forms.CheckBox
    Friend WithEvents chkCloseMin As System.Windows.Forms.CheckBox
    Friend WithEvents chkWithYear As System.Windows.Forms.CheckBox
End Class
