' Speaks times aloud by chaining short clips, each played synchronously through one SoundPlayer,
' and plays background music through Windows Media Player. Callers set the year, month, date,
' days, hours, mins and secs properties, then call mPrPlayTimeSound with a mode. That call starts
' the worker thread for that mode. The thread runs a sequence routine, which builds each number
' from digit clips and place-value clips through mPrCheckNumSound. Each mode has its own thread,
' and a request is dropped while that mode's thread is still running. For music, mPrLoadMusic must
' set the source before mPrPlayMusic starts it.
Imports System.Media
Imports System.Threading
Imports System.Windows.Forms.Application
Imports WMPLib

Public Class clsPlaySound

    ' 数字读法
    Public Enum enmNumberMode
        NORMAL
        ONE_BY_ONE
    End Enum

    ' 声音播放模式
    Public Enum enmSoundMode
        TIME_LEFT
        NOW
        NOW_WITH_YEAR
    End Enum

#Region "Shared Value"
    ''' <summary>
    ''' One player is reused for every clip: each helper sets SoundLocation and then calls PlaySync,
    ''' so the clips play strictly one after another on the calling worker thread.
    ''' </summary>
    Private mObjSound As New SoundPlayer
    ''' <summary>
    ''' Its URL is set only in mPrLoadMusic, and mPrPlayMusic only stops and restarts whatever that
    ''' URL points to.
    ''' </summary>
    Private mObjMediaPlayer As New WindowsMediaPlayer

    ''' <summary>
    ''' Must be non-Nothing before mPrLoadMusic, which calls Trim on it directly.
    ''' </summary>
    Private mStrMusicFilePath As String
    ''' <summary>
    ''' Year, month and date are read only by the NOW_WITH_YEAR sequence, which reads them while it
    ''' speaks rather than copying them at start.
    ''' </summary>
    Private mIntYear As Integer
    Private mIntMonth As Integer
    Private mIntDate As Integer
    ''' <summary>
    ''' Days are spoken only in the TIME_LEFT sequence; hours, mins and secs are used by all three
    ''' sequences.
    ''' </summary>
    Private mIntDays As Integer
    Private mIntHours As Integer
    Private mIntMins As Integer
    Private mIntSecs As Integer

    ' 线程池，保证单个线程的播放次数
    Private mObjTimeLeftSoundThread As New Threading.Thread(AddressOf mPrPlayLeftTime)
    ''' <summary>
    ''' Each field holds the current thread for one mode. A thread starts Unstarted, so the first
    ''' request starts it; later requests swap in a new instance once the old one has stopped.
    ''' </summary>
    Private mObjTimeNowSoundThread As New Threading.Thread(AddressOf mPrPlayNowTime)
    Private mObjTimeNowWithYearSoundThread As New Threading.Thread(AddressOf mPrPlayNowWithYearTime)
#End Region

#Region "Property"
    Public Property mPrpMusicFilePath() As String
        Get
            Return mStrMusicFilePath
        End Get
        Set(ByVal value As String)
            mStrMusicFilePath = value
        End Set
    End Property

    Public Property mPrpYear() As Integer
        Get
            Return mIntYear
        End Get
        Set(ByVal value As Integer)
            mIntYear = value
        End Set
    End Property

    Public Property mPrpMonth() As Integer
        Get
            Return mIntMonth
        End Get
        Set(ByVal value As Integer)
            mIntMonth = value
        End Set
    End Property

    Public Property mPrpDate() As Integer
        Get
            Return mIntDate
        End Get
        Set(ByVal value As Integer)
            mIntDate = value
        End Set
    End Property


    Public Property mPrpDays() As Integer
        Get
            Return mIntDays
        End Get
        Set(ByVal value As Integer)
            mIntDays = value
        End Set
    End Property

    Public Property mPrpHours() As Integer
        Get
            Return mIntHours
        End Get
        Set(ByVal value As Integer)
            mIntHours = value
        End Set
    End Property

    Public Property mPrpMins() As Integer
        Get
            Return mIntMins
        End Get
        Set(ByVal value As Integer)
            mIntMins = value
        End Set
    End Property

    Public Property mPrpSecs() As Integer
        Get
            Return mIntSecs
        End Get
        Set(ByVal value As Integer)
            mIntSecs = value
        End Set
    End Property

    ' 线程状态获取
    Public Property mPrpLeftTimeThreadStatus() As System.Threading.ThreadState
        Get
            ' Reads the state of whichever thread instance is in the field now, so after
            ' mPrPlayTimeSound replaces a finished thread this reports the new one; the setter
            ' ignores its value.
            Return mObjTimeLeftSoundThread.ThreadState
        End Get
        Set(ByVal value As System.Threading.ThreadState)
            ' 不允许设置
        End Set
    End Property

    Public Property mPrpNowTimeThreadStatus() As System.Threading.ThreadState
        Get
            Return mObjTimeNowSoundThread.ThreadState
        End Get
        Set(ByVal value As System.Threading.ThreadState)
            ' 不允许设置
        End Set
    End Property

    Public Property mPrpNowTimeWithYearThreadStatus() As System.Threading.ThreadState
        Get
            Return mObjTimeNowWithYearSoundThread.ThreadState
        End Get
        Set(ByVal value As System.Threading.ThreadState)
            ' 不允许设置
        End Set
    End Property
#End Region

    ''' <summary>
    ''' Speaks a number by recursion, with every clip played synchronously. In NORMAL mode it speaks
    ''' place values, leaving out a leading one before ten and adding a zero clip for a gap. In
    ''' ONE_BY_ONE mode it speaks each digit in turn. Values of 1000000 or more, and negative
    ''' values, match no branch in either mode, so nothing is spoken for them.
    ''' </summary>
    Private Sub mPrCheckNumSound(ByVal aIntNum As Integer, _
                                Optional ByVal aEnmNumberMode As enmNumberMode = enmNumberMode.NORMAL)

        If aEnmNumberMode = enmNumberMode.NORMAL Then
            ' 大于10000的情况在里面循环，然后判断大于万的小于一千万这个区间

            If aIntNum < 1000000 And aIntNum >= 10000 Then
                ' Splits at ten-thousand. For 10203 it speaks 1 and ten-thousand, then a 0 because
                ' the rest, 203, is under 1000, then 203. A rest of 0 adds nothing.
                mPrCheckNumSound(aIntNum \ 10000, enmNumberMode.NORMAL)
                mPrPlayTenThousandSound()
                If aIntNum Mod 10000 < 1000 And aIntNum Mod 10000 > 0 Then
                    mPrPlayNum(0)
                End If
                mPrCheckNumSound(aIntNum Mod 10000, enmNumberMode.NORMAL)

            ElseIf aIntNum < 10000 And aIntNum >= 1000 Then
                ' Example: 1050 speaks 1, thousand, then 0 because the rest, 50, is under 100,
                ' then 5, ten. 1100 adds no zero, because its rest, 100, is not under 100.
                mPrCheckNumSound(aIntNum \ 1000, enmNumberMode.NORMAL)
                mPrPlayThousandSound()
                If aIntNum Mod 1000 < 100 And aIntNum Mod 1000 > 0 Then
                    mPrPlayNum(0)
                End If
                mPrCheckNumSound(aIntNum Mod 1000, enmNumberMode.NORMAL)

            ElseIf aIntNum < 1000 And aIntNum >= 100 Then
                ' Example: 310 speaks 3, hundred, then 10 through the ten-to-nineteen branch,
                ' which gives just the ten clip. 305 speaks 3, hundred, 0, 5.
                mPrCheckNumSound(aIntNum \ 100, enmNumberMode.NORMAL)
                mPrPlayHundredSound()
                If aIntNum Mod 100 < 10 And aIntNum Mod 100 > 0 Then
                    mPrPlayNum(0)
                End If
                mPrCheckNumSound(aIntNum Mod 100, enmNumberMode.NORMAL)

            ElseIf aIntNum < 100 And aIntNum >= 20 Then
                ' 判断十位

                mPrCheckNumSound(aIntNum \ 10, enmNumberMode.NORMAL)
                ' Example: 25 speaks 2, ten, 5; for 30 the trailing call gets 0, which matches no
                ' branch, so only 3, ten is heard.
                mPrPlayTenSound()

                mPrCheckNumSound(aIntNum Mod 10, enmNumberMode.NORMAL)

            ElseIf aIntNum < 20 And aIntNum >= 10 Then
                ' The ten clip comes with no leading 1 here, so 12 speaks ten, 2 and 10 speaks
                ' only ten.
                mPrPlayTenSound()
                mPrCheckNumSound(aIntNum Mod 10, enmNumberMode.NORMAL)
            ElseIf aIntNum < 10 And aIntNum > 0 Then
                ' Zero falls through every NORMAL branch and says nothing, which is why the time
                ' sequences play 0 for hours themselves.
                mPrPlayNum(aIntNum)
            End If
        Else

            ' Each digit is peeled off with \ and Mod and then passed back in, where it lands in
            ' the single-digit branch. That branch accepts 0, so inner zeros are spoken: 2005
            ' gives 2, 0, 0, 5.
            If aIntNum < 1000000 And aIntNum >= 100000 Then
                mPrCheckNumSound(aIntNum \ 100000, enmNumberMode.ONE_BY_ONE)
                mPrCheckNumSound((aIntNum Mod 100000) \ 10000, enmNumberMode.ONE_BY_ONE)
                mPrCheckNumSound((aIntNum Mod 10000) \ 1000, enmNumberMode.ONE_BY_ONE)
                mPrCheckNumSound((aIntNum Mod 1000) \ 100, enmNumberMode.ONE_BY_ONE)
                mPrCheckNumSound((aIntNum Mod 100) \ 10, enmNumberMode.ONE_BY_ONE)
                mPrCheckNumSound(aIntNum Mod 10, enmNumberMode.ONE_BY_ONE)

            ElseIf aIntNum < 100000 And aIntNum >= 10000 Then
                mPrCheckNumSound(aIntNum \ 10000, enmNumberMode.ONE_BY_ONE)
                mPrCheckNumSound((aIntNum Mod 10000) \ 1000, enmNumberMode.ONE_BY_ONE)
                mPrCheckNumSound((aIntNum Mod 1000) \ 100, enmNumberMode.ONE_BY_ONE)
                mPrCheckNumSound((aIntNum Mod 100) \ 10, enmNumberMode.ONE_BY_ONE)
                mPrCheckNumSound(aIntNum Mod 10, enmNumberMode.ONE_BY_ONE)

            ElseIf aIntNum < 10000 And aIntNum >= 1000 Then
                mPrCheckNumSound(aIntNum \ 1000, enmNumberMode.ONE_BY_ONE)
                mPrCheckNumSound((aIntNum Mod 1000) \ 100, enmNumberMode.ONE_BY_ONE)
                mPrCheckNumSound((aIntNum Mod 100) \ 10, enmNumberMode.ONE_BY_ONE)
                mPrCheckNumSound(aIntNum Mod 10, enmNumberMode.ONE_BY_ONE)

            ElseIf aIntNum < 1000 And aIntNum >= 100 Then
                mPrCheckNumSound(aIntNum \ 100, enmNumberMode.ONE_BY_ONE)
                mPrCheckNumSound((aIntNum Mod 100) \ 10, enmNumberMode.ONE_BY_ONE)
                mPrCheckNumSound(aIntNum Mod 10, enmNumberMode.ONE_BY_ONE)

            ElseIf aIntNum < 100 And aIntNum >= 10 Then
                mPrCheckNumSound(aIntNum \ 10, enmNumberMode.ONE_BY_ONE)
                mPrCheckNumSound(aIntNum Mod 10, enmNumberMode.ONE_BY_ONE)

            ElseIf aIntNum < 10 And aIntNum >= 0 Then
                mPrPlayNum(aIntNum)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each call in this class passes a value from 0 to 9. StartupPath is joined to each constant
    ''' with no separator, so every file constant must carry its own leading separator.
    ''' </summary>
    Private Sub mPrPlayNum(ByVal aIntNum As Integer)
        With mObjSound
            Select Case aIntNum
                Case 0
                    .SoundLocation = Application.StartupPath & clsCnsts.SOUND_FILE_0
                Case 1
                    .SoundLocation = Application.StartupPath & clsCnsts.SOUND_FILE_1
                Case 2
                    .SoundLocation = Application.StartupPath & clsCnsts.SOUND_FILE_2
                Case 3
                    .SoundLocation = Application.StartupPath & clsCnsts.SOUND_FILE_3
                Case 4
                    .SoundLocation = Application.StartupPath & clsCnsts.SOUND_FILE_4
                Case 5
                    .SoundLocation = Application.StartupPath & clsCnsts.SOUND_FILE_5
                Case 6
                    .SoundLocation = Application.StartupPath & clsCnsts.SOUND_FILE_6
                Case 7
                    .SoundLocation = Application.StartupPath & clsCnsts.SOUND_FILE_7
                Case 8
                    .SoundLocation = Application.StartupPath & clsCnsts.SOUND_FILE_8
                Case 9
                    .SoundLocation = Application.StartupPath & clsCnsts.SOUND_FILE_9
            End Select
        End With
        ' PlaySync blocks until the clip ends; without it, setting the next SoundLocation and
        ' playing would cut off the clip still sounding.
        mObjSound.PlaySync()
    End Sub

    ''' <summary>
    ''' The place-value helpers follow the same set-then-block pattern as mPrPlayNum and are called
    ''' only from mPrCheckNumSound.
    ''' </summary>
    Private Sub mPrPlayTenSound()
        mObjSound.SoundLocation = Application.StartupPath & clsCnsts.SOUND_FILE_10
        mObjSound.PlaySync()
    End Sub

    Private Sub mPrPlayHundredSound()
        mObjSound.SoundLocation = Application.StartupPath & clsCnsts.SOUND_FILE_100
        mObjSound.PlaySync()
    End Sub

    Private Sub mPrPlayThousandSound()
        mObjSound.SoundLocation = Application.StartupPath & clsCnsts.SOUND_FILE_1000
        mObjSound.PlaySync()
    End Sub

    Private Sub mPrPlayTenThousandSound()
        mObjSound.SoundLocation = Application.StartupPath & clsCnsts.SOUND_FILE_10000
        mObjSound.PlaySync()
    End Sub

    Private Sub mPrPlayLeftTime()
        ' 播剩余时间的长串
        mObjSound.SoundLocation = Application.StartupPath & clsCnsts.SOUND_FILE_LEFTTIME
        mObjSound.PlaySync()

        ' A unit that is zero is skipped entirely. For 0 days, 2 hours, 0 mins and 5 secs this
        ' speaks the intro clip, then 2, hour, then 5, sec; if all are zero, only the intro is
        ' heard.
        If mIntDays > 0 Then
            mPrCheckNumSound(mIntDays, enmNumberMode.NORMAL)
            mObjSound.SoundLocation = Application.StartupPath & clsCnsts.SOUND_FILE_DAY
            mObjSound.PlaySync()
        End If

        If mIntHours > 0 Then
            mPrCheckNumSound(mIntHours, enmNumberMode.NORMAL)
            mObjSound.SoundLocation = Application.StartupPath & clsCnsts.SOUND_FILE_HOUR
            mObjSound.PlaySync()
        End If

        If mIntMins > 0 Then
            mPrCheckNumSound(mIntMins, enmNumberMode.NORMAL)
            mObjSound.SoundLocation = Application.StartupPath & clsCnsts.SOUND_FILE_MIN
            mObjSound.PlaySync()
        End If

        If mIntSecs > 0 Then
            mPrCheckNumSound(mIntSecs, enmNumberMode.NORMAL)
            mObjSound.SoundLocation = Application.StartupPath & clsCnsts.SOUND_FILE_SEC
            mObjSound.PlaySync()
        End If
    End Sub

    Private Sub mPrPlayNowTime()
        ' 播当前时间的长串
        mObjSound.SoundLocation = Application.StartupPath & clsCnsts.SOUND_FILE_NOW
        mObjSound.PlaySync()

        ' Hour 0 needs the explicit zero clip, because NORMAL mode speaks nothing for 0.
        If mIntHours = 0 Then
            mPrPlayNum(0)
        Else
            mPrCheckNumSound(mIntHours, enmNumberMode.NORMAL)
        End If
        mObjSound.SoundLocation = Application.StartupPath & clsCnsts.SOUND_FILE_OCLOCK
        mObjSound.PlaySync()

        ' Example: at 8:00:00 the sequence is now, 8, oclock, just. At 8:00:30 the minutes are
        ' skipped, and the seconds are spoken as 3, ten, followed by the sec clip.
        If mIntMins = 0 And mIntSecs = 0 Then
            mObjSound.SoundLocation = Application.StartupPath & clsCnsts.SOUND_FILE_JUST
            mObjSound.PlaySync()
        Else
            If mIntMins <> 0 Then
                mPrCheckNumSound(mIntMins, enmNumberMode.NORMAL)
                mObjSound.SoundLocation = Application.StartupPath & clsCnsts.SOUND_FILE_MIN
                mObjSound.PlaySync()
            End If

            If mIntSecs <> 0 Then
                mPrCheckNumSound(mIntSecs, enmNumberMode.NORMAL)
                mObjSound.SoundLocation = Application.StartupPath & clsCnsts.SOUND_FILE_SEC
                mObjSound.PlaySync()
            End If
        End If
    End Sub

    Private Sub mPrPlayNowWithYearTime()
        ' 播当前日期和时间的长串
        mObjSound.SoundLocation = Application.StartupPath & clsCnsts.SOUND_FILE_NOW
        mObjSound.PlaySync()

        ' The year is read digit by digit, so 2024 gives 2, 0, 2, 4 and then the year clip. Month
        ' and date are read as NORMAL numbers, so 12 gives ten, 2.
        mPrCheckNumSound(mIntYear, enmNumberMode.ONE_BY_ONE)
        mObjSound.SoundLocation = Application.StartupPath & clsCnsts.SOUND_FILE_YEAR
        mObjSound.PlaySync()

        mPrCheckNumSound(mIntMonth, enmNumberMode.NORMAL)
        mObjSound.SoundLocation = Application.StartupPath & clsCnsts.SOUND_FILE_MONTH
        mObjSound.PlaySync()

        mPrCheckNumSound(mIntDate, enmNumberMode.NORMAL)
        mObjSound.SoundLocation = Application.StartupPath & clsCnsts.SOUND_FILE_DATE
        mObjSound.PlaySync()

        ' From the hour onward, this sequence matches mPrPlayNowTime, including the explicit zero
        ' hour and the just clip for a whole hour.
        If mIntHours = 0 Then
            mPrPlayNum(0)
        Else
            mPrCheckNumSound(mIntHours, enmNumberMode.NORMAL)
        End If
        mObjSound.SoundLocation = Application.StartupPath & clsCnsts.SOUND_FILE_OCLOCK
        mObjSound.PlaySync()

        If mIntMins = 0 And mIntSecs = 0 Then
            mObjSound.SoundLocation = Application.StartupPath & clsCnsts.SOUND_FILE_JUST
            mObjSound.PlaySync()
        Else
            If mIntMins <> 0 Then
                mPrCheckNumSound(mIntMins, enmNumberMode.NORMAL)
                mObjSound.SoundLocation = Application.StartupPath & clsCnsts.SOUND_FILE_MIN
                mObjSound.PlaySync()
            End If

            If mIntSecs <> 0 Then
                mPrCheckNumSound(mIntSecs, enmNumberMode.NORMAL)
                mObjSound.SoundLocation = Application.StartupPath & clsCnsts.SOUND_FILE_SEC
                mObjSound.PlaySync()
            End If
        End If
    End Sub

    Public Sub mPrPlayTimeSound(ByVal aEnmSoundMode As enmSoundMode)
        If aEnmSoundMode = enmSoundMode.TIME_LEFT Then
            ' 线程处于stop状态才播放，保证不重复
            If mObjTimeLeftSoundThread.ThreadState = ThreadState.Stopped Then
                ' A .NET Thread cannot be started again once it has finished, so a stopped one is
                ' replaced by a fresh instance before Start. One that is still speaking is left
                ' alone and the request is dropped.
                mObjTimeLeftSoundThread = New Threading.Thread(AddressOf mPrPlayLeftTime)
            End If
            ' The Unstarted test covers both the very first request and a freshly replaced thread.
            ' A thread that is still running passes neither test, so the request does nothing.
            If mObjTimeLeftSoundThread.ThreadState = ThreadState.Unstarted Then mObjTimeLeftSoundThread.Start()

        ElseIf aEnmSoundMode = enmSoundMode.NOW Then
            ' The NOW mode uses the same replace-if-stopped, start-if-unstarted pattern on its own
            ' thread.
            If mObjTimeNowSoundThread.ThreadState = ThreadState.Stopped Then
                mObjTimeNowSoundThread = New Threading.Thread(AddressOf mPrPlayNowTime)
            End If
            If mObjTimeNowSoundThread.ThreadState = ThreadState.Unstarted Then mObjTimeNowSoundThread.Start()

        ElseIf aEnmSoundMode = enmSoundMode.NOW_WITH_YEAR Then
            ' The NOW_WITH_YEAR mode uses the same pattern on its own thread, so it can run
            ' alongside the other modes' threads.
            If mObjTimeNowWithYearSoundThread.ThreadState = ThreadState.Stopped Then
                mObjTimeNowWithYearSoundThread = New Threading.Thread(AddressOf mPrPlayNowWithYearTime)
            End If
            If mObjTimeNowWithYearSoundThread.ThreadState = ThreadState.Unstarted Then mObjTimeNowWithYearSoundThread.Start()
        End If
    End Sub

    Public Sub mPrPlayMusic()
        ' 停止音乐，然后才能够播放，不然会报错
        mObjMediaPlayer.controls.stop()
        ' Because stop comes first, each call starts the loaded media from its beginning rather
        ' than resuming it.
        mObjMediaPlayer.controls.play()
    End Sub

    Public Sub mPrLoadMusic()
        Dim lBlnFileExists As Boolean

        ' A blank or missing path fails the existence check and falls back to the music file under
        ' the startup folder.
        lBlnFileExists = (FileIO.FileSystem.FileExists(mStrMusicFilePath.Trim))
        If lBlnFileExists Then
            mObjMediaPlayer.URL = mStrMusicFilePath.Trim
        Else
            mObjMediaPlayer.URL = Application.StartupPath & clsCnsts.SOUND_FILE_MUSIC
        End If
        ' Setting URL can begin playback by itself, so stopping here keeps the music silent until
        ' mPrPlayMusic is called.
        mObjMediaPlayer.controls.stop()
    End Sub

End Class
