''' <summary>
''' Holds one Direct3D texture, a source rectangle within it, an X, Y position and a texture number.
''' The constructor builds the texture and makes the whole image the source. SetRect can then narrow
''' the source to one region of that texture.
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

    Private Sub Dispose()
        _SrcRect = Nothing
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
    ''' The SrcRect setter stores nothing, so SetRect is the way to change the source region.
    ''' </summary>
    Public Sub SetRect(ByVal Rect As Rectangle)
        _SrcRect = Rect
    End Sub
    ''' <summary>
    ''' The arguments are top-left corner and size, so (64, 0, 64, 64) selects the second 64-pixel
    ''' cell of the top row.
    ''' </summary>
    Public Sub SetRect(ByVal X As Integer, ByVal Y As Integer, ByVal W As Integer, ByVal H As Integer)
        _SrcRect = New Rectangle(X, Y, W, H)
    End Sub
    ''' <summary>
    ''' The texture is made from Bmp scaled to Width x Height, and the whole of it is the source.
    ''' </summary>
    Public Sub New(ByVal Device As Microsoft.DirectX.Direct3D.Device, ByVal Bmp As Bitmap, ByVal Width As Integer, ByVal Height As Integer)
        ' The bitmap is first rescaled to Width x Height. Pool.Managed lets Direct3D keep its own
        ' copy and restore the texture after a device loss.
        _Texture = New Microsoft.DirectX.Direct3D.Texture(Device, New Bitmap(Bmp, Width, Height), Microsoft.DirectX.Direct3D.Usage.None, Microsoft.DirectX.Direct3D.Pool.Managed)
        _SrcRect = New Rectangle(0, 0, Width, Height)
    End Sub

End Class
