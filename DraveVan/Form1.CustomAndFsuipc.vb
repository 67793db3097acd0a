' Runs an autobrake simulation on top of an FSUIPC link and shows its state on the form.
' FSUIPC_Tick polls every 70 ms once OpenFSUIPC succeeds. It fills shared form fields such as
' throttles, ground speed, rain, pedal axes and switch position, and it writes back the brake
' pressures and status bits computed on earlier passes. Custom1 runs on the Custom timer and reads
' those fields. It drives the RTO and landing arming flags and calls Brakepressure or
' BrakepressureMan to set brakePressL and brakePressR. Several one-shot timers each flip one flag
' after their interval and stop themselves, which adds delays to the arming logic. A lost
' connection closes the link, appends a line to Log.txt and restarts the TryFSUIPC retry timer.
Imports FSUIPC
Imports System.IO


Partial Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' One simulation pass. The order matters: pedal calibration, view handling, skid, accumulator
    ''' pressure, arming and disarming, brake output, then display updates. Each stage reads flags
    ''' the earlier stages set in the same pass.
    ''' </summary>
    Public Sub Custom1()


        'Add your code below here

        '########################################################
        '# Check for correct setup and for correct ICAO-value #
        '########################################################

        If icaoCondition < 0 Then icaoCondition = 0
        ' icaoCondition is refreshed from fsSloped every fifth poll and is used as the index into
        ' sloped() in Brakepressure, so it is clamped to 0–20 first.
        If icaoCondition > 20 Then icaoCondition = 20


        '###########################################################################################################
        '# Check if brake-axises are used and if Value for pedal-deflection is lower than the "zero"-brakepressure #
        '###########################################################################################################

        If brakeAxisUsage = True Then
            ' The resetAxis latch makes the pedal zero points reset only once per autobrake
            ' activation. Without it they would be forced back to 0 on every pass while the
            ' autobrake is active.
            If ABActive = True And resetAxis = False Then
                leftPedalNull = 0
                rightPedalNull = 0
                resetAxis = True
            End If

            ' Re-arms the latch as soon as the autobrake drops out, so the next activation resets
            ' the zero points again.
            If ABActive = False Then resetAxis = False

            ' Each zero point follows the lowest raw input seen. Right after a reset to 0, only a
            ' negative axis value can lower it.
            If leftAxisInput < leftPedalNull Then leftPedalNull = leftAxisInput
            If rightAxisInput < rightPedalNull Then rightPedalNull = rightAxisInput

            ' The scaled 0-to-about-199 pedal values are computed only while CheckBox4 is
            ' unchecked; the pressed flags below are set either way.
            If CheckBox4.Checked = False Then
                ''############################################################################################
                ''# Check if Value for pedal deflection is higher than the the current recorded brake-value  #
                ''# If it is larger, it will be written into the pedalHigh-Variable and divided by 198      #
                ''# ((left/rightPedalHigh - left/rightPedalNull)/198)                                        #
                ''############################################################################################


                If leftAxisInput > leftPedalHigh Then leftPedalHigh = leftAxisInput
                ' The highs only ever grow, so the scale widens to the largest deflection seen and
                ' is never narrowed.
                If rightAxisInput > rightPedalHigh Then rightPedalHigh = rightAxisInput

                ' Example: null -16384 and high 16383 give a span of 32767/198 = 165.49, which
                ' Convert.ToInt16 rounds to 165. Input 0 then gives 16384/165 = 99.3, stored as
                ' 99. Full deflection gives 32767/165 = 198.6, stored as 199.
                leftPedalDiv = Convert.ToInt16((leftPedalHigh - leftPedalNull) / 198)
                rightPedalDiv = Convert.ToInt16((rightPedalHigh - rightPedalNull) / 198)

                leftPedalValue = leftAxisInput - leftPedalNull
                ' A dead band of 5 raw units above the zero point keeps small jitter reading as no
                ' pedal.
                If leftPedalValue > 5 Then
                    leftPedalValue = Math.Round(leftPedalValue / leftPedalDiv)
                Else
                    leftPedalValue = 0
                End If

                rightPedalValue = rightAxisInput - rightPedalNull
                If rightPedalValue > 5 Then
                    rightPedalValue = Math.Round(rightPedalValue / rightPedalDiv)
                Else
                    rightPedalValue = 0
                End If

            End If

            '########################################################################################################
            '# Brake-values are compared with pedalNull-values. If they are higher than the accepted value (here  #
            '# it is +3000) the brake is set to pressed (Set (XX)In True)                                           #
            '########################################################################################################

            Brake1In = leftAxisInput > (leftPedalNull + 3000)
            ' Together with the line above, a side counts as pressed only when its axis is more
            ' than 3000 raw units above its zero point. This is separate from the scaled values.
            Brake2In = rightAxisInput > (rightPedalNull + 3000)

        End If

        Ab747Light = False



        ' When the condition holds, the small window is shown only in view 1 and only while the
        ' view direction is within 728 units of the aircraft heading. In every other case
        ' smallVisible stays true.
        If Fs9Visible = False And FSimVer <> 8 Then
            smallVisible = CpView = 1 AndAlso Math.Abs(cpDirection - fsDirection) < 728
        Else
            smallVisible = True
        End If

        '#################################################################################################
        '# This whole sub makes sure, the AutoBrake-Window is visible only in cockpit- or spot-views,   #
        '# if the "normal views only"-checkbox ist active and displayed in full-size or mini-version,   #
        '# depending on view angle, so we avoid unnecessary window-clutter when flying with chaseplanes #
        '# or in external views.                                                                        #
        '#################################################################################################
        '#   View-numbers                                @ facing forward    = 1                           #
        '#                                               @ glance forward    = 1                           #
        '#                                               @ facing up/down    = 4                           #
        '#                                               @ facing backwards  = 9                           #
        '#                                               @ facing right side = 11                          #
        '#                                               @ facing left side  = 12                          #
        '#################################################################################################

        If CheckBox8.Checked = True And FSimVer > 0 Then Visible = smallVisible OrElse Not CheckBox8.Checked

        ' And binds tighter than Or here. CheckBox8 is shown while Ctrl and Alt are both held, or
        ' while the form uses the tool-window border.
        CheckBox8.Visible = My.Computer.Keyboard.CtrlKeyDown And My.Computer.Keyboard.AltKeyDown Or FormBorderStyle = Windows.Forms.FormBorderStyle.FixedToolWindow

        ' Holding Ctrl+Alt in compact mode switches to a movable, 60 % opaque, larger layout and
        ' clears styleSet. When the keys are released, the ElseIf branch restores the borderless
        ' compact layout once and sets styleSet again.
        If My.Computer.Keyboard.CtrlKeyDown = True And My.Computer.Keyboard.AltKeyDown = True And CheckBox8.Checked = True Then
            If FormBorderStyle = (Windows.Forms.FormBorderStyle.None) Then
                FormBorderStyle = Windows.Forms.FormBorderStyle.FixedToolWindow

            End If
            Opacity = 0.6
            Size = New Size(sizeXB, sizeYB)
            Panel1.Location = New Point(1, 0)
            styleSet = False
            Label26.Visible = False
        ElseIf CheckBox8.Checked = True And styleSet = False Then
            If FormBorderStyle = Windows.Forms.FormBorderStyle.FixedToolWindow Then
                FormBorderStyle = (Windows.Forms.FormBorderStyle.None)
                Opacity = 1
                Size = New Size(sizeXS, sizeYS)
                Panel1.Location = New Point(1, 0)
                styleSet = True
                Label26.Visible = True
            End If
        End If

        ' The window position is recorded only while Ctrl+Alt is held in compact mode, which is
        ' when the user can drag it.
        If firstStart = False Then
            If My.Computer.Keyboard.CtrlKeyDown = True And My.Computer.Keyboard.AltKeyDown = True And CheckBox8.Checked = True Then
                yPos = Location.Y
                xPos = Location.X
            End If
        End If



        ' Skid runs only when CheckBox7 is unchecked, the aircraft is on the ground, Rain+RainType
        ' exceeds 2, ground speed is over 15 and some braking is applied. In every other branch
        ' the timer stops and both offsets return to 0, so Brakepressure sees no skid.
        If CheckBox7.Checked = False Then
            If OnGround = True And Rain + RainType > 2 AndAlso groundSpeed > 15 Then
                If (ABActive Or Brake1In) Or Brake2In Then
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


        ' AutoBrakeSwitch is an index into MaxPress, MinPress, BasePress, FeetperSecond and
        ' SwitchPos, so values above 5 are capped.
        If AutoBrakeSwitch > 5 Then AutoBrakeSwitch = 5


        ' AccCorrected slews toward |AccelerationFS| in steps of 0.5 while the gap exceeds 0.8,
        ' then snaps to it. Example: going from 1.0 toward 3.0 gives 1.5, then 2.0, then 2.5, then
        ' 3.0.
        If Math.Abs(AccelerationFS) > (AccCorrected + 0.8) Then
            AccCorrected += 0.5
        ElseIf Math.Abs(AccelerationFS) < (AccCorrected - 0.8) Then
            AccCorrected -= 0.5
        Else
            AccCorrected = Math.Abs(AccelerationFS)
        End If

        ' With no braking source at all, the correction integrator and both pressures reset. The
        ' next activation then starts from base pressure, and the next poll writes zero pressure
        ' to the simulator.
        If Brake1In = False And Brake2In = False And Parkingbrake = 0 And ABActive = False Then
            brakecorrect = 0
            NoBrake = True
            BrakePressed = False
            brakePressL = 0
            brakePressR = 0
        Else
            NoBrake = False
        End If

        ' The BrakePressed latch makes the accumulator drain once per brake application, not once
        ' per pass. Example with the parking brake set: 300 drops to 240, which is still above
        ' 200, so it drops again to 165.
        If NoBrake = False And BrakePressed = False Then
            BrakePressed = True
            If AccuPress > 180 Then
                AccuPress -= 60
            End If
            If Parkingbrake <> 0 Then
                If AccuPress > 200 Then
                    AccuPress -= 75
                End If
            End If
        End If

        ' Example: HydraulicB 10900 gives 519.05, so AccuPress gains 4 per pass until it is no
        ' longer below that, with a hard cap of 520. HydraulicB 0 stops recharging.
        If (HydraulicB * 0.047619) > AccuPress Then
            If AccuPress < 520 Then AccuPress += 4
            If AccuPress > 520 Then AccuPress = 520
        End If


        ' Falling below 200 disarms the autobrake in every switch position except 1.
        If AccuPress < 200 Then If AutoBrakeSwitch <> 1 Then abDisarm = True


        If AccuPress < 200 Then antiSkidLight = True Else antiSkidLight = False


        ' Any pressed pedal without the parking brake hands control to the manual path. Only the
        ' else branch runs the arming logic.
        If (Brake1In Or Brake2In) = True And Parkingbrake = 0 Then

            BrakepressureMan()

        Else

            ManBrake = False


            ' rtoSetOverSixty latches once the aircraft passes 45 with the switch at 0. It is
            ' cleared only when the switch goes to position 1.
            If groundSpeed > 45 Then If AutoBrakeSwitch = 0 Then rtoSetOverSixty = True

            ' airborn1 marks a flight phase: faster than 55 and higher than 20. It is cleared only
            ' by the stopped-on-ground reset below.
            If groundSpeed > 55 Then
                If Altitude > 20 Then

                    airborn1 = True


                End If

            End If


            If OnGround Then

                If rtoSetOverSixty = False Then

                    ' RtoOk is armed only on the ground with all four throttles under 500, below
                    ' 45, with the switch at 0 and before rtoSetOverSixty has latched. It takes
                    ' the inverse of abDisarm.
                    If (((((Throttle1 < 500) And (Throttle2 < 500)) And (Throttle3 < 500)) And (Throttle4 < 500))) Then

                        If groundSpeed < 45 Then

                            If AutoBrakeSwitch = 0 Then

                                RtoOk = Not abDisarm

                            End If

                        End If

                    End If

                End If

            End If

            If OnGround Then


                If RtoOk Then

                    If landed = False Then

                        ' rtoFree needs every one of the first EngineN throttles above 10000. An
                        ' EngineN outside 1–4 never sets it.
                        If EngineN = 1 Then

                            If Throttle1 > 10000 Then rtoFree = True

                        ElseIf EngineN = 2 Then

                            If Throttle1 > 10000 Then

                                If Throttle2 > 10000 Then rtoFree = True

                            End If

                        ElseIf EngineN = 3 Then

                            If Throttle1 > 10000 Then

                                If Throttle2 > 10000 Then

                                    If Throttle3 > 10000 Then rtoFree = True

                                End If

                            End If

                        ElseIf EngineN = 4 Then

                            If Throttle1 > 10000 Then

                                If Throttle2 > 10000 Then

                                    If Throttle3 > 10000 Then

                                        If Throttle4 > 10000 Then rtoFree = True

                                    End If

                                End If

                            End If

                        End If

                    End If

                End If

            End If

            If OnGround And rtoFree = True Then

                ' After the throttles have been advanced, pulling all four under 1000 marks idle.
                If (((((Throttle1 < 1000) And (Throttle2 < 1000)) And (Throttle3 < 1000)) And (Throttle4 < 1000))) Then idle = True

            End If

            If airborn1 = False Then

                ' Any throttle above 3000 cancels idle, and idle is always cleared once airborn1
                ' is set, so a plain landing never counts as idle.
                If Throttle1 > 3000 Or Throttle2 > 3000 Or Throttle3 > 3000 Or Throttle4 > 3000 Then idle = False

            Else

                idle = False

            End If

            ' Above RtoSpeed(TypeMode) and while not disarmed, rtoSet follows idle. Reducing to
            ' idle at speed therefore engages the RTO mode.
            If groundSpeed > RtoSpeed(TypeMode) AndAlso abDisarm = False Then rtoSet = idle

            ' When RtoReset is false, stopping on the ground (below 5) clears the RTO flags and
            ' sets RtoReset. Further resets are then blocked until the check below clears
            ' RtoReset.
            If RtoReset = False Then

                If groundSpeed < 5 And OnGround Then

                    airborn1 = False
                    rtoSet = False
                    idle = False
                    RtoOk = False
                    rtoFree = False

                End If



                If groundSpeed < 5 And OnGround = True Then

                    If RtoReset = False Then RtoReset = True

                End If


            End If

            If groundSpeed < 5 Then
                If rtoSet = True Then
                    RtoReset = False
                End If
            End If

            ' Touching down after airborn1 with the switch at 0 starts Land_with_RTO, whose tick
            ' sets abDisarm.
            If OnGround = True And airborn1 = True And AutoBrakeSwitch = 0 Then Land_with_RTO.Start()


            '################################################################
            '# Set second stage of RTO                                      #
            '# groundspeed larger than 50 ; airborn1 is true                #
            '################################################################

            If groundSpeed > 50 And airborn1 = True Then

                ' A landing arms only when the switch is above 1.
                If AutoBrakeSwitch > 1 Then airborn = True

            End If

            ' landed becomes true on the first ground contact after airborn and stays true until
            ' ground speed falls below 5.
            If OnGround = True Then
                If airborn = True Then
                    If landed = False Then
                        landed = True
                    End If
                End If
            End If

            If groundSpeed < 5 Then
                landed = False
                airborn = False
            End If

            If landedOk = False Then

                ' RTO_w_THROTTLE and AbActive_w_Throttle both set landedOk when they tick. Until
                ' then the throttle-override disarm below is ignored.
                If rtoSet = True Then RTO_w_THROTTLE.Start()

            End If

            If landedOk = False Then
                If landed = True Then
                    AbActive_w_Throttle.Start()
                End If
            End If

            If rtoSet = True Or landed = True Then

                ' Once landedOk is set, any throttle above 1500 during RTO or landing braking
                ' disarms the system. The disarm sound plays unless CheckBox5 is checked.
                If Throttle1 > 1500 Or Throttle2 > 1500 Or Throttle3 > 1500 Or Throttle4 > 1500 Then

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


            ' ABActive is recomputed on every pass. It needs a switch position other than 1,
            ' accumulator pressure above 200, and either rtoSet or landed.
            ABActive = AutoBrakeSwitch <> 1 AndAlso AccuPress > 200 AndAlso (rtoSet OrElse landed)

            ' While slower than 60 with the switch at 0, abDisarm is raised and RTO_ARM_Display
            ' starts. Its tick clears abDisarm and sets RtoLightset, so this happens once until
            ' switch position 1 clears RtoLightset.
            If RtoLightset = False Then
                If groundSpeed < 60 Then
                    If rtoSetOverSixty = False Then
                        If AutoBrakeSwitch = 0 Then
                            abDisarm = True
                            RTO_ARM_Display.Start()
                        End If
                    End If
                End If
            End If

            ' Spoiler extension above 5700 below 20… below 15 altitude latches spoilerDeployed.
            ' Stowing the spoilers fully to 0 while the autobrake is active then disarms
            ' everything.
            If Altitude < 15 Then If speedBrakePos > 5700 Then spoilerDeployed = True

            If spoilerDeployed = True Then
                If ABActive = True Then
                    If speedBrakePos = 0 Then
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
                End If
            End If

            ' The automatic pressure is computed only when active, not disarmed and not in switch
            ' position 1.
            If ABActive = True Then If abDisarm = False Then If AutoBrakeSwitch <> 1 Then Brakepressure()

        End If

        ' Switch position 1 is a full reset. It clears every arming flag, the latches and the
        ' sound state, and stops any playing audio.
        If AutoBrakeSwitch = 1 Then
            idle = False
            abDisarm = False
            ABActive = False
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
            My.Computer.Audio.Stop()
            sndPlayed = False
        End If

        ' A disarm while active clears the arming flags but leaves abDisarm true, so the disarm
        ' light and output bit stay lit.
        If ABActive = True And abDisarm = True Then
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

        If ABActive = True Then

            ' AccDiff is ten times the gap between the filtered deceleration and the target,
            ' clamped to ±60. Example: FeetperSecond 60 and Rain+RainType 2 give a target of 6 −
            ' 0.72 = 5.28. With AccCorrected 5.0 this gives −2.8. Unlike Brakepressure, this
            ' target omits the sloped() factor.
            AccDiff = (AccCorrected - ((FeetperSecond(TypeMode, AutoBrakeSwitch) / 10) - (FeetperSecond(TypeMode, AutoBrakeSwitch) / 10 * ((Rain + RainType) * 0.06)))) * 10
            If AccDiff < -60 Then AccDiff = -60
            If AccDiff > 60 Then AccDiff = 60

        ElseIf ManBrake = True Then

            ' The manual target uses ToeBase, while the rain reduction still comes from
            ' FeetperSecond at switch position 1.
            AccDiff = (AccCorrected - ((ToeBase / 10) - (FeetperSecond(TypeMode, 1) / 10 * ((Rain + RainType) * 0.06)))) * 10
            If AccDiff < -60 Then AccDiff = -60
            If AccDiff > 60 Then AccDiff = 60

        Else

            AccDiff = 0

        End If


        ' The sign picks the bar. ProgressBar.Value throws outside Minimum..Maximum, so both bars
        ' must accept 0–60.
        If AccDiff > 0 Then
            ProgressBar4.Value = AccDiff
            ProgressBar3.Value = 0
        Else
            ProgressBar3.Value = Math.Abs(AccDiff)
            ProgressBar4.Value = 0
        End If


        If ABActive = True Or Brake1In = True Or Brake2In = True Or Parkingbrake <> 0 Then
            If Parkingbrake = 0 Then
                If ABActive Then
                    ' The integer divide and multiply round down to an even value: 101 becomes
                    ' 100. A negative skid offset raises the shown pressure.
                    ProgressBar1.Value = (brakePressL + LeftSkid) \ 2 * 2
                    ProgressBar2.Value = (brakePressR + RightSkid) \ 2 * 2
                Else
                    If FSimVer = 8 Then
                        ProgressBar1.Value = leftPress
                        ProgressBar2.Value = rightPress
                    Else
                        ProgressBar1.Value = leftPress
                        ProgressBar2.Value = rightPress
                    End If
                End If
            Else
                ' The parking brake shows accumulator pressure instead. Example: 520 \ 26 = 20,
                ' times 10 gives 200. 300 gives 110.
                ProgressBar1.Value = Math.Abs((AccuPress \ 26) * 10)
                ProgressBar2.Value = Math.Abs((AccuPress \ 26) * 10)
            End If
        Else
            ProgressBar1.Value = 0
            ProgressBar2.Value = 0
        End If


        ' The label for the current switch position turns lime and the others go back to
        ' WhiteSmoke.
        If AutoBrakeSwitch = 0 Then Label1.ForeColor = Color.Lime Else Label1.ForeColor = Color.WhiteSmoke
        If AutoBrakeSwitch = 1 Then Label29.ForeColor = Color.Lime Else Label29.ForeColor = Color.WhiteSmoke
        If AutoBrakeSwitch = 2 Then Label83.ForeColor = Color.Lime Else Label83.ForeColor = Color.WhiteSmoke
        If AutoBrakeSwitch = 3 Then Label52.ForeColor = Color.Lime Else Label52.ForeColor = Color.WhiteSmoke
        If AutoBrakeSwitch = 4 Then Label79.ForeColor = Color.Lime Else Label79.ForeColor = Color.WhiteSmoke
        If AutoBrakeSwitch = 5 Then Label80.ForeColor = Color.Lime Else Label80.ForeColor = Color.WhiteSmoke

        If AccuPress < 250 Then Label30.ForeColor = Color.Red Else Label30.ForeColor = Color.WhiteSmoke
        If AccuPress < 250 Then ProgressBar5.ForeColor = Color.Red Else ProgressBar5.ForeColor = Color.Black

        ' The full layout shows the two warnings on Label10 and Label35, and the compact layout
        ' shows them on Label26 and Label25.
        If antiSkidLight = True And CheckBox8.Checked = False Then
            Label10.BackColor = Color.Red
        Else
            Label10.BackColor = Color.DimGray
        End If
        If abDisarm = True And CheckBox8.Checked = False Then
            Label35.BackColor = Color.Red
        Else
            Label35.BackColor = Color.DimGray
        End If

        If antiSkidLight = True And CheckBox8.Checked = True Then
            Label26.BackColor = Color.Red
        Else
            Label26.BackColor = Color.Black
        End If
        If abDisarm = True And CheckBox8.Checked = True Then
            Label25.BackColor = Color.Red
        Else
            Label25.BackColor = Color.Black
        End If

        Label28.Text = SwitchPos(TypeMode, AutoBrakeSwitch)
        ' Example: 520 × 57.7 = 30004, divided by 100 gives 300, times 10 shows "3000 psi".
        Label30.Text = CType((Math.Abs(CType((AccuPress * 57.7), Long) \ 100) * 10), String) + " psi"
    End Sub

    ''' <summary>
    ''' Toggles AutobrakePosition. If it already matches the switch (1–3) it clears to 0, otherwise
    ''' it takes the switch value. Other switch values leave it unchanged. Airbus_Mom then returns
    ''' the switch to 0 after its interval.
    ''' </summary>
    Public Sub KeypressAb()

        Keypressed = True

        If AutoBrakeSwitch = 1 AndAlso AutobrakePosition = 1 OrElse AutoBrakeSwitch = 2 AndAlso AutobrakePosition = 2 OrElse AutoBrakeSwitch = 3 AndAlso AutobrakePosition = 3 Then
            AutobrakePosition = 0
        Else
            If AutoBrakeSwitch = 1 Then If AutobrakePosition <> 1 Then AutobrakePosition = 1
            If AutoBrakeSwitch = 2 Then If AutobrakePosition <> 2 Then AutobrakePosition = 2
            If AutoBrakeSwitch = 3 Then If AutobrakePosition <> 3 Then AutobrakePosition = 3
        End If

        Airbus_Mom.Start()

    End Sub

    ''' <summary>
    ''' One-shot tick. It zeroes whichever offset supplies the switch position (AltnBrakeSwitch when
    ''' CheckBox6 is checked, fsAutoBrake otherwise) and the local copy, then clears Keypressed.
    ''' </summary>
    Private Sub Airbus_Mom_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Airbus_Mom.Tick

        If CheckBox6.Checked = True Then
            AltnBrakeSwitch.Value = 0
            AutoBrakeSwitch = 0
        Else
            fsAutoBrake.Value = 0
            AutoBrakeSwitch = 0
        End If

        Keypressed = False
        Airbus_Mom.Stop()

    End Sub

    ''' <summary>
    ''' One-shot tick that clears the selected position.
    ''' </summary>
    Private Sub AirbusDisarm_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AirbusDisarm.Tick

        AutobrakePosition = 0
        AirbusDisarm.Stop()

    End Sub

    ''' <summary>
    ''' One-shot tick that lifts a disarm.
    ''' </summary>
    Private Sub AirbusDisarmOff_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AirbusDisarmOff.Tick

        abDisarm = False
        AirbusDisarmOff.Stop()

    End Sub

    ''' <summary>
    ''' One-shot tick that disarms after a landing with the switch at 0.
    ''' </summary>
    Private Sub Land_with_RTO_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Land_with_RTO.Tick
        abDisarm = True
        Land_with_RTO.Stop()

    End Sub

    ''' <summary>
    ''' One-shot tick that enables the throttle-override disarm after the landing delay.
    ''' </summary>
    Private Sub AbActive_w_Throttle_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AbActive_w_Throttle.Tick

        landedOk = True
        AbActive_w_Throttle.Stop()

    End Sub

    ''' <summary>
    ''' One-shot tick that enables the throttle-override disarm after the RTO delay.
    ''' </summary>
    Private Sub RTO_w_THROTTLE_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RTO_w_THROTTLE.Tick

        landedOk = True
        RTO_w_THROTTLE.Stop()

    End Sub

    ''' <summary>
    ''' One-shot tick that ends the RTO-arm display phase and blocks it from repeating.
    ''' </summary>
    Private Sub RTO_ARM_Display_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RTO_ARM_Display.Tick

        abDisarm = False
        RtoLightset = True
        RTO_ARM_Display.Stop()

    End Sub

    ''' <summary>
    ''' One-shot tick that writes 2 to fsAutoBrake once.
    ''' </summary>
    Private Sub DisarmSnd747_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DisarmSnd747.Tick

        fsAutoBrake.Value = 2
        DisarmSnd747.Stop()

    End Sub

    Private Sub Skid_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Skid.Tick

        ' Int(Rnd() * 15) yields 0–14. Values 5–9 skid the left side and 11–14 the right side; 0–4
        ' and 10 give no skid. Example with Rain 2: left pressure falls by 16 and right rises by
        ' 6.
        Dim SkidNo As Int16 = Convert.ToInt16(Int(Rnd() * 15))
        If SkidNo > 4 And SkidNo < 10 Then
            LeftSkid = 8 * Rain
            RightSkid = -3 * Rain
        ElseIf SkidNo > 10 And SkidNo < 16 Then
            RightSkid = 8 * Rain
            LeftSkid = -3 * Rain
        Else
            RightSkid = 0
            LeftSkid = 0
        End If

    End Sub

    ''' <summary>
    ''' Retries the connection on each tick until Connected is set.
    ''' </summary>
    Private Sub TryFSUIPC_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TryFSUIPC.Tick
        If Connected = False Then
            OpenFSUIPC()
        End If
    End Sub

    ''' <summary>
    ''' On success the retry timer stops and the 70 ms poll starts. On failure the poll stays off
    ''' and the retry timer keeps running.
    ''' </summary>
    Private Sub OpenFSUIPC()
        Try
            FSUIPCConnection.Open()
            TryFSUIPC.Enabled = False
            Connected = True

            FSUIPC.Interval = 70
            FSUIPC.Enabled = True
        Catch ex As Exception
            Connected = False
            FSUIPC.Enabled = False
            TryFSUIPC.Enabled = True
        End Try
    End Sub

    Private Sub FSUIPC_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FSUIPC.Tick
        ' LowLevel cycles from 0 to 4, so the block guarded by LowLevel = 4 runs on every fifth
        ' poll.
        If LowLevel < 4 Then
            LowLevel += 1
        Else
            LowLevel = 0
        End If


        Try

            ' Process sends pending offset writes and refreshes reads in one exchange. Values
            ' assigned later in this tick go out on the next call.
            FSUIPCConnection.Process()

            ' When bit 2 of FSUIPCReg reads clear, the setup and option controls are disabled and
            ' the brake-axis mode is forced on. This is checked once per connection.
            If fsuipcRegistered = False Then
                If FSUIPCReg.Value(BitNumber.Bit2) = False Then
                    fsuipcRegistered = True
                    FSUIPC_Setup.Enabled = False
                    CheckBox13.Checked = False
                    CheckBox13.Enabled = False
                    brakeAxisUsage = True
                    CheckBox6.Checked = False
                    CheckBox6.Enabled = False
                End If
            End If

            ' Runs only on the first poll of a connection. It forces both switch offsets to 1,
            ' starts DisconStart, posts the window message, reads the simulator version and logs
            ' the connect.
            If FSUIPCStart = False Then

                FSUIPCStart = True

                fsAutoBrake.Value = 1                 'set the bvc to 1 to overwrite the autobrake in fs
                AltnBrakeSwitch.Value = 1
                DisconStart.Start()
                SendMsg.Value = 4                       'send a message to the FS main window
                fsMessage.Value = "SELLAVEX Autobrake - by Example Publisher"

                ' FSimVer indexes Version() and selects the view and brake-display paths in
                ' Custom1.
                FSimVer = Convert.ToByte(fsVersion.Value)
                Me.Text = "SELLAVEX AutoBrake -  " + Version(FSimVer)

                Using w As StreamWriter = New StreamWriter(path + "Log.txt", True)
                    w.WriteLine(My.Computer.Clock.LocalTime.ToString() + " --> Connected to " + Version(FSimVer))
                    w.Close()
                End Using

            End If

            ' Sets bit 0 of fsDisconnectAxis2 once, while firstSet is true.
            If firstSet = True Then
                fsDisconnectAxis2.Value(BitNumber.Bit0) = True
                firstSet = False
            End If

            If CheckBox6.Checked = True Then
                PmMsg.Value = 1
            End If


            '#########################################################################
            '# Load Pressure-Values from FS                                          #
            '#########################################################################

            If brakeAxisUsage = True Then
                ' Axis mode reads raw pedal axes for calibration in Custom1. The other mode reads
                ' the pressed flags directly from input bits.
                leftAxisInput = fsLeftBrakeAxis.Value
                rightAxisInput = fsRightBrakeAxis.Value
            Else
                Brake1In = AutoBrakeInA.Value(BitNumber.Bit0)
                Brake2In = AutoBrakeInA.Value(BitNumber.Bit1)

            End If

            leftToePress = LToeBrake.Value
            rightToePress = RToeBrake.Value

            ' Publishes the disarm and anti-skid states as output bits.
            AutoBrakeOutA.Value(BitNumber.Bit0) = abDisarm
            AutoBrakeOutA.Value(BitNumber.Bit1) = antiSkidLight

            CpView = View.Value
            fsDirection = Direction.Value
            cpDirection = ViewDirection.Value

            Brakeaccu.Value = AccuPress
            A320PressLeft.Value = left320Press
            A320PressRight.Value = right320Press

            ' HydraulicB feeds accumulator recharge in Custom1. Without pmSys it is a fixed 10900
            ' when either start flag is set, and 0 otherwise.
            If pmSys <> 0 Then

                HydraulicB = pmHyd2.Value

            Else

                If FsStartflag1.Value <> 0 OrElse FsStartflag2.Value <> 0 Then
                    HydraulicB = 10900
                Else
                    HydraulicB = 0
                End If

            End If

            ' With CheckBox13 checked, the switch position comes from one of two offsets;
            ' otherwise fsAutoBrake is held at 1.
            If CheckBox13.Checked = True Then
                If CheckBox6.Checked = True Then
                    AutoBrakeSwitch = AltnBrakeSwitch.Value
                    fsAutoBrake.Value = 1
                Else
                    AutoBrakeSwitch = fsAutoBrake.Value
                End If
            Else
                fsAutoBrake.Value = 1
            End If


            '#########################################################################
            '# Load needed Values (plane-speed, acceleration, onGround, system, etc) #
            '#########################################################################
            Mainweight = CType(fsWeight.Value, Int64)

            AcIAS = Convert.ToInt32(fsIAS.Value / 128)

            AcWindSpeed = fsWindSpeed.Value

            AccelerationFS = CType(ZAcceleration.Value.ToString("f2"), Single)

            OnGround = fsOnGround.Value > 0

            ' Rounding goes through a "f0" string before conversion to Short, so the fraction
            ' rounds instead of truncating.
            groundSpeed = CType((GSSpeed.Value / 33714.623).ToString("f0"), Short)

            Throttle1 = fsThrottle1.Value
            Throttle2 = fsThrottle2.Value
            Throttle3 = fsThrottle3.Value
            Throttle4 = fsThrottle4.Value

            Rain = fsRain.Value
            RainType = fsRainType.Value

            Altitude = CType((AltMeter.Value / 65536), Int16)

            speedBrakePos = fsSpoiler.Value
            spoilerPos = fsSpoilerPos.Value

            Parkingbrake = fsPrkBrake.Value

            ' Pressures are written only in these three states. Brakepressure clamps them to
            ' 0–200, so the Byte conversion fits on that path.
            If ABActive = True Or ManBrake = True Or NoBrake = True Then

                LeftBrake.Value = CType(brakePressL, Byte)
                RightBrake.Value = CType(brakePressR, Byte)

            End If

            ' Slow-changing values are read on every fifth poll only.
            If LowLevel = 4 Then

                pmSys = SysVersion.Value
                EngineN = fsEngineN.Value

                If RadioButton4.Checked = True Then

                    ' With RadioButton4 checked, the selected position is published as one bit
                    ' each for positions 1, 2 and 3.
                    AutoBrakeOutA.Value(BitNumber.Bit2) = (AutobrakePosition = 1)
                    AutoBrakeOutA.Value(BitNumber.Bit3) = (AutobrakePosition = 2)
                    AutoBrakeOutA.Value(BitNumber.Bit4) = (AutobrakePosition = 3)

                End If

                icaoCondition = fsSloped.Value

            End If

            ' The counter climbs to 10 while axis mode is on, and the axis-disconnect bits are set
            ' at 10. The next poll resets it to 0, so the bits are re-asserted every 11 polls.
            If brakeAxisUsage = True AndAlso disconCounter < 10 Then
                disconCounter += 1
            Else
                disconCounter = 0
            End If

            If disconCounter = 10 Then
                fsDisconnectAxis.Value(BitNumber.Bit0) = True
                fsDisconnectAxis.Value(BitNumber.Bit1) = True
            End If

            ' ReCon hands the axes back, posts the closed message and is consumed in the same
            ' poll.
            If ReCon = True Then

                fsDisconnectAxis.Value(BitNumber.Bit0) = False
                fsDisconnectAxis.Value(BitNumber.Bit1) = False
                SendMsg.Value = 6                       'send a message to the FS main window
                fsMessage.Value = "SELLAVEX Autobrake - Closed"
                ReCon = False

            End If

        Catch ex As FSUIPCException
            ' Only the send-message error is handled here. It stops polling, closes the link,
            ' restarts retrying and logs. Any other FSUIPCException is rethrown out of the
            ' handler, and the sibling Catch below does not see it.
            If (ex.FSUIPCErrorCode = FSUIPCError.FSUIPC_ERR_SENDMSG) Then
                Me.FSUIPC.Stop() 'stop our timer
                Me.Text = "SELLAVEX AutoBrake"
                FSUIPCConnection.Close() 'close the FSUIPC connection
                Connected = False
                TryFSUIPC.Start()
                FSUIPCStart = False

                Using w As StreamWriter = New StreamWriter(path + "Log.txt", True)
                    w.WriteLine(My.Computer.Clock.LocalTime.ToString() + " --> Connection lost")
                    w.Close()
                End Using

            Else
                Throw ex
            End If
        Catch ex As Exception
            ' Any other failure beeps and runs the same teardown and retry sequence.
            Beep()
            Me.FSUIPC.Enabled = False
            Me.Text = "SELLAVEX AutoBrake"
            FSUIPCConnection.Close() 'close the FSUIPC connection
            Connected = False
            TryFSUIPC.Start()
            FSUIPCStart = False

            Using w As StreamWriter = New StreamWriter(path + "Log.txt", True)
                w.WriteLine(My.Computer.Clock.LocalTime.ToString() + " --> Connection lost ")
                w.Close()
            End Using
        End Try

    End Sub

    Private Sub Prog_737_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Prog_737.Tick
        ' AccCounter cycles 1, 2, 3 before each Prog call. Here the reset test is > 2 rather than
        ' = 3, which has the same effect for values 0–3.
        If AccCounter > 2 Then AccCounter = 0
        AccCounter += 1
        Prog737()
    End Sub

    Private Sub Prog_747_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Prog_747.Tick
        If AccCounter = 3 Then AccCounter = 0
        AccCounter += 1
        Prog747()
    End Sub

    Private Sub Prog_320_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Prog_320.Tick
        If AccCounter = 3 Then AccCounter = 0
        AccCounter += 1
        Prog320()
    End Sub

    Private Sub Custom_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Custom.Tick
        Custom1()

    End Sub


    ''' <summary>
    ''' Integrating brake controller. Each call moves brakecorrect one step toward the pressure that
    ''' meets the rain- and slope-adjusted deceleration target, bounded by MinPress and MaxPress for
    ''' the switch position. Returning Nothing, or falling off the end when not active, yields 0 for
    ''' Byte. Example: FeetperSecond 60, no rain and sloped 1 give a target of 6. With AccCorrected
    ''' 5, brakecorrect rises by one. With base 100, correction 10 and LeftSkid 16, brakePressL is
    ''' 94.
    ''' </summary>
    Public Function Brakepressure() As Byte

        Dim targetDeceleration As Single

        If ABActive Then
            If abDisarm Then Return Nothing

            Braking = True
            targetDeceleration = (FeetperSecond(TypeMode, AutoBrakeSwitch) / 10) - (FeetperSecond(TypeMode, AutoBrakeSwitch) / 10 * ((Rain + RainType) * 0.06))

            targetDeceleration = targetDeceleration * sloped(icaoCondition)

            If AccCorrected < targetDeceleration Then
                If brakecorrect >= MaxPress(AutoBrakeSwitch) Then
                    brakecorrect = MaxPress(AutoBrakeSwitch)
                Else
                    brakecorrect += 1
                End If
            Else
                If brakecorrect <= MinPress(AutoBrakeSwitch) Then
                    brakecorrect = MinPress(AutoBrakeSwitch)
                Else
                    brakecorrect -= 1
                End If
            End If

            brakePressL = (BasePress(TypeMode, AutoBrakeSwitch) + brakecorrect) - LeftSkid
            brakePressR = (BasePress(TypeMode, AutoBrakeSwitch) + brakecorrect) - RightSkid

            If brakePressL < 0 Then brakePressL = 0
            If brakePressR < 0 Then brakePressR = 0
            If brakePressL >= 200 Then brakePressL = 200
            If brakePressR >= 200 Then brakePressR = 200

            Return brakePressL

        End If

    End Function

End Class
