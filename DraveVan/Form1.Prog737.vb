Option Strict Off
Option Explicit On
Imports FSUIPC
Imports System.Runtime.InteropServices.Marshal
Imports System.Math
Imports System.DateTime

Partial Friend Class Form1
    Inherits System.Windows.Forms.Form

#Region "Breaking per aircraft family"


    ''' <summary>
    ''' Runs the whole autobrake, RTO, skid and display logic in one call. Much of the state is
    ''' latched between calls, and the step sizes below apply per call: 0.5 on AccCorrected and 4 on
    ''' AccuPress.
    ''' </summary>
    Public Sub Prog737()
        'This is the Auto-Brake control for B-737 Classic en NG series, the ProgressBar calculations for
        'all aircraft and the labels for all aircraft.

        If icaoCondition < 0 Then icaoCondition = 0
        If icaoCondition > 20 Then icaoCondition = 20

        If brakeAxisUsage = True Then               'User is set to use axisvalues
            ' The null value only ever moves down, so it is reset once per arming and then
            ' relearned from the readings that follow. resetAxis is cleared again as soon as the
            ' autobrake goes inactive.
            If ABActive And resetAxis = False Then  'sets the idle value to 0 when fsuipc is loaded for timeoffset@loading
                leftPedalNull = 0                   'problem.
                rightPedalNull = 0                  'because the mixtures, tb, vnav and all other axis go to idle position
                resetAxis = True                    'at flightstart.
            End If
            If ABActive = False Then resetAxis = False

            If leftAxisInput < leftPedalNull Then leftPedalNull = leftAxisInput     'determines the lowest axis level on
            If rightAxisInput < rightPedalNull Then rightPedalNull = rightAxisInput 'the leftPedal / rightPedal
            ' A ticked CheckBox4 freezes the high values and the bar values. The null values are
            ' still tracked.
            If CheckBox4.Checked = False Then
                If leftAxisInput > leftPedalHigh Then leftPedalHigh = leftAxisInput     'Determines the highest level that
                If rightAxisInput > rightPedalHigh Then rightPedalHigh = rightAxisInput 'leftpedal/rightpedal gets to.

                ' The calibration spreads the learned range over about 198 steps. Example: null 0
                ' and high 16383 give a divisor of 83, so full travel reads 197.
                leftPedalDiv = Convert.ToInt16((leftPedalHigh - leftPedalNull) / 198)     'calculate the correctionFactor for
                rightPedalDiv = Convert.ToInt16((rightPedalHigh - rightPedalNull) / 198)  'the progressbar range.

                leftPedalValue = leftAxisInput - leftPedalNull  'the range in which the LeftAxis will be, used for the
                ' Readings 5 or less above null count as zero, giving a small dead band.
                If leftPedalValue > 5 Then      'progressbar
                    leftPedalValue = leftPedalValue / leftPedalDiv
                Else
                    leftPedalValue = 0
                End If

                rightPedalValue = rightAxisInput - rightPedalNull  'the range in which the rightAxis will be, used for the
                If rightPedalValue > 5 Then    'progressbar
                    rightPedalValue = rightPedalValue / rightPedalDiv
                Else
                    rightPedalValue = 0
                End If
            End If

            ' The on/off threshold is a fixed 3000 raw units above null. It does not depend on the
            ' calibration and is still evaluated when CheckBox4 is ticked.
            Brake1In = IIf(leftAxisInput > (leftPedalNull + 3000), True, False)   ' Sets the leftBrake on/off
            Brake2In = IIf(rightAxisInput > (rightPedalNull + 3000), True, False) 'Sets the rightBrake on/off
        End If
        Ab747Light = False
        'Tweaking the show/hide of the replica form
        If Fs9Visible = False And FSimVer <> 8 Then ' Fs9Visible is for fs2000 hide form, it's always visible'
            ' Visible only with CpView 1 and a difference between the two direction values under
            ' 728.
            smallVisible = ((CpView = 1) AndAlso (Abs(cpDirection - fsDirection)) < 728)
        Else
            smallVisible = True
        End If

        If CheckBox8.Checked = True Then
            If FSimVer > 0 Then
                Me.Visible = IIf(((smallVisible = False) And CheckBox8.Checked), False, True)
            End If
        End If

        ' CheckBox8 is visible only while Ctrl+Alt is held or the tool-window style is active, so
        ' it can still be unticked there.
        CheckBox8.Visible = IIf(((My.Computer.Keyboard.CtrlKeyDown And My.Computer.Keyboard.AltKeyDown) Or (Me.FormBorderStyle = FormBorderStyle.FixedToolWindow)), True, False)

        ' Holding Ctrl+Alt switches to a movable tool window at 60% opacity. Clearing styleSet
        ' makes the borderless compact style come back once on release.
        If My.Computer.Keyboard.CtrlKeyDown = True And My.Computer.Keyboard.AltKeyDown = True And CheckBox8.Checked Then
            If Me.FormBorderStyle = FormBorderStyle.None Then Me.FormBorderStyle = FormBorderStyle.FixedToolWindow
            Me.Opacity = 0.6
            Me.Size = New Size(sizeXB, sizeYB)
            Panel1.Location = New System.Drawing.Point(1, 0)
            styleSet = False
            Label26.Visible = False
        ElseIf CheckBox8.Checked = True And styleSet = False Then
            If Me.FormBorderStyle = FormBorderStyle.FixedToolWindow Then
                Me.FormBorderStyle = FormBorderStyle.None
                Me.Opacity = 1.0
                Me.Size = New Size(sizeXS, sizeYS)
                Panel1.Location = New System.Drawing.Point(1, 0)
                styleSet = True
                Label26.Visible = True
            End If
        End If

        ' The position is captured only while being moved with Ctrl+Alt and before firstStart is
        ' set.
        If firstStart = False Then
            If My.Computer.Keyboard.CtrlKeyDown = True And My.Computer.Keyboard.AltKeyDown = True And CheckBox8.Checked Then
                yPos = Convert.ToInt16(Me.Location.Y)
                xPos = Convert.ToInt16(Me.Location.X)
            End If
        End If

        'Start tyresqueelsound when the brakes are activated at a certain level of rainfall
        If CheckBox7.Checked = False Then           'stopped tyre squeel
            If OnGround Then
                ' Skid needs Rain + RainType of 3 or more and more than 15 kts. Every other path
                ' stops the timer and zeroes the skid offsets.
                If (Rain + RainType) > 2 Then       'rainfall below 2 or brakes not activated neverhing may happen.
                    If groundSpeed > 15 Then        'speed at which it has to start and/or stop.
                        If ABActive Or Brake1In Or Brake2In Then
                            ' The GoTo keeps the skid offsets from being cleared below while
                            ' skidding.
                            Skid.Start()
                            GoTo SkidDone
                        End If
                    End If
                End If
            End If
        End If
        'end the squeelsound when deceleration is finished.
        Skid.Stop()
        LeftSkid = 0
        RightSkid = 0
SkidDone:

        ' Keep AutoBrakeSwitch between 0 and 5
        If AutoBrakeSwitch > 5 Then AutoBrakeSwitch = 5

        ' Correc dependent of increasing of the initial brakepressure for smooth operation
        If Abs(AccelerationFS) > AccCorrected + 0.8 Then
            ' AccCorrected slews 0.5 per call when acceleration differs from it by more than 0.8,
            ' and snaps to it otherwise. Example: from 2.0 toward 4.0 it goes 2.5, 3.0, 3.5, then
            ' 4.0.
            AccCorrected = AccCorrected + 0.5
        ElseIf Abs(AccelerationFS) < AccCorrected - 0.8 Then
            AccCorrected = AccCorrected - 0.5
        Else : AccCorrected = Abs(AccelerationFS)
        End If

        ' Turn of brakepressure cases 
        If (Brake1In = False And Brake2In = False And Parkingbrake = 0 And ABActive = False) Then
            ' (rain and icing are no issues here).
            brakecorrect = 0

            ' Clearing BrakePressed here lets the next brake application take the one-time
            ' pressure drop again.
            NoBrake = True
            BrakePressed = False
            brakePressL = 0
            brakePressR = 0
        Else : NoBrake = False
        End If

        ' Initial brakepressure based upon Rain, RainType and ICAOdescriptor (icing condition)
        If NoBrake = False And BrakePressed = False Then
            ' There is a one-time drop per application: 60 when above 180, then 75 more with the
            ' parking brake when still above 200. Example: 300 becomes 240, then 165.
            BrakePressed = True
            If AccuPress > 180 Then AccuPress = AccuPress - 60
            If Parkingbrake <> 0 Then
                If AccuPress > 200 Then AccuPress = AccuPress - 75
            End If
        End If

        ' Increasing brakepressure by the hydraulicbatteries
        If (HydraulicB * 0.047619) > AccuPress Then
            ' This recharges toward HydraulicB * 0.047619, 4 per call, with a cap of 520. The
            ' result can end up to 3 above the target, e.g. 473 becomes 477 against a target of
            ' 476.
            If AccuPress < 520 Then AccuPress = AccuPress + 4
            If AccuPress > 520 Then AccuPress = 520
        End If

        ' Disarming if brakepressure is dropped below 200 which might be through inflight use of manual brakes

        If AccuPress < 200 And AutoBrakeSwitch <> 1 Then
            ' Switch position 1 is excluded, since that position clears abDisarm anyway.
            abDisarm = True
        End If
        antiSkidLight = (AccuPress < 200)


        ' Autobrake determinations based upon AutoBrakeSwitch and Brakeinputs
        If (Brake1In Or Brake2In) And Parkingbrake = 0 Then
            ' Manual braking without the parking brake skips the whole autobrake/RTO state update
            ' for this call.
            BrakepressureMan() 'Do it here first since the external routine is lenghty (it's pressure control).
        Else
            ManBrake = False
            ' Latched once rolling above 60 kts with the switch at 0. It blocks RtoOk and the ok
            ' light until switch position 1 clears it.
            If groundSpeed > 60 And AutoBrakeSwitch = 0 Then
                rtoSetOverSixty = True ' if someone has rto set still rolling then at a low speed he puts brakes on, timer resets.
            End If
            If groundSpeed > 120 And Altitude > 20 Then
                airborn1 = True
            End If

            ' Determine whether RTO can be used
            If OnGround And rtoSetOverSixty = False And groundSpeed < 60 And AutoBrakeSwitch = 0 Then
                ' RtoOk is only granted on the ground, below 60 kts, with the switch at 0 and
                ' every throttle under 500. Engine counts other than 2 and 4 never get RtoOk.
                If EngineN = 2 Then
                    If Throttle1 < 500 And Throttle2 < 500 Then
                        RtoOk = Not abDisarm
                    End If
                ElseIf EngineN = 4 Then
                    If Throttle1 < 500 And Throttle2 < 500 And Throttle3 < 500 And Throttle4 < 500 Then
                        RtoOk = Not abDisarm
                    End If
                End If
            End If
            If OnGround And RtoOk And landed = False Then
                If EngineN = 2 Then
                    If Throttle1 > 10000 And Throttle2 > 10000 Then rtoFree = True
                ElseIf EngineN = 4 Then
                    If Throttle1 > 10000 And Throttle2 > 10000 And Throttle3 > 10000 And Throttle4 > 10000 Then rtoFree = True
                End If
            End If

            ' Determine idle throttles in off order influencing each other.
            If OnGround Then
                ' Determine if at take-off just at idle
                If rtoFree Then
                    ' idle is set below 1000 and cleared above 3000 on throttle 1 or 2 (or by
                    ' airborn1). Between those levels it keeps its previous value.
                    If Throttle1 < 1000 And Throttle2 < 1000 Then
                        idle = True
                    End If
                End If
            End If
            If airborn1 Or Throttle1 > 3000 Or Throttle2 > 3000 Then idle = False
            'end the reading of the throttleslevels.

            ' Determine the rto engage speed  and disarm rto when ab disarmed

            If groundSpeed > RtoSpeed(TypeMode) And abDisarm = False Then
                ' Above RtoSpeed(TypeMode) rtoSet follows idle. Below that speed, or once
                ' disarmed, rtoSet keeps its last value.
                rtoSet = idle
            End If

            'Resetting all the twists and turns within the program (timers)
            If RtoReset = True Then GoTo EndReset

            ' While RtoReset is True the GoTo above skips this standstill reset, so it runs once
            ' per stop. RtoReset is cleared again below when rtoSet is still on at standstill, and
            ' then the reset runs on the next call.
            If groundSpeed < 5 Then
                If OnGround Then
                    airborn1 = False
                    rtoSet = False
                    idle = False
                    RtoOk = False
                    rtoFree = False
                End If
            End If

            If groundSpeed < 5 Then ' for the landing/rto relax and reset timer
                If OnGround Then
                    If Not RtoReset Then RtoReset = True
                End If
            End If
EndReset:

            If groundSpeed < 5 Then
                If rtoSet Then RtoReset = False ' so if night lending and reduced planespeed in smaller steps
            End If

            ' Determine whether landing with rto (throttles at idle when landed)
            ' Determine landing if ABarmed and onground
            If OnGround Then
                If airborn1 Then
                    If AutoBrakeSwitch = 0 Then
                        Land_with_RTO.Start()  'wait 6 10th seconds we probably landed and throttles are back to idle.
                    End If
                End If
            End If
            ' In case we started on the runway and aren't off the ground yet after 60 knots.
            If (groundSpeed > 60 And airborn1 And AutoBrakeSwitch > 1) Then airborn = True

            ' When we touched-down after an airborn we need to determine that we really touched down,.
            If OnGround And airborn And landed = False Then
                ' airborn is only set above 60 kts with airborn1 and the switch at 2 to 5, so only
                ' those positions reach landed.
                landed = True
            End If

            ' Stop condition for landing
            If groundSpeed < 5 Then
                landed = False
                airborn = False
            End If

            ' Start boolean for land with rto if thhrostlevels are below 1500
            If landedOk = False And rtoSet Then
                RTO_w_THROTTLE.Start() ' We waited for 2 10th seconds (debounce for messing with autothrottle).
            End If

            ' Start boolean for landing if throttleslevels are below 1000
            If landedOk = False And landed Then
                AbActive_w_Throttle.Start() ' wait 2 10th seconds to start after brakes have been on for over 6 10th secs.
            End If

            ' Disarming Conditions for both autorbake and rto.
            ' Disarming if rtoSet and landed and armed (throttles can be changed before landing ie. reversing/lift-dumper
            ' decende breaks/ and even breaks on board computer that stops autothrust (airbus) than energise breaks.)

            ' Next part is high postdebouncing. INITIAL solution (1500 +2500 +100 = ?).
            ' FINAL solution ((3000 +100) + (3200 +100)  waits for throttles to be -gt- for rto and the values for landing.
            '-the latter since postdebouncing gives a full stop upon landing before the breaks after RTO take over
            ' but this might also be a pravention for something else like misfiring without the use of the throttles.
            If rtoSet Or landed Then
                ' Advancing a throttle past 1500 only disarms after landedOk has been set.
                If Throttle1 > 1500 Or Throttle2 > 1500 Then
                    If landedOk = True Then
                        landed = False
                        abDisarm = True
                        airborn = False
                        RtoOk = False
                        rtoSet = False
                        If CheckBox5.Checked = False Then DisarmSound()
                    End If
                End If
            End If

            ' Use of breakpressure if AB is armed
            ABActive = IIf(((AutoBrakeSwitch = 1) Or (AccuPress <= 200) Or (rtoSet = False And landed = False)), False, True)

            ' Turning ok light on when ab can be used
            If RtoLightset = False Then
                ' Setting abDisarm here lights the disarm lamps until the system is armed.
                If groundSpeed < 60 And rtoSetOverSixty = False And AutoBrakeSwitch = 0 Then
                    ' Ok light on when ab can be armed so no disarm until armed.
                    abDisarm = True
                    RTO_ARM_Display.Start() ' Ok light on when ab can be armed (60 kts -> 3 10th wait).
                End If
            End If

            ' Code for deploying spoilers via autobrake (Even if no autobrake ;) )
            If Altitude < 15 And speedBrakePos > 5700 Then spoilerDeployed = True

            ' Code for undeplying the spoilers and disarming the autobrake (rto is auto disarmed)
            ' Spoiler evaluation is not enough. There must be an active ab or rto.
            ' With only spoiler this is a check after touch down, there must be other checks before hand
            If spoilerDeployed And ABActive And speedBrakePos = 0 Then
                ' spoilerDeployed latches when Altitude < 15 and speedBrakePos > 5700. Retracting
                ' the speedbrake to 0 while the autobrake is active disarms everything.
                abDisarm = True
                ABActive = False
                RtoOk = False
                rtoSet = False
                landed = False
                rtoFree = False
                airborn = False
                spoilerDeployed = False
                If CheckBox5.Checked = False Then DisarmSound()
            End If

            ' Initial increase brakepressure with spoilerdeployed or preview. 
            ' If the initial pressure is too big this will reinit after the initial pressure
            If ABActive = True And abDisarm = False Then
                ' ABActive is False whenever the switch is 1, AccuPress <= 200, or neither rtoSet
                ' nor landed is on.
                If AutoBrakeSwitch <> 1 Then Brakepressure()
            End If
        End If

        ' Disarming Conditions for both autobrake and rto.
        ' Only call if ABswitchion is reset.
        ' Using the ABSWITCH just to bypass filling toeBase
        If AutoBrakeSwitch = 1 Then
            ' Switch position 1 is the only path that clears abDisarm and every latch. It also
            ' stops any sound still playing.
            idle = False
            abDisarm = False
            ABActive = False 'if disarm didnt catch it all.
            RtoOk = False
            rtoSet = False
            landed = False
            rtoFree = False
            airborn = False
            spoilerDeployed = False
            RtoLightset = False
            RtoReset = False
            landedOk = False
            landed = False
            rtoSetOverSixty = False
            wroteRealDistance = False
            My.Computer.Audio.Stop() ' RTO warning sound may not play until important warning is given
            sndPlayed = False
        End If

        'Disarm AB
        If ABActive And abDisarm Then
            ' abDisarm is left set, so the disarm lamp stays on until the switch goes to position
            ' 1.
            idle = False
            ABActive = False
            RtoOk = False
            rtoSet = False
            landed = False
            rtoFree = False
            airborn = False
            spoilerDeployed = False
            RtoLightset = False
            RtoReset = False
        End If

        ' Get brakecorrectionfactor for chosen brakesetting
        If ABActive Then
            ' The target deceleration is FeetperSecond/10, reduced by 6% per unit of Rain +
            ' RainType. The gap to AccCorrected is scaled by 10 and clamped to ±60. Example: table
            ' value 70, rain sum 2 and AccCorrected 7.0 give a target of 6.16 and an AccDiff of
            ' 8.4.
            AccDiff = (AccCorrected - ((FeetperSecond(TypeMode, AutoBrakeSwitch) / 10) - ((FeetperSecond(TypeMode, AutoBrakeSwitch) / 10) * ((Rain + RainType) * 0.06D)))) * 10
            If AccDiff < -60 Then AccDiff = -60
            If AccDiff > 60 Then AccDiff = 60
        ElseIf ManBrake Then
            ' The target is ToeBase/10 less the rain term, scaled by 10 as above. Example:
            ' AccCorrected 5, ToeBase 40, table value 50 and rain sum 2 give (5 - 3.4) * 10 = 16.
            AccDiff = (AccCorrected - ((ToeBase / 10) - ((FeetperSecond(TypeMode, 1) / 10) * ((Rain + RainType) * 0.06D)))) * 10
            If AccDiff < -60 Then AccDiff = -60
            If AccDiff > 60 Then AccDiff = 60
        Else : AccDiff = 0
        End If

        ' Progressbar calculations histories of accdiff
        If AccDiff > 0 Then
            ' Positive AccDiff goes to ProgressBar4 and its negative magnitude to ProgressBar3.
            ' The clamp above keeps both at 60 or less.
            ProgressBar4.Value = AccDiff
            ProgressBar3.Value = 0
        Else
            ProgressBar3.Value = Abs(AccDiff)
            ProgressBar4.Value = 0
        End If

        ' Progressbar calculations force feedback
        If ABActive Or Brake1In Or Brake2In Or Parkingbrake <> 0 Then
            If Parkingbrake = 0 Then   'No ParkingBrake
                If ABActive Then
                    ' (x \ 2) * 2 is integer division and rounds down to an even value, e.g. 57
                    ' becomes 56.
                    ProgressBar1.Value = ((brakePressL + LeftSkid) \ 2) * 2
                    ProgressBar2.Value = ((brakePressR + RightSkid) \ 2) * 2
                ElseIf FSimVer = 8 Then
                    ProgressBar1.Value = leftPress
                    ProgressBar2.Value = rightPress
                Else
                    ProgressBar1.Value = leftPress
                    ProgressBar2.Value = rightPress
                End If
            Else
                ' The parking brake shows accumulator pressure instead. Example: 520 gives 200 and
                ' 300 gives 110.
                ProgressBar1.Value = Abs(((AccuPress \ 26) * 10))
                ProgressBar2.Value = Abs(((AccuPress \ 26) * 10))
            End If
        Else
            ProgressBar1.Value = 0
            ProgressBar2.Value = 0
        End If

        ' Readout Rto/Disarm/Brakes on/brakesOff
        Label1.ForeColor = IIf(AutoBrakeSwitch = 0, Color.Lime, Color.WhiteSmoke)
        Label29.ForeColor = IIf(AutoBrakeSwitch = 1, Color.Lime, Color.WhiteSmoke)
        Label83.ForeColor = IIf(AutoBrakeSwitch = 2, Color.Lime, Color.WhiteSmoke)
        Label52.ForeColor = IIf(AutoBrakeSwitch = 3, Color.Lime, Color.WhiteSmoke)
        Label79.ForeColor = IIf(AutoBrakeSwitch = 4, Color.Lime, Color.WhiteSmoke)
        Label80.ForeColor = IIf(AutoBrakeSwitch = 5, Color.Lime, Color.WhiteSmoke)
        Label30.ForeColor = IIf(AccuPress < 250, Color.Red, Color.WhiteSmoke)
        ProgressBar5.ForeColor = IIf(AccuPress < 250, Color.Red, Color.Blue)
        ' CheckBox8 selects which lamp pair is lit: Label10/Label35 on the full panel,
        ' Label26/Label25 on the compact one.
        If antiSkidLight And CheckBox8.Checked = False Then
            Label10.BackColor = Color.Red
        Else
            Label10.BackColor = Color.DimGray
        End If
        If abDisarm And CheckBox8.Checked = False Then
            Label35.BackColor = Color.Red
        Else
            Label35.BackColor = Color.DimGray
        End If
        If antiSkidLight And CheckBox8.Checked = True Then
            Label26.BackColor = Color.Red
        Else
            Label26.BackColor = Color.Black
        End If
        If abDisarm And CheckBox8.Checked = True Then
            Label25.BackColor = Color.Red
        Else
            Label25.BackColor = Color.Black
        End If
        ' AutoBrakeSwitch is clamped to 5 above, so the second index stays within 0 to 5 here and
        ' in FeetperSecond.
        Label28.Text = SwitchPos(TypeMode, AutoBrakeSwitch)
        ' Example: AccuPress 520 gives 30004, then 300, so it reads 3000 psi. 250, the red
        ' threshold, reads 1440 psi.
        Label30.Text = CStr(Abs(CLng(AccuPress * 57.7) \ 100) * 10) & " " & "psi"
    End Sub

#End Region

End Class
