''' <summary>
''' Each command is sent through frmMain.comm and then waits for a reply. Most commands count a CR
''' (13) in the reply as success.
''' </summary>
Public Class AVRflash

#Region "Constants"
    ''' <summary>
    ''' Loaded into timerVarPub and timerVar at the start of every reply wait.
    ''' </summary>
    Private Const DEFAULT_TIMEOUT_VALUE As Integer = 20         'Timeout value for commands to be sent and answered

    'Memory constants

    Private Const AVR_FLASH_START As Integer = &H0          'Start of flash memory range
    Private Const AVR_FLASH_END As Integer = &H0            'End of flash memory range
    Private Const MEM_PROGRESS_GRANULARITY As Integer = 100     'Update the progress bar every n byte

    'ASCII control characters
    Private Const CR As Integer = &HD       ' set to 13

#End Region

#Region "Member Variables"

    ''' <summary>
    ''' Starts at -1, which the code treats as an unset page size.
    ''' </summary>
    Private pagesize As Long = -1
    ''' <summary>
    ''' Holds one character per byte address, bounded by size in getData and setData.
    ''' </summary>
    Private data() As Char
    Private start As Long
    Private _end As Long
    Private size As Long

    Dim rxByteArray() As Byte   'Byte array whose incoming data will return the data
    Dim _myRxBuf As String

    Public Property myRxBuf() As String
        Get
            Return _myRxBuf
        End Get
        Set(value As String)
            _myRxBuf = value
        End Set
    End Property

    Function getByteArray() As Byte()

        Dim rxByteBuf As New System.Text.StringBuilder("")

        ' Clearing _myRxBuf first means it holds only this reply.
        flushRX()
        frmMain.timerVarPub = DEFAULT_TIMEOUT_VALUE     'set how long the waiting for a response should be
        frmMain.timerVar = DEFAULT_TIMEOUT_VALUE
        frmMain.Timer1.Start()                  'Start the Timer
        frmMain.Timer1.Enabled = True           'enable timeout feature

        Do
            If frmMain.comm.Type = LibSerialUsbAdapter.CommManager.MessageType.Incoming Then
                _myRxBuf &= frmMain.comm.Message    'Add the received chars to the Buffer
                ' A bare CR acknowledgement is returned too; callers check for it.
                rxByteBuf.Append(frmMain.comm.Message)
            End If

            ' Once any character is buffered, timerVarPub is zeroed and the loop exits
            ' after this pass. The reply is whatever arrived before that point.
            If rxByteBuf.Length > 0 Then
                frmMain.timerVarPub = 0
            End If

            ' Without this, queued Windows messages would not be processed while the loop polls.
            System.Windows.Forms.Application.DoEvents()       'Work in the Message Queue
        Loop While frmMain.timerVarPub > 0
        frmMain.Timer1.Enabled = False          'disable timeout feature
        ' An empty reply gives a zero-length array. setAddress and the version readers check
        ' Length before indexing.
        Return StrToByteArray(rxByteBuf.ToString)
    End Function

    Function sendByte(ByVal sendString) As Object

        frmMain.comm.CurrentTransmissionType = LibSerialUsbAdapter.CommManager.TransmissionType.Text     'Set Transmission mode to Text
        frmMain.comm.Message = sendString
        frmMain.comm.WriteData(sendString)
        flushRX()

        Return 0
    End Function

    Function sendByteHex(ByVal sendString) As Object

        frmMain.comm.CurrentTransmissionType = LibSerialUsbAdapter.CommManager.TransmissionType.Hex     'Set Transmission mode to Hex
        frmMain.comm.Message = sendString
        frmMain.comm.WriteData(sendString)
        ' Text mode is restored so that later sends default to text.
        frmMain.comm.CurrentTransmissionType = LibSerialUsbAdapter.CommManager.TransmissionType.Text     'Set Transmission mode to Text
        Return 0
    End Function

    ''' <summary>
    ''' Clears only the receive text buffer; nothing is sent.
    ''' </summary>
    Function flushRX() As Object
        _myRxBuf = ""
        Return 0
    End Function

    Public Function enterProgrammingMode() As Boolean
        sendByte("P")                           'enter programming mode command
        flushRX()
        rxByteArray = getByteArray()                                'read the response of the programmer
        If rxByteArray(0) <> CR Then
            MessageBox.Show("Entering programming mode failed! Programmer did not return CR after 'P'-command.")
            Return False
        End If
        Return True
    End Function

    Public Function leaveProgrammingMode() As Boolean
        flushRX()
        sendByte("L")                           'leave programming mode command
        rxByteArray = getByteArray()                              'leaving successful?
        If rxByteArray(0) <> CR Then
            MessageBox.Show("Leaving programming mode failed! Programmer did not return CR after 'L'-command.")
            Return False
        End If

        Return True
    End Function

    Public Function chipErase() As Boolean
        sendByte("e")                           'erase the chip - otherwise writing would fail!
        flushRX()
        rxByteArray = getByteArray()
        If rxByteArray(0) <> CR Then
            MessageBox.Show("Chip erase failed! Programmer did not return CR after 'e'-command.")
            Return False
        End If
        Return True
    End Function

    Public Function readOSCCAL(ByVal pos, ByRef value) As Boolean
        'Send OSCCAL read command
        sendByte(".")
        sendByte(&H38)
        sendByte(&H0)
        sendByte(pos)
        sendByte(&H0)

        flushRX()
        rxByteArray = getByteArray()
        ' Byte 0 of the reply is the value and byte 1 the CR.
        value = rxByteArray(0)
        If rxByteArray(1) <> CR Then
            MessageBox.Show("OSCCAL value readout failed! Programmer did not return CR after '.'-command.")
            Return False
        End If
        Return True
    End Function

    Public Function readSignature(ByRef sig0, ByRef sig1, ByRef sig2) As Boolean
        sendByte("s")
        flushRX()
        rxByteArray = getByteArray()
        ' The signature bytes arrive in the order sig2, sig1, sig0.
        sig2 = rxByteArray(0)
        sig1 = rxByteArray(1)
        sig0 = rxByteArray(2)
        Return True
    End Function

    Public Function checkSignature(ByVal sig0 As Long, ByVal sig1 As Long, ByVal sig2 As Long) As Boolean

        Dim signature(3) As Byte

        readSignature(signature(0), signature(1), signature(2))

        If signature(0) <> sig0 Or signature(1) <> sig1 Or signature(2) <> sig2 Then
            Return False
        End If

        Return True
    End Function


    '#########Flash with pagesize untested!########################
    Public Function writeFlashByte(ByVal address, ByVal value) As Boolean
        ' setAddress sends 16 bits of word address. 128 * 1024 bytes is 65536 words, so the
        ' highest word address 0xFFFF still fits.
        If address >= 128 * 1024 Then
            MessageBox.Show("Flash addresses above 128k are currently not supported!")
            Return False
        End If
        setAddress(address >> 1)
        ' The byte not being written is set to 0xFF so it stays unprogrammed. For example, value
        ' 0x3C at an odd address becomes 0x3CFF (low 0xFF, high 0x3C).
        If address And 1 Then
            value = value << 8 Or &HFF                  'If responsible bank is depaged, set this value
        Else
            ' At an even address, 0x3C becomes 0xFF3C (low 0x3C, high 0xFF).
            value += &HFF00                 'Otherwise, align the value for an iob-write
        End If
        If Not writeFlashLowByte(value And &HFF) Then Return False     'Set lower value of the 16bit word
        If Not writeFlashHighByte(value >> 8) Then Return False      'and higher value
        'if the flag "pagesize" is set (which has to be done by the programmer), 
        If pagesize <> -1 Then
            ' The page is written using the address of the word just loaded.
            setAddress(address >> 1)
            writeFlashPage()
        End If
        Return True
    End Function
    '###################################################################

    '#########EEPROM untested!########################
    Public Function writeEEPROMByte(ByVal address As Long, ByVal value As Long) As Boolean
        ' EEPROM is byte addressed and is not shifted, so the 16-bit address limits it to 64K.
        If address >= 64 * 1024 Then
            MessageBox.Show("EEPROM addresses above 64k are currently not supported!")
            Return False
        End If
        setAddress(address)
        sendByte("D")                           'Begin EEPROM write
        sendByteHex(value)

        flushRX()
        rxByteArray = getByteArray()

        If rxByteArray(0) <> CR Then
            MessageBox.Show("Writing byte to EEPROM failed! Programmer did not return CR after 'D'-command.")
            Return False
        End If

        Return True
    End Function
    '###################################################################

    Public Function writeFlash() As Boolean
        If pagesize = -1 Then
            MessageBox.Show("Programmer pagesize is not set!")
            Return False
        End If
        Dim autoIncrement As Boolean
        Dim addresses As Long = start
        Dim end_ As Long = _end
        Dim myAddress As Long
        Dim tempAddr As Long

        ' A 'Y' reply means the programmer increments the address after each access, so setAddress
        ' is only needed once.
        sendByte("a")                           'Check for address autoincrement
        flushRX()
        rxByteArray = getByteArray()
        If rxByteArray(0) = Asc("Y") Then
            autoIncrement = True
        Else
            autoIncrement = False
        End If

        'Align the address
        myAddress = addresses >> 1
        setAddress(myAddress)

        tempAddr = addresses
        ' An odd start address loads 0xFF as the low byte and puts the first data byte in the high
        ' byte of that word.
        If tempAddr And 1 Then
            'Address is no multiple of 2 --> writing only the first byte of (first) word
            If Not writeFlashLowByte(&HFF) Then Return False
            If Not writeFlashHighByte(getData(tempAddr)) Then Return False
            tempAddr += 1

            If pagesize <> -1 Then
                If Not (tempAddr Mod pagesize) Then         'End of page
                    ' The page is written at the last word loaded, then the address is moved on to
                    ' the next word.
                    setAddress((tempAddr - 1) >> 1) 'Set address to last read
                    writeFlashPage()                'Write the page
                    setAddress(tempAddr >> 1)       'Set channel back to current address
                End If
            End If
        End If

        'Address is aligned to two bytes, the word can be written without problems
        Do
            If autoIncrement = False Then
                setAddress(tempAddr >> 1)       'If Flashaddress is not automatically incremented, reset the address
            End If
            ' The body always runs once, even when end_ equals the start, because the condition is
            ' tested at the bottom.
            If Not writeFlashLowByte(getData(tempAddr)) Then Return False        'Write the low...
            If Not writeFlashHighByte(getData(tempAddr + 1)) Then Return False   '. and high byte
            tempAddr += 2                               'Increment the address for the writer

            If tempAddr Mod MEM_PROGRESS_GRANULARITY = 0 Then
            End If

            If pagesize <> -1 Then                          'If the pagesize is set...
                If tempAddr Mod pagesize = 0 Then           '...and the page ends here...                
                    ' For example, with pagesize 128 and tempAddr reaching 128, page 63 holds
                    ' bytes 126 and 127. After writing, the address returns to word 64.
                    setAddress((tempAddr - 2) >> 1)         '...go to the last address...
                    writeFlashPage()                        '...write the page...
                    setAddress(tempAddr >> 1)               '...and go back to current address
                End If
            End If
        Loop While tempAddr < end_

        ' tempAddr equal to end_ means one trailing byte is left. It is loaded as the low byte
        ' with 0xFF as the high byte.
        If tempAddr = end_ Then
            If Not writeFlashLowByte(getData(tempAddr)) Then Return False            'Overwritten, we only can write the low-byte of the last flash-address and set the high byte to 0xFF
            If Not writeFlashHighByte(&HFF) Then Return False
        End If

        If pagesize <> -1 Then
            ' end_ is the last byte address, so end_ + 1 is the byte count. For example, end_ =
            ' 299 with pagesize 128 gives 300 Mod 128 = 44, a partial page that still needs
            ' writing.
            If tempAddr = end_ Or (end_ + 1) Mod pagesize <> 0 Then 'Not issued, so correct here
                setAddress((tempAddr - 2) >> 1)         '...go to the last address...
                writeFlashPage()                        '...write the page...
            End If
        End If
        Return True
    End Function

    Public Function readFlash() As Boolean
        ' This only warns and carries on, because nothing below uses pagesize.
        If pagesize = -1 Then
            MessageBox.Show("Programmer pagesize is not set!")
        End If
        Dim autoIncrement As Boolean
        Dim addresses As Long = start
        Dim end_ As Long = _end
        Dim data As Char
        Dim myAddress As Long
        Dim tempAddr As Long

        sendByte("a")                           'Check for address autoincrement
        flushRX()
        rxByteArray = getByteArray()
        If rxByteArray(0) = Asc("Y") Then
            autoIncrement = True
        Else
            autoIncrement = False
        End If

        'Reset flash address to 0
        myAddress = addresses >> 1                      'shift address right by one: one programmer address = 2 flash-addresses
        setAddress(myAddress)                           'set programmer to flash-address

        tempAddr = addresses                            'save the active flash-address in tempAddress
        If tempAddr And 1 Then                          'if the address is odd
            ' An odd start reads one word and keeps only byte 0, stored at the odd address.
            sendByte("R")                               'read one byte from Flash
            flushRX()
            rxByteArray = getByteArray()
            data = System.Convert.ToChar(rxByteArray(0))
            setData(tempAddr, data)                     'and store it at the address saved before
            tempAddr += 1                               'set address counter one up
        End If

        Do
            If autoIncrement = False Then                    'If not, reset the address
                setAddress(tempAddr >> 1)
            End If

            sendByte("R")                               'send read-command to programmer
            flushRX()
            rxByteArray = getByteArray()                  'and get response
            ' The reply carries the high byte first. Byte 0 is stored at the odd address tempAddr
            ' + 1 and byte 1 at the even address tempAddr.
            data = System.Convert.ToChar(rxByteArray(0))               'saving the low-byte
            setData(tempAddr + 1, data)                 'and high-byte of current flash-address
            data = System.Convert.ToChar(rxByteArray(1))
            setData(tempAddr, data)
            tempAddr += 2                               'increment the address counter for the reader

            If tempAddr Mod MEM_PROGRESS_GRANULARITY = 0 Then
            End If

        Loop While tempAddr < end_                      'until the last address is read out

        If tempAddr = end_ Then                         'if the last address isn't read yet
            sendByte("R")                               'read low-byte of the last address
            flushRX()
            rxByteArray = getByteArray()
            data = System.Convert.ToChar(rxByteArray(1))                   'save it
            setData(tempAddr, data)
        End If
        Return True
    End Function

    Public Function writeEEPROM() As Boolean
        Dim autoIncrement As Boolean
        Dim addresses As Long = start
        Dim end_ As Long = _end
        Dim myAddress As Long
        Dim tempAddr As Long

        sendByte("a")                           'Check for address autoincrement
        flushRX()
        rxByteArray = getByteArray()
        If rxByteArray(0) = Asc("Y") Then
            autoIncrement = True
        Else
            autoIncrement = False
        End If

        ' EEPROM addresses are bytes, so unlike flash there is no shift by one.
        myAddress = addresses

        setAddress(myAddress)
        tempAddr = addresses
        ' end_ is inclusive. The loop handles end_ - addresses + 1 bytes, and with both at 0 it
        ' still writes one byte.
        Do
            If autoIncrement = False Then
                setAddress(tempAddr)
            End If

            sendByte("D")                           'Begin EEPROM write

            sendByte(getData(tempAddr))
            flushRX()
            rxByteArray = getByteArray()

            If rxByteArray(0) <> CR Then
                MessageBox.Show("Writing byte to EEPROM failed! Programmer did not return CR after 'D'-command.")
                Return False
            End If

            If tempAddr Mod MEM_PROGRESS_GRANULARITY = 0 Then   'update the progress bar only every MEM_PROGRESS_GRANULARITY iterations
            End If
            tempAddr += 1
        Loop While tempAddr <= end_
        Return True
    End Function

    Public Function readEEPROM() As Boolean
        Dim autoIncrement As Boolean
        Dim addresses As Long = start
        Dim end_ As Long = _end
        Dim data As Char
        Dim myAddress As Long
        Dim tempAddr As Long


        sendByte("a")                           'Check for address autoincrement
        flushRX()
        rxByteArray = getByteArray()
        If rxByteArray(0) = Asc("Y") Then
            autoIncrement = True
        Else
            autoIncrement = False
        End If

        myAddress = addresses
        setAddress(myAddress)
        tempAddr = addresses

        Do
            If autoIncrement = False Then
                setAddress(tempAddr)
            End If
            ' 'd' reads one byte at the current address, which advances by itself when
            ' autoIncrement is set.
            sendByte("d")
            flushRX()
            rxByteArray = getByteArray()
            data = System.Convert.ToChar(rxByteArray(0))
            setData(tempAddr, data)
            If tempAddr Mod MEM_PROGRESS_GRANULARITY = 0 Then               'update the progress bar only every MEM_PROGRESS_GRANULARITY iterations
            End If
            tempAddr += 1                                                                   'Update the address
        Loop While tempAddr <= end_
        Return True
    End Function

    Public Function readEEPROMByte() As Byte
        sendByte("d")
        flushRX()
        rxByteArray = getByteArray()
        Return rxByteArray(0)
    End Function

    Public Function writeLockBits(ByVal bits) As Boolean
        'Send the lock-bit setup command
        sendByte(".")
        ' The four bytes after '.' form one AVR serial programming instruction, with the data in
        ' the last byte.
        sendByte(&HAC)
        sendByte(&HE0)
        sendByte(&H0)
        sendByte(bits)
        flushRX()
        rxByteArray = getByteArray()
        If rxByteArray(0) <> CR Then
            MessageBox.Show("Writing lock bits failed! Programmer did not return CR after '.'-command.")
            Return False            'No success
        End If
        Return True                 'Bits set
    End Function

    Public Function readLockBits(ByRef bits) As Boolean
        'Send the lock-bit read command
        sendByte(".")
        sendByte(&H58)
        sendByte(&H0)
        sendByte(&H0)
        sendByte(&H0)
        flushRX()
        rxByteArray = getByteArray()
        ' Like the fuse readers, the lock value and the CR come in one reply.
        bits = rxByteArray(0)
        If rxByteArray(1) <> CR Then
            MessageBox.Show("Lock byte readout failed! Programmer did not return CR after '.'-command.")
            Return False
        End If
        Return True
    End Function

    Public Function writeFuseBits(ByVal bits As Long) As Boolean
        'Send the low-byte fuse setup command
        sendByte(".")
        sendByte(&HAC)
        sendByte(&HA0)
        sendByte(&H0)
        ' The low fuse goes first. For example, bits = &HD9E1 sends &HE1 here and &HD9 as the high
        ' fuse.
        sendByte(bits And &HFF)
        flushRX()

        ' The high fuse is only sent if the low fuse was acknowledged.
        rxByteArray = getByteArray()
        If rxByteArray(0) <> CR Then
            MessageBox.Show("Low fuse byte programming failed! Programmer did not return CR after '.'-command.")
            Return False
        End If
        'Send the high-byte fuse setup command
        sendByte(".")
        sendByte(&HAC)
        sendByte(&HA8)
        sendByte(&H0)
        ' This is not masked, so bits must fit in 16 bits or more than 8 bits are passed on.
        sendByte(bits >> 8)
        flushRX()
        rxByteArray = getByteArray()
        If rxByteArray(0) <> CR Then
            MessageBox.Show("High fuse byte programming failed! Programmer did not return CR after '.'-command.")
            Return False
        End If
        Return True
    End Function

    Public Function readFuseBits(ByRef bits) As Boolean
        Dim bits1 As Byte
        Dim bits2 As Byte

        'Send the low-byte fuse read command
        sendByte(".")
        sendByte(&H50)
        sendByte(&H0)
        sendByte(&H0)
        sendByte(&H0)
        flushRX()
        rxByteArray = getByteArray()
        bits1 = rxByteArray(0)
        If rxByteArray(1) <> CR Then
            MessageBox.Show("Low fuse byte readout failed! Programmer did not return CR after '.'-command.")
            Return False
        End If

        'Send the high-byte fuse read command
        sendByte(".")
        sendByte(&H58)
        sendByte(&H8)
        sendByte(&H0)
        sendByte(&H0)
        flushRX()
        rxByteArray = getByteArray()
        bits2 = rxByteArray(0)

        If rxByteArray(1) <> CR Then
            MessageBox.Show("High fuse byte readout failed! Programmer did not return CR after '.'-command.")
            Return False
        End If
        bits = (CLng(bits2) << 8) Or bits1
        Return True
    End Function

    Public Function writeExtendedFuseBits(ByVal bits) As Boolean
        'Send the extended fuse setup command
        sendByte(".")
        sendByte(&HAC)
        sendByte(&HA4)
        sendByte(&H0)
        sendByte(bits)
        flushRX()
        rxByteArray = getByteArray()
        If rxByteArray(0) <> CR Then
            MessageBox.Show("Extended fuse byte programming failed! Programmer did not return CR after '.'-command.")
            Return False
        End If
        Return True
    End Function

    Public Function readExtendedFuseBits(ByRef bits) As Boolean
        'Send the extended fuse read command
        sendByte(".")
        sendByte(&H50)
        sendByte(&H8)
        sendByte(&H0)
        sendByte(&H0)
        flushRX()
        rxByteArray = getByteArray()
        bits = rxByteArray(0)

        If rxByteArray(1) <> CR Then
            MessageBox.Show("Extended fuse byte readout failed! Programmer did not return CR after '.'-command.")
            Return False
        End If
        Return True
    End Function

    Public Function programmerSoftwareVersion(ByRef major, ByRef minor) As Boolean
        sendByte("V")
        flushRX()
        rxByteArray = getByteArray()
        ' With fewer than two reply bytes, major and minor keep the caller's values and True is
        ' still returned.
        If rxByteArray.Length > 1 Then
            major = rxByteArray(0)
            minor = rxByteArray(1)
        End If
        Return True
    End Function

    Public Function programmerHardwareVersion(ByRef major, ByRef minor) As Boolean
        sendByte("v")
        flushRX()
        rxByteArray = getByteArray()
        If rxByteArray.Length > 1 Then
            major = rxByteArray(0)
            minor = rxByteArray(1)
        End If
        Return True
    End Function

    ''' <summary>
    ''' The address is split into two bytes, for example 0x1234 into 0x12 and 0x34. Failure is only
    ''' shown in a message box; callers continue either way.
    ''' </summary>
    Public Function setAddress(ByVal address As Long)
        sendByte("A")                            'Send address setup command                
        Dim highbyte As Int32 = address >> 8
        Dim lowbyte As Int32 = address And &HFF  'Split up 16bit address...
        sendByteHex(highbyte)               '...into low and high byte
        sendByteHex(lowbyte)                '...and send that to programmer
        flushRX()                       'Get the response
        rxByteArray = getByteArray()
        If rxByteArray.Length > 0 Then
            If rxByteArray(0) <> CR Then
                MessageBox.Show("Setting address for programming operations failed! Programmer did not return CR after 'A'-command. ")
            End If
        Else
            MessageBox.Show("Setting address for programming operations failed! Programmer did not return CR after 'A'-command. ")
        End If

        Return 0
    End Function


    ''' <summary>
    ''' Returns False when the programmer did not acknowledge the load, True otherwise.
    ''' </summary>
    Function writeFlashLowByte(ByVal value) As Object

        sendByte("c")                        'Send load flash low byte command
        sendByte(value)

        flushRX()                   'READING AS TEXT, WAIT FOR A RETURN 
        rxByteArray = getByteArray()

        If rxByteArray(0) <> CR Then
            MessageBox.Show("Writing Flash low byte failed! Programmer did not return CR after 'c'-command.")
            Return False
        End If
        Return True
    End Function

    Function writeFlashHighByte(ByVal value) As Object

        sendByte("C")                        'Send load flash high byte command
        sendByte(value)

        flushRX()                   'READING AS TEXT, WAIT FOR A RETURN 
        rxByteArray = getByteArray()
        If rxByteArray(0) <> CR Then
            MessageBox.Show("Writing Flash high byte failed! Programmer did not return CR after 'C'-command.")
            Return False
        End If
        Return True
    End Function

    Function writeFlashPage() As Object
        sendByte("m")

        flushRX()
        rxByteArray = getByteArray()
        If rxByteArray(0) <> CR Then
            MessageBox.Show("Writing Flash page failed! Programmer did not return CR after 'm'-command.")
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Out-of-range addresses return -1 after the message. Otherwise the character code at that
    ''' byte address is returned.
    ''' </summary>
    Public Function getData(ByVal address As Long) As Long
        If address < 0 Or address >= size Then
            MessageBox.Show("Address outside legal range!")
            Return -1
        End If
        Return System.Convert.ToInt32(data(address))
    End Function

    Function setData(ByVal address As Long, ByVal value As Char) As Object
        If address < 0 Or address >= size Then
            MessageBox.Show("Address outside legal range!")
            Return 0
        End If

        data(address) = value

        Return 0
    End Function

    ''' <summary>
    ''' Latin-1 maps each character 0x00 to 0xFF to the byte of the same value, so reply bytes
    ''' above 0x7F come through intact.
    ''' </summary>
    Public Shared Function StrToByteArray(ByVal str As String) As Byte()
        Dim encoding As System.Text.Encoding = System.Text.Encoding.GetEncoding(28591)
        Return encoding.GetBytes(str)
    End Function

#End Region

End Class
