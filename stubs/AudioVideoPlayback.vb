' Stand-in for Managed DirectX AudioVideoPlayback: there is no sound device here, so an Audio only
' opens its file and keeps its playing state and position; it decodes nothing and so never raises
' Ending by itself.
Namespace Microsoft.DirectX.AudioVideoPlayback
    Public Class Audio
        Implements IDisposable

        Private Enum PlayState
            Stopped
            Paused
            Playing
        End Enum

        Private _State As PlayState
        Private _Position As Double
        Private _Disposed As Boolean

        Public Event Ending As EventHandler

        Public Sub New(ByVal fileName As String)
            Open(fileName, False)
        End Sub

        Public Sub New(ByVal fileName As String, ByVal autoPlay As Boolean)
            Open(fileName, autoPlay)
        End Sub

        Public Sub Open(ByVal fileName As String)
            Open(fileName, False)
        End Sub

        ''' <summary>
        ''' A missing file fails as the real class does; an opened file starts stopped at 0. Windows
        ''' paths (backslashes) are read with this system's separator.
        ''' </summary>
        Public Sub Open(ByVal fileName As String, ByVal autoPlay As Boolean)
            fileName = fileName.Replace("\"c, IO.Path.DirectorySeparatorChar)
            If Not IO.File.Exists(fileName) Then Throw New IO.FileNotFoundException("Cannot open the audio file.", fileName)
            _State = PlayState.Stopped
            _Position = 0
            If autoPlay Then Play()
        End Sub

        Public Sub Play()
            _State = PlayState.Playing
        End Sub

        Public Sub Pause()
            _State = PlayState.Paused
        End Sub

        Public Sub [Stop]()
            _State = PlayState.Stopped
        End Sub

        Public ReadOnly Property Playing() As Boolean
            Get
                Return _State = PlayState.Playing
            End Get
        End Property

        Public ReadOnly Property Paused() As Boolean
            Get
                Return _State = PlayState.Paused
            End Get
        End Property

        Public ReadOnly Property Stopped() As Boolean
            Get
                Return _State = PlayState.Stopped
            End Get
        End Property

        Public Property CurrentPosition() As Double
            Get
                Return _Position
            End Get
            Set(ByVal value As Double)
                _Position = value
            End Set
        End Property

        Public ReadOnly Property Disposed() As Boolean
            Get
                Return _Disposed
            End Get
        End Property

        Public Sub Dispose() Implements IDisposable.Dispose
            _State = PlayState.Stopped
            _Disposed = True
        End Sub
    End Class
End Namespace
