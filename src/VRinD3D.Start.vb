Imports Microsoft.DirectX.AudioVideoPlayback

Partial Public Class VRinD3D
    Inherits System.Windows.Forms.Form

#Region "Start"
    ''' <summary>
    ''' Makes the rabbit, the renderer on this form and the sounds, then starts the title demo and
    ''' the game loop, which runs until the form is hidden.
    ''' </summary>
    Private Sub VRinD3D_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        RabbitBETA = New Character
        _D3DEngine = New VRD3DEngine(Me, My.Settings.Windowed, My.Settings.ResX, My.Settings.ResY)
        ' As in Init, sounds that cannot be opened turn the sound off.
        Try
            ScratchSound = New Audio(LookUpAudio(0))
            StompGSound = New Audio(LookUpAudio(1))
            TalkSound = New Audio(LookUpAudio(2))
            MenuMusic = New Audio(LookUpAudio(3))
            StompBSound = New Audio(LookUpAudio(4))
            BounceSound = New Audio(LookUpAudio(5))
            DieSound = New Audio(LookUpAudio(6))
            CPtSound = New Audio(LookUpAudio(7))
            TeleportSound = New Audio(LookUpAudio(8))
            ToggleSound = New Audio(LookUpAudio(9))
            JumpSound = New Audio(LookUpAudio(10))
            TimerSound = New Audio(LookUpAudio(11))
            LaptopLockSound = New Audio(LookUpAudio(12))
            JaySound = New Audio(LookUpAudio(14))
            DoorSound = New Audio(LookUpAudio(15))
            LocksGoneSound = New Audio(LookUpAudio(16))
            CoinSound = New Audio(LookUpAudio(17))
            LoseLifeSound = New Audio(LookUpAudio(18))
            CollectSound = New Audio(LookUpAudio(19))
            HurtThemSound = New Audio(LookUpAudio(20))
            HitThemSound = New Audio(LookUpAudio(22))
            SplashSound = New Audio(LookUpAudio(24))
            SwimSound = New Audio(LookUpAudio(25))
            MagnetSound = New Audio(LookUpAudio(26))
            HurtSound = New Audio(LookUpAudio(27))
            WJumpSound = New Audio(LookUpAudio(28))
            LavaHitSound = New Audio(LookUpAudio(29))
            HeatSound = New Audio(LookUpAudio(30))
            TempHurtSound = New Audio(LookUpAudio(31))
            BreathSound = New Audio(LookUpAudio(32))
        Catch ex As Exception
            My.Settings.Music = 0
        End Try
        Init(0)
        ' The loop starts once the form is on screen, which is only after Load returns.
        BeginInvoke(New MethodInvoker(AddressOf GameLoop))
    End Sub

    ''' <summary>
    ''' Sizes the window for ResX x ResY (windowed: that client size, centred; full screen:
    ''' borderless over the screen) and hands the size and mode to the renderer and the camera.
    ''' </summary>
    Private Sub ResetRes()
        If Windowd Then
            FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
            ClientSize = New Size(ResX, ResY)
            CenterToScreen()
        Else
            FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
            Bounds = Screen.PrimaryScreen.Bounds
        End If
        _D3DEngine.SetSize(ResX, ResY)
        _D3DEngine.SetWindowed(Windowd)
        ScreenWindow = New Point(ResX, ResY)
        CResX = My.Settings.CustomResX
        CResY = My.Settings.CustomResY
    End Sub
#End Region
End Class
