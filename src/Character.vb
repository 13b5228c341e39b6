' Models a game character, built around two rectangles: a drawn box (the D-prefixed bounds) and a
' smaller collision box (Left, Top, Width, Height) that the PicType setter places inside it. It
' also holds stats such as health, oxygen, lives and points. Its inventory works in three steps:
' GetItem marks a pickup in the HasItem flags and, for equipable items, appends a name to a packed
' list counted by MaxItem; RotateItemUp and RotateItemDown move ItemIndex around that list;
' ChangeRect turns the selected name into a 64x64 cell at SrcX, SrcY. GetItemIndex and CRDemo
' reach the same cells through a numeric code instead of the name.
Imports Microsoft
Imports Microsoft.DirectX
Public Class Character

    Private _TextureNum As Integer

    ''' <summary>
    ''' Collision box. Right, Bottom and Middle are derived from these four, so they always move
    ''' together.
    ''' </summary>
    Private _Left As Decimal
    Private _Top As Decimal
    Private _Width As Decimal
    Private _Height As Decimal

   ''' <summary>
   ''' Only reset and exposed here; GetItem counts entries in _MaxItem, not in this field.
   ''' </summary>
   Private _NumItems As Byte = 0
   ''' <summary>
   ''' Drawn box. DRight and DBottom are derived from these, and PicType offsets the collision box
   ''' from DLeft and DTop.
   ''' </summary>
   Private _DLeft As Decimal
    Private _DTop As Decimal
    Private _DWidth As Decimal
    Private _DHeight As Decimal
    ''' <summary>
    ''' Position of the selected entry in _ItemSelect; the rotate methods keep it within 0 to
    ''' _MaxItem - 1 once the list is non-empty.
    ''' </summary>
    Private _ItemIndex As Integer
    Private _X As Decimal
    Private _Y As Decimal
    ''' <summary>
    ''' Keep the last Point assigned through Location and DLocation; the getters rebuild a Point
    ''' from the edges instead of reading these.
    ''' </summary>
    Private _Location As Point
    Private _DLocation As Point
    Private _Collected As Short
    Private _Juiced As Short
    Private _Offset As Point
    Private _Inset As Point
    Private _Points As Long

    Private _Elasticity As Decimal
    Private _Transparency As Decimal

    Private _Opaque As Boolean

    Private _Stompable As Integer

    Private _Sound As String
    Private _MotionType As Integer
    Private _FrameNum As Integer

    Private _HealthMax As Double
    Private _Health As Double
    Private _Offense As Double
    Private _Defense As Double
    Private _Shield As Double

    Private _Visible As Boolean
    Private _Speed As Integer
    Private _AnimLength As Integer

    Private _Lives As Short

    Private _Oxygen As Decimal
    Private _Temperature As Decimal

    Private _SlideCoeff As Decimal

    Private _PicType As String

    ''' <summary>
    ''' Flags indexed by the pickup codes of GetItem and LoseItem. There are 21 slots (0 to 20), and
    ''' the code uses 0 to 15.
    ''' </summary>
    Private _HasItem(20) As Boolean
    Private _Coat As Boolean
    Private _Boots As Boolean
    Private _Jetpack As Boolean
    Private _SuperJump As Boolean
    Private _FlowerUmbrella As Boolean
    Private _ScubaGear As Boolean
    Private _LavaSuit As Boolean
    Private _StickyHelmet As Boolean
    Private _DiggingClaws As Boolean
    ''' <summary>
    ''' Names of equipable items in pickup order, packed from slot 0. _ItemDescription holds the
    ''' matching text at the same slot.
    ''' </summary>
    Private _ItemSelect(20) As String
    Private _ItemDescription(20) As String
    ''' <summary>
    ''' Number of filled list entries and also the next free slot GetItem writes to.
    ''' </summary>
    Private _MaxItem As Short

    Private _RCoins As Short
    Private _SrcX As Short
    Private _SrcY As Short
    Private _SrcW As Short
    Private _SrcH As Short


    Public Sub New()
        _Points = 0
        ' With DLeft and DTop still 0, "lw" gives a 64x64 drawn box and a 42x42 collision box at
        ' (11, 22).
        PicType = "lw"
        _TextureNum = 0
        _RCoins = 0
        _SrcX = 0
        _SrcY = 0
        _SrcW = 64
        _SrcH = 64

        _Offset = New Point(10, 22)
        _Inset = New Point(10, 0)
        _Temperature = 0
        _Offense = 5
        _Defense = 5
        _Health = 100
        _SrcX = 0
        _SrcY = 0
        _SrcW = 64
        _SrcH = 64

        _Oxygen = 100
        _Lives = 5
        _Juiced = 0
        _Collected = 0

        ' Only slots 0 to 15 get "(None)". Slots 16 to 20 stay Nothing, and if selected they fall
        ' to ChangeRect's Else branch, cell (0, 0).
        For i As Integer = 0 To 15 Step 1
            _HasItem(i) = False
            _ItemSelect(i) = "(None)"
        Next

        ' With an empty list, the rotate methods leave ItemIndex at 0, so CheckItem gives
        ' "(None)".
        _MaxItem = 0
        _ItemIndex = 0
        _NumItems = 0
    End Sub

    ''' <summary>
    ''' Resets only the list counters. HasItem flags and stored names remain, so GetItem for an item
    ''' still flagged adds nothing back, and old names stay readable through ItemSelect.
    ''' </summary>
    Public Sub EmptyItems()
        _MaxItem = 0
        _ItemIndex = 0
        _NumItems = 0
    End Sub
    ''' <summary>
    ''' SrcX to SrcH describe the icon cell. Any direct write is replaced on the next ChangeRect or
    ''' CRDemo call, which also forces width and height back to 64.
    ''' </summary>
    Public Property SrcX() As Short
        Set(ByVal Value As Short)
            _SrcX = Value
        End Set
        Get
            Return _SrcX
        End Get
    End Property
    Public Property SrcY() As Short
        Set(ByVal Value As Short)
            _SrcY = Value
        End Set
        Get
            Return _SrcY
        End Get
    End Property

    Public Property RCoins() As Short
        Set(ByVal Value As Short)
            _RCoins = Value
        End Set
        Get
            Return _RCoins
        End Get
    End Property

    Public Property SrcW() As Short
        Set(ByVal Value As Short)
            _SrcW = Value
        End Set
        Get
            Return _SrcW
        End Get
    End Property
    Public Property SrcH() As Short
        Set(ByVal Value As Short)
            _SrcH = Value
        End Set
        Get
            Return _SrcH
        End Get
    End Property

    ''' <summary>
    ''' Independent of MaxItem; changing it does not affect rotation or selection.
    ''' </summary>
    Public Property Numitems() As Byte
        Set(ByVal Value As Byte)
            _NumItems = Value
        End Set
        Get
            Return _NumItems
        End Get
    End Property

    Public Property Points() As Long
        Set(ByVal Value As Long)
            _Points = Value
        End Set
        Get
            Return _Points
        End Get
    End Property
    Public Property Lives() As Short
        Set(ByVal Value As Short)
            _Lives = Value
        End Set
        Get
            Return _Lives
        End Get
    End Property

    Public Property Collected() As Short
        Set(ByVal Value As Short)
            _Collected = Value
        End Set
        Get
            Return _Collected
        End Get
    End Property
    Public Property Juiced() As Short
        Set(ByVal Value As Short)
            _Juiced = Value
        End Set
        Get
            Return _Juiced
        End Get
    End Property
    Public Property Oxygen() As Decimal
        Set(ByVal Value As Decimal)
            _Oxygen = Value
        End Set
        Get
            Return _Oxygen
        End Get
    End Property
    ''' <summary>
    ''' Example: GetItem(0) then GetItem(9) puts "Stomping Shoes" in slot 0 and "Super Jump" in slot
    ''' 1, leaving _MaxItem at 2. A code outside 0 to 20 throws IndexOutOfRangeException at the flag
    ''' check.
    ''' </summary>
    Public Sub GetItem(ByVal Indx As Integer)
        ' A repeated pickup of a flagged code does nothing, so an item is listed once while its
        ' flag stays set.
        If (_HasItem(Indx) = False) Then
            _HasItem(Indx) = True

            ' Codes 0, 4, 5, 7, 9, 10, 11, 12, 13 and 15 append a list entry. Codes 1, 2, 3, 6, 8
            ' and 14 only set the flag.
            Select Case Indx

                Case 0
                    ' The entry is written at the current count and the count then grows, which
                    ' keeps the list packed with no gaps.
                    _ItemSelect(_MaxItem) = "Stomping Shoes"
                    _ItemDescription(_MaxItem) = "Ground-stomp through fragile blocks when these shoes are on.  Can be used near the peak of a jump of any kind.  Be careful not to crush blocks that would prevent a deadly fall!"
                    _MaxItem += 1
                Case 1

                Case 2

                Case 3

                Case 4
                    _ItemSelect(_MaxItem) = "Flower Umbrella"
                    _ItemDescription(_MaxItem) = "Protect yourself from harmful precipitation and add slight drag to your fall (softens the effect of gravity)."
                    _MaxItem += 1
                Case 5
                    _ItemSelect(_MaxItem) = "Scuba Gear"
                    _ItemDescription(_MaxItem) = "Makes the rabbit swim in water faster when this suit is on.  Environmental Oxygen limitations are negated while wearing this suit."
                    _MaxItem += 1
                Case 6

                Case 7
                    _ItemSelect(_MaxItem) = "Magnetic Helmet"
                    _ItemDescription(_MaxItem) = "This helmet can connect to highly magnetic metals on the bottom of certain blocks and moves horizontally at the rabbit's will."
                    _MaxItem += 1

                Case 8

                Case 9
                    _ItemSelect(_MaxItem) = "Super Jump"
                    _ItemDescription(_MaxItem) = "Strengthens the force of the rabbit's inital jump.  The jump can also be extended with the Boost Jump ability."
                    _MaxItem += 1

                Case 10
                    _ItemSelect(_MaxItem) = "Digging Claws"
                    _ItemDescription(_MaxItem) = "Allows the rabbit to dig through limestone blocks."
                    _MaxItem += 1

                Case 11
                    _ItemSelect(_MaxItem) = "Insulation Suit"
                    _ItemDescription(_MaxItem) = "Shields the rabbit from all Temperature effects.  The rabbit can go through lava when this suit is on."
                    _MaxItem += 1

                Case 12
                    _ItemSelect(_MaxItem) = "Super Shield"
                    _ItemDescription(_MaxItem) = "Doubles the rabbit's net Defense rating.  Can be used in conjunction with the regular Shield for a 4x effect on Defense."
                    _MaxItem += 1

                Case 13
                    _ItemSelect(_MaxItem) = "Super Lens"
                    _ItemDescription(_MaxItem) = "Doubles the rabbit's net Offense rating.  Can be used in conjunction with the regular Lens for a 4x effect on Offense."
                    _MaxItem += 1

                Case 14

                Case 15
                    _ItemSelect(_MaxItem) = "Nothing"
                    _ItemDescription(_MaxItem) = "Use if you don't want to have anything special that may mess you up!"
                    _MaxItem += 1
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Announcement text for a pickup code. With no declared return type it returns Object holding
    ''' a String. Any code outside 0 to 14, including 15, gives an empty string.
    ''' </summary>
    Public Function ItemName(ByVal Indx As Integer)
        Select Case Indx
            Case 0
                ' "Ability learned" is used for exactly the codes that GetItem only flags (1, 2,
                ' 3, 6, 8, 14); the others say "Item received".
                Return "Item received: Stomping Shoes"

            Case 1
                Return "Ability learned: Heat Resistance"

            Case 2
                Return "Ability learned: Cold Resistance"

            Case 3
                Return "Ability learned: Double Jump"

            Case 4
                Return "Item received: Flower Umbrella"

            Case 5
                Return "Item received: Scuba Gear"

            Case 6
                Return "Ability learned: Shield"

            Case 7
                Return "Item received: Magnetic Helmet"

            Case 8
                Return "Ability learned: Lens"

            Case 9
                Return "Item received: Super Jump"

            Case 10
                Return "Item received: Digging Claws"

            Case 11
                Return "Item received: Insulation Suit"

            Case 12
                Return "Item received: Super Shield"

            Case 13
                Return "Item received: Super Lens"

            Case 14
                Return "Ability learned: Swimming"
            Case Else
                Return ""
        End Select
    End Function
    ''' <summary>
    ''' Same codes as ItemName without the prefix; ability codes get an "Ability" suffix. The item
    ''' names equal the strings GetItem stores and ChangeRect matches.
    ''' </summary>
    Public Function PureName(ByVal Indx As Integer)
        Select Case Indx
            Case 0
                Return "Stomping Shoes"

            Case 1
                Return "Heat Resistance Ability"

            Case 2
                Return "Cold Resistance Ability"

            Case 3
                Return "Double Jump Ability"

            Case 4
                Return "Flower Umbrella"

            Case 5
                Return "Scuba Gear"

            Case 6
                Return "Shield Ability"

            Case 7
                Return "Magnetic Helmet"

            Case 8
                Return "Lens Ability"

            Case 9
                Return "Super Jump"

            Case 10
                Return "Digging Claws"

            Case 11
                Return "Insulation Suit"

            Case 12
                Return "Super Shield"

            Case 13
                Return "Super Lens"

            Case 14
                Return "Swimming Ability"

            Case Else
                Return ""
        End Select
    End Function

    ''' <summary>
    ''' Example: with _MaxItem 3 and ItemIndex 2, the index becomes 3 Mod 3 = 0, wrapping to the
    ''' first entry.
    ''' </summary>
    Public Sub RotateItemDown()
        If _MaxItem > 0 Then
            _ItemIndex += 1
            _ItemIndex = _ItemIndex Mod _MaxItem
        Else
        End If

        ' Runs even with an empty list, so the cell is refreshed from whatever slot ItemIndex
        ' points at.
        ChangeRect()
    End Sub
    ''' <summary>
    ''' Example: with _MaxItem 3 and ItemIndex 0, the index goes to -1 and is then set to 3 + (-1) =
    ''' 2, the last entry.
    ''' </summary>
    Public Sub RotateItemUp()
        If _MaxItem > 0 Then
            _ItemIndex -= 1
            If _ItemIndex < 0 Then
                ' Wrapped by hand because VB's Mod keeps the dividend's sign: -1 Mod 3 is -1, not
                ' 2.
                _ItemIndex = _MaxItem + _ItemIndex
            End If
        Else
        End If
        ChangeRect()
    End Sub

    ''' <summary>
    ''' Maps the selected name to a cell on a five-column, two-row grid stepping 64 pixels. The top
    ''' row is none, shoes, helmet, shield, jump; the bottom row is umbrella, insulation suit,
    ''' claws, lens, scuba. An ItemIndex outside 0 to 20 throws IndexOutOfRangeException.
    ''' </summary>
    Public Sub ChangeRect()
        If _ItemSelect(_ItemIndex) = "(None)" Then
            _SrcX = 0
            _SrcY = 0

        ElseIf _ItemSelect(_ItemIndex) = "Stomping Shoes" Then
            _SrcX = 64
            _SrcY = 0

        ElseIf _ItemSelect(_ItemIndex) = "Magnetic Helmet" Then
            _SrcX = 128
            _SrcY = 0


        ElseIf _ItemSelect(_ItemIndex) = "Super Shield" Then
            _SrcX = 192
            _SrcY = 0

        ElseIf _ItemSelect(_ItemIndex) = "Super Jump" Then
            _SrcX = 256
            _SrcY = 0

        ElseIf _ItemSelect(_ItemIndex) = "Flower Umbrella" Then
            _SrcX = 0
            _SrcY = 64

        ElseIf _ItemSelect(_ItemIndex) = "Insulation Suit" Then
            _SrcX = 64
            _SrcY = 64


        ElseIf _ItemSelect(_ItemIndex) = "Digging Claws" Then
            _SrcX = 128
            _SrcY = 64

        ElseIf _ItemSelect(_ItemIndex) = "Super Lens" Then
            _SrcX = 192
            _SrcY = 64

        ElseIf _ItemSelect(_ItemIndex) = "Scuba Gear" Then
            _SrcX = 256
            _SrcY = 64

        Else
            _SrcX = 0
            _SrcY = 0
        End If
        ' Width and height are reset on every call, so earlier writes to SrcW and SrcH do not
        ' survive.
        _SrcW = 64
        _SrcH = 64
    End Sub
    ''' <summary>
    ''' Returns a numeric code for the selected name. These codes are not GetItem's pickup codes:
    ''' Super Jump is 9 for GetItem but 5 here. Unlisted names give 0, the same as "(None)".
    ''' </summary>
    Public Function GetItemIndex() As Integer
        If _ItemSelect(_ItemIndex) = "(None)" Then
            Return 0

        ElseIf _ItemSelect(_ItemIndex) = "Stomping Shoes" Then
            Return 1

        ElseIf _ItemSelect(_ItemIndex) = "Magnetic Helmet" Then
            Return 4

        ElseIf _ItemSelect(_ItemIndex) = "Super Shield" Then
            Return 8

        ElseIf _ItemSelect(_ItemIndex) = "Super Jump" Then
            Return 5

        ElseIf _ItemSelect(_ItemIndex) = "Flower Umbrella" Then
            Return 2

        ElseIf _ItemSelect(_ItemIndex) = "Insulation Suit" Then
            Return 7

        ElseIf _ItemSelect(_ItemIndex) = "Digging Claws" Then
            Return 6

        ElseIf _ItemSelect(_ItemIndex) = "Super Lens" Then
            Return 9

        ElseIf _ItemSelect(_ItemIndex) = "Scuba Gear" Then
            Return 3

        Else
            Return 0
        End If
    End Function
    ''' <summary>
    ''' Takes a code from GetItemIndex and sets the same cell ChangeRect would for that name,
    ''' without reading the current selection. Example: 7 gives (64, 64), the "Insulation Suit"
    ''' cell. Unknown codes give (0, 0).
    ''' </summary>
    Public Sub CRDemo(ByVal INum As Integer)
        Select Case INum
            Case 0
                _SrcX = 0
                _SrcY = 0


            Case 1
                _SrcX = 64
                _SrcY = 0


            Case 4
                _SrcX = 128
                _SrcY = 0

            Case 8
                _SrcX = 192
                _SrcY = 0

            Case 5
                _SrcX = 256
                _SrcY = 0

            Case 2
                _SrcX = 0
                _SrcY = 64

            Case 7
                _SrcX = 64
                _SrcY = 64

            Case 6
                _SrcX = 128
                _SrcY = 64

            Case 9
                _SrcX = 192
                _SrcY = 64

            Case 3
                _SrcX = 256
                _SrcY = 64

            Case Else
                _SrcX = 0
                _SrcY = 0
        End Select
        _SrcW = 64
        _SrcH = 64
    End Sub
    ''' <summary>
    ''' Clears only the flag. The list entry and _MaxItem stay as they are, and a later GetItem of
    ''' the same code passes the guard and appends a second entry.
    ''' </summary>
    Public Sub LoseItem(ByVal indx As Integer)
        _HasItem(indx) = False
        
    End Sub
    ''' <summary>
    ''' Stores any value unchecked. ChangeRect, GetItemIndex and CheckItem index _ItemSelect with
    ''' it, so values outside 0 to 20 throw there.
    ''' </summary>
    Public Property ItemIndex() As Integer
        Set(ByVal Value As Integer)
            _ItemIndex = Value
        End Set
        Get
            Return _ItemIndex
        End Get
    End Property
    ''' <summary>
    ''' Gives "(None)" for an empty list at index 0, as set by the constructor.
    ''' </summary>
    Public Function CheckItem() As String
        Return _ItemSelect(_ItemIndex)
    End Function
    ''' <summary>
    ''' As the default property, a call like c(5) reads flag 5. Writing here does not touch the item
    ''' list.
    ''' </summary>
    Default Public Property HasItem(ByVal indx As Integer) As Boolean
        Set(ByVal Value As Boolean)
            _HasItem(indx) = Value
        End Set
        Get
            Return _HasItem(indx)
        End Get
    End Property
    ''' <summary>
    ''' ChangeRect and GetItemIndex compare exact strings, so a name written here must match their
    ''' spelling to get its own cell.
    ''' </summary>
    Public Property ItemSelect(ByVal indx As Integer) As String
        Set(ByVal Value As String)
            _ItemSelect(indx) = Value
        End Set
        Get
            Return _ItemSelect(indx)
        End Get
    End Property
    ''' <summary>
    ''' Exposed as Integer over a Short field, so values above 32767 overflow on assignment. A count
    ''' above the filled entries lets rotation reach "(None)" slots.
    ''' </summary>
    Public Property MaxItem() As Integer
        Set(ByVal Value As Integer)
            _MaxItem = Value
        End Set
        Get
            Return _MaxItem
        End Get
    End Property
    ''' <summary>
    ''' These equipment flags are separate from HasItem and the list; GetItem and LoseItem never
    ''' change them.
    ''' </summary>
    Public Property Coat() As Boolean
        Set(ByVal Value As Boolean)
            _Coat = Value
        End Set
        Get
            Return _Coat
        End Get
    End Property
    Public Property Jetpack() As Boolean
        Set(ByVal Value As Boolean)
            _Jetpack = Value
        End Set
        Get
            Return _Jetpack
        End Get
    End Property
    Public Property Boots() As Boolean
        Set(ByVal Value As Boolean)
            _Boots = Value
        End Set
        Get
            Return _Boots
        End Get
    End Property
    Public Property SuperJump() As Boolean
        Set(ByVal Value As Boolean)
            _SuperJump = Value
        End Set
        Get
            Return _SuperJump
        End Get
    End Property
    Public Property FlowerUmbrella() As Boolean
        Set(ByVal Value As Boolean)
            _FlowerUmbrella = Value
        End Set
        Get
            Return _FlowerUmbrella
        End Get
    End Property
    Public Property ScubaGear() As Boolean
        Set(ByVal Value As Boolean)
            _ScubaGear = Value
        End Set
        Get
            Return _ScubaGear
        End Get
    End Property

    Public Property LavaSuit() As Boolean
        Set(ByVal Value As Boolean)
            _LavaSuit = Value
        End Set
        Get
            Return _LavaSuit
        End Get
    End Property
    Public Property StickyHelmet() As Boolean
        Set(ByVal Value As Boolean)
            _StickyHelmet = Value
        End Set
        Get
            Return _StickyHelmet
        End Get
    End Property
    Public Property DiggingClaws() As Boolean
        Set(ByVal Value As Boolean)
            _DiggingClaws = Value
        End Set
        Get
            Return _DiggingClaws
        End Get
    End Property
    ''' <summary>
    ''' Decimal property over a Double field, so each read and write converts between the two types.
    ''' </summary>
    Public Property Health() As Decimal
        Set(ByVal Value As Decimal)
            _Health = Value
        End Set
        Get
            Return _Health
        End Get
    End Property
    Public Property HealthMax() As Decimal
        Set(ByVal Value As Decimal)
            _HealthMax = Value
        End Set
        Get
            Return _HealthMax
        End Get
    End Property
    Public Property Temperature() As Decimal
        Set(ByVal Value As Decimal)
            _Temperature = Value
        End Set
        Get
            Return _Temperature
        End Get
    End Property
    Public Property DLeft() As Decimal
        Set(ByVal Value As Decimal)
            _DLeft = Value
        End Set
        Get
            Return _DLeft
        End Get
    End Property
    Public Property DTop() As Decimal
        Set(ByVal Value As Decimal)
            _DTop = Value
        End Set
        Get
            Return _DTop
        End Get
    End Property
    Public Property DWidth() As Decimal
        Set(ByVal Value As Decimal)

            _DWidth = Value
        End Set
        Get
            Return _DWidth
        End Get
    End Property

    Public Property DHeight() As Decimal
        Set(ByVal Value As Decimal)
            _DHeight = Value
        End Set
        Get
            Return _DHeight
        End Get
    End Property
    ''' <summary>
    ''' Moves the drawn box without resizing it. Example: DWidth 64 and DRight 200 give DLeft 136.
    ''' </summary>
    Public Property DRight() As Decimal
        Set(ByVal Value As Decimal)
            _DLeft = Value - _DWidth
        End Set
        Get
            Return _DLeft + _DWidth
        End Get
    End Property

    ''' <summary>
    ''' Moves the drawn box vertically, keeping DHeight. Example: DHeight 64 and DBottom 300 give
    ''' DTop 236.
    ''' </summary>
    Public Property DBottom() As Decimal
        Set(ByVal Value As Decimal)
            _DTop = Value - _DHeight
        End Set
        Get
            Return _DTop + _DHeight
        End Get
    End Property
    Public Property Defense() As Decimal
        Set(ByVal Value As Decimal)
            _Defense = Value
        End Set
        Get
            Return _Defense
        End Get
    End Property
    Public Property Offense() As Decimal
        Set(ByVal Value As Decimal)
            _Offense = Value
        End Set
        Get
            Return _Offense
        End Get
    End Property
    Public Property Shield() As Decimal
        Set(ByVal Value As Decimal)
            _Shield = Value
        End Set
        Get
            Return _Shield
        End Get
    End Property
    Public Property Left() As Decimal
        Set(ByVal Value As Decimal)
            _Left = Value
        End Set
        Get
            Return _Left
        End Get
    End Property
    ''' <summary>
    ''' Only this setter calls FixCharacterInv. Y, Bottom and Location write _Top directly without
    ''' that call.
    ''' </summary>
    Public Property Top() As Decimal
        Set(ByVal Value As Decimal)
            _Top = Value
            FixCharacterInv()

        End Set
        Get
            Return _Top
        End Get
    End Property


    ''' <summary>
    ''' Keeps Width fixed and moves the box. Example: Width 42 and Right 153 give Left 111.
    ''' </summary>
    Public Property Right() As Decimal
        Set(ByVal Value As Decimal)
            _Left = Value - _Width
        End Set
        Get
            Return _Left + _Width
        End Get
    End Property
    ''' <summary>
    ''' Example: Height 42 and Bottom 114 give Top 72. The field is written directly, so
    ''' FixCharacterInv is not called.
    ''' </summary>
    Public Property Bottom() As Decimal
        Set(ByVal Value As Decimal)
            _Top = Value - _Height
        End Set
        Get
            Return _Top + _Height
        End Get
    End Property

    ''' <summary>
    ''' Centers the box horizontally on the value. Example: Width 42 and Middle 100 give Left 100 -
    ''' 21 = 79; Decimal division keeps halves exact.
    ''' </summary>
    Public Property Middle() As Decimal
        Set(ByVal Value As Decimal)
            _Left = Value - _Width / 2
        End Set
        Get
            Return _Left + _Width / 2
        End Get
    End Property
    ''' <summary>
    ''' X and Y are aliases for Left and Top and share the same fields.
    ''' </summary>
    Public Property X() As Decimal
        Set(ByVal Value As Decimal)
            _Left = Value
        End Set
        Get
            Return _Left
        End Get
    End Property
    Public Property Y() As Decimal
        Set(ByVal Value As Decimal)
            _Top = Value
        End Set
        Get
            Return _Top
        End Get
    End Property

    ''' <summary>
    ''' Point holds whole pixels. The coordinates are copied into DLeft and DTop, and reading gives
    ''' the current DLeft and DTop.
    ''' </summary>
    Public Property DLocation() As Point
        Get
            ' Converting Decimal to Integer rounds half to even, so a DLeft of 10.5 reads as 10
            ' and 11.5 reads as 12.
            Return New Point(_DLeft, _DTop)
        End Get
        Set(ByVal Value As Point)
            _DLocation = Value
            _DLeft = _DLocation.X
            _DTop = _DLocation.Y
        End Set
    End Property
    ''' <summary>
    ''' Reading gives the current Left and Top.
    ''' </summary>
    Public Property Location() As Point
        Get
            ' Same half-to-even rounding as DLocation, applied to Left and Top.
            Return New Point(_Left, _Top)
        End Get
        Set(ByVal Value As Point)
            _Location = Value
            _Left = _Location.X
            _Top = _Location.Y
        End Set
    End Property
    Public Property Width() As Decimal
        Set(ByVal Value As Decimal)
            _Width = Value
        End Set
        Get
            Return _Width
        End Get
    End Property
    Public Property Height() As Decimal
        Set(ByVal Value As Decimal)
            _Height = Value
        End Set
        Get
            Return _Height
        End Get
    End Property
    Public Property Elasticity() As Decimal
        Set(ByVal Value As Decimal)
            _Elasticity = Value
        End Set
        Get
            Return _Elasticity
        End Get
    End Property
    Public Property Transparency() As Decimal
        Set(ByVal Value As Decimal)
            _Transparency = Value
        End Set
        Get
            Return _Transparency
        End Get
    End Property
    Public Property Sound() As String
        Set(ByVal Value As String)
            _Sound = Value
        End Set
        Get
            Return _Sound
        End Get
    End Property
    Public Property Visible() As Boolean
        Set(ByVal Value As Boolean)
            _Visible = Value
        End Set
        Get
            Return _Visible
        End Get
    End Property

    Public Property Opaque() As Boolean
        Set(ByVal Value As Boolean)
            _Opaque = Value
        End Set
        Get
            Return _Opaque
        End Get
    End Property

    Public Property MotionType() As Integer
        Set(ByVal Value As Integer)
            _MotionType = Value
        End Set
        Get
            Return _MotionType
        End Get
    End Property

    Public Property FrameNum() As Integer
        Set(ByVal Value As Integer)
            _FrameNum = Value
        End Set
        Get
            Return _FrameNum
        End Get
    End Property

    Public Property Stompable() As Integer
        Set(ByVal Value As Integer)
            _Stompable = Value
        End Set
        Get
            Return _Stompable
        End Get
    End Property
    Public Sub Animate()
        _FrameNum += _Speed
        _FrameNum = _FrameNum Mod _AnimLength
    End Sub
    Public Sub SetMaterial(ByVal Mat As String)
        Select Case Mat

        End Select
    End Sub
    ''' <summary>
    ''' Picks a texture number for a pose name and fits the collision box into the drawn box. Every
    ''' case sets the same geometry, differing only in TextureNum. An unrecognized name is stored
    ''' but leaves texture and boxes unchanged.
    ''' </summary>
    Public Property PicType() As String
        Set(ByVal Value As String)
            _PicType = Value

            ' Reads the value back through the getter, so it tests the string just stored.
            Select Case PicType
                Case "lw"
                    ' Texture numbers per pose: "rw" 0, "rw2" 1, "lw" 2, "lw2" 3, "rj" 4, "lj" 5.
                    TextureNum = 2

                    DWidth = 64
                    DHeight = 64

                    ' Example: DLeft 100 and DTop 50 give Left 111 and Top 72. The 42x42 box then
                    ' ends at 153 and 114, leaving an 11-pixel margin on each side of the 64-wide
                    ' frame and sitting flush with its bottom (50 + 64 = 114).
                    Left = DLeft + 11
                    Top = DTop + 22

                    ' Width and height are set after the position, so Right and Bottom read at
                    ' this point reflect the new size only after these lines.
                    Width = 42
                    Height = 42

                Case "rw"
                    TextureNum = 0
                    DWidth = 64
                    DHeight = 64

                    Left = DLeft + 11
                    Top = DTop + 22

                    Width = 42
                    Height = 42

                Case "lw2"
                    TextureNum = 3
                    DWidth = 64
                    DHeight = 64

                    Left = DLeft + 11
                    Top = DTop + 22

                    Width = 42
                    Height = 42

                Case "rw2"
                    TextureNum = 1
                    DWidth = 64
                    DHeight = 64

                    Left = DLeft + 11
                    Top = DTop + 22

                    Width = 42
                    Height = 42

                Case "lj"
                    TextureNum = 5
                    DWidth = 64
                    DHeight = 64

                    Left = DLeft + 11
                    Top = DTop + 22

                    Width = 42
                    Height = 42

                Case "rj"
                    TextureNum = 4

                    DWidth = 64
                    DHeight = 64

                    Left = DLeft + 11
                    Top = DTop + 22

                    Width = 42
                    Height = 42
            End Select
        End Set
        Get
            Return _PicType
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

    Public Property Offset() As Point
        Set(ByVal Value As Point)
            _Offset = Value
        End Set
        Get
            Return _Offset
        End Get
    End Property
    Public Property Inset() As Point
        Set(ByVal Value As Point)
            _Inset = Value
        End Set
        Get
            Return _Inset
        End Get
    End Property

    Public Sub FixCharacter()
    End Sub
    Public Sub FixCharacterInv()
    End Sub

End Class
