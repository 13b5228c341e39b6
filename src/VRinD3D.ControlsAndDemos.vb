' Handles shutdown cleanup, default control bindings, key and joystick input translation, and demo
' playback for the game form. On close, the form saves settings, then releases readers, textures,
' level blocks, the Direct3D device and every sound before deciding whether to end the process.
' The input helpers map Windows virtual-key codes and zero-based joystick button indices to
' display names, filter which keys may be bound, and build numeric entry text in ResString. Demo
' playback works in two stages: StartDemo loads the whole demo text into PlayDemoStr and rewinds
' StartDemoPos, then each ProcessDemo call consumes one star-separated record and moves the rabbit
' and camera. The shared fields StreemReader, PlayDemoStr, StartDemoPos and NumCharstoTake link
' those steps.
Imports System.Drawing
Imports System.Threading

Imports System.Windows.Forms
Imports System.IO
Imports System.Windows


Partial Public Class VRinD3D
    Inherits System.Windows.Forms.Form

#Region "Load and Unload"

    ''' <summary>
    ''' Runs the whole teardown inside one Try, so the first failing Dispose skips every later
    ''' release step and jumps to the Catch, which makes the same editor-mode decision about ending
    ''' the process.
    ''' </summary>
    Private Sub VRinGDIP_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed


        ' Saving comes first and outside the Try, so bindings changed by ResetKeys, ResetJoy or
        ' the options screens are written even if the cleanup below throws.
        My.Settings.Save()

        ' Makes the mouse cursor visible again before any resources are released.
        System.Windows.Forms.Cursor.Show()
        Try

            FN = ""

            If Not (StreemReader Is Nothing) Then
                StreemReader.Dispose()
                StreemReader = Nothing
            End If

            If Not (StryngReader Is Nothing) Then
                StryngReader.Dispose()
                StryngReader = Nothing
            End If

            If Not (SpriteLOL Is Nothing) Then
                SpriteLOL.Texture.Dispose()
                SpriteLOL = Nothing
            End If

            ' Level indices run from 0 through MaxLevel inclusive, but block indices stop at
            ' MaxBlock(g) - 1, so MaxBlock holds a count per level and MaxLevel holds the last
            ' index.
            For g As Integer = 0 To MaxLevel
                For h As Integer = 0 To MaxBlock(g) - 1
                    Blocks(g)(h).Dispose()
                    Blocks(g)(h) = Nothing
                Next
            Next

            ' The device is released only after the level blocks, sprite texture and readers above
            ' it.
            _D3DEngine.myDirect3DDevice.Dispose()
            Pressed.Clear()

            ' Each sound is stopped before it is disposed, and one already marked Disposed is left
            ' alone.
            If Not bkgmusic.Disposed Then
                bkgmusic.Stop()
                bkgmusic.Dispose()
                bkgmusic = Nothing
            End If

            If Not CPtSound.Disposed Then
                CPtSound.Stop()
                CPtSound.Dispose()
                CPtSound = Nothing
            End If

            If Not TalkSound.Disposed Then
                TalkSound.Stop()
                TalkSound.Dispose()
                TalkSound = Nothing
            End If

            If Not BounceSound.Disposed Then
                BounceSound.Stop()
                BounceSound.Dispose()
                BounceSound = Nothing
            End If

            If Not MenuMusic.Disposed Then
                MenuMusic.Stop()
                MenuMusic.Dispose()
                MenuMusic = Nothing
            End If

            If Not ScratchSound.Disposed Then
                ScratchSound.Stop()
                ScratchSound.Dispose()
                ScratchSound = Nothing
            End If

            If Not StompGSound.Disposed Then
                StompGSound.Stop()
                StompGSound.Dispose()
                StompGSound = Nothing
            End If
            If Not StompBSound.Disposed Then
                StompBSound.Stop()
                StompBSound.Dispose()
                StompBSound = Nothing
            End If

            ' A slot is cleared only when it holds a texture; slots whose Texture is Nothing stay
            ' as they are.
            For j As Integer = 0 To TextureNumber - 1
                If Not Sprites(j).Texture Is Nothing Then
                    Sprites(j).Texture.Dispose()
                    Sprites(j) = Nothing
                End If
            Next

            ' Editor values 2 and 1 fall through without ending the process, so only the form is
            ' disposed. Any other value executes End, which terminates the whole application at
            ' once.
            If Editor = 2 Then

            ElseIf Editor = 1 Then
            Else
                End
            End If

            ' Reached only in editor modes 1 and 2, because every other mode has already executed
            ' End.
            Me.Dispose()
        Catch ex As Exception
            ' Repeats the mode check so a cleanup failure still ends the process outside the
            ' editor modes.
            If Editor = 2 Then
            ElseIf Editor = 1 Then
            Else
                End
            End If

        End Try

    End Sub

    ''' <summary>
    ''' Joystick bindings are stored as zero-based button indices. For example, Pause = 7 is shown
    ''' to the player as "Button 8" by TranslateJoy.
    ''' </summary>
    Private Sub ResetJoy()

        My.Settings.ItemUpJoy = 4
        My.Settings.ItemDownJoy = 5
        My.Settings.ItemJoy = 1
        My.Settings.JumpJoy = 0
        My.Settings.RunJoy = 2
        My.Settings.InteractJoy = 3
        My.Settings.PauseJoy = 7

        ' Runs only after all seven defaults are written, so it sees a complete set of new values.
        JoyFromSettings()

    End Sub

    ''' <summary>
    ''' Defaults are Windows virtual-key codes that match the TranslateKey table: 37 to 40 are the
    ''' arrow keys, 32 is Space Bar, 17 is Ctrl and 13 is Enter.
    ''' </summary>
    Private Sub ResetKeys()

        My.Settings.UpKey = 38
        My.Settings.DownKey = 40
        My.Settings.LeftKey = 37
        My.Settings.RightKey = 39
        My.Settings.ItemUpKey = 33 'page up
        My.Settings.ItemDownKey = 34 'page down
        My.Settings.ItemKey = 13
        My.Settings.JumpKey = 32
        My.Settings.RunKey = 17
        My.Settings.InteractKey = 38

        ' The new values reach disk only when the form closes and My.Settings.Save runs.
        KeysFromSettings()

    End Sub

#End Region

#Region "Input"

    ''' <summary>
    ''' Decides whether a virtual-key code may be bound to a game action. The digit row 48 to 57 is
    ''' rejected before any range is accepted, and any code not covered by a listed range is also
    ''' rejected.
    ''' </summary>
    Private Function KeyOK(ByVal Keyc As Integer) As Boolean

        ' Keys such as Caps Lock (20), Escape (27) and the Windows keys (91, 92) fall outside
        ' every range below, so they also return False.
        If Keyc >= 48 And Keyc <= 57 Then Return False 'Number Blocking

        If Keyc >= 160 And Keyc <= 165 Then Return True 'Left/Right Shift, Ctrl, Alt
        If Keyc >= 32 And Keyc <= 40 Then Return True 'Command Keys
        If Keyc >= 65 And Keyc <= 90 Then Return True 'Letters (besides numbers)
        If Keyc >= 16 And Keyc <= 19 Then Return True 'shift, ctrl, alt (no caps lock)
        If Keyc >= 186 And Keyc <= 192 Then Return True '; = , - . / ~ 
        If Keyc >= 219 And Keyc <= 222 Then Return True '[ \ ] '
        ' According to TranslateKey, this span covers the numpad keys (96 to 111) and also F1 to
        ' F24 (112 to 135).
        If Keyc >= 96 And Keyc <= 135 Then Return True 'Numpad
        If Keyc >= 8 And Keyc <= 9 Then Return True 'BkSp, Tab
        If Keyc = 13 Then Return True 'Enter

        Return False


    End Function

    ''' <summary>
    ''' Turns a zero-based button index into a one-based label.
    ''' </summary>
    Private Function TranslateJoy(ByVal Keyc As Integer) As String


        ' Because + binds tighter than &, Keyc + 1 is computed first: 0 gives "Button 1" and 7
        ' gives "Button 8".
        Return "Button " & Keyc + 1

    End Function

    ''' <summary>
    ''' Maps a virtual-key code to the name shown in the controls screen. Any code without its own
    ''' Case, such as 93 or 150, is shown as "Generic Key".
    ''' </summary>
    Private Function TranslateKey(ByVal Keyc As Integer) As String
        Select Case Keyc
            Case 8
                Return "Backspace"
            Case 9
                Return "Tab"
            Case 10
                Return "Linefeed"
            Case 12
                Return "Clear"
            Case 13
                Return "Return/Enter"
            Case 16
                Return "Shift"
            Case 17
                Return "Ctrl"
            Case 18
                Return "Alt"
            Case 19
                Return "Pause/Break"
            Case 20
                Return "Caps Lock"
            Case 27
                Return "Escape (Esc)"
            Case 32
                Return "Space Bar"
            Case 33
                Return "Page Up (PgUp)"
            Case 34
                Return "Page Down (PgDn)"
            Case 35
                Return "End Key"
            Case 36
                Return "Home Key"
            Case 37
                Return "Left Arrow"
            Case 38
                Return "Up Arrow"
            Case 39
                Return "Right Arrow"
            Case 40
                Return "Down Arrow"
            Case 41
                Return "Select Key"
            Case 42
                Return "Print Key"
            Case 43
                Return "Execute Key"
            Case 44
                Return "Print Screen Key"
            Case 45
                Return "Insert"
            Case 46
                Return "Delete"
            Case 47
                Return "Help Key"
            Case 48
                Return "0 or )"
            Case 49
                Return "1 or !"
            Case 50
                Return "2 or @"
            Case 51
                Return "3 or #"
            Case 52
                Return "4 or $"
            Case 53
                Return "5 or %"
            Case 54
                Return "6 or ^"
            Case 55
                Return "7 or &"
            Case 56
                Return "8 or *"
            Case 57
                Return "9 or ("
            Case 65
                Return "A"
            Case 66
                Return "B"
            Case 67
                Return "C"
            Case 68
                Return "D"
            Case 69
                Return "E"
            Case 70
                Return "F"
            Case 71
                Return "G"
            Case 72
                Return "H"
            Case 73
                Return "I"
            Case 74
                Return "J"
            Case 75
                Return "K"
            Case 76
                Return "L"
            Case 77
                Return "M"
            Case 78
                Return "N"
            Case 79
                Return "O"
            Case 80
                Return "P"
            Case 81
                Return "Q"
            Case 82
                Return "R"
            Case 83
                Return "S"
            Case 84
                Return "T"
            Case 85
                Return "U"
            Case 86
                Return "V"
            Case 87
                Return "W"
            Case 88
                Return "X"
            Case 89
                Return "Y"
            Case 90
                Return "Z"
            Case 91
                Return "Left Windows Key"
            Case 92
                Return "Right Windows Key"
            Case 95
                Return "Sleep Key"
            Case 96
                Return "Numpad 0"
            Case 97
                Return "Numpad 1"
            Case 98
                Return "Numpad 2"
            Case 99
                Return "Numpad 3"
            Case 100
                Return "Numpad 4"
            Case 101
                Return "Numpad 5"
            Case 102
                Return "Numpad 6"
            Case 103
                Return "Numpad 7"
            Case 104
                Return "Numpad 8"
            Case 105
                Return "Numpad 9"
            Case 106
                Return "Numpad *"
            Case 107
                Return "Numpad +"
            Case 108
                Return "Numpad Enter"
            Case 109
                Return "Numpad -"
            Case 110
                Return "Numpad ."
            Case 111
                Return "Numpad /"
            Case 112
                Return "F1"
            Case 113
                Return "F2"
            Case 114
                Return "F3"
            Case 115
                Return "F4"
            Case 116
                Return "F5"
            Case 117
                Return "F6"
            Case 118
                Return "F7"
            Case 119
                Return "F8"
            Case 120
                Return "F9"
            Case 121
                Return "F10"
            Case 122
                Return "F11"
            Case 123
                Return "F12"
            Case 124
                Return "F13"
            Case 125
                Return "F14"
            Case 126
                Return "F15"
            Case 127
                Return "F16"
            Case 128
                Return "F17"
            Case 129
                Return "F18"
            Case 130
                Return "F19"
            Case 131
                Return "F20"
            Case 132
                Return "F21"
            Case 133
                Return "F22"
            Case 134
                Return "F23"
            Case 135
                Return "F24"
            Case 144
                Return "Num Lock"
            Case 145
                Return "Scroll Lock"
            Case 160
                Return "Left Shift Key"
            Case 161
                Return "Right Shift Key"
            Case 162
                Return "Left Ctrl Key"
            Case 163
                Return "Right Ctrl Key"
            Case 164
                Return "Left Alt Key"
            Case 165
                Return "Right Alt Key"
            Case 186
                Return "; or :"
            Case 187
                Return "= or +"
            Case 188
                Return ", or <"
            Case 189
                Return "- or _"
            Case 190
                Return ". or >"
            Case 191
                Return "/ or ?"
            Case 192
                Return "` or ~"
            Case 219
                Return "[ or {"
            Case 220
                Return "\"
            Case 221
                Return "] or }"
            Case 222
                Return "' or " & Chr(34)
            Case Else
                Return "Generic Key"
        End Select
    End Function

    ''' <summary>
    ''' Appends one typed digit to ResString, or removes the last character on Backspace. Any other
    ''' key code leaves ResString unchanged.
    ''' </summary>
    Private Sub NumOK(ByVal Keyc As Integer)
        Try
            ' Neither 0 key (48 on the top row, 96 on the numpad) is taken as the first digit, so
            ' typed numbers never start with a zero.
            If ResString.Length = 0 Then
                If Keyc > 48 And Keyc <= 57 Then ResString = ResString & Chr(Keyc)
                ' Numpad digit codes sit 48 above the ASCII digits. For example, Numpad 5 is 101,
                ' and 101 - 48 = 53 = "5".
                If Keyc > 96 And Keyc <= 105 Then ResString = ResString & Chr(Keyc - 48)
            ElseIf ResString.Length > 0 Then
                If Keyc >= 48 And Keyc <= 57 Then ResString = ResString & Chr(Keyc)
                If Keyc >= 96 And Keyc <= 105 Then ResString = ResString & Chr(Keyc - 48)

                ' Backspace is handled only in this branch, where the length is at least 1, so
                ' Substring never receives a negative length. Backspace on empty text does
                ' nothing.
                If Keyc = 8 Then ResString = ResString.Substring(0, ResString.Length - 1)
            End If
        Catch ex As Exception

        End Try
    End Sub

#End Region

#Region "DEMOS"

    ''' <summary>
    ''' Adds the "]" end marker that ProcessDemo treats as the end of a demo, then replaces the
    ''' whole file with the result.
    ''' </summary>
    Sub WriteDemoFile(ByVal StrDemo As String)
        Try

            StrDemo = StrDemo & "]"
            Dim TextOutput As New System.IO.StreamWriter("D:\" & "demo" & ".vrd")
            TextOutput.Write(StrDemo)
            TextOutput.Close()
        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Loads the demo text for the current level and rewinds playback to the first record. A level
    ''' whose LvlPrecip entry is -999 takes its demo text from LvlDesc; every other level reads the
    ''' demo file.
    ''' </summary>
    Public Sub StartDemo()
        Try
            If Not LvlPrecip(CurrentLevel) = -999 Then
                StreemReader = New System.IO.StreamReader("D:\demo.vrd")

                PlayDemoStr = ""

                Do While StreemReader.EndOfStream = False
                    ' Each line read is rejoined with CR LF, so line breaks stay inside the text
                    ' that ProcessDemo slices.
                    PlayDemoStr = PlayDemoStr & StreemReader.ReadLine() & ChrW(13) & ChrW(10)
                Loop
                StreemReader.Close()
            Else
                PlayDemoStr = LvlDesc(CurrentLevel)
            End If
        Catch ex As Exception

        End Try


        ' These resets run even when loading failed. In that case PlayDemo is still set to 1, and
        ' playback continues with whatever PlayDemoStr already held.
        StartDemoPos = 0
        NumCharstoTake = 0
        PlayDemo = 1


    End Sub

    ''' <summary>
    ''' Consumes one demo record per call, made of five fields that each end in "*": TextureNum,
    ''' PicType, a CRDemo argument, X and Y. For example, with "12*Run*3*100*200*" at StartDemoPos,
    ''' the rabbit gets TextureNum 12 and PicType "Run", CRDemo(3) is called, the rabbit moves to
    ''' (100, 200), and StartDemoPos advances by 17.
    ''' </summary>
    Private Sub ProcessDemo()
        Dim FirstNumber As String
        Dim X As Integer
        Dim Y As Integer

        Try
            NumCharstoTake = 0

            ' Looks at the record's first character to detect the two control markers before any
            ' field is parsed.
            FirstNumber = PlayDemoStr.Substring(StartDemoPos + NumCharstoTake, 1)

            ' The "]" marker rewinds to the start, so the demo loops. This call moves nothing.
            If FirstNumber = "]" Then
                StartDemoPos = 0
                Exit Sub

            End If

            ' The ">" marker moves to the next level, or wraps to level 0 after MaxLevel, and
            ' reloads that level's demo through StartDemo.
            If FirstNumber = ">" Then
                StartDemoPos = 0
                If CurrentLevel < MaxLevel Then
                    GoThroughDoor(CurrentLevel + 1, 0, 0)
                    StartDemo()
                Else
                    GoThroughDoor(0, 0, 0)
                    StartDemo()
                End If
                Exit Sub

            End If

            ' Counts characters up to and including the next "*". The field is then the
            ' NumCharstoTake - 1 characters before the star, and the position skips past the star.
            ' For "12*", the count is 3, the field is "12" and the position moves by 3.
            Do
                FirstNumber = PlayDemoStr.Substring(StartDemoPos + NumCharstoTake, 1)
                NumCharstoTake = NumCharstoTake + 1
            Loop Until FirstNumber = "*"

            RabbitBETA.TextureNum = Int(PlayDemoStr.Substring(StartDemoPos, NumCharstoTake - 1))
            StartDemoPos = StartDemoPos + NumCharstoTake
            NumCharstoTake = 0
            Do
                FirstNumber = PlayDemoStr.Substring(StartDemoPos + NumCharstoTake, 1)
                NumCharstoTake = NumCharstoTake + 1
            Loop Until FirstNumber = "*"

            RabbitBETA.PicType = PlayDemoStr.Substring(StartDemoPos, NumCharstoTake - 1)
            StartDemoPos = StartDemoPos + NumCharstoTake

            NumCharstoTake = 0
            Do
                FirstNumber = PlayDemoStr.Substring(StartDemoPos + NumCharstoTake, 1)
                NumCharstoTake = NumCharstoTake + 1
            Loop Until FirstNumber = "*"
            ' The third field is passed straight to the rabbit's CRDemo instead of being stored in
            ' a property.
            RabbitBETA.CRDemo(Int(PlayDemoStr.Substring(StartDemoPos, NumCharstoTake - 1)))
            StartDemoPos = StartDemoPos + NumCharstoTake

            NumCharstoTake = 0
            Do
                FirstNumber = PlayDemoStr.Substring(StartDemoPos + NumCharstoTake, 1)
                NumCharstoTake = NumCharstoTake + 1
            Loop Until FirstNumber = "*"
            X = Int(PlayDemoStr.Substring(StartDemoPos, NumCharstoTake - 1))
            StartDemoPos = StartDemoPos + NumCharstoTake

            NumCharstoTake = 0
            Do
                FirstNumber = PlayDemoStr.Substring(StartDemoPos + NumCharstoTake, 1)
                NumCharstoTake = NumCharstoTake + 1
            Loop Until FirstNumber = "*"
            Y = Int(PlayDemoStr.Substring(StartDemoPos, NumCharstoTake - 1))
            StartDemoPos = StartDemoPos + NumCharstoTake


            ' The recorded position goes into DLocation, and the drawn Location adds the rabbit's
            ' Offset to it.
            RabbitBETA.DLocation = New Point(X, Y)
            RabbitBETA.Location = RabbitBETA.DLocation + RabbitBETA.Offset

            ' Camera adjustment follows the move, so the view tracks the rabbit's new position in
            ' the same call.
            AdjustCamera()
        Catch ex As Exception

        End Try

    End Sub

#End Region
End Class
