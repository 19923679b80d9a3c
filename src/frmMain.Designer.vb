<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.cmdLoad = New System.Windows.Forms.Button()
        Me.txtComPort = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txtDevice = New System.Windows.Forms.TextBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.cmbNav3PWM = New System.Windows.Forms.ComboBox()
        Me.cmbLand3PWM = New System.Windows.Forms.ComboBox()
        Me.chkLand3 = New System.Windows.Forms.CheckBox()
        Me.chkACL3 = New System.Windows.Forms.CheckBox()
        Me.chkNav3 = New System.Windows.Forms.CheckBox()
        Me.chkStrobe3 = New System.Windows.Forms.CheckBox()
        Me.cmdDefault = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.cmbNav2PWM = New System.Windows.Forms.ComboBox()
        Me.cmbLand2PWM = New System.Windows.Forms.ComboBox()
        Me.chkLand2 = New System.Windows.Forms.CheckBox()
        Me.chkACL2 = New System.Windows.Forms.CheckBox()
        Me.chkNav2 = New System.Windows.Forms.CheckBox()
        Me.chkStrobe2 = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.grpMode1 = New System.Windows.Forms.GroupBox()
        Me.cmbNav1PWM = New System.Windows.Forms.ComboBox()
        Me.cmbLand1PWM = New System.Windows.Forms.ComboBox()
        Me.chkLand1 = New System.Windows.Forms.CheckBox()
        Me.chkACL1 = New System.Windows.Forms.CheckBox()
        Me.chkNav1 = New System.Windows.Forms.CheckBox()
        Me.chkStrobe1 = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtPulse2 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtPulse1 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtDelay = New System.Windows.Forms.TextBox()
        Me.serial = New System.IO.Ports.SerialPort(Me.components)
        Me.tmrReceive = New System.Windows.Forms.Timer(Me.components)
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.lblStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tmrAck = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.grpMode1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cmdSave)
        Me.GroupBox1.Controls.Add(Me.cmdLoad)
        Me.GroupBox1.Controls.Add(Me.txtComPort)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(486, 56)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Com Controls"
        '
        'cmdSave
        '
        Me.cmdSave.Enabled = False
        Me.cmdSave.Location = New System.Drawing.Point(300, 18)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(153, 21)
        Me.cmdSave.TabIndex = 3
        Me.cmdSave.Text = "Send to Module"
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'cmdLoad
        '
        Me.cmdLoad.Location = New System.Drawing.Point(141, 18)
        Me.cmdLoad.Name = "cmdLoad"
        Me.cmdLoad.Size = New System.Drawing.Size(153, 21)
        Me.cmdLoad.TabIndex = 2
        Me.cmdLoad.Text = "Load from Module"
        Me.cmdLoad.UseVisualStyleBackColor = True
        '
        'txtComPort
        '
        Me.txtComPort.AcceptsTab = True
        Me.txtComPort.Location = New System.Drawing.Point(73, 19)
        Me.txtComPort.MaxLength = 2
        Me.txtComPort.Name = "txtComPort"
        Me.txtComPort.Size = New System.Drawing.Size(43, 20)
        Me.txtComPort.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(11, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(56, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "COM Port:"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txtDevice)
        Me.GroupBox2.Controls.Add(Me.GroupBox4)
        Me.GroupBox2.Controls.Add(Me.cmdDefault)
        Me.GroupBox2.Controls.Add(Me.GroupBox3)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.grpMode1)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.txtPulse2)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.txtPulse1)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.txtDelay)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 74)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(486, 404)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Module Settings"
        '
        'txtDevice
        '
        Me.txtDevice.AcceptsTab = True
        Me.txtDevice.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.txtDevice.ForeColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.txtDevice.Location = New System.Drawing.Point(245, 32)
        Me.txtDevice.MaxLength = 2
        Me.txtDevice.Name = "txtDevice"
        Me.txtDevice.ReadOnly = True
        Me.txtDevice.Size = New System.Drawing.Size(208, 20)
        Me.txtDevice.TabIndex = 3
        Me.txtDevice.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.cmbNav3PWM)
        Me.GroupBox4.Controls.Add(Me.cmbLand3PWM)
        Me.GroupBox4.Controls.Add(Me.chkLand3)
        Me.GroupBox4.Controls.Add(Me.chkACL3)
        Me.GroupBox4.Controls.Add(Me.chkNav3)
        Me.GroupBox4.Controls.Add(Me.chkStrobe3)
        Me.GroupBox4.Location = New System.Drawing.Point(13, 290)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(203, 101)
        Me.GroupBox4.TabIndex = 13
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Tag = "0"
        Me.GroupBox4.Text = "Mode 3"
        '
        'cmbNav3PWM
        '
        Me.cmbNav3PWM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNav3PWM.Enabled = False
        Me.cmbNav3PWM.FormattingEnabled = True
        Me.cmbNav3PWM.Items.AddRange(New Object() {"10%", "20%", "30%", "40%", "50%", "60%", "70%", "80%", "90%", "100%"})
        Me.cmbNav3PWM.Location = New System.Drawing.Point(108, 40)
        Me.cmbNav3PWM.Name = "cmbNav3PWM"
        Me.cmbNav3PWM.Size = New System.Drawing.Size(71, 21)
        Me.cmbNav3PWM.TabIndex = 10
        Me.cmbNav3PWM.Visible = False
        '
        'cmbLand3PWM
        '
        Me.cmbLand3PWM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLand3PWM.Enabled = False
        Me.cmbLand3PWM.FormattingEnabled = True
        Me.cmbLand3PWM.Items.AddRange(New Object() {"10%", "20%", "30%", "40%", "50%", "60%", "70%", "80%", "90%", "100%"})
        Me.cmbLand3PWM.Location = New System.Drawing.Point(108, 67)
        Me.cmbLand3PWM.Name = "cmbLand3PWM"
        Me.cmbLand3PWM.Size = New System.Drawing.Size(71, 21)
        Me.cmbLand3PWM.TabIndex = 9
        Me.cmbLand3PWM.Visible = False
        '
        'chkLand3
        '
        Me.chkLand3.AutoSize = True
        Me.chkLand3.Location = New System.Drawing.Point(7, 69)
        Me.chkLand3.Name = "chkLand3"
        Me.chkLand3.Size = New System.Drawing.Size(98, 17)
        Me.chkLand3.TabIndex = 8
        Me.chkLand3.Tag = "2"
        Me.chkLand3.Text = "Landing Lights:"
        Me.chkLand3.UseVisualStyleBackColor = True
        '
        'chkACL3
        '
        Me.chkACL3.AutoSize = True
        Me.chkACL3.Location = New System.Drawing.Point(70, 19)
        Me.chkACL3.Name = "chkACL3"
        Me.chkACL3.Size = New System.Drawing.Size(46, 17)
        Me.chkACL3.TabIndex = 7
        Me.chkACL3.Tag = "3"
        Me.chkACL3.Text = "ACL"
        Me.chkACL3.UseVisualStyleBackColor = True
        '
        'chkNav3
        '
        Me.chkNav3.AutoSize = True
        Me.chkNav3.Location = New System.Drawing.Point(7, 42)
        Me.chkNav3.Name = "chkNav3"
        Me.chkNav3.Size = New System.Drawing.Size(80, 17)
        Me.chkNav3.TabIndex = 6
        Me.chkNav3.Tag = "1"
        Me.chkNav3.Text = "Nav-Lights:"
        Me.chkNav3.UseVisualStyleBackColor = True
        '
        'chkStrobe3
        '
        Me.chkStrobe3.AutoSize = True
        Me.chkStrobe3.Location = New System.Drawing.Point(7, 19)
        Me.chkStrobe3.Name = "chkStrobe3"
        Me.chkStrobe3.Size = New System.Drawing.Size(57, 17)
        Me.chkStrobe3.TabIndex = 5
        Me.chkStrobe3.Tag = "0"
        Me.chkStrobe3.Text = "Strobe"
        Me.chkStrobe3.UseVisualStyleBackColor = True
        '
        'cmdDefault
        '
        Me.cmdDefault.Enabled = False
        Me.cmdDefault.Location = New System.Drawing.Point(363, 367)
        Me.cmdDefault.Name = "cmdDefault"
        Me.cmdDefault.Size = New System.Drawing.Size(116, 23)
        Me.cmdDefault.TabIndex = 11
        Me.cmdDefault.Text = "Default Settings"
        Me.cmdDefault.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.cmbNav2PWM)
        Me.GroupBox3.Controls.Add(Me.cmbLand2PWM)
        Me.GroupBox3.Controls.Add(Me.chkLand2)
        Me.GroupBox3.Controls.Add(Me.chkACL2)
        Me.GroupBox3.Controls.Add(Me.chkNav2)
        Me.GroupBox3.Controls.Add(Me.chkStrobe2)
        Me.GroupBox3.Location = New System.Drawing.Point(14, 183)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(202, 101)
        Me.GroupBox3.TabIndex = 13
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Tag = "0"
        Me.GroupBox3.Text = "Mode 2"
        '
        'cmbNav2PWM
        '
        Me.cmbNav2PWM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNav2PWM.Enabled = False
        Me.cmbNav2PWM.FormattingEnabled = True
        Me.cmbNav2PWM.Items.AddRange(New Object() {"10%", "20%", "30%", "40%", "50%", "60%", "70%", "80%", "90%", "100%"})
        Me.cmbNav2PWM.Location = New System.Drawing.Point(108, 40)
        Me.cmbNav2PWM.Name = "cmbNav2PWM"
        Me.cmbNav2PWM.Size = New System.Drawing.Size(71, 21)
        Me.cmbNav2PWM.TabIndex = 10
        Me.cmbNav2PWM.Visible = False
        '
        'cmbLand2PWM
        '
        Me.cmbLand2PWM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLand2PWM.Enabled = False
        Me.cmbLand2PWM.FormattingEnabled = True
        Me.cmbLand2PWM.Items.AddRange(New Object() {"10%", "20%", "30%", "40%", "50%", "60%", "70%", "80%", "90%", "100%"})
        Me.cmbLand2PWM.Location = New System.Drawing.Point(108, 67)
        Me.cmbLand2PWM.Name = "cmbLand2PWM"
        Me.cmbLand2PWM.Size = New System.Drawing.Size(71, 21)
        Me.cmbLand2PWM.TabIndex = 9
        Me.cmbLand2PWM.Visible = False
        '
        'chkLand2
        '
        Me.chkLand2.AutoSize = True
        Me.chkLand2.Location = New System.Drawing.Point(7, 69)
        Me.chkLand2.Name = "chkLand2"
        Me.chkLand2.Size = New System.Drawing.Size(98, 17)
        Me.chkLand2.TabIndex = 8
        Me.chkLand2.Tag = "2"
        Me.chkLand2.Text = "Landing Lights:"
        Me.chkLand2.UseVisualStyleBackColor = True
        '
        'chkACL2
        '
        Me.chkACL2.AutoSize = True
        Me.chkACL2.Location = New System.Drawing.Point(70, 19)
        Me.chkACL2.Name = "chkACL2"
        Me.chkACL2.Size = New System.Drawing.Size(46, 17)
        Me.chkACL2.TabIndex = 7
        Me.chkACL2.Tag = "3"
        Me.chkACL2.Text = "ACL"
        Me.chkACL2.UseVisualStyleBackColor = True
        '
        'chkNav2
        '
        Me.chkNav2.AutoSize = True
        Me.chkNav2.Location = New System.Drawing.Point(7, 42)
        Me.chkNav2.Name = "chkNav2"
        Me.chkNav2.Size = New System.Drawing.Size(80, 17)
        Me.chkNav2.TabIndex = 6
        Me.chkNav2.Tag = "1"
        Me.chkNav2.Text = "Nav-Lights:"
        Me.chkNav2.UseVisualStyleBackColor = True
        '
        'chkStrobe2
        '
        Me.chkStrobe2.AutoSize = True
        Me.chkStrobe2.Location = New System.Drawing.Point(7, 19)
        Me.chkStrobe2.Name = "chkStrobe2"
        Me.chkStrobe2.Size = New System.Drawing.Size(57, 17)
        Me.chkStrobe2.TabIndex = 5
        Me.chkStrobe2.Tag = "0"
        Me.chkStrobe2.Text = "Strobe"
        Me.chkStrobe2.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(194, 35)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(45, 13)
        Me.Label5.TabIndex = 13
        Me.Label5.Text = "Module:"
        '
        'grpMode1
        '
        Me.grpMode1.Controls.Add(Me.cmbNav1PWM)
        Me.grpMode1.Controls.Add(Me.cmbLand1PWM)
        Me.grpMode1.Controls.Add(Me.chkLand1)
        Me.grpMode1.Controls.Add(Me.chkACL1)
        Me.grpMode1.Controls.Add(Me.chkNav1)
        Me.grpMode1.Controls.Add(Me.chkStrobe1)
        Me.grpMode1.Location = New System.Drawing.Point(13, 76)
        Me.grpMode1.Name = "grpMode1"
        Me.grpMode1.Size = New System.Drawing.Size(203, 101)
        Me.grpMode1.TabIndex = 8
        Me.grpMode1.TabStop = False
        Me.grpMode1.Tag = "0"
        Me.grpMode1.Text = "Mode 1"
        '
        'cmbNav1PWM
        '
        Me.cmbNav1PWM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNav1PWM.Enabled = False
        Me.cmbNav1PWM.FormattingEnabled = True
        Me.cmbNav1PWM.Items.AddRange(New Object() {"10%", "20%", "30%", "40%", "50%", "60%", "70%", "80%", "90%", "100%"})
        Me.cmbNav1PWM.Location = New System.Drawing.Point(108, 40)
        Me.cmbNav1PWM.Name = "cmbNav1PWM"
        Me.cmbNav1PWM.Size = New System.Drawing.Size(71, 21)
        Me.cmbNav1PWM.TabIndex = 10
        Me.cmbNav1PWM.Visible = False
        '
        'cmbLand1PWM
        '
        Me.cmbLand1PWM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLand1PWM.Enabled = False
        Me.cmbLand1PWM.FormattingEnabled = True
        Me.cmbLand1PWM.Items.AddRange(New Object() {"10%", "20%", "30%", "40%", "50%", "60%", "70%", "80%", "90%", "100%"})
        Me.cmbLand1PWM.Location = New System.Drawing.Point(108, 67)
        Me.cmbLand1PWM.Name = "cmbLand1PWM"
        Me.cmbLand1PWM.Size = New System.Drawing.Size(71, 21)
        Me.cmbLand1PWM.TabIndex = 9
        Me.cmbLand1PWM.Visible = False
        '
        'chkLand1
        '
        Me.chkLand1.AutoSize = True
        Me.chkLand1.Location = New System.Drawing.Point(7, 69)
        Me.chkLand1.Name = "chkLand1"
        Me.chkLand1.Size = New System.Drawing.Size(98, 17)
        Me.chkLand1.TabIndex = 8
        Me.chkLand1.Tag = "2"
        Me.chkLand1.Text = "Landing Lights:"
        Me.chkLand1.UseVisualStyleBackColor = True
        '
        'chkACL1
        '
        Me.chkACL1.AutoSize = True
        Me.chkACL1.Location = New System.Drawing.Point(70, 19)
        Me.chkACL1.Name = "chkACL1"
        Me.chkACL1.Size = New System.Drawing.Size(46, 17)
        Me.chkACL1.TabIndex = 7
        Me.chkACL1.Tag = "3"
        Me.chkACL1.Text = "ACL"
        Me.chkACL1.UseVisualStyleBackColor = True
        '
        'chkNav1
        '
        Me.chkNav1.AutoSize = True
        Me.chkNav1.Location = New System.Drawing.Point(7, 42)
        Me.chkNav1.Name = "chkNav1"
        Me.chkNav1.Size = New System.Drawing.Size(80, 17)
        Me.chkNav1.TabIndex = 6
        Me.chkNav1.Tag = "1"
        Me.chkNav1.Text = "Nav-Lights:"
        Me.chkNav1.UseVisualStyleBackColor = True
        '
        'chkStrobe1
        '
        Me.chkStrobe1.AutoSize = True
        Me.chkStrobe1.Location = New System.Drawing.Point(7, 19)
        Me.chkStrobe1.Name = "chkStrobe1"
        Me.chkStrobe1.Size = New System.Drawing.Size(57, 17)
        Me.chkStrobe1.TabIndex = 5
        Me.chkStrobe1.Tag = "0"
        Me.chkStrobe1.Text = "Strobe"
        Me.chkStrobe1.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(265, 282)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(67, 13)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Pulse 2 (µS):"
        '
        'txtPulse2
        '
        Me.txtPulse2.AcceptsTab = True
        Me.txtPulse2.Location = New System.Drawing.Point(338, 279)
        Me.txtPulse2.MaxLength = 4
        Me.txtPulse2.Name = "txtPulse2"
        Me.txtPulse2.Size = New System.Drawing.Size(43, 20)
        Me.txtPulse2.TabIndex = 6
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(265, 171)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(67, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Pulse 1 (µS):"
        '
        'txtPulse1
        '
        Me.txtPulse1.AcceptsTab = True
        Me.txtPulse1.Location = New System.Drawing.Point(338, 168)
        Me.txtPulse1.MaxLength = 4
        Me.txtPulse1.Name = "txtPulse1"
        Me.txtPulse1.Size = New System.Drawing.Size(43, 20)
        Me.txtPulse1.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(7, 35)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(88, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Startup Delay (s):"
        '
        'txtDelay
        '
        Me.txtDelay.AcceptsTab = True
        Me.txtDelay.Location = New System.Drawing.Point(101, 32)
        Me.txtDelay.MaxLength = 2
        Me.txtDelay.Name = "txtDelay"
        Me.txtDelay.Size = New System.Drawing.Size(43, 20)
        Me.txtDelay.TabIndex = 2
        '
        'serial
        '
        Me.serial.BaudRate = 2400
        '
        'tmrReceive
        '
        Me.tmrReceive.Interval = 500
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblStatus})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 485)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(518, 22)
        Me.StatusStrip1.TabIndex = 2
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'lblStatus
        '
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(0, 17)
        Me.lblStatus.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tmrAck
        '
        Me.tmrAck.Interval = 500
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(518, 507)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmMain"
        Me.Text = "Light Module Control  v 1.0"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.grpMode1.ResumeLayout(False)
        Me.grpMode1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdLoad As System.Windows.Forms.Button
    Friend WithEvents txtComPort As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtDelay As System.Windows.Forms.TextBox
    Friend WithEvents grpMode1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtPulse2 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtPulse1 As System.Windows.Forms.TextBox
    Friend WithEvents chkNav1 As System.Windows.Forms.CheckBox
    Friend WithEvents chkStrobe1 As System.Windows.Forms.CheckBox
    Friend WithEvents chkLand1 As System.Windows.Forms.CheckBox
    Friend WithEvents chkACL1 As System.Windows.Forms.CheckBox
    Friend WithEvents serial As System.IO.Ports.SerialPort
    Friend WithEvents tmrReceive As System.Windows.Forms.Timer
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents lblStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tmrAck As System.Windows.Forms.Timer
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmdDefault As System.Windows.Forms.Button
    Friend WithEvents cmbLand1PWM As System.Windows.Forms.ComboBox
    Friend WithEvents cmbNav1PWM As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbNav3PWM As System.Windows.Forms.ComboBox
    Friend WithEvents cmbLand3PWM As System.Windows.Forms.ComboBox
    Friend WithEvents chkLand3 As System.Windows.Forms.CheckBox
    Friend WithEvents chkACL3 As System.Windows.Forms.CheckBox
    Friend WithEvents chkNav3 As System.Windows.Forms.CheckBox
    Friend WithEvents chkStrobe3 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbNav2PWM As System.Windows.Forms.ComboBox
    Friend WithEvents cmbLand2PWM As System.Windows.Forms.ComboBox
    Friend WithEvents chkLand2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkACL2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkNav2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkStrobe2 As System.Windows.Forms.CheckBox
    Friend WithEvents txtDevice As System.Windows.Forms.TextBox

End Class
