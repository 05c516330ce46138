''' <summary>
''' Holds a Boolean lock flag and a Point location as plain get/set properties with no checks; until
''' set, the flag is False and the location is (0,0).
''' </summary>
Public Class clsConfigFloatForm

#Region "Shared Value"
    Private mBlnLocked As Boolean
    Private mObjLocation As New System.Drawing.Point
#End Region

#Region "Property"

    Public Property mPrpLocked() As Boolean
        Get
            Return mBlnLocked
        End Get
        Set(ByVal value As Boolean)
            mBlnLocked = value
        End Set
    End Property

    Public Property mPrpLocation() As System.Drawing.Point
        Get
            Return mObjLocation
        End Get
        Set(ByVal value As System.Drawing.Point)
            mObjLocation = value
        End Set
    End Property

#End Region
End Class
