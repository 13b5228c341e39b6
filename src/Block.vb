' Holds one map tile or object: its layout box (the D values), its drawn box (Left, Top, Width and
' Height, trimmed from the layout box by Offset and Inset), its physics and gameplay flags, its
' keyframe animation and its slope profile. Construction sets defaults, then calls SetMaterial,
' then FixBlocks derives the drawn box, and SetupSlopeTop builds per-column top heights when a
' slope is set. Each step, Move and Rotate update the position and record the rotational
' displacement. Both finish in SetBlockVelocity, which adds the rotational, linear and constant
' parts into VelocityX and VelocityY. Animate advances a fractional keyframe index through arrays
' that SetupKF must first size to KFMax, and KFDoAction applies the text action stored for the
' current frame.
Partial Public Class Block
    'Represents the most basic element of all things. Used in map for collision creation, and processing of
    'blocks based on freedom and interaction

    'Some of these properties are unused, existing as vestigial elements not yet removed.

    Public Sub New()
        MyBase.New()
        ' Only Visible and the constant velocities are set. Every other field keeps its type
        ' default, so the keyframe arrays and _SlopeTop stay unallocated until SetupKF or
        ' SetupSlopeTop runs.
        Visible = True
        'Initialize here if needed
        ConstantVelocityX = 0
        ConstantVelocityY = 0
    End Sub
    ''' <summary>
    ''' Builds a block of the named material with its layout corner at Loc. The long run of
    ''' assignments sets defaults first, so SetMaterial(Mat) can override any of them. FixBlocks
    ''' then derives the drawn box, and SetupSlopeTop runs only if HasSlope ended up true.
    ''' </summary>
    Public Sub New(ByVal Mat As String, ByVal Loc As Point)
        MyBase.New()

        'Option to create from string
        DLeft = Loc.X
        DTop = Loc.Y
        _FrameNum = 0
        _Speed = 1
        _AnimLength = 0
        Visible = True
        Landable = True


        ' Angle starts at 180 degrees. While both radii are zero, Rotate would place the block on
        ' its rotation center, so the starting angle only matters once radii are set.
        Angle = 180
        XRadius = 0
        YRadius = 0
        AngleInterval = 0
        SetRotationCenter()

        VelocityX = 0
        VelocityY = 0
        Movement = False
        LinVelocityX = 0
        LinVelocityY = 0
        HeldVelocityX = 0
        HeldVelocityY = 0
        ' Move tests DLeft or DTop plus the size against these bounds. While they stay at zero,
        ' the right-edge test in Move fires for any block whose DLeft + DWidth is positive.
        LBound = 0
        RBound = 0
        UBound = 0
        DBound = 0

        Offset = New Point(0, 0)
        Inset = New Point(0, 0)
        LaunchOffset = New Point(0, 0)

        Offense = 0
        Defense = 0
        HP = 0
        Transition = -1
        Harmful = False
        Message = ""
        ScrollFactor = 1
        Background = False
        Points = 0
        Moving = False
        ' -1 is the value the TriggersCutscene field comment treats as no cutscene.
        TriggersCutscene = -1

        Layer = 9
        ConstantVelocityX = 0
        ConstantVelocityY = 0
        OCoordX = -1
        OCoordY = -1
        NewIndex = 0
        GivesItem = -1
        Diggable = 0
        MagnBott = 0
        OKwithSuit = 1

        ' Rotate reverses at the limits only when neither value is -1, so -1 turns the
        ' back-and-forth swing off.
        AngleRange1 = -1
        AngleRange2 = -1
        BounceCeiling = 1
        KFMirrored = False
        ' MTop copies Top as it stands at this point. FixBlocks later changes Top but not MTop,
        ' and only a MagnBott of 1 makes Move and SetBlockVelocity keep MTop tied to Bottom.
        MTop = Top
        Toggle = 0
        Toggled = 0
        SpikyTop = False
        HasSlope = False
        Slope = 0
        DepletesOxygen = 0
        Looparound = 0
        LSideExc = False
        RSideExc = False
        DSideExc = False
        Sinking = False
        SinkingVelocity = 0
        RisingVelocity = 0
        Collectible = False

        HealthEffect = 0
        HealthMaxEffect = 0
        LifeEffect = 0
        OffenseEffect = 0
        DefenseEffect = 0
        TextureNum = 0
        TextureNumOn = 0
        Hidden = 0
        TiedToLength = 0
        FluidMove = 0
        _RandomC = False
        Looping = 0
        ' SetMaterial runs after every default above, so its assignments win. FixBlocks must
        ' follow it because it reads DWidth, DHeight, Offset and Inset. This constructor never
        ' sets DWidth or DHeight, so they come from SetMaterial or stay at zero.
        SetMaterial(Mat)
        FixBlocks()
        ' The slope table is built last because it is sized from the drawn Width that FixBlocks
        ' just computed.
        If HasSlope = True Then
            SetupSlopeTop()
        End If
    End Sub
    ''' <summary>
    ''' Same setup as the position constructor, but with an explicit layout size of Wt by ht. Drawn
    ''' and layout coordinates both start at Loc with that size, and FixBlocks later trims the drawn
    ''' ones by Offset and Inset.
    ''' </summary>
    Public Sub New(ByVal Mat As String, ByVal Loc As Point, ByVal Wt As Integer, ByVal ht As Integer)
        MyBase.New()
        'Option to create from string
        Fluid = False
        DWidth = Wt
        DHeight = ht
        Width = Wt
        Height = ht
        DLeft = Loc.X
        DTop = Loc.Y
        Left = Loc.X
        Top = Loc.Y
        _FrameNum = 0
        _Speed = 1
        _AnimLength = 0
        Visible = True

        Angle = 180
        XRadius = 0
        YRadius = 0
        AngleInterval = 0
        SetRotationCenter()

        VelocityX = 0
        VelocityY = 0
        Movement = False
        LinVelocityX = 0
        LinVelocityY = 0
        HeldVelocityX = 0
        HeldVelocityY = 0
        LBound = 0
        RBound = 0
        UBound = 0
        DBound = 0

        Offset = New Point(0, 0)
        Inset = New Point(0, 0)
        LaunchOffset = New Point(0, 0)

        Offense = 0
        Defense = 0
        HP = 0
        Transition = -1
        Harmful = False
        Message = ""
        ScrollFactor = 1
        Background = False
        Points = 0
        Moving = False
        TriggersCutscene = -1

        Layer = 9
        ConstantVelocityX = 0
        ConstantVelocityY = 0
        OCoordX = -1
        OCoordY = -1
        NewIndex = 0
        GivesItem = -1
        Diggable = 0
        MagnBott = 0
        OKwithSuit = 1

        AngleRange1 = -1
        AngleRange2 = -1
        BounceCeiling = 1
        KFMirrored = False
        ' Top was set to Loc.Y above, so MTop starts at Loc.Y, before FixBlocks adds Offset.Y to
        ' Top.
        MTop = Top
        Toggle = 0
        Toggled = 0
        SpikyTop = False
        HasSlope = False
        Slope = 0
        DepletesOxygen = 0
        Looparound = 0
        LSideExc = False
        RSideExc = False
        DSideExc = False
        Sinking = False
        SinkingVelocity = 0
        RisingVelocity = 0
        Collectible = False

        HealthEffect = 0
        HealthMaxEffect = 0
        LifeEffect = 0
        OffenseEffect = 0
        DefenseEffect = 0
        TextureNum = 0
        TextureNumOn = 0
        Hidden = 0
        TiedToLength = 0
        FluidMove = 0
        _RandomC = False
        SetMaterial(Mat)
        ' DWidth and DHeight are assigned again after SetMaterial. The size passed in therefore
        ' wins over any size the material sets, and FixBlocks uses it.
        DWidth = Wt
        DHeight = ht
        Looping = 0
        FixBlocks()
        If HasSlope = True Then
            SetupSlopeTop()
        End If
    End Sub
    ''' <summary>
    ''' Returns most fields to zero, False or Nothing, so the block is invisible and motionless and
    ''' has no material or image reference, then calls the base Finalize. Stompable, Elasticity,
    ''' Landable, KFSpeed, KFMax, the keyframe arrays and the slope table are not touched.
    ''' </summary>
    Public Sub Dispose()
        Fluid = False
        DWidth = 0
        DHeight = 0
        Width = 0
        Height = 0
        DLeft = 0
        DTop = 0
        Left = 0
        Top = 0
        _FrameNum = 0
        _Speed = 0
        _AnimLength = 0

        Visible = False
        Angle = 0
        XRadius = 0
        YRadius = 0
        AngleInterval = 0
        VelocityX = 0
        VelocityY = 0
        Movement = False
        LinVelocityX = 0
        LinVelocityY = 0
        HeldVelocityX = 0
        HeldVelocityY = 0
        LBound = 0
        RBound = 0
        UBound = 0
        DBound = 0
        Offense = 0
        Defense = 0
        HP = 0
        Transition = 0
        Harmful = False
        Message = Nothing
        ScrollFactor = 0
        Background = False
        Points = 0
        Moving = False
        TriggersCutscene = 0
        Layer = 0
        ConstantVelocityX = 0
        ConstantVelocityY = 0
        OCoordX = 0
        OCoordY = 0
        NewIndex = 0
        GivesItem = 0
        Diggable = 0
        MagnBott = 0
        OKwithSuit = 0
        AngleRange1 = 0
        AngleRange2 = 0
        BounceCeiling = 0
        KFMirrored = False
        MTop = 0
        Toggle = 0
        Toggled = 0
        SpikyTop = False
        HasSlope = False
        Slope = 0
        DepletesOxygen = 0
        Looparound = 0
        LSideExc = False
        RSideExc = False
        DSideExc = False
        Sinking = False
        SinkingVelocity = 0
        RisingVelocity = 0
        Collectible = False

        HealthEffect = 0
        HealthMaxEffect = 0
        LifeEffect = 0
        OffenseEffect = 0
        DefenseEffect = 0
        TextureNum = 0
        TextureNumOn = 0
        Hidden = 0
        TiedToLength = 0
        FluidMove = 0
        _RandomC = False

        Material = Nothing
        ImageRef = Nothing
        ImageOnRef = Nothing
        Comment = Nothing
        KF = 0
        DWidth = 0
        DHeight = 0
        Looping = 0
        HasSlope = False
        MyBase.Finalize()

    End Sub
    ''' <summary>
    ''' Clones an existing block. SetMaterial(Bl.Material) runs first, then each copied property
    ''' overwrites what the material set, so the copy matches Bl rather than the material defaults.
    ''' KF, KFMax, the keyframe arrays, Category, ImageRef, Elasticity, Bounceable and Launch are
    ''' not copied; they keep whatever SetMaterial leaves in them.
    ''' </summary>
    Public Sub New(ByVal Bl As Block)
        MyBase.New()
        TextureNumOn = Bl.TextureNumOn
        TextureNum = Bl.TextureNum
        SetMaterial(Bl.Material)
        Stompable = Bl.Stompable
        NaturalWidth = Bl.NaturalWidth
        NaturalHeight = Bl.NaturalHeight
        Fluid = Bl.Fluid
        DWidth = Bl.DWidth
        DHeight = Bl.DHeight
        Width = Bl.Width
        Height = Bl.Height
        DLeft = Bl.DLeft
        DTop = Bl.DTop
        Left = Bl.Left
        Top = Bl.Top
        ' FrameNum and KFSpeed are copied, but the keyframe position KF is not.
        FrameNum = Bl.FrameNum
        KFSpeed = Bl.KFSpeed

        Visible = Bl.Visible
        Angle = Bl.Angle
        XRadius = Bl.XRadius
        YRadius = Bl.YRadius
        AngleInterval = Bl.AngleInterval
        SetRotationCenter()
        VelocityX = Bl.VelocityX
        VelocityY = Bl.VelocityY
        Movement = Bl.Movement
        LinVelocityX = Bl.LinVelocityX
        LinVelocityY = Bl.LinVelocityY
        HeldVelocityX = Bl.HeldVelocityX
        HeldVelocityY = Bl.HeldVelocityY
        LBound = Bl.LBound
        RBound = Bl.RBound
        UBound = Bl.UBound
        DBound = Bl.DBound
        ' Point is a structure, so Offset, Inset and LaunchOffset are copied by value and later
        ' changes to Bl's points do not reach this block.
        Offset = Bl.Offset
        Inset = Bl.Inset
        LaunchOffset = Bl.LaunchOffset
        DepletesOxygen = Bl.DepletesOxygen
        Offense = Bl.Offense
        Defense = Bl.Defense
        HP = Bl.HP
        Transition = Bl.Transition
        Harmful = Bl.Harmful
        Message = Bl.Message
        ScrollFactor = Bl.ScrollFactor
        Background = Bl.Background
        Points = Bl.Points
        Moving = Bl.Moving
        FluidMove = Bl.FluidMove
        TriggersCutscene = Bl.TriggersCutscene
        Layer = Bl.Layer
        ConstantVelocityX = Bl.ConstantVelocityX
        ConstantVelocityY = Bl.ConstantVelocityY
        OCoordX = Bl.OCoordX
        OCoordY = Bl.OCoordY
        NewIndex = Bl.NewIndex
        GivesItem = Bl.GivesItem
        Diggable = Bl.Diggable
        MagnBott = Bl.MagnBott
        OKwithSuit = Bl.OKwithSuit
        AngleRange1 = Bl.AngleRange1
        AngleRange2 = Bl.AngleRange2
        BounceCeiling = Bl.BounceCeiling
        KFMirrored = Bl.KFMirrored
        MTop = Bl.MTop
        Toggle = Bl.Toggle
        Toggled = Bl.Toggled
        SpikyTop = Bl.SpikyTop
        HasSlope = Bl.HasSlope
        Slope = Bl.Slope
        Looparound = Bl.Looparound
        LSideExc = Bl.LSideExc
        RSideExc = Bl.RSideExc
        DSideExc = Bl.DSideExc
        Sinking = Bl.Sinking
        SinkingVelocity = Bl.SinkingVelocity
        RisingVelocity = Bl.RisingVelocity
        Collectible = Bl.Collectible

        HealthEffect = Bl.HealthEffect
        HealthMaxEffect = Bl.HealthMaxEffect
        LifeEffect = Bl.LifeEffect
        OffenseEffect = Bl.OffenseEffect
        DefenseEffect = Bl.DefenseEffect
        DWidth = Bl.DWidth
        DHeight = Bl.DHeight
        TiedToLength = Bl.TiedToLength
        ' Arrays are reference types, so this shares Bl's TiedTo array: changing an element
        ' through either block changes it for both.
        TiedTo = Bl.TiedTo
        TempChange = Bl.TempChange
        Winning = Bl.Winning
        Deadly = Bl.Deadly
        SlideCoeff = Bl.SlideCoeff
        OKwithSuit = Bl.OKwithSuit
        Directional = Bl.Directional
        BounceFactor = Bl.BounceFactor
        Hidden = Bl.Hidden
        Opaque = Bl.Opaque
        Landable = Bl.Landable
        ' FixBlocks recomputes Left, Top, Width and Height from the copied D values, Offset and
        ' Inset, replacing the drawn values copied above.
        FixBlocks()
        HasSlope = Bl.HasSlope
        If HasSlope = True Then
            SetupSlopeTop()
        End If
        'Option to create from an existing Block
    End Sub


#Region "Fields"
    Private _ImageRef, _ImageOnRef As String
    ''' <summary>
    ''' Cleared at the start of every Move, and set to 1 only when that step wrapped the block to
    ''' the opposite bound.
    ''' </summary>
    Private _Looping As Byte
    Private _HasSlope As Boolean
    Private _Slope As Decimal
    ''' <summary>
    ''' One top height per drawn column, indexes 0 to Width. SetupSlopeTop fills it, and the default
    ''' SlopeTop indexer reads it.
    ''' </summary>
    Private _SlopeTop() As Decimal
    Private _Material As String 'Material string
    Private _Category As String 'Holds data about category
    Private _Comment As String 'Holds comment
    Private _NewIndex As Integer
    Private _Looparound As Byte 'Percolator - cylces between ends of map (0=none, 1=vert, 2=hor)
    Private _Sinking As Boolean 'Has the block just been destroyed?
    Private _SinkingVelocity As Decimal
    Private _RisingVelocity As Decimal
    Private _Launch As Byte 'Launches player
    Private _FluidMove As Integer 'Indicates if a movement block can "flow" around objects

    Private _HasItem As Byte

    Private _Toggled As Byte

    Private _Collectible As Boolean
    Private _SpikyTop As Boolean

    'Side excempts - whether the block can be jumped up through at the side
    Private _LSideExc, _RSideExc, _DSideExc As Boolean

    ''' <summary>
    ''' When true, a wrap in Move also puts the block at a random whole position on the other axis,
    ''' between that axis's bounds.
    ''' </summary>
    Private _RandomC As Boolean

    'Does the block look different from when it's on (i.e. Switches)
    Private _Hidden As Byte

    ''' <summary>
    ''' Animate overwrites TextureNum from _KFTextureNum for the current keyframe unless that
    ''' frame's picture is "null".
    ''' </summary>
    Private _TextureNum, _TextureNumOn As Short

    'Pertains to blocks which lessen OX (alter tile/face)
    Private _DepletesOxygen As Decimal

    'Array allowing for a random frame to be chosen for a Block of 
    'Material "random"
    Private _KFPicRef() As String
    ''' <summary>
    ''' Runs parallel to _KFPicRef and _KFAction: entry n of each belongs to keyframe n, and SetupKF
    ''' sizes all three to KFMax + 1.
    ''' </summary>
    Private _KFTextureNum() As Short
    ''' <summary>
    ''' _KF is a fractional keyframe position that Animate advances by _KFSpeed each call. It is
    ''' converted to a whole index when used to read the keyframe arrays.
    ''' </summary>
    Private _KF, _KFSpeed As Decimal
    Private _KFMax As Integer
    Private _KFMirrored As Boolean
    Private _KFAction() As String
    Private _Layer As Integer

    'Scroll factor of Block
    Private _ScrollFactor As Decimal

    'Does this block go in the background?
    Private _Background As Boolean

    'Allows rotation
    Private _AngleInterval, _Angle As Decimal

    ''' <summary>
    ''' -1 in either value switches off the swing limits in Rotate.
    ''' </summary>
    Private _AngleRange1, _AngleRange2 As Decimal

    ''' <summary>
    ''' Radii of the ellipse that Rotate places the block on around _RotationCenter; zero radii put
    ''' the block on the center itself.
    ''' </summary>
    Private _XRadius, _YRadius As Decimal

    ''' <summary>
    ''' A Point holds whole numbers only, so fractional linear steps that Move adds to it are
    ''' rounded when assigned.
    ''' </summary>
    Private _RotationCenter As Point

    'Actual velocity of block
    Private _VelocityX, _VelocityY As Decimal

    'X and Y velocity of block
    Private _LinVelocityX, _LinVelocityY As Decimal

    'X and Y velocity of block's contacter
    Private _HeldVelocityX, _HeldVelocityY As Decimal

    'Event - triggers cutscene at end if not -1 and
    'all processing is ceased until event elapses
    Private _TriggersCutscene As Integer

    'Indicates if this Block should be part of the movementModifier array
    Private _Movement As Boolean

    'Store temporary changes in this thing with regards to the map screen
    Private _TempChange As Decimal

    ''' <summary>
    ''' Displacement from the last Rotate call with the linear part removed; SetBlockVelocity adds
    ''' it into VelocityX and VelocityY.
    ''' </summary>
    Private _RotVX, _RotVY As Decimal

    'Store actual location on screen
    Private _Left, _Top As Decimal

    'Store "virtual" location (as if on game window)
    Private _DLeft, _DTop As Decimal
    ''' <summary>
    ''' Layout size before Offset and Inset trim it into Width and Height. A negative DWidth or
    ''' DHeight makes FixCoordinates take the drawn edge from DRight or DBottom instead.
    ''' </summary>
    Private _DWidth, _DHeight As Decimal

    'Stores what Width and Height the Block was as made
    Private _NaturalWidth, _NaturalHeight As Integer

    'Holds an array of Numbers that the block is related to; toggle 10, 
    'for instance, affects all blocks with a number of 10 in this array
    Private _TiedTo(10) As Integer 'Number of locations; MODIFY AS NEED BE
    Private _TiedToLength As Integer

    'Precalcs master top/bottom for the purposes of sidesteps
    Private _MTop As Decimal

    'Width and Height of Block
    Private _Width, _Height As Decimal

    'Elasticity value of block; part of Physics
    Private _Elasticity As Decimal

    'Deadly, winning, DSideExc
    Private _Deadly, _Winning As Boolean

    'Does this block have a direction?
    Private _Directional As Integer

    'Is this Block opaque to liquids and gases
    Private _Opaque As Boolean

    'Whether the top of the block is an "invincible" line that damages the 
    'avatar at the bottom from above
    Private _Stompable As Integer

    Private _MotionType As Integer 'What kind of movement does this block have?

    Private _FrameNum As Integer
    ''' <summary>
    ''' The X and Y properties do not use these fields; they map to _Left and _Top.
    ''' </summary>
    Private _X, _Y As Decimal

    ''' <summary>
    ''' Keeps the last point passed to the write-only Location property.
    ''' </summary>
    Private _Location As Point

    Private _Visible As Boolean

    'Can it bear weight or is it like a wall
    Private _Landable As Boolean

    'Relates to treadmill movement of magnets
    Private _MagnBott As Byte

    Private _Diggable As Byte
    Private _OKwithSuit As Byte

    ''' <summary>
    ''' Drawn position from the previous Rotate call, used by the next call to measure how far the
    ''' block moved.
    ''' </summary>
    Private _OldX As Decimal
    Private _OldY As Decimal

    'Is the block actually a container for other blocks
    Private _Fluid As Boolean

    Private _Speed As Integer
    Private _AnimLength As Integer 'Animation Length (# frames)
    Private _SlideCoeff As Decimal

    'Relates to bouncing
    Private _BounceFactor As Decimal
    Private _BounceCeiling As Decimal
    Private _Bounceable As Boolean

    'Arrangements for picture
    Private _Offset As Point 'Offset left and top ends of block (X, Y)
    Private _Inset As Point 'Shrink width and height (width, height)
    Private _LaunchOffset As Point 'Change to placement of attached Weapon

    'Variables that should be stripped and copied to WeaponBlock
    Private _Offense, _Defense As Decimal
    'Damage and absorption of block
    Private _HP As Decimal

    'Transition Value
    Private _Transition As Integer

    'Coordinates needed for the items in blocks
    Private _OCoordX, _OCoordY As Integer

    Private _Harmful As Boolean

    Private _Message As String

    'Points awarded to Player for interaction
    Private _Points As Integer

    'Multiplier for ScrollFactor
    Private _Moving As Boolean

    'Use to indicate switches; should be on/off
    Private _Toggle As Integer

    'A block can actually harbor an item if Block holds other Blocks
    Private _GivesItem As Integer
    ''' <summary>
    ''' Added on top of the linear and rotational velocities in SetBlockVelocity. Move reverses the
    ''' X value when the block bounces horizontally.
    ''' </summary>
    Private _ConstantVelocityX, _ConstantVelocityY As Decimal

    'These variables are needed to confer temporary "effect" to the avatar
    'while the avatar is on a block; these effects expire when the avatar 
    'is no longer on the thing.
    Private _HealthEffect, _HealthMaxEffect, _LifeEffect As Decimal
    Private _OffenseEffect, _DefenseEffect As Decimal

#End Region

#Region "Properties"
    Public Property TiedToLength() As Integer
        Get
            Return _TiedToLength
        End Get
        Set(ByVal Value As Integer)
            _TiedToLength = Value
        End Set
    End Property
    Public Property FluidMove() As Integer
        Get
            Return _FluidMove
        End Get
        Set(ByVal Value As Integer)
            _FluidMove = Value
        End Set
    End Property
    ''' <summary>
    ''' Gets and sets the array object itself, so callers edit _TiedTo in place.
    ''' </summary>
    Public Property TiedTo() As Integer()
        Get
            Return _TiedTo
        End Get
        Set(ByVal Value As Integer())
            _TiedTo = Value
        End Set
    End Property
    Public Property DepletesOxygen() As Decimal
        Get
            Return _DepletesOxygen
        End Get
        Set(ByVal Value As Decimal)
            _DepletesOxygen = Value
        End Set
    End Property
    Public Property Fluid() As Boolean
        Get
            Return _Fluid
        End Get
        Set(ByVal Value As Boolean)
            _Fluid = Value
        End Set
    End Property
    Public Property Launch() As Byte
        Get
            Return _Launch
        End Get
        Set(ByVal Value As Byte)
            _Launch = Value
        End Set
    End Property
    Public Property OldX() As Decimal
        Get
            Return _OldX
        End Get
        Set(ByVal Value As Decimal)
            _OldX = Value
        End Set
    End Property
    Public Property OldY() As Decimal
        Get
            Return _OldY
        End Get
        Set(ByVal Value As Decimal)
            _OldY = Value
        End Set
    End Property
    Public Property Hidden() As Byte
        Get
            Return _Hidden
        End Get
        Set(ByVal Value As Byte)
            _Hidden = Value
        End Set
    End Property
    Public Property Collectible() As Boolean
        Get
            Return _Collectible
        End Get
        Set(ByVal Value As Boolean)
            _Collectible = Value
        End Set
    End Property
    Public Property LSideExc() As Boolean
        Get
            Return _LSideExc
        End Get
        Set(ByVal Value As Boolean)
            _LSideExc = Value
        End Set
    End Property
    Public Property Sinking() As Boolean
        Get
            Return _Sinking
        End Get
        Set(ByVal Value As Boolean)
            _Sinking = Value
        End Set
    End Property
    Public Property SinkingVelocity() As Decimal
        Get
            Return _SinkingVelocity
        End Get
        Set(ByVal Value As Decimal)
            _SinkingVelocity = Value
        End Set
    End Property
    Public Property RisingVelocity() As Decimal
        Get
            Return _RisingVelocity
        End Get
        Set(ByVal Value As Decimal)
            _RisingVelocity = Value
        End Set
    End Property
    Public Property RSideExc() As Boolean
        Get
            Return _RSideExc
        End Get
        Set(ByVal Value As Boolean)
            _RSideExc = Value
        End Set
    End Property
    Public Property DSideExc() As Boolean
        Get
            Return _DSideExc
        End Get
        Set(ByVal Value As Boolean)
            _DSideExc = Value
        End Set
    End Property
    Public Property Looparound() As Byte
        Get
            Return _Looparound
        End Get
        Set(ByVal Value As Byte)
            _Looparound = Value
        End Set
    End Property
    Public Property NaturalWidth() As Integer
        Get
            Return _NaturalWidth
        End Get
        Set(ByVal Value As Integer)
            _NaturalWidth = Value
        End Set
    End Property
    Public Property NaturalHeight() As Integer
        Get
            Return _NaturalHeight
        End Get
        Set(ByVal Value As Integer)
            _NaturalHeight = Value
        End Set
    End Property
    ''' <summary>
    ''' Default indexer over _SlopeTop. It is valid only after SetupSlopeTop has sized the table,
    ''' for Indx from 0 to the Width in use at that time.
    ''' </summary>
    Default Public Property SlopeTop(ByVal Indx As Integer) As Decimal
        Get
            Return _SlopeTop(Indx)
        End Get
        Set(ByVal Value As Decimal)
            _SlopeTop(Indx) = Value
        End Set
    End Property
    ''' <summary>
    ''' The keyframe indexers read and write the arrays directly, so SetupKF must already have run
    ''' with a KFMax at least as large as Indx.
    ''' </summary>
    Public Property KFPicRef(ByVal Indx As Integer) As String
        Get
            Return _KFPicRef(Indx)
        End Get
        Set(ByVal Value As String)
            _KFPicRef(Indx) = Value
        End Set
    End Property
    Public Property KFAction(ByVal Indx As Integer) As String
        Get
            Return _KFAction(Indx)
        End Get
        Set(ByVal Value As String)
            _KFAction(Indx) = Value
        End Set
    End Property
    Public Property KFActionArray() As String()
        Get
            Return _KFAction
        End Get
        Set(ByVal Value As String())
            _KFAction = Value
        End Set
    End Property
    Public Property KFTextureNum(ByVal Indx As Integer) As Short
        Get
            Return _KFTextureNum(Indx)
        End Get
        Set(ByVal Value As Short)
            _KFTextureNum(Indx) = Value
        End Set
    End Property
    Public Property KFTextureNumArray() As Short()
        Get
            Return _KFTextureNum
        End Get
        Set(ByVal Value As Short())
            _KFTextureNum = Value
        End Set
    End Property
    Public Property SpikyTop() As Boolean
        Get
            Return _SpikyTop
        End Get
        Set(ByVal Value As Boolean)
            _SpikyTop = Value
        End Set
    End Property
    Public Property KFMirrored() As Boolean
        Get
            Return _KFMirrored
        End Get
        Set(ByVal Value As Boolean)
            _KFMirrored = Value
        End Set
    End Property
    Public Property AngleRange1() As Decimal
        Get
            Return _AngleRange1
        End Get
        Set(ByVal Value As Decimal)
            _AngleRange1 = Value
        End Set
    End Property
    Public Property MagnBott() As Byte
        Get
            Return _MagnBott
        End Get
        Set(ByVal Value As Byte)
            _MagnBott = Value
        End Set
    End Property
    Public Property Diggable() As Byte
        Get
            Return _Diggable
        End Get
        Set(ByVal Value As Byte)
            _Diggable = Value
        End Set
    End Property
    Public Property OKwithSuit() As Byte
        Get
            Return _OKwithSuit
        End Get
        Set(ByVal Value As Byte)
            _OKwithSuit = Value
        End Set
    End Property
    Public Property AngleRange2() As Decimal
        Get
            Return _AngleRange2
        End Get
        Set(ByVal Value As Decimal)
            _AngleRange2 = Value
        End Set
    End Property
    Public Property NewIndex() As Integer
        Get
            Return _NewIndex
        End Get
        Set(ByVal Value As Integer)
            _NewIndex = Value
        End Set
    End Property
    Public Property Toggle() As Integer
        Get
            Return _Toggle
        End Get
        Set(ByVal Value As Integer)
            _Toggle = Value
        End Set
    End Property
    Public Property Toggled() As Byte
        Get
            Return _Toggled
        End Get
        Set(ByVal Value As Byte)
            _Toggled = Value
        End Set
    End Property
    Public Property ConstantVelocityX() As Decimal
        Get
            Return _ConstantVelocityX
        End Get
        Set(ByVal Value As Decimal)
            _ConstantVelocityX = Value
            ' A Conveyor block's animation speed follows its belt speed: KFSpeed = -Value / 4. A
            ' value of 8 gives -2 keyframes per step, and the animation reverses when the belt
            ' does.
            If Category = "Conveyor" Then
                'Change block speed
                KFSpeed = Value * -1 / 4
            End If
        End Set
    End Property
    Public Property MTop() As Decimal
        Get
            Return _MTop
        End Get
        Set(ByVal Value As Decimal)
            _MTop = Value
        End Set
    End Property
    Public Property ConstantVelocityY() As Decimal
        Get
            Return _ConstantVelocityY
        End Get
        Set(ByVal Value As Decimal)
            _ConstantVelocityY = Value
        End Set
    End Property
    Public Property BounceCeiling() As Decimal
        Get
            Return _BounceCeiling
        End Get
        Set(ByVal Value As Decimal)
            _BounceCeiling = Value
        End Set
    End Property
    Public Property OCoordX() As Integer
        Get
            Return _OCoordX
        End Get
        Set(ByVal Value As Integer)
            _OCoordX = Value
        End Set
    End Property
    Public Property OCoordY() As Integer
        Get
            Return _OCoordY
        End Get
        Set(ByVal Value As Integer)
            _OCoordY = Value
        End Set
    End Property
    Public Property TriggersCutscene() As Integer
        Get
            Return _TriggersCutscene
        End Get
        Set(ByVal Value As Integer)
            _TriggersCutscene = Value
        End Set
    End Property
    Public Property RotVX() As Decimal
        Get
            Return _RotVX
        End Get
        Set(ByVal Value As Decimal)
            _RotVX = Value
        End Set
    End Property
    Public Property RotVY() As Decimal
        Get
            Return _RotVY
        End Get
        Set(ByVal Value As Decimal)
            _RotVY = Value
        End Set
    End Property
    Public Property GivesItem() As Integer
        Get
            Return _GivesItem
        End Get
        Set(ByVal Value As Integer)
            _GivesItem = Value
        End Set
    End Property
    Public Property Background() As Boolean
        Get
            Return _Background
        End Get
        Set(ByVal Value As Boolean)
            _Background = Value
        End Set
    End Property
    Public Property Points() As Integer
        Get
            Return _Points
        End Get
        Set(ByVal Value As Integer)
            _Points = Value
        End Set
    End Property
    Public Property Moving() As Boolean
        Get
            Return _Moving
        End Get
        Set(ByVal Value As Boolean)
            _Moving = Value
        End Set
    End Property
    Public Property ScrollFactor() As Decimal
        Get
            Return _ScrollFactor
        End Get
        Set(ByVal Value As Decimal)
            _ScrollFactor = Value
        End Set
    End Property
    Public Property TextureNum() As Short
        Get
            Return _TextureNum
        End Get
        Set(ByVal Value As Short)
            _TextureNum = Value
        End Set
    End Property
    Public Property TextureNumOn() As Short
        Get
            Return _TextureNumOn
        End Get
        Set(ByVal Value As Short)
            _TextureNumOn = Value
        End Set
    End Property
    Public Property Offense() As Decimal
        Get
            Return _Offense
        End Get
        Set(ByVal Value As Decimal)
            _Offense = Value
        End Set
    End Property
    Public Property Defense() As Decimal
        Get
            Return _Defense
        End Get
        Set(ByVal Value As Decimal)
            _Defense = Value
        End Set
    End Property
    Public Property Message() As String
        Get
            Return _Message
        End Get
        Set(ByVal Value As String)
            _Message = Value
        End Set
    End Property
    Public Property HP() As Decimal
        Get
            Return _HP
        End Get
        Set(ByVal Value As Decimal)
            _HP = Value
        End Set
    End Property
    Public Property Transition() As Integer
        Get
            Return _Transition
        End Get
        Set(ByVal Value As Integer)
            _Transition = Value
        End Set
    End Property
    Public Property Harmful() As Boolean
        Get
            Return _Harmful
        End Get
        Set(ByVal Value As Boolean)
            _Harmful = Value
        End Set
    End Property
    Public Property Movement() As Boolean
        Get
            Return _Movement
        End Get
        Set(ByVal Value As Boolean)
            _Movement = Value
        End Set
    End Property

    ''' <summary>
    ''' Per-step change that Move applies to DLeft and DTop, or to the rotation center for a
    ''' rotating block. Move flips its sign on a bounce and zeroes it after a Looparound 2 wrap.
    ''' </summary>
    Public Property LinVelocityX() As Decimal
        Get
            Return _LinVelocityX
        End Get
        Set(ByVal Value As Decimal)
            _LinVelocityX = Value
        End Set
    End Property
    Public Property LinVelocityY() As Decimal
        Get
            Return _LinVelocityY
        End Get
        Set(ByVal Value As Decimal)
            _LinVelocityY = Value
        End Set
    End Property

    ''' <summary>
    ''' Receives LinVelocityX and LinVelocityY when a Looparound 2 wrap stops the block, so the
    ''' earlier velocity is kept here.
    ''' </summary>
    Public Property HeldVelocityX() As Decimal
        Get
            Return _HeldVelocityX
        End Get
        Set(ByVal Value As Decimal)
            _HeldVelocityX = Value
        End Set
    End Property
    Public Property HeldVelocityY() As Decimal
        Get
            Return _HeldVelocityY
        End Get
        Set(ByVal Value As Decimal)
            _HeldVelocityY = Value
        End Set
    End Property

    ''' <summary>
    ''' Bounds are in layout coordinates; Move compares DLeft or DTop, plus the size where needed,
    ''' against them before each step.
    ''' </summary>
    Public Property LBound() As Integer
        Get
            Return _LBound
        End Get
        Set(ByVal Value As Integer)
            _LBound = Value
        End Set
    End Property
    Public Property RBound() As Integer
        Get
            Return _RBound
        End Get
        Set(ByVal Value As Integer)
            _RBound = Value
        End Set
    End Property
    Public Property UBound() As Integer
        Get
            Return _UBound
        End Get
        Set(ByVal Value As Integer)
            _UBound = Value
        End Set
    End Property
    Public Property DBound() As Integer
        Get
            Return _DBound
        End Get
        Set(ByVal Value As Integer)
            _DBound = Value
        End Set
    End Property

    Private _LBound, _RBound, _UBound, _DBound As Integer
    ''' <summary>
    ''' Checks each axis before stepping. With Looparound 0 the velocity is turned to point back
    ''' inside the bounds; any other value moves the block to the opposite bound and sets _Looping.
    ''' The step is then added to the position, or to the rotation center for a rotating block.
    ''' </summary>
    Public Sub Move()
        'If a block has a vector, this will calculate 
        'its next location
        _Looping = 0
        If _LinVelocityX <> 0 Then
            'X velocity is not equal to zero - need to process
            'a move in the X direction

            'Old - indicates whether there should be 100% precision
            'in positioning the object; this does not work because 
            'the Decimal version of the DLeft element is difficult
            'to predict for a given velocity.  Therefore, avoid
            'any problems from screwy scrolling and make the object
            'not zip in that manner, disregarding it at the last milisecond.

            'Is the left end of the object above/beyond the limits 
            'of the map?  If so, the object will vanish
            If _DLeft + _DWidth + _LinVelocityX > _RBound Then
                'Object is at right  bounds of screen
                If Looparound = 0 Then
                    ' Taking Math.Abs and negating forces leftward travel whatever the sign was.
                    ' Example: DLeft 90, DWidth 20, LinVelocityX 5 and RBound 112 give 115 > 112,
                    ' so the velocity becomes -5 and the step below moves DLeft to 85.
                    _LinVelocityX = -Math.Abs(_LinVelocityX)
                    ' The constant drift reverses with the bounce. It is written to the field
                    ' directly, so the Conveyor rule in the ConstantVelocityX setter does not run
                    ' here.
                    _ConstantVelocityX = -_ConstantVelocityX
                    ' A mirrored keyframe sequence reverses its playback direction together with
                    ' the bounce.
                    If _KFMirrored Then
                        _KFSpeed = -_KFSpeed
                    End If
                Else
                    ' The block reappears with its left edge on LBound. LinVelocityX is unchanged,
                    ' so the step below still adds it: with LBound 0 and a velocity of 5 the block
                    ' ends at DLeft 5.
                    _DLeft = _LBound
                    _Left = _DLeft + _Offset.X
                    If _RandomC Then
                        ' Int(Rnd() * (DBound - UBound)) + UBound picks a whole value from UBound
                        ' up to DBound - 1. With UBound 0, DBound 100 and Rnd returning 0.42, DTop
                        ' becomes 42.
                        _DTop = Int(Rnd() * (DBound - UBound)) + UBound : _Top = _DTop + _Offset.Y
                    End If
                    _Looping = 1
                End If
            End If

            'Is the object off the left edge, for left moving objects?
            'Old method, which may allow objects to slowly pass to
            'the left without actually passing all the way throughj
            If _DLeft + _LinVelocityX < _LBound Then
                'If object is supposed to rebound
                If Looparound = 0 Then : _LinVelocityX = Math.Abs(_LinVelocityX) : _ConstantVelocityX = -_ConstantVelocityX
                    If _KFMirrored Then
                        _KFSpeed = -_KFSpeed
                    End If
                Else
                    ' Wrapping off the left edge puts the right edge on RBound, the mirror of the
                    ' right-edge wrap. This test uses the velocity as the right-edge test may just
                    ' have flipped it.
                    _DLeft = _RBound - _DWidth : _Left = _DLeft + _Offset.X
                    If _RandomC Then
                        _DTop = Int(Rnd() * (DBound - UBound)) + UBound : _Top = _DTop + _Offset.Y
                    End If
                    _Looping = 1
                End If
            End If
        End If
        ' Vertical moves follow the same bounce or wrap rules against UBound and DBound. A
        ' vertical bounce does not flip ConstantVelocityY or KFSpeed.
        If _LinVelocityY <> 0 Then
            'Needs to process a move in the Y direction
            'Old - relates to absolute coordinate moving
            If _DTop + _DHeight + _LinVelocityY > _DBound Then
                If Looparound = 0 Then : _LinVelocityY = -Math.Abs(_LinVelocityY)
                Else
                    ' A wrap past the lower bound puts the top edge on UBound; the opposite case
                    ' below puts the bottom edge on DBound.
                    _DTop = _UBound : _Top = _DTop + _Offset.Y
                    If _RandomC Then
                        ' After a vertical wrap, the random placement is on the X axis, from
                        ' LBound up to RBound - 1.
                        _DLeft = Int(Rnd() * (RBound - LBound)) + LBound : _Left = _DLeft + _Offset.X
                    End If
                    _Looping = 1
                End If
            End If
            If _DTop + _LinVelocityY < _UBound Then
                If Looparound = 0 Then : _LinVelocityY = Math.Abs(_LinVelocityY)
                Else
                    _DTop = _DBound - _DHeight : _Top = _DTop + _Offset.Y
                    If _RandomC Then
                        _DLeft = Int(Rnd() * (RBound - LBound)) + LBound : _Left = _DLeft + _Offset.X
                    End If
                    _Looping = 1
                End If
            End If

        End If
        ' The step is added only after the bound checks, so a bounce already takes effect in this
        ' same step.
        If _LinVelocityX <> 0 Then
            ' A rotating block (AngleInterval not zero) carries its linear motion on the rotation
            ' center instead. Its position changes only when Rotate recomputes Location.
            If _AngleInterval = 0 Then
                _DLeft += _LinVelocityX
                ' Left moves by the same amount as DLeft, so the gap between them stays Offset.X,
                ' including just after a wrap reset both.
                _Left += _LinVelocityX
            Else
                _RotationCenter.X += _LinVelocityX
            End If
        End If

        If _LinVelocityY <> 0 Then
            If _AngleInterval = 0 Then
                _DTop += _LinVelocityY
                _Top += _LinVelocityY
            Else
                _RotationCenter.Y += _LinVelocityY
            End If
        End If
        ' With Looparound 2, a wrap parks the velocity in HeldVelocityX and HeldVelocityY and
        ' stops the block, so it rests at the far bound with its earlier velocity kept in the held
        ' fields.
        If Looparound = 2 And Looping = 1 Then
            _HeldVelocityX = _LinVelocityX : _HeldVelocityY = _LinVelocityY
            _LinVelocityX = 0 : _LinVelocityY = 0
        End If
        ' For MagnBott 1, MTop stays Bottom plus a fixed 52; SetBlockVelocity repeats the same
        ' update.
        If MagnBott = 1 Then : MTop = Bottom + 52
        End If
        ' VelocityX and VelocityY are rebuilt after each move, so they include any linear or
        ' constant part that was just flipped or zeroed.
        SetBlockVelocity()

    End Sub
    Public Property Looping() As Byte
        Get
            Return _Looping
        End Get
        Set(ByVal Value As Byte)
            _Looping = Value
        End Set
    End Property

    Public Sub OffsetCalc()
        'Something got rid of the offset function but I have no idea where/when; the method fixes the offset
        'D coordinates will be represented by X and Y, returning the D coordinates
        DLeft = X - _Offset.X
        ' X and Y read Left and Top, the drawn position, so Offset comes off them here.
        DTop = Y - _Offset.Y
        ' Left and Top are rebuilt from the new D values, which brings them back to X and Y.
        ' Example: Left 104 with Offset.X 4 gives DLeft 100, and Left stays 104.
        Left = DLeft + _Offset.X
        Top = DTop + _Offset.Y
    End Sub

    ''' <summary>
    ''' SetBlockVelocity recomputes these after every Move and Rotate, so a value written here lasts
    ''' only until the next of those calls.
    ''' </summary>
    Public Property VelocityX() As Decimal
        Get
            Return _VelocityX
        End Get
        Set(ByVal Value As Decimal)
            _VelocityX = Value
        End Set
    End Property
    Public Property VelocityY() As Decimal
        Get
            Return _VelocityY
        End Get
        Set(ByVal Value As Decimal)
            _VelocityY = Value
        End Set
    End Property
    ''' <summary>
    ''' In degrees. Rotate advances it by AngleInterval and keeps it within plus or minus 3600.
    ''' </summary>
    Public Property Angle() As Decimal
        Get
            Return _Angle
        End Get
        Set(ByVal Value As Decimal)
            _Angle = Value
        End Set
    End Property
    ''' <summary>
    ''' Each change to XRadius or YRadius also calls SetRotationCenter.
    ''' </summary>
    Public Property XRadius() As Decimal
        Get
            Return _XRadius
        End Get
        Set(ByVal Value As Decimal)
            _XRadius = Value
            SetRotationCenter()
        End Set
    End Property
    Public Property YRadius() As Decimal
        Get
            Return _YRadius
        End Get
        Set(ByVal Value As Decimal)
            _YRadius = Value
            SetRotationCenter()
        End Set
    End Property
    ''' <summary>
    ''' Zero means no rotation, and Move then shifts DLeft and DTop directly. Any other value is the
    ''' number of degrees Rotate adds to Angle per call.
    ''' </summary>
    Public Property AngleInterval() As Decimal
        Get
            Return _AngleInterval
        End Get
        Set(ByVal Value As Decimal)
            _AngleInterval = Value
        End Set
    End Property

    ''' <summary>
    ''' Rebuilds Left and Top from the layout box plus Offset and leaves Width and Height alone. A
    ''' negative DWidth means DLeft is the larger edge, so DRight is used: DLeft 100 and DWidth -20
    ''' give Left 80 + Offset.X.
    ''' </summary>
    Public Sub FixCoordinates()


        If _DWidth < 0 Then
            _Left = DRight + _Offset.X
        Else
            _Left = _DLeft + _Offset.X
        End If
        If _DHeight < 0 Then
            _Top = DBottom + _Offset.Y
        Else
            _Top = _DTop + _Offset.Y
        End If
    End Sub
    Public Property BounceFactor() As Decimal
        Get
            Return _BounceFactor
        End Get
        Set(ByVal Value As Decimal)
            _BounceFactor = Value
        End Set
    End Property
    Public Property ImageRef() As String
        Get
            Return _ImageRef
        End Get
        Set(ByVal Value As String)
            _ImageRef = Value
        End Set
    End Property
    Public Property ImageOnRef() As String
        Get
            Return _ImageOnRef
        End Get
        Set(ByVal Value As String)
            _ImageOnRef = Value
        End Set
    End Property
    Public Property Bounceable() As Boolean
        Get
            Return _Bounceable
        End Get
        Set(ByVal Value As Boolean)
            _Bounceable = Value
        End Set
    End Property
    Public Property Material() As String
        Get
            Return _Material
        End Get
        Set(ByVal Value As String)
            _Material = Value
        End Set
    End Property
    Public Property Category() As String
        Get
            Return _Category
        End Get
        Set(ByVal Value As String)
            _Category = Value
        End Set
    End Property
    Public Property Comment() As String
        Get
            Return _Comment
        End Get
        Set(ByVal Value As String)
            _Comment = Value
        End Set
    End Property
    Public Property TempChange() As Decimal
        Get
            Return _TempChange
        End Get
        Set(ByVal Value As Decimal)
            _TempChange = Value
        End Set
    End Property
    Public Property SlideCoeff() As Decimal
        Get
            Return _SlideCoeff
        End Get
        Set(ByVal Value As Decimal)
            _SlideCoeff = Value
        End Set
    End Property
    Public Property Directional() As Integer
        Get
            Return _Directional
        End Get
        Set(ByVal Value As Integer)
            _Directional = Value
        End Set
    End Property
    Public Property Layer() As Integer ' - looking down on screen
        Get
            Return _Layer
        End Get
        Set(ByVal Value As Integer)
            _Layer = Value
        End Set
    End Property
    Public Property Left() As Decimal
        Get
            Return _Left
        End Get
        Set(ByVal Value As Decimal)
            _Left = Value
        End Set
    End Property
    Public Property Top() As Decimal
        Get
            Return _Top
        End Get
        Set(ByVal Value As Decimal)
            _Top = Value
        End Set
    End Property
    ''' <summary>
    ''' Right, Middle and Bottom are derived from Left or Top and the size. Their setters move the
    ''' block so that edge lands on the given value, and the size stays the same.
    ''' </summary>
    Public Property Right() As Decimal
        Get
            Return _Left + _Width
        End Get
        Set(ByVal Value As Decimal)
            _Left = Value - _Width
        End Set
    End Property
    Public Property Middle() As Decimal
        Get
            Return _Left + (_Width / 2)
        End Get
        Set(ByVal Value As Decimal)
            _Left = Value - (_Width / 2)
        End Set
    End Property
    Public Property Bottom() As Decimal
        Get
            Return _Top + _Height
        End Get
        Set(ByVal Value As Decimal)
            _Top = Value - _Height
        End Set
    End Property
    ''' <summary>
    ''' X and Y are the drawn Left and Top under other names.
    ''' </summary>
    Public Property X() As Decimal
        Get
            Return _Left
        End Get
        Set(ByVal Value As Decimal)
            _Left = Value
        End Set
    End Property
    Public Property Y() As Decimal
        Get
            Return _Top
        End Get
        Set(ByVal Value As Decimal)
            _Top = Value
        End Set
    End Property
    ''' <summary>
    ''' Places the layout corner at Value and the drawn corner at Value + Offset. Location (100, 40)
    ''' with Offset (4, 2) gives DLeft 100, DTop 40, Left 104 and Top 42. Width and Height are
    ''' untouched, and there is no getter.
    ''' </summary>
    Public WriteOnly Property Location() As Point
        'Calculates the actual coordinates of object
        Set(ByVal Value As Point)
            _Location = Value
            _DLeft = _Location.X
            _DTop = _Location.Y
            _Left = _Location.X + _Offset.X
            _Top = _Location.Y + _Offset.Y
        End Set
    End Property
    Public Property LaunchOffset() As Point
        Get
            Return _LaunchOffset
        End Get
        Set(ByVal Value As Point)
            _LaunchOffset = Value
        End Set
    End Property
    Public Property Offset() As Point
        Get
            Return _Offset
        End Get
        Set(ByVal Value As Point)
            _Offset = Value
        End Set
    End Property
    Public Property Inset() As Point
        Get
            Return _Inset
        End Get
        Set(ByVal Value As Point)
            _Inset = Value
        End Set
    End Property
    Public Property RotationCenter() As Point
        Get
            Return _RotationCenter
        End Get
        Set(ByVal Value As Point)
            _RotationCenter = Value
        End Set
    End Property
    Public Property Width() As Decimal
        Get
            Return _Width
        End Get
        Set(ByVal Value As Decimal)
            _Width = Value
        End Set
    End Property
    Public Property Height() As Decimal
        Get
            Return _Height
        End Get
        Set(ByVal Value As Decimal)
            _Height = Value
        End Set
    End Property
    ''' <summary>
    ''' The DLeft and DTop setters do not update Left and Top. Use FixBlocks, FixCoordinates or
    ''' Location to bring the drawn position back in line.
    ''' </summary>
    Public Property DLeft() As Decimal
        Get
            Return _DLeft
        End Get
        Set(ByVal Value As Decimal)
            _DLeft = Value
        End Set
    End Property
    Public Property DTop() As Decimal
        Get
            Return _DTop
        End Get
        Set(ByVal Value As Decimal)
            _DTop = Value
        End Set
    End Property
    Public Property DWidth() As Decimal
        Get
            Return _DWidth
        End Get
        Set(ByVal Value As Decimal)
            _DWidth = Value
        End Set
    End Property
    Public Property DHeight() As Decimal
        Get
            Return _DHeight
        End Get
        Set(ByVal Value As Decimal)
            _DHeight = Value
        End Set
    End Property
    ''' <summary>
    ''' Work like Right and Bottom but on the layout box: the setters keep DWidth or DHeight and
    ''' move DLeft or DTop.
    ''' </summary>
    Public Property DRight() As Decimal
        Get
            Return _DLeft + _DWidth
        End Get
        Set(ByVal Value As Decimal)
            _DLeft = Value - _DWidth
        End Set
    End Property
    Public Property DBottom() As Decimal
        Get
            Return _DTop + _DHeight
        End Get
        Set(ByVal Value As Decimal)
            _DTop = Value - _DHeight
        End Set
    End Property
    Public Property Elasticity() As Decimal
        Get
            Return _Elasticity
        End Get
        Set(ByVal Value As Decimal)
            _Elasticity = Value
        End Set
    End Property
    Public Property Deadly() As Boolean
        Get
            Return _Deadly
        End Get
        Set(ByVal Value As Boolean)
            _Deadly = Value
        End Set
    End Property
    Public Property Winning() As Boolean
        Get
            Return _Winning
        End Get
        Set(ByVal Value As Boolean)
            _Winning = Value
        End Set
    End Property
    Public Property Visible() As Boolean
        Get
            Return _Visible
        End Get
        Set(ByVal Value As Boolean)
            _Visible = Value
        End Set
    End Property
    Public Property Landable() As Boolean
        Get
            Return _Landable
        End Get
        Set(ByVal Value As Boolean)
            _Landable = Value
        End Set
    End Property
    Public Property Opaque() As Boolean
        Get
            Return _Opaque
        End Get
        Set(ByVal Value As Boolean)
            _Opaque = Value
        End Set
    End Property
    Public Property MotionType() As Integer
        Get
            Return _MotionType
        End Get
        Set(ByVal Value As Integer)
            _MotionType = Value
        End Set
    End Property
    Public Property FrameNum() As Integer
        Get
            Return _FrameNum
        End Get
        Set(ByVal Value As Integer)
            _FrameNum = Value
        End Set
    End Property
    Public Property Stompable() As Integer
        Get
            Return _Stompable
        End Get
        Set(ByVal Value As Integer)
            _Stompable = Value
        End Set
    End Property
#End Region

    ''' <summary>
    ''' Advances Angle, reverses direction at the range limits, and places the block on an ellipse
    ''' around _RotationCenter through Location. It then records how far the block moved since the
    ''' last call as its rotational velocity.
    ''' </summary>
    Public Sub Rotate()
        'Rotates block, if it is set up to rotate
        'This code could be sped up; I just went with something that was quick to write
        _Angle += _AngleInterval
        'We actually need an elliptical equation to find the actual draw position.
        If _AngleRange1 <> -1 And _AngleRange2 <> -1 Then
            ' Both limits must be set (neither -1). The angle has already reached the limit when
            ' the sign flips, so the reversal shows on the next call: with a range of 0 to 90 and
            ' an interval of 10, the angle reaches 90, the interval flips to -10, and the next
            ' call gives 80.
            If _Angle >= _AngleRange2 Then _AngleInterval = _AngleInterval * -1
            If _Angle <= _AngleRange1 Then _AngleInterval = _AngleInterval * -1
        End If
        ' Keeps the angle within plus or minus 3600 and keeps its sign: 3610 becomes 10 and -3610
        ' becomes -10. The trigonometry works in degrees, so removing whole multiples of 3600 does
        ' not change where the block is placed.
        _Angle = (Math.Abs(_Angle) Mod 3600) * Math.Sign(_Angle)
        'Find its coordinates at this moment
        Location = _RotationCenter - New Point(-XRadius * Math.Cos(Angle * Math.PI / 180), YRadius * Math.Sin(Angle * Math.PI / 180))

        ' The Location assignment above works out to X = center.X + XRadius * cos(Angle) and Y =
        ' center.Y - YRadius * sin(Angle), rounded to whole numbers by Point, with Offset then
        ' added by the Location setter. At Angle 180 with XRadius 10, the block sits 10 to the
        ' left of the center.
        RotVX = _XRadius * Math.Cos(_Angle * Math.PI / 180) - _XRadius * Math.Cos((_Angle - _AngleInterval) * Math.PI / 180)
        RotVY = _YRadius * Math.Sin(_Angle * Math.PI / 180) - _YRadius * Math.Sin((_Angle - _AngleInterval) * Math.PI / 180)
        ' The stored rotational velocity is the drawn displacement since the previous call minus
        ' the linear part. Example: X 110, OldX 104 and LinVelocityX 2 give RotVX 4.
        RotVX = X - OldX - _LinVelocityX
        RotVY = Y - OldY - _LinVelocityY
        OldX = X : OldY = Y
        'Need to flip Y, because our X and Y system is opposite
        RotVY = -RotVY

        ' Rebuilds VelocityX and VelocityY with the new rotational part.
        SetBlockVelocity()
    End Sub

    'Sets real velocity based on the Rot(ation) and Lin(ear) velocities
    Public Sub SetBlockVelocity()
        'Can change this depending on investigation of the source habits of
        'the other block (weapon or otherwise)
        VelocityX = RotVX + _LinVelocityX + _ConstantVelocityX
        ' Each axis is the plain sum of the three parts: RotVX 1.5, LinVelocityX 2 and
        ' ConstantVelocityX -0.5 give VelocityX 3. Nothing here moves the block.
        VelocityY = RotVY + _LinVelocityY + _ConstantVelocityY
        If MagnBott = 1 Then : MTop = Bottom + 52
        End If
    End Sub

    'Avances frames
    Public Sub Animate()
        ' Needs KFMax above zero and arrays already sized by SetupKF. KF moves by KFSpeed, then
        ' wraps into the range above 0 up to KFMax, keeping its sign; a zero or negative result
        ' becomes KFMax. With KFMax 4, KF 3.5 and KFSpeed 1 the sum 4.5 wraps to 0.5, which reads
        ' entry 0. With KF 1 and KFSpeed -1 the result 0 becomes 4.
        _KF += _KFSpeed
        _KF = (Math.Abs(_KF) Mod _KFMax) * Math.Sign(_KF)
        If _KF <= 0 Then : _KF = _KFMax
        End If
        'Implied, InThis sub should probably end with a KFDoAction() sub
        'For the sake of processing speed, do not do this by default, but
        'in the master sub of the game
        If _KFPicRef(_KF) = "null" Then Exit Sub 'Do not change if null
        ' A "null" picture entry, which SetupKF puts in every slot, keeps the current picture and
        ' texture. Otherwise both come from the same keyframe slot.
        ImageRef = _KFPicRef(_KF)
        TextureNum = _KFTextureNum(_KF)

    End Sub
    ''' <summary>
    ''' Applies the action text stored for the current keyframe. The first line picks the action,
    ''' and the next line or two carry its values: "V" then "0" hides the block, and "OT" then "5"
    ''' then "2" sets Offense to 5 and TempChange to 2. Codes not listed, such as SetupKF's "X",
    ''' change nothing. Any exception from reading or converting a value is caught, and the rest of
    ''' the action is skipped.
    ''' </summary>
    Public Sub KFDoAction()
        'Invokes a KFAction
        'Typically, this will involve changing the picture of the object, or changing its transitionability, etc.
        Try
            'Determines the KFAction level
            Dim E As New IO.StringReader(_KFAction(_KF))
            ' StringReader splits on line breaks, so each ReadLine takes the next line of the
            ' action text.
            Dim I As String = E.ReadLine

            Select Case I
                Case "F"
                    'Do nothing
                Case "V"
                    'Change visibility
                    Dim J As Integer = CInt(E.ReadLine)
                    ' Any nonzero value counts as true, here and in the L and H actions.
                    If J = 0 Then
                        Visible = False
                    Else
                        Visible = True
                    End If
                Case "L"
                    'Change landability
                    Dim J As Integer = CInt(E.ReadLine)
                    If J = 0 Then
                        Landable = False
                    Else
                        Landable = True
                    End If
                Case "Lau"
                    'NO DATA - already standing on this block if a faceoff is called
                    'Change launchability
                    'Block MUST be previously set to ImmovebleLaunch
                    Launch = 1
                Case "T"
                    'Modify temperature
                    Dim J As Decimal = CDec(E.ReadLine)
                    TempChange = J
                Case "H"
                    'Modify harm
                    Dim J As Integer = CInt(E.ReadLine)
                    If J = 0 Then
                        Harmful = False
                    Else
                        Harmful = True
                    End If
                Case "O"
                    ' The text goes through an implicit conversion to Integer, so a fractional
                    ' offense value is rounded to a whole number, as with the explicit CInt in the
                    ' OT and D actions.
                    Dim J As Integer = E.ReadLine()
                    Offense = J
                Case "OT"
                    'Change both offense and temp
                    Dim J As Integer = CInt(E.ReadLine), K As Integer = CInt(E.ReadLine)
                    ' Both values are read and converted before either is assigned, so a bad
                    ' second line leaves both Offense and TempChange unchanged.
                    Offense = J : TempChange = K
                Case "D"
                    'Defense
                    Dim J As Integer = CInt(E.ReadLine)
                    Defense = J
                Case "S"
                    'Change KFSpeed
                    'Indicates a change in the "speed" or cycles per step of KF animation
                    Dim J As Decimal = CDec(E.ReadLine)
                    KFSpeed = J
                Case "MY"
                    'Changes the relative positions of a thing
                    Dim J As Decimal = CDec(E.ReadLine)
                    ' Shifts the drawn and layout tops by the same amount, so Top stays DTop +
                    ' Offset.Y.
                    Top += J : DTop += J
                Case "Fl"
                    'Activates a block's ability to budge for scenarios
                    'Should be incorporated with switches
                    Dim J As Decimal = CDec(E.ReadLine)
                    ' FluidMove is an Integer, so the Decimal J is rounded on assignment.
                    FluidMove = J

                Case "R"
                    'Changes radius, useful for stuff like turbines
                    'Should be incorporated with switches
                    Dim J As Decimal = CDec(E.ReadLine)
                    ' Both radii grow by J, and each setter calls SetRotationCenter.
                    XRadius += J : YRadius += J
            End Select
            ' Reached only when nothing above threw.
            E.Close()
        Catch ex As Exception
            'Temporary error trapper
        End Try
    End Sub
    ''' <summary>
    ''' Allocates the three keyframe arrays with KFMax + 1 slots, indexes 0 to KFMax as Animate uses
    ''' them, and fills them with values that do nothing: "null" pictures that Animate skips,
    ''' texture 0, and the "X" action that KFDoAction ignores. ReDim without Preserve discards
    ''' earlier keyframes, so set KFMax before calling this and fill in keyframes afterwards.
    ''' </summary>
    Public Sub SetupKF()
        Dim I As Integer
        ReDim _KFPicRef(_KFMax), _KFTextureNum(_KFMax), _KFAction(_KFMax)
        For I = 0 To _KFMax
            _KFPicRef(I) = "null"
            _KFTextureNum(I) = 0
            _KFAction(I) = "X"
        Next I
    End Sub

#Region "Properties 2"
    Public Property Slope() As Decimal
        'Holds the slope of this guy, if applicable, else holds zero
        Get
            Return _Slope
        End Get
        Set(ByVal Value As Decimal)
            _Slope = Value
        End Set
    End Property
    Public Property HasSlope() As Boolean
        'Whether or not block contains a slope signifies whether the pseudo-definition
        'of _Top represents the averaged top or steepest-down corner.  However, the line
        'drawing function uses the pointed data in _SlopeTop()
        Get
            Return _HasSlope
        End Get
        Set(ByVal Value As Boolean)
            _HasSlope = Value
        End Set
    End Property
    ''' <summary>
    ''' Fills _SlopeTop with one top height per drawn column. The material slope is rescaled by how
    ''' far the block is stretched, (DHeight / NaturalHeight) / (DWidth / NaturalWidth), which is 1
    ''' at natural size and 2 for a block twice as tall. HasSlope is set here from the result,
    ''' replacing its earlier value.
    ''' </summary>
    Public Sub SetupSlopeTop()
        ' ReDim makes Width + 1 entries, converting the Decimal Width to a whole number, and
        ' clears any earlier values.
        ReDim _SlopeTop(Width)
        Dim I As Integer
        ' A zero natural size falls back to the current layout size, which makes the stretch
        ' factor 1 on that axis.
        If _NaturalHeight = 0 Then _NaturalHeight = CInt(_DHeight)
        If _NaturalWidth = 0 Then _NaturalWidth = CInt(_DWidth)
        ' Negative slope: column 0 starts at the layout top plus Offset.Y, and each column to the
        ' right lies lower (larger Y). DTop 100, Slope -0.5 and factor 1 give 100, 100.5, and so
        ' on up to 120 at column 40, before Offset.Y is added.
        If _Slope < 0 Then
            If Width > 0 Then
                _HasSlope = True
                For I = 0 To Width
                    _SlopeTop(I) = DTop - (I * (_Slope * ((_DHeight / _NaturalHeight) / (_DWidth / _NaturalWidth)))) + Offset.Y
                Next
            Else
                ' A sloped block with no drawn width counts as unsloped, and its table entries
                ' stay zero.
                _HasSlope = False
            End If

        ElseIf _Slope = 0 Then
            _HasSlope = False
            For I = 0 To Width
                ' A flat block stores _Top, which already includes Offset.Y, in every column.
                _SlopeTop(I) = _Top
            Next
        ElseIf _Slope > 0 Then
            ' Positive slope starts from the layout bottom and rises toward the right. DBottom
            ' 120, Slope 0.5 and factor 1 give 120 at column 0 and 100 at column 40, before
            ' Offset.Y is added.
            _HasSlope = True
            If Width > 0 Then
                For I = 0 To Width
                    _SlopeTop(I) = DBottom - (I * (_Slope * ((_DHeight / _NaturalHeight) / (_DWidth / _NaturalWidth)))) + Offset.Y
                Next
            Else
                _HasSlope = False
            End If
        End If
    End Sub

    Public Property KF() As Decimal
        Get
            Return _KF
        End Get
        Set(ByVal Value As Decimal)
            _KF = Value
        End Set
    End Property
    Public Property KFSpeed() As Decimal
        Get
            Return _KFSpeed
        End Get
        Set(ByVal Value As Decimal)
            _KFSpeed = Value
        End Set
    End Property
    ''' <summary>
    ''' The size SetupKF builds the keyframe arrays for and the wrap limit Animate uses. Change it
    ''' only together with a new SetupKF call.
    ''' </summary>
    Public Property KFMax() As Integer
        Get
            Return _KFMax
        End Get
        Set(ByVal Value As Integer)
            _KFMax = Value
        End Set
    End Property
    ''' <summary>
    ''' Values must fit in 0 to 255, because the backing field is a Byte.
    ''' </summary>
    Public Property HasItem() As Integer
        Get
            Return _HasItem
        End Get
        Set(ByVal Value As Integer)
            _HasItem = Value
        End Set
    End Property

    Public Property HealthEffect() As Decimal
        Get
            Return _HealthEffect
        End Get
        Set(ByVal Value As Decimal)
            _HealthEffect = Value
        End Set
    End Property
    Public Property HealthMaxEffect() As Decimal
        Get
            Return _HealthMaxEffect
        End Get
        Set(ByVal Value As Decimal)
            _HealthMaxEffect = Value
        End Set
    End Property
    Public Property LifeEffect() As Decimal
        Get
            Return _LifeEffect
        End Get
        Set(ByVal Value As Decimal)
            _LifeEffect = Value
        End Set
    End Property
    Public Property OffenseEffect() As Decimal
        Get
            Return _OffenseEffect
        End Get
        Set(ByVal Value As Decimal)
            _OffenseEffect = Value
        End Set
    End Property
    Public Property DefenseEffect() As Decimal
        Get
            Return _DefenseEffect
        End Get
        Set(ByVal Value As Decimal)
            _DefenseEffect = Value
        End Set
    End Property
#End Region

    ''' <summary>
    ''' Derives the drawn box from the layout box: Offset pulls the left and top edges in, and Inset
    ''' trims the right and bottom. DLeft 100, DWidth 40, Offset (4, 2) and Inset (6, 3) give Left
    ''' 104 and Width 30, so the drawn right edge is 134 against a layout right edge of 140. Call it
    ''' after changing the D values, Offset or Inset, since their setters do not.
    ''' </summary>
    Public Sub FixBlocks()
        Left = DLeft + Offset.X
        Top = DTop + Offset.Y
        Width = DWidth - Offset.X - Inset.X
        Height = DHeight - Offset.Y - Inset.Y
    End Sub
End Class
