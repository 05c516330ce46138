''' <summary>
''' Start-up, window and sound settings. Every flag starts False.
''' </summary>
Public Class clsConfigStruct

#Region "Shared Value"
    Private mBlnSystemLoad As Boolean
    Private mBlnRunLast As Boolean
    Private mBlnLoadMin As Boolean
    Private mBlnOnClock As Boolean
    Private mBlnOnClockWithYear As Boolean
    Private mBlnFFormOn As Boolean
    Private mBlnCloseMin As Boolean
    ''' <summary>
    ''' Both strings start as Nothing rather than empty, so set them before string methods such as
    ''' Trim are called on them.
    ''' </summary>
    Private mStrSkinName As String
    Private mStrSoundFilePath As String

#End Region


#Region "Property"

    ''' <summary>
    ''' Each property in this region reads and writes exactly one private field, with no validation,
    ''' defaulting or change notification, so a value comes back exactly as it was stored.
    ''' </summary>
    Public Property mPrpSystemLoad() As Boolean
        Get
            Return mBlnSystemLoad
        End Get
        Set(ByVal value As Boolean)
            mBlnSystemLoad = value
        End Set
    End Property

    Public Property mPrpRunLast() As Boolean
        Get
            Return mBlnRunLast
        End Get
        Set(ByVal value As Boolean)
            mBlnRunLast = value
        End Set
    End Property

    Public Property mPrpLoadMin() As Boolean
        Get
            Return mBlnLoadMin
        End Get
        Set(ByVal value As Boolean)
            mBlnLoadMin = value
        End Set
    End Property

    Public Property mPrpOnClock() As Boolean
        Get
            Return mBlnOnClock
        End Get
        Set(ByVal value As Boolean)
            mBlnOnClock = value
        End Set
    End Property

    ''' <summary>
    ''' Kept separate from mPrpOnClock: setting either flag leaves the other as it was, so any link
    ''' between showing the clock and showing the year lies outside this class.
    ''' </summary>
    Public Property mPrpOnClockWithYear() As Boolean
        Get
            Return mBlnOnClockWithYear
        End Get
        Set(ByVal value As Boolean)
            mBlnOnClockWithYear = value
        End Set
    End Property

    Public Property mPrpFFormOn() As Boolean
        Get
            Return mBlnFFormOn
        End Get
        Set(ByVal value As Boolean)
            mBlnFFormOn = value
        End Set
    End Property

    Public Property mPrpCloseMin() As Boolean
        Get
            Return mBlnCloseMin
        End Get
        Set(ByVal value As Boolean)
            mBlnCloseMin = value
        End Set
    End Property

    ''' <summary>
    ''' Accepts Nothing, empty or padded text without checks, so readers get back exactly what was
    ''' assigned.
    ''' </summary>
    Public Property mPrpSkinName() As String
        Get
            Return mStrSkinName
        End Get
        Set(ByVal value As String)
            mStrSkinName = value
        End Set
    End Property

    ''' <summary>
    ''' The path is held only as text; nothing here checks that the file exists, can be read, or
    ''' that the string is even a valid path.
    ''' </summary>
    Public Property mPrpSoundFilePath() As String
        Get
            Return mStrSoundFilePath
        End Get
        Set(ByVal value As String)
            mStrSoundFilePath = value
        End Set
    End Property

#End Region

End Class
