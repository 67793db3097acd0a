' Runs one pass of an autobrake and brake-pressure model, reading simulator and pedal-axis values
' held in form fields and writing results back to those fields and to the form's labels and
' progress bars. Each call calibrates the pedal axes, handles the Ctrl+Alt border edit mode,
' lowers the accumulator pressure on brake use and refills it from hydraulics, then steps a set of
' flags that arm and disarm the rejected-takeoff and landing modes. The flags persist between
' calls, so the order matters: ABActive is derived from rtoSet and landed before the spoiler and
' position-zero checks can clear it, and BrakepressureAB runs only if it is still set. Displays
' are refreshed last from the final state.
Imports System
Imports System.Timers
Imports FSUIPC
Imports Microsoft.Win32

Partial Friend Class Form1
    Inherits System.Windows.Forms.Form

#Region "Vars"

    ' Axis input

#End Region

#Region "320 Production"

    Public Sub Prog320()

        ' Keeps icaoCondition within 0 to 20 before anything else in the pass can read it.
        If icaoCondition < 0 Then icaoCondition = 0
        If icaoCondition > 20 Then icaoCondition = 20

        If brakeAxisUsage Then
            ' On the first call after autobrake becomes active, the pedal nulls drop to 0 and are
            ' then lowered again to the current input. resetAxis blocks a repeat until ABActive
            ' goes false.
            If ABActive AndAlso Not resetAxis Then
                leftPedalNull = 0
                rightPedalNull = 0
                resetAxis = True
            End If
            If Not ABActive Then
                resetAxis = False
            End If
            ' The null values only ever move down, so they track the lowest reading seen since the
            ' last reset.
            If leftAxisInput < leftPedalNull Then leftPedalNull = leftAxisInput
            If rightAxisInput < rightPedalNull Then rightPedalNull = rightAxisInput
            ' While CheckBox4 is checked, the pedal highs and the scaled pedal values stay frozen,
            ' but Brake1In and Brake2In below are still updated.
            If Not CheckBox4.Checked Then
                If leftAxisInput > leftPedalHigh Then
                    leftPedalHigh = leftAxisInput
                End If
                If rightAxisInput > rightPedalHigh Then
                    rightPedalHigh = rightAxisInput
                End If
                ' The divisor maps the calibrated travel to about 198 steps. For example, null 0
                ' and high 19800 give a divisor of 100, so an input of 5000 yields a pedal value
                ' of 50.
                leftPedalDiv = Convert.ToInt16((leftPedalHigh - leftPedalNull) / 198)
                rightPedalDiv = Convert.ToInt16((rightPedalHigh - rightPedalNull) / 198)

                leftPedalValue = leftAxisInput - leftPedalNull
                ' Readings within 5 of the null count as released, which filters out axis jitter.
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
            ' A pedal counts as pressed only when it is more than 3000 above its recorded null,
            ' regardless of the scaled value.
            Brake1In = leftAxisInput > leftPedalNull + 3000
            Brake2In = rightAxisInput > rightPedalNull + 3000
        End If


        ' Ab747 backlight
        Ab747Light = False

        ' Check for CockpitView
        If Fs9Visible = False AndAlso FSimVer <> 8 Then
            ' Outside the listed simulator cases, the small view is shown only in cockpit view and
            ' when the two direction values differ by less than 728.
            smallVisible = (CpView = 1 AndAlso Math.Abs(cpDirection - fsDirection) < 728)
        Else
            smallVisible = 1
        End If

        ' Hide FormBorder if Cockpitview
        If CheckBox2.Checked Then
            If FSimVer > 0 Then
                Visible = smallVisible OrElse Not CheckBox2.Checked
            End If
        End If

        ' The border checkbox can be seen only while Ctrl and Alt are both held, or while the form
        ' already has the tool-window border.
        CheckBox2.Visible = (My.Computer.Keyboard.CtrlKeyDown And My.Computer.Keyboard.AltKeyDown) OrElse FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow

        ' Has to be before the next one
        If My.Computer.Keyboard.CtrlKeyDown And My.Computer.Keyboard.AltKeyDown And CheckBox2.Checked Then
            ' Allows size shift
            If FormBorderStyle = System.Windows.Forms.FormBorderStyle.None Then
                ' Holding Ctrl+Alt with CheckBox2 checked enters edit mode: a bordered,
                ' translucent, larger form with the pressure labels hidden. Clearing styleSet lets
                ' the next branch restore the borderless layout once the keys are released.
                FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
            End If
            Opacity = 0.6
            Size = New Size(sizeXB, sizeYB)
            Panel3.Location = New Point(1, 0)
            styleSet = False
            Label58.Visible = False
            Label59.Visible = False

        ElseIf CheckBox2.Checked AndAlso Not styleSet AndAlso FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow Then
            ' Runs once after the keys are released, because styleSet becomes True and stops it
            ' from repeating on later calls.
            FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
            Opacity = 1
            Size = New Size(sizeXS, sizeYS)
            Panel3.Location = New Point(1, 0)
            styleSet = True
            Label58.Visible = True
            Label59.Visible = True
        End If

        ' The form's location is stored only while the keys are held in edit mode, and never on
        ' the first start.
        If Not firstStart AndAlso My.Computer.Keyboard.CtrlKeyDown AndAlso My.Computer.Keyboard.AltKeyDown AndAlso CheckBox2.Checked Then
            ' Save Location
            yPos = Location.Y
            xPos = Location.X
        End If

        '------ Autobrake position limit--------
        If AutoBrakeSwitch > 3 Then AutoBrakeSwitch = 3

        '------ Keylist--------

        If Keypressed = False AndAlso AutoBrakeSwitch > 0 Then
            ' Key handling runs only while no key is marked pressed and a switch value (capped at
            ' 3 above) is waiting.
            KeypressAb()
        End If
        If OnGround Then
            ' On the ground before any flight, settings 1 and 2 fall back to 0, so only setting 3
            ' can stay selected for takeoff.
            If Not airborn AndAlso AutobrakePosition < 3 Then
                AutobrakePosition = 0
            End If
        End If
        ' Exactly one of the three setting labels turns lime, for positions 1 to 3. Position 0
        ' leaves all three white.
        If AutobrakePosition = 0 Then
            Label49.ForeColor = Color.WhiteSmoke
            Label53.ForeColor = Color.WhiteSmoke
            Label54.ForeColor = Color.WhiteSmoke
        End If
        If AutobrakePosition = 1 Then
            Label49.ForeColor = Color.Lime
            Label53.ForeColor = Color.WhiteSmoke
            Label54.ForeColor = Color.WhiteSmoke
        End If
        If AutobrakePosition = 2 Then
            Label49.ForeColor = Color.WhiteSmoke
            Label53.ForeColor = Color.Lime
            Label54.ForeColor = Color.WhiteSmoke
        End If
        If AutobrakePosition = 3 Then
            Label49.ForeColor = Color.WhiteSmoke
            Label53.ForeColor = Color.WhiteSmoke
            Label54.ForeColor = Color.Lime
        End If

        '------ Rain Skids 1.9.9 --------
        If CheckBox7.Checked = False AndAlso OnGround AndAlso Rain + RainType > 2 AndAlso groundSpeed > 15 Then
            ' The Skid timer runs only when there is braking on a surface wet enough (Rain +
            ' RainType above 2) and above 15 ground speed. Every other path stops it and zeroes
            ' the skid offsets, so the pressure bars carry no stale skid.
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

        '------ Acceleration Corrected --------
        If Math.Abs(AccelerationFS) > AccCorrected + 0.8 Then
            AccCorrected = AccCorrected + 0.5
        ElseIf Math.Abs(AccelerationFS) < AccCorrected - 0.8 Then
            AccCorrected = AccCorrected - 0.5
        Else
            AccCorrected = Math.Abs(AccelerationFS)
        End If

        '------ No Brake Activated --------
        If Brake1In = False AndAlso Brake2In = False AndAlso Parkingbrake = 0 AndAlso ABActive = False Then
            brakecorrect = 0
            NoBrake = True
            BrakePressed = False
            brakePressL = 0
            brakePressR = 0
        Else
            NoBrake = False
        End If

        '------ AccuPress(Down) --------
        If NoBrake = False And BrakePressed = False Then
            BrakePressed = True
            If AccuPress > 180 Then AccuPress = AccuPress - 60

            If Parkingbrake <> 0 AndAlso AccuPress > 200 Then
                AccuPress = AccuPress - 75
            End If
        End If

        '------ AccuPress Up --------
        If HydraulicB * 0.047619 > AccuPress Then
            If AccuPress < 520 Then AccuPress = AccuPress + 4
            If AccuPress > 520 Then AccuPress = 520
        End If

        '------ Disarm AB & AntiskidLight --------

        If AccuPress < 200 AndAlso AutobrakePosition <> 0 Then
            abDisarm = True
        End If
        antiSkidLight = AccuPress < 200

        '------ Manual Brake --------

        If (Brake1In Or Brake2In) And Parkingbrake = 0 Then
            BrakepressureAbMan()
        Else
            ManBrake = False
        End If


        '---------Rejected TakeOff------------
        If groundSpeed > 60 AndAlso AutobrakePosition = 3 Then
            rtoSetOverSixty = True
        End If

        If groundSpeed > 120 AndAlso Altitude > 20 Then
            airborn1 = True
        End If

        ' RTO arms only when the ground roll starts from below 60 with setting 3, both throttles
        ' under 500, and no disarm. Once speed passes 60 with setting 3, rtoSetOverSixty prevents
        ' re-arming until the position returns to 0.
        If OnGround AndAlso Not rtoSetOverSixty AndAlso Throttle1 < 500 AndAlso Throttle2 < 500 AndAlso _
            groundSpeed < 60 AndAlso AutobrakePosition = 3 Then RtoOk = Not abDisarm

        ' The sequence runs RtoOk, then rtoFree when both throttles pass 10000, then idle when
        ' both drop below 1000 on the ground. rtoSet takes the idle value only above the type's
        ' RTO speed.
        If Throttle1 > 10000 AndAlso Throttle2 > 10000 AndAlso OnGround AndAlso RtoOk AndAlso landed = False Then rtoFree = True

        If OnGround AndAlso rtoFree AndAlso (Throttle1 < 1000 And Throttle2 < 1000) Then idle = True

        If airborn1 OrElse Throttle1 > 3000 OrElse Throttle2 > 3000 Then idle = False

        If groundSpeed > RtoSpeed(TypeMode) AndAlso abDisarm = False Then
            rtoSet = idle
        End If

        ' When stopped, the RTO flags are cleared once, and RtoReset then blocks any further
        ' clearing. A stop with rtoSet still true reopens the reset for the next call.
        If RtoReset Then
        Else
            If groundSpeed < 5 AndAlso OnGround Then
                airborn1 = False
                rtoSet = False
                idle = False
                RtoOk = False
                rtoFree = False
            End If
            If groundSpeed < 5 AndAlso OnGround AndAlso Not RtoReset Then RtoReset = True
        End If

        If groundSpeed < 5 AndAlso rtoSet Then RtoReset = False

        If groundSpeed > 60 AndAlso airborn1 AndAlso AutobrakePosition > 0 Then airborn = True

        ' Landing mode needs an airborne phase (airborn needs airborn1 plus a selected setting)
        ' and deployed spoilers while on the ground.
        If OnGround AndAlso airborn AndAlso spoilerDeployed AndAlso landed = False Then landed = True

        If groundSpeed < 5 Then
            If ABActive Then AutobrakePosition = 0
            landed = False
            airborn = False
        End If


        '---------Landed------------
        If landedOk = False AndAlso rtoSet Then RTO_w_THROTTLE.Start()
        If landedOk = False AndAlso landed Then AbActive_w_Throttle.Start()

        If rtoSet OrElse landed Then
            If Throttle1 > 1500 OrElse Throttle2 > 1500 Then
                ' With landedOk set, throttle above 1500 during RTO or landing braking disarms
                ' everything and plays the disarm sound unless CheckBox5 is checked.
                If landedOk = True Then landed = False : abDisarm = True : airborn1 = False : airborn = False : RtoOk = False : rtoSet = False : If CheckBox5.Checked = False Then DisarmSound()
            End If
        End If
        ABActive = (AutobrakePosition <> 0 AndAlso AccuPress > 200 AndAlso (rtoSet OrElse landed))

        '-------extra--------
        If Altitude < 15 And speedBrakePos > 5700 Then spoilerDeployed = True

        ' Retracting the spoilers while braking disarms the autobrake and clears the whole arming
        ' chain.
        If spoilerDeployed AndAlso ABActive AndAlso speedBrakePos = 0 Then
            abDisarm = True
            ABActive = False
            RtoOk = False
            rtoSet = False
            landed = False
            rtoFree = False
            airborn1 = False
            airborn = False
            spoilerDeployed = False
            If Not CheckBox5.Checked Then DisarmSound()

        End If

        '------Brakepressure AB/Control --------

        If ABActive AndAlso abDisarm = False AndAlso AutobrakePosition <> 0 Then
            BrakepressureAB()
        End If

        '------ Reset to Zero --------

        If AutobrakePosition = 0 Then
            AirbusDisarmOff.Start()
            idle = False
            ABActive = False
            RtoOk = False
            rtoSet = False
            landed = False
            rtoFree = False
            airborn1 = False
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

        '------ Disarm System --------
        If ABActive And abDisarm Then
            idle = False
            ABActive = False
            RtoOk = False
            rtoSet = False
            landed = False
            rtoFree = False

            airborn1 = False
            airborn = False
            spoilerDeployed = False
            RtoLightset = False
            RtoReset = False

        End If

        If abDisarm Then
            AirbusDisarm.Start()
        End If

        '------ Decelarationdifference --------

        If ABActive Then
            ' The target deceleration is FeetperSecond/10 reduced by 6% per rain unit. For
            ' example, a table value of 60 with no rain gives 6, so AccCorrected 7 gives AccDiff
            ' 10. The result is clamped to ±60 to fit the bars.
            AccDiff = (AccCorrected - ((FeetperSecond(TypeMode, AutobrakePosition) / 10) - ((FeetperSecond(TypeMode, AutobrakePosition) / 10) * ((Rain + RainType) * 0.06)))) * 10
            If AccDiff < -60.0 Then AccDiff = -60.0
            If AccDiff > 60.0 Then AccDiff = 60.0
        ElseIf ManBrake Then
            AccDiff = (AccCorrected - ((ToeBase / 10) - ((FeetperSecond(TypeMode, 1) / 10) * ((Rain + RainType) * 0.06)))) * 10
            If AccDiff < -60.0 Then AccDiff = -60.0
            If AccDiff > 60.0 Then AccDiff = 60.0
        Else
            AccDiff = 0.0
        End If
        ' Positive differences fill ProgressBar4 and negative ones fill ProgressBar3. The other
        ' bar is zeroed.
        If AccDiff > 0.0 Then
            ProgressBar4.Value = Convert.ToInt32(AccDiff)
            ProgressBar3.Value = 0
        Else
            ProgressBar3.Value = Convert.ToInt32(Math.Abs(AccDiff))
            ProgressBar4.Value = 0
        End If

        '------ Brakepress Progress Bar --------

        If ABActive Or Brake1In Or Brake2In Or Parkingbrake <> 0 Then
            If Parkingbrake = 0 Then
                If ABActive Then
                    ' Integer division rounds the pressure plus skid down to an even number. For
                    ' example, 101 shows 100 on the bar, 50*30 = 1500 psi on the label, and 260
                    ' for left320Press.
                    ProgressBar1.Value = ((brakePressL + LeftSkid) \ 2) * 2
                    ProgressBar2.Value = ((brakePressR + RightSkid) \ 2) * 2
                    Label58.Text = ((((brakePressL + LeftSkid) \ 2) * 30)).ToString + " psi"
                    Label59.Text = ((((brakePressR + RightSkid) \ 2) * 30)).ToString + " psi"

                    left320Press = ((((brakePressL + LeftSkid) \ 2) * 5.2))
                    right320Press = ((((brakePressR + RightSkid) \ 2) * 5.2))
                Else
                    If FSimVer = 8 Then
                        ProgressBar1.Value = (leftPress)
                        ProgressBar2.Value = (rightPress)
                        Label58.Text = (leftPress * 7.5).ToString("f0") + " psi"
                        Label59.Text = (rightPress * 7.5).ToString("f0") + " psi"
                        left320Press = leftPress * 1.31
                        right320Press = rightPress * 1.31
                    Else
                        ProgressBar1.Value = leftPress
                        ProgressBar2.Value = rightPress
                        Label58.Text = (leftPress * 7.5).ToString("f0") + " psi"
                        Label59.Text = (rightPress * 7.5).ToString("f0") + " psi"
                        left320Press = leftPress * 1.31
                        right320Press = rightPress * 1.31
                    End If

                End If

            Else
                ' With the parking brake set, both sides show the accumulator. For example,
                ' 520\26*10 = 200 on the bar, while CLng(520*57.7) = 30004, giving 3000 psi on the
                ' label.
                ProgressBar1.Value = Math.Abs(AccuPress \ 26 * 10)
                ProgressBar2.Value = Math.Abs(AccuPress \ 26 * 10)
                Label58.Text = ((Math.Abs(CLng(AccuPress * 57.7) \ 100) * 10)).ToString + " psi"
                Label59.Text = ((Math.Abs(CLng(AccuPress * 57.7) \ 100) * 10)).ToString + " psi"
                left320Press = 500
                right320Press = 500
            End If
        Else
            ProgressBar1.Value = 0
            ProgressBar2.Value = 0
            Label58.Text = "0 psi"
            Label59.Text = "0 psi"
            left320Press = 0
            right320Press = 0
        End If

        '------ Accu Percent Counter --------
        If AccuPress < 250 Then
            Label30.ForeColor = Color.Red
        Else
            Label30.ForeColor = Color.WhiteSmoke
        End If
        If AccuPress < 250 Then
            Label48.ForeColor = Color.Red
        Else
            Label48.ForeColor = Color.WhiteSmoke
        End If

        ' CheckBox8 chooses which set of warning labels is used: the DimGray pair when it is
        ' unchecked, the Black pair when it is checked.
        If antiSkidLight AndAlso Not CheckBox8.Checked Then
            Label10.BackColor = Color.Red
        Else
            Label10.BackColor = Color.DimGray
        End If

        If abDisarm AndAlso Not CheckBox8.Checked Then
            Label35.BackColor = Color.Red
        Else
            Label35.BackColor = Color.DimGray
        End If
        If antiSkidLight AndAlso CheckBox8.Checked Then
            Label51.BackColor = Color.Red
        Else
            Label51.BackColor = Color.Black
        End If
        If abDisarm AndAlso CheckBox8.Checked Then
            Label50.BackColor = Color.Red
        Else
            Label50.BackColor = Color.Black
        End If


        Label28.Text = SwitchPos(TypeMode, AutobrakePosition)
        Label48.Text = ((Math.Abs(CLng(AccuPress * 57.7) \ 100) * 10)).ToString + " psi"
    End Sub

#End Region
End Class
