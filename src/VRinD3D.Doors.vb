Partial Public Class VRinD3D
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Takes the rabbit to the level at (X, Y) as its Left and Top; -1 for either means that
    ''' level's DefaultLoc. The rabbit arrives stopped and falling, and the camera follows it.
    ''' </summary>
    Private Sub GoThroughDoor(ByVal Level As Integer, ByVal X As Integer, ByVal Y As Integer)
        LoadLevelTextures(Level)
        If X = -1 Then X = DefaultLoc(Level).X
        If Y = -1 Then Y = DefaultLoc(Level).Y
        RabbitBETA.Location = New Point(X, Y)
        RabbitBETA.DLocation = RabbitBETA.Location - RabbitBETA.Offset
        HorizontalForce = 0
        VerticalForce = 0
        AirTime = 0
        OnBlock = -1
        Hanging = 0
        OnGround = 0
        Jumping = 1
        AdjustCamera()
    End Sub
End Class
