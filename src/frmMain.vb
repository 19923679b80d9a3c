''' <summary>
''' Configures a module over a serial port and mirrors its settings in this window. Load sets the
''' port to 2400 baud, 8N1, Windows-1252, and gathers each mode's checkboxes and PWM lists into
''' arrays. Reading sends a request byte, then tmrReceive reads the reply and hands it to the first
''' registered LM whose device code equals the reply's first byte. That device becomes currentDevice
''' and enables saving and defaults. sendSerial writes "7" plus a payload, then tmrAck checks for
''' byte 6. setGUI and getGUI convert between GuiData and the controls.
''' </summary>
Public Class frmMain

    Private lmVersion As Byte
    ''' <summary>
    ''' Rows are the three modes and columns are strobe, nav, land and ACL. VB bounds are upper
    ''' bounds, so only indices 0-2 by 0-3 are filled and used.
    ''' </summary>
    Private modeChecks(3, 4) As CheckBox
    ''' <summary>
    ''' Row per mode; column 0 is the nav PWM list and column 1 the land PWM list.
    ''' </summary>
    Private pwmLists(3, 2) As ComboBox
    ''' <summary>
    ''' Handlers searched in tmrReceive_Tick by device code; the first match wins.
    ''' </summary>
    Private devices As New ArrayList
    ''' <summary>
    ''' Set only when a reply matches a registered device; cmdSave and cmdDefault act on it.
    ''' </summary>
    Private currentDevice As LM

    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        serial.BaudRate = 2400
        serial.DataBits = 8
        serial.StopBits = IO.Ports.StopBits.One
        serial.Handshake = IO.Ports.Handshake.None
        serial.Parity = IO.Ports.Parity.None
        serial.Encoding = System.Text.Encoding.GetEncoding("Windows-1252")

        'Set up arrays to represent checkboxes
        modeChecks(0, 0) = chkStrobe1
        modeChecks(0, 1) = chkNav1
        modeChecks(0, 2) = chkLand1
        modeChecks(0, 3) = chkACL1

        pwmLists(0, 0) = cmbNav1PWM
        pwmLists(0, 1) = cmbLand1PWM


        modeChecks(1, 0) = chkStrobe2
        modeChecks(1, 1) = chkNav2
        modeChecks(1, 2) = chkLand2
        modeChecks(1, 3) = chkACL2

        pwmLists(1, 0) = cmbNav2PWM
        pwmLists(1, 1) = cmbLand2PWM


        modeChecks(2, 0) = chkStrobe3
        modeChecks(2, 1) = chkNav3
        modeChecks(2, 2) = chkLand3
        modeChecks(2, 3) = chkACL3

        pwmLists(2, 0) = cmbNav3PWM
        pwmLists(2, 1) = cmbLand3PWM

        'Setup Combobox for Modes Lists
        Dim i As Integer
        Dim j As Integer
        For i = 0 To 2
            For j = 0 To 1
                pwmLists(i, j).Items.Clear()
                Dim k As Integer

                ' Indices 0-8 hold "10%" to "90%" (k=3 gives "30%") and index 9 holds "Dauer", so
                ' a GuiData pwm value of 9 selects "Dauer".
                For k = 1 To 9
                    pwmLists(i, j).Items.Add("" & (k * 10) & "%")
                Next k 'next pwm value in mode list
                pwmLists(i, j).Items.Add("Dauer") 'add "Dauer" as last pwm value to mode list
                pwmLists(i, j).SelectedIndex = 9 'set selection to last pwm value
            Next j 'next mode value
        Next i 'next mode

        ' Registration order decides which handler wins if two report the same device code.
        devices.Add(New LM2S)
        devices.Add(New LM2S_PWM)

        lblStatus.Text = "Ready"
    End Sub

    Private Sub GroupBox1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox1.Enter

    End Sub

    Private Sub cmdLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLoad.Click
        Try

            lblStatus.Text = "Open Port..."
            openSerial()
            lblStatus.Text = "Discard Buffer..."
            ' Clearing stale bytes first means the tick sees only the reply to this request.
            serial.DiscardInBuffer()
            lblStatus.Text = "Sending request..."
            serial.Write(Chr(23))
            lblStatus.Text = "Wait for answer..."

            ' The port stays open; the reply is read in one go when the timer fires.
            tmrReceive.Enabled = True

        Catch ex As Exception
            ' A failed Open is reported and closed in openSerial; a write that fails after it is
            ' reported here.
            If serial.IsOpen Then
                serial.Close()
                lblStatus.Text = ex.Message
                Beep()
            End If
        End Try

    End Sub

    Private Sub GroupBox2_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox2.Enter

    End Sub


    Private Sub Label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label2.Click

    End Sub

    Private Sub chkNav1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkNav1.CheckedChanged
        ' Each PWM list is usable only while its mode is checked; setGUI changing Checked raises
        ' these handlers too.
        cmbNav1PWM.Enabled = chkNav1.Checked
    End Sub


    Private Sub tmrReceive_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrReceive.Tick
        tmrReceive.Enabled = False
        Dim data() As Byte
        ' Only bytes already arrived by the tick are read; any that come later are not part of
        ' data.
        Dim size As Integer = serial.BytesToRead

        If size < 1 Then
            lblStatus.Text = "No answer from module"
            Beep()
            serial.Close()

            Return
        End If

        ' Upper bound size-1 gives exactly size elements.
        ReDim data(size - 1)

        serial.Read(data, 0, size)
        serial.Close()
        Dim i As Integer
        For i = 0 To devices.Count - 1
            Dim device As LM = devices.Item(i)
            ' The first byte is the device code, but the whole array, code included, goes to
            ' received.
            If device.getDeviceCode() = data(0) Then
                device.received(data)
                currentDevice = device
                cmdSave.Enabled = True
                cmdDefault.Enabled = True
                Return
            End If
        Next i
        lblStatus.Text = "Unknown Device"
        Beep()
    End Sub

    Private Sub ToolStripStatusLabel1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub frmMain_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDoubleClick

    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        ' Only reachable after a matching reply has set currentDevice.
        currentDevice.send()
    End Sub

    Private Sub tmrAck_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrAck.Tick
        ' One-shot: disabling first keeps the handler from running again while it works.
        tmrAck.Enabled = False
        If serial.BytesToRead < 1 Then
            Beep()
            lblStatus.Text = "Error: No Answer from Module"
            serial.Close()

            Return
        End If

        ' Only the first reply byte is examined; 6 counts as success and anything else as NAK.
        Dim answer As Byte = serial.ReadByte()
        If answer = &H6 Then
            lblStatus.Text = "Data sent. OK"
        Else
            Beep()
            lblStatus.Text = "Error: NAK received."
        End If
        serial.Close()

    End Sub

    Private Sub txtPulse2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPulse2.TextChanged

    End Sub

    Private Sub Label4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label4.Click

    End Sub


    Private Sub StatusStrip1_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles StatusStrip1.ItemClicked

    End Sub

    Private Sub cmdDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDefault.Click
        setGUI(currentDevice.getDefaults())
    End Sub

    Private Sub grpMode1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grpMode1.Enter

    End Sub

    Private Sub txtPulse1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPulse1.TextChanged

    End Sub

    Private Sub Label3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label3.Click

    End Sub

    Public Sub setGUI(ByVal gui As GuiData)
        ' Str puts a leading space before non-negative numbers, so 5 shows as " 5".
        txtDelay.Text = Str(gui.delay)
        txtPulse1.Text = Str(gui.pulse1)
        txtPulse2.Text = Str(gui.pulse2)

        Dim i, j As Integer
        For i = 0 To 2
            For j = 0 To 3
                ' Only checkbox state is written here; the CheckedChanged handlers then enable or
                ' disable the matching PWM lists.
                modeChecks(i, j).Checked = gui.channels(i, j)
            Next
            For j = 0 To 1
                ' The index follows the list layout built in frmMain_Load, with 9 meaning "Dauer".
                pwmLists(i, j).SelectedIndex = gui.pwm(i, j)
                ' The device's GuiData decides whether the PWM lists are shown at all.
                pwmLists(i, j).Visible = gui.pwmsVisible
            Next
        Next
        ' The device name only flows out to the form; getGUI does not read it back.
        txtDevice.Text = gui.deviceName
    End Sub

    Public Function getGUI() As GuiData
        Dim ret As New GuiData
        ' The port is read into GuiData, but setGUI never writes it back to txtComPort.
        ret.port = toNum(txtComPort.Text)
        ret.delay = toNum(txtDelay.Text)
        ret.pulse1 = toNum(txtPulse1.Text)
        ret.pulse2 = toNum(txtPulse2.Text)

        Dim i, j As Integer

        For i = 0 To 2
            For j = 0 To 3
                ret.channels(i, j) = modeChecks(i, j).Checked
            Next
            For j = 0 To 1
                ' Stores the list index rather than its text, matching what setGUI expects.
                ret.pwm(i, j) = pwmLists(i, j).SelectedIndex
            Next
        Next
        Return ret
    End Function

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Round-trips the controls through GuiData and back.
        Dim gui As GuiData = getGUI()
        setGUI(gui)
    End Sub


    ''' <summary>
    ''' Public, so callers outside the form can transmit a payload through the same port.
    ''' </summary>
    Public Sub sendSerial(ByVal data() As Byte)
        Dim i As Integer
        Try

            openSerial()
            serial.DiscardInBuffer()
            ' The "7" header goes before the payload bytes.
            serial.Write("7")

            For i = 0 To data.Length - 1
                ' Each payload byte goes out as one character. This depends on the Windows-1252
                ' encoding set in frmMain_Load.
                serial.Write(Chr(data(i)))
            Next
            ' The port stays open until tmrAck_Tick reads the reply and closes it.
            tmrAck.Enabled = True
        Catch ex As Exception
            If serial.IsOpen Then
                serial.Close()
                lblStatus.Text = ex.Message
                Beep()
            End If
        End Try

    End Sub

    Private Sub openSerial()
        Try
            ' The port name is "COM" followed by the number taken from txtComPort.
            serial.PortName = "COM" & toNum(txtComPort.Text)
            serial.Open()

        Catch ex As Exception

            ' Closing here leaves the port shut, so the callers' IsOpen checks skip their own
            ' reporting.
            serial.Close()
            Me.lblStatus.Text = ex.Message
            Beep()
            ' Rethrowing stops the caller before it writes. The port is closed now, so the callers'
            ' Catch blocks leave the message shown here as the only report.
            Throw ex
        End Try
    End Sub

    Private Sub chkLand1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkLand1.CheckedChanged
        ' Same pairing as chkNav1: the land PWM list follows its checkbox.
        cmbLand1PWM.Enabled = chkLand1.Checked
    End Sub

    Private Sub chkNav2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkNav2.CheckedChanged
        cmbNav2PWM.Enabled = chkNav2.Checked
    End Sub

    Private Sub chkNav3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkNav3.CheckedChanged
        cmbNav3PWM.Enabled = chkNav3.Checked
    End Sub

    Private Sub chkLand2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkLand2.CheckedChanged
        cmbLand2PWM.Enabled = chkLand2.Checked
    End Sub

    Private Sub chkLand3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkLand3.CheckedChanged
        ' The last of the six handlers; strobe and ACL have no PWM list to toggle.
        cmbLand3PWM.Enabled = chkLand3.Checked
    End Sub
End Class
