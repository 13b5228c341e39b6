Imports Microsoft.DirectX.Direct3D
Imports System.Windows.Forms
Imports Microsoft.DirectX
Public Class VRD3DEngine
    Private _Direct3DDevice As Device = Nothing
    Private _PresentationParameters As PresentParameters = Nothing
    Private _DeviceLost As Boolean = False
    Private _SceneBegun As Boolean = False
    Private _Sprite As Sprite
    Private _TargetForm As Form = Nothing
    Private _D3DWidth As Integer = 1024
    Private _D3DHeight As Integer = 768
    Private _D3DColor As Drawing.Color = Drawing.Color.Black
    ''' <summary>
    ''' Only the stored parameters change here; the device picks them up on its next Reset in
    ''' Recover. This needs CreateDevice to have built the parameters already.
    ''' </summary>
    Sub SetSize(ByVal Wd, ByVal Ht)
        _PresentationParameters.BackBufferWidth = Wd
        _PresentationParameters.BackBufferHeight = Ht
        _D3DHeight = Ht
        _D3DWidth = Wd
    End Sub
    Sub SetWindowed(ByVal X As Boolean)
        _PresentationParameters.Windowed = X
    End Sub
    Public ReadOnly Property myDirect3DDevice() As Device
        Get
            Return _Direct3DDevice
        End Get
    End Property
    Public ReadOnly Property myRenderTarget() As Form
        Get
            Return _TargetForm
        End Get
    End Property

    ''' <summary>
    ''' Gets the Device Width
    ''' </summary>
    Public ReadOnly Property DeviceWidth() As Integer
        Get
            Return _D3DWidth
        End Get
    End Property


    ''' <summary>
    ''' Get the D3D Device Height
    ''' </summary>
    Public ReadOnly Property DeviceHeight() As Integer
        Get
            Return _D3DHeight
        End Get
    End Property


    ''' <summary>
    ''' Gets/Sets the Default Device's Clear Color
    ''' </summary>
    Public Property DeviceColor() As Drawing.Color
        Get
            Return _D3DColor
        End Get
        Set(ByVal value As Drawing.Color)
            _D3DColor = value
        End Set
    End Property

#Region "Constructors"
    'Standard Constructor
    Public Sub New(ByVal RenderTargetForm As Form, ByVal Windowed As Boolean)
        ' Uses the field defaults, 1024 x 768.
        MyBase.New()
        'Set the render target and initialize engine
        Initialize(RenderTargetForm, Windowed, _D3DWidth, _D3DHeight)
    End Sub

    '2nd Constructor
    Public Sub New(ByVal RenderTargetForm As Windows.Forms.Form, ByVal _DWidth As Integer, ByVal _DHeight As Integer)
        ' This overload always creates a full-screen device.
        MyBase.New()
        'Set the render target and initialize engine
        Initialize(RenderTargetForm, False, _DWidth, _DHeight)
    End Sub


    'Extended Constructor
    Public Sub New(ByVal RenderTargetForm As Windows.Forms.Form, ByVal Windowed As Boolean, ByVal _DWidth As Integer, ByVal _DHeight As Integer)
        MyBase.New()
        'Set the render target and initialize engine
        Initialize(RenderTargetForm, Windowed, _DWidth, _DHeight)
    End Sub
#End Region
#Region "Internal Methods"
    Private Sub Initialize(ByVal RenderTargetForm As Form, ByVal Windowed As Boolean, ByVal _DWidth As Integer, ByVal _DHeight As Integer)
        _TargetForm = RenderTargetForm
        _D3DHeight = _DHeight
        _D3DWidth = _DWidth
        CreateDevice(Windowed, _DWidth, _DHeight)
    End Sub
    Private Sub CreateDevice(ByVal Windowed As Boolean, ByVal _DWidth As Integer, ByVal _DHeight As Integer)
        Try
            'Create the D3D Device
            'Get the current adapter and make DeviceType = Hardware or Software
            'based on the adapter's abilities
            Dim AdapterInfo As Caps
            Dim AdapterNumber As Integer = Manager.Adapters.Default.Adapter
            'Setup the Presentation Parameters
            Me._PresentationParameters = New PresentParameters
            _PresentationParameters.Windowed = Windowed
            ' In windowed mode the back buffer size stays 0, so Direct3D uses the window's client
            ' area.
            If _PresentationParameters.Windowed = False Then 'FullScreen
                _PresentationParameters.Windowed = False
                _PresentationParameters.BackBufferCount = 1
                _PresentationParameters.BackBufferWidth = _DWidth 'Here
                _PresentationParameters.BackBufferHeight = _DHeight 'Here
                ' A full-screen back buffer uses the desktop's current display format.
                _PresentationParameters.BackBufferFormat = Manager.Adapters.Default.CurrentDisplayMode.Format
                ' The 60 Hz refresh rate is requested only when the VSync setting is 1; otherwise
                ' the default is used.
                If My.Settings.VSync = 1 Then
                    _PresentationParameters.FullScreenRefreshRateInHz = 60
                End If
            Else 'Windowed
                _PresentationParameters.FullScreenRefreshRateInHz = 0
            End If
            _PresentationParameters.SwapEffect = SwapEffect.Discard
            _PresentationParameters.PresentationInterval = PresentInterval.One
            AdapterInfo = Manager.GetDeviceCaps(AdapterNumber, DeviceType.Hardware)
            Dim flags As CreateFlags
            'If the hardware supports HWTNL, use hardware vertex processing otherwise use software vertex processing
            If AdapterInfo.DeviceCaps.SupportsHardwareTransformAndLight Then
                flags = CreateFlags.HardwareVertexProcessing
            Else
                flags = CreateFlags.SoftwareVertexProcessing
            End If
            ' A pure device does not answer Get* render-state queries, so code that relies on
            ' reading state back would fail.
            If AdapterInfo.DeviceCaps.SupportsPureDevice Then
                flags = flags Or CreateFlags.PureDevice
            End If
            Me._Direct3DDevice = New Device(AdapterNumber, DeviceType.Hardware, myRenderTarget.Handle, flags, _PresentationParameters)
        Catch ex As Exception
            ' A device that cannot be made leaves nothing to draw with, so the engine fails with it.
            Throw
        End Try
        'Capture the device's resize event and handle it
        Try
            ' Throws if the device was never created; that failure is caught below.
            AddHandler myDirect3DDevice.DeviceResizing, AddressOf OnDeviceResizing
        Catch ex As Exception
            'Probably an old driver
        End Try
    End Sub
    Private Sub OnDeviceResizing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        ' Cancelling stops Managed DirectX from automatically resetting the device when the form
        ' resizes. The back buffer keeps its size, and resets happen only in Recover.
        e.Cancel = True
    End Sub
#End Region
#Region "Render System"
    Public Sub BeginRender()
        'Try to recover the device if it's lost
        If DeviceAvailable() = False Then
            Recover()
        End If
        ' Checked again because Recover may have cleared the lost flag. If it is still lost,
        ' BeginScene is skipped, and EndRender skips EndScene for a scene that never began.
        If DeviceAvailable() = False Then 'Didn't recover so return
            Exit Sub
        End If
        If DeviceAvailable() Then
            'Clear the scene
            myDirect3DDevice.Clear(ClearFlags.Target, DeviceColor, 1.0, 0)
            myDirect3DDevice.BeginScene() 'Must finish with EndScene()
            _SceneBegun = True
        End If
    End Sub
    Public Sub EndRender()
        If DeviceAvailable() And _SceneBegun Then
            _SceneBegun = False
            myDirect3DDevice.EndScene()
            Present()
        End If
    End Sub
#End Region
#Region "Sprite Drawing"
    '3 overloaded drawing functions
    Public Sub DrawSprite(ByVal SpriteToDraw As BlockSprite)
        'Skip this if device isn't initialized
        If DeviceAvailable() = False Then Exit Sub
        'Create sprite if needed
        If _Sprite Is Nothing Then _Sprite = New Sprite(myDirect3DDevice)
        ' The sprite is created once and reused. Begin and End wrap each call, so every sprite is
        ' its own batch.
        If _Sprite.Disposed Then Exit Sub
        ' Only this overload resets the transform. The other two draw with whatever transform is
        ' current.
        _Sprite.Transform = Matrix.Identity
        _Sprite.Begin(SpriteFlags.AlphaBlend)
        'Draw the sprite
        _Sprite.Draw(SpriteToDraw.Texture, SpriteToDraw.SrcRect, New Vector3(0, 0, 0), New Vector3(40, 40, 0), Color.White)

        _Sprite.End()
    End Sub
    Public Sub DrawSprite(ByVal SpriteToDraw As BlockSprite, ByVal xLoc As Decimal, ByVal yLoc As Decimal)
        'Skip this if device isn't initialized
        If DeviceAvailable() = False Then Exit Sub
        'Create sprite if needed
        If _Sprite Is Nothing Then _Sprite = New Sprite(myDirect3DDevice)
        If _Sprite.Disposed Then Exit Sub
        _Sprite.Begin(SpriteFlags.AlphaBlend)
        'Draw the sprite
        _Sprite.Draw(SpriteToDraw.Texture, SpriteToDraw.SrcRect, New Vector3(0, 0, 0), New Vector3(xLoc, yLoc, 0), Color.White)
        _Sprite.End()
    End Sub
    Public Sub DrawSprite(ByVal SpriteToDraw As BlockSprite, ByVal xLoc As Decimal, ByVal yLoc As Decimal, ByVal xSize As Decimal, ByVal ySize As Decimal)
        'Skip this if device isn't initialized
        If DeviceAvailable() = False Then Exit Sub
        'Create sprite if needed
        If _Sprite Is Nothing Then _Sprite = New Sprite(myDirect3DDevice)
        If _Sprite.Disposed Then Exit Sub
        _Sprite.Begin(SpriteFlags.AlphaBlend)
        'Draw the sprite
        _Sprite.Draw2D(SpriteToDraw.Texture, SpriteToDraw.SrcRect, New Drawing.SizeF(xSize, ySize), New Drawing.PointF(0, 0), 0, New Drawing.PointF(xLoc, yLoc), Color.White)
        _Sprite.End()
    End Sub
    Private Sub Present()
        If DeviceAvailable() Then
            Try
                myDirect3DDevice.Present()
            Catch ex As Direct3D.DeviceLostException
                ' A lost Present only sets the flag; recovery happens on the next availability
                ' check.
                _DeviceLost = True
            End Try
        End If
    End Sub
#End Region
#Region "Lost Device Recovery"
    Private Function DeviceAvailable() As Boolean
        DeviceAvailable = False
        If myDirect3DDevice Is Nothing OrElse myDirect3DDevice.Disposed Then
            DeviceAvailable = False
            Exit Function
        End If
        ' Even if Recover succeeds, this call still reports False, so the current draw is skipped.
        If _DeviceLost Then
            'Recover
            Recover()
            DeviceAvailable = False
        Else
            DeviceAvailable = True
        End If
    End Function
    Private Sub Recover()
        Dim hr As Integer
        myDirect3DDevice.CheckCooperativeLevel(hr)
        Dim drc As ResultCode = hr
        ' While DeviceLost is reported, the device cannot be reset yet, so the flag stays set and
        ' later frames retry. Result codes not listed here leave the flag unchanged.
        Select Case drc
            Case ResultCode.DeviceLost
                _DeviceLost = True
            Case ResultCode.Success
                _DeviceLost = False
            Case ResultCode.DeviceNotReset
                Try
                    ' Reset reuses the stored parameters, including any size set by SetSize.
                    myDirect3DDevice.Reset(New PresentParameters() {_PresentationParameters})
                    _DeviceLost = False
                Catch ex As DeviceLostException
                    _DeviceLost = True
                End Try
        End Select
    End Sub
#End Region
#Region "IDisposable"
    Private Sub Dispose()
        ' Errors during disposal are swallowed. All fields end as Nothing unless an exception
        ' interrupts them.
        Try
            _PresentationParameters = Nothing
            If _Direct3DDevice IsNot Nothing Then _Direct3DDevice.Dispose()
            _Direct3DDevice = Nothing
            If _Sprite IsNot Nothing Then _Sprite.Dispose()
            _Sprite = Nothing
        Catch ex As Exception
            'Probably already disposed
        End Try
    End Sub
#End Region
End Class
