''' <summary>
''' The menus, driven by the keys a player presses while the game is paused.
''' </summary>
Public Class MenuTests
    ''' <summary>
    ''' Returns the shared default settings instance, so the asserts read the same values the form
    ''' writes when it saves.
    ''' </summary>
    Private Shared ReadOnly Property Settings() As Global.ViciousRabbitDemo.My.MySettings
        Get
            Return Global.ViciousRabbitDemo.My.MySettings.Default
        End Get
    End Property

    ''' <summary>
    ''' Builds a demo form, taps Escape once and checks that OnMenu is 0 before handing the form
    ''' back. Every test in this class starts from this state.
    ''' </summary>
    Private Shared Function Paused() As VRinD3D
        Dim form As VRinD3D = Game.Demo()
        Game.Tap(form, Keys.Escape)
        Assert.Equal(0, Game.Get(form, "OnMenu"))
        Return form
    End Function

    <Fact>
    Public Sub OptionsUpdateSavesTheSettingsAndResizesTheWindow()
        Dim form As VRinD3D = Paused()
        ' The test reads no menu state between these key sequences. Only the final state is
        ' asserted, so any change to the menu's order or length breaks every sequence after it.
        Game.Tap(form, Keys.Down, Keys.Down, Keys.Down, Keys.Enter)
        Game.Tap(form, Keys.Enter, Keys.Down, Keys.Enter)
        Game.Tap(form, Keys.Down, Keys.Enter, Keys.Up, Keys.Up, Keys.Up, Keys.Enter)
        Assert.Equal(78, Game.Get(form, "OnMenu"))
        ' Both the stored settings and the live form must agree after the update: 800 by 600,
        ' windowed, Resolution 1.
        Assert.Equal(New Object() {800, 600, True, 1}, New Object() {Settings.ResX, Settings.ResY, Settings.Windowed, Settings.Resolution})
        Assert.Equal(New Size(800, 600), form.ClientSize)
        ' ScreenWindow holds the same 800 by 600 as the client size, so the saved resolution
        ' reached both the window and the form's own field.
        Assert.Equal(New Point(800, 600), Game.Get(form, "ScreenWindow"))
        Game.Tap(form, Keys.Enter, Keys.Down, Keys.Enter, Keys.Up, Keys.Up, Keys.Enter)
        ' Windowd is the form's field name as it stands; the test reads it by that exact string.
        Assert.True(Game.Get(form, "Windowd"))
        Assert.True(Settings.Windowed)
        Assert.Equal(0, Game.Get(form, "OnMenu"))
    End Sub

    <Fact>
    Public Sub CustomResolutionRefusesSizesOutsideThePrompt()
        Dim form As VRinD3D = Paused()
        Game.Tap(form, Keys.Down, Keys.Down, Keys.Down, Keys.Enter, Keys.Enter, Keys.Up, Keys.Up, Keys.Up, Keys.Enter)
        ' The test expects OnMenu to still be 52 after 500 is typed and Enter is pressed. A
        ' refused size leaves the prompt open.
        Assert.Equal(52, Game.Get(form, "OnMenu"))
        Game.Tap(form, Keys.D5, Keys.D0, Keys.D0, Keys.Enter)
        Assert.Equal(52, Game.Get(form, "OnMenu"))
        ' Typing 1024 then Enter, and 700 then Enter, is accepted and moves the menu to 54. ResX,
        ' ResY and Rezo must then hold 1024, 700 and 12.
        Game.Tap(form, Keys.D1, Keys.D0, Keys.D2, Keys.D4, Keys.Enter, Keys.D7, Keys.D0, Keys.D0, Keys.Enter)
        Assert.Equal(54, Game.Get(form, "OnMenu"))
        Assert.Equal(New Object() {1024, 700, 12}, New Object() {Game.Get(form, "ResX"), Game.Get(form, "ResY"), CInt(Game.Get(form, "Rezo"))})
    End Sub

    <Fact>
    Public Sub KeyboardRebindingReachesTheSettings()
        Dim form As VRinD3D = Paused()
        Game.Tap(form, Keys.Down, Keys.Down, Keys.Enter, Keys.Enter, Keys.Enter, Keys.A)
        Game.Tap(form, Keys.Down, Keys.Down, Keys.Down, Keys.Down, Keys.Down, Keys.Down, Keys.Down, Keys.Down, Keys.Enter)
        Assert.Equal(63, Game.Get(form, "OnMenu"))
        ' Only the rebound left key changes. InteractKey is expected to stay Up after the save.
        Assert.Equal(CInt(Keys.A), Settings.LeftKey)
        Assert.Equal(CInt(Keys.Up), Settings.InteractKey)
    End Sub

    <Fact>
    Public Sub SavedSlotLoadsBackPositionPointsAndLives()
        Dim form As VRinD3D = Paused()
        Game.Tap(form, Keys.Escape)
        Dim rabbit As Character = Game.Rabbit(form)
        rabbit.Location = New Point(430, 662)
        rabbit.Points = 1234
        rabbit.Lives = 7
        ' Two frames run before the location is read, so saved holds where the rabbit actually
        ' stood when the slot was written, not the value set by hand.
        Game.Frames(form, 2)
        Dim saved As Point = rabbit.Location
        Game.Interact(form)
        Assert.Equal(10, Game.Get(form, "OnMenu"))
        Game.Tap(form, Keys.Down, Keys.Enter, Keys.Enter)
        Assert.Equal(12, Game.Get(form, "OnMenu"))
        Game.Tap(form, Keys.Enter)
        ' The rabbit's state is changed before loading, so the asserts can tell the loaded slot
        ' apart from the live state.
        rabbit.Location = New Point(530, 662)
        rabbit.Points = 5
        rabbit.Lives = 2
        Game.Frames(form, 2)
        ' Editor is 0 only around the second interaction and is set back to 1 before the asserts.
        form.Editor = 0
        Game.Interact(form)
        Game.Tap(form, Keys.Down, Keys.Enter, Keys.Enter)
        form.Editor = 1
        Assert.Equal(22, Game.Get(form, "OnMenu"))
        Assert.Equal(saved, Game.Rabbit(form).Location)
        Assert.Equal(1234L, Game.Rabbit(form).Points)
        Assert.Equal(7S, Game.Rabbit(form).Lives)
    End Sub

    <Fact>
    Public Sub GameOverContinueRestoresLivesAndHalvesPoints()
        Dim form As VRinD3D = Paused()
        Game.Tap(form, Keys.Escape)
        Game.Rabbit(form).Points = 1001
        Game.Rabbit(form).Lives = 0
        form.GameOver()
        Game.Tap(form, Keys.Enter)
        Assert.Equal(41, Game.Get(form, "OnMenu"))
        ' A score of 1001 is halved to 500, so the odd point is dropped. Lives reset to 10.
        Assert.Equal(500L, Game.Rabbit(form).Points)
        Assert.Equal(10S, Game.Rabbit(form).Lives)
        ' The timer is expected at 28800 minus 3600, which is 25200.
        Assert.Equal(28800D - 3600D, Game.Get(form, "TimerVal"))
        Game.Tap(form, Keys.Enter)
        Assert.Equal(0, Game.Get(form, "Paused"))
    End Sub
End Class
