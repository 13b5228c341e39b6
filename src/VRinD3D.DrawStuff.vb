' Runs one frame of the rabbit game on this form: DrawStuff either replays a demo level or, on
' normal levels, polls input, moves RabbitBETA, calls CheckCollisions and AdjustCamera, applies
' gravity, updates oxygen, temperature and health, picks a sprite and redraws. The frame's state
' lives in shared form fields such as HorizontalForce, VerticalForce, AirTime, Jumping, OnBlock
' and TempCh, so one frame's results feed the next. The order of steps matters: clamping and block
' snapping run before the move, collisions after it, and drawing only after all state has changed.
' StompTimer_Tick runs separately and only sets ShakeAmount.
Option Explicit On 
Partial Public Class VRinD3D
    Inherits System.Windows.Forms.Form

    Private Sub Win()
    End Sub

    Private Sub Rabbit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub RabbitMover_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' XDummy counts ticks and alternates ShakeAmount between -2 and +2; starting from 0, ticks 1
    ''' to 39 shake and tick 40 sets it to 0 and stops the timer. XDummy is not reset here, so if it
    ''' is already 40 or more the timer stops after one tick.
    ''' </summary>
    Private Sub StompTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StompTimer.Tick
        XDummy += 1
        If XDummy Mod 2 = 0 Then
            ShakeAmount = 2
        Else
            ShakeAmount = -2
        End If
        If XDummy >= 40 Then
            ShakeAmount = 0
            StompTimer.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Assigns PicType only when it differs, so calling this every frame with the current sprite
    ''' leaves the property untouched.
    ''' </summary>
    Private Sub RabbitPictureChange(ByVal PicLoc As String)
        If RabbitBETA.PicType <> PicLoc Then
            RabbitBETA.PicType = PicLoc
        End If
    End Sub

    Private Sub GamePanel_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs)

    End Sub

    ''' <summary>
    ''' Refreshes the image first, then reads keys and then runs GetData, on every tick of
    ''' AutoUpdate.
    ''' </summary>
    Private Sub AutoUpdate_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AutoUpdate.Tick
        UpdateImage()
        TryKeys()
        GetData()
    End Sub

    Private Sub MyPictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub MyPictureBox1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)
    End Sub

    Private Sub Rabbit_Move(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub Rabbit_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub RabbitBETA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub RisingGround_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
    End Sub

    ''' <summary>
    ''' Oxygen is subtracted only while positive, so it can drop below zero by at most HowMuch; the
    ''' same call then costs 0.5 health. Example: oxygen 0.1 with HowMuch 0.25 ends at -0.15 and
    ''' health falls by 0.5. Each further call costs another 0.5 until health reaches 0 and Die
    ''' runs.
    ''' </summary>
    Private Sub DepleteOxygen(ByVal HowMuch As Decimal)

        If RabbitBETA.Oxygen > 0 Then
            RabbitBETA.Oxygen -= HowMuch
        End If
        If RabbitBETA.Oxygen <= 0 Then
            RabbitBETA.Health -= 0.5
        End If
        If RabbitBETA.Health <= 0 Then
            Die()
        End If
    End Sub

    ''' <summary>
    ''' Adds first and clamps afterwards, so 99.5 plus 1.6 gives 101.1 and is then set to 100.
    ''' </summary>
    Private Sub ReplenishOxygen(ByVal HowMuch As Decimal)
        If RabbitBETA.Oxygen < 100 Then
            RabbitBETA.Oxygen += HowMuch
        End If
        If RabbitBETA.Oxygen > 100 Then
            RabbitBETA.Oxygen = 100
        End If
    End Sub

    ''' <summary>
    ''' Advances the game by one frame; once health reaches 0 it calls Die and returns before the
    ''' walk animation.
    ''' </summary>
    Public Sub DrawStuff()
        ' A hidden form skips the whole frame, including the countdown and oxygen or temperature
        ' changes.
        If Visible = False Then
            Exit Sub
        End If

        ' A LvlPrecip value of -999 marks a demo level; StartDemo runs only while PlayDemo is 0,
        ' and any other level clears PlayDemo.
        If LvlPrecip(CurrentLevel) = -999 Then
            If PlayDemo = 0 Then
                StartDemo()
            End If
        Else
            PlayDemo = 0
        End If

        ' Demo frames only replay recorded data and redraw; no physics, oxygen or temperature code
        ' runs for them.
        If PlayDemo = 1 Then
            GetData()
            ProcessDemo()
            Draw()
            UpdateImage()
            Exit Sub
        End If

        Try

            ' The countdown runs only on non-demo levels while TimerRunning is True, but EndDemo
            ' is reached whenever TimerVal is at or below zero, even with the timer stopped.
            If LvlPrecip(CurrentLevel) <> -999 And TimerRunning = True Then
                TimerVal -= 1
            End If
            If TimerVal <= 0 Then
                EndDemo()
            End If
            ' During a cutscene input is read once more here, on top of the TryKeys call below.
            If CurrentCutscene > -1 Then
                TryKeys()
                GetData()
            End If
            ' Block velocities start each frame at zero; BlockVelocityX is set again only when the
            ' rabbit stands on a non-looping block.
            BlockVelocityX = 0
            BlockVelocityY = 0


            Iter += 1

            Drawn = 0
            TryKeys()
            If JoyStick = True Then
                GetData()
            End If
            OnWall = 0
            Running = 0

            'CLAMPS THE OBJECT IF IT TOUCHES THE SIDE OF THE SCREEN
            ResultingLeft = RabbitBETA.Left + HorizontalForce
            ' Predicts the next left edge and keeps a 20 pixel margin. Example: LeftBound 0, Left
            ' 25 and HorizontalForce -10 give 15, below 20, so Left becomes 21 and the force is
            ' cleared. DLocation is recomputed from Location minus Offset so both positions stay
            ' in step.
            If ResultingLeft < LeftBound(CurrentLevel) + 20 Then
                RabbitBETA.Left = LeftBound(CurrentLevel) + 20 + 1
                RabbitBETA.DLocation = RabbitBETA.Location - RabbitBETA.Offset
                HorizontalForce = 0
            End If

            ' Mirror of the left clamp. Example: RightBound 800 and Width 40 put the limit at 740,
            ' and the rabbit is placed at 739.
            If ResultingLeft > RightBound(CurrentLevel) - RabbitBETA.Width - 20 Then
                RabbitBETA.Left = RightBound(CurrentLevel) - RabbitBETA.Width - 20 - 1
                RabbitBETA.DLocation = RabbitBETA.Location - RabbitBETA.Offset
                HorizontalForce = 0
            End If
            TempCh = 0

            ' In the air without the magnet, horizontal speed decays by the AirCoeff fraction each
            ' frame and any link to a block is dropped.
            If Jumping = 1 And Magnet = 0 Then
                HorizontalForce *= (1 - AirCoeff)

                OnBlock = -1
                Toggledblock = -1
            End If

            ' While standing on a non-looping block, the bottom edge is pinned to its top, or to
            ' SlopeTop at DiffValue on a slope, and the rabbit takes on the block's horizontal
            ' velocity.
            If Jumping = 0 And OnBlock <> -1 Then
                If Blocks(CurrentLevel)(OnBlock).Looping = 0 Then
                    If Blocks(CurrentLevel)(OnBlock).HasSlope = False Then
                        RabbitBETA.Bottom = Blocks(CurrentLevel)(OnBlock).Top
                    Else
                        If OnBlock > -1 Then
                            DiffValue = GetDiffValue(OnBlock)
                        End If
                        RabbitBETA.Bottom = Blocks(CurrentLevel)(OnBlock).SlopeTop(DiffValue)
                    End If
                    RabbitBETA.DLocation = RabbitBETA.Location - RabbitBETA.Offset
                    BlockVelocityX = Blocks(CurrentLevel)(OnBlock).VelocityX
                End If
            End If

            ' Ground friction and steering. With no direction held the force is multiplied by 1 -
            ' FrictionCoeff*1.8*Friction*0.8; with FrictionCoeff 0.5 and the setting at 1 that is
            ' 0.28, so 10 becomes 2.8.
            If Jumping = 0 Then
                If Directional = 0 Then
                    If Running = -1 Then
                        HorizontalForce *= (1.0 - FrictionCoeff * 0.3 * My.Settings.Friction * 0.8)
                    Else
                        HorizontalForce *= (1.0 - FrictionCoeff * 1.8 * My.Settings.Friction * 0.8)
                    End If
                End If
                ' Directional 1 damps a positive force but pushes a zero or negative force upward
                ' by a tenth of its distance from -MaxSpeed. Example: MaxSpeed 8 and force -2 give
                ' |-8+2| = 6, so the force becomes -1.4. Above MaxSpeed in size the step is a
                ' twentieth.
                If Directional = 1 Then
                    If HorizontalForce > 0 Then
                        HorizontalForce *= (1.0 - FrictionCoeff * 0.6 * My.Settings.Friction * 0.8)
                    Else
                        If Math.Abs(HorizontalForce) > Math.Abs(MaxSpeed) Then
                            HorizontalForce += (Math.Abs(-MaxSpeed - HorizontalForce) / 20)
                        Else
                            HorizontalForce += (Math.Abs(-MaxSpeed - HorizontalForce) / 10)
                        End If
                    End If
                End If
                ' Directional -1 mirrors this: it damps a negative force, and a zero or positive
                ' force drops by |-MaxSpeed - force|/10, so 0 becomes -0.8 with MaxSpeed 8.
                If Directional = -1 Then
                    If HorizontalForce < 0 Then
                        HorizontalForce *= (1.0 - FrictionCoeff * 0.6 * My.Settings.Friction * 0.8)
                    Else
                        If Math.Abs(HorizontalForce) > Math.Abs(MaxSpeed) Then
                            HorizontalForce -= (Math.Abs(-MaxSpeed - HorizontalForce) / 20)
                        Else
                            HorizontalForce -= (Math.Abs(-MaxSpeed - HorizontalForce) / 10)
                        End If
                    End If

                End If
            End If


            ' Horizontal movement is applied only in a direction still marked movable. Zero
            ' HorizontalForce always takes the other branch, where only the block stood on moves
            ' the rabbit sideways. Both flags are set back to True right after the move.
            If (MoveworthyL = True And HorizontalForce > 0) _
          Or (MoveWorthyR = True And HorizontalForce < 0) Then
                ' Airborne movement adds the full wind speed. A sound plays when this frame's
                ' vertical step takes Y from at or above FluidLine to at or past it. Example:
                ' FluidLine 300, Y 295 and VerticalForce 6 reach 301.
                If OnGround = 0 Then
                    If FluidType(CurrentLevel) > 0 _
                    And RabbitBETA.Y <= FluidLine(CurrentLevel) _
                   And RabbitBETA.Y + VerticalForce + BlockVelocityY >= FluidLine(CurrentLevel) Then
                        If FluidType(CurrentLevel) = 1 Then
                            If PlaySound(SplashSound) = True Then
                            Else
                            End If
                        ElseIf FluidType(CurrentLevel) = 2 Then
                            If PlaySound(LavaHitSound) = True Then
                            Else
                            End If
                        ElseIf FluidType(CurrentLevel) = 3 Then
                            If PlaySound(HeatSound) = True Then
                            Else
                            End If
                        End If
                    End If
                    ' Point takes Integer values, so the sum of forces is rounded each frame and
                    ' fractional speeds move whole pixels.
                    RabbitBETA.Location += New Point(HorizontalForce + BlockVelocityX + WindSpeed(CurrentLevel), VerticalForce)
                    RabbitBETA.DLocation += New Point(HorizontalForce + BlockVelocityX + WindSpeed(CurrentLevel), VerticalForce)
                Else
                    ' On the ground only half the wind applies, and every fluid other than type 2
                    ' plays the splash sound.
                    If FluidType(CurrentLevel) > 0 _
                   And RabbitBETA.Y <= FluidLine(CurrentLevel) _
                   And RabbitBETA.Y + VerticalForce + BlockVelocityY >= FluidLine(CurrentLevel) Then
                        If FluidType(CurrentLevel) <> 2 Then
                            If PlaySound(SplashSound) = True Then
                            Else
                            End If
                        Else
                            If PlaySound(LavaHitSound) = True Then
                            Else
                            End If
                        End If
                    End If
                    RabbitBETA.Location += New Point(HorizontalForce + BlockVelocityX + (WindSpeed(CurrentLevel) / 2), VerticalForce)
                    RabbitBETA.DLocation += New Point(HorizontalForce + BlockVelocityX + (WindSpeed(CurrentLevel) / 2), VerticalForce)
                End If
            Else

                ' With the direction blocked, only the block's velocity and the vertical force
                ' move the rabbit, and any fluid type plays the splash sound.
                If FluidType(CurrentLevel) > 0 _
                  And RabbitBETA.Y <= FluidLine(CurrentLevel) _
             And RabbitBETA.Y + VerticalForce + BlockVelocityY >= FluidLine(CurrentLevel) Then
                    If PlaySound(SplashSound) = True Then
                    Else
                    End If
                End If
                RabbitBETA.Location += New Point(BlockVelocityX, VerticalForce)
                RabbitBETA.DLocation += New Point(BlockVelocityX, VerticalForce)
            End If


            MoveworthyL = True
            MoveWorthyR = True
            ' Demo recording appends five star-separated fields per frame: texture, sprite, item
            ' index and the DLocation X and Y.
            If Demo = 1 Then DemoStr += CStr(RabbitBETA.TextureNum) + "*" + RabbitBETA.PicType + "*" + CStr(RabbitBETA.GetItemIndex) + "*" + CStr(RabbitBETA.DLocation.X) + "*" + CStr(RabbitBETA.DLocation.Y) + "*"

            ' Collisions run after the move and before the level temperature is added to TempCh,
            ' which was zeroed before the move.
            CheckCollisions()
            If LvlTemp(CurrentLevel) <> 0 Then
                TempCh += LvlTemp(CurrentLevel)
            End If


            AdjustCamera()


            ' AirTime grows each airborne frame at a rate set by the held item, and the gravity
            ' step below is multiplied by it, so falls speed up over time. While the condition
            ' holds, the Flower Umbrella divides AirTime by 2.25 and adds only 0.0075 while
            ' VerticalForce is positive.
            If Jumping = 1 Then

                If RabbitBETA.CheckItem = "Flower Umbrella" Then
                    If VerticalForce <= 0 And VerticalForce - (Gravity(CurrentLevel) * AirTime) > 0 Then
                        AirTime /= 2.25
                    End If
                    If VerticalForce > 0 Then
                        AirTime += 0.0075
                    Else
                        AirTime += 0.016
                    End If
                ElseIf RabbitBETA.CheckItem = "Magnetic Helmet" Then
                    AirTime += 0.0165
                ElseIf RabbitBETA.CheckItem = "Scuba Gear" Then
                    AirTime += 0.02
                Else
                    AirTime += 0.014
                End If

            End If

            ' Gravity pulls VerticalForce down by 60 percent of level gravity times AirTime.
            ' Example: gravity 1 and AirTime 0.5 subtract 0.3 this frame. On a slope one direction
            ' of travel adds 2 to AirTime in the product, and standing still on a slope sets
            ' VerticalForce to 0.
            Dim NewExpression As Decimal = (Gravity(CurrentLevel) * 0.6)
            If OnBlock <> -1 Then
                If Blocks(CurrentLevel)(OnBlock).HasSlope = True Then
                    If Blocks(CurrentLevel)(OnBlock).Slope > 0 _
                  And HorizontalForce < 0 Then
                        VerticalForce -= NewExpression * (AirTime + 2)
                    End If
                    If Blocks(CurrentLevel)(OnBlock).Slope > 0 _
                  And HorizontalForce > 0 Then
                        VerticalForce -= NewExpression * AirTime

                    End If
                    If Blocks(CurrentLevel)(OnBlock).Slope < 0 _
                  And HorizontalForce > 0 Then
                        VerticalForce -= (NewExpression / 0.7) * (AirTime + 2)
                    End If
                    If Blocks(CurrentLevel)(OnBlock).Slope < 0 _
                  And HorizontalForce < 0 Then
                        VerticalForce -= (NewExpression / 0.7) * AirTime
                    End If
                    If HorizontalForce = 0 Then
                        VerticalForce = 0
                    End If
                Else
                    ' Below the fluid line the pull is scaled to 0.15, 0.5 or 0.95 by fluid type;
                    ' off a block, type 1 uses 0.175 instead.
                    If FluidType(CurrentLevel) = 0 Or RabbitBETA.Top <= FluidLine(CurrentLevel) Then
                        VerticalForce -= NewExpression * AirTime
                    ElseIf FluidType(CurrentLevel) = 1 And RabbitBETA.Top > FluidLine(CurrentLevel) Then
                        VerticalForce -= (NewExpression * 0.15) * AirTime
                    ElseIf FluidType(CurrentLevel) = 2 And RabbitBETA.Top > FluidLine(CurrentLevel) Then
                        VerticalForce -= (NewExpression * 0.5) * AirTime
                    ElseIf FluidType(CurrentLevel) = 3 And RabbitBETA.Top > FluidLine(CurrentLevel) Then
                        VerticalForce -= (NewExpression * 0.95) * AirTime
                    End If
                End If
            Else
                If FluidType(CurrentLevel) = 0 Or RabbitBETA.Top <= FluidLine(CurrentLevel) Then
                    VerticalForce -= NewExpression * AirTime
                ElseIf FluidType(CurrentLevel) = 1 And RabbitBETA.Top > FluidLine(CurrentLevel) Then
                    VerticalForce -= (NewExpression * 0.175) * AirTime
                ElseIf FluidType(CurrentLevel) = 2 And RabbitBETA.Top > FluidLine(CurrentLevel) Then
                    VerticalForce -= (NewExpression * 0.5) * AirTime
                ElseIf FluidType(CurrentLevel) = 3 And RabbitBETA.Top > FluidLine(CurrentLevel) Then
                    VerticalForce -= (NewExpression * 0.95) * AirTime
                End If
            End If

            ' Counts as submerged once the bottom edge is more than 21 pixels below FluidLine. In
            ' type 1, Scuba Gear refills 1.6 per frame, Insulation Suit drains 0.07 and anything
            ' else drains 0.25.
            If RabbitBETA.Bottom - 21 > FluidLine(CurrentLevel) Then
                Select Case FluidType(CurrentLevel)
                    Case 0
                    Case 1
                        If RabbitBETA.CheckItem = "Scuba Gear" Then
                            ReplenishOxygen(1.6)
                        ElseIf RabbitBETA.CheckItem = "Insulation Suit" Then
                            DepleteOxygen(0.07)
                        Else
                            DepleteOxygen(0.25)
                        End If
                        If LvlTemp(CurrentLevel) < 0 Then
                            ' In cold fluid with item 11 and KidsMode 1, items are rotated until
                            ' Insulation Suit is selected, at most 50 times, draining 0.07 oxygen
                            ' per turn; otherwise TempCh takes four times the level temperature.
                            If RabbitBETA.HasItem(11) = True And My.Settings.KidsMode = 1 Then
                                Dim TempInt As Short = 0
                                While RabbitBETA.CheckItem <> "Insulation Suit" And TempInt < 50
                                    TempInt += 1
                                    RabbitBETA.RotateItemDown()
                                    DepleteOxygen(0.07)
                                End While
                                If PlaySound(ScratchSound) = True Then
                                Else
                                End If
                            Else
                                TempCh += (LvlTemp(CurrentLevel) * 4)
                            End If
                        End If
                    ' Type 2 kills at once unless the suit is worn, or it can be rotated in under
                    ' KidsMode, which drains 0.05 per turn.
                    Case 2
                        If RabbitBETA.CheckItem = "Insulation Suit" Then
                            DepleteOxygen(0.07)
                        Else
                            If RabbitBETA.HasItem(11) = True And My.Settings.KidsMode = 1 Then
                                While RabbitBETA.CheckItem <> "Insulation Suit"
                                    RabbitBETA.RotateItemDown()
                                    DepleteOxygen(0.05)
                                End While
                                If PlaySound(ScratchSound) = True Then
                                Else
                                End If
                            Else
                                Die()
                            End If
                        End If

                    ' Type 3 without the suit costs 0.5 health every submerged frame.
                    Case 3
                        If RabbitBETA.CheckItem = "Insulation Suit" Then
                            DepleteOxygen(0.07)
                        Else
                            RabbitBETA.Health -= 0.5
                            If RabbitBETA.Health <= 0 Then
                                Die()
                            End If
                        End If
                End Select
            Else
                ' Out of fluid, AirMobility 0 makes air drain oxygen at 0.2 per frame unless an
                ' item applies; otherwise oxygen refills by 1 per frame, from 0 to 100 in 100
                ' frames.
                If AirMobility(CurrentLevel) = 0 Then
                    If RabbitBETA.CheckItem = "Scuba Gear" Then
                        ReplenishOxygen(1.6)
                    ElseIf RabbitBETA.CheckItem = "Insulation Suit" Then
                        DepleteOxygen(0.07)
                    Else
                        DepleteOxygen(0.2)
                    End If

                Else
                    ReplenishOxygen(1)
                End If
            End If

            ' Walking sprites switch to a jump sprite once VerticalForce falls below -3, picked by
            ' the sign of HorizontalForce. With zero horizontal force only lw and rw map, so lw2
            ' and rw2 stay. A VerticalForce of exactly -3 matches neither this rule nor the one
            ' below.
            If RabbitBETA.PicType = "lw" Or RabbitBETA.PicType = "rw" Or RabbitBETA.PicType = "rw2" Or RabbitBETA.PicType = "lw2" Then
                If VerticalForce < -3 And HorizontalForce < 0 Then
                    RabbitPictureChange("lj")
                End If
                If VerticalForce < -3 And HorizontalForce > 0 Then
                    RabbitPictureChange("rj")
                End If
                If VerticalForce < -3 And HorizontalForce = 0 Then
                    If RabbitBETA.PicType = "lw" Then
                        RabbitPictureChange("lj")
                    End If
                    If RabbitBETA.PicType = "rw" Then
                        RabbitPictureChange("rj")
                    End If

                End If
            End If
            ' Once VerticalForce rises above -3 in a jump, the walk sprite returns, again picked
            ' by direction.
            If Jumping = 1 And VerticalForce > -3 And HorizontalForce < 0 Then
                RabbitPictureChange("lw")
            End If
            If Jumping = 1 And VerticalForce > -3 And HorizontalForce > 0 Then
                RabbitPictureChange("rw")
            End If
            If Jumping = 1 And VerticalForce > -3 And HorizontalForce = 0 Then
                If RabbitBETA.PicType = "lj" Then
                    RabbitPictureChange("lw")
                End If
                If RabbitBETA.PicType = "rj" Then
                    RabbitPictureChange("rw")
                End If
            End If
            If Jumping = 1 And (RabbitBETA.PicType = "lj" Or RabbitBETA.PicType = "rj") Then
                If VerticalForce < -3 And HorizontalForce < 0 Then
                    RabbitPictureChange("lj")
                End If
                If VerticalForce < -3 And HorizontalForce > 0 Then
                    RabbitPictureChange("rj")
                End If
            End If

            ' Drawing happens only after position, forces and sprite have all been updated for
            ' this frame.
            Draw()
            UpdateImage()

            ' Temperature gains 60 percent of TempCh unless the suit is worn, so a TempCh of 5
            ' adds 3.
            If RabbitBETA.CheckItem <> "Insulation Suit" Then RabbitBETA.Temperature += TempCh * 0.6
            ' The heat sound plays when temperature is positive and 1 to 2.5 past a multiple of 25
            ' (51.5 gives 1.5), and only when TempCh went beyond the level temperature.
            If RabbitBETA.Temperature > 0 And RabbitBETA.Temperature Mod 25 >= 1 And RabbitBETA.Temperature Mod 25 <= 2.5 And TempCh > LvlTemp(CurrentLevel) Then
                If PlaySound(HeatSound) = True Then
                Else

                End If
            End If
            ' Cold mirror of the heat cue, using the absolute temperature and a TempCh below the
            ' level temperature.
            If RabbitBETA.Temperature < 0 And Math.Abs(RabbitBETA.Temperature) Mod 25 >= 1 And Math.Abs(RabbitBETA.Temperature) Mod 25 <= 2.5 And TempCh < LvlTemp(CurrentLevel) Then
                If PlaySound(ToggleSound) = True Then
                Else
                End If
            End If
            ' At 100 degrees or more either way, health loses 120/Defense (30 at Defense 4), or 50
            ' at Defense 0, and temperature is halved, so 104 becomes 52.
            If Math.Abs(RabbitBETA.Temperature) >= 100 Then
                If RabbitBETA.Defense <> 0 Then
                    RabbitBETA.Health -= (120 / RabbitBETA.Defense)
                Else
                    RabbitBETA.Health -= 50
                End If

                If PlaySound(TempHurtSound) = True Then

                Else

                End If
                RabbitBETA.Temperature *= 0.5
            Else
                ' With nothing beyond the level temperature this frame, temperature is scaled by
                ' 0.986 + |LvlTemp|/50: level 0 loses 1.4 percent per frame, while level 1
                ' multiplies by 1.006 and keeps rising.
                If TempCh = LvlTemp(CurrentLevel) Then
                    RabbitBETA.Temperature *= (0.986 + Math.Abs(LvlTemp(CurrentLevel)) / 50)
                End If
            End If
            If RabbitBETA.Health <= 0 Then
                Die()
                Exit Sub
            End If

            ' The walk animation runs only when grounded and not jumping.
            If OnGround = 1 And Jumping = 0 Then
                AnimateWalk()
            End If

        Catch ex As Exception
            ' Any exception thrown during the frame closes the form instead of being reported.
            Me.Close()
        End Try
    End Sub

    Private Sub RisingGround_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
    End Sub

    Private Sub RisingGround_ResizeEnd(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.ResizeEnd
    End Sub
End Class
