' Runs the player death animation, positions the camera each frame, redraws the pause screen, and
' saves or loads game state either in numbered slots kept in My.Settings or through file dialogs.
' The death timer counts ticks: it takes away a life at the midpoint and calls DieBack at the end.
' AdjustCamera turns the player's world position into ViewWindow, the world offset of the screen,
' and RabbitPos, the player's on-screen position, keeping the view inside the level bounds.
' LoadStringFrom first resets level data through LoadGamePlay or LoadFile, then reads a fixed
' sequence of lines. Each field's position in that sequence is the format, so readers and writers
' must agree on the order.
#Region "Options"
Option Strict On
Option Explicit On
Option Infer Off
#End Region

#Region "Imports"
Imports Microsoft.DirectX
Imports Microsoft.DirectX.Direct3D
Imports System
Imports System.Threading
Imports System.Drawing
Imports System.Runtime.InteropServices
Imports Microsoft.DirectX.DirectInput
Imports Microsoft.DirectX.AudioVideoPlayback
Imports System.Windows.Forms
#End Region

Partial Public Class VRinD3D
    Inherits System.Windows.Forms.Form

#Region "SpinEffect Events"

    'For when player dies, gives a nice little spin and fade to black
    Private Sub SpinEffect_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DieTimer.Tick
        'If DieCounter is == 75 or == 150, then do stuff (see below)
        DieCounter += 1

        'Draws the die animation
        DrawDie()
        'draw the screne
        UpdateImage()

        'In the middle, when the screen is black, player loses a life and restarts
        If DieCounter = 75 Then
            'Lose a life...
            RabbitBETA.Lives -= 1S
            'Regain health
            RabbitBETA.Health = RabbitBETA.HealthMax
            'Play the Lose Life Sounds
            If PlaySound(LoseLifeSound) Then

            Else

            End If

        End If

        ' DieCounter goes up by one per DieTimer tick, so this runs on the 150th tick, 75 ticks
        ' after the life was taken away at the midpoint.
        If DieCounter = 150 Then
            ' DieBack runs before the timer is disabled, so the last animation frame has already
            ' been drawn on this same tick.
            DieBack()

            'Disable the timer
            DieTimer.Enabled = False
        End If

    End Sub

#End Region

#Region "AdjustCamera"

    'Alters ViewWindow, RabbitPos and TooWide
    Private Sub AdjustCamera()
        'Camera displacement
        If RightBound(CurrentLevel) - LeftBound(CurrentLevel) < My.Settings.ResX Then
            ' The level is narrower than the screen, so it is centred with equal margins on each
            ' side. For example, with LeftBound 100, RightBound 700, ResX 1024 and no shake, the
            ' margin is (1024-600)/2 = 162, so ViewWindow.X = 100-162+20 = -42.
            ViewWindow.X = CInt(LeftBound(CurrentLevel) - ((My.Settings.ResX - (RightBound(CurrentLevel) - LeftBound(CurrentLevel))) / 2) + ShakeAmount + 20)
            ' RabbitPos.X is the inverse of the ViewWindow offset above. With the same numbers it
            ' becomes Left-100+162-20, which is Left+42, so the shake moves the view and the
            ' player's screen position in opposite directions.
            RabbitPos.X = CInt(RabbitBETA.Left - LeftBound(CurrentLevel) + ((My.Settings.ResX - (RightBound(CurrentLevel) - LeftBound(CurrentLevel))) / 2) - (ShakeAmount) - (20))
            ' TooWide is set in both branches, so later code can rely on it matching the current
            ' level and resolution after every call.
            TooWide = True
        Else
            TooWide = False
            ' The player is within half a screen plus 20 of the left bound, so the view is pinned
            ' to the left edge instead of following the player.
            If RabbitBETA.X <= LeftBound(CurrentLevel) + (ScreenWindow.X / 2) + 20 Then
                ViewWindow.X = LeftBound(CurrentLevel) + (ShakeAmount) + 20
                ' With the view pinned, the player's screen X is its distance from the pinned left
                ' edge, less the shake and the 20 margin.
                RabbitPos.X = CInt(RabbitBETA.Left - LeftBound(CurrentLevel) - ShakeAmount - 20)
            ElseIf RabbitBETA.X >= RightBound(CurrentLevel) - (ScreenWindow.X / 2) - 20 Then
                ' The same clamp is applied at the right edge: the view's right side is held 20
                ' inside RightBound.
                ViewWindow.X = RightBound(CurrentLevel) - ScreenWindow.X + (ShakeAmount) - 20
                ' RabbitPos.X counts back from the screen width by the player's distance to
                ' RightBound, so the player moves toward the right of the screen as it nears the
                ' edge.
                RabbitPos.X = ScreenWindow.X - (RightBound(CurrentLevel) - RabbitBETA.Location.X) - (ShakeAmount) + 20

            Else

                ' Between the two edges the view follows the player, keeping it horizontally
                ' centred.
                ViewWindow.X = CInt(RabbitBETA.Location.X - (ScreenWindow.X / 2) + (ShakeAmount))
                ' The player sits at half the screen width, shifted against the shake.
                RabbitPos.X = (CInt((ScreenWindow.X / 2) - (ShakeAmount)))

            End If
        End If

        'Let's do the Y of ViewWindow - displacement
        If CamVert(CurrentLevel) = 1 Then
            ' With vertical camera movement on (CamVert = 1), the view is clamped once the player
            ' comes within half a screen plus 20 of Baseline.
            If RabbitBETA.Y >= Baseline(CurrentLevel) - (ScreenWindow.Y / 2) - 20 Then
                ' The bottom of the view is pinned 20 above Baseline when the player is near the
                ' floor.
                ViewWindow.Y = Baseline(CurrentLevel) - (ScreenWindow.Y) + (ShakeAmount) - 20
                RabbitPos.Y = RabbitBETA.Location.Y - ViewWindow.Y - (ShakeAmount)

            Else

                ' This reads RabbitPos.Y before the next line resets it, so the vertical offset
                ' uses the screen position from the previous frame.
                ViewWindow.Y = CInt(RabbitBETA.Location.Y - RabbitPos.Y + (ShakeAmount))
                RabbitPos.Y = CInt((ScreenWindow.Y / 2) - (ShakeAmount))
            End If
        Else

            ' Without vertical camera movement, the view's bottom is fixed at Baseline and only
            ' the shake moves it.
            ViewWindow.Y = Baseline(CurrentLevel) - (ScreenWindow.Y) + (ShakeAmount)
            ' The player's screen Y is its world Y relative to the fixed view.
            RabbitPos.Y = RabbitBETA.Location.Y - ViewWindow.Y - (ShakeAmount)

        End If
    End Sub

#End Region

#Region "ReDraw"

    Private Sub Seconds_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Seconds.Tick

    End Sub

    ''' <summary>
    ''' While paused, this timer keeps the scene, the pause overlay and the menu drawn in that
    ''' order, reading the joystick first when it is enabled.
    ''' </summary>
    Private Sub PauseTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PauseTimer.Tick

        'Account for frame rate
        IterS += 1
        ' IterS alternates between 0 and 1 on each tick.
        IterS = IterS Mod 2

        ' Any exception from input or drawing is caught and ignored, so the timer keeps firing on
        ' later ticks.
        Try
            'JoyStick enabled
            If JoyStick Then
                GetData()
            End If
            Draw()

            DrawPause()

            DrawMenu()

            UpdateImage()
        Catch ex As Exception
        End Try

    End Sub

#End Region

#Region "Save and Load"

    ''' <summary>
    ''' Slots 1 to 10 map to My.Settings.File1 through File10, and any failing read returns False at
    ''' once. A slot outside 1 to 10 skips the Select, and the background, redraw and wall steps
    ''' below still run with True returned.
    ''' </summary>
    Private Function LoadGameFrom(ByVal Slot As Byte) As Boolean

        Select Case Slot

            'Loads scenario from Load Slot 1
            Case 1
                If LoadStringFrom(My.Settings.File1) = False Then Return False

                'Loads scenario from Load Slot 2
            Case 2
                If LoadStringFrom(My.Settings.File2) = False Then Return False

                'Loads scenario from Load Slot 3
            Case 3
                If LoadStringFrom(My.Settings.File3) = False Then Return False

                'Loads scenario from Load Slot 4
            Case 4
                If LoadStringFrom(My.Settings.File4) = False Then Return False

                'Loads scenario from Load Slot 5
            Case 5
                If LoadStringFrom(My.Settings.File5) = False Then Return False

                'Loads scenario from Load Slot 6
            Case 6
                If LoadStringFrom(My.Settings.File6) = False Then Return False

                'Loads scenario from Load Slot 7
            Case 7
                If LoadStringFrom(My.Settings.File7) = False Then Return False

                'Loads scenario from Load Slot 8
            Case 8
                If LoadStringFrom(My.Settings.File8) = False Then Return False

                'Loads scenario from Load Slot 9
            Case 9
                If LoadStringFrom(My.Settings.File9) = False Then Return False

                'Loads scenario from Load Slot 10
            Case 10
                If LoadStringFrom(My.Settings.File10) = False Then Return False

        End Select

        ' The background Y is adjusted from a fixed 768 to the configured vertical resolution once
        ' the state has been applied.
        FixBkgY(768, My.Settings.ResY)

        UpdateImage()

        ' FlattenWalls runs after the redraw on every path that reaches it.
        FlattenWalls()
        'Return true because the loading was a success

        Return True

    End Function

    ''' <summary>
    ''' Saves the current state into slots 1 to 10. On success, the slot's label in My.Settings
    ''' becomes, for example, "LevelName - 00001234, x3" for 1234 points and 3 lives.
    ''' </summary>
    Private Function SaveGameTo(ByVal Slot As Byte) As Boolean

        Select Case Slot

            'Saves scenario to Save Slot 1
            Case 1
                ' SaveSlot receives the serialized state and the slot number. The label is only
                ' changed when SaveSlot reports success, so a failed save leaves the old label in
                ' place.
                If SaveSlot(SaveString(), 1) Then
                    ' The {0:d8} format zero-pads points to eight digits, so 1234 becomes
                    ' 00001234.
                    My.Settings.Save1 = LvlName(CurrentLevel) & " - " & String.Format("{0:d8}", RabbitBETA.Points) & ", x" & CStr(RabbitBETA.Lives)
                Else
                    Return False
                End If

                'Saves scenario to Save Slot 2
            Case 2
                If SaveSlot(SaveString(), 2) Then
                    My.Settings.Save2 = LvlName(CurrentLevel) & " - " & String.Format("{0:d8}", RabbitBETA.Points) & ", x" & CStr(RabbitBETA.Lives)
                Else
                    Return False
                End If

                'Saves scenario to Save Slot 3
            Case 3
                If SaveSlot(SaveString(), 3) Then
                    My.Settings.Save3 = LvlName(CurrentLevel) & " - " & String.Format("{0:d8}", RabbitBETA.Points) & ", x" & CStr(RabbitBETA.Lives)
                Else
                    Return False
                End If

                'Saves scenario to Save Slot 4
            Case 4
                If SaveSlot(SaveString(), 4) Then
                    My.Settings.Save4 = LvlName(CurrentLevel) & " - " & String.Format("{0:d8}", RabbitBETA.Points) & ", x" & CStr(RabbitBETA.Lives)
                Else
                    Return False
                End If

                'Saves scenario to Save Slot 5
            Case 5
                If SaveSlot(SaveString(), 5) Then
                    My.Settings.Save5 = LvlName(CurrentLevel) & " - " & String.Format("{0:d8}", RabbitBETA.Points) & ", x" & CStr(RabbitBETA.Lives)
                Else
                    Return False
                End If

                'Saves scenario to Save Slot 6
            Case 6
                If SaveSlot(SaveString(), 6) Then
                    My.Settings.Save6 = LvlName(CurrentLevel) & " - " & String.Format("{0:d8}", RabbitBETA.Points) & ", x" & CStr(RabbitBETA.Lives)
                Else
                    Return False
                End If

                'Saves scenario to Save Slot 7
            Case 7
                If SaveSlot(SaveString(), 7) Then
                    My.Settings.Save7 = LvlName(CurrentLevel) & " - " & String.Format("{0:d8}", RabbitBETA.Points) & ", x" & CStr(RabbitBETA.Lives)
                Else
                    Return False
                End If

                'Saves scenario to Save Slot 8
            Case 8
                If SaveSlot(SaveString(), 8) Then
                    My.Settings.Save8 = LvlName(CurrentLevel) & " - " & String.Format("{0:d8}", RabbitBETA.Points) & ", x" & CStr(RabbitBETA.Lives)
                Else
                    Return False
                End If

                'Saves scenario to Save Slot 9
            Case 9
                If SaveSlot(SaveString(), 9) Then
                    My.Settings.Save9 = LvlName(CurrentLevel) & " - " & String.Format("{0:d8}", RabbitBETA.Points) & ", x" & CStr(RabbitBETA.Lives)
                Else
                    Return False
                End If

                'Saves scenario to Save Slot 10
            Case 10
                If SaveSlot(SaveString(), 10) Then
                    My.Settings.Save10 = LvlName(CurrentLevel) & " - " & String.Format("{0:d8}", RabbitBETA.Points) & ", x" & CStr(RabbitBETA.Lives)
                Else
                    Return False
                End If

        End Select
        ' Settings are persisted after any successful case. A slot outside 1 to 10 also reaches
        ' this line and returns True without saving anything.
        My.Settings.Save()
        Return True
    End Function

    ''' <summary>
    ''' Shows the save file dialog while the game is held still, then reports the result through
    ''' CurrentMsg.
    ''' </summary>
    Private Sub SaveDialogVR()
        ' saving stays at 1 for the whole modal dialog and is set back to 0 only at the end.
        saving = 1
        ' Clearing Pressed drops keys held when the dialog opened, so no stale movement continues
        ' after it closes.
        Pressed.Clear()
        ' Physics is paused while the modal dialog is open and is turned back on whichever branch
        ' is taken.
        PhysicsEnabled = False

        ' Set SaveFileDialog Title
        sfDialog.Title = "Vicious Rabbit - Save Pod"

        ' Set The default Filter
        sfDialog.Filter = "VR Save file (*.vrs)|*.vrs|All files (*.*)|*.*"

        ' Set Initial filter index
        sfDialog.FilterIndex = 0

        ' Restores Directory when Dialog is closed
        sfDialog.RestoreDirectory = True

        If sfDialog.ShowDialog(Me) = DialogResult.OK Then

            ' SaveGame receives the chosen full path, and the result decides which message is
            ' shown.
            If SaveGame(CStr(sfDialog.FileName)) = True Then

                CurrentMsg = CStr(sfDialog.FileName) & " was successfully saved."
                ' Every branch sets NeedsKey to 1, so each outcome message waits for a key press.
                NeedsKey = 1
            Else
                CurrentMsg = "Save Game failed.  Make sure the volume is not write-protected or read-only and that you have enough space to save the file."
                NeedsKey = 1
            End If
        Else
            CurrentMsg = "Save Game cancelled"
            NeedsKey = 1
        End If

        PhysicsEnabled = True
        saving = 0
    End Sub

    ''' <summary>
    ''' Mirrors SaveDialogVR but uses the open dialog and LoadGame, with the same saving, Pressed
    ''' and PhysicsEnabled handling around the modal call.
    ''' </summary>
    Public Sub LoadDialogVR()
        saving = 1
        Pressed.Clear()
        PhysicsEnabled = False

        ' Set OpenFileDialog Title
        lfDialog.Title = "Vicious Rabbit - Load Pod"

        ' Set The default Filter
        lfDialog.Filter = "VR Save file (*.vrs)|*.vrs|All files (*.*)|*.*"

        ' Set Initial filter index
        lfDialog.FilterIndex = 0

        ' Restores Directory when Dialog is closed
        lfDialog.RestoreDirectory = True


        If lfDialog.ShowDialog(Me) = DialogResult.OK Then

            ' Textures are only reloaded after a successful load, because CurrentLevel may then
            ' point at a different level.
            If LoadGame(CStr(lfDialog.FileName)) = True Then

                CurrentMsg = CStr(lfDialog.FileName) & " was successfully loaded"
                NeedsKey = 1

                'Load all the textures again, for the new level
                LoadLevelTextures(CShort(CurrentLevel))
            Else
                CurrentMsg = "Load failed.  Make sure that you loaded an actual VR save file that has not been modified externally."
                NeedsKey = 1
            End If
        Else

            CurrentMsg = "Load game was cancelled"
            NeedsKey = 1
        End If

        PhysicsEnabled = True
        saving = 0
    End Sub

    ''' <summary>
    ''' FN is wrapped in a StringReader, so the argument is the save text itself, not a file path.
    ''' Each ReadLine takes the next field in a fixed order.
    ''' </summary>
    Public Function LoadStringFrom(ByVal FN As String) As Boolean

        Dim j As Integer
        Dim r As Integer
        Dim bnum As Integer
        Dim i As Integer
        Dim t As Integer
        Dim Version As String
        Dim timev As String
        Dim siz As Integer
        Dim temp As Integer
        Dim locati As Integer

        ' Level data is rebuilt first: gameplay data when Editor is 0, "justrun.vrg" when it is 1,
        ' or CurrentFile when it is 2, so the saved changes below apply on top of a fresh level.
        If Editor = 0 Then
            LoadGamePlay()
        ElseIf Editor = 1 Then
            LoadFile("justrun.vrg")
        ElseIf Editor = 2 Then
            LoadFile(CurrentFile)
        End If

        Try
            StryngReader = New System.IO.StringReader(FN)

            ' The first and third lines are read and thrown away. Only the second line, the
            ' version, is kept.
            StryngReader.ReadLine()

            Version = StryngReader.ReadLine

            StryngReader.ReadLine()

            ' siz is the highest level index, and each per-level section below loops 0 to siz
            ' inclusive, so there are siz+1 entries.
            siz = CInt(StryngReader.ReadLine) 'max block


            For j = 0 To siz 'for each level
                t = CInt(StryngReader.ReadLine) 'number of invis blocks to follow


                ' Every block in the level's range is made visible first, so only the indices
                ' listed in the save end up invisible.
                For i = (StartingBlock(j)) To (MaxBlock(j) - 1)
                    'set all visible to true, the invisible ones are disabled in the loop below
                    Blocks(j)(i).Visible = True

                Next

                If t > 0 Then

                    For i = 0 To (t - 1)
                        bnum = CInt(StryngReader.ReadLine)
                        Blocks(j)(bnum).Visible = False
                    Next

                End If
            Next

            For j = 0 To siz 'for each level
                ' Each entry is three lines: block index, Toggled and Toggle.
                t = CInt(StryngReader.ReadLine) 'number of on/off and toggleable blocks

                If t > 0 Then

                    For i = 0 To (t - 1)
                        bnum = CInt(StryngReader.ReadLine)
                        Blocks(j)(bnum).Toggled = CByte(StryngReader.ReadLine)
                        Blocks(j)(bnum).Toggle = CInt(StryngReader.ReadLine)
                    Next

                End If
            Next

            For j = 0 To siz 'for each level
                t = CInt(StryngReader.ReadLine) 'number of hidden blocks to follow

                ' Hidden is cleared for every block before the listed ones are set again.
                For i = (StartingBlock(j)) To (MaxBlock(j) - 1)
                    'set all hidden to false, the hidden ones are set in the loop below
                    Blocks(j)(i).Hidden = 0

                Next

                If t > 0 Then

                    For i = 0 To (t - 1)
                        bnum = CInt(StryngReader.ReadLine)
                        Blocks(j)(bnum).Hidden = 1
                        ' Blocks restored as hidden are also made landable.
                        Blocks(j)(bnum).Landable = True
                    Next

                End If
            Next

            'Current Level Info
            CurrentLevel = CInt(StryngReader.ReadLine)

            ' Textures for the saved level are loaded before per-block textures are reassigned
            ' below.
            LoadLevelTextures(CShort(CurrentLevel))

            For j = 0 To siz 'for each level

                For i = (StartingBlock(j)) To (MaxBlock(j) - 1)

                    Select Case Blocks(j)(i).Toggle

                        Case 0 'Not visible on both sides
                            'Block.Visible doesn't have to change

                            If Blocks(j)(i).Toggled = 1 Then
                                ' For Toggle 0 blocks already toggled, both texture slots get the
                                ' on image.
                                Blocks(j)(i).TextureNum = LoadTextures(Blocks(j)(i).ImageOnRef, Blocks(j)(i).NaturalWidth, Blocks(j)(i).NaturalHeight)
                                Blocks(j)(i).TextureNumOn = LoadTextures(Blocks(j)(i).ImageOnRef, Blocks(j)(i).NaturalWidth, Blocks(j)(i).NaturalHeight)
                            End If

                        Case 2 'Visible Always

                        Case 3 'On and Off Side

                            'Block.Visible doesn't have to change

                            Blocks(j)(i).TextureNum = LoadTextures(Blocks(j)(i).ImageRef, Blocks(j)(i).NaturalWidth, Blocks(j)(i).NaturalHeight)
                            ' Both images are loaded and then swapped, so TextureNum shows
                            ' ImageOnRef and TextureNumOn keeps ImageRef.
                            Blocks(j)(i).TextureNumOn = LoadTextures(Blocks(j)(i).ImageOnRef, Blocks(j)(i).NaturalWidth, Blocks(j)(i).NaturalHeight)
                            temp = Blocks(j)(i).TextureNum
                            Blocks(j)(i).TextureNum = Blocks(j)(i).TextureNumOn
                            Blocks(j)(i).TextureNumOn = CShort(temp)

                    End Select

                Next

            Next

            locati = CInt(StryngReader.ReadLine)

            ' The stored location value is checked against CurrentLevel using the constant 828.
            ' When the check fails, NeedsKey is set and CurrentLevel is replaced with the stored
            ' value.
            If locati + CurrentLevel <> 828 Then
                NeedsKey = 1
                CurrentLevel = locati
            End If

            ' Stored coordinates carry fixed offsets. For example, a stored X of 742 gives Left
            ' 500.
            RabbitBETA.Left = CDec(CDbl(StryngReader.ReadLine) - 242)
            RabbitBETA.Top = CDec(CDbl(StryngReader.ReadLine) - 410)

            'Reset RabbitBETA.DLocation to prevent camera moves on load
            RabbitBETA.DLocation = RabbitBETA.Location - CType(RabbitBETA.Offset, System.Drawing.Size)

            'Resets velocities to 0 to prevent the player from flying at the permgate again after loading the level
            HorizontalForce = 0
            VerticalForce = 0

            ' Points is the stored value minus 316318. The next line, plus 47 and divided by 3,
            ' acts as an upper cap: if it is lower than Points, Points is set to it.
            RabbitBETA.Points = CLng((CDbl(StryngReader.ReadLine) - 316318))
            temp = CInt((CDbl(StryngReader.ReadLine) + 47) / 3)

            If temp < RabbitBETA.Points Then
                RabbitBETA.Points = temp
            End If

            t = 0

            RabbitBETA.EmptyItems()

            ' Exactly 16 item lines are always read. Item 15 is never granted inside the loop and
            ' is always granted after it, whatever its line holds.
            For j = 0 To 15

                RabbitBETA.LoseItem(j)

                If (CDbl(StryngReader.ReadLine) <> 0) And (j <> 15) Then
                    RabbitBETA.GetItem(j)
                End If
            Next

            RabbitBETA.GetItem(15)

            ' Items are rotated until the selected one reads "Nothing" or "(None)".
            Do While (RabbitBETA.CheckItem <> "Nothing") And (RabbitBETA.CheckItem <> "(None)")
                RabbitBETA.RotateItemDown()
            Loop

            ' Only version "1.16" saves include these five stat lines, so for any other version,
            ' every field from Lives onward is read from an earlier line.
            If Version = "1.16" Then
                RabbitBETA.Offense = CDec(StryngReader.ReadLine)
                RabbitBETA.Defense = CDec(StryngReader.ReadLine)
                RabbitBETA.Health = CDec(StryngReader.ReadLine)
                RabbitBETA.HealthMax = CDec(StryngReader.ReadLine)
                RabbitBETA.Collected = CShort(StryngReader.ReadLine)
            End If
            RabbitBETA.Lives = CShort((CDbl(StryngReader.ReadLine) - 10910))

            For j = 0 To siz
                ' Each harmful block entry is four lines: index, HP, Offense and Defense. All
                ' blocks in the level are first made harmless.
                t = CInt(StryngReader.ReadLine) 'number of HP blocks

                For i = (StartingBlock(j)) To (MaxBlock(j) - 1)

                    Blocks(j)(i).Harmful = False

                Next

                If (t > 0) Then

                    For i = 0 To (t - 1)
                        bnum = CInt(StryngReader.ReadLine)
                        Blocks(j)(bnum).Harmful = True
                        Blocks(j)(bnum).HP = CDec(StryngReader.ReadLine)
                        Blocks(j)(bnum).Offense = CDec(StryngReader.ReadLine)
                        Blocks(j)(bnum).Defense = CDec(StryngReader.ReadLine)
                    Next

                End If
            Next

            RabbitBETA.Juiced = CShort((CDbl(StryngReader.ReadLine) + 336))


            For j = 0 To siz
                ' Points blocks are reset to 0, then each listed entry gives an index and a stored
                ' value that has 5658 added to it.
                t = CInt(StryngReader.ReadLine) 'number of Points Blocks

                For i = (StartingBlock(j)) To (MaxBlock(j) - 1)
                    'Load Points Blocks
                    Blocks(j)(i).Points = 0

                Next

                If (t > 0) Then

                    For i = 0 To (t - 1)
                        r = CInt(StryngReader.ReadLine)
                        Blocks(j)(r).Points = CInt((CDbl(StryngReader.ReadLine) + 5658))

                    Next

                End If
            Next

            timev = StryngReader.ReadLine


            ' Unless the line is "146-412", four more lines follow: timer, check value, difficulty
            ' and RCoins.
            If timev <> "146-412" Then
                Try
                    r = CInt(Int(timev))
                    TimerVal = r - 12478


                    t = CInt(StryngReader.ReadLine)

                    ' The check value plus 44181 must equal TimerVal. If it does not, TimerVal is
                    ' forced to 21599999.
                    If t + 44181 <> TimerVal Then
                        TimerVal = 21599999
                    End If

                    t = CInt(StryngReader.ReadLine)
                    ' Difficulty is the stored value divided by 20, rounded by CByte.
                    My.Settings.Difficulty = CByte(t / 20)

                    t = CInt(StryngReader.ReadLine())
                    RabbitBETA.RCoins = CShort(t + 56)

                    ' An RCoins value above 20 is reset to 0.
                    If RabbitBETA.RCoins > 20 Then RabbitBETA.RCoins = 0S

                    ' A parse error anywhere in this block is caught here. Fields already set are
                    ' kept, and the load still goes on to return True.
                    My.Settings.Save()

                Catch ex As Exception
                End Try
            End If

            ' The reader is closed only on the success path. Any earlier exception jumps straight
            ' to the outer Catch.
            StryngReader.Close()

            'A few bug fixes here
            GoThroughDoor(CurrentLevel, CInt(RabbitBETA.X), CInt(RabbitBETA.Y))


            'Reload all textures in a level
            LoadLevelTextures(CShort(CurrentLevel))

            ' Textures are reloaded after GoThroughDoor, so they match whatever level is current
            ' at that point.
            Return True

        Catch ex As Exception
            ' On failure the level data has already been reset and partly overwritten, because
            ' nothing is rolled back.
            Return False
        End Try

    End Function


#End Region
End Class
