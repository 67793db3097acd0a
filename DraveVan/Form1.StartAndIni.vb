' Manages the form's startup, the move from splash screen to main window, and the saving and
' loading of settings. Load lays out the splash screen and keeps the previous session log as
' LogOLD.txt. It writes a MassLog.csi session file, which FormClosing deletes again, moves an
' older settings ini into the Config subfolder, and starts a helper executable. The StartScreen
' timer then switches to the normal window and calls AbValues and FileCreator. Set_ini_Writer and
' Set_ini_Reader share one fixed line-by-line ini layout: the reader finds fields only by
' position, so both must be changed together.
Imports System.IO

Partial Friend Class Form1
    Inherits Form


    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Start Screen and Background Design
        PictureBox1.BackgroundImage = My.Resources.X2_StartScreen_Logo
        ' The splash picture and the borderless form below are both 730x410, so the image fills
        ' the whole window until StartScreen_Tick replaces it.
        PictureBox1.Size = New Size(730, 410)
        PictureBox1.Location = New Point(0, 0)
        '********************************************************
        Me.FormBorderStyle = FormBorderStyle.None
        Size = New Size(730, 410)

        Panel2.BackgroundImage = My.Resources.MillPapier
        Panel2.Location = New Point(153, 177)
        Panel3.Location = New Point(0, 349)
        TabControl1.Visible = False
        TabControl1.Location = New Point(0, 0)                         'Positioniert die TabControl ganz links oben am Rand des GUI
        TabControl1.Size = New Size(735, 390)
        '***

        Label77.Image = My.Resources.SELLAVEX1
        'Notification Icon Design
        NotifyIcon1.Icon = My.Resources.SELLAVEX
        ContextMenuStrip1.BackgroundImage = My.Resources.context_background
        ContextMenuStrip1.Opacity = 0.85
        '**********************************************************************

        File.Delete(Path & "MassLog.csi")
        ' The old backup is deleted first because File.Move throws when the target already exists,
        ' so only one previous session log is kept.
        If File.Exists(Path & "LogOLD.txt") Then
            File.Delete(Path & "LogOLD.txt")
        End If
        If File.Exists(Path & "Log.txt") Then
            File.Move(Path & "Log.txt", Path & "LogOLD.txt")
        End If
        ' Opening with append set to False starts a fresh Log.txt each session; every later log
        ' entry opens it with True to append.
        Using writer = New StreamWriter(Path & "Log.txt", False)
            writer.WriteLine("-----------------------------------")
            writer.WriteLine(My.Computer.Clock.LocalTime.ToString & " --> Session started")
            writer.Close()
        End Using

        ' Only the first line of Code.ini is used, as CustomerEmail; if the file is missing or
        ' unreadable the form just beeps and CustomerEmail keeps its current value.
        Try
            Using reader = New StreamReader(Path & "Code.ini")
                CustomerEmail = reader.ReadLine
                reader.Close()
            End Using
        Catch
            Beep()
        End Try

        Dim guid1, guid2 As String
        guid1 = Guid.NewGuid.ToString
        guid2 = Guid.NewGuid.ToString
        ' The session file has five lines, with two new GUIDs each start; it is deleted at load
        ' and again in FormClosing, so it only exists while the form is open.
        Using writer = New StreamWriter(Path & "MassLog.csi", False)
            writer.WriteLine(CustomerEmail)
            writer.WriteLine(SystemName)
            writer.WriteLine("Version " & My.Application.Info.ProductName)
            writer.WriteLine(guid1)
            writer.WriteLine(guid2)
        End Using

        '****************************************************************************************************************************************
        'Überprüfung und ggf. Neu-Erstellung von SELLAVEX AutoBrake.ini im Unterordner "Config" falls nicht vorhanden 
        '****************************************************************************************************************************************
        If File.Exists(Path & "SELLAVEX AutoBrake.ini") Then
            ' Migration only runs when the ini still sits in the program folder; the copy is
            ' skipped if Config already has one, so existing Config settings are never
            ' overwritten.
            If Not Directory.Exists(Path & "Config") Then
                Directory.CreateDirectory(Path & "Config")
                Using writer = New StreamWriter(Path & "Log.txt", True)
                    writer.WriteLine(My.Computer.Clock.LocalTime.ToString & " --> Config folder created!")
                    writer.Close()
                End Using
            End If
            If Not File.Exists(Path & "Config\SELLAVEX AutoBrake.ini") Then
                File.Copy(Path & "SELLAVEX AutoBrake.ini", Path & "Config\SELLAVEX AutoBrake.ini")
                Using writer = New StreamWriter(Path & "Log.txt", True)
                    writer.WriteLine(My.Computer.Clock.LocalTime.ToString & " --> SELLAVEX AutoBrake.ini file copied to Config folder!")
                    writer.Close()
                End Using
            End If
        End If
        ' Once both copies exist the root copy is removed, so migration happens at most once; a
        ' root copy that reappears later is deleted without being copied.
        If File.Exists(Path & "Config\SELLAVEX AutoBrake.ini") AndAlso File.Exists(Path & "SELLAVEX AutoBrake.ini") Then
            File.Delete(Path & "SELLAVEX AutoBrake.ini")
            Using writer = New StreamWriter(Path & "Log.txt", True)
                writer.WriteLine(My.Computer.Clock.LocalTime.ToString & " --> Old SELLAVEX AutoBrake.ini file deleted!")
                writer.Close()
            End Using
        End If
        '****************************************************************************************************************************************

        myProcess = Process.Start(Path & "ICAO Position.exe")

        LeftBrake.WriteOnly = True
        RightBrake.WriteOnly = True
        Brakeaccu.WriteOnly = True

        fsAutoBrake.Value = 1
        AutoBrakeSwitch = 1
        AltnBrakeSwitch.Value = 1
    End Sub

    ''' <summary>
    ''' Pairs with the delete at load so a stale session file is not left behind after a normal
    ''' close.
    ''' </summary>
    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        File.Delete(Path & "MassLog.csi")
    End Sub

    ''' <summary>
    ''' Runs only once because StartScreen.Stop is called inside; AbValues sets the default values
    ''' before FileCreator runs.
    ''' </summary>
    Private Sub StartScreen_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StartScreen.Tick
        PictureBox1.Visible = False
        PictureBox1.Enabled = False

        NoBackground()

        Randomize()

        ' The tool-window border adds a frame, so the form is widened from the borderless 730 to
        ' 735.
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = My.Resources.SELLAVEX
        Size = New Size(735, 410)
        AbValues()
        StartScreen.Stop()
        FileCreator()
    End Sub

    ''' <summary>
    ''' WaitToComplete blocks the UI thread until the sound ends; a missing or unplayable file shows
    ''' a message instead, and Stop makes the timer fire only once.
    ''' </summary>
    Private Sub StartSound_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StartSound.Tick
        Try
            My.Computer.Audio.Play(Path & "Brake.wav", AudioPlayMode.WaitToComplete)
        Catch ex As Exception
            MsgBox("Brake.wav file is missing!!", MsgBoxStyle.Information)
        End Try
        StartSound.Stop()
    End Sub

    ''' <summary>
    ''' Overwrites the whole Config ini from the current fields and checkboxes; Set_ini_Reader
    ''' depends on this exact line order.
    ''' </summary>
    Public Sub Set_ini_Writer()
        Dim ConfirmationText() As String

        '****************************************************************************************************************************************
        'Überprüfung ob Config-Ordner vorhanden ist. Solite dieser denoch fehlen wird Er nun neu Erstellt
        '****************************************************************************************************************************************
        If Not Directory.Exists(Path & "Config\") Then
            ' The folder is created again if it was removed while running, because the
            ' StreamWriter below cannot create folders.
            Directory.CreateDirectory(Path & "Config\")
            Using writer = New StreamWriter(Path & "Log.txt", True)
                writer.WriteLine(My.Computer.Clock.LocalTime.ToString & " --> Config folder created!")
                writer.Close()
            End Using
        End If
        '****************************************************************************************************************************************


        'Make sure we didn't write something bad in if user was mucking about with values outside of program
        If File.Exists(Path & "Config\SELLAVEX AutoBrake.ini") Then
            ' Resetting the attributes to Normal clears a read-only flag set outside the program,
            ' which would otherwise make the overwrite fail.
            File.SetAttributes(Path & "Config\SELLAVEX AutoBrake.ini", FileAttributes.Normal)
        End If

        ' Window positions are kept at 10 or more, so a saved -5 is written as 10.
        If xPos < 10 Then xPos = 10
        If yPos < 10 Then yPos = 10
        '****************************************************
        ReDim ConfirmationText(14)

        ' Flags are stored as Yes/No text; the reader upper-cases each line and checks only
        ' whether it contains YES, or GERMAN for the language.
        If CheckBox1.Checked = True Then ConfirmationText(1) = "German" Else ConfirmationText(1) = "English"
        If CheckBox3.Checked = True Then ConfirmationText(2) = "Yes" Else ConfirmationText(2) = "No"
        If CheckBox4.Checked = True Then ConfirmationText(3) = "Yes" Else ConfirmationText(3) = "No"
        If CheckBox5.Checked = True Then ConfirmationText(4) = "Yes" Else ConfirmationText(4) = "No"
        If CheckBox6.Checked = True Then ConfirmationText(5) = "Yes" Else ConfirmationText(5) = "No"
        If CheckBox9.Checked = True Then ConfirmationText(7) = "Yes" Else ConfirmationText(7) = "No"
        If CheckBox7.Checked = True Then ConfirmationText(8) = "Yes" Else ConfirmationText(8) = "No"
        If Fs9Visible = True Then ConfirmationText(9) = "Yes" Else ConfirmationText(9) = "No"
        If CheckBox11.Checked = True Then ConfirmationText(10) = "Yes" Else ConfirmationText(10) = "No"
        If CheckBox13.Checked = True Then ConfirmationText(11) = "Yes" Else ConfirmationText(11) = "No"
        If brakeAxisUsage = True Then ConfirmationText(12) = "Yes" Else ConfirmationText(12) = "No"

        Try
            ' Every label is padded to 13 characters plus "=", 14 in all, which the reader strips
            ' with Remove(0, 14); for example "Toe Base     =55" is read back as 55.
            Using writer = New StreamWriter(Path & "Config\SELLAVEX AutoBrake.ini")
                writer.WriteLine("A/C Type     =" & TypeMode)
                writer.WriteLine("Language     =" & ConfirmationText(1).ToString)
                writer.WriteLine("NoDiffBrake  =" & ConfirmationText(2).ToString)
                writer.WriteLine("NoAnalog     =" & ConfirmationText(3).ToString)
                writer.WriteLine("Toe Base     =" & ToeBase)
                writer.WriteLine("Press High   =" & PressA)
                writer.WriteLine("Press Low    =" & PressB)
                writer.WriteLine("NoDisArSnd   =" & ConfirmationText(4).ToString)
                ' The reader only tests this line for YES, so the trailing note text does not
                ' affect the flag.
                writer.WriteLine("Offset 6DB1  =" & ConfirmationText(5).ToString & " // Offset &6DB1 is used instead of &2F80")
                writer.WriteLine("NoToolTip    =" & ConfirmationText(7).ToString)
                writer.WriteLine("NoSkidding   =" & ConfirmationText(8).ToString)
                writer.WriteLine("X-Pos        =" & xPos)
                writer.WriteLine("Y-Pos        =" & yPos)
                writer.WriteLine("FS9 Visible  =" & ConfirmationText(9).ToString)
                writer.WriteLine("747DisPos    =" & ConfirmationText(10).ToString)
                writer.WriteLine("AB-SW >FSUIPC=" & ConfirmationText(11).ToString)
                ' This note line, the blank line and the next two header lines are the four lines
                ' the reader skips before the aircraft blocks.
                writer.WriteLine("                     // Yes = the Autobrake switch is controlled with Keys or hardware via FSUIPC")
                writer.WriteLine()
                writer.WriteLine("[User A/C Settings]")
                writer.WriteLine("RTO / 1 / 2 / 3 / MAX")
                ' Writes four blocks of seven lines for entries 5 to 8, titled "[User A/C - 1]" to
                ' "- 4]": name, FeetperSecond index 0, then indices 2 to 5. Index 1 is not saved.
                For j As Byte = 5 To 8
                    writer.WriteLine("[User A/C - " & j - 4 & "]")
                    writer.WriteLine(AcNameCustom(j))
                    writer.WriteLine(FeetperSecond(j, 0))
                    For z = 2 To 5
                        writer.WriteLine(FeetperSecond(j, z))
                    Next
                Next
                writer.WriteLine()
                writer.WriteLine("[Axis]")
                writer.WriteLine("FS-Pedal Axis=" & ConfirmationText(12))
                writer.WriteLine("AxisA-Min    =" & leftPedalNull)
                writer.WriteLine("AxisB-Min    =" & rightPedalNull)
                writer.WriteLine("AxisA-Max    =" & leftPedalHigh)
                writer.WriteLine("AxisB-Max    =" & rightPedalHigh)
                writer.Close()
            End Using
        Catch ex As Exception
            ' CloseProg is stopped while the error box is open and started again after it is
            ' dismissed.
            CloseProg.Stop()
            MessageBox.Show(ex.Message, "SELLAVEX AutoBrake.ini file", MessageBoxButtons.OK, MessageBoxIcon.Error)
            CloseProg.Start()
        End Try
    End Sub

    ''' <summary>
    ''' AbValues loads the defaults first and the file then overrides them. Parsing throws on a
    ''' missing line (ReadLine returns Nothing) or one shorter than 14 characters. The outer Catch
    ''' then closes the reader and rewrites the ini, keeping values already read and defaults for
    ''' the rest.
    ''' </summary>
    Public Sub Set_ini_Reader()
        Dim reader As StreamReader

        AbValues()

        ' A read-only flag is logged and cleared; the second check only reports when clearing it
        ' did not work.
        If (File.GetAttributes(Path & "Config\SELLAVEX AutoBrake.ini") And FileAttributes.ReadOnly) = FileAttributes.ReadOnly Then
            Using writer = New StreamWriter(Path & "Log.txt", True)
                writer.WriteLine(My.Computer.Clock.LocalTime.ToString & " --> SELLAVEX AutoBrake.ini has been locked!")
                writer.Close()
            End Using
            File.SetAttributes(Path & "Config\SELLAVEX AutoBrake.ini", FileAttributes.Normal)
        End If
        If (File.GetAttributes(Path & "Config\SELLAVEX AutoBrake.ini") And FileAttributes.ReadOnly) = FileAttributes.ReadOnly Then
            MessageBox.Show("The write operation can not performe because the file is locked." & vbCrLf & "We tryed to change tis setting for this file but with no success." & vbCrLf & "Please check your file settings.", "SELLAVEX AutoBrake.ini file", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

        reader = New StreamReader(Path & "Config\SELLAVEX AutoBrake.ini")
        Using reader
            Try
                ' Val returns 0 for text that is not a number, so a damaged value becomes 0 rather
                ' than throwing; "A/C Type     =3" gives 3.
                TypeMode = Val(reader.ReadLine.ToString.Remove(0, 14))
                CheckBox1.Checked = reader.ReadLine.ToUpper.Contains("GERMAN")
                CheckBox3.Checked = reader.ReadLine.ToUpper.Contains("YES")
                CheckBox4.Checked = reader.ReadLine.ToUpper.Contains("YES")
                ToeBase = Val(reader.ReadLine.ToString.Remove(0, 14))
                PressA = Val(reader.ReadLine.ToString.Remove(0, 14))
                PressB = Val(reader.ReadLine.ToString.Remove(0, 14))
                CheckBox5.Checked = reader.ReadLine.ToUpper.Contains("YES")
                CheckBox6.Checked = reader.ReadLine.ToUpper.Contains("YES")
                CheckBox9.Checked = reader.ReadLine.ToUpper.Contains("YES")
                CheckBox7.Checked = reader.ReadLine.ToUpper.Contains("YES")
                xPos = Val(reader.ReadLine.ToString.Remove(0, 14))
                yPos = Val(reader.ReadLine.ToString.Remove(0, 14))
                Fs9Visible = reader.ReadLine.ToUpper.Contains("YES")
                CheckBox11.Checked = reader.ReadLine.ToUpper.Contains("YES")
                CheckBox13.Checked = reader.ReadLine.ToUpper.Contains("YES")

                'Skipping 4 lines in our file so we can read our further line in the file to the right place
                reader.ReadLine()
                reader.ReadLine()
                reader.ReadLine()
                reader.ReadLine()
                'Skipping 1 line and reads after that the actually lines of our file
                For j As Byte = 5 To 8
                    reader.ReadLine()

                    AcNameCustom(j) = reader.ReadLine()
                    ' A VB string compared with Nothing also matches "", so an empty name line
                    ' also becomes "Custom 1" to "Custom 4" (j - 4).
                    If AcNameCustom(j) = Nothing Then
                        AcNameCustom(j) = "Custom " & (j - 4)
                    End If
                    FeetperSecond(j, 0) = Val(reader.ReadLine().ToString)
                    ' A missing or zero first value defaults to 100.
                    If FeetperSecond(j, 0) = 0 Then FeetperSecond(j, 0) = 100
                    For z = 2 To 5
                        FeetperSecond(j, z) = Val(reader.ReadLine)
                        ' One zero among the four values resets all values to the defaults and
                        ' rewrites the file from them. The reader is closed first so the ini can
                        ' be opened for writing, and the axis lines are not read.
                        If FeetperSecond(j, z) = 0 Then
                            AbValues()
                            reader.Close()
                            Set_ini_Writer()
                            Exit Try
                        End If
                    Next z
                Next j

                'Skipping 2 lines in our file so we can read our further line in the file to the right place
                reader.ReadLine()
                reader.ReadLine()
                brakeAxisUsage = reader.ReadLine.ToUpper.Contains("YES")
                ' This is overwritten again below from CheckBox4, so the stored axis flag only
                ' lasts until then.
                FsPedals.Checked = brakeAxisUsage
                'Reading the 4 axis calibration lines in the writer's order
                leftPedalNull = Val(reader.ReadLine.ToString.Remove(0, 14))
                rightPedalNull = Val(reader.ReadLine.ToString.Remove(0, 14))
                leftPedalHigh = Val(reader.ReadLine.ToString.Remove(0, 14))
                rightPedalHigh = Val(reader.ReadLine.ToString.Remove(0, 14))
                ' The writer never writes a line after the axis values; if there is none, ReadLine
                ' returns Nothing, ToUpper throws, and the inner Catch keeps this from counting as
                ' a parse error.
                Try
                    If reader.ReadLine.ToUpper.Contains("LOGGER") Then
                        CheckBox12.Visible = True
                    End If
                Catch ex As Exception
                    reader.Close()
                End Try
            Catch ex As Exception
                reader.Close()
                Set_ini_Writer()
            End Try
            reader.Close()
        End Using

        ' The pedal option is the inverse of CheckBox4, whatever the file said; when it is on,
        ' CheckBox3 and CheckBox4 are locked.
        FsPedals.Enabled = Not CheckBox4.Checked
        FsPedals.Checked = Not CheckBox4.Checked
        If FsPedals.Checked Then
            CheckBox4.Enabled = False
            CheckBox3.Enabled = False
        End If

        ' The chosen language decides which ToolTip component is used, and CheckBox9 turns it off.
        If CheckBox1.Checked Then
            ToolTip2.Active = Not CheckBox9.Checked
            German()
        Else
            ToolTip1.Active = Not CheckBox9.Checked
            English()
        End If

        CheckBox11.Enabled = RadioButton3.Checked 'Only Possible when 747 is selected!

        ' TypeMode 0 and 1 both select the 737 set, and 3 and 4 also force CheckBox6 on. Values
        ' above 8 fall back to 737 below; negative values match no case and change nothing.
        Select Case TypeMode
            Case 0
                RadioButton1.Checked = True
                Set737()
            Case 1
                RadioButton1.Checked = True
                Set737()
            Case 2
                RadioButton2.Checked = True
                Set777()
            Case 3
                RadioButton3.Checked = True
                CheckBox6.Checked = True
                Set747()
            Case 4
                RadioButton4.Checked = True
                CheckBox6.Checked = True
                Set320()
            Case 5
                RadioButton5.Checked = True
                SetCustom1()
            Case 6
                RadioButton6.Checked = True
                SetCustom2()
            Case 7
                RadioButton7.Checked = True
                SetCustom3()
            Case 8
                RadioButton8.Checked = True
                SetCustom4()
        End Select
        ' The 40 minimum is applied after the Set routines, so it holds whatever they assign.
        If ToeBase < 40 Then ToeBase = 40
        If TypeMode > 8 Then
            RadioButton1.Checked = True
            Set737()
        End If

        GroupBox6.Enabled = CheckBox13.Checked
        ' The setup control is disabled only when CheckBox13 is off and the axis flag read from
        ' the file is on.
        FSUIPC_Setup.Enabled = Not (Not CheckBox13.Checked AndAlso brakeAxisUsage)

        ' Panel size and the remaining settings are applied last, once every value and checkbox
        ' has been set.
        PanelSize()
        Settings()
    End Sub

    ''' <summary>
    ''' Shows a notice, then writes Check.ini from the key GetKey returns for CustomerEmail.
    ''' </summary>
    Public Sub WrongCode()

        MsgBox("There is a wrong code created!" & vbCrLf & "If you bought the program regular please send the created" & vbCrLf & "Check.ini file in the program's folder to telreBex support." & vbCrLf & vbCrLf & "!! DON'T FORGET TO COPY AS WELL YOUR ORDER INFORMATIONS !!")
        Dim akt1, akt2, akt3, akt4 As String
        Dim tmpByte0, tmpByte1, tmpByte2, tmpByte3 As ULong
        Dim keyText As String
        akt1 = "-" : akt2 = "-" : akt3 = "-" : akt4 = "-"
        ' After the dashes are removed the key must have at least 13 characters, or Substring
        ' throws.
        keyText = GetKey(CustomerEmail).Replace("-", "")
        Dim Key0 As Byte = keyText.Length
        akt1 = keyText.Substring(0, 13)
        keyText = keyText.Remove(0, 13)
        Key0 = keyText.Length
        ' The key is split into up to four 13-character chunks; a remainder of 12 or fewer becomes
        ' the last chunk and GoTo skips the rest, leaving them "-". A 30-character key gives 13,
        ' 13 and 4 characters, with akt4 left "-".
        If Key0 > 12 Then
            akt2 = keyText.Substring(0, 13)
            keyText = keyText.Remove(0, 13)
        Else
            akt2 = keyText
            GoTo encode
        End If
        Key0 = keyText.Length
        If Key0 > 12 Then
            akt3 = keyText.Substring(0, 13)
            keyText = keyText.Remove(0, 13)
        Else
            akt3 = keyText
            GoTo encode
        End If
        Key0 = keyText.Length
        If Key0 > 12 Then
            akt4 = keyText.Substring(0, 13)
            keyText = keyText.Remove(0, 13)
        Else
            akt4 = keyText
            GoTo encode
        End If
        Key0 = keyText.Length
encode:
        ' Val("-") is 0, so unused chunks give 0. Each chunk's number is multiplied by its own
        ' factor.
        tmpByte0 = 4 * Val(akt1)
        tmpByte1 = 6 * Val(akt2)
        tmpByte2 = 7 * Val(akt3)
        tmpByte3 = 9 * Val(akt4)
        ' Writes SystemName, CustomerEmail, CustomerCode, then eight numbers, alternating the
        ' products above with other multiples of the chunks.
        Using writer = New StreamWriter(Path & "Check.ini")
            writer.WriteLine(SystemName)
            writer.WriteLine(CustomerEmail)
            writer.WriteLine(CustomerCode)
            ' Val drops leading zeros, so a "0" prefix is written back when the chunk started with
            ' one; the other multiples always get the prefix.
            If akt1.StartsWith("0") Then writer.WriteLine("0" & tmpByte0) Else writer.WriteLine(tmpByte0)
            writer.WriteLine("0" & 3 * Val(akt4))
            If akt2.StartsWith("0") Then writer.WriteLine("0" & tmpByte1) Else writer.WriteLine(tmpByte1)
            writer.WriteLine("0" & 4 * Val(akt3))
            If akt3.StartsWith("0") Then writer.WriteLine("0" & tmpByte2) Else writer.WriteLine(tmpByte2)
            writer.WriteLine("0" & 5 * Val(akt1))
            If akt4.StartsWith("0") Then writer.WriteLine("0" & tmpByte3) Else writer.WriteLine(tmpByte3)
            writer.WriteLine("0" & 2 * Val(akt1))
            writer.Close()
        End Using
    End Sub
End Class
