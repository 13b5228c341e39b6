Partial Public Class Block
    ''' <summary>
    ''' Places RotationCenter so that Rotate's formula, at the current Angle and radii, puts the
    ''' block where it stands now (DLeft, DTop).
    ''' </summary>
    Public Sub SetRotationCenter()
        _RotationCenter = New Point(_DLeft - _XRadius * Math.Cos(_Angle * Math.PI / 180), _DTop + _YRadius * Math.Sin(_Angle * Math.PI / 180))
    End Sub

    Public Sub SetMaterial(ByVal Mat As String)
        Material = Mat
    End Sub
End Class
