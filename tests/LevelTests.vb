''' <summary>
''' The level texts: the shipped demo and each kind of line the reader takes.
''' </summary>
Public Class LevelTests
    <Fact>
    Public Sub ShippedDemoLoadsItsLevelsBlocksCutscenesAndTextures()
        Dim form As VRinD3D = Game.Start()
        Game.Init(form, 1)
        ' MaxLevel is the highest level index: the shipped demo has levels 0 and 1, and the reader
        ' test's two Level lines also give 1.
        Assert.Equal(1, Game.Get(form, "MaxLevel"))
        Assert.Equal(0, Game.Get(form, "CurrentLevel"))
        Assert.Equal(32, CType(Game.Get(form, "MaxBlock"), Integer())(0))
        Dim meadow() As Block = CType(Game.Get(form, "Blocks"), Block()())(0)
        ' Block 28 of the meadow is the door whose Transition leads to level 1, the pond.
        Assert.Equal("Door", meadow(28).Material)
        Assert.Equal(1, meadow(28).Transition)
        ' The meadow's first cutscene has two entries, the second numbered 4, and its second
        ' message names the Ultrajuicer.
        Dim talk As Cutscene = CType(Game.Get(form, "Cutscenes"), Cutscene()())(0)(0)
        Assert.Equal(2, talk.Length)
        Assert.Equal(4, talk(1))
        Assert.Contains("Ultrajuicer", talk.Message(1))
        Dim titles() As String = Game.Get(form, "TextureTitle")
        ' TextureTitle maps a block's TextureNum to its picture's name, so block 1 of the meadow
        ' is drawn with grassground.
        Assert.Equal("grassground", titles(meadow(1).TextureNum))
        Assert.Equal(New Point(90, 640), CType(Game.Get(form, "RabbitBETA"), Character).DLocation)
    End Sub

    <Fact>
    Public Sub ShippedBlueJayTalksThroughItsTwoMessages()
        Dim form As VRinD3D = Game.Demo()
        ' At x 300 the rabbit stands by the blue jay; the pixel at 500,700 is read before talking
        ' so the cutscene's change to the frame can be seen.
        Game.Rabbit(form).Location = New Point(300, 662)
        Game.Frames(form, 2)
        Dim ground As Integer = Game.Frame(form).GetPixel(500, 700).ToArgb()
        Game.Interact(form)
        Assert.Equal(0, Game.Get(form, "CurrentCutscene"))
        Assert.NotEqual(ground, Game.Frame(form).GetPixel(500, 700).ToArgb())
        Game.Tap(form, Keys.Space)
        ' Each Space tap moves one message on; after the second of two messages CurrentCutscene
        ' falls back to -1.
        Assert.Equal(1, Game.Get(form, "CutPos"))
        Game.Tap(form, Keys.Space)
        Assert.Equal(-1, Game.Get(form, "CurrentCutscene"))
        ' An interact key of its own talks again once it has been let go.
        Global.ViciousRabbitDemo.My.MySettings.Default.InteractKey = Keys.E
        ' Two rounds of press, one frame and release, each followed by two Space taps through both
        ' messages, must each open cutscene 0 again.
        For talk As Integer = 1 To 2
            Game.Press(form, Keys.E)
            Game.Frames(form, 1)
            Game.Release(form, Keys.E)
            Assert.Equal(0, Game.Get(form, "CurrentCutscene"))
            Game.Tap(form, Keys.Space, Keys.Space)
        Next
    End Sub

    <Fact>
    Public Sub ShippedChimneyIsClimbedWithTheSpringAndAWallJump()
        Dim form As VRinD3D = Game.Demo()
        ' Running right from x 1150 and jumping reaches the spring; after 29 frames the rabbit
        ' turns left into the chimney's wall, where OnWall reads 1.
        Game.Rabbit(form).Location = New Point(1150, 662)
        Game.Press(form, Keys.Right)
        Game.Frames(form, 40)
        Game.Tap(form, Keys.Space)
        Game.Frames(form, 29)
        Game.Release(form, Keys.Right)
        Game.Press(form, Keys.Left)
        Game.Frames(form, 20)
        Assert.Equal(1, Game.Get(form, "OnWall"))
        Game.Release(form, Keys.Left)
        Game.Press(form, Keys.Right)
        Game.Tap(form, Keys.Space)
        Game.Frames(form, 40)
        ' A wall jump to the right must then carry the rabbit out over the top and down onto the
        ' floor, whose top is at 704, beyond x 1352.
        Assert.InRange(Game.Rabbit(form).Left, 1352D, 1800D)
        Assert.Equal(704D, Game.Rabbit(form).Bottom)
    End Sub

    <Fact>
    Public Sub ShippedSlopeIsWalkedUpOntoTheStep()
        Dim form As VRinD3D = Game.Demo()
        Game.Rabbit(form).Location = New Point(1380, 662)
        Game.Frames(form, 2)
        Game.Press(form, Keys.Right)
        Game.Frames(form, 25)
        ' Twenty-five frames walking right from x 1380 must leave the rabbit on block 18, the
        ' step, whose top is at 672.
        Assert.Equal(18, Game.Get(form, "OnBlock"))
        Assert.Equal(672D, Game.Rabbit(form).Bottom)
    End Sub

    <Fact>
    Public Sub ShippedSkyReachesTheRightEdgeNearTheFinish()
        Dim form As VRinD3D = Game.Demo()
        ' Block 0 of the meadow is the sky; painted blue, it must still cover pixel 1020,300 near
        ' the window's right edge when the rabbit stands near the finish at x 4400.
        Game.Paint(form, Game.Block(form, 0).TextureNum, Color.Blue)
        Game.Rabbit(form).Location = New Point(4400, 662)
        Game.Frames(form, 2)
        Assert.Equal(Color.Blue.ToArgb(), Game.Frame(form).GetPixel(1020, 300).ToArgb())
    End Sub

    <Fact>
    Public Sub ReaderTakesEachKindOfLine()
        Dim form As VRinD3D = Game.Start()
        ' The reader is fed through a file and LoadFile, with one line of each kind: comment,
        ' blank, a stray word before any Level, two levels, block properties, a gradient and a
        ' cutscene.
        Dim path As String = IO.Path.GetTempFileName()
        IO.File.WriteAllLines(path, {
            "' a comment, then a blank line and a line the reader skips", "", "Meadow",
            "Level", "LvlName=Big Meadow", "DefaultLoc=40,50", "FluidType=1", "LvlTemp=-0.5",
            "Block Brick 10 20 64 8", "Offset=2,3", "TiedTo=1,-1", "Landable=False",
            "Block Apple 100 20", "Points=7",
            "Gradient", "xTo=300", "ScrollFactorX=0.25",
            "Cutscene", "1=Hello = hi", "-1=Bye",
            "Level", "RightBound=900"})
        Game.Call(form, "LoadFile", path)
        Assert.Equal(1, Game.Get(form, "MaxLevel"))
        Assert.Equal("Big Meadow", CType(Game.Get(form, "LvlName"), String())(0))
        Assert.Equal(New Point(40, 50), CType(Game.Get(form, "DefaultLoc"), Point())(0))
        Assert.Equal(1, CType(Game.Get(form, "FluidType"), Integer())(0))
        Assert.Equal(-0.5D, CType(Game.Get(form, "LvlTemp"), Decimal())(0))
        ' The second level sets only RightBound, so LayerBoundary -1 and Gravity -5 are the values
        ' a level gets by default, and with no Block lines its MaxBlock is 0.
        Assert.Equal(900, CType(Game.Get(form, "RightBound"), Integer())(1))
        Assert.Equal(-1, CType(Game.Get(form, "LayerBoundary"), Integer())(1))
        Assert.Equal(-5D, CType(Game.Get(form, "Gravity"), Decimal())(1))
        Assert.Equal(0, CType(Game.Get(form, "MaxBlock"), Integer())(1))
        Dim blocks() As Block = CType(Game.Get(form, "Blocks"), Block()())(0)
        Assert.Equal(2, blocks.Length)
        ' Brick 10 20 64 8 with Offset 2,3 gives Left 12 and Top 23 but Width 62 and Height 5: the
        ' offset is added to the position and taken off the size.
        Assert.Equal(New Decimal() {12, 23, 62, 5}, New Decimal() {blocks(0).Left, blocks(0).Top, blocks(0).Width, blocks(0).Height})
        ' TiedTo 1,-1 keeps both numbers, negative ones too, and TiedToLength counts them.
        Assert.Equal(New Integer() {1, -1}, blocks(0).TiedTo)
        Assert.Equal(2, blocks(0).TiedToLength)
        Assert.False(blocks(0).Landable)
        ' An apple given no size takes 32 by 32 as its display size, Points 7 from its own line,
        ' and the Food category from its material.
        Assert.Equal(New Decimal() {32, 32, 7}, New Decimal() {blocks(1).DWidth, blocks(1).DHeight, blocks(1).Points})
        Assert.Equal("Food", blocks(1).Category)
        Dim glow As Gradient = CType(Game.Get(form, "Gradients"), Gradient()())(0)(0)
        ' The Gradient line starts a gradient, and the xTo and ScrollFactorX lines after it fill
        ' that gradient.
        Assert.Equal(300, glow.xTo)
        Assert.Equal(0.25D, glow.ScrollFactorX)
        Dim talk As Cutscene = CType(Game.Get(form, "Cutscenes"), Cutscene()())(0)(0)
        ' Each cutscene line is split at its first equals sign, so Hello = hi keeps its own;
        ' StringValue joins the entries as number, message and position, separated by //.
        Assert.Equal("1: Hello = hi (at 0) // -1: Bye (at 0)", talk.StringValue())
        ' After loading, the rabbit is placed at the first level's DefaultLoc, 40,50.
        Assert.Equal(New Point(40, 50), CType(Game.Get(form, "RabbitBETA"), Character).Location)
    End Sub

    <Fact>
    Public Sub MaterialsSetTheirMeaningAndUnknownOnesArePlainGround()
        Dim belt As New Block("Conveyor", New Point(0, 0))
        ' A conveyor gets KFSpeed -0.5 and frame pictures named conveyor with the frame's number,
        ' so frame 3 is conveyor3.
        Assert.Equal(-0.5D, belt.KFSpeed)
        Assert.Equal("conveyor3", belt.KFPicRef(3))
        Dim slope As New Block("GoldSlope", New Point(0, 100))
        Assert.True(slope.HasSlope)
        ' A GoldSlope placed at y 100 has its surface at 132 for x 0 and at 100 for x 64, the
        ' offset read through the block's default indexer.
        Assert.Equal(132D, slope(0))
        Assert.Equal(100D, slope(64))
        Dim odd As New Block("Nonesuch", New Point(5, 6), 10, 12)
        ' An unknown material gets ImageRef null and is landable, and keeps the size it was given,
        ' 10 by 12.
        Assert.Equal("null", odd.ImageRef)
        Assert.True(odd.Landable)
        Assert.Equal(New Decimal() {10, 12}, New Decimal() {odd.Width, odd.Height})
    End Sub
End Class
