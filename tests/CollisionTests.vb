''' <summary>
''' The rabbit meeting the blocks of a level, frame by frame through the game's own step.
''' </summary>
Public Class CollisionTests
    ''' <summary>
    ''' A floor-only level: a stone slab from x 0 to 2000 whose top is at 704, the Bottom every
    ''' landing test expects. The stone is block 0, so the first block a test adds is block 1 and
    ''' the next block 2.
    ''' </summary>
    Private Shared ReadOnly Field() As String = {"Level", "DefaultLoc=100,300", "RightBound=2000", "Baseline=768", "Deathline=900", "Block Stone 0 704 2000 64"}

    ''' <summary>
    ''' The given lines follow the floor's, so each added block's property lines (LinVelocityX, HP
    ''' and the like) apply to the Block line just before them.
    ''' </summary>
    Private Shared Function Play(ByVal ParamArray blocks() As String) As VRinD3D
        Return Game.Play(Field.Concat(blocks).ToArray())
    End Function

    <Fact>
    Public Sub LandingStopsTheFall()
        ' With no added blocks the rabbit falls from DefaultLoc y 300, and sixty frames must be
        ' enough for it to come to rest on the stone.
        Dim form As VRinD3D = Play()
        Game.Frames(form, 60)
        Assert.Equal(704D, Game.Rabbit(form).Bottom)
        ' The four values are compared as one array so a failure shows them all; 0D keeps
        ' VerticalForce's Decimal type, since boxed values of different types are never equal.
        Assert.Equal(New Object() {1, 0, 0, 0D}, New Object() {Game.Get(form, "OnGround"), Game.Get(form, "Jumping"), Game.Get(form, "OnBlock"), Game.Get(form, "VerticalForce")})
    End Sub

    <Fact>
    Public Sub WallStopsTheWalkAndGivesAWallJump()
        ' A brick 32 wide and 300 high at x 300, so its left face is at 300 and it reaches from
        ' 404 down to the floor's top at 704.
        Dim form As VRinD3D = Play("Block Brick 300 404 32 300")
        Game.Rabbit(form).Location = New Point(200, 662)
        Game.Frames(form, 2)
        Game.Press(form, Keys.Right)
        Game.Frames(form, 40)
        ' Forty frames of holding Right must bring the rabbit's right edge exactly to the wall's
        ' left face and no further.
        Assert.Equal(300D, Game.Rabbit(form).Right)
        Game.Press(form, Keys.Space)
        Game.Frames(form, 4)
        ' Here the wall is on the rabbit's right and OnWall reads -1; in the chimney test, where
        ' Left is pushed into a wall, it reads 1.
        Assert.Equal(-1, Game.Get(form, "OnWall"))
        Game.Release(form, Keys.Right)
        Game.Release(form, Keys.Space)
        Game.Press(form, Keys.Left)
        Game.Press(form, Keys.Space)
        ' No frame runs between these presses and the checks, so the key handler itself must give
        ' the wall jump its negative horizontal and vertical forces.
        Assert.True(CDec(Game.Get(form, "HorizontalForce")) < 0)
        Assert.True(CDec(Game.Get(form, "VerticalForce")) < 0)
    End Sub

    <Fact>
    Public Sub MovingPlatformCarriesTheRabbit()
        ' The lift starts at 200,500 and moves 2 a frame between LBound 100 and RBound 900, so it
        ' stays inside them for the frames run here.
        Dim form As VRinD3D = Play("Block Lift 200 500", "LinVelocityX=2", "LBound=100", "RBound=900")
        ' Thirty pixels right of the lift's left edge and above it, so the fall lands on the lift
        ' rather than on the floor.
        Game.Rabbit(form).Location = New Point(230, 400)
        Game.Frames(form, 40)
        Assert.Equal(1, Game.Get(form, "OnBlock"))
        Dim rabbitFrom As Decimal = Game.Rabbit(form).Left, liftFrom As Decimal = Game.Block(form, 1).Left
        Game.Frames(form, 10)
        ' Ten frames at 2 a frame move the lift exactly 20; the rabbit must move within one pixel
        ' of that and keep its bottom on the lift's top.
        Assert.Equal(20D, Game.Block(form, 1).Left - liftFrom)
        Assert.InRange(Game.Rabbit(form).Left - rabbitFrom, 19D, 21D)
        Assert.Equal(Game.Block(form, 1).Top, Game.Rabbit(form).Bottom)
    End Sub

    <Fact>
    Public Sub FoodAndCoinsAreCollected()
        ' An apple at x 300 and a red coin at x 400, both resting on the floor, lie in the
        ' rabbit's path as it walks right.
        Dim form As VRinD3D = Play("Block Apple 300 672", "Block RCoin 400 672")
        Game.Rabbit(form).Location = New Point(200, 662)
        Game.Press(form, Keys.Right)
        Game.Frames(form, 60)
        ' One item of each kind is counted, the two pickups together give 110 points, and the
        ' apple, block 1, is hidden once taken. 1S and 110L match the Short and Long types.
        Assert.Equal(1S, Game.Rabbit(form).Collected)
        Assert.Equal(1S, Game.Rabbit(form).RCoins)
        Assert.Equal(110L, Game.Rabbit(form).Points)
        Assert.False(Game.Block(form, 1).Visible)
    End Sub

    <Fact>
    Public Sub HarmfulBlockHurtsOnceWhileInvulnerable()
        Dim form As VRinD3D = Play("Block Toaster 300 656")
        Game.Rabbit(form).Location = New Point(260, 662)
        Game.Frames(form, 2)
        ' Starting beside the toaster, the rabbit loses 2 of its 100 health in two frames and
        ' nothing in the ten frames after, so the hit leaves it unharmed for at least that long.
        Assert.Equal(98D, Game.Rabbit(form).Health)
        Game.Frames(form, 10)
        Assert.Equal(98D, Game.Rabbit(form).Health)
    End Sub

    <Fact>
    Public Sub LandingOnAStompableFoeHurtsItAndBouncesTheRabbit()
        Dim form As VRinD3D = Play("Block Bee 300 600", "HP=8")
        Game.Rabbit(form).Location = New Point(295, 450)
        Game.Frames(form, 30)
        ' The fall onto the bee takes 5 of its 8 HP while the rabbit keeps all 100 health, so
        ' landing on top hurts only the foe.
        Assert.Equal(3D, Game.Block(form, 1).HP)
        Assert.Equal(100D, Game.Rabbit(form).Health)
    End Sub

    <Fact>
    Public Sub LockSwitchRemovesTheGuard()
        Dim form As VRinD3D = Play("Block Lock 300 672", "Block Guard 500 576")
        Game.Rabbit(form).Location = New Point(295, 500)
        Game.Frames(form, 30)
        ' Landing on the lock sets Toggled to 1 and switches it to its on texture, and the guard,
        ' block 2, is hidden.
        Assert.Equal(1, Game.Block(form, 1).Toggled)
        Assert.Equal(Game.Block(form, 1).TextureNumOn, Game.Block(form, 1).TextureNum)
        Assert.False(Game.Block(form, 2).Visible)
    End Sub

    <Fact>
    Public Sub FallingBelowTheDeathlineCostsALifeAndReturnsToTheCheckpoint()
        ' The floor ends at x 400, so walking right leads off its edge into the drop below
        ' Deathline 900; the checkpoint at 300 sits where the rabbit is placed.
        Dim form As VRinD3D = Game.Play("Level", "DefaultLoc=100,662", "RightBound=2000", "Baseline=768", "Deathline=900", "Block Stone 0 704 400 64", "Block Checkpoint 300 640")
        Game.Rabbit(form).Location = New Point(290, 662)
        Game.Frames(form, 1)
        ' One frame on the checkpoint before lives are read; the respawn below goes to 290,662 and
        ' not to DefaultLoc 100,662.
        Dim lives As Short = Game.Rabbit(form).Lives
        Game.Press(form, Keys.Right)
        ' DieLOL is checked before each of up to 200 frames, so the loop stops on the very frame
        ' the death is flagged.
        For f As Integer = 1 To 200
            If Game.Get(form, "DieLOL") Then Exit For
            Game.Frames(form, 1)
        Next
        Assert.True(Game.Get(form, "DieLOL"))
        Assert.Equal(New Point(290, 662), Game.Rabbit(form).Location)
        ' The life is not yet taken when DieLOL is set; only after the test raises SpinEffect_Tick
        ' 75 times is one life gone.
        For t As Integer = 1 To 75
            Game.Call(form, "SpinEffect_Tick", form, EventArgs.Empty)
        Next
        Assert.Equal(lives - 1, Game.Rabbit(form).Lives)
    End Sub

    <Fact>
    Public Sub WalkingInAcidPushesAsHardLeftAsRight()
        ' Fluid of type 3 with its line at 0, which the test's name calls acid, over a full-width
        ' floor.
        Dim form As VRinD3D = Game.Play("Level", "DefaultLoc=1000,662", "RightBound=2000", "Baseline=768", "Deathline=900", "FluidType=3", "FluidLine=0", "Block Stone 0 704 2000 64")
        Game.Frames(form, 2)
        Game.Press(form, Keys.Left)
        Game.Frames(form, 1)
        Dim leftward As Decimal = Game.Get(form, "HorizontalForce")
        Game.Release(form, Keys.Left)
        ' HorizontalForce is zeroed between the two one-frame pushes, so both readings start alike
        ' and must be exact opposites; Game.Set converts the 0 to the field's type.
        Game.Set(form, "HorizontalForce", 0)
        Game.Press(form, Keys.Right)
        Game.Frames(form, 1)
        Assert.True(leftward < 0)
        Assert.Equal(-leftward, CDec(Game.Get(form, "HorizontalForce")))
    End Sub

    <Fact>
    Public Sub WinningBlockOpensTheEndMenuOnce()
        Dim form As VRinD3D = Play("Block Finish 300 640")
        Game.Rabbit(form).Location = New Point(290, 662)
        Game.Frames(form, 2)
        ' Touching the finish sets OnMenu to 123 and Paused to 1, and clears the block's Winning
        ' flag, which is how the test sees it cannot open the menu a second time.
        Assert.Equal(123, Game.Get(form, "OnMenu"))
        Assert.Equal(1, Game.Get(form, "Paused"))
        Assert.False(Game.Block(form, 1).Winning)
    End Sub
End Class
