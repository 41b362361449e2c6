''' <summary>
''' The main window's work with the unit, through the FTD2XX stand-in, after its Timer1 has connected.
''' </summary>
Public Class UnitTests

    <Fact>
    Public Sub ProgramThenReadBringsBackTheCalibration()
        OnForm(Sub()
                   Dim f As Form1 = MainForm
                   Reconnect(Nothing, Nothing, DEVICE_NAME)
                   SetFields(1)
                   f.TextBoxDescription.Text = "engine 7"
                   ' The calibration image is captured before programming so it can be compared
                   ' with what is written to the EEPROM file.
                   Dim image As String = device_mod.CollectCalibration()

                   f.ButtonProgram.PerformClick()

                   Assert.Equal("ok", f.LabelProgram.Text)
                   Dim eeprom As Byte() = IO.File.ReadAllBytes(Environment.GetEnvironmentVariable("UNIT_EEPROM"))
                   ' The image is hex text, two characters per byte, so skipping 18 characters
                   ' skips 9 bytes. This matches the EEPROM from offset 9 for 122 bytes, which is
                   ' 244 hex characters; the first 9 bytes are not compared.
                   Assert.Equal(image.Substring(18), String.Concat(eeprom.Skip(9).Take(122).Select(Function(b) b.ToString("X2"))))
                   ' The description is stored space-padded to 16 ASCII bytes at offset 496, so
                   ' "engine 7" gains eight trailing spaces.
                   Assert.Equal("engine 7        ", Text.Encoding.ASCII.GetString(eeprom, 496, 16))

                   ' Fields are overwritten and the description is cleared, so the assertions
                   ' after the read can only pass if the read restores the programmed values.
                   SetFields(2)
                   f.TextBoxDescription.Text = ""
                   f.ButtonRead.PerformClick()

                   Assert.Equal("ok", f.LabelRead.Text)
                   Assert.Equal("engine 7        ", f.TextBoxDescription.Text)
                   AssertFields(1)

                   ' The programmer is lost during a read: the window unlocks again.
                   ftHandle = 0
                   f.ButtonRead.PerformClick()

                   Assert.Equal("error", f.LabelRead.Text)
                   ' After the failure, both the About menu item and the description box must be
                   ' enabled again.
                   Assert.Equal({True, True}, {f.AboutToolStripMenuItem.Enabled, f.TextBoxDescription.Enabled})
                   ' This restores the connection that the lost-handle step broke.
                   Reconnect(Nothing, Nothing, DEVICE_NAME)
               End Sub)
    End Sub

    <Fact>
    Public Sub MonitorShowsTheLiveData()
        OnForm(Sub()
                   Dim f As Form1 = MainForm
                   Reconnect(Nothing, Nothing, DEVICE_NAME)
                   Dim monitor As FormMonitor = DalveLin.My.MyProject.Forms.FormMonitor

                   f.MonitorToolStripMenuItem.PerformClick()
                   ' Waiting until RPM shows 3000 ensures live data has arrived before the
                   ' remaining labels are checked.
                   WaitFor(Function() monitor.LabelRpm.Text = "3000")

                   Assert.Equal({"12.3", "#2", "REV LIMIT", "13.8"}, {monitor.LabelIgnAngle.Text, monitor.LabelIgnMap.Text, monitor.LabelRevLimit.Text, monitor.Vcc.Text})
                   ' The main window stays disabled while the monitor is open, and the Exit button
                   ' re-enables it.
                   Assert.False(f.Enabled)
                   monitor.Button_Exit.PerformClick()
                   Assert.True(f.Enabled)
               End Sub)
    End Sub

    <Fact>
    Public Sub IgnitionTestIsAcknowledged()
        OnForm(Sub()
                   Reconnect(Nothing, Nothing, DEVICE_NAME)
                   ' comErr is preset to 1, so reading 0 afterwards shows that the acknowledged
                   ' ignition test cleared it.
                   comErr = 1

                   MainForm.ButtonIgnitionTest.PerformClick()

                   Assert.Equal(0, comErr)
               End Sub)
    End Sub

    <Fact>
    Public Sub AboutShowsTheUnitVersions()
        OnForm(Sub()
                   ' The reply is built from pieces: "07" becomes the boot version, "01020304"
                   ' appears in the software version, and "0506" becomes the data version.
                   Reconnect(Nothing, "B301" & "07" & "01020304" & "0506", DEVICE_NAME)

                   MainForm.AboutToolStripMenuItem.PerformClick()

                   Dim about As FormAbout = DalveLin.My.MyProject.Forms.FormAbout
                   Assert.Equal({"07", "435.01.020304", "0506"}, {about.LabelBootVer.Text, about.LabelSoftwareVer.Text, about.LabelDataVer.Text})
                   about.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub AnotherDeviceIsNotSupported()
        OnForm(Sub()
                   Reconnect(Nothing, "2C01", "not supported")

                   ' Read, Program and Monitor must all stay disabled for an unsupported device.
                   Assert.Equal({False, False, False}, {MainForm.ButtonRead.Enabled, MainForm.ButtonProgram.Enabled, MainForm.MonitorToolStripMenuItem.Enabled})
               End Sub)
    End Sub

    <Fact>
    Public Sub NoAnswerShowsNotConnected()
        OnForm(Sub()
                   Dim f As Form1 = MainForm

                   ' When the unit is silent, comErr becomes 1 but the programmer label still
                   ' reads "connected".
                   Reconnect("silent", Nothing, "not connected")
                   Assert.Equal(1, comErr)
                   Assert.Equal("connected", f.LabelFTconnect.Text)

                   ' With "none", the label changes to "not connected" and the tab control is
                   ' disabled.
                   Reconnect("none", Nothing, "not connected")
                   Assert.Equal("not connected", f.LabelFTconnect.Text)
                   Assert.False(f.TabControl1.Enabled)

                   ' Without a programmer the maps cannot be edited; the other tests need the unit back.
                   Reconnect(Nothing, Nothing, DEVICE_NAME)
               End Sub)
    End Sub

End Class
