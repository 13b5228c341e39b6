''' <summary>
''' Shared lookups: images by resource name, and the colour sheet's cells.
''' </summary>
Public Module Common
    ''' <summary>
    ''' The bitmap resource of that name, or Nothing where there is none.
    ''' </summary>
    Public Function LookUpImage(ByVal Name As String) As Bitmap
        Return CType(My.Resources.ResourceManager.GetObject(Name), Bitmap)
    End Function
End Module

''' <summary>
''' Columns of the colour sheet, as GetPColor spells them out.
''' </summary>
Public Enum BColor
    Red = 0
    Yellow = 1
    Green = 2
    Blue = 3
    Water = 4
    Lava = 5
End Enum

''' <summary>
''' Rows of the colour sheet, as GetPColor spells them out.
''' </summary>
Public Enum BShade
    Normal = 0
    Light = 1
    White = 2
End Enum
