' Turns one text character into a cell of a glyph sheet by setting the rectangle of the shared
' sprite Sprites(14), then returns that sprite's index. The sheet is read as a grid of four rows.
' Each cell is addressed by steps of 16 across and 32 down, and the last two arguments stay fixed
' at 16 and 32. Every call rewrites the same sprite, so a caller has to use sprite 14 for one
' character before asking for the next.
Partial Public Class VRinD3D
    Inherits System.Windows.Forms.Form

#Region " Game Logic "
    ''' <summary>
    ''' Returns 14 whether or not chrTry matched. A character with no case, an empty string, or a
    ''' string longer than one character leaves Sprites(14) with whatever rectangle it already had,
    ''' usually the one set by the previous call.
    ''' </summary>
    Public Function ChooseCharacter(ByVal chrTry As String) As Integer

        ' Compares the whole string under the project's Option Compare setting. With the default
        ' binary comparison, "A" and "a" reach different rows.
        Select Case chrTry
            ' The row at 0 holds A to Z. The first argument is 16 times the letter's position
            ' counted from zero, so Z, the 26th letter, sits at 25 × 16 = 400.
            Case "A" : Sprites(14).SetRect(0, 0, 16, 32)
            Case "B" : Sprites(14).SetRect(16, 0, 16, 32)
            Case "C" : Sprites(14).SetRect(32, 0, 16, 32)
            Case "D" : Sprites(14).SetRect(48, 0, 16, 32)
            Case "E" : Sprites(14).SetRect(64, 0, 16, 32)
            Case "F" : Sprites(14).SetRect(80, 0, 16, 32)
            Case "G" : Sprites(14).SetRect(96, 0, 16, 32)
            Case "H" : Sprites(14).SetRect(112, 0, 16, 32)
            Case "I" : Sprites(14).SetRect(128, 0, 16, 32)
            Case "J" : Sprites(14).SetRect(144, 0, 16, 32)
            Case "K" : Sprites(14).SetRect(160, 0, 16, 32)
            Case "L" : Sprites(14).SetRect(176, 0, 16, 32)
            Case "M" : Sprites(14).SetRect(192, 0, 16, 32)
            Case "N" : Sprites(14).SetRect(208, 0, 16, 32)
            Case "O" : Sprites(14).SetRect(224, 0, 16, 32)
            Case "P" : Sprites(14).SetRect(240, 0, 16, 32)
            Case "Q" : Sprites(14).SetRect(256, 0, 16, 32)
            Case "R" : Sprites(14).SetRect(272, 0, 16, 32)
            Case "S" : Sprites(14).SetRect(288, 0, 16, 32)
            Case "T" : Sprites(14).SetRect(304, 0, 16, 32)
            Case "U" : Sprites(14).SetRect(320, 0, 16, 32)
            Case "V" : Sprites(14).SetRect(336, 0, 16, 32)
            Case "W" : Sprites(14).SetRect(352, 0, 16, 32)
            Case "X" : Sprites(14).SetRect(368, 0, 16, 32)
            Case "Y" : Sprites(14).SetRect(384, 0, 16, 32)
            Case "Z" : Sprites(14).SetRect(400, 0, 16, 32)

            ' Lowercase letters repeat the uppercase columns one row down at 32. For example, "k"
            ' at position 10 gives 10 × 16 = 160, with 32 as the second argument.
            Case "a" : Sprites(14).SetRect(0, 32, 16, 32)
            Case "b" : Sprites(14).SetRect(16, 32, 16, 32)
            Case "c" : Sprites(14).SetRect(32, 32, 16, 32)
            Case "d" : Sprites(14).SetRect(48, 32, 16, 32)
            Case "e" : Sprites(14).SetRect(64, 32, 16, 32)
            Case "f" : Sprites(14).SetRect(80, 32, 16, 32)
            Case "g" : Sprites(14).SetRect(96, 32, 16, 32)
            Case "h" : Sprites(14).SetRect(112, 32, 16, 32)
            Case "i" : Sprites(14).SetRect(128, 32, 16, 32)
            Case "j" : Sprites(14).SetRect(144, 32, 16, 32)
            Case "k" : Sprites(14).SetRect(160, 32, 16, 32)
            Case "l" : Sprites(14).SetRect(176, 32, 16, 32)
            Case "m" : Sprites(14).SetRect(192, 32, 16, 32)
            Case "n" : Sprites(14).SetRect(208, 32, 16, 32)
            Case "o" : Sprites(14).SetRect(224, 32, 16, 32)
            Case "p" : Sprites(14).SetRect(240, 32, 16, 32)
            Case "q" : Sprites(14).SetRect(256, 32, 16, 32)
            Case "r" : Sprites(14).SetRect(272, 32, 16, 32)
            Case "s" : Sprites(14).SetRect(288, 32, 16, 32)
            Case "t" : Sprites(14).SetRect(304, 32, 16, 32)
            Case "u" : Sprites(14).SetRect(320, 32, 16, 32)
            Case "v" : Sprites(14).SetRect(336, 32, 16, 32)
            Case "w" : Sprites(14).SetRect(352, 32, 16, 32)
            Case "x" : Sprites(14).SetRect(368, 32, 16, 32)
            Case "y" : Sprites(14).SetRect(384, 32, 16, 32)
            Case "z" : Sprites(14).SetRect(400, 32, 16, 32)

            ' The row at 64 starts with the digits in keyboard order, so "0" follows "9" at 144
            ' rather than leading at 0.
            Case "1" : Sprites(14).SetRect(0, 64, 16, 32)
            Case "2" : Sprites(14).SetRect(16, 64, 16, 32)
            Case "3" : Sprites(14).SetRect(32, 64, 16, 32)
            Case "4" : Sprites(14).SetRect(48, 64, 16, 32)
            Case "5" : Sprites(14).SetRect(64, 64, 16, 32)
            Case "6" : Sprites(14).SetRect(80, 64, 16, 32)
            Case "7" : Sprites(14).SetRect(96, 64, 16, 32)
            Case "8" : Sprites(14).SetRect(112, 64, 16, 32)
            Case "9" : Sprites(14).SetRect(128, 64, 16, 32)
            Case "0" : Sprites(14).SetRect(144, 64, 16, 32)

            ' Symbols continue the digit row from column 160 and end with "+" at 400, the same
            ' last column as Z and z.
            Case "`" : Sprites(14).SetRect(160, 64, 16, 32)
            Case "~" : Sprites(14).SetRect(176, 64, 16, 32)
            Case "!" : Sprites(14).SetRect(192, 64, 16, 32)
            Case "@" : Sprites(14).SetRect(208, 64, 16, 32)
            Case "#" : Sprites(14).SetRect(224, 64, 16, 32)
            Case "$" : Sprites(14).SetRect(240, 64, 16, 32)
            Case "%" : Sprites(14).SetRect(256, 64, 16, 32)
            Case "^" : Sprites(14).SetRect(272, 64, 16, 32)
            Case "&" : Sprites(14).SetRect(288, 64, 16, 32)
            Case "*" : Sprites(14).SetRect(304, 64, 16, 32)
            Case "(" : Sprites(14).SetRect(320, 64, 16, 32)
            Case ")" : Sprites(14).SetRect(336, 64, 16, 32)
            Case "-" : Sprites(14).SetRect(352, 64, 16, 32)
            Case "_" : Sprites(14).SetRect(368, 64, 16, 32)
            Case "=" : Sprites(14).SetRect(384, 64, 16, 32)
            Case "+" : Sprites(14).SetRect(400, 64, 16, 32)

            ' The last row, at 96, holds brackets, punctuation, a few non-ASCII signs and space.
            ' It ends with "¢" at 352, so it has 23 cells instead of 26.
            Case "[" : Sprites(14).SetRect(0, 96, 16, 32)
            Case "{" : Sprites(14).SetRect(16, 96, 16, 32)
            Case "]" : Sprites(14).SetRect(32, 96, 16, 32)
            Case "}" : Sprites(14).SetRect(48, 96, 16, 32)
            Case "\" : Sprites(14).SetRect(64, 96, 16, 32)
            Case "|" : Sprites(14).SetRect(80, 96, 16, 32)
            Case ";" : Sprites(14).SetRect(96, 96, 16, 32)
            Case ":" : Sprites(14).SetRect(112, 96, 16, 32)
            Case "'" : Sprites(14).SetRect(128, 96, 16, 32)
            Case """" : Sprites(14).SetRect(144, 96, 16, 32)
            Case "," : Sprites(14).SetRect(160, 96, 16, 32)
            Case "<" : Sprites(14).SetRect(176, 96, 16, 32)
            Case "." : Sprites(14).SetRect(192, 96, 16, 32)
            Case ">" : Sprites(14).SetRect(208, 96, 16, 32)
            Case "/" : Sprites(14).SetRect(224, 96, 16, 32)
            Case "?" : Sprites(14).SetRect(240, 96, 16, 32)
            Case "°" : Sprites(14).SetRect(256, 96, 16, 32)
            ' Space has its own cell, so a blank between words is drawn from the sheet like any
            ' other glyph.
            Case " " : Sprites(14).SetRect(272, 96, 16, 32)
            Case "©" : Sprites(14).SetRect(288, 96, 16, 32)
            Case "²" : Sprites(14).SetRect(304, 96, 16, 32)
            Case "³" : Sprites(14).SetRect(320, 96, 16, 32)
            Case "ñ" : Sprites(14).SetRect(336, 96, 16, 32)
            Case "¢" : Sprites(14).SetRect(352, 96, 16, 32)
        End Select

        ' The returned index lets the caller pick the sprite whose rectangle was just set.
        Return 14

    End Function
#End Region


End Class
