''' <summary>
''' Checks LMVersion's long and short names for codes 1 to 5, that code 4 alone counts as supported,
''' and that codes outside that run, here 0 and 6, give "Unknown".
''' </summary>
Public Class LMVersionTests
    <Fact>
    Public Sub NamesFollowTheVersionCode()
        Dim v As New LMVersion
        Dim names() As String = {"Light Module 1", "Light Module 2", "Light Module 3", "Light Module 2-Small", "Light Module 4"}
        Dim shorts() As String = {"LM1", "LM2", "LM3", "LM2-S", "LM4"}
        For code As Byte = 1 To 5
            Assert.Equal(names(code - 1), v.getNameFromVersion(code))
            Assert.Equal(shorts(code - 1), v.getShortNameFromVersion(code))
            Assert.Equal(code = 4, v.isSupported(code))
        Next
        Assert.Equal("Unknown", v.getNameFromVersion(6))
        Assert.Equal("Unknown", v.getShortNameFromVersion(0))
        Assert.False(v.isSupported(6))
    End Sub
End Class
