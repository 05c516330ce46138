Imports System.IO

''' <summary>The rules that the jobs rest on, a class at a time.</summary>
Public Class CalDateTimeTests
    <Fact>
    Public Sub StopTime_AddsTheTermToTheStartOnAWholeSecond()
        ' The start carries half a second, but the expected stop is a whole second: 10:00:00.500
        ' plus 1 day, 2 hours, 3 minutes and 4 seconds gives 12:03:04 on the next day. The
        ' fraction is dropped, not rounded up.
        Dim lObjTime As New clsCalDateTime With {.mPrpStartDateTime = New DateTime(2026, 1, 1, 10, 0, 0, 500)}
        lObjTime.mPrCalStopDateTime(1, 2, 3, 4)
        Assert.Equal(New DateTime(2026, 1, 2, 12, 3, 4), lObjTime.mPrpStopDateTime)
    End Sub

    <Fact>
    Public Sub DisplayParts_AreTheRemainingSpan_AndZeroAfterTheStopTime()
        ' The extra half second covers the time between this line and the call. The seconds part
        ' still reads 4 whether the method truncates or rounds.
        Dim lObjTime As New clsCalDateTime With {.mPrpStopDateTime = Now.AddDays(1).AddHours(2).AddMinutes(3).AddSeconds(4.5)}
        Dim lStrParts(3) As String
        ' The four parts come back through the ByRef arguments, in the order days, hours, minutes,
        ' seconds.
        lObjTime.mPrCalDisplayDateTime(lStrParts(0), lStrParts(1), lStrParts(2), lStrParts(3))
        Assert.Equal({"1", "2", "3", "4"}, lStrParts)
        ' A stop time already in the past must give four zeros, never negative parts.
        lObjTime.mPrpStopDateTime = Now.AddMinutes(-1)
        lObjTime.mPrCalDisplayDateTime(lStrParts(0), lStrParts(1), lStrParts(2), lStrParts(3))
        Assert.Equal({"0", "0", "0", "0"}, lStrParts)
    End Sub

    <Fact>
    Public Sub Term_IsTheSecondsBetweenStartAndStop_InEitherOrder()
        ' Start and stop are one day apart, so the term is 24 × 3600 = 86,400 seconds.
        Dim lObjTime As New clsCalDateTime With {.mPrpStartDateTime = New DateTime(2026, 5, 1), .mPrpStopDateTime = New DateTime(2026, 5, 2)}
        lObjTime.mPrnGetTerm()
        Assert.Equal(86400L, lObjTime.mPrpTerm)
        ' Start is now a day after stop and the term is still 86,400. mPrnGetTerm stores the
        ' absolute difference in mPrpTerm rather than returning it.
        lObjTime.mPrpStartDateTime = New DateTime(2026, 5, 3)
        lObjTime.mPrnGetTerm()
        Assert.Equal(86400L, lObjTime.mPrpTerm)
    End Sub

    <Fact>
    Public Sub ShareOfTerm_IsWhatIsLeft_AndZeroForATermOfZero()
        ' The time left is 15 minutes, or 900 s, and 900 / 3600 = 0.25. The share is a fraction of
        ' the term, computed from the four string parts (days, hours, minutes, seconds).
        Dim lObjTime As New clsCalDateTime With {.mPrpTerm = 3600}
        Assert.Equal(0.25, lObjTime.mFnGetPcntOfTerm("0", "0", "15", "0"))
        ' A term of zero yields 0 instead of a division by zero.
        lObjTime.mPrpTerm = 0
        Assert.Equal(0.0, lObjTime.mFnGetPcntOfTerm("0", "0", "15", "0"))
    End Sub
End Class

Public Class ConfigFileTests
    Inherits ProgramTest

    <Fact>
    Public Sub Plan_RoundTripsNameTimesAndTerm_AlsoUnderA12HourClock()
        ' The thread culture is saved so the Finally block can restore it, even when an assertion
        ' fails. Without that, the culture change would carry into later tests on this thread.
        Dim lObjCulture = Threading.Thread.CurrentThread.CurrentCulture
        Try
            ' The loop runs once under the current culture and once under en-US. A stop time of
            ' 23:59:58 checks that a 12-hour format does not lose the afternoon.
            For Each lStrCulture In {lObjCulture.Name, "en-US"}
                Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo(lStrCulture)
                Dim lObjPlan As New clsCalDateTime With {.mPrpStartDateTime = New DateTime(2026, 3, 4, 5, 6, 7), .mPrpStopDateTime = New DateTime(2027, 12, 31, 23, 59, 58), .mPrpTerm = 42}
                ' The plan name is non-ASCII, so the save and open together must keep Unicode text
                ' intact.
                Assert.True(clsConfigFile.mFnSaveAsPj("期末", lObjPlan, Dir & "\plan.timer"))
                Dim lObjRead As New clsCalDateTime
                Assert.True(clsConfigFile.mFnOpenAsPj(lObjRead, Dir & "\plan.timer"))
                Assert.Equal("期末", lObjRead.mPrpPjName)
                Assert.Equal(lObjPlan.mPrpStartDateTime, lObjRead.mPrpStartDateTime)
                Assert.Equal(lObjPlan.mPrpStopDateTime, lObjRead.mPrpStopDateTime)
                ' The term comes back as the Long 42, the value that was saved.
                Assert.Equal(42L, lObjRead.mPrpTerm)
            Next
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = lObjCulture
        End Try
    End Sub

    <Fact>
    Public Sub Plan_MissingFile_GivesTheDefaultNameNowAndATermOfZero()
        ' Stale name and term values show that opening a missing file overwrites them with
        ' defaults, while still returning True.
        Dim lObjRead As New clsCalDateTime With {.mPrpPjName = "旧", .mPrpTerm = 7}
        Assert.True(clsConfigFile.mFnOpenAsPj(lObjRead, Dir & "\none.timer"))
        Assert.Equal("默认", lObjRead.mPrpPjName)
        ' With no file, the stop time becomes the current time, within a two-second window that
        ' ends now.
        Assert.InRange(lObjRead.mPrpStopDateTime, Now.AddSeconds(-2), Now)
        Assert.Equal(0L, lObjRead.mPrpTerm)
    End Sub

    <Fact>
    Public Sub ReadValue_PutsTheValueIntoTheCallersBuffer()
        clsConfigFile.mFnWriteValue("FloatFormInfo", "FloatFormLock", "1", Dir & "\config.ini")
        ' The value arrives in this preallocated buffer of ten NULs, with its length passed as the
        ' capacity. The text before the first NUL is the value, so Split cuts off the unused rest.
        Dim lStrValue As String = New String(Chr(0), 10)
        clsConfigFile.mFnReadValue("FloatFormInfo", "FloatFormLock", "0", lStrValue, lStrValue.Length, Dir & "\config.ini")
        Assert.Equal("1", Split(lStrValue, Chr(0))(0))
    End Sub

    <Fact>
    Public Sub Config_WithoutAFile_ReadsTheDefaults()
        ' RunLast starts True so the test can show that reading without a config.ini resets it to
        ' False, and the read still reports success.
        Dim lObjConfig As New clsConfigStruct With {.mPrpRunLast = True}
        Assert.True(clsConfigFile.mFnReadConfig(lObjConfig))
        Assert.False(lObjConfig.mPrpRunLast)
        Assert.Equal("Default", lObjConfig.mPrpSkinName)
        ' The default sound path sits in a Sound folder under the application's startup path.
        Assert.Equal(Application.StartupPath & "\Sound\music.wav", lObjConfig.mPrpSoundFilePath)
    End Sub

    <Fact>
    Public Sub Config_EachFlagReadsBackOnItsOwn()
        ' Getters and setters are listed in the same order, so index i in one list matches index i
        ' in the other.
        Dim lObjFlags As New List(Of Func(Of clsConfigStruct, Boolean)) From {
            Function(c) c.mPrpSystemLoad, Function(c) c.mPrpRunLast, Function(c) c.mPrpLoadMin, Function(c) c.mPrpCloseMin,
            Function(c) c.mPrpFFormOn, Function(c) c.mPrpOnClock, Function(c) c.mPrpOnClockWithYear}
        Dim lObjSet As New List(Of Action(Of clsConfigStruct)) From {
            Sub(c) c.mPrpSystemLoad = True, Sub(c) c.mPrpRunLast = True, Sub(c) c.mPrpLoadMin = True, Sub(c) c.mPrpCloseMin = True,
            Sub(c) c.mPrpFFormOn = True, Sub(c) c.mPrpOnClock = True, Sub(c) c.mPrpOnClockWithYear = True}
        For lIntFlag = 0 To lObjSet.Count - 1
            ' Each round uses a fresh struct with exactly one flag set. A flag written under
            ' another flag's key would show up as a wrong True on read.
            Dim lObjWrite As New clsConfigStruct With {.mPrpSoundFilePath = "a.wav"}
            lObjSet(lIntFlag)(lObjWrite)
            clsConfigFile.mFnWriteConfig(lObjWrite)
            Dim lObjRead As New clsConfigStruct
            clsConfigFile.mFnReadConfig(lObjRead)
            ' The loop variable is copied so the lambda below compares against this round's index.
            Dim lIntOn = lIntFlag
            ' The expected sequence is True only at the index that was set and False at every
            ' other.
            Assert.Equal(lObjFlags.Select(Function(f, i) i = lIntOn), lObjFlags.Select(Function(f) f(lObjRead)))
            ' The sound path must survive each write as well, whichever flag is on.
            Assert.Equal("a.wav", lObjRead.mPrpSoundFilePath)
        Next
    End Sub

    <Fact>
    Public Sub Skin_ColoursAndLocationsRoundTrip()
        ' The skin's folder is created first, since the skin settings are read from and written to
        ' the folder named by mPrpSkinName.
        Directory.CreateDirectory(Dir & "/Skin/Round")
        ' The lock colour has alpha 128, so the round trip must keep alpha, not only RGB. Each
        ' colour and point is distinct, so swapped keys would fail.
        Dim lObjSkin As New clsConfigSkinStruct With {
            .mPrpSkinName = "Round", .mPrpTitleColor = Color.FromArgb(255, 1, 2, 3), .mPrpLockBtmColor = Color.FromArgb(128, 4, 5, 6),
            .mPrpCloseBtmColor = Color.FromArgb(255, 7, 8, 9), .mPrpNumColor = Color.FromArgb(255, 10, 11, 12), .mPrpTransparentColor = Color.FromArgb(255, 13, 14, 15),
            .mPrpTitleLocation = New Point(1, 2), .mPrpLockBtmLocation = New Point(3, 4), .mPrpCloseBtmLocation = New Point(5, 6), .mPrpNumLocation = New Point(7, 8)}
        Assert.True(clsConfigFile.mFnWriteSkinConfig(lObjSkin))
        ' The reader gets only the name, so mFnReadSkinConfig finds the skin by name alone.
        Dim lObjRead As New clsConfigSkinStruct With {.mPrpSkinName = "Round"}
        Assert.True(clsConfigFile.mFnReadSkinConfig(lObjRead))
        Assert.Equal({lObjSkin.mPrpTitleColor, lObjSkin.mPrpLockBtmColor, lObjSkin.mPrpCloseBtmColor, lObjSkin.mPrpNumColor, lObjSkin.mPrpTransparentColor},
                     {lObjRead.mPrpTitleColor, lObjRead.mPrpLockBtmColor, lObjRead.mPrpCloseBtmColor, lObjRead.mPrpNumColor, lObjRead.mPrpTransparentColor})
        Assert.Equal({lObjSkin.mPrpTitleLocation, lObjSkin.mPrpLockBtmLocation, lObjSkin.mPrpCloseBtmLocation, lObjSkin.mPrpNumLocation},
                     {lObjRead.mPrpTitleLocation, lObjRead.mPrpLockBtmLocation, lObjRead.mPrpCloseBtmLocation, lObjRead.mPrpNumLocation})
    End Sub

    <Fact>
    Public Sub FloatWindowLocation_NeedsAComma()
        Dim lObjFloat As New clsConfigFloatForm
        ' "120,-45" parses as X 120 and Y -45, so a negative coordinate is accepted.
        clsConfigFile.mFnWriteValue("FloatFormInfo", "FloatFormLocation", "120,-45", Dir & "\config.ini")
        Assert.True(clsConfigFile.mFnReadFFormConfig(lObjFloat))
        Assert.Equal(New Point(120, -45), lObjFloat.mPrpLocation)
        ' Without a comma the location cannot be split, and mFnReadFFormConfig returns False.
        clsConfigFile.mFnWriteValue("FloatFormInfo", "FloatFormLocation", "120", Dir & "\config.ini")
        Assert.False(clsConfigFile.mFnReadFFormConfig(lObjFloat))
    End Sub
End Class

Public Class PlaySoundTests
    Inherits ProgramTest

    ''' <summary>
    ''' Played lets the caller set the spoken fields and takes the clip list from Clips before
    ''' playing. It then sleeps 50 ms so playback has begun, and waits for silence. The returned
    ''' list is the sequence the tests compare.
    ''' </summary>
    Private Shared Function Played(ByVal aEnmMode As clsPlaySound.enmSoundMode, ByVal aObjSet As Action(Of clsPlaySound)) As List(Of String)
        Dim lObjSound As New clsPlaySound
        aObjSet(lObjSound)
        Dim lObjClips = Clips(lObjSound)
        lObjSound.mPrPlayTimeSound(aEnmMode)
        Threading.Thread.Sleep(50)
        WaitSilent(lObjSound)
        Return lObjClips
    End Function

    <Fact>
    Public Sub RemainingTime_ReadsNumbersWithPlaceWords()
        ' Worked example: 10203 days reads "1 10000 0 2 100 0 3 Day". Each zero digit between
        ' non-zero digits is spoken once. Hours 15 become "10 5", minutes 45 "4 10 5", and seconds
        ' 20 "2 10".
        Assert.Equal({"LeftTime", "1", "10000", "0", "2", "100", "0", "3", "Day", "10", "5", "Hour", "4", "10", "5", "Min", "2", "10", "Sec"},
                     Played(clsPlaySound.enmSoundMode.TIME_LEFT, Sub(s)
                                                                      s.mPrpDays = 10203
                                                                      s.mPrpHours = 15
                                                                      s.mPrpMins = 45
                                                                      s.mPrpSecs = 20
                                                                  End Sub))
        ' 100 days reads "1 100 Day", with no zeros spoken after the last non-zero digit.
        Assert.Equal({"LeftTime", "1", "100", "Day"}, Played(clsPlaySound.enmSoundMode.TIME_LEFT, Sub(s) s.mPrpDays = 100))
    End Sub

    <Fact>
    Public Sub RemainingTime_SkipsPartsThatAreZero()
        ' Only non-zero parts are spoken; here just "2 Hour".
        Assert.Equal({"LeftTime", "2", "Hour"}, Played(clsPlaySound.enmSoundMode.TIME_LEFT, Sub(s) s.mPrpHours = 2))
        ' When every part is zero, only the opening clip plays.
        Assert.Equal({"LeftTime"}, Played(clsPlaySound.enmSoundMode.TIME_LEFT, Sub(s) s.mPrpSecs = 0))
    End Sub

    <Fact>
    Public Sub DateAndTime_ReadsTheYearDigitByDigit_AndJustAtTheHour()
        ' Year 2005 is read digit by digit, month 11 as "10 1", and date 30 as "3 10". Hour 0
        ' reads "0 Oclock", followed by "Just" because minutes and seconds are zero.
        Assert.Equal({"Now", "2", "0", "0", "5", "Year", "10", "1", "Month", "3", "10", "Date", "0", "Oclock", "Just"},
                     Played(clsPlaySound.enmSoundMode.NOW_WITH_YEAR, Sub(s)
                                                                          s.mPrpYear = 2005
                                                                          s.mPrpMonth = 11
                                                                          s.mPrpDate = 30
                                                                      End Sub))
    End Sub

    <Fact>
    Public Sub Request_WhileTheSameAnnouncementSpeaks_IsIgnored()
        ' For each mode, two identical requests come back to back, and the opening clip must be
        ' heard once. The second request is dropped while the first speaks, and the large day
        ' count keeps the first announcement long.
        For Each lEnmMode As clsPlaySound.enmSoundMode In [Enum].GetValues(GetType(clsPlaySound.enmSoundMode))
            Dim lObjSound As New clsPlaySound With {.mPrpDays = 999999, .mPrpHours = 23, .mPrpYear = 2026, .mPrpMonth = 12, .mPrpDate = 31}
            Dim lObjClips = Clips(lObjSound)
            lObjSound.mPrPlayTimeSound(lEnmMode)
            lObjSound.mPrPlayTimeSound(lEnmMode)
            WaitSilent(lObjSound)
            Assert.Equal(1, lObjClips.Where(Function(c) c = "LeftTime" OrElse c = "Now").Count())
        Next
    End Sub

    <Fact>
    Public Sub Time_LeavesOutAZeroMinute()
        ' Hour 13 reads "10 3" on a 24-hour reading. The zero minute is left out entirely before
        ' "7 Sec".
        Assert.Equal({"Now", "10", "3", "Oclock", "7", "Sec"},
                     Played(clsPlaySound.enmSoundMode.NOW, Sub(s)
                                                                s.mPrpHours = 13
                                                                s.mPrpSecs = 7
                                                            End Sub))
    End Sub
End Class

Public Class ChkRegKeyTests
    Inherits ProgramTest

    <Fact>
    Public Sub RunKey_SetAndRemove_AreReadBackIntoTheConfig()
        ' Setting the run key reports True, and mPraChkKey reads it back as on. The check also
        ' writes SystemLoad=1 to config.ini.
        Assert.True(clsChkRegKey.mPrSetKey(True))
        Assert.True(clsChkRegKey.mPraChkKey())
        Assert.Contains("SystemLoad=1", Ini(Dir & "/config.ini"))
        ' Removing the key reports False, the new state, and the "Timer" value disappears from the
        ' current user's run key.
        Assert.False(clsChkRegKey.mPrSetKey(False))
        Assert.Null(Microsoft.Win32.Registry.CurrentUser.OpenSubKey(clsCnsts.CONST_RUN_AT_STARTUP_KEY).GetValue("Timer"))
        Assert.False(clsChkRegKey.mPraChkKey())
        Assert.Contains("SystemLoad=0", Ini(Dir & "/config.ini"))
    End Sub

    <Fact>
    Public Sub RunKey_OfAnotherProgramPath_CountsAsOff()
        ' A run entry that points at another executable path counts as off, and is recorded as
        ' SystemLoad=0.
        Microsoft.Win32.Registry.CurrentUser.OpenSubKey(clsCnsts.CONST_RUN_AT_STARTUP_KEY, True).SetValue("Timer", "/elsewhere/Timer.exe")
        Assert.False(clsChkRegKey.mPraChkKey())
        Assert.Contains("SystemLoad=0", Ini(Dir & "/config.ini"))
    End Sub
End Class

Public Class SettingTests
    Inherits ProgramTest

    <Fact>
    Public Sub Apply_IsOnlyEnabledByAChange_AndCancelDiscardsIt()
        Dim lObjSetting = Forms.frmSetting
        lObjSetting.Show()
        ' Apply starts disabled on a freshly shown form.
        Assert.False(lObjSetting.btmApply.Enabled)
        lObjSetting.chkRunLast.Checked = True
        Assert.True(lObjSetting.btmApply.Enabled)
        lObjSetting.chkRunLast.Checked = False
        ' Setting the box back to its loaded value disables Apply again. Apply follows differences
        ' from the loaded settings, not a count of edits.
        Assert.False(lObjSetting.btmApply.Enabled)
        ' Answering runs the click while ChooseFile answers the file dialog with 1.wav.
        Answering(ChooseFile(Dir & "/Sound/1.wav"), Sub() lObjSetting.btmBrowse.PerformClick())
        Assert.True(lObjSetting.btmApply.Enabled)
        lObjSetting.chkRunLast.Checked = True
        ' Cancel writes nothing: RunLast stays 0 and the chosen sound never reaches config.ini.
        lObjSetting.btmCancel.PerformClick()
        Dim lStrConfig = Ini(Dir & "/config.ini")
        Assert.Contains("RunLast=0", lStrConfig)
        Assert.DoesNotContain("1.wav", lStrConfig)
    End Sub
End Class

Public Class SkinSettingTests
    Inherits ProgramTest

    <Fact>
    Public Sub Delete_RefusesTheSkinInUseAndDefault_AndAsksFirst()
        ' Blue and Green are copies of Default, and Blue is made the skin in use.
        FileIO.FileSystem.CopyDirectory(Dir & "/Skin/Default", Dir & "/Skin/Blue")
        FileIO.FileSystem.CopyDirectory(Dir & "/Skin/Default", Dir & "/Skin/Green")
        clsConfigFile.mFnWriteSkinName("Blue")
        Dim lObjSkins = Forms.frmSkinSetting
        lObjSkins.Show()
        Dim lObjSeen As New List(Of String)
        For Each lStrSkin In {"Blue", "Default", "Green"}
            lObjSkins.lsbSkinName.SelectedItem = lStrSkin
            ' Every dialog is answered Cancel. Each message shown during the click is added to the
            ' list compared below.
            lObjSeen.AddRange(Answering(Sub(f) f.DialogResult = DialogResult.Cancel, Sub() lObjSkins.btmDelete.PerformClick()))
        Next
        ' Blue (in use) and Default get the same refusal, and only Green gets a confirmation.
        ' Cancel keeps Green, so three folders remain.
        Assert.Equal({"提示|无法删除默认或正在使用的皮肤！", "提示|无法删除默认或正在使用的皮肤！", "提示|是否确认删除 Green 皮肤？"}, lObjSeen)
        Assert.Equal(3, Directory.GetDirectories(Dir & "/Skin").Length)
    End Sub

    <Fact>
    Public Sub SkinName_MustBeGiven_RefusesBadCharacters_AndAsksBeforeOverwriting()
        Dim lObjSkins = Forms.frmSkinSetting
        lObjSkins.Show()
        lObjSkins.lsbSkinName.SelectedItem = "Default"
        lObjSkins.btmEdit.PerformClick()
        ' "/" and "*" are blocked by having KeyChar set to NUL, while "a" passes through
        ' unchanged.
        For Each lChrKey In {"/"c, "*"c, "a"c}
            Dim lObjKey As New KeyPressEventArgs(lChrKey)
            ' OnKeyPress is invoked on the text box directly, so the form's key handler sees each
            ' key as if it were typed.
            Invoke(lObjSkins.txtSkinName, "OnKeyPress", lObjKey)
            Assert.Equal(If(lChrKey = "a"c, "a"c, vbNullChar), lObjKey.KeyChar)
        Next
        Dim lStrIni = Ini(Dir & "/Skin/Default/skin.ini")
        ' Moving the title label makes an unsaved change to the skin.
        lObjSkins.lblTitle.Location = New Point(1, 1)
        lObjSkins.txtSkinName.Text = ""
        ' An empty name is refused with a prompt before any save confirmation is asked.
        Dim lObjSeen = Answering(Sub(f) f.DialogResult = DialogResult.OK, Sub() lObjSkins.btmSave.PerformClick())
        lObjSkins.txtSkinName.Text = "Default"
        ' The answers are OK to the save confirmation, then Cancel to the overwrite question.
        Dim lObjAnswers As New Queue(Of DialogResult)({DialogResult.OK, DialogResult.Cancel})
        lObjSeen.AddRange(Answering(Sub(f) f.DialogResult = lObjAnswers.Dequeue(), Sub() lObjSkins.btmSave.PerformClick()))
        Assert.Equal({"提示|请输入名称！", "提示|是否确认保存 Default 皮肤？", "提示| Default 皮肤已存在，是否覆盖？"}, lObjSeen)
        ' After the overwrite is cancelled, Default's skin.ini must be byte-for-byte unchanged.
        Assert.Equal(lStrIni, Ini(Dir & "/Skin/Default/skin.ini"))
    End Sub
End Class
