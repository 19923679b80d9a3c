''' <summary>
''' Checks the main window as ShowForm opens it: the ready status, the ten entries and starting
''' choice of the six level lists, and that each navigation or landing check box turns its own level
''' list on and off. Each test asks ShowForm for a new default instance, so state left by an earlier
''' test does not carry over.
''' </summary>
Public Class FormTests
    <Fact>
    Public Sub StartShowsReadyAndSixLevelListsAtDauer()
        Dim form As frmMain = ShowForm()

        Assert.True(form.Visible)
        Assert.Equal("Ready", form.lblStatus.Text)
        Dim expected As New List(Of String)
        ' The nine percentages 10% to 90% come first, so expected holds ten entries with "Dauer"
        ' last.
        For k As Integer = 1 To 9
            expected.Add(k * 10 & "%")
        Next
        expected.Add("Dauer")
        For Each list As ComboBox In {form.cmbNav1PWM, form.cmbLand1PWM, form.cmbNav2PWM, form.cmbLand2PWM, form.cmbNav3PWM, form.cmbLand3PWM}
            ' Items holds objects; Cast(Of String) lets Assert.Equal compare them entry by entry
            ' with the expected strings.
            Assert.Equal(expected, list.Items.Cast(Of String))
            Assert.Equal("Dauer", list.SelectedItem)
        Next
    End Sub

    <Fact>
    Public Sub NavAndLandingBoxesEnableTheirLevelLists()
        Dim form As frmMain = ShowForm()
        Dim pairs As New Dictionary(Of CheckBox, ComboBox) From {
            {form.chkNav1, form.cmbNav1PWM}, {form.chkLand1, form.cmbLand1PWM},
            {form.chkNav2, form.cmbNav2PWM}, {form.chkLand2, form.cmbLand2PWM},
            {form.chkNav3, form.cmbNav3PWM}, {form.chkLand3, form.cmbLand3PWM}}

        For Each pair As KeyValuePair(Of CheckBox, ComboBox) In pairs
            pair.Key.Checked = True
            ' The box's name is the failure message, so a broken pair names itself; unchecking
            ' afterwards shows the list follows the box both ways.
            Assert.True(pair.Value.Enabled, pair.Key.Name)
            pair.Key.Checked = False
            Assert.False(pair.Value.Enabled, pair.Key.Name)
        Next
    End Sub
End Class
