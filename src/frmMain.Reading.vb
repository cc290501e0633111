Imports System.Threading
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Clears the readings and settings on the form and asks the unit for all its settings in one
    ''' reply. It then fills the form from that reply and turns the raw values into Swedish text and
    ''' control states, much as the file load does, and also translates the PIN status. Get and save
    ''' stay disabled while it waits and are enabled again at the end.
    ''' </summary>
    Private Sub btnGet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGet.Click
        comm.Type = CommManager.MessageType.Normal

        ' getAllSettings only waits for the reply while btnGet is disabled, so this must happen
        ' before that call. It also stops a second click from being handled while DoEvents runs
        ' inside the wait.
        btnGet.Enabled = False
        btnSave.Enabled = False

        ' The boxes are emptied first so that a key missing from the reply leaves its box blank
        ' rather than holding an older value.
        tbHw.Text = ""
        tbFwG2.Text = ""
        tbFwBoot.Text = ""
        tbTemp.Text = ""
        tbVbat.Text = ""
        tbVusb.Text = ""
        tbIgn.Text = ""
        tbAlarm.Text = ""
        tbAlarmOff.Text = ""
        tbOutput.Text = ""
        tbNumSat.Text = ""
        tbLat.Text = ""
        tbLon.Text = ""
        tbTof.Text = ""
        tbSpeed.Text = ""
        tbHeading.Text = ""
        tbDate.Text = ""
        tbBatLim.Text = ""
        tbMinTemp.Text = ""
        tbMaxTemp.Text = ""
        tbImei.Text = ""
        tbSignal.Text = ""
        tbPinStatus.Text = ""
        tbNetwork.Text = ""
        tbVbatCorr.Text = ""
        tbVusbCorr.Text = ""
        tbUnitId.Text = ""
        tbUnitPin.Text = ""
        tbSimPin.Text = ""
        tbInvisibleLed.Text = ""
        tbInvisiblePowerSave.Text = ""
        tbInvisibleInput.Text = ""
        tbInvisibleTemp.Text = ""
        tbInvisibleSpeed.Text = ""
        tbInvisibleBat.Text = ""
        tbInvisiblePos.Text = ""
        tbAlarmNbOne.Text = ""
        tbSpeedLim.Text = ""
        ' An index of -1 clears each combo's selection. Below, LED and POWERSAVE are only selected
        ' on an exact ON or OFF, so any other value leaves them blank.
        cboAlarmTrigger.SelectedIndex = -1
        cboPowerSave.SelectedIndex = -1
        cbLed.SelectedIndex = -1
        cbInput.Checked = False
        cbTemp.Checked = False
        cbSpeed.Checked = False
        cbBat.Checked = False
        cbPos.Checked = False

        ' The 60 is a count of Timer1 ticks for the whole wait. If the reply does not reach ";" in
        ' that time, an empty string comes back, the token loop below does not run, and the boxes
        ' stay empty.
        Dim buffer As String = getAllSettings(60, "%ALL_SETTINGS", ";")
        Dim token As String

        ' The first token is the leading "%ALL_SETTINGS" text, which matches none of the keys
        ' below.
        token = StrTok(buffer, ",", False, False, """", "\")
        While token <> ""
            parseToken(token, "HW=", tbHw, True)
            parseToken(token, "FWG2=", tbFwG2, True)
            parseToken(token, "FWBOOT=", tbFwBoot, True)
            parseToken(token, "TEMP=", tbTemp, True)
            parseToken(token, "VBAT=", tbVbat, True)
            parseToken(token, "VUSB=", tbVusb, True)
            parseToken(token, "IGN=", tbIgn, True)
            parseToken(token, "ALARM=", tbAlarm, True)
            parseToken(token, "ALARM_OFF=", tbAlarmOff, True)
            parseToken(token, "OUT=", tbOutput, True)
            parseToken(token, "NUMSAT=", tbNumSat, True)
            parseToken(token, "LAT=", tbLat, True)
            parseToken(token, "LON=", tbLon, True)
            parseToken(token, "TOF=", tbTof, True)
            parseToken(token, "DATE=", tbDate, True)
            parseToken(token, "SPEED=", tbSpeed, True)
            parseToken(token, "HEAD=", tbHeading, True)

            parseToken(token, "ID=", tbUnitId, True)
            parseToken(token, "SIMPIN=", tbSimPin, True)
            parseToken(token, "UNITPIN=", tbUnitPin, True)
            parseToken(token, "LED=", tbInvisibleLed, True)
            parseToken(token, "POWERSAVE=", tbInvisiblePowerSave, True)
            parseToken(token, "ALARM_NO1=", tbAlarmNbOne, True)
            parseToken(token, "IMEI=", tbImei, True)
            parseToken(token, "SIG=", tbSignal, True)
            parseToken(token, "PINSTAT=", tbPinStatus, True)
            parseToken(token, "NET=", tbNetwork, True)
            parseToken(token, "SPD_LIM=", tbSpeedLim, True)
            parseToken(token, "BAT_LIM=", tbBatLim, True)
            parseToken(token, "TMIN_LIM=", tbMinTemp, True)
            parseToken(token, "TMAX_LIM=", tbMaxTemp, True)
            parseToken(token, "VBAT_CORR=", tbVbatCorr, True)
            parseToken(token, "VUSB_CORR=", tbVusbCorr, True)

            parseToken(token, "AL_IN_EN=", tbInvisibleInput, True)
            parseToken(token, "AL_IN_TR=", tbInvisibleTrig, True)
            parseToken(token, "AL_TEMP_EN=", tbInvisibleTemp, True)
            parseToken(token, "AL_SPD_EN=", tbInvisibleSpeed, True)
            parseToken(token, "AL_POS_EN=", tbInvisiblePos, True)
            parseToken(token, "AL_BAT_EN=", tbInvisibleBat, True)
            token = StrTok("", ",", False, False, """", "\")
        End While

        If tbHeading.Text <> "" Then
            rotateArrow(tbHeading.Text)
            PictureBoxArrow.Visible = True
        End If

        ' With no selection, cbLed.Text is empty, so saving to a file then writes LED=OFF. The
        ' same holds for cboPowerSave.
        If String.Compare(tbInvisibleLed.Text, "ON") = 0 Then
            cbLed.SelectedIndex = 0 'pos 0 ON
        ElseIf String.Compare(tbInvisibleLed.Text, "OFF") = 0 Then
            cbLed.SelectedIndex = 1 'pos 1 OFF
        End If

        If String.Compare(tbInvisiblePowerSave.Text, "ON") = 0 Then
            cboPowerSave.SelectedIndex = 0 'pos 0 ON
        ElseIf String.Compare(tbInvisiblePowerSave.Text, "OFF") = 0 Then
            cboPowerSave.SelectedIndex = 1 'pos 1 OFF
        End If

        ' The signal value is scaled from 0–31 to a percentage, and the result is rounded. SIG=31
        ' gives "100%" and SIG=10 gives 10/31*100 ≈ 32.3, shown as "32%". There is no "%" guard
        ' here because the box was emptied before the read. Text that is not an integer makes
        ' Convert.ToInt32 throw.
        If tbSignal.Text <> "" Then
            tbSignal.Text = System.Convert.ToString(System.Convert.ToInt32((System.Convert.ToInt32(tbSignal.Text) / 31) * 100)) + "%"
        End If

        ' For example, NET=NOT_REG becomes "Ej registrerad", while NET=REG becomes "Registrerad".
        If tbNetwork.Text.IndexOf("NOT") > -1 Then
            tbNetwork.Text = "Ej registrerad"
        End If
        If tbNetwork.Text.IndexOf("REG") > -1 Then
            tbNetwork.Text = "Registrerad"
        End If
        If String.Compare(tbIgn.Text, "ON") = 0 Then
            tbIgn.Text = "PÅ"
        ElseIf String.Compare(tbIgn.Text, "OFF") = 0 Then
            tbIgn.Text = "AV"
        End If
        If String.Compare(tbAlarm.Text, "ON") = 0 Then
            tbAlarm.Text = "PÅ"
        ElseIf String.Compare(tbAlarm.Text, "OFF") = 0 Then
            tbAlarm.Text = "AV"
        End If
        If String.Compare(tbAlarmOff.Text, "ON") = 0 Then
            tbAlarmOff.Text = "PÅ"
        ElseIf String.Compare(tbAlarmOff.Text, "OFF") = 0 Then
            tbAlarmOff.Text = "AV"
        End If
        If String.Compare(tbOutput.Text, "ON") = 0 Then
            tbOutput.Text = "PÅ"
        ElseIf String.Compare(tbOutput.Text, "OFF") = 0 Then
            tbOutput.Text = "AV"
        End If
        ' Only these four exact codes are translated. Any other status, including a missing one,
        ' empties the box.
        If String.Compare(tbPinStatus.Text, "READY") = 0 Then
            tbPinStatus.Text = "OK"
        ElseIf String.Compare(tbPinStatus.Text, "SIM") = 0 Then
            tbPinStatus.Text = "PIN felaktig"
        ElseIf String.Compare(tbPinStatus.Text, "PUK") = 0 Then
            tbPinStatus.Text = "PUK krävs"
        ElseIf String.Compare(tbPinStatus.Text, "NO_SIM") = 0 Then
            tbPinStatus.Text = "SIM saknas"
        Else
            tbPinStatus.Text = ""
        End If

        'Alarms
        If String.Compare(tbInvisibleInput.Text, "ON") = 0 Then
            cbInput.Checked = True
        Else
            cbInput.Checked = False
        End If

        If String.Compare(tbInvisibleTemp.Text, "ON") = 0 Then
            cbTemp.Checked = True
        Else
            cbTemp.Checked = False
        End If
        If String.Compare(tbInvisibleSpeed.Text, "ON") = 0 Then
            cbSpeed.Checked = True
        Else
            cbSpeed.Checked = False
        End If
        If String.Compare(tbInvisibleBat.Text, "ON") = 0 Then
            cbBat.Checked = True
        Else
            cbBat.Checked = False
        End If
        If String.Compare(tbInvisiblePos.Text, "ON") = 0 Then
            cbPos.Checked = True
        Else
            cbPos.Checked = False
        End If
        ' Any text other than an exact "H" selects index 1, which saving writes back as L.
        If String.Compare(tbInvisibleTrig.Text, "H") = 0 Then
            cboAlarmTrigger.SelectedIndex = 0
        Else
            cboAlarmTrigger.SelectedIndex = 1
        End If


        btnGet.Enabled = True
        btnSave.Enabled = True
        ' The map button needs both coordinates. If either one was missing from the reply, it
        ' stays disabled.
        If tbLon.Text <> "" And tbLat.Text <> "" Then
            btnMap.Enabled = True
        Else
            btnMap.Enabled = False
        End If


    End Sub

    ''' <summary>
    ''' Draws the hidden arrow image turned by the heading in degrees. It rotates the image's four
    ''' corners about its centre, shifts them so the smallest X and Y become 0, and draws into a new
    ''' bitmap that fits the result. For a 100×50 image at heading 90, the centred corners become
    ''' (25,-50), (25,50), (-25,-50) and (-25,50). The minimums are -25 and -50, so the bitmap is
    ''' 50×100. Point holds integers, so each rotated coordinate is rounded. Text that is not a
    ''' number makes Single.Parse throw.
    ''' </summary>
    Private Sub rotateArrow(ByVal heading)
        Dim bm_orig As New Bitmap(PictureBoxArrowHidden.Image)

        Dim wid As Single = bm_orig.Width
        Dim hgt As Single = bm_orig.Height

        ' Make the Points that define the parallelogram.
        Dim corners As Point() = New Point(3) {New Point(0, 0), New Point(wid, 0), New Point(0, hgt), New Point(wid, hgt)}

        Dim cx As Single = wid / 2
        Dim cy As Single = hgt / 2
        Dim i As Long
        For i = 0 To 3
            corners(i).X -= cx
            corners(i).Y -= cy
        Next i

        ' Rotate.
        Dim angle As Single = (-(Single.Parse(heading) * Math.PI) / 180)

        Dim xa As Single
        Dim ya As Single
        Dim xbShift As Single
        Dim ybShift As Single
        Dim xShift As Single
        Dim yShift As Single


        yShift = Math.Sin(angle)
        xShift = Math.Cos(angle)

        'rotate around center
        For i = 0 To 3
            xa = corners(i).X
            ya = corners(i).Y
            corners(i).X = (xa * xShift) + (ya * yShift)
            corners(i).Y = (-xa * yShift) + (ya * xShift)
        Next

        'find minimum coordinates of rotated arrow
        xbShift = corners(0).X
        ybShift = corners(0).Y

        For i = 1 To 3
            If xbShift > corners(i).X Then
                xbShift = corners(i).X
            End If
            If ybShift > corners(i).Y Then
                ybShift = corners(i).Y
            End If
        Next

        'Clear out extra space by shifting to top left corner.
        For i = 0 To 3
            corners(i).X -= xbShift
            corners(i).Y -= ybShift
        Next i

        ' Draw the result onto the output bitmap.
        Dim bm_rotated As New Bitmap(CInt(-2 * xbShift), CInt(-2 * ybShift))
        Dim gr_rotated As Graphics = Graphics.FromImage(bm_rotated)


        ' corners has three entries.
        ReDim Preserve corners(2)
        gr_rotated.DrawImage(bm_orig, corners)
        gr_rotated.Dispose()
        bm_orig.Dispose()
        ' The old image is disposed before it is replaced, so repeated rotations do not keep old
        ' bitmaps alive.
        If PictureBoxArrow.Image IsNot Nothing Then PictureBoxArrow.Image.Dispose()
        PictureBoxArrow.Image = bm_rotated
    End Sub

    Private Sub btnOpenFirmware_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        OpenFileDialog1.InitialDirectory = My.Application.Info.DirectoryPath
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.Filter = "Firmware (*.fw)|*.fw"

        If (OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK) Then
            Try
                MessageBox.Show("Öppnar fil")
            Catch Ex As Exception
                MessageBox.Show("Filen kan inte läsas. Felkod: " & Ex.Message)
            End Try
        End If

        ' This runs whether the dialog was confirmed or cancelled.
        btnMap.Enabled = False
    End Sub

    ''' <summary>
    ''' Reads the firmware file from the application folder line by line. An Intel HEX end-of-file
    ''' record, ":00000001FF", ends the loop by pushing the counter past 5000. Otherwise the loop
    ''' stops after 5000 lines. Past the end of the stream, ReadLine returns Nothing, which the
    ''' AndAlso guard passes over. A missing file makes the StreamReader constructor throw.
    ''' </summary>
    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Pass the file path to a StreamReader object.
        Dim path As String = My.Application.Info.DirectoryPath & "\G2_v100.fw"
        Dim sr As New IO.StreamReader(path)
        Dim x As New AVRflash

        x.enterProgrammingMode()

        ' Read the file until you reach the end.
        Dim i As Integer = 0
        Do
            Dim strHex As String = sr.ReadLine()
            i += 1

            If strHex <> Nothing AndAlso strHex.Equals(":00000001FF") Then
                i = 7000
            End If

        Loop While i < 5000
        sr.Close()
    End Sub

    ''' <summary>
    ''' Counts timerVar down by one on each tick, and never below 0. The wait loops in getSettings
    ''' and getAllSettings end once it reaches 0, so their timeouts are measured in ticks.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If timerVar > 0 Then
            timerVar = timerVar - 1
        Else
            timerVar = 0
        End If
    End Sub

    Private Sub btnDownloadFirmware_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Try
            ' The file is saved under the same name and folder that btnUpdate_Click reads from.
            ' Any failure is shown to the user instead of being thrown on.
            DownloadFile("http://www.tracker-vendor.example/firmware/G2_v100.fw", My.Application.Info.DirectoryPath & "\G2_v100.fw")
        Catch ex As Exception
            MessageBox.Show("Filen kan inte hämtas. Felkod: " & ex.Message)
        End Try
    End Sub

    ' Used to get setting from terminal (consistent)
    Private Sub getSettings(ByVal timeout, ByVal sendString, ByVal answerLength, ByRef tbOutput, ByVal doProgress)
        Dim textLineLength As Integer

        ' The buffer is emptied so that the ";" search only sees text received after this command.
        myRxBuffer.Text = ""

        comm.Message = sendString
        comm.WriteData(sendString)

        textLineLength = 0

        ' timerVar goes back to the full timeout whenever the buffer grows, so this is a timeout
        ' on silence. With a timeout of 10, the wait ends after 10 ticks in a row with no new
        ' text.
        timerVar = timeout
        Timer1.Start()

        Timer1.Enabled = True

        ' The wait only runs while get is disabled and close is enabled. Otherwise it returns
        ' right after sending and leaves tbOutput as it was.
        If btnGet.Enabled = False And btnClose.Enabled = True Then
            Do
                ' copy input buffer to output buffer
                myRxBuffer.AppendText(comm.Message)

                If myRxBuffer.Text.IndexOf(";") > 0 Then
                    tbOutput.Text = myRxBuffer.Text
                    ' Takes the answerLength characters just before the first ";". With "%ID
                    ' ABC123;" and a length of 6, this gives "ABC123". If fewer characters come
                    ' before ";", the start index is negative and Substring throws.
                    tbOutput.Text = tbOutput.Text.Substring(myRxBuffer.Text.IndexOf(";") - answerLength, answerLength)
                    ' This zero only ends the wait if no new text arrives before the length check
                    ' below. Otherwise that check brings back the full timeout, and the next pass
                    ' repeats the extraction.
                    timerVar = 0
                End If

                ' The loop runs on the form's thread, so this lets pending events be handled while
                ' it spins.
                Application.DoEvents()

                If myRxBuffer.TextLength > textLineLength Then
                    timerVar = timeout
                    textLineLength = myRxBuffer.TextLength

                End If
            Loop While timerVar > 0
        End If

        Timer1.Enabled = False

    End Sub

    ' Gets a complete list of current settings (inconsistent)
    Private Function getAllSettings(ByVal timeout, ByVal sendString, ByVal delimiter) As String
        Dim returnText As String
        Dim delimiterFound As Boolean

        ' The buffer is emptied so that the delimiter search only sees this reply.
        myRxBuffer.Text = ""
        delimiterFound = False

        comm.Message = sendString
        comm.WriteData(sendString)

        ' Unlike getSettings, new text does not bring the timeout back to full, so this is the
        ' total wait in ticks.
        timerVar = timeout
        Timer1.Start()

        Timer1.Enabled = True

        ' If btnGet is still enabled, there is no wait, delimiterFound stays False, and the
        ' function returns an empty string.
        If btnGet.Enabled = False Then
            Do
                ' copy input buffer to output buffer
                myRxBuffer.AppendText(comm.Message)

                ' An index greater than 0 is needed, so a delimiter at the very start of the
                ' buffer does not count. The progress picture stays visible until the delimiter
                ' arrives.
                If myRxBuffer.Text.IndexOf(delimiter) > 0 Then
                    delimiterFound = True
                    pbProcessing.Visible = False
                    timerVar = 0
                Else
                    pbProcessing.Visible = True
                End If

                Application.DoEvents()

            Loop While timerVar > 0
        End If
        If (timerVar <= 0) And delimiterFound = False Then
            pbProcessing.Visible = False
        End If
        Timer1.Enabled = False

        ' On success the whole buffer comes back, not just the part up to the delimiter.
        If delimiterFound = False Then
            returnText = ""
        Else
            returnText = myRxBuffer.Text
        End If
        Return returnText

    End Function

    ' Downloads file from the internet
    Public Sub DownloadFile(ByVal uri As String, ByVal destFile As String, Optional ByVal username As String = Nothing, Optional ByVal pwd As String = Nothing)
        ' Create a web client
        Dim myWebClient As New System.Net.WebClient()

        ' Check if a credential requires to be set
        If Not username Is Nothing AndAlso Not pwd Is Nothing Then
            ' Set up username and password     
            myWebClient.Credentials = New System.Net.NetworkCredential(username, pwd)
        End If

        ' Download the file
        myWebClient.DownloadFile(uri, destFile)

    End Sub

End Class
