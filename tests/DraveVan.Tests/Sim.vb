Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Feeds the simulator's stand-in file (FSUIPC_SIM) and reaches the form's private members, so
''' that tests run the program's own handlers behind the licence check.
''' </summary>
Module Sim
    Public ReadOnly Folder As String = Path.GetDirectoryName(GetType(DraveVan.Form1).Assembly.Location)
    Public ReadOnly SimFile As String = Path.Combine(Path.GetTempPath(), "autobrake-test.sim")
    Public ReadOnly IniFile As String = Path.Combine(Folder, "Config", "SELLAVEX AutoBrake.ini")
    Public ReadOnly LogFile As String = Path.Combine(Folder, "Log.txt")

    ''' <summary>The form as FileCreator leaves it after the licence check, connected to a fresh FSX, with the aircraft type saved before.</summary>
    Function NewForm(Optional ByVal acType As Byte = 1) As DraveVan.Form1
        File.WriteAllBytes(SimFile, New Byte(65535) {})
        Environment.SetEnvironmentVariable("FSUIPC_SIM", SimFile)
        Poke(&H3308, 8)
        Poke(&H330C, 4)
        If File.Exists(IniFile) Then File.Delete(IniFile)
        ' A fresh program: the offsets of earlier tests' forms no longer reach the simulator.
        CType(GetType(FSUIPC.FSUIPCConnection).GetField("Offsets", BindingFlags.Static Or BindingFlags.NonPublic).GetValue(Nothing), IList).Clear()
        Dim form As New DraveVan.Form1()
        form.AbValues()
        SetField(form, "TypeMode", acType)
        form.Set_ini_Writer()
        form.Set_ini_Reader()
        Run(form, "OpenFSUIPC")
        Return form
    End Function

    ''' <summary>Shows the form as the program does (Form1_Load runs) and stops the ICAO Position it starts.</summary>
    Sub Show(ByVal form As DraveVan.Form1)
        form.Show()
        Dim icao As Process = Field(form, "myProcess")
        Try
            If Not icao.HasExited Then icao.Kill()
        Catch ex As InvalidOperationException
            ' It closed itself in between: no code file stands beside it.
        End Try
    End Sub

    ''' <summary>Polls of the simulator, each followed by a pass of the aircraft program that runs.</summary>
    Sub Fly(ByVal form As DraveVan.Form1, Optional ByVal passes As Integer = 1)
        For i = 1 To passes
            Run(form, "FSUIPC_Tick")
            If form.Prog_737.Enabled Then Run(form, "Prog_737_Tick")
            If form.Prog_747.Enabled Then Run(form, "Prog_747_Tick")
            If form.Prog_320.Enabled Then Run(form, "Prog_320_Tick")
            If form.Custom.Enabled Then Run(form, "Custom_Tick")
        Next
    End Sub

    Sub Aircraft(ByVal onGround As Boolean, ByVal knots As Integer, ByVal metres As Integer, Optional ByVal throttle As Integer = 0)
        Poke(&H366, If(onGround, 1, 0), 2)
        Poke(&H2B4, CLng(knots * 33714.623), 4)
        Poke(&H31E4, metres * 65536L, 4)
        Poke(&H88C, throttle, 2)
        Poke(&H924, throttle, 2)
    End Sub

    ''' <summary>Two running engines and the switch read from offset 2F80 (CheckBox13).</summary>
    Sub Engines(ByVal form As DraveVan.Form1, ByVal switch As Integer)
        form.CheckBox13.Checked = True
        Poke(&H894, 1, 2)
        Poke(&HAEC, 2, 2)
        Fly(form, 2)
        Poke(&H2F80, switch)
    End Sub

    ''' <summary>Airborne above 120 kt and 20 m, then on the ground at 130 kt with idle throttles.</summary>
    Sub Land(ByVal form As DraveVan.Form1)
        Aircraft(False, 150, 500)
        Fly(form, 5)
        Aircraft(True, 130, 0)
        Fly(form, 3)
    End Sub

    Function LogText() As String
        Return File.ReadAllText(LogFile)
    End Function

    Sub Poke(ByVal address As Integer, ByVal value As Long, Optional ByVal size As Integer = 1)
        Using sim As New FileStream(SimFile, FileMode.Open)
            sim.Seek(address, SeekOrigin.Begin)
            sim.Write(BitConverter.GetBytes(value), 0, size)
        End Using
    End Sub

    Function Peek(ByVal address As Integer) As Byte
        Return File.ReadAllBytes(SimFile)(address)
    End Function

    ''' <summary>Calls a private Sub; handlers get (Nothing, EventArgs.Empty).</summary>
    Sub Run(ByVal form As Object, ByVal name As String)
        Dim method = form.GetType().GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public)
        method.Invoke(form, If(method.GetParameters().Length = 0, Nothing, New Object() {Nothing, EventArgs.Empty}))
    End Sub

    ''' <summary>Runs an action and closes every modal box it opens; returns what the boxes said.</summary>
    Function Dismissing(ByVal action As Action) As String
        Dim said As New Text.StringBuilder()
        Using closer As New Timer() With {.Interval = 300}
            AddHandler closer.Tick, Sub()
                                        For Each box In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Modal).ToList()
                                            said.AppendLine(box.Text & ": " & String.Join(" ", AllTexts(box)))
                                            box.Close()
                                        Next
                                    End Sub
            closer.Start()
            Try
                action()
            Finally
                closer.Stop()
            End Try
        End Using
        Return said.ToString()
    End Function

    Private Function AllTexts(ByVal control As Control) As IEnumerable(Of String)
        Return control.Controls.Cast(Of Control)().SelectMany(Function(c) {c.Text}.Concat(AllTexts(c)))
    End Function

    Function Field(ByVal form As Object, ByVal name As String) As Object
        Return form.GetType().GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(form)
    End Function

    Sub SetField(ByVal form As Object, ByVal name As String, ByVal value As Object)
        Dim info = form.GetType().GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic)
        info.SetValue(form, Convert.ChangeType(value, info.FieldType))
    End Sub
End Module
