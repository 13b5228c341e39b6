' Builds and draws the menu and dialog boxes for the Direct3D form. DrawMenu picks a text template
' by the OnMenu number and fills in live values from game state and saved settings. It then makes
' two passes over that string. The first pass measures lines and widths to choose a row spacing, a
' font step and centered positions, and the second draws each character as a sprite. Inline
' markers shape the layout: "|" breaks a line, "÷" ends the header with an extra half line, "þ"
' starts the selectable options, and "œ" moves the cursor origin. The cursor sprite is drawn last,
' MenuSelection rows below that origin.
Partial Public Class VRinD3D
    Inherits Form

    ''' <summary>
    ''' Reads OnMenu and MenuSelection. Some branches also write state: 97 and 98 set RefMenu, 98
    ''' forces the difficulty settings, and 30 calls Juicer.
    ''' </summary>
    Private Sub DrawMenu()
        Dim sText As String = ""
        ' Each branch only has to leave sText filled. A template with no "þ" puts the options
        ' column at the header column, and with no "÷" or "œ" the cursor starts at row 0.
        Select Case OnMenu
            Case 0  'Intro Menu
                ' Starts with "þ" and has no "÷", so there is no header. TextHight stays 0, the
                ' header width becomes the options width, and the cursor starts on the first item.
                sText = "þResume Game|Status|Controls|Game Options|Quit Game|Exit to Desktop"
            Case 1  'Markers Menu

                'Add-up for the status
                Dim iParse1 As Integer = 0
                ' Indices 0-14 are split into nine counted as items and six counted as abilities,
                ' matching the "of 9" and "of 6" totals in the status text.
                Dim iParse2 As Integer = 0
                If RabbitBETA(0) = True Then iParse1 += 1
                If RabbitBETA(4) = True Then iParse1 += 1
                If RabbitBETA(5) = True Then iParse1 += 1
                If RabbitBETA(7) = True Then iParse1 += 1
                If RabbitBETA(9) = True Then iParse1 += 1
                If RabbitBETA(10) = True Then iParse1 += 1
                If RabbitBETA(11) = True Then iParse1 += 1
                If RabbitBETA(12) = True Then iParse1 += 1
                If RabbitBETA(13) = True Then iParse1 += 1
                If RabbitBETA(1) = True Then iParse2 += 1
                If RabbitBETA(2) = True Then iParse2 += 1
                If RabbitBETA(3) = True Then iParse2 += 1
                If RabbitBETA(6) = True Then iParse2 += 1
                If RabbitBETA(8) = True Then iParse2 += 1
                If RabbitBETA(14) = True Then iParse2 += 1

                ' Numeric entries become text when the array is built. The "÷" gives 1.5 lines and
                ' nine more "|" follow before "œ", so MenuBarSpot becomes 10.5 and MenuSelection 0
                ' places the cursor on Back.
                Dim sStatus() As String = {"Status÷þ", LvlName(CurrentLevel), "|Time: ", GetTimerVal(), "|Items: ", iParse1, " of 9", "|Abilities: ", iParse2, " of 6", "|Fruit Collected: ", RabbitBETA.Collected, " of ", totalfruit, "|Fruit Juiced: ", RabbitBETA.Juiced, " of ", totalfruit, "|Offense: ", Math.Round(RabbitBETA.Offense), "|Defense: ", Math.Round(RabbitBETA.Defense), "|R-Coins: ", RabbitBETA.RCoins, "|œBack"}
                sText = String.Concat(sStatus)
            Case 2  'Controls Menu
                sText = "Control Settings÷þConfigure Keyboard|Configure Joystick|Reset Keyboard to Default|Reset Joystick to Default|Back"
            Case 3  'Options Menu
                Dim sWin As String
                ' The label is the inverse of the flag: Windowd False shows Fullscreen "On".
                If Windowd = False Then sWin = "On" Else sWin = "Off"
                '---
                Dim sAud As String
                ' Values 0-2 map in the same order as the choices of audio menu 51, and any other
                ' value shows "Music Only".
                Select Case Muzak
                    Case 0
                        sAud = "Off"
                    Case 1
                        sAud = "FX Only"
                    Case 2
                        sAud = "FX & Music On"
                    Case Else
                        sAud = "Music Only"
                End Select
                '---
                Dim sTimer As String
                If TimerVis = True Then sTimer = "On" Else sTimer = "Off"
                '---
                Dim sCol As String
                ' Any value other than 0 or 1 shows "All Crazy".
                Select Case Colorz
                    Case 0
                        sCol = "Solid"
                    Case 1
                        sCol = "Crazy"
                    Case Else
                        sCol = "All Crazy"
                End Select
                '---
                Dim sVsinc As String
                ' Only a value of exactly 1 counts as On.
                Select Case vsink
                    Case 1
                        sVsinc = "On"
                    Case Else
                        sVsinc = "Off"
                End Select

                Dim sFric As String
                ' Scaled by 100 for display, so 1.5 shows "150%" and 0.5 shows "50%", matching the
                ' choices of friction menu 91.
                sFric = CStr(Frixtion * 100) & "%"

                Dim sOpts() As String = {"Game Options÷þScreen Resolution: ", ResX, " x ", ResY, "|Fullscreen: ", sWin, "|Force 60 Hz (Fullscreen): ", sVsinc, "|Audio Settings: ", sAud, "|Friction: ", sFric, "|Timer: ", sTimer, "|Colors: ", sCol, "|Update Settings Now|Cancel All"}
                sText = String.Concat(sOpts)
            Case 4  'Exit to Desktop
                sText = "Do you wish to exit to desktop?÷þYes|No"
            Case 5  'exit to title
                sText = "Do you wish to quit the current game?÷þYes|No"

            Case 10  'save menu
                ' Each slot label is the stored settings text shown after the slot number. Load
                ' menu 20 shows the same ten values.
                Dim sSaves() As String = {"Save Game...÷þSlot 1: ", My.Settings.Save1, "|Slot 2: ", My.Settings.Save2, "|Slot 3: ", My.Settings.Save3, "|Slot 4: ", My.Settings.Save4, "|Slot 5: ", My.Settings.Save5, "|Slot 6: ", My.Settings.Save6, "|Slot 7: ", My.Settings.Save7, "|Slot 8: ", My.Settings.Save8, "|Slot 9: ", My.Settings.Save9, "|Slot 10: ", My.Settings.Save10, "|Cancel Save File"}
                sText = String.Concat(sSaves)
            Case 11  'confirm save file
                ' SavePointer is shown as is. The confirm and result texts for saving (11, 12) and
                ' loading (21, 22) all read it.
                sText = "Save Game to Slot " & SavePointer & "?÷þYes|No"
            Case 12  'save confirmed
                sText = "Game Saved to Slot " & SavePointer & ".÷þOK"
            Case 13  'save failed
                sText = "Save Failed.÷þOK"
            Case 20  'load menu
                Dim sLoads() As String = {"Load Game...÷þSlot 1: ", My.Settings.Save1, "|Slot 2: ", My.Settings.Save2, "|Slot 3: ", My.Settings.Save3, "|Slot 4: ", My.Settings.Save4, "|Slot 5: ", My.Settings.Save5, "|Slot 6: ", My.Settings.Save6, "|Slot 7: ", My.Settings.Save7, "|Slot 8: ", My.Settings.Save8, "|Slot 9: ", My.Settings.Save9, "|Slot 10: ", My.Settings.Save10, "|Cancel Load File"}
                sText = String.Concat(sLoads)
            Case 21  'confirm load file
                sText = "Load Game from Slot " & SavePointer & "?÷þYes|No"
            Case 22  'load confirmed
                sText = "Game Loaded from Slot " & SavePointer & ".÷þOK"
            Case 23  'load failed
                sText = "Load Failed.÷þOK"

            Case 30  'Juicer
                ' Juicer runs every time this menu is drawn, before JuicerString is read into the
                ' dialog.
                Juicer()
                sText = JuicerString & "÷þOK"

            Case 40  'Game Over Menu
                sText = "      Game Over, Vicious!|Do you wish to Continue or Quit?÷þContinue|Quit"
            Case 41  'Restored (after game over)
                sText = "Lives restored, Score halved.|60 second time penalty added.||     Go for it, Vicious!÷þOK"

            Case 50  'Screen Resolution Menu
                ' The Custom row shows the stored CResX and CResY, so it reflects values entered
                ' through prompts 52-54.
                Dim sRess() As String = {"Screen Resolution÷þ640 x 480 (4:3)|800 x 600 (4:3)|1024 x 768 (4:3)|1280 x 720 (720p HD)|1280 x 800 (16:10)|1280 x 1024 (5:4)|1366 x 768 (16:9)|1440 x 900 (16:10)|1600 x 900 (16:9)|1680 x 1050 (16:10)|1920 x 1080 (1080p HD)|1920 x 1200 (16:10)|Custom (", CResX, " x ", CResY, ")|Automatic|Cancel"}
                sText = String.Concat(sRess)
            Case 150  'Screen Resolution Menu (RefMenu = 150) on Main Menu
                Dim sRess() As String = {"Screen Resolution÷þ640 x 480 (4:3)|800 x 600 (4:3)|1024 x 768 (4:3)|1280 x 720 (720p HD)|1280 x 800 (16:10)|1280 x 1024 (5:4)|1366 x 768 (16:9)|1440 x 900 (16:10)|1600 x 900 (16:9)|1680 x 1050 (16:10)|1920 x 1080 (1080p HD)|1920 x 1200 (16:10)|Custom (", CResX, " x ", CResY, ")|Automatic|Cancel"}
                sText = String.Concat(sRess)
            Case 51  'Audio Settings Menu
                sText = "Audio Settings÷þOff|FX Only|FX & Music On|Music Only|Cancel"

            Case 60  'keyboard controls
                ' GetKeyStr supplies the header. Rows list ControlKey 2-8 in order, then
                ' ControlKey 0 for Interact, so row order does not follow key index order.
                Dim sKeyz() As String = {GetKeyStr, "÷þMove Left: ", TranslateKey(ControlKey(2)), "|Move Right: ", TranslateKey(ControlKey(3)), "|Run: ", TranslateKey(ControlKey(4)), "|Jump: ", TranslateKey(ControlKey(5)), "|Use Item ", TranslateKey(ControlKey(6)), "|Rotate Item Up: ", TranslateKey(ControlKey(7)), "|Rotate Item Down: ", TranslateKey(ControlKey(8)), "|Interact: ", TranslateKey(ControlKey(0)), "|Update All|Cancel"}
                sText = String.Concat(sKeyz)
            Case 61  'confirm default
                sText = "Set keyboard controls to Default?÷þYes|No"
            Case 62  'confirm back to default
                sText = "Keyboard Controls set to Default÷þOK"

            Case 70  'joystick controls
                Dim sJoyz() As String
                Dim sUp As String
                If useUp = True Then sUp = "On" Else sUp = "Off"
                '---
                sJoyz = {GetJoyStr, "÷þRun: ", TranslateJoy(ControlJoy(0)), "|Jump: ", TranslateJoy(ControlJoy(1)), "|Use Item ", TranslateJoy(ControlJoy(2)), "|Rotate Item Up: ", TranslateJoy(ControlJoy(3)), "|Rotate Item Down: ", TranslateJoy(ControlJoy(4)), "|Interact: ", TranslateJoy(ControlJoy(5)), "|Pause: ", TranslateJoy(ControlJoy(6)), "|Use Up to Interact: ", sUp, "|Update All|Cancel"}
                sText = String.Concat(sJoyz)
            Case 71  'confirm default
                sText = "Set joystick controls to Default?÷þYes|No"
            Case 72  'confirm back to default
                sText = "Joystick Controls set to Default÷þOK"


            Case 52  'custom resolution x value prompt
                ' ResString is padded with a space on each side, so the entry row always measures
                ' at least two characters wide.
                sText = "Custom X Resolution (640-3840):÷þ " & ResString & " "
            Case 53  'ditto y val
                sText = "Custom Y Resolution (480-3840):÷þ " & ResString & " "
            Case 54  'custom resolution set
                sText = "Custom Resolution set to " & CResX & " x " & CResY & "÷þOK"


            Case 63  'keyboard controls set
                sText = "Keyboard controls updated÷þOK"
            Case 73  'ditto joystick
                sText = "Joystick controls updated÷þOK"
            Case 78  'options settings set
                sText = "Game Options updated÷þOK"
            Case 79  'options settings failed to set
                sText = "Game Options Failed|Reset to Default Settings÷þOK"

            Case 91  'friction control
                sText = "Friction Settings÷þ50%|60%|70%|80%|90%|100%|110%|120%|130%|140%|150%|175%|200%|Cancel"

            Case 97  'Demo Start Screen
                sText = "þStart Demo...|Time Trials|Best Times|Controls|Game Options|Leave Menu|Exit to Desktop"
                ' Records in RefMenu which start menu was drawn last.
                RefMenu = 97
            Case 98  'Start Difficulty
                ' Both the stored and the in-memory difficulty are set to 2 on every draw, so the
                ' Select below yields "Normal" in this branch.
                My.Settings.Difficulty = 2  'set for "NORMAL"
                Diffz = 2
                Dim sDiff As String
                Select Case Diffz
                    Case 0
                        sDiff = "Kids' Mode"
                    Case 1
                        sDiff = "Easy"
                    Case 2
                        sDiff = "Normal"
                    Case 3
                        sDiff = "Hard"
                    Case 4
                        sDiff = "Vicious"
                    Case Else
                        sDiff = "LOL"
                End Select

                ' Shows the resolution from My.Settings.ResX/ResY, not the ResX/ResY fields used
                ' by menu 3.
                Dim sStartD() As String = {"Start Demo...÷þDifficulty: ", sDiff, "|Control Settings|Options (", My.Settings.ResX, " x ", My.Settings.ResY, ")|*BEGIN DEMO!*|Cancel"}
                sText = String.Concat(sStartD)
                RefMenu = 98

            Case 99  'Difficulty Info 1 / Next | gm/tt
                sText = "For the demo, Normal difficulty| is the only one allowed.  The|full game has five difficulties,| from Kids' Mode, in which you|receive all the items to start,|to Vicious difficulty, which is|      pretty hard indeed!÷þOK"
            Case 100  'Difficulty Info 2 / Prev | gm/tt
                sText = "For the demo, Normal difficulty| is the only one allowed.  The|full game has five difficulties,| from Kids' Mode, in which you|receive all the items to start,|to Vicious difficulty, which is|      pretty hard indeed!÷þOK"

            Case 110
                sText = "Track your best game, time trial, and|100% completion times when you buy the|full version of Vicious Rabbit!  Go to| http://www.vrgame.example to purchase.÷þOK"
            Case 111
                sText = "Track your best game, time trial, and|100% completion times when you buy the|full version of Vicious Rabbit!  Go to| http://www.vrgame.example to purchase.÷þOK"
            Case 112
                sText = "Track your best game, time trial, and|100% completion times when you buy the|full version of Vicious Rabbit!  Go to| http://www.vrgame.example to purchase.÷þOK"
            Case 113
                sText = "Track your best game, time trial, and|100% completion times when you buy the|full version of Vicious Rabbit!  Go to| http://www.vrgame.example to purchase.÷þOK"

            Case 120  'Time Trial Menu
                sText = "Play and unlock new Time Trials|when you buy the full version of|Vicious Rabbit, made by Marianne|T. Woodbury.  Visit the website:|http://www.vrgame.example for more!÷þOK"
            Case 121  'Time Trial Complete String | in the Render Screen
                sText = " Time's Up!  In the full version, there are over 200| levels to explore, many more items and abilities to|collect, and many foes to beat to restore your lab and|bring the world back to order and peace!  Visit online:|   http://www.vrgame.example to buy Vicious Rabbit!÷þOK"

            Case 122  'dialog string for completing time trial
                ' The suffix depends on GameMode: values 2-7 pick TTBest1-6. Any other GameMode
                ' leaves the text with no "÷þ", so it lays out as a single header block.
                sText = "- " & GName & " -||Congratulations!  You finished|with a time of " & GetTimerVal(TimerVal) & "!"
                Select Case GameMode

                    Case 2
                        ' Uses ">=", so a time equal to the stored best also shows the new-best
                        ' line.
                        If My.Settings.TTBest1 >= TimerVal Then
                            sText &= "|     NEW BEST TIME!  YES!÷þRetry Time Trial|Back to Main Menu"
                        Else
                            sText &= "|(Best Time: " & GetTimerVal(My.Settings.TTBest1) & ")÷þRetry Time Trial|Back to Main Menu"
                        End If
                    Case 3
                        If My.Settings.TTBest2 >= TimerVal Then
                            sText &= "|     NEW BEST TIME!  YES!÷þRetry Time Trial|Back to Main Menu"
                        Else
                            sText &= "|(Best Time: " & GetTimerVal(My.Settings.TTBest2) & ")÷þRetry Time Trial|Back to Main Menu"
                        End If
                    Case 4
                        If My.Settings.TTBest3 >= TimerVal Then
                            sText &= "|     NEW BEST TIME!  YES!÷þRetry Time Trial|Back to Main Menu"
                        Else
                            sText &= "|(Best Time: " & GetTimerVal(My.Settings.TTBest3) & ")÷þRetry Time Trial|Back to Main Menu"
                        End If
                    Case 5
                        If My.Settings.TTBest4 >= TimerVal Then
                            sText &= "|     NEW BEST TIME!  YES!÷þRetry Time Trial|Back to Main Menu"
                        Else
                            sText &= "|(Best Time: " & GetTimerVal(My.Settings.TTBest4) & ")÷þRetry Time Trial|Back to Main Menu"
                        End If
                    Case 6
                        If My.Settings.TTBest5 >= TimerVal Then
                            sText &= "|     NEW BEST TIME!  YES!÷þRetry Time Trial|Back to Main Menu"
                        Else
                            sText &= "|(Best Time: " & GetTimerVal(My.Settings.TTBest5) & ")÷þRetry Time Trial|Back to Main Menu"
                        End If
                    Case 7
                        If My.Settings.TTBest6 >= TimerVal Then
                            sText &= "|     NEW BEST TIME!  YES!÷þRetry Time Trial|Back to Main Menu"
                        Else
                            sText &= "|(Best Time: " & GetTimerVal(My.Settings.TTBest6) & ")÷þRetry Time Trial|Back to Main Menu"
                        End If

                End Select

            Case 123  'dialog string for finishing the game with 100%
                Dim sBestTime As String = ""
                Dim sTimez As Decimal
                ' Difficulty 0-4 picks GMBest1-5. For any other value the label stays empty and
                ' sTimez keeps the Decimal default 0, so the new-best text appears only if
                ' TimerVal is 0 or less.
                Select Case My.Settings.Difficulty
                    Case 0
                        sBestTime = "(Kids' Mode)"
                        sTimez = My.Settings.GMBest1
                    Case 1
                        sBestTime = "(Easy)"
                        sTimez = My.Settings.GMBest2
                    Case 2
                        sBestTime = "(Normal)"
                        sTimez = My.Settings.GMBest3
                    Case 3
                        sBestTime = "(Hard)"
                        sTimez = My.Settings.GMBest4
                    Case 4
                        sBestTime = "(Vicious)"
                        sTimez = My.Settings.GMBest5
                End Select
                If sTimez >= TimerVal Then
                    Dim sComplete() As String = {"Good job, Vicious!  You have stopped|  the cats, crushed the glass, and|  rescued so many!  Now keep going|    for 100% of the food items!||NEW BEST TIME ", sBestTime, ":|              ", GetTimerVal(TimerVal), "÷þOK"}
                    sText = String.Concat(sComplete)
                Else
                    Dim sComplete() As String = {"Good job, Vicious!  You have stopped|  the cats, crushed the glass, and|  rescued so many!  Now keep going|    for 100% of the food items!||Completion Time ", sBestTime, ":|              ", GetTimerVal(TimerVal), "÷þOK"}
                    sText = String.Concat(sComplete)
                End If

            Case 124  'dialog string for juicing the 'fruit' at the end of the game - found all items
                Dim sBestTime As String = ""
                Dim sTimez As Decimal
                ' Same mapping onto GMOHP1-5. The not-best branch shows neither the label nor the
                ' time.
                Select Case My.Settings.Difficulty
                    Case 0
                        sBestTime = "(Kids' Mode)"
                        sTimez = My.Settings.GMOHP1
                    Case 1
                        sBestTime = "(Easy)"
                        sTimez = My.Settings.GMOHP2
                    Case 2
                        sBestTime = "(Normal)"
                        sTimez = My.Settings.GMOHP3
                    Case 3
                        sBestTime = "(Hard)"
                        sTimez = My.Settings.GMOHP4
                    Case 4
                        sBestTime = "(Vicious)"
                        sTimez = My.Settings.GMOHP5
                End Select
                If sTimez >= TimerVal Then
                    Dim sComplete() As String = {"WOW, you found and juiced 100%|of all food items!  Your lab|is fully restored!  Wonderful|job, Vicious!  Amazing work!||NEW BEST 100% TIME ", sBestTime, ":|                  ", GetTimerVal(TimerVal), "÷þYeah, I know!"}
                    sText = String.Concat(sComplete)
                Else
                    sText = "WOW, you found and juiced 100%|of all food items!  Your lab|is fully restored!  Wonderful|job, Vicious!  Amazing work!÷þThanks!"
                End If

            Case 125  'Time Trial Complete Options
                sText = "- " & GName & " -÷þRestart Time Trial|Keep Going!|Back to Start Screen"

                'Goal-completions Texts

            Case 180  'findall
                sText = "Excellent, Vicious!  You found|all 20 Rodenty Coins!  What an|amazing display of sleuth work!|I hope you enjoyed the journey|and had a blast along the way!|Again, thanks for playing VR!!!|Tell your friends and family!!!||- Marianne T. Woodbury, author÷þThis Game was THE BEST!"

            Case Else
                ' Has no markers, so the whole line serves as both header and options and is
                ' centered by its own length.
                sText = "Vicious Rabbit, made by Marianne T. Woodbury"
        End Select

        'measure out the strings to center the menu:
        Dim MenuBarSpot As Decimal = 0
        ' TextWidth and MenuText first hold character counts (header and options), and later the
        ' left x positions of those blocks.
        Dim TextWidth As Integer = 0
        Dim TextHight As Integer = 0
        Dim MenuText As Integer = 0
        ' Decimal, because "÷" adds 1.5 lines.
        Dim iLinez As Decimal = 0
        Dim iTempLine As Integer = 0
        Dim iMaxLLen As Integer = 0

        ' Measuring pass; it must mirror the drawing pass below exactly, or positions and cursor
        ' rows drift apart.
        For p As Integer = 0 To sText.Length - 1
            If sText.Substring(p, 1) = "|" Then   'end a line
                ' Each "|" closes a line, and that line's length competes for the widest.
                iLinez = iLinez + 1
                If iTempLine > iMaxLLen Then
                    iMaxLLen = iTempLine
                End If
                iTempLine = 0
            ElseIf sText.Substring(p, 1) = "÷" Then  'bar of hp
                ' The half-line gap sets MenuBarSpot. In "exit to desktop" (menu 4) it becomes
                ' 1.5, so the cursor at selection 0 sits on "Yes".
                iLinez = iLinez + 1.5
                MenuBarSpot = iLinez
                If iTempLine > iMaxLLen Then
                    iMaxLLen = iTempLine
                End If
                iTempLine = 0
            ElseIf sText.Substring(p, 1) = "œ" Then  'go back one level
                ' Moves the cursor origin to the current line without ending a line or counting as
                ' a character.
                MenuBarSpot = iLinez
            ElseIf sText.Substring(p, 1) = "þ" Then  'Title line
                ' The widest line so far becomes the header width, and the maximum resets so later
                ' lines measure only the options. Only the zero test on TextHight is used later.
                TextWidth = iMaxLLen
                TextHight = CInt(iLinez)
                iMaxLLen = 0
            Else
                ' Every other character, spaces included, counts as one width unit.
                iTempLine = iTempLine + 1
            End If
        Next
        ' The last line has no trailing "|", so its length is checked here.
        If iTempLine > iMaxLLen Then 'error correction if you want to type out a regular line
            iMaxLLen = iTempLine
        End If
        ' TextHight is 0 when "þ" never appeared or came before any line break; then the header
        ' takes the overall widest line.
        If TextHight = 0 Then
            TextWidth = iMaxLLen
        End If
        MenuText = iMaxLLen
        ' Zero when nothing measurable follows "þ"; the header width is used instead.
        If MenuText = 0 Then    'error correction for space with a bar but no real words afterword
            MenuText = TextWidth
        End If

        'fonts
        Dim sizeFont As Integer
        Dim bTitle As Boolean = True '  for the hp banner
        ' 32 is padding, 50 the row height, 134 the rabbit bar. Status at 10.5 lines gives
        ' 32+525+134=691. If ResY is 600, the 40 step gives 586 and the box top YY becomes 7.
        Dim iSiz As Integer = CInt(32 + (iLinez * 50) + 134)  'for just the size of the text box. interior.
        Dim StringJump As Integer = 50
        If iSiz > My.Settings.ResY Then
            iSiz = CInt(32 + (iLinez * 40) + 134)
            StringJump = 40
        End If
        If iSiz > My.Settings.ResY Then
            iSiz = CInt(32 + (iLinez * 32) + 134)
            StringJump = 32
        End If
        ' Once the 32 spacing still overflows, the bar's 134 pixels are dropped and it is not
        ' drawn.
        If iSiz > My.Settings.ResY Then 'if the bar will be cut off or whatever
            iSiz = CInt(32 + (iLinez * 32))
            StringJump = 32
            bTitle = False
        End If
        ' Last step at 30. No further fallback exists, so a very long text can still exceed ResY.
        If iSiz > My.Settings.ResY Then 'if the bar will be cut off or whatever
            iSiz = CInt(32 + (iLinez * 30))
            StringJump = 30
            bTitle = False
        End If

        ' On a level flagged -999, the bar is removed. The 134 is subtracted only if it was still
        ' included.
        If LvlPrecip(CurrentLevel) = -999 Then  'if a cats fight
            If bTitle = True Then iSiz = iSiz - 134
            bTitle = False
        End If

        ' Centers the box vertically. The result is negative when iSiz still exceeds ResY.
        Dim YY As Integer = CInt((My.Settings.ResY - iSiz) / 2)
        ' Width uses the wider of the header and options blocks. The font step drops 20, 18, 16,
        ' 14 until it fits ResX-24, and 14 stays even if it doesn't fit.
        Dim iW As Integer = 24 + (TextWidth * 20)
        If 24 + (MenuText * 20) > iW Then iW = 24 + (MenuText * 20)
        sizeFont = 20
        If iW > My.Settings.ResX - 24 Then
            iW = 24 + (TextWidth * 18)
            If 24 + (MenuText * 18) > iW Then iW = 24 + (MenuText * 18)
            sizeFont = 18
        End If
        If iW > My.Settings.ResX - 24 Then
            iW = 24 + (TextWidth * 16)
            If 24 + (MenuText * 16) > iW Then iW = 24 + (MenuText * 16)
            sizeFont = 16
        End If
        If iW > My.Settings.ResX - 24 Then
            iW = 24 + (TextWidth * 14)
            If 24 + (MenuText * 14) > iW Then iW = 24 + (MenuText * 14)
            sizeFont = 14
        End If

        ' Converts counts into centered left x positions for each block. Menu 4 at ResX 640 has a
        ' 31-character header and 3-character options. The 20 step gives 644, which is over 616,
        ' so step 18 is used. The header x is (640-582)/2=29 and the options x is (640-78)/2=281.
        TextWidth = CInt((My.Settings.ResX - (24 + (sizeFont * TextWidth))) / 2)
        MenuText = CInt((My.Settings.ResX - (24 + (sizeFont * MenuText))) / 2)
        Dim iMX As Integer = TextWidth
        Dim iMY As Decimal = 0
        'actually draw it here:
        iTempLine = 0
        ' The bar takes the top of the box, and all text shifts 134 pixels down below it.
        If bTitle = True Then
            DrawRabbitBar(YY)
            YY = YY + 134
        End If

        ' Drawing pass; iMY advances exactly as iLinez did. The cursor drawn after the loop sits
        ' 24 pixels left of the final iMX, at row MenuBarSpot+MenuSelection, 4 pixels down.
        For p As Integer = 0 To sText.Length - 1
            If sText.Substring(p, 1) = "|" Then   'end a line
                iTempLine = 0
                iMY = iMY + 1
            ElseIf sText.Substring(p, 1) = "÷" Then  'end a bar
                iTempLine = 0
                iMY = iMY + 1.5
            ElseIf sText.Substring(p, 1) = "œ" Then  'go back one level

            ElseIf sText.Substring(p, 1) = "þ" Then  'Title line
                ' From here, x switches to the options column. The cursor uses the final iMX, so
                ' it lines up with the options, or with the header when there is no "þ".
                iMX = MenuText
            Else
                iTempLine = iTempLine + 1
                ' iTempLine increases before drawing, so the first character sits one sizeFont
                ' right of iMX. ChooseCharacter maps each character to a sprite index. Sprites are
                ' always drawn 16x32: sizeFont sets only the spacing, and StringJump sets the row
                ' height.
                _D3DEngine.DrawSprite(Sprites(ChooseCharacter(sText.Substring(p, 1))), iMX + (iTempLine * sizeFont), YY + (iMY * StringJump), 16, 32)
            End If
        Next
        'menu cursor:
        _D3DEngine.DrawSprite(Sprites(16), iMX - 24, YY + 4 + (MenuBarSpot * StringJump) + (MenuSelection * StringJump), 21, 21)

    End Sub
End Class
