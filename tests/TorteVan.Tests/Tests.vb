' First a short test of each thing the window does, then the rules those rest on. They run in this order
' against one unit stand-in, which starts with its own settings.
Module Tests

    Public Sub WindowStartsWithControlsInFirstState()
        Dim tabs As New List(Of String)
        For Each page As TabPage In Ctl(Of TabControl)("TabControl1").TabPages
            tabs.Add(page.Text)
        Next
        ' The tab captions must come in this exact order.
        Check(String.Join("|", tabs) = "Kommunikation|Larminställningar|Övriga inställningar|Status|Karta|Om programmet", "tabs: " & String.Join("|", tabs))
        Check(Ctl(Of Button)("btnOpen").Enabled, "Anslut disabled")
        ' With no port open, every button that talks to the unit, and the map button too, must be
        ' disabled.
        For Each name As String In {"btnGet", "btnSave", "btnClose", "btnReset", "cmdSend", "btnMap"}
            Check(Not Ctl(Of Button)(name).Enabled, name & " enabled before a port is open")
        Next
    End Sub

    Public Sub PortListHoldsTheUnitsPortAndRefreshRefillsIt()
        Dim ports As ComboBox = Shown(Of ComboBox)("cboPort")
        Check(ports.Items.Contains("/dev/ttyUSB0"), "/dev/ttyUSB0 not listed")
        ' The count is kept so that the refresh must both drop the added entry and avoid listing
        ' any port twice.
        Dim count As Integer = ports.Items.Count
        ports.Items.Add("/dev/gone")
        Press("btnRefreshPortList")
        Check(Not ports.Items.Contains("/dev/gone") AndAlso ports.Items.Count = count AndAlso ports.Items.Contains("/dev/ttyUSB0"), "refresh did not refill the list")
    End Sub

    Public Sub ConnectEnablesAndDisconnectDisablesTheButtons()
        ' This port is not present, so Anslut fails and OpenPort shows an error box;
        ' PressAndAnswer accepts that box, with no path to type.
        Shown(Of ComboBox)("cboPort").Items.Add("/dev/ttyUSB9")
        Combo("cboPort").SelectedItem = "/dev/ttyUSB9"
        PressAndAnswer("btnOpen")
        CheckOnlyAnslutEnabled("a failed Anslut")
        ' The refresh removes /dev/ttyUSB9 again, so later tests see only real ports.
        Press("btnRefreshPortList")
        Connect()
        For Each name As String In {"btnGet", "btnSave", "btnReset", "cmdSend", "btnClose"}
            Check(Ctl(Of Button)(name).Enabled, name & " disabled after Anslut")
        Next
        Check(Not Ctl(Of Button)("btnOpen").Enabled, "Anslut enabled while open")
        Press("btnClose")
        CheckOnlyAnslutEnabled("Koppla från")
    End Sub

    Private Sub CheckOnlyAnslutEnabled(ByVal after As String)
        For Each name As String In {"btnGet", "btnSave", "btnReset", "cmdSend", "btnClose"}
            Check(Not Ctl(Of Button)(name).Enabled, name & " enabled after " & after)
        Next
        Check(Ctl(Of Button)("btnOpen").Enabled, "Anslut disabled after " & after)
    End Sub

    Public Sub ManualCommandReachesTheUnitAndClearEmptiesTheWindow()
        Connect()
        ' WriteData echoes the sent command followed by a line feed, and the unit then answers
        ' "ID=G2UNIT;". The expected text therefore checks both the echo and the reply.
        Type("%ID", "%ID" & vbLf & "ID=G2UNIT;")
        Press("btnClearWindow")
        Check(Display().Text = "", "Radera fönster left """ & Display().Text & """")
    End Sub

    Public Sub GetFillsTheFieldsFromTheUnit()
        Connect()
        Press("btnGet")
        CheckText("tbHw", "2.1")
        CheckText("tbLat", "57.7089")
        CheckText("tbUnitId", "G2UNIT")
        CheckText("tbMinTemp", "-10")
        ' The unit's ON and OFF are expected as PÅ and AV. REG_HOME shows as Registrerad and READY
        ' as OK. For the signal, SIG=20 shows as 65%, which fits 20 of 31 rounded (64.5%).
        CheckText("tbIgn", "PÅ")
        CheckText("tbAlarm", "AV")
        CheckText("tbSignal", "65%")
        CheckText("tbNetwork", "Registrerad")
        CheckText("tbPinStatus", "OK")
        ' LED=ON selects index 0 and POWERSAVE=OFF selects index 1, so on these combos index 0
        ' means ON and index 1 means OFF.
        Check(Combo("cbLed").SelectedIndex = 0 AndAlso Combo("cboPowerSave").SelectedIndex = 1, "LED/POWERSAVE combos")
        Check(Combo("cboAlarmTrigger").SelectedIndex = 0, "trigger combo")
        Check(Ctl(Of CheckBox)("cbSpeed").Checked AndAlso Ctl(Of CheckBox)("cbBat").Checked AndAlso Not Ctl(Of CheckBox)("cbInput").Checked, "alarm check boxes")
        ' The arrow lives on another tab, so Shown brings that tab forward before its visibility
        ' is read.
        Check(Shown(Of PictureBox)("PictureBoxArrow").Visible AndAlso Ctl(Of PictureBox)("PictureBoxArrow").Image IsNot Nothing, "heading arrow not drawn")
        Check(Ctl(Of Button)("btnMap").Enabled, "map button disabled")
    End Sub

    Public Sub SaveSendsPaddedSettingsAndGetReturnsThem()
        Connect()
        Press("btnGet")
        Box("tbUnitId").Text = "VAN 7"
        Box("tbAlarmNbOne").Text = "+4670"
        Box("tbMinTemp").Text = "-5"
        Box("tbMaxTemp").Text = "9"
        Ctl(Of CheckBox)("cbTemp").Checked = True
        Combo("cboAlarmTrigger").SelectedIndex = 1
        Combo("cbLed").SelectedIndex = 1
        Press("btnClearWindow")
        Press("btnSave")
        Dim sent As String = Display().Text
        ' The key order is fixed. ALARM_NO1 is padded with '#' to 12 characters: "+4670" plus
        ' seven gives 12. Both temperatures are padded to 3 characters, so "-5" becomes "-5#" and
        ' "9" becomes "9##". Index 1 on the trigger combo sends L.
        Check(sent.StartsWith("%SAVE,ID=VAN 7,SIMPIN=1234,UNITPIN=0000,LED=OFF,POWERSAVE=OFF,ALARM_NO1=+4670#######,SPD_LIM=110,BAT_LIM=11.5,TMIN_LIM=-5#,TMAX_LIM=9##,VBAT_CORR=50,VUSB_CORR=50,AL_IN_EN=OFF,AL_TEMP_EN=ON,AL_SPD_EN=ON,AL_BAT_EN=ON,AL_POS_EN=OFF,AL_IN_TR=L;"), "sent: " & sent)
        Check(sent.Contains("SAVE_SUCCESS;"), "no SAVE_SUCCESS")
        Check(Ctl(Of Button)("btnSave").Enabled AndAlso Ctl(Of Button)("btnGet").Enabled, "buttons not enabled again")
        Press("btnGet")
        ' The unit strips trailing '#' when it stores a pair, so Get returns the values as they
        ' were typed.
        CheckText("tbUnitId", "VAN 7")
        CheckText("tbAlarmNbOne", "+4670")
        CheckText("tbMinTemp", "-5")
        CheckText("tbMaxTemp", "9")
        Check(Ctl(Of CheckBox)("cbTemp").Checked AndAlso Combo("cboAlarmTrigger").SelectedIndex = 1 AndAlso Combo("cbLed").SelectedIndex = 1, "saved combos and check boxes not returned")
    End Sub

    Public Sub UnitCommandsReachTheUnit()
        Connect()
        ' For RESET and SMSTEST the unit stores nothing and only replies with the command plus
        ' "_OK;".
        Press("btnReset")
        Check(WaitFor(Function() Display().Text.Contains("RESET_OK;")), "no answer to Reset G2")
        Press("ButtonTestSms")
        Check(WaitFor(Function() Display().Text.Contains("SMSTEST_OK;")), "no answer to test-SMS")
        Press("btOutOn")
        Check(WaitFor(Function() Display().Text.Contains("OUT_ON_OK;")), "no answer to Utgång PÅ")
        ' Reading back OUT shows that OUT_ON changed the unit's stored state, not just its reply.
        Press("btnGet")
        CheckText("tbOutput", "PÅ")
        Press("btOutOff")
        Check(WaitFor(Function() Display().Text.Contains("OUT_OFF_OK;")), "no answer to Utgång AV")
        Press("btnGet")
        CheckText("tbOutput", "AV")
    End Sub

    Public Sub SettingsFileIsWrittenAndReadBack()
        Connect()
        Press("btnGet")
        Dim file As String = Path.Combine(Path.GetTempPath(), "tortevan-test.g2")
        ' The old file is removed first, so a file left over from an earlier run cannot pass the
        ' check.
        IO.File.Delete(file)
        PressAndAnswer("btnFileSave", file)
        Check(IO.File.ReadAllText(file).StartsWith("%ALL_SETTINGS,ID=" & Box("tbUnitId").Text & ","), "file holds: " & IO.File.ReadAllText(file))
        Dim id As String = Box("tbUnitId").Text
        Dim speed As Boolean = Ctl(Of CheckBox)("cbSpeed").Checked
        ' Fields are changed here so that opening the file must put every one of them back.
        Box("tbUnitId").Text = "OTHER"
        Box("tbBatLim").Text = "1"
        Ctl(Of CheckBox)("cbSpeed").Checked = Not speed
        Combo("cboPowerSave").SelectedIndex = 0
        Combo("cboAlarmTrigger").SelectedIndex = 0
        PressAndAnswer("btnFileOpen", file)
        CheckText("tbUnitId", id)
        CheckText("tbBatLim", "11.5")
        Check(Ctl(Of CheckBox)("cbSpeed").Checked = speed, "speed alarm not restored")
        ' The trigger is expected at index 1 because the earlier save test stored AL_IN_TR=L on
        ' the unit.
        Check(Combo("cboPowerSave").SelectedIndex = 1 AndAlso Combo("cboAlarmTrigger").SelectedIndex = 1, "combos not restored")
        ' With no item chosen in either combo, the saved file is expected to hold OFF for both LED
        ' and POWERSAVE.
        Combo("cbLed").SelectedIndex = -1
        Combo("cboPowerSave").SelectedIndex = -1
        IO.File.Delete(file)
        PressAndAnswer("btnFileSave", file)
        Check(IO.File.ReadAllText(file).Contains(",LED=OFF,POWERSAVE=OFF,"), "file saved with nothing chosen holds: " & IO.File.ReadAllText(file))
    End Sub

    ' The save checks: each bad value marks its own field and nothing goes to the unit; a
    ' corrected value is white again and is sent.
    Private Sub ExpectSave(ByVal name As String, ByVal value As String, ByVal accepted As Boolean)
        ' Get resets every field to the unit's values first, so only the field under test can be
        ' wrong.
        Press("btnGet")
        Dim field As Control = Ctl(Of Control)(name)
        ' A combo cannot hold free text, so for a combo the value is ignored and its selection is
        ' cleared instead.
        If TypeOf field Is ComboBox Then CType(field, ComboBox).SelectedIndex = -1 Else field.Text = value
        Press("btnClearWindow")
        Press("btnSave")
        If accepted Then
            Check(field.BackColor = SystemColors.Window AndAlso Display().Text.Contains("SAVE_SUCCESS;"), name & " """ & value & """ not saved")
        Else
            ' A refused field turns LightYellow. Since every sent command is echoed to the
            ' display, a display without "%SAVE" shows that nothing went out.
            Check(field.BackColor = Color.LightYellow AndAlso Not Display().Text.Contains("%SAVE"), name & " """ & value & """ not refused")
        End If
    End Sub

    Public Sub AlarmNumberTakesDigitsWithOneLeadingPlus()
        Connect()
        ExpectSave("tbAlarmNbOne", "", False)
        ' The plus sign is allowed only in first place and only once, and an empty number is
        ' refused.
        ExpectSave("tbAlarmNbOne", "4670+1234", False)
        ExpectSave("tbAlarmNbOne", "++4670", False)
        ExpectSave("tbAlarmNbOne", "+46701234567", True)
        ExpectSave("tbAlarmNbOne", "0701234567", True)
    End Sub

    Public Sub BatteryLimitTakesOneInnerPoint()
        Connect()
        ' The point may be neither the first nor the last character, and it may appear only once.
        ExpectSave("tbBatLim", ".5", False)
        ExpectSave("tbBatLim", "12.", False)
        ExpectSave("tbBatLim", "1.2.3", False)
        ExpectSave("tbBatLim", "", False)
        ExpectSave("tbBatLim", "12.5", True)
    End Sub

    Public Sub TemperaturesTakeOneLeadingMinus()
        Connect()
        ExpectSave("tbMinTemp", "2-0", False)
        ExpectSave("tbMaxTemp", "--5", False)
        ExpectSave("tbMaxTemp", "", False)
        ExpectSave("tbMinTemp", "-20", True)
    End Sub

    Public Sub PinsAndNumbersTakeDigitsOnly()
        Connect()
        ' "4321" is accepted but "123" is refused, so the unit PIN also needs enough digits. "9O"
        ' ends in the letter O, not zero.
        ExpectSave("tbUnitPin", "123", False)
        ExpectSave("tbSimPin", "12a4", False)
        ExpectSave("tbSpeedLim", "9O", False)
        ExpectSave("tbVbatCorr", "-1", False)
        ExpectSave("tbVusbCorr", "", False)
        ExpectSave("tbUnitPin", "4321", True)
    End Sub

    Public Sub UnitIdTakesLettersDigitsSpaceAndUnderscore()
        Connect()
        ExpectSave("tbUnitId", "AB;1", False)
        ' "Å" is refused while A to Z pass, so only ASCII letters count.
        ExpectSave("tbUnitId", "ÅB1", False)
        ExpectSave("tbUnitId", "", False)
        ExpectSave("tbUnitId", "Van_ 9", True)
    End Sub

    Public Sub CombosAreRequired()
        Connect()
        ExpectSave("cboAlarmTrigger", "", False)
        ExpectSave("cboPowerSave", "", False)
        ExpectSave("cbLed", "", False)
    End Sub

    Public Sub StrTokAndParseTokenSplitTheUnitsAnswer()
        ' As called here, StrTok keeps state between calls: an empty string continues on the
        ' previous text, and "" marks the end. The trailing ';' stays on the last token.
        Dim tokens As New List(Of String) From {form.StrTok("%ALL_SETTINGS,HW=2.1,ID=AB,AL_BAT_EN=ON;", ",", False, False, """", "\")}
        While tokens(tokens.Count - 1) <> ""
            tokens.Add(form.StrTok("", ",", False, False, """", "\"))
        End While
        Check(String.Join("|", tokens) = "%ALL_SETTINGS|HW=2.1|ID=AB|AL_BAT_EN=ON;|", "tokens: " & String.Join("|", tokens))
        Dim field As New TextBox With {.Text = "kept"}
        form.parseToken("HW=2.1", "HW=", field, True)
        Check(field.Text = "2.1", "first pair: " & field.Text)
        form.parseToken("AL_BAT_EN=ON;", "AL_BAT_EN=", field, True)
        Check(field.Text = "ON", "last pair not cut at ';': " & field.Text)
        ' Neither call may change the field. "ALARM_OFF=ON" does not start with "ALARM=", and
        ' "XID=AB" holds "ID=" but does not start with it, so the field keeps "ON".
        form.parseToken("ALARM_OFF=ON", "ALARM=", field, True)
        form.parseToken("XID=AB", "ID=", field, True)
        Check(field.Text = "ON", "a pair of another key was taken: " & field.Text)
    End Sub

    Public Sub GetTranslatesTheUnitsWords()
        Connect()
        ' A typed SAVE stores these words on the unit without padding. SIG=31 is expected as 100%.
        Type("%SAVE,IGN=OFF,ALARM_OFF=ON,NET=NOT_REG,SIG=31,PINSTAT=SIM;", "SAVE_SUCCESS;")
        Press("btnGet")
        CheckText("tbIgn", "AV")
        CheckText("tbAlarmOff", "PÅ")
        CheckText("tbNetwork", "Ej registrerad")
        CheckText("tbSignal", "100%")
        CheckText("tbPinStatus", "PIN felaktig")
        ' Each PIN state is stored on its own and read back; WAIT is expected to leave the field
        ' empty.
        For Each pin As String() In {New String() {"PUK", "PUK krävs"}, New String() {"NO_SIM", "SIM saknas"}, New String() {"WAIT", ""}}
            Type("%SAVE,PINSTAT=" & pin(0) & ";", "SAVE_SUCCESS;")
            Press("btnGet")
            CheckText("tbPinStatus", pin(1))
        Next
    End Sub

    Public Sub OpenTranslatesTheFilesWords()
        Dim file As String = Path.Combine(Path.GetTempPath(), "tortevan-words.g2")
        ' No port is needed here, since the fields are filled from the file alone. REG_ROAM also
        ' shows as Registrerad.
        IO.File.WriteAllText(file, "%ALL_SETTINGS,IGN=ON,ALARM=OFF,OUT=ON,NET=REG_ROAM,SIG=0,LED=ON;")
        PressAndAnswer("btnFileOpen", file)
        CheckText("tbIgn", "PÅ")
        CheckText("tbAlarm", "AV")
        CheckText("tbOutput", "PÅ")
        CheckText("tbNetwork", "Registrerad")
        CheckText("tbSignal", "0%")
        Check(Combo("cbLed").SelectedIndex = 0 AndAlso Combo("cboPowerSave").SelectedIndex = 1, "LED/POWERSAVE combos")
        ' NET with a space instead of an underscore must still read as Ej registrerad. A file
        ' without SIG leaves the signal field showing 0%.
        IO.File.WriteAllText(file, "%ALL_SETTINGS,NET=NOT REG;")
        PressAndAnswer("btnFileOpen", file)
        CheckText("tbSignal", "0%")
        CheckText("tbNetwork", "Ej registrerad")
    End Sub

End Module
