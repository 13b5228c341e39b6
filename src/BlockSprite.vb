''' <summary>
''' Holds a texture, its screen position and the source rectangle to draw from.
''' </summary>
Public Class BlockSprite
    Private _X As Decimal
    Private _Y As Decimal
    Private _TextureNum As Integer
    Private _Texture As Microsoft.DirectX.Direct3D.Texture
    Private _SrcRect As Rectangle

    Public Property SrcRect() As Rectangle
        Set(ByVal Value As Rectangle)
        End Set
        Get
            Return _SrcRect
        End Get
    End Property
    Public ReadOnly Property Texture() As Microsoft.DirectX.Direct3D.Texture
        Get
            Return _Texture
        End Get
    End Property

    ''' <summary>
    ''' Clears the rectangle to its empty default, then releases the texture.
    ''' </summary>
    Private Sub Dispose()
        _SrcRect = Nothing
        ' The check means a second call does not touch a texture that was already released.
        If Not _Texture Is Nothing Then
            _Texture.Dispose()
        End If
        _Texture = Nothing
    End Sub
    Public Property X() As Decimal
        Set(ByVal Value As Decimal)
            _X = Value
        End Set
        Get
            Return _X
        End Get
    End Property
    Public Property Y() As Decimal
        Set(ByVal Value As Decimal)
            _Y = Value
        End Set
        Get
            Return _Y
        End Get
    End Property
    Public Property TextureNum() As Integer
        Set(ByVal Value As Integer)
            _TextureNum = Value
        End Set
        Get
            Return _TextureNum
        End Get
    End Property
    ''' <summary>
    ''' Rectangle is a structure, so the caller's value is copied.
    ''' </summary>
    Public Sub SetRect(ByVal Rect As Rectangle)
        _SrcRect = Rect
    End Sub

End Class
