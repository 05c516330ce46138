Public Class JobTests
    Inherits ProgramTest

    <Fact>
    Public Sub Job01_Start_ShowsWindowReadsConfigAndClock()
        clsConfigFile.mFnWriteSkinName("Default")
        Dim frm = StartMain()
        Pump(300)
        Assert.Equal("倒计时器", frm.Text)
        Assert.Matches("^\d{4}-\d\d-\d\d \d\d:\d\d:\d\d$", frm.tsNowTime.Text)
        Assert.Contains("SystemLoad=0", Ini(Dir & "/config.ini"))
    End Sub

    <Fact>
    Public Sub Job02_RemainingTimeCountdown_CountsDownPlaysMusicAndResets()
        Dim frm = StartMain()
        frm.numSec.Value = 3
        frm.btmStart.PerformClick()
        Assert.False(frm.btmStart.Enabled)
        Pump(300)
        Assert.InRange(CInt(frm.lblSecValue.Text), 1, 2)
        Assert.Equal("倒计时器 - 默认", frm.Text)
        Assert.Equal("剩余时间:0天0小时0分" & frm.lblSecValue.Text & "秒", frm.ctlNotifyIcon.Text)
        Assert.EndsWith("%", frm.lblProgress.Text)
        PumpUntil(Function() frm.btmStart.Enabled)
        Dim lObjMusic = DirectCast(Field(DirectCast(Field(Field(frm, "mObjSound"), "mObjMediaPlayer"), WMPLib.WindowsMediaPlayer).controls, "mObjSound"), Media.SoundPlayer)
        Assert.EndsWith("music.wav", lObjMusic.SoundLocation)
        Assert.False(frm.ctlTimer.Enabled)
        Assert.Equal("3", frm.lblSecValue.Text)
        Assert.Equal("倒计时器", frm.Text)
    End Sub

    <Fact>
    Public Sub Job03_TargetTimeCountdown_RunsToTheChosenTime()
        Dim frm = StartMain()
        frm.chkLastCtl.Checked = True
        frm.dtpLastTime.Value = Now.AddMinutes(2).AddSeconds(30)
        Assert.True(frm.btmStart.Enabled)
        frm.btmStart.PerformClick()
        Assert.True(frm.ctlTimer.Enabled)
        Assert.Equal(2D, frm.numMin.Value)
        Pump(300)
        Assert.Equal("2", frm.lblMinValue.Text)
        Assert.InRange(CInt(frm.lblSecValue.Text), 28, 30)
    End Sub

    <Fact>
    Public Sub Job04_PauseAndResume_HoldTheRemainingTime()
        Dim frm = StartMain()
        frm.numMin.Value = 1
        frm.btmStart.PerformClick()
        Pump(300)
        frm.btmPause.PerformClick()
        Assert.Equal("恢复(&P)", frm.btmPause.Text)
        Dim lIntHeld = CInt(frm.lblSecValue.Text)
        Assert.InRange(lIntHeld, 50, 59)
        Pump(1300)
        Assert.Equal(lIntHeld, CInt(frm.lblSecValue.Text))
        frm.Pause_ToolStripMenuItem.PerformClick()
        Assert.Equal("暂停(&P)", frm.btmPause.Text)
        Pump(300)
        Assert.InRange(CInt(frm.lblSecValue.Text), lIntHeld - 1, lIntHeld)
        Assert.True(frm.ctlTimer.Enabled)
    End Sub

    <Fact>
    Public Sub Job05_Stop_ShowsTheSetDurationAgain()
        Dim frm = StartMain()
        frm.numMin.Value = 1
        frm.btmStart.PerformClick()
        Pump(300)
        Assert.Equal("0", frm.lblMinValue.Text)
        frm.Stop_ToolStripMenuItem.PerformClick()
        Assert.False(frm.ctlTimer.Enabled)
        Assert.Equal({"0", "0", "1", "0"}, {frm.lblDaysValue.Text, frm.lblHourValue.Text, frm.lblMinValue.Text, frm.lblSecValue.Text})
        Assert.True(frm.btmStart.Enabled)
        Assert.False(frm.btmStop.Enabled)
    End Sub

    <Fact>
    Public Sub Job06_SaveAs_WritesTheTimerFile()
        Dim frm = StartMain()
        frm.txtPjName.Text = "考试"
        frm.numHour.Value = 1
        frm.numMin.Value = 30
        Answering(ChooseFile(Dir & "/exam.timer"), Sub() frm.btmSaveAs.PerformClick())
        Dim lObjPlan As New clsCalDateTime
        Assert.True(clsConfigFile.mFnOpenAsPj(lObjPlan, Dir & "\exam.timer"))
        Assert.Equal("考试", lObjPlan.mPrpPjName)
        Assert.InRange(lObjPlan.mPrpTerm, 5399, 5400)
        Assert.Equal(TimeSpan.FromMinutes(90), lObjPlan.mPrpStopDateTime - lObjPlan.mPrpStartDateTime)
    End Sub

    <Fact>
    Public Sub Job07_OpenPlan_LoadsAndStarts_AndAPassedPlanSaysTimeIsUp()
        Dim lObjPlan As New clsCalDateTime With {.mPrpPjName = "复习", .mPrpStartDateTime = Now}
        lObjPlan.mPrCalStopDateTime(0, 2, 0, 0)
        lObjPlan.mPrnGetTerm()
        clsConfigFile.mFnSaveAsPj("复习", lObjPlan, Dir & "\review.timer")
        Dim frm = StartMain()
        Answering(ChooseFile(Dir & "/review.timer"), Sub() frm.tsOpenAs.PerformClick())
        Assert.Equal("复习", frm.txtPjName.Text)
        Assert.Equal("1", frm.lblHourValue.Text)
        Assert.True(frm.ctlTimer.Enabled)

        frm.btmStop.PerformClick()
        lObjPlan.mPrpStopDateTime = Now.AddMinutes(-1)
        clsConfigFile.mFnSaveAsPj("复习", lObjPlan, Dir & "\review.timer")
        Dim lObjSeen = Answering(Sub(f) f.DialogResult = DialogResult.OK,
                                 Sub() Answering(ChooseFile(Dir & "/review.timer"), Sub() frm.OpenAs_ToolStripMenuItem.PerformClick()))
        Assert.Equal({"提示|时间已到！"}, lObjSeen)
        Assert.False(frm.ctlTimer.Enabled)
    End Sub

    <Fact>
    Public Sub Job08_OpenLast_LoadsDefaultTimerWrittenByStartAndTheNameBox()
        Dim frm = StartMain()
        frm.txtPjName.Text = "上次"
        frm.numMin.Value = 5
        frm.btmStart.PerformClick()
        Assert.Contains("PjName=上次", Ini(Dir & "/default.timer"))
        frm.tsReset.PerformClick()
        frm.txtPjName.Text = "改名"
        Invoke(frm.txtPjName, "OnLostFocus", EventArgs.Empty)
        Assert.Contains("PjName=改名", Ini(Dir & "/default.timer"))
        frm.tspOpen.PerformClick()
        Assert.Equal("改名", frm.txtPjName.Text)
        Assert.Equal("4", frm.lblMinValue.Text)
        Assert.True(frm.ctlTimer.Enabled)
    End Sub

    <Fact>
    Public Sub Job09_NewPlan_ResetsEverything()
        Dim frm = StartMain()
        frm.txtPjName.Text = "旧"
        frm.numHour.Value = 3
        frm.btmStart.PerformClick()
        frm.tsReset.PerformClick()
        Assert.False(frm.ctlTimer.Enabled)
        Assert.Equal("默认", frm.txtPjName.Text)
        Assert.Equal(0D, frm.numHour.Value)
        Assert.Equal("0", frm.lblHourValue.Text)
        Assert.False(frm.btmStart.Enabled)
        Assert.True(frm.chkLeftCtl.Enabled)
    End Sub
End Class
