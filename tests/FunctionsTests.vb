Public Class FunctionsTests
    <Fact>
    Public Sub ConvertTextTakesTheLeadingNumberWithinItsRange()
        ' Trailing text after the leading digits is dropped, so "1500us" gives 1500.
        Assert.Equal(1500, Functions.convertText("1500us", Functions.MIN_PULSE, Functions.MAX_PULSE))
        Assert.Equal(600, Functions.convertText("600", Functions.MIN_PULSE, Functions.MAX_PULSE))
        ' One past each end, 599 and 2501, throws OverflowException instead of being clamped.
        Assert.Throws(Of OverflowException)(Function() Functions.convertText("599", Functions.MIN_PULSE, Functions.MAX_PULSE))
        Assert.Throws(Of OverflowException)(Function() Functions.convertText("2501", Functions.MIN_PULSE, Functions.MAX_PULSE))
    End Sub

    <Fact>
    Public Sub ToNumGivesZeroForTextThatIsNoNumber()
        Assert.Equal(3, Functions.toNum("3"))
        Assert.Equal(0, Functions.toNum("COM"))
        ' A number too large for the result gives 0 rather than an exception.
        Assert.Equal(0, Functions.toNum("99999999999"))
    End Sub

    <Fact>
    Public Sub BytesGoLowByteFirst()
        Assert.Equal(CByte(&HDC), Functions.loByte(1500))
        Assert.Equal(CByte(&H5), Functions.hiByte(1500))
        ' 1500 is &H05DC, so the low byte &HDC comes first.
        Assert.Equal(1500UI, Functions.bytesToInt(&HDC, &H5))
    End Sub

    <Fact>
    Public Sub CheckSumIsTheSumOfEarlierBytesMod255()
        ' 200 + 100 + 0 = 300, and 300 Mod 255 = 45.
        Assert.True(Functions.checkSumOk(New Byte() {200, 100, 0, 45}))
        Assert.False(Functions.checkSumOk(New Byte() {200, 100, 0, 44}))
        ' 255 Mod 255 = 0, so a lone 255 checks against 0.
        Assert.True(Functions.checkSumOk(New Byte() {255, 0}))
    End Sub
End Class
