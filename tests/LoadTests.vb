Public Class LoadTests
    <Theory>
    <InlineData(4, "Light Module 2 - Small")>
    <InlineData(6, "Light Module 2 - Small PWM")>
    Public Sub LoadFillsTheFormFromTheModule(ByVal code As Byte, ByVal name As String)
        Dim form As frmMain = ShowForm()
        WithModule(code, Sub() LoadFromModule(form, MODULE_PORT))

        Assert.Equal("Data successful received", form.lblStatus.Text)
        Assert.Equal(name, form.txtDevice.Text)
        ' Numbers come back with a leading space, so the expected text includes it.
        Assert.Equal(" 5", form.txtDelay.Text)
        Assert.Equal(" 1500", form.txtPulse1.Text)
        Assert.Equal(" 1800", form.txtPulse2.Text)
        ' The stand-in's modes are &H1, &H6 and &HF.
        Assert.Equal({True, False, False, False, False, True, True, False, True, True, True, True},
                     {form.chkStrobe1.Checked, form.chkNav1.Checked, form.chkLand1.Checked, form.chkACL1.Checked,
                      form.chkStrobe2.Checked, form.chkNav2.Checked, form.chkLand2.Checked, form.chkACL2.Checked,
                      form.chkStrobe3.Checked, form.chkNav3.Checked, form.chkLand3.Checked, form.chkACL3.Checked})
        ' Navigation lists come before landing lists, since the test expects list i to hold index
        ' i after a code-6 load.
        Dim lists() As ComboBox = {form.cmbNav1PWM, form.cmbNav2PWM, form.cmbNav3PWM, form.cmbLand1PWM, form.cmbLand2PWM, form.cmbLand3PWM}
        For i As Integer = 0 To 5
            ' Code 6 sends the levels 25 to 150, list indexes 0 to 5.
            Assert.Equal(code = 6, lists(i).Visible)
            ' For code 4 the lists stay hidden and at index 0.
            Assert.Equal(If(code = 6, i, 0), lists(i).SelectedIndex)
        Next
        Assert.True(form.cmdSave.Enabled)
        Assert.True(form.cmdDefault.Enabled)
    End Sub

    <Fact>
    Public Sub InvalidFramesLeaveTheFormAsItWas()
        Dim form As frmMain = ShowForm()
        form.txtPulse1.Text = "1234"
        Dim good() As Byte = {6, &HDC, &H5, &H8, &H7, &H1, &H6, &HF, 5, 25, 50, 75, 100, 125, 150, 0}
        ' 273 for the first nine bytes plus 525 for the levels is 798, and 798 Mod 255 = 33.
        good(15) = good.Take(15).Sum(Function(b) CInt(b)) Mod 255

        Call New LM2S_PWM().received(good.Take(10).ToArray())
        Assert.Equal("Invalid Data: Length (10)", form.lblStatus.Text)

        ' Ten bytes fit the LM2S length, and its checksum 33 does not match these bytes (273 Mod
        ' 255 = 18), yet the status names the code, so the code is checked before the checksum.
        Call New LM2S().received(good.Take(9).Concat({good(15)}).ToArray())
        Assert.Equal("Invalid Data: Device Code", form.lblStatus.Text)

        ' Byte 15 becomes 34, leaving length and code right so only the checksum fails.
        good(15) += 1
        Call New LM2S_PWM().received(good)
        Assert.Equal("Invalid Data: Checksum", form.lblStatus.Text)

        Assert.Equal("1234", form.txtPulse1.Text)
        Assert.Equal("", form.txtDevice.Text)
    End Sub

    <Fact>
    Public Sub AModuleOfAnotherCodeIsUnknown()
        Dim form As frmMain = ShowForm()
        WithModule(5, Sub() LoadFromModule(form, MODULE_PORT))

        Assert.Equal("Unknown Device", form.lblStatus.Text)
        Assert.False(form.cmdSave.Enabled)
        Assert.Equal("", form.txtDevice.Text)
    End Sub

    <Fact>
    Public Sub APortThatCannotOpenShowsTheError()
        Dim form As frmMain = ShowForm()
        ' Removes any leftover COM98 link so opening fails; the expected message comes from
        ' opening the same name directly, so no platform text is written into the test.
        IO.File.Delete("COM98")
        Dim expected As String = Assert.ThrowsAny(Of Exception)(Sub() Call New IO.Ports.SerialPort("COM98").Open()).Message

        LoadFromModule(form, 98)

        Assert.Equal(expected, form.lblStatus.Text)
        ' With tmrReceive off, PumpWhile returned at once instead of at its 5 s deadline.
        Assert.False(form.tmrReceive.Enabled)
        Assert.False(form.cmdSave.Enabled)
    End Sub
End Class
