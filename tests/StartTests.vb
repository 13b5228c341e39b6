''' <summary>
''' The rules the first build joins: the item flags the number keys read, the rebinding and number
''' filters, the timer text, rotation, and the level editor's save window.
''' </summary>
Public Class StartTests
    ''' <summary>
    ''' A form as the key handler sees it in play: no cutscene, not paused, the rabbit made.
    ''' </summary>
    Private Shared Function PlayingForm() As VRinD3D
        ' The form is made bare, not through the demo. Fields are set by reflection: the rabbit
        ' exists, no cutscene runs, and the seventeen zeroed ControlKey slots (bounds 0 to 16)
        ' hold no bindings.
        Dim form As New VRinD3D()
        Game.Set(form, "RabbitBETA", New Character())
        Game.Set(form, "CurrentCutscene", -1)
        Game.Set(form, "ControlKey", New Integer(16) {})
        Return form
    End Function

    <Fact>
    Public Sub NumberKeySelectsAnItemOnlyWhenTheRabbitHasIt()
        Dim form As VRinD3D = PlayingForm()
        Dim rabbit As Character = Game.Get(form, "RabbitBETA")
        rabbit.GetItem(15) : rabbit.GetItem(12)
        Game.Press(form, Keys.D8)
        Assert.Equal("Super Shield", rabbit.CheckItem())
        ' D1 leaves Super Shield selected while item 0 is not held. After GetItem(0), the same key
        ' selects Stomping Shoes.
        Game.Press(form, Keys.D1)
        Assert.Equal("Super Shield", rabbit.CheckItem())
        rabbit.GetItem(0)
        Game.Press(form, Keys.D1)
        Assert.Equal("Stomping Shoes", rabbit.CheckItem())
    End Sub

    <Fact>
    Public Sub RebindingTakesAllowedKeysAndRefusesOthers()
        Dim form As VRinD3D = PlayingForm()
        Game.Set(form, "Paused", 1)
        ' ActiveKey 2 picks slot 2 of ControlKey as the binding being changed.
        Game.Set(form, "ActiveKey", 2)
        For Each refused As Keys In {Keys.D5, Keys.CapsLock}
            Game.Set(form, "GetKey", 1)
            Game.Press(form, refused)
            ' A refused key leaves slot 2 at zero and GetKey at 1, so the prompt keeps waiting.
            Assert.Equal(0, CType(Game.Get(form, "ControlKey"), Integer())(2))
            Assert.Equal(1, CInt(Game.Get(form, "GetKey")))
        Next
        Game.Press(form, Keys.A)
        Assert.Equal(CInt(Keys.A), CType(Game.Get(form, "ControlKey"), Integer())(2))
        Assert.Equal(0, CInt(Game.Get(form, "GetKey")))
        Game.Set(form, "GetKey", 1)
        ' Escape with GetKey set clears the prompt and keeps the earlier binding A.
        Game.Press(form, Keys.Escape)
        Assert.Equal(CInt(Keys.A), CType(Game.Get(form, "ControlKey"), Integer())(2))
        Assert.Equal(0, CInt(Game.Get(form, "GetKey")))
    End Sub

    <Fact>
    Public Sub TypedNumbersSkipALeadingZeroAndTakeTheNumpad()
        Dim form As VRinD3D = PlayingForm()
        Game.Set(form, "Paused", 1)
        Game.Set(form, "GetNumber", 1)
        Game.Set(form, "ResString", "")
        For Each key As Keys In {Keys.D0, Keys.D1, Keys.NumPad5, Keys.D0, Keys.Q, Keys.Back}
            Game.Press(form, key)
        Next
        ' The result 15 means the leading D0 was skipped, D1 and NumPad5 gave 15, and the next D0
        ' made 150. Q was not appended, because Back then removing one character leaves 15.
        Assert.Equal("15", Game.Get(form, "ResString"))
    End Sub

    <Fact>
    Public Sub TimerTextSplitsSixtiethsAndZeroesNegatives()
        Dim form As VRinD3D = PlayingForm()
        ' 223530 sixtieths is 3725.5 seconds: 1 hour, 2 minutes and 5.5 seconds, shown as
        ' 1:02:05.50.
        Game.Set(form, "TimerVal", 223530)
        Assert.Equal("1:02:05.50", Game.Call(form, "GetTimerVal"))
        Game.Set(form, "TimerVal", -5)
        Assert.Equal("0:00:00.00", Game.Call(form, "GetTimerVal"))
    End Sub

    <Fact>
    Public Sub RotationStartsWhereTheBlockStands()
        Dim swing As New Block("Stone", New Point(100, 50))
        swing.XRadius = 30
        swing.YRadius = 20
        ' With the default AngleInterval, Rotate leaves the block at its placed point of 100, 50.
        swing.Rotate()
        Assert.Equal(100D, swing.DLeft)
        Assert.Equal(50D, swing.DTop)
        swing.AngleInterval = 90
        swing.Rotate()
        ' At AngleInterval 90, the block ends XRadius and YRadius away: 100 + 30 and 50 + 20.
        Assert.Equal(130D, swing.DLeft)
        Assert.Equal(70D, swing.DTop)
    End Sub

    <Fact>
    Public Sub LoopingBlockWrapsToItsUpperBoundAndOffsetCalcKeepsItsPlace()
        Dim drop As New Block("Stone", New Point(100, 270), 32, 32)
        drop.UBound = 100
        drop.DBound = 300
        drop.Looparound = 1
        drop.LinVelocityY = 4
        drop.Move()
        ' Top 270 plus velocity 4 plus height 32 gives 306, past DBound 300. The expected 104 is
        ' UBound 100 plus the velocity of 4.
        Assert.Equal(104D, drop.DTop)
        drop.Offset = New Point(2, 3)
        drop.Location = New Point(100, 200)
        drop.OffsetCalc()
        drop.OffsetCalc()
        ' Two OffsetCalc calls still leave Left and Top one offset (2, 3) from DLeft and DTop, so
        ' the offset does not build up.
        Assert.Equal(New Decimal() {100, 200, 102, 203}, New Decimal() {drop.DLeft, drop.DTop, drop.Left, drop.Top})
    End Sub

    <Fact>
    Public Sub EngineThatCannotMakeItsDeviceFails()
        Assert.Throws(Of NullReferenceException)(Function() New VRD3DEngine(Nothing, True))
    End Sub

    <Fact>
    Public Sub EditorSavesTheNameLineThenTheLevelText()
        Dim folder As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())
        Dim editor As New EditorContent()
        editor.TextBox2.Text = "Meadow"
        editor.TextBox1.Text = "Door 10 20"
        ' SaveLevel returns False while the random folder does not exist yet, and True once it has
        ' been created.
        Assert.False(editor.SaveLevel(IO.Path.Combine(folder, "lv000000.vrl")))
        IO.Directory.CreateDirectory(folder)
        Assert.True(editor.SaveLevel(IO.Path.Combine(folder, "lv000000.vrl")))
        ' The file holds the name, then vbCr and a newline, then the level text and a final
        ' newline.
        Assert.Equal("Meadow" & vbCr & Environment.NewLine & "Door 10 20" & Environment.NewLine, IO.File.ReadAllText(IO.Path.Combine(folder, "lv000000.vrl")))
    End Sub
End Class
