' Handles keyboard input for the game form. The key-down handler sends each key to one mode: a
' running demo, a cutscene, the pause menu with its key-binding capture, or play, and the rest of
' the code serves those branches. Menu movement wraps MenuSelection within per-menu bounds kept in
' two matching tables. Cutscene paging steps a level cutscene or TempCutscene and copies its index
' into CutPos, and screenshots save the Direct3D back buffer as numbered PNG files. JumpRabbit
' turns a jump press into values on shared movement fields, and it reads Pressed, which the
' handler fills with held keys, to tell the wall-jump direction.
Imports Microsoft.DirectX.Direct3D
Imports System.Math
Imports System.IO
Imports System.Threading
Imports Microsoft.DirectX.AudioVideoPlayback
Imports System.Runtime.InteropServices
Imports Microsoft.DirectX
Imports Microsoft.DirectX.DirectInput

Partial Public Class VRinD3D
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' The gates run in a fixed order. The timer start and the key-wait flags react to any key
    ''' first, and everything else runs only while PlayDemo is at most 10. CurrentCutscene = -1
    ''' separates normal handling from cutscene paging. The early Exit Sub paths skip F9 and the
    ''' Pressed bookkeeping.
    ''' </summary>
    Private Sub Form1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        ' Any key other than Escape starts the timer once TimerVal exceeds 28790; Escape never
        ' starts it.
        If TimerRunning = False And TimerVal > 28790 And e.KeyCode <> Keys.Escape Then
            TimerRunning = True
        End If

        If e.KeyCode = Keys.F3 Then
        End If

        If e.KeyCode = Keys.F4 Then
        End If


        If e.KeyCode = Keys.F5 Then
        End If

        ' Any key at all clears NeedsKey, before any later branch can exit.
        If NeedsKey = 1 Then
            NeedsKey = 0
        End If

        ' While GetNumber is 1 the key is also passed to NumOK, and handling of the same key
        ' continues below.
        If GetNumber = 1 Then
            NumOK(e.KeyCode)
        End If

        If PlayDemo <= 10 Then

            If CurrentCutscene = -1 Then

                'call only if escape key is pressed.


                If e.KeyCode = Keys.Escape And GetKey <> 1 And GetJoy <> 1 Then

                    ' This toggle is skipped while a key or joystick binding is being captured, so
                    ' Escape cancels the capture below instead of leaving the pause.
                    If Paused = 0 Then
                        PauseMe()
                    Else
                        PauseBack()
                    End If

                End If

                ' In demo mode 1, the first key pressed while unpaused opens the pause menu and
                ' returns, so that key is not added to Pressed and triggers no gameplay action.
                If PlayDemo = 1 And Paused = 0 Then
                    PauseMe()
                    Exit Sub
                End If


                'call if paused.
                If Paused = 1 Then

                    ' Menu navigation runs only when no binding capture is active; the ItemKey
                    ' test repeats the GetKey check, which is already 0 here.
                    If GetKey = 0 And GetJoy = 0 Then

                        If e.KeyCode = My.Settings.DownKey Then
                            MenuDown()
                        End If

                        If e.KeyCode = My.Settings.UpKey Then
                            MenuUp()
                        End If


                        If e.KeyCode = My.Settings.ItemKey And GetKey = 0 Then
                            ' Exit Sub after MenuSelect keeps the same key from also reaching the
                            ' F9 test and Pressed.
                            MenuSelect()
                            Exit Sub
                        End If
                    Else

                        ' Escape ends joystick capture here; any other key is ignored while GetJoy
                        ' is 1.
                        If GetJoy = 1 Then
                            If e.KeyCode = Keys.Escape Then
                                GetJoy = 0
                                GetJoyStr = "Configure Joystick"
                            End If
                        End If
                        'call if GetKey is toggled and e.KeyCode is not at all an escape key event.
                        If GetKey = 1 Then
                            If Not e.KeyCode = Keys.Escape Then
                                'check if Key Allowed
                                If KeyOK(e.KeyCode) Then
                                    ' The new key is stored in the ControlKey slot chosen by
                                    ' ActiveKey. A rejected key leaves GetKey at 1, so the next
                                    ' key press is tried again.
                                    ControlKey(ActiveKey) = e.KeyCode
                                    GetKey = 0
                                    GetKeyStr = "Configure Keyboard"
                                Else
                                    GetKey = 1
                                    GetKeyStr = "Try a different key|(That one isn't allowed!)"
                                End If
                            Else
                                ' Escape cancels the capture and leaves the existing binding
                                ' unchanged.
                                GetKeyStr = "Configure Keyboard"
                                GetKey = 0
                            End If
                        End If

                    End If


                End If

                If Paused = 0 Then

                    ' Gameplay keys are read only when DieLOL is False; the F9 and Pressed
                    ' handling below still runs either way.
                    If Not DieLOL Then

                        Select Case e.KeyCode
                            Case Keys.F6
                                My.Settings.TimerVis = Not My.Settings.TimerVis
                        End Select

                        ' D0 to D9 pick an item by rotating down until the named item is current.
                        ' Each key acts only when its HasItem flag is set.
                        If e.KeyCode = Keys.D0 Then

                            If RabbitBETA.HasItem(15) = True Then

                                ' Either empty-slot label ends the loop, so D0 works with
                                ' whichever of the two the rotation holds.
                                Do While Not (RabbitBETA.CheckItem = "(None)" Or RabbitBETA.CheckItem = "Nothing")
                                    RabbitBETA.RotateItemDown()
                                Loop

                                ' PlaySound's result is not acted on because both branches are
                                ' empty, and the same pattern recurs for every sound in this file.
                                If PlaySound(ScratchSound) = False Then
                                Else

                                End If

                            End If

                        End If

                        If e.KeyCode = Keys.D1 Then

                            If RabbitBETA.HasItem(0) = True Then

                                ' The loop has no other exit, so it relies on HasItem(0) meaning
                                ' that "Stomping Shoes" is reachable by RotateItemDown; the same
                                ' holds for each digit below.
                                Do While Not RabbitBETA.CheckItem = "Stomping Shoes"
                                    RabbitBETA.RotateItemDown()
                                Loop

                                If PlaySound(ScratchSound) = False Then
                                Else

                                End If

                            End If

                        End If

                        If e.KeyCode = Keys.D2 Then

                            If RabbitBETA.HasItem(4) = True Then

                                Do While Not RabbitBETA.CheckItem = "Flower Umbrella"
                                    RabbitBETA.RotateItemDown()
                                Loop

                                If PlaySound(ScratchSound) = False Then
                                Else

                                End If

                            End If

                        End If

                        If e.KeyCode = Keys.D3 Then

                            If RabbitBETA.HasItem(5) = True Then

                                Do While Not RabbitBETA.CheckItem = "Scuba Gear"
                                    RabbitBETA.RotateItemDown()
                                Loop

                                If PlaySound(ScratchSound) = False Then
                                Else

                                End If

                            End If

                        End If

                        If e.KeyCode = Keys.D4 Then

                            If RabbitBETA.HasItem(7) = True Then

                                Do While Not RabbitBETA.CheckItem = "Magnetic Helmet"
                                    RabbitBETA.RotateItemDown()
                                Loop

                                If PlaySound(ScratchSound) = False Then
                                Else

                                End If

                            End If

                        End If

                        If e.KeyCode = Keys.D5 Then

                            If RabbitBETA.HasItem(9) = True Then

                                Do While Not RabbitBETA.CheckItem = "Super Jump"
                                    RabbitBETA.RotateItemDown()
                                Loop

                                If PlaySound(ScratchSound) = False Then
                                Else

                                End If

                            End If

                        End If

                        If e.KeyCode = Keys.D6 Then

                            If RabbitBETA.HasItem(10) = True Then

                                Do While Not RabbitBETA.CheckItem = "Digging Claws"
                                    RabbitBETA.RotateItemDown()
                                Loop

                                If PlaySound(ScratchSound) = False Then
                                Else

                                End If

                            End If

                        End If

                        If e.KeyCode = Keys.D7 Then

                            If RabbitBETA.HasItem(11) = True Then

                                Do While Not RabbitBETA.CheckItem = "Insulation Suit"
                                    RabbitBETA.RotateItemDown()
                                Loop

                                If PlaySound(ScratchSound) = False Then
                                Else

                                End If

                            End If

                        End If

                        If e.KeyCode = Keys.D8 Then

                            If RabbitBETA.HasItem(12) = True Then

                                Do While Not RabbitBETA.CheckItem = "Super Shield"
                                    RabbitBETA.RotateItemDown()
                                Loop

                                If PlaySound(ScratchSound) = False Then
                                Else

                                End If

                            End If

                        End If

                        ' The HasItem indexes for D1 to D9 run 0, 4, 5, 7, 9, 10, 11, 12, 13, so
                        ' the index is not simply the digit minus one.
                        If e.KeyCode = Keys.D9 Then

                            If RabbitBETA.HasItem(13) = True Then

                                Do While Not RabbitBETA.CheckItem = "Super Lens"
                                    RabbitBETA.RotateItemDown()
                                Loop

                                If PlaySound(ScratchSound) = False Then
                                Else

                                End If

                            End If

                        End If

                        ' Both debug chords need Ctrl, Shift and Alt held together, read through
                        ' My.Computer.Keyboard at the moment of the key-down.
                        If e.KeyCode = Keys.F1 And My.Computer.Keyboard.CtrlKeyDown And My.Computer.Keyboard.ShiftKeyDown And My.Computer.Keyboard.AltKeyDown Then

                            UndoBadDX()

                        End If

                        If e.KeyCode = Keys.F2 And My.Computer.Keyboard.CtrlKeyDown And My.Computer.Keyboard.ShiftKeyDown And My.Computer.Keyboard.AltKeyDown Then

                            ' Keyboard and joystick bindings are reset together by the same chord.
                            ResetKeys()
                            ResetJoy()

                        End If

                        ' Unlike the digit keys, these rotate one step whether or not any item is
                        ' held, and the sound plays before the rotation.
                        If e.KeyCode = My.Settings.ItemDownKey Then

                            If PlaySound(ScratchSound) = False Then
                            Else

                            End If
                            RabbitBETA.RotateItemDown()

                        End If

                        If e.KeyCode = My.Settings.ItemUpKey Then

                            If PlaySound(ScratchSound) = False Then
                            Else

                            End If
                            RabbitBETA.RotateItemUp()

                        End If

                        ' SpaceHeld is set only after JumpRabbit, which refuses to act while it is
                        ' True. This press can therefore jump, but repeated key-downs do nothing
                        ' until SpaceHeld is cleared.
                        If e.KeyCode = My.Settings.JumpKey Then

                            JumpRabbit(1000)
                            SpaceHeld = True

                        End If

                    End If

                End If

                ' F9 is checked outside the Paused tests, so screenshots work in the pause menu as
                ' well as in play, but not during a cutscene.
                If e.KeyCode = Keys.F9 Then

                    Dim QSSNum As Long

                    ' Numbering starts at the saved SSNum and skips past files that already exist.
                    ' Example: with SSNum 5 and vr000005.png and vr000006.png present, the loop
                    ' stops at 7 and the shot is vr000007.png.
                    QSSNum = My.Settings.SSNum

                    Do While File.Exists(Application.StartupPath & "\vr" & String.Format("{0:d6}", QSSNum) & ".png") = True And QSSNum <= 999999
                        QSSNum += 1
                    Loop

                    ' If every number up to 999999 is taken, the counter wraps to 0, a number
                    ' whose file already exists.
                    If QSSNum >= 1000000 Then
                        QSSNum = 0
                    End If

                    ' Without a debugger the shot is saved beside the program. Under one it goes two
                    ' folders up, and beside the program as well only when that save returned True.
                    If Debugger.IsAttached AndAlso Scrshot(Application.StartupPath & "\..\..\vr" & String.Format("{0:d6}", QSSNum) & ".png") = False Then
                    ElseIf Scrshot(Application.StartupPath & "\vr" & String.Format("{0:d6}", QSSNum) & ".png") = False Then
                    End If

                    ' The chosen number is stored even when the save returned False, so the next
                    ' F9 starts its search from it.
                    My.Settings.SSNum = QSSNum

                End If

                ' Pressed keeps each key only once, so repeated key-downs for a held key add no
                ' duplicates.
                If Pressed.Contains(e.KeyCode) = False Then
                    Pressed.Add(e.KeyCode)
                End If

            Else

                ' During a cutscene only the jump key and the left key act, paging forward or
                ' back.
                If e.KeyCode = My.Settings.JumpKey Then
                    AdvanceCutscene()
                End If

                If e.KeyCode = My.Settings.LeftKey Then
                    GoBackCutscene()
                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' Saves back buffer 0 of swap chain 0 as a PNG at the given path. Any exception from either
    ''' call returns False instead of propagating to the key handler.
    ''' </summary>
    Private Function Scrshot(ByVal TempFilename As String) As Boolean

        Try

            ' take a snapshot and save to disk.
            Dim s As Surface = _D3DEngine.myDirect3DDevice.GetBackBuffer(0, 0, BackBufferType.Mono)
            SurfaceLoader.Save(TempFilename, ImageFileFormat.Png, s)

            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function

    Private Sub GoBackCutscene()

        ' At the first message going back does nothing. 99999 selects TempCutscene, as in
        ' AdvanceCutscene.
        If CutPos > 0 Then
            Dim Scene As Cutscene = If(CurrentCutscene = 99999, TempCutscene, Cutscenes(CurrentLevel)(CurrentCutscene))
            ' CutPos is read back from the scene after PrevMessage rather than decremented, so it
            ' always matches the scene's own index.
            Scene.PrevMessage()
            CutPos = Scene.CurrentIndex
            DisplayMessage()
        Else

        End If

    End Sub

    ''' <summary>
    ''' Moves the selection up and, for each OnMenu, wraps a negative value to that menu's last
    ''' index. Example: on menu 0 from selection 0 the value becomes -1 and wraps to 5. One-entry
    ''' menus stay at 0. Each value here must stay one less than the modulus for the same OnMenu in
    ''' MenuDown.
    ''' </summary>
    Private Sub MenuUp()

        MenuSelection -= 1

        Select Case OnMenu
            Case 0
                If MenuSelection < 0 Then MenuSelection = 5
            Case 1
                If MenuSelection < 0 Then MenuSelection = 0
            Case 2
                If MenuSelection < 0 Then MenuSelection = 4
            Case 3
                If MenuSelection < 0 Then MenuSelection = 8
            Case 4
                If MenuSelection < 0 Then MenuSelection = 1
            Case 5
                If MenuSelection < 0 Then MenuSelection = 1
            Case 10
                If MenuSelection < 0 Then MenuSelection = 10
            Case 11
                If MenuSelection < 0 Then MenuSelection = 1
            Case 12
                If MenuSelection < 0 Then MenuSelection = 0
            Case 13
                If MenuSelection < 0 Then MenuSelection = 0
            Case 20
                If MenuSelection < 0 Then MenuSelection = 10
            Case 21
                If MenuSelection < 0 Then MenuSelection = 1
            Case 22
                If MenuSelection < 0 Then MenuSelection = 0
            Case 23
                If MenuSelection < 0 Then MenuSelection = 0
            Case 30
                If MenuSelection < 0 Then MenuSelection = 0
            Case 40
                If MenuSelection < 0 Then MenuSelection = 1
            Case 41
                If MenuSelection < 0 Then MenuSelection = 0
            Case 50
                If MenuSelection < 0 Then MenuSelection = 14
            Case 150
                If MenuSelection < 0 Then MenuSelection = 14
            Case 51
                If MenuSelection < 0 Then MenuSelection = 4
            Case 60
                If MenuSelection < 0 Then MenuSelection = 9
            Case 70
                If MenuSelection < 0 Then MenuSelection = 9
            Case 61
                If MenuSelection < 0 Then MenuSelection = 1
            Case 71
                If MenuSelection < 0 Then MenuSelection = 1
            Case 72
                If MenuSelection < 0 Then MenuSelection = 0
            Case 73
                If MenuSelection < 0 Then MenuSelection = 0
            Case 78
                If MenuSelection < 0 Then MenuSelection = 0
            Case 79
                If MenuSelection < 0 Then MenuSelection = 0
            Case 62
                If MenuSelection < 0 Then MenuSelection = 0
            Case 63
                If MenuSelection < 0 Then MenuSelection = 0
            Case 52
                If MenuSelection < 0 Then MenuSelection = 0
            Case 53
                If MenuSelection < 0 Then MenuSelection = 0
            Case 54
                If MenuSelection < 0 Then MenuSelection = 0
            Case 91
                If MenuSelection < 0 Then MenuSelection = 13
            Case 97
                If MenuSelection < 0 Then MenuSelection = 6
            Case 98
                If MenuSelection < 0 Then MenuSelection = 4
            Case 99
                If MenuSelection < 0 Then MenuSelection = 0
            Case 100
                If MenuSelection < 0 Then MenuSelection = 0
            Case 110
                If MenuSelection < 0 Then MenuSelection = 0
            Case 111
                If MenuSelection < 0 Then MenuSelection = 0
            Case 112
                If MenuSelection < 0 Then MenuSelection = 0
            Case 113
                If MenuSelection < 0 Then MenuSelection = 0
            Case 120
                If MenuSelection < 0 Then MenuSelection = 0
            Case 121
                If MenuSelection < 0 Then MenuSelection = 0
            Case 122
                If MenuSelection < 0 Then MenuSelection = 1
            Case 123
                If MenuSelection < 0 Then MenuSelection = 0
            Case 124
                If MenuSelection < 0 Then MenuSelection = 0
            Case 125
                If MenuSelection < 0 Then MenuSelection = 2
            Case 180
                If MenuSelection < 0 Then MenuSelection = 0
        End Select
    End Sub

    ''' <summary>
    ''' Wraps the increased selection with Mod by the menu's entry count. Example: on menu 0,
    ''' selection 5 becomes 6 Mod 6 = 0, and on a one-entry menu Mod 1 keeps it at 0. An OnMenu
    ''' value missing from both tables is moved without wrapping, so a new menu needs an entry in
    ''' each.
    ''' </summary>
    Private Sub MenuDown()

        MenuSelection += 1

        Select Case OnMenu
            Case 0
                MenuSelection = MenuSelection Mod 6
            Case 1
                MenuSelection = MenuSelection Mod 1
            Case 2
                MenuSelection = MenuSelection Mod 5
            Case 3
                MenuSelection = MenuSelection Mod 9
            Case 4
                MenuSelection = MenuSelection Mod 2
            Case 5
                MenuSelection = MenuSelection Mod 2
            Case 10
                MenuSelection = MenuSelection Mod 11
            Case 11
                MenuSelection = MenuSelection Mod 2
            Case 12
                MenuSelection = MenuSelection Mod 1
            Case 13
                MenuSelection = MenuSelection Mod 1
            Case 20
                MenuSelection = MenuSelection Mod 11
            Case 21
                MenuSelection = MenuSelection Mod 2
            Case 22
                MenuSelection = MenuSelection Mod 1
            Case 23
                MenuSelection = MenuSelection Mod 1
            Case 30
                MenuSelection = MenuSelection Mod 1
            Case 40
                MenuSelection = MenuSelection Mod 2
            Case 41
                MenuSelection = MenuSelection Mod 1
            Case 50
                MenuSelection = MenuSelection Mod 15
            Case 150
                MenuSelection = MenuSelection Mod 15
            Case 51
                MenuSelection = MenuSelection Mod 5
            Case 52
                MenuSelection = MenuSelection Mod 1
            Case 53
                MenuSelection = MenuSelection Mod 1
            Case 54
                MenuSelection = MenuSelection Mod 1
            Case 60
                MenuSelection = MenuSelection Mod 10
            Case 61
                MenuSelection = MenuSelection Mod 2
            Case 62
                MenuSelection = MenuSelection Mod 1
            Case 63
                MenuSelection = MenuSelection Mod 1
            Case 70
                MenuSelection = MenuSelection Mod 10
            Case 71
                MenuSelection = MenuSelection Mod 2
            Case 72
                MenuSelection = MenuSelection Mod 1
            Case 73
                MenuSelection = MenuSelection Mod 1
            Case 78
                MenuSelection = MenuSelection Mod 1
            Case 79
                MenuSelection = MenuSelection Mod 1
            Case 91
                MenuSelection = MenuSelection Mod 14
            Case 97
                MenuSelection = MenuSelection Mod 7
            Case 98
                MenuSelection = MenuSelection Mod 5
            Case 99
                MenuSelection = MenuSelection Mod 1
            Case 100
                MenuSelection = MenuSelection Mod 1
            Case 110
                MenuSelection = MenuSelection Mod 1
            Case 111
                MenuSelection = MenuSelection Mod 1
            Case 112
                MenuSelection = MenuSelection Mod 1
            Case 113
                MenuSelection = MenuSelection Mod 1
            Case 120
                MenuSelection = MenuSelection Mod 1
            Case 121
                MenuSelection = MenuSelection Mod 1
            Case 122
                MenuSelection = MenuSelection Mod 2
            Case 123
                MenuSelection = MenuSelection Mod 1
            Case 124
                MenuSelection = MenuSelection Mod 1
            Case 125
                MenuSelection = MenuSelection Mod 3
            Case 180
                MenuSelection = MenuSelection Mod 1
        End Select

    End Sub

    ''' <summary>
    ''' CurrentCutscene 99999 selects TempCutscene, and any other index looks up
    ''' Cutscenes(CurrentLevel). Example: with a scene of Length 4 and CutPos 2, the test 2 &lt; 3
    ''' passes and the scene steps to the next message. At CutPos 3 the test 3 &lt; 3 fails and
    ''' CutsceneEnd runs.
    ''' </summary>
    Private Sub AdvanceCutscene()

        If CurrentCutscene <> 99999 Then

            ' When the Cutscenes table is Nothing, the key does nothing; TempCutscene has no such
            ' check.
            If Cutscenes Is Nothing Then
                Exit Sub
            Else

                If CutPos < (Cutscenes(CurrentLevel)(CurrentCutscene).Length - 1) Then
                    Cutscenes(CurrentLevel)(CurrentCutscene).NextMessage()
                    CutPos = Cutscenes(CurrentLevel)(CurrentCutscene).CurrentIndex
                    DisplayMessage()
                Else
                    CutsceneEnd()
                End If
            End If
        End If

        ' CurrentCutscene is read again here, after the first block may have run CutsceneEnd. If
        ' it is then 99999, both blocks run on one press.
        If CurrentCutscene = 99999 Then

            If CutPos < (TempCutscene.Length - 1) Then
                TempCutscene.NextMessage()
                CutPos = TempCutscene.CurrentIndex
                DisplayMessage()
            Else
                CutsceneEnd()
            End If

        End If

    End Sub

    ''' <summary>
    ''' Does nothing while either SpaceHeld or Held(0) is True. Inside, the blocks run in sequence
    ''' and later ones can overwrite the forces set by earlier ones, so their order decides which
    ''' jump wins.
    ''' </summary>
    Private Sub JumpRabbit(ByVal Factor As Integer)

        If SpaceHeld = False And Held(0) = False Then

            ' And binds tighter than Or, so each POV test is its own range. DirectInput POV values
            ' are in hundredths of a degree, making 4500 to 13500 the right-hand quarter. KidsMode
            ' = 1 passes both this test and the left one, leaving OnWall to pick the side.
            If My.Settings.KidsMode = 1 Or Pressed.Contains(My.Settings.RightKey) Or state.X > 250 _
            Or pov(0) >= 4500 And pov(0) <= 13500 Then

                If OnWall = 1 Then

                    'wall jumping is handled here.
                    HorizontalForce = -JumpForce * Sqrt(2) / 2
                    ' With the line above, the push is about 0.707 of JumpForce sideways and about
                    ' 0.786 of it vertically. With JumpForce 10 that gives 7.07 and 7.86, and
                    ' AirTime is cut to a quarter.
                    VerticalForce = JumpForce * Sqrt(2) / 1.8
                    AirTime = AirTime / 4
                    Jumping = 1

                    If PlaySound(WJumpSound) = False Then
                    Else

                    End If

                End If

            End If

            If My.Settings.KidsMode = 1 Or Pressed.Contains(My.Settings.LeftKey) Or state.X < -250 _
            Or pov(0) >= 22500 And pov(0) <= 31500 Then

                ' This mirrors the OnWall = 1 case, pushing the other way with the same sizes, for
                ' left input, stick X below -250 or a POV between 22500 and 31500.
                If OnWall = -1 Then
                    HorizontalForce = JumpForce * Sqrt(2) / 2
                    VerticalForce = JumpForce * Sqrt(2) / 1.8
                    AirTime = AirTime / 4
                    Jumping = 1

                    If PlaySound(WJumpSound) = False Then
                    Else

                    End If

                End If

            End If

            ' The extra jump needs HasItem(3), at least Leniency of air time and an unused
            ' Jetpackused. It sets Jetpackused, so it happens only once until Jetpackused is
            ' cleared.
            If NumJumps < 2 And Jumping = 1 And RabbitBETA.HasItem(3) = True _
            And AirTime >= Leniency And Jetpackused = 0 And VerticalForce > -6 Then

                ' Setting VerticalForce to -6 makes the later VerticalForce > -6 tests fail in
                ' this call, so the leniency and ground jumps below cannot replace it. AirTime =
                ' Nothing resets it to zero.
                NumJumps += 1
                VerticalForce = -6

                If PlaySound(JumpSound) = False Then
                Else

                End If
                AirTime = Nothing
                Jetpackused = 1

            End If

            ' Releasing a hang gives a third of JumpForce and sets OnBlock and Toggledblock to -1.
            ' Because Jumping becomes 1, the leniency block below replaces this force with the
            ' full one if its other tests pass.
            If Hanging = 1 Then
                Jumping = 1
                VerticalForce = JumpForce / 3
                Hanging = 0
                OnBlock = -1
                Toggledblock = -1
            End If

            ' A late jump is allowed while AirTime is under Leniency. A negative BlockVelocityY
            ' adds half its value: JumpForce 10 and BlockVelocityY -4 give 10 + (-2) = 8. NumJumps
            ' and AirTime are left alone here.
            If Jumping = 1 And AirTime < Leniency And Jetpackused = 0 And VerticalForce > -6 Then

                If BlockVelocityY < 0 Then
                    VerticalForce = JumpForce + (BlockVelocityY / 2)
                Else
                    VerticalForce = JumpForce
                End If

            End If

            If Jumpable = 1 Then

                ' With HasItem(14) and Top past the type-1 FluidLine, setting Jumping to 0 and
                ' NumJumps to 1 makes the next test pass. Each press then gives a swim stroke
                ' however many came before.
                If RabbitBETA.Top > FluidLine(CurrentLevel) And FluidType(CurrentLevel) = 1 And RabbitBETA.HasItem(14) = True Then

                    Jumping = 0
                    NumJumps = 1
                    Jumpable = 1

                    If PlaySound(SwimSound) = False Then
                    Else

                    End If

                End If

                ' And binds before Or. A rabbit with Jumping = 0 always passes, while one with
                ' Jumping = 1 passes only with AirTime under Leniency, VerticalForce above -1 and
                ' NumJumps under 2.
                If Jumping = 0 Or Jumping = 1 And AirTime < Leniency And VerticalForce > -1 _
                And NumJumps < 2 Then

                    If RabbitBETA.CheckItem <> "Super Jump" Then
                        ' Past FluidLine the force comes from the fluid type: 1 uses
                        ' WaterJumpForce x 1.2, 2 uses WaterJumpForce x 0.85 and 3 uses JumpForce
                        ' x 0.95. Each adds half of BlockVelocityY whatever its sign, and NumJumps
                        ' is set to 1 rather than counted.
                        If FluidType(CurrentLevel) <> 0 Then
                            If RabbitBETA.Top > FluidLine(CurrentLevel) Then
                                If FluidType(CurrentLevel) = 1 Then
                                    VerticalForce = (WaterJumpForce * 1.2) + (BlockVelocityY / 2)
                                End If

                                If FluidType(CurrentLevel) = 2 Then
                                    VerticalForce = (WaterJumpForce * 0.85) + (BlockVelocityY / 2)
                                End If

                                If FluidType(CurrentLevel) = 3 Then
                                    VerticalForce = (JumpForce * 0.95) + (BlockVelocityY / 2)
                                End If
                                NumJumps = 1
                            Else
                                ' Outside the fluid, the platform speed is added only when
                                ' BlockVelocityY is negative.
                                If BlockVelocityY < 0 Then
                                    VerticalForce = JumpForce + (BlockVelocityY / 2)
                                Else
                                    VerticalForce = JumpForce
                                End If
                                NumJumps += 1

                                If PlaySound(JumpSound) = False Then
                                Else

                                End If
                            End If

                        Else

                            If BlockVelocityY < 0 Then
                                VerticalForce = JumpForce + (BlockVelocityY / 2)
                            Else
                                VerticalForce = JumpForce
                            End If
                            NumJumps += 1

                            If PlaySound(JumpSound) = False Then
                            Else

                            End If
                        End If

                    Else

                        ' Super Jump multiplies by 1.5 before the platform term and skips the
                        ' fluid checks. Example: JumpForce 10 and BlockVelocityY -4 give 15 - 2 =
                        ' 13.
                        If BlockVelocityY < 0 Then
                            VerticalForce = (JumpForce * 1.5) + (BlockVelocityY / 2)
                        Else
                            VerticalForce = JumpForce * 1.5
                        End If
                        NumJumps += 1

                        If PlaySound(JumpSound) = False Then
                        Else

                        End If
                    End If

                    ' In type-1 fluid AirTime is only halved; otherwise Nothing resets it to zero.
                    If RabbitBETA.Top > FluidLine(CurrentLevel) And FluidType(CurrentLevel) = 1 Then
                        AirTime = AirTime / 2
                    Else
                        AirTime = Nothing
                    End If

                    Jumping = 1
                    WallJump = 1
                    ' Jumpable = 0 closes this whole block until something sets Jumpable to 1
                    ' again.
                    Jumpable = 0

                ElseIf RabbitBETA.CheckItem = "Flower Umbrella" Then
                    ' The umbrella counts a jump unless HasItem(3) is set and Jetpackused is
                    ' already set. Once NumJumps passes 1 it sets Jetpackused, which also blocks
                    ' the extra jump and the leniency jump above.
                    If RabbitBETA.HasItem(3) = False Or (RabbitBETA.HasItem(3) = True And Jetpackused = 0) Then
                        NumJumps += 1
                    End If
                    ' Example: without HasItem(3), NumJumps 1 becomes 2, so Jetpackused, Jumping
                    ' and Jumpable all change. Starting from 0, it becomes 1 and nothing else
                    ' changes.
                    If NumJumps > 1 Then
                        Jetpackused = 1
                        Jumping = 1
                        Jumpable = 0
                    End If
                End If
            End If

        End If

    End Sub

End Class
