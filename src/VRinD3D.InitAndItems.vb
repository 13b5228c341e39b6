' Starts a game session for a chosen mode, resets it, and handles item pickup, health, block
' visibility and best-time records. Init picks a background track for the mode and loads options,
' keys and joystick settings. It then draws a loading sprite, sets physics constants and the
' rabbit's starting stats, loads level data from a resource string, and copies default positions
' into ResumeCoords. GameLoop only calls DrawStuff while PhysicsEnabled is true, so Init and
' ResetGame switch that flag off or leave it off while they rebuild state, and set it true as
' their last step. The pickup routines add a block's effect fields to the rabbit and hide the
' block through VisFalse.
Imports Microsoft.DirectX
Imports Microsoft.DirectX.Direct3D
Imports Microsoft.DirectX.DirectInput
Imports Microsoft.DirectX.AudioVideoPlayback
Imports System.Runtime.InteropServices

Partial Public Class VRinD3D
    Inherits System.Windows.Forms.Form

    Dim lfDialog As New OpenFileDialog ' Open File Dialog
    Dim sfDialog As New SaveFileDialog ' Save File Dialog  


    ''Current Level

    ''GamePausing Variable

    ''Rabbit Variables
    ''Rabbit Control Variables
    'only use 1 for now, for platform diving
    '-1 for jumping off ledge, for wall jumping

    ' 0 for 90 from any height
    '1 for 90 with speed
    'int for WORLDS LONGEST STOMP, does like 30 damage! 
    '0 for not running, 1 for running

    'running speed

    ''BROADCAST INVISIBLES
    '''PAINT IN RECTANGULAR FRAME AREA

    Dim Pressed As New List(Of Keys)

    ''Editor Variables
    ''Blocks

    ''ChannelArrays

    Dim SliderCount As Integer = 0
    ''' <summary>
    ''' Started partway through Init. WithEvents lets other handlers in the class bind to its Tick
    ''' with Handles.
    ''' </summary>
    Dim WithEvents timer1 As New Timer

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Typez is the game mode and is also stored as GameMode. It selects the music track and which
    ''' level resource gets loaded.
    ''' </summary>
    Private Sub Init(ByVal Typez As Integer)
        FruitMeterShow = False
        MagnetOld = 0
        HorizontalForce = 0
        VerticalForce = 0
        RabbitBETA.Temperature = 0
        RabbitBETA.Oxygen = 100
        Magnet = 0
        vsink = My.Settings.VSync
        GameMode = CByte(Typez)
        TimerRunning = False
        RabbitBETA.Points = 0
        RabbitBETA.RCoins = 0
        ' Each mode maps to a LookUpMusic index: 0 and 4 use 3, 1 uses 4, 2 uses 2, 3 uses 18, 5
        ' uses 6, 6 uses 19 and 7 uses 1. Both arms of every Music check build the same Audio. A
        ' Typez outside 0 to 7 leaves bkgmusic as it was and attaches no Ending handler.
        Try
            If Typez = 0 Then
                If My.Settings.Music > 1 Then
                    bkgmusic = New Audio(LookUpMusic(3), False)
                    RabbitBETA.Temperature = 0
                    RabbitBETA.Oxygen = 100
                Else
                    bkgmusic = New Audio(LookUpMusic(3), False)
                End If
                MusicPlaying = 3
                AddHandler bkgmusic.Ending, AddressOf EndSong
            ElseIf Typez = 1 Then
                If My.Settings.Music > 1 Then
                    bkgmusic = New Audio(LookUpMusic(4), False)
                    RabbitBETA.Temperature = 0
                    RabbitBETA.Oxygen = 100
                Else
                    bkgmusic = New Audio(LookUpMusic(4), False)
                End If
                MusicPlaying = 4
                AddHandler bkgmusic.Ending, AddressOf EndSong
            ElseIf Typez = 2 Then
                If My.Settings.Music > 1 Then
                    bkgmusic = New Audio(LookUpMusic(2), False)
                Else
                    bkgmusic = New Audio(LookUpMusic(2), False)
                End If
                MusicPlaying = 2
                AddHandler bkgmusic.Ending, AddressOf EndSong
            ElseIf Typez = 3 Then
                If My.Settings.Music > 1 Then
                    bkgmusic = New Audio(LookUpMusic(18), False)
                Else
                    bkgmusic = New Audio(LookUpMusic(18), False)
                End If
                MusicPlaying = 18
                AddHandler bkgmusic.Ending, AddressOf EndSong
            ElseIf Typez = 4 Then
                If My.Settings.Music > 1 Then
                    bkgmusic = New Audio(LookUpMusic(3), False)
                Else
                    bkgmusic = New Audio(LookUpMusic(3), False)
                End If
                MusicPlaying = 3
                AddHandler bkgmusic.Ending, AddressOf EndSong
            ElseIf Typez = 5 Then
                If My.Settings.Music > 1 Then
                    bkgmusic = New Audio(LookUpMusic(6), False)
                Else
                    bkgmusic = New Audio(LookUpMusic(6), False)
                End If
                MusicPlaying = 6
                AddHandler bkgmusic.Ending, AddressOf EndSong
            ElseIf Typez = 6 Then
                If My.Settings.Music > 1 Then
                    bkgmusic = New Audio(LookUpMusic(19), False)
                Else
                    bkgmusic = New Audio(LookUpMusic(19), False)
                End If
                MusicPlaying = 19
                AddHandler bkgmusic.Ending, AddressOf EndSong
            ElseIf Typez = 7 Then
                If My.Settings.Music > 1 Then
                    bkgmusic = New Audio(LookUpMusic(1), False)
                Else
                    bkgmusic = New Audio(LookUpMusic(1), False)
                End If
                MusicPlaying = 1
                AddHandler bkgmusic.Ending, AddressOf EndSong
            End If
        Catch ex As Exception
            ' If the track cannot be opened, the Music setting drops to 0 and the rest of Init
            ' still runs.
            My.Settings.Music = 0
        End Try
        TooWide = False
        CLVis = False
        If My.Settings.Difficulty = 0 Then
            My.Settings.KidsMode = 1
        Else
            My.Settings.KidsMode = 0
        End If
        OptionsFromSettings()
        Diffz = My.Settings.Difficulty
        ResetRes()
        GetKeyStr = "Configure Keyboard"
        ' The array has bounds 0 to 16, but the loop sets only 0 to 15 to -1, so entry 16 keeps
        ' the default 0.
        pov = New Integer(16) {}
        For c As Integer = 0 To 15
            pov(c) = -1
        Next
        ControlKey = New Integer(16) {}
        KeysFromSettings()
        ControlJoy = New Integer(16) {}
        JoyFromSettings()
        useUp = My.Settings.UseUpJoy
        ActiveKey = 0
        ResString = ""
        ' buttons and Held each hold 130 flags, indices 0 to 129.
        buttons = New Boolean(129) {}
        Held = New Boolean(129) {}
        NeedsKey = 0
        GetKey = 0
        GetNumber = 0
        GetJoy = 0
        ActiveJoy = 0
        KeytoGet = 0
        MenuSelection = 0
        OnMenu = 0
        saving = 0
        TotalCt = 0
        NumJumps = 0
        TimerVis = My.Settings.TimerVis
        ' OneHundredPercent stores TimerVal as a new best only when it is lower than the saved
        ' value for the current difficulty.
        TimerVal = 28800
        Leniency = 0.197D
        TimerLoop.Enabled = False
        ShakeAmount = 0
        SpaceHeld = False
        UpHeld = False
        UpHeldJS = False
        Framez = 0
        Secondz = 0
        Me.Show()
        Me.Focus()
        TextureNumber = 0
        ' The 168x84 loading sprite is centred by subtracting half its size. With ResX 1024 and
        ' ResY 768 it is drawn at (428, 342).
        SpriteLOL = New BlockSprite(_D3DEngine.myDirect3DDevice, My.Resources.loadinggraphic, 168, 84)
        _D3DEngine.BeginRender()
        _D3DEngine.DrawSprite(SpriteLOL, CDec(My.Settings.ResX / 2 - 84), CDec(My.Settings.ResY / 2 - 42), 168, 84)
        _D3DEngine.EndRender()
        ' This render pass stays open through the rest of setup and is closed by the EndRender
        ' near the end of Init.
        _D3DEngine.BeginRender()
        HurtInv = False
        WallJumpFactor = 0.983D
        CurrentLevel = 0
        DieLOL = False
        Paused = 0
        CurrentCutscene = -1
        LensEffect = 1
        ShieldEffect = 1
        StretchSelection = 5
        ResolutionSelection = 3
        Widescreen = 0
        Hanging = 0
        OnBlock = -1
        Toggledblock = -1
        Iter = 0
        IterS = 0
        timer1.Start()
        Running = 0
        Jetpackused = 0
        PropulsionForce = 0
        Jumpable = 1
        WalkFrame = 0
        Drawn = 1
        Bouncing = 0
        RabbitBETA.Health = 100
        RabbitBETA.HealthMax = 100
        RabbitBETA.Lives = CShort(GetNumLives())
        RabbitBETA.Offense = 5
        RabbitBETA.Defense = 5
        RabbitBETA.Collected = 0
        RabbitBETA.Juiced = 0
        RabbitBETA.DHeight = 64
        RabbitBETA.DWidth = 64
        Randomize()
        OnGround = 0
        Stomping = 0
        JumpForce = -6.8D
        ' With JumpForce -6.8, SuperJumpForce becomes -9.52 and WaterJumpForce becomes -3.672.
        SuperJumpForce = CDec(JumpForce * 1.4)
        WaterJumpForce = CDec(JumpForce * 0.54)
        StompForce = 30
        RunSpeed = 0.5D
        MaxSpeed = 15
        FrictionCoeff = 0.08D
        AirCoeff = 0.005D
        Jumping = 1
        Magnet = 0
        VerticalForce = 0
        PhysicsEnabled = False
        RabbitBETA.EmptyItems()
        ' Slots 0 to 15 are each removed and labelled "(None)" before any item is handed out
        ' below.
        For d As Integer = 0 To 15
            RabbitBETA.LoseItem(d)
            RabbitBETA.ItemSelect(d) = "(None)"
        Next
        If Editor = 2 Then Editor = 0
        RabbitBETA.PicType = "rw"
        ' From here on, every read of Difficulty inside Init sees 2, including the Difficulty = 4
        ' checkpoint test in the fruit loop.
        My.Settings.Difficulty = 2
        ' Editor 2 was cleared just above, so this block always runs and leaves Editor at 0.
        If Not Editor = 2 Then
            Editor = 0
            ' Mode 0 loads the demo resource. Mode 1 queues a welcome message that needs a key
            ' press before it loads the gameplay resource. Every other mode loads the gameplay
            ' resource directly.
            If Typez = 0 Then
                LoadDemo()
            ElseIf Typez = 1 Then
                CurrentMsg = "Welcome to the Demo, Vicious!  Have fun!"
                NeedsKey = 1
                RabbitBETA.EmptyItems()
                LoadGamePlay()
            Else
                RabbitBETA.EmptyItems()
                LoadGamePlay()
            End If
            Me.Focus()
            PauseBack()
        End If
        ' The starting loadout is items 15, 0 and 12. The all-items branch below is skipped
        ' because KidsMode is forced to 0 first.
        RabbitBETA.GetItem(15)
        RabbitBETA.GetItem(0)
        RabbitBETA.GetItem(12)
        My.Settings.KidsMode = 0
        If My.Settings.KidsMode = 1 Then
            For f As Integer = 0 To 14
                RabbitBETA.GetItem(f)
            Next
            RabbitBETA.Lives = 316
        End If
        FlattenWalls()
        ' The array has one slot per level, 0 to MaxLevel. Only the levels that DefaultLoc covers
        ' get copied; the rest stay at (0,0). Any exception closes and disposes the form.
        ResumeCoords = New Point(MaxLevel) {}
        Try
            For a As Integer = 0 To MaxLevel
                If DefaultLoc.Length > a Then
                    ResumeCoords(a) = DefaultLoc(a)
                End If
            Next
        Catch ex As Exception
            Close()
            Dispose()
        End Try
        PhysicsEnabled = True
        StartPosition = FormStartPosition.CenterScreen
        Try
            ' The values are scaled by the current level's zoom. For example, a client width of
            ' 1024 at zoom 2 gives TempLeft 512 - 220 = 292, and TempTop 50 / 2 = 25.
            TempLeft = CInt(ClientSize.Width / LvlZoom(CurrentLevel) - 220)
            TempTop = CInt(50 / LvlZoom(CurrentLevel))
        Catch ex As Exception
            Dispose()
        End Try
        RabbitBETA.PicType = "rw"
        RabbitBETA.TextureNum = 2
        RabbitBETA.CRDemo(0)
        totalfruit = 0
        For lvl As Integer = 0 To MaxLevel
            For blk As Integer = 0 To MaxBlock(lvl) - 1
                If Blocks(lvl)(blk).Category = "Food" Then totalfruit += 1
                If My.Settings.Difficulty = 4 Then
                    If Blocks(lvl)(blk).Comment = "Checkpoint" Then VisFalse(lvl, blk)
                End If
            Next
        Next
        totalfruit = 2500
        Try
            ' Turns lighting off and closes the render pass opened earlier. Any failure here is
            ' ignored.
            _D3DEngine.myDirect3DDevice.RenderState.Lighting = False
            _D3DEngine.EndRender()
        Catch ex As Exception
        End Try
        FixBkgY(768, My.Settings.ResY)
        PhysicsEnabled = True
    End Sub

    ''' <summary>
    ''' Maps difficulty 0 to 4 onto 316, 20, 10, 5 and 3 lives. Any other value gets 10, the same as
    ''' difficulty 2.
    ''' </summary>
    Private Function GetNumLives() As Integer
        Select Case My.Settings.Difficulty
            Case 0
                Return 316
            Case 1
                Return 20
            Case 2
                Return 10
            Case 3
                Return 5
            Case 4
                Return 3
            Case Else
                Return 10
        End Select
    End Function

    ''' <summary>
    ''' Resets temperature and oxygen, then hands the demo level text to LoadString.
    ''' </summary>
    Private Sub LoadDemo()
        RabbitBETA.Temperature = 0
        RabbitBETA.Oxygen = 100
        LoadString(My.Resources.VRDemos)
    End Sub

    ''' <summary>
    ''' Passes the gameplay level resource to the same LoadString parser that LoadDemo uses.
    ''' </summary>
    Private Sub LoadGamePlay()
        LoadString(My.Resources.VRDemoVersion)
    End Sub

    ''' <summary>
    ''' Physics is switched off first so GameLoop draws nothing while levels and sprites are
    ''' rebuilt. It is switched back on as the last step.
    ''' </summary>
    Private Sub ResetGame()
        PhysicsEnabled = False
        RabbitBETA.EmptyItems()
        RabbitBETA.GetItem(15)
        If My.Settings.KidsMode = 1 Then
            For a As Integer = 0 To 14
                RabbitBETA.GetItem(a)
            Next
            RabbitBETA.Lives = 99
        End If
        _D3DEngine.BeginRender()
        SpriteLOL = New BlockSprite(_D3DEngine.myDirect3DDevice, My.Resources.loadinggraphic, 168, 84)
        ' This copy of the loading sprite is centred on the current ClientSize, whereas Init uses
        ' the configured ResX and ResY.
        _D3DEngine.DrawSprite(SpriteLOL, CDec(ClientSize.Width / 2 - 84), CDec(ClientSize.Height / 2 - 42))
        _D3DEngine.EndRender()
        Editor = 0
        TimerVal = 0
        RabbitBETA.Lives = 10
        RabbitBETA.Points = 0
        RabbitBETA.Collected = 0
        RabbitBETA.Juiced = 0
        RabbitBETA.Oxygen = 100
        RabbitBETA.Temperature = 0
        RabbitBETA.HealthMax = 100
        RabbitBETA.Health = 100
        RabbitBETA.RotateItemDown()
        ' The first six sprites get their source rectangle set back to a 64x64 area at the origin.
        Sprites(0).SetRect(0, 0, 64, 64)
        Sprites(1).SetRect(0, 0, 64, 64)
        Sprites(2).SetRect(0, 0, 64, 64)
        Sprites(3).SetRect(0, 0, 64, 64)
        Sprites(4).SetRect(0, 0, 64, 64)
        Sprites(5).SetRect(0, 0, 64, 64)
        LoadGamePlay()
        FlattenWalls()
        FixBkgY(768, My.Settings.ResY)
        PhysicsEnabled = True
    End Sub

    ''' <summary>
    ''' Runs until the form is hidden. DoEvents lets input, timers and window messages run between
    ''' frames, and a frame is drawn only while PhysicsEnabled is true.
    ''' </summary>
    Private Sub GameLoop()
        Do While Me.Visible
            Application.DoEvents()
            If PhysicsEnabled Then DrawStuff()
        Loop
    End Sub

    ''' <summary>
    ''' Returns where RabbitBETA.Middle sits across block k, measured from the block's left edge and
    ''' clamped to between 0 and Width-1. For a block with Left 100 and Width 64: Middle 180 gives
    ''' 80, clamped to 63; Middle 90 gives -10, clamped to 0.
    ''' </summary>
    Private Function GetDiffValue(ByVal k As Integer) As Short
        Dim diff As Integer = CInt(RabbitBETA.Middle - Blocks(CurrentLevel)(k).Left)
        If diff < 0 Then diff = 0
        If diff > Blocks(CurrentLevel)(k).Width - 1 Then diff = CInt(Blocks(CurrentLevel)(k).Width - 1)
        Return CShort(diff)
    End Function

    '****************************************************************************************
    ' EVENT PROCEDURES *
    '****************************************************************************************

    Private Sub Physics_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Physics.Tick
    End Sub

    ''' <summary>
    ''' WalkFrame counts 1 to 6 and then wraps to 0. The picture changes only at counts 1 and 4,
    ''' which gives two poses per six calls. When HorizontalForce is between -0.5 and 0.5, the
    ''' picture is left unchanged.
    ''' </summary>
    Private Sub AnimateWalk()
        WalkFrame += 1
        If WalkFrame = 4 And HorizontalForce >= 0.5 Then RabbitPictureChange("rw")
        If WalkFrame = 4 And HorizontalForce <= -0.5 Then RabbitPictureChange("lw")
        If WalkFrame = 1 And HorizontalForce >= 0.5 Then RabbitPictureChange("rw2")
        If WalkFrame = 1 And HorizontalForce <= -0.5 Then RabbitPictureChange("lw2")
        WalkFrame = WalkFrame Mod 6
    End Sub

    '*****     COLLECTING

    Private Sub GetRodentyCoin()
        ' The pause fires only at exactly 20 coins. Counts above 20 do not trigger it again.
        RabbitBETA.RCoins = CShort(RabbitBETA.RCoins + 1)
        PlaySound(CoinSound)
        If RabbitBETA.RCoins = 20 Then RodentyPause()
    End Sub

    ''' <summary>
    ''' Stat effects are applied before the block is hidden. The block's Points are zeroed after
    ''' being credited, so touching it again adds no points. RCoin blocks play the coin sound
    ''' through GetRodentyCoin; other blocks play the food or collect sound, and Food also raises
    ''' Collected.
    ''' </summary>
    Private Sub GetCollectibleItem(ByVal k As Integer)
        RabbitBETA.HealthMax += Blocks(CurrentLevel)(k).HealthMaxEffect
        RabbitBETA.Lives = CShort(RabbitBETA.Lives + Blocks(CurrentLevel)(k).LifeEffect)
        RabbitBETA.Offense += Blocks(CurrentLevel)(k).OffenseEffect
        RabbitBETA.Defense += Blocks(CurrentLevel)(k).DefenseEffect
        If Blocks(CurrentLevel)(k).Material = "RCoin" Then
            GetRodentyCoin()
            AddHealth(k)
            RabbitBETA.Points += Blocks(CurrentLevel)(k).Points
            Blocks(CurrentLevel)(k).Points = 0
            VisFalse(CurrentLevel, k)
        Else
            AddHealth(k)
            RabbitBETA.Points += Blocks(CurrentLevel)(k).Points
            Blocks(CurrentLevel)(k).Points = 0
            VisFalse(CurrentLevel, k)
            If Blocks(CurrentLevel)(k).Category = "Food" Then
                RabbitBETA.Collected = CShort(RabbitBETA.Collected + 1)
                PlaySound(FoodSound)
            Else
                PlaySound(CollectSound)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Non-landable blocks with a zero inset get their offset cleared and their position and size
    ''' restored from the DTop, DLeft, DWidth and DHeight fields.
    ''' </summary>
    Private Sub FlattenWalls()
        For lvl As Integer = 0 To MaxLevel
            For blk As Integer = 0 To MaxBlock(lvl) - 1
                If Not Blocks(lvl)(blk).Landable And Blocks(lvl)(blk).Inset.X = 0 And Blocks(lvl)(blk).Inset.Y = 0 Then
                    Blocks(lvl)(blk).Offset = New Point(0, 0)
                    Blocks(lvl)(blk).Top = Blocks(lvl)(blk).DTop
                    Blocks(lvl)(blk).Left = Blocks(lvl)(blk).DLeft
                    Blocks(lvl)(blk).Width = Blocks(lvl)(blk).DWidth
                    Blocks(lvl)(blk).Height = Blocks(lvl)(blk).DHeight
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Health only changes while it is below HealthMax, and an overshoot is capped at the maximum.
    ''' For example, Health 90 with HealthMax 100 and an effect of 25 gives 100. A negative effect
    ''' is added unchanged.
    ''' </summary>
    Private Sub AddHealth(ByVal k As Integer)
        If RabbitBETA.Health < RabbitBETA.HealthMax Then
            If Not (RabbitBETA.Health + Blocks(CurrentLevel)(k).HealthEffect > RabbitBETA.HealthMax) Then
                RabbitBETA.Health += Blocks(CurrentLevel)(k).HealthEffect
            Else
                RabbitBETA.Health = RabbitBETA.HealthMax
            End If
        End If
    End Sub

    ''' <summary>
    ''' A negative index re-shows block Math.Abs(indx) instead of hiding one, so a TiedTo list can
    ''' mix hides and shows. Tied entries are processed first and recursively, and only those whose
    ''' absolute value is below MaxBlock for the level. The block itself is hidden last.
    ''' </summary>
    Private Sub VisFalse(ByVal Lvl As Integer, ByVal indx As Integer)
        If indx < 0 Then
            VisTrue(Lvl, Math.Abs(indx))
        Else
            If Blocks(Lvl)(indx).TiedToLength > 0 Then
                For t As Integer = 1 To Blocks(Lvl)(indx).TiedToLength
                    If Math.Abs(Blocks(Lvl)(indx).TiedTo(t - 1)) < MaxBlock(Lvl) Then VisFalse(Lvl, Blocks(Lvl)(indx).TiedTo(t - 1))
                Next
            End If
            Blocks(Lvl)(indx).Visible = False
        End If
    End Sub

    Private Sub VisTrue(ByVal Lvl As Integer, ByVal indx As Integer)
        Blocks(Lvl)(indx).Visible = True
    End Sub

    ''' <summary>
    ''' Each difficulty has its own stored best time. A lower TimerVal replaces it, and the timer is
    ''' stopped while GameOHPEnd runs, then restarted. Difficulties outside 0 to 4 record nothing.
    ''' </summary>
    Private Sub OneHundredPercent()
        Select Case My.Settings.Difficulty
            Case 0
                If TimerVal < My.Settings.GMOHP1 Then
                    TimerRunning = False
                    My.Settings.GMOHP1 = TimerVal
                    GameOHPEnd()
                    TimerRunning = True
                End If
            Case 1
                If TimerVal < My.Settings.GMOHP2 Then
                    TimerRunning = False
                    My.Settings.GMOHP2 = TimerVal
                    GameOHPEnd()
                    TimerRunning = True
                End If
            Case 2
                If TimerVal < My.Settings.GMOHP3 Then
                    TimerRunning = False
                    My.Settings.GMOHP3 = TimerVal
                    GameOHPEnd()
                    TimerRunning = True
                End If
            Case 3
                If TimerVal < My.Settings.GMOHP4 Then
                    TimerRunning = False
                    My.Settings.GMOHP4 = TimerVal
                    GameOHPEnd()
                    TimerRunning = True
                End If
            Case 4
                If TimerVal < My.Settings.GMOHP5 Then
                    TimerRunning = False
                    My.Settings.GMOHP5 = TimerVal
                    GameOHPEnd()
                    TimerRunning = True
                End If
        End Select
    End Sub

End Class
