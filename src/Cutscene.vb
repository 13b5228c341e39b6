''' <summary>
''' Stores a cutscene as three parallel arrays (speaker number, message text, location number) that
''' share one index, plus a cursor for the current message. AddMessage grows all three together and
''' raises Length. PrevMessage and NextMessage move the cursor but keep it between 0 and Length - 1.
''' StringValue joins every entry into one line.
''' </summary>
Public Class Cutscene
    Private _Length As Integer = 0
    Private _Speaker() As Integer
    Private _Location() As Integer
    Private _Message() As String
    Private _CurrentIndex As Integer = 0

    Public Sub New()

    End Sub

    ''' <summary>
    ''' Length is taken as given rather than read from the arrays, so each array must hold at least
    ''' Ln entries, or the indexers and StringValue fail on the missing slots.
    ''' </summary>
    Public Sub New(ByVal Ln As Integer, ByVal Sp() As Integer, ByVal Ms() As String, ByVal Loc() As Integer)
        _Length = Ln
        _Speaker = Sp
        _Message = Ms
        _Location = Loc
        _CurrentIndex = 0
    End Sub

    Public Property Length() As Integer
        Get
            Return _Length

        End Get
        Set(ByVal Value As Integer)
            _Length = Value
        End Set
    End Property
    Default Public Property Speaker(ByVal Indx As Integer) As Integer
        Get
            Return _Speaker(Indx)

        End Get
        Set(ByVal Value As Integer)
            _Speaker(Indx) = Value
        End Set
    End Property
    Public Property Location(ByVal Indx As Integer) As Integer
        Get
            Return _Location(Indx)
        End Get
        Set(ByVal value As Integer)
            _Location(Indx) = value
        End Set
    End Property
    Public Property CurrentIndex() As Integer
        Get
            Return _CurrentIndex
        End Get
        Set(ByVal Value As Integer)
            _CurrentIndex = Value
        End Set
    End Property

    Public Property Message(ByVal Indx As Integer) As String
        Get
            Return _Message(Indx)
        End Get
        Set(ByVal value As String)
            _Message(Indx) = value
        End Set
    End Property

#Region "Methods"


    Public Sub PrevMessage()
        If _CurrentIndex > 0 Then
            _CurrentIndex -= 1
        End If
    End Sub

    Public Sub NextMessage()
        ' With Length 3 the cursor stops at 2. With Length 0 the test is 0 < -1, so it stays at 0.
        If _CurrentIndex < _Length - 1 Then
            _CurrentIndex += 1
        End If
    End Sub

    Public Sub ResetCutscene()
        _CurrentIndex = 0
    End Sub

    Public Sub AddMessage(ByVal Spkr As Integer, ByVal Msg As String, ByVal Loca As Integer)
        ' ReDim Preserve to upper bound _Length leaves one free slot past the current count and
        ' keeps the old entries. An array from the parameterless constructor is created here, and
        ' a constructor array longer than Ln is cut down to fit.
        ReDim Preserve _Speaker(_Length)
        _Speaker(_Length) = Spkr
        ReDim Preserve _Message(_Length)
        _Message(_Length) = CType(Msg, Char())
        ReDim Preserve _Location(_Length)
        _Location(_Length) = Loca
        _Length += 1
    End Sub

    Public Function StringValue() As String
        Dim str As String = ""
        For i As Integer = 0 To _Length - 1
            ' Two entries give for example "1: Hi (at 4) // 2: Bye (at 5)", because the separator
            ' is skipped after the last entry.
            str &= _Speaker(i) & ": " & _Message(i) & " (at " & _Location(i) & ")"
            If i <> (_Length - 1) Then str &= " // "
        Next
        Return str
    End Function

#End Region

End Class
