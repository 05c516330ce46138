<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTimer
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
            ' Mono's NotifyIcon does not join the container it is given: dispose it here, or its
            ' finalizer takes it out of the tray after the message loop has ended.
            ctlNotifyIcon.Dispose()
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTimer))
        Me.lblMinValue = New System.Windows.Forms.Label()
        Me.btmStart = New System.Windows.Forms.Button()
        Me.ctlTimer = New System.Windows.Forms.Timer(Me.components)
        Me.lblMin1 = New System.Windows.Forms.Label()
        Me.lblMin2 = New System.Windows.Forms.Label()
        Me.lblSecValue = New System.Windows.Forms.Label()
        Me.lblSec2 = New System.Windows.Forms.Label()
        Me.lblSec1 = New System.Windows.Forms.Label()
        Me.numMin = New System.Windows.Forms.NumericUpDown()
        Me.numSec = New System.Windows.Forms.NumericUpDown()
        Me.btmStop = New System.Windows.Forms.Button()
        Me.btmPause = New System.Windows.Forms.Button()
        Me.lblHourValue = New System.Windows.Forms.Label()
        Me.lblHour1 = New System.Windows.Forms.Label()
        Me.lblHour2 = New System.Windows.Forms.Label()
        Me.numHour = New System.Windows.Forms.NumericUpDown()
        Me.lblLeft = New System.Windows.Forms.Label()
        Me.lblDays1 = New System.Windows.Forms.Label()
        Me.lblDays2 = New System.Windows.Forms.Label()
        Me.numDays = New System.Windows.Forms.NumericUpDown()
        Me.lblDaysValue = New System.Windows.Forms.Label()
        Me.ctlNotifyIcon = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.ctlContextMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Display_ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenAs_ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenLast_ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveAs_ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Setting_ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.OpenFForm_ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SetSkin_ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.Start_ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Pause_ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Stop_ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Sound_ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.About_ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Exit_ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctlToolStrip = New System.Windows.Forms.ToolStrip()
        Me.tsReset = New System.Windows.Forms.ToolStripButton()
        Me.tsOpenAs = New System.Windows.Forms.ToolStripButton()
        Me.tspOpen = New System.Windows.Forms.ToolStripButton()
        Me.tspSaveAs = New System.Windows.Forms.ToolStripButton()
        Me.tsSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsFoaltForm = New System.Windows.Forms.ToolStripButton()
        Me.tsSetSkin = New System.Windows.Forms.ToolStripButton()
        Me.tsSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsSound = New System.Windows.Forms.ToolStripButton()
        Me.tsSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsSetting = New System.Windows.Forms.ToolStripButton()
        Me.tsAbout = New System.Windows.Forms.ToolStripButton()
        Me.tsSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsQuit = New System.Windows.Forms.ToolStripButton()
        Me.ctlStatusStrip = New System.Windows.Forms.StatusStrip()
        Me.lblProgress = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsProgressBar = New System.Windows.Forms.ToolStripProgressBar()
        Me.tsNowTime = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ctlNowTimer = New System.Windows.Forms.Timer(Me.components)
        Me.txtPjName = New System.Windows.Forms.TextBox()
        Me.btmSaveAs = New System.Windows.Forms.Button()
        Me.lblPjName = New System.Windows.Forms.Label()
        Me.btmSetting = New System.Windows.Forms.Button()
        Me.btmSound = New System.Windows.Forms.Button()
        Me.ctlToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.chkLastCtl = New System.Windows.Forms.RadioButton()
        Me.pnlLeftCtl = New System.Windows.Forms.Panel()
        Me.pnlLastCtl = New System.Windows.Forms.Panel()
        Me.lblLastTime = New System.Windows.Forms.Label()
        Me.dtpLastTime = New System.Windows.Forms.DateTimePicker()
        Me.chkLeftCtl = New System.Windows.Forms.RadioButton()
        Me.gpbSetTime = New System.Windows.Forms.GroupBox()
        CType(Me.numMin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numSec, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numHour, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numDays, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctlContextMenuStrip.SuspendLayout()
        Me.ctlToolStrip.SuspendLayout()
        Me.ctlStatusStrip.SuspendLayout()
        Me.pnlLeftCtl.SuspendLayout()
        Me.pnlLastCtl.SuspendLayout()
        Me.gpbSetTime.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblMinValue
        '
        Me.lblMinValue.Location = New System.Drawing.Point(209, 173)
        Me.lblMinValue.Name = "lblMinValue"
        Me.lblMinValue.Size = New System.Drawing.Size(17, 12)
        Me.lblMinValue.TabIndex = 0
        Me.lblMinValue.Text = "0"
        Me.lblMinValue.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btmStart
        '
        Me.btmStart.Location = New System.Drawing.Point(7, 203)
        Me.btmStart.Name = "btmStart"
        Me.btmStart.Size = New System.Drawing.Size(83, 23)
        Me.btmStart.TabIndex = 6
        Me.btmStart.Text = "开始计时(&B)"
        Me.btmStart.UseVisualStyleBackColor = True
        '
        'ctlTimer
        '
        Me.ctlTimer.Interval = 1000
        '
        'lblMin1
        '
        Me.lblMin1.AutoSize = True
        Me.lblMin1.Location = New System.Drawing.Point(206, 10)
        Me.lblMin1.Name = "lblMin1"
        Me.lblMin1.Size = New System.Drawing.Size(17, 12)
        Me.lblMin1.TabIndex = 3
        Me.lblMin1.Text = "分"
        '
        'lblMin2
        '
        Me.lblMin2.AutoSize = True
        Me.lblMin2.Location = New System.Drawing.Point(228, 173)
        Me.lblMin2.Name = "lblMin2"
        Me.lblMin2.Size = New System.Drawing.Size(17, 12)
        Me.lblMin2.TabIndex = 3
        Me.lblMin2.Text = "分"
        '
        'lblSecValue
        '
        Me.lblSecValue.Location = New System.Drawing.Point(255, 173)
        Me.lblSecValue.Name = "lblSecValue"
        Me.lblSecValue.Size = New System.Drawing.Size(17, 12)
        Me.lblSecValue.TabIndex = 0
        Me.lblSecValue.Text = "0"
        Me.lblSecValue.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblSec2
        '
        Me.lblSec2.AutoSize = True
        Me.lblSec2.Location = New System.Drawing.Point(274, 173)
        Me.lblSec2.Name = "lblSec2"
        Me.lblSec2.Size = New System.Drawing.Size(17, 12)
        Me.lblSec2.TabIndex = 3
        Me.lblSec2.Text = "秒"
        '
        'lblSec1
        '
        Me.lblSec1.AutoSize = True
        Me.lblSec1.Location = New System.Drawing.Point(269, 10)
        Me.lblSec1.Name = "lblSec1"
        Me.lblSec1.Size = New System.Drawing.Size(17, 12)
        Me.lblSec1.TabIndex = 3
        Me.lblSec1.Text = "秒"
        '
        'numMin
        '
        Me.numMin.Location = New System.Drawing.Point(165, 6)
        Me.numMin.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.numMin.Name = "numMin"
        Me.numMin.ReadOnly = True
        Me.numMin.Size = New System.Drawing.Size(38, 21)
        Me.numMin.TabIndex = 2
        Me.numMin.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'numSec
        '
        Me.numSec.Location = New System.Drawing.Point(227, 6)
        Me.numSec.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.numSec.Name = "numSec"
        Me.numSec.ReadOnly = True
        Me.numSec.Size = New System.Drawing.Size(38, 21)
        Me.numSec.TabIndex = 3
        Me.numSec.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btmStop
        '
        Me.btmStop.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btmStop.Location = New System.Drawing.Point(95, 203)
        Me.btmStop.Name = "btmStop"
        Me.btmStop.Size = New System.Drawing.Size(73, 23)
        Me.btmStop.TabIndex = 7
        Me.btmStop.Text = "停止(&S)"
        Me.btmStop.UseVisualStyleBackColor = True
        '
        'btmPause
        '
        Me.btmPause.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btmPause.Location = New System.Drawing.Point(173, 203)
        Me.btmPause.Name = "btmPause"
        Me.btmPause.Size = New System.Drawing.Size(73, 23)
        Me.btmPause.TabIndex = 8
        Me.btmPause.Text = "暂停(&P)"
        Me.btmPause.UseVisualStyleBackColor = True
        '
        'lblHourValue
        '
        Me.lblHourValue.Location = New System.Drawing.Point(141, 173)
        Me.lblHourValue.Name = "lblHourValue"
        Me.lblHourValue.Size = New System.Drawing.Size(27, 12)
        Me.lblHourValue.TabIndex = 0
        Me.lblHourValue.Text = "0"
        Me.lblHourValue.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblHour1
        '
        Me.lblHour1.AutoSize = True
        Me.lblHour1.Location = New System.Drawing.Point(133, 10)
        Me.lblHour1.Name = "lblHour1"
        Me.lblHour1.Size = New System.Drawing.Size(29, 12)
        Me.lblHour1.TabIndex = 3
        Me.lblHour1.Text = "小时"
        '
        'lblHour2
        '
        Me.lblHour2.AutoSize = True
        Me.lblHour2.Location = New System.Drawing.Point(170, 173)
        Me.lblHour2.Name = "lblHour2"
        Me.lblHour2.Size = New System.Drawing.Size(29, 12)
        Me.lblHour2.TabIndex = 3
        Me.lblHour2.Text = "小时"
        '
        'numHour
        '
        Me.numHour.Location = New System.Drawing.Point(87, 6)
        Me.numHour.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.numHour.Name = "numHour"
        Me.numHour.ReadOnly = True
        Me.numHour.Size = New System.Drawing.Size(43, 21)
        Me.numHour.TabIndex = 1
        Me.numHour.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblLeft
        '
        Me.lblLeft.AutoSize = True
        Me.lblLeft.Location = New System.Drawing.Point(8, 173)
        Me.lblLeft.Name = "lblLeft"
        Me.lblLeft.Size = New System.Drawing.Size(59, 12)
        Me.lblLeft.TabIndex = 5
        Me.lblLeft.Text = "剩余时间:"
        '
        'lblDays1
        '
        Me.lblDays1.AutoSize = True
        Me.lblDays1.Location = New System.Drawing.Point(67, 10)
        Me.lblDays1.Name = "lblDays1"
        Me.lblDays1.Size = New System.Drawing.Size(17, 12)
        Me.lblDays1.TabIndex = 3
        Me.lblDays1.Text = "天"
        '
        'lblDays2
        '
        Me.lblDays2.AutoSize = True
        Me.lblDays2.Location = New System.Drawing.Point(118, 173)
        Me.lblDays2.Name = "lblDays2"
        Me.lblDays2.Size = New System.Drawing.Size(17, 12)
        Me.lblDays2.TabIndex = 3
        Me.lblDays2.Text = "天"
        '
        'numDays
        '
        Me.numDays.Location = New System.Drawing.Point(3, 6)
        Me.numDays.Maximum = New Decimal(New Integer() {999999, 0, 0, 0})
        Me.numDays.Name = "numDays"
        Me.numDays.ReadOnly = True
        Me.numDays.Size = New System.Drawing.Size(61, 21)
        Me.numDays.TabIndex = 0
        Me.numDays.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblDaysValue
        '
        Me.lblDaysValue.Location = New System.Drawing.Point(72, 173)
        Me.lblDaysValue.Name = "lblDaysValue"
        Me.lblDaysValue.Size = New System.Drawing.Size(44, 12)
        Me.lblDaysValue.TabIndex = 0
        Me.lblDaysValue.Text = "0"
        Me.lblDaysValue.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ctlNotifyIcon
        '
        Me.ctlNotifyIcon.BalloonTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.ctlNotifyIcon.ContextMenuStrip = Me.ctlContextMenuStrip
        Me.ctlNotifyIcon.Icon = CType(resources.GetObject("ctlNotifyIcon.Icon"), System.Drawing.Icon)
        Me.ctlNotifyIcon.Text = "倒计时器"
        Me.ctlNotifyIcon.Visible = True
        '
        'ctlContextMenuStrip
        '
        Me.ctlContextMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Display_ToolStripMenuItem, Me.ToolStripMenuItemOpen, Me.SaveAs_ToolStripMenuItem, Me.Setting_ToolStripMenuItem, Me.ToolStripSeparator3, Me.OpenFForm_ToolStripMenuItem, Me.SetSkin_ToolStripMenuItem, Me.ToolStripSeparator1, Me.Start_ToolStripMenuItem, Me.Pause_ToolStripMenuItem, Me.Stop_ToolStripMenuItem, Me.Sound_ToolStripMenuItem, Me.ToolStripSeparator2, Me.About_ToolStripMenuItem, Me.Exit_ToolStripMenuItem})
        Me.ctlContextMenuStrip.Name = "ctlContextMenuStrip"
        Me.ctlContextMenuStrip.Size = New System.Drawing.Size(173, 286)
        '
        'Display_ToolStripMenuItem
        '
        Me.Display_ToolStripMenuItem.Name = "Display_ToolStripMenuItem"
        Me.Display_ToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.Display_ToolStripMenuItem.Text = "显示主程序(&V)"
        Me.Display_ToolStripMenuItem.ToolTipText = "显示主程序"
        '
        'ToolStripMenuItemOpen
        '
        Me.ToolStripMenuItemOpen.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenAs_ToolStripMenuItem, Me.OpenLast_ToolStripMenuItem})
        Me.ToolStripMenuItemOpen.Name = "ToolStripMenuItemOpen"
        Me.ToolStripMenuItemOpen.Size = New System.Drawing.Size(172, 22)
        Me.ToolStripMenuItemOpen.Text = "载入"
        Me.ToolStripMenuItemOpen.ToolTipText = "载入"
        '
        'OpenAs_ToolStripMenuItem
        '
        Me.OpenAs_ToolStripMenuItem.Image = CType(resources.GetObject("OpenAs_ToolStripMenuItem.Image"), System.Drawing.Image)
        Me.OpenAs_ToolStripMenuItem.Name = "OpenAs_ToolStripMenuItem"
        Me.OpenAs_ToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.OpenAs_ToolStripMenuItem.Text = "打开方案...(&O)"
        Me.OpenAs_ToolStripMenuItem.ToolTipText = "打开方案"
        '
        'OpenLast_ToolStripMenuItem
        '
        Me.OpenLast_ToolStripMenuItem.Image = CType(resources.GetObject("OpenLast_ToolStripMenuItem.Image"), System.Drawing.Image)
        Me.OpenLast_ToolStripMenuItem.Name = "OpenLast_ToolStripMenuItem"
        Me.OpenLast_ToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.OpenLast_ToolStripMenuItem.Text = "载入上一次方案"
        Me.OpenLast_ToolStripMenuItem.ToolTipText = "载入上一次方案"
        '
        'SaveAs_ToolStripMenuItem
        '
        Me.SaveAs_ToolStripMenuItem.Image = CType(resources.GetObject("SaveAs_ToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SaveAs_ToolStripMenuItem.Name = "SaveAs_ToolStripMenuItem"
        Me.SaveAs_ToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.SaveAs_ToolStripMenuItem.Text = "方案另存为...(&K)"
        Me.SaveAs_ToolStripMenuItem.ToolTipText = "方案另存为"
        '
        'Setting_ToolStripMenuItem
        '
        Me.Setting_ToolStripMenuItem.Image = CType(resources.GetObject("Setting_ToolStripMenuItem.Image"), System.Drawing.Image)
        Me.Setting_ToolStripMenuItem.Name = "Setting_ToolStripMenuItem"
        Me.Setting_ToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.Setting_ToolStripMenuItem.Text = "设置...(&U)"
        Me.Setting_ToolStripMenuItem.ToolTipText = "设置"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(169, 6)
        '
        'OpenFForm_ToolStripMenuItem
        '
        Me.OpenFForm_ToolStripMenuItem.CheckOnClick = True
        Me.OpenFForm_ToolStripMenuItem.Image = CType(resources.GetObject("OpenFForm_ToolStripMenuItem.Image"), System.Drawing.Image)
        Me.OpenFForm_ToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.OpenFForm_ToolStripMenuItem.Name = "OpenFForm_ToolStripMenuItem"
        Me.OpenFForm_ToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.OpenFForm_ToolStripMenuItem.Text = "打开浮动窗"
        Me.OpenFForm_ToolStripMenuItem.ToolTipText = "打开浮动窗"
        '
        'SetSkin_ToolStripMenuItem
        '
        Me.SetSkin_ToolStripMenuItem.Image = CType(resources.GetObject("SetSkin_ToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SetSkin_ToolStripMenuItem.Name = "SetSkin_ToolStripMenuItem"
        Me.SetSkin_ToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.SetSkin_ToolStripMenuItem.Text = "设置浮动窗皮肤..."
        Me.SetSkin_ToolStripMenuItem.ToolTipText = "设置浮动窗皮肤..."
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(169, 6)
        '
        'Start_ToolStripMenuItem
        '
        Me.Start_ToolStripMenuItem.Image = CType(resources.GetObject("Start_ToolStripMenuItem.Image"), System.Drawing.Image)
        Me.Start_ToolStripMenuItem.Name = "Start_ToolStripMenuItem"
        Me.Start_ToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.Start_ToolStripMenuItem.Text = "开始计时(&B)"
        Me.Start_ToolStripMenuItem.ToolTipText = "开始计时"
        '
        'Pause_ToolStripMenuItem
        '
        Me.Pause_ToolStripMenuItem.Image = CType(resources.GetObject("Pause_ToolStripMenuItem.Image"), System.Drawing.Image)
        Me.Pause_ToolStripMenuItem.Name = "Pause_ToolStripMenuItem"
        Me.Pause_ToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.Pause_ToolStripMenuItem.Text = "暂停(&P)"
        Me.Pause_ToolStripMenuItem.ToolTipText = "暂停"
        '
        'Stop_ToolStripMenuItem
        '
        Me.Stop_ToolStripMenuItem.Image = CType(resources.GetObject("Stop_ToolStripMenuItem.Image"), System.Drawing.Image)
        Me.Stop_ToolStripMenuItem.Name = "Stop_ToolStripMenuItem"
        Me.Stop_ToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.Stop_ToolStripMenuItem.Text = "停止(&S)"
        Me.Stop_ToolStripMenuItem.ToolTipText = "停止"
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
        'About_ToolStripMenuItem
        '
        Me.About_ToolStripMenuItem.Image = CType(resources.GetObject("About_ToolStripMenuItem.Image"), System.Drawing.Image)
        Me.About_ToolStripMenuItem.Name = "About_ToolStripMenuItem"
        Me.About_ToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.About_ToolStripMenuItem.Text = "关于(&A)"
        Me.About_ToolStripMenuItem.ToolTipText = "关于"
        '
        'Exit_ToolStripMenuItem
        '
        Me.Exit_ToolStripMenuItem.Name = "Exit_ToolStripMenuItem"
        Me.Exit_ToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.Exit_ToolStripMenuItem.Text = "退出(&E)"
        Me.Exit_ToolStripMenuItem.ToolTipText = "退出"
        '
        'ctlToolStrip
        '
        Me.ctlToolStrip.AllowItemReorder = True
        Me.ctlToolStrip.AutoSize = False
        Me.ctlToolStrip.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ctlToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsReset, Me.tsOpenAs, Me.tspOpen, Me.tspSaveAs, Me.tsSeparator1, Me.tsFoaltForm, Me.tsSetSkin, Me.tsSeparator4, Me.tsSound, Me.tsSeparator2, Me.tsSetting, Me.tsAbout, Me.tsSeparator3, Me.tsQuit})
        Me.ctlToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.ctlToolStrip.Name = "ctlToolStrip"
        Me.ctlToolStrip.Size = New System.Drawing.Size(331, 25)
        Me.ctlToolStrip.TabIndex = 10
        Me.ctlToolStrip.TabStop = True
        Me.ctlToolStrip.Text = "工具栏"
        '
        'tsReset
        '
        Me.tsReset.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsReset.Image = CType(resources.GetObject("tsReset.Image"), System.Drawing.Image)
        Me.tsReset.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsReset.Name = "tsReset"
        Me.tsReset.Size = New System.Drawing.Size(23, 22)
        Me.tsReset.Text = "重置"
        '
        'tsOpenAs
        '
        Me.tsOpenAs.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsOpenAs.Image = CType(resources.GetObject("tsOpenAs.Image"), System.Drawing.Image)
        Me.tsOpenAs.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsOpenAs.Name = "tsOpenAs"
        Me.tsOpenAs.Size = New System.Drawing.Size(23, 22)
        Me.tsOpenAs.Text = "打开方案"
        '
        'tspOpen
        '
        Me.tspOpen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tspOpen.Image = CType(resources.GetObject("tspOpen.Image"), System.Drawing.Image)
        Me.tspOpen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspOpen.Name = "tspOpen"
        Me.tspOpen.Size = New System.Drawing.Size(23, 22)
        Me.tspOpen.Text = "载入上一次方案"
        Me.tspOpen.ToolTipText = "载入上一次方案"
        '
        'tspSaveAs
        '
        Me.tspSaveAs.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tspSaveAs.Image = CType(resources.GetObject("tspSaveAs.Image"), System.Drawing.Image)
        Me.tspSaveAs.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspSaveAs.Name = "tspSaveAs"
        Me.tspSaveAs.Size = New System.Drawing.Size(23, 22)
        Me.tspSaveAs.Text = "计时方案另存为"
        '
        'tsSeparator1
        '
        Me.tsSeparator1.Name = "tsSeparator1"
        Me.tsSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'tsFoaltForm
        '
        Me.tsFoaltForm.CheckOnClick = True
        Me.tsFoaltForm.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsFoaltForm.Image = CType(resources.GetObject("tsFoaltForm.Image"), System.Drawing.Image)
        Me.tsFoaltForm.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsFoaltForm.Name = "tsFoaltForm"
        Me.tsFoaltForm.Size = New System.Drawing.Size(23, 22)
        Me.tsFoaltForm.Text = "浮动窗"
        '
        'tsSetSkin
        '
        Me.tsSetSkin.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsSetSkin.Image = CType(resources.GetObject("tsSetSkin.Image"), System.Drawing.Image)
        Me.tsSetSkin.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsSetSkin.Name = "tsSetSkin"
        Me.tsSetSkin.Size = New System.Drawing.Size(23, 22)
        Me.tsSetSkin.Text = "设置浮动窗皮肤"
        '
        'tsSeparator4
        '
        Me.tsSeparator4.Name = "tsSeparator4"
        Me.tsSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'tsSound
        '
        Me.tsSound.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsSound.Image = CType(resources.GetObject("tsSound.Image"), System.Drawing.Image)
        Me.tsSound.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsSound.Name = "tsSound"
        Me.tsSound.Size = New System.Drawing.Size(23, 22)
        Me.tsSound.Text = "报时"
        '
        'tsSeparator2
        '
        Me.tsSeparator2.Name = "tsSeparator2"
        Me.tsSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'tsSetting
        '
        Me.tsSetting.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsSetting.Image = CType(resources.GetObject("tsSetting.Image"), System.Drawing.Image)
        Me.tsSetting.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsSetting.Name = "tsSetting"
        Me.tsSetting.Size = New System.Drawing.Size(23, 22)
        Me.tsSetting.Text = "设置"
        '
        'tsAbout
        '
        Me.tsAbout.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsAbout.Image = CType(resources.GetObject("tsAbout.Image"), System.Drawing.Image)
        Me.tsAbout.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsAbout.Name = "tsAbout"
        Me.tsAbout.Size = New System.Drawing.Size(23, 22)
        Me.tsAbout.Text = "关于"
        '
        'tsSeparator3
        '
        Me.tsSeparator3.Name = "tsSeparator3"
        Me.tsSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'tsQuit
        '
        Me.tsQuit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsQuit.Image = CType(resources.GetObject("tsQuit.Image"), System.Drawing.Image)
        Me.tsQuit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsQuit.Name = "tsQuit"
        Me.tsQuit.Size = New System.Drawing.Size(23, 22)
        Me.tsQuit.Text = "退出"
        '
        'ctlStatusStrip
        '
        Me.ctlStatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblProgress, Me.tsProgressBar, Me.tsNowTime})
        Me.ctlStatusStrip.Location = New System.Drawing.Point(0, 235)
        Me.ctlStatusStrip.Name = "ctlStatusStrip"
        Me.ctlStatusStrip.ShowItemToolTips = True
        Me.ctlStatusStrip.Size = New System.Drawing.Size(331, 22)
        Me.ctlStatusStrip.SizingGrip = False
        Me.ctlStatusStrip.TabIndex = 11
        Me.ctlStatusStrip.Text = "状态栏"
        '
        'lblProgress
        '
        Me.lblProgress.Name = "lblProgress"
        Me.lblProgress.Size = New System.Drawing.Size(35, 17)
        Me.lblProgress.Text = "0.00%"
        '
        'tsProgressBar
        '
        Me.tsProgressBar.Name = "tsProgressBar"
        Me.tsProgressBar.Size = New System.Drawing.Size(160, 16)
        Me.tsProgressBar.Step = 5
        Me.tsProgressBar.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.tsProgressBar.Tag = ""
        '
        'tsNowTime
        '
        Me.tsNowTime.IsLink = True
        Me.tsNowTime.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.tsNowTime.Margin = New System.Windows.Forms.Padding(3, 3, 0, 2)
        Me.tsNowTime.Name = "tsNowTime"
        Me.tsNowTime.Size = New System.Drawing.Size(0, 17)
        Me.tsNowTime.ToolTipText = "点击报时"
        '
        'ctlNowTimer
        '
        Me.ctlNowTimer.Enabled = True
        Me.ctlNowTimer.Interval = 1000
        '
        'txtPjName
        '
        Me.txtPjName.Location = New System.Drawing.Point(60, 33)
        Me.txtPjName.MaxLength = 50
        Me.txtPjName.Name = "txtPjName"
        Me.txtPjName.Size = New System.Drawing.Size(150, 21)
        Me.txtPjName.TabIndex = 0
        '
        'btmSaveAs
        '
        Me.btmSaveAs.Image = CType(resources.GetObject("btmSaveAs.Image"), System.Drawing.Image)
        Me.btmSaveAs.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btmSaveAs.Location = New System.Drawing.Point(216, 32)
        Me.btmSaveAs.Name = "btmSaveAs"
        Me.btmSaveAs.Size = New System.Drawing.Size(111, 23)
        Me.btmSaveAs.TabIndex = 1
        Me.btmSaveAs.Text = "方案另存为(&K)"
        Me.btmSaveAs.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btmSaveAs.UseVisualStyleBackColor = True
        '
        'lblPjName
        '
        Me.lblPjName.AutoSize = True
        Me.lblPjName.Location = New System.Drawing.Point(7, 37)
        Me.lblPjName.Name = "lblPjName"
        Me.lblPjName.Size = New System.Drawing.Size(47, 12)
        Me.lblPjName.TabIndex = 11
        Me.lblPjName.Text = "方案名:"
        '
        'btmSetting
        '
        Me.btmSetting.Image = CType(resources.GetObject("btmSetting.Image"), System.Drawing.Image)
        Me.btmSetting.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.btmSetting.Location = New System.Drawing.Point(251, 203)
        Me.btmSetting.Name = "btmSetting"
        Me.btmSetting.Size = New System.Drawing.Size(73, 23)
        Me.btmSetting.TabIndex = 9
        Me.btmSetting.Text = "设置(&U)"
        Me.btmSetting.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btmSetting.UseVisualStyleBackColor = True
        '
        'btmSound
        '
        Me.btmSound.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btmSound.Image = CType(resources.GetObject("btmSound.Image"), System.Drawing.Image)
        Me.btmSound.Location = New System.Drawing.Point(299, 168)
        Me.btmSound.Name = "btmSound"
        Me.btmSound.Size = New System.Drawing.Size(25, 23)
        Me.btmSound.TabIndex = 12
        Me.ctlToolTip.SetToolTip(Me.btmSound, "报时")
        Me.btmSound.UseVisualStyleBackColor = True
        '
        'chkLastCtl
        '
        Me.chkLastCtl.AutoSize = True
        Me.chkLastCtl.Location = New System.Drawing.Point(10, 131)
        Me.chkLastCtl.Name = "chkLastCtl"
        Me.chkLastCtl.Size = New System.Drawing.Size(14, 13)
        Me.chkLastCtl.TabIndex = 4
        Me.chkLastCtl.UseVisualStyleBackColor = True
        '
        'pnlLeftCtl
        '
        Me.pnlLeftCtl.Controls.Add(Me.numDays)
        Me.pnlLeftCtl.Controls.Add(Me.lblMin1)
        Me.pnlLeftCtl.Controls.Add(Me.lblHour1)
        Me.pnlLeftCtl.Controls.Add(Me.lblDays1)
        Me.pnlLeftCtl.Controls.Add(Me.numMin)
        Me.pnlLeftCtl.Controls.Add(Me.numHour)
        Me.pnlLeftCtl.Controls.Add(Me.lblSec1)
        Me.pnlLeftCtl.Controls.Add(Me.numSec)
        Me.pnlLeftCtl.Location = New System.Drawing.Point(27, 19)
        Me.pnlLeftCtl.Name = "pnlLeftCtl"
        Me.pnlLeftCtl.Size = New System.Drawing.Size(291, 32)
        Me.pnlLeftCtl.TabIndex = 3
        '
        'pnlLastCtl
        '
        Me.pnlLastCtl.Controls.Add(Me.lblLastTime)
        Me.pnlLastCtl.Controls.Add(Me.dtpLastTime)
        Me.pnlLastCtl.Location = New System.Drawing.Point(27, 57)
        Me.pnlLastCtl.Name = "pnlLastCtl"
        Me.pnlLastCtl.Size = New System.Drawing.Size(291, 32)
        Me.pnlLastCtl.TabIndex = 5
        '
        'lblLastTime
        '
        Me.lblLastTime.AutoSize = True
        Me.lblLastTime.Location = New System.Drawing.Point(16, 10)
        Me.lblLastTime.Name = "lblLastTime"
        Me.lblLastTime.Size = New System.Drawing.Size(83, 12)
        Me.lblLastTime.TabIndex = 1
        Me.lblLastTime.Text = "设定目标时间:"
        '
        'dtpLastTime
        '
        Me.dtpLastTime.CustomFormat = "yyyy年MM月dd日 HH:mm:ss"
        Me.dtpLastTime.DropDownAlign = System.Windows.Forms.LeftRightAlignment.Right
        Me.dtpLastTime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpLastTime.Location = New System.Drawing.Point(113, 6)
        Me.dtpLastTime.MaxDate = New Date(4999, 12, 31, 0, 0, 0, 0)
        Me.dtpLastTime.Name = "dtpLastTime"
        Me.dtpLastTime.Size = New System.Drawing.Size(162, 21)
        Me.dtpLastTime.TabIndex = 0
        Me.dtpLastTime.Value = New Date(2008, 10, 31, 12, 12, 0, 0)
        '
        'chkLeftCtl
        '
        Me.chkLeftCtl.AutoSize = True
        Me.chkLeftCtl.Checked = True
        Me.chkLeftCtl.Location = New System.Drawing.Point(10, 92)
        Me.chkLeftCtl.Name = "chkLeftCtl"
        Me.chkLeftCtl.Size = New System.Drawing.Size(14, 13)
        Me.chkLeftCtl.TabIndex = 2
        Me.chkLeftCtl.TabStop = True
        Me.chkLeftCtl.UseVisualStyleBackColor = True
        '
        'gpbSetTime
        '
        Me.gpbSetTime.Controls.Add(Me.pnlLastCtl)
        Me.gpbSetTime.Controls.Add(Me.pnlLeftCtl)
        Me.gpbSetTime.Location = New System.Drawing.Point(3, 63)
        Me.gpbSetTime.Name = "gpbSetTime"
        Me.gpbSetTime.Size = New System.Drawing.Size(324, 99)
        Me.gpbSetTime.TabIndex = 13
        Me.gpbSetTime.TabStop = False
        Me.gpbSetTime.Text = "设置时间"
        '
        'frmTimer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(331, 257)
        Me.Controls.Add(Me.chkLeftCtl)
        Me.Controls.Add(Me.btmSound)
        Me.Controls.Add(Me.lblPjName)
        Me.Controls.Add(Me.btmSetting)
        Me.Controls.Add(Me.txtPjName)
        Me.Controls.Add(Me.btmSaveAs)
        Me.Controls.Add(Me.ctlStatusStrip)
        Me.Controls.Add(Me.ctlToolStrip)
        Me.Controls.Add(Me.btmPause)
        Me.Controls.Add(Me.btmStart)
        Me.Controls.Add(Me.lblLeft)
        Me.Controls.Add(Me.lblSec2)
        Me.Controls.Add(Me.lblHourValue)
        Me.Controls.Add(Me.lblHour2)
        Me.Controls.Add(Me.lblDays2)
        Me.Controls.Add(Me.lblMin2)
        Me.Controls.Add(Me.lblSecValue)
        Me.Controls.Add(Me.lblMinValue)
        Me.Controls.Add(Me.btmStop)
        Me.Controls.Add(Me.lblDaysValue)
        Me.Controls.Add(Me.chkLastCtl)
        Me.Controls.Add(Me.gpbSetTime)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmTimer"
        Me.Text = "倒计时器"
        CType(Me.numMin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numSec, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numHour, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numDays, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ctlContextMenuStrip.ResumeLayout(False)
        Me.ctlToolStrip.ResumeLayout(False)
        Me.ctlToolStrip.PerformLayout()
        Me.ctlStatusStrip.ResumeLayout(False)
        Me.ctlStatusStrip.PerformLayout()
        Me.pnlLeftCtl.ResumeLayout(False)
        Me.pnlLeftCtl.PerformLayout()
        Me.pnlLastCtl.ResumeLayout(False)
        Me.pnlLastCtl.PerformLayout()
        Me.gpbSetTime.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblMinValue As System.Windows.Forms.Label '分钟Label值   
    Friend WithEvents btmStart As System.Windows.Forms.Button '开始按钮
    Friend WithEvents ctlTimer As System.Windows.Forms.Timer
    Friend WithEvents lblMin1 As System.Windows.Forms.Label '分钟Label
    Friend WithEvents lblMin2 As System.Windows.Forms.Label '分钟Label 2
    Friend WithEvents lblSecValue As System.Windows.Forms.Label '秒Label值   
    Friend WithEvents lblSec2 As System.Windows.Forms.Label '秒Label 2
    Friend WithEvents lblSec1 As System.Windows.Forms.Label '秒Label
    Friend WithEvents numMin As System.Windows.Forms.NumericUpDown '分钟选择器
    Friend WithEvents numSec As System.Windows.Forms.NumericUpDown '秒钟选择器
    Friend WithEvents btmStop As System.Windows.Forms.Button '停止按钮
    Friend WithEvents btmPause As System.Windows.Forms.Button '暂停按钮
    Friend WithEvents lblHourValue As System.Windows.Forms.Label '小时Label值    
    Friend WithEvents lblHour1 As System.Windows.Forms.Label '小时Label
    Friend WithEvents lblHour2 As System.Windows.Forms.Label '小时Label 2
    Friend WithEvents numHour As System.Windows.Forms.NumericUpDown '小时选择器
    Friend WithEvents lblLeft As System.Windows.Forms.Label '剩余时间Label
    Friend WithEvents lblDays1 As System.Windows.Forms.Label '天数Label   
    Friend WithEvents lblDays2 As System.Windows.Forms.Label '天数Label 2
    Friend WithEvents numDays As System.Windows.Forms.NumericUpDown '天数选择器
    Friend WithEvents lblDaysValue As System.Windows.Forms.Label '天数Label值    
    Friend WithEvents ctlNotifyIcon As System.Windows.Forms.NotifyIcon '现有的NotifyIcon控件
    Friend WithEvents ctlContextMenuStrip As System.Windows.Forms.ContextMenuStrip '托盘上的菜单
    Friend WithEvents Display_ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem '托盘菜单---显示主程序
    Friend WithEvents Exit_ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem '托盘菜单---退出
    Friend WithEvents Start_ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem '托盘菜单---开始计时
    Friend WithEvents Stop_ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem '托盘菜单---停止
    Friend WithEvents Pause_ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem '托盘菜单---暂停
    Friend WithEvents About_ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem '托盘菜单---关于
    Friend WithEvents ctlToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents ctlStatusStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents tspOpen As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsProgressBar As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents tsNowTime As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ctlNowTimer As System.Windows.Forms.Timer
    Friend WithEvents txtPjName As System.Windows.Forms.TextBox
    Friend WithEvents btmSaveAs As System.Windows.Forms.Button
    Friend WithEvents tspSaveAs As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblPjName As System.Windows.Forms.Label
    Friend WithEvents tsSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsOpenAs As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsSetting As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsAbout As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItemOpen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenAs_ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenLast_ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveAs_ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Setting_ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btmSetting As System.Windows.Forms.Button
    Friend WithEvents btmSound As System.Windows.Forms.Button
    Friend WithEvents ctlToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents tsSound As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Sound_ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsFoaltForm As System.Windows.Forms.ToolStripButton
    Friend WithEvents OpenFForm_ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SetSkin_ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsSetSkin As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsReset As System.Windows.Forms.ToolStripButton
    Friend WithEvents chkLastCtl As System.Windows.Forms.RadioButton
    Friend WithEvents pnlLeftCtl As System.Windows.Forms.Panel
    Friend WithEvents pnlLastCtl As System.Windows.Forms.Panel
    Friend WithEvents chkLeftCtl As System.Windows.Forms.RadioButton
    Friend WithEvents dtpLastTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblLastTime As System.Windows.Forms.Label
    Friend WithEvents gpbSetTime As System.Windows.Forms.GroupBox
    Friend WithEvents tsQuit As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents lblProgress As System.Windows.Forms.ToolStripStatusLabel
End Class
