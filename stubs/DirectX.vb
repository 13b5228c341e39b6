' Stand-in for Managed DirectX (Microsoft.DirectX): only the members the game calls.
Namespace Microsoft.DirectX
    Public Structure Vector3
        Public X, Y, Z As Single
        Public Sub New(ByVal valueX As Single, ByVal valueY As Single, ByVal valueZ As Single)
            X = valueX : Y = valueY : Z = valueZ
        End Sub
    End Structure

    Public Structure Matrix
        ''' <summary>
        ''' Only the four diagonal fields exist here, unlike the Managed DirectX Matrix, which has
        ''' all sixteen from M11 to M44, so no off-diagonal value can be set.
        ''' </summary>
        Public M11, M22, M33, M44 As Single
        Public Shared ReadOnly Property Identity() As Matrix
            Get
                Return New Matrix With {.M11 = 1, .M22 = 1, .M33 = 1, .M44 = 1}
            End Get
        End Property
    End Structure
End Namespace
