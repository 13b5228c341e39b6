' Puts the game into and out of its paused, menu and cutscene states, and draws on-screen text one
' character sprite at a time. Each pause-style method does the same things in order. If music is
' on and the level's precipitation value isn't -999, it pauses the background music and saves its
' position. It then sets OnMenu and MenuSelection to pick a menu, sets Paused to 1, turns physics
' off and starts PauseTimer. PauseBack reverses this, and the cutscene methods toggle physics and
' AutoUpdate and redraw the frame through DisplayMessage.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports Microsoft.DirectX
Imports Microsoft.DirectX.Direct3D
Imports Microsoft.DirectX.DirectInput
Imports System.Drawing.Imaging
Imports System.Drawing.Text
Imports Microsoft.DirectX.AudioVideoPlayback

Partial Public Class VRinD3D
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Right-aligns "Item: " plus RabbitBETA.CheckItem so the text ends 20 px from the right edge.
    ''' For "Item: A" (7 characters) at 1920x1080, the first glyph lands at x = 1920 - 20 - 140 =
    ''' 1760 and y = 1080/30 + 40 = 76.
    ''' </summary>
    Private Sub DrawItem()
        ' i is an Object, so Length and Substring are resolved late-bound, which Option Strict Off
        ' permits.
        Dim i As Object, Inc As Integer
        i = "Item: " & RabbitBETA.CheckItem
        For Inc = 0 To i.Length - 1
            ' Or picks the compact layout (16 px spacing, fixed y of 40) when either dimension is
            ' small, for example 1280x600.
            If My.Settings.ResY < 601 Or My.Settings.ResX < 1025 Then
                Me._D3DEngine.DrawSprite(Sprites(ChooseCharacter(i.Substring(Inc, 1))), My.Settings.ResX - 20 - i.Length * 16 + Inc * 16, 40, 16, 32)
            Else
                Me._D3DEngine.DrawSprite(Sprites(ChooseCharacter(i.Substring(Inc, 1))), My.Settings.ResX - 20 - i.Length * 20 + Inc * 20, My.Settings.ResY / 30 + 40, 16, 32)
            End If
        Next
    End Sub

    ''' <summary>
    ''' EndRender presents what Draw built, and any exception from it disposes the form.
    ''' </summary>
    Public Sub UpdateImage()
        Try
            _D3DEngine.EndRender()
        Catch ex As Exception
            Me.Dispose()
        End Try
    End Sub

    Public Sub SetEditor(ByVal Val As Integer)
        Editor = Val
    End Sub

    Private Sub DrawCharacter()
    End Sub
    ''' <summary>
    ''' CutPos restarts at 0 so playback begins at the first step, and DisplayMessage renders at
    ''' once instead of waiting for the next frame.
    ''' </summary>
    Public Sub CutsceneStart(ByVal indx As Integer)
        PhysicsEnabled = False
        AutoUpdate.Enabled = True
        CurrentCutscene = indx
        CutPos = 0
        DisplayMessage()
    End Sub
    Public Sub TempCutsceneStart()
        PhysicsEnabled = False
        AutoUpdate.Enabled = True
        ' 99999 is the marker that makes CutsceneEnd reset TempCutscene instead of an entry in
        ' Cutscenes(CurrentLevel).
        CurrentCutscene = 99999
        CutPos = 0
        DisplayMessage()
    End Sub
    Public Sub CutsceneEnd()
        PhysicsEnabled = True
        AutoUpdate.Enabled = False
        ' The index set by CutsceneStart selects the cutscene reset here, so CurrentLevel must not
        ' change while a cutscene runs.
        If CurrentCutscene <> 99999 Then
            Cutscenes(Me.CurrentLevel)(CurrentCutscene).ResetCutscene()
            CutPos = 0
        Else
            TempCutscene.ResetCutscene()
            CutPos = 0
        End If
        CurrentCutscene = -1
        ' Redraws with CurrentCutscene at -1, so the presented frame no longer shows the cutscene.
        Me.Draw()
        Me.UpdateImage()
    End Sub

    ''' <summary>
    ''' Draw must run before UpdateImage, because UpdateImage ends the render pass that Draw fills.
    ''' </summary>
    Public Sub DisplayMessage()
        Me.Draw()
        Me.UpdateImage()
    End Sub

    Public Sub RodentyPause()
        ' Levels whose precipitation is -999 skip the music handling, and Music must exceed 1 for
        ' bkgmusic to be touched.
        If My.Settings.Music > 1 And LvlPrecip(CurrentLevel) <> -999 Then
            bkgmusic.Pause()
            bkgmusicpos = bkgmusic.CurrentPosition
            Try
                ' The PlaySound result is ignored and exceptions are swallowed, so a sound failure
                ' cannot stop the pause from taking effect.
                If PlaySound(TalkSound) = -1 Then
                Else
                End If
            Catch ex As Exception

            End Try
        End If
        ' Each entry point uses its own OnMenu code: 180 here, 121 EndDemo, 10 SaveMe, 20 LoadMe,
        ' 40 GameOver, 30 JuiceMe, 122 to 124 for the mode endings, and 0, 125 or 97 in PauseMe.
        OnMenu = 180
        MenuSelection = 0
        Paused = 1
        PhysicsEnabled = False
        PauseTimer.Enabled = True
    End Sub
    Public Sub EndDemo()
        If My.Settings.Music > 1 And LvlPrecip(CurrentLevel) <> -999 Then
            bkgmusic.Pause()
            bkgmusicpos = bkgmusic.CurrentPosition
            Try
                If PlaySound(TimerSound) = -1 Then
                Else
                End If
            Catch ex As Exception

            End Try
        End If
        OnMenu = 121
        MenuSelection = 0
        Paused = 1
        PhysicsEnabled = False
        PauseTimer.Enabled = True
    End Sub
    ''' <summary>
    ''' Plays MenuMusic over the paused game; PauseBack later stops it.
    ''' </summary>
    Public Sub PauseMe()
        If My.Settings.Music > 1 And LvlPrecip(CurrentLevel) <> -999 Then
            bkgmusic.Pause()
            bkgmusicpos = bkgmusic.CurrentPosition
            Try
                If PlaySound(MenuMusic) = -1 Then

                Else

                End If
            Catch ex As Exception

            End Try
        End If
        ' A -999 level gets menu 97. Otherwise GameMode 0 or 1 gets menu 0 with the first entry
        ' selected, and higher modes get menu 125 with entry 1 selected.
        If LvlPrecip(CurrentLevel) <> -999 Then
            If Me.GameMode < 2 Then
                OnMenu = 0
                MenuSelection = 0
            Else
                OnMenu = 125
                MenuSelection = 1
            End If
        Else
            OnMenu = 97
            MenuSelection = 0
        End If
        ' Tries to set up DirectInput on each pause until it succeeds. Failure leaves JoyStick
        ' False, so the next pause tries again.
        Try
            If JoyStick = False Then
                If InitDirectInput() Then
                    JoyStick = True
                End If
            End If
        Catch ex As Exception

        End Try
        Paused = 1
        PhysicsEnabled = False
        PauseTimer.Enabled = True
    End Sub
    ''' <summary>
    ''' Differs from the generic pause only in menu code and starting selection 10, and plays no
    ''' sound.
    ''' </summary>
    Public Sub SaveMe()
        If My.Settings.Music > 1 And LvlPrecip(CurrentLevel) <> -999 Then
            bkgmusic.Pause()
            bkgmusicpos = bkgmusic.CurrentPosition
        End If
        OnMenu = 10
        MenuSelection = 10
        Paused = 1
        PhysicsEnabled = False
        PauseTimer.Enabled = True
    End Sub
    Public Sub LoadMe()
        If My.Settings.Music > 1 And LvlPrecip(CurrentLevel) <> -999 Then
            bkgmusic.Pause()
            bkgmusicpos = bkgmusic.CurrentPosition
        End If
        OnMenu = 20
        MenuSelection = 10
        Paused = 1
        PhysicsEnabled = False
        PauseTimer.Enabled = True
    End Sub
    ''' <summary>
    ''' Like SaveMe: no sound, only the menu code and selection differ.
    ''' </summary>
    Public Sub GameOver()
        If My.Settings.Music > 1 And LvlPrecip(CurrentLevel) <> -999 Then
            bkgmusic.Pause()
            bkgmusicpos = bkgmusic.CurrentPosition
        End If
        OnMenu = 40
        MenuSelection = 0
        Paused = 1
        PhysicsEnabled = False
        PauseTimer.Enabled = True
    End Sub
    Public Sub JuiceMe()
        If My.Settings.Music > 1 And LvlPrecip(CurrentLevel) <> -999 Then
            bkgmusic.Pause()
            bkgmusicpos = bkgmusic.CurrentPosition
        End If
        OnMenu = 30
        MenuSelection = 0
        Paused = 1
        PhysicsEnabled = False
        PauseTimer.Enabled = True
    End Sub
    Public Sub TimeTrialEnd()
        If My.Settings.Music > 1 And LvlPrecip(CurrentLevel) <> -999 Then
            bkgmusic.Pause()
            bkgmusicpos = bkgmusic.CurrentPosition
        End If
        OnMenu = 122
        MenuSelection = 0
        Paused = 1
        PhysicsEnabled = False
        PauseTimer.Enabled = True
    End Sub
    Public Sub GameModeEnd()
        If My.Settings.Music > 1 And LvlPrecip(CurrentLevel) <> -999 Then
            bkgmusic.Pause()
            bkgmusicpos = bkgmusic.CurrentPosition
        End If
        OnMenu = 123
        MenuSelection = 0
        Paused = 1
        PhysicsEnabled = False
        PauseTimer.Enabled = True
    End Sub
    Public Sub GameOHPEnd()
        If My.Settings.Music > 1 And LvlPrecip(CurrentLevel) <> -999 Then
            bkgmusic.Pause()
            bkgmusicpos = bkgmusic.CurrentPosition
        End If
        OnMenu = 124
        MenuSelection = 0
        Paused = 1
        PhysicsEnabled = False
        PauseTimer.Enabled = True
    End Sub


    ''' <summary>
    ''' Stops MenuMusic whichever pause method was used, then restarts bkgmusic from the position
    ''' saved when pausing.
    ''' </summary>
    Public Sub PauseBack()
        If My.Settings.Music > 1 And LvlPrecip(CurrentLevel) <> -999 Then

            If StopSound(MenuMusic) = -1 Then

            Else

            End If
            If bkgmusic Is Nothing Then
                ' With no player object, Music drops to 0, which disables every music branch here,
                ' since they all require Music > 1.
                My.Settings.Music = 0

            Else
                bkgmusic.CurrentPosition = bkgmusicpos
                bkgmusic.Play()
            End If
        End If
        Paused = 0
        PhysicsEnabled = True
        PauseTimer.Enabled = False
    End Sub
    ''' <summary>
    ''' Falls back to full screen at the monitor's current size with resolution index 13. Settings
    ''' are saved so the next start uses it.
    ''' </summary>
    Private Sub UndoBadDX()
        My.Settings.Resolution = 13
        Rezo = 13
        My.Settings.ResX = My.Computer.Screen.Bounds.Width
        My.Settings.ResY = My.Computer.Screen.Bounds.Height
        ResX = My.Settings.ResX
        ResY = My.Settings.ResY
        My.Settings.Windowed = False
        My.Settings.Save()
    End Sub
    ''' <summary>
    ''' Reopens the level's track, rewinds it to 0 and plays it again, so the music loops. Any
    ''' exception sets Music to 0, turning music off from then on.
    ''' </summary>
    Private Sub EndSong(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            If My.Settings.Music > 1 Then
                If bkgmusic Is Nothing Then
                Else
                    If bkgmusic.Disposed = False Then
                        bkgmusic.Stop()
                        bkgmusic.Open(LookUpMusic(LvlMusic(CurrentLevel)), True)
                        bkgmusic.CurrentPosition = 0
                        BkgMusicPLay()
                    End If
                End If
            End If
        Catch ex As Exception
            My.Settings.Music = 0
        End Try
    End Sub

    Private Sub ShowMessage(ByVal MsgToSend As String)
        Dim StartX As Integer = 20
        Dim CurrentCut As Integer, StartCut As Integer, LeftSpace As Integer
        Dim CutMsg As String, MsgToSend2 As String
        Dim OffsetX As Integer, LastSpace As Integer
        Dim OffsetY As Integer, Inc As Integer
        Dim MsgLines As Integer, OffsetYGraphic As Decimal

        ' Below 800 px height the banner sits lower. Its bottom edge is ResY * OffsetYGraphic, for
        ' example 0.35 * 720 = 252, with the top at 72.
        If My.Settings.ResY < 800 Then
            OffsetYGraphic = 0.35
        Else
            OffsetYGraphic = 0.05
        End If
        Me._D3DEngine.DrawSprite(Sprites(GetColor("BlueJay")), 0, My.Settings.ResY * (OffsetYGraphic - 0.25), My.Settings.ResX, My.Settings.ResY * 0.25)
        ' The icon is centred on the banner's middle: 720 * (0.35 - 0.125) - 21 = 141.
        Me._D3DEngine.DrawSprite(Sprites(16), StartX + 0, My.Settings.ResY * (OffsetYGraphic - 0.125) - 21, 42, 42)
        MsgToSend2 = ""

        CurrentCut = 0
        LastSpace = 0
        StartCut = 0
        ' Characters per line at 20 px each after a 110 px margin. For ResX 1280, 1170 / 20 =
        ' 58.5, which rounds to 58 on assignment to Integer.
        LeftSpace = (My.Settings.ResX - 110) / 20
        OffsetY = 0
        MsgLines = 1


        ' Wraps the text while the rest is longer than one line, breaking at the window's last
        ' space or cutting hard at LeftSpace if none exists. A space used as a break is skipped.
        ' With LeftSpace 10, "hello world again" becomes "hello|world|again", and MsgLines is 3.
        While CurrentCut + LeftSpace < MsgToSend.Length

            CutMsg = MsgToSend.Substring(CurrentCut, LeftSpace)
            LastSpace = CutMsg.LastIndexOf(" ")
            If LastSpace = -1 Then
                LastSpace = LeftSpace
            End If
            CurrentCut = CurrentCut + LastSpace + If(LastSpace = LeftSpace, 0, 1)
            ' "|" marks a line break for the drawing loop below, so a "|" in the message itself
            ' also breaks the line.
            MsgToSend2 = MsgToSend2 & CutMsg.Substring(0, LastSpace) & "|"
            MsgLines = MsgLines + 1
            StartCut = StartCut + 1

        End While
        CutMsg = MsgToSend.Substring(CurrentCut, MsgToSend.Length - CurrentCut)
        MsgToSend2 = MsgToSend2 & CutMsg
        OffsetX = 0
        If MsgLines = 1 Then
            ' A single line is centred: half its width is Length * 10 at 20 px per character.
            StartX = (My.Settings.ResX / 2) - (MsgToSend2.Length * 10)
        Else
            StartX = 60
        End If

        ' OffsetX rises before drawing, so the first glyph sits 20 px right of StartX. Lines are
        ' 40 px apart and shifted up by MsgLines * 20 to centre the block. At ResY 720, three
        ' lines start at y = 162 - 60 = 102, 142 and 182.
        For Inc = 0 To MsgToSend2.Length - 1
            If MsgToSend2.Substring(Inc, 1) = "|" Then
                OffsetY = OffsetY + 1
                OffsetX = 0
            Else
                OffsetX = OffsetX + 1
                Me._D3DEngine.DrawSprite(Sprites(ChooseCharacter(MsgToSend2.Substring(Inc, 1))), StartX + OffsetX * 20, My.Settings.ResY * (OffsetYGraphic - 0.125) - (MsgLines * 20) + (OffsetY * 40), 16, 32)
            End If
        Next
    End Sub
End Class
