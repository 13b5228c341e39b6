Imports System.Reflection

''' <summary>
''' Reaches the form's private members, as the tests drive the game through its own code.
''' </summary>
Friend Module Game
    Private Const Flags As BindingFlags = BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance

    Function [Call](ByVal target As Object, ByVal name As String, ByVal ParamArray args() As Object) As Object
        Try
            Return target.GetType().InvokeMember(name, BindingFlags.InvokeMethod Or Flags, Nothing, target, args)
        Catch ex As TargetInvocationException
            Throw ex.InnerException
        End Try
    End Function

    Function [Get](ByVal target As Object, ByVal name As String) As Object
        Return target.GetType().GetField(name, Flags).GetValue(target)
    End Function

    Sub [Set](ByVal target As Object, ByVal name As String, ByVal value As Object)
        Dim f As FieldInfo = target.GetType().GetField(name, Flags)
        f.SetValue(target, Convert.ChangeType(value, f.FieldType))
    End Sub

    ''' <summary>
    ''' Starts the game as the program does: showing the form runs its Load, and the game loop then
    ''' plays the title demo until a timer hides the form. The settings start from their defaults.
    ''' </summary>
    Function Start() As VRinD3D
        Global.ViciousRabbitDemo.My.MySettings.Default.Reset()
        Dim form As New VRinD3D()
        Dim stopper As New Timer() With {.Interval = 100}
        AddHandler stopper.Tick, Sub()
                                     stopper.Stop()
                                     form.Hide()
                                 End Sub
        stopper.Start()
        form.Show()
        Application.DoEvents()
        form.Editor = 1
        Return form
    End Function

    ''' <summary>
    ''' Runs Init as the menus do. Editor 1 keeps a closing form from ending the test run.
    ''' </summary>
    Sub Init(ByVal form As VRinD3D, ByVal mode As Integer)
        [Call](form, "Init", mode)
        form.Editor = 1
    End Sub

    ''' <summary>
    ''' The frame the game last drew, as its own screenshot code saves it.
    ''' </summary>
    Function Frame(ByVal form As VRinD3D) As Bitmap
        Dim path As String = IO.Path.GetTempFileName()
        Assert.True([Call](form, "Scrshot", path))
        Return New Bitmap(path)
    End Function

    ''' <summary>
    ''' Swaps the picture of a texture slot for one plain colour, so the tests can see where it lands.
    ''' </summary>
    Sub Paint(ByVal form As VRinD3D, ByVal slot As Integer, ByVal colour As Color)
        Dim sprites() As BlockSprite = [Get](form, "Sprites")
        Dim old As BlockSprite = sprites(slot)
        Using plain As New Bitmap(old.SrcRect.Width, old.SrcRect.Height)
            Using g As Graphics = Graphics.FromImage(plain)
                g.Clear(colour)
            End Using
            sprites(slot) = New BlockSprite(CType([Get](form, "_D3DEngine"), VRD3DEngine).myDirect3DDevice, plain, plain.Width, plain.Height)
        End Using
    End Sub

    ''' <summary>
    ''' Presses a key on the form as Windows Forms would.
    ''' </summary>
    Sub Press(ByVal form As VRinD3D, ByVal key As Keys)
        [Call](form, "Form1_KeyDown", form, New KeyEventArgs(key))
    End Sub

    Sub Release(ByVal form As VRinD3D, ByVal key As Keys)
        [Call](form, "Form1_KeyUp", form, New KeyEventArgs(key))
    End Sub

    ''' <summary>
    ''' Presses and lets go of each key in turn.
    ''' </summary>
    Sub Tap(ByVal form As VRinD3D, ByVal ParamArray keys() As Keys)
        For Each key As Keys In keys
            Press(form, key)
            Release(form, key)
        Next
    End Sub

    ''' <summary>
    ''' Starts the playable demo and runs its first frame, which leaves the title demo's playback.
    ''' </summary>
    Function Demo() As VRinD3D
        Dim form As VRinD3D = Start()
        Init(form, 1)
        Frames(form, 1)
        Return form
    End Function

    ''' <summary>
    ''' Holds the interact key (Up) for one frame.
    ''' </summary>
    Sub Interact(ByVal form As VRinD3D)
        Press(form, Keys.Up)
        Frames(form, 1)
        Release(form, Keys.Up)
    End Sub

    ''' <summary>
    ''' Starts the playable demo and swaps in the given level lines.
    ''' </summary>
    Function Play(ByVal ParamArray lines() As String) As VRinD3D
        Dim form As VRinD3D = Demo()
        [Call](form, "LoadString", String.Join(vbLf, lines))
        Return form
    End Function

    ''' <summary>
    ''' Runs frames of the game loop's own step.
    ''' </summary>
    Sub Frames(ByVal form As VRinD3D, ByVal count As Integer)
        For f As Integer = 1 To count
            [Call](form, "DrawStuff")
        Next
    End Sub

    Function Rabbit(ByVal form As VRinD3D) As Character
        Return [Get](form, "RabbitBETA")
    End Function

    Function Block(ByVal form As VRinD3D, ByVal index As Integer) As Block
        Return CType([Get](form, "Blocks"), Block()())(CInt([Get](form, "CurrentLevel")))(index)
    End Function
End Module
