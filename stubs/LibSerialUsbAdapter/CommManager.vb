' Stand-in for the outside serial library LibSerialUsbAdapter, which can't be had here: a small
' working replacement on System.IO.Ports.SerialPort with only the members TorteVan calls.
' What arrives is read by polling from a Windows Forms timer, since Mono never raises
' SerialPort.DataReceived; a burst becomes Message once the line has been quiet for one tick.
Public Class CommManager

    Public Enum MessageType
        Incoming
        Normal
    End Enum

    Public Enum TransmissionType
        Text
        Hex
    End Enum

    Public Property PortName As String = String.Empty
    Public Property BaudRate As String = String.Empty
    Public Property DataBits As String = String.Empty
    Public Property Parity As String = String.Empty
    Public Property StopBits As String = String.Empty
    Public Property DisplayWindow As RichTextBox
    Public Property Message As String = String.Empty
    Public Property Type As MessageType
    Public Property CurrentTransmissionType As TransmissionType

    Private port As SerialPort
    Private WithEvents poll As New Timer With {.Interval = 50}
    Private ReadOnly received As New StringBuilder

    Public Sub SetPortNameValues(ByVal obj As ComboBox)
        For Each name As String In SerialPort.GetPortNames()
            obj.Items.Add(name)
        Next
    End Sub

    Public Sub SetParityValues(ByVal value As String)
        Parity = value
    End Sub

    Public Sub SetStopBitValues(ByVal value As String)
        StopBits = value
    End Sub

    ''' <summary>Opens the port with the line settings; False when it can't be opened.</summary>
    Public Function OpenPort() As Boolean
        ClosePort()
        Try
            port = New SerialPort(PortName, CInt(BaudRate),
                                  CType([Enum].Parse(GetType(IO.Ports.Parity), Parity), IO.Ports.Parity),
                                  CInt(DataBits),
                                  CType([Enum].Parse(GetType(IO.Ports.StopBits), StopBits), IO.Ports.StopBits))
            port.Open()
            received.Clear()
            poll.Start()
            Return True
        Catch ex As Exception
            port = Nothing
            MessageBox.Show(PortName & ": " & ex.Message)
            Return False
        End Try
    End Function

    Public Sub ClosePort()
        poll.Stop()
        If port IsNot Nothing AndAlso port.IsOpen Then port.Close()
    End Sub

    ''' <summary>
    ''' Sends a text as it is, or a number as that one byte, and clears Message for the answer.
    ''' </summary>
    Public Sub WriteData(ByVal msg As Object)
        If port Is Nothing OrElse Not port.IsOpen Then Return
        If TypeOf msg Is String Then
            port.Write(CStr(msg))
        Else
            port.Write(New Byte() {CByte(msg)}, 0, 1)
        End If
        Message = String.Empty
        Display(msg.ToString() & vbLf)
    End Sub

    Private Sub poll_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles poll.Tick
        If port.BytesToRead > 0 Then
            received.Append(port.ReadExisting())
        ElseIf received.Length > 0 Then
            Message = received.ToString()
            Type = MessageType.Incoming
            received.Clear()
            Display(Message & vbLf)
        End If
    End Sub

    Private Sub Display(ByVal text As String)
        If DisplayWindow IsNot Nothing Then DisplayWindow.AppendText(text)
    End Sub

End Class
