''' <summary>
''' Doors, teleporters, loaded games and the title demo taking the rabbit to another level.
''' </summary>
Public Class DoorTests
    ''' <summary>
    ''' The playable demo, with the rabbit just through the meadow's door to the pond.
    ''' </summary>
    Private Shared Function AtThePond() As VRinD3D
        Dim form As VRinD3D = Game.Demo()
        ' Two frames at x 3110 settle the rabbit on the meadow's floor before the interact key is
        ' held.
        Game.Rabbit(form).Location = New Point(3110, 662)
        Game.Frames(form, 2)
        Game.Interact(form)
        Return form
    End Function

    <Fact>
    Public Sub DoorsLeadBothWays()
        Dim form As VRinD3D = AtThePond()
        Assert.Equal(1, Game.Get(form, "CurrentLevel"))
        ' Level 1 places the rabbit at 100,518, and interacting there at once returns it to level
        ' 0 at the very point it left from.
        Assert.Equal(New Point(100, 518), Game.Rabbit(form).Location)
        Game.Frames(form, 2)
        Game.Interact(form)
        Assert.Equal(0, Game.Get(form, "CurrentLevel"))
        Assert.Equal(New Point(3110, 662), Game.Rabbit(form).Location)
    End Sub

    <Fact>
    Public Sub PondSpringBouncesTheRabbitOutOfTheWater()
        Dim form As VRinD3D = AtThePond()
        ' At x 1000 the rabbit is under the pond's water, so thirty frames bring Oxygen below 100.
        Game.Rabbit(form).Location = New Point(1000, 662)
        Game.Frames(form, 30)
        Assert.True(Game.Rabbit(form).Oxygen < 100)
        Game.Press(form, Keys.Right)
        Game.Frames(form, 40)
        Game.Tap(form, Keys.Space)
        Game.Frames(form, 60)
        ' After walking right and one jump, the rabbit must end on a surface whose top is at 560,
        ' somewhere between x 1300 and 2000.
        Assert.InRange(Game.Rabbit(form).Left, 1300D, 2000D)
        Assert.Equal(560D, Game.Rabbit(form).Bottom)
    End Sub

    <Fact>
    Public Sub GameSavedInTheSecondLevelLoadsIntoIt()
        Dim form As VRinD3D = AtThePond()
        Game.Rabbit(form).Location = New Point(300, 518)
        Game.Frames(form, 2)
        Assert.True(Game.Call(form, "SaveGameTo", CByte(1)))
        ' Init 1 restarts the playable demo in its first level, so only the load can bring back
        ' level 1 and 300,518.
        Game.Init(form, 1)
        form.Editor = 0
        Assert.True(Game.Call(form, "LoadGameFrom", CByte(1)))
        Assert.Equal(1, Game.Get(form, "CurrentLevel"))
        Assert.Equal(New Point(300, 518), Game.Rabbit(form).Location)
    End Sub

    <Fact>
    Public Sub TitleDemoMovesOnAtTheLevelMark()
        Dim form As VRinD3D = Game.Start()
        Game.Call(form, "LoadString", String.Join(vbLf, {
            "Level", "LvlPrecip=-999", "DefaultLoc=100,662", "RightBound=2000", "Baseline=768", "LvlDesc=0*rw*0*90*640*>",
            "Level", "LvlPrecip=-999", "DefaultLoc=100,662", "RightBound=2000", "Baseline=768", "LvlDesc=4*rj*0*300*500*]"}))
        form.Show()
        ' PlayDemo is set to 0 once the form is shown again; three frames of the title demo must
        ' then move on to level 1 and place the shown rabbit at 300,500.
        Game.Set(form, "PlayDemo", 0)
        Game.Frames(form, 3)
        Assert.Equal(1, Game.Get(form, "CurrentLevel"))
        Assert.Equal(New Point(300, 500), Game.Rabbit(form).DLocation)
    End Sub
End Class
