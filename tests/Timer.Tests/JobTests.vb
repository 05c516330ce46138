''' <summary>
''' End-to-end checks of the countdown program, made by driving its windows through their controls
''' and then reading labels, timer state, played clips and the files written beside the program.
''' Every test starts from ProgramTest's clean folder and Run key, and opens the main window with
''' StartMain. Any click that opens a modal dialog is wrapped in Answering, whose answer closes the
''' dialog. Time-dependent values are checked as ranges because the countdown keeps ticking while
''' Pump runs. Sound is observed through Clips, which records clip names, and WaitSilent, which
''' waits for the announcement threads to finish.
''' </summary>
Public Class JobTests
    Inherits ProgramTest

    <Fact>
    Public Sub Job01_Start_ShowsWindowReadsConfigAndClock()
        ' Written before StartMain so the window opens with a named skin, and config.ini already
        ' exists when the window starts.
        clsConfigFile.mFnWriteSkinName("Default")
        Dim frm = StartMain()
        Pump(300)
        Assert.Equal("倒计时器", frm.Text)
        ' The status clock must show the full date and time down to seconds, with a four-digit
        ' year and two-digit fields.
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
        ' After 300 ms of a 3 second countdown the label may read 2, or 1 if a tick has already
        ' fallen due; the range accepts either.
        Assert.InRange(CInt(frm.lblSecValue.Text), 1, 2)
        Assert.Equal("倒计时器 - 默认", frm.Text)
        ' The tray tooltip is built from the label read after the same pump, so the two must agree
        ' on the seconds.
        Assert.Equal("剩余时间:0天0小时0分" & frm.lblSecValue.Text & "秒", frm.ctlNotifyIcon.Text)
        Assert.EndsWith("%", frm.lblProgress.Text)
        ' Start becomes enabled again only once the countdown has ended and reset; PumpUntil gives
        ' it up to 10 seconds.
        PumpUntil(Function() frm.btmStart.Enabled)
        ' The chain goes from the form's clsPlaySound to its WindowsMediaPlayer to the SoundPlayer
        ' inside controls. That player's SoundLocation keeps the last URL passed to play(), so it
        ' shows music.wav was requested even if it could not be played.
        Dim lObjMusic = DirectCast(Field(DirectCast(Field(Field(frm, "mObjSound"), "mObjMediaPlayer"), WMPLib.WindowsMediaPlayer).controls, "mObjSound"), Media.SoundPlayer)
        Assert.EndsWith("music.wav", lObjMusic.SoundLocation)
        Assert.False(frm.ctlTimer.Enabled)
        ' After the end the labels show the set duration again, and the title loses the plan-name
        ' suffix.
        Assert.Equal("3", frm.lblSecValue.Text)
        Assert.Equal("倒计时器", frm.Text)
    End Sub

    <Fact>
    Public Sub Job03_TargetTimeCountdown_RunsToTheChosenTime()
        Dim frm = StartMain()
        frm.chkLastCtl.Checked = True
        ' The target is 2 minutes 30 seconds ahead, so Start should turn it into a duration whose
        ' minute spinner reads 2.
        frm.dtpLastTime.Value = Now.AddMinutes(2).AddSeconds(30)
        ' Choosing a target time alone must enable Start, with no duration spinner set.
        Assert.True(frm.btmStart.Enabled)
        frm.btmStart.PerformClick()
        Assert.True(frm.ctlTimer.Enabled)
        Assert.Equal(2D, frm.numMin.Value)
        Pump(300)
        Assert.Equal("2", frm.lblMinValue.Text)
        ' The seconds range leaves room for the time that passes between setting the target and
        ' starting, plus the 300 ms pump.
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
        ' One minute less roughly 300 ms of running shows a value in the fifties.
        Assert.InRange(lIntHeld, 50, 59)
        ' 1300 ms covers at least one tick interval, so an unchanged value proves the pause froze
        ' the count.
        Pump(1300)
        Assert.Equal(lIntHeld, CInt(frm.lblSecValue.Text))
        ' Resuming through the menu item must flip the same state as the button, so the button
        ' text returns to its pause wording.
        frm.Pause_ToolStripMenuItem.PerformClick()
        Assert.Equal("暂停(&P)", frm.btmPause.Text)
        Pump(300)
        ' Within 300 ms of resuming, the count is expected to move on by one or two seconds.
        Assert.InRange(CInt(frm.lblSecValue.Text), lIntHeld - 2, lIntHeld - 1)
        Assert.True(frm.ctlTimer.Enabled)
    End Sub

    <Fact>
    Public Sub Job05_Stop_ShowsTheSetDurationAgain()
        Dim frm = StartMain()
        frm.numMin.Value = 1
        frm.btmStart.PerformClick()
        Pump(300)
        ' One minute less a moment leaves 59 seconds, so the minute label already reads 0.
        Assert.Equal("0", frm.lblMinValue.Text)
        frm.Stop_ToolStripMenuItem.PerformClick()
        Assert.False(frm.ctlTimer.Enabled)
        ' Stop restores the set duration in the four labels: days, hours, minutes, seconds.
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
        ' The file is chosen with a "/" path and read back below with a "\" path; Kernel32 turns
        ' "\" into the platform separator, so both name the same file.
        Answering(ChooseFile(Dir & "/exam.timer"), Sub() frm.btmSaveAs.PerformClick())
        Dim lObjPlan As New clsCalDateTime
        Assert.True(clsConfigFile.mFnOpenAsPj(lObjPlan, Dir & "\exam.timer"))
        Assert.Equal("考试", lObjPlan.mPrpPjName)
        ' 90 minutes is 5400 seconds; 5399 is also accepted in case the term loses a second to
        ' timing.
        Assert.InRange(lObjPlan.mPrpTerm, 5399, 5400)
        ' The saved start and stop times must differ by exactly the set 1 hour 30 minutes.
        Assert.Equal(TimeSpan.FromMinutes(90), lObjPlan.mPrpStopDateTime - lObjPlan.mPrpStartDateTime)
    End Sub

    <Fact>
    Public Sub Job07_OpenPlan_LoadsAndStarts_AndAPassedPlanSaysTimeIsUp()
        Dim lObjPlan As New clsCalDateTime With {.mPrpPjName = "复习", .mPrpStartDateTime = Now}
        ' The stop time is two hours on, so once a moment has passed the opened plan shows 1 in
        ' the hour label.
        lObjPlan.mPrCalStopDateTime(0, 2, 0, 0)
        lObjPlan.mPrnGetTerm()
        clsConfigFile.mFnSaveAsPj("复习", lObjPlan, Dir & "\review.timer")
        Dim frm = StartMain()
        Answering(ChooseFile(Dir & "/review.timer"), Sub() frm.tsOpenAs.PerformClick())
        Assert.Equal("复习", frm.txtPjName.Text)
        Assert.Equal("1", frm.lblHourValue.Text)
        Assert.True(frm.ctlTimer.Enabled)

        frm.btmStop.PerformClick()
        ' The saved plan is moved into the past so that opening it must report that the time is up
        ' instead of starting.
        lObjPlan.mPrpStopDateTime = Now.AddMinutes(-1)
        clsConfigFile.mFnSaveAsPj("复习", lObjPlan, Dir & "\review.timer")
        ' Both answers see every dialog. The outer one handles only dialogs that are not common
        ' dialogs, here the message box, and records it. The inner ChooseFile skips anything but a
        ' file dialog.
        Dim lObjSeen = Answering(Sub(f) If CommonDialogOf(f) Is Nothing Then f.DialogResult = DialogResult.OK,
                                 Sub() Answering(ChooseFile(Dir & "/review.timer"), Sub() frm.OpenAs_ToolStripMenuItem.PerformClick()))
        Assert.Equal({"提示|时间已到！"}, lObjSeen)
        Assert.False(frm.ctlTimer.Enabled)

        frm.txtPjName.Text = "不变"
        ' Cancelling the file dialog must show no message and leave the name box untouched.
        Assert.Empty(Answering(Sub(f) f.DialogResult = DialogResult.Cancel, Sub() frm.tsOpenAs.PerformClick()))
        Assert.Equal("不变", frm.txtPjName.Text)
    End Sub

    <Fact>
    Public Sub Job08_OpenLast_LoadsDefaultTimerWrittenByStartAndTheNameBox()
        Dim frm = StartMain()
        frm.txtPjName.Text = "上次"
        frm.numMin.Value = 5
        frm.btmStart.PerformClick()
        ' Start alone must write the plan, with its name, to default.timer.
        Assert.Contains("PjName=上次", Ini(Dir & "/default.timer"))
        frm.tsReset.PerformClick()
        frm.txtPjName.Text = "改名"
        ' No real focus change happens in the test, so OnLostFocus is invoked directly; leaving
        ' the name box is expected to rewrite the name in default.timer.
        Invoke(frm.txtPjName, "OnLostFocus", EventArgs.Empty)
        Assert.Contains("PjName=改名", Ini(Dir & "/default.timer"))
        frm.tspOpen.PerformClick()
        Assert.Equal("改名", frm.txtPjName.Text)
        ' The plan saved at Start was 5 minutes long, and some time has passed since, so reopening
        ' it shows 4.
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
        ' After a reset no duration is set, so Start stays disabled until a value is entered.
        Assert.False(frm.btmStart.Enabled)
        Assert.True(frm.chkLeftCtl.Enabled)
    End Sub
    <Fact>
    Public Sub Job10_AnnounceRemainingTime_OnRequestAndAtMilestones()
        Dim frm = StartMain()
        Dim lObjSound = DirectCast(Field(frm, "mObjSound"), clsPlaySound)
        ' Clips is hooked before any announcement so that it records every clip from the first.
        Dim lObjClips = Clips(lObjSound)
        frm.numMin.Value = 2
        frm.numSec.Value = 30
        frm.btmStart.PerformClick()
        Pump(300)
        frm.btmSound.PerformClick()
        ' The tray item stays disabled while the announcement thread runs; it is checked again
        ' after WaitSilent.
        Assert.False(frm.tsSound.Enabled)
        WaitSilent(lObjSound)
        PumpUntil(Function() frm.tsSound.Enabled)
        ' About 2 minutes 29 seconds remain, so the clips begin LeftTime, 2, Min and end with the
        ' Sec unit.
        Assert.Equal({"LeftTime", "2", "Min"}, lObjClips.Take(3))
        Assert.Equal("Sec", lObjClips.Last())
        Assert.True(frm.btmSound.Enabled)
        frm.tsReset.PerformClick()

        clsConfigFile.mFnWriteConfig(New clsConfigStruct With {.mPrpOnClock = True, .mPrpSoundFilePath = ""})
        ' Opening and closing the settings dialog makes the window pick up the config just
        ' written, which turns on milestone announcements.
        Answering(Sub(f) f.Close(), Sub() frm.tsSetting.PerformClick())
        frm.numSec.Value = 12
        lObjClips.Clear()
        frm.btmStart.PerformClick()
        PumpUntil(Function() lObjClips.Count >= 3)
        WaitSilent(lObjSound)
        ' A 12 second countdown reaches the 10 second milestone first, so its announcement is
        ' LeftTime, 10, Sec.
        Assert.Equal({"LeftTime", "10", "Sec"}, lObjClips.Take(3))
    End Sub

    <Fact>
    Public Sub Job11_AnnounceCurrentTime_WithAndWithoutTheDate()
        Dim frm = StartMain()
        Dim lObjSound = DirectCast(Field(frm, "mObjSound"), clsPlaySound)
        Dim lObjClips = Clips(lObjSound)
        frm.tsNowTime.PerformClick()
        Assert.False(frm.tsNowTime.Enabled)
        WaitSilent(lObjSound)
        PumpUntil(Function() frm.tsNowTime.Enabled)
        Assert.Equal("Now", lObjClips.First())
        Assert.Contains("Oclock", lObjClips)
        ' Without the date option the announcement starts at Now, names the hour with Oclock and
        ' speaks no year.
        Assert.DoesNotContain("Year", lObjClips)

        clsConfigFile.mFnWriteConfig(New clsConfigStruct With {.mPrpOnClockWithYear = True, .mPrpSoundFilePath = ""})
        Answering(Sub(f) f.Close(), Sub() frm.tsSetting.PerformClick())
        lObjClips.Clear()
        frm.tsNowTime.PerformClick()
        WaitSilent(lObjSound)
        ' Each digit of the year is its own clip, so a four-digit year makes Take(6) cover Now,
        ' the four digits and Year.
        Assert.Equal({"Now"}.Concat(Now.Year.ToString().Select(Function(c) c.ToString())).Concat({"Year"}), lObjClips.Take(6))
        Assert.Contains("Date", lObjClips)
    End Sub

    <Fact>
    Public Sub Job12_FloatingWindow_ShowsSkinAndTime_DragsLocksAnnouncesCloses()
        Dim frm = StartMain()
        frm.tsFoaltForm.PerformClick()
        Dim lObjFloat = Forms.frmFloatScr
        Pump(300)
        Assert.True(lObjFloat.Created)
        Assert.True(frm.tsFoaltForm.Checked)
        ' The expected size and label position are those the floating window takes from the
        ' Default skin.
        Assert.Equal(New Size(360, 64), lObjFloat.Size)
        Assert.Equal(New Point(79, 39), lObjFloat.lblTimeValue.Location)
        Assert.StartsWith("现在时间:" & Now.ToString("yyyy-MM-dd"), lObjFloat.lblTimeValue.Text)
        frm.numMin.Value = 3
        frm.btmStart.PerformClick()
        Pump(300)
        Assert.StartsWith("剩余时间:0天0小时2分", lObjFloat.lblTimeValue.Text)

        ' The target is worked out before the drag: the form's client point (60,45) on screen,
        ' less the grab point (10,5). For example, a client origin at screen (100,200) gives
        ' (150,240).
        Dim lObjTo As Point = lObjFloat.PointToScreen(New Point(60, 45))
        lObjTo.Offset(-10, -5)
        Invoke(lObjFloat.lblTitle, "OnMouseDown", Mouse(10, 5))
        Invoke(lObjFloat.lblTitle, "OnMouseMove", Mouse(60, 45))
        Invoke(lObjFloat.lblTitle, "OnMouseUp", Mouse(60, 45))
        Assert.Equal(lObjTo, lObjFloat.Location)
        ' Releasing the mouse must store the new position in config.ini as "X,Y".
        Assert.Contains("FloatFormLocation=" & lObjTo.X & "," & lObjTo.Y, Ini(Dir & "/config.ini"))

        Invoke(lObjFloat.chkLockForm, "OnClick", EventArgs.Empty)
        Assert.True(lObjFloat.TopMost)
        ' Once locked, the window stays on top and a drag on its body must no longer move it.
        Invoke(lObjFloat, "OnMouseDown", Mouse(1, 1))
        Invoke(lObjFloat, "OnMouseMove", Mouse(90, 90))
        Assert.Equal(lObjTo, lObjFloat.Location)

        ' The floating window has its own clsPlaySound, so its clips are recorded separately from
        ' the main window's.
        Dim lObjSound = DirectCast(Field(lObjFloat, "mObjSound"), clsPlaySound)
        Dim lObjClips = Clips(lObjSound)
        Invoke(lObjFloat.lblTimeValue, "OnClick", EventArgs.Empty)
        WaitSilent(lObjSound)
        Assert.Equal({"LeftTime", "2", "Min"}, lObjClips.Take(3))
        frm.btmPause.PerformClick()
        Invoke(lObjFloat.lblTimeValue, "OnClick", EventArgs.Empty)
        WaitSilent(lObjSound)
        Pump(300)
        ' After an announcement made while paused, the time label must become clickable again.
        Assert.True(lObjFloat.lblTimeValue.Enabled)

        frm.Hide()
        lObjFloat.ShowMain_ToolStripMenuItem.PerformClick()
        Assert.True(frm.Visible)
        Invoke(lObjFloat.lblClose, "OnClick", EventArgs.Empty)
        Assert.False(lObjFloat.Created)
        ' Closing the floating window must keep its locked state in config.ini.
        Assert.Contains("FloatFormLock=1", Ini(Dir & "/config.ini"))
        ' The main window is refreshed before its menu's checked state is read.
        frm.Refresh()
        Assert.False(frm.tsFoaltForm.Checked)

        frm.OpenFForm_ToolStripMenuItem.PerformClick()
        Assert.True(Forms.frmFloatScr.TopMost)
        ' Reopening from the tray must restore the saved lock and position.
        Assert.Equal(lObjTo, Forms.frmFloatScr.Location)
        Forms.frmFloatScr.Exit_ToolStripMenuItem.PerformClick()
        ' Exit on the floating window must end the program by disposing the main window.
        Assert.True(frm.IsDisposed)
    End Sub

    <Fact>
    Public Sub Job13_SettingsDialog_ApplyBrowseOkWriteConfigAndRunKey()
        Dim frm = StartMain()
        Dim lObjApply As New List(Of Boolean)
        Answering(Sub(f)
                      If TypeOf f IsNot frmSetting Then Exit Sub
                      Dim lObjSetting = DirectCast(f, frmSetting)
                      lObjApply.Add(lObjSetting.btmApply.Enabled)
                      lObjSetting.chkSoundEnabled.Checked = True
                      lObjSetting.chkLoadSystemUp.Checked = True
                      lObjApply.Add(lObjSetting.btmApply.Enabled)
                      lObjSetting.btmApply.PerformClick()
                      lObjApply.Add(lObjSetting.btmApply.Enabled)
                      ' Browse opens a file dialog from inside the settings dialog, so it needs
                      ' its own nested Answering.
                      Answering(ChooseFile(Dir & "/Sound/0.wav"), Sub() lObjSetting.btmBrowse.PerformClick())
                      lObjSetting.btmOK.PerformClick()
                  End Sub, Sub() frm.tsSetting.PerformClick())
        ' Apply starts disabled, is enabled by a change, and is disabled again once applied.
        Assert.Equal({False, True, False}, lObjApply)
        Dim lStrConfig = Ini(Dir & "/config.ini")
        ' The sound checkbox is expected to be stored under the OnClock key.
        Assert.Contains("OnClock=1", lStrConfig)
        Assert.Contains("SystemLoad=1", lStrConfig)
        Assert.Contains("SoundFilePath=" & Dir & "/Sound/0.wav", lStrConfig)
        ' Checking start with the system must put the program's path under the value Timer in the
        ' Run key.
        Assert.Equal(Application.ExecutablePath, Microsoft.Win32.Registry.CurrentUser.OpenSubKey(clsCnsts.CONST_RUN_AT_STARTUP_KEY).GetValue("Timer"))
    End Sub

    <Fact>
    Public Sub Job14_StartupOptions_RunLastMinimisedWithFloatingWindowAndCloseToTray()
        clsConfigFile.mFnWriteConfig(New clsConfigStruct With {.mPrpRunLast = True, .mPrpLoadMin = True, .mPrpFFormOn = True, .mPrpCloseMin = True, .mPrpSoundFilePath = ""})
        Dim lObjPlan As New clsCalDateTime With {.mPrpPjName = "上次", .mPrpStartDateTime = Now}
        lObjPlan.mPrCalStopDateTime(0, 0, 10, 0)
        ' A ten-minute plan saved as the last one, so running the last plan at start-up begins a
        ' countdown.
        clsConfigFile.mPrSaveToDefaultFile(lObjPlan)
        Dim frm = StartMain()
        Assert.Equal("上次", frm.txtPjName.Text)
        Assert.True(frm.ctlTimer.Enabled)
        Assert.True(Forms.frmFloatScr.Created)
        Assert.False(frm.Visible)
        frm.Show()
        frm.Close()
        ' With close-to-tray set, Close must hide the window rather than dispose it.
        Assert.False(frm.IsDisposed)
        Assert.False(frm.Visible)
    End Sub

    <Fact>
    Public Sub Job15_SkinDialog_ChoosesWithOkOrDoubleClick_CancelKeeps_Deletes()
        FileIO.FileSystem.CopyDirectory(Dir & "/Skin/Default", Dir & "/Skin/Blue")
        ' Two copies of Default make three skins. The listing is compared after sorting, since the
        ' dialog's order is not assumed.
        FileIO.FileSystem.CopyDirectory(Dir & "/Skin/Default", Dir & "/Skin/Green")
        Dim frm = StartMain()
        Dim lObjListed As New List(Of String)
        Dim lFnSkin = Function(aAct As Action(Of frmSkinSetting)) As Action(Of Form)
                          Return Sub(f) aAct(DirectCast(f, frmSkinSetting))
                      End Function
        Answering(lFnSkin(Sub(s)
                              lObjListed.AddRange(s.lsbSkinName.Items.Cast(Of String))
                              s.lsbSkinName.SelectedItem = "Blue"
                              s.btmOK.PerformClick()
                          End Sub), Sub() frm.tsSetSkin.PerformClick())
        Assert.Equal({"Blue", "Default", "Green"}, lObjListed.OrderBy(Function(n) n))
        Assert.Contains("SkinName=Blue", Ini(Dir & "/config.ini"))
        Answering(lFnSkin(Sub(s)
                              s.lsbSkinName.SelectedItem = "Default"
                              s.btmCancel.PerformClick()
                          End Sub), Sub() frm.SetSkin_ToolStripMenuItem.PerformClick())
        ' Cancel must leave the skin chosen earlier in config.ini.
        Assert.Contains("SkinName=Blue", Ini(Dir & "/config.ini"))
        Answering(lFnSkin(Sub(s)
                              s.lsbSkinName.SelectedItem = "Green"
                              ' Deleting asks for confirmation while the skin dialog is itself
                              ' modal, hence the nested answer.
                              Answering(Sub(f) f.DialogResult = DialogResult.OK, Sub() s.btmDelete.PerformClick())
                              s.lsbSkinName.SelectedItem = "Green"
                              Invoke(s.lsbSkinName, "OnDoubleClick", EventArgs.Empty)
                          End Sub), Sub() frm.tsSetSkin.PerformClick())
        Assert.False(IO.Directory.Exists(Dir & "/Skin/Green"))
        ' Green is gone when the double-click comes, and SkinName must still read Blue.
        Assert.Contains("SkinName=Blue", Ini(Dir & "/config.ini"))
    End Sub
    <Fact>
    Public Sub Job16_SkinEditor_DragsColoursPicksTransparentLoadsAndSaves()
        Dim lObjEditor = Forms.frmSkinSetting
        lObjEditor.Show()
        lObjEditor.lsbSkinName.SelectedItem = "Default"
        lObjEditor.btmEdit.PerformClick()
        Assert.True(lObjEditor.pnlEditSpace.Visible)
        Assert.Equal("Default", lObjEditor.txtSkinName.Text)
        Assert.Equal(New Point(62, 16), lObjEditor.lblTitle.Location)
        ' Save stays disabled until something in the editor changes.
        Assert.False(lObjEditor.btmSave.Enabled)

        Invoke(lObjEditor.lblTitle, "OnMouseDown", Mouse(3, 3))
        Invoke(lObjEditor.lblTitle, "OnMouseMove", Mouse(43, 23))
        Invoke(lObjEditor.lblTitle, "OnMouseUp", Mouse(43, 23))
        ' Dragging the title by (40,20) must move it and enable Save.
        Assert.NotEqual(New Point(62, 16), lObjEditor.lblTitle.Location)
        Assert.True(lObjEditor.btmSave.Enabled)

        Answering(Sub(f)
                      DirectCast(CommonDialogOf(f), ColorDialog).Color = Color.Blue
                      f.DialogResult = DialogResult.OK
                  End Sub, Sub() Invoke(lObjEditor.lblClose, "OnDoubleClick", EventArgs.Empty))
        Assert.Equal(Color.Blue.ToArgb(), lObjEditor.lblClose.ForeColor.ToArgb())

        ' Double-clicking the panel enters picking mode, in which the title is hidden and the
        ' cursor changes.
        Invoke(lObjEditor.pnlEditSpace, "OnDoubleClick", EventArgs.Empty)
        Assert.False(lObjEditor.lblTitle.Visible)
        Assert.NotEqual(Cursors.Default, lObjEditor.pnlEditSpace.Cursor)
        Invoke(lObjEditor.pnlEditSpace, "OnMouseMove", Mouse(5, 5))
        Invoke(lObjEditor.pnlEditSpace, "OnClick", Mouse(5, 5))
        Assert.True(lObjEditor.lblTitle.Visible)
        ' A left click at (5,5) is expected to take this colour as the transparent colour and
        ' leave picking mode.
        Assert.Equal(Color.FromArgb(245, 222, 179).ToArgb(), lObjEditor.pnlTransparentColor.BackColor.ToArgb())
        Invoke(lObjEditor.pnlEditSpace, "OnClick", Mouse(5, 5, MouseButtons.Right))
        ' A right click after picking must not change the transparent colour.
        Assert.Equal(Color.FromArgb(245, 222, 179).ToArgb(), lObjEditor.pnlTransparentColor.BackColor.ToArgb())

        lObjEditor.txtSkinName.Text = "Mine"
        ' Saving asks for confirmation, which the answer accepts.
        Answering(Sub(f) f.DialogResult = DialogResult.OK, Sub() lObjEditor.btmSave.PerformClick())
        Dim lObjSaved As New clsConfigSkinStruct With {.mPrpSkinName = "Mine"}
        ' Reading the skin back proves the image, close colour, transparent colour and title
        ' position were all written under Mine.
        Assert.True(clsConfigFile.mFnReadSkinConfig(lObjSaved))
        Assert.True(IO.File.Exists(Dir & "/Skin/Mine/skin.png"))
        Assert.Equal(Color.Blue.ToArgb(), lObjSaved.mPrpCloseBtmColor.ToArgb())
        Assert.Equal(Color.FromArgb(245, 222, 179).ToArgb(), lObjSaved.mPrpTransparentColor.ToArgb())
        Assert.Equal(lObjEditor.lblTitle.Location, lObjSaved.mPrpTitleLocation)
        Assert.Equal("Mine", lObjEditor.lsbSkinName.SelectedItem)

        Using lObjImage As New Bitmap(200, 50)
            lObjImage.Save(Dir & "/new.png", Imaging.ImageFormat.Png)
        End Using
        Answering(ChooseFile(Dir & "/new.png"), Sub() lObjEditor.btmLoad.PerformClick())
        ' Loading a new image must clear the name, reset the title colour to black and size the
        ' panel to the image.
        Assert.Equal("", lObjEditor.txtSkinName.Text)
        Assert.Equal(Color.Black, lObjEditor.lblTitle.ForeColor)
        Assert.Equal(New Size(200, 50), lObjEditor.pnlEditSpace.Size)
        lObjEditor.txtSkinName.Text = "Mine"
        ' Saving again over Mine must replace its image with the new 200 by 50 one.
        Answering(Sub(f) f.DialogResult = DialogResult.OK, Sub() lObjEditor.btmSave.PerformClick())
        Using lObjSkin = Image.FromFile(Dir & "/Skin/Mine/skin.png")
            Assert.Equal(New Size(200, 50), lObjSkin.Size)
        End Using
    End Sub

    <Fact>
    Public Sub Job17_Tray_HiddenWindowRestores_ExitQuits()
        ' Without a window manager nothing minimises a window here: start-up minimised hides it.
        clsConfigFile.mFnWriteConfig(New clsConfigStruct With {.mPrpLoadMin = True, .mPrpSoundFilePath = ""})
        Dim frm = StartMain()
        Assert.False(frm.Visible)
        ' The tray-only start also removes the window from the taskbar.
        Assert.False(frm.ShowInTaskbar)
        Invoke(frm.ctlNotifyIcon, "OnDoubleClick", EventArgs.Empty)
        Assert.True(frm.Visible)
        Assert.Equal(FormWindowState.Normal, frm.WindowState)
        frm.Hide()
        frm.Display_ToolStripMenuItem.PerformClick()
        Assert.True(frm.Visible)
        ' Display from the tray menu must return the window to the taskbar.
        Assert.True(frm.ShowInTaskbar)
        Invoke(frm.ctlNotifyIcon, "OnMouseClick", Mouse(1, 1))
        Dim lBlnIconGone = False
        ' The tray icon is watched for disposal, since leaving it alive would keep it in the tray
        ' after exit.
        AddHandler frm.ctlNotifyIcon.Disposed, Sub() lBlnIconGone = True
        frm.Exit_ToolStripMenuItem.PerformClick()
        Assert.True(frm.IsDisposed)
        Assert.True(lBlnIconGone)
    End Sub

    <Fact>
    Public Sub Job18_About_ShowsTheDialogWithTheTrayMenuLocked()
        Dim frm = StartMain()
        Dim lObjShown As New List(Of Boolean)
        Answering(Sub(f)
                      ' The answer records whether the tray menu is disabled while the About
                      ' dialog is open.
                      lObjShown.Add(TypeOf f Is dalgAbout AndAlso Not frm.ctlContextMenuStrip.Enabled)
                      DirectCast(f, dalgAbout).OK_Button.PerformClick()
                  End Sub, Sub() frm.tsAbout.PerformClick())
        Assert.Equal({True}, lObjShown)
        ' The tray menu must be enabled again once About closes.
        Assert.True(frm.ctlContextMenuStrip.Enabled)
    End Sub

    <Fact>
    Public Sub Job19_SessionEnd_ClosesEvenWhenClosingToTheTray()
        clsConfigFile.mFnWriteConfig(New clsConfigStruct With {.mPrpCloseMin = True, .mPrpSoundFilePath = ""})
        Dim frm = StartMain()
        frm.Close()
        ' With close-to-tray set, a plain Close only hides the window.
        Assert.False(frm.IsDisposed)
        ' WM_QUERYENDSESSION, sent when the session ends, must close the window even though
        ' close-to-tray is set.
        Invoke(frm, "WndProc", Message.Create(frm.Handle, &H11, IntPtr.Zero, IntPtr.Zero))
        Assert.True(frm.IsDisposed)
    End Sub
End Class
