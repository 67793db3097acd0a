' Drives the form's secondary interactions: a step-by-step FSUIPC assignment guide shown in a tab
' control, German/English switching of control texts, the autobrake switch inputs, closing and
' tray actions, and a few timers. Each guide button writes one step's instructions into its tab's
' label. It chooses German or English from CheckBox1 every time it is clicked. While the guide is
' open, the Config_FSUIPC timer mirrors the brake inputs and switch position by reading class
' fields such as brakeAxisUsage, leftPedalValue, Brake1In and AutoBrakeSwitch. The switch labels
' write AutoBrakeSwitch directly unless CheckBox13 is checked. Closing happens in two stages: the
' click handler saves settings and shows a notice, and a later CloseProg tick closes the FSUIPC
' connection, writes the log and ends the process.
Imports System.IO
Imports System.Math
Imports FSUIPC

Partial Friend Class Form1
    Inherits System.Windows.Forms.Form

#Region " Variables "

#End Region

#Region " Controls "


#End Region

#Region " FSUIPC Setup  "

    ''' <summary>
    ''' Step 3 of the joystick-button guide writes into Label71 how to bind the button press to
    ''' 'Offset Byte Setbits' at 0x6DB0 with parameter 2. CheckBox1 checked selects German,
    ''' otherwise English. The check is read on each click, and switching language resets Label71 to
    ''' its intro prompt through German or English, so the user restarts from the prompt rather than
    ''' seeing a stale step.
    ''' </summary>
    Private Sub Button15_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles Button15.Click

        If CheckBox1.Checked = True Then
            Label71.Text = "Step 3" & vbNewLine & _
                            "Jetzt unter 'Control sent when button pressed' nach 'Offset Byte Setbits' suchen." & vbNewLine & _
                            "Nummer 2" & vbNewLine & vbNewLine & _
                            "In das Offset Feld 'x6DB0' eingeben" & vbNewLine & _
                            "In das Parameter Feld '2' eingeben." & vbNewLine & _
                            "Nummer 3 + 4"
        Else
            Label71.Text = "Step 3" & vbNewLine & _
                            "Now search under 'Control sent when button pressed' for 'Offset Byte Setbits'." & vbNewLine & _
                            "Number 2" & vbNewLine & vbNewLine & _
                            "Type in Offset box 'x6DB0'" & vbNewLine & _
                            "Type in Parameter box '2'." & vbNewLine & _
                            "Number 3 + 4"
        End If
    End Sub

    ''' <summary>
    ''' Step 4 has the release clear the same value with 'Offset Byte Clrbits', parameter 2. Paired
    ''' with the set on press, this means the value is present at 0x6DB0 only while the button is
    ''' held. The repeat-while-in-range option is also selected here.
    ''' </summary>
    Private Sub Button14_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles Button14.Click

        If CheckBox1.Checked = True Then
            Label71.Text = "Step 4" & vbNewLine & _
                            "Jetzt 'Control to repeat whilst in range' markieren." & vbNewLine & _
                            "Number 5" & vbNewLine & vbNewLine & _
                            "Dann 'Control sent when button released' markieren und nach 'Offset Byte Clrbits' suchen." & vbNewLine & _
                            "Nummer 6" & vbNewLine & vbNewLine & _
                            "In das Offset Feld 'x6DB0' eigeben" & vbNewLine & _
                            "In das Parameter Feld '2' eingeben." & vbNewLine & _
                            "Nummer 7 + 8"
        Else
            Label71.Text = "Step 4" & vbNewLine & _
                            "Then select 'Control to repeat whilst in range'" & vbNewLine & _
                            "Number 5" & vbNewLine & vbNewLine & _
                            "Now select 'Control sent when button released' and search for 'Offset Byte Clrbits'." & vbNewLine & _
                            "Number 6" & vbNewLine & vbNewLine & _
                            "Type in Offset box 'x6DB0'" & vbNewLine & _
                            "Type in Parameter box '2'." & vbNewLine & _
                            "Number 7 + 8"
        End If
    End Sub

    ''' <summary>
    ''' The final joystick step asks the user to confirm, then delete the simulator's own brake
    ''' binding for that button in its controls menu.
    ''' </summary>
    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles Button13.Click

        If CheckBox1.Checked = True Then
            Label71.Text = "Step 5" & vbNewLine & _
                            "Einstellung prüfen und 'OK' drücken." & vbNewLine & vbNewLine & _
                            "Nun muß die Joystick Tasten definition im FS - Steuerungs Menu gelöscht werden." & vbNewLine & _
                            "Seite 'Steuerun/Zuordnung' wählen und 'Bremsen betätigen/lösen' löschen."
        Else
            Label71.Text = "Step 5" & vbNewLine & _
                            "Check the correct settings and press 'OK'" & vbNewLine & vbNewLine & _
                            "Now you have to delete the Joystick Button definition for Brakes in FS - Controls." & vbNewLine & _
                            "Select 'Buttons/Keys' page and search for 'Brakes apply/release' and delete this definition."
        End If
    End Sub

    ''' <summary>
    ''' The keyboard-key guide uses Label73 for all five of its steps, the same way the joystick
    ''' guide uses Label71. Step 1 tells the user to press 'Set' and then the chosen brake key.
    ''' </summary>
    Private Sub Button22_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles Button22.Click

        If CheckBox1.Checked = True Then
            Label73.Text = "Step 1" & vbNewLine & _
                            "Den 'Set' Button drücken und dann die entsprechende Taste zum Bremsen." & _
                            " Jetzt sollte die gewählte oben erscheinen." & vbNewLine & _
                            "Nummer 1"
        Else
            Label73.Text = "Step 1" & vbNewLine & _
                            "Press the 'Set' Button and then the Key for brake," & _
                            " you should now see that a Key is selected above." & vbNewLine & _
                            "Number 1"
        End If
    End Sub

    ''' <summary>
    ''' Step 2 binds the key press to 'Offset Byte Setbits' at 0x6DB0 with parameter 1, not the 2
    ''' used for the joystick button. This way the key and the button set and clear different bits
    ''' of the same byte.
    ''' </summary>
    Private Sub Button21_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles Button21.Click

        If CheckBox1.Checked = True Then
            Label73.Text = "Step 2" & vbNewLine & _
                            "Unter 'Control sent when keys pressed' nach 'Offset Byte Setbits' suchen." & vbNewLine & _
                            "Nummer 2" & vbNewLine & vbNewLine & _
                            "In das Offset Feld 'x6DB0' eingeben." & vbNewLine & _
                            "In das Parameter Feld '1' eingeben." & vbNewLine & _
                            "Nummer 3 + 4"
        Else
            Label73.Text = "Step 2" & vbNewLine & _
                            "Now search under 'Control sent when keys pressed' for 'Offset Byte Setbits'." & vbNewLine & _
                            "Number 2" & vbNewLine & vbNewLine & _
                            "Type in Offset box 'x6DB0'" & vbNewLine & _
                            "Type in Parameter box '1'." & vbNewLine & _
                            "Number 3 + 4"
        End If
    End Sub

    ''' <summary>
    ''' Step 3 clears parameter 1 on key release, mirroring the button guide, so the key's bit is
    ''' set only while the key is down.
    ''' </summary>
    Private Sub Button20_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles Button20.Click

        If CheckBox1.Checked = True Then
            Label73.Text = "Step 3" & vbNewLine & _
                            "Nun 'Control sent when main key released' markieren und nach 'Offset Byte Clrbits' suchen." & vbNewLine & _
                            "Nummer 5" & vbNewLine & vbNewLine & _
                            "In das Offset Feld 'x6DB0' eingeben." & vbNewLine & _
                            "In das Parameter Feld '1' eingeben." & vbNewLine & _
                            "Nummer 6 + 7"
        Else
            Label73.Text = "Step 3" & vbNewLine & _
                            "Now select 'Control sent when main key released' and search for 'Offset Byte Clrbits'." & vbNewLine & _
                            "Number 5" & vbNewLine & vbNewLine & _
                            "Type in Offset box 'x6DB0'" & vbNewLine & _
                            "Type in Parameter box '1'." & vbNewLine & _
                            "Number 6 + 7"
        End If
    End Sub

    ''' <summary>
    ''' Step 4 is a reminder to press 'Confirm'. The German text adds that the definition is
    ''' otherwise not stored.
    ''' </summary>
    Private Sub Button19_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles Button19.Click

        If CheckBox1.Checked = True Then
            Label73.Text = "Step 4" & vbNewLine & _
                            "Unbedingt mit 'Confirm' bestätigen, da die Definition" & _
                            " sonst NICHT übernommen wird !"
        Else
            Label73.Text = "Step 4" & vbNewLine & _
                            "Don't forget to press 'Confirm' !"
        End If
    End Sub

    ''' <summary>
    ''' The final key step asks the user to confirm, then delete the simulator's own brake key
    ''' binding.
    ''' </summary>
    Private Sub Button18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles Button18.Click

        If CheckBox1.Checked = True Then
            Label73.Text = "Step 5" & vbNewLine & _
                            "Einstellung prüfen und 'OK' drücken." & vbNewLine & vbNewLine & _
                            "Nun muß die Tasten-Definition im FS - Steuerungs Menu gelöscht werden." & vbNewLine & _
                            "Seite 'Steuerun/Zuordnung' wählen und 'Bremsen betätigen/lösen' löschen."
        Else
            Label73.Text = "Step 5" & vbNewLine & _
                            "Check the correct settings and press 'OK'" & vbNewLine & vbNewLine & _
                            "Now you have to delete the Key definition for Brakes in FS - Controls." & vbNewLine & _
                            "Select 'Buttons/Keys' page and search for 'Brakes apply/release' and delete this definition."
        End If
    End Sub

    ''' <summary>
    ''' The autobrake switch guide uses Label75 for its four steps. Step 1 tells the user to pick
    ''' the key for one switch position.
    ''' </summary>
    Private Sub Button27_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles Button27.Click

        If CheckBox1.Checked = True Then
            Label75.Text = "Step 1" & vbNewLine & _
                            "Den 'Set' Button drücken und dann die entsprechende Taste für" & _
                            " die Autobrake-Schalter Position." & _
                            " Jetzt sollte die gewählte oben erscheinen." & vbNewLine & _
                            "Nummer 1"
        Else
            Label75.Text = "Step 1" & vbNewLine & _
                            "Press the 'Set' Button and then the Key for the Autobrake switch position," & _
                            " you should now see that a Key is selected above." & vbNewLine & _
                            "Number 1"
        End If
    End Sub

    ''' <summary>
    ''' Step 2 uses 'Offset Byte Set', which writes a whole byte value rather than setting bits, at
    ''' 0x6DB1. Each key therefore stores its position number outright, starting with parameter 0.
    ''' </summary>
    Private Sub Button26_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles Button26.Click

        If CheckBox1.Checked = True Then
            Label75.Text = "Step 2" & vbNewLine & _
                            "Unter 'Control sent when keys pressed' nach" & vbNewLine & _
                            "'Offset Byte Set' suchen." & vbNewLine & _
                            "Nummer 2" & vbNewLine & vbNewLine & _
                            "In das Offset Feld 'x6DB1' eingeben" & vbNewLine & _
                            "In das Parameter Feld '0' eingeben." & vbNewLine & _
                            "Nummer 3 + 4"
        Else
            Label75.Text = "Step 2" & vbNewLine & _
                            "Now search under 'Control sent when keys pressed' for" & vbNewLine & _
                            "'Offset Byte Set'." & vbNewLine & _
                            "Number 2" & vbNewLine & vbNewLine & _
                            "Type in Offset box 'x6DB1'" & vbNewLine & _
                            "Type in Parameter box '0'." & vbNewLine & _
                            "Number 3 + 4"
        End If
    End Sub

    ''' <summary>
    ''' Step 3 only reminds the user to confirm. The English text also asks them to check the
    ''' settings.
    ''' </summary>
    Private Sub Button25_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles Button25.Click

        If CheckBox1.Checked = True Then
            Label75.Text = "Step 3" & vbNewLine & _
                            "Unbedingt mit 'Confirm' bestätigen, da die Definition sonst NICHT übernommen wird !"
        Else
            Label75.Text = "Step 3" & vbNewLine & _
                            "Check the correct settings." & vbNewLine & _
                            "Don't forget to press 'Confirm' !"
        End If
    End Sub

    ''' <summary>
    ''' Step 4 lists the parameter for each position: 0 to 5 for the 6-position switch (RTO 0 up to
    ''' MAX 5), 0 to 7 for the 8-position switch, and 1 to 3 for the 3-position switch. These ranges
    ''' match the values the switch labels further down write into AutoBrakeSwitch, so a key-set
    ''' value and a clicked value mean the same position.
    ''' </summary>
    Private Sub Button24_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles Button24.Click

        If CheckBox1.Checked = True Then
            Label75.Text = "Step 4" & vbNewLine & _
                            "Die Steps 1 - 3 müssen nun für jede zu definierende Taste wiederholt werden" & _
                            ", aber mit steigender Mummer für das 'Parameter' Feld." & vbNewLine & vbNewLine & _
                            "6-Positionen" & vbNewLine & _
                            "RTO = 0" & vbNewLine & _
                            "OFF = 1" & vbNewLine & _
                            "Autobrake-1 = 2" & vbNewLine & _
                            "Autobrake-2 = 3" & vbNewLine & _
                            "Autobrake-3 = 4" & vbNewLine & _
                            "Autobrake-MAX = 5" & vbNewLine & vbNewLine & _
                            "8-Positionen / Parameter 0 - 7" & vbNewLine & vbNewLine & _
                          "Airbus A320 / Parameter 1 - 3" & vbNewLine & vbNewLine & _
                            "Die korrekten Eingaben prüfen und 'OK' drücken." & vbNewLine & vbNewLine & _
                            "Die Tasten für die Systeme Boeing/Airbus/Eigen entsprechen dann ihren Werten."
        Else
            Label75.Text = "Step 4" & vbNewLine & _
                             "You have to do the Steps 1 - 3 for each key" & _
                             ", but the 'Parameter' increases for each key." & vbNewLine & vbNewLine & _
                             "6-Position" & vbNewLine & _
                             "RTO = 0" & vbNewLine & _
                             "OFF = 1" & vbNewLine & _
                             "Autobrake-1 = 2" & vbNewLine & _
                             "Autobrake-2 = 3" & vbNewLine & _
                             "Autobrake-3 = 4" & vbNewLine & _
                             "Autobrake-MAX = 5" & vbNewLine & vbNewLine & _
                             "8-Position / Parameter 0 - 7" & vbNewLine & vbNewLine & _
                            "Airbus A320 / Parameter 1 - 3" & vbNewLine & vbNewLine & _
                             "Check the correct settings and press 'OK'" & vbNewLine & vbNewLine & _
                             "It is NOT needed to set up keys for each system because the Offset is the same."
        End If

    End Sub

    Private Sub Button23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        TabPage6.Select()

    End Sub

    ''' <summary>
    ''' Opens the guide on its first page, brings it in front of the other controls, and starts
    ''' Config_FSUIPC so the live readouts on that page begin updating. Button2 reverses both of
    ''' these actions.
    ''' </summary>
    Private Sub FSUIPC_Setup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles FSUIPC_Setup.Click
        TabControl1.SelectedIndex = 0
        TabControl1.Visible = True
        TabControl1.BringToFront()
        Config_FSUIPC.Start()
    End Sub

    ''' <summary>
    ''' Hides the guide and stops Config_FSUIPC, so the readout work does not keep running while
    ''' nothing shows it.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles Button2.Click
        TabControl1.Visible = False
        Config_FSUIPC.Stop()
    End Sub

    ''' <summary>
    ''' Shows live what the setup assigns: the pedal axes (or the brake key bits, full or empty) and
    ''' the autobrake switch position.
    ''' </summary>
    Private Sub Config_FSUIPC_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles Config_FSUIPC.Tick
        ' brakeAxisUsage is set by the FsPedals box. With axes in use, each pedal reading is
        ' clamped into 0–205 before it goes into a bar, so a reading of 230 shows as 205 and −4
        ' shows as 0.
        If brakeAxisUsage Then
            ProgressBar7.Value = Math.Min(Math.Max(CInt(leftPedalValue), 0), 205)
            ProgressBar8.Value = Math.Min(Math.Max(CInt(rightPedalValue), 0), 205)
        Else
            ' Without axes, the key bits are booleans, so each bar shows either full (205) or
            ' empty (0) and nothing in between.
            ProgressBar7.Value = If(Brake1In, 205, 0)
            ProgressBar8.Value = If(Brake2In, 205, 0)
        End If
        ' The numeric labels copy the bar values after clamping, so they never show a number
        ' outside 0–205.
        Label55.Text = ProgressBar7.Value.ToString
        Label56.Text = ProgressBar8.Value.ToString
        ' The switch text comes from SwitchPos for the current TypeMode and AutoBrakeSwitch. It
        ' therefore follows any change to AutoBrakeSwitch, including the hover and click handlers
        ' below.
        Label62.Text = SwitchPos(TypeMode, AutoBrakeSwitch)
    End Sub

#End Region

#Region " English - Deutsch CheckBox "

    ''' <summary>
    ''' CheckBox1 (language) and CheckBox9 (no tips) share this handler, so a change to either box
    ''' recomputes both tooltip sets. ToolTip1 goes with English and ToolTip2 with German, and
    ''' CheckBox9 switches off whichever set would otherwise be active. For example, German checked
    ''' and CheckBox9 unchecked gives ToolTip2 on and ToolTip1 off. German or English then rewrites
    ''' the captions.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles CheckBox1.CheckedChanged, CheckBox9.CheckedChanged

        If CheckBox1.Checked = True Then
            ToolTip1.Active = False
            ToolTip2.Active = Not CheckBox9.Checked
            German()
        Else
            ToolTip1.Active = Not CheckBox9.Checked
            ToolTip2.Active = False
            English()
        End If

    End Sub

    ''' <summary>
    ''' Overwrites captions, tab titles and the five guide labels with German text. Resetting the
    ''' guide labels to their intro prompt discards any step text that was showing. Tab pages are
    ''' addressed by index, so reordering pages in the designer would move these titles onto other
    ''' pages.
    ''' </summary>
    Sub German()

        GroupBox1.Text = "A/C-Typ Fest / Eigen - 6 Position"
        FsPedals.Text = "FS Pedale werden benutzt"
        CheckBox4.Text = "KEINE Analog Bremspedale"
        CheckBox3.Text = "KEINE Differential Bremse"
        CheckBox5.Text = "KEIN DISARM Sound"
        CheckBox7.Text = "KEIN Rutschiger RWY"
        CheckBox6.Text = "Offset $6DB1 benutzen"
        CheckBox11.Text = "Zur DISARM Position schalten"
        CheckBox9.Text = "Keine Tips anzeigen"
        CheckBox10.Text = "KEIN Hintergrund"
        Button1.Text = "Rechner"

        Label11.Text = "Bremsdruck - Speicher"
        Label32.Text = "Wirksamkeit"
        Label33.Text = "Linke Bremse"
        Label34.Text = "Rechte Bremse"
        Label27.Text = "Autobrake Schalter"
        Label78.Text = "Anwendung wird geschlossen"
        Label44.Text = "Lande-Geschwindigkeit"
        Label46.Text = "Verzögerung in ft/s^2"
        GroupBox4.Text = "Bremsweg"

        TabControl1.TabPages(0).Text = "Check & Ende"
        TabControl1.TabPages(1).Text = "Linkes Pedal"
        TabControl1.TabPages(2).Text = "Rechtes Pedal"
        TabControl1.TabPages(4).Text = "Tastatur Taste"
        TabControl1.TabPages(5).Text = "Autobrake Schalter mit Offset 6DB1"
        Label38.Text = "Linkes Pedal"
        Label42.Text = "Rechtes Pedal"
        Label60.Text = "Autobrake Schalter - Position"
        Label68.Text = "Wenn das FSUIPC Menu geöffnet ist auf 1. Step klicken"
        Label69.Text = "Wenn das FSUIPC Menu geöffnet ist auf 1. Step klicken"
        Label71.Text = "Wenn das FSUIPC Menu geöffnet ist auf 1. Step klicken"
        Label73.Text = "Wenn das FSUIPC Menu geöffnet ist auf 1. Step klicken"
        Label75.Text = "Wenn das FSUIPC Menu geöffnet ist auf 1. Step klicken"

    End Sub

    ''' <summary>
    ''' The English counterpart of German sets the same controls in the same order. A control added
    ''' to one method needs the same line in the other, or it keeps the previous language after a
    ''' switch.
    ''' </summary>
    Sub English()

        GroupBox1.Text = "A/C-Type Fix / Custom - 6 Position"
        FsPedals.Text = "FS Pedals are used"
        CheckBox4.Text = "NO Analog Toe Brakes"
        CheckBox3.Text = "NO Differential Brakes"
        CheckBox5.Text = "NO DISARM Sound"
        CheckBox7.Text = "NO Skidding / Slippery RWY"
        CheckBox6.Text = "Offset $6DB1 use"
        CheckBox11.Text = "Switch to DISARM"
        CheckBox9.Text = "NO Tool Tips"
        CheckBox10.Text = "NO Background"
        Button1.Text = "Calculator"

        Label11.Text = "Brake Accu - Press"
        Label32.Text = "Effectiveness"
        Label33.Text = "Left Brake"
        Label34.Text = "Right Brake"
        Label27.Text = "Autobrake Switch"
        Label78.Text = "Application closing"
        Label44.Text = "Landing Speed"
        Label46.Text = "Deceleration in ft/s^2"
        GroupBox4.Text = "Brake Distance"

        TabControl1.TabPages(0).Text = "Control & Finish"
        TabControl1.TabPages(1).Text = "Left Pedal"
        TabControl1.TabPages(2).Text = "Right Pedal"
        TabControl1.TabPages(4).Text = "Keyboard Key"
        TabControl1.TabPages(5).Text = "Autobrake Switch with Offset 6DB1"
        Label38.Text = "Left Pedal"
        Label42.Text = "Right Pedal"
        Label60.Text = "Autobrake Switch - Position"
        Label68.Text = "If FSUIPC Menu is opened click on 1. Step Button"
        Label69.Text = "If FSUIPC Menu is opened click on 1. Step Button"
        Label71.Text = "If FSUIPC Menu is opened click on 1. Step Button"
        Label73.Text = "If FSUIPC Menu is opened click on 1. Step Button"
        Label75.Text = "If FSUIPC Menu is opened click on 1. Step Button"

    End Sub

#End Region

#Region " No Background CheckBox "
    ''' <summary>
    ''' Switches the listed labels, check boxes, radio buttons and buttons to black text, TextBox8
    ''' to a light background, and the first four progress bars to a gray background. It only sets
    ''' colours; no method shown here sets them back.
    ''' </summary>
    Sub NoBackground()
        GroupBox1.ForeColor = Color.Black
        GroupBox3.ForeColor = Color.Black
        RadioButton1.ForeColor = Color.Black
        RadioButton2.ForeColor = Color.Black
        RadioButton3.ForeColor = Color.Black
        RadioButton4.ForeColor = Color.Black
        RadioButton5.ForeColor = Color.Black
        RadioButton6.ForeColor = Color.Black
        RadioButton7.ForeColor = Color.Black
        RadioButton8.ForeColor = Color.Black
        TextBox8.BackColor = Color.WhiteSmoke
        TextBox8.ForeColor = Color.Black
        Label2.ForeColor = Color.Black
        Label3.ForeColor = Color.Black
        Label6.ForeColor = Color.Black
        Label7.ForeColor = Color.Black
        Label8.ForeColor = Color.Black
        Label11.ForeColor = Color.Black
        Label13.ForeColor = Color.Black
        Label14.ForeColor = Color.Black
        Label18.ForeColor = Color.Black
        Label19.ForeColor = Color.Black
        Label20.ForeColor = Color.Black
        Label21.ForeColor = Color.Black
        Label22.ForeColor = Color.Black
        Label27.ForeColor = Color.Black
        Label32.ForeColor = Color.Black
        Label33.ForeColor = Color.Black
        Label34.ForeColor = Color.Black
        Label40.ForeColor = Color.Black
        Label41.ForeColor = Color.Black
        Label57.ForeColor = Color.Black
        CheckBox1.ForeColor = Color.Black
        CheckBox3.ForeColor = Color.Black
        FsPedals.ForeColor = Color.Black
        CheckBox4.ForeColor = Color.Black
        CheckBox5.ForeColor = Color.Black
        CheckBox6.ForeColor = Color.Black
        CheckBox7.ForeColor = Color.Black
        CheckBox9.ForeColor = Color.Black
        CheckBox11.ForeColor = Color.Black
        CheckBox13.ForeColor = Color.Black
        FSUIPC_Setup.ForeColor = Color.Black

        ProgressBar1.BackColor = Color.DarkGray
        ProgressBar2.BackColor = Color.DarkGray
        ProgressBar3.BackColor = Color.DarkGray
        ProgressBar4.BackColor = Color.DarkGray

    End Sub
#End Region

#Region " View & Close Application "

#Region " Switch Buttons "
    ''' <summary>
    ''' The close button and the tray menu's close item share this handler. CloseProg is started
    ''' first, so the final shutdown runs on its tick after this handler returns, which lets the
    ''' 'closing' notice at its fixed spot be shown. Settings are saved by Set_ini_Writer and the
    ''' tray icon is hidden before the process ends. File.Delete raises no error when MassLog.csi is
    ''' absent.
    ''' </summary>
    Private Sub Button29_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles Button29.Click, SmallClose.Click
        ReCon = True
        CloseProg.Start()
        Button4.Enabled = False
        Label78.Visible = True
        Label78.Location = New Point(170, 177)
        Set_ini_Writer()
        NotifyIcon1.Visible = False
        File.Delete(Path & "MassLog.csi")
        ' Any exception from closing myProcess is caught, and the only effect is the system Hand
        ' sound, so the close sequence continues either way.
        Try
            myProcess.CloseMainWindow()
            myProcess.Close()
        Catch
            My.Computer.Audio.PlaySystemSound(Media.SystemSounds.Hand)
        End Try
    End Sub

    ''' <summary>
    ''' Runs on the first CloseProg tick: closes the FSUIPC connection, appends a session-closed
    ''' line and a separator to Log.txt, beeps and calls CloseApp. Passing True to StreamWriter
    ''' appends to the log and creates it if missing. End then stops the process at once, so no
    ''' later tick runs and the timer never needs stopping.
    ''' </summary>
    Private Sub CloseProg_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles CloseProg.Tick
        FSUIPCConnection.Close()
        Using logWriter As New StreamWriter(Path & "Log.txt", True)
            logWriter.WriteLine(My.Computer.Clock.LocalTime.ToString & " --> Session closed")
            logWriter.WriteLine("-----------------------------------")
            logWriter.Close()
        End Using
        Beep()
        CloseApp()
        End
    End Sub

    ''' <summary>
    ''' Brings the form back from the tray by making it visible, restoring it from minimized and
    ''' giving it focus.
    ''' </summary>
    Private Sub SmallShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles SmallShow.Click
        Visible = True
        WindowState = FormWindowState.Normal
        Activate()
    End Sub

    ''' <summary>
    ''' The Logger box (shown only with a LOGGER line in the ini) switches the brake trace in
    ''' Log.txt; the tray menu's Trace toggles it and carries its check mark.
    ''' </summary>
    Private Sub CheckBox12_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles CheckBox12.CheckedChanged
        ' CheckBox12 holds the real state. The tray item's Click flips the box, and this handler
        ' then sets both Log.Enabled and the menu check mark. Setting SmallTrace.Checked from code
        ' does not raise its Click event, so the two handlers cannot call each other in a loop.
        Log.Enabled = CheckBox12.Checked
        SmallTrace.Checked = CheckBox12.Checked
    End Sub

    Private Sub SmallTrace_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles SmallTrace.Click
        CheckBox12.Checked = Not CheckBox12.Checked
    End Sub

    ''' <summary>
    ''' The A320 panel's compact-view box drives CheckBox8, which the lamps read.
    ''' </summary>
    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles CheckBox2.CheckedChanged
        ' Narrow_Bar starts only when the compact view is switched on, so the saved position is
        ' applied once each time that view is entered, not when it is left.
        CheckBox8.Checked = CheckBox2.Checked
        If CheckBox2.Checked Then Narrow_Bar.Start()
    End Sub

    ''' <summary>
    ''' Moves the compact view to its saved position once; from then on Ctrl+Alt moves are stored.
    ''' </summary>
    Private Sub Narrow_Bar_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles Narrow_Bar.Tick
        ' The timer stops itself inside its own tick, which makes it one-shot: the form is moved
        ' to xPos/yPos a single time and is not pulled back there later.
        Location = New Point(xPos, yPos)
        firstStart = False
        Narrow_Bar.Stop()
    End Sub

#End Region


#End Region

#Region " Autobrake Switches "

#Region " AutobrakeSwitch 8 Pos "

    ''' <summary>
    ''' On the 8-position switch, each label stands for one position value, from 0 on Label1 to 7 on
    ''' Label82. Hovering sets AutoBrakeSwitch and plays the rotary click in the background so the
    ''' UI does not wait for the sound. The sound plays even if the value is already the same. All
    ''' these handlers do nothing while CheckBox13 is checked.
    ''' </summary>
    Private Sub RTO_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) _
      Handles Label1.MouseHover
        If CheckBox13.Checked = True Then Exit Sub
        AutoBrakeSwitch = 0
        My.Computer.Audio.Play(My.Resources.switch_rotary, AudioPlayMode.Background)
    End Sub

    Private Sub AB_OFF_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) _
      Handles Label29.MouseHover
        If CheckBox13.Checked = True Then Exit Sub
        AutoBrakeSwitch = 1
        My.Computer.Audio.Play(My.Resources.switch_rotary, AudioPlayMode.Background)
    End Sub

    Private Sub AB_1_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) _
      Handles Label83.MouseHover
        If CheckBox13.Checked = True Then Exit Sub
        AutoBrakeSwitch = 2
        My.Computer.Audio.Play(My.Resources.switch_rotary, AudioPlayMode.Background)
    End Sub

    Private Sub AB_2_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) _
      Handles Label52.MouseHover
        If CheckBox13.Checked = True Then Exit Sub
        AutoBrakeSwitch = 3
        My.Computer.Audio.Play(My.Resources.switch_rotary, AudioPlayMode.Background)
    End Sub

    Private Sub AB_3_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) _
      Handles Label79.MouseHover
        If CheckBox13.Checked = True Then Exit Sub
        AutoBrakeSwitch = 4
        My.Computer.Audio.Play(My.Resources.switch_rotary, AudioPlayMode.Background)
    End Sub

    Private Sub AB_4_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) _
      Handles Label80.MouseHover
        If CheckBox13.Checked = True Then Exit Sub
        AutoBrakeSwitch = 5
        My.Computer.Audio.Play(My.Resources.switch_rotary, AudioPlayMode.Background)
    End Sub

    Private Sub AB_5_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) _
      Handles Label81.MouseHover
        If CheckBox13.Checked = True Then Exit Sub
        AutoBrakeSwitch = 6
        My.Computer.Audio.Play(My.Resources.switch_rotary, AudioPlayMode.Background)
    End Sub

    Private Sub AB_6_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) _
      Handles Label82.MouseHover
        If CheckBox13.Checked = True Then Exit Sub
        AutoBrakeSwitch = 7
        My.Computer.Audio.Play(My.Resources.switch_rotary, AudioPlayMode.Background)
    End Sub

#End Region

#Region " AutobrakeSwitch 3 Pos "

    ''' <summary>
    ''' The 3-position switch writes 1 to 3 and plays a different sound. Those values overlap
    ''' Label29, Label83 and Label52 of the 8-position switch, so both panels drive the same field,
    ''' and the meaning of a value depends on TypeMode in SwitchPos.
    ''' </summary>
    Private Sub LOW_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles Label49.MouseHover
        If CheckBox13.Checked = True Then Exit Sub
        AutoBrakeSwitch = 1
        My.Computer.Audio.Play(My.Resources.Airbus_01, AudioPlayMode.Background)
    End Sub

    Private Sub MED_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles Label53.MouseHover
        If CheckBox13.Checked = True Then Exit Sub
        AutoBrakeSwitch = 2
        My.Computer.Audio.Play(My.Resources.Airbus_01, AudioPlayMode.Background)
    End Sub

    Private Sub MAX_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles Label54.MouseHover
        If CheckBox13.Checked = True Then Exit Sub
        AutoBrakeSwitch = 3
        My.Computer.Audio.Play(My.Resources.Airbus_01, AudioPlayMode.Background)
    End Sub

#End Region

#Region " Click Inputs "

    ''' <summary>
    ''' A click sets the same values as hovering over the same label, but plays no sound and has the
    ''' same CheckBox13 guard. When the mapping changes, the hover and click handlers must change
    ''' together, or the two inputs set different positions.
    ''' </summary>
    Private Sub Label49_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles Label49.Click
        If CheckBox13.Checked = True Then Exit Sub
        AutoBrakeSwitch = 1
    End Sub

    Private Sub Label53_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles Label53.Click
        If CheckBox13.Checked = True Then Exit Sub
        AutoBrakeSwitch = 2
    End Sub

    Private Sub Label54_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles Label54.Click
        If CheckBox13.Checked = True Then Exit Sub
        AutoBrakeSwitch = 3
    End Sub

    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles Label1.Click
        If CheckBox13.Checked = True Then Exit Sub
        AutoBrakeSwitch = 0
    End Sub

    Private Sub Label29_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles Label29.Click
        If CheckBox13.Checked = True Then Exit Sub
        AutoBrakeSwitch = 1
    End Sub

    Private Sub Label83_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles Label83.Click
        If CheckBox13.Checked = True Then Exit Sub
        AutoBrakeSwitch = 2
    End Sub

    Private Sub Label52_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles Label52.Click
        If CheckBox13.Checked = True Then Exit Sub
        AutoBrakeSwitch = 3
    End Sub

    Private Sub Label79_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles Label79.Click
        If CheckBox13.Checked = True Then Exit Sub
        AutoBrakeSwitch = 4
    End Sub

    Private Sub Label80_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles Label80.Click
        If CheckBox13.Checked = True Then Exit Sub
        AutoBrakeSwitch = 5
    End Sub

    Private Sub Label81_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles Label81.Click
        If CheckBox13.Checked = True Then Exit Sub
        AutoBrakeSwitch = 6
    End Sub

    Private Sub Label82_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles Label82.Click
        If CheckBox13.Checked = True Then Exit Sub
        AutoBrakeSwitch = 7
    End Sub

#End Region

#Region " Change Design "

    ''' <summary>
    ''' Checking CheckBox13 enables GroupBox6 while every switch-label handler above returns early.
    ''' As a result, only one of the two input sets acts on AutoBrakeSwitch at any time.
    ''' </summary>
    Private Sub CheckBox13_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
       Handles CheckBox13.CheckedChanged
        GroupBox6.Enabled = CheckBox13.Checked
    End Sub

#End Region

#End Region

#Region " Delay Timer "

    ''' <summary>
    ''' This one-shot delay sets firstSet after the timer's interval has passed, then stops itself
    ''' so the flag is set only once per start.
    ''' </summary>
    Private Sub DisconStart_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles DisconStart.Tick
        firstSet = True
        DisconStart.Stop()
    End Sub

#End Region

#Region " Pedals Brake CheckBox "

    ''' <summary>
    ''' brakeAxisUsage chooses between the axis display and the key display in Config_FSUIPC_Tick.
    ''' While FS pedals are used, CheckBox4 is disabled. CheckBox3 is enabled only with FsPedals
    ''' unchecked and CheckBox4 checked, because Not binds tighter than And. For example, FsPedals
    ''' off with CheckBox4 on enables it, and FsPedals on disables it whatever CheckBox4 shows.
    ''' </summary>
    Private Sub FsPedals_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
     Handles FsPedals.CheckedChanged
        brakeAxisUsage = FsPedals.Checked
        CheckBox4.Enabled = Not FsPedals.Checked
        CheckBox3.Enabled = Not FsPedals.Checked And CheckBox4.Checked
    End Sub

#End Region

#Region " Accumulator Timer "

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles Timer1.Tick
        ' The displayed accumulator value moves a tenth of the remaining gap on each tick, so it
        ' eases toward AccuPress. For example, a target of 3000 from 2000 goes to 2100, then 2190,
        ' then 2271. When the gap is zero, the floor of 1 changes nothing, because neither
        ' comparison below is true and the display stays put.
        accuDiff = Abs(AccuPress - accuDspl) / 10
        If accuDiff = 0 Then accuDiff = 1
        If accuDspl < AccuPress Then
            accuDspl = accuDspl + accuDiff
        End If
        If accuDspl > AccuPress Then
            accuDspl = accuDspl - accuDiff
        End If
        ProgressBar5.Value = accuDspl
    End Sub

#End Region

#Region " WebLink "

    ''' <summary>
    ''' Opens the German or the English web page according to CheckBox1. Process.Start hands the
    ''' address to the shell, which opens it in the default browser.
    ''' </summary>
    Private Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
      Handles PictureBox2.Click

        If CheckBox1.Checked = True Then
            Process.Start("www.flightaddons-de.example")
        Else
            Process.Start("www.flightaddons.example")
        End If

    End Sub

#End Region

    ''' <summary>
    ''' Names the bit positions 0 to 7 of one byte, with each value equal to its position. The mask
    ''' for a member is therefore 1 shifted left by its value; for example, Bit1 gives 2.
    ''' </summary>
    Private Enum BitNumber As Integer
        Bit0 = 0
        Bit1 = 1
        Bit2 = 2
        Bit3 = 3
        Bit4 = 4
        Bit5 = 5
        Bit6 = 6
        Bit7 = 7
    End Enum

End Class
