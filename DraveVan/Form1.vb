' Declares the main window class: the Windows Forms controls and components it shows and runs, the
' private fields that carry state between its event handlers, and two native functions imported
' from AutoBrake.dll. Most controls are Friend WithEvents fields, so a method with a Handles
' clause attaches to a control whenever its field is assigned. Timer Tick events and control
' events all arrive on the UI thread through the message loop, so handlers for them run one after
' another and read and write the same instance fields in turn. The native functions are bound
' lazily, so the DLL needs to be loadable only by the time one of them is first called.
Imports System.Diagnostics
Imports System.Threading
Imports FSUIPC ' Access to FSUIPC
Imports System.Math
Imports Microsoft.Win32
Imports Microsoft.VisualBasic.FileIO
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.IO.IsolatedStorage
Imports System.Security.Cryptography
Imports System.Management
Imports System.Security.Permissions
Imports System
Imports System.IO.Ports
Imports Microsoft.VisualBasic.Devices
Imports System.Windows.Forms

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class Form1
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
    'FORM VARIABLES

#End Region

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declaring a field WithEvents makes VB attach every method whose Handles clause names it as
    ''' soon as the field is assigned, and detach them when the field is reassigned or set to
    ''' Nothing. These Windows Forms timers raise Tick on the UI thread only while Enabled is True,
    ''' and a slow Tick handler holds up every other timer and the whole window.
    ''' </summary>
    Friend WithEvents Prog_737 As System.Windows.Forms.Timer
    ''' <summary>
    ''' Inside this class the simple name FSUIPC binds to this Timer field before the imported
    ''' namespace of the same name. A qualified name such as FSUIPC.Something is therefore looked up
    ''' as a member of the timer, so namespace members must be used unqualified through the Imports
    ''' or reached with a Global.FSUIPC prefix.
    ''' </summary>
    Friend WithEvents FSUIPC As System.Windows.Forms.Timer
    Friend WithEvents TryFSUIPC As System.Windows.Forms.Timer
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Land_with_RTO As System.Windows.Forms.Timer
    Friend WithEvents AbActive_w_Throttle As System.Windows.Forms.Timer
    Friend WithEvents RTO_ARM_Display As System.Windows.Forms.Timer
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Blink As System.Windows.Forms.Timer
    Friend WithEvents Prog_320 As System.Windows.Forms.Timer
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents TextBox8 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents RadioButton8 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton7 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton6 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton5 As System.Windows.Forms.RadioButton
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    ''' <summary>
    ''' Value stays between Minimum and Maximum, but dragging the thumb can only reach Maximum minus
    ''' LargeChange plus one. With the defaults of 0, 100 and 10, a user drag tops out at 91, while
    ''' code can still set 100.
    ''' </summary>
    Friend WithEvents HScrollBar1 As System.Windows.Forms.HScrollBar
    Friend WithEvents HScrollBar5 As System.Windows.Forms.HScrollBar
    Friend WithEvents HScrollBar4 As System.Windows.Forms.HScrollBar
    Friend WithEvents HScrollBar3 As System.Windows.Forms.HScrollBar
    Friend WithEvents HScrollBar2 As System.Windows.Forms.HScrollBar
    Friend WithEvents HScrollBar6 As System.Windows.Forms.HScrollBar
    Friend WithEvents HScrollBar7 As System.Windows.Forms.HScrollBar
    Friend WithEvents Prog_747 As System.Windows.Forms.Timer
    Friend WithEvents CheckBox5 As System.Windows.Forms.CheckBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    ''' <summary>
    ''' The vertical bar follows the same Value limits as the horizontal ones, with Minimum at the
    ''' top, so a higher Value moves the thumb downward.
    ''' </summary>
    Friend WithEvents VScrollBar1 As System.Windows.Forms.VScrollBar
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents DisarmSnd747 As System.Windows.Forms.Timer
    Friend WithEvents CheckBox6 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox8 As System.Windows.Forms.CheckBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Narrow_Bar As System.Windows.Forms.Timer
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Skid As System.Windows.Forms.Timer
    ''' <summary>
    ''' One ToolTip component can hold texts for many controls through SetToolTip, so ToolTip1 and
    ''' ToolTip2 can each keep their own delay and display settings.
    ''' </summary>
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents CheckBox9 As System.Windows.Forms.CheckBox
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents CheckBox7 As System.Windows.Forms.CheckBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton9 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton10 As System.Windows.Forms.RadioButton
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents CalcTimer As System.Windows.Forms.Timer
    Friend WithEvents RTO_w_THROTTLE As System.Windows.Forms.Timer
    Friend WithEvents CheckBox11 As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' The tray icon appears only while Visible is True and an Icon is set. It stays in the
    ''' notification area until it is hidden or disposed, even after the form is hidden.
    ''' </summary>
    Friend WithEvents NotifyIcon1 As System.Windows.Forms.NotifyIcon
    ''' <summary>
    ''' The menu appears only when it is assigned to a ContextMenuStrip property, for example the
    ''' tray icon's, or shown from code. Each item below raises its own Click event.
    ''' </summary>
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents SmallShow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SmallClose As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolTip2 As System.Windows.Forms.ToolTip
    Friend WithEvents SmallTrace As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Airbus_Mom As System.Windows.Forms.Timer
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents AirbusDisarm As System.Windows.Forms.Timer
    Friend WithEvents AirbusDisarmOff As System.Windows.Forms.Timer
    Friend WithEvents Log As System.Windows.Forms.Timer
    Friend WithEvents CheckBox12 As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Assigning a Value outside Minimum..Maximum throws ArgumentOutOfRangeException, so any
    ''' reading shown on these bars has to be brought into that range before it is assigned.
    ''' </summary>
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents ProgressBar2 As System.Windows.Forms.ProgressBar
    Friend WithEvents Custom As System.Windows.Forms.Timer
    Friend WithEvents ProgressBar3 As System.Windows.Forms.ProgressBar
    Friend WithEvents ProgressBar4 As System.Windows.Forms.ProgressBar
    Friend WithEvents FSUIPC_Setup As System.Windows.Forms.Button
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents ProgressBar8 As System.Windows.Forms.ProgressBar
    Friend WithEvents ProgressBar7 As System.Windows.Forms.ProgressBar
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Config_FSUIPC As System.Windows.Forms.Timer
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents Label63 As System.Windows.Forms.Label
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents Label65 As System.Windows.Forms.Label
    Friend WithEvents Label66 As System.Windows.Forms.Label
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Label67 As System.Windows.Forms.Label
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Label68 As System.Windows.Forms.Label
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents Label69 As System.Windows.Forms.Label
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents Label70 As System.Windows.Forms.Label
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents Label71 As System.Windows.Forms.Label
    Friend WithEvents Button13 As System.Windows.Forms.Button
    Friend WithEvents Button14 As System.Windows.Forms.Button
    Friend WithEvents Label72 As System.Windows.Forms.Label
    Friend WithEvents Button15 As System.Windows.Forms.Button
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents Button16 As System.Windows.Forms.Button
    Friend WithEvents Button17 As System.Windows.Forms.Button
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents Label73 As System.Windows.Forms.Label
    Friend WithEvents Button18 As System.Windows.Forms.Button
    Friend WithEvents Button19 As System.Windows.Forms.Button
    Friend WithEvents Label74 As System.Windows.Forms.Label
    Friend WithEvents Button20 As System.Windows.Forms.Button
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents Button21 As System.Windows.Forms.Button
    Friend WithEvents Button22 As System.Windows.Forms.Button
    Friend WithEvents Button24 As System.Windows.Forms.Button
    Friend WithEvents Button25 As System.Windows.Forms.Button
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Friend WithEvents Button26 As System.Windows.Forms.Button
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents Label75 As System.Windows.Forms.Label
    Friend WithEvents Label76 As System.Windows.Forms.Label
    Friend WithEvents Button27 As System.Windows.Forms.Button
    Friend WithEvents Label77 As System.Windows.Forms.Label
    Friend WithEvents Button29 As System.Windows.Forms.Button
    Friend WithEvents CloseProg As System.Windows.Forms.Timer
    Friend WithEvents Label78 As System.Windows.Forms.Label
    Friend WithEvents CheckBox10 As System.Windows.Forms.CheckBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents StartScreen As System.Windows.Forms.Timer
    Friend WithEvents StartSound As System.Windows.Forms.Timer
    Friend WithEvents Label80 As System.Windows.Forms.Label
    Friend WithEvents Label79 As System.Windows.Forms.Label
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label82 As System.Windows.Forms.Label
    Friend WithEvents Label81 As System.Windows.Forms.Label
    Friend WithEvents CheckBox13 As System.Windows.Forms.CheckBox
    Friend WithEvents Label83 As System.Windows.Forms.Label
    Friend WithEvents DisconStart As System.Windows.Forms.Timer
    Friend WithEvents FsPedals As System.Windows.Forms.CheckBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents ProgressBar5 As System.Windows.Forms.ProgressBar
    Friend WithEvents Label84 As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox

#Region "Variables"

    ''' <summary>
    ''' A class-level Dim is Private, the same as the fields marked Private. Every field starts at
    ''' its type's default until assigned: False for Boolean, zero for numbers, and Nothing for
    ''' String and object types.
    ''' </summary>
    Private volumeSerialNumber As Long
    Private Volume As String
    Private laenge As Byte
    Private SerialLength As Byte
    ''' <summary>
    ''' These String fields hold Nothing until something is assigned, and calling a member such as
    ''' Length on a field in that state throws NullReferenceException.
    ''' </summary>
    Dim SerialNumberOrg As String
    Dim UserCode As String
    Dim code As String
    Dim CustomerEmail As String
    Dim CustomerCode As String
    Dim CodeCorrect As Boolean
    Dim XXCode As String


    ''' <summary>
    ''' Process wraps an operating-system handle and implements IDisposable. A reference kept here
    ''' still answers HasExited and ExitCode after the process ends, until it is disposed.
    ''' </summary>
    Dim myProcess As Process
    Dim FSimVer As Byte
    Dim Connected As Boolean
    Dim ReCon As Boolean
    ''' <summary>
    ''' As a Byte this counter holds 0 to 255. With VB's default integer overflow checking, adding
    ''' past 255 raises OverflowException instead of wrapping to 0.
    ''' </summary>
    Dim disconCounter As Byte
    ''' <summary>
    ''' Short fields hold -32768 to 32767. Converting a larger Integer, Long or Single into one,
    ''' whether with CShort or implicitly, throws OverflowException rather than truncating.
    ''' Fractions are rounded to the nearest even value at .5, so 2.5 becomes 2.
    ''' </summary>
    Dim pmSys As Short
    Dim EngineN As Short
    Dim LowLevel As Byte
    Dim CpView As Byte


    Dim blinker As Boolean

    Dim styleSet As Boolean
    Dim wroteRealDistance As Boolean
    Dim groundSpeed As Short
    Dim fsDirection As Integer
    Dim cpDirection As Integer
    Dim smallVisible As Boolean

    Dim firstSet As Boolean
    Dim fsuipcRegistered As Boolean
    Dim sndPlayed As Boolean
    Dim idle As Boolean
    Dim rtoFree As Boolean
    Dim rtoSet As Boolean

    Dim abPress As Short
    Dim brakePressL As Short
    Dim brakePressR As Short
    Dim leftToePress As Short
    Dim rightToePress As Short
    Dim leftPressDispl As Short
    Dim rightPressDispl As Short
    Dim brakecorrect As Short
    Dim accuDiff As Short
    Dim accuDspl As Short
    Dim BrakePressed As Boolean

    ''' <summary>
    ''' Single keeps about seven significant digits, so values computed into these fields are rarely
    ''' exactly equal to a literal. Range tests are steadier than = comparisons.
    ''' </summary>
    Dim AccelerationFS As Single
    Dim AccCorrected As Single
    ''' <summary>
    ''' This counter is a Byte, with the same 0 to 255 limit and overflow behaviour as
    ''' disconCounter.
    ''' </summary>
    Dim AccCounter As Byte
    Dim AccBefore1 As Single
    Dim AccBefore2 As Single
    Dim AccBefore3 As Single
    Dim AccDiff As Single

    Dim AcIAS As Integer

    Dim ABActive As Boolean
    Dim OnGround As Boolean

    Dim Throttle1 As Short
    Dim Throttle2 As Short
    Dim Throttle3 As Short
    Dim Throttle4 As Short

    Dim Eng1ON As Short
    Dim Eng2ON As Short

    Dim Altitude As Short

    Dim Parkingbrake As Short
    Dim Braking As Boolean
    Dim Brake1In As Boolean
    Dim Brake2In As Boolean

    Dim pedal1 As Byte
    Dim pedal2 As Byte

    Dim ManBrake As Boolean

    Dim NoBrake As Boolean
    Dim RtoOk As Boolean
    Dim RtoReset As Boolean
    Dim RtoLightset As Boolean
    Dim Ab747Light As Boolean

    Dim Speed As Single
    Dim AccTime As Single
    Dim Touchspeed As Short
    Dim RealDistance As Short

    Dim AcWindSpeed As Short
    Dim WindSpeed As Single
    Dim TouchWind As Integer

    Dim Rain As Byte
    Dim RainType As Byte
    Dim WeatherFactor As Integer
    Dim icaoCondition As Byte

    Dim LeftSkid As Short
    Dim RightSkid As Short

    Dim xPos As Short
    Dim yPos As Short

    Dim AbPressMom As Boolean
    Dim AutobrakePosition As Byte
    Dim Keypressed As Boolean


    ''' <summary>
    ''' Long is 64-bit. Copying these weights into a Short or Integer field throws OverflowException
    ''' once they exceed the smaller type's range.
    ''' </summary>
    Dim Mainweight As Long
    Dim Loadweight As Long


    Dim antiSkidLight As Boolean
    Dim abDisarm As Boolean
    Dim abDisarmActive As Boolean
    Dim airborn1 As Boolean
    Dim landed As Boolean
    Dim landedOk As Boolean
    Dim rtoSetOverSixty As Boolean
    Dim spoilerDeployed As Boolean

    Dim speedBrakePos As Integer
    Dim spoilerPos As Integer


    Dim left320Press As Short
    Dim right320Press As Short

    Dim sizeXB As Short
    Dim sizeYB As Short
    Dim sizeXS As Short
    Dim sizeYS As Short
    ''' <summary>
    ''' Keys is a flags enum in which Shift, Control and Alt bits are combined with the key code. A
    ''' stored value is compared with a plain key reliably only after masking with Keys.KeyCode.
    ''' </summary>
    Dim kPress As Keys


    Private panel2Size As Byte
    Private sp1 As Boolean
    Private sp2 As Boolean
    Private sp3 As Byte
    Private resetAxis As Boolean

    ''' <summary>
    ''' This is a separate field from disconCounter, although both are Byte counters. Updating one
    ''' leaves the other unchanged.
    ''' </summary>
    Private disconnectCounter As Byte
    Private leftAxisInput As Short
    Private rightAxisInput As Short
    Private leftPedalNull As Short
    Private rightPedalNull As Short
    Private leftPedalDiv As Short
    Private rightPedalDiv As Short
    Private leftPedalValue As Short
    Private rightPedalValue As Short
    ''' <summary>
    ''' These are Byte, unlike the Short pedal and toe-press fields above. Copying a Short value
    ''' into them throws OverflowException unless it lies within 0 to 255.
    ''' </summary>
    Private leftPress As Byte
    Private rightPress As Byte

    Private aqua1 As Boolean
    Private aqua2 As Boolean





    ''' <summary>
    ''' The empty body is required syntax, and every call goes to the CheckKey export in
    ''' AutoBrake.dll. DllImport in VB marshals String arguments as ANSI by default and reads the
    ''' Boolean return as a four-byte Win32 BOOL, where any nonzero value means True.
    ''' CallingConvention is left at its default, Winapi, which is StdCall on Windows. The library
    ''' is located and the export bound only on the first call, so a missing file or entry point
    ''' surfaces then as DllNotFoundException or EntryPointNotFoundException.
    ''' </summary>
    <DllImport("AutoBrake.dll", EntryPoint:="CheckKey")>
    <IODescription("StdCall")>
    Private Shared Function CheckKey(ByVal Text As String, ByVal RegKey As String) As Boolean
    End Function

    ''' <summary>
    ''' The String return is marshalled by copying the native ANSI text and then freeing the native
    ''' buffer with CoTaskMemFree, which requires that buffer to come from the COM task allocator. A
    ''' null pointer returned by the export arrives as Nothing. Loading and argument marshalling
    ''' follow the same rules as CheckKey.
    ''' </summary>
    <DllImport("AutoBrake.dll", EntryPoint:="GetKey")>
    <IODescription("StdCall")>
    Private Shared Function GetKey(ByVal Email As String) As String
    End Function


#End Region

End Class
