' Sets up the game's main window and holds its shared game state: a set of WinForms timers, the
' player, level, sound and menu fields, and DirectInput joystick access. InitDirectInput must run
' first; it binds the first attached game controller, or returns False if there is none. After
' that, GetData reads the controller: it polls it, re-acquires it when needed, stores the snapshot
' in the shared state field and then calls JoyStickProcess. IsButtonPressed decodes a single
' button byte from that snapshot.
Option Strict On
Imports Microsoft.DirectX
Imports Microsoft.DirectX.Direct3D
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Threading
Imports Microsoft.DirectX.AudioVideoPlayback
Imports Microsoft.DirectX.DirectInput
Partial Public Class VRinD3D
#Region "Form Designer"
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base form is disposed even if disposing the component
        ' container throws.
        Try
            ' When disposing is False, the call comes from finalization, so the managed timers
            ' held by components are left alone.
            If disposing AndAlso Not components Is Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(VRinD3D))
        Me.TimerLoop = New System.Windows.Forms.Timer(Me.components)
        Me.Physics = New System.Windows.Forms.Timer(Me.components)
        Me.StompTimer = New System.Windows.Forms.Timer(Me.components)
        Me.AutoUpdate = New System.Windows.Forms.Timer(Me.components)
        Me.DieTimer = New System.Windows.Forms.Timer(Me.components)
        Me.Seconds = New System.Windows.Forms.Timer(Me.components)
        Me.PauseTimer = New System.Windows.Forms.Timer(Me.components)
        Me.HurtTimer = New System.Windows.Forms.Timer(Me.components)
        Me.FPSTimer = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'TimerLoop
        '
        Me.TimerLoop.Interval = 500
        '
        'Physics
        '
        Me.Physics.Interval = 16
        '
        'StompTimer
        '
        Me.StompTimer.Interval = 60
        '
        'DieTimer
        '
        Me.DieTimer.Interval = 16
        '
        'Seconds
        '
        Me.Seconds.Interval = 1000
        '
        'PauseTimer
        '
        Me.PauseTimer.Interval = 125
        '
        'HurtTimer
        '
        Me.HurtTimer.Interval = 48
        '
        'FPSTimer
        '
        Me.FPSTimer.Enabled = True
        Me.FPSTimer.Interval = 1000
        '
        'VRinD3D
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoValidate = System.Windows.Forms.AutoValidate.Disable
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(794, 572)
        Me.ControlBox = False
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "VRinD3D"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Vicious Rabbit"
        Me.TransparencyKey = System.Drawing.Color.Lime
        Me.ResumeLayout(False)

    End Sub
    ''' <summary>
    ''' All nine timers are created in InitializeComponent. Only FPSTimer is enabled there, so the
    ''' others stay stopped until code elsewhere starts them. Physics and DieTimer tick every 16 ms,
    ''' which is roughly 60 ticks per second.
    ''' </summary>
    Friend WithEvents TimerLoop As System.Windows.Forms.Timer
    Friend WithEvents Physics As System.Windows.Forms.Timer
    Friend WithEvents StompTimer As System.Windows.Forms.Timer
    Friend WithEvents AutoUpdate As System.Windows.Forms.Timer
    Friend WithEvents DieTimer As System.Windows.Forms.Timer
    Friend WithEvents Seconds As System.Windows.Forms.Timer
    Friend WithEvents PauseTimer As System.Windows.Forms.Timer
    Friend WithEvents HurtTimer As System.Windows.Forms.Timer
    Friend WithEvents FPSTimer As System.Windows.Forms.Timer
    Dim _D3DEngine As VRD3DEngine
    Dim PhysicsEnabled As Boolean
    Private Sprites() As BlockSprite
    Dim FruitMeterShow As Boolean
    Dim MagnetOld As Byte
    Dim ResX, ResY As Integer
    Dim TimerRunning As Boolean
    Dim TooWide As Boolean
    Dim CLVis As Boolean
    Dim Windowd As Boolean
    Dim RefMenu As Short
    Dim vsink As Byte
    ''' <summary>
    ''' Each name in a multi-name Dim takes the type that follows, so all four of these are Byte,
    ''' with a range of 0 to 255.
    ''' </summary>
    Dim Demo, PlayDemo, LOLRUS, GameMode As Byte
    Dim PlayDemoStr, DemoStr, TempDemoStr, FN As String
    Dim SpriteLOL As BlockSprite
    Dim StartDemoPos, NumCharstoTake, totalfruit As Integer
    Dim GetNumber, GetKey, GetJoy As Byte
    Dim GetKeyStr, GetJoyStr As String
    Dim KeytoGet As Byte
    Dim StreemReader As System.IO.StreamReader
    Dim StryngReader As System.IO.StringReader
    Dim LookUpPic As Image
    Dim Muzak, Rezo, Colorz, Diffz As Byte
    Dim Frixtion As Decimal
    Dim CResX, CResY As Integer
    Dim ButtonNum As Integer
    Dim buttons(), Held() As Boolean
    Dim pov() As Integer
    Dim ControlKey() As Integer
    Dim ControlJoy() As Integer
    Dim ActiveKey, ActiveJoy As Byte
    Dim useUp As Boolean
    Dim Iter, IterS, CountTick, CountTickTest As Decimal
    Dim CountInt As Integer
    Dim JuicerString As String
    Dim TotalCt As Integer
    Dim Framez, Secondz, FPS As Decimal
    Dim Rect1 As Rectangle
#End Region
#Region "Music Stuff"
    Dim MusicPlaying As Byte
    Dim bkgmusic As Audio
    Dim BkgSound As Audio
    Dim BounceSound As Audio
    Dim StompGSound As Audio
    Dim StompBSound As Audio
    Dim ScratchSound As Audio
    Dim MenuMusic As Audio
    Dim TalkSound As Audio
    Dim CPtSound As Audio
    Dim TeleportSound As Audio
    Dim ToggleSound As Audio
    Dim JumpSound As Audio
    Dim WJumpSound As Audio
    Dim TimerSound As Audio
    Dim BreathSound As Audio
    Dim LaptopLockSound As Audio
    Dim HurtSound As Audio
    Dim MagnetSound As Audio
    Dim DigSound As Audio
    Dim HeatSound As Audio
    Dim JaySound As Audio
    Dim DoorSound As Audio
    Dim LocksGoneSound As Audio
    Dim CoinSound As Audio
    Dim LoseLifeSound As Audio
    Dim CollectSound As Audio
    Dim DieSound As Audio
    Dim FoodSound As Audio
    Dim HitThemSound As Audio
    Dim HurtThemSound As Audio
    Dim SplashSound As Audio
    Dim SwimSound As Audio
    Dim TempHurtSound As Audio
    Dim LavaHitSound As Audio
#End Region
#Region "Variables for Creating the Screen and the Blocks. Most are dummies or variables that are not meant to be set during play"
    Dim bkgmusicpos As Double
    Dim ResString As String
    Dim saving As Byte
    Dim SavePointer As Byte
    Dim CurrentMsg As String
    Dim Toggledblock As Integer
    Dim CurrentFile As String
#End Region
#Region "Timers"
    Dim Leniency As Decimal
    Dim ResultingLeft As Integer
    Dim DiffValue As Integer
    Dim TimerVal As Decimal
    Dim TimerMilli As Integer
    Dim TimerSec, TimerMin As Byte
    Dim TimerHrs As Integer
    Dim SpaceHeld, UpHeld, UpHeldJS, LeftHeldJS, TimerVis As Boolean
    Dim ShakeAmount, MenuSelection, OnMenu As Integer
    Dim DieCounter As Integer
    Dim DieLOL As Boolean
#End Region
#Region "Texture Loading"
    Dim TextureTitle() As String
    Dim TextureNumber As Integer
    Dim TexturePointer As Integer
#End Region
    Dim GStart As Integer
    Dim GName, GDesc As String
    Dim CurrentLevel As Integer
    Dim MaxLevel As Integer
    Dim WallJumpFactor As Decimal
    Dim Paused As Integer
    Dim NeedsKey As Integer
#Region "Rabbit Stuff"
    Dim RabbitBETA As Character
#End Region
    Dim ViewWindow, ScreenWindow As Point
#Region "Faster Physics-type Stuff"
    Dim Bouncing As Integer
    Dim Jumpable As Integer
    Dim WalkFrame As Integer
    Dim LensEffect, ShieldEffect As Decimal
    Dim OnWall As Integer
    Dim WallJump As Integer
    Dim MoveworthyL As Boolean
    Dim MoveWorthyR As Boolean
    Dim VerticalForce As Decimal
    Dim HorizontalForce As Decimal
    Dim AirTime As Decimal
    Dim Jumping As Integer
    Dim Magnet As Integer
    Dim OnGround As Integer
    Dim Hanging As Integer
    Dim JumpForce As Decimal
    Dim SuperJumpForce As Decimal
    Dim WaterJumpForce As Decimal
    Dim PropulsionForce As Decimal
    Dim StompForce As Decimal
    Dim Stomping As Integer
    Dim MaxSpeed As Decimal
    Dim RabbitLoc As Long
    Dim Directional As Integer
    Dim Running As Integer
    Dim Jetpackused As Integer
    Dim BlockVelocityX As Decimal
    Dim BlockVelocityY As Decimal
    Dim RunVelocity As Decimal
    Dim Item As Integer
    Dim FrictionCoeff, WindCoeff, AirCoeff As Decimal
    Dim RunSpeed As Decimal
    Dim NumJumps As Integer
    Dim HurtInv As Boolean
    Dim HurtIter As Integer
#End Region
#Region "Cutscene Stuff"
    Dim TempCutscene As Cutscene
#End Region
#Region "Level Globals"
    ' I changed these to ints because they can only have ints
    Dim StartingBlock, Baseline, Deathline, LeftBound, RightBound, FluidType, FluidLine As Integer()
    Dim ResumeCoords As Point()
    Dim LvlName, LvlDesc As String()
    Dim Offset, LayerBoundary, CamVert, LvlMusic, LvlScrollType, LvlPrecip As Integer()
    ''' <summary>
    ''' As above, every name here is a Decimal array, including Gravity and GroundGravity.
    ''' </summary>
    Dim LvlTemp, LvlZoom, LvlGravity, AirMobility, WindSpeed, Gravity, GroundGravity, WaterFactor As Decimal()
#End Region
#Region "Gradients and Cutscenes"
    Dim MaxGradient As Integer() 'Gradient
    ''' <summary>
    ''' This is a jagged array, so each outer entry holds its own inner array and the inner arrays
    ''' can differ in length. The count for each entry is kept separately in MaxGradient.
    ''' </summary>
    Dim Gradients()() As Gradient
    ' Section for Cutscene and Gradient
    Dim MaxCutscene As Integer()
    ''' <summary>
    ''' This is jagged like Gradients, with the counts kept separately in MaxCutscene.
    ''' </summary>
    Dim Cutscenes()() As Cutscene
#End Region
    Dim JoyStick As Boolean
    Dim ResolutionSelection, StretchSelection, Widescreen As Integer
    Dim Drawn As Integer
#Region "Level Editor Globals"
    Public Editor As Integer
#End Region
#Region "Rabbit-Related Globals"
    Dim TempLeft, TempTop As Integer
    Dim OnBlock As Integer
    Dim TempCh As Decimal
    ' Lots of experimentation suggests that the cycle counter utilized just messes
    ' things up--very few objects actually ended up doing something. Didn't check
    ' the one on the cannons, though.
#End Region
    Dim Cycle As Integer
#Region "Handles Multiple Keypresses"
    Dim XDummy As Integer
#End Region
#Region "Stuff for creating, moving, and returning info about Blocks within a Level"
    'Section to form blocks
    ' Re-done to be 2D because dealing with a 1D read-in array was a pain in the arse
    Dim Blocks()() As Block
    'Section for use within a scene
    Dim CutPos As Integer
    Dim CurrentCutscene As Integer
#End Region
    Dim RabbitPos As Point
    Dim DefaultLoc() As Point
    ' Stretching Factor
    Dim StretchFactor() As Decimal
    ' Number of saved blocks
    Dim MaxBlock() As Integer
    ''' <summary>
    ''' Because this field is Shared, every instance of the form sees the same value. Each
    ''' successful GetData overwrites it just before JoyStickProcess runs.
    ''' </summary>
    Public Shared state As Microsoft.DirectX.DirectInput.JoystickState
    Dim jDevice As Microsoft.DirectX.DirectInput.Device
    Public Shared numPOVs As Integer

    ' DirectInput functions.
    Private Function InitDirectInput() As Boolean
        ' Check for joystick
        For Each di As DeviceInstance In Microsoft.DirectX.DirectInput.Manager.GetDevices(DeviceClass.GameControl, EnumDevicesFlags.AttachedOnly)
            ' Create the device.
            jDevice = New Microsoft.DirectX.DirectInput.Device(di.InstanceGuid)
            ' Exit after finding first device.
            Exit For
        Next di

        ' If no attached game controller was found, the loop body never ran, so jDevice is still
        ' Nothing and setup stops here.
        If jDevice Is Nothing Then
            Return False
        End If

        ' Set the data format to the pre-defined joystick format.
        jDevice.SetDataFormat(DeviceDataFormat.Joystick)

        ' Set the cooperative level to let DInput know how this device should
        ' interact with the system and with other DInput applications.
        jDevice.SetCooperativeLevel(Me, CooperativeLevelFlags.Foreground Or CooperativeLevelFlags.Exclusive)

        ' Enumerate the joystick objects and set the min/max
        ' values property for discovered axes.
        For Each Doi As DeviceObjectInstance In jDevice.Objects
            ' ObjectId is a bit mask; only objects that carry the Axis flag get a range. Buttons
            ' and POV hats are skipped.
            If (Doi.ObjectId And CInt(DeviceObjectTypeFlags.Axis)) <> 0 Then

                ' Set a range for the axis.
                jDevice.Properties.SetRange(ParameterHow.ById, Doi.ObjectId, New InputRange(-1000, +1000))
            End If
        Next Doi

        ' The device is configured but not yet acquired. The first Poll in GetData fails with
        ' NotAcquiredException, and that handler acquires it.
        Return True
    End Function

    ''' <summary>
    ''' This does nothing until InitDirectInput has assigned jDevice.
    ''' </summary>
    Public Sub GetData()

        ' Make sure there is a valid device.
        If jDevice Is Nothing Then
            Return
        End If


        ' Poll the device for info.
        Try
            ' Because the cooperative level is Foreground, input is lost when the window loses
            ' focus. Poll then raises InputLostException and the device has to be acquired again.
            jDevice.Poll()
        Catch [error] As NotAcquiredException
            ' Try to acquire the device.
            Try
                ' If Acquire succeeds, execution continues to the state read below without polling
                ' a second time.
                jDevice.Acquire()
            Catch e As InputException
                ' If acquisition fails, for example while the window is in the background, the
                ' method returns without touching state. JoyStickProcess is then not called and
                ' state keeps its last snapshot.
                Return
            End Try
        Catch [error] As InputLostException
            ' Try to acquire the device.
            Try
                ' This is the same recovery as the NotAcquired case, used after the device has
                ' been lost.
                jDevice.Acquire()
            Catch e As InputException
                Return
            End Try
        End Try

        ' Get the state of the device.
        Try
            ' JoyStickProcess runs only if reading the state succeeded. An InputException from
            ' either call is caught and ignored, so that update is silently skipped.
            state = jDevice.CurrentJoystickState
            JoyStickProcess()
        Catch e As InputException
        End Try

    End Sub

    Public Function IsButtonPressed(ByVal buttonState As Byte) As Boolean
        ' A button byte counts as pressed only when its high bit is set. For example, 128 and 255
        ' return True, while 0 and 127 return False.
        If (buttonState And &H80) = &H80 Then
            Return True
        Else
            Return False
        End If

    End Function

End Class
