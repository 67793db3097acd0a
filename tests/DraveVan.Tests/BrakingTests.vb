''' <summary>
''' Plays landings, take-offs and switch changes through the shared simulator file and checks how
''' the form responds. Each test gets a fresh connected form from NewForm. It writes aircraft state
''' with Poke or the Sim helpers and runs handlers with Fly or Run. It then reads results from the
''' brake bytes at C00 and C01, from private fields and from Log.txt. Handlers run only when called,
''' so the order of pokes and passes is the scenario itself.
''' </summary>
Public Class BrakingTests

    <Fact>
    Sub ConnectsRetriesAndReconnects()
        Using form = NewForm()
            ' Without the file the poll logs the loss, and the retry tick keeps its own timer
            ' running while Connected stays false.
            File.Delete(SimFile)
            Run(form, "FSUIPC_Tick")
            Assert.Contains("Connection lost", LogText())
            Run(form, "TryFSUIPC_Tick")
            Assert.False(Field(form, "Connected"))
            Assert.True(form.TryFSUIPC.Enabled)
            ' The new all-zero file lacks the value NewForm wrote at 3308, so it is written again
            ' before the retry.
            File.WriteAllBytes(SimFile, New Byte(65535) {})
            Poke(&H3308, 8)
            Run(form, "TryFSUIPC_Tick")
            Assert.True(form.FSUIPC.Enabled)
            Run(form, "FSUIPC_Tick")
            Run(form, "FSUIPC_Tick")
            Assert.Contains("Connected to FS-X", LogText())
            ' 41 bytes is exactly the length of the name string the program leaves at 3380.
            Assert.Equal("SELLAVEX Autobrake - by Example Publisher", Text.Encoding.ASCII.GetString(File.ReadAllBytes(SimFile), &H3380, 41))
        End Using
    End Sub

    <Fact>
    Sub Boeing737LandingBrakesTowardsTheTargetUntilThrottleDisarms()
        Using form = NewForm()
            Engines(form, 3)
            Land(form)
            ' The first byte after touchdown must lie in 61 to 70 and rise over three more passes
            ' with both brake bytes equal, so pressure ramps rather than jumps.
            Dim first = Peek(&HC01)
            Fly(form, 3)
            Assert.InRange(first, 61, 70)
            Assert.True(Peek(&HC01) > first)
            Assert.Equal(Peek(&HC01), Peek(&HC00))
            Run(form, "Log_Tick")
            Assert.Contains(">>AB- ", LogText())

            ' After the throttle watcher runs, 2000 on both throttles at 100 kt disarms within
            ' four passes and drops the brake byte to 0.
            Run(form, "AbActive_w_Throttle_Tick")
            Aircraft(True, 100, 0, 2000)
            Fly(form, 4)
            Assert.True(Field(form, "abDisarm"))
            Assert.Equal(Drawing.Color.Red, form.Label35.BackColor)
            Assert.Equal(0, Peek(&HC01))
        End Using
    End Sub

    <Fact>
    Sub RejectedTakeOffBrakesAtIdleAboveRtoSpeed()
        Using form = NewForm()
            Engines(form, 0)
            ' Arming needs five stationary passes with switch 0, the arm display tick and one more
            ' pass before RtoOk holds.
            Aircraft(True, 0, 0)
            Fly(form, 5)
            Run(form, "RTO_ARM_Display_Tick")
            Fly(form)
            Assert.True(Field(form, "RtoOk"))
            ' No pressure is applied at 40 or 100 kt while the throttles are at 12000; pulling
            ' them to idle at 100 kt then gives rtoSet and at least 150.
            Aircraft(True, 40, 0, 12000)
            Fly(form)
            Aircraft(True, 100, 0, 12000)
            Fly(form)
            Assert.Equal(0, Peek(&HC00))
            Aircraft(True, 100, 0, 0)
            Fly(form, 3)
            Assert.True(Field(form, "rtoSet"))
            Assert.True(Peek(&HC00) >= 150)
            Run(form, "Log_Tick")
            Assert.Contains(">>RTO- ", LogText())
        End Using
    End Sub

    <Fact>
    Sub Boeing747DisarmPositionDoesNotBrake()
        Using form = NewForm()
            form.RadioButton3.Checked = True
            form.Set747()
            Engines(form, 3)
            Land(form)
            Assert.True(Peek(&HC01) > 0)
            ' Turning the switch from 3 to 2 during the roll releases the brakes and shows DIS.
            Poke(&H2F80, 2)
            Fly(form, 4)
            Assert.Equal(0, Peek(&HC01))
            Assert.Equal("DIS", form.Label28.Text)
            Assert.Equal(Drawing.Color.Red, form.Label35.BackColor)
        End Using
    End Sub

    <Fact>
    Sub AirbusPushButtonsSetTheTargetAndTheLights()
        Using form = NewForm()
            form.RadioButton4.Checked = True
            form.Set320()
            ' Engines is not called, so CheckBox13 stays off and the label clicks below act as the
            ' push buttons.
            Poke(&H894, 1, 2)
            Poke(&HAEC, 2, 2)
            Poke(&H3070, BitConverter.DoubleToInt64Bits(8.0), 8)
            Aircraft(False, 150, 500)
            Fly(form, 5)
            Run(form, "Label49_Click")
            Fly(form)
            Run(form, "Airbus_Mom_Tick")
            Poke(&HBD0, 10000, 4)
            Aircraft(True, 130, 0)
            Fly(form, 20)
            Dim low = Field(form, "brakePressL")
            Assert.True(low < 40)
            ' Mask 28 keeps bits 2 to 4 only: the first button lights the bit worth 4, the second
            ' the one worth 16.
            Assert.Equal(4, Peek(&H6DC0) And 28)
            Assert.True(BitConverter.ToInt16(File.ReadAllBytes(SimFile), &H6DC6) > 0)

            Run(form, "Label54_Click")
            Fly(form)
            Run(form, "Airbus_Mom_Tick")
            Fly(form)
            ' max is taken two passes after the second button; four passes later the pressure must
            ' be higher.
            Dim max = Field(form, "brakePressL")
            Fly(form, 4)
            Assert.Equal(3, Field(form, "AutobrakePosition"))
            Assert.True(Field(form, "brakePressL") > max)
            Assert.Equal(16, Peek(&H6DC0) And 28)
        End Using
    End Sub

    <Fact>
    Sub CustomTypeRunsItsEditedTableAndSavesIt()
        Using form = NewForm()
            form.RadioButton8.Checked = True
            form.SetCustom4()
            Assert.True(form.Custom.Enabled)
            form.TextBox8.Text = "Jet Four"
            form.HScrollBar3.Value = 90
            ' Setting Value from code raises no Scroll event, and Run would pass EventArgs.Empty,
            ' so the handler is invoked with ScrollEventArgs carrying 90.
            form.GetType().GetMethod("HScrollBar3_Scroll", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(form, {Nothing, New ScrollEventArgs(ScrollEventType.EndScroll, 90)})
            Engines(form, 3)
            Land(form)
            Assert.True(Peek(&HC01) > 60)
            form.Set_ini_Writer()
            Dim ini = File.ReadAllLines(IniFile)
            Assert.Equal("Jet Four", ini(42))
            Assert.Equal("90", ini(45))
        End Using
    End Sub

    <Fact>
    Sub PedalsBrakeAndDisarmTheAutobrake()
        Using form = NewForm()
            Engines(form, 3)
            Land(form)
            ' Full pedal for one pass disarms; held at 5000 the pedal gives 98 on C01 while C00
            ' stays 0.
            Poke(&H3416, 10000, 2)
            Fly(form)
            Poke(&H3416, 5000, 2)
            Fly(form, 3)
            Assert.True(Field(form, "abDisarm"))
            Assert.Equal(98, Peek(&HC01))
            Assert.Equal(0, Peek(&HC00))
            Run(form, "Log_Tick")
            Assert.Contains(">>MAN- ", LogText())
        End Using
    End Sub

    <Fact>
    Sub ManualBrakingShowsTheDeviationTimesTenInEveryProgram()
        ' Each type gets its own form, saved and reloaded through the ini by NewForm.
        For Each acType As Byte In {1, 3, 4, 5}
            Using form = NewForm(acType)
                Aircraft(True, 100, 0)
                Poke(&H3416, 10000, 2)
                Fly(form, 3)
                Assert.True(Field(form, "ManBrake"))
                ' No deceleration against ToeBase 40 and no rain: (0 - 4.0) * 10.
                Assert.Equal(40, form.ProgressBar3.Value)
            End Using
        Next
    End Sub

    <Fact>
    Sub KeysGiveFixedPressuresScaledByTheRunwayFactor()
        Using form = NewForm()
            form.FsPedals.Checked = False
            form.CheckBox4.Checked = True
            Poke(&H894, 1, 2)
            Poke(&H6DB0, 1)
            Fly(form, 3)
            ' With the 1 at 6DB0 the values are fixed at 30 and 15; writing 15 at 7934 then turns
            ' 30 into 33, a factor of 1.1.
            Assert.Equal(30, Peek(&HC01))
            Assert.Equal(15, Peek(&HC00))
            Poke(&H7934, 15)
            Fly(form, 8)
            Assert.Equal(33, Peek(&HC01))
        End Using
    End Sub

    <Fact>
    Sub SwitchLabelsTakeClicksUnlessTheSwitchIsReadFromFsuipc()
        Using form = NewForm()
            Run(form, "Label52_Click")
            form.Prog737()
            Assert.Equal("AB-2", form.Label28.Text)
            form.CheckBox13.Checked = True
            ' With CheckBox13 on, this second click is ignored and AB-2 stays.
            Run(form, "Label80_Click")
            form.Prog737()
            Assert.Equal("AB-2", form.Label28.Text)
        End Using
    End Sub

    <Fact>
    Sub CloseSavesTheSettingsAndEndsTheSession()
        Using form = NewForm()
            form.RadioButton2.Checked = True
            form.Set777()
            File.WriteAllText(Path.Combine(Folder, "MassLog.csi"), "")
            ' Closing writes the 777 choice as type 2 on the first ini line and removes the empty
            ' MassLog.csi made above.
            Run(form, "Button29_Click")
            Assert.Equal("A/C Type     =2", File.ReadAllLines(IniFile)(0))
            Assert.False(File.Exists(Path.Combine(Folder, "MassLog.csi")))
            Assert.True(form.CloseProg.Enabled)
            Assert.True(form.Label78.Text <> "")
        End Using
    End Sub
End Class
