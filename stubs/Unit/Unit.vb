' Stand-in for the tracker unit, a device that can't be had here. It runs on the far end of a
' virtual serial line (socat gives it the line as standard input and output), keeps its settings
' in memory while it runs and answers the commands TorteVan sends. Commands have no terminator:
' each starts with '%', and what arrives is taken as complete once the line is quiet.
Module Unit

    ReadOnly settings As New Dictionary(Of String, String)

    Sub Main()
        For Each pair As String In ("HW=2.1,FWG2=1.00,FWBOOT=1.0,TEMP=21,VBAT=12.6,VUSB=5.0,IGN=ON,ALARM=OFF," &
                "ALARM_OFF=OFF,OUT=OFF,NUMSAT=7,LAT=57.7089,LON=11.9746,TOF=12:05:30,DATE=2026-12-15,SPEED=0,HEAD=90," &
                "ID=G2UNIT,SIMPIN=1234,UNITPIN=0000,LED=ON,POWERSAVE=OFF,ALARM_NO1=+46701234567," &
                "IMEI=356938035643809,SIG=20,PINSTAT=READY,NET=REG_HOME,SPD_LIM=110,BAT_LIM=11.5,TMIN_LIM=-10," &
                "TMAX_LIM=60,VBAT_CORR=50,VUSB_CORR=50,AL_IN_EN=OFF,AL_IN_TR=H,AL_TEMP_EN=OFF,AL_SPD_EN=ON," &
                "AL_POS_EN=OFF,AL_BAT_EN=ON").Split(","c)
            Store(pair)
        Next

        Dim input = Console.OpenStandardInput()
        Dim output = Console.OpenStandardOutput()
        Dim chunks As New BlockingCollection(Of String)
        Dim reader As New Thread(
            Sub()
                Dim buffer(1023) As Byte
                Dim count As Integer = input.Read(buffer, 0, buffer.Length)
                While count > 0
                    chunks.Add(Encoding.ASCII.GetString(buffer, 0, count))
                    count = input.Read(buffer, 0, buffer.Length)
                End While
                chunks.CompleteAdding()
            End Sub)
        reader.IsBackground = True
        reader.Start()

        Dim pending As String = ""
        Dim chunk As String = Nothing
        Do
            If chunks.TryTake(chunk, If(pending = "", Timeout.Infinite, 100)) Then
                pending &= chunk
            ElseIf chunks.IsCompleted Then
                Exit Do
            Else
                For Each command As String In pending.Split("%"c)
                    Dim reply As String = Answer(command.Trim())
                    If reply <> "" Then
                        Dim bytes = Encoding.ASCII.GetBytes(reply)
                        output.Write(bytes, 0, bytes.Length)
                        output.Flush()
                    End If
                Next
                pending = ""
            End If
        Loop
    End Sub

    Function Answer(ByVal command As String) As String
        If command = "" Then Return ""
        If command = "ALL_SETTINGS" Then
            Return "%ALL_SETTINGS," & String.Join(",", settings.Select(Function(s) s.Key & "=" & s.Value)) & ";"
        End If
        If command.StartsWith("SAVE,") Then
            For Each pair As String In command.Substring(5).TrimEnd(";"c).Split(","c)
                Store(pair.TrimEnd("#"c))
            Next
            Return "SAVE_SUCCESS;"
        End If
        Select Case command
            Case "OUT_ON"
                settings("OUT") = "ON"
            Case "OUT_OFF"
                settings("OUT") = "OFF"
            Case "RESET", "SMSTEST"
            Case Else
                If settings.ContainsKey(command) Then Return command & "=" & settings(command) & ";"
                Return "ERROR;"
        End Select
        Return command & "_OK;"
    End Function

    Sub Store(ByVal pair As String)
        Dim equals As Integer = pair.IndexOf("="c)
        If equals > 0 Then settings(pair.Substring(0, equals)) = pair.Substring(equals + 1)
    End Sub

End Module
