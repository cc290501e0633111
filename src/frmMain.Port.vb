' Form logic for picking a serial port, opening and closing it through the shared comm object, and
' sending typed commands to the connected unit. On load, LoadValues fills cboPort through comm,
' SetDefaults sorts and selects the first port, and SetControlState plus the Load handler disable
' everything that needs an open port. btnOpen_Click applies fixed line settings and the chosen
' port name to comm, opens it, and sets the buttons from the result. btnClose_Click and the
' FormClosed handler both close the port through comm. cmdSend_Click then sends text through the
' same comm instance.
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Private WithEvents GroupBox22 As System.Windows.Forms.GroupBox
    Private WithEvents Label47 As System.Windows.Forms.Label
    Private WithEvents GroupBox23 As System.Windows.Forms.GroupBox
    Private WithEvents Label50 As System.Windows.Forms.Label
    Private WithEvents GroupBox25 As System.Windows.Forms.GroupBox
    Private WithEvents Label51 As System.Windows.Forms.Label
    Private WithEvents cbLed As System.Windows.Forms.ComboBox
    Private WithEvents GroupBox13 As System.Windows.Forms.GroupBox
    Private WithEvents Label52 As System.Windows.Forms.Label
    Private WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Private WithEvents GroupBox12 As System.Windows.Forms.GroupBox
    Private WithEvents GroupBox15 As System.Windows.Forms.GroupBox
    Private WithEvents Label2 As System.Windows.Forms.Label
    Private WithEvents Label26 As System.Windows.Forms.Label
    Private WithEvents GroupBox17 As System.Windows.Forms.GroupBox
    Private WithEvents Label28 As System.Windows.Forms.Label
    Private WithEvents GroupBox18 As System.Windows.Forms.GroupBox
    Private WithEvents Label29 As System.Windows.Forms.Label
    Private WithEvents Label30 As System.Windows.Forms.Label
    Private WithEvents GroupBox20 As System.Windows.Forms.GroupBox

    ''' <summary>
    ''' Public wrapper over the timerVar field, so code outside the form can read and change it.
    ''' Values pass through in both directions with no range check.
    ''' </summary>
    Public Property timerVarPub() As Integer
        Get
            Return timerVar
        End Get
        Set(ByVal value As Integer)
            timerVar = value
        End Set
    End Property

    ''' <summary>
    ''' This keeps comm in step with the chosen port between opens. btnOpen_Click copies
    ''' cboPort.Text again just before opening.
    ''' </summary>
    Private Sub cboPort_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPort.SelectedIndexChanged
        comm.PortName = cboPort.Text
    End Sub

    ''' <summary>
    ''' Sorting must come before the selection so that index 0 is the first port name in sorted
    ''' order. With no ports listed nothing is selected, since setting SelectedIndex to 0 on an
    ''' empty ComboBox throws ArgumentOutOfRangeException. Selecting the item also raises
    ''' SelectedIndexChanged, which copies the name into comm.PortName.
    ''' </summary>
    Private Sub SetDefaults()
        cboPort.Sorted = True
        If cboPort.Items.Count > 0 Then cboPort.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Must run before SetDefaults, since comm.SetPortNameValues is what puts items into cboPort;
    ''' with the order reversed SetDefaults would find an empty list and select nothing. Parity and
    ''' stop bits are given as the strings "None" and "One", the same values btnOpen_Click later
    ''' sets directly.
    ''' </summary>
    Private Sub LoadValues()
        comm.SetPortNameValues(cboPort)
        comm.SetParityValues("None")
        comm.SetStopBitValues("One")
    End Sub

    ''' <summary>
    ''' These are the controls that need an open port. The form's Load handler calls this, and so
    ''' does btnClose_Click after the port is closed.
    ''' </summary>
    Private Sub SetControlState()
        cmdSend.Enabled = False
        btnClose.Enabled = False
    End Sub

    ''' <summary>
    ''' The first three calls are order-dependent: fill the port list, then sort and select a
    ''' default, then disable the port-dependent buttons. The remaining lines only set initial
    ''' visibility, colours and tooltips.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadValues()
        SetDefaults()
        SetControlState()
        pbProcessing.Visible = False
        ButtonAuto.Visible = False 'Hide button for test purposes
        ' Nothing in this handler or the port handlers enables btnMap again.
        btnMap.Enabled = False
        ' Every device readout box starts with red text.
        tbHw.ForeColor = Color.Red
        tbFwG2.ForeColor = Color.Red
        tbFwBoot.ForeColor = Color.Red
        tbTemp.ForeColor = Color.Red
        tbVbat.ForeColor = Color.Red
        tbVusb.ForeColor = Color.Red
        tbIgn.ForeColor = Color.Red
        tbAlarm.ForeColor = Color.Red
        tbAlarmOff.ForeColor = Color.Red
        tbOutput.ForeColor = Color.Red
        tbNumSat.ForeColor = Color.Red
        tbLat.ForeColor = Color.Red
        tbLon.ForeColor = Color.Red
        tbTof.ForeColor = Color.Red
        tbSpeed.ForeColor = Color.Red
        tbHeading.ForeColor = Color.Red
        tbDate.ForeColor = Color.Red
        tbImei.ForeColor = Color.Red
        tbSignal.ForeColor = Color.Red
        tbPinStatus.ForeColor = Color.Red
        tbNetwork.ForeColor = Color.Red
        tbUnitPin.ForeColor = Color.Red
        tbSimPin.ForeColor = Color.Red
        tbBatLim.ForeColor = Color.Red
        ' Get, save and reset need an open port. btnOpen_Click enables them and btnClose_Click
        ' disables them again.
        btnGet.Enabled = False
        btnSave.Enabled = False
        btnReset.Enabled = False
        PictureBoxArrow.Visible = False
        ButtonAuto.BackColor = Color.LightGray
        ' Tooltips are attached to each control once here. Their text is in Swedish, and changing
        ' it affects only the hover hints, not behaviour.
        ToolTip1.SetToolTip(btnClearWindow, "Radera kommunikationsfönster")
        ToolTip1.SetToolTip(cmdSend, "Skicka manuellt kommando, t.ex %ID")
        ToolTip1.SetToolTip(btnRefreshPortList, "Uppdatera tillgängliga portar")
        ToolTip1.SetToolTip(btnOpen, "Öppna kommunikationsport")
        ToolTip1.SetToolTip(btnClose, "Stäng kommunikationsport")
        ToolTip1.SetToolTip(cboPort, "Välj önskad kommunikationsport")
        ToolTip1.SetToolTip(txtSend, "Skriv manuellt kommando")
        ToolTip1.SetToolTip(rtbDisplay, "kommunikationsfönster")
        ToolTip1.SetToolTip(btnFileOpen, "Ladda inställningar från fil")
        ToolTip1.SetToolTip(btnFileSave, "Spara inställningar till fil")
        ToolTip1.SetToolTip(btnGet, "Hämta inställningar från enhet")
        ToolTip1.SetToolTip(btnSave, "Spara inställningar till enhet")
        ToolTip1.SetToolTip(btnMap, "Avbryt")
        ToolTip1.SetToolTip(ButtonTestSms, "Tryck för att skicka test-SMS till sparat nr")
        ToolTip1.SetToolTip(tbAlarmNbOne, "Ange mobilnummer att söka från/larma till, t.ex +46701234567")
        ToolTip1.SetToolTip(tbBatLim, "Ange larmnivå för batterispänning")
        ToolTip1.SetToolTip(tbMinTemp, "Ange larmnivå för lägsta temperatur, t.ex -10 eller 5")
        ToolTip1.SetToolTip(tbMaxTemp, "Ange larmnivå för högsta temperatur, t.ex -5 eller 60")
        ToolTip1.SetToolTip(tbSpeedLim, "Ange larmnivå för högsta hastighet, t.ex 95 eller 160")
        ToolTip1.SetToolTip(cboAlarmTrigger, "Ange larmnivå för ingångslarm, VBAT eller 0V")
        ToolTip1.SetToolTip(cbInput, "Aktivera ingångslarm")
        ToolTip1.SetToolTip(cbTemp, "Aktivera temperaturlarm")
        ToolTip1.SetToolTip(cbSpeed, "Aktivera hastighetslarm")
        ToolTip1.SetToolTip(cbBat, "Aktivera batterilarm")
        ToolTip1.SetToolTip(tbUnitId, "Ange enhetsnamn 1-6 tecken, t.ex ABC123")
        ToolTip1.SetToolTip(btnReset, "Starta om enhet (reset)")
        ToolTip1.SetToolTip(tbSimPin, "Ange SIM-kortets 4-siffriga PIN-kod")
        ToolTip1.SetToolTip(tbUnitPin, "Ange enhetens 4-siffriga PIN-kod")
        ToolTip1.SetToolTip(cboPowerSave, "Välj strömsparläge")
        ToolTip1.SetToolTip(cbLed, "Välj läge för statuslampor (LED)")
        ToolTip1.SetToolTip(btOutOn, "Aktivera utgång")
        ToolTip1.SetToolTip(btOutOff, "Avaktivera utgång")
        ToolTip1.SetToolTip(tbVbatCorr, "Ange korrektionsfaktor 0-100 (50 = ingen korrektion)")
        ToolTip1.SetToolTip(tbVusbCorr, "Ange korrektionsfaktor 0-100 (50 = ingen korrektion)")
    End Sub


    ''' <summary>
    ''' Runs on every form close, whether or not the port was opened, so comm.ClosePort is reached
    ''' in both states.
    ''' </summary>
    Private Sub frmMain_FormClosed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.FormClosed
        comm.ClosePort()
    End Sub


    ''' <summary>
    ''' The line settings are fixed at 9600 baud, 8 data bits, no parity and one stop bit, and are
    ''' written to comm as strings on every open. The port name is re-read from cboPort.Text so the
    ''' open uses whatever the box shows at that moment.
    ''' </summary>
    Private Sub btnOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpen.Click
        Dim success As Boolean = False

        comm.Parity = "None"
        comm.StopBits = "One"
        comm.DataBits = "8"
        comm.BaudRate = "9600"
        ' comm is given rtbDisplay here, so comm has a display window only after the first open.
        comm.DisplayWindow = rtbDisplay

        comm.PortName = cboPort.Text

        ' The Boolean from OpenPort is the only thing that decides which set of buttons is enabled
        ' below.
        success = comm.OpenPort()

        ' On failure btnOpen stays enabled so the user can choose another port and retry, while
        ' every button that writes to the port stays disabled.
        If Not success Then
            btnOpen.Enabled = True
            btnClose.Enabled = False
            cmdSend.Enabled = False
            btnGet.Enabled = False
            btnSave.Enabled = False
            btnReset.Enabled = False
        Else
            btnOpen.Enabled = False
            btnClose.Enabled = True
            cmdSend.Enabled = True
            btnGet.Enabled = True
            btnSave.Enabled = True
            btnReset.Enabled = True
        End If
        ' Message and Type are set before each WriteData call, the same way cmdSend_Click does
        ' it.
        comm.Message = " "
        comm.Type = CommManager.MessageType.Normal
        ' This single-space write comes after the If block, so it runs for both outcomes of
        ' OpenPort.
        comm.WriteData(" ")
    End Sub

    ''' <summary>
    ''' btnOpen is re-enabled and the device buttons disabled before the port is closed.
    ''' SetControlState then turns off cmdSend and btnClose, which leaves the same button state as a
    ''' failed open.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        btnOpen.Enabled = True
        btnGet.Enabled = False
        btnSave.Enabled = False
        btnReset.Enabled = False
        comm.ClosePort()
        SetControlState()
    End Sub

    ''' <summary>
    ''' The same text is used both as comm.Message and as the WriteData argument, and it is sent
    ''' exactly as typed, including an empty string. txtSend is not cleared afterwards, so the
    ''' command can be resent or edited.
    ''' </summary>
    Private Sub cmdSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSend.Click
        'Send data in the send textbox
        comm.Message = txtSend.Text

        ' Type is set after Message and before WriteData, the same order btnOpen_Click uses.
        comm.Type = CommManager.MessageType.Normal
        comm.WriteData(txtSend.Text)
        'Set focus back to the send textbox
        txtSend.Focus()
    End Sub


End Class
