' Picks sprite-sheet cells for named colours, maps score and lives digits to glyph sprites, and
' draws the dialogue box of the running cutscene. GetColor and GetPColor store a cell on sprite 7
' or 17 and return that index, which callers pass straight into Sprites(...) for DrawSprite.
' Because the cell is kept on the shared sprite, each returned index must be drawn before the next
' colour call overwrites it. DrawCutscene reads shared state (CurrentLevel, CurrentCutscene,
' CutPos, the Cutscenes and Blocks tables, TempCutscene and the resolution settings), word-wraps
' the current message, paints a coloured box and a speaker portrait, and then draws each character
' through ChooseCharacter.
Imports Microsoft.DirectX
Imports Microsoft.DirectX.Direct3D
Imports Microsoft.DirectX.DirectInput


Partial Public Class VRinD3D
    Inherits System.Windows.Forms.Form

    '------------------------------------------------------------------------------

    Public Function GetColor(ByVal Str As String) As Integer
        ' tx marks the lighted colours (Water, Lava, Acid), which are the only colours that keep
        ' the finer sprite 17 under Psych mode 1.
        Dim tx As Integer = 0
        Dim TX0, TX1 As Integer
        'Determine best color shade
        Select Case Str
            ' Each name resolves to a column TX0 from BColor and a row TX1 from BShade, and
            ' several names share a column and differ only in shade. BlackOpaque uses row 6
            ' directly rather than a BShade member.
            Case "Red" : TX0 = BColor.Red : TX1 = BShade.Normal
            Case "Yellow" : TX0 = BColor.Yellow : TX1 = BShade.Normal
            Case "Green" : TX0 = BColor.Green : TX1 = BShade.Normal
            Case "Blue" : TX0 = BColor.Blue : TX1 = BShade.Normal
            Case "Water" : TX0 = BColor.Water : TX1 = BShade.Normal : tx = 1
            Case "Lava" : TX0 = BColor.Lava : TX1 = BShade.Normal : tx = 1
            Case "Acid" : TX0 = BColor.Red : TX1 = BShade.Light : tx = 1
            Case "BlueJay" : TX0 = BColor.Yellow : TX1 = BShade.Light
            Case "Meowfest" : TX0 = BColor.Green : TX1 = BShade.Light
            Case "Rodenty" : TX0 = BColor.Blue : TX1 = BShade.Light
            Case "Purple" : TX0 = BColor.Water : TX1 = BShade.Light
            Case "Item" : TX0 = BColor.Lava : TX1 = BShade.Light
            Case "Cat" : TX0 = BColor.Red : TX1 = BShade.White
            Case "White" : TX0 = BColor.Yellow : TX1 = BShade.White
            Case "Black" : TX0 = BColor.Green : TX1 = BShade.White
            Case "BlackOpaque" : TX0 = BColor.Green : TX1 = 6
            Case "Freezing" : TX0 = BColor.Blue : TX1 = BShade.White
            Case "Boiling" : TX0 = BColor.Water : TX1 = BShade.White
            Case "Goldie" : TX0 = BColor.Lava : TX1 = BShade.White
            ' Names not listed get the same cell as "Black".
            Case Else : TX0 = BColor.Green : TX1 = BShade.White
        End Select
        ' Psych mode 2 always uses the coarse cell on sprite 7, whatever the colour.
        If My.Settings.Psych = 2 Then Sprites(7).SetRect(TX0, TX1, 1, 1) : Return 7
        If My.Settings.Psych = 1 Then
            'If Cutscene is under Psychadelic effects.. Check if it is a Lighted Cutscene
            If tx = 1 Then
                ' Converts the coarse cell to sprite 17's coordinates as index*10+5, so column 3
                ' becomes 35.
                TX0 = TX0 * 10 + 5
                TX1 = TX1 * 10 + 5
                Sprites(17).SetRect(TX0, TX1, 1, 1) : Return 17
            Else
                'Normal Shading Level... just Normal Sprite
                Sprites(7).SetRect(TX0, TX1, 1, 1) : Return 7
            End If
        End If
        'Full Color
        TX0 = TX0 * 10 + 5
        TX1 = TX1 * 10 + 5
        ' Psych values other than 1 and 2 land here, so every colour gets the scaled cell on
        ' sprite 17.
        Sprites(17).SetRect(TX0, TX1, 1, 1) : Return 17
    End Function
    ''' <summary>
    ''' Ignores the Psych setting and always selects a fixed cell on sprite 7: columns 0 to 5 by
    ''' rows 0 to 2, plus BlackOpaque at (2, 5). Unknown names get Black's cell (2, 2).
    ''' </summary>
    Public Function GetPColor(ByVal Str As String) As Integer
        Select Case Str
            Case "Red" : Sprites(7).SetRect(0, 0, 1, 1)
            Case "Yellow" : Sprites(7).SetRect(1, 0, 1, 1)
            Case "Green" : Sprites(7).SetRect(2, 0, 1, 1)
            Case "Blue" : Sprites(7).SetRect(3, 0, 1, 1)
            Case "Water" : Sprites(7).SetRect(4, 0, 1, 1)
            Case "Lava" : Sprites(7).SetRect(5, 0, 1, 1)
            Case "Acid" : Sprites(7).SetRect(0, 1, 1, 1)
            Case "BlueJay" : Sprites(7).SetRect(1, 1, 1, 1)
            Case "Meowfest" : Sprites(7).SetRect(2, 1, 1, 1)
            Case "Rodenty" : Sprites(7).SetRect(3, 1, 1, 1)
            Case "Purple" : Sprites(7).SetRect(4, 1, 1, 1)
            Case "Item" : Sprites(7).SetRect(5, 1, 1, 1)
            Case "Cat" : Sprites(7).SetRect(0, 2, 1, 1)
            Case "White" : Sprites(7).SetRect(1, 2, 1, 1)
            Case "Black" : Sprites(7).SetRect(2, 2, 1, 1)
            Case "BlackOpaque" : Sprites(7).SetRect(2, 5, 1, 1)
            Case "Freezing" : Sprites(7).SetRect(3, 2, 1, 1)
            Case "Boiling" : Sprites(7).SetRect(4, 2, 1, 1)
            Case "Goldie" : Sprites(7).SetRect(5, 2, 1, 1)
            Case Else : Sprites(7).SetRect(2, 2, 1, 1)
        End Select
        Return 7
    End Function
    ''' <summary>
    ''' Zero-pads Points to eight digits and returns glyph sprite 20 to 29 for the digit at indx.
    ''' For example, Points 1234 gives "00001234", and indx 4 yields "1", which returns 21. An indx
    ''' past the string's end throws.
    ''' </summary>
    Public Function ChooseDigit(ByVal indx As Integer) As Integer
        Dim Drt As String = String.Format("{0:d8}", RabbitBETA.Points)
        Select Case Drt.Substring(indx, 1)
            Case "0" : Return 20
            Case "1" : Return 21
            Case "2" : Return 22
            Case "3" : Return 23
            Case "4" : Return 24
            Case "5" : Return 25
            Case "6" : Return 26
            Case "7" : Return 27
            Case "8" : Return 28
            Case "9" : Return 29
        End Select
        ' Reached for any non-digit, such as the leading minus of a negative score, which then
        ' shows as a zero.
        Return 20
    End Function
    ''' <summary>
    ''' Same mapping over Lives padded to two digits. Lives 5 gives "05", so indx 0 returns 20 and
    ''' indx 1 returns 25. Three-digit lives lengthen the string, so indx 0 then reads the hundreds
    ''' digit.
    ''' </summary>
    Public Function ChooseLife(ByVal indx As Integer) As Integer
        Dim Drt As String = String.Format("{0:d2}", RabbitBETA.Lives)
        Select Case Drt.Substring(indx, 1)
            Case "0" : Return 20
            Case "1" : Return 21
            Case "2" : Return 22
            Case "3" : Return 23
            Case "4" : Return 24
            Case "5" : Return 25
            Case "6" : Return 26
            Case "7" : Return 27
            Case "8" : Return 28
            Case "9" : Return 29
        End Select
        Return 20
    End Function

    ''' <summary>
    ''' Draws one frame of dialogue. A value of -1 for CurrentCutscene means no cutscene, 99999
    ''' selects the ad-hoc TempCutscene, and any other non-negative value indexes the current
    ''' level's Cutscenes. For each cutscene, CutPos picks the entry whose speaker, message and
    ''' Location are shown.
    ''' </summary>
    Public Sub DrawCutscene()
        Dim StrList, StrTmp As String
        Dim Slots, Darmo, msgpos, linelen, cnt, cnt2, char0, char1, LineNum As Integer
        Slots = 20
        Dim Hei As Integer
        Dim StrT As Integer, StrB As String
        ' Level cutscenes only; the temp system is handled further down.
        If CurrentCutscene > -1 And CurrentCutscene <> 99999 Then
            '------ACTUAL CUTSCENE IN WORLD------
            '------------------------------------

            'Draw It Standing Still
            If Cutscenes(CurrentLevel)(CurrentCutscene).Location(CutPos) = 0 Then
                'This determines middle cutscene placement
                StrList = ""
                msgpos = 0
                linelen = 0
                cnt2 = 0
                ' Sets how many characters fit on a line, because glyphs sit 20 px apart starting
                ' at x 110. For example, ResX 800 gives 690/20 = 34.5, which converts to 34.
                char1 = (My.Settings.ResX - 110) / 20
                LineNum = 0
                cnt = 1
                StrTmp = Cutscenes(CurrentLevel)(CurrentCutscene).Message(CutPos)
                ' A message consisting only of "œ" is replaced by a line from GetSaying.
                If StrTmp = "œ" Then StrTmp = GetSaying()
                ' Cuts off one line at a time while more than a full line remains, breaking at the
                ' last space within the line.
                While msgpos + char1 < StrTmp.Length()
                    StrB = StrTmp.Substring(msgpos, char1)
                    linelen = StrB.LastIndexOf(" ")
                    If linelen = -1 Then linelen = char1
                    ' Skips the space used for the break, but on a hard break with no space, the
                    ' next line resumes at the exact cut point.
                    msgpos += linelen + If(linelen = char1, 0, 1)
                    ' "|" separates lines, so a literal "|" inside a message is also drawn as a
                    ' line break. cnt ends as the number of lines and starts at 1 to count the
                    ' final remainder.
                    StrList += StrB.Substring(0, linelen) & "|"
                    cnt += 1
                    cnt2 += 1
                End While
                StrB = StrTmp.Substring(msgpos, StrTmp.Length - msgpos)
                StrList += StrB

                char0 = 0

                ' With many lines, the box height grows while spacing shrinks. For cnt 6 and ResY
                ' 600, Hei = 38*6 = 228 and Darmo = 600 - 124 = 476.
                Hei = (40 - (cnt - 4)) * cnt
                Darmo = My.Settings.ResY - ((Hei / 2) + 10)
                ' Up to three lines fit the fixed bottom-quarter box. Otherwise the top moves up,
                ' for example 476 - 6*16.5 - 40 = 337 for cnt 6, and is clamped at 0 so the box
                ' never starts above the screen.
                If cnt < 4 Then
                    StrT = My.Settings.ResY * 0.75
                Else
                    StrT = Darmo - (cnt * ((40 - cnt - 1) / 2)) - 40
                    If StrT < 0 Then StrT = 0
                End If
                ' A speaker of -1 means the player rabbit, shown on a black box at 64x64, centred
                ' between StrT and the screen bottom.
                If Cutscenes(CurrentLevel)(CurrentCutscene)(CutPos) = -1 Then
                    _D3DEngine.DrawSprite(Sprites(GetColor("Black")), 0, StrT, My.Settings.ResX, My.Settings.ResY - StrT)
                    _D3DEngine.DrawSprite(Sprites(RabbitBETA.TextureNum), 20, (My.Settings.ResY + StrT) / 2 - 47, 64, 64)
                Else
                    'STARTED CHANGING COLOR OF SCREEN ONLY WHEN FACE ALREADY BACKED BY COLOR...
                    Select Case Blocks(CurrentLevel)(Cutscenes(CurrentLevel)(CurrentCutscene)(CutPos)).Material.Substring(0, 4)
                        ' The box colour is keyed by the first four characters of the speaker
                        ' block's Material, which must be at least four characters long for
                        ' Substring(0, 4). Unmatched prefixes get Black.
                        Case "Blue" : _D3DEngine.DrawSprite(Sprites(GetColor("BlueJay")), 0, StrT, My.Settings.ResX, My.Settings.ResY - StrT)
                        Case "WECa" : _D3DEngine.DrawSprite(Sprites(GetColor("Meowfest")), 0, StrT, My.Settings.ResX, My.Settings.ResY - StrT)
                        Case "Chin" : _D3DEngine.DrawSprite(Sprites(GetColor("Rodenty")), 0, StrT, My.Settings.ResX, My.Settings.ResY - StrT)
                        Case "Item" : _D3DEngine.DrawSprite(Sprites(GetColor("Item")), 0, StrT, My.Settings.ResX, My.Settings.ResY - StrT)
                        Case "Mole" : _D3DEngine.DrawSprite(Sprites(GetColor("Item")), 0, StrT, My.Settings.ResX, My.Settings.ResY - StrT)
                        Case "BobM" : _D3DEngine.DrawSprite(Sprites(GetColor("Item")), 0, StrT, My.Settings.ResX, My.Settings.ResY - StrT)
                        Case "Gold" : _D3DEngine.DrawSprite(Sprites(GetColor("Goldie")), 0, StrT, My.Settings.ResX, My.Settings.ResY - StrT)
                        Case "UpSi" : _D3DEngine.DrawSprite(Sprites(GetColor("Purple")), 0, StrT, My.Settings.ResX, My.Settings.ResY - StrT)
                        Case "GSig" : _D3DEngine.DrawSprite(Sprites(GetColor("Purple")), 0, StrT, My.Settings.ResX, My.Settings.ResY - StrT)
                        Case "Card" : _D3DEngine.DrawSprite(Sprites(GetColor("Red")), 0, StrT, My.Settings.ResX, My.Settings.ResY - StrT)
                        Case "PFCa" : _D3DEngine.DrawSprite(Sprites(GetColor("Cat")), 0, StrT, My.Settings.ResX, My.Settings.ResY - StrT)
                        Case "Frog" : _D3DEngine.DrawSprite(Sprites(GetColor("Purple")), 0, StrT, My.Settings.ResX, My.Settings.ResY - StrT)
                        Case "Swim" : _D3DEngine.DrawSprite(Sprites(GetColor("Meowfest")), 0, StrT, My.Settings.ResX, My.Settings.ResY - StrT)
                        Case "NPap" : _D3DEngine.DrawSprite(Sprites(GetColor("Rodenty")), 0, StrT, My.Settings.ResX, My.Settings.ResY - StrT)
                        Case "Liza" : _D3DEngine.DrawSprite(Sprites(GetColor("Item")), 0, StrT, My.Settings.ResX, My.Settings.ResY - StrT)
                        Case Else : _D3DEngine.DrawSprite(Sprites(GetColor("Black")), 0, StrT, My.Settings.ResX, My.Settings.ResY - StrT)
                    End Select
                    'USE REAL SPRITE INFORMATION TO DISPLAY PROPER CHARACTER
                    Dim wid As Decimal = Blocks(CurrentLevel)(Cutscenes(CurrentLevel)(CurrentCutscene)(CutPos)).DWidth
                    Dim hgt As Decimal = Blocks(CurrentLevel)(Cutscenes(CurrentLevel)(CurrentCutscene)(CutPos)).DHeight
                    'STARTED USING THE BOUND WIDTH/HEIGHT OF BlockSprites objects to draw instead of just CODED OBSERVED INTEGERS...
                    If hgt > 0 Then
                        ' Portraits wider than 84 are scaled to 84 wide, keeping their aspect. For
                        ' example, 168x84 gives ratio 2, so the portrait is drawn 84x42 and raised
                        ' 21 px above the box's middle.
                        Dim ratio As Decimal = wid / hgt
                        If wid > 84 Then
                            _D3DEngine.DrawSprite(Sprites(Blocks(CurrentLevel)(Cutscenes(CurrentLevel)(CurrentCutscene)(CutPos)).TextureNum), 3, (My.Settings.ResY + StrT) / 2 - (42 / ratio), 84, 84 / ratio)
                        Else
                            ' Narrower portraits keep their native size, centred on x 45 and on
                            ' the box's vertical middle.
                            _D3DEngine.DrawSprite(Sprites(Blocks(CurrentLevel)(Cutscenes(CurrentLevel)(CurrentCutscene)(CutPos)).TextureNum), 45 - (wid / 2), (My.Settings.ResY + StrT) / 2 - ((hgt / 2)), wid, hgt)
                        End If

                    Else ' hgt <= 0
                        ' Blocks with no recorded height fall back to a 50x50 square.
                        _D3DEngine.DrawSprite(Sprites(Blocks(CurrentLevel)(Cutscenes(CurrentLevel)(CurrentCutscene)(CutPos)).TextureNum), 20, (My.Settings.ResY + StrT) / 2 - (50 / 2), 50, 50)
                    End If
                End If

                ' Walks the wrapped text, resetting the column at each "|". Because char0 is
                ' incremented before drawing, the first glyph lands at x 110.
                For indx As Integer = 0 To StrList.Length - 1
                    If StrList.Substring(indx, 1) = "|" Then
                        LineNum += 1
                        char0 = 0
                    Else
                        char0 += 1
                        ' With four or more lines, spacing becomes 40-(cnt-4) and glyph height
                        ' 32-(cnt-4)/2. For cnt 6 that is 38 and 31, with the first line at Darmo
                        ' - 6*19 = 362 when ResY is 600.
                        If cnt < 4 Then
                            ' For short messages, lines are 40 px apart around 0.875*ResY. For cnt
                            ' 2 and ResY 600, they fall at 485 and 525.
                            _D3DEngine.DrawSprite(Sprites(ChooseCharacter(StrList.Substring(indx, 1))), 90 + (char0 * 20), (0.875 * My.Settings.ResY) - (cnt * 20) + (LineNum * 40), 16, 32)
                        Else
                            'CONSTRICT CUTSCENE CONTENT AND FONT SIZE UNTIL OTHER END OF EXPONENTIAL STAYS WITHIN RECENT DERIVATION AND SETTING
                            _D3DEngine.DrawSprite(Sprites(ChooseCharacter(StrList.Substring(indx, 1))), 90 + (char0 * 20), Darmo - (cnt * ((20 - ((cnt - 4) / 2)))) + (LineNum * (40 - (cnt - 4))), 16, 32 - ((cnt - 4) / 2))
                        End If
                    End If
                Next
            End If

            '----------------------------------
            'Current Cutscene must be scrolled from screen
            If Cutscenes(CurrentLevel)(CurrentCutscene).Location(CutPos) = 1 Then
                If Cutscenes(CurrentLevel)(CurrentCutscene)(CutPos) = -1 Then
                Else
                End If
                StrList = ""
                msgpos = 0
                linelen = 0
                cnt2 = 0
                char1 = ScreenWindow.X / 12
                While msgpos + char1 < Cutscenes(CurrentLevel)(CurrentCutscene).Message(CutPos).Length()
                    StrB = Cutscenes(CurrentLevel)(CurrentCutscene).Message(CutPos).Substring(msgpos, char1)
                    linelen = StrB.LastIndexOf(" ")
                    If linelen = -1 Then linelen = char1
                    msgpos += linelen + If(linelen = char1, 0, 1)
                    StrList += StrB.Substring(0, linelen) & vbCrLf
                    cnt2 += 1
                End While
                StrB = Cutscenes(CurrentLevel)(CurrentCutscene).Message(CutPos).Substring(msgpos, Cutscenes(CurrentLevel)(CurrentCutscene).Message(CutPos).Length - msgpos)
                StrList += StrB
            End If
        End If

        '---TEMP CUTSCENE SYSTEM---
        If CurrentCutscene = 99999 Then
            ' Temp cutscenes always use the fixed bottom-quarter box, with a black background
            ' whoever speaks.
            If TempCutscene.Location(CutPos) = 0 Then
                _D3DEngine.DrawSprite(Sprites(GetColor("Black")), 0, My.Settings.ResY * 0.75, My.Settings.ResX, My.Settings.ResY * 0.25)
                If TempCutscene(CutPos) = -1 Then
                    _D3DEngine.DrawSprite(Sprites(RabbitBETA.TextureNum), 20, (My.Settings.ResY * 0.875) - 47, 64, 64)
                Else
                    ' Block speakers here get a plain 50x50 portrait, without the width and height
                    ' scaling used for level cutscenes.
                    _D3DEngine.DrawSprite(Sprites(Blocks(CurrentLevel)(TempCutscene(CutPos)).TextureNum), 20, (My.Settings.ResY * 0.875) - 25, 50, 50)
                End If

                StrList = ""
                msgpos = 0
                linelen = 0
                cnt2 = 0
                char1 = (My.Settings.ResX - 110) / 20
                LineNum = 0
                cnt = 1
                ' Uses the same wrapping as level cutscenes, but without the "œ" substitution.
                While msgpos + char1 < TempCutscene.Message(CutPos).Length()
                    StrB = TempCutscene.Message(CutPos).Substring(msgpos, char1)
                    linelen = StrB.LastIndexOf(" ")
                    If linelen = -1 Then linelen = char1
                    msgpos += linelen + If(linelen = char1, 0, 1)
                    StrList += StrB.Substring(0, linelen) & "|"
                    cnt += 1
                    cnt2 += 1
                End While
                StrB = TempCutscene.Message(CutPos).Substring(msgpos, TempCutscene.Message(CutPos).Length - msgpos)
                StrList += StrB

                char0 = 0
                For indx As Integer = 0 To StrList.Length - 1
                    If StrList.Substring(indx, 1) = "|" Then
                        LineNum += 1
                        char0 = 0
                    Else
                        char0 += 1
                        ' Keeps 16x32 glyphs and 40 px spacing for any line count, so long temp
                        ' messages are not shrunk to fit.
                        _D3DEngine.DrawSprite(Sprites(ChooseCharacter(StrList.Substring(indx, 1))), 90 + (char0 * 20), (My.Settings.ResY * 0.875) - (cnt * 20) + (LineNum * 40), 16, 32)
                    End If
                Next
            End If
        End If

    End Sub

End Class
