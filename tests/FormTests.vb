Public Class FormTests
    <Fact>
    Public Sub StartShowsReadyAndSixLevelListsAtDauer()
        Dim form As frmMain = ShowForm()

        Assert.True(form.Visible)
        Assert.Equal("Ready", form.lblStatus.Text)
        Dim expected As New List(Of String)
        For k As Integer = 1 To 9
            expected.Add(k * 10 & "%")
        Next
        expected.Add("Dauer")
        For Each list As ComboBox In {form.cmbNav1PWM, form.cmbLand1PWM, form.cmbNav2PWM, form.cmbLand2PWM, form.cmbNav3PWM, form.cmbLand3PWM}
            Assert.Equal(expected, list.Items.Cast(Of String))
            Assert.Equal("Dauer", list.SelectedItem)
        Next
    End Sub
End Class
