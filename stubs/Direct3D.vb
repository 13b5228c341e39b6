' Stand-in for Managed DirectX Direct3D: a device that draws with GDI+ into a back buffer Bitmap
' and presents it onto its window. Only the members the game calls are here.
Imports System.ComponentModel
Imports System.Drawing.Drawing2D

Namespace Microsoft.DirectX.Direct3D
    Public Enum DeviceType
        Hardware = 1
    End Enum

    <Flags()> Public Enum CreateFlags
        PureDevice = 16
        SoftwareVertexProcessing = 32
        HardwareVertexProcessing = 64
    End Enum

    <Flags()> Public Enum ClearFlags
        Target = 1
    End Enum

    <Flags()> Public Enum SpriteFlags
        AlphaBlend = 16
    End Enum

    Public Enum SwapEffect
        Discard = 1
    End Enum

    Public Enum PresentInterval
        [Default] = 0
        One = 1
    End Enum

    Public Enum Format
        Unknown = 0
        X8R8G8B8 = 22
    End Enum

    Public Enum BackBufferType
        Mono = 0
    End Enum

    Public Enum ImageFileFormat
        Png = 3
    End Enum

    <Flags()> Public Enum Usage
        None = 0
    End Enum

    Public Enum Pool
        Managed = 1
    End Enum

    Public Enum ResultCode
        Success = 0
        DeviceLost = -2005530520
        DeviceNotReset = -2005530519
    End Enum

    Public Class DeviceLostException
        Inherits Exception
    End Class

    Public Structure DeviceCaps
        Public SupportsHardwareTransformAndLight As Boolean
        Public SupportsPureDevice As Boolean
    End Structure

    ''' <summary>
    ''' GDI+ drawing is done in software, so neither hardware capability is reported.
    ''' </summary>
    Public Structure Caps
        Public DeviceCaps As DeviceCaps
    End Structure

    Public Structure DisplayMode
        Public Format As Format
    End Structure

    Public Class AdapterInformation
        Public ReadOnly Property Adapter() As Integer
            Get
                Return 0
            End Get
        End Property
        Public ReadOnly Property CurrentDisplayMode() As DisplayMode
            Get
                Return New DisplayMode With {.Format = Format.X8R8G8B8}
            End Get
        End Property
    End Class

    Public Class AdapterListCollection
        Public ReadOnly Property [Default]() As AdapterInformation
            Get
                Return New AdapterInformation
            End Get
        End Property
    End Class

    Public NotInheritable Class Manager
        Public Shared ReadOnly Property Adapters() As AdapterListCollection
            Get
                Return New AdapterListCollection
            End Get
        End Property

        Public Shared Function GetDeviceCaps(ByVal adapter As Integer, ByVal type As DeviceType) As Caps
            Return New Caps
        End Function
    End Class

    Public Class PresentParameters
        Public Windowed As Boolean
        Public BackBufferCount As Integer
        Public BackBufferWidth As Integer
        Public BackBufferHeight As Integer
        Public BackBufferFormat As Format
        Public FullScreenRefreshRateInHz As Integer
        Public SwapEffect As SwapEffect
        Public PresentationInterval As PresentInterval
    End Class

    Public Class RenderStateManager
        Public Lighting As Boolean = True
    End Class

    Public Class Surface
        Friend ReadOnly Image As Bitmap
        Friend Sub New(ByVal source As Bitmap)
            Image = source
        End Sub
    End Class

    Public NotInheritable Class SurfaceLoader
        ''' <summary>
        ''' A Windows path is read with this system's separator.
        ''' </summary>
        Public Shared Sub Save(ByVal destFile As String, ByVal destFormat As ImageFileFormat, ByVal source As Surface)
            source.Image.Save(destFile.Replace("\"c, IO.Path.DirectorySeparatorChar), Imaging.ImageFormat.Png)
        End Sub
    End Class

    Public Class Texture
        Implements IDisposable
        Friend Image As Bitmap

        Public Sub New(ByVal device As Device, ByVal image As Bitmap, ByVal usage As Usage, ByVal pool As Pool)
            Me.Image = New Bitmap(image)
        End Sub

        Public ReadOnly Property Disposed() As Boolean
            Get
                Return Image Is Nothing
            End Get
        End Property

        Public Sub Dispose() Implements IDisposable.Dispose
            If Image IsNot Nothing Then Image.Dispose()
            Image = Nothing
        End Sub
    End Class

    Public Class Device
        Implements IDisposable
        Private ReadOnly _Target As IntPtr
        Private ReadOnly _Parameters As PresentParameters
        Private ReadOnly _Frame As New Diagnostics.Stopwatch
        Private _BackBuffer As Bitmap
        Private _Graphics As Graphics
        Private _Disposed As Boolean

        Public ReadOnly RenderState As New RenderStateManager
        Public Event DeviceResizing As CancelEventHandler

        Public Sub New(ByVal adapter As Integer, ByVal type As DeviceType, ByVal renderWindowHandle As IntPtr, ByVal behaviorFlags As CreateFlags, ByVal ParamArray presentationParameters() As PresentParameters)
            _Target = renderWindowHandle
            _Parameters = presentationParameters(0)
            _Frame.Start()
        End Sub

        ''' <summary>
        ''' The back buffer has the parameters' size, or the window's client size where that is 0;
        ''' it is made again whenever that size changes.
        ''' </summary>
        Friend ReadOnly Property Graphics() As Graphics
            Get
                Dim size As New Size(_Parameters.BackBufferWidth, _Parameters.BackBufferHeight)
                If size.Width <= 0 Or size.Height <= 0 Then size = Control.FromHandle(_Target).ClientSize
                If _BackBuffer Is Nothing OrElse _BackBuffer.Size <> size Then
                    If _BackBuffer IsNot Nothing Then _Graphics.Dispose() : _BackBuffer.Dispose()
                    _BackBuffer = New Bitmap(Math.Max(size.Width, 1), Math.Max(size.Height, 1))
                    _Graphics = Drawing.Graphics.FromImage(_BackBuffer)
                    _Graphics.InterpolationMode = InterpolationMode.NearestNeighbor
                    _Graphics.PixelOffsetMode = PixelOffsetMode.Half
                End If
                Return _Graphics
            End Get
        End Property

        Public Sub Clear(ByVal flags As ClearFlags, ByVal color As Color, ByVal zdepth As Single, ByVal stencil As Integer)
            Graphics.Clear(color)
        End Sub

        ''' <summary>
        ''' Scenes need no bracketing for GDI+, so BeginScene and EndScene are accepted in any order.
        ''' </summary>
        Public Sub BeginScene()
        End Sub

        Public Sub EndScene()
        End Sub

        ''' <summary>
        ''' Copies the back buffer onto the window, stretched to its client area; with
        ''' PresentInterval.One it then waits out the rest of a 1/60 s frame.
        ''' </summary>
        Public Sub Present()
            Dim g As Graphics = Graphics
            Dim target As Control = Control.FromHandle(_Target)
            If target IsNot Nothing AndAlso target.IsHandleCreated Then
                Using screen As Graphics = target.CreateGraphics()
                    screen.DrawImage(_BackBuffer, New Rectangle(Point.Empty, target.ClientSize))
                End Using
            End If
            If _Parameters.PresentationInterval = PresentInterval.One Then
                Dim rest As Long = 1000 \ 60 - _Frame.ElapsedMilliseconds
                If rest > 0 Then Threading.Thread.Sleep(CInt(rest))
            End If
            _Frame.Restart()
        End Sub

        Public Function CheckCooperativeLevel(ByRef result As Integer) As Boolean
            result = ResultCode.Success
            Return True
        End Function

        Public Sub Reset(ByVal ParamArray presentationParameters() As PresentParameters)
        End Sub

        Public Function GetBackBuffer(ByVal swapChain As Integer, ByVal backBuffer As Integer, ByVal type As BackBufferType) As Surface
            Graphics.Flush()
            Return New Surface(_BackBuffer)
        End Function

        Public ReadOnly Property Disposed() As Boolean
            Get
                Return _Disposed
            End Get
        End Property

        Public Sub Dispose() Implements IDisposable.Dispose
            If _BackBuffer IsNot Nothing Then _Graphics.Dispose() : _BackBuffer.Dispose()
            _BackBuffer = Nothing
            _Disposed = True
        End Sub
    End Class

    Public Class Sprite
        Implements IDisposable
        Private ReadOnly _Device As Device
        Private _Disposed As Boolean
        Public Transform As Matrix

        Public Sub New(ByVal device As Device)
            _Device = device
        End Sub

        Public Sub Begin(ByVal flags As SpriteFlags)
        End Sub

        Public Sub [End]()
        End Sub

        ''' <summary>
        ''' Copies the source rectangle of the texture, unscaled, with its corner at position.
        ''' </summary>
        Public Sub Draw(ByVal srcTexture As Texture, ByVal srcRectangle As Rectangle, ByVal center As Vector3, ByVal position As Vector3, ByVal color As Color)
            _Device.Graphics.DrawImage(srcTexture.Image, New RectangleF(position.X, position.Y, srcRectangle.Width, srcRectangle.Height), srcRectangle, GraphicsUnit.Pixel)
        End Sub

        ''' <summary>
        ''' Copies the source rectangle of the texture scaled to destinationSize, with its corner at
        ''' position. It draws through three corners (upper-left, upper-right, lower-left): Mono's
        ''' GDI+ copies the source unscaled into a destination rectangle that keeps one of its sides.
        ''' A destination with a side of 0 draws nothing: Mono's GDI+ aborts on such three corners.
        ''' </summary>
        Public Sub Draw2D(ByVal srcTexture As Texture, ByVal srcRectangle As Rectangle, ByVal destinationSize As SizeF, ByVal rotationCenter As PointF, ByVal rotationAngle As Single, ByVal position As PointF, ByVal color As Color)
            If destinationSize.Width = 0 OrElse destinationSize.Height = 0 Then Return
            Dim Corners() As PointF = {position, New PointF(position.X + destinationSize.Width, position.Y), New PointF(position.X, position.Y + destinationSize.Height)}
            _Device.Graphics.DrawImage(srcTexture.Image, Corners, srcRectangle, GraphicsUnit.Pixel)
        End Sub

        Public ReadOnly Property Disposed() As Boolean
            Get
                Return _Disposed
            End Get
        End Property

        Public Sub Dispose() Implements IDisposable.Dispose
            _Disposed = True
        End Sub
    End Class
End Namespace
