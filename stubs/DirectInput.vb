' Stand-in for Managed DirectX DirectInput: this machine has no game controller, so the device list
' is always empty and no Device is ever opened.
Namespace Microsoft.DirectX.DirectInput
    Public Enum DeviceClass
        GameControl = 4
    End Enum

    <Flags()> Public Enum EnumDevicesFlags
        AttachedOnly = 1
    End Enum

    <Flags()> Public Enum CooperativeLevelFlags
        Exclusive = 1
        Foreground = 4
    End Enum

    <Flags()> Public Enum DeviceObjectTypeFlags
        Axis = 3
    End Enum

    Public Enum ParameterHow
        ById = 1
    End Enum

    Public Enum DeviceDataFormat
        Joystick = 4
    End Enum

    Public Class DeviceInstance
        Public Property InstanceGuid As Guid
    End Class

    Public Class DeviceObjectInstance
        Public Property ObjectId As Integer
    End Class

    Public Structure InputRange
        Public Min, Max As Integer
        Public Sub New(ByVal minimum As Integer, ByVal maximum As Integer)
            Min = minimum : Max = maximum
        End Sub
    End Structure

    ''' <summary>
    ''' A structure, as the real one is, so a Shared field of it can be read before any device
    ''' reports: every axis at 0, no button down and every hat centred (-1).
    ''' </summary>
    Public Structure JoystickState
        Public X, Y As Integer
        Private _Buttons() As Byte
        Private _PointOfView() As Integer

        Public Function GetButtons() As Byte()
            If _Buttons Is Nothing Then _Buttons = New Byte(127) {}
            Return _Buttons
        End Function

        Public Function GetPointOfView() As Integer()
            If _PointOfView Is Nothing Then _PointOfView = New Integer() {-1, -1, -1, -1}
            Return _PointOfView
        End Function
    End Structure

    Public Class InputException
        Inherits Exception
    End Class

    Public Class NotAcquiredException
        Inherits InputException
    End Class

    Public Class InputLostException
        Inherits InputException
    End Class

    Public Class DeviceProperties
        Public Sub SetRange(ByVal how As ParameterHow, ByVal objectId As Integer, ByVal range As InputRange)
        End Sub
    End Class

    Public Class Device
        Private ReadOnly _Objects As New List(Of DeviceObjectInstance)
        Private ReadOnly _Properties As New DeviceProperties
        Private _Acquired As Boolean

        ''' <summary>
        ''' Only an attached device's instance Guid can be opened, and none is attached here.
        ''' </summary>
        Public Sub New(ByVal instanceGuid As Guid)
            Throw New InputException()
        End Sub

        Public Sub SetDataFormat(ByVal format As DeviceDataFormat)
        End Sub

        Public Sub SetCooperativeLevel(ByVal parent As Control, ByVal flags As CooperativeLevelFlags)
        End Sub

        Public ReadOnly Property Objects() As List(Of DeviceObjectInstance)
            Get
                Return _Objects
            End Get
        End Property

        Public ReadOnly Property Properties() As DeviceProperties
            Get
                Return _Properties
            End Get
        End Property

        Public Sub Acquire()
            _Acquired = True
        End Sub

        Public Sub Poll()
            If Not _Acquired Then Throw New NotAcquiredException()
        End Sub

        Public ReadOnly Property CurrentJoystickState() As JoystickState
            Get
                Return New JoystickState()
            End Get
        End Property
    End Class

    Public NotInheritable Class Manager
        Public Shared Function GetDevices(ByVal deviceClass As DeviceClass, ByVal flags As EnumDevicesFlags) As List(Of DeviceInstance)
            Return New List(Of DeviceInstance)
        End Function
    End Class
End Namespace
