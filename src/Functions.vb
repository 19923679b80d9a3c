''' <summary>
''' Shared helpers parse bounded numbers from text, split and join 16-bit values as low and high
''' bytes, and verify the sum-mod-255 checksum that the module frames carry.
''' </summary>
Public Class Functions
    Public Const MIN_PULSE As Integer = 600
    Public Const MAX_PULSE As Integer = 2500

    Public Const MIN_DELAY As Integer = 0
    Public Const MAX_DELAY As Integer = 30

    Public Shared Function convertText(ByVal txt As String, ByVal min As Integer, ByVal max As Integer) As Integer
        Try
            ' Val reads only the leading numeric part and Int floors it, so "12.9abc" yields 12;
            ' results outside min..max raise OverflowException.
            Dim num As Integer = CInt(Int(Microsoft.VisualBasic.Val(txt)))
            If num < min Or num > max Then Throw New OverflowException()
            Return num
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Public Shared Function toNum(ByVal txt As String) As Integer
        Try
            ' A conversion failure yields 0 instead of an exception.
            Return CInt(Int(Microsoft.VisualBasic.Val(txt)))
        Catch ex As Exception
            Return 0
        End Try
    End Function

    Public Shared Function bytesToInt(ByVal lo As Byte, ByVal hi As Byte) As UInt32
        Dim value As UInt32 = hi
        value <<= 8
        ' For hi 5 and lo 20 the value is 5*256+20 = 1300.
        value += lo

        Return value
    End Function

    Public Shared Function hiByte(ByVal value As UInt32) As Byte
        Return value >> 8 And 255
    End Function

    Public Shared Function loByte(ByVal value As UInt32) As Byte
        Return value And 255
    End Function

    Public Shared Function checkSumOk(ByVal b() As Byte) As Boolean
        Dim chksum As Integer = 0

        For i As Integer = 0 To b.Length - 2
            chksum += b(i)
        Next

        ' Sums every byte but the last, reduces the sum mod 255 into 0..254, and compares it with
        ' the last byte.
        Return (chksum Mod 255) = b(b.Length - 1)
    End Function
End Class
