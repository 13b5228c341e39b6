' Handles what happens when a run ends and when the player and blocks fight: saving best times,
' opening guarded areas once all their switch blocks are toggled, turning collected food into a
' percentage that hides progress blocks, trading damage between the player and blocks, and the
' death and respawn sequence. State is shared through form fields: the per-level Blocks arrays
' bounded by StartingBlock and MaxBlock, CurrentLevel, RabbitBETA, TimerVal and TimerRunning, and
' the flags HurtInv, DieLOL and PhysicsEnabled. Blocks are removed only through VisFalse, and a
' Food block counts as eaten once it is no longer visible. Death has two steps: Die freezes
' physics, draws the death frame and enables DieTimer, and DieBack either restores play or ends
' the game.
Imports System.Math
Imports System.Random
Imports System.Drawing
Imports Microsoft.DirectX
Imports Microsoft.DirectX.Direct3D
Imports Microsoft.DirectX.AudioVideoPlayback
Imports Microsoft.DirectX.DirectInput
Partial Public Class VRinD3D
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs when a timed run finishes, and GameMode picks which saved record applies; mode 0
    ''' records nothing. A lower TimerVal is better, so a record is replaced only when the new time
    ''' is strictly smaller, and a tie keeps the old record.
    ''' </summary>
    Private Sub TBProcess()
        Select Case GameMode
            Case 0 'RND'
            Case 1 'Gauntlet'
                My.Settings.beaten = "Romans 10:9-10 for the win" 'no worries :P
                ' Gauntlet keeps one best time per difficulty, GMBest1 to GMBest5 for Difficulty 0
                ' to 4. A difficulty outside that range stores nothing and does not call
                ' GameModeEnd.
                Select Case My.Settings.Difficulty
                    Case 0
                        If TimerVal < My.Settings.GMBest1 Then
                            ' The timer is paused while GameModeEnd runs and turned back on
                            ' afterwards. The branch without a new record leaves TimerRunning as
                            ' it was.
                            TimerRunning = False
                            My.Settings.GMBest1 = TimerVal
                            GameModeEnd()
                            TimerRunning = True
                        Else
                            GameModeEnd()
                        End If
                    Case 1
                        If TimerVal < My.Settings.GMBest2 Then
                            TimerRunning = False
                            My.Settings.GMBest2 = TimerVal
                            GameModeEnd()
                            TimerRunning = True
                        Else
                            GameModeEnd()
                        End If
                    Case 2
                        If TimerVal < My.Settings.GMBest3 Then
                            TimerRunning = False
                            My.Settings.GMBest3 = TimerVal
                            GameModeEnd()
                            TimerRunning = True
                        Else
                            GameModeEnd()
                        End If
                    Case 3
                        If TimerVal < My.Settings.GMBest4 Then
                            TimerRunning = False
                            My.Settings.GMBest4 = TimerVal
                            GameModeEnd()
                            TimerRunning = True
                        Else
                            GameModeEnd()
                        End If
                    Case 4
                        If TimerVal < My.Settings.GMBest5 Then
                            TimerRunning = False
                            My.Settings.GMBest5 = TimerVal
                            GameModeEnd()
                            TimerRunning = True
                        Else
                            GameModeEnd()
                        End If
                End Select
            Case 2
                ' Modes 2 to 7 are time trials, each with one record, TTBest1 to TTBest6. Unlike
                ' Gauntlet, they stop the timer in both branches, and it stays stopped.
                If TimerVal < My.Settings.TTBest1 Then 'Continue
                    TimerRunning = False
                    My.Settings.TTBest1 = TimerVal
                    TimeTrialEnd()
                Else
                    TimerRunning = False
                    TimeTrialEnd()
                End If
            Case 3
                If TimerVal < My.Settings.TTBest2 Then 'Continue
                    TimerRunning = False
                    My.Settings.TTBest2 = TimerVal
                    TimeTrialEnd()
                Else
                    TimerRunning = False
                    TimeTrialEnd()
                End If
            Case 4
                If TimerVal < My.Settings.TTBest3 Then 'Continue
                    TimerRunning = False
                    My.Settings.TTBest3 = TimerVal
                    TimeTrialEnd()
                Else
                    TimerRunning = False
                    TimeTrialEnd()
                End If
            Case 5
                If TimerVal < My.Settings.TTBest4 Then 'Continue
                    TimerRunning = False
                    My.Settings.TTBest4 = TimerVal
                    TimeTrialEnd()
                Else
                    TimerRunning = False
                    TimeTrialEnd()
                End If
            Case 6
                If TimerVal < My.Settings.TTBest5 Then 'Continue
                    TimerRunning = False
                    My.Settings.TTBest5 = TimerVal
                    TimeTrialEnd()
                Else
                    TimerRunning = False
                    TimeTrialEnd()
                End If
            Case 7
                If TimerVal < My.Settings.TTBest6 Then 'Continue
                    TimerRunning = False
                    My.Settings.TTBest6 = TimerVal
                    TimeTrialEnd()
                Else
                    TimerRunning = False
                    TimeTrialEnd()
                End If
        End Select
        ' Every mode but 0 plays the timer sound. Settings are saved in every case, so a new
        ' record is persisted.
        If GameMode > 0 Then
            If PlaySound(TimerSound) Then
            Else
            End If
        End If
        My.Settings.Save()
    End Sub
    ''' <summary>
    ''' Hides the current level's Guard blocks once every Lock block there has a nonzero Toggled,
    ''' then plays the sound. Only the current level is scanned. A level with no Lock blocks passes
    ''' the check, so any call there hides its guards and plays the sound.
    ''' </summary>
    Private Sub CheckLocks()
        Dim LockCheck As Integer = 1
        Dim i As Integer
        ' Stops at the first untoggled lock, because one is enough to keep the guards.
        For i = StartingBlock(CurrentLevel) To MaxBlock(CurrentLevel) - 1
            If Blocks(CurrentLevel)(i).Category = "Lock" Then
                If Blocks(CurrentLevel)(i).Toggled = 0 Then
                    LockCheck = 0
                    Exit For
                End If
            End If
        Next
        If LockCheck = 1 Then
            For i = StartingBlock(CurrentLevel) To MaxBlock(CurrentLevel) - 1
                If Blocks(CurrentLevel)(i).Category = "Guard" Then VisFalse(CurrentLevel, i)
            Next
            If PlaySound(LocksGoneSound) Then
            Else
            End If
        End If
    End Sub
    ''' <summary>
    ''' Uses the same check as CheckLocks, applied to the eLock and eGuard pair, with its own sound.
    ''' </summary>
    Private Sub CheckeLocks()
        Dim LockCheck As Integer = 1
        Dim i As Integer
        For i = StartingBlock(CurrentLevel) To MaxBlock(CurrentLevel) - 1
            If Blocks(CurrentLevel)(i).Category = "eLock" Then
                If Blocks(CurrentLevel)(i).Toggled = 0 Then
                    LockCheck = 0
                    Exit For
                End If
            End If
        Next
        If LockCheck = 1 Then
            For i = StartingBlock(CurrentLevel) To MaxBlock(CurrentLevel) - 1
                If Blocks(CurrentLevel)(i).Category = "eGuard" Then VisFalse(CurrentLevel, i)
            Next
            If PlaySound(LaptopLockSound) Then
            Else
            End If
        End If
    End Sub
    ''' <summary>
    ''' The StreamWriter creates or overwrites the file at FN. Any exception from opening or closing
    ''' it is caught and ignored.
    ''' </summary>
    Public Function SaveGame(ByVal FN As String, ByVal FileType As Integer) As Boolean
        Try
            Dim FS As New System.IO.StreamWriter(FN)
            For j As Integer = 0 To MaxLevel
                For k As Integer = StartingBlock(j) To MaxBlock(j) - 1

                Next
            Next
            FS.Close()
        Catch e As Exception

        End Try
    End Function

    ''' <summary>
    ''' Turns the player's collected count into a completion percentage, hides progress blocks to
    ''' match, and builds JuicerString for display.
    ''' </summary>
    Private Sub Juicer()
        Dim TotalFood As Decimal = 0
        Dim TotalJFood As Decimal = 0
        For j As Integer = 0 To MaxLevel
            For k As Integer = StartingBlock(j) To MaxBlock(j) - 1
                If Blocks(j)(k).Category = "Food" Then
                    TotalFood = TotalFood + 1
                    If Not Blocks(j)(k).Visible Then
                        TotalJFood = TotalJFood + 1
                    End If
                End If
            Next
        Next
        TotalFood = 2500 'Force the juicer at each end game to only count eaten vs. 2500
        Dim ProgPerc As Decimal
        If TotalFood = 0 Then
            JuicerString = "No fruit to be juiced,| but good job anyway!"
            ProgressBlock(100)
        Else
            ProgPerc = (TotalJFood / TotalFood) * 100
            ' The denominator is fixed at 2500, so progress is Collected measured against that
            ' number. For example, 1250 collected gives Floor(50) = 50, which hides the 20pb and
            ' 40pb blocks.
            ProgPerc = Floor(((RabbitBETA.Collected / TotalFood) * 100))
            ProgressBlock(ProgPerc)
            ' Juiced takes the whole collected count, so both the message and the completion check
            ' depend on Collected.
            RabbitBETA.Juiced = RabbitBETA.Collected
            JuicerString = "   Juice Successful!||Food Items Juiced: " & RabbitBETA.Juiced & "|Percentage Juiced: " & String.Format("{0:p}", RabbitBETA.Juiced / TotalFood)
            ' Full completion needs exactly 2500 collected in Gauntlet mode; a count above 2500
            ' does not match.
            If RabbitBETA.Juiced = TotalFood And GameMode = 1 Then
                OneHundredPercent()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Measures progress from the blocks themselves, as the share of Food blocks across all levels
    ''' that are no longer visible. It sets Collected and Juiced to the same eaten count, so the
    ''' Holding figure is always 0, and it shows the summary as a one-message temporary cutscene.
    ''' The local JuicerString hides the form member of that name, which is left unchanged.
    ''' </summary>
    Private Sub OldJuicer()
        Dim TotalFood As Decimal = 0
        Dim TotalJFood As Decimal = 0
        For j As Integer = 0 To MaxLevel
            For k As Integer = StartingBlock(j) To MaxBlock(j) - 1
                If Blocks(j)(k).Category = "Food" Then
                    TotalFood = TotalFood + 1
                    If Not Blocks(j)(k).Visible Then
                        TotalJFood = TotalJFood + 1
                    End If
                End If
            Next
        Next
        If TotalFood = 0 Then
            ProgressBlock(100)
            Dim JuicerString As String
            JuicerString = "Food Items Collected: N/A"
            JuicerString = JuicerString & "Food Items Juiced: N/A"
            JuicerString = JuicerString & "Currently Holding: N/A"
            TempCutscene = New Cutscene
            TempCutscene.AddMessage(-1, JuicerString, 0)
            TempCutsceneStart()
        Else
            Dim ProgPerc As Decimal
            ' For example, 40 food blocks with 10 eaten gives 25. The Decimal is rounded when it
            ' is passed to the Integer parameter, so 99.6 becomes 100 and hides the 100pb blocks,
            ' whereas Juicer floors the value first.
            ProgPerc = (TotalJFood / TotalFood) * 100
            ProgressBlock(ProgPerc)
            RabbitBETA.Juiced = TotalJFood
            RabbitBETA.Collected = TotalJFood
            Dim JuicerString As String
            JuicerString = "Food Items Collected: " & RabbitBETA.Collected
            JuicerString = JuicerString & "Food Items Juiced: " & RabbitBETA.Juiced & " (" & String.Format("{0:p}", RabbitBETA.Juiced / TotalFood) & ")"
            JuicerString = JuicerString & "Currently Holding: " & RabbitBETA.Collected - RabbitBETA.Juiced
            TempCutscene = New Cutscene
            TempCutscene.AddMessage(-1, JuicerString, 0)
            TempCutsceneStart()
        End If
    End Sub

    ''' <summary>
    ''' Counts Food blocks on every level, eaten or not.
    ''' </summary>
    Private Function GetTotalFood() As Integer
        Dim TotalFood As Integer = 0
        For j As Integer = 0 To MaxLevel
            For k As Integer = StartingBlock(j) To MaxBlock(j) - 1
                If Blocks(j)(k).Category = "Food" Then
                    TotalFood = TotalFood + 1
                End If
            Next
        Next
        Return TotalFood
    End Function

    ''' <summary>
    ''' Counts the Food blocks on every level that are no longer visible, which is how eaten food is
    ''' told apart. The result matches TotalJFood in the juicers.
    ''' </summary>
    Private Function GetCollectedFood() As Integer
        Dim TotalFood As Integer = 0
        For j As Integer = 0 To MaxLevel
            For k As Integer = StartingBlock(j) To MaxBlock(j) - 1
                If Blocks(j)(k).Category = "Food" Then
                    If Not Blocks(j)(k).Visible Then
                        TotalFood = TotalFood + 1
                    End If
                End If
            Next
        Next
        Return TotalFood
    End Function

    ''' <summary>
    ''' Each progress material hides once Percentage reaches its threshold: 20pb at 20, 40pb at 40,
    ''' 60pb at 60, 80pb at 80 and 100pb at 100. Blocks on every level are checked, not only the
    ''' current one.
    ''' </summary>
    Private Sub ProgressBlock(ByVal Percentage As Integer)
        For j As Integer = 0 To MaxLevel
            For k As Integer = StartingBlock(j) To MaxBlock(j) - 1
                ' The checks are cumulative, so 65 hides the 20pb, 40pb and 60pb blocks in one
                ' pass.
                If Blocks(j)(k).Material = "20pb" And Percentage >= 20 Then VisFalse(j, k)
                If Blocks(j)(k).Material = "40pb" And Percentage >= 40 Then VisFalse(j, k)
                If Blocks(j)(k).Material = "60pb" And Percentage >= 60 Then VisFalse(j, k)
                If Blocks(j)(k).Material = "80pb" And Percentage >= 80 Then VisFalse(j, k)
                If Blocks(j)(k).Material = "100pb" And Percentage >= 100 Then VisFalse(j, k)
            Next
        Next
    End Sub

    Private Sub CheckBlueJayBlocks()
        Dim LockCheck As Integer = 1
        Dim i As Integer
        For i = StartingBlock(CurrentLevel) To MaxBlock(CurrentLevel) - 1
            If Blocks(CurrentLevel)(i).Material = "BJB" Then
                If Blocks(CurrentLevel)(i).Toggle = 2 Then
                    LockCheck = 0
                    Exit For
                End If
            End If
        Next
        If LockCheck = 1 Then
            For i = StartingBlock(CurrentLevel) To MaxBlock(CurrentLevel) - 1
                If Blocks(CurrentLevel)(i).Category = "bGuard" Then VisFalse(CurrentLevel, i)
            Next
            If PlaySound(JaySound) Then
            Else
            End If
        End If
    End Sub
    ''' <summary>
    ''' Applies the player's attack to block BlK on level LvL. Damage is Offense times a difficulty
    ''' factor, divided by the block's Defense. It is doubled when RabbitBETA(6) is True and doubled
    ''' again for the Super Lens item.
    ''' </summary>
    Private Sub HurtThem(ByVal LvL As Integer, ByVal BlK As Integer)
        ' Any exception inside is caught and ignored, and whatever was applied before it stays
        ' applied.
        Try
            Dim RabOffMod As Decimal
            ' Higher difficulty shrinks the player's attack, from a factor of 2 at 0 down to 0.36
            ' at 4. An unlisted difficulty leaves the factor at 0, so no damage is done.
            Select Case My.Settings.Difficulty
                Case 0
                    RabOffMod = 2
                Case 1
                    RabOffMod = 1.5
                Case 2
                    RabOffMod = 1
                Case 3
                    RabOffMod = 0.8
                Case 4
                    RabOffMod = 0.36
            End Select
            If RabbitBETA(6) = True Then
                If RabbitBETA.CheckItem = "Super Lens" Then
                    ' For example, Offense 10 at Difficulty 2 (factor 1) against block Defense 5
                    ' removes 2 HP; with both doublers it removes 8.
                    Blocks(LvL)(BlK).HP = Blocks(LvL)(BlK).HP - (RabbitBETA.Offense * RabOffMod * 4) / Blocks(LvL)(BlK).Defense
                Else
                    Blocks(LvL)(BlK).HP = Blocks(LvL)(BlK).HP - (RabbitBETA.Offense * RabOffMod * 2) / Blocks(LvL)(BlK).Defense
                End If
            Else
                If RabbitBETA.CheckItem = "Super Lens" Then
                    Blocks(LvL)(BlK).HP = Blocks(LvL)(BlK).HP - (RabbitBETA.Offense * RabOffMod * 2) / Blocks(LvL)(BlK).Defense
                Else
                    Blocks(LvL)(BlK).HP = Blocks(LvL)(BlK).HP - (RabbitBETA.Offense * RabOffMod) / Blocks(LvL)(BlK).Defense
                End If
            End If
            ' The hit sound plays only for blocks that can hurt back, and only when the player is
            ' not standing on that block.
            If Blocks(LvL)(BlK).Offense > 0 Then
                If OnBlock = BlK Then
                Else
                    If PlaySound(HitThemSound) Then
                    Else
                    End If
                End If
            End If
            If Blocks(LvL)(BlK).HP <= 0 Then
                VisFalse(LvL, BlK)
                If PlaySound(HurtThemSound) Then
                Else
                End If
                ' Points are zeroed after they are awarded, so a block that reaches this branch
                ' again adds nothing.
                RabbitBETA.Points += Blocks(LvL)(BlK).Points
                Blocks(LvL)(BlK).Points = 0
            End If
        Catch e As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Applies block BlK's attack to the player. Damage is the block's Offense divided by the
    ''' player's Defense times the same difficulty factor, so here the factor favours the player:
    ''' Difficulty 0 halves damage and Difficulty 4 multiplies it by about 2.78. RabbitBETA(6) and
    ''' the Super Shield item each double the divisor.
    ''' </summary>
    Private Sub GetHurt(ByVal LvL As Integer, ByVal BlK As Integer, ByVal Continuous As Integer)
        Try
            ' While HurtInv is set no damage is taken, but the death check below still runs.
            If HurtInv = False Then
                Dim RabOffMod As Decimal
                Select Case My.Settings.Difficulty
                    Case 0
                        RabOffMod = 2
                    Case 1
                        RabOffMod = 1.5
                    Case 2
                        RabOffMod = 1
                    Case 3
                        RabOffMod = 0.8
                    Case 4
                        RabOffMod = 0.36
                End Select
                If Blocks(LvL)(BlK).Offense > 0 Then
                    If RabbitBETA(6) = True Then
                        If RabbitBETA.CheckItem = "Super Shield" Then
                            ' For example, Offense 9 against player Defense 1 at Difficulty 4 with
                            ' neither bonus costs 9 / 0.36 = 25 health. With both bonuses it costs
                            ' 9 / 1.44 = 6.25.
                            RabbitBETA.Health = RabbitBETA.Health - (Blocks(LvL)(BlK).Offense / (RabbitBETA.Defense * RabOffMod * 4))
                        Else
                            RabbitBETA.Health = RabbitBETA.Health - (Blocks(LvL)(BlK).Offense / (RabbitBETA.Defense * RabOffMod * 2))
                        End If
                    Else
                        If RabbitBETA.CheckItem = "Super Shield" Then
                            RabbitBETA.Health = RabbitBETA.Health - (Blocks(LvL)(BlK).Offense / (RabbitBETA.Defense * RabOffMod * 2))
                        Else
                            RabbitBETA.Health = RabbitBETA.Health - (Blocks(LvL)(BlK).Offense / (RabbitBETA.Defense * RabOffMod))
                        End If
                    End If
                    ' A single hit (Continuous 0) plays the hurt sound and starts temporary
                    ' invulnerability. Continuous contact skips both, so damage lands on every
                    ' call.
                    If Continuous = 0 Then
                        If PlaySound(HurtSound) Then
                        Else
                        End If
                        TempInvinc()
                    End If
                End If
            End If
            ' Health at or below zero starts the death sequence.
            If RabbitBETA.Health <= 0 Then
                Die()
                Exit Sub
            End If
        Catch e As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Opens the post-hit invulnerability window. HurtInv blocks damage in GetHurt, and HurtIter is
    ''' reset to 0 before HurtTimer is enabled.
    ''' </summary>
    Private Sub TempInvinc()
        HurtInv = True
        HurtIter = 0
        HurtTimer.Enabled = True
    End Sub
    ''' <summary>
    ''' First step of the death sequence: it stops music and physics, charges a time penalty, draws
    ''' the death frame once, and moves the player back to the level's resume point. It then clears
    ''' forces, temperature, oxygen and jump state and enables DieTimer. Lives are not changed here.
    ''' </summary>
    Private Sub Die()
        If My.Settings.Music > 1 Then bkgmusic.Stop()
        If PlaySound(DieSound) Then
        Else
        End If
        DieLOL = True
        DieCounter = 0
        PhysicsEnabled = False
        ' Each death costs 900 from TimerVal. Reaching zero or less calls EndDemo, after which the
        ' rest of this method still runs.
        TimerVal = TimerVal - 900
        If TimerVal <= 0 Then EndDemo()
        DrawDie()
        RabbitPos = ResumeCoords(CurrentLevel)
        RabbitBETA.Location = RabbitPos
        ' DLocation is the position shifted back by the sprite Offset, and it is kept in step with
        ' Location.
        RabbitBETA.DLocation = RabbitPos - CType(RabbitBETA.Offset, Size)
        HorizontalForce = 0
        Magnet = 0
        VerticalForce = 0
        RabbitBETA.Temperature = 0
        RabbitBETA.Oxygen = 100
        Jumping = 1
        UpdateImage()
        DieTimer.Enabled = True
    End Sub
    ''' <summary>
    ''' Second step of the death sequence: it restarts music if enabled and, with lives left, clears
    ''' DieLOL and resumes physics. With no lives, Editor 0 or 2 goes to GameOver, and any other
    ''' Editor value closes the form.
    ''' </summary>
    Private Sub DieBack()
        If My.Settings.Music > 1 Then bkgmusic.Play()
        If RabbitBETA.Lives <= 0 Then
            DieLOL = True
            If Editor = 0 Or Editor = 2 Then
                DieLOL = False
                GameOver()
            Else
                Me.Close()
            End If
        Else
            DieLOL = False
            PhysicsEnabled = True
        End If
    End Sub

    ''' <summary>
    ''' Renders one full frame: the player's current sprite centred on screen, with the lives count
    ''' beside it drawn digit by digit from character sprites.
    ''' </summary>
    Private Sub DrawDie() 'We're too good for bmps
        ' A failure while rendering is caught and ignored, so the death sequence continues without
        ' this frame.
        Try
            _D3DEngine.BeginRender()
            Dim LSTR As String = RabbitBETA.Lives.ToString
            ' The loop runs only for a one-digit count and pads it to two digits, so 3 lives shows
            ' as 03.
            For i As Integer = LSTR.Length To 1
                LSTR = "0" & LSTR
            Next
            Sprites(0).SetRect(RabbitBETA.SrcX, RabbitBETA.SrcY, RabbitBETA.SrcW, RabbitBETA.SrcH)
            _D3DEngine.DrawSprite(Sprites(0), My.Settings.ResX / 2 - 59, My.Settings.ResY / 2 - 43, 64, 64)
            'Rabbit
            For i As Integer = 0 To LSTR.Length - 1
                ' The x sprite sits at a fixed spot left of the digits. The digits start at +39
                ' and step 16 pixels each.
                _D3DEngine.DrawSprite(Sprites(ChooseCharacter("x")), My.Settings.ResX / 2 + 12, My.Settings.ResY / 2 - 14, 16, 32)
                _D3DEngine.DrawSprite(Sprites(ChooseCharacter(LSTR.Substring(i, 1))), My.Settings.ResX / 2 + 39 + i * 16, My.Settings.ResY / 2 - 12, 16, 32)
            Next
            _D3DEngine.EndRender()
        Catch e As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Draws the player sprite, a black cell and the digits 0 and 1 near the top centre. Unlike
    ''' DrawDie, it does not begin or end a render itself. Nothing is drawn on a level whose
    ''' LvlPrecip is -999.
    ''' </summary>
    Private Sub DrawPause()
        If LvlPrecip(CurrentLevel) = -999 Then Exit Sub
        ' The loop draws the same rabbit and black sprite twice; t only changes which digit is
        ' drawn and where, at +39 and then +55.
        For t As Integer = 0 To 1
            Sprites(0).SetRect(RabbitBETA.SrcX, RabbitBETA.SrcY, RabbitBETA.SrcW, RabbitBETA.SrcH)
            _D3DEngine.DrawSprite(Sprites(0), My.Settings.ResX / 2 - 59, 43, 64, 64)
            'Rabbit
            _D3DEngine.DrawSprite(Sprites(GetColor("Black")), My.Settings.ResX / 2 + 12, 70, 16, 32)
            _D3DEngine.DrawSprite(Sprites(ChooseCharacter(CStr(t))), My.Settings.ResX / 2 + 39 + t * 16, 70, 16, 32)
        Next
    End Sub
End Class
