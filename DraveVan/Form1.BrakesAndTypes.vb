' Computes left and right brake pressures for the autobrake, the analog pedals and the digital toe
' brakes, and runs the form controls that pick the aircraft type and edit its tables. The pressure
' functions read shared form state: TypeMode, AutobrakePosition, the FeetperSecond, BasePress,
' MaxPress and MinPress tables, the skid values, rain and the sloped runway factor. They write
' brakePressL, brakePressR and the byte copies leftPress and rightPress. brakecorrect is a
' persistent trim that each call moves one step toward a target deceleration. AbValues must fill
' the tables before any pressure function or Set routine reads them, and a logging timer appends
' the current pressures to a text file while any braking mode is active.
Imports System.IO

Partial Friend Class Form1
    Inherits System.Windows.Forms.Form

    'location of the Logfile

    ' General vars

    'vars Main logging

    'vars speed reading

    ' Var RTO

    ' Variables for the final left and right Brakepressure

        ' Declaration of variables for use with the AFDX




#Region "AB settings at start"

    ''' <summary>
    ''' Works only while the autobrake is armed and not disarmed. It nudges brakecorrect one step
    ''' toward the wanted deceleration, sets brakePressR as a side effect and returns the clamped
    ''' left pressure. Otherwise nothing is computed and the Byte default 0 is returned.
    ''' </summary>
    Public Function BrakepressureAB() As Byte
        Dim targetDeceleration As Single
        'Calculation of the final brakepressure
        If ABActive = True And abDisarm = False Then
            Braking = True
            ' Target deceleration from the table value in tenths, reduced by 6 % per unit of Rain
            ' + RainType. Example: table 50 with Rain + RainType = 2 gives 5.0 - 5.0 * 0.12 = 4.4.
            targetDeceleration = (FeetperSecond(TypeMode, AutobrakePosition) / 10) - (FeetperSecond(TypeMode, AutobrakePosition) / 10 * ((Rain + RainType) * 0.06))
            ' The runway factor scales the target: index 10 leaves 4.4 unchanged, and index 15
            ' gives 4.4 * 1.1 = 4.84.
            targetDeceleration = targetDeceleration * sloped(icaoCondition)
            ' Trim loop: too little deceleration adds one unit of pressure per call and too much
            ' removes one, so how fast pressure changes depends on how often this is called. Exact
            ' equality falls to the else branch and lowers the trim.
            If AccCorrected < targetDeceleration Then
                ' An increase at or above the limit sets the trim to it, and a decrease at or
                ' below the lower limit does the same; AbValues fills indexes 0 to 7 of MaxPress
                ' and MinPress with 50 and -30.
                If brakecorrect >= MaxPress(AutobrakePosition + 4) Then
                    brakecorrect = MaxPress(AutobrakePosition + 4)
                Else
                    brakecorrect += 1
                End If
            Else
                If brakecorrect <= MinPress(AutobrakePosition + 4) Then
                    brakecorrect = MinPress(AutobrakePosition + 4)
                Else
                    brakecorrect -= 1
                End If
            End If
            ' Base pressure for the type and switch position, plus the trim, minus each wheel's
            ' skid relief. Example: base 60, trim 10 and skid 5 give 65.
            brakePressL = (BasePress(TypeMode, AutobrakePosition) + brakecorrect) - LeftSkid
            brakePressR = (BasePress(TypeMode, AutobrakePosition) + brakecorrect) - RightSkid

            ' Clamping to 0..200 keeps both values inside Byte range, which the Byte return value
            ' needs.
            If brakePressL < 0 Then
                brakePressL = 0
            End If
            If brakePressR < 0 Then
                brakePressR = 0
            End If

            If brakePressL >= 200 Then
                brakePressL = 200
            End If
            If brakePressR >= 200 Then
                brakePressR = 200
            End If
            Return brakePressL
        End If
    End Function

    ''' <summary>
    ''' Manual braking path. Any manual input first disarms an active autobrake. Pressure then comes
    ''' either from the analog pedal values (CheckBox4 unchecked) or from the digital toe-brake
    ''' inputs Brake1In and Brake2In (CheckBox4 checked).
    ''' </summary>
    Public Function BrakepressureMan() As Byte
        ' Decide how to set the brakepressure in that case
        If ABActive = True Then
            ' Disarming happens once, because ABActive is cleared below and later calls skip this
            ' block. The RTO and landing flags are cleared too, so those states start over.
            abDisarm = True
            ' CheckBox5 checked suppresses the general disarm sound; TypeMode 3 also starts its
            ' own disarm sound timer regardless.
            If CheckBox5.Checked = False Then
                DisarmSound()
            End If
            If TypeMode = 3 Then
                DisarmSnd747.Start()
            End If
            ABActive = False
            RtoOk = False
            rtoSet = False
            landed = False
            rtoFree = False
            airborn = False
        End If

        Braking = True

        ManBrake = True

        If CheckBox4.Checked = False Then   'Pedal adv ON
            ' Pedal values are only used when brakeAxisUsage is set; otherwise this branch leaves
            ' the previous pressures in place.
            If brakeAxisUsage = True Then
                'Calculation of the final brakepressure
                If Rain Then
                    ' Any non-zero Rain counts as True. With rain, pedal travel above 100 is
                    ' scaled by 1/(Rain + RainType) + 0.3 and skips the runway factor. Example:
                    ' pedal 150 with Rain + RainType = 2 gives 100 + 50 * 0.8 = 140 before skid.
                    If leftPedalValue > 100 Then
                        brakePressL = CInt(100 + ((leftPedalValue - 100) * ((1 / (Rain + RainType)) + 0.3)) - LeftSkid)
                    Else
                        ' Up to 100 the wet pedal gives 90 % pressure, then skid relief and the
                        ' runway factor apply: pedal 80, skid 0 and sloped 1 give 72.
                        brakePressL = CInt(((leftPedalValue * 0.9) - LeftSkid) * sloped(icaoCondition))
                    End If

                    If rightPedalValue > 100 Then
                        brakePressR = CInt(100 + ((rightPedalValue - 100) * ((1 / (Rain + RainType)) + 0.3)) - RightSkid)
                    Else
                        brakePressR = CInt(((rightPedalValue * 0.9) - RightSkid) * sloped(icaoCondition))
                    End If
                Else
                    ' Dry runway: pedal minus skid, times the runway factor.
                    brakePressL = CInt((leftPedalValue - LeftSkid) * sloped(icaoCondition))
                    brakePressR = CInt((rightPedalValue - RightSkid) * sloped(icaoCondition))
                End If

                ' leftPress and rightPress receive the raw pedal values, not the computed
                ' pressures; CByte throws OverflowException if a pedal value leaves 0..255.
                leftPress = CByte(leftPedalValue)
                rightPress = CByte(rightPedalValue)

                If brakePressL < 0 Then
                    brakePressL = 0
                End If
                If brakePressR < 0 Then
                    brakePressR = 0
                End If

                If brakePressL >= 200 Then
                    brakePressL = 200
                End If
                If brakePressR >= 200 Then
                    brakePressR = 200
                End If
            End If
        Else  'Pedal adv OFF
            ' Ramp mode: both toe brakes held, or either one when CheckBox3 is checked. The trim
            ' moves one unit per call toward ToeBase / 10 + groundSpeed * 0.03, capped at 95 and
            ' -30. Example: ToeBase 60 at groundSpeed 100 gives 6 + 3 = 9. When AccCorrected
            ' equals the target, neither test fires and the trim holds.
            If (Brake2In = True And Brake1In = True) OrElse ((Brake2In Or Brake1In) And CheckBox3.Checked) Then
                If AccCorrected < ((ToeBase / 10) + ((groundSpeed * 0.03))) Then
                    If brakecorrect >= 95 Then
                        brakecorrect = 95
                    Else
                        brakecorrect += 1
                    End If
                End If

                If AccCorrected > ((ToeBase / 10) + ((groundSpeed * 0.03))) Then
                    If brakecorrect <= -30 Then
                        brakecorrect = -30
                    Else
                        brakecorrect -= 1
                    End If
                End If

            ElseIf CheckBox3.Checked = False Then

                ' Fixed-pressure mode (CheckBox3 unchecked and not both held): PressA goes to the
                ' side whose input is held, PressB to the other, both scaled by the runway factor.
                ' With neither held, Brake1In is False and the left side gets PressB.
                If Brake1In Then
                    brakePressL = CInt(PressA * sloped(icaoCondition))
                    brakePressR = CInt(PressB * sloped(icaoCondition))
                Else
                    brakePressL = CInt(PressB * sloped(icaoCondition))
                    brakePressR = CInt(PressA * sloped(icaoCondition))
                End If
                ' Leaving here skips the clamp and the leftPress and rightPress update, so those
                ' keep their previous values in this mode.
                Exit Function
            End If

            'Calculation of the final brakepressure brakePressL
            brakePressL = CInt(((BasePress(TypeMode, 1) + brakecorrect) - LeftSkid) * sloped(icaoCondition))
            ' Both sides use column 1 of BasePress (the OFF position in the default tables) plus
            ' the shared trim. This also runs when CheckBox3 is checked and no toe brake is held,
            ' reusing the last trim.
            brakePressR = CInt(((BasePress(TypeMode, 1) + brakecorrect) - RightSkid) * sloped(icaoCondition))

            If brakePressL < 0 Then
                brakePressL = 0
            End If
            If brakePressR < 0 Then
                brakePressR = 0
            End If

            ' Clamped to 0..200 so the CByte conversions below stay in range.
            If brakePressL >= 200 Then
                brakePressL = 200
            End If
            If brakePressR >= 200 Then
                brakePressR = 200
            End If

            ' wrting values to public ititializated var
            leftPress = CByte(brakePressL)
            rightPress = CByte(brakePressR)
        End If
    End Function

    ' Modified Function dedicated for AB take off mode

    Public Function BrakepressureAbMan() As Byte
        ' Decide how to set the brakepressure in that case
        If ABActive = True Then
            ' Same disarm sequence as in BrakepressureMan; clearing ABActive makes it run once.
            abDisarm = True
            If CheckBox5.Checked = False Then
                DisarmSound()
            End If
            If TypeMode = 3 Then
                DisarmSnd747.Start()
            End If
            ABActive = False
            RtoOk = False
            rtoSet = False
            landed = False
            rtoFree = False
            airborn = False
        End If

        Braking = True

        ManBrake = True

        If CheckBox4.Checked = False Then   'Pedal adv ON
            If brakeAxisUsage = True Then
                'Calculation of the final brakepressure
                If Rain Then
                    If leftPedalValue > 100 Then
                        brakePressL = CInt(100 + ((leftPedalValue - 100) * ((1 / (Rain + RainType)) + 0.3)) - LeftSkid)
                    Else
                        brakePressL = CInt(((leftPedalValue * 0.9) - LeftSkid) * sloped(icaoCondition))
                    End If

                    If rightPedalValue > 100 Then
                        brakePressR = CInt(100 + ((rightPedalValue - 100) * ((1 / (Rain + RainType)) + 0.3)) - RightSkid)
                    Else
                        brakePressR = CInt(((rightPedalValue * 0.9) - RightSkid) * sloped(icaoCondition))
                    End If
                Else
                    brakePressL = CInt((leftPedalValue - LeftSkid) * sloped(icaoCondition))
                    brakePressR = CInt((rightPedalValue - RightSkid) * sloped(icaoCondition))
                End If

                leftPress = CByte(leftPedalValue)
                rightPress = CByte(rightPedalValue)

                If brakePressL < 0 Then
                    brakePressL = 0
                End If
                If brakePressR < 0 Then
                    brakePressR = 0
                End If

                If brakePressL >= 200 Then
                    brakePressL = 200
                End If
                If brakePressR >= 200 Then
                    brakePressR = 200
                End If
            End If


        Else  'Pedal adv OFF
            If (Brake2In = True And Brake1In = True) OrElse ((Brake2In Or Brake1In) And CheckBox3.Checked) Then
                If AccCorrected < ((ToeBase / 10) + ((groundSpeed * 0.03))) Then
                    ' Differences from BrakepressureMan: the upper trim limit is 97 instead of 95,
                    ' fixed PressA and PressB are used without the runway factor, and the ramp
                    ' reads column 0 of BasePress instead of column 1.
                    If brakecorrect >= 97 Then
                        brakecorrect = 97
                    Else
                        brakecorrect += 1
                    End If
                End If

                If AccCorrected > ((ToeBase / 10) + ((groundSpeed * 0.03))) Then
                    If brakecorrect <= -30 Then
                        brakecorrect = -30
                    Else
                        brakecorrect -= 1
                    End If
                End If

            ElseIf CheckBox3.Checked = False Then

                ' PressA and PressB are assigned unscaled here. As in BrakepressureMan, the clamp
                ' and the leftPress update are skipped.
                If Brake1In Then
                    brakePressL = PressA
                    brakePressR = PressB
                Else
                    brakePressL = PressB
                    brakePressR = PressA
                End If
                Exit Function
            End If

            'Calculation of the final brakepressure brakePressL
            brakePressL = CInt(((BasePress(TypeMode, 0) + brakecorrect) - LeftSkid) * sloped(icaoCondition))
            ' Column 0 of BasePress holds 150 in the default tables for every row except row 4,
            ' which holds 60. Example: 150 + trim 20 - skid 0 at sloped 1 gives 170.
            brakePressR = CInt(((BasePress(TypeMode, 0) + brakecorrect) - RightSkid) * sloped(icaoCondition))

            If brakePressL < 0 Then
                brakePressL = 0
            End If
            If brakePressR < 0 Then
                brakePressR = 0
            End If


            If brakePressL >= 200 Then
                brakePressL = 200
            End If
            If brakePressR >= 200 Then
                brakePressR = 200
            End If

            ' wrting values to public ititializated var
            leftPress = CByte(brakePressL)
            rightPress = CByte(brakePressR)
        End If

    End Function
#End Region

#Region "Radioboxselections"

    ''' <summary>
    ''' One handler for all eight type buttons: the checked button calls its Set routine, and
    ''' clicking the already selected button runs it again. CheckBox11 is usable only while
    ''' RadioButton3 (TypeMode 3) is checked.
    ''' </summary>
    Private Sub RadioButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.Click, RadioButton2.Click, RadioButton3.Click, RadioButton4.Click, RadioButton5.Click, RadioButton6.Click, RadioButton7.Click, RadioButton8.Click
        If RadioButton1.Checked Then
            Set737()
        End If
        If RadioButton2.Checked Then
            Set777()
        End If
        If RadioButton3.Checked Then
            Set747()
        End If
        If RadioButton4.Checked Then
            Set320()
        End If
        If RadioButton5.Checked Then
            SetCustom1()
        End If
        If RadioButton6.Checked Then
            SetCustom2()
        End If
        If RadioButton7.Checked Then
            SetCustom3()
        End If
        If RadioButton8.Checked Then
            SetCustom4()
        End If
        CheckBox11.Enabled = RadioButton3.Checked
    End Sub


    ''' <summary>
    ''' Each Set routine writes TypeMode (1 to 8, the row used in the tables from AbValues), shows
    ''' the matching switch panel, relabels the positions and starts one program timer while
    ''' stopping the others. Declared without a type, it returns TypeMode as Object.
    ''' </summary>
    Public Function Set737()
        TypeMode = 1
        Panel1.Visible = True
        Panel3.Visible = False

        Label83.Text = "AB-1"
        Label52.Text = "AB-2"
        Label79.Text = "AB-3"
        Label80.Text = "MAX"

        Label81.Visible = False
        Label82.Visible = False

        ' ResetCustomButton reads AcNameCustom(TypeMode), so TypeMode must already be set.
        ResetCustomButton()

        Prog_320.Stop()
        Prog_737.Start()
        Prog_747.Stop()
        Custom.Stop()
        Return TypeMode
    End Function


    Public Function Set777()
        TypeMode = 2
        Panel1.Visible = True
        Panel3.Visible = False

        Label83.Text = "AB-1"
        Label52.Text = "AB-2"
        Label79.Text = "AB-3"
        Label80.Text = "MAX"

        Label81.Visible = False
        Label82.Visible = False

        ResetCustomButton()

        Prog_320.Stop()
        Prog_737.Start()
        Prog_747.Stop()
        Custom.Stop()
        Return TypeMode
    End Function


    ''' <summary>
    ''' TypeMode 3 has eight switch positions in its table (an extra DIS and AB-4), so all six
    ''' labels are shown and each name shifts one label along.
    ''' </summary>
    Public Function Set747()
        TypeMode = 3
        Label83.Text = "DIS"
        Label52.Text = "AB-1"
        Label79.Text = "AB-2"
        Label80.Text = "AB-3"
        Label81.Text = "AB-4"
        Label82.Text = "MAX"

        Label81.Visible = True
        Label82.Visible = True

        Panel1.Visible = True
        Panel3.Visible = False


        ResetCustomButton()
        Prog_320.Stop()
        Prog_737.Stop()
        Prog_747.Start()
        Custom.Stop()
        Return TypeMode
    End Function


    ''' <summary>
    ''' TypeMode 4 uses Panel3 instead of Panel1, so no position labels are set here.
    ''' </summary>
    Public Function Set320()

        TypeMode = 4

        Panel1.Visible = False
        Panel3.Visible = True

        ResetCustomButton()
        Prog_320.Start()
        Prog_737.Stop()
        Prog_747.Stop()
        Custom.Stop()
        Return TypeMode
    End Function


    ''' <summary>
    ''' The custom types 5 to 8 differ only in TypeMode and the renamed radio button. SetCustomBoxes
    ''' then loads that row into the editors and enables them.
    ''' </summary>
    Public Function SetCustom1() As Object
        TypeMode = 5
        Panel1.Visible = True
        Panel3.Visible = False

        RadioButton5.Text = AcNameCustom(5)

        Label83.Text = "AB-1"
        Label52.Text = "AB-2"
        Label79.Text = "AB-3"
        Label80.Text = "MAX"

        Label81.Visible = False
        Label82.Visible = False

        SetCustomBoxes()

        Prog_320.Stop()
        Prog_737.Stop()
        Prog_747.Stop()
        Custom.Start()
        Return TypeMode
    End Function


    Public Function SetCustom2() As Object
        TypeMode = 6
        Panel1.Visible = True
        Panel3.Visible = False

        RadioButton6.Text = AcNameCustom(6)

        Label83.Text = "AB-1"
        Label52.Text = "AB-2"
        Label79.Text = "AB-3"
        Label80.Text = "MAX"

        Label81.Visible = False
        Label82.Visible = False

        SetCustomBoxes()

        Prog_320.Stop()
        Prog_737.Stop()
        Prog_747.Stop()
        Custom.Start()
        Return TypeMode
    End Function


    Public Function SetCustom3() As Object
        TypeMode = 7
        Panel1.Visible = True
        Panel3.Visible = False

        RadioButton7.Text = AcNameCustom(7)

        Label83.Text = "AB-1"
        Label52.Text = "AB-2"
        Label79.Text = "AB-3"
        Label80.Text = "MAX"

        Label81.Visible = False
        Label82.Visible = False

        SetCustomBoxes()

        Prog_320.Stop()
        Prog_737.Stop()
        Prog_747.Stop()
        Custom.Start()
        Return TypeMode
    End Function


    Public Function SetCustom4() As Object
        TypeMode = 8
        Panel1.Visible = True
        Panel3.Visible = False

        RadioButton8.Text = AcNameCustom(8)

        Label83.Text = "AB-1"
        Label52.Text = "AB-2"
        Label79.Text = "AB-3"
        Label80.Text = "MAX"

        Label81.Visible = False
        Label82.Visible = False

        SetCustomBoxes()

        Prog_320.Stop()
        Prog_737.Stop()
        Prog_747.Stop()
        Custom.Start()
        Return TypeMode
    End Function

    ''' <summary>
    ''' Loads the current custom row into the editors. Setting TextBox8.Text fires
    ''' TextBox8_TextChanged, which writes the name back to AcNameCustom(TypeMode), so TypeMode must
    ''' be set first.
    ''' </summary>
    Sub SetCustomBoxes()
        RadioButton5.Text = AcNameCustom(5)
        RadioButton6.Text = AcNameCustom(6)
        RadioButton7.Text = AcNameCustom(7)
        RadioButton8.Text = AcNameCustom(8)
        TextBox8.Text = AcNameCustom(TypeMode)
        ' Table values are tenths: 72 is formatted as "72.00", read back as 72 and shown as 7.2.
        ' Column 1 has no display because it is the OFF position in the default rows.
        Label14.Text = CStr(CDbl(FeetperSecond(TypeMode, 0).ToString("f2")) / 10)
        Label18.Text = CStr(CDbl(FeetperSecond(TypeMode, 2).ToString("f2")) / 10)
        Label19.Text = CStr(CDbl(FeetperSecond(TypeMode, 3).ToString("f2")) / 10)
        Label20.Text = CStr(CDbl(FeetperSecond(TypeMode, 4).ToString("f2")) / 10)
        Label21.Text = CStr(CDbl(FeetperSecond(TypeMode, 5).ToString("f2")) / 10)
        ' Assigning ScrollBar.Value outside Minimum..Maximum throws ArgumentOutOfRangeException,
        ' so the table values, ToeBase, PressA and PressB must fit the designer ranges.
        HScrollBar1.Value = FeetperSecond(TypeMode, 0)
        HScrollBar2.Value = FeetperSecond(TypeMode, 2)
        HScrollBar3.Value = FeetperSecond(TypeMode, 3)
        HScrollBar4.Value = FeetperSecond(TypeMode, 4)
        HScrollBar5.Value = FeetperSecond(TypeMode, 5)
        VScrollBar1.Value = ToeBase
        HScrollBar6.Value = PressA
        HScrollBar7.Value = PressB
        HScrollBar1.Enabled = True
        HScrollBar2.Enabled = True
        HScrollBar3.Enabled = True
        HScrollBar4.Enabled = True
        HScrollBar5.Enabled = True
        TextBox8.Enabled = True
        Button1.Enabled = True
    End Sub


    ''' <summary>
    ''' Reverse of SetCustomBoxes for the fixed types: dashes in the labels, editors disabled and
    ''' the distance calculator hidden. The TextBox8 assignment still fires TextBox8_TextChanged,
    ''' which stores the same name again and renames a custom button only if one is checked.
    ''' </summary>
    Sub ResetCustomButton()
        TextBox8.Text = AcNameCustom(TypeMode)
        Label14.Text = "  - - -"
        Label18.Text = "  - - -"
        Label19.Text = "  - - -"
        Label20.Text = "  - - -"
        Label21.Text = "  - - -"
        VScrollBar1.Value = ToeBase

        HScrollBar1.Enabled = False
        HScrollBar2.Enabled = False
        HScrollBar3.Enabled = False
        HScrollBar4.Enabled = False
        HScrollBar5.Enabled = False
        TextBox8.Enabled = False
        Button1.Enabled = False
        Button1.ForeColor = Color.Black
        Panel2.Visible = False
    End Sub
#End Region

    ''' <summary>
    ''' Each tick appends to Log.txt (the True argument of StreamWriter) while any braking mode is
    ''' active. Path is joined by plain concatenation, so it must end with a separator.
    ''' </summary>
    Private Sub Log_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Log.Tick
        ' Debug Prgm Write to a textfile

        If ABActive = True Or rtoSet = True Or ManBrake = True Then
            Using sw As StreamWriter = New StreamWriter(Path & "Log.txt", True)
                ' The distance entry is written once; wroteRealDistance blocks repeats until it is
                ' cleared.
                If landedOk = True And wroteRealDistance = False Then

                    sw.WriteLine(">>Distance" & My.Computer.Clock.LocalTime.ToString)
                    sw.WriteLine(FeetperSecond(TypeMode, AutoBrakeSwitch))
                    wroteRealDistance = True
                End If
                ' The three blocks are independent, so one tick can write several entries, each a
                ' timestamped header followed by the left and right pressure.
                If landed = True Then
                    sw.WriteLine(">>AB- " & My.Computer.Clock.LocalTime.ToString)
                    sw.WriteLine(brakePressL)
                    sw.WriteLine(brakePressR)

                End If
                If rtoSet = True Then
                    sw.WriteLine(">>RTO- " & My.Computer.Clock.LocalTime.ToString)
                    sw.WriteLine(brakePressL)
                    sw.WriteLine(brakePressR)

                End If
                If ManBrake = True Then
                    sw.WriteLine(">>MAN- " & My.Computer.Clock.LocalTime.ToString)
                    sw.WriteLine(brakePressL)
                    sw.WriteLine(brakePressR)
                End If
                sw.Close()
            End Using
        End If
    End Sub

#Region "Weight and Speed Adjust to the braking"
    Public Function WeightFactor() As Single
        Dim factor As Single

        Return factor
    End Function

    ''' <summary>
    ''' Returns 1 below 81, then 1 + (groundSpeed - 80) / 500, so 130 gives 1.1. The first branch
    ''' sets the function-name variable, which is returned at End Function.
    ''' </summary>
    Function Speedcorrection() As Single
        If groundSpeed < 81 Then
            Speedcorrection = 1

        Else
            Speedcorrection = CSng(1 + ((groundSpeed - 80) / 500))
            Return Speedcorrection
        End If
    End Function

#End Region

    ''' <summary>
    ''' Flips blinker on each tick, so one on-off cycle lasts two timer intervals.
    ''' </summary>
    Private Sub Blink_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Blink.Tick
        ' Blink the button
        blinker = Not blinker
    End Sub

    ''' <summary>
    ''' Shared by both boxes so that either change reapplies the same rules. CheckBox4 checked
    ''' (toe-brake mode in BrakepressureMan) disables the analog pedals and enables the ToeBase
    ''' scrollbar. The PressA and PressB scrollbars and their labels are live only when CheckBox3 is
    ''' also unchecked, the one case where fixed pressures are used.
    ''' </summary>
    Private Sub CheckBox3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox3.CheckedChanged, CheckBox4.CheckedChanged
        CheckBox3.Enabled = CheckBox4.Checked
        FsPedals.Enabled = Not CheckBox4.Checked
        VScrollBar1.Enabled = CheckBox4.Checked
        Label16.Visible = (Not CheckBox3.Checked) And CheckBox4.Checked
        Label17.Visible = (Not CheckBox3.Checked) And CheckBox4.Checked
        Label22.Visible = CheckBox4.Checked
        HScrollBar6.Enabled = (Not CheckBox3.Checked) And CheckBox4.Checked
        HScrollBar7.Enabled = (Not CheckBox3.Checked) And CheckBox4.Checked

    End Sub

    ''' <summary>
    ''' PressA takes effect on the next BrakepressureMan or BrakepressureAbMan call; the label shows
    ''' the raw value.
    ''' </summary>
    Private Sub HScrollBar6_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles HScrollBar6.Scroll
            Label16.Text = HScrollBar6.Value.ToString
            PressA = HScrollBar6.Value
    End Sub

    Private Sub HScrollBar7_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles HScrollBar7.Scroll
        Label17.Text = HScrollBar7.Value.ToString
        PressB = HScrollBar7.Value
    End Sub


    ''' <summary>
    ''' Stores the edited name in the current row and renames only the checked custom button. For
    ''' TypeMode 1 to 4 the editor is disabled, but assignments made in code still reach this
    ''' handler.
    ''' </summary>
    Private Sub TextBox8_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox8.TextChanged
        AcNameCustom(TypeMode) = TextBox8.Text

        If RadioButton5.Checked Then
            RadioButton5.Text = TextBox8.Text
        End If

        If RadioButton6.Checked Then
            RadioButton6.Text = TextBox8.Text
        End If

        If RadioButton7.Checked Then
            RadioButton7.Text = TextBox8.Text
        End If

        If RadioButton8.Checked Then
            RadioButton8.Text = TextBox8.Text
        End If
    End Sub

    ''' <summary>
    ''' Each of the five scrollbars edits one column of the current row in tenths, so 45 is shown as
    ''' 4.50; column 1 has no editor.
    ''' </summary>
    Private Sub HScrollBar1_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles HScrollBar1.Scroll
        Label14.Text = (HScrollBar1.Value / 10).ToString("f2")
        FeetperSecond(TypeMode, 0) = HScrollBar1.Value
    End Sub

    Private Sub HScrollBar2_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles HScrollBar2.Scroll
        Label18.Text = (HScrollBar2.Value / 10).ToString("f2")
        FeetperSecond(TypeMode, 2) = HScrollBar2.Value
    End Sub

    Private Sub HScrollBar3_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles HScrollBar3.Scroll
        Label19.Text = (HScrollBar3.Value / 10).ToString("f2")
        FeetperSecond(TypeMode, 3) = HScrollBar3.Value
    End Sub

    Private Sub HScrollBar4_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles HScrollBar4.Scroll
        Label20.Text = (HScrollBar4.Value / 10).ToString("f2")
        FeetperSecond(TypeMode, 4) = HScrollBar4.Value
    End Sub

    Private Sub HScrollBar5_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles HScrollBar5.Scroll
        Label21.Text = (HScrollBar5.Value / 10).ToString("f2")
        FeetperSecond(TypeMode, 5) = HScrollBar5.Value
    End Sub
#Region "Brake distance calculator"
    ''' <summary>
    ''' Toggles the calculator panel. When it is shown, CalcTimer hides it again after one interval
    ''' unless typing restarts the timer.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Panel2.Visible = Not Panel2.Visible
        Panel2.BringToFront()
        If Panel2.Visible Then CalcTimer.Start()
    End Sub

    Private Sub CalcTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CalcTimer.Tick
        Panel2.Visible = False
        CalcTimer.Stop()
    End Sub

    ''' <summary>
    ''' Stopping distance d = v^2 / (2a) with v the landing speed in ft/s (1 kt = 1.68781 ft/s), in
    ''' feet with RadioButton9, else in metres. The speed follows the rule of ErrorMsg5.
    ''' </summary>
    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged, TextBox2.TextChanged, RadioButton9.CheckedChanged
        Dim landingSpeed As Integer
        Dim deceleration As Double
        ' Stop then Start restarts the countdown, so the panel stays open while the inputs change.
        CalcTimer.Stop()
        CalcTimer.Start()
        ' Invalid or out-of-range input shows dashes. The speed must parse as an integer from 21
        ' to 259 and the deceleration as a positive number, which also keeps the division below
        ' from dividing by zero.
        If Not Integer.TryParse(TextBox1.Text, landingSpeed) OrElse landingSpeed <= 20 OrElse landingSpeed >= 260 OrElse _
            Not Double.TryParse(TextBox2.Text, deceleration) OrElse deceleration <= 0 Then
            Label43.Text = "  - - -"
            Exit Sub
        End If
        ' Example: 140 and 6 give (140 * 1.68781)^2 / 12 ≈ 55835 / 12 ≈ 4653 feet, or about 1418
        ' metres after the 0.3048 conversion; CInt rounds to the nearest integer.
        Dim distance As Double = (landingSpeed * 1.68781) ^ 2 / (2 * deceleration)
        If Not RadioButton9.Checked Then distance = distance * 0.3048
        Label43.Text = CInt(distance).ToString
    End Sub
#End Region

#Region "Startup AB Settings"
    ''' <summary>
    ''' Applies the stored settings to the controls at startup. The pedal-mode part repeats the
    ''' rules of CheckBox3_CheckedChanged but leaves FsPedals untouched.
    ''' </summary>
    Sub Settings()

        Location = New Point(100, 100)
        If CheckBox8.Checked = True Then
            Narrow_Bar.Start()
        End If

        ' The panel choice follows RadioButton4, as in Set320.
        Panel1.Visible = Not RadioButton4.Checked
        Panel3.Visible = RadioButton4.Checked

        ' ToeBase is stored in tenths, so 60 shows as 6.00.
        Label22.Text = (ToeBase / 10).ToString("f2")
        Label16.Text = PressA.ToString
        Label17.Text = PressB.ToString

        HScrollBar6.Value = PressA
        HScrollBar7.Value = PressB
        ' RadioButton3 and RadioButton4 are disabled only when CheckBox13 is checked and CheckBox6
        ' is not.
        RadioButton3.Enabled = Not (Not CheckBox6.Checked And CheckBox13.Checked)
        RadioButton4.Enabled = Not (Not CheckBox6.Checked And CheckBox13.Checked)
        RadioButton5.Text = AcNameCustom(5)
        RadioButton6.Text = AcNameCustom(6)
        RadioButton7.Text = AcNameCustom(7)
        RadioButton8.Text = AcNameCustom(8)

        CheckBox3.Enabled = CheckBox4.Checked

        VScrollBar1.Enabled = CheckBox4.Checked
        Label16.Visible = (Not CheckBox3.Checked) And CheckBox4.Checked
        Label17.Visible = (Not CheckBox3.Checked) And CheckBox4.Checked
        Label22.Visible = CheckBox4.Checked
        HScrollBar6.Enabled = (Not CheckBox3.Checked) And CheckBox4.Checked
        HScrollBar7.Enabled = (Not CheckBox3.Checked) And CheckBox4.Checked

    End Sub

    ''' <summary>
    ''' Fills the tables that every aircraft program reads. Rows are the types (0 and 1 the 737, 2
    ''' the 777, 3 the 747, 4 the A320, 5 to 8 the custom types), columns the switch positions.
    ''' Decelerations are in tenths of ft/s2; sloped(n) is the runway factor, 10 being neutral.
    ''' </summary>
    Sub AbValues()
        ' Position names, decelerations in tenths and base pressures for each family; the three
        ' arrays of one family have equal lengths, which the copy loop below relies on.
        Dim boeingPos() As String = {"RTO", "OFF", "AB-1", "AB-2", "AB-3", "MAX"}
        Dim b747Pos() As String = {"RTO", "OFF", "DIS", "AB-1", "AB-2", "AB-3", "AB-4", "MAX"}
        Dim a320Pos() As String = {"OFF", "LO", "MED", "MAX"}
        Dim fps737() As Byte = {140, 0, 40, 50, 72, 140}
        Dim fps777() As Byte = {140, 0, 40, 60, 75, 110}
        Dim fps747() As Byte = {140, 0, 0, 40, 50, 60, 75, 110}
        Dim fps320() As Byte = {0, 56, 98, 140}
        Dim boeingPress() As Short = {150, 60, 40, 60, 80, 150}
        Dim b747Press() As Short = {150, 60, 0, 40, 55, 70, 85, 150}
        Dim a320Press() As Short = {60, 40, 70, 150}

        Dim fsNames() As String = {"???", "FS-98", "FS-2000", "CFS-2", "CFS-1", "FLY", "FS-2002", "FS-2004", "FS-X", "ESP"}
        fsNames.CopyTo(Version, 0)
        ' Rows 0 and 1 both hold the first name, and TypeMode values 1 to 8 index the rest.
        Dim acNames() As String = {"Boeing 737", "Boeing 737", "Boeing 777", "Boeing 747", "Airbus A320", "Custom 1", "Custom 2", "Custom 3", "Custom 4"}
        acNames.CopyTo(AcNameCustom, 0)

        ' Every row starts with the first family. Row 2 swaps only the decelerations, and rows 3
        ' and 4 swap all three tables. The inner loop writes as many columns as the family has (6,
        ' 8 or 4) and leaves the rest of each row at its previous value.
        For t As Byte = 0 To 8
            Dim pos() As String = boeingPos
            Dim fps() As Byte = fps737
            Dim press() As Short = boeingPress
            Select Case t
                Case 2
                    fps = fps777
                Case 3
                    pos = b747Pos : fps = fps747 : press = b747Press
                Case 4
                    pos = a320Pos : fps = fps320 : press = a320Press
            End Select
            For p As Byte = 0 To pos.Length - 1
                SwitchPos(t, p) = pos(p)
                FeetperSecond(t, p) = fps(p)
                BasePress(t, p) = press(p)
            Next
        Next
        ' Rows 0 to 4 get their own values, and the custom rows 5 to 8 share 80.
        RtoSpeed(0) = 90 : RtoSpeed(1) = 90 : RtoSpeed(2) = 85 : RtoSpeed(3) = 85 : RtoSpeed(4) = 72
        For t As Byte = 5 To 8
            RtoSpeed(t) = 80
        Next

        ' The same trim bounds for all eight entries; BrakepressureAB reads them at
        ' AutobrakePosition + 4.
        For p As Byte = 0 To 7
            MaxPress(p) = 50
            MinPress(p) = -30
        Next

        ' sloped(0) is a fixed 1. Indexes 1 to 21 rise by 0.02 per step around 10, so 1 gives
        ' 0.82, 10 gives 1.00 and 21 gives 1.22.
        sloped(0) = 1
        For n As Byte = 1 To 21
            sloped(n) = 1 + (n - 10) * 0.02
        Next
    End Sub

    ''' <summary>
    ''' Sizes of the compact view: the switch panel shown (Panel3 for the A320, else Panel1) plus 2,
    ''' and that plus the frame of the tool window for the movable view.
    ''' </summary>
    Sub PanelSize()
        Dim shown As Panel = If(RadioButton4.Checked, Panel3, Panel1)
        sizeXS = shown.Width + 2
        sizeYS = shown.Height + 2
        ' Size minus ClientSize is the window frame. Example: a 200-wide panel with a 16-wide
        ' frame gives sizeXS 202 and sizeXB 218.
        sizeXB = sizeXS + Size.Width - ClientSize.Width
        sizeYB = sizeYS + Size.Height - ClientSize.Height
    End Sub
#End Region
End Class
