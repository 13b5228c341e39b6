' Partial form code that turns held keys into player movement, controls background music and sound
' file lookup, and draws the lives bar and timer text. TryKeys reads the Pressed key set and sends
' left and right input through MoveRabbitLeft and MoveRabbitRight, which scale the push by jump
' state, fluid and AirMobility before MoveRabbit adds it to HorizontalForce under the MaxSpeed
' limit. Form1_KeyUp ends a jump through JumpOffRabbit and LandRabbit before the released key
' leaves Pressed. TestMusic keeps bkgmusic on the level's track, using LookUpMusic for file paths.
' GetTimerVal turns a frame count into h:mm:ss.hh text and writes the shared TimerHrs, TimerMin,
' TimerSec and TimerMilli fields.
Imports System.Math
Imports Microsoft.DirectX
Imports Microsoft.DirectX.Direct3D
Imports System.Drawing.Color
Imports Microsoft.DirectX.AudioVideoPlayback

Partial Public Class VRinD3D
    Inherits System.Windows.Forms.Form

#Region "Advice"
    ''' <summary>
    ''' Returns one of forty fixed sayings, picked by the shared VB random generator.
    ''' </summary>
    Function GetSaying() As String
        ' Rnd gives a value from 0 up to but not including 1, so Int(Rnd * 40) is a whole number
        ' from 0 to 39, each equally likely.
        Select Case CInt(Int(Rnd() * 40))
            Case 0
                Return "'Greater love has no man but this: to lay down his life for his friends.' - Jesus Christ"
            Case 1
                Return "Planning ahead will rarely leave you behind."
            Case 2
                Return "'A merry heart does good like a medicine.' - King Solomon"
            Case 3
                Return "How much wood can a woodchuck chuck?  ...Well, I've never seen one chuck any!"
            Case 4
                Return "'A good name is better than riches.' - King Solomon"
            Case 5
                Return "'In the world you will have troubles, but be of good cheer -- I have overcome the world.' - Jesus Christ"
            Case 6
                Return "The lazy man never seems to finish what he..."
            Case 7
                Return "Few things are as dangerous as considering yourself exempt from error."
            Case 8
                Return "'Love the LORD your God with your whole being, and love your neighbor as yourself.' - Jesus Christ"
            Case 9
                Return "Vacations can clear your mind for a time, but putting things off for too long may cause you an unwanted break."
            Case 10
                Return "It's a small world, so you may as well dream big."
            Case 11
                Return "Money does not transfer between the bank and the afterlife."
            Case 12
                Return "'Trust in the LORD with all your heart, and do not lean on your own understanding.' - King Solomon"
            Case 13
                Return "Man sees death, but God desires reunion."
            Case 14
                Return "'I am the Way, the Truth, and the Life -- nobody comes to God the Father except through me.' - Jesus Christ.  Pretty bold claim!"
            Case 15
                Return "Frogs hop around joyfully, yet one day they will croak."
            Case 16
                Return "How many people does it take to screw in a lightbulb?  Well, 0 if you own a CyborgBulber."
            Case 17
                Return "'Whatever you do to even the least of these, you do to Me.' - The King"
            Case 18
                Return "Give everything all you've got, remembering that you have an important audience of One."
            Case 19
                Return "There are two types of people -- people who remember, and people who...who...oh, I don't remember."
            Case 20
                Return "Life is tough, and so was Contra!  However, there is no code to give you 30 lives in real life, so make good use of the one you have!"
            Case 21
                Return "Cats don't have 9 lives, but most of them do have at least 9 whiskers!"
            Case 22
                Return "'Happy is he who finds wisdom, and he who gains understanding: its proceeds are better than the profits of silver, and its gain than fine gold.' - King Solomon"
            Case 23
                Return "'A soft answer turns away wrath.' - King Solomon"
            Case 24
                Return "'Every way of a man is right in his own eyes, But the LORD weighs the hearts.' - King Solomon"
            Case 25
                Return "'Lips of knowledge are a precious jewel.' - King Solomon"
            Case 26
                Return "'He who follows righteousness and mercy finds life, righteousness and honor.' - King Solomon"
            Case 27
                Return "'I am the resurrection and the life.  He who believes in me, though he dies, will yet live; and whoever lives and believes in me will never die.  Do you believe this?' - Jesus Christ"
            Case 28
                Return "'My food is to do the will of the One who sent me.' - Jesus Christ.  What is your food?"
            Case 29
                Return "Life has its ups and downs, so always keep going, even when the chips are down."
            Case 30
                Return "Well-placed confidence leads to success, but cockiness will quite often lead to humiliation."
            Case 31
                Return "Find someone who needs help and help them today.  That's wise as well as kind."
            Case 32
                Return "Do not mistake passion for knowledge.  Think about what is passionately stated as knowledge and evaluate."
            Case 33
                Return "Figures in history who are highly controversial usually said something extreme to cause the controversy."
            Case 34
                Return "Learn from the mistakes of others.  You don't have to fall into the same pit as someone else before you!"
            Case 35
                Return "Having a good and regular sleep schedule is beneficial to your immune system."
            Case 36
                Return "Sleep is God's natural battery charger."
            Case 37
                Return "Programming by Sam Ryder, Art by Sam Ryder, Music by Sam Ryder, Design by Sam Ryder...that's so much Sam Ryder that it's ridiculous!"
            Case 38
                Return "Don't fall for the same trick twice...unless the trick is for you not to fall for the same trick twice."
            Case 39
                Return "Home is where the heart is, but hope is what it's searching for."
            Case Else
                Return "I'll come up with a good and/or corny quote here in a second."
        End Select
    End Function
#End Region

#Region "Stuff"  'Red = Danger!!!
    ''' <summary>
    ''' Runs when the jump key is released, from Form1_KeyUp, so SpaceHeld reads False from then on.
    ''' </summary>
    Private Sub JumpOffRabbit()
        SpaceHeld = False
        ' Jumping is re-armed only when Jumpable is 0 and the player is not on a wall; a
        ' VerticalForce below -13 is cut to 70 percent, so -20 becomes -14.
        If Jumpable = 0 And OnWall = 0 Then
            Jumpable = 1
            If VerticalForce < -13 Then
                VerticalForce *= 0.7  'slow down on jump release
            End If
        End If

        ' Form1_KeyUp calls this before it removes the key from Pressed, so the released jump key
        ' still counts here. With JumpCancel on, nonzero air mobility and nonzero gravity,
        ' LandRabbit brakes the jump.
        If My.Settings.JumpCancel = True And AirMobility(CurrentLevel) > 0 And Gravity(CurrentLevel) <> 0 And (Pressed.Contains(My.Settings.JumpKey) Or buttons(1)) Then
            LandRabbit()
        End If
    End Sub

    ''' <summary>
    ''' Works only when the Music setting is above 1 and a track object exists; any exception from
    ''' the player is swallowed, so a failed stop leaves the music as it was.
    ''' </summary>
    Private Sub BkgMusicStop()
        Try
            If My.Settings.Music > 1 Then
                If bkgmusic Is Nothing Then
                Else
                    If bkgmusic.Playing Then
                        bkgmusic.Stop()
                    End If
                End If
            End If
        Catch e As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Restarts the current track only if it is stopped; a paused or playing track is left alone.
    ''' Errors are swallowed like in BkgMusicStop.
    ''' </summary>
    Private Sub BkgMusicPLay()
        Try
            If My.Settings.Music > 1 Then
                If bkgmusic Is Nothing Then

                Else
                    If bkgmusic.Stopped Then
                        bkgmusic.Play()
                    End If
                End If
            End If
        Catch e As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Polls the held-key set once per call and turns it into movement, interaction and item use.
    ''' Every exception is swallowed, so one bad call skips the rest of that frame's input.
    ''' </summary>
    Private Sub TryKeys()

        Try
            ' The music restart runs before the pause, death and visibility checks, so it happens
            ' even when input is then ignored.
            If My.Settings.Music > 1 Then
                BkgMusicPLay()
            End If
            If Paused = 1 Then
                'don't allow keys
                Exit Sub
            ElseIf DieLOL Then
                Exit Sub
            ElseIf Not Me.Visible Then
                Exit Sub
            End If

            ' PropulsionForce is cleared on every input pass that gets past those checks.
            PropulsionForce = 0

            ' UpHeld latches after one interaction and stays set until Form1_KeyUp sees InteractKey
            ' released, so holding the key does not repeat the interaction.
            If Pressed.Contains(My.Settings.InteractKey) And UpHeld = False Then ' Up Key
                CheckforInteraction()
                UpHeld = True
            End If
            ' Running on the ground passes 2800 and walking passes 1500. In the air the base is
            ' 4200 or 3000 times AirMobility, and MoveRabbitLeft multiplies by AirMobility again,
            ' so air control scales with its square.
            If Pressed.Contains(My.Settings.LeftKey) Then 'Left Key
                If Pressed.Contains(My.Settings.RunKey) Then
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
            ' Left and right are tested separately, so holding both applies a left push and then a
            ' right push in the same frame.
            If Pressed.Contains(My.Settings.RightKey) Then 'Right Key
                If Pressed.Contains(My.Settings.RunKey) Then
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

            If Pressed.Contains(My.Settings.DownKey) Then
            End If

            ' Both item checks call CheckItem. Stomping also needs nonzero gravity, and digging
            ' needs only the item.
            If Pressed.Contains(My.Settings.ItemKey) Then
                If RabbitBETA.CheckItem() = "Stomping Shoes" And Gravity(CurrentLevel) <> 0 Then
                    StompRabbit()
                End If
                If RabbitBETA.CheckItem() = "Digging Claws" Then
                    DigRabbit()
                End If
            End If
        Catch e As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Factor is first scaled by 0.8 when jumping and by 2 otherwise. The final push is a
    ''' coefficient times RunSpeed times Factor/1000, and it is negative for leftward motion.
    ''' </summary>
    Private Sub MoveRabbitLeft(ByVal Factor As Decimal)
        If Jumping = 1 Then
            Factor *= 0.8
        Else
            Factor *= 2
        End If
        ' The ground branch also sets Running to -1. The fluid coefficients apply only when
        ' RabbitBETA.Top is greater than the level's FluidLine.
        If OnGround = 1 Then
            If FluidType(CurrentLevel) = 1 And RabbitBETA.Top > FluidLine(CurrentLevel) Then
                MoveRabbit(CDec(-0.175 * RunSpeed * (Factor / 1000)))
                Running = -1
            ElseIf FluidType(CurrentLevel) = 2 And RabbitBETA.Top > FluidLine(CurrentLevel) Then
                MoveRabbit(CDec(-0.21 * RunSpeed * (Factor / 1000)))
                Running = -1
            ElseIf FluidType(CurrentLevel) = 3 And RabbitBETA.Top > FluidLine(CurrentLevel) Then
                MoveRabbit(CDec(-0.57 * RunSpeed * (Factor / 1000)))
                Running = -1
            Else
                ' Example: a walk on dry ground, not jumping, gives 1500 * 2 = 3000, so the push
                ' is -0.6 * RunSpeed * 3 = -1.8 * RunSpeed.
                MoveRabbit(CDec(-0.6 * RunSpeed * (Factor / 1000)))
                Running = -1
            End If
        Else
            ' The air coefficients apply AirMobility again. Example: a walking jump with
            ' AirMobility 0.5 gives 3000 * 0.5 * 0.8 = 1200, then -0.75 * 0.5 * RunSpeed * 1.2 =
            ' -0.45 * RunSpeed.
            If FluidType(CurrentLevel) = 1 And RabbitBETA.Top > FluidLine(CurrentLevel) Then
                MoveRabbit(CDec(-0.24499999999999997 * AirMobility(CurrentLevel) * RunSpeed * (Factor / 1000)))
            ElseIf FluidType(CurrentLevel) = 2 And RabbitBETA.Top > FluidLine(CurrentLevel) Then
                MoveRabbit(CDec(-0.43499999999999994 * AirMobility(CurrentLevel) * RunSpeed * (Factor / 1000)))
            ElseIf FluidType(CurrentLevel) = 3 And RabbitBETA.Top > FluidLine(CurrentLevel) Then
                ' Fluid type 3 keeps 95 percent of the dry coefficient both in the air (0.7125 vs
                ' 0.75) and on the ground (0.57 vs 0.6). Types 1 and 2 slow movement much more.
                MoveRabbit(CDec(-0.7124999999999999 * AirMobility(CurrentLevel) * RunSpeed * (Factor / 1000)))
            Else
                MoveRabbit(CDec(-0.75 * AirMobility(CurrentLevel) * RunSpeed * (Factor / 1000)))
            End If
        End If

    End Sub

    ''' <summary>
    ''' Mirror of MoveRabbitLeft with the same scaling and coefficients, giving positive pushes; a
    ''' change to one should be made to both.
    ''' </summary>
    Private Sub MoveRabbitRight(ByVal Factor As Decimal)
        If Jumping = 1 Then
            Factor *= 0.8
        Else
            Factor *= 2
        End If
        If OnGround = 1 Then
            If FluidType(CurrentLevel) = 1 And RabbitBETA.Top > FluidLine(CurrentLevel) Then
                MoveRabbit(CDec(0.175 * RunSpeed * (Factor / 1000)))
                Running = -1
            ElseIf FluidType(CurrentLevel) = 2 And RabbitBETA.Top > FluidLine(CurrentLevel) Then
                MoveRabbit(CDec(0.21 * RunSpeed * (Factor / 1000)))
                Running = -1
            ElseIf FluidType(CurrentLevel) = 3 And RabbitBETA.Top > FluidLine(CurrentLevel) Then
                MoveRabbit(CDec(0.57 * RunSpeed * (Factor / 1000)))
                Running = -1
            Else
                MoveRabbit(CDec(0.6 * RunSpeed * (Factor / 1000)))
                Running = -1
            End If
        Else
            If FluidType(CurrentLevel) = 1 And RabbitBETA.Top > FluidLine(CurrentLevel) Then
                MoveRabbit(CDec(0.24499999999999997 * AirMobility(CurrentLevel) * RunSpeed * (Factor / 1000)))
            ElseIf FluidType(CurrentLevel) = 2 And RabbitBETA.Top > FluidLine(CurrentLevel) Then
                MoveRabbit(CDec(0.43499999999999994 * AirMobility(CurrentLevel) * RunSpeed * (Factor / 1000)))
            ElseIf FluidType(CurrentLevel) = 3 And RabbitBETA.Top > FluidLine(CurrentLevel) Then
                MoveRabbit(CDec(0.7124999999999999 * AirMobility(CurrentLevel) * RunSpeed * (Factor / 1000)))
            Else
                MoveRabbit(CDec(0.75 * AirMobility(CurrentLevel) * RunSpeed * (Factor / 1000)))
            End If
        End If
    End Sub

    ''' <summary>
    ''' True only when the held-key count equals the array length and every listed key is held, so
    ''' extra held keys make it fail. Order does not matter, and a repeated entry in keys still
    ''' counts toward the length.
    ''' </summary>
    Private Function KeyCombo(ByVal keys() As System.Windows.Forms.Keys) As Boolean
        If Pressed.Count <> keys.Length Then Return False

        For Each k As System.Windows.Forms.Keys In keys
            If Pressed.Contains(k) = False Then Return False
        Next

        Return True
    End Function

    'All the character stuff is here

    Private Sub Form1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress

    End Sub


    ''' <summary>
    ''' Adds Dir to HorizontalForce but stops at MaxSpeed in either direction. The first two tests
    ''' pre-adjust the force so the later add lands exactly on the limit.
    ''' </summary>
    Private Sub MoveRabbit(ByVal Dir As Decimal) 'Move the rabbit in a horizontal direction
        Dim newForce As Decimal = HorizontalForce + Dir
        ' Example: MaxSpeed 10, force 8, Dir 5 gives newForce 13, so the force is set to 10 - 5 =
        ' 5, and the add on 306 gives exactly 10.
        If newForce > MaxSpeed And HorizontalForce <= MaxSpeed Then
            HorizontalForce = MaxSpeed - Dir
        End If
        If newForce < -MaxSpeed And HorizontalForce >= -MaxSpeed Then
            HorizontalForce = -MaxSpeed - Dir
        End If
        ' A force already beyond plus or minus MaxSpeed, set elsewhere, gets no add at all, so
        ' input in either direction is ignored until it falls back inside the range.
        If HorizontalForce <= MaxSpeed And HorizontalForce >= -MaxSpeed Then
            HorizontalForce += Dir
        End If
    End Sub

    Public Function Screenshot(ByVal theFile As String) As Boolean 'Save screenshot of current game
        Try
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Stomps only during a jump, and only while VerticalForce is negative with a size below
    ''' |JumpForce / 1.2|. For example, JumpForce -24 gives a limit of 20, so a VerticalForce of -15
    ''' qualifies.
    ''' </summary>
    Private Sub StompRabbit()
        If Jumping = 0 Then Exit Sub
        If Abs(VerticalForce) < Abs(JumpForce / 1.2) And VerticalForce < 0 Then
            If JumpForce <> 0 Then
                VerticalForce += StompForce
            Else
                VerticalForce = 0
            End If
            ' A successful stomp also zeroes horizontal motion, so the player drops straight down.
            Stomping = 1
            HorizontalForce = 0
        End If
    End Sub

    ''' <summary>
    ''' OnBlock is -1 or less when the player stands on no block. Any exception, such as an index
    ''' outside the level's block list, is swallowed.
    ''' </summary>
    Private Sub DigRabbit()
        Try
            If OnBlock > -1 Then
                If Blocks(CurrentLevel)(OnBlock).Diggable = 1 Then
                    ' The block is hidden through VisFalse and its Points go to the player. The
                    ' block's Points are then zeroed, so digging the same block again adds
                    ' nothing.
                    VisFalse(CurrentLevel, OnBlock)
                    RabbitBETA.Points += Blocks(CurrentLevel)(OnBlock).Points
                    ' The result of PlaySound does not change what happens.
                    If PlaySound(DigSound) Then
                    Else
                    End If
                    Blocks(CurrentLevel)(OnBlock).Points = 0
                End If
            End If
        Catch e As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Works only mid-jump. A VerticalForce below JumpForce / Sqrt(2) is zeroed; otherwise 0.2 is
    ''' added. With JumpForce -24 the threshold is about -16.97, so -20 becomes 0 and -10 becomes
    ''' -9.8.
    ''' </summary>
    Private Sub LandRabbit()
        If Jumping = 0 Then Exit Sub
        If VerticalForce < JumpForce / Sqrt(2) Then
            VerticalForce = 0 'Brake or slow down
        Else
            VerticalForce += 0.2 'Decelerate slowly
        End If
    End Sub

    ''' <summary>
    ''' The jump release runs before Pressed.Remove, which JumpOffRabbit relies on for its
    ''' jump-cancel check. Clearing UpHeld lets the next InteractKey press trigger
    ''' CheckforInteraction again.
    ''' </summary>
    Private Sub Form1_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        If e.KeyCode = My.Settings.JumpKey Then
            JumpOffRabbit()
        End If
        If e.KeyCode = My.Settings.InteractKey Then
            UpHeld = False
        End If
        Pressed.Remove(e.KeyCode)
    End Sub

    ''' <summary>
    ''' If MusicPlaying already matches the level's track index, a stopped track is restarted.
    ''' Otherwise the new file is opened with autoplay and bkgmusicpos is reset.
    ''' </summary>
    Private Sub TestMusic()
        Try
            If My.Settings.Music > 1 And Paused <> 1 Then
                If MusicPlaying = LvlMusic(CurrentLevel) Then
                    If bkgmusic Is Nothing Then

                    Else
                        If bkgmusic.Disposed Then

                        Else
                            If bkgmusic.Stopped Then
                                bkgmusic.Play()
                            End If
                        End If
                    End If
                Else
                    If My.Settings.Music > 1 Then
                        If bkgmusic Is Nothing Then

                        Else
                            If bkgmusic.Disposed Then

                            Else
                                ' MusicPlaying is updated before Stop and Open, so if Open throws,
                                ' the next call sees a match and only tries Play.
                                MusicPlaying = LvlMusic(CurrentLevel)
                                bkgmusic.Stop()
                                bkgmusic.Open(LookUpMusic(LvlMusic(CurrentLevel)), True)
                                bkgmusicpos = 0
                            End If
                        End If
                    End If
                End If
            End If
        Catch e As Exception
            ' On any error the player falls back to the file for index 1. It builds a new Audio
            ' object when the old one is disposed, or reopens the existing one without autoplay.
            If bkgmusic Is Nothing Then
            Else
                If bkgmusic.Disposed Then
                    bkgmusic = New Audio(LookUpMusic(1))
                Else
                    bkgmusic.Open(LookUpMusic(1))
                End If
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Builds the full path of a music file. Under a debugger the resources folder two directories
    ''' above the startup path is used, otherwise the one beside the executable.
    ''' </summary>
    Private Function LookUpMusic(ByVal Indx As Byte) As String
        Dim tempstring As String
        If System.Diagnostics.Debugger.IsAttached = True Then
            'We are in the debugger.
            tempstring = System.IO.Path.GetFullPath( _
              System.Windows.Forms.Application.StartupPath & _
              "\..\..\resources\")
        Else
            'Not in the debugger.
            tempstring = System.Windows.Forms.Application.StartupPath & "\resources\"
        End If
        ' Indices without a case, such as 4, 5, 7 or 8, fall to Case Else and get the same file as
        ' index 0. Because Indx is a Byte, a caller passing a value outside 0 to 255 gets an
        ' OverflowException from the conversion.
        Select Case Indx
            Case 0
                tempstring += "fs-totalredemption-evvanix.mp3"
            Case 1
                tempstring += "fs-trustinthelord-evvanix.mp3"
            Case 2
                tempstring += "fs-everythingwillbeallright-evvanix.mp3"
            Case 3
                tempstring += "fs-moneyfame-evvanix.mp3"
            Case 6
                tempstring += "fs-pursuit4.mp3"
            Case 9
                tempstring += "fs-phatcountry-evvanix.mp3"
            Case 10
                tempstring += "fs-homestyle-evvanix.mp3"
            Case 11
                tempstring += "fs-wonderful-evvanix.mp3"
            Case 13
                tempstring += "fs-eerierecital.mp3"
            Case 16
                tempstring += "fs-getmyiceon-evvanix.mp3"
            Case 18
                tempstring += "fs-ineedanewstart-evvanix.mp3"
            Case 20
                tempstring += "fs-junglish.mp3"
            Case Else
                tempstring += "fs-totalredemption-evvanix.mp3"
        End Select
        Return tempstring
    End Function

    ''' <summary>
    ''' Same path rule as LookUpMusic, for sound effects numbered 0 to 32; any other index gets the
    ''' same file as index 14.
    ''' </summary>
    Private Function LookUpAudio(ByVal Indx As Byte) As String
        Dim tempstring As String
        If System.Diagnostics.Debugger.IsAttached = True Then
            'We are in the debugger.
            tempstring = System.IO.Path.GetFullPath( _
              System.Windows.Forms.Application.StartupPath & _
              "\..\..\resources\")
        Else
            'Not in the debugger.
            tempstring = System.Windows.Forms.Application.StartupPath & "\resources\"
        End If
        Select Case Indx
            Case 0
                tempstring += "fx-scratch.mp3"
            Case 1
                tempstring += "fx-stomp.mp3"
            Case 2
                tempstring += "fx-talk.mp3"
            Case 3
                tempstring += "fs-menu.mp3"
            Case 4
                tempstring += "fx-stompfail.mp3"
            Case 5
                tempstring += "fx-bounce.mp3"
            Case 6
                tempstring += "fx-gameover.mp3"
            Case 7
                tempstring += "fx-checkpoint.mp3"
            Case 8
                tempstring += "fx-teleport.mp3"
            Case 9
                tempstring += "fx-toggle.mp3"
            Case 10
                tempstring += "fx-jump.mp3"
            Case 11
                tempstring += "fx-timer.mp3"
            Case 12
                tempstring += "fx-laptoplock.mp3"
            Case 13
                tempstring += "fx-hit2.mp3"
            Case 14
                tempstring += "fx-jay.mp3"
            Case 15
                tempstring += "fx-door3.mp3"
            Case 16
                tempstring += "fx-locksgone.mp3"
            Case 17
                tempstring += "fx-coin.mp3"
            Case 18
                tempstring += "fx-loselife.mp3"
            Case 19
                tempstring += "fx-1up.mp3"
            ' Indices 20 and 23 both resolve to the same file.
            Case 20
                tempstring += "fx-hurtthem.mp3"
            Case 21
                tempstring += "fx-lock.mp3"
            Case 22
                tempstring += "fx-hitthem.mp3"
            Case 23
                tempstring += "fx-hurtthem.mp3"
            Case 24
                tempstring += "fx-splash2.mp3"
            Case 25
                tempstring += "fx-swim.mp3"
            Case 26
                tempstring += "fx-magnet.mp3"
            Case 27
                tempstring += "fx-hurt.mp3"
            Case 28
                tempstring += "fx-jumpsound2.mp3"
            Case 29
                tempstring += "fx-lavahit.mp3"
            Case 30
                tempstring += "fx-heat.mp3"
            Case 31
                tempstring += "fx-ouch.mp3"
            Case 32
                tempstring += "fx-breath.mp3"

            Case Else
                tempstring += "fx-jay.mp3"
        End Select
        Return tempstring
    End Function

#End Region

#Region "Draw Functions"
    ''' <summary>
    ''' Draws the lives bar at TopPos: a full-width 84-pixel band, the player's current sprite
    ''' frame, an "x" glyph, and the lives count in 16-pixel digits.
    ''' </summary>
    Private Sub DrawRabbitBar(ByVal TopPos As Integer)
        _D3DEngine.DrawSprite(Sprites(GetColor("Blue")), 0, TopPos, My.Settings.ResX, 84)
        ' SetRect changes the shared Sprites(2), and the new source rectangle stays after this
        ' call.
        Sprites(2).SetRect(RabbitBETA.SrcX, RabbitBETA.SrcY, RabbitBETA.SrcW, RabbitBETA.SrcH)
        _D3DEngine.DrawSprite(Sprites(2), My.Settings.ResX / 2 - 59, TopPos, 64, 64)

        _D3DEngine.DrawSprite(Sprites(ChooseCharacter("x")), CDec(My.Settings.ResX / 2 + 12), TopPos + 28, 16, 32)

        Dim lvlText As String = RabbitBETA.Lives.ToString
        Dim cc As Integer = lvlText.Length
        ' Pads the lives count to at least two digits, so 7 draws as "07". Three or more digits
        ' are drawn in full.
        Do Until cc >= 2
            lvlText = "0" + lvlText
            cc += 1
        Loop

        For c As Integer = 0 To cc - 1
            _D3DEngine.DrawSprite(Sprites(ChooseCharacter(lvlText.Substring(c, 1))), CDec(My.Settings.ResX / 2 + 39 + c * 16), TopPos + 30, 16, 32)
        Next

    End Sub

    ''' <summary>
    ''' TimerVal counts sixtieths of a second: 60 make a second, 3600 a minute and 216000 an hour.
    ''' The parts are also stored in the shared TimerHrs, TimerMin, TimerSec and TimerMilli fields.
    ''' </summary>
    Private Function GetTimerVal() As String
        'Convert from timerval
        TimerHrs = Math.Floor(TimerVal / (60 * 60 * 60))
        ' Example: 226530 gives 1 hour with 10530 left, then 2 minutes with 3330 left, then 55
        ' seconds with 30 left. 30 * 100 / 60 = 50, so the text is "1:02:55.50".
        Dim timertemp As Decimal = TimerVal - (TimerHrs * 60 * 60 * 60)
        TimerMin = Math.Floor(timertemp / (60 * 60))
        timertemp -= TimerMin * 60 * 60
        TimerSec = Math.Floor(timertemp / 60)
        timertemp -= TimerSec * 60
        TimerMilli = (Math.Floor(timertemp / 1))
        ' Turns the leftover 0 to 59 sixtieths into hundredths, 0 to 98, for the two-digit field.
        TimerMilli = CInt(TimerMilli * (100 / 60))
        Dim tempstring As String = TimerHrs.ToString & ":" & String.Format("{0:d2}", TimerMin) & ":" & String.Format("{0:d2}", TimerSec) & "." & String.Format("{0:d2}", TimerMilli)

        ' A negative TimerVal always shows as zero time, though the parts computed above are still
        ' written to the shared fields.
        If TimerVal < 0 Then
            tempstring = "0:00:00.00"
        End If

        Return tempstring
    End Function

    ''' <summary>
    ''' Same conversion for a given value, also writing the shared Timer fields, but without the
    ''' negative check. For example, -30 gives hours -1 with 215970 left, so the text is
    ''' "-1:59:59.50".
    ''' </summary>
    Private Function GetTimerVal(ByVal TimerValTemp As Decimal) As String
        'Convert from timerval
        TimerHrs = Math.Floor(TimerValTemp / (60 * 60 * 60))
        Dim timertemp As Decimal = TimerValTemp - (TimerHrs * 60 * 60 * 60)
        TimerMin = Math.Floor(timertemp / (60 * 60))
        timertemp -= TimerMin * 60 * 60
        TimerSec = Math.Floor(timertemp / 60)
        timertemp -= TimerSec * 60
        TimerMilli = (Math.Floor(timertemp / 1))
        TimerMilli = CInt(TimerMilli * (100 / 60))
        Dim tempstring As String = TimerHrs.ToString & ":" & String.Format("{0:d2}", TimerMin) & ":" & String.Format("{0:d2}", TimerSec) & "." & String.Format("{0:d2}", TimerMilli)

        Return tempstring
    End Function


#End Region

End Class
