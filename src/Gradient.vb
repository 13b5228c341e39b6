' Holds the settings for one two-colour gradient. These settings are a from/to rectangle, two
' scroll factors, two alpha/red/green/blue colour sets, two location points, a texture number, a
' brush type, a foreground flag, an optional type string and an image. The class does no drawing
' itself; callers read every value back through its properties. Three filled constructors cover
' different subsets of these fields, and anything they skip keeps its default. Animate is the only
' member with logic, and it steps a private keyframe counter.
Imports Microsoft.DirectX
Imports Microsoft.DirectX.Direct3D

''' <summary>
''' A simple set of two screen-size quads with a gradient to illuminate the screen (or limit illumination to certain space) in Walk and/or Run
''' </summary>
''' <remarks></remarks>
Public Class Gradient
    ''' <summary>
    ''' Corners of the gradient's span. Every filled constructor sets them, and nothing here checks
    ''' that a From value lies below its To value.
    ''' </summary>
    Private _xFrom As Integer
    Private _yFrom As Integer
    Private _xTo As Integer
    Private _yTo As Integer

    ''' <summary>
    ''' Decimal scroll factors, stored and returned unchanged; no member of this class uses them in
    ''' a calculation.
    ''' </summary>
    Private _ScrollFactorX As Decimal
    Private _ScrollFactorY As Decimal


    ''' <summary>
    ''' First colour set, one Decimal per channel. No range is clamped here, so each value is kept
    ''' exactly as passed.
    ''' </summary>
    Private _Alpha1 As Decimal
    Private _Red1 As Decimal
    Private _Green1 As Decimal
    Private _Blue1 As Decimal

    ''' <summary>
    ''' Second colour set, paired field for field with the first one above.
    ''' </summary>
    Private _Alpha2 As Decimal
    Private _Red2 As Decimal
    Private _Green2 As Decimal
    Private _Blue2 As Decimal

    ''' <summary>
    ''' Two points set only by the two constructors without a GT argument. The GType constructor
    ''' leaves all four at 0.
    ''' </summary>
    Private _LocX1 As Integer
    Private _LocY1 As Integer
    Private _LocX2 As Integer
    Private _LocY2 As Integer
    ''' <summary>
    ''' Set only by the constructor that takes GT or through the property; otherwise it stays
    ''' Nothing.
    ''' </summary>
    Private _GType As String

    ''' <summary>
    ''' _KF is the current frame. Each Animate call moves it by _KFSpeed and wraps it by _KFMax. No
    ''' constructor or property touches these three fields.
    ''' </summary>
    Private _KF As Integer
    Private _KFMax As Integer
    Private _KFSpeed As Integer

    ''' <summary>
    ''' No constructor sets the image; only the Image property does, so it is Nothing until
    ''' assigned.
    ''' </summary>
    Private _Image As Image
    ''' <summary>
    ''' Brush type and texture are integer codes passed straight through. _Foreground stays 0 unless
    ''' the 21-argument constructor or its property sets it.
    ''' </summary>
    Private _BrushType As Integer
    Private _TextureVal As Integer
    Private _Foreground As Integer

    ''' <summary>
    ''' Leaves every field at its default: 0 for the numbers and Nothing for GType and Image.
    ''' </summary>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Twenty-argument form: it sets Foreground to 0 explicitly and leaves GType as Nothing.
    ''' </summary>
    Public Sub New(ByVal xF As Integer, ByVal yF As Integer, ByVal xT As Integer, ByVal yT As Integer, ByVal SFX As Decimal, ByVal SFY As Decimal, ByVal A1 As Decimal, ByVal R1 As Decimal, ByVal G1 As Decimal, ByVal B1 As Decimal, ByVal A2 As Decimal, ByVal R2 As Decimal, ByVal G2 As Decimal, ByVal B2 As Decimal, ByVal LX1 As Integer, ByVal LY1 As Integer, ByVal LX2 As Integer, ByVal LY2 As Integer, ByVal Textu As Integer, ByVal BrushTyp As Integer)
        _xFrom = xF
        _yFrom = yF
        _xTo = xT
        _yTo = yT
        _ScrollFactorX = SFX
        _ScrollFactorY = SFY
        _Alpha1 = A1
        _Red1 = R1
        _Green1 = G1
        _Blue1 = B1
        _Alpha2 = A2
        _Red2 = R2
        _Green2 = G2
        _Blue2 = B2
        _LocX1 = LX1
        _LocY1 = LY1
        _LocX2 = LX2
        _LocY2 = LY2

        _TextureVal = Textu
        _BrushType = BrushTyp
        _Foreground = 0
    End Sub

    ''' <summary>
    ''' Same as the form above, but it also takes the foreground value FG instead of forcing 0.
    ''' </summary>
    Public Sub New(ByVal xF As Integer, ByVal yF As Integer, ByVal xT As Integer, ByVal yT As Integer, ByVal SFX As Decimal, ByVal SFY As Decimal, ByVal A1 As Decimal, ByVal R1 As Decimal, ByVal G1 As Decimal, ByVal B1 As Decimal, ByVal A2 As Decimal, ByVal R2 As Decimal, ByVal G2 As Decimal, ByVal B2 As Decimal, ByVal LX1 As Integer, ByVal LY1 As Integer, ByVal LX2 As Integer, ByVal LY2 As Integer, ByVal Textu As Integer, ByVal BrushTyp As Integer, ByVal FG As Integer)
        _xFrom = xF
        _yFrom = yF
        _xTo = xT
        _yTo = yT
        _ScrollFactorX = SFX
        _ScrollFactorY = SFY
        _Alpha1 = A1
        _Red1 = R1
        _Green1 = G1
        _Blue1 = B1
        _Alpha2 = A2
        _Red2 = R2
        _Green2 = G2
        _Blue2 = B2
        _LocX1 = LX1
        _LocY1 = LY1
        _LocX2 = LX2
        _LocY2 = LY2

        _TextureVal = Textu
        _BrushType = BrushTyp
        _Foreground = FG

    End Sub


    ''' <summary>
    ''' The only constructor that fills GType. It takes no location points, so LocX1 through LocY2
    ''' stay 0, and Foreground stays at its default of 0.
    ''' </summary>
    Public Sub New(ByVal GT As String, ByVal xF As Integer, ByVal yF As Integer, ByVal xT As Integer, ByVal yT As Integer, ByVal SFX As Decimal, ByVal SFY As Decimal, ByVal A1 As Decimal, ByVal R1 As Decimal, ByVal G1 As Decimal, ByVal B1 As Decimal, ByVal A2 As Decimal, ByVal R2 As Decimal, ByVal G2 As Decimal, ByVal B2 As Decimal, ByVal Textu As Integer, ByVal BrushTyp As Integer)
        _GType = GT
        _xFrom = xF
        _yFrom = yF
        _xTo = xT
        _yTo = yT
        _ScrollFactorX = SFX
        _ScrollFactorY = SFY
        _Alpha1 = A1
        _Red1 = R1
        _Green1 = G1
        _Blue1 = B1
        _Alpha2 = A2
        _Red2 = R2
        _Green2 = G2
        _Blue2 = B2
        _TextureVal = Textu
        _BrushType = BrushTyp
    End Sub


#Region "Properties"


    ''' <summary>
    ''' Each property in this region reads or writes its own field with no validation. For example,
    ''' setting xTo below xFrom or a colour channel below zero is accepted as is.
    ''' </summary>
    Public Property TextureVal() As Integer
        Get
            Return _TextureVal
        End Get
        Set(ByVal value As Integer)
            _TextureVal = value
        End Set
    End Property

    Public Property xFrom() As Integer
        Get
            Return _xFrom
        End Get
        Set(ByVal value As Integer)
            _xFrom = value
        End Set
    End Property
    Public Property xTo() As Integer
        Get
            Return _xTo
        End Get
        Set(ByVal value As Integer)
            _xTo = value
        End Set
    End Property
    Public Property yFrom() As Integer
        Get
            Return _yFrom
        End Get
        Set(ByVal value As Integer)
            _yFrom = value
        End Set
    End Property
    Public Property yTo() As Integer
        Get
            Return _yTo
        End Get
        Set(ByVal value As Integer)
            _yTo = value
        End Set
    End Property


    Public Property LocX1() As Integer
        Get
            Return _LocX1
        End Get
        Set(ByVal value As Integer)
            _LocX1 = value
        End Set
    End Property
    Public Property LocX2() As Integer
        Get
            Return _LocX2
        End Get
        Set(ByVal value As Integer)
            _LocX2 = value
        End Set
    End Property
    Public Property LocY1() As Integer
        Get
            Return _LocY1
        End Get
        Set(ByVal value As Integer)
            _LocY1 = value
        End Set
    End Property
    Public Property LocY2() As Integer
        Get
            Return _LocY2
        End Get
        Set(ByVal value As Integer)
            _LocY2 = value
        End Set
    End Property

    Public Property ScrollFactorX() As Decimal
        Get
            Return _ScrollFactorX
        End Get
        Set(ByVal value As Decimal)
            _ScrollFactorX = value
        End Set
    End Property
    Public Property ScrollFactorY() As Decimal
        Get
            Return _ScrollFactorY
        End Get
        Set(ByVal value As Decimal)
            _ScrollFactorY = value
        End Set
    End Property

    Public Property Alpha1() As Decimal
        Get
            Return _Alpha1
        End Get
        Set(ByVal value As Decimal)
            _Alpha1 = value
        End Set
    End Property
    Public Property Red1() As Decimal
        Get
            Return _Red1
        End Get
        Set(ByVal value As Decimal)
            _Red1 = value
        End Set
    End Property
    Public Property Green1() As Decimal
        Get
            Return _Green1
        End Get
        Set(ByVal value As Decimal)
            _Green1 = value
        End Set
    End Property
    Public Property Blue1() As Decimal
        Get
            Return _Blue1
        End Get
        Set(ByVal value As Decimal)
            _Blue1 = value
        End Set
    End Property

    Public Property Alpha2() As Decimal
        Get
            Return _Alpha2
        End Get
        Set(ByVal value As Decimal)
            _Alpha2 = value
        End Set
    End Property
    Public Property Red2() As Decimal
        Get
            Return _Red2
        End Get
        Set(ByVal value As Decimal)
            _Red2 = value
        End Set
    End Property
    Public Property Green2() As Decimal
        Get
            Return _Green2
        End Get
        Set(ByVal value As Decimal)
            _Green2 = value
        End Set
    End Property
    Public Property Blue2() As Decimal
        Get
            Return _Blue2
        End Get
        Set(ByVal value As Decimal)
            _Blue2 = value
        End Set
    End Property


    ''' <summary>
    ''' Returns Nothing for objects built by any constructor except the GT one, unless set here.
    ''' </summary>
    Public Property GType() As String
        Get
            Return _GType
        End Get
        Set(ByVal value As String)
            _GType = value
        End Set
    End Property

    Public Property Foreground() As Integer
        Get
            Return _Foreground
        End Get
        Set(ByVal value As Integer)
            _Foreground = value
        End Set
    End Property

    Public Property BrushType() As Integer
        Get
            Return _BrushType
        End Get
        Set(ByVal value As Integer)
            _BrushType = value
        End Set
    End Property
    ''' <summary>
    ''' The only way to attach an image, since no constructor takes one.
    ''' </summary>
    Public Property Image() As Image
        Get
            Return _Image
        End Get
        Set(ByVal value As Image)
            _Image = value
        End Set
    End Property

#End Region
    ''' <summary>
    ''' Not a particularly smooth animation
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Animate()
        ' The remainder keeps the frame below _KFMax when the values are positive. For example,
        ' _KF 5, _KFSpeed 3 and _KFMax 6 give 8 Mod 6 = 2, so the counter jumps and wraps rather
        ' than moving one step at a time.
        _KF += _KFSpeed
        _KF = _KF Mod _KFMax
    End Sub
End Class
