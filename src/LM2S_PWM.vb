''' <summary>
''' Handles frames like the small module, but with device code 6 and a 16-byte frame. After the
''' delay at byte 8, bytes 9 to 11 carry the first PWM value for each of three outputs, bytes 12 to
''' 14 carry the second, and byte 15 holds the checksum. The form works in PWM indices 0 to 9, so
''' send maps indices to bytes and received maps them back. Decoded data marks the PWM controls
''' visible.
''' </summary>
Public Class LM2S_PWM
    Implements LM

    Public Function getName() As String Implements LM.getName
        Return "Light Module 2 - Small PWM"
    End Function

    Public Function getShort() As String Implements LM.getShort
        Return "LM2-S PWM"
    End Function

    Public Function getFrameSize() As Integer Implements LM.getFrameSize
        Return 16
    End Function

    Private Function pwmIndexToByte(ByVal i As Integer) As Byte
        ' Indices step by 25 from 25 up to 225, with index 9 jumping to 255; any index outside 0
        ' to 9 falls back to 25.
        Select Case i
            Case 0
                Return 25
            Case 1
                Return 50
            Case 2
                Return 75
            Case 3
                Return 100
            Case 4
                Return 125
            Case 5
                Return 150
            Case 6
                Return 175
            Case 7
                Return 200
            Case 8
                Return 225
            Case 9
                Return 255
        End Select

        Return 25
    End Function

    Private Function pwmToIndex(ByVal pwm As Byte)

        ' Inverse of pwmIndexToByte; a byte not in the table, such as 30, decodes to index 0 and
        ' is therefore resent as 25.
        Select Case pwm
            Case 25
                Return 0
            Case 50
                Return 1
            Case 75
                Return 2
            Case 100
                Return 3
            Case 125
                Return 4
            Case 150
                Return 5
            Case 175
                Return 6
            Case 200
                Return 7
            Case 225
                Return 8
            Case 255
                Return 9
        End Select

        Return 0
    End Function

    Public Sub received(ByVal data() As Byte) Implements LM.received
        ' Length is checked before anything else so that reads up to index 15 below stay in range;
        ' each rejection leaves the form untouched.
        If data.Length <> getFrameSize() Then
            frmMain.lblStatus.Text = "Invalid Data: Length (" & data.Length & ")"
            Beep()
            Return
        End If

        If data(0) <> getDeviceCode() Then
            frmMain.lblStatus.Text = "Invalid Data: Device Code"
            Beep()
            Return
        End If

        If Not Functions.checkSumOk(data) Then
            frmMain.lblStatus.Text = "Invalid Data: Checksum"
            Beep()
            Return
        End If

        Dim d As New GuiData
        d.pulse1 = Functions.bytesToInt(data(1), data(2))
        d.pulse2 = Functions.bytesToInt(data(3), data(4))
        d.delay = data(8)

        For x As Integer = 0 To 2
            For i As Integer = 0 To 3
                d.channels(x, i) = data(5 + x) And (1 << i)
            Next
        Next

        For i As Integer = 0 To 2
            ' Byte 9+i becomes pwm(i,0), so 175 at byte 10 gives pwm(1,0) = 6.
            d.pwm(i, 0) = pwmToIndex(data(9 + i))
        Next

        For i As Integer = 0 To 2
            d.pwm(i, 1) = pwmToIndex(data(12 + i))
        Next

        ' Shows the PWM controls; the small module's decoded data leaves this flag False.
        d.pwmsVisible = True
        d.deviceName = getName()

        frmMain.lblStatus.Text = "Data successful received"
        frmMain.setGUI(d)
    End Sub

    Public Sub send() Implements LM.send
        Dim data As GuiData = frmMain.getGUI()
        Dim frame(getFrameSize() - 1) As Byte

        frame(0) = getDeviceCode()

        frame(1) = Functions.loByte(data.pulse1) 'pulse1lo
        frame(2) = Functions.hiByte(data.pulse1) 'pulse1hi
        frame(3) = Functions.loByte(data.pulse2) 'pulse2lo
        frame(4) = Functions.hiByte(data.pulse2) 'pulse2hi

        Dim bit As Byte = 0
        For box As Integer = 0 To 2
            bit = 0
            For i As Integer = 0 To 3
                If data.channels(box, i) Then bit = bit Or (1 << i)
            Next

            frame(5 + box) = bit
        Next

        frame(8) = data.delay

        ' Column 0 of pwm goes to bytes 9 to 11 and column 1 to bytes 12 to 14, the same positions
        ' that received reads, so each index from 0 to 9 survives a round trip.
        frame(9) = pwmIndexToByte(data.pwm(0, 0))
        frame(10) = pwmIndexToByte(data.pwm(1, 0))
        frame(11) = pwmIndexToByte(data.pwm(2, 0))

        frame(12) = pwmIndexToByte(data.pwm(0, 1))
        frame(13) = pwmIndexToByte(data.pwm(1, 1))
        frame(14) = pwmIndexToByte(data.pwm(2, 1))

        Dim chksum As Integer = 0
        ' Sums bytes 0 to 14 mod 255, matching checkSumOk over a 16-byte frame.
        For i As Integer = 0 To 14
            chksum += frame(i)
        Next

        frame(15) = chksum Mod 255

        frmMain.sendSerial(frame)
    End Sub

    Public Function getDeviceCode() As Byte Implements LM.getDeviceCode
        Return 6
    End Function

    Public Overrides Function ToString() As String
        Return getName()
    End Function

    Public Function getDefaults() As GuiData Implements LM.getDefaults
        Dim data As New GuiData
        data.pulse1 = 1300
        data.pulse2 = 1600
        data.delay = 3

        data.channels(1, 0) = True
        data.channels(1, 1) = True
        data.channels(1, 2) = False
        data.channels(1, 3) = True

        data.channels(2, 0) = True
        data.channels(2, 1) = True
        data.channels(2, 2) = True
        data.channels(2, 3) = True

        data.pwmsVisible = True
        For i As Integer = 0 To 2
            For ii As Integer = 0 To 1
                ' Index 9 encodes as 255, so every PWM byte starts at 255.
                data.pwm(i, ii) = 9
            Next
        Next
        data.deviceName = getName()

        Return data
    End Function
End Class
