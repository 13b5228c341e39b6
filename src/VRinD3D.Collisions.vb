Partial Public Class VRinD3D
    Inherits System.Windows.Forms.Form

#Region "Collisions"
    ''' <summary>
    ''' Runs once a frame after the rabbit has moved: the current level's visible blocks move and
    ''' animate, then meet the rabbit. It stands on the highest landable top under it (stepping up
    ''' a few pixels while walking), stops at walls and ceilings, hangs from a magnetic bottom,
    ''' bounces, is hurt or stomps, picks up, switches, stores checkpoints and reaches the goal. A
    ''' deadly block, or falling below the Deathline, ends the life.
    ''' </summary>
    Private Sub CheckCollisions()
        Dim L As Integer = CurrentLevel
        Dim R As Character = RabbitBETA
        For k As Integer = StartingBlock(L) To MaxBlock(L) - 1
            Dim B As Block = Blocks(L)(k)
            If Not B.Visible Then Continue For
            B.Move()
            If B.AngleInterval <> 0 Then B.Rotate()
            If B.KFMax > 0 Then
                B.Animate()
                B.KFDoAction()
            End If
        Next

        'Standing
        Dim Ground As Integer = -1, GroundTop As Decimal
        If Hanging = 1 Then
            Dim M As Block = Blocks(L)(Toggledblock)
            If M.Visible And R.Right > M.Left And R.Left < M.Right And R.CheckItem = "Magnetic Helmet" Then
                R.Top = M.Bottom
                VerticalForce = 0
                AirTime = 0
            Else
                Hanging = 0
            End If
        Else
            For k As Integer = StartingBlock(L) To MaxBlock(L) - 1
                Dim B As Block = Blocks(L)(k)
                If Not (B.Visible And B.Landable And R.Right > B.Left And R.Left < B.Right) Then Continue For
                Dim Top As Decimal = B.Top
                If B.HasSlope Then Top = B.SlopeTop(GetDiffValue(k))
                ' Reach is how far below a top the feet may sit and still land. On ground, with a
                ' block VelocityY of -3, Reach is 3+8 = 11: feet at 100 with VerticalForce 0 land
                ' on a top at 92 (100-11 = 89 <= 92), which is the step up. In the air Reach is
                ' only 5, so 95 > 92 and that block is missed.
                Dim Reach As Decimal = Math.Abs(B.VelocityY) + If(OnGround = 1, 8, 2)
                ' The block stood on last frame is kept while not jumping, whatever the distance,
                ' so a block moving away still holds the rabbit.
                If (Jumping = 0 And OnBlock = k) Or (VerticalForce >= 0 And R.Bottom >= Top And R.Bottom - VerticalForce - Reach <= Top) Then
                    ' Y grows downward, so the smallest Top is the highest surface. Among
                    ' overlapping candidates the rabbit lands on that one.
                    If Ground = -1 OrElse Top < GroundTop Then
                        Ground = k
                        GroundTop = Top
                    End If
                End If
            Next
        End If
        If Ground > -1 Then
            Dim B As Block = Blocks(L)(Ground)
            ' A stomped block is hidden and Ground is cleared, so the rabbit keeps falling through
            ' where it stood.
            If Stomping = 1 And B.Stompable = 1 Then
                VisFalse(L, Ground)
                R.Points += B.Points
                B.Points = 0
                PlaySound(StompGSound)
                Ground = -1
            ElseIf B.Bounceable Then
                R.Bottom = GroundTop
                VerticalForce = JumpForce * B.BounceFactor
                AirTime = 0
                Stomping = 0
                PlaySound(BounceSound)
                Ground = -1
            Else
                If Stomping = 1 Then
                    PlaySound(StompBSound)
                    XDummy = 0
                    StompTimer.Enabled = True
                End If
                R.Bottom = GroundTop
                OnGround = 1
                Jumping = 0
                OnBlock = Ground
                VerticalForce = 0
                AirTime = 0
                NumJumps = 0
                Jetpackused = 0
                Stomping = 0
                Magnet = 0
                ' These shared fields take the surface values of whichever block is under the
                ' rabbit. They are rewritten on every frame it stands on one.
                BlockVelocityX = B.VelocityX
                BlockVelocityY = B.VelocityY
                FrictionCoeff = B.SlideCoeff
                Directional = B.Directional
                TempCh += B.TempChange
                If B.DepletesOxygen <> 0 Then DepleteOxygen(B.DepletesOxygen)
                If B.SpikyTop Then GetHurt(L, Ground, 0)
                ' Switch clears Toggle, so standing on a switch fires it once.
                If B.Toggle = 1 Then Switch(Ground)
            End If
        End If
        If Ground = -1 And Hanging = 0 Then
            OnGround = 0
            Jumping = 1
            OnBlock = -1
        End If

        For k As Integer = StartingBlock(L) To MaxBlock(L) - 1
            Dim B As Block = Blocks(L)(k)
            If Not B.Visible Then Continue For
            Dim Across As Boolean = R.Right > B.Left And R.Left < B.Right
            'Ceilings, and magnetic bottoms to hang from
            If B.Landable And Not B.DSideExc And Across And VerticalForce < 0 And R.Top <= B.Bottom And R.Top - VerticalForce >= B.Bottom - 2 Then
                R.Top = B.Bottom
                VerticalForce = 0
                If B.MagnBott = 1 And R.CheckItem = "Magnetic Helmet" And Magnet = 0 Then
                    Magnet = 1
                    Hanging = 1
                    Toggledblock = k
                    PlaySound(MagnetSound)
                End If
            End If
            'Walls: OnWall is 1 with the wall on the rabbit's left, -1 on its right
            If B.Landable And Not B.HasSlope And R.Bottom > B.Top + 2 And R.Top < B.Bottom And R.Right >= B.Left - 1 And R.Left <= B.Right + 1 Then
                ' The side is picked by comparing centres, so a rabbit deep inside a block is
                ' pushed out the nearer side.
                If R.Middle < B.Middle Then
                    If Not B.LSideExc Then
                        If R.Right > B.Left Then R.Right = B.Left
                        MoveworthyL = False
                        If HorizontalForce > 0 Then HorizontalForce = 0
                        If OnGround = 0 Then OnWall = -1
                    End If
                ElseIf Not B.RSideExc Then
                    If R.Left < B.Right Then R.Left = B.Right
                    MoveWorthyR = False
                    If HorizontalForce < 0 Then HorizontalForce = 0
                    If OnGround = 0 Then OnWall = 1
                End If
            End If
            ' Only true overlap on both axes triggers the touch effects below. Merely touching an
            ' edge does not.
            If Not (Across And R.Bottom > B.Top And R.Top < B.Bottom) Then Continue For
            'Touching
            If B.Deadly Then
                Die()
                Exit Sub
            End If
            If B.Harmful Then
                ' A stomp needs downward motion and feet that were within 2px of the top last
                ' frame. Any other touch of a harmful block hurts the rabbit.
                If B.HP > 0 And (B.Stompable = 1 Or Stomping = 1) And VerticalForce > 0 And R.Bottom - VerticalForce <= B.Top + 2 Then
                    HurtThem(L, k)
                    VerticalForce = JumpForce / 2
                    AirTime = 0
                    Stomping = 0
                Else
                    GetHurt(L, k, 0)
                End If
            End If
            If B.Collectible Then GetCollectibleItem(k)
            ' Toggled is set at once, so each checkpoint stores ResumeCoords only the first time
            ' it is touched.
            If B.Comment = "Checkpoint" And B.Toggled = 0 Then
                ResumeCoords(L) = R.Location
                B.Toggled = 1
                B.TextureNum = B.TextureNumOn
                PlaySound(CPtSound)
            End If
            If B.Winning Then
                ' Winning is cleared before TBProcess, so the goal is processed once.
                B.Winning = False
                TBProcess()
            End If
        Next
        If OnWall <> 0 And VerticalForce > 0 Then VerticalForce *= WallJumpFactor
        ' DLocation is Location minus Offset, the inverse of what the demo playback sets.
        R.DLocation = R.Location - R.Offset
        ' The Deathline test runs last. A deadly block has already left the method, so Die is not
        ' reached twice from there.
        If R.Top > Deathline(L) Then Die()
    End Sub

    ''' <summary>
    ''' Switches a block once: its on picture, its tied blocks hidden (or shown, for negative ties),
    ''' its points to the rabbit, and the locks and blue jay blocks checked again.
    ''' </summary>
    Private Sub Switch(ByVal k As Integer)
        Dim B As Block = Blocks(CurrentLevel)(k)
        B.TextureNum = B.TextureNumOn
        B.Toggled = 1
        B.Toggle = 0
        For t As Integer = 0 To B.TiedToLength - 1
            ' Math.Abs lets negative ties pass the bound check, and the signed value is handed to
            ' VisFalse.
            If Math.Abs(B.TiedTo(t)) < MaxBlock(CurrentLevel) Then VisFalse(CurrentLevel, B.TiedTo(t))
        Next
        PlaySound(ToggleSound)
        RabbitBETA.Points += B.Points
        B.Points = 0
        ' Locks are checked after Toggled and Points change, so they see this switch as already
        ' on.
        CheckLocks()
        CheckeLocks()
        If B.Material = "BJB" Then CheckBlueJayBlocks()
    End Sub
#End Region
End Class
