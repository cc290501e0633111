' Loads and saves a unit's status and settings as a comma-separated .g2 text file through two
' button handlers on the main form. Loading reads the whole file, walks it token by token with
' StrTok, hands each token to parseToken for every known key, then turns the raw values into
' display form: Swedish PÅ/AV labels, combo selections, check boxes, a signal percentage and a
' heading arrow. Saving writes only the settings back as one "%ALL_SETTINGS," record ended by ";",
' taking values from the text boxes, combos and check boxes. The tbInvisible text boxes hold raw
' ON/OFF or H/L text on load, which is then mapped onto the visible combos and check boxes.
Imports System.Net.Sockets
Imports System.IO
Imports System.Math

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the form from a chosen .g2 file; nothing changes if the dialog is cancelled.
    ''' </summary>
    Private Sub btnFileOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFileOpen.Click
        OpenFileDialog1.Title = "Välj en fil att öppna"
        ' Clearing the name keeps the dialog from offering the previously chosen file.
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.Filter = "G2 (*.g2) | *.g2"
        OpenFileDialog1.InitialDirectory = Application.StartupPath
        Dim strContents As String
        Dim objReader As StreamReader
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' The whole file is read into one string and the reader is closed before any parsing
            ' starts.
            objReader = New StreamReader(OpenFileDialog1.FileName)
            strContents = objReader.ReadToEnd()
            objReader.Close()

            ' The first call passes the full text; each later call passes an empty string, and the
            ' loop ends as soon as StrTok returns an empty string.
            strContents = StrTok(strContents, ",", False, False, """", "\")

            ' Every token is offered to every key below in turn, so key order in the file does not
            ' matter; which box receives a token is left to parseToken.
            While strContents <> ""
                'Type of commands
                parseToken(strContents, "HW=", tbHw, False)
                parseToken(strContents, "FWG2=", tbFwG2, False)
                parseToken(strContents, "FWBOOT=", tbFwBoot, False)
                parseToken(strContents, "TEMP=", tbTemp, False)
                parseToken(strContents, "VBAT=", tbVbat, False)
                parseToken(strContents, "VUSB=", tbVusb, False)
                parseToken(strContents, "IGN=", tbIgn, False)
                parseToken(strContents, "ALARM=", tbAlarm, False)
                parseToken(strContents, "ALARM_OFF=", tbAlarmOff, False)
                parseToken(strContents, "OUT=", tbOutput, False)
                parseToken(strContents, "NUMSAT=", tbNumSat, False)
                parseToken(strContents, "LAT=", tbLat, False)
                parseToken(strContents, "LON=", tbLon, False)
                parseToken(strContents, "TOF=", tbTof, False)
                parseToken(strContents, "DATE=", tbDate, False)
                parseToken(strContents, "SPEED=", tbSpeed, False)
                parseToken(strContents, "HEAD=", tbHeading, False)
                'Type of settings
                parseToken(strContents, "ID=", tbUnitId, False)
                parseToken(strContents, "SIMPIN=", tbSimPin, False)
                parseToken(strContents, "UNITPIN=", tbUnitPin, False)
                parseToken(strContents, "LED=", tbInvisibleLed, False)
                parseToken(strContents, "POWERSAVE=", tbInvisiblePowerSave, False)
                parseToken(strContents, "ALARM_NO1=", tbAlarmNbOne, False)
                parseToken(strContents, "IMEI=", tbImei, False)
                parseToken(strContents, "SIG=", tbSignal, False)
                parseToken(strContents, "PINSTAT=", tbPinStatus, False)
                parseToken(strContents, "NET=", tbNetwork, False)
                parseToken(strContents, "SPD_LIM=", tbSpeedLim, False)
                parseToken(strContents, "BAT_LIM=", tbBatLim, False)
                parseToken(strContents, "TMIN_LIM=", tbMinTemp, False)
                parseToken(strContents, "TMAX_LIM=", tbMaxTemp, False)
                parseToken(strContents, "VBAT_CORR=", tbVbatCorr, False)
                parseToken(strContents, "VUSB_CORR=", tbVusbCorr, False)
                parseToken(strContents, "AL_IN_EN=", tbInvisibleInput, False)
                parseToken(strContents, "AL_IN_TR=", tbInvisibleTrig, False)
                parseToken(strContents, "AL_TEMP_EN=", tbInvisibleTemp, False)
                parseToken(strContents, "AL_SPD_EN=", tbInvisibleSpeed, False)
                parseToken(strContents, "AL_POS_EN=", tbInvisiblePos, False)
                parseToken(strContents, "AL_BAT_EN=", tbInvisibleBat, False)

                ' Fetches the next token for the following pass of the loop.
                strContents = StrTok("", ",", False, False, """", "\")
            End While
            ' The arrow is only rotated and shown when a heading value is present; with no HEAD
            ' key it keeps its earlier state.
            If tbHeading.Text <> "" Then
                Call rotateArrow(tbHeading.Text)
                PictureBoxArrow.Visible = True
            End If
            ' String.Compare is case-sensitive, so only the exact text "ON" selects index 0; "on",
            ' empty or any other value selects index 1.
            If (String.Compare(tbInvisibleLed.Text, "ON") = 0) Then
                cbLed.SelectedIndex = 0
            Else
                cbLed.SelectedIndex = 1
            End If
            If (String.Compare(tbInvisiblePowerSave.Text, "ON") = 0) Then
                cboPowerSave.SelectedIndex = 0
            Else
                cboPowerSave.SelectedIndex = 1
            End If

            ' The raw signal is scaled from 0..31 to a percentage, e.g. 20 / 31 * 100 = 64.5,
            ' which Convert.ToInt32 rounds to 65, giving "65%". The "%" check skips text that
            ' already carries a percent sign, since converting "65%" to an integer would throw.
            If (tbSignal.Text <> "" And (InStr(tbSignal.Text, "%") = 0)) Then
                tbSignal.Text = Convert.ToString(Convert.ToInt32((Convert.ToInt32(tbSignal.Text)) / 31 * 100)) + "%"
            End If
            ' "NOT" is tested first; a value such as "NOT REG" becomes "Ej registrerad", which has
            ' only lowercase "reg", so the case-sensitive "REG" test below leaves it alone.
            If (tbNetwork.Text.IndexOf("NOT") > -1) Then
                tbNetwork.Text = "Ej registrerad"
            End If
            If (tbNetwork.Text.IndexOf("REG") > -1) Then
                tbNetwork.Text = "Registrerad"
            End If
            ' Only the exact values ON and OFF are translated; any other text stays as read.
            If (String.Compare(tbIgn.Text, "ON") = 0) Then
                tbIgn.Text = "PÅ"
            ElseIf (String.Compare(tbIgn.Text, "OFF") = 0) Then
                tbIgn.Text = "AV"
            End If
            If (String.Compare(tbAlarm.Text, "ON") = 0) Then
                tbAlarm.Text = "PÅ"
            ElseIf (String.Compare(tbAlarm.Text, "OFF") = 0) Then
                tbAlarm.Text = "AV"
            End If
            If (String.Compare(tbAlarmOff.Text, "ON") = 0) Then
                tbAlarmOff.Text = "PÅ"
            ElseIf (String.Compare(tbAlarmOff.Text, "OFF") = 0) Then
                tbAlarmOff.Text = "AV"
            End If
            If (String.Compare(tbOutput.Text, "ON") = 0) Then
                tbOutput.Text = "PÅ"
            ElseIf (String.Compare(tbOutput.Text, "OFF") = 0) Then
                tbOutput.Text = "AV"
            End If

            ' Each alarm check box is ticked only for an exact "ON"; empty or missing values
            ' untick it.
            If (String.Compare(tbInvisibleInput.Text, "ON") = 0) Then
                cbInput.Checked = True
            Else
                cbInput.Checked = False
            End If
            If (String.Compare(tbInvisibleTemp.Text, "ON") = 0) Then
                cbTemp.Checked = True
            Else
                cbTemp.Checked = False
            End If
            If (String.Compare(tbInvisibleSpeed.Text, "ON") = 0) Then
                cbSpeed.Checked = True
            Else
                cbSpeed.Checked = False
            End If
            If (String.Compare(tbInvisibleBat.Text, "ON") = 0) Then
                cbBat.Checked = True
            Else
                cbBat.Checked = False
            End If
            If (String.Compare(tbInvisiblePos.Text, "ON") = 0) Then
                cbPos.Checked = True
            Else
                cbPos.Checked = False
            End If
            ' "H" selects index 0 and anything else selects index 1, matching the save handler,
            ' which writes H for index 0 and L otherwise.
            If (String.Compare(tbInvisibleTrig.Text, "H") = 0) Then
                cboAlarmTrigger.SelectedIndex = 0
            Else
                cboAlarmTrigger.SelectedIndex = 1
            End If
        End If
    End Sub

    ''' <summary>
    ''' Writes the current settings as a single record to a chosen .g2 file; measured values such as
    ''' TEMP, LAT or SPEED are not written.
    ''' </summary>
    Private Sub btnFileSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFileSave.Click
        SaveFileDialog1.Title = "Välj filnamn att spara"
        SaveFileDialog1.FileName = ""
        SaveFileDialog1.Filter = "G2 (*.g2) | *.g2"
        SaveFileDialog1.InitialDirectory = Application.StartupPath

        Dim objWriter As StreamWriter
        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' StreamWriter created with only a path replaces any existing file of that name
            ' instead of appending.
            objWriter = New StreamWriter(SaveFileDialog1.FileName)
            Dim constring As String
            ' The record opens with a header token, then key=value pairs joined by commas with no
            ' comma before the closing ";".
            constring = "%ALL_SETTINGS,"
            constring = constring + "ID=" + Me.tbUnitId.Text
            constring = constring + ","
            constring = constring + "SIMPIN=" + Me.tbSimPin.Text
            constring = constring + ","
            constring = constring + "UNITPIN=" + Me.tbUnitPin.Text
            constring = constring + ","
            ' The shown text is "" while nothing is selected, so an unselected combo writes OFF.
            If (Me.cbLed.Text = "PÅ") Then
                constring = constring + "LED=ON"
            Else
                constring = constring + "LED=OFF"
            End If
            constring = constring + ","
            ' Same rule as the LED combo: only the shown text "PÅ" writes ON.
            If (Me.cboPowerSave.Text = "PÅ") Then
                constring = constring + "POWERSAVE=ON"
            Else
                constring = constring + "POWERSAVE=OFF"
            End If
            constring = constring + ","
            ' Text box values are written verbatim with no quoting.
            constring = constring + "ALARM_NO1=" + Me.tbAlarmNbOne.Text
            constring = constring + ","
            constring = constring + "SPD_LIM=" + Me.tbSpeedLim.Text
            constring = constring + ","
            constring = constring + "BAT_LIM=" + Me.tbBatLim.Text
            constring = constring + ","
            constring = constring + "TMIN_LIM=" + Me.tbMinTemp.Text
            constring = constring + ","
            constring = constring + "TMAX_LIM=" + Me.tbMaxTemp.Text
            constring = constring + ","
            constring = constring + "VBAT_CORR=" + Me.tbVbatCorr.Text
            constring = constring + ","
            constring = constring + "VUSB_CORR=" + Me.tbVusbCorr.Text
            constring = constring + ","
            ' Check boxes map directly to ON/OFF, the same values the load handler turns back into
            ' checked or unchecked.
            If (Me.cbInput.Checked) Then
                constring = constring + "AL_IN_EN=ON"
            Else
                constring = constring + "AL_IN_EN=OFF"
            End If
            constring = constring + ","
            If (Me.cbTemp.Checked) Then
                constring = constring + "AL_TEMP_EN=ON"
            Else
                constring = constring + "AL_TEMP_EN=OFF"
            End If
            constring = constring + ","
            If (Me.cbSpeed.Checked) Then
                constring = constring + "AL_SPD_EN=ON"
            Else
                constring = constring + "AL_SPD_EN=OFF"
            End If
            constring = constring + ","
            If (Me.cbBat.Checked) Then
                constring = constring + "AL_BAT_EN=ON"
            Else
                constring = constring + "AL_BAT_EN=OFF"
            End If
            constring = constring + ","
            If (Me.cbPos.Checked) Then
                constring = constring + "AL_POS_EN=ON"
            Else
                constring = constring + "AL_POS_EN=OFF"
            End If
            constring = constring + ","
            ' SelectedIndex is -1 when nothing is selected, which falls to the Else branch and
            ' writes L.
            If (Me.cboAlarmTrigger.SelectedIndex = 0) Then
                constring = constring + "AL_IN_TR=H"
            Else
                constring = constring + "AL_IN_TR=L"
            End If
            ' The semicolon closes the record after the last pair.
            constring = constring + ";"

            ' Write adds no line break, so the file holds exactly the built string.
            objWriter.Write(constring)
            objWriter.Close()
        End If
    End Sub
End Class
