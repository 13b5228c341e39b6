''' <summary>
''' What a frame shows: the title demo through the game loop, the parallax background and the
''' status bars.
''' </summary>
Public Class DrawTests
    <Fact>
    Public Sub TitleDemoPlaysTheRecordingOntoTheWindow()
        Dim form As VRinD3D = Game.Start()
        ' The form is shown again before the frames are drawn, so the check below reads what
        ' reached the window.
        form.Show()
        Game.Set(form, "PlayDemo", 0)
        For f As Integer = 1 To 3
            Game.Call(form, "DrawStuff")
        Next
        ' Three DrawStuff calls with PlayDemo 0 move the recorded rabbit's display location to
        ' 105,640.
        Assert.Equal(New Point(105, 640), CType(Game.Get(form, "RabbitBETA"), Character).DLocation)
        Assert.False(form.IsDisposed)
        Using screen As New Bitmap(40, 40)
            Using g As Graphics = Graphics.FromImage(screen)
                ' A 40 by 40 square from the window's client point 400,400 is copied off the real
                ' screen, and its centre must not be black, so the frames reached the window and
                ' not only an offscreen image.
                g.CopyFromScreen(form.PointToScreen(New Point(400, 400)), Point.Empty, screen.Size)
            End Using
            Assert.NotEqual(Color.Black.ToArgb(), screen.GetPixel(20, 20).ToArgb())
        End Using
    End Sub

    <Fact>
    Public Sub F9SavesTheFrameBesideTheProgram()
        Dim form As VRinD3D = Game.Demo()
        Game.Press(form, Keys.F9)
        ' The file is named vr, then SSNum from the reset settings padded to six digits, then
        ' .png, in the program's folder: SSNum 7 gives vr000007.png.
        Dim shot As String = IO.Path.Combine(Application.StartupPath, "vr" & String.Format("{0:d6}", Global.ViciousRabbitDemo.My.MySettings.Default.SSNum) & ".png")
        Assert.True(IO.File.Exists(shot))
        IO.File.Delete(shot)
    End Sub

    <Fact>
    Public Sub BackgroundBlocksScrollByTheirFactor()
        Dim form As VRinD3D = Game.Start()
        Game.Call(form, "LoadString", String.Join(vbLf, {"Level", "DefaultLoc=100,100", "RightBound=2000", "Baseline=768", "LayerBoundary=0", "StartingBlock=1",
            "Block Cloud 400 300 64 64", "ScrollFactor=0.5", "Block Stone 0 704 2000 64", "Block Brick 600 300 32 200"}))
        ' Block 0 is the cloud with ScrollFactor 0.5, block 1 the stone and block 2 the brick.
        Dim blocks() As Block = CType(Game.Get(form, "Blocks"), Block()())(0)
        Game.Paint(form, blocks(0).TextureNum, Color.Red)
        Game.Paint(form, blocks(2).TextureNum, Color.Blue)
        ' With ViewWindow at x 200 the half-scrolling cloud moves only 100, to 300 on screen, so
        ' pixel 332 lies in its 64-wide square while 232, where it would be at full scroll, does
        ' not.
        Game.Set(form, "ViewWindow", New Point(200, 0))
        Game.Set(form, "RabbitPos", New Point(900, 500))
        Game.Call(form, "Draw")
        form.UpdateImage()
        Using shown As Bitmap = Game.Frame(form)
            ' The brick scrolls fully, from 600 to 400, so 416 is the middle of its 32 width and
            ' 480 lies within its height from 300 to 500.
            Assert.Equal(Color.Red.ToArgb(), shown.GetPixel(332, 332).ToArgb())
            Assert.NotEqual(Color.Red.ToArgb(), shown.GetPixel(232, 332).ToArgb())
            ' A brick keeps its picture's width, so only its height is scaled up to 200.
            Assert.Equal(Color.Blue.ToArgb(), shown.GetPixel(416, 480).ToArgb())
        End Using
    End Sub

    <Fact>
    Public Sub OxygenAndTemperatureBarsShowOnlyAwayFromNormal()
        Dim form As VRinD3D = Game.Start()
        form.Show()
        ' Slots 11, 12 and 13 are painted red, lime and blue; the cases below expect red for the
        ' oxygen bar, lime for a warm and blue for a cold temperature bar.
        Game.Paint(form, 11, Color.Red)
        Game.Paint(form, 12, Color.Lime)
        Game.Paint(form, 13, Color.Blue)
        Dim rabbit As Character = Game.Get(form, "RabbitBETA")
        ' Pixel 22,58 samples the oxygen bar and 22,94 the temperature bar; oxygen 100 with heat 0
        ' shows neither, while oxygen 0 still shows the red bar.
        For Each state In {New With {.Oxygen = 100D, .Heat = 0D, .Bar = Color.Empty, .Temp = Color.Empty},
                           New With {.Oxygen = 50D, .Heat = 50D, .Bar = Color.Red, .Temp = Color.Lime},
                           New With {.Oxygen = 100D, .Heat = -50D, .Bar = Color.Empty, .Temp = Color.Blue},
                           New With {.Oxygen = 0D, .Heat = 0D, .Bar = Color.Red, .Temp = Color.Empty}}
            rabbit.Oxygen = state.Oxygen
            rabbit.Temperature = state.Heat
            Game.Call(form, "Draw")
            form.UpdateImage()
            Using shown As Bitmap = Game.Frame(form)
                ' Each check compares two booleans, so a bar that should be absent is checked as
                ' strictly as one that should show.
                Assert.Equal(state.Bar = Color.Red, shown.GetPixel(22, 58).ToArgb() = Color.Red.ToArgb())
                Dim temp As Integer = shown.GetPixel(22, 94).ToArgb()
                Assert.Equal(state.Temp = Color.Lime, temp = Color.Lime.ToArgb())
                Assert.Equal(state.Temp = Color.Blue, temp = Color.Blue.ToArgb())
            End Using
        Next
    End Sub
End Class
