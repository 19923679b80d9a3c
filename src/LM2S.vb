''' <summary>
''' Handles a module with device code 4 and a 10-byte frame laid out as code, pulse1 lo/hi, pulse2
''' lo/hi, three channel bitmasks, delay and checksum. Send reads the form state through
''' frmMain.getGUI, packs it and hands it to frmMain.sendSerial. Received validates an incoming
''' frame and pushes the decoded values back through frmMain.setGUI.
''' </summary>
Public Class LM2S
    Implements LM

    Public Function getName() As String Implements LM.getName
        Return "Light Module 2 - Small"
    End Function

    Public Function getShort() As String Implements LM.getShort
        Return "LM2-S"
    End Function

    Public Sub received(ByVal data() As Byte) Implements LM.received
        ' The length check runs first so the fixed indices below stay in range; each rejection
        ' sets the status, beeps and leaves the form unchanged.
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

        For box As Integer = 0 To 2
            For i As Integer = 0 To 3
                ' Bit i of byte 5+box is channel i, so byte 11 (binary 1011) sets channels 0, 1
                ' and 3; any nonzero masked result converts to True.
                d.channels(box, i) = data(5 + box) And (1 << i)
            Next
        Next

        d.deviceName = getName()

        frmMain.lblStatus.Text = "Data successful received"
        frmMain.setGUI(d)
    End Sub

    Public Function getFrameSize() As Integer Implements LM.getFrameSize
        Return 10
    End Function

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

        Dim chksum As Integer = 0
        ' Sums bytes 0 to 8 the same way checkSumOk does, so a frame built here passes its own
        ' receive check; a sum of 1300 stores 1300 mod 255 = 25.
        For i As Integer = 0 To 8
            chksum += frame(i)
        Next

        frame(9) = chksum Mod 255

        frmMain.sendSerial(frame)
    End Sub

    Public Function getDeviceCode() As Byte Implements LM.getDeviceCode
        Return 4
    End Function

    Public Overrides Function ToString() As String
        Return getName()
    End Function

    Public Function getDefaults() As GuiData Implements LM.getDefaults
        Dim data As New GuiData
        data.pulse1 = 1300
        data.pulse2 = 1600
        data.delay = 3

        ' Row 0 stays all False by default, and every PWM entry stays 0.
        data.channels(1, 0) = True
        data.channels(1, 1) = True
        data.channels(1, 2) = False
        data.channels(1, 3) = True

        data.channels(2, 0) = True
        data.channels(2, 1) = True
        data.channels(2, 2) = True
        data.channels(2, 3) = True
        data.deviceName = getName()

        Return data
    End Function
End Class
