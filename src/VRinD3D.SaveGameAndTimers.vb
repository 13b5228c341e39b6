' Writes the game state to a plain text save file and handles timer ticks for hurt invulnerability
' and counting. SaveGame writes a fixed header and then sections in a fixed order: per-level lists
' of collected, toggled, hidden, harmful and point-bearing blocks, interleaved with the current
' level, position, points, item flags, lives and juice. Each per-level section writes a count
' followed by that many entries, so a reader must consume the sections in exactly this order.
' HurtTimer_Tick ends invulnerability after a set number of ticks, and FPSTimer_Tick only counts
' ticks.
Imports System.Drawing.Drawing2D
Imports Microsoft.DirectX.AudioVideoPlayback
Partial Public Class VRinD3D
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True only when every line is written and the file is closed. Any exception returns
    ''' False and can leave a partial file behind. The StreamWriter path constructor overwrites an
    ''' existing file of the same name.
    ''' </summary>
    Public Function SaveGame(ByVal FN As String) As Boolean
        Dim myFile As IO.StreamWriter = Nothing
        Try
            myFile = New IO.StreamWriter(FN)
            myFile.WriteLine("VR Save File")
            myFile.WriteLine("1.00")
            myFile.WriteLine("323-623")
            ' MaxLevel is written before the block sections, and each section loops over levels 0
            ' through MaxLevel inclusive. A reader therefore expects MaxLevel plus one counts per
            ' section.
            myFile.WriteLine(MaxLevel)
            'collected blocks
            For a = 0 To MaxLevel
                Dim cnt As Integer = 0
                ' Block indices run from StartingBlock(a) to MaxBlock(a) minus one. The count pass
                ' and the write pass test the same condition, so the count always equals the
                ' number of index lines that follow.
                For b = StartingBlock(a) To MaxBlock(a) - 1
                    If Blocks(a)(b).Visible = False Then
                        cnt += 1
                    End If
                Next
                myFile.WriteLine(cnt)
                For b = StartingBlock(a) To MaxBlock(a) - 1
                    If Blocks(a)(b).Visible = False Then
                        myFile.WriteLine(b)
                    End If
                Next
            Next
            'toggled blocks
            For a = 0 To MaxLevel
                Dim cnt As Integer = 0
                For b = StartingBlock(a) To MaxBlock(a) - 1
                    ' A block counts when Toggled plus Toggle is positive. Each such block then
                    ' writes three lines: its index, Toggled and Toggle.
                    If (Blocks(a)(b).Toggled + Blocks(a)(b).Toggle) > 0 Then
                        cnt += 1
                    End If
                Next
                myFile.WriteLine(cnt)
                For b = StartingBlock(a) To MaxBlock(a) - 1
                    If (Blocks(a)(b).Toggled + Blocks(a)(b).Toggle) > 0 Then
                        myFile.WriteLine(b)
                        myFile.WriteLine(Blocks(a)(b).Toggled)
                        myFile.WriteLine(Blocks(a)(b).Toggle)
                    End If
                Next
            Next
            'hidden blocks
            For a = 0 To MaxLevel
                Dim cnt As Integer = 0
                For b = StartingBlock(a) To MaxBlock(a) - 1
                    If Blocks(a)(b).Hidden = 1 Then
                        cnt += 1
                    End If
                Next
                myFile.WriteLine(cnt)
                For b = StartingBlock(a) To MaxBlock(a) - 1
                    If Blocks(a)(b).Hidden = 1 Then
                        myFile.WriteLine(b)
                    End If
                Next
            Next
            'current level
            myFile.WriteLine(CurrentLevel)
            ' The level is written twice, once as is and once subtracted from a constant. With
            ' CurrentLevel 3 the two lines are 3 and 825.
            myFile.WriteLine(828 - CurrentLevel)
            'left
            myFile.WriteLine(RabbitBETA.Left + 242)
            'top
            myFile.WriteLine(RabbitBETA.Top + 410)
            'points
            myFile.WriteLine(RabbitBETA.Points + 316318)
            ' Points are written twice, once offset by a constant and once as Points times 3 minus
            ' 47. With Points 100 the lines are 316418 and 253.
            myFile.WriteLine(RabbitBETA.Points * 3 - 47)
            'cards
            Dim cnt2 As Integer = 0
            ' Exactly 16 lines are written, one for each item slot from 0 to 15. A held item
            ' writes a random value from 1 to 412, because Int(Rnd() * 412) ranges from 0 to 411.
            ' A missing item writes cnt2, which stays 0, so only zero versus nonzero carries
            ' meaning.
            For a = 0 To 15
                If RabbitBETA.HasItem(a) Then
                    myFile.WriteLine(Int(Rnd() * 412) + 1)
                Else
                    myFile.WriteLine(cnt2)
                End If
            Next
            'lives
            myFile.WriteLine(RabbitBETA.Lives + 10910)
            'enemies
            For a = 0 To MaxLevel
                Dim cntt As Integer = 0
                For b = StartingBlock(a) To MaxBlock(a) - 1
                    ' Each harmful block writes four lines: its index, HP, Offense and Defense.
                    If Blocks(a)(b).Harmful = True Then
                        cntt += 1
                    End If
                Next
                myFile.WriteLine(cntt)
                For b = StartingBlock(a) To MaxBlock(a) - 1
                    If Blocks(a)(b).Harmful = True Then
                        myFile.WriteLine(b)
                        myFile.WriteLine(Blocks(a)(b).HP)
                        myFile.WriteLine(Blocks(a)(b).Offense)
                        myFile.WriteLine(Blocks(a)(b).Defense)
                    End If
                Next
            Next
            'juice
            myFile.WriteLine(RabbitBETA.Juiced - 336)
            'props & added props
            For a = 0 To MaxLevel
                Dim cntt As Integer = 0
                For b = StartingBlock(a) To MaxBlock(a) - 1
                    If Blocks(a)(b).Points > 0 Then
                        cntt += 1
                    End If
                Next
                myFile.WriteLine(cntt)
                For b = StartingBlock(a) To MaxBlock(a) - 1
                    If Blocks(a)(b).Points > 0 Then
                        myFile.WriteLine(b)
                        ' Points are written minus 5658, so a block with 6000 points writes 342,
                        ' and blocks with fewer points write negative numbers.
                        myFile.WriteLine(Blocks(a)(b).Points - 5658)
                    End If
                Next
            Next
            'valid
            myFile.WriteLine("146-412")
            ' The lines from here to the end carry no game data. They are fixed text, with the
            ' **END** marker followed by three more fixed lines.
            myFile.WriteLine("Thank you for playing Vicious Rabbit.  I hope you enjoy the game -- it's been fun overall to make.")
            myFile.WriteLine("I figure I'd make the Save File interesting by leaving random comments.")
            myFile.WriteLine("I've put a great deal of work into this game during a frustrating era of my life, but it's been very therapeutic.")
            myFile.WriteLine("The engine is completely original outside of use of the Direct3D/X wrapper.  It's been a neat exercise in problem solving.")
            myFile.WriteLine("My friend Dale joked that I should lease out the engine used for the game Crysis.  Heh.  That would be overkill for a 2D game.")
            myFile.WriteLine("I learned to read with a computer manual and the Bible.  Interesting how I'm an ordained minister who programs games.")
            myFile.WriteLine("My passion in life is telling people about Jesus.  Do you believe in Him?  Do you trust Him for forgiveness and salvation?")
            myFile.WriteLine("God has offered forgiveness for any disobedience against His commands (sin).  Have you accepted this for yourself?")
            myFile.WriteLine("We all need to accept Jesus' sacrifice.  Otherwise, God's wrath remains on our disobedience.  Yet He offers us a way to peace.  Follow Jesus.")
            myFile.WriteLine("What can you take from Vicious Rabbit?  There are definitely themes of selflessness vs. selfishness, loyalty, bravery in the face of calamity,")
            myFile.WriteLine("integrity, and resourcefulness.  Much of it is also hilariously absurd, but my intent there is to entertain.")
            myFile.WriteLine("It's also somewhat of a collect-a-thon, but hopefully the items and dialog made it worthwhile.")
            myFile.WriteLine("I have a ton of ideas for items in future games.  Hopefully they won't stink, lol.")
            myFile.WriteLine("Will there be a Vicious Rabbit 2?  Probably, but I'll rest my mind for a while after this.")
            myFile.WriteLine("**END**")
            myFile.WriteLine("08312010")
            myFile.WriteLine("- Morgan T. Example -")
            myFile.WriteLine("Thanks for playing and God bless you.")
            ' Close flushes the buffered output. A failure while closing goes to the catch block
            ' and returns False.
            myFile.Close()
            Return True
        Catch ex As Exception
            ' Closing lets go of the file, even where its last write fails again.
            Try
                If myFile IsNot Nothing Then myFile.Close()
            Catch
            End Try
            Return False
        End Try
    End Function
    'Hurt Timer
    ''' <summary>
    ''' HurtIter is never reset here, so whoever enables the timer must set it to 0 first. Otherwise
    ''' the next tick ends invulnerability at once.
    ''' </summary>
    Private Sub HurtTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles HurtTimer.Tick
        HurtIter = HurtIter + 1
        ' Starting from 0, invulnerability ends on the 20th tick. The timer then disables itself
        ' so it stops counting.
        If HurtIter >= 20 Then
            HurtInv = False
            HurtTimer.Enabled = False
        End If
    End Sub

    Private Sub FPSTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles FPSTimer.Tick
        ' Secondz grows by one on each FPSTimer tick and is not reset here.
        Secondz = Secondz + 1
    End Sub
    Private Sub RaiseGround_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerLoop.Tick

    End Sub
End Class
