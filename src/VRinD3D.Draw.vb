Partial Public Class VRinD3D
    Inherits System.Windows.Forms.Form

#Region "Draw"
    ''' <summary>
    ''' Opens the frame and draws the current level as the camera (ViewWindow) sees it, back to
    ''' front: the parallax background, the background gradients, the blocks, the rabbit, the
    ''' fluid, the foreground gradients, the status display and a running cutscene's message. The
    ''' caller may add overlays, and UpdateImage closes the frame.
    ''' </summary>
    Private Sub Draw()
        Dim L As Integer = CurrentLevel
        _D3DEngine.BeginRender()
        For i As Integer = 0 To LayerBoundary(L)
            Dim B As Block = Blocks(L)(i)
            If B.Visible Then _D3DEngine.DrawSprite(Sprites(B.TextureNum), B.DLeft - ViewWindow.X * B.ScrollFactor, B.DTop - ViewWindow.Y * B.ScrollFactor, B.DWidth, B.DHeight)
        Next
        DrawGradients(0)
        For i As Integer = StartingBlock(L) To MaxBlock(L) - 1
            Dim B As Block = Blocks(L)(i)
            If B.Visible Then _D3DEngine.DrawSprite(Sprites(B.TextureNum), B.DLeft - ViewWindow.X, B.DTop - ViewWindow.Y, B.DWidth, B.DHeight)
        Next
        ' RabbitPos is where the camera puts the rabbit's inner box; the sprite is its drawing box.
        If Not HurtInv Or HurtIter Mod 2 = 0 Then
            Sprites(RabbitBETA.TextureNum).SetRect(RabbitBETA.SrcX, RabbitBETA.SrcY, RabbitBETA.SrcW, RabbitBETA.SrcH)
            _D3DEngine.DrawSprite(Sprites(RabbitBETA.TextureNum), RabbitPos.X - (RabbitBETA.Left - RabbitBETA.DLeft), RabbitPos.Y - (RabbitBETA.Top - RabbitBETA.DTop), RabbitBETA.DWidth, RabbitBETA.DHeight)
        End If
        If FluidType(L) > 0 Then
            Dim FluidTop As Integer = Math.Max(FluidLine(L) - ViewWindow.Y, 0)
            If FluidTop < My.Settings.ResY Then _D3DEngine.DrawSprite(Sprites(GetColor({"Water", "Lava", "Acid"}(FluidType(L) - 1))), 0, FluidTop, My.Settings.ResX, My.Settings.ResY - FluidTop)
        End If
        DrawGradients(1)
        DrawStatus()
        DrawCutscene()
    End Sub

    ''' <summary>
    ''' Stretches each gradient's sprite over its rectangle, moved by its scroll factors.
    ''' </summary>
    Private Sub DrawGradients(ByVal Foreground As Integer)
        For g As Integer = 0 To MaxGradient(CurrentLevel) - 1
            Dim G0 As Gradient = Gradients(CurrentLevel)(g)
            If G0.Foreground = Foreground Then _D3DEngine.DrawSprite(Sprites(G0.TextureVal), G0.xFrom - ViewWindow.X * G0.ScrollFactorX, G0.yFrom - ViewWindow.Y * G0.ScrollFactorY, G0.xTo - G0.xFrom, G0.yTo - G0.yFrom)
        Next
    End Sub

    ''' <summary>
    ''' The life bar always; the oxygen bar below full; the boiling or freezing bar away from 0; a
    ''' caution sign as oxygen, heat or cold nears harm; the item; the timer; and a waiting message.
    ''' </summary>
    Private Sub DrawStatus()
        DrawBar(6, 20, "Red", RabbitBETA.Health / RabbitBETA.HealthMax)
        If RabbitBETA.Oxygen < 100 Then DrawBar(11, 56, "Blue", RabbitBETA.Oxygen / 100)
        If RabbitBETA.Temperature > 0 Then DrawBar(12, 92, "Boiling", RabbitBETA.Temperature / 100)
        If RabbitBETA.Temperature < 0 Then DrawBar(13, 92, "Freezing", -RabbitBETA.Temperature / 100)
        Dim Caution As Integer = 0
        If RabbitBETA.Oxygen < 25 Then Caution = 8
        If RabbitBETA.Temperature > 75 Then Caution = 9
        If RabbitBETA.Temperature < -75 Then Caution = 10
        If Caution > 0 Then _D3DEngine.DrawSprite(Sprites(Caution), My.Settings.ResX / 2 - 32, 20, 64, 64)
        DrawItem()
        If TimerVis Then
            Dim Time As String = GetTimerVal()
            For c As Integer = 0 To Time.Length - 1
                _D3DEngine.DrawSprite(Sprites(ChooseCharacter(Time.Substring(c, 1))), My.Settings.ResX - 20 - (Time.Length - c) * 16, 80, 16, 32)
            Next
        End If
        If NeedsKey = 1 Then ShowMessage(CurrentMsg)
    End Sub

    ''' <summary>
    ''' A 256 x 32 bar base with its inside filled in the colour for the given share (0 to 1).
    ''' </summary>
    Private Sub DrawBar(ByVal Base As Integer, ByVal Top As Integer, ByVal Fill As String, ByVal Share As Decimal)
        _D3DEngine.DrawSprite(Sprites(Base), 20, Top, 256, 32)
        _D3DEngine.DrawSprite(Sprites(GetColor(Fill)), 24, Top + 4, 248 * Math.Max(0, Math.Min(1, Share)), 24)
    End Sub
#End Region
End Class
