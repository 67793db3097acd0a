' Holds the form's construction and disposal along with the state that the rest of the partial
' class shares. That state includes user message texts, settings tables, brake and pedal defaults,
' and FSUIPC offsets. Each offset ties a field to a fixed address in the simulator's FSUIPC data
' area. An offset created with a second argument reserves that many bytes, as the BitArray and
' String offsets do. The form's other methods read and write these fields, so their declared
' defaults are only starting values.
Imports System.IO
Imports System.Timers
Imports System.Security.AccessControl
Imports System.Reflection.Assembly
Imports System.Threading
Imports System.Runtime.InteropServices
Imports Microsoft.Win32


Partial Friend Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Field initializers run before this body, so all defaults and offset registrations exist
    ''' before the designer controls are built.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally ensures base disposal still runs if releasing the designer components
        ' throws.
        Try
            ' Components are released only on an explicit Dispose call, where disposing is True,
            ' and not during finalization.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private volumeNameLength As Integer = 256

    '________________________________________________________________________________________________________
    '
    '                               Konstante Zuweisungen 

    Private Path As String = My.Application.Info.DirectoryPath & "\"
    Private SystemName As String = My.Computer.Name

    ' ##### Fehlermeldungen und User Nachrichten #####' 
    Private ErrorMsg1 As String = "The Code for this PC-System is wrong." & vbCrLf & _
                                    "There is NO C:\ Drive on your System!."
    Private ErrorMsg2 As String = "The Set.ini file was prepared newly with standart values."
    Private ErrorMsg3 As String = "Wrong or missing code"
    Private ErrorMsg4 As String = "Registered"
    ''' <summary>
    ''' The wording sets an exclusive range: by this text 21 through 259 are acceptable, while 20
    ''' and 260 are not.
    ''' </summary>
    Private ErrorMsg5 As String = "You are using a invalid value, the values must be > 20 and < 260 as integer!"


    ' ##### User Nachrichten ##### - ( Name )
    Private Master As String = "MASTER_CODE_PLACEHOLDER"

    Private FSUIPCStart As Boolean = False

    ''' <summary>
    ''' An upper bound of 9 gives ten slots, indices 0 to 9.
    ''' </summary>
    Private Version(9) As String

    Private Fs9Visible As Boolean = True
    '_________________________________________________________________________________________________________
    '
    '                                   Variabel Zuweisungen 

    ' ##### Variable Zuweisungen ##### - ( Name )

    Private firstStart As Boolean = True

    Private AccuPress As Short = 520
    Private HydraulicB As Short = 5000
    Private AutoBrakeSwitch As Byte = 1


    ' ##### Variable Zuweisungen ##### - ( A320 )

    Private PressA As Short = 30
    Private PressB As Short = 15
    Private ToeBase As Short = 40
    ''' <summary>
    ''' An upper bound of 21 gives 22 entries, indices 0 to 21.
    ''' </summary>
    Private sloped(21) As Single

    ' ##### Variable Zuweisungen ##### - ( Einstellungen )

    Private SwitchPos(8, 7) As String
    ''' <summary>
    ''' The settings tables share a first index of 0 to 8, which gives nine rows. SwitchPos,
    ''' FeetperSecond and BasePress add a second index of 0 to 7, so each holds 9 x 8 = 72 cells.
    ''' MaxPress and MinPress have only the 0 to 7 index, eight entries each.
    ''' </summary>
    Private AcNameCustom(8) As String
    Private RtoSpeed(8) As Short
    Private TypeMode As Byte = 1
    ''' <summary>
    ''' As Byte, each cell is limited to 0 through 255.
    ''' </summary>
    Private FeetperSecond(8, 7) As Byte
    Private BasePress(8, 7) As Short
    Private MaxPress(7) As Byte
    Private MinPress(7) As Short

    Private airborn As Boolean = False
    Private brakeAxisUsage As Boolean = True

    Private leftPedalHigh As Short = 300
    Private rightPedalHigh As Short = 300

    '_________________________________________________________________________________________________________
    '
    '                               FSUIPC Zuweisung - Variable und Delegates

    ' ##### FsAccess Requests #####

    Private fsAileronTrim As New FSUIPC.Offset(Of Double)(1152)
    ''' <summary>
    ''' These addresses are written in decimal. 1152 and 1160 are &amp;H480 and &amp;H488, eight
    ''' bytes apart, which is exactly one Double each.
    ''' </summary>
    Private fsRudderTrim As New FSUIPC.Offset(Of Double)(1160)
    Private fsEngineN As New FSUIPC.Offset(Of Short)(2796)
    ''' <summary>
    ''' The four throttle addresses are spaced evenly 152 bytes apart (2188, 2340, 2492, 2644). Each
    ''' one sits at the same position inside consecutive 152-byte blocks.
    ''' </summary>
    Private fsThrottle1 As New FSUIPC.Offset(Of Short)(2188)
    Private fsThrottle2 As New FSUIPC.Offset(Of Short)(2340)
    Private fsThrottle3 As New FSUIPC.Offset(Of Short)(2492)
    Private fsThrottle4 As New FSUIPC.Offset(Of Short)(2644)


    '_________________________________________________________________________________________________________
    '
    '                               Freeware Features für A320 Pro und Captain Sim 777 

    ' ##### Auto Brake Interface Variable 

    ' A320
    Private AutoBrakeInA As New FSUIPC.Offset(Of Collections.BitArray)(&H6DB0, 1)   ' A320 Autobrake Position Read 
    ''' <summary>
    ''' This byte directly follows the one-byte BitArray at &amp;H6DB0.
    ''' </summary>
    Private AltnBrakeSwitch As New FSUIPC.Offset(Of Byte)(&H6DB1)      ' A320 Autoland Switch for brake
    ' Write
    Private AutoBrakeOutA As New FSUIPC.Offset(Of Collections.BitArray)(&H6DC0, 1)  ' A320 Autobrake Indicator lights write

    ''' <summary>
    ''' The left and right readings are adjacent two-byte Shorts at &amp;H6DC6 and &amp;H6DC8.
    ''' </summary>
    Private A320PressLeft As New FSUIPC.Offset(Of Short)(&H6DC6)        ' A320 Actual pressure reading on Left
    Private A320PressRight As New FSUIPC.Offset(Of Short)(&H6DC8)       ' A320 Actual pressure reading on Right

    ' USER WEIGHT AND FUSELAGE
    Private fsSloped As New FSUIPC.Offset(Of Byte)(&H7934)


    '_________________________________________________________________________________________________________
    '
    '                                   FSUIPC Variable 

    Private FsStartflag1 As New FSUIPC.Offset(Of Short)(&H894)
    ''' <summary>
    ''' &amp;H92C is 2348 and &amp;H894 is 2196, the same 152-byte stride as the throttle offsets.
    ''' </summary>
    Private FsStartflag2 As New FSUIPC.Offset(Of Short)(&H92C)

    ' ##### FS9 Wagenspezifische Werte ##### 

    Private ZAcceleration As New FSUIPC.Offset(Of Double)(&H3070)
    Private fsOnGround As New FSUIPC.Offset(Of Short)(&H366)
    Private GSSpeed As New FSUIPC.Offset(Of Integer)(&H2B4)

    ' ##### FsAccess Requests #####

    Private LeftBrake As New FSUIPC.Offset(Of Byte)(&HC01)
    ''' <summary>
    ''' Right sits at &amp;HC00 and left at &amp;HC01, so in memory right comes first, the reverse
    ''' of the declaration order.
    ''' </summary>
    Private RightBrake As New FSUIPC.Offset(Of Byte)(&HC00)
    Private LToeBrake As New FSUIPC.Offset(Of Short)(&HBC4)
    Private RToeBrake As New FSUIPC.Offset(Of Short)(&HBC6)
    Private fsLeftBrakeAxis As New FSUIPC.Offset(Of Short)(&H3416)
    Private fsRightBrakeAxis As New FSUIPC.Offset(Of Short)(&H3418)
    ''' <summary>
    ''' A length of 1 makes each BitArray cover the 8 bits of one byte, indexed 0 to 7.
    ''' </summary>
    Private fsDisconnectAxis As New FSUIPC.Offset(Of Collections.BitArray)(&H341A, 1)
    Private fsDisconnectAxis2 As New FSUIPC.Offset(Of Collections.BitArray)(&H310A, 1)
    Private fsPrkBrake As New FSUIPC.Offset(Of Short)(&HBC8)

    '_________________________________________________________________________________________________________
    '
    '                               FSUIPC Requests für FreewareFeatures - A320


    Private fsSpoiler As New FSUIPC.Offset(Of Integer)(&HBD0)
    Private fsSpoilerPos As New FSUIPC.Offset(Of Integer)(&HBD4)

    ' FS Version Field
    Private fsVersion As New FSUIPC.Offset(Of Short)(&H3308)

    ''' <summary>
    ''' A length of 2 gives a 16-bit BitArray, indices 0 to 15.
    ''' </summary>
    Private FSUIPCReg As New FSUIPC.Offset(Of Collections.BitArray)(&H330C, 2)
    Private fsIAS As New FSUIPC.Offset(Of Integer)(&H2B8)
    Private fsWindSpeed As New FSUIPC.Offset(Of Short)(&HE90)
    Private fsRain As New FSUIPC.Offset(Of Byte)(&H4CB)
    Private fsRainType As New FSUIPC.Offset(Of Byte)(&H4CC)


    ' ##### User Meldung -  SysVersion ##### - ( damit zuende )

    Private AltMeter As New FSUIPC.Offset(Of Integer)(&H31E4)

    Private fsAutoBrake As New FSUIPC.Offset(Of Byte)(&H2F80)

    Private fsWeight As New FSUIPC.Offset(Of Double)(&H30C0)
    Private pmHyd2 As New FSUIPC.Offset(Of Short)(&H55E2)
    Private Brakeaccu As New FSUIPC.Offset(Of Short)(&H579E)

    ''' <summary>
    ''' Reserves 128 bytes, from &amp;H3380 through &amp;H33FF.
    ''' </summary>
    Private fsMessage As New FSUIPC.Offset(Of String)(&H3380, 128)
    Private SendMsg As New FSUIPC.Offset(Of Short)(&H32FA)


    ' ##### User Meldung - Pressure Gauge

    Private PmMsg As New FSUIPC.Offset(Of Byte)(&H5700)
    Private View As New FSUIPC.Offset(Of Byte)(&H8320)
    Private Direction As New FSUIPC.Offset(Of Short)(&H582)
    Private ViewDirection As New FSUIPC.Offset(Of Short)(&H5D2)


    Private SysVersion As New FSUIPC.Offset(Of Short)(&H5570)

End Class
