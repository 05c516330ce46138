''' <summary>
''' Holds one skin's settings as plain get/set properties with no checks: a name, four Point
''' positions and five Colors. The positions and the first four colors cover the same four elements:
''' the title, the lock Btm, the close Btm and the number. The fifth color is a separate transparent
''' color. Until set, the name is Nothing, each Point is (0,0) and each Color is the default Color
''' value. The transparent color also gets that default, even though it is declared without New,
''' because Color is a structure.
''' </summary>
Public Class clsConfigSkinStruct

#Region "Shared Value"

    Private mStrSkinName As String
    Private mObjTitleLocation As New System.Drawing.Point
    Private mObjLockBtmLocation As New System.Drawing.Point
    Private mObjCloseBtmLocation As New System.Drawing.Point
    Private mObjNumLocation As New System.Drawing.Point
    Private mObjTitleColor As New System.Drawing.Color
    Private mObjLockBtmColor As New System.Drawing.Color
    Private mObjCloseBtmColor As New System.Drawing.Color
    Private mObjNumColor As New System.Drawing.Color
    Private mObjTransparentColor As System.Drawing.Color
#End Region

#Region "Property Area"
    Public Property mPrpSkinName() As String
        Get
            Return mStrSkinName
        End Get
        Set(ByVal value As String)
            mStrSkinName = value
        End Set
    End Property

    Public Property mPrpTitleLocation() As System.Drawing.Point
        Get
            Return mObjTitleLocation
        End Get
        Set(ByVal value As System.Drawing.Point)
            mObjTitleLocation = value
        End Set
    End Property

    Public Property mPrpLockBtmLocation() As System.Drawing.Point
        Get
            Return mObjLockBtmLocation
        End Get
        Set(ByVal value As System.Drawing.Point)
            mObjLockBtmLocation = value
        End Set
    End Property

    Public Property mPrpCloseBtmLocation() As System.Drawing.Point
        Get
            Return mObjCloseBtmLocation
        End Get
        Set(ByVal value As System.Drawing.Point)
            mObjCloseBtmLocation = value
        End Set
    End Property

    Public Property mPrpNumLocation() As System.Drawing.Point
        Get
            Return mObjNumLocation
        End Get
        Set(ByVal value As System.Drawing.Point)
            mObjNumLocation = value
        End Set
    End Property

    Public Property mPrpTitleColor() As System.Drawing.Color
        Get
            Return mObjTitleColor
        End Get
        Set(ByVal value As System.Drawing.Color)
            mObjTitleColor = value
        End Set
    End Property


    Public Property mPrpLockBtmColor() As System.Drawing.Color
        Get
            Return mObjLockBtmColor
        End Get
        Set(ByVal value As System.Drawing.Color)
            mObjLockBtmColor = value
        End Set
    End Property


    Public Property mPrpCloseBtmColor() As System.Drawing.Color
        Get
            Return mObjCloseBtmColor
        End Get
        Set(ByVal value As System.Drawing.Color)
            mObjCloseBtmColor = value
        End Set
    End Property


    Public Property mPrpNumColor() As System.Drawing.Color
        Get
            Return mObjNumColor
        End Get
        Set(ByVal value As System.Drawing.Color)
            mObjNumColor = value
        End Set
    End Property

    Public Property mPrpTransparentColor() As System.Drawing.Color
        Get
            Return mObjTransparentColor
        End Get
        Set(ByVal value As System.Drawing.Color)
            mObjTransparentColor = value
        End Set
    End Property

#End Region

End Class
