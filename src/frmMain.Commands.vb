Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Checks if all values are good before sent to tracker
    ''' </summary>
    ''' <returns>False will cancel the send</returns>
    ''' <remarks></remarks>
    Private Function checkDataToSend() As Boolean
        ' Every field is checked with no early exit, so one pass marks all bad fields light yellow
        ' and resets good ones to the window colour. The result is True only when ErrorCount is
        ' still 0.
        Dim returnValue As Boolean
        Dim ErrorCount As Integer = 0 'counts amount of fuck ups
        Dim DigiCount As Integer = 0 'counts valid characters in Inputstrings

        'CHECK telephone for numbers and length return 0 or 1 depending if there are illegal characters
        If Len(tbAlarmNbOne.Text) > 0 Then 'check empty string
            'Csting string to numbers to check for numbers in Phone number 1
            For charLoopTel1 As Integer = 1 To Len(tbAlarmNbOne.Text) 'loop the amount of numbers one by one
                ' Mid is 1-based and Asc gives the character code. Codes 48 to 57 are '0' to '9',
                ' so DigiCount ends equal to the length only when every character is a digit.
                Dim K_code As Integer = Asc(Mid(tbAlarmNbOne.Text, charLoopTel1, 1)) 'fetch ASCii code Value of every single number
                If K_code >= 48 And K_code <= 57 Then '0-9
                    DigiCount = DigiCount + 1 'add a value to the counter, checks if all characters in string is numbers later
                End If
            Next charLoopTel1 'loopcount variable
            'color codes on whether the data is acceptable
            'Check if counted numbers and plus sign is equal to string lenght, the string length and "+" 
            If DigiCount = Len(tbAlarmNbOne.Text) Then 'if all numbers are correct, nothing else can be incorrect.
                tbAlarmNbOne.BackColor = SystemColors.Window
            ElseIf DigiCount = Len(tbAlarmNbOne.Text) - 1 Then 'if only one incorrect value is present
                ' At most one non-digit is allowed, and only as a leading '+'. For example,
                ' "+46701234" has 8 digits in 9 characters and passes, while "4670+1234" or a lone "+" fails.
                If tbAlarmNbOne.Text.IndexOf("+") = 0 And Len(tbAlarmNbOne.Text) > 1 Then
                    tbAlarmNbOne.BackColor = SystemColors.Window 'the one incorrect value is an allowed leading "+"
                Else
                    ErrorCount = ErrorCount + 1 'add value if uncorrect characters
                    tbAlarmNbOne.BackColor = Color.LightYellow 'mark field as incorrect input
                End If
            Else
                ErrorCount = ErrorCount + 1 'add value if uncorrect characters
                tbAlarmNbOne.BackColor = Color.LightYellow 'mark field as incorrect input
            End If
        Else
            ' An empty alarm number counts as an error, so a number is required.
            ErrorCount = ErrorCount + 1 'add value if uncorrect characters
            tbAlarmNbOne.BackColor = Color.LightYellow 'mark field as incorrect input
        End If
        ' SelectedIndex -1 means nothing is chosen. Each combo must have a selection, and the save
        ' code relies on this when it reads SelectedItem.
        If cboAlarmTrigger.SelectedIndex = -1 Then
            ErrorCount = ErrorCount + 1 'add value if uncorrect characters
            cboAlarmTrigger.BackColor = Color.LightYellow 'mark field as incorrect input
        Else
            cboAlarmTrigger.BackColor = SystemColors.Window
        End If
        'Volt lim
        DigiCount = 0 'reset DigiCount
        If Len(tbBatLim.Text) > 0 Then 'check empty string
            'Csting string to numbers to check for numbers in battery limit
            For charLoopTel1 As Integer = 1 To Len(tbBatLim.Text) 'loop the amount of numbers one by one
                Dim K_code As Integer = Asc(Mid(tbBatLim.Text, charLoopTel1, 1)) 'fetch ASCii code Value of every single number
                If K_code >= 48 And K_code <= 57 Then '0-9
                    DigiCount = DigiCount + 1 'add a value to the counter, checks if all characters in string is numbers later
                End If
            Next charLoopTel1 'loopCount variable checking
            'color codes on whether the data is acceptable
            If DigiCount = Len(tbBatLim.Text) Then 'if all numbers are correct, nothing else can be incorrect.
                tbBatLim.BackColor = SystemColors.Window
            ElseIf DigiCount = Len(tbBatLim.Text) - 1 Then 'if only one incorrect value is present
                ' The one non-digit must be a '.' that is neither first nor last. For example,
                ' "12.5" passes (IndexOf 2 is more than 0 and less than 3), while ".5" and "12."
                ' fail. Since only one non-digit is present, IndexOf finds the only dot.
                If tbBatLim.Text.IndexOf(".") < Len(tbBatLim.Text) - 1 And tbBatLim.Text.IndexOf(".") > 0 Then
                    tbBatLim.BackColor = SystemColors.Window 'change backcolor if the one incorrect value is an allowed "." else change backcolor to yellow.
                Else
                    ErrorCount = ErrorCount + 1 'add value if uncorrect characters
                    tbBatLim.BackColor = Color.LightYellow 'mark field as incorrect input
                End If
            Else
                ErrorCount = ErrorCount + 1 'add value if uncorrect characters
                tbBatLim.BackColor = Color.LightYellow 'mark field as incorrect input
            End If
        Else
            ErrorCount = ErrorCount + 1 'add value if uncorrect characters
            tbBatLim.BackColor = Color.LightYellow 'mark field as incorrect input
        End If
        'check min temp
        DigiCount = 0 'reset DigiCount
        If Len(tbMinTemp.Text) > 0 Then 'check empty string
            For charLoopTel1 As Integer = 1 To Len(tbMinTemp.Text) 'loop the amount of numbers one by one
                Dim K_code As Integer = Asc(Mid(tbMinTemp.Text, charLoopTel1, 1)) 'fetch ASCii code Value of every single number
                If K_code >= 48 And K_code <= 57 Then '0-9
                    DigiCount = DigiCount + 1 'add a value to the counter, checks if all characters in string is numbers later
                End If
            Next charLoopTel1 'loopCount variable checking
            If DigiCount = Len(tbMinTemp.Text) Then 'if all numbers are correct, nothing else can be incorrect.
                tbMinTemp.BackColor = SystemColors.Window
            ElseIf DigiCount = Len(tbMinTemp.Text) - 1 Then 'if only one incorrect value is present
                ' Only a leading minus is accepted as the single non-digit. For example, "-20"
                ' passes and "2-0" or a lone "-" fails. Decimals are not allowed here.
                If tbMinTemp.Text.IndexOf("-") = 0 And Len(tbMinTemp.Text) > 1 Then
                    tbMinTemp.BackColor = SystemColors.Window 'change backcolor if the one incorrect value is an allowed "-" else change backcolor to yellow.
                Else
                    ErrorCount = ErrorCount + 1 'add value if uncorrect characters
                    tbMinTemp.BackColor = Color.LightYellow 'mark field as incorrect input
                End If
            Else
                ErrorCount = ErrorCount + 1 'add value if uncorrect characters
                tbMinTemp.BackColor = Color.LightYellow 'mark field as incorrect input
            End If
        Else
            ErrorCount = ErrorCount + 1 'add value if uncorrect characters
            tbMinTemp.BackColor = Color.LightYellow 'mark field as incorrect input
        End If
        'check max temp
        DigiCount = 0 'reset DigiCount
        If Len(tbMaxTemp.Text) > 0 Then 'check empty string
            For charLoopTel1 As Integer = 1 To Len(tbMaxTemp.Text) 'loop the amount of numbers one by one
                Dim K_code As Integer = Asc(Mid(tbMaxTemp.Text, charLoopTel1, 1)) 'fetch ASCii code Value of every single number
                If K_code >= 48 And K_code <= 57 Then '0-9
                    DigiCount = DigiCount + 1 'add a value to the counter, checks if all characters in string is numbers later
                End If
            Next charLoopTel1 'loopCount variable checking
            If DigiCount = Len(tbMaxTemp.Text) Then 'if all numbers are correct, nothing else can be incorrect.
                tbMaxTemp.BackColor = SystemColors.Window
            ElseIf DigiCount = Len(tbMaxTemp.Text) - 1 Then 'if only one incorrect value is present
                If tbMaxTemp.Text.IndexOf("-") = 0 And Len(tbMaxTemp.Text) > 1 Then
                    tbMaxTemp.BackColor = SystemColors.Window 'change backcolor if the one incorrect value is an allowed "-" else change backcolor to yellow.
                Else
                    ErrorCount = ErrorCount + 1 'add value if uncorrect characters
                    tbMaxTemp.BackColor = Color.LightYellow 'mark field as incorrect input
                End If
            Else
                ErrorCount = ErrorCount + 1 'add value if uncorrect characters
                tbMaxTemp.BackColor = Color.LightYellow 'mark field as incorrect input
            End If
        Else
            ErrorCount = ErrorCount + 1 'add value if uncorrect characters
            tbMaxTemp.BackColor = Color.LightYellow 'mark field as incorrect input
        End If
        'Speed lim
        DigiCount = 0 'reset DigiCount
        If Len(tbSpeedLim.Text) > 0 Then 'check empty string
            'Converting string to numbers check characters
            For charLoopTel1 As Integer = 1 To Len(tbSpeedLim.Text) 'loop the amount of numbers one by one
                Dim K_code As Integer = Asc(Mid(tbSpeedLim.Text, charLoopTel1, 1)) 'fetch ASCii code Value of every single number
                If K_code >= 48 And K_code <= 57 Then '0-9
                    DigiCount = DigiCount + 1 'add a value to the counter, checks if all characters in string is numbers later
                End If
            Next charLoopTel1 'loopCount variable checking
            ' The speed limit must be digits only, with no sign or decimal point.
            If DigiCount = Len(tbSpeedLim.Text) Then 'if all numbers are correct
                tbSpeedLim.BackColor = SystemColors.Window
            Else
                ErrorCount = ErrorCount + 1 'add value if uncorrect characters
                tbSpeedLim.BackColor = Color.LightYellow 'mark field as incorrect input
            End If
        Else
            ErrorCount = ErrorCount + 1 'add value if uncorrect characters
            tbSpeedLim.BackColor = Color.LightYellow 'mark field as incorrect input
        End If

        'ID
        DigiCount = 0 'reset DigiCount
        If Len(tbUnitId.Text) > 0 Then 'check empty string
            'Csting string to numbers to check for special characters
            For charLoopTel1 As Integer = 1 To Len(tbUnitId.Text) 'loop the amount of characters one by one
                Dim K_code As Integer = Asc(Mid(tbUnitId.Text, charLoopTel1, 1)) 'fetch ASCii code Value of every single character
                ' The ID may hold only spaces, digits, A-Z, '_' and a-z. Commas and semicolons,
                ' which delimit the %SAVE string, are therefore rejected, and so is any non-ASCII
                ' letter.
                If K_code = 32 Then 'space
                    DigiCount = DigiCount + 1 'add a value to the counter, checks if all characters in string are allowed later
                ElseIf K_code >= 48 And K_code <= 57 Then '0-9
                    DigiCount = DigiCount + 1 'add a value to the counter, checks if all characters in string are allowed later
                ElseIf K_code >= 65 And K_code <= 90 Then 'A -Z
                    DigiCount = DigiCount + 1 'add a value to the counter, checks if all characters in string are allowed later
                ElseIf K_code = 95 Then ' _
                    DigiCount = DigiCount + 1 'add a value to the counter, checks if all characters in string are allowed later
                ElseIf K_code >= 97 And K_code <= 122 Then 'a-z
                    DigiCount = DigiCount + 1 'add a value to the counter, checks if all characters in string are allowed later
                End If
            Next charLoopTel1 'loopcount variable for char to check

            'color codes on whether the data is acceptable
            If DigiCount = (Len(tbUnitId.Text)) Then 'if all characters are correct, nothing else can be incorrect. 
                tbUnitId.BackColor = SystemColors.Window
            Else
                ErrorCount = ErrorCount + 1 'add value if uncorrect characters
                tbUnitId.BackColor = Color.LightYellow 'mark field as incorrect input
            End If
        Else
            ErrorCount = ErrorCount + 1 'add value if uncorrect characters
            tbUnitId.BackColor = Color.LightYellow 'mark field as incorrect input
        End If
        'Unit Pin
        DigiCount = 0 'reset DigiCount
        ' A PIN must be exactly 4 characters, all digits. Any other length fails before the
        ' characters are looked at.
        If Len(tbUnitPin.Text) = 4 Then 'check length
            'Convert string to numbers to check for numbers in Unit pin
            For charLoopTel1 As Integer = 1 To Len(tbUnitPin.Text) 'loop the amount of numbers one by one
                Dim K_code As Integer = Asc(Mid(tbUnitPin.Text, charLoopTel1, 1)) 'fetch ASCii code Value of every single number
                If K_code >= 48 And K_code <= 57 Then '0-9
                    DigiCount = DigiCount + 1 'add a value to the counter, checks if all characters in string is numbers later
                End If
            Next charLoopTel1 'loopCount variable checking
            If DigiCount = Len(tbUnitPin.Text) Then 'if all numbers are correct
                tbUnitPin.BackColor = SystemColors.Window
            Else
                ErrorCount = ErrorCount + 1 'add value if uncorrect characters
                tbUnitPin.BackColor = Color.LightYellow 'mark field as incorrect input
            End If
        Else
            ErrorCount = ErrorCount + 1 'add value if uncorrect characters
            tbUnitPin.BackColor = Color.LightYellow 'mark field as incorrect input
        End If
        'check sim pin
        DigiCount = 0 'reset DigiCount
        ' The SIM PIN follows the same rule as the unit PIN: exactly 4 digits.
        If Len(tbSimPin.Text) = 4 Then 'check length
            'Convert string to numbers to check for numbers in Sim pin
            For charLoopTel1 As Integer = 1 To Len(tbSimPin.Text) ' loop the amount of numbers one by one
                Dim K_code As Integer = Asc(Mid(tbSimPin.Text, charLoopTel1, 1)) 'fetch ASCii code Value of every single number
                If K_code >= 48 And K_code <= 57 Then '0-9
                    DigiCount = DigiCount + 1 'add a value to the counter, checks if all characters in string is numbers later
                End If
            Next charLoopTel1 'loopCount variable checking
            If DigiCount = Len(tbSimPin.Text) Then 'if all numbers are correct
                tbSimPin.BackColor = SystemColors.Window
            Else
                ErrorCount = ErrorCount + 1 'add value if uncorrect characters
                tbSimPin.BackColor = Color.LightYellow 'mark field as incorrect input
            End If
        Else
            ErrorCount = ErrorCount + 1 'add value if uncorrect characters
            tbSimPin.BackColor = Color.LightYellow 'mark field as incorrect input
        End If
        'Powersave
        If cboPowerSave.SelectedIndex = -1 Then
            ErrorCount = ErrorCount + 1 'add value if uncorrect characters
            cboPowerSave.BackColor = Color.LightYellow 'mark field as incorrect input
        Else
            cboPowerSave.BackColor = SystemColors.Window
        End If
        'led
        If cbLed.SelectedIndex = -1 Then
            ErrorCount = ErrorCount + 1 'add value if uncorrect characters
            cbLed.BackColor = Color.LightYellow 'mark field as incorrect input
        Else
            cbLed.BackColor = SystemColors.Window
        End If
        'vbat corr
        DigiCount = 0 'reset DigiCount
        ' Correction values must be digits only, with no sign or decimal point, and may not be
        ' empty.
        If Len(tbVbatCorr.Text) > 0 Then 'check empty string
            'Convert string to numbers to check for numbers in battery correction
            For charLoopTel1 As Integer = 1 To Len(tbVbatCorr.Text) ' loop the amount of numbers one by one
                Dim K_code As Integer = Asc(Mid(tbVbatCorr.Text, charLoopTel1, 1)) 'fetch ASCii code Value of every single number
                If K_code >= 48 And K_code <= 57 Then '0-9
                    DigiCount = DigiCount + 1 'add a value to the counter, checks if all characters in string is numbers later
                End If
            Next charLoopTel1 'loopCount variable checking
            If DigiCount = Len(tbVbatCorr.Text) Then 'if all numbers are correct
                tbVbatCorr.BackColor = SystemColors.Window
            Else
                ErrorCount = ErrorCount + 1 'add value if uncorrect characters
                tbVbatCorr.BackColor = Color.LightYellow 'mark field as incorrect input
            End If
        Else
            ErrorCount = ErrorCount + 1 'add value if uncorrect characters
            tbVbatCorr.BackColor = Color.LightYellow 'mark field as incorrect input
        End If
        'vusb corr
        DigiCount = 0 'reset DigiCount
        If Len(tbVusbCorr.Text) > 0 Then 'check empty string
            'Convert string to numbers to check for numbers in usb correction
            For charLoopTel1 As Integer = 1 To Len(tbVusbCorr.Text) ' loop the amount of numbers one by one
                Dim K_code As Integer = Asc(Mid(tbVusbCorr.Text, charLoopTel1, 1)) 'fetch ASCii code Value of every single number
                If K_code >= 48 And K_code <= 57 Then '0-9
                    DigiCount = DigiCount + 1 'add a value to the counter, checks if all characters in string is numbers later
                End If
            Next charLoopTel1 'loopCount variable checking
            If DigiCount = Len(tbVusbCorr.Text) Then 'if all numbers are correct
                tbVusbCorr.BackColor = SystemColors.Window
            Else
                ErrorCount = ErrorCount + 1 'add value if uncorrect characters
                tbVusbCorr.BackColor = Color.LightYellow 'mark field as incorrect input
            End If
        Else
            ErrorCount = ErrorCount + 1 'add value if uncorrect characters
            tbVusbCorr.BackColor = Color.LightYellow 'mark field as incorrect input
        End If

        'Check for errors
        If ErrorCount = 0 Then
            returnValue = True
        Else
            returnValue = False
        End If

        Return returnValue
    End Function

    Private Sub tbAuto_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Move back to cbo.
        cboPort.Focus()
    End Sub
    ''' <summary>
    ''' Each of these read-only status boxes sends focus straight back to the port combo, so the
    ''' caret never stays in a display field.
    ''' </summary>
    Private Sub tbHw_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbHw.GotFocus
        ' Move back to cbo.
        cboPort.Focus()
    End Sub
    Private Sub tbfwG2_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbFwG2.GotFocus
        ' Move back to cbo.
        cboPort.Focus()
    End Sub
    Private Sub tbfwBoot_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbFwBoot.GotFocus
        ' Move back to cbo.
        cboPort.Focus()
    End Sub
    Private Sub tbtemp_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbTemp.GotFocus
        ' Move back to cbo.
        cboPort.Focus()
    End Sub
    Private Sub tbVbat_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbVbat.GotFocus
        ' Move back to cbo.
        cboPort.Focus()
    End Sub
    Private Sub tbVusb_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbVusb.GotFocus
        ' Move back to cbo.
        cboPort.Focus()
    End Sub
    Private Sub tbIgn_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbIgn.GotFocus
        ' Move back to cbo.
        cboPort.Focus()
    End Sub
    Private Sub tbAlarm_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbAlarm.GotFocus
        ' Move back to cbo.
        cboPort.Focus()
    End Sub
    Private Sub tbAlarmOff_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbAlarmOff.GotFocus
        ' Move back to cbo.
        cboPort.Focus()
    End Sub
    Private Sub tbOutput_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbOutput.GotFocus
        ' Move back to cbo.
        cboPort.Focus()
    End Sub
    Private Sub tbNumSat_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbNumSat.GotFocus
        ' Move back to cbo.
        cboPort.Focus()
    End Sub
    Private Sub tbLat_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbLat.GotFocus
        ' Move back to cbo.
        cboPort.Focus()
    End Sub
    Private Sub tbLon_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbLon.GotFocus
        ' Move back to cbo.
        cboPort.Focus()
    End Sub
    Private Sub tbTof_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbTof.GotFocus
        ' Move back to cbo.
        cboPort.Focus()
    End Sub
    Private Sub tbSpeed_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbSpeed.GotFocus
        ' Move back to cbo.
        cboPort.Focus()
    End Sub
    Private Sub tbDate_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbDate.GotFocus
        ' Move back to cbo.
        cboPort.Focus()
    End Sub
    Private Sub tbImei_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbImei.GotFocus
        ' Move back to cbo.
        cboPort.Focus()
    End Sub
    Private Sub tbSignal_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbSignal.GotFocus
        ' Move back to cbo.
        cboPort.Focus()
    End Sub
    Private Sub tbPinStatus_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbPinStatus.GotFocus
        ' Move back to cbo.
        cboPort.Focus()
    End Sub
    Private Sub tbNetwork_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbNetwork.GotFocus
        ' Move back to cbo.
        cboPort.Focus()
    End Sub
    Private Sub tbHeading_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbHeading.GotFocus
        ' Move back to cbo.
        cboPort.Focus()
    End Sub

    Private Sub btnMap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMap.Click
        ' The page is read from the program's folder, with its placeholders, before it is shown.
        Dim daString As String
        daString = System.IO.File.ReadAllText(System.IO.Path.Combine(Application.StartupPath, "map.htm"))
        ' Every occurrence of "LAT" and "LON" in the page text is replaced with the raw field
        ' text, not just one placeholder.
        daString = daString.Replace("LAT", tbLat.Text)
        daString = daString.Replace("LON", tbLon.Text)
        WebBrowserMap.DocumentText = daString
    End Sub

    Private Sub btnClearWindow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearWindow.Click
        rtbDisplay.Text = ""
    End Sub

    Private Sub btnReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReset.Click
        comm.Message = "%RESET"
        comm.WriteData("%RESET")
    End Sub

    Private Sub btnDefaultServer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Token parsing fro AT responses
    ''' </summary>
    ''' <param name="ScanString">string to be parsed</param>
    ''' <param name="Token">token to identify</param>
    ''' <param name="SyncTok">sync token</param>
    ''' <param name="SkipQuotes">true if quotes can be skipped</param>
    ''' <param name="QuoteChar">quote char</param>
    ''' <param name="EscapeChar">escape char</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function StrTok(Optional ByVal ScanString As String = "", Optional ByVal Token As String = "", Optional ByVal SyncTok As Boolean = False, Optional ByVal SkipQuotes As Boolean = False, Optional ByVal QuoteChar As String = """", Optional ByVal EscapeChar As String = "\") As String
        ' Static, so the unscanned remainder survives between calls, strtok-style. Pass a string
        ' to start a scan, then call with an empty ScanString to get each next piece. Only one
        ' scan can be in progress for the whole form at a time.
        Static internal_StringHolder As String
        Dim s As String
        Dim i As Long
        Dim inQuotes As Boolean
        Dim QuoteCh As String
        Dim Quotes As Boolean
        Dim x As String
        s = ""
        ' Run-time errors, such as Substring running past the end when fewer than Len(Token)
        ' characters remain, are skipped instead of thrown.
        On Error Resume Next
        If QuoteChar = "" Then QuoteCh = """" Else QuoteCh = QuoteChar
        ' With SyncTok set, an empty ScanString returns the held remainder. A non-empty one loads
        ' the holder without returning a token, and "Error" is returned.
        If SyncTok = True Then
            If ScanString = "" Then
                StrTok = internal_StringHolder
            Else
                internal_StringHolder = ScanString
                StrTok = "Error"
            End If
            Exit Function
        End If
        ' An empty token cannot split anything, so the result is "Error" and the holder is left
        ' unchanged.
        If Token = "" Then
            StrTok = "Error"
            Exit Function
        End If
        ' In VB, "" = Nothing is True, so both an empty and a Nothing ScanString continue the
        ' previous scan.
        If ScanString <> Nothing Then
            internal_StringHolder = ScanString
        End If
        ' Once the holder is used up, every call returns "" until a new string is passed.
        If internal_StringHolder = Nothing Then
            StrTok = ""
            Exit Function
        End If
        If internal_StringHolder.Length >= Token.Length Then
            If internal_StringHolder.Substring(0, Token.Length - 1) = Token Then
                internal_StringHolder = internal_StringHolder.Substring((Token.Length - 1))
                StrTok = ""
                Exit Function
            End If
        End If
        Quotes = SkipQuotes
        ' Worked example with token ",": "a,b" returns "a" and leaves "b". The next call returns
        ' "b" and clears the holder, and the call after that returns "".
        For i = 0 To internal_StringHolder.Length - 1
            x = internal_StringHolder.Substring(i, Len(Token))
            ' With SkipQuotes, a token inside QuoteChar pairs does not split, so a quoted comma
            ' stays part of its field.
            If x = Token And (inQuotes = False Or Quotes = False) Then
                ' A token that ends the string does not split. For example, "a," returns "a" and
                ' clears the holder.
                If i + Len(Token) <= internal_StringHolder.Length - 1 Then
                    StrTok = s
                    internal_StringHolder = internal_StringHolder.Substring((i + Len(Token)))
                    Exit Function
                End If
                Exit For
            Else
                x = internal_StringHolder.Substring(i, 1)
                s &= x
                If x = QuoteCh And Quotes = True Then
                    inQuotes = Not inQuotes
                    If i > 0 Then
                        x = internal_StringHolder.Substring(i - 1, 1)
                        If x = EscapeChar Then
                            inQuotes = Not inQuotes
                        End If
                    End If
                End If
            End If
        Next
        ' When no token is left, the rest of the string is the last piece and the holder is
        ' emptied.
        StrTok = s
        internal_StringHolder = Nothing
    End Function

    ''' <summary>
    ''' The parameters are untyped, so .text and .length are resolved at run time. Nothing is
    ''' written unless inputStr starts with token.
    ''' </summary>
    Public Sub parseToken(ByVal inputStr, ByVal token, ByRef tbOutput, ByVal doProgress)
        If InStr(inputStr, token) = 1 Then
            ' The box gets the text after the token up to the first ';'. For example, token
            ' "IMEI=" with input "IMEI=123;OK" gives "123". With no ';', it gets the whole rest of
            ' the string.
            tbOutput.text = Mid(inputStr, token.length + 1, (inputStr.length - token.length)).Split(";")(0)
        End If
    End Sub

    Private Sub btnEnterBoot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        avr.enterProgrammingMode()
    End Sub
    Private Sub btnSetAddress_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        avr.setAddress(&H1032)
    End Sub
    Private Sub btnLeaveBoot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        avr.leaveProgrammingMode()
    End Sub
    Private Sub btnProgrammerVersion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim versionMajor, versionMinor As Byte
        Dim result As Boolean = avr.programmerSoftwareVersion(versionMajor, versionMinor)
    End Sub
    Private Sub btnReadEEPROM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim eepromValue As Byte = avr.readEEPROMByte()
    End Sub

    Private Sub ButtonAuto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAuto.Click
        ' Toggles automatic polling. Green means on, and light gray means off.
        If Timer2.Enabled = True Then
            Timer2.Enabled = False
            ButtonAuto.BackColor = Color.LightGray
        Else
            Timer2.Enabled = True
            ButtonAuto.BackColor = Color.LightGreen
        End If
    End Sub

    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        ' Polling goes through the same path as pressing Get. PerformClick raises Click only when
        ' the button can be selected, so ticks do nothing while btnGet is disabled.
        btnGet.PerformClick()
    End Sub


    ''' <summary>
    ''' Sends every setting in one message, shaped as "%SAVE,ID=..,SIMPIN=..,...,AL_IN_TR=H;". Pairs
    ''' are comma-separated and the message ends with ';'.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click

        Dim checkOK As Boolean = checkDataToSend()
        If checkOK = True Then
            ' Get and Save are disabled while the save exchange runs, so neither command can be
            ' started again mid-exchange.
            btnGet.Enabled = False
            btnSave.Enabled = False
            ' Type is set before sending, so the reply is handled as a normal message.
            comm.Type = CommManager.MessageType.Normal
            Dim strBuildStr As String = ("%SAVE,")
            strBuildStr &= "ID=" & tbUnitId.Text
            strBuildStr &= ","
            strBuildStr &= ("SIMPIN=" & tbSimPin.Text)
            strBuildStr &= ","
            strBuildStr &= ("UNITPIN=" & tbUnitPin.Text)
            strBuildStr &= ","

            ' Compares against the displayed item text. Any item other than "PÅ" sends OFF.
            ' SelectedItem is not Nothing here because the check required a selection.
            If cbLed.SelectedItem.ToString() = "PÅ" Then
                strBuildStr &= ("LED=ON")
            Else
                strBuildStr &= ("LED=OFF")
            End If

            strBuildStr &= ","

            If cboPowerSave.SelectedItem.ToString() = "PÅ" Then
                strBuildStr &= ("POWERSAVE=ON")
            Else
                strBuildStr &= ("POWERSAVE=OFF")
            End If

            strBuildStr &= ","
            ' Padded with '#' to at least 12 characters. For example, "+4670123" (8 characters) is
            ' sent as "+4670123####". Longer numbers are sent uncut.
            strBuildStr &= ("ALARM_NO1=" & tbAlarmNbOne.Text.PadRight(12, "#"))
            strBuildStr &= ","
            strBuildStr &= ("SPD_LIM=" & tbSpeedLim.Text)
            strBuildStr &= ","
            strBuildStr &= ("BAT_LIM=" & tbBatLim.Text)
            strBuildStr &= ","
            ' Temperatures are padded to at least 3 characters. For example, "-5" becomes "-5#",
            ' "5" becomes "5##", and "-20" is unchanged.
            strBuildStr &= ("TMIN_LIM=" & tbMinTemp.Text.PadRight(3, "#"))
            strBuildStr &= ","
            strBuildStr &= ("TMAX_LIM=" & tbMaxTemp.Text.PadRight(3, "#"))
            strBuildStr &= ","
            strBuildStr &= ("VBAT_CORR=" & tbVbatCorr.Text)
            strBuildStr &= ","
            strBuildStr &= ("VUSB_CORR=" & tbVusbCorr.Text)
            strBuildStr &= ","

            If cbInput.Checked = True Then
                strBuildStr &= ("AL_IN_EN=ON")
            Else
                strBuildStr &= ("AL_IN_EN=OFF")
            End If

            strBuildStr &= ","

            If cbTemp.Checked = True Then
                strBuildStr &= ("AL_TEMP_EN=ON")
            Else
                strBuildStr &= ("AL_TEMP_EN=OFF")
            End If

            strBuildStr &= ","

            If cbSpeed.Checked = True Then
                strBuildStr &= ("AL_SPD_EN=ON")
            Else
                strBuildStr &= ("AL_SPD_EN=OFF")
            End If

            strBuildStr &= ","

            If cbBat.Checked = True Then
                strBuildStr &= ("AL_BAT_EN=ON")
            Else
                strBuildStr &= ("AL_BAT_EN=OFF")
            End If

            strBuildStr &= ","

            If cbPos.Checked = True Then
                strBuildStr &= ("AL_POS_EN=ON")
            Else
                strBuildStr &= ("AL_POS_EN=OFF")
            End If

            strBuildStr &= ","

            ' Item 0 selects H. Every other index selects L.
            If cboAlarmTrigger.SelectedIndex = 0 Then
                strBuildStr &= ("AL_IN_TR=H")
            Else
                strBuildStr &= ("AL_IN_TR=L")
            End If

            strBuildStr &= ";"

            ' The reply is expected to be "SAVE_SUCCESS;".
            getAllSettings(60, strBuildStr, "SAVE_SUCCESS;")

        End If
        ' Reached whether the check passed or failed, so both buttons are always re-enabled.
        btnGet.Enabled = True
        btnSave.Enabled = True
    End Sub

    Private Sub ButtonTestSms_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonTestSms.Click
        comm.Message = "%SMSTEST"
        comm.Type = CommManager.MessageType.Normal
        comm.WriteData("%SMSTEST")
    End Sub

    Private Sub btOutOn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btOutOn.Click
        comm.Message = "%OUT_ON"
        comm.WriteData("%OUT_ON")
    End Sub

    Private Sub btOutOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btOutOff.Click
        comm.Message = "%OUT_OFF"
        comm.WriteData("%OUT_OFF")
    End Sub

    Private Sub btnRefreshPortList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefreshPortList.Click
        ' The port list is emptied before LoadValues runs.
        cboPort.Items.Clear()
        LoadValues()
    End Sub

End Class
