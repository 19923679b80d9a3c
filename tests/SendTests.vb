Public Class SendTests
    <Theory>
    <InlineData(4)>
    <InlineData(6)>
    Public Sub SendWritesTheChangesThatTheNextLoadReadsBack(ByVal code As Byte)
        Dim form As frmMain = ShowForm()
        WithModule(code,
            Sub()
                LoadFromModule(form, MODULE_PORT)
                form.txtDelay.Text = "12"
                form.txtPulse1.Text = "2000"
                form.txtPulse2.Text = "700"
                form.chkStrobe1.Checked = False
                form.chkACL2.Checked = True
                ' Set for code 4 too, where the lists are hidden; the read-back shows whether they
                ' were sent.
                form.cmbNav2PWM.SelectedIndex = 9
                form.cmbLand1PWM.SelectedIndex = 8
                form.cmdSave.PerformClick()
                PumpWhile(Function() form.tmrAck.Enabled)
                Assert.Equal("Data sent. OK", form.lblStatus.Text)

                ' A new form, so the assertions below can pass only from values read back, not
                ' from the edits left in the old one.
                form = ShowForm()
                LoadFromModule(form, MODULE_PORT)
            End Sub)

        Assert.Equal("Data successful received", form.lblStatus.Text)
        Assert.Equal(" 12", form.txtDelay.Text)
        Assert.Equal(" 2000", form.txtPulse1.Text)
        Assert.Equal(" 700", form.txtPulse2.Text)
        Assert.False(form.chkStrobe1.Checked)
        Assert.True(form.chkACL2.Checked)
        ' Not edited; its mode bit from the start frame came back with the rest of the frame.
        Assert.True(form.chkNav2.Checked)
        ' LM2S sends no levels; LM2S_PWM sends them all, the stand-in's 150 (&H96) among them.
        Assert.Equal(If(code = 6, 9, 0), form.cmbNav2PWM.SelectedIndex)
        Assert.Equal(If(code = 6, 8, 0), form.cmbLand1PWM.SelectedIndex)
        Assert.Equal(If(code = 6, 5, 0), form.cmbLand3PWM.SelectedIndex)
    End Sub

    <Fact>
    Public Sub ADelayOutsideItsRangeIsRefused()
        Dim form As frmMain = ShowForm()
        WithModule(4,
            Sub()
                LoadFromModule(form, MODULE_PORT)
                form.txtDelay.Text = "99"
                form.cmdSave.PerformClick()
                PumpWhile(Function() form.tmrAck.Enabled)
            End Sub)

        Assert.Equal("Error: NAK received.", form.lblStatus.Text)
    End Sub

    <Theory>
    <InlineData(4)>
    <InlineData(6)>
    Public Sub DefaultSettingsShowTheDefaultsOfTheKindLoaded(ByVal code As Byte)
        Dim form As frmMain = ShowForm()
        WithModule(code, Sub() LoadFromModule(form, MODULE_PORT))
        form.cmdDefault.PerformClick()

        ' A new object of the same kind the load chose gives the expected values.
        Dim expected As GuiData = If(code = 6, New LM2S_PWM().getDefaults(), New LM2S().getDefaults())
        Dim shown As GuiData = form.getGUI()
        Assert.Equal(expected.delay, shown.delay)
        Assert.Equal(expected.pulse1, shown.pulse1)
        Assert.Equal(expected.pulse2, shown.pulse2)
        Assert.Equal(expected.channels, shown.channels)
        Assert.Equal(expected.pwm, shown.pwm)
        ' One list's visibility stands for all six, which the load test shows move together.
        Assert.Equal(expected.pwmsVisible, form.cmbNav1PWM.Visible)
        Assert.Equal(expected.deviceName, form.txtDevice.Text)
    End Sub
End Class
