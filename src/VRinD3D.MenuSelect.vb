Partial Public Class VRinD3D
    Inherits System.Windows.Forms.Form

#Region "Menu Select"
    ''' <summary>
    ''' The resolution menu's items 0 to 11 index this table, and the item number is kept in Rezo.
    ''' For example, item 2 gives 1024 by 768. Rezo 12 (custom) and 13 (primary screen) have no
    ''' entry here and are set directly.
    ''' </summary>
    Private Shared ReadOnly Resolutions() As Size = {New Size(640, 480), New Size(800, 600), New Size(1024, 768), New Size(1280, 720), New Size(1280, 800), New Size(1280, 1024), New Size(1366, 768), New Size(1440, 900), New Size(1600, 900), New Size(1680, 1050), New Size(1920, 1080), New Size(1920, 1200)}
    ''' <summary>
    ''' The friction menu's items 0 to 12 index these 13 values, so item 5 gives 1. The Friction
    ''' case checks MenuSelection &lt; 13 before indexing.
    ''' </summary>
    Private Shared ReadOnly Frictions() As Decimal = {0.5D, 0.6D, 0.7D, 0.8D, 0.9D, 1D, 1.1D, 1.2D, 1.3D, 1.4D, 1.5D, 1.75D, 2D}

    ''' <summary>
    ''' Does what the highlighted item of the open menu says, as DrawMenu lists the items. Shared
    ''' submenus (controls, options, exit) go back to RefMenu.
    ''' </summary>
    Private Sub MenuSelect()
        ' OnMenu picks the open menu and MenuSelection the highlighted item. A menu number with no
        ' case here does nothing when selected.
        Select Case OnMenu
            Case 0 'Pause
                Select Case MenuSelection
                    Case 0 : PauseBack()
                    Case 1 : GoMenu(1)
                    ' RefMenu is set to 0 so these shared submenus come back to pause. The title
                    ' menu opens them without setting RefMenu here, so they return to whatever
                    ' RefMenu already holds.
                    Case 2 : RefMenu = 0 : GoMenu(2)
                    Case 3 : RefMenu = 0 : GoMenu(3)
                    Case 4 : GoMenu(5)
                    Case 5 : RefMenu = 0 : GoMenu(4)
                End Select
            ' Menu 1 goes back to pause whatever item is highlighted.
            Case 1 : GoMenu(0)
            Case 2 'Controls
                Select Case MenuSelection
                    ' Controls leads to 60 (keyboard), 70 (joystick) and 61/71 (reset prompts).
                    ' The notice menus 62/72 after a reset and 63/73 after a save all return to 2.
                    Case 0 : GoMenu(60)
                    Case 1 : GoMenu(70)
                    Case 2 : GoMenu(61)
                    Case 3 : GoMenu(71)
                    Case 4 : GoMenu(RefMenu)
                End Select
            Case 61
                ' Only item 0 resets the keys; any other item returns to controls with nothing
                ' changed.
                If MenuSelection = 0 Then ResetKeys() : GoMenu(62) Else GoMenu(2)
            Case 71
                If MenuSelection = 0 Then ResetJoy() : GoMenu(72) Else GoMenu(2)
            Case 62, 63, 72, 73 : GoMenu(2)
            Case 60 'Keyboard
                Select Case MenuSelection
                    Case 0 To 7
                        ' The inline table maps items to ControlKey slots, because the menu order
                        ' differs from the slot order. For example, item 3 sets ActiveKey 5 (Jump)
                        ' and item 7 sets 0 (Up). GetKey = 1 then waits for the key press.
                        ActiveKey = {2, 3, 4, 5, 6, 7, 8, 0}(MenuSelection)
                        GetKey = 1
                        GetKeyStr = "Press a key for it|(Escape cancels)"
                    Case 8
                        ' Each setting takes the slot given in the KeysFromSettings list, and Save
                        ' stores them before the saved notice, menu 63, opens.
                        My.Settings.UpKey = ControlKey(0)
                        My.Settings.DownKey = ControlKey(1)
                        My.Settings.LeftKey = ControlKey(2)
                        My.Settings.RightKey = ControlKey(3)
                        My.Settings.ItemUpKey = ControlKey(7)
                        My.Settings.ItemDownKey = ControlKey(8)
                        My.Settings.ItemKey = ControlKey(6)
                        My.Settings.JumpKey = ControlKey(5)
                        My.Settings.RunKey = ControlKey(4)
                        My.Settings.InteractKey = ControlKey(0)
                        My.Settings.Save()
                        GoMenu(63)
                    ' Cancel reloads the stored keys, which drops any unsaved reassignments made
                    ' in this menu.
                    Case 9 : KeysFromSettings() : GoMenu(2)
                End Select
            Case 70 'Joystick
                Select Case MenuSelection
                    Case 0 To 6
                        ' Unlike the keyboard menu, joystick items 0 to 6 are the ControlJoy slots
                        ' themselves, so item 1 reassigns Jump.
                        ActiveJoy = MenuSelection
                        GetJoy = 1
                        GetJoyStr = "Press a button for it|(Escape cancels)"
                    ' The toggle changes only the in-memory value. It is stored only by item 8,
                    ' and item 9 restores it from the settings.
                    Case 7 : useUp = Not useUp
                    Case 8
                        My.Settings.ItemUpJoy = ControlJoy(3)
                        My.Settings.ItemDownJoy = ControlJoy(4)
                        My.Settings.ItemJoy = ControlJoy(2)
                        My.Settings.JumpJoy = ControlJoy(1)
                        My.Settings.RunJoy = ControlJoy(0)
                        My.Settings.InteractJoy = ControlJoy(5)
                        My.Settings.PauseJoy = ControlJoy(6)
                        My.Settings.UseUpJoy = useUp
                        My.Settings.Save()
                        GoMenu(73)
                    Case 9
                        JoyFromSettings()
                        useUp = My.Settings.UseUpJoy
                        GoMenu(2)
                End Select
            Case 3 'Options
                Select Case MenuSelection
                    ' The same resolution list opens as 150 when RefMenu is 97 or more, otherwise
                    ' as 50. Both numbers share one case below.
                    Case 0 : GoMenu(If(RefMenu >= 97, 150, 50))
                    Case 1 : Windowd = Not Windowd
                    ' vsink holds 0 or 1, so 1 - vsink flips it.
                    Case 2 : vsink = 1 - vsink
                    Case 3 : GoMenu(51)
                    Case 4 : GoMenu(91)
                    Case 5 : TimerVis = Not TimerVis
                    ' Colorz cycles 0, 1, 2 and back to 0.
                    Case 6 : Colorz = (Colorz + 1) Mod 3
                    Case 7
                        ' Apply writes every option and then calls ResetRes. If anything throws,
                        ' the settings go back to their defaults and are reloaded into the fields,
                        ' and menu 79 shows instead of 78.
                        Try
                            My.Settings.Resolution = Rezo
                            My.Settings.ResX = ResX
                            My.Settings.ResY = ResY
                            My.Settings.Windowed = Windowd
                            My.Settings.VSync = vsink
                            My.Settings.Music = Muzak
                            My.Settings.Friction = Frixtion
                            My.Settings.TimerVis = TimerVis
                            My.Settings.Psych = Colorz
                            My.Settings.CustomResX = CResX
                            My.Settings.CustomResY = CResY
                            My.Settings.Save()
                            ResetRes()
                            GoMenu(78)
                        Catch ex As Exception
                            My.Settings.Reset()
                            OptionsFromSettings()
                            GoMenu(79)
                        End Try
                    ' Cancel reloads the stored options, discarding changes, and returns to the
                    ' menu in RefMenu.
                    Case 8 : OptionsFromSettings() : GoMenu(RefMenu)
                End Select
            Case 78, 79, 54 : GoMenu(3)
            Case 50, 150 'Resolution
                Select Case MenuSelection
                    ' For example, item 4 sets 1280 by 800 and Rezo 4.
                    Case 0 To 11
                        ResX = Resolutions(MenuSelection).Width
                        ResY = Resolutions(MenuSelection).Height
                        Rezo = MenuSelection
                        GoMenu(3)
                    Case 12
                        ' GetNumber = 1 turns on number entry into ResString, which is cleared
                        ' first. Menu 52 asks for the width.
                        GetNumber = 1
                        ResString = ""
                        GoMenu(52)
                    Case 13
                        ResX = Screen.PrimaryScreen.Bounds.Width
                        ResY = Screen.PrimaryScreen.Bounds.Height
                        Rezo = 13
                        GoMenu(3)
                    Case 14 : GoMenu(3)
                End Select
            Case 52 'Custom width, then height
                ' The width must be 640 to 3840. Val gives 0 for non-numeric text, so such text
                ' fails the check. ResString is cleared either way, so a rejected width is simply
                ' typed again; "1500" passes and opens 53.
                If Val(ResString) >= 640 And Val(ResString) <= 3840 Then
                    CResX = Val(ResString)
                    GoMenu(53)
                End If
                ResString = ""
            Case 53
                ' The height must be 480 to 3840. Only once both values pass do ResX and ResY
                ' change, with Rezo 12 marking a custom size and number entry turned off.
                If Val(ResString) >= 480 And Val(ResString) <= 3840 Then
                    CResY = Val(ResString)
                    ResX = CResX
                    ResY = CResY
                    Rezo = 12
                    GetNumber = 0
                    GoMenu(54)
                End If
                ResString = ""
            Case 51 'Audio
                ' Audio items 0 to 3 become Muzak; any later item returns without a change.
                If MenuSelection < 4 Then Muzak = MenuSelection
                GoMenu(3)
            Case 91 'Friction
                ' Any item past the table returns without a change.
                If MenuSelection < 13 Then Frixtion = Frictions(MenuSelection)
                GoMenu(3)
            Case 4 'Exit to desktop
                ' Item 0 closes the form; any other item returns to RefMenu.
                If MenuSelection = 0 Then Close() Else GoMenu(RefMenu)
            Case 5 'Quit to the title
                If MenuSelection = 0 Then Init(0) Else GoMenu(0)
            Case 10, 20 'Save or load slots
                ' Slot items 0 to 9 become SavePointer 1 to 10, which is the range SaveSlot
                ' accepts. Menu 10 leads to its confirm menu 11 and 20 to 21, and item 10 or above
                ' resumes play.
                If MenuSelection < 10 Then
                    SavePointer = MenuSelection + 1
                    GoMenu(OnMenu + 1)
                Else
                    PauseBack()
                End If
            Case 11
                ' Item 1 goes back to the slot list. Any other item tries the save and shows 12 on
                ' success or 13 on failure.
                If MenuSelection = 1 Then
                    GoMenu(10)
                ElseIf SaveGameTo(SavePointer) Then
                    GoMenu(12)
                Else
                    GoMenu(13)
                End If
            Case 21
                ' The load confirm works the same way: item 1 goes back, and otherwise 22 or 23
                ' shows the result.
                If MenuSelection = 1 Then
                    GoMenu(20)
                ElseIf LoadGameFrom(SavePointer) Then
                    GoMenu(22)
                Else
                    GoMenu(23)
                End If
            ' These result and notice menus all resume play when dismissed.
            Case 12, 13, 22, 23, 30, 41, 123, 124, 180 : PauseBack()
            Case 40 'Game over
                If MenuSelection = 0 Then
                    ' Continuing resets lives, halves points with integer division (301 becomes
                    ' 150) and lowers TimerVal by 3600.
                    RabbitBETA.Lives = GetNumLives()
                    RabbitBETA.Points \= 2
                    TimerVal -= 60 * 60
                    GoMenu(41)
                Else
                    Init(0)
                End If
            Case 97 'Title
                Select Case MenuSelection
                    ' The title's options item (4) opens 3, whose resolution entry checks RefMenu
                    ' >= 97.
                    Case 0 : GoMenu(98)
                    Case 1 : GoMenu(120)
                    Case 2 : GoMenu(110)
                    Case 3 : GoMenu(2)
                    Case 4 : GoMenu(3)
                    Case 5 : PauseBack()
                    Case 6 : GoMenu(4)
                End Select
            Case 98 'Start the demo
                Select Case MenuSelection
                    Case 0 : GoMenu(99)
                    Case 1 : GoMenu(2)
                    Case 2 : GoMenu(3)
                    Case 3 : Init(1)
                    Case 4 : GoMenu(97)
                End Select
            Case 99, 100 : GoMenu(98)
            Case 110 To 113, 120 : GoMenu(97)
            Case 121 : Init(0)
            Case 122
                ' Item 0 restarts in GameMode; any other item goes to Init(0).
                If MenuSelection = 0 Then Init(GameMode) Else Init(0)
            Case 125
                Select Case MenuSelection
                    Case 0 : Init(GameMode)
                    Case 1 : PauseBack()
                    Case 2 : Init(0)
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' Opens a menu with its first item highlighted.
    ''' </summary>
    Private Sub GoMenu(ByVal Menu As Integer)
        ' Resetting MenuSelection here is what makes every menu open on its first item.
        OnMenu = Menu
        MenuSelection = 0
    End Sub

    ''' <summary>
    ''' The keyboard controls as saved: 0 Up (also Interact), 1 Down, 2 Left, 3 Right, 4 Run, 5 Jump,
    ''' 6 Item, 7 Item Up, 8 Item Down, 9 Interact.
    ''' </summary>
    Private Sub KeysFromSettings()
        ' Called when keyboard changes are cancelled, so the slots match the stored keys again.
        ControlKey(0) = My.Settings.UpKey
        ControlKey(1) = My.Settings.DownKey
        ControlKey(2) = My.Settings.LeftKey
        ControlKey(3) = My.Settings.RightKey
        ControlKey(4) = My.Settings.RunKey
        ControlKey(5) = My.Settings.JumpKey
        ControlKey(6) = My.Settings.ItemKey
        ControlKey(7) = My.Settings.ItemUpKey
        ControlKey(8) = My.Settings.ItemDownKey
        ControlKey(9) = My.Settings.InteractKey
    End Sub

    ''' <summary>
    ''' The joystick buttons as saved: 0 Run, 1 Jump, 2 Item, 3 Item Up, 4 Item Down, 5 Interact, 6
    ''' Pause.
    ''' </summary>
    Private Sub JoyFromSettings()
        ' Called when joystick changes are cancelled; the caller restores useUp separately.
        ControlJoy(0) = My.Settings.RunJoy
        ControlJoy(1) = My.Settings.JumpJoy
        ControlJoy(2) = My.Settings.ItemJoy
        ControlJoy(3) = My.Settings.ItemUpJoy
        ControlJoy(4) = My.Settings.ItemDownJoy
        ControlJoy(5) = My.Settings.InteractJoy
        ControlJoy(6) = My.Settings.PauseJoy
    End Sub

    ''' <summary>
    ''' The game options as saved, for the options menu to show and change.
    ''' </summary>
    Private Sub OptionsFromSettings()
        ' Called by Options cancel and after a failed apply, so the menu shows the stored values.
        Rezo = My.Settings.Resolution
        ResX = My.Settings.ResX
        ResY = My.Settings.ResY
        Windowd = My.Settings.Windowed
        vsink = My.Settings.VSync
        Muzak = My.Settings.Music
        Frixtion = My.Settings.Friction
        TimerVis = My.Settings.TimerVis
        Colorz = My.Settings.Psych
        CResX = My.Settings.CustomResX
        CResY = My.Settings.CustomResY
    End Sub
#End Region
End Class
