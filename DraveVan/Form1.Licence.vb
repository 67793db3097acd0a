' Checks that the program is registered and stops it when it is not, plus two small helpers for
' shutdown and a one-shot sound. FileCreator runs first: it makes sure the settings file exists,
' loads it, reads the e-mail and code from Code.ini and checks them with CheckKey. Only if
' CheckKey throws does it fall back to CheckDllFailed, which derives a letter key from the C:
' volume serial and checks it against CodeIP.ini or a key typed by the user. Each failed check
' disables the form, appends to Log.txt and ends the process; a successful one lets FileCreator
' start TryFSUIPC.
Option Strict Off
Option Explicit On
Imports System.IO
Imports System.Security
Imports Microsoft
Imports System.Threading
Imports FSUIPC
Imports System.Diagnostics.Process
Imports System.Reflection
Imports System.Media
Imports VB = Microsoft.VisualBasic
Imports Microsoft.Win32

Partial Friend Class Form1
    Inherits System.Windows.Forms.Form

    ' ==================================================================================

    ' ==================================================================================

    Public Sub CheckDllFailed()
        Dim objservice = GetObject("WinMgmts:Win32_LogicalDisk='c:'")
        Dim sSerial = CStr(objservice.VolumeSerialNumber)
        ' The serial string is read as hexadecimal, and Math.Abs keeps the number non-negative.
        ' The checks and the key derivation below all work from this number.
        volumeSerialNumber = Math.Abs(Val("&H" + sSerial))

        ' RegistryKey -------------------------------------------------------------------

        If volumeSerialNumber = "0" Then
            MsgBox(ErrorMsg1, MsgBoxStyle.Critical, "Code Fail")
            ReCon = True
            CloseProg.Start()
            Button4.Enabled = False
            Label78.Visible = True
            Label78.Location = New Point(170, 177)
            Call Set_ini_Writer()
            NotifyIcon1.Visible = False
            ' Path is joined to file names by plain concatenation, so it must already end with a
            ' directory separator.
            Using Log = New StreamWriter(Path & "Log.txt", True)
                Log.WriteLine(My.Computer.Clock.LocalTime.ToString & " --> Session closed")
                Log.WriteLine("-----------------------------------")
                Log.Close()
            End Using
        End If

        ' Character code of the first letter of the upper-cased computer name, plus the fourth
        ' letter when the name is longer than three characters. For the name "ABCD" this gives 65
        ' + 68 = 133.
        laenge = AscW(My.Computer.Name.ToUpper.ToString.Substring(0, 1))

        If My.Computer.Name.ToUpper.Length > 3 Then
            laenge += AscW(My.Computer.Name.ToUpper.ToString.Substring(3, 1))
        End If
        ' The displayed PC code is the serial times that character sum, so the same disk on a
        ' differently named machine gives a different PC code.
        Volume = volumeSerialNumber * laenge.ToString

        ' The scaled serial is truncated to an integer and written as a hexadecimal string; each
        ' hex digit becomes one key letter.
        SerialNumberOrg = Hex(Int(volumeSerialNumber / 1962 * 1893))
        SerialLength = SerialNumberOrg.Length

        For i As Byte = 0 To SerialLength - 1
            ' Each hex digit d becomes the character with code 84 - d, so '0' becomes 'T' and 'F'
            ' (15) becomes 'E'. The key therefore holds only the letters E to T, one per digit.
            UserCode += Chr(84 - Val("&H" & SerialNumberOrg(i)))
        Next
        Try
            Using codeReader = New StreamReader(Path & "CodeIP.ini")
                codeReader.ReadLine()
                code = codeReader.ReadLine()
                codeReader.Close()
            End Using
            CodeCorrect = UserCode = code

            If CodeCorrect = True Then Exit Sub

            MsgBox("Sorry, your Registration Key is wrong!" & vbCrLf & _
                "Please check the Code", MsgBoxStyle.Critical)

            ' Shows the computer name and "CA" plus the PC code, which the user needs in order to
            ' get a key.
            MsgBox(My.Computer.Name.ToUpper & vbCrLf & "CA" & Volume, MsgBoxStyle.Information, _
                   "Your PC-Name and PC-CODE")

            ' The typed key is upper-cased before the comparison, so lower-case input is accepted.
            If InputBox("Key has ONLY letters", "User Key - SELLAVEX AutoBrake").ToUpper = UserCode Then

                CodeCorrect = True

                Using codeWriter = New StreamWriter(Path & "CodeIP.ini")
                    codeWriter.WriteLine("[Key]")
                    codeWriter.WriteLine(UserCode)
                    codeWriter.WriteLine("-------------------")
                    codeWriter.WriteLine(My.Computer.Clock.LocalTime)
                    codeWriter.Close()
                End Using
                Exit Sub
            Else
                MsgBox("Registration Key is wrong!", MsgBoxStyle.Critical, "SELLAVEX AutoBrake")
                CodeCorrect = False
                ReCon = True
                CloseProg.Start()
                Button4.Enabled = False
                Label78.Visible = True
                Label78.Location = New Point(170, 177)
                NotifyIcon1.Visible = False
                Using Log = New StreamWriter(Path & "Log.txt", True)
                    Log.WriteLine(My.Computer.Clock.LocalTime.ToString & " --> Registration Key is wrong!")
                    Log.Close()
                End Using

            End If
        Catch
            ' Any exception in the block above lands here, for example a missing CodeIP.ini. The
            ' user then gets the same key prompt, but the PC data is also logged.
            MsgBox("Sorry there is a Problem on your System!" & vbCrLf & _
            "We need to do a different Registration." & vbCrLf & _
            "Please send the following PC-Name and PC-Code to telreBex Support", MsgBoxStyle.Critical)

            MsgBox(My.Computer.Name.ToUpper & vbCrLf & "CA" & Volume, MsgBoxStyle.Information, _
                   "Your PC-Name and PC-CODE")

            Using Log = New StreamWriter(Path & "Log.txt", True)
                Log.WriteLine(My.Computer.Clock.LocalTime.ToString & " --> Manual Registration started")
                ' Records in the log whether AutoBrake.dll is missing.
                If Not File.Exists(Path & "AutoBrake.dll") Then _
                    Log.WriteLine(My.Computer.Clock.LocalTime.ToString & " --> Missing DLL")
                Log.WriteLine("Computer-Name --> " & My.Computer.Name.ToUpper)
                Log.WriteLine("PC-Code       --> CA" & Volume)
                Log.Close()
            End Using

            Dim key = InputBox("Key has ONLY letters", "User Key - SELLAVEX AutoBrake").ToUpper

            If key = UserCode Then
                CodeCorrect = True
                Using codeWriter = New StreamWriter(Path & "CodeIP.ini")
                    codeWriter.WriteLine("[Key]")
                    codeWriter.WriteLine(UserCode)
                    codeWriter.WriteLine("-------------------")
                    codeWriter.WriteLine(My.Computer.Clock.LocalTime)
                    codeWriter.Close()
                End Using
                Exit Sub
            Else
                MsgBox("Registration Key is wrong!", MsgBoxStyle.Critical, "SELLAVEX AutoBrake")
                CodeCorrect = False
                ReCon = True
                CloseProg.Start()
                Button4.Enabled = False
                Label78.Visible = True
                Label78.Location = New Point(170, 177)
                NotifyIcon1.Visible = False
                Using Log = New StreamWriter(Path & "Log.txt", True)
                    Log.WriteLine(My.Computer.Clock.LocalTime.ToString & " --> Registration Key is wrong!")
                    Log.WriteLine(My.Computer.Clock.LocalTime.ToString & " --> You typed in: " & key)
                    Log.Close()
                End Using
            End If
        End Try
        ' Reached only after a rejected key, because both accepting paths leave with Exit Sub. The
        ' End below stops the whole application.
        myProcess.CloseMainWindow()
        myProcess.Close()

        File.Delete(Path & "MassLog.csi")

        End
    End Sub

    ''' <summary>
    ''' Runs the registration gate at start-up. Every failure path ends the process with End, so
    ''' TryFSUIPC starts only for a registered copy.
    ''' </summary>
    Public Sub FileCreator()
        If File.Exists(Path & "Config\SELLAVEX AutoBrake.ini") = True Then
        Else
            Using Log = New StreamWriter(Path & "Log.txt", True)
                Log.WriteLine(My.Computer.Clock.LocalTime.ToString & " --> SELLAVEX AutoBrake.ini base file created!")
                Log.Close()
            End Using

            ' Fills in the default values before writing them, so the new settings file is
            ' complete.
            Call AbValues()
            Call Set_ini_Writer()
        End If

1:      Call Set_ini_Reader()
        Try
            ' Code.ini holds the e-mail on its first line and the registration code on its second.
            Using codeReader = New StreamReader(Path & "Code.ini")
                CustomerEmail = codeReader.ReadLine()
                CustomerCode = codeReader.ReadLine()
                codeReader.Close()
            End Using
            ' A missing second line gives "--" as the code rather than Nothing, so CheckKey always
            ' gets a string.
            If CustomerCode = Nothing Then CustomerCode = "--"
        Catch
            ' Reached when Code.ini cannot be opened or read. The End after the log entry stops
            ' the application.
            MsgBox("Code.ini File does not exist or is clear" & vbCrLf & "Please reinstall the program" & vbCrLf & "Application close", MsgBoxStyle.Critical)
            ReCon = True
            CloseProg.Start()
            Button4.Enabled = False
            Label78.Visible = True
            Label78.Location = New Point(170, 177)
            Call Set_ini_Writer()
            NotifyIcon1.Visible = False
            Using Log = New StreamWriter(Path & "Log.txt", True)
                Log.WriteLine(My.Computer.Clock.LocalTime.ToString & " --> Code.ini file does not exist.")
                Log.Close()
            End Using
            End
        End Try

        ' ------------------------------------------------------------------------------------------
        Label41.Text = SystemName
        Label57.Text = CustomerEmail

        Label40.Text = "Version " & My.Application.Info.Version.ToString

        System.Threading.Thread.Sleep(50)

        Try
            ' The main check works on the e-mail and code pair. If it returns False, the
            ' application ends here.
            CodeCorrect = CheckKey(CustomerEmail, CustomerCode)
            If CodeCorrect = False Then
                MsgBox("Registration Key is wrong!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "SELLAVEX AutoBrake")
                ReCon = True
                WrongCode()
                CloseProg.Start()
                Button4.Enabled = False
                Label78.Visible = True
                Label78.Location = New Point(170, 177)
                NotifyIcon1.Visible = False
                Using Log = New StreamWriter(Path & "Log.txt", True)
                    Log.WriteLine(My.Computer.Clock.LocalTime.ToString & " --> Registration Code is wrong!")
                    Log.Close()
                End Using
                End
            End If
        Catch
            ' Only an exception thrown inside this Try reaches this point, and it switches to the
            ' machine-bound key. CheckDllFailed either returns with CodeCorrect True or ends the
            ' process itself.
            Call CheckDllFailed()
            If CodeCorrect = False Then
                ReCon = True
                CloseProg.Start()
                Button4.Enabled = False
                Label78.Visible = True
                Label78.Location = New Point(170, 177)
                Call Set_ini_Writer()
                NotifyIcon1.Visible = False
                Using Log = New StreamWriter(Path & "Log.txt", True)
                    Log.WriteLine(My.Computer.Clock.LocalTime.ToString & " --> Registration Code is wrong!")
                    Log.Close()
                End Using
                End
            End If
        End Try

2:      TryFSUIPC.Start()
    End Sub

    Public Sub CloseApp()
        ' The member Log is stopped here; it is not the same as the local Log writers used in the
        ' other methods. The temporary MassLog.csi is then removed.
        Log.Stop()
        File.Delete(Path & "MassLog.csi")
    End Sub

    ''' <summary>
    ''' Plays Disarm.wav in the background only while sndPlayed is False, so the sound plays once
    ''' until something else resets the flag.
    ''' </summary>
    Public Sub DisarmSound()
        Try
            If Not sndPlayed Then
                My.Computer.Audio.Play(Path & "Disarm.wav", AudioPlayMode.Background)
            End If

            ' If Play throws, this line is skipped and sndPlayed stays False, so the next call
            ' tries to play again and shows the message again.
            sndPlayed = True

        Catch ex As Exception
            MsgBox("Disarm.wav file is missing!!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
        End Try
    End Sub

End Class
