' Runs a countdown timer form with two ways to set the end: a duration in days, hours, minutes and
' seconds (pnlLeftCtl) or a target date and time (pnlLastCtl). Start computes the stop time in the
' shared mObjTime object and enables ctlTimer. Each tick rewrites the four value labels, the
' progress bar and the tray text, may make a spoken announcement, and plays music once the labels
' reach zero. The labels hold the live countdown values that Start, Pause and the announcements
' read, and mObjTime is handed to the float window whenever its state changes. A second timer,
' ctlNowTimer, shows the clock, keeps target-mode labels current and plays an hourly chime; on
' load the controls are reset before the configuration that decides tray behavior, the float
' window and resuming the last scheme is read.
Imports System.Drawing.Drawing2D
Imports System.Threading

Partial Public Class frmTimer

    ''' <summary>
    ''' True while counting down, and also after mPrResetCtls, so the first Pause click always
    ''' pauses; btmPause_Click toggles it and btmSaveAs_Click reads it to choose the saved start
    ''' time.
    ''' </summary>
    Private mBlnTimer As Boolean                    '标识是否正处于计时状态
    Private mStrBalloonText As String

    Private mStrPjName As String                    '计时方案的名称
    ''' <summary>
    ''' The single countdown state (start, stop, scheme name, action); the same object is passed to
    ''' frmFloatScr through mPrpDateTime, so the float window shows changes made here after its
    ''' Refresh.
    ''' </summary>
    Private mObjTime As New clsCalDateTime          '定义一个计时类对象
    ''' <summary>
    ''' Plays the end music and the spoken announcements; both timer ticks poll its thread-status
    ''' properties to decide when announcement controls may be enabled again.
    ''' </summary>
    Private mObjSound As New clsPlaySound           '定义一个报时类对象
    ''' <summary>
    ''' Filled in place by mPrLoadConfig; its flags decide closing to the tray, the hourly chime and
    ''' whether it includes the year, showing the float window, resuming the last scheme and
    ''' starting minimized.
    ''' </summary>
    Private mObjConfigFileStruct As New clsConfigStruct '定义一个配置项结构类对象

#Region "覆盖系统消息事件(系统按 Windows 键和 ALT+TAB上屏时,不显示透明窗体)"
    '-----------------------------------------------------覆盖系统消息事件-----------------------------------------------

    ''' <summary>
    ''' 覆盖系统消息事件(当系统按WIN键和ALT+TAB上屏时,不显示透明窗体)
    ''' </summary>
    ''' <param name="aObjMsg"></param>
    ''' <remarks></remarks>
    Protected Overrides Sub WndProc(ByRef aObjMsg As System.Windows.Forms.Message)
        Const WM_QUERYENDSESSION As Int32 = &H11&           '注销系统
        Const WM_ENDSESSION As Int32 = &H16                 '关口系统
        Try
            ' Both the query and the end of a session are handled; minimize-on-close is cleared
            ' first, so frmTimer_FormClosing does not cancel the Close that follows and the form
            ' really closes during shutdown.
            If aObjMsg.Msg = WM_ENDSESSION Or aObjMsg.Msg = WM_QUERYENDSESSION Then     '系统关机
                aObjMsg.WParam = IntPtr.Zero        '返回0, 则表示关闭系统关闭此程序
                mObjConfigFileStruct.mPrpCloseMin = False   '系统将关闭,不能再运行
                frmSkinSetting.Close()              '关闭窗体
                Me.Close()                          '关闭窗体
            End If
            MyBase.WndProc(aObjMsg)                 '其它消息交给基类处理
        Catch ex As Exception
            ' An exception anywhere above ends the handler here, so in that case the message is
            ' not passed on to MyBase.WndProc.
            Exit Sub
        End Try
    End Sub

    '-----------------------------------------------------覆盖系统消息事件-----------------------------------------------
#End Region

#Region "控件事件"
    '-----------------------------------------------------控件事件--------------------------------------------------------

#Region "主窗体上的事件"

#Region "开始按钮 Click事件 "

    ''' <summary>
    ''' 开始按钮Click事件( 处理按钮,菜单,托盘以及工具栏开始的Click事件)
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btmStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles btmStart.Click, Start_ToolStripMenuItem.Click

        '开始按钮单击事件
        Try
            ' The panel enabled by mPrCheckPanels picks the mode. In target-time mode mObjTime
            ' already holds start and stop from mPrRunOnDtp, so only the term is taken, and the
            ' label values are copied into the numeric controls so the configured duration matches
            ' what is shown.
            If pnlLastCtl.Enabled = True Then           '使用设定时间控制按钮   
                mObjTime.mPrnGetTerm()

                ' Each assignment fires num_ValueChanged, which writes the same number back into
                ' its label; a value above a control's Maximum makes the setter throw, which the
                ' Catch below reports.
                Me.numDays.Value = CInt(lblDaysValue.Text)
                Me.numHour.Value = CInt(lblHourValue.Text)
                Me.numMin.Value = CInt(lblMinValue.Text)
                Me.numSec.Value = CInt(lblSecValue.Text)
            ElseIf pnlLeftCtl.Enabled = True Then       '使用剩余时间控制按钮
                ' In remaining-time mode the stop time is now plus the label duration, e.g. 0 days
                ' 1 hour 30 minutes 0 seconds started at 10:00 gives 11:30, which is then shown in
                ' dtpLastTime.
                mObjTime.mPrpStartDateTime = Now()
                mObjTime.mPrCalStopDateTime(lblDaysValue.Text, lblHourValue.Text, lblMinValue.Text, lblSecValue.Text)
                mObjTime.mPrnGetTerm()

                dtpLastTime.Value = mObjTime.mPrpStopDateTime      '设置设定时间的值
            End If
        Catch ex As Exception
            ' On any failure nothing is started or saved, and the target picker is put back to the
            ' current time.
            MessageBox.Show(clsCnsts.CONST_MSG_ERROR, clsCnsts.CONST_MSG_MSG, MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            dtpLastTime.Value = Now
            Exit Sub
        End Try


        ' mPrStartTimer starts only when mObjTime is not already past its stop time; the default
        ' file is written and mBlnTimer set in either case.
        mPrStartTimer()                                     '开始计时
        clsConfigFile.mPrSaveToDefaultFile(mObjTime)        '保存最默认配置参数到文件
        mBlnTimer = True
    End Sub
#End Region

#Region "停止按钮 Click事件"

    ''' <summary>
    '''  停止按钮 Click事件( 处理按钮,菜单,以及工具栏停止的Click事件)
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btmStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles btmStop.Click, Stop_ToolStripMenuItem.Click

        '停止按钮单击事件
        Me.lblMinValue.Text = clsCnsts.CONST_ZERO_VALUE         '刷新计时值
        Me.lblSecValue.Text = clsCnsts.CONST_ZERO_VALUE
        Me.lblDaysValue.Text = clsCnsts.CONST_ZERO_VALUE
        Me.lblHourValue.Text = clsCnsts.CONST_ZERO_VALUE


        ' After the labels are zeroed and the tick stopped, mPrResetCtls restores the idle state
        ' and num_ValueChanged copies the numeric values back into the labels, so the configured
        ' duration shows again and Start is enabled only if it is non-zero.
        Me.ctlTimer.Enabled = False                         '停止计时
        mPrResetCtls()                                      '重置控件
        num_ValueChanged(sender, e)                         '触发ValueChanged事件
    End Sub
#End Region

#Region "暂停按钮 Click事件"
    ''' <summary>
    ''' 暂停按钮 Click事件( 处理按钮,菜单,以及工具栏暂停的Click事件)
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btmPause_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
       Handles btmPause.Click, Pause_ToolStripMenuItem.Click

        '按钮点下后暂停计时,重新单击后恢复计时...如此循环
        '如果是计时状态,则停止计时
        If mBlnTimer Then
            ' Pausing only stops the tick; mObjTime keeps its old start and stop, and the time
            ' left stays in the labels.
            Me.ctlTimer.Stop()                              '暂停计时
            Me.btmPause.Text = clsCnsts.CONST_RESTART       '恢复计时
            Pause_ToolStripMenuItem.Text = clsCnsts.CONST_RESTART '菜单项 "恢复(&P)"
            mBlnTimer = False                               '表示已停止
            ' The float window reads its state from mObjTime, so the action is set before the
            ' object is passed and the window refreshed.
            mObjTime.mPrpAction = clsCalDateTime.EumAction.PAUSE '设置当前的动作为:"暂停"
            frmFloatScr.mPrpDateTime = mObjTime             '把当前的时间状态传入,由浮动窗体显示其状态
            frmFloatScr.Refresh()                           '刷新浮动窗体
        Else
            '如果当前非计时状态,则重新计时
            mObjTime.mPrpStartDateTime = Now()              '重新设置开始计时时间点
            ' Resuming rebuilds start and stop from the time left in the labels, so the paused
            ' span is not counted: 5 minutes left and a 2-minute pause resume with a stop time 5
            ' minutes from now.
            mObjTime.mPrCalStopDateTime(lblDaysValue.Text, lblHourValue.Text, lblMinValue.Text, lblSecValue.Text) '根据开始停止时间计算标识时间
            Me.ctlTimer.Start()                             '开始计时
            Me.btmPause.Text = clsCnsts.CONST_PAUSE         '当前状态改为"暂停(&P)"
            Pause_ToolStripMenuItem.Text = clsCnsts.CONST_PAUSE '菜单项 "暂停(&P)"
            mBlnTimer = True                                '表示正在计时
            mObjTime.mPrpAction = clsCalDateTime.EumAction.RUNNING '设置当前的动作为:"运行中"
            frmFloatScr.mPrpDateTime = mObjTime             '把当前的时间状态传入,由浮动窗体显示其状态
            frmFloatScr.Refresh()                           '刷新浮动窗体
        End If
    End Sub
#End Region

#Region "另存为按钮 Click事件"
    ''' <summary>
    ''' 方案另存为按钮 Click事件( 处理按钮,菜单,以及工具栏方案另存为的Click事件)
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btmSaveAs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
       Handles btmSaveAs.Click, SaveAs_ToolStripMenuItem.Click, tspSaveAs.Click

        ' A separate object is filled, so saving leaves the running countdown in mObjTime
        ' unchanged.
        Dim objTime As New clsCalDateTime
        Dim objSave As New SaveFileDialog
        Dim strDefaultFile As String

        ' While counting, the saved start is now; while paused, mBlnTimer is False and the start
        ' recorded in mObjTime is kept.
        If mBlnTimer Then                                         '若为正在计时状态
            objTime.mPrpStartDateTime = Now                 '定义当前为开始计时时间
        Else                                                '若为暂停计时状态
            objTime.mPrpStartDateTime = mObjTime.mPrpStartDateTime   '把下列变量中的开始计时时间取出
        End If

        objTime.mPrpPjName = Me.txtPjName.Text
        ' The stop time comes from the numeric controls, i.e. the full configured duration, not
        ' the time left in the labels.
        objTime.mPrCalStopDateTime(Me.numDays.Value, Me.numHour.Value, Me.numMin.Value, Me.numSec.Value) '计算目标时间 
        objTime.mPrnGetTerm()                               '获取计时间隔

        With objSave
            .AddExtension = True                            '是否为文件名添加扩展名
            .Filter = clsCnsts.CONST_FILE_TYPE              '定义文件扩展名
            .FileName = objTime.mPrpPjName                  '把文件名预先定义为计时器基本值
            .Title = clsCnsts.CONST_SAVE_AS                 '保存对话框的标题
            ' Cancelling the dialog leaves without writing anything.
            If .ShowDialog = Windows.Forms.DialogResult.OK Then  '弹出保存对话框      
                strDefaultFile = .FileName                  '取得保存文件对话框中的路径值            

            Else
                Exit Sub
            End If
        End With

        Call clsConfigFile.mFnSaveAsPj(objTime.mPrpPjName, objTime, strDefaultFile)   '把目前值保存到路径值下所指的文件中去

    End Sub
#End Region

#Region "报时按钮 Click事件"
    ''' <summary>
    ''' 报时按钮 Click事件( 处理按钮,菜单,以及工具栏报时的Click事件)
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btmSound_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles btmSound.Click, tsSound.Click, Sound_ToolStripMenuItem.Click

        '播放倒计时时间

        Me.mPrPlaySound(clsPlaySound.enmSoundMode.TIME_LEFT)
    End Sub
#End Region

#Region "ctlTimer Tick 事件"
    ''' <summary>
    ''' ctlTimer Tick 事件
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ctlTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctlTimer.Tick
        Dim dblPcntOfTerm As Double                         '获取时间间隔百分比值

        ' The end check comes before the countdown update, so the music plays on the tick after
        ' the labels first reach zero; the label text is compared numerically through VB's
        ' implicit string-to-number conversion.
        If Me.lblMinValue.Text = 0 And Me.lblSecValue.Text = 0 And Me.lblHourValue.Text = 0 And Me.lblDaysValue.Text = 0 Then
            Me.ctlTimer.Enabled = False                     '停止计时
            mObjSound.mPrPlayMusic()                        '播放时间到声音

            ' Resetting marks mObjTime as stopped and unlocks the inputs for the next run.
            mPrResetCtls()                                  '重置控件

        Else
            '未到时间停止就进行倒计时
            mObjTime.mPrCalDisplayDateTime(Me.lblDaysValue.Text, Me.lblHourValue.Text, Me.lblMinValue.Text, Me.lblSecValue.Text) '倒计时
            ' The tray text and the balloon body share this string of captions and values; the
            ' title also shows the scheme name.
            Me.mStrBalloonText = Me.lblLeft.Text & Me.lblDaysValue.Text & Me.lblDays2.Text & Me.lblHourValue.Text & Me.lblHour2.Text & Me.lblMinValue.Text & Me.lblMin2.Text & Me.lblSecValue.Text & Me.lblSec2.Text    '定义倒计时值,用于托盘气球提示
            ctlNotifyIcon.Text = Me.mStrBalloonText         '在托盘上信息中心显示倒计时值
            Me.Text = clsCnsts.CONST_PROGRAM_NAME & " - " & Me.txtPjName.Text '刷新标题

            '更新进度条   
            dblPcntOfTerm = mObjTime.mFnGetPcntOfTerm(lblDaysValue.Text, lblHourValue.Text, lblMinValue.Text, lblSecValue.Text)
            ' dblPcntOfTerm is the remaining fraction. Example: 0.25 left gives a bar value of 75
            ' and a tooltip of "75.00%".
            Me.tsProgressBar.Value = 100 - CInt(100 * dblPcntOfTerm)
            Me.tsProgressBar.ToolTipText = Format(1 - dblPcntOfTerm, clsCnsts.CONST_ZERO_PCNT)
            Me.lblProgress.Text = Me.tsProgressBar.ToolTipText

            '如果开启了整点报时的话并已到整点则按照设置报时
            If Me.mObjConfigFileStruct.mPrpOnClock Then
                ' Announces whole days left when hours, minutes and seconds are zero; whole hours
                ' when under a day; 10, 5 or 1 minute left; and 30, 10 or 5 seconds left, each
                ' only when no remaining-time announcement is playing. Example: 2 days 0:00:00 and
                ' 0:05:00 match, 1 day 3:00:00 does not, since both days and hours are non-zero.
                If ((Me.lblMinValue.Text = 0 And Me.lblSecValue.Text = 0 And Me.lblHourValue.Text = 0 And Not Me.lblDaysValue.Text = 0) _
                 Or (Me.lblMinValue.Text = 0 And Me.lblSecValue.Text = 0 And Not Me.lblHourValue.Text = 0 And Me.lblDaysValue.Text = 0) _
                 Or ((Me.lblMinValue.Text = 10 Or Me.lblMinValue.Text = 5 Or Me.lblMinValue.Text = 1) And Me.lblSecValue.Text = 0 And Me.lblHourValue.Text = 0 And Me.lblDaysValue.Text = 0) _
                 Or (Me.lblMinValue.Text = 0 And (Me.lblSecValue.Text = 30 Or Me.lblSecValue.Text = 10 Or Me.lblSecValue.Text = 5) And Me.lblHourValue.Text = 0 And Me.lblDaysValue.Text = 0)) And Not mObjSound.mPrpLeftTimeThreadStatus = ThreadState.Running Then
                    ' The balloon repeats the text just set on the tray icon.
                    Call Me.mPrPlaySound(clsPlaySound.enmSoundMode.TIME_LEFT) '声音播出当前时间
                    Call Me.mPrShowBalloon()                'ShowBalloon 
                End If
            End If

            '倒计时完成后使报时部分的控件可用
            If mObjSound.mPrpLeftTimeThreadStatus = ThreadState.Stopped Then
                ' mPrPlaySound disabled these controls when the announcement began; they return
                ' once its thread has stopped.
                btmSound.Enabled = True
                tsSound.Enabled = True
                Sound_ToolStripMenuItem.Enabled = True
            End If
        End If
    End Sub
#End Region

#Region "ctlNowTimer Tick事件"
    ''' <summary>
    ''' now Timer 事件 (包括时间显示和报时)
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ctlNowTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctlNowTimer.Tick
        '显示当前时间
        Me.tsNowTime.Text = Now.ToString(clsCnsts.CONST_NOW_FORMAT)

        ' Runs on every clock tick so that, in target-time mode before starting, the labels and
        ' Start button follow the passing time.
        Call mPrRunOnDtp()                              '设定时间控件生效!

        If Me.mObjConfigFileStruct.mPrpOnClock Then     '如开启了整点报时,并如果已到整点并且没有正在播报时间,则播报时间
            ' The chime plays only in the tick where minute and second are both zero and no
            ' current-time announcement is playing, so one in progress is not restarted.
            If Now.Minute = 0 And Now.Second = 0 And Not mObjSound.mPrpNowTimeWithYearThreadStatus = ThreadState.Running And Not mObjSound.mPrpNowTimeThreadStatus = ThreadState.Running Then
                If Me.mObjConfigFileStruct.mPrpOnClockWithYear Then
                    Me.mPrPlaySound(clsPlaySound.enmSoundMode.NOW_WITH_YEAR)
                Else
                    Me.mPrPlaySound(clsPlaySound.enmSoundMode.NOW)
                End If
            End If
        End If

        '如果没有进行报时,则激活按钮与菜单   
        If Not mObjSound.mPrpNowTimeWithYearThreadStatus = ThreadState.Running And Not mObjSound.mPrpNowTimeThreadStatus = ThreadState.Running Then
            ' mPrPlaySound disabled tsNowTime for current-time announcements; it comes back once
            ' neither such thread runs.
            Me.tsNowTime.Enabled = True
        End If

    End Sub
#End Region

#Region "窗体 FormClosing 事件"

    ''' <summary>
    ''' 窗体 FormClosing 事件
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>最小化而不退出程序</remarks>
    Private Sub frmTimer_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        '最小化而不退出
        If mObjConfigFileStruct.mPrpCloseMin Then
            ' Cancelling keeps the program running in the tray; WndProc clears this flag at
            ' session end so the close then goes through.
            e.Cancel = True
            Me.WindowState = FormWindowState.Minimized
            ctlNotifyIcon.ShowBalloonTip(100, clsCnsts.CONST_PROGRAM_NAME, clsCnsts.CONST_MSG_HERE, ToolTipIcon.Info)
            ' ShowInTaskbar recreates the window, which Mono shows again, so it changes first.
            Me.ShowInTaskbar = False
            Me.Visible = False
        End If
    End Sub

#End Region

#Region "窗体Load事件"
    ''' <summary>
    ''' 窗体Load时的相关事件
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub frmTimer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        '重置所有控件
        mPrResetCtls()
        '显示当前时间
        tsNowTime.Text = Now.ToString

        ' Setting the picker fires dtpLastTime_ValueChanged; since the value is not later than
        ' now, mPrRunOnDtp leaves Start disabled in target mode.
        dtpLastTime.Value = Now                                   '设置最后时间默认值为现在时间  

        ' The configuration must be read before the checks below, which use its flags; it also
        ' sets both timer intervals.
        Call mPrLoadConfig()                                      '加载配置文件

        If mObjConfigFileStruct.mPrpFFormOn Then
            ' mObjTime is passed before Show so the float window has a state from its first paint.
            frmFloatScr.mPrpDateTime = mObjTime
            frmFloatScr.Show()
            Me.Focus()
            Call mPrCheckFForm()
        End If

        ' mPrCalTimer shows the loaded scheme and starts it at once if its stop time has not
        ' passed.
        If mObjConfigFileStruct.mPrpRunLast Then
            clsConfigFile.mPrReadDefaultConfig(mObjTime)   '读取上一次运行方案
            mPrCalTimer()                                  '显示方案
        End If

        If mObjConfigFileStruct.mPrpLoadMin Then           '如果最大化运行,则让窗体缩小
            ' Setting WindowState before the form is shown does not hide it by itself, so the
            ' SizeChanged handler is queued to hide the form to the tray once it is shown; its
            ' ShowInTaskbar change recreates the window, which Mono cannot do while showing it.
            Me.WindowState = FormWindowState.Minimized
            Me.BeginInvoke(New EventHandler(AddressOf frmTimer_SizeChanged), sender, e)
        End If

    End Sub
#End Region

#Region "窗体  Paint事件"
    ''' <summary>
    ''' 窗体  Paint事件
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>主要判断浮动窗几个按钮的状态</remarks>
    Private Sub frmTimer_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint, ctlContextMenuStrip.Paint
        ' Runs on each repaint of the form and of the tray menu, so the float-window items catch
        ' up when that window is closed from elsewhere.
        mPrCheckFForm()
    End Sub
#End Region

#Region "窗体 SizeChanged 事件"
    ''' <summary>
    ''' 窗体 SizeChanged 事件
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub frmTimer_SizeChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        ' Minimizing by any means hides the form, leaving only the tray icon;
        ' ctlNotifyIcon_DoubleClick or the Display menu item bring it back.
        If Me.WindowState = Windows.Forms.FormWindowState.Minimized Then  '如果窗体最小化了,则隐藏窗体
            ctlNotifyIcon.ShowBalloonTip(100, clsCnsts.CONST_PROGRAM_NAME, clsCnsts.CONST_MSG_HERE, ToolTipIcon.Info)
            ' ShowInTaskbar recreates the window, which Mono shows again, so it changes first.
            Me.ShowInTaskbar = False
            Me.Visible = False
        End If
    End Sub

#End Region

#End Region

#Region "托盘图标上的事件"

#Region "托盘双击事件"

    ''' <summary>
    ''' 托盘双击事件
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ctlNotifyIcon_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctlNotifyIcon.DoubleClick

        '如果没有正在设置窗体,则点双击托盘可以显示主窗体.
        If Not frmSetting.Created And Not frmSkinSetting.Created And Not dalgAbout.Created Then

            ' Restoring is refused while the setting, skin or about dialog exists, since each is
            ' shown with ShowDialog from this form.
            Me.Visible = True                               '显示窗体
            Me.WindowState = Windows.Forms.FormWindowState.Normal   '显示平常大小的窗体
            Me.ShowInTaskbar = True                         '任务栏显示
        End If
    End Sub
#End Region

#Region "托盘右击事件"
    ''' <summary>
    ''' 托盘上鼠标点击事件(鼠标单击时显示气球提示)
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ctlNotifyIcon_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ctlNotifyIcon.MouseClick

        '如果有的话则显示Ballon消息
        If e.Button = Windows.Forms.MouseButtons.Left Then       '如果鼠标单击则显示Ballon消息
            ' Only the left button shows the balloon; other buttons do nothing in this handler.
            mPrShowBalloon()
        End If
    End Sub
#End Region

#Region "托盘菜单---显示主程序"
    ''' <summary>
    ''' Unlike the double-click, this restores the form without checking for open dialogs.
    ''' </summary>
    Private Sub Display_ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Display_ToolStripMenuItem.Click
        '显示主程序窗体
        Me.Visible = True                               '显示窗体
        Me.WindowState = Windows.Forms.FormWindowState.Normal   '显示平常大小的窗体
        Me.ShowInTaskbar = True                         '任务栏显示
    End Sub
#End Region

#Region "托盘菜单---退出事件"
    ''' <summary>
    ''' 托盘菜单---退出事件
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Exit_ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Exit_ToolStripMenuItem.Click, tsQuit.Click
        '如果浮动窗是打开的则关闭
        frmFloatScr.Close()
        ' The float window is closed and released before the main form.
        frmFloatScr.Dispose()

        '关闭窗体
        Me.Close()
        ' Close alone can be cancelled by frmTimer_FormClosing when minimize-on-close is set, so
        ' Dispose and Application.Exit follow to end the program.
        Me.Dispose()

        '关闭程序
        Application.Exit()
    End Sub
#End Region

#Region "托盘菜单---关于事件"
    ''' <summary>
    ''' 托盘菜单---关于事件
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub About_ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles About_ToolStripMenuItem.Click, tsAbout.Click
        '显示"关于"窗体
        ctlContextMenuStrip.Enabled = False
        ' The tray menu is disabled while the modal dialog is open so its items cannot start other
        ' actions meanwhile.
        dalgAbout.ShowDialog()
        ctlContextMenuStrip.Enabled = True
    End Sub
#End Region

#End Region

#Region "工具栏上的事件"

#Region "工具栏---Lastest...载入上一次方案"

    ''' <summary>
    ''' 工具栏---Lastest...载入上一次方案
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub tspOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenLast_ToolStripMenuItem.Click, tspOpen.Click     '加载最近一次方案

        ' Replaces mObjTime's contents with the last saved scheme; mPrCalTimer then displays it
        ' and starts it if not expired.
        clsConfigFile.mPrReadDefaultConfig(mObjTime)      '读取上一次运行方案
        mPrCalTimer()
    End Sub
#End Region

#Region "工具栏---Open...打开方案"
    ''' <summary>
    ''' 工具栏---Open...打开方案
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub tsOpenAs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenAs_ToolStripMenuItem.Click, tsOpenAs.Click
        Dim objOpen As New OpenFileDialog    '定义一个打开文件的对话框
        Dim strDefaultFile As String

        With objOpen
            .Filter = clsCnsts.CONST_FILE_TYPE      '设置文件过滤  应为Timer文件
            .AddExtension = True '是否为文件名添加扩展名
            .Title = clsCnsts.CONST_OPEN_AS '设置可打开的文件标识
            .Multiselect = False '不可以进行多选
            ' Cancelling returns before anything is read; otherwise the chosen file fills mObjTime
            ' and the scheme starts through mPrCalTimer.
            If .ShowDialog = Windows.Forms.DialogResult.OK Then strDefaultFile = .FileName Else Exit Sub '弹出对话窗体
        End With

        Call clsConfigFile.mFnOpenAsPj(mObjTime, strDefaultFile)    '打开文件
        Call mPrCalTimer()

    End Sub
#End Region

#Region "工具栏---设置..."

    ''' <summary>
    ''' 工具栏---设置...
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub tsSetting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Setting_ToolStripMenuItem.Click, tsSetting.Click, btmSetting.Click
        ' The tray menu stays off for as long as the modal settings dialog is open.
        ctlContextMenuStrip.Enabled = False
        frmSetting.ShowDialog()
        ctlContextMenuStrip.Enabled = True

        ' Settings may have changed, so the configuration, timer intervals and music are reloaded
        ' and the float window repainted.
        mPrLoadConfig()
        frmFloatScr.Refresh()

    End Sub
#End Region

#Region "工具栏---现在时间Click事件(被点击时,进行时间报时)"
    ''' <summary>
    ''' 工具栏---现在时间Click事件(被点击时,进行时间报时)
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub tsNowTime_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsNowTime.Click
        '播放现在时间
        If mObjConfigFileStruct.mPrpOnClockWithYear Then
            ' Uses the same year-or-not choice as the hourly chime.
            Me.mPrPlaySound(clsPlaySound.enmSoundMode.NOW_WITH_YEAR)
        Else
            Me.mPrPlaySound(clsPlaySound.enmSoundMode.NOW)
        End If

    End Sub
#End Region

#Region "工具栏---浮动窗"
    ''' <summary>
    ''' 工具栏---浮动窗
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub tsFoaltForm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsFoaltForm.Click, OpenFForm_ToolStripMenuItem.Click
        ' The current state is handed over first so a newly shown float window draws it; focus
        ' returns to the main form in both branches.
        frmFloatScr.mPrpDateTime = mObjTime
        If frmFloatScr.Created = False Then
            frmFloatScr.Show()
            Me.Focus()
        Else
            frmFloatScr.Close()
            Me.Focus()

        End If

        ' Menu and toolbar checks follow the window's new Created state.
        Call mPrCheckFForm()
    End Sub
#End Region

#Region "新建方案"
    ''' <summary>
    ''' 工具栏---New ...新建方案
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub tsReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsReset.Click
        '重置时间选择所有值以及进度条等状态
        Me.ctlTimer.Enabled = False
        '重置各控件的可用与不可用及信息
        Call Me.mPrResetCtls()
        ' Each assignment fires num_ValueChanged; once all four are zero, Start is disabled and
        ' the labels read zero.
        Me.numDays.Value = Decimal.Zero '默认为0天0小时0分0秒
        Me.numHour.Value = Decimal.Zero
        Me.numMin.Value = Decimal.Zero
        Me.numSec.Value = Decimal.Zero
        Me.dtpLastTime.Value = Now '设定时间默认为当前时间
        ' This fires txtPjName_TextChanged, which stores the default name in mObjTime, replacing
        ' the name mPrResetCtls copied into the box.
        Me.txtPjName.Text = clsCnsts.CONST_DEFAULT_SAVE_INFO_DEFAULT_PJ_NAME

    End Sub
#End Region

#Region "工具栏---设置浮动窗皮肤...图标"
    ''' <summary>
    ''' 工具栏---设置浮动窗皮肤...图标
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub tsSetSkin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsSetSkin.Click, SetSkin_ToolStripMenuItem.Click
        ' The tray menu is held off while the modal skin dialog is open.
        ctlContextMenuStrip.Enabled = False
        frmSkinSetting.ShowDialog()
        ctlContextMenuStrip.Enabled = True

        ' Afterwards the float window reloads its own configuration so a new skin takes effect.
        If Not IsNothing(frmFloatScr) Then frmFloatScr.mPrLoadConfig()

    End Sub

#End Region

#End Region

#Region "设置时间选择器"

#Region "NumericUpDown value变化值时的事件"
    ''' <summary>
    ''' value值变化后的相关事件
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub num_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numDays.ValueChanged, numHour.ValueChanged, numMin.ValueChanged, numSec.ValueChanged

        '如果任何时间单位值为0的话则"开始计时"不可用
        If numDays.Value > 0 Or numHour.Value > 0 Or numMin.Value > 0 Or numSec.Value > 0 Then

            ' Start is allowed when any unit is positive, e.g. 0 days 0 hours 0 minutes 1 second
            ' enables it and all zeros disable it.
            Me.btmStart.Enabled = True
            Me.Start_ToolStripMenuItem.Enabled = True
        Else
            Me.btmStart.Enabled = False
            Me.Start_ToolStripMenuItem.Enabled = False
        End If

        '不管如何变,时间都是相同的
        Me.lblDaysValue.Text = Me.numDays.Value
        ' The labels are the countdown's working values read by Start, Pause and mPrPlaySound, so
        ' they are kept equal to the numeric controls whenever those change.
        Me.lblHourValue.Text = Me.numHour.Value
        Me.lblMinValue.Text = Me.numMin.Value
        Me.lblSecValue.Text = Me.numSec.Value

    End Sub
#End Region

#Region "方案名TextBox值发生变化时触发的事件"
    ''' <summary>
    ''' 方案名TextBox值的 TextChanged事件
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub txtPjName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPjName.TextChanged
        ' The tooltip shows the full name even if the box is too narrow; the name is also kept in
        ' mObjTime for saving.
        Me.ctlToolTip.SetToolTip(Me.txtPjName, Me.txtPjName.Text)
        Me.mObjTime.mPrpPjName = Me.txtPjName.Text
    End Sub
#End Region

    ''' <summary>
    ''' 方案名TextBox值的LostFocus事件
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub txtPjName_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPjName.LostFocus
        ' Leaving the name box saves mObjTime as the default scheme, the one tspOpen_Click and
        ' start-up read back.
        clsConfigFile.mPrSaveToDefaultFile(mObjTime)
    End Sub

 
#Region "OptionButton CheckedChanged事件"
    ''' <summary>
    ''' OptionButton CheckedChanged事件
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub chkLeftCtl_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkLeftCtl.CheckedChanged, chkLastCtl.CheckedChanged
        ' Both option controls share this handler, so it can run twice during one switch;
        ' mPrCheckPanels leaves the panels unchanged while both or neither are checked.
        Call mPrCheckPanels()

        If Me.chkLeftCtl.Checked = True And Me.chkLastCtl.Checked = False Then
            ' Returning to remaining-time mode rewrites the labels from the numeric controls,
            ' replacing what mPrRunOnDtp showed for the target, and resets Start's state.
            num_ValueChanged(sender, e)
        End If
    End Sub
#End Region

#Region "设置最后时间控件值变化时的事件"

    ''' <summary>
    ''' 设置最后时间控件值变化时的事件
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub dtpLastTime_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpLastTime.ValueChanged
        ' Recalculates start, stop and the labels from the new target and updates Start.
        Call mPrRunOnDtp()


        ctlToolTip.SetToolTip(Me.dtpLastTime, Me.dtpLastTime.Value.ToString)
    End Sub
#End Region

#End Region

    '-----------------------------------------------------控件事件--------------------------------------------------------
#End Region

#Region "主程序模块"
    '------------------------------------------------------私有属性和字段--------------------------------------

#Region "初始化所有控件"
    ''' <summary>
    '''  初始化所有控件(包括室内计时控件,菜单栏,工具栏,状态栏)
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub mPrResetCtls()

        ' Start is enabled here but disabled again below when all numeric values are zero.
        Me.Start_ToolStripMenuItem.Enabled = True       '室内控件 开始按钮,菜单,工具栏 变为可用
        Me.btmStop.Enabled = False                      '室内控件 停止按钮
        Me.Stop_ToolStripMenuItem.Enabled = False       '菜单,工具栏 停止按钮 变为不可用
        Me.btmPause.Enabled = False                     '室内控件 暂停按钮
        Me.Pause_ToolStripMenuItem.Enabled = False      '菜单,工具栏 暂停按钮 变为不可用

        ' Announcement controls stay off until mPrStartTimer enables them for a running countdown.
        Me.btmSound.Enabled = False                     '室内控件 报时 
        Me.tsSound.Enabled = False                      '工具栏报时按钮变为不可用
        Me.Sound_ToolStripMenuItem.Enabled = False      '菜单报时按钮变为不可用

        ' Marquee marks the idle state; mPrStartTimer switches to Continuous when counting begins.
        Me.tsProgressBar.Style = ProgressBarStyle.Marquee   '使进度条变为初始化状态

        ' Setting the text fires txtPjName_TextChanged, which writes the same name back into
        ' mObjTime.
        Me.txtPjName.Text = mObjTime.mPrpPjName             '取出方案名并赋给方案名控件
        Me.chkLastCtl.Enabled = True                        '时间控制有两种方式:add前提是两控件都可用
        Me.chkLeftCtl.Enabled = True
        Call mPrCheckPanels()                               '根据时间控制的不同而显示不同的panel

        ' When all values are zero the labels are left as they are.
        If Me.numDays.Value > 0 Or Me.numHour.Value > 0 Or Me.numMin.Value > 0 Or Me.numSec.Value > 0 Then  '如果时间非全为0则开始时间控件可用
            Me.lblDaysValue.Text = Me.numDays.Value
            Me.lblHourValue.Text = Me.numHour.Value
            Me.lblMinValue.Text = Me.numMin.Value
            Me.lblSecValue.Text = Me.numSec.Value

            Me.btmStart.Enabled = True
            Me.Start_ToolStripMenuItem.Enabled = True
        Else
            Me.btmStart.Enabled = False
            Me.Start_ToolStripMenuItem.Enabled = False
        End If

        Me.btmPause.Text = clsCnsts.CONST_PAUSE         '保证每次打开timer都是从暂停开始
        Me.Pause_ToolStripMenuItem.Text = clsCnsts.CONST_PAUSE

        ' True here makes the next Pause click pause rather than resume.
        Me.mBlnTimer = True                                 '恢复暂停
        Me.Text = clsCnsts.CONST_PROGRAM_NAME               '重置标题
        Me.mStrBalloonText = Me.Text                        '重置气流
        Me.ctlNotifyIcon.Text = Me.Text                     '重置托盘文本

        Me.tsProgressBar.Value = 0                          '使进度条值为0
        Me.tsProgressBar.ToolTipText = clsCnsts.CONST_NORMAL_PCNT '去掉进度条的悬停提示
        Me.lblProgress.Text = Me.tsProgressBar.ToolTipText  '状态栏显示为"----"

        '使浮动窗初始化
        Me.mObjTime.mPrpAction = clsCalDateTime.EumAction.STOPED         '设置动作为:"停止"
        ' The float window is switched to the stopped state.
        frmFloatScr.mPrpDateTime = Me.mObjTime              '把现在的状态传给浮动窗体
        frmFloatScr.Refresh()                               '刷新浮动窗

    End Sub
#End Region

#Region "mPrShowBalloon 显示托盘消息"
    ''' <summary>
    ''' 显示MSG
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub mPrShowBalloon()
        ' The heading is the window title and the body the last text built by ctlTimer_Tick or
        ' mPrResetCtls; 500 is the timeout argument in milliseconds.
        ctlNotifyIcon.ShowBalloonTip(500, Me.Text, Me.mStrBalloonText, ToolTipIcon.Info) '显示Ballon消息,并置于托盘的中央
    End Sub
#End Region

#Region "mPrStartTimer 开始计时"
    ''' <summary>
    ''' 开始计时
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub mPrStartTimer()

        ' When mFnIsOutTime reports the stop time reached, nothing starts; only the stopped state
        ' is sent to the float window.
        If Not mObjTime.mFnIsOutTime Then                   '当目标时间超过当前时间时执行

            Me.btmStart.Enabled = False                     '按钮 开始按钮不可用
            Me.Start_ToolStripMenuItem.Enabled = False      '菜单,工具栏 开始按钮 不可用
            Me.btmStop.Enabled = True                       '按钮 停止按钮 可用
            Me.Stop_ToolStripMenuItem.Enabled = True        '菜单,工具栏 停止按钮 可用
            Me.btmPause.Enabled = True                      '按钮 暂停按钮可用
            Me.Pause_ToolStripMenuItem.Enabled = True       '菜单 暂停按钮可用

            ' Both modes' inputs are locked so the duration cannot change during a countdown.
            Me.pnlLeftCtl.Enabled = False                   '时间控件不可用
            Me.pnlLastCtl.Enabled = False
            Me.chkLastCtl.Enabled = False                   '两种控制方式不可用
            Me.chkLeftCtl.Enabled = False

            ' Announcement controls stay disabled while a remaining-time announcement is still
            ' playing; ctlTimer_Tick enables them once it stops.
            If Not mObjSound.mPrpLeftTimeThreadStatus = ThreadState.Running Then
                Me.Sound_ToolStripMenuItem.Enabled = True   '菜单,工具栏 报时按钮 可用
                Me.btmSound.Enabled = True
                Me.tsSound.Enabled = True
            End If

            Me.mObjTime.mPrpAction = clsCalDateTime.EumAction.RUNNING          '设置动作为:"运行中"
            frmFloatScr.mPrpDateTime = Me.mObjTime              '把现在的状态传给浮动窗体
            frmFloatScr.Refresh()                               '刷新浮动窗体

            Me.tsProgressBar.Style = ProgressBarStyle.Continuous  '恢复进度条正常设置

            ' The tick is enabled last, after every control and the float window are set for
            ' counting.
            Me.ctlTimer.Enabled = True                          '开始室内计时

        Else

            Me.mObjTime.mPrpAction = clsCalDateTime.EumAction.STOPED          '设置动作为:"停止计时"
            frmFloatScr.mPrpDateTime = Me.mObjTime              '把现在的状态传给浮动窗体。
            frmFloatScr.Refresh()                               '刷新浮动窗体
        End If

    End Sub
#End Region

#Region "mPrCalTimer 运算计算时间看板"
    ''' <summary>
    ''' 运算计算时间看板
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub mPrCalTimer()

        ' These locals are filled by mPrCalDisplayDateTime and then copied to the labels and
        ' numeric controls.
        Dim strDays As String = ""
        Dim strHour As String = ""
        Dim strMin As String = ""
        Dim strSec As String = ""

        mObjTime.mPrCalDisplayDateTime(strDays, strHour, strMin, strSec)   '运算,由对象内属性得到结果后保存到窗体变量

        Me.lblDaysValue.Text = strDays
        Me.lblHourValue.Text = strHour
        Me.lblMinValue.Text = strMin
        Me.lblSecValue.Text = strSec

        Me.txtPjName.Text = mObjTime.mPrpPjName
        ' Setting the numeric values fires num_ValueChanged, which writes the same values to the
        ' labels and sets Start's state; the picker then gets the stored stop time.
        numDays.Value = CInt(strDays)
        numHour.Value = CInt(strHour)
        numMin.Value = CInt(strMin)
        numSec.Value = CInt(strSec)
        dtpLastTime.Value = mObjTime.mPrpStopDateTime

        ' A loaded scheme starts immediately.
        Call mPrStartTimer()
    End Sub
#End Region

#Region "mPrLoadConfig 加载配置文件"
    ''' <summary>
    ''' 加载配置文件
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub mPrLoadConfig()

        '从文件中读取配置项并初始化摸个结构对象，该结构对象包括一些配置项,并初始化计时控件的间隔时间
        Me.ctlTimer.Interval = clsCnsts.CONST_INTERVAL
        ' Both timers use one interval constant.
        Me.ctlNowTimer.Interval = clsCnsts.CONST_INTERVAL
        ' Fills mObjConfigFileStruct in place; the sound path it holds is set on mObjSound before
        ' the music is loaded.
        clsConfigFile.mFnReadConfig(mObjConfigFileStruct)    '从文件中读取配置项并初始化摸个结构对象，该结构对象包括一些配置项

        clsChkRegKey.mPraChkKey()                              '检查并设置注册表中是否有该软件的键值对

        'init Music file path
        Me.mObjSound.mPrpMusicFilePath = mObjConfigFileStruct.mPrpSoundFilePath    '读取配置中报时的路径

        'load music
        Me.mObjSound.mPrLoadMusic()                                         '加载声音

    End Sub
#End Region

#Region "mPrPlaySound 报时"
    ''' <summary>
    ''' 报时
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub mPrPlaySound(ByVal aEnmSoundMode As clsPlaySound.enmSoundMode)

        Dim dteNow As Date

        ' Remaining-time mode disables its three controls and passes the label values;
        ' ctlTimer_Tick enables them again when the thread stops.
        If aEnmSoundMode = clsPlaySound.enmSoundMode.TIME_LEFT Then
            btmSound.Enabled = False                        '不允许按报时
            tsSound.Enabled = False
            Sound_ToolStripMenuItem.Enabled = False

            mObjSound.mPrpDays = CInt(lblDaysValue.Text)        '天,小时,分,秒 均传给声音过程
            mObjSound.mPrpHours = CInt(lblHourValue.Text)
            mObjSound.mPrpMins = CInt(lblMinValue.Text)
            mObjSound.mPrpSecs = CInt(lblSecValue.Text)
        ElseIf aEnmSoundMode = clsPlaySound.enmSoundMode.NOW_WITH_YEAR Then
            ' Date.Now is read once so every field comes from one instant, e.g. no minute from
            ' 10:59 paired with seconds from 11:00.
            dteNow = Date.Now
            ' ctlNowTimer_Tick enables tsNowTime again once no current-time thread runs.
            tsNowTime.Enabled = False                       '不允许按报时

            mObjSound.mPrpYear = dteNow.Year
            mObjSound.mPrpMonth = dteNow.Month
            mObjSound.mPrpDate = dteNow.Day
            mObjSound.mPrpHours = dteNow.Hour
            mObjSound.mPrpMins = dteNow.Minute
            mObjSound.mPrpSecs = dteNow.Second
        ElseIf aEnmSoundMode = clsPlaySound.enmSoundMode.NOW Then
            dteNow = Date.Now
            tsNowTime.Enabled = False                       '不允许按报时

            ' Without the year, only hour, minute and second are set; year, month and date are not
            ' assigned in this branch.
            mObjSound.mPrpHours = dteNow.Hour
            mObjSound.mPrpMins = dteNow.Minute
            mObjSound.mPrpSecs = dteNow.Second
        End If

        ' The announcement uses the chosen mode and the values just assigned.
        mObjSound.mPrPlayTimeSound(aEnmSoundMode)

    End Sub
#End Region

#Region "mPrCheckFForm 检查浮动窗菜单项"
    ''' <summary>
    ''' 检查浮动窗菜单项
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub mPrCheckFForm()

        ' Checked state, text and tooltips all follow whether the float window currently exists.
        If Not frmFloatScr.Created Then                   '浮动窗Created属性为False ，则说明浮动窗尚未打开
            Me.tsFoaltForm.Checked = False
            Me.OpenFForm_ToolStripMenuItem.Checked = False
            Me.OpenFForm_ToolStripMenuItem.Text = clsCnsts.CONST_OPEN_FFORM
            Me.tsFoaltForm.ToolTipText = clsCnsts.CONST_OPEN_FFORM
            Me.OpenFForm_ToolStripMenuItem.ToolTipText = clsCnsts.CONST_OPEN_FFORM
        Else                                            '浮动窗Created属性为True ，则说明浮动窗已打开
            Me.tsFoaltForm.Checked = True
            Me.OpenFForm_ToolStripMenuItem.Checked = True
            Me.OpenFForm_ToolStripMenuItem.Text = clsCnsts.CONST_CLOSE_FFORM
            Me.tsFoaltForm.ToolTipText = clsCnsts.CONST_CLOSE_FFORM
            Me.OpenFForm_ToolStripMenuItem.ToolTipText = clsCnsts.CONST_CLOSE_FFORM
        End If

    End Sub
#End Region

#Region "设置最后时间控件 在值发生变化时的行为"
    ''' <summary>
    ''' 设置最后时间控件 在值发生变化时的行为
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub mPrRunOnDtp()
        ' Nothing happens unless the picker is enabled.
        If Me.dtpLastTime.Enabled Then        '如果设定时间控制有效时,该事件才生效!
            ' A future target sets start to now and stop to the target, e.g. now 10:00 and target
            ' 12:30 show 0 days 2 hours 30 minutes 0 seconds; a past or current target sets both
            ' to now, so the labels show zero and Start is disabled.
            If Me.dtpLastTime.Value > Now Then
                mObjTime.mPrpPjName = Me.txtPjName.Text     '设置方案名为文本值
                mObjTime.mPrpStartDateTime = Now            '设置现在时间为开始时间
                mObjTime.mPrpStopDateTime = dtpLastTime.Value '设置设定值为结束
                Me.btmStart.Enabled = True                  '开始按钮,菜单都可用
                Me.Start_ToolStripMenuItem.Enabled = True
            Else
                mObjTime.mPrpStartDateTime = Now
                mObjTime.mPrpStopDateTime = Now
                Me.btmStart.Enabled = False
                Me.Start_ToolStripMenuItem.Enabled = False
            End If

            '即是选择相减为0时,在命令按钮上显示当前时间
            mObjTime.mPrCalDisplayDateTime(Me.lblDaysValue.Text, Me.lblHourValue.Text, Me.lblMinValue.Text, Me.lblSecValue.Text) '把值赋给c计时时间显示
        End If

    End Sub
#End Region

#Region "mPrCheckPanels 检查panel的可用状态"
    ''' <summary>
    ''' 检查panel的可用状态
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub mPrCheckPanels()

        ' Exactly one panel is enabled when exactly one option is checked; btmStart_Click picks
        ' the mode by which panel is enabled.
        If Me.chkLeftCtl.Checked = True And Me.chkLastCtl.Checked = False Then         '选择左时间scaleMode控件,没有选择右时间scaleMode控件
            Me.pnlLeftCtl.Enabled = True                                               '剩余时间sacleMode可用
            Me.pnlLastCtl.Enabled = False                                              '设置时间scaleMode控件 不可用                                      

        ElseIf Me.chkLeftCtl.Checked = False And Me.chkLastCtl.Checked = True Then     '选择右时间scaleMode控件,没有选择左时间scaleMode控件
            Me.pnlLeftCtl.Enabled = False                                              '剩余时间sacleMode不可用
            Me.pnlLastCtl.Enabled = True                                               '设置时间scaleMode控件 可用          

        End If
    End Sub
#End Region

    '------------------------------------------------------私有属性和字段-File------------------------------------------
#End Region

End Class
