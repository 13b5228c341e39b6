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
    ''' Presses a key on the form as Windows Forms would.
    ''' </summary>
    Sub Press(ByVal form As VRinD3D, ByVal key As Keys)
        [Call](form, "Form1_KeyDown", form, New KeyEventArgs(key))
    End Sub
End Module
