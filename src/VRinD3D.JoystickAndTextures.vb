' Turns polled DirectInput joystick state into menu, gameplay and cutscene actions, and manages
' the sprite table, block interaction and sound effects for the game form. Each poll,
' JoyStickProcess copies the pressed bits into buttons, and the Held array makes one press fire
' only once until the button is let go. LoadTextures keeps TextureTitle and Sprites as parallel
' arrays counted by TextureNumber; the first call seeds twenty entries and later calls reuse or
' append. LoadLevelTextures runs LoadTextures for each block of a level before it sets
' CurrentLevel. CheckforInteraction scans the current level's Blocks for items, doors, cutscenes
' and pods, and calls PlaySound for the effects.
Imports Microsoft.DirectX
Imports Microsoft.DirectX.Direct3D
Imports Microsoft.DirectX.DirectInput
Imports Microsoft.DirectX.AudioVideoPlayback

Partial Public Class VRinD3D
    Inherits System.Windows.Forms.Form

    Private Sub JoyStickProcess()
        Try
            ' Stick deflection below MinThreshold is a dead zone; MaxThreshold is the deflection
            ' needed for menu moves. Both are in the units of the axis range set up for the
            ' device.
            Const MinThreshold As Integer = 250
            Const MaxThreshold As Integer = 800

            ' The code treats a POV value of -1 as centered; other values are hundredths of a
            ' degree clockwise from up, so 9000 is right and 18000 is down.
            If JoyStick Then pov = state.GetPointOfView()

            Dim buttonStates() As Byte = state.GetButtons()
            Dim pressCount As Integer = 0, pressedButton As Integer = 0, counter As Integer = -1

            For Each b As Byte In buttonStates
                counter += 1
                ' DirectInput sets the high bit of a button byte while that button is down.
                If (b And &H80) <> 0 Then
                    'Button down
                    Me.buttons(counter) = True
                    pressCount += 1
                    If Not TimerRunning Then TimerRunning = True
                    ' With several buttons down this holds the highest pressed index, because the
                    ' loop runs in index order.
                    pressedButton = counter

                    ' During demo playback a fresh press pauses the demo and returns at once, so
                    ' no other input is handled on this poll.
                    If PlayDemo = 1 And Paused = 0 And Not Held(counter) Then
                        PauseMe()
                        Exit Sub
                    End If
                Else
                    'Button up
                    Me.Held(counter) = False
                    Me.buttons(counter) = False
                End If
            Next

            If state.Y <> 0 And state.X <> 0 And pov(0) > -1 Then
                TimerRunning = True
            End If

            If CurrentCutscene = -1 Then
                If Paused = 1 Then
                    ' Down is a full push of the stick or the hat within 45 degrees of straight
                    ' down; for example, pov 18000 passes 13500 < 18000 < 22500 and calls
                    ' MenuDown.
                    If state.Y >= MaxThreshold Or (pov(0) > 13500 And pov(0) < 22500) Then
                        MenuDown()
                    End If
                    If state.Y <= -MaxThreshold Or (pov(0) > -1 And pov(0) < 4500 Or pov(0) > 31500) Then
                        MenuUp()
                    End If

                    ' GetJoy nonzero means a control is waiting to be bound. The pressed button is
                    ' stored only when exactly one button is down, so a chord of two buttons binds
                    ' nothing.
                    If GetJoy = 0 Then
                        ' Either the item button or the jump button confirms a menu choice;
                        ' setting Held stops a held button from selecting again on each poll.
                        If buttons(My.Settings.ItemJoy) And Not Held(My.Settings.ItemJoy) Then
                            MenuSelect()
                            Held(My.Settings.ItemJoy) = True
                        End If
                        If buttons(My.Settings.JumpJoy) And Not Held(My.Settings.JumpJoy) Then
                            MenuSelect()
                            Held(My.Settings.JumpJoy) = True
                        End If
                    Else
                        If pressCount = 1 Then
                            ControlJoy(ActiveJoy) = pressedButton
                            GetJoy = 0
                            GetJoyStr = "Configure Joystick"
                        End If
                    End If
                Else
                    ' While the keyboard jump key is down the joystick jump is skipped, and so is
                    ' JumpOffRabbit, so the two inputs do not both act on the same frame.
                    If Pressed.Contains(My.Settings.JumpKey) Then
                        'do nothing
                    Else
                        JumpOffRabbit()
                        If buttons(My.Settings.JumpJoy) And Not Held(My.Settings.JumpJoy) Then
                            ' Holding run, on the pad or the keyboard, gives the stronger jump:
                            ' 1000 against 900.
                            If buttons(My.Settings.RunJoy) Or Pressed.Contains(My.Settings.RunKey) Then
                                JumpRabbit(1000)
                                NeedsKey = 0
                                Held(My.Settings.JumpJoy) = True
                            Else
                                JumpRabbit(900)
                                NeedsKey = 0
                                Held(My.Settings.JumpJoy) = True
                            End If
                        End If
                    End If

                    ' The keyboard item key being down blocks this path, so one item use is not
                    ' triggered twice. Stomping also needs the level to have nonzero gravity.
                    If buttons(My.Settings.ItemJoy) And Not Held(My.Settings.ItemJoy) And Not Pressed.Contains(My.Settings.ItemKey) Then
                        Held(My.Settings.ItemJoy) = True
                        NeedsKey = 0
                        If RabbitBETA.CheckItem = "Stomping Shoes" And Gravity(CurrentLevel) <> 0 Then StompRabbit()
                        If RabbitBETA.CheckItem = "Digging Claws" Then DigRabbit()
                    End If

                    ' Item up and item down cycle the selected item once per press, with a scratch
                    ' sound each time.
                    If buttons(My.Settings.ItemUpJoy) And Not Held(My.Settings.ItemUpJoy) Then
                        RabbitBETA.RotateItemUp()
                        If PlaySound(ScratchSound) Then
                        Else
                        End If
                        Held(My.Settings.ItemUpJoy) = True
                        NeedsKey = 0
                    End If
                    If buttons(My.Settings.ItemDownJoy) And Not Held(My.Settings.ItemDownJoy) Then
                        RabbitBETA.RotateItemDown()
                        If PlaySound(ScratchSound) Then
                        Else
                        End If
                        Held(My.Settings.ItemDownJoy) = True
                        NeedsKey = 0
                    End If

                    If buttons(My.Settings.PauseJoy) And Not Held(My.Settings.PauseJoy) Then
                        Held(My.Settings.PauseJoy) = True
                        NeedsKey = 0
                        ' The pause button toggles between pausing and resuming on each fresh
                        ' press.
                        If Paused = 0 Then PauseMe() Else PauseBack()
                    End If
                    ' UpHeldJS latches an upward push so that interaction runs once per push; the
                    ' stick must pass -888, which is MaxThreshold plus 88. The push only counts
                    ' when the UseUpJoy setting is on.
                    If (state.Y < -(MaxThreshold + 88) Or (pov(0) > 31500 Or pov(0) = 0 And pov(0) < 4500)) And Not UpHeldJS And My.Settings.UseUpJoy Then
                        UpHeldJS = True
                        CheckforInteraction()
                    End If
                    ' The latch clears once the stick is near center (above -80) and the hat is
                    ' centered or pointing down.
                    If state.Y > -80 And (pov(0) = -1 Or pov(0) > 13500 And pov(0) < 22500) Then
                        UpHeldJS = False
                    End If
                    If buttons(My.Settings.InteractJoy) And Not Held(My.Settings.InteractJoy) Then
                        CheckforInteraction()
                        Held(My.Settings.InteractJoy) = True
                    End If

                    ' Stick speed scales with deflection. For example, X = 500 on the ground
                    ' without run calls MoveRabbitRight(750), which is 500 times 1.5; with run in
                    ' the air and AirMobility 1 it calls MoveRabbitRight(2100), which is 500 times
                    ' 4.2. At exactly ±250 this branch is taken, but neither strict test below
                    ' fires, so the hat is ignored too.
                    If Math.Abs(state.X) >= MinThreshold Then
                        If state.X < -(MinThreshold) Then
                            If buttons(My.Settings.RunJoy) Then
                                If OnGround = 1 Then
                                    MoveRabbitLeft(CDec(Math.Abs(state.X) * 2.8))
                                Else
                                    MoveRabbitLeft(CDec(Math.Abs(state.X) * 4.2 * AirMobility(CurrentLevel)))
                                End If
                            Else
                                If OnGround = 1 Then
                                    MoveRabbitLeft(CDec(Math.Abs(state.X) * 1.5))
                                Else
                                    MoveRabbitLeft(CDec(Math.Abs(state.X) * 3.0 * AirMobility(CurrentLevel)))
                                End If
                            End If
                        End If
                        If state.X > MinThreshold Then
                            If buttons(My.Settings.RunJoy) Then
                                If OnGround = 1 Then
                                    MoveRabbitRight(CDec(Math.Abs(state.X) * 2.8))
                                Else
                                    MoveRabbitRight(CDec(Math.Abs(state.X) * 4.2 * AirMobility(CurrentLevel)))
                                End If
                            Else
                                If OnGround = 1 Then
                                    MoveRabbitRight(CDec(Math.Abs(state.X) * 1.5))
                                Else
                                    MoveRabbitRight(CDec(Math.Abs(state.X) * 3.0 * AirMobility(CurrentLevel)))
                                End If
                            End If
                        End If
                    Else
                        ' The hat is read only when the stick is in the dead zone. It gives fixed
                        ' speeds equal to what a deflection of 1000 would give: 1500 walking, 2800
                        ' running, and 3000 or 4200 scaled by AirMobility in the air. Left covers
                        ' 22500 to 31500 inclusive.
                        If pov(0) >= 22500 And pov(0) <= 31500 Then
                            If buttons(My.Settings.RunJoy) Then
                                If OnGround = 1 Then
                                    MoveRabbitLeft(2800)
                                Else
                                    MoveRabbitLeft(4200 * AirMobility(CurrentLevel))
                                End If
                            Else
                                If OnGround = 1 Then
                                    MoveRabbitLeft(1500)
                                Else
                                    MoveRabbitLeft(3000 * AirMobility(CurrentLevel))
                                End If
                            End If
                        End If
                        ' Right covers 4500 to 13500 inclusive, the hat within 45 degrees of 9000.
                        If pov(0) >= 4500 And pov(0) <= 13500 Then
                            If buttons(My.Settings.RunJoy) Then
                                If OnGround = 1 Then
                                    MoveRabbitRight(2800)
                                Else
                                    MoveRabbitRight(4200 * AirMobility(CurrentLevel))
                                End If
                            Else
                                If OnGround = 1 Then
                                    MoveRabbitRight(1500)
                                Else
                                    MoveRabbitRight(3000 * AirMobility(CurrentLevel))
                                End If
                            End If
                        End If
                    End If
                End If

            Else
                ' During a cutscene, jump and interact both advance it once per press and clear
                ' NeedsKey.
                If buttons(My.Settings.JumpJoy) And Not Held(My.Settings.JumpJoy) Then
                    AdvanceCutscene()
                    Held(My.Settings.JumpJoy) = True
                    NeedsKey = 0
                    If NeedsKey = 1 Then NeedsKey = 0
                End If
                If buttons(My.Settings.InteractJoy) And Not Held(My.Settings.InteractJoy) Then
                    AdvanceCutscene()
                    Held(My.Settings.InteractJoy) = True
                    NeedsKey = 0
                    If NeedsKey = 1 Then NeedsKey = 0
                End If

                ' LeftHeldJS latches so one push past -750 goes back one message. It is released
                ' once the stick is back inside the 250 dead zone.
                If state.X < -750 And Not LeftHeldJS Then
                    LeftHeldJS = True
                    GoBackCutscene()
                    If NeedsKey = 1 Then NeedsKey = 0
                End If
                If state.X > -MinThreshold Then LeftHeldJS = False
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Shifts background (layer 1) blocks vertically after the vertical resolution changes, by the
    ''' height difference times ScrollFactor times 2.36. For example, going from 600 to 768 with
    ''' ScrollFactor 0.5 moves Top and DTop by 168 × 1.18 = 198.24. Each level is scanned from block
    ''' 0 through LayerBoundary(j) inclusive, and Top and DTop move by the same amount.
    ''' </summary>
    Public Sub FixBkgY(ByVal OldRezY As Integer, ByVal NewRezY As Integer)
        Dim DifControl As Integer = NewRezY - OldRezY
        For j As Integer = 0 To MaxLevel
            For i As Integer = 0 To LayerBoundary(j)
                If Blocks(j)(i).Layer = 1 Then
                    Blocks(j)(i).Top += DifControl * (Blocks(j)(i).ScrollFactor * 2.36)
                    Blocks(j)(i).DTop += DifControl * (Blocks(j)(i).ScrollFactor * 2.36)
                End If
            Next i
        Next j
    End Sub

    ''' <summary>
    ''' Both paint overrides are empty and never call the base handlers, so the form draws nothing
    ''' of its own over the Direct3D output.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal prevent As System.Windows.Forms.PaintEventArgs)
    End Sub
    Protected Overrides Sub OnPaintBackground(ByVal prevent As System.Windows.Forms.PaintEventArgs)
    End Sub
    ''' <summary>
    ''' Each click on the form toggles the cursor between the up arrow and the default cursor.
    ''' </summary>
    Private Sub Form1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Click
        If Me.Cursor <> System.Windows.Forms.Cursors.UpArrow Then
            Me.Cursor = System.Windows.Forms.Cursors.UpArrow
        Else : Me.Cursor = System.Windows.Forms.Cursors.Default
        End If
    End Sub
    ''' <summary>
    ''' Returns the Sprites index for Material, creating a BlockSprite of size DW by DH only when no
    ''' entry has that title. The first call, when TextureNumber is 0, fills indexes 0 to 18 with
    ''' built-in sprites and puts Material at 19. TextureNumber is then 20 and the function returns
    ''' 19.
    ''' </summary>
    Public Function LoadTextures(ByVal Material As String, ByVal DW As Integer, ByVal DH As Integer) As Short
        Dim NoMatch As Integer
        If TextureNumber = 0 Then
            TexturePointer = 19
            ReDim TextureTitle(TexturePointer)
            ReDim Sprites(TexturePointer)
            'Default textures
            TexturePointer = 0
            TextureTitle(TexturePointer) = "vrs-right"
            ' These fixed indexes are part of the table's layout; code that uses a built-in sprite
            ' by number depends on its position here.
            Sprites(TexturePointer) = New BlockSprite(_D3DEngine.myDirect3DDevice, My.Resources.vrs_right, 320, 128)
            TexturePointer = 1
            TextureTitle(TexturePointer) = "vrs_right2"
            Sprites(TexturePointer) = New BlockSprite(_D3DEngine.myDirect3DDevice, My.Resources.vrs_right2, 320, 128)
            TexturePointer = 2
            TextureTitle(TexturePointer) = "vrs_left"
            Sprites(TexturePointer) = New BlockSprite(_D3DEngine.myDirect3DDevice, My.Resources.vrs_left, 320, 128)
            TexturePointer = 3
            TextureTitle(TexturePointer) = "vrs_left2"
            Sprites(TexturePointer) = New BlockSprite(_D3DEngine.myDirect3DDevice, My.Resources.vrs_left2, 320, 128)
            TexturePointer = 4
            TextureTitle(TexturePointer) = "vrs_jumpr"
            Sprites(TexturePointer) = New BlockSprite(_D3DEngine.myDirect3DDevice, My.Resources.vrs_jumpr, 320, 128)
            TexturePointer = 5
            TextureTitle(TexturePointer) = "vrs_jumpl"
            Sprites(TexturePointer) = New BlockSprite(_D3DEngine.myDirect3DDevice, My.Resources.vrs_jumpl, 320, 128)
            TexturePointer = 6
            TextureTitle(TexturePointer) = "lifebarbase"
            Sprites(TexturePointer) = New BlockSprite(_D3DEngine.myDirect3DDevice, My.Resources.lifebarbase, 256, 32)
            TexturePointer = 7
            TextureTitle(TexturePointer) = "colorz"
            Sprites(TexturePointer) = New BlockSprite(_D3DEngine.myDirect3DDevice, My.Resources.colorz2, 6, 8)
            TexturePointer = 8
            TextureTitle(TexturePointer) = "caution"
            Sprites(TexturePointer) = New BlockSprite(_D3DEngine.myDirect3DDevice, My.Resources.caution, 64, 64)
            TexturePointer = 9
            TextureTitle(TexturePointer) = "cautionhot"
            Sprites(TexturePointer) = New BlockSprite(_D3DEngine.myDirect3DDevice, My.Resources.cautionhot, 64, 64)
            TexturePointer = 10
            TextureTitle(TexturePointer) = "cautioncold"
            Sprites(TexturePointer) = New BlockSprite(_D3DEngine.myDirect3DDevice, My.Resources.cautioncold, 64, 64)
            TexturePointer = 11
            TextureTitle(TexturePointer) = "oxygenbase"
            Sprites(TexturePointer) = New BlockSprite(_D3DEngine.myDirect3DDevice, My.Resources.oxygenbase, 256, 32)
            TexturePointer = 12
            TextureTitle(TexturePointer) = "boilingbase"
            Sprites(TexturePointer) = New BlockSprite(_D3DEngine.myDirect3DDevice, My.Resources.boilingbase, 256, 32)
            TexturePointer = 13
            TextureTitle(TexturePointer) = "freezingbase"
            Sprites(TexturePointer) = New BlockSprite(_D3DEngine.myDirect3DDevice, My.Resources.freezingbase, 256, 32)
            TexturePointer = 14
            TextureTitle(TexturePointer) = "sterfont"
            Sprites(TexturePointer) = New BlockSprite(_D3DEngine.myDirect3DDevice, My.Resources.sterfont, 416, 128)
            TexturePointer = 15
            TextureTitle(TexturePointer) = "null"
            Sprites(TexturePointer) = New BlockSprite(_D3DEngine.myDirect3DDevice, My.Resources.null, 1, 1)
            TexturePointer = 16
            TextureTitle(TexturePointer) = "BlueJay"
            Sprites(TexturePointer) = New BlockSprite(_D3DEngine.myDirect3DDevice, My.Resources.bluejay, 42, 42)
            TexturePointer = 17
            TextureTitle(TexturePointer) = "colorz3"
            Sprites(TexturePointer) = New BlockSprite(_D3DEngine.myDirect3DDevice, My.Resources.colorz3, 60, 60)
            TexturePointer = 18
            TextureTitle(TexturePointer) = "vrlogo"
            Sprites(TexturePointer) = New BlockSprite(_D3DEngine.myDirect3DDevice, My.Resources.vrlogotry2, 336, 210)

            'First Texture
            TexturePointer = 19
            TextureTitle(TexturePointer) = Material
            Sprites(TexturePointer) = New BlockSprite(_D3DEngine.myDirect3DDevice, Common.LookUpImage(Material), DW, DH)
            ' Adding 20 at this point makes TextureNumber equal to the count of filled entries, 0
            ' to 19.
            TextureNumber += 20
        Else
            NoMatch = 0
            NoMatch = 0
            ' TexturePointer is a shared field and serves as the loop variable, so after Exit For
            ' it already holds the index of the match that is returned.
            For TexturePointer = 0 To TextureNumber - 1
                If TextureTitle(TexturePointer) = Material Then
                    NoMatch = 1
                    Exit For
                End If
            Next

            ' On a miss the arrays grow by one and the new sprite is appended at TextureNumber.
            ' For example, with 20 entries, a new "Brick" goes to index 20, TextureNumber becomes
            ' 21, and a later call for "Brick" returns 20.
            If NoMatch = 0 Then 'Texture does not exist
                TexturePointer = TextureNumber
                ReDim Preserve TextureTitle(TexturePointer)
                ReDim Preserve Sprites(TexturePointer)
                TextureTitle(TexturePointer) = Material
                Sprites(TexturePointer) = New BlockSprite(_D3DEngine.myDirect3DDevice, Common.LookUpImage(Material), DW, DH)
                TextureNumber += 1
            End If
        End If

        Return CShort(TexturePointer)
    End Function
    ''' <summary>
    ''' Acts on every visible block close enough to the rabbit. Close means the horizontal centers
    ''' are less than half the block's DWidth plus 21 apart and the vertical centers less than half
    ''' its DHeight plus 21 apart; a block 64 wide must be within 53 pixels horizontally.
    ''' </summary>
    Private Sub CheckforInteraction()

        Dim i As Integer
        For i = 0 To MaxBlock(CurrentLevel) - 1

            If Blocks(CurrentLevel)(i).Visible = True And Math.Abs(RabbitBETA.Middle - Blocks(CurrentLevel)(i).Middle) < Blocks(CurrentLevel)(i).DWidth / 2 + 21 And Math.Abs((RabbitBETA.Top + RabbitBETA.Height / 2) - (Blocks(CurrentLevel)(i).Top + Blocks(CurrentLevel)(i).Height / 2)) < Blocks(CurrentLevel)(i).DHeight / 2 + 21 Then
                If Blocks(CurrentLevel)(i).GivesItem > -1 Then
                    ' The message names the item when it is new and notes a duplicate otherwise.
                    ' GetItem runs in both cases.
                    If Not RabbitBETA(Blocks(CurrentLevel)(i).GivesItem) Then
                        CurrentMsg = RabbitBETA.ItemName(Blocks(CurrentLevel)(i).GivesItem)
                        If PlaySound(CollectSound) Then
                        Else
                        End If
                    Else
                        CurrentMsg = "(You have already obtained " & RabbitBETA.PureName(Blocks(CurrentLevel)(i).GivesItem) & ")"
                    End If
                    RabbitBETA.GetItem(Blocks(CurrentLevel)(i).GivesItem)
                    ' When MaxItem is below 1 after the pickup, the selection is rotated up once
                    ' with the scratch sound.
                    If RabbitBETA.MaxItem < 1 Then
                        If PlaySound(ScratchSound) Then
                        Else
                        End If
                        RabbitBETA.RotateItemUp()
                    End If
                    ' A toggle block switches to its "on" texture and pays out its Points once.
                    ' Toggle and Points are both zeroed, so a second interaction gives nothing.
                    If Blocks(CurrentLevel)(i).Toggle = 1 Then
                        Blocks(CurrentLevel)(i).TextureNum = Blocks(CurrentLevel)(i).TextureNumOn
                        Blocks(CurrentLevel)(i).Toggled = 1
                        Blocks(CurrentLevel)(i).Toggle = 0 'Insures no repeat
                        If PlaySound(ToggleSound) Then
                        Else
                        End If
                        If Blocks(CurrentLevel)(i).Points <> 0 Then
                            RabbitBETA.Points += Blocks(CurrentLevel)(i).Points
                            Blocks(CurrentLevel)(i).Points = 0
                        End If
                    End If
                    ' GivesItem is set to -1 so the block hands out its item only once.
                    NeedsKey = 1
                    Blocks(CurrentLevel)(i).GivesItem = -1
                End If
                ' A transition block runs its one-time toggle and door or teleporter sound, resets
                ' OnGround and Stomping, moves to the target level, and stops scanning. The blocks
                ' of the old level no longer apply after GoThroughDoor.
                If Blocks(CurrentLevel)(i).Transition > -1 Then
                    'First Toggle
                    If Blocks(CurrentLevel)(i).Toggle = 1 Then
                        Blocks(CurrentLevel)(i).TextureNum = Blocks(CurrentLevel)(i).TextureNumOn
                        Blocks(CurrentLevel)(i).Toggled = 1
                        Blocks(CurrentLevel)(i).Toggle = 0 'Insures no repeat
                        If Blocks(CurrentLevel)(i).Points <> 0 Then
                            RabbitBETA.Points += Blocks(CurrentLevel)(i).Points
                            Blocks(CurrentLevel)(i).Points = 0
                        End If
                    End If

                    'Play Teleporter Sound
                    If Blocks(CurrentLevel)(i).Comment = "Teleporter" Then
                        If PlaySound(TeleportSound) Then
                        Else
                        End If
                    End If

                    'Play Door Sound
                    If Blocks(CurrentLevel)(i).Material = "Door" Or Blocks(CurrentLevel)(i).Material = "DSDoor" Or Blocks(CurrentLevel)(i).Material = "RJDoor" Or Blocks(CurrentLevel)(i).Material = "FactoryDoor" Or Blocks(CurrentLevel)(i).Material = "DoorST" Then
                        If PlaySound(DoorSound) Then
                        Else
                        End If
                    End If

                    OnGround = 1
                    Stomping = 0

                    GoThroughDoor(Blocks(CurrentLevel)(i).Transition, Blocks(CurrentLevel)(i).OCoordX, Blocks(CurrentLevel)(i).OCoordY)
                    If My.Settings.Music > 0 Then TestMusic()
                    ' Exit For also means a transition block takes priority over any blocks after
                    ' it in the array.
                    Exit For
                Else
                    If Blocks(CurrentLevel)(i).TriggersCutscene <> -1 Then
                        ' The talk sound plays only when no cutscene is running; CutsceneStart is
                        ' called either way.
                        If CurrentCutscene = -1 Then
                            If PlaySound(TalkSound) Then
                            Else
                            End If
                        End If
                        CutsceneStart(Blocks(CurrentLevel)(i).TriggersCutscene)
                    End If
                    ' Save, load and juice pods only act while saving is 0, which keeps a pod from
                    ' starting during a save already in progress.
                    If Blocks(CurrentLevel)(i).Comment = "Save Pod" And saving = 0 Then
                        SaveMe()
                        If PlaySound(TalkSound) Then
                        Else
                        End If
                    End If
                    If Blocks(CurrentLevel)(i).Comment = "Load Pod" And saving = 0 Then
                        LoadMe()
                        If PlaySound(TalkSound) Then
                        Else
                        End If
                    End If
                    If Blocks(CurrentLevel)(i).Comment = "Ultrajuicer" And saving = 0 Then
                        JuiceMe()
                        If PlaySound(TalkSound) Then
                        Else
                        End If
                    End If
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Plays the sound only when the Music setting is 1 or 2, restarting it from the beginning if
    ''' it is already playing. A Nothing sound is skipped. The result is False only if an exception
    ''' was thrown; callers ignore it.
    ''' </summary>
    Private Function PlaySound(ByVal XAudio As Audio) As Boolean
        Try
            If My.Settings.Music >= 1 And My.Settings.Music < 3 Then
                If XAudio Is Nothing Then
                ElseIf XAudio.Playing Then
                    XAudio.Stop()
                    XAudio.Play()
                Else
                    XAudio.Play()
                End If
            End If
            PlaySound = True
        Catch
            PlaySound = False
        End Try
    End Function 'This just stops all other instances of the wav
    ''' <summary>
    ''' Stops the sound if it is playing, for any Music setting of 1 or more, which includes 3,
    ''' unlike PlaySound. It returns False only on an exception.
    ''' </summary>
    Private Function StopSound(ByVal XAudio As Audio) As Boolean
        Try
            If My.Settings.Music >= 1 Then
                If XAudio Is Nothing Then
                ElseIf XAudio.Playing Then
                    XAudio.Stop()
                Else
                    'DO NOTHING
                End If
            End If
            StopSound = True
        Catch
            StopSound = False
        End Try

    End Function
    ''' <summary>
    ''' Loads the normal, "on" and keyframe textures of every block of level DoorNum through
    ''' LoadTextures, so textures shared by blocks are created once. Only after that does it make
    ''' DoorNum the current level. A negative DoorNum returns False and leaves CurrentLevel
    ''' unchanged.
    ''' </summary>
    Private Function LoadLevelTextures(ByVal DoorNum As Short) As Boolean
        Dim k As Integer, i As Integer, sizeNum As Integer, D3DXArray() As Short
        If DoorNum >= 0 Then
            For k = 0 To MaxBlock(DoorNum) - 1
                Blocks(DoorNum)(k).TextureNum = LoadTextures(Blocks(DoorNum)(k).ImageRef, Blocks(DoorNum)(k).NaturalWidth, Blocks(DoorNum)(k).NaturalHeight)
                Blocks(DoorNum)(k).TextureNumOn = LoadTextures(Blocks(DoorNum)(k).ImageOnRef, Blocks(DoorNum)(k).NaturalWidth, Blocks(DoorNum)(k).NaturalHeight)
                If Blocks(DoorNum)(k).KFMax > 0 Then
                    ' ReDim with upper bound KFMax gives KFMax + 1 slots, which matches the loop
                    ' over 0 through KFMax below.
                    ReDim D3DXArray(Blocks(DoorNum)(k).KFMax)
                    Blocks(DoorNum)(k).KFTextureNumArray = D3DXArray
                    sizeNum = Blocks(DoorNum)(k).KFMax
                    For i = 0 To sizeNum
                        Blocks(DoorNum)(k).KFTextureNum(i) = LoadTextures(Blocks(DoorNum)(k).KFPicRef(i), Blocks(DoorNum)(k).NaturalWidth, Blocks(DoorNum)(k).NaturalHeight)
                    Next
                End If
            Next 'This loop relies on int k and is okay as each room has specific number of blocks

            ' CurrentLevel changes only after every texture of the level has a valid index, so
            ' nothing indexes Sprites for this level before it is filled.
            CurrentLevel = DoorNum
            Return True
        Else : Return False
        End If
    End Function

End Class
