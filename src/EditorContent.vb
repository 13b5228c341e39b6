Public Class EditorContent

    Private Sub Form2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        'Save the level and name it lv######.vrl
        'Files must be in the same directory as application, in a folder called levels
        Dim I As Int64
        ' Takes the first unused number counting from 0; d6 pads to six digits, so 42 gives
        ' lv000042.vrl.
        While System.IO.File.Exists(Application.StartupPath & "\levels\lv" & String.Format("{0:d6}", I) & ".vrl")
            I += 1
        End While

        ' This is the same path as the loop above; keep all three copies identical.
        If Not SaveLevel(Application.StartupPath & "\levels\lv" & String.Format("{0:d6}", I) & ".vrl") Then
            MsgBox("Error, could not make level file.  Make sure you have enough space, are saving to a non-Read Only volume, and that you haven't made 1,000,000 levels already and try again.")
        Else
            MsgBox("Level file saved to " & Application.StartupPath & "\levels\lv" & String.Format("{0:d6}", I) & ".vrl")
        End If


    End Sub

    Public Function SaveLevel(ByVal theFile As String) As Boolean
        ' Any failure, such as a missing levels folder, returns False instead of throwing.
        Dim writer As System.IO.StreamWriter = Nothing
        Try

            writer = New System.IO.StreamWriter(theFile)
            ' WriteLine adds its own line ending after this Cr.
            writer.WriteLine(TextBox2.Text & ControlChars.Cr)
            writer.WriteLine(TextBox1.Text)
            writer.Close()
            Return True
        Catch ex As Exception
            ' Closing lets go of the file, even where its last write fails again.
            Try
                If writer IsNot Nothing Then writer.Close()
            Catch
            End Try
            Return False
        End Try
    End Function

End Class
