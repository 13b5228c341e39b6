' Converts game progress to and from a text format with one value per line, and stores such text
' in one of ten user settings. SaveString walks every level from 0 to MaxLevel and writes each
' section as a count followed by the block indices, and any extra values, that differ from the
' default. It also writes rabbit stats, several of them shifted by fixed offsets. LoadGame first
' loads level data for the current Editor mode, then reads the same sections in the same order.
' For each section it resets every block to its default before applying the listed blocks, and it
' removes each offset. The two methods must keep the same section order, since the reader has no
' field names to resync on.
Imports Microsoft.DirectX.Direct3D
Imports Microsoft.DirectX
Imports Microsoft.DirectX.DirectInput
Imports Microsoft.DirectX.AudioVideoPlayback
Imports System
Imports System.IO

Partial Public Class VRinD3D
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True after the whole file is applied. Returns False if any read, conversion or block
    ''' index fails, for example when a non-numeric line meets an Integer target. Fields assigned
    ''' before a failure keep their new values.
    ''' </summary>
    Public Function LoadGame(ByVal FN As String) As Boolean
        ' The Editor mode decides what is loaded before the save file is read: 0 calls
        ' LoadGamePlay, 1 loads justrun.vrg and 2 reloads CurrentFile. Any other value loads
        ' nothing here.
        If Editor = 0 Then 'Game
            LoadGamePlay()
        ElseIf Editor = 1 Then 'Justrun.vrg
            LoadFile("justrun.vrg")
        ElseIf Editor = 2 Then 'Game Editing
            LoadFile(CurrentFile)
        End If

        Try 'Comments about Try Catch
            'Stuff that could cause an error goes in this block
            StreemReader = New StreamReader(FN)
            ' The first three lines are a header: the first is skipped, the second is kept as the
            ' version for the stats check further down, and the third is skipped.
            StreemReader.ReadLine() 'Code copyright

            Dim Version As String = StreemReader.ReadLine 'Version check

            StreemReader.ReadLine()
            ' MaxLevels is inclusive: every section loop runs from level 0 to MaxLevels, matching
            ' the 0 To MaxLevel loops in SaveString.
            Dim MaxLevels As Integer = StreemReader.ReadLine() 'Levels
            Dim Counter As Integer 'Ugh.
            Dim Counter2 As Integer
            Dim Temp As Integer
            For I = 0 To MaxLevels 'currentlevel
                Counter = StreemReader.ReadLine() 'Invisible
                ' Every block of the level is made visible first, so only the indices listed in
                ' the file end up invisible, and a count of 0 leaves the whole level visible.
                ' Listed indices go straight into Blocks(I), so an out-of-range index throws and
                ' the load returns False.
                For T = StartingBlock(I) To MaxBlock(I) - 1 'I = currentlevel; Temp = counter; thus I = currentblock
                    Blocks(I)(T).visible = True 'Assume everything is visible
                Next
                If Counter > 0 Then
                    'Changes appropriated blocks to invisible
                    For T = 0 To Counter - 1
                        Temp = StreemReader.ReadLine()
                        Blocks(I)(Temp).visible = False 'Changes the blocks to inactive
                    Next
                End If
            Next

            'Switches
            For I = 0 To MaxLevels
                ' Each switch entry is three lines: block index, Toggled, then Toggle. Unlike the
                ' other sections, blocks not listed are not reset here.
                Counter = StreemReader.ReadLine()
                If Counter > 0 Then
                    For T = 0 To Counter - 1
                        Temp = StreemReader.ReadLine()
                        Blocks(I)(Temp).Toggled = StreemReader.ReadLine
                        Blocks(I)(Temp).Toggle = StreemReader.ReadLine
                        ' Toggle decides how the saved state is redrawn. Toggle 0 with Toggled = 1
                        ' shows TextureNumOn, 2 changes nothing, and 3 swaps TextureNum and
                        ' TextureNumOn once per listed block.
                        Select Case Blocks(I)(Temp).Toggle
                            Case 0 'Toggled
                                If Blocks(I)(Temp).Toggled = 1 Then
                                    Blocks(I)(Temp).TextureNum = Blocks(I)(Temp).TextureNumOn
                                End If
                            Case 2 'Activate
                            Case 3 'Reversing
                                Dim TextureStorage As Integer
                                TextureStorage = Blocks(I)(Temp).TextureNum
                                Blocks(I)(Temp).TextureNum = Blocks(I)(Temp).TextureNumOn
                                Blocks(I)(Temp).TextureNumOn = TextureStorage
                        End Select
                    Next
                End If
            Next
            'Door
            For I = 0 To MaxLevels 'currentlevel
                Counter = StreemReader.ReadLine() 'Hidden
                ' Hidden is reset to 0 across the level, then each listed block gets hidden = 1
                ' and is also made Landable.
                For T = StartingBlock(I) To MaxBlock(I) - 1 'I = currentlevel; Temp = counter; thus I = currentblock
                    Blocks(I)(T).hidden = 0 'Assume nothing is hidden
                Next
                If Counter > 0 Then
                    'Changes appropriated blocks to hidden
                    For T = 0 To Counter - 1
                        Temp = StreemReader.ReadLine()
                        Blocks(I)(Temp).hidden = 1
                        Blocks(I)(Temp).Landable = True
                    Next
                End If
            Next

            ' The textures for CurrentLevel are loaded here and again after GoThroughDoor at the
            ' end.
            CurrentLevel = StreemReader.ReadLine() 'Note: Screen Number is dependant on level
            LoadLevelTextures(CurrentLevel)

            Dim NewLevel As Integer
            NewLevel = StreemReader.ReadLine() 'Note: Screen Number is dependant on level
            ' SaveString writes 828 - CurrentLevel on this line, so an unchanged pair sums to 828;
            ' for example, level 5 is saved as 5 and 823. Any other sum sets NeedsKey and switches
            ' CurrentLevel to the second value.
            If NewLevel + CurrentLevel <> 828 Then
                NeedsKey = 1
                CurrentLevel = NewLevel
            End If

            ' SaveString adds fixed offsets to the position lines (Left + 242, Top + 410), and
            ' they are removed here. DLocation is then rebuilt from Location and Offset, and both
            ' forces are zeroed so the rabbit starts at rest.
            RabbitBETA.Left = StreemReader.ReadLine - 242
            RabbitBETA.Top = StreemReader.ReadLine - 410
            RabbitBETA.DLocation = RabbitBETA.Location - RabbitBETA.Offset
            HorizontalForce = 0
            VerticalForce = 0

            ' Points are stored twice: once plus 316318 and once as Points * 3 - 47. With 100
            ' points the lines are 316418 and 253, and (253 + 47) / 3 = 100; whenever the second
            ' figure is lower, the lower one is kept.
            RabbitBETA.Points = StreemReader.ReadLine - 316318

            Temp = (StreemReader.ReadLine + 47) / 3 'Temp serves as a temporary holder of points
            If Temp < RabbitBETA.Points Then
                RabbitBETA.Points = Temp
            End If

            Counter = 0 'Reset the amount of items collected
            ' All 16 item slots are cleared first, and any non-zero line restores that item.
            ' SaveString writes a random value from 1 to 412 for held items and 0 otherwise, so a
            ' held item always reads as non-zero.
            For Counter2 = 0 To 15 'Add or subtract the parameters to all the items (16)
                RabbitBETA.LoseItem(Counter2)
                If StreemReader.ReadLine() <> 0 Then 'If the value of "Item added" is not 0 then have RabbitBETA receive the new item
                    RabbitBETA.GetItem(Counter2)
                End If
            Next

            ' The stats block is read only when the version line is exactly "1.16"; for any other
            ' version the next line is taken as Lives.
            If Version = "1.16" Then
                'New levels have been added to the game -- new things gotta be saved and the like.
                RabbitBETA.Offense = StreemReader.ReadLine
                RabbitBETA.Defense = StreemReader.ReadLine
                RabbitBETA.Health = StreemReader.ReadLine
                RabbitBETA.HealthMax = StreemReader.ReadLine
                RabbitBETA.Collected = StreemReader.ReadLine

            End If

            ' Lives was saved plus 10910.
            RabbitBETA.Lives = StreemReader.ReadLine - 10910

            For I = 0 To MaxLevels 'currentlevel
                ' Each harmful entry is four lines: index, HP, Offense and Defense. All other
                ' blocks of the level are set not harmful.
                Counter = StreemReader.ReadLine() 'Harmful
                For T = StartingBlock(I) To MaxBlock(I) - 1 'I = currentlevel; Temp = counter; thus I = currentblock
                    Blocks(I)(T).harmful = False 'Assume everything is not harmful
                Next
                If Counter > 0 Then
                    For T = 0 To Counter - 1
                        Temp = StreemReader.ReadLine()
                        Blocks(I)(Temp).harmful = True
                        Blocks(I)(Temp).HP = StreemReader.ReadLine()
                        Blocks(I)(Temp).Offense = StreemReader.ReadLine()
                        Blocks(I)(Temp).Defense = StreemReader.ReadLine()
                    Next
                End If
            Next

            ' Juiced was saved minus 336, so adding 336 restores it.
            RabbitBETA.Juiced = StreemReader.ReadLine() + 336

            For I = 0 To MaxLevels 'currentlevel
                ' Each points entry is an index followed by the value saved minus 5658. Blocks not
                ' listed are reset to 0 points.
                Counter = StreemReader.ReadLine() 'Points
                For T = StartingBlock(I) To MaxBlock(I) - 1 'I = currentlevel; Temp = counter; thus I = currentblock
                    Blocks(I)(T).Points = 0 'Assume no block gives points
                Next
                If Counter > 0 Then
                    For T = 0 To Counter - 1
                        Temp = StreemReader.ReadLine()
                        Blocks(I)(Temp).Points = StreemReader.ReadLine + 5658

                    Next
                End If
            Next

            ' Reading stops after the block points section, so the timer, difficulty, coin and
            ' trailing text lines written by SaveString are not read here. The reader is closed
            ' before GoThroughDoor moves the rabbit into CurrentLevel at its X and Y.
            StreemReader.Close()
            GoThroughDoor(CurrentLevel, RabbitBETA.X, RabbitBETA.Y)
            LoadLevelTextures(CurrentLevel)
            Return True
        Catch ex As Exception
            'Stuff that happens if the code fails
            If StreemReader IsNot Nothing Then StreemReader.Close()
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Copies the text into one of ten user settings, File1 to File10. A Slot outside 1 to 10
    ''' matches no case and still returns True; only an exception during the assignment gives False.
    ''' </summary>
    Public Function SaveSlot(ByVal Str As String, ByVal Slot As Byte) As Boolean
        Try
            Select Case Slot
                Case 1
                    My.Settings.File1 = Str
                Case 2
                    My.Settings.File2 = Str
                Case 3
                    My.Settings.File3 = Str
                Case 4
                    My.Settings.File4 = Str
                Case 5
                    My.Settings.File5 = Str
                Case 6
                    My.Settings.File6 = Str
                Case 7
                    My.Settings.File7 = Str
                Case 8
                    My.Settings.File8 = Str
                Case 9
                    My.Settings.File9 = Str
                Case 10
                    My.Settings.File10 = Str
            End Select
        Catch ex As Exception
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Builds the save text one value per line, joined with vbCrLf, in the exact order LoadGame
    ''' reads it. The text is built in the FN member, so the last result stays there after the call.
    ''' Any exception returns the literal "None" instead of partial text.
    ''' </summary>
    Public Function SaveString() As String
        Try
            Dim Counter As Integer
            Dim Counter2 As Integer
            Dim Counter3 As Integer
            FN = ""
            FN += "Vicious Rabbit, (C) Jordan P. Miller, 2009-2011 and on.  Jesus is Lord, Romans 10.9"
            ' The version line must stay "1.16" for LoadGame to read the stats block. The fixed
            ' line after it is skipped by the loader.
            FN += vbCrLf & "1.16"
            FN += vbCrLf & "323-623"
            FN += vbCrLf & MaxLevel
            ' Each section counts the matching blocks in a first pass and writes their indices in
            ' a second, because the loader needs the count before the list. Both passes must use
            ' the same test, or the count and the list disagree.
            For Counter = 0 To MaxLevel 'Invisible
                Counter2 = 0
                For Counter3 = StartingBlock(Counter) To MaxBlock(Counter) - 1
                    If Not Blocks(Counter)(Counter3).Visible = True Then
                        Counter2 = Counter2 + 1
                    End If
                Next

                FN += vbCrLf & Counter2
                For Counter3 = StartingBlock(Counter) To MaxBlock(Counter) - 1
                    If Not Blocks(Counter)(Counter3).Visible = True Then
                        FN += vbCrLf & Counter3
                    End If
                Next
            Next


            'Switched
            For Counter = 0 To MaxLevel
                Counter2 = 0
                For Counter3 = StartingBlock(Counter) To MaxBlock(Counter) - 1
                    ' A block is saved as switched when Toggled + Toggle is above 0, so a block
                    ' with both at 0 is left out and keeps its level-file state on load.
                    If Blocks(Counter)(Counter3).Toggled + Blocks(Counter)(Counter3).Toggle > 0 Then
                        Counter2 = Counter2 + 1
                    End If
                Next
                FN += vbCrLf & Counter2
                For Counter3 = StartingBlock(Counter) To MaxBlock(Counter) - 1
                    If Blocks(Counter)(Counter3).Toggled + Blocks(Counter)(Counter3).Toggle > 0 Then 'If the block is destroyed or used, don't do it again.
                        FN += vbCrLf & Counter3
                        FN += vbCrLf & Blocks(Counter)(Counter3).Toggled
                        FN += vbCrLf & Blocks(Counter)(Counter3).Toggle
                    End If
                Next
            Next

            'Door
            For Counter = 0 To MaxLevel
                Counter2 = 0
                For Counter3 = StartingBlock(Counter) To MaxBlock(Counter) - 1
                    If Blocks(Counter)(Counter3).Hidden = 1 Then
                        Counter2 = Counter2 + 1
                    End If
                Next
                FN += vbCrLf & Counter2
                For Counter3 = StartingBlock(Counter) To MaxBlock(Counter) - 1
                    If Blocks(Counter)(Counter3).Hidden = 1 Then
                        FN += vbCrLf & Counter3
                    End If
                Next
            Next

            ' The level is followed by 828 minus the level, which LoadGame checks by summing the
            ' two lines.
            FN += vbCrLf & CurrentLevel


            'RNG key door
            FN += vbCrLf & (828 - CurrentLevel)


            'Rabbit details
            FN += vbCrLf & RabbitBETA.Left + 242
            FN += vbCrLf & RabbitBETA.Top + 410

            FN += vbCrLf & RabbitBETA.Points + 316318
            ' The second points line is the check value that LoadGame turns back with (value + 47)
            ' / 3.
            FN += vbCrLf & (RabbitBETA.Points * 3) - 47


            Counter = 0 'Collectables
            For Counter2 = 0 To 15
                If RabbitBETA(Counter2) = True Then
                    ' Held items get a random value from 1 to 412, never 0. Counter was set to 0
                    ' above, so items not held are written as 0.
                    FN += vbCrLf & Int(Rnd() * 412) + 1
                Else
                    FN += vbCrLf & Counter
                End If
            Next
            FN += vbCrLf & RabbitBETA.Offense
            FN += vbCrLf & RabbitBETA.Defense
            FN += vbCrLf & RabbitBETA.Health
            FN += vbCrLf & RabbitBETA.HealthMax
            FN += vbCrLf & RabbitBETA.Collected
            ' Lives is written plus 10910 after the five stats, and LoadGame reads those five only
            ' when the version is 1.16.
            FN += vbCrLf & RabbitBETA.Lives + 10910




            'Harmful
            For Counter = 0 To MaxLevel
                Counter2 = 0
                For Counter3 = StartingBlock(Counter) To MaxBlock(Counter) - 1
                    If Blocks(Counter)(Counter3).Harmful = True Then
                        Counter2 = Counter2 + 1
                    End If
                Next
                FN += vbCrLf & Counter2
                For Counter3 = StartingBlock(Counter) To MaxBlock(Counter) - 1
                    If Blocks(Counter)(Counter3).Harmful = True Then
                        FN += vbCrLf & Counter3
                        FN += vbCrLf & Blocks(Counter)(Counter3).HP
                        FN += vbCrLf & Blocks(Counter)(Counter3).Offense
                        FN += vbCrLf & Blocks(Counter)(Counter3).Defense
                    End If
                Next
            Next

            ' Juiced is written minus 336. Only blocks with positive Points follow, each as an
            ' index and Points - 5658.
            FN += vbCrLf & RabbitBETA.Juiced - 336

            For Counter = 0 To MaxLevel
                Counter2 = 0
                For Counter3 = StartingBlock(Counter) To MaxBlock(Counter) - 1
                    If Blocks(Counter)(Counter3).Points > 0 Then
                        Counter2 = Counter2 + 1
                    End If
                Next

                FN += vbCrLf & Counter2
                For Counter3 = StartingBlock(Counter) To MaxBlock(Counter) - 1
                    If Blocks(Counter)(Counter3).Points > 0 Then
                        FN += vbCrLf & Counter3
                        FN += vbCrLf & Blocks(Counter)(Counter3).Points - 5658
                    End If
                Next
            Next

            'TimerVal
            FN += vbCrLf & TimerVal + 12478
            ' The timer is written twice with different offsets, followed by difficulty times 20
            ' and coins minus 56; LoadGame does not read these lines.
            FN += vbCrLf & TimerVal - 44181

            'difficulty
            FN += vbCrLf & My.Settings.Difficulty * 20

            'Coins
            FN += vbCrLf & RabbitBETA.RCoins - 56


            ' A fixed marker line ends the data, and the plain text lines after it are read by no
            ' code here.
            FN += vbCrLf & "146-412"
            'Signature used for knowing when to stop.
            FN += vbCrLf & "Thank you for playing Vicious Rabbit.  I hope you enjoy the game -- it's been fun overall to make."
            FN += vbCrLf & "I figure I'd make the Save File interesting by leaving random comments."
            FN += vbCrLf & "I've put a great deal of work into this game during a frustrating era of my life, but it's been very therapeutic."
            FN += vbCrLf & "The engine is completely original outside of use of the Direct3D/X wrapper.  It's been a neat exercise in problem solving."
            FN += vbCrLf & "My friend Sam joked that I should lease out the engine used for the game Crysis.  Heh.  That would be overkill for a 2D game."
            FN += vbCrLf & "I learned to read with a computer manual and the Bible.  Interesting how I'm an ordained pastor who programs games."
            FN += vbCrLf & "My passion in life is telling people about Jesus.  Do you believe in Him?  Do you trust Him for forgiveness and salvation?"
            FN += vbCrLf & "God has offered forgiveness for any disobedience against His commands (sin).  Have you accepted this for yourself?"
            FN += vbCrLf & "We all need to accept Jesus' sacrifice.  Otherwise, God's wrath remains on our disobedience.  Yet He offers us a way to peace.  Follow Jesus!"
            FN += vbCrLf & "What can you take from Vicious Rabbit?  There are definitely themes of selflessness vs. selfishness, loyalty, bravery in the face of calamity,"
            FN += vbCrLf & "integrity, and resourcefulness.  Much of it is also hilariously absurd, but my intent there is to entertain."
            FN += vbCrLf & "It's also somewhat of a collect-a-thon, but hopefully the items and dialog made it worthwhile.  A lot of the numbers have significance, too."
            FN += vbCrLf & "I have a ton of ideas for items in future games.  Hopefully they won't stink, lol."
            FN += vbCrLf & "Will there be a Vicious Rabbit 2?  Probably, but I'll rest my mind for a while after this."
            FN += vbCrLf & "**END**"
            FN += vbCrLf & "12142009-03192011" ' End of the update and the date it was done on
            FN += vbCrLf & "- Jordan P. Miller -"
            FN += vbCrLf & "Thanks for playing and God bless you."

            Return FN
        Catch ex As Exception
            Return "None"
        End Try
    End Function

End Class
