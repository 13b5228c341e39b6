''' <summary>
''' Declares a class that defines no members in its own body.
''' </summary>
Public Class DebugFrm

End Class
