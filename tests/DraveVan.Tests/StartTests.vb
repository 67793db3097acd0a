''' <summary>
''' Checks the settings file that NewForm writes and reads back, and checks that the licence check
''' refuses a wrong key.
''' </summary>
Public Class StartTests

    <Fact>
    Sub SettingsAreWrittenWithDefaultsAndReadBack()
        Using form = NewForm()
            Dim ini = File.ReadAllLines(IniFile)
            Assert.Equal("A/C Type     =1", ini(0))
            Assert.Equal("Custom 1", ini(21))
            Assert.Equal("140", ini(22))

            ini(0) = "A/C Type     =6"
            ini(28) = "Wet Jet"
            ini(30) = "55"
            ini(53) = "AxisA-Max    =16383"
            File.WriteAllLines(IniFile, ini)
            form.Set_ini_Reader()
            form.Set_ini_Writer()
            Assert.Equal("AxisA-Max    =16383", File.ReadAllLines(IniFile)(53))
            Assert.True(form.RadioButton6.Checked)
            Assert.Equal("Wet Jet", form.RadioButton6.Text)
            Assert.Equal(55, form.HScrollBar2.Value)
            Assert.True(form.Custom.Enabled)
        End Using
    End Sub

    <Fact>
    Sub WithoutAValidKeyTheCheckRefuses()
        File.WriteAllText(Path.Combine(Folder, "Code.ini"), "pilot@example.com" & vbLf)
        File.Delete(Path.Combine(Folder, "CodeIP.ini"))
        Using form = NewForm()
            ' Dismissing closes the key box FileCreator opens and returns its text, while
            ' Assert.Throws takes the exception the call ends with.
            Dim said = Dismissing(Sub() Assert.Throws(Of NullReferenceException)(Sub() form.FileCreator()))
            Assert.Contains("User Key - SELLAVEX AutoBrake", said)
            Assert.False(Field(form, "CodeCorrect"))
            Assert.True(form.CloseProg.Enabled)
            Assert.False(form.TryFSUIPC.Enabled)
        End Using
        File.Delete(Path.Combine(Folder, "Code.ini"))
        ' Once the form is disposed, the log holds the PC code line and the wrong-key message, and
        ' no CodeIP.ini has been written.
        Assert.Contains("PC-Code       --> CA", File.ReadAllText(LogFile))
        Assert.Contains("Registration Key is wrong!", File.ReadAllText(LogFile))
        Assert.False(File.Exists(Path.Combine(Folder, "CodeIP.ini")))
    End Sub
End Class
