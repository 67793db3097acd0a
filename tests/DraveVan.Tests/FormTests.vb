''' <summary>
''' Checks the form's panels, timers, tray menu, tooltips and compact view by calling its handlers
''' on a connected form from NewForm. Most results are asserted straight after a property is set, so
''' the form reacts to the assignment itself with no timer pass in between.
''' </summary>
Public Class FormTests

    <Fact>
    Sub CalculatorShowsTheStoppingDistance()
        Using form = NewForm(5)
            Show(form)
            Assert.False(form.Panel2.Visible)
            ' Panel2 stays hidden after two clicks and shows on the third, with CalcTimer running.
            Run(form, "Button1_Click")
            Run(form, "Button1_Click")
            Assert.False(form.Panel2.Visible)
            Run(form, "Button1_Click")
            Assert.True(form.Panel2.Visible)
            Assert.True(form.CalcTimer.Enabled)
            ' 140 and 6 give 1418, RadioButton9 turns that into 4653, and 300 gives the dashes;
            ' the timer tick then hides the panel.
            form.TextBox1.Text = "140"
            form.TextBox2.Text = "6"
            Assert.Equal("1418", form.Label43.Text)
            form.RadioButton9.Checked = True
            Assert.Equal("4653", form.Label43.Text)
            form.TextBox1.Text = "300"
            Assert.Equal("  - - -", form.Label43.Text)
            Run(form, "CalcTimer_Tick")
            Assert.False(form.CalcTimer.Enabled)
            Assert.False(form.Panel2.Visible)
        End Using
    End Sub

    <Fact>
    Sub SetupShowsLivePedalsAndFinishes()
        Using form = NewForm()
            Run(form, "FSUIPC_Setup_Click")
            Assert.True(form.Config_FSUIPC.Enabled)
            ' A pedal value of 8000, polled and passed through Prog737, shows as 200 on the setup
            ' bar.
            Poke(&H3416, 8000, 2)
            Run(form, "FSUIPC_Tick")
            form.Prog737()
            Run(form, "Config_FSUIPC_Tick")
            Assert.Equal(200, form.ProgressBar7.Value)
            Assert.Equal("0", form.Label56.Text)
            Assert.Equal("OFF", form.Label62.Text)
            Run(form, "Button2_Click")
            Assert.False(form.Config_FSUIPC.Enabled)
        End Using
    End Sub

    <Fact>
    Sub TrayMenuTracesAndShows()
        Using form = NewForm()
            ' Tracing starts on, so the first click stops the Log timer and unchecks the item, and
            ' the second restores both.
            Run(form, "SmallTrace_Click")
            Assert.False(form.Log.Enabled)
            Assert.False(form.SmallTrace.Checked)
            Run(form, "SmallTrace_Click")
            Assert.True(form.Log.Enabled)
            Show(form)
            form.Hide()
            form.WindowState = FormWindowState.Minimized
            ' SmallShow brings a hidden, minimized form back visible and in normal state.
            Run(form, "SmallShow_Click")
            Assert.True(form.Visible)
            Assert.Equal(FormWindowState.Normal, form.WindowState)
        End Using
    End Sub

    <Fact>
    Sub ToolTipsFollowTheLanguageAndCanBeSwitchedOff()
        Using form = NewForm()
            ' CheckBox9 switches the tooltips off in either language; CheckBox1 moves from
            ' ToolTip1 to ToolTip2 and to German texts.
            form.CheckBox9.Checked = True
            Assert.False(form.ToolTip1.Active)
            form.CheckBox9.Checked = False
            Assert.True(form.ToolTip1.Active)
            Assert.False(form.ToolTip2.Active)
            form.CheckBox1.Checked = True
            Assert.True(form.ToolTip2.Active)
            Assert.False(form.ToolTip1.Active)
            Assert.Equal("KEIN DISARM Sound", form.CheckBox5.Text)
            form.CheckBox9.Checked = True
            Assert.False(form.ToolTip2.Active)
        End Using
    End Sub

    <Fact>
    Sub CompactViewReturnsToItsSavedPosition()
        Using form = NewForm()
            SetField(form, "xPos", 300)
            SetField(form, "yPos", 200)
            ' Compact view also checks CheckBox8, and its timer moves the form to the saved xPos
            ' and yPos, then stops.
            form.CheckBox2.Checked = True
            Assert.True(form.CheckBox8.Checked)
            Assert.True(form.Narrow_Bar.Enabled)
            Run(form, "Narrow_Bar_Tick")
            Assert.Equal(New Drawing.Point(300, 200), form.Location)
            Assert.False(Field(form, "firstStart"))
            Assert.False(form.Narrow_Bar.Enabled)
        End Using
    End Sub
End Class
