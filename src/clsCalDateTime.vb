' Tracks one countdown between a start and a stop moment. A caller sets the start, has
' mPrCalStopDateTime derive the stop from days, hours, minutes and seconds, then has mPrnGetTerm
' store the span in seconds. mPrCalDisplayDateTime splits the time left into four strings, which
' mFnGetPcntOfTerm turns back into a fraction of that span.
Option Strict Off
Option Explicit On

Public Class clsCalDateTime
    ''' <summary>
    ''' Both moments default to construction time, so a fresh instance already counts as expired.
    ''' </summary>
    Private mObjStopDateTime As DateTime = Now
    Private mObjStartDateTime As DateTime = Now
    Private mLngTerm As Long = 0
    Private mObjPjName As String = clsCnsts.CONST_DEFAULT_SAVE_INFO_DEFAULT_PJ_NAME
    Private mEumAction As EumAction = EumAction.STOPED

    ''' <summary>
    ''' Stored for callers only; no method of this class reads or changes it.
    ''' </summary>
    Public Enum EumAction
        RUNNING
        STOPED
        PAUSE
    End Enum

    Public Property mPrpStartDateTime() As DateTime
        Get
            Return mObjStartDateTime
        End Get
        Set(ByVal Value As DateTime)
            mObjStartDateTime = Value
        End Set
    End Property

    Public Property mPrpStopDateTime() As DateTime
        Get
            Return mObjStopDateTime
        End Get
        Set(ByVal Value As DateTime)
            mObjStopDateTime = Value
        End Set
    End Property

    Public Property mPrpTerm() As Long
        Get
            Return mLngTerm
        End Get
        Set(ByVal Value As Long)
            mLngTerm = Value
        End Set
    End Property

    Public Property mPrpPjName() As String
        Get
            Return mObjPjName
        End Get
        Set(ByVal Value As String)
            mObjPjName = Value
        End Set
    End Property

    Public Property mPrpAction() As EumAction
        Get
            Return mEumAction
        End Get
        Set(ByVal Value As EumAction)
            mEumAction = Value
        End Set
    End Property

    Public Sub mPrCalStopDateTime(ByVal aObjTermDays As Integer, ByVal aObjTermHours As Integer, ByVal aObjTermMins As Integer, ByVal aObjTermSecs As Integer)
        Dim LocalDateTime As DateTime

        ' The string round trip drops fractional seconds. E.g. start 10:15:30 plus 1 day, 2 h, 3
        ' min, 4 s gives 12:18:34 the next day; mLngTerm is not refreshed here.
        LocalDateTime = DateTime.Parse(mObjStartDateTime.ToString)

        LocalDateTime = DateAdd(DateInterval.DayOfYear, aObjTermDays, LocalDateTime)
        LocalDateTime = DateAdd(DateInterval.Hour, aObjTermHours, LocalDateTime)
        LocalDateTime = DateAdd(DateInterval.Minute, aObjTermMins, LocalDateTime)
        LocalDateTime = DateAdd(DateInterval.Second, aObjTermSecs, LocalDateTime)

        Me.mObjStopDateTime = LocalDateTime
    End Sub

    Public Sub mPrCalDisplayDateTime(ByRef aObjTermDays As String, ByRef aObjTermHours As String, _
                                     ByRef aObjTermMins As String, ByRef aObjTermSecs As String)
        ' A stop at or before now yields four zeros. Otherwise DateDiff gives truncated, negative
        ' counts, and Mod then Math.Abs keeps each part in range, e.g. 93784 s left gives 1 day,
        ' 26 Mod 24 = 2 h, 1563 Mod 60 = 3 min, 93784 Mod 60 = 4 s.
        If mObjStopDateTime.CompareTo(DateTime.Now) <= 0 Then
            aObjTermDays = clsCnsts.CONST_ZERO_VALUE
            aObjTermHours = clsCnsts.CONST_ZERO_VALUE
            aObjTermMins = clsCnsts.CONST_ZERO_VALUE
            aObjTermSecs = clsCnsts.CONST_ZERO_VALUE
        Else
            ' 设置天数
            aObjTermDays = Math.Abs(DateDiff(DateInterval.Day, mObjStopDateTime, DateTime.Now))
            ' 设置小时
            aObjTermHours = Math.Abs(DateDiff(DateInterval.Hour, mObjStopDateTime, DateTime.Now) Mod 24)
            ' 设置分钟
            aObjTermMins = Math.Abs(DateDiff(DateInterval.Minute, mObjStopDateTime, DateTime.Now) Mod 60)
            ' 设置秒钟
            aObjTermSecs = Math.Abs(DateDiff(DateInterval.Second, mObjStopDateTime, DateTime.Now) Mod 60)
        End If

    End Sub

    Public Sub mPrnGetTerm()
        ' Absolute, so the span is positive whichever moment is later; call it after the stop is
        ' set.
        Me.mLngTerm = Math.Abs(DateDiff(DateInterval.Second, mObjStartDateTime, mObjStopDateTime))
    End Sub

    Public Function mFnGetPcntOfTerm(ByVal aObjTermDays As String, ByVal aObjTermHours As String, ByVal aObjTermMins As String, ByVal aObjTermSecs As String) As Double
        Dim LocalNumerator As Long

        ' Returns 0 rather than dividing by a zero span.
        If mLngTerm = 0 Then
            Return 0
        Else
            ' Numeric strings only; the sum is rounded into a Long. E.g. 0, 0, 30, 0 over a 3600 s
            ' span gives 1800 / 3600 = 0.5, a fraction rather than a percentage.
            LocalNumerator = CDbl(aObjTermDays) * 24 * 60 * 60 + CDbl(aObjTermHours) * 60 * 60 + CDbl(aObjTermMins) * 60 + CDbl(aObjTermSecs)
            Return (LocalNumerator / mLngTerm)
        End If
    End Function

    Public Function mFnIsOutTime() As Boolean
        ' Shows a modal notice on every call that finds the stop reached.
        If mObjStopDateTime.CompareTo(DateTime.Now) <= 0 Then
            MessageBox.Show(clsCnsts.CONST_MSG_TIMEOUT, clsCnsts.CONST_MSG_MSG, MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1, 0, False)
            Return True
        Else
            Return False
        End If
    End Function
End Class
