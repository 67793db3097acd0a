' Runs one pass of a brake and autobrake model over form fields that other code fills with
' simulator readings, and carries its state between calls. Each pass learns the brake-pedal axis
' range, sets form visibility and the compact or tool-window style, starts or stops the Skid
' timer, and updates the accumulator pressure AccuPress. It then drives flags that persist across
' calls (RtoOk, rtoFree, idle, rtoSet, airborn1, airborn, landed, abDisarm), which decide whether
' BrakepressureMan or Brakepressure runs and which timers start. It ends by writing the
' deceleration error, brake bars, switch highlights, warning lights and a psi readout to the
' controls.
Imports System.Threading
Imports Microsoft.Win32
Imports FSUIPC
Imports System.EventArgs



Partial Friend Class Form1
    Inherits System.Windows.Forms.Form


    Public Sub Prog747()

        ' Out-of-range values are pinned to the nearer bound, so icaoCondition always leaves this
        ' method between 0 and 20 inclusive.
        If icaoCondition < 0 Then
            icaoCondition = 0
        End If
        If icaoCondition > 20 Then
            icaoCondition = 20
        End If

        ' Pedal calibration runs only when brakeAxisUsage is set; otherwise Brake1In and Brake2In
        ' keep their previous values.
        If brakeAxisUsage Then

            ' reset axis -low
            If ABActive = True AndAlso resetAxis = False Then

                leftPedalNull = 0
                rightPedalNull = 0

                resetAxis = True

            End If

            If ABActive = False Then

                resetAxis = False

            End If

            ' set axis - to lower null value
            If leftAxisInput < leftPedalNull Then

                ' Running minimum: the null only ever moves lower, to any reading below it.
                leftPedalNull = leftAxisInput

            End If

            If rightAxisInput < rightPedalNull Then

                rightPedalNull = rightAxisInput

            End If


            ' set axis - to higher null value
            If CheckBox4.Checked = False Then

                ' With CheckBox4 unchecked the high points track a running maximum, and the scaled
                ' pedal values below are recomputed; when checked, both keep their last values.
                If leftAxisInput > leftPedalHigh Then

                    leftPedalHigh = leftAxisInput

                End If

                If rightAxisInput > rightPedalHigh Then

                    rightPedalHigh = rightAxisInput

                End If

                ' Splits the learned range into 198 steps; e.g. null 200 and high 20000 give 19800
                ' / 198 = 100.
                leftPedalDiv = Convert.ToInt16((leftPedalHigh - leftPedalNull) / 198)

                rightPedalDiv = Convert.ToInt16((rightPedalHigh - rightPedalNull) / 198)

                ' velocity detect

                leftPedalValue = leftAxisInput - leftPedalNull

                ' Readings within 5 counts of the null count as zero; e.g. input 5200 with null
                ' 200 and divisor 100 gives 5000 / 100 = 50.
                If leftPedalValue > 5 Then
                    leftPedalValue = leftPedalValue / leftPedalDiv
                Else
                    leftPedalValue = 0
                End If


                rightPedalValue = rightAxisInput - rightPedalNull

                If rightPedalValue > 5 Then
                    rightPedalValue = rightPedalValue / rightPedalDiv
                Else
                    rightPedalValue = 0
                End If

            End If

            ' pedal input detect
            Brake1In = leftAxisInput > leftPedalNull + 3000
            ' Pressed means more than 3000 counts above the learned null, independent of the high
            ' calibration; with null 200 a pedal reads as pressed above 3200.
            Brake2In = rightAxisInput > rightPedalNull + 3000

        End If

        ' smallVisible is true except when Fs9Visible is off, FSimVer is not 8, and either CpView
        ' is not 1 or cpDirection and fsDirection differ by 728 or more.
        If Not Fs9Visible Then

            If Not FSimVer = 8 Then
                smallVisible = (CpView = 1) AndAlso (Math.Abs(cpDirection - fsDirection)) < 728
            Else
                smallVisible = True
            End If


        Else
            smallVisible = True
        End If

        '###############    Simulator view settings ################

        If CheckBox8.Checked = True AndAlso Not FSimVer = 0 Then Me.Visible = Not (Not smallVisible AndAlso CheckBox8.Checked)

        ' CheckBox8 shows only while Ctrl and Alt are both held, or while the form already has the
        ' tool-window border.
        CheckBox8.Visible = My.Computer.Keyboard.CtrlKeyDown And My.Computer.Keyboard.AltKeyDown OrElse Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow

        If My.Computer.Keyboard.CtrlKeyDown = True AndAlso My.Computer.Keyboard.AltKeyDown = True AndAlso CheckBox8.Checked Then
            If Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None Then
                Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
            End If
            Me.Opacity = 0.6
            Me.Size = New Size(sizeXB, sizeYB)
            Panel1.Location = New Point(1, 0)
            styleSet = False
            Label26.Visible = False
        ElseIf CheckBox8.Checked = True AndAlso styleSet = False AndAlso Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow Then
            Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
            Me.Opacity = 1
            Me.Size = New Size(sizeXS, sizeYS)
            Panel1.Location = New Point(1, 0)
            styleSet = True
            Label26.Visible = True
        End If

        '################# Simulator view seting #######################
        If Not firstStart Then
            ' The position is captured only while the bordered window can be dragged, and never on
            ' firstStart.
            If My.Computer.Keyboard.CtrlKeyDown = True AndAlso My.Computer.Keyboard.AltKeyDown = True AndAlso CheckBox8.Checked Then

                yPos = Convert.ToInt16(Me.Location.Y)
                xPos = Convert.ToInt16(Me.Location.X)

            End If

        End If

        ' skid corrector
        If CheckBox7.Checked = False Then
            If OnGround Then
                If (Rain + RainType) > 2 AndAlso groundSpeed > 15 Then
                    If ABActive OrElse Brake1In OrElse Brake2In Then
                        Skid.Start()
                    Else
                        Skid.Stop()
                        LeftSkid = 0
                        RightSkid = 0
                    End If
                Else
                    Skid.Stop()
                    LeftSkid = 0
                    RightSkid = 0
                End If
            Else
                Skid.Stop()
                LeftSkid = 0
                RightSkid = 0
            End If
        Else
            Skid.Stop()
            LeftSkid = 0
            RightSkid = 0
        End If



        ' Caps the switch at 7, the highest position with a highlight label below; no lower bound
        ' is applied here.
        If AutoBrakeSwitch > 7 Then AutoBrakeSwitch = 7

        ' AccCorrected follows the absolute acceleration by at most 0.5 per call when it is more
        ' than 0.8 away, else snaps to it; e.g. 2.0 against a reading of 4.0 becomes 2.5.
        If Math.Abs(AccelerationFS) > AccCorrected + 0.8 Then
            AccCorrected = AccCorrected + 0.5
        ElseIf Math.Abs(AccelerationFS) < AccCorrected - 0.8 Then
            AccCorrected = AccCorrected - 0.5
        Else
            AccCorrected = Math.Abs(AccelerationFS)
        End If


        ' Manual Brake

        If Not Brake1In AndAlso Not Brake2In AndAlso Parkingbrake = 0 AndAlso Not ABActive Then
            ' With no pedal, no parking brake and no autobrake, the manual brake state is cleared
            ' and BrakePressed re-arms the correction below.
            brakecorrect = 0
            NoBrake = True
            BrakePressed = False
            brakePressL = 0
            brakePressR = 0
        Else
            NoBrake = False
        End If

        ' pedal pressed correction

        If Not NoBrake And Not BrakePressed Then
            ' BrakePressed latches so the accumulator drop happens once per application: above 180
            ' it loses 60, and with the parking brake set and still above 200 another 75; e.g. 300
            ' becomes 240, then 165.
            BrakePressed = True
            If AccuPress > 180 Then
                AccuPress = AccuPress - 60
            End If
            If Parkingbrake <> 0 AndAlso AccuPress > 200 Then
                AccuPress = AccuPress - 75
            End If
        End If

        ' hydraulic pressure modifier

        If (HydraulicB * 0.047619) > AccuPress Then
            ' Refills by 4 per call while the scaled HydraulicB exceeds AccuPress, never above
            ' 520; e.g. 518 becomes 520.
            If AccuPress < 520 Then
                AccuPress = AccuPress + 4
            End If
            If AccuPress > 520 Then
                AccuPress = 520
            End If
        End If

        ' Falling below 200 disarms the autobrake unless the switch is at 1; the same threshold
        ' lights the antiskid warning.
        If AccuPress < 200 AndAlso AutoBrakeSwitch <> 1 Then

            abDisarm = True

        End If

        antiSkidLight = AccuPress < 200

        ' Pedal braking without the parking brake takes the manual path and skips the whole
        ' autobrake state machine, so its flags stay frozen for this call.
        If (Brake1In = True Or Brake2In = True) And Parkingbrake = 0 Then
            BrakepressureMan()
        Else

            ManBrake = False

            If groundSpeed > 60 AndAlso AutoBrakeSwitch = 0 Then
                rtoSetOverSixty = True
            End If

            If groundSpeed > 120 AndAlso Altitude > 20 Then
                airborn1 = True
            End If

            ' Arming needs the ground, speed under 60, switch at 0 and all throttles under 500;
            ' only EngineN 2 or 4 are handled, other counts leave RtoOk unchanged.
            If OnGround AndAlso Not rtoSetOverSixty AndAlso groundSpeed < 60 AndAlso AutoBrakeSwitch = 0 Then

                ' RTO

                If EngineN = 2 Then

                    If Throttle1 < 500 AndAlso Throttle2 < 500 Then

                        RtoOk = Not abDisarm

                    End If

                End If

                If EngineN = 4 Then

                    If Throttle1 < 500 And Throttle2 < 500 And Throttle3 < 500 And Throttle4 < 500 Then

                        RtoOk = Not abDisarm

                    End If

                End If

            End If


            ' rtoFree latches once every throttle exceeds 10000 while armed and not yet landed.
            If OnGround AndAlso RtoOk AndAlso Not landed Then

                'RTO pre

                If EngineN = 2 Then

                    If Throttle1 > 10000 AndAlso Throttle2 > 10000 Then

                        rtoFree = True

                    End If

                ElseIf EngineN = 4 Then
                    If Throttle1 > 10000 AndAlso Throttle2 > 10000 AndAlso Throttle3 > 10000 AndAlso Throttle4 > 10000 Then

                        rtoFree = True

                    End If

                End If

            End If


            If OnGround AndAlso rtoFree Then

                If Throttle1 < 1000 And Throttle2 < 1000 And Throttle3 < 1000 And Throttle4 < 1000 Then

                    idle = True

                End If

            End If


            If airborn1 = True OrElse Throttle1 > 3000 OrElse Throttle2 > 3000 OrElse Throttle3 > 3000 OrElse Throttle4 > 3000 Then
                idle = False
            End If

            ' Above RtoSpeed(TypeMode), and while not disarmed, rtoSet follows idle, so retarding
            ' to idle above that speed sets it.
            If groundSpeed > RtoSpeed(TypeMode) AndAlso Not abDisarm Then

                rtoSet = idle

            End If


            ' RtoReset makes the stop reset fire once: below 5 on the ground the flags clear and
            ' RtoReset sets; it is cleared again only when speed is below 5 while rtoSet is true.
            If Not RtoReset Then

                If groundSpeed < 5 AndAlso OnGround Then
                    airborn1 = False
                    rtoSet = False
                    idle = False
                    RtoOk = False
                    rtoFree = False
                End If

                If groundSpeed < 5 AndAlso OnGround AndAlso Not RtoReset Then
                    RtoReset = True
                End If

            End If

            If groundSpeed < 5 AndAlso rtoSet Then
                RtoReset = False
            End If


            If OnGround AndAlso airborn1 AndAlso AutoBrakeSwitch = 0 Then
                Land_with_RTO.Start()
            End If

            If groundSpeed > 60 AndAlso airborn1 AndAlso AutoBrakeSwitch > 2 Then
                airborn = True
            End If


            If OnGround AndAlso Not abDisarm AndAlso airborn AndAlso Not landed Then


                landed = True


            End If

            ' Stopping below 5 ends the landing phase whatever the other flags hold.
            If groundSpeed < 5 Then
                landed = False
                airborn = False
            End If

            If Not landedOk AndAlso rtoSet Then
                RTO_w_THROTTLE.Start()
            End If

            If Not landedOk AndAlso landed Then
                AbActive_w_Throttle.Start()
            End If

            If rtoSet Or landed Then

                ' After landedOk, any throttle above 1500 disarms; DisarmSnd747 always starts,
                ' while DisarmSound plays only when CheckBox5 is unchecked.
                If Throttle1 > 1500 OrElse Throttle2 > 1500 OrElse Throttle3 > 1500 OrElse Throttle4 > 1500 Then
                    If landedOk Then
                        landed = False
                        airborn = False
                        abDisarm = True
                        RtoOk = False
                        rtoSet = False
                        If CheckBox5.Checked Then


                        Else
                            DisarmSound()
                        End If
                        DisarmSnd747.Start()
                    End If
                End If

            End If


            ' Active needs the switch at 0 or above 2, AccuPress over 200, and rtoSet or landed;
            ' e.g. switch 4, pressure 250 and landed give true, switch 2 gives false.
            ABActive = (((AutoBrakeSwitch < 1) Or (AutoBrakeSwitch > 2)) AndAlso AccuPress > 200 AndAlso (rtoSet OrElse landed))

            If AutoBrakeSwitch > 2 Then
                ' For switch 2 or below the light keeps its last value, so a lit light at position
                ' 2 sets abDisarmActive.
                Ab747Light = Not abDisarm
            End If

            abDisarmActive = (AutoBrakeSwitch = 2 AndAlso Ab747Light)


            If Altitude < 15 And speedBrakePos > 5700 Then

                spoilerDeployed = True

            End If

            If spoilerDeployed AndAlso ABActive AndAlso speedBrakePos = 0 Then

                abDisarm = True
                ABActive = False
                RtoOk = False
                rtoSet = False
                landed = False
                rtoFree = False
                airborn = False
                spoilerDeployed = False
                If CheckBox5.Checked Then


                Else
                    DisarmSound()
                End If
                DisarmSnd747.Start()

            End If


            ' Brakepressure runs only when active, not disarmed and the switch is neither 1 nor 2.
            If (ABActive AndAlso abDisarm = False) AndAlso abDisarmActive = False AndAlso (AutoBrakeSwitch < 1 Or AutoBrakeSwitch > 2) Then


                Brakepressure()

            End If

        End If

        ' Position 1 clears every state flag and stops audio, and runs even after the manual-brake
        ' path.
        If AutoBrakeSwitch = 1 Then

            idle = False
            abDisarm = False
            ABActive = False
            Ab747Light = False
            RtoOk = False
            rtoSet = False
            landed = False
            rtoFree = False
            airborn = False
            spoilerDeployed = False
            RtoLightset = False
            RtoReset = False
            landedOk = False
            rtoSetOverSixty = False
            wroteRealDistance = False
            My.Computer.Audio.Stop()
            sndPlayed = False

        End If

        ' AutoBrake Disarm

        If ABActive = True And abDisarm = True Then

            ' abDisarm stays true here, so the disarm lights below remain on.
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

        ' Acceleration Corrector
        If ABActive Then
            ' Target deceleration is FeetperSecond / 10 cut by 6% per rain unit; e.g. 80 gives 8,
            ' Rain + RainType 2 gives 7.04, and AccCorrected 7.5 yields 4.6, clamped to ±60.
            AccDiff = (AccCorrected - (FeetperSecond(TypeMode, AutoBrakeSwitch) / 10 - ((FeetperSecond(TypeMode, AutoBrakeSwitch) / 10) * ((Rain + RainType) * 0.06)))) * 10
            If AccDiff < -60 Then AccDiff = -60
            If AccDiff > 60 Then AccDiff = 60
        ElseIf ManBrake = True Then
            ' Manual braking uses ToeBase as the target, with the rain cut taken from
            ' FeetperSecond at position 1.
            AccDiff = (AccCorrected - (ToeBase / 10 - ((FeetperSecond(TypeMode, 1) / 10) * ((Rain + RainType) * 0.06)))) * 10
            If AccDiff < -60 Then AccDiff = -60
            If AccDiff > 60 Then AccDiff = 60
        Else
            AccDiff = 0
        End If


        ' Positive errors fill ProgressBar4 and negative ones fill ProgressBar3 by magnitude; the
        ' other bar is zeroed.
        If AccDiff > 0 Then
            ProgressBar4.Value = Convert.ToInt32(AccDiff)
            ProgressBar3.Value = 0

        Else
            ProgressBar3.Value = Convert.ToInt32(Math.Abs(AccDiff))
            ProgressBar4.Value = 0

        End If

        ' ProgressBrake

        If ABActive Or Brake1In Or Brake2In Or Not Parkingbrake = 0 Then
            If Not Parkingbrake = 0 Then

                ' Integer division comes first: AccuPress 520 gives 520 \ 26 = 20, then 200.
                ProgressBar1.Value = Math.Abs(AccuPress \ 26 * 10)
                ProgressBar2.Value = Math.Abs(AccuPress \ 26 * 10)


            ElseIf ABActive Then

                ' \ 2 * 2 rounds down to an even value; e.g. 37 shows as 36.
                ProgressBar1.Value = (brakePressL + LeftSkid) \ 2 * 2
                ProgressBar2.Value = (brakePressR + RightSkid) \ 2 * 2

            ElseIf FSimVer = 8 Then

                ProgressBar1.Value = leftPress
                ProgressBar2.Value = rightPress

            Else
                ProgressBar1.Value = leftPress
                ProgressBar2.Value = rightPress


            End If

        Else
            ProgressBar1.Value = 0
            ProgressBar2.Value = 0

        End If

        ' Exactly one of the eight position labels turns lime for switch values 0 to 7.
        If AutoBrakeSwitch = 0 Then
            Label1.ForeColor = Color.Lime
        Else : Label1.ForeColor = Color.WhiteSmoke
        End If


        If AutoBrakeSwitch = 1 Then
            Label29.ForeColor = Color.Lime
        Else : Label29.ForeColor = Color.WhiteSmoke
        End If

        If AutoBrakeSwitch = 2 Then
            Label83.ForeColor = Color.Lime
        Else : Label83.ForeColor = Color.WhiteSmoke
        End If


        If AutoBrakeSwitch = 3 Then
            Label52.ForeColor = Color.Lime
        Else : Label52.ForeColor = Color.WhiteSmoke
        End If

        If AutoBrakeSwitch = 4 Then
            Label79.ForeColor = Color.Lime
        Else : Label79.ForeColor = Color.WhiteSmoke
        End If

        If AutoBrakeSwitch = 5 Then
            Label80.ForeColor = Color.Lime
        Else : Label80.ForeColor = Color.WhiteSmoke
        End If

        If AutoBrakeSwitch = 6 Then
            Label81.ForeColor = Color.Lime
        Else : Label81.ForeColor = Color.WhiteSmoke
        End If

        If AutoBrakeSwitch = 7 Then
            Label82.ForeColor = Color.Lime
        Else : Label82.ForeColor = Color.WhiteSmoke
        End If

        ' Pressure below 250 turns both the label and ProgressBar5 red.
        If AccuPress < 250 Then
            Label30.ForeColor = Color.Red
        Else : Label30.ForeColor = Color.WhiteSmoke
        End If

        If AccuPress < 250 Then
            ProgressBar5.ForeColor = Color.Red
        Else : ProgressBar5.ForeColor = Color.Black
        End If


        ' The full form shows the warnings on Label10 and Label35, the compact form (CheckBox8) on
        ' Label26 and Label25.
        If antiSkidLight AndAlso CheckBox8.Checked = False Then

            Label10.BackColor = Color.Red

        Else

            Label10.BackColor = Color.DimGray

        End If


        If (abDisarm OrElse abDisarmActive) AndAlso CheckBox8.Checked = False Then

            Label35.BackColor = Color.Red

        Else

            Label35.BackColor = Color.DimGray

        End If

        ' In small form

        If antiSkidLight AndAlso CheckBox8.Checked Then

            Label26.BackColor = Color.Red

        Else

            Label26.BackColor = Color.Black

        End If


        If (abDisarm OrElse abDisarmActive) AndAlso CheckBox8.Checked Then

            Label25.BackColor = Color.Red

        Else

            Label25.BackColor = Color.Black

        End If


        Label28.Text = SwitchPos(TypeMode, AutoBrakeSwitch)


        ' 520 gives 520 * 57.7 = 30004, \ 100 = 300, times 10 = 3000 psi.
        Label30.Text = (Math.Abs(CType(AccuPress, Int64) * 57.7 \ 100) * 10) & " psi"

    End Sub

End Class
