Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnClearWindow = New System.Windows.Forms.Button()
        Me.cmdSend = New System.Windows.Forms.Button()
        Me.txtSend = New System.Windows.Forms.TextBox()
        Me.rtbDisplay = New System.Windows.Forms.RichTextBox()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.tbInvisibleTrig = New System.Windows.Forms.TextBox()
        Me.cbPos = New System.Windows.Forms.CheckBox()
        Me.tbInvisibleBat = New System.Windows.Forms.TextBox()
        Me.tbInvisiblePos = New System.Windows.Forms.TextBox()
        Me.tbInvisibleSpeed = New System.Windows.Forms.TextBox()
        Me.tbInvisibleTemp = New System.Windows.Forms.TextBox()
        Me.tbInvisibleInput = New System.Windows.Forms.TextBox()
        Me.GroupBox17 = New System.Windows.Forms.GroupBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.tbBatLim = New System.Windows.Forms.TextBox()
        Me.GroupBox15 = New System.Windows.Forms.GroupBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.tbMaxTemp = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.tbMinTemp = New System.Windows.Forms.TextBox()
        Me.GroupBox13 = New System.Windows.Forms.GroupBox()
        Me.ButtonTestSms = New System.Windows.Forms.Button()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.tbAlarmNbOne = New System.Windows.Forms.TextBox()
        Me.GroupBox22 = New System.Windows.Forms.GroupBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.tbSpeedLim = New System.Windows.Forms.TextBox()
        Me.GroupBox14 = New System.Windows.Forms.GroupBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.cboAlarmTrigger = New System.Windows.Forms.ComboBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.cbBat = New System.Windows.Forms.CheckBox()
        Me.cbSpeed = New System.Windows.Forms.CheckBox()
        Me.cbTemp = New System.Windows.Forms.CheckBox()
        Me.cbInput = New System.Windows.Forms.CheckBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.GroupBox18 = New System.Windows.Forms.GroupBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.tbVusbCorr = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.tbVbatCorr = New System.Windows.Forms.TextBox()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.btOutOff = New System.Windows.Forms.Button()
        Me.btOutOn = New System.Windows.Forms.Button()
        Me.tbInvisiblePowerSave = New System.Windows.Forms.TextBox()
        Me.tbInvisibleLed = New System.Windows.Forms.TextBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.tbSimPin = New System.Windows.Forms.TextBox()
        Me.GroupBox25 = New System.Windows.Forms.GroupBox()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.cbLed = New System.Windows.Forms.ComboBox()
        Me.GroupBox23 = New System.Windows.Forms.GroupBox()
        Me.btnReset = New System.Windows.Forms.Button()
        Me.GroupBox21 = New System.Windows.Forms.GroupBox()
        Me.tbUnitId = New System.Windows.Forms.TextBox()
        Me.GroupBox16 = New System.Windows.Forms.GroupBox()
        Me.tbUnitPin = New System.Windows.Forms.TextBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cboPowerSave = New System.Windows.Forms.ComboBox()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.ButtonAuto = New System.Windows.Forms.Button()
        Me.PictureBoxArrowHidden = New System.Windows.Forms.PictureBox()
        Me.myRxBuffer = New System.Windows.Forms.RichTextBox()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.tbOutput = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.tbAlarmOff = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.tbAlarm = New System.Windows.Forms.TextBox()
        Me.tbIgn = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.tbVusb = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.tbVbat = New System.Windows.Forms.TextBox()
        Me.tbTemp = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.tbNetwork = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.tbPinStatus = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.tbSignal = New System.Windows.Forms.TextBox()
        Me.tbImei = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.PictureBoxArrow = New System.Windows.Forms.PictureBox()
        Me.tbHeading = New System.Windows.Forms.TextBox()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.tbDate = New System.Windows.Forms.TextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.tbTof = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.tbSpeed = New System.Windows.Forms.TextBox()
        Me.tbLon = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.tbLat = New System.Windows.Forms.TextBox()
        Me.tbNumSat = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.tbFwBoot = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.tbFwG2 = New System.Windows.Forms.TextBox()
        Me.tbHw = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.btnMap = New System.Windows.Forms.Button()
        Me.WebBrowserMap = New System.Windows.Forms.WebBrowser()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.groupBox2 = New System.Windows.Forms.GroupBox()
        Me.btnRefreshPortList = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.cboPort = New System.Windows.Forms.ComboBox()
        Me.btnOpen = New System.Windows.Forms.Button()
        Me.GroupBox19 = New System.Windows.Forms.GroupBox()
        Me.pbProcessing = New System.Windows.Forms.PictureBox()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.btnGet = New System.Windows.Forms.Button()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBox20 = New System.Windows.Forms.GroupBox()
        Me.btnFileSave = New System.Windows.Forms.Button()
        Me.btnFileOpen = New System.Windows.Forms.Button()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.GroupBox17.SuspendLayout()
        Me.GroupBox15.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.GroupBox22.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox18.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox25.SuspendLayout()
        Me.GroupBox23.SuspendLayout()
        Me.GroupBox21.SuspendLayout()
        Me.GroupBox16.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        CType(Me.PictureBoxArrowHidden, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        CType(Me.PictureBoxArrow, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.groupBox2.SuspendLayout()
        Me.GroupBox19.SuspendLayout()
        CType(Me.pbProcessing, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox20.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl1.Location = New System.Drawing.Point(12, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(630, 375)
        Me.TabControl1.TabIndex = 14
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.Transparent
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(622, 349)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Kommunikation"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnClearWindow)
        Me.GroupBox1.Controls.Add(Me.cmdSend)
        Me.GroupBox1.Controls.Add(Me.txtSend)
        Me.GroupBox1.Controls.Add(Me.rtbDisplay)
        Me.GroupBox1.Location = New System.Drawing.Point(15, 15)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(587, 317)
        Me.GroupBox1.TabIndex = 10
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Data"
        '
        'btnClearWindow
        '
        Me.btnClearWindow.Location = New System.Drawing.Point(476, 281)
        Me.btnClearWindow.Name = "btnClearWindow"
        Me.btnClearWindow.Size = New System.Drawing.Size(94, 25)
        Me.btnClearWindow.TabIndex = 6
        Me.btnClearWindow.Text = "Radera fönster"
        Me.btnClearWindow.UseVisualStyleBackColor = True
        '
        'cmdSend
        '
        Me.cmdSend.Location = New System.Drawing.Point(325, 281)
        Me.cmdSend.Name = "cmdSend"
        Me.cmdSend.Size = New System.Drawing.Size(107, 25)
        Me.cmdSend.TabIndex = 5
        Me.cmdSend.Text = "Sänd kommando"
        Me.cmdSend.UseVisualStyleBackColor = True
        '
        'txtSend
        '
        Me.txtSend.Location = New System.Drawing.Point(16, 283)
        Me.txtSend.Name = "txtSend"
        Me.txtSend.Size = New System.Drawing.Size(303, 20)
        Me.txtSend.TabIndex = 4
        '
        'rtbDisplay
        '
        Me.rtbDisplay.BackColor = System.Drawing.Color.LightGray
        Me.rtbDisplay.ForeColor = System.Drawing.Color.Gold
        Me.rtbDisplay.Location = New System.Drawing.Point(16, 19)
        Me.rtbDisplay.Name = "rtbDisplay"
        Me.rtbDisplay.Size = New System.Drawing.Size(554, 254)
        Me.rtbDisplay.TabIndex = 3
        Me.rtbDisplay.Text = ""
        '
        'TabPage6
        '
        Me.TabPage6.BackColor = System.Drawing.Color.Transparent
        Me.TabPage6.Controls.Add(Me.tbInvisibleTrig)
        Me.TabPage6.Controls.Add(Me.cbPos)
        Me.TabPage6.Controls.Add(Me.tbInvisibleBat)
        Me.TabPage6.Controls.Add(Me.tbInvisiblePos)
        Me.TabPage6.Controls.Add(Me.tbInvisibleSpeed)
        Me.TabPage6.Controls.Add(Me.tbInvisibleTemp)
        Me.TabPage6.Controls.Add(Me.tbInvisibleInput)
        Me.TabPage6.Controls.Add(Me.GroupBox17)
        Me.TabPage6.Controls.Add(Me.GroupBox15)
        Me.TabPage6.Controls.Add(Me.GroupBox13)
        Me.TabPage6.Controls.Add(Me.GroupBox22)
        Me.TabPage6.Controls.Add(Me.GroupBox14)
        Me.TabPage6.Controls.Add(Me.GroupBox3)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(622, 349)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "Larminställningar"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'tbInvisibleTrig
        '
        Me.tbInvisibleTrig.ForeColor = System.Drawing.Color.Red
        Me.tbInvisibleTrig.Location = New System.Drawing.Point(206, 282)
        Me.tbInvisibleTrig.MaxLength = 4
        Me.tbInvisibleTrig.Name = "tbInvisibleTrig"
        Me.tbInvisibleTrig.Size = New System.Drawing.Size(65, 20)
        Me.tbInvisibleTrig.TabIndex = 41
        Me.tbInvisibleTrig.Visible = False
        '
        'cbPos
        '
        Me.cbPos.AutoSize = True
        Me.cbPos.Location = New System.Drawing.Point(299, 180)
        Me.cbPos.Name = "cbPos"
        Me.cbPos.Size = New System.Drawing.Size(101, 17)
        Me.cbPos.TabIndex = 3
        Me.cbPos.Text = "Position (100 m)"
        Me.cbPos.UseVisualStyleBackColor = True
        Me.cbPos.Visible = False
        '
        'tbInvisibleBat
        '
        Me.tbInvisibleBat.ForeColor = System.Drawing.Color.Red
        Me.tbInvisibleBat.Location = New System.Drawing.Point(206, 230)
        Me.tbInvisibleBat.MaxLength = 4
        Me.tbInvisibleBat.Name = "tbInvisibleBat"
        Me.tbInvisibleBat.Size = New System.Drawing.Size(65, 20)
        Me.tbInvisibleBat.TabIndex = 40
        Me.tbInvisibleBat.Visible = False
        '
        'tbInvisiblePos
        '
        Me.tbInvisiblePos.ForeColor = System.Drawing.Color.Red
        Me.tbInvisiblePos.Location = New System.Drawing.Point(206, 256)
        Me.tbInvisiblePos.MaxLength = 4
        Me.tbInvisiblePos.Name = "tbInvisiblePos"
        Me.tbInvisiblePos.Size = New System.Drawing.Size(65, 20)
        Me.tbInvisiblePos.TabIndex = 39
        Me.tbInvisiblePos.Visible = False
        '
        'tbInvisibleSpeed
        '
        Me.tbInvisibleSpeed.ForeColor = System.Drawing.Color.Red
        Me.tbInvisibleSpeed.Location = New System.Drawing.Point(206, 204)
        Me.tbInvisibleSpeed.MaxLength = 4
        Me.tbInvisibleSpeed.Name = "tbInvisibleSpeed"
        Me.tbInvisibleSpeed.Size = New System.Drawing.Size(65, 20)
        Me.tbInvisibleSpeed.TabIndex = 38
        Me.tbInvisibleSpeed.Visible = False
        '
        'tbInvisibleTemp
        '
        Me.tbInvisibleTemp.ForeColor = System.Drawing.Color.Red
        Me.tbInvisibleTemp.Location = New System.Drawing.Point(206, 178)
        Me.tbInvisibleTemp.MaxLength = 4
        Me.tbInvisibleTemp.Name = "tbInvisibleTemp"
        Me.tbInvisibleTemp.Size = New System.Drawing.Size(65, 20)
        Me.tbInvisibleTemp.TabIndex = 37
        Me.tbInvisibleTemp.Visible = False
        '
        'tbInvisibleInput
        '
        Me.tbInvisibleInput.ForeColor = System.Drawing.Color.Red
        Me.tbInvisibleInput.Location = New System.Drawing.Point(206, 152)
        Me.tbInvisibleInput.MaxLength = 4
        Me.tbInvisibleInput.Name = "tbInvisibleInput"
        Me.tbInvisibleInput.Size = New System.Drawing.Size(65, 20)
        Me.tbInvisibleInput.TabIndex = 36
        Me.tbInvisibleInput.Visible = False
        '
        'GroupBox17
        '
        Me.GroupBox17.Controls.Add(Me.Label28)
        Me.GroupBox17.Controls.Add(Me.tbBatLim)
        Me.GroupBox17.Location = New System.Drawing.Point(285, 17)
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox17.Size = New System.Drawing.Size(96, 71)
        Me.GroupBox17.TabIndex = 35
        Me.GroupBox17.TabStop = False
        Me.GroupBox17.Tag = "    "
        Me.GroupBox17.Text = "Batteri"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(11, 19)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(66, 13)
        Me.Label28.TabIndex = 22
        Me.Label28.Text = "Mingräns [V]"
        '
        'tbBatLim
        '
        Me.tbBatLim.ForeColor = System.Drawing.Color.Red
        Me.tbBatLim.Location = New System.Drawing.Point(15, 34)
        Me.tbBatLim.MaxLength = 4
        Me.tbBatLim.Name = "tbBatLim"
        Me.tbBatLim.Size = New System.Drawing.Size(65, 20)
        Me.tbBatLim.TabIndex = 19
        '
        'GroupBox15
        '
        Me.GroupBox15.Controls.Add(Me.Label26)
        Me.GroupBox15.Controls.Add(Me.tbMaxTemp)
        Me.GroupBox15.Controls.Add(Me.Label2)
        Me.GroupBox15.Controls.Add(Me.tbMinTemp)
        Me.GroupBox15.Location = New System.Drawing.Point(395, 17)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox15.Size = New System.Drawing.Size(98, 123)
        Me.GroupBox15.TabIndex = 34
        Me.GroupBox15.TabStop = False
        Me.GroupBox15.Tag = "    "
        Me.GroupBox15.Text = "Temperatur"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(12, 68)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(73, 13)
        Me.Label26.TabIndex = 24
        Me.Label26.Text = "Maxgräns [°C]"
        '
        'tbMaxTemp
        '
        Me.tbMaxTemp.ForeColor = System.Drawing.Color.Red
        Me.tbMaxTemp.Location = New System.Drawing.Point(16, 83)
        Me.tbMaxTemp.MaxLength = 3
        Me.tbMaxTemp.Name = "tbMaxTemp"
        Me.tbMaxTemp.Size = New System.Drawing.Size(65, 20)
        Me.tbMaxTemp.TabIndex = 23
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(11, 19)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(70, 13)
        Me.Label2.TabIndex = 22
        Me.Label2.Text = "Mingräns [°C]"
        '
        'tbMinTemp
        '
        Me.tbMinTemp.ForeColor = System.Drawing.Color.Red
        Me.tbMinTemp.Location = New System.Drawing.Point(15, 34)
        Me.tbMinTemp.MaxLength = 3
        Me.tbMinTemp.Name = "tbMinTemp"
        Me.tbMinTemp.Size = New System.Drawing.Size(65, 20)
        Me.tbMinTemp.TabIndex = 19
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.ButtonTestSms)
        Me.GroupBox13.Controls.Add(Me.Label52)
        Me.GroupBox13.Controls.Add(Me.tbAlarmNbOne)
        Me.GroupBox13.Location = New System.Drawing.Point(16, 178)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(135, 110)
        Me.GroupBox13.TabIndex = 33
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "Larmnummer"
        '
        'ButtonTestSms
        '
        Me.ButtonTestSms.Location = New System.Drawing.Point(19, 66)
        Me.ButtonTestSms.Name = "ButtonTestSms"
        Me.ButtonTestSms.Size = New System.Drawing.Size(98, 23)
        Me.ButtonTestSms.TabIndex = 19
        Me.ButtonTestSms.Text = "Skicka test-SMS"
        Me.ButtonTestSms.UseVisualStyleBackColor = True
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(12, 18)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(81, 13)
        Me.Label52.TabIndex = 15
        Me.Label52.Text = "Larm skickas till"
        '
        'tbAlarmNbOne
        '
        Me.tbAlarmNbOne.ForeColor = System.Drawing.Color.Red
        Me.tbAlarmNbOne.Location = New System.Drawing.Point(15, 34)
        Me.tbAlarmNbOne.MaxLength = 12
        Me.tbAlarmNbOne.Name = "tbAlarmNbOne"
        Me.tbAlarmNbOne.Size = New System.Drawing.Size(107, 20)
        Me.tbAlarmNbOne.TabIndex = 18
        '
        'GroupBox22
        '
        Me.GroupBox22.Controls.Add(Me.Label47)
        Me.GroupBox22.Controls.Add(Me.tbSpeedLim)
        Me.GroupBox22.Location = New System.Drawing.Point(506, 16)
        Me.GroupBox22.Name = "GroupBox22"
        Me.GroupBox22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox22.Size = New System.Drawing.Size(102, 71)
        Me.GroupBox22.TabIndex = 31
        Me.GroupBox22.TabStop = False
        Me.GroupBox22.Tag = "    "
        Me.GroupBox22.Text = "Hastighet"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(11, 19)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(87, 13)
        Me.Label47.TabIndex = 22
        Me.Label47.Text = "Maxgräns [km/h]"
        '
        'tbSpeedLim
        '
        Me.tbSpeedLim.ForeColor = System.Drawing.Color.Red
        Me.tbSpeedLim.Location = New System.Drawing.Point(15, 34)
        Me.tbSpeedLim.MaxLength = 3
        Me.tbSpeedLim.Name = "tbSpeedLim"
        Me.tbSpeedLim.Size = New System.Drawing.Size(65, 20)
        Me.tbSpeedLim.TabIndex = 19
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.Label37)
        Me.GroupBox14.Controls.Add(Me.cboAlarmTrigger)
        Me.GroupBox14.Location = New System.Drawing.Point(165, 17)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(106, 101)
        Me.GroupBox14.TabIndex = 27
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = "Larmingång"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(12, 18)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(29, 13)
        Me.Label37.TabIndex = 15
        Me.Label37.Text = "Nivå"
        '
        'cboAlarmTrigger
        '
        Me.cboAlarmTrigger.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAlarmTrigger.ForeColor = System.Drawing.Color.Red
        Me.cboAlarmTrigger.FormattingEnabled = True
        Me.cboAlarmTrigger.Items.AddRange(New Object() {"VBAT -> larm", "0V -> larm"})
        Me.cboAlarmTrigger.Location = New System.Drawing.Point(15, 34)
        Me.cboAlarmTrigger.Name = "cboAlarmTrigger"
        Me.cboAlarmTrigger.Size = New System.Drawing.Size(76, 21)
        Me.cboAlarmTrigger.TabIndex = 10
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.cbBat)
        Me.GroupBox3.Controls.Add(Me.cbSpeed)
        Me.GroupBox3.Controls.Add(Me.cbTemp)
        Me.GroupBox3.Controls.Add(Me.cbInput)
        Me.GroupBox3.Location = New System.Drawing.Point(16, 17)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(135, 123)
        Me.GroupBox3.TabIndex = 26
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Aktivering av larm"
        '
        'cbBat
        '
        Me.cbBat.AutoSize = True
        Me.cbBat.Location = New System.Drawing.Point(15, 94)
        Me.cbBat.Name = "cbBat"
        Me.cbBat.Size = New System.Drawing.Size(56, 17)
        Me.cbBat.TabIndex = 4
        Me.cbBat.Text = "Batteri"
        Me.cbBat.UseVisualStyleBackColor = True
        '
        'cbSpeed
        '
        Me.cbSpeed.AutoSize = True
        Me.cbSpeed.Location = New System.Drawing.Point(15, 71)
        Me.cbSpeed.Name = "cbSpeed"
        Me.cbSpeed.Size = New System.Drawing.Size(71, 17)
        Me.cbSpeed.TabIndex = 2
        Me.cbSpeed.Text = "Hastighet"
        Me.cbSpeed.UseVisualStyleBackColor = True
        '
        'cbTemp
        '
        Me.cbTemp.AutoSize = True
        Me.cbTemp.Location = New System.Drawing.Point(15, 48)
        Me.cbTemp.Name = "cbTemp"
        Me.cbTemp.Size = New System.Drawing.Size(80, 17)
        Me.cbTemp.TabIndex = 1
        Me.cbTemp.Text = "Temperatur"
        Me.cbTemp.UseVisualStyleBackColor = True
        '
        'cbInput
        '
        Me.cbInput.AutoSize = True
        Me.cbInput.Location = New System.Drawing.Point(15, 25)
        Me.cbInput.Name = "cbInput"
        Me.cbInput.Size = New System.Drawing.Size(59, 17)
        Me.cbInput.TabIndex = 0
        Me.cbInput.Text = "Ingång"
        Me.cbInput.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.Transparent
        Me.TabPage2.Controls.Add(Me.GroupBox18)
        Me.TabPage2.Controls.Add(Me.GroupBox12)
        Me.TabPage2.Controls.Add(Me.tbInvisiblePowerSave)
        Me.TabPage2.Controls.Add(Me.tbInvisibleLed)
        Me.TabPage2.Controls.Add(Me.GroupBox4)
        Me.TabPage2.Controls.Add(Me.GroupBox25)
        Me.TabPage2.Controls.Add(Me.GroupBox23)
        Me.TabPage2.Controls.Add(Me.GroupBox21)
        Me.TabPage2.Controls.Add(Me.GroupBox16)
        Me.TabPage2.Controls.Add(Me.GroupBox6)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(622, 349)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Övriga inställningar"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'GroupBox18
        '
        Me.GroupBox18.Controls.Add(Me.Label30)
        Me.GroupBox18.Controls.Add(Me.tbVusbCorr)
        Me.GroupBox18.Controls.Add(Me.Label29)
        Me.GroupBox18.Controls.Add(Me.tbVbatCorr)
        Me.GroupBox18.Location = New System.Drawing.Point(337, 28)
        Me.GroupBox18.Name = "GroupBox18"
        Me.GroupBox18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox18.Size = New System.Drawing.Size(101, 111)
        Me.GroupBox18.TabIndex = 38
        Me.GroupBox18.TabStop = False
        Me.GroupBox18.Tag = "    "
        Me.GroupBox18.Text = "Korrektionsfaktor"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(11, 60)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(31, 13)
        Me.Label30.TabIndex = 41
        Me.Label30.Text = "Vusb"
        '
        'tbVusbCorr
        '
        Me.tbVusbCorr.ForeColor = System.Drawing.Color.Red
        Me.tbVusbCorr.Location = New System.Drawing.Point(14, 76)
        Me.tbVusbCorr.MaxLength = 2
        Me.tbVusbCorr.Name = "tbVusbCorr"
        Me.tbVusbCorr.Size = New System.Drawing.Size(71, 20)
        Me.tbVusbCorr.TabIndex = 40
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(11, 16)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(29, 13)
        Me.Label29.TabIndex = 39
        Me.Label29.Text = "Vbat"
        '
        'tbVbatCorr
        '
        Me.tbVbatCorr.ForeColor = System.Drawing.Color.Red
        Me.tbVbatCorr.Location = New System.Drawing.Point(14, 32)
        Me.tbVbatCorr.MaxLength = 2
        Me.tbVbatCorr.Name = "tbVbatCorr"
        Me.tbVbatCorr.Size = New System.Drawing.Size(71, 20)
        Me.tbVbatCorr.TabIndex = 19
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.btOutOff)
        Me.GroupBox12.Controls.Add(Me.btOutOn)
        Me.GroupBox12.Location = New System.Drawing.Point(119, 119)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox12.Size = New System.Drawing.Size(86, 99)
        Me.GroupBox12.TabIndex = 37
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Tag = "    "
        Me.GroupBox12.Text = "Utgång"
        '
        'btOutOff
        '
        Me.btOutOff.Location = New System.Drawing.Point(13, 60)
        Me.btOutOff.Name = "btOutOff"
        Me.btOutOff.Size = New System.Drawing.Size(61, 23)
        Me.btOutOff.TabIndex = 31
        Me.btOutOff.Text = "AV"
        Me.btOutOff.UseVisualStyleBackColor = True
        '
        'btOutOn
        '
        Me.btOutOn.Location = New System.Drawing.Point(13, 29)
        Me.btOutOn.Name = "btOutOn"
        Me.btOutOn.Size = New System.Drawing.Size(61, 23)
        Me.btOutOn.TabIndex = 30
        Me.btOutOn.Text = "PÅ"
        Me.btOutOn.UseVisualStyleBackColor = True
        '
        'tbInvisiblePowerSave
        '
        Me.tbInvisiblePowerSave.ForeColor = System.Drawing.Color.Red
        Me.tbInvisiblePowerSave.Location = New System.Drawing.Point(295, 307)
        Me.tbInvisiblePowerSave.MaxLength = 4
        Me.tbInvisiblePowerSave.Name = "tbInvisiblePowerSave"
        Me.tbInvisiblePowerSave.Size = New System.Drawing.Size(60, 20)
        Me.tbInvisiblePowerSave.TabIndex = 36
        Me.tbInvisiblePowerSave.Text = "Invisible2"
        Me.tbInvisiblePowerSave.Visible = False
        '
        'tbInvisibleLed
        '
        Me.tbInvisibleLed.ForeColor = System.Drawing.Color.Red
        Me.tbInvisibleLed.Location = New System.Drawing.Point(295, 281)
        Me.tbInvisibleLed.MaxLength = 4
        Me.tbInvisibleLed.Name = "tbInvisibleLed"
        Me.tbInvisibleLed.Size = New System.Drawing.Size(60, 20)
        Me.tbInvisibleLed.TabIndex = 35
        Me.tbInvisibleLed.Text = "Invisible1"
        Me.tbInvisibleLed.Visible = False
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.tbSimPin)
        Me.GroupBox4.Location = New System.Drawing.Point(15, 208)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox4.Size = New System.Drawing.Size(86, 71)
        Me.GroupBox4.TabIndex = 34
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Tag = "    "
        Me.GroupBox4.Text = "PIN SIM"
        '
        'tbSimPin
        '
        Me.tbSimPin.ForeColor = System.Drawing.Color.Red
        Me.tbSimPin.Location = New System.Drawing.Point(14, 32)
        Me.tbSimPin.MaxLength = 4
        Me.tbSimPin.Name = "tbSimPin"
        Me.tbSimPin.Size = New System.Drawing.Size(60, 20)
        Me.tbSimPin.TabIndex = 19
        '
        'GroupBox25
        '
        Me.GroupBox25.Controls.Add(Me.Label51)
        Me.GroupBox25.Controls.Add(Me.cbLed)
        Me.GroupBox25.Location = New System.Drawing.Point(225, 119)
        Me.GroupBox25.Name = "GroupBox25"
        Me.GroupBox25.Size = New System.Drawing.Size(96, 71)
        Me.GroupBox25.TabIndex = 33
        Me.GroupBox25.TabStop = False
        Me.GroupBox25.Text = "LED"
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(6, 18)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(31, 13)
        Me.Label51.TabIndex = 15
        Me.Label51.Text = "Läge"
        '
        'cbLed
        '
        Me.cbLed.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbLed.ForeColor = System.Drawing.Color.Red
        Me.cbLed.FormattingEnabled = True
        Me.cbLed.Items.AddRange(New Object() {"PÅ", "AV"})
        Me.cbLed.Location = New System.Drawing.Point(9, 34)
        Me.cbLed.Name = "cbLed"
        Me.cbLed.Size = New System.Drawing.Size(76, 21)
        Me.cbLed.TabIndex = 10
        '
        'GroupBox23
        '
        Me.GroupBox23.Controls.Add(Me.btnReset)
        Me.GroupBox23.Location = New System.Drawing.Point(119, 28)
        Me.GroupBox23.Name = "GroupBox23"
        Me.GroupBox23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox23.Size = New System.Drawing.Size(86, 71)
        Me.GroupBox23.TabIndex = 31
        Me.GroupBox23.TabStop = False
        Me.GroupBox23.Tag = "    "
        Me.GroupBox23.Text = "Reset"
        '
        'btnReset
        '
        Me.btnReset.Location = New System.Drawing.Point(13, 29)
        Me.btnReset.Name = "btnReset"
        Me.btnReset.Size = New System.Drawing.Size(61, 23)
        Me.btnReset.TabIndex = 30
        Me.btnReset.Text = "Reset G2"
        Me.btnReset.UseVisualStyleBackColor = True
        '
        'GroupBox21
        '
        Me.GroupBox21.Controls.Add(Me.tbUnitId)
        Me.GroupBox21.Location = New System.Drawing.Point(15, 28)
        Me.GroupBox21.Name = "GroupBox21"
        Me.GroupBox21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox21.Size = New System.Drawing.Size(86, 71)
        Me.GroupBox21.TabIndex = 29
        Me.GroupBox21.TabStop = False
        Me.GroupBox21.Tag = "    "
        Me.GroupBox21.Text = "ID enhet"
        '
        'tbUnitId
        '
        Me.tbUnitId.ForeColor = System.Drawing.Color.Red
        Me.tbUnitId.Location = New System.Drawing.Point(14, 32)
        Me.tbUnitId.MaxLength = 6
        Me.tbUnitId.Name = "tbUnitId"
        Me.tbUnitId.Size = New System.Drawing.Size(60, 20)
        Me.tbUnitId.TabIndex = 19
        '
        'GroupBox16
        '
        Me.GroupBox16.Controls.Add(Me.tbUnitPin)
        Me.GroupBox16.Location = New System.Drawing.Point(15, 119)
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox16.Size = New System.Drawing.Size(86, 71)
        Me.GroupBox16.TabIndex = 23
        Me.GroupBox16.TabStop = False
        Me.GroupBox16.Tag = "    "
        Me.GroupBox16.Text = "PIN enhet"
        '
        'tbUnitPin
        '
        Me.tbUnitPin.ForeColor = System.Drawing.Color.Red
        Me.tbUnitPin.Location = New System.Drawing.Point(14, 32)
        Me.tbUnitPin.MaxLength = 4
        Me.tbUnitPin.Name = "tbUnitPin"
        Me.tbUnitPin.Size = New System.Drawing.Size(60, 20)
        Me.tbUnitPin.TabIndex = 19
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Label5)
        Me.GroupBox6.Controls.Add(Me.cboPowerSave)
        Me.GroupBox6.Location = New System.Drawing.Point(225, 28)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(96, 71)
        Me.GroupBox6.TabIndex = 17
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Strömsparläge"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 18)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(31, 13)
        Me.Label5.TabIndex = 15
        Me.Label5.Text = "Läge"
        '
        'cboPowerSave
        '
        Me.cboPowerSave.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPowerSave.ForeColor = System.Drawing.Color.Red
        Me.cboPowerSave.FormattingEnabled = True
        Me.cboPowerSave.Items.AddRange(New Object() {"PÅ", "AV"})
        Me.cboPowerSave.Location = New System.Drawing.Point(9, 34)
        Me.cboPowerSave.Name = "cboPowerSave"
        Me.cboPowerSave.Size = New System.Drawing.Size(76, 21)
        Me.cboPowerSave.TabIndex = 10
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.Color.Transparent
        Me.TabPage3.Controls.Add(Me.ButtonAuto)
        Me.TabPage3.Controls.Add(Me.PictureBoxArrowHidden)
        Me.TabPage3.Controls.Add(Me.myRxBuffer)
        Me.TabPage3.Controls.Add(Me.GroupBox10)
        Me.TabPage3.Controls.Add(Me.GroupBox9)
        Me.TabPage3.Controls.Add(Me.GroupBox8)
        Me.TabPage3.Controls.Add(Me.GroupBox7)
        Me.TabPage3.Controls.Add(Me.GroupBox5)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(622, 349)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Status"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'ButtonAuto
        '
        Me.ButtonAuto.Location = New System.Drawing.Point(480, 287)
        Me.ButtonAuto.Name = "ButtonAuto"
        Me.ButtonAuto.Size = New System.Drawing.Size(76, 23)
        Me.ButtonAuto.TabIndex = 32
        Me.ButtonAuto.Text = "Auto 3s"
        Me.ButtonAuto.UseVisualStyleBackColor = True
        '
        'PictureBoxArrowHidden
        '
        Me.PictureBoxArrowHidden.Image = CType(resources.GetObject("PictureBoxArrowHidden.Image"), System.Drawing.Image)
        Me.PictureBoxArrowHidden.Location = New System.Drawing.Point(571, 278)
        Me.PictureBoxArrowHidden.Name = "PictureBoxArrowHidden"
        Me.PictureBoxArrowHidden.Size = New System.Drawing.Size(32, 32)
        Me.PictureBoxArrowHidden.TabIndex = 30
        Me.PictureBoxArrowHidden.TabStop = False
        Me.PictureBoxArrowHidden.Visible = False
        '
        'myRxBuffer
        '
        Me.myRxBuffer.Location = New System.Drawing.Point(19, 289)
        Me.myRxBuffer.Name = "myRxBuffer"
        Me.myRxBuffer.Size = New System.Drawing.Size(317, 39)
        Me.myRxBuffer.TabIndex = 23
        Me.myRxBuffer.Text = "OSYNLIG"
        Me.myRxBuffer.Visible = False
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.tbOutput)
        Me.GroupBox10.Controls.Add(Me.Label19)
        Me.GroupBox10.Controls.Add(Me.tbAlarmOff)
        Me.GroupBox10.Controls.Add(Me.Label18)
        Me.GroupBox10.Controls.Add(Me.tbAlarm)
        Me.GroupBox10.Controls.Add(Me.tbIgn)
        Me.GroupBox10.Controls.Add(Me.Label16)
        Me.GroupBox10.Controls.Add(Me.Label17)
        Me.GroupBox10.Location = New System.Drawing.Point(240, 13)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(96, 185)
        Me.GroupBox10.TabIndex = 22
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "In/utgångar"
        '
        'tbOutput
        '
        Me.tbOutput.Location = New System.Drawing.Point(9, 148)
        Me.tbOutput.Name = "tbOutput"
        Me.tbOutput.Size = New System.Drawing.Size(72, 20)
        Me.tbOutput.TabIndex = 22
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(6, 132)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(42, 13)
        Me.Label19.TabIndex = 21
        Me.Label19.Text = "Utgång"
        '
        'tbAlarmOff
        '
        Me.tbAlarmOff.Location = New System.Drawing.Point(9, 109)
        Me.tbAlarmOff.Name = "tbAlarmOff"
        Me.tbAlarmOff.Size = New System.Drawing.Size(72, 20)
        Me.tbAlarmOff.TabIndex = 20
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(6, 93)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(41, 13)
        Me.Label18.TabIndex = 19
        Me.Label18.Text = "larm av"
        '
        'tbAlarm
        '
        Me.tbAlarm.Location = New System.Drawing.Point(9, 72)
        Me.tbAlarm.Name = "tbAlarm"
        Me.tbAlarm.Size = New System.Drawing.Size(72, 20)
        Me.tbAlarm.TabIndex = 18
        '
        'tbIgn
        '
        Me.tbIgn.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbIgn.Location = New System.Drawing.Point(9, 35)
        Me.tbIgn.Name = "tbIgn"
        Me.tbIgn.Size = New System.Drawing.Size(72, 20)
        Me.tbIgn.TabIndex = 17
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(6, 56)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(30, 13)
        Me.Label16.TabIndex = 16
        Me.Label16.Text = "Larm"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(6, 18)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(52, 13)
        Me.Label17.TabIndex = 15
        Me.Label17.Text = "Tändning"
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.tbVusb)
        Me.GroupBox9.Controls.Add(Me.Label15)
        Me.GroupBox9.Controls.Add(Me.tbVbat)
        Me.GroupBox9.Controls.Add(Me.tbTemp)
        Me.GroupBox9.Controls.Add(Me.Label13)
        Me.GroupBox9.Controls.Add(Me.Label14)
        Me.GroupBox9.Location = New System.Drawing.Point(125, 13)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(96, 145)
        Me.GroupBox9.TabIndex = 21
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Batteri, temp"
        '
        'tbVusb
        '
        Me.tbVusb.ForeColor = System.Drawing.Color.Red
        Me.tbVusb.Location = New System.Drawing.Point(9, 109)
        Me.tbVusb.Name = "tbVusb"
        Me.tbVusb.Size = New System.Drawing.Size(72, 20)
        Me.tbVusb.TabIndex = 20
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(6, 93)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label15.Size = New System.Drawing.Size(31, 13)
        Me.Label15.TabIndex = 19
        Me.Label15.Text = "Vusb"
        '
        'tbVbat
        '
        Me.tbVbat.ForeColor = System.Drawing.Color.Red
        Me.tbVbat.Location = New System.Drawing.Point(9, 72)
        Me.tbVbat.Name = "tbVbat"
        Me.tbVbat.Size = New System.Drawing.Size(72, 20)
        Me.tbVbat.TabIndex = 18
        '
        'tbTemp
        '
        Me.tbTemp.ForeColor = System.Drawing.Color.Red
        Me.tbTemp.Location = New System.Drawing.Point(9, 35)
        Me.tbTemp.Name = "tbTemp"
        Me.tbTemp.Size = New System.Drawing.Size(72, 20)
        Me.tbTemp.TabIndex = 17
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(6, 56)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label13.Size = New System.Drawing.Size(29, 13)
        Me.Label13.TabIndex = 16
        Me.Label13.Text = "Vbat"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(6, 18)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(61, 13)
        Me.Label14.TabIndex = 15
        Me.Label14.Text = "Temperatur"
        '
        'GroupBox8
        '
        Me.GroupBox8.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox8.Controls.Add(Me.tbNetwork)
        Me.GroupBox8.Controls.Add(Me.Label36)
        Me.GroupBox8.Controls.Add(Me.tbPinStatus)
        Me.GroupBox8.Controls.Add(Me.Label12)
        Me.GroupBox8.Controls.Add(Me.tbSignal)
        Me.GroupBox8.Controls.Add(Me.tbImei)
        Me.GroupBox8.Controls.Add(Me.Label8)
        Me.GroupBox8.Controls.Add(Me.Label9)
        Me.GroupBox8.Location = New System.Drawing.Point(480, 13)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(123, 189)
        Me.GroupBox8.TabIndex = 20
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "GSM"
        '
        'tbNetwork
        '
        Me.tbNetwork.Location = New System.Drawing.Point(9, 153)
        Me.tbNetwork.Name = "tbNetwork"
        Me.tbNetwork.Size = New System.Drawing.Size(101, 20)
        Me.tbNetwork.TabIndex = 22
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(6, 137)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(45, 13)
        Me.Label36.TabIndex = 21
        Me.Label36.Text = "Nätverk"
        '
        'tbPinStatus
        '
        Me.tbPinStatus.Location = New System.Drawing.Point(9, 114)
        Me.tbPinStatus.Name = "tbPinStatus"
        Me.tbPinStatus.Size = New System.Drawing.Size(101, 20)
        Me.tbPinStatus.TabIndex = 20
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(6, 98)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(56, 13)
        Me.Label12.TabIndex = 19
        Me.Label12.Text = "PIN-status"
        '
        'tbSignal
        '
        Me.tbSignal.Location = New System.Drawing.Point(9, 72)
        Me.tbSignal.Name = "tbSignal"
        Me.tbSignal.Size = New System.Drawing.Size(101, 20)
        Me.tbSignal.TabIndex = 18
        '
        'tbImei
        '
        Me.tbImei.Location = New System.Drawing.Point(9, 35)
        Me.tbImei.Name = "tbImei"
        Me.tbImei.Size = New System.Drawing.Size(101, 20)
        Me.tbImei.TabIndex = 17
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(6, 56)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(64, 13)
        Me.Label8.TabIndex = 16
        Me.Label8.Text = "Signalstyrka"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(6, 18)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(29, 13)
        Me.Label9.TabIndex = 15
        Me.Label9.Text = "IMEI"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.PictureBoxArrow)
        Me.GroupBox7.Controls.Add(Me.tbHeading)
        Me.GroupBox7.Controls.Add(Me.Label50)
        Me.GroupBox7.Controls.Add(Me.tbDate)
        Me.GroupBox7.Controls.Add(Me.Label35)
        Me.GroupBox7.Controls.Add(Me.tbTof)
        Me.GroupBox7.Controls.Add(Me.Label11)
        Me.GroupBox7.Controls.Add(Me.tbSpeed)
        Me.GroupBox7.Controls.Add(Me.tbLon)
        Me.GroupBox7.Controls.Add(Me.Label10)
        Me.GroupBox7.Controls.Add(Me.Label34)
        Me.GroupBox7.Controls.Add(Me.tbLat)
        Me.GroupBox7.Controls.Add(Me.tbNumSat)
        Me.GroupBox7.Controls.Add(Me.Label6)
        Me.GroupBox7.Controls.Add(Me.Label7)
        Me.GroupBox7.Location = New System.Drawing.Point(361, 13)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(96, 310)
        Me.GroupBox7.TabIndex = 19
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "GPS"
        '
        'PictureBoxArrow
        '
        Me.PictureBoxArrow.Image = CType(resources.GetObject("PictureBoxArrow.Image"), System.Drawing.Image)
        Me.PictureBoxArrow.Location = New System.Drawing.Point(55, 262)
        Me.PictureBoxArrow.Name = "PictureBoxArrow"
        Me.PictureBoxArrow.Size = New System.Drawing.Size(35, 35)
        Me.PictureBoxArrow.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBoxArrow.TabIndex = 29
        Me.PictureBoxArrow.TabStop = False
        '
        'tbHeading
        '
        Me.tbHeading.Location = New System.Drawing.Point(9, 271)
        Me.tbHeading.Name = "tbHeading"
        Me.tbHeading.Size = New System.Drawing.Size(45, 20)
        Me.tbHeading.TabIndex = 28
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(6, 255)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(46, 13)
        Me.Label50.TabIndex = 27
        Me.Label50.Text = "Riktning"
        '
        'tbDate
        '
        Me.tbDate.Location = New System.Drawing.Point(9, 192)
        Me.tbDate.Name = "tbDate"
        Me.tbDate.Size = New System.Drawing.Size(72, 20)
        Me.tbDate.TabIndex = 26
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(6, 176)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(69, 13)
        Me.Label35.TabIndex = 25
        Me.Label35.Text = "Datum (UTC)"
        '
        'tbTof
        '
        Me.tbTof.Location = New System.Drawing.Point(9, 153)
        Me.tbTof.Name = "tbTof"
        Me.tbTof.Size = New System.Drawing.Size(72, 20)
        Me.tbTof.TabIndex = 22
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(6, 137)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(53, 13)
        Me.Label11.TabIndex = 21
        Me.Label11.Text = "Tid (UTC)"
        '
        'tbSpeed
        '
        Me.tbSpeed.Location = New System.Drawing.Point(9, 232)
        Me.tbSpeed.Name = "tbSpeed"
        Me.tbSpeed.Size = New System.Drawing.Size(72, 20)
        Me.tbSpeed.TabIndex = 24
        '
        'tbLon
        '
        Me.tbLon.Location = New System.Drawing.Point(9, 114)
        Me.tbLon.Name = "tbLon"
        Me.tbLon.Size = New System.Drawing.Size(72, 20)
        Me.tbLon.TabIndex = 20
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(6, 98)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(48, 13)
        Me.Label10.TabIndex = 19
        Me.Label10.Text = "Longitud"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(6, 216)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(52, 13)
        Me.Label34.TabIndex = 23
        Me.Label34.Text = "Hastighet"
        '
        'tbLat
        '
        Me.tbLat.Location = New System.Drawing.Point(9, 72)
        Me.tbLat.Name = "tbLat"
        Me.tbLat.Size = New System.Drawing.Size(72, 20)
        Me.tbLat.TabIndex = 18
        '
        'tbNumSat
        '
        Me.tbNumSat.Location = New System.Drawing.Point(9, 35)
        Me.tbNumSat.Name = "tbNumSat"
        Me.tbNumSat.Size = New System.Drawing.Size(72, 20)
        Me.tbNumSat.TabIndex = 17
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(6, 56)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(39, 13)
        Me.Label6.TabIndex = 16
        Me.Label6.Text = "Latitud"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(6, 18)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(47, 13)
        Me.Label7.TabIndex = 15
        Me.Label7.Text = "Satelliter"
        '
        'GroupBox5
        '
        Me.GroupBox5.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox5.Controls.Add(Me.tbFwBoot)
        Me.GroupBox5.Controls.Add(Me.Label33)
        Me.GroupBox5.Controls.Add(Me.tbFwG2)
        Me.GroupBox5.Controls.Add(Me.tbHw)
        Me.GroupBox5.Controls.Add(Me.Label4)
        Me.GroupBox5.Controls.Add(Me.Label3)
        Me.GroupBox5.Location = New System.Drawing.Point(10, 13)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(96, 145)
        Me.GroupBox5.TabIndex = 17
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Versioner"
        '
        'tbFwBoot
        '
        Me.tbFwBoot.ForeColor = System.Drawing.Color.Red
        Me.tbFwBoot.Location = New System.Drawing.Point(9, 109)
        Me.tbFwBoot.Name = "tbFwBoot"
        Me.tbFwBoot.Size = New System.Drawing.Size(72, 20)
        Me.tbFwBoot.TabIndex = 20
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(6, 93)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(75, 13)
        Me.Label33.TabIndex = 19
        Me.Label33.Text = "Fw Bootloader"
        '
        'tbFwG2
        '
        Me.tbFwG2.ForeColor = System.Drawing.Color.Red
        Me.tbFwG2.Location = New System.Drawing.Point(9, 72)
        Me.tbFwG2.Name = "tbFwG2"
        Me.tbFwG2.Size = New System.Drawing.Size(72, 20)
        Me.tbFwG2.TabIndex = 18
        '
        'tbHw
        '
        Me.tbHw.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbHw.ForeColor = System.Drawing.Color.Red
        Me.tbHw.Location = New System.Drawing.Point(9, 35)
        Me.tbHw.Name = "tbHw"
        Me.tbHw.Size = New System.Drawing.Size(72, 20)
        Me.tbHw.TabIndex = 17
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 56)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(38, 13)
        Me.Label4.TabIndex = 16
        Me.Label4.Text = "Fw G2"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 18)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(23, 13)
        Me.Label3.TabIndex = 15
        Me.Label3.Text = "Hw"
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.btnMap)
        Me.TabPage4.Controls.Add(Me.WebBrowserMap)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(622, 349)
        Me.TabPage4.TabIndex = 6
        Me.TabPage4.Text = "Karta"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'btnMap
        '
        Me.btnMap.Location = New System.Drawing.Point(536, 314)
        Me.btnMap.Name = "btnMap"
        Me.btnMap.Size = New System.Drawing.Size(76, 23)
        Me.btnMap.TabIndex = 24
        Me.btnMap.Text = "Uppdatera"
        Me.btnMap.UseVisualStyleBackColor = True
        '
        'WebBrowserMap
        '
        Me.WebBrowserMap.Location = New System.Drawing.Point(0, 0)
        Me.WebBrowserMap.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowserMap.Name = "WebBrowserMap"
        Me.WebBrowserMap.ScrollBarsEnabled = False
        Me.WebBrowserMap.Size = New System.Drawing.Size(622, 349)
        Me.WebBrowserMap.TabIndex = 0
        '
        'TabPage5
        '
        Me.TabPage5.BackColor = System.Drawing.Color.Transparent
        Me.TabPage5.Controls.Add(Me.GroupBox11)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(622, 349)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "Om programmet"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.Label25)
        Me.GroupBox11.Controls.Add(Me.Label24)
        Me.GroupBox11.Controls.Add(Me.Label23)
        Me.GroupBox11.Controls.Add(Me.Label22)
        Me.GroupBox11.Controls.Add(Me.Label20)
        Me.GroupBox11.Controls.Add(Me.Label21)
        Me.GroupBox11.Controls.Add(Me.PictureBox1)
        Me.GroupBox11.Location = New System.Drawing.Point(28, 46)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(558, 223)
        Me.GroupBox11.TabIndex = 18
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "Om"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(6, 198)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(97, 13)
        Me.Label25.TabIndex = 20
        Me.Label25.Text = "© BrineZa 2013"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(6, 114)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(151, 13)
        Me.Label24.TabIndex = 19
        Me.Label24.Text = "- Uppgradering av G2 firmware"
        Me.Label24.Visible = False
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(6, 91)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(122, 13)
        Me.Label23.TabIndex = 18
        Me.Label23.Text = "- Status (GSM, GPS etc)"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(6, 68)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(190, 13)
        Me.Label22.TabIndex = 17
        Me.Label22.Text = "- Inställningar (larm, telefonnummer etc)"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(6, 46)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(316, 13)
        Me.Label20.TabIndex = 16
        Me.Label20.Text = "BrineZa Config är ett verktyg för att konfigurera BrineZa G2."
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(6, 18)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(129, 13)
        Me.Label21.TabIndex = 15
        Me.Label21.Text = "BrineZa Config 1.0"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.InitialImage = Nothing
        Me.PictureBox1.Location = New System.Drawing.Point(336, 44)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(201, 152)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'groupBox2
        '
        Me.groupBox2.Controls.Add(Me.btnRefreshPortList)
        Me.groupBox2.Controls.Add(Me.Label1)
        Me.groupBox2.Controls.Add(Me.btnClose)
        Me.groupBox2.Controls.Add(Me.cboPort)
        Me.groupBox2.Controls.Add(Me.btnOpen)
        Me.groupBox2.Location = New System.Drawing.Point(656, 26)
        Me.groupBox2.Name = "groupBox2"
        Me.groupBox2.Size = New System.Drawing.Size(96, 140)
        Me.groupBox2.TabIndex = 14
        Me.groupBox2.TabStop = False
        Me.groupBox2.Text = "Portinställning"
        '
        'btnRefreshPortList
        '
        Me.btnRefreshPortList.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.btnRefreshPortList.Image = CType(resources.GetObject("btnRefreshPortList.Image"), System.Drawing.Image)
        Me.btnRefreshPortList.Location = New System.Drawing.Point(62, 20)
        Me.btnRefreshPortList.Name = "btnRefreshPortList"
        Me.btnRefreshPortList.Size = New System.Drawing.Size(24, 24)
        Me.btnRefreshPortList.TabIndex = 19
        Me.btnRefreshPortList.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 33)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(26, 13)
        Me.Label1.TabIndex = 15
        Me.Label1.Text = "Port"
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(9, 105)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(76, 23)
        Me.btnClose.TabIndex = 11
        Me.btnClose.Text = "Koppla från"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'cboPort
        '
        Me.cboPort.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPort.FormattingEnabled = True
        Me.cboPort.Location = New System.Drawing.Point(9, 49)
        Me.cboPort.Name = "cboPort"
        Me.cboPort.Size = New System.Drawing.Size(76, 21)
        Me.cboPort.TabIndex = 10
        '
        'btnOpen
        '
        Me.btnOpen.Location = New System.Drawing.Point(9, 76)
        Me.btnOpen.Name = "btnOpen"
        Me.btnOpen.Size = New System.Drawing.Size(76, 23)
        Me.btnOpen.TabIndex = 16
        Me.btnOpen.Text = "Anslut"
        Me.btnOpen.UseVisualStyleBackColor = True
        '
        'GroupBox19
        '
        Me.GroupBox19.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox19.Controls.Add(Me.pbProcessing)
        Me.GroupBox19.Controls.Add(Me.btnSave)
        Me.GroupBox19.Controls.Add(Me.Label41)
        Me.GroupBox19.Controls.Add(Me.btnGet)
        Me.GroupBox19.Location = New System.Drawing.Point(656, 181)
        Me.GroupBox19.Name = "GroupBox19"
        Me.GroupBox19.Size = New System.Drawing.Size(96, 105)
        Me.GroupBox19.TabIndex = 27
        Me.GroupBox19.TabStop = False
        Me.GroupBox19.Text = "G2 <---> PC"
        '
        'pbProcessing
        '
        Me.pbProcessing.Image = CType(resources.GetObject("pbProcessing.Image"), System.Drawing.Image)
        Me.pbProcessing.Location = New System.Drawing.Point(38, 76)
        Me.pbProcessing.Name = "pbProcessing"
        Me.pbProcessing.Size = New System.Drawing.Size(21, 23)
        Me.pbProcessing.TabIndex = 33
        Me.pbProcessing.TabStop = False
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(9, 47)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(76, 23)
        Me.btnSave.TabIndex = 29
        Me.btnSave.Text = "Spara"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(-18, -48)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(21, 13)
        Me.Label41.TabIndex = 27
        Me.Label41.Text = "0%"
        '
        'btnGet
        '
        Me.btnGet.Location = New System.Drawing.Point(9, 18)
        Me.btnGet.Name = "btnGet"
        Me.btnGet.Size = New System.Drawing.Size(76, 23)
        Me.btnGet.TabIndex = 18
        Me.btnGet.Text = "Hämta"
        Me.btnGet.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'Timer1
        '
        Me.Timer1.Interval = 50
        '
        'Timer2
        '
        Me.Timer2.Interval = 6000
        '
        'GroupBox20
        '
        Me.GroupBox20.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox20.Controls.Add(Me.btnFileSave)
        Me.GroupBox20.Controls.Add(Me.btnFileOpen)
        Me.GroupBox20.Location = New System.Drawing.Point(656, 301)
        Me.GroupBox20.Name = "GroupBox20"
        Me.GroupBox20.Size = New System.Drawing.Size(96, 88)
        Me.GroupBox20.TabIndex = 28
        Me.GroupBox20.TabStop = False
        Me.GroupBox20.Text = "Filhantering"
        '
        'btnFileSave
        '
        Me.btnFileSave.Location = New System.Drawing.Point(9, 50)
        Me.btnFileSave.Name = "btnFileSave"
        Me.btnFileSave.Size = New System.Drawing.Size(76, 23)
        Me.btnFileSave.TabIndex = 29
        Me.btnFileSave.Text = "Spara"
        Me.btnFileSave.UseVisualStyleBackColor = True
        '
        'btnFileOpen
        '
        Me.btnFileOpen.Location = New System.Drawing.Point(9, 21)
        Me.btnFileOpen.Name = "btnFileOpen"
        Me.btnFileOpen.Size = New System.Drawing.Size(76, 23)
        Me.btnFileOpen.TabIndex = 18
        Me.btnFileOpen.Text = "Öppna"
        Me.btnFileOpen.UseVisualStyleBackColor = True
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(766, 398)
        Me.Controls.Add(Me.GroupBox20)
        Me.Controls.Add(Me.GroupBox19)
        Me.Controls.Add(Me.groupBox2)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmMain"
        Me.Text = "BrineZa Config 1.0"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage6.PerformLayout()
        Me.GroupBox17.ResumeLayout(False)
        Me.GroupBox17.PerformLayout()
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox15.PerformLayout()
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        Me.GroupBox22.ResumeLayout(False)
        Me.GroupBox22.PerformLayout()
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox14.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.GroupBox18.ResumeLayout(False)
        Me.GroupBox18.PerformLayout()
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox25.ResumeLayout(False)
        Me.GroupBox25.PerformLayout()
        Me.GroupBox23.ResumeLayout(False)
        Me.GroupBox21.ResumeLayout(False)
        Me.GroupBox21.PerformLayout()
        Me.GroupBox16.ResumeLayout(False)
        Me.GroupBox16.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        CType(Me.PictureBoxArrowHidden, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        CType(Me.PictureBoxArrow, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage5.ResumeLayout(False)
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.groupBox2.ResumeLayout(False)
        Me.groupBox2.PerformLayout()
        Me.GroupBox19.ResumeLayout(False)
        Me.GroupBox19.PerformLayout()
        CType(Me.pbProcessing, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox20.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
