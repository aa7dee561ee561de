Option Strict Off
Option Explicit On

Imports System.IO.Ports
Imports System.Net.Sockets

Module modComm

    Public gbyXmtMsg As Object
    Public port As SerialPort
    Public netHost As String = ""
    Public netPort As String = ""
    Public net As TcpClient = New TcpClient
    Private netstream As NetworkStream
    Public gnCommType As Integer
    Public gnPortName As String
    Public gnBaudRate As Integer
    Public gsBaud(9) As String

    Private Const MAX_USB As Short = 8
    Public glUSBNumDevices As Object
    Public gsUSBSerNums(MAX_USB - 1) As String
    Public gsUSBSerNum As String
    Public glUSBDeviceNum As Long
    Public glUSBHandle As Long

    Public gsEPort As String ' Ethernet Port
    Public gsEAddress As String ' Ethernet host
    Private tmrUpdate As System.Windows.Forms.Timer

    'Communications Return Codes
    Public Const COMM_OK As Short = 0        'The command was received and carried out
    Public Const COMM_TIMEOUT As Short = 1   'Instrument did not reply within 3 seconds
    Public Const COMM_NODATA As Short = 2    'The request returned no data
    Public Const COMM_NOTRDY As Short = 3    'A required sensor is overheated or over-current
    Public Const COMM_BADCMD As Short = 4    'The command or it's format is not valid
    Public Const COMM_BADDATA As Short = 5   'The data is not in the expected format or range
    Public Const COMM_BADMODE As Short = 6   'The command is not allowed in the current mode of operation
    Public Const COMM_CHKSUM As Short = 7    'The instrument did not receive or read the command correctly; send it again
    Public Const COMM_NOPORT As Short = 8    'The PC's Serial port is closed
    ''' <summary>
    ''' While CommStatus holds this value, CommTx, CommTxS and CommTxB refuse to send, and CommRx
    ''' keeps waiting.
    ''' </summary>
    Public Const COMM_BUSY As Short = 9      'CommStatus being set
    Public Const COMM_UNKNOWN As Short = 99

    Public commandModeHex As Boolean = False
    Public nowrapper As Boolean = False

    Private mnCommStatus As Short
    Private mbOnLine As Boolean
    Private startOfMessage As Boolean = True

    Private msVersion As String
    Private mnNumChans As Integer

    ''' <summary>
    ''' CommResponse reads this to recognise replies to "@" and "W".
    ''' </summary>
    Public msTxMsg As String 'Send Message String with < stx > < LC > < Data > < Check.Sum >
    Public msRcvMsg As String ' Recieve Message String with < stx > < LC > < Data > < Check.Sum >

    Public TxStr As String
    Public TxTime As Double
    Public RxTime As Double
    Public RxStr As String

    Public msRxHex As String  'Message Received as Hex in ASCII
    Public msTxHex As String  'Message Sent as Hex in ASCII
    ''' <summary>
    ''' Holds the last complete reply frame, including "!", the length char and the check chars.
    ''' </summary>
    Public byRcvData() As Byte
    ''' <summary>
    ''' Re-entrancy guard: a CommTx* call made while this is set returns Nothing without sending.
    ''' </summary>
    Public gbCommActive As Boolean = False
    ''' <summary>
    ''' Shared scratch: senders write the sent pair here, then CommResponse overwrites it with the
    ''' pair computed for the reply.
    ''' </summary>
    Public byCRC(1) As Byte

    Public mlVersionMajor As Integer
    Public mlVersionMinor As Integer

    Private Function FindUSBInstrument(ByVal SerNum As String) As Boolean
        Dim lhUSB As Long
        Dim lnNumDevs As Integer
        Dim lnRC As Integer
        Dim ln As Integer
        Dim lsPID As String

        'close any port already open
        If glUSBHandle > 0 Then
            ' A handle kept from an earlier search is closed before the list is rebuilt.
            Call modUSB.USBClose(glUSBHandle)
            glUSBHandle = 0
        End If

        glUSBNumDevices = 0
        Array.Clear(gsUSBSerNums, 0, gsUSBSerNums.Length)

        'Get the number of connected USB devices
        '
        ' If a device is disconnected while the program is running,
        ' you must acquire a new hUSB variable by calling getnumusbdevices again.
        ' Multiple dev can return the same Serial Number, so you must make extra
        ' checks to ensure that you are communicating with exactly the right
        ' Qr or Qi if you are using multiple with the same PC.  This device
        ' driver is only intended to allow communication with a single Qr/Qi
        ' from a given PC.
        '
        ' Also note that PID is to be used as a Product ID and has too little
        ' resolution across a wide product line to be useful for more than checking
        ' to see that the product being communicated to is something the software
        ' is expecting.

        lnNumDevs = modUSB.GetNumUSBDevices()
        If lnNumDevs > 0 Then
            For ln = 0 To lnNumDevs - 1
                lsPID = UCase(modUSB.GetUSBDevicePID(ln))
                If "8292" = lsPID Or "83F5" = lsPID Then
                    ' Every matching device is opened only to read its serial number, then closed
                    ' again below.
                    lnRC = modUSB.USBOpen(ln, lhUSB)
                    If lnRC = 0 Then
                        glUSBNumDevices = glUSBNumDevices + 1
                        gsUSBSerNums(glUSBNumDevices - 1) = modUSB.GetUSBDeviceSN(ln)
                        ' Serials compare case-insensitively. If several devices share a serial,
                        ' the last one found wins.
                        If UCase(gsUSBSerNums(glUSBNumDevices - 1)) = UCase(SerNum) Then
                            glUSBHandle = lhUSB
                            glUSBDeviceNum = ln
                            FindUSBInstrument = True
                        End If
                        Call modUSB.USBClose(lhUSB)
                    End If
                End If
                ' The list is capped at MAX_USB, the size of gsUSBSerNums.
                If glUSBNumDevices = MAX_USB Then Exit For ' only allow 8 connected USB devices
            Next
        End If
    End Function

    Public Function CommInit() As Boolean
        ' perform initial connection to instrument
        ' CommStatus should be reset before calling this function

        'Master Initialization routine which initializes the COM port.
        ' Returns true if a communication port is opened.
        ' If the port was opened, Qi status is checked for error conditions
        Dim lbOpen As Boolean
        Dim lnLCount As Integer
        Dim lnAttempts As Integer
        Dim lnChan As Integer
        Dim lsMsg As String
        Dim lhBuff(0) As Byte

        ' An error jumps to MyCatch and returns False. It can leave CommStatus at COMM_BUSY, which
        ' makes every CommTx* refuse to send until ResetCommStatus is called.
        On Error GoTo MyCatch
        CommStatus = COMM_BUSY

        ' Any other gnCommType leaves lbOpen False and sets COMM_NOPORT.
        Select Case gnCommType
            Case COMM_RS232
                MSCommOpen()
                lbOpen = port.IsOpen
            Case COMM_USB
                ' If the stored serial number is not found but exactly one device is present, that
                ' device's serial is adopted and the search runs again.
                If Not FindUSBInstrument(gsUSBSerNum) Then
                    If glUSBNumDevices = 1 Then
                        gsUSBSerNum = gsUSBSerNums(0)
                        If FindUSBInstrument(gsUSBSerNum) Then
                            ' FindUSBInstrument closes every handle it opens, including the one it
                            ' matched, so the device is reopened by index here.
                            If 0 = modUSB.USBOpen(CInt(glUSBDeviceNum), glUSBHandle) Then
                                lbOpen = True
                            Else
                                lbOpen = False
                            End If
                        Else
                            lbOpen = False
                        End If
                    Else
                        lbOpen = False
                    End If

                Else
                    If 0 = modUSB.USBOpen(CInt(glUSBDeviceNum), glUSBHandle) Then
                        lbOpen = True
                    Else
                        lbOpen = False
                    End If
                End If
            Case COMM_ENET
                netPort = gsEPort
                netHost = gsEAddress
                ' A TcpClient connects only once, so the link is closed and a new client connects.
                ' The port text is converted to Integer; non-numeric text throws and goes to
                ' MyCatch.
                net.Close()
                net = New TcpClient
                net.Connect(gsEAddress, gsEPort)
                If net.Connected Then
                    netstream = net.GetStream()
                    lbOpen = True
                Else
                End If
        End Select

        If lbOpen Then
            ' set OnLine and get the Major and Minor version numbers
            CommStatus = COMM_OK
            ' look for response to @ query message
            lhBuff(0) = Convert.ToByte("@"c)
            lsMsg = CommTxB(lhBuff)
            If CommStatus <> COMM_TIMEOUT Then
                ' The reply must be at least 10 chars long; a shorter reply throws and goes to
                ' MyCatch.
                If lsMsg.Substring(3, 7).StartsWith("MON") Then
                    ' good response received
                    ' get meta data
                    lhBuff(0) = Convert.ToByte("J"c)
                    lsMsg = CommTxB(lhBuff)
                    ' COMM_BUSY here means CommTxB refused to send.
                    If CommStatus <> COMM_BUSY Then
                        If lsMsg.Length > 5 Then
                            ' The channel count is the single digit at index 3; a non-digit
                            ' throws.
                            mnNumChans = Short.Parse(lsMsg.Substring(3, 1))
                        Else
                            mnNumChans = 0
                        End If
                    Else
                        mnNumChans = 0
                    End If
                    mbOnLine = True
                Else
                    lbOpen = False
                    mbOnLine = False
                    mnNumChans = 0
                End If
            Else
                ' non-responsive instrument
                lbOpen = False
                mbOnLine = False
                mnNumChans = 0
            End If
        Else
            CommStatus = COMM_NOPORT
            mbOnLine = False
        End If
        ' The status left by the "J" exchange decides the result, overriding the OnLine set above.
        OnLine = (lbOpen AndAlso CommStatus = COMM_OK)
        Return OnLine

MyCatch:
    End Function

    Public Function parseCommand(ByVal cmd As String) As Byte()
        ' Convert a string into commands to send to the instrument.
        '
        ' Parse commands in this format:
        '    my printed text\xFF\xC6\xD2J hello\x55
        ' as
        '    my printed text<255><198><211>J hello<85>
        Dim lnByteCnt As Short
        Dim lnIdx As Integer
        Dim lnOffset As Integer
        Dim lnLen As Short
        Dim byBuffer() As Byte

        lnByteCnt = 0
        lnOffset = 0
        lnLen = Len(cmd)
        ' make sure message is at least big enough for
        ' testing, so return a zero width array is
        ' cmd length is zero
        ReDim byBuffer(lnByteCnt)

        ' Only adjacent hex-digit pairs become bytes and spaces are skipped. For example, "4A 31"
        ' gives &H4A, &H31.
        If commandModeHex Then
            ' Note: any spaces will always get removed, regardless if squeezed or not
            ' find translated string byte count and c overwrite c string to convert any pairs
            For lnIdx = 0 To lnLen - 1
                ' eliminate spaces not part of a hex digit pair
                Do While (cmd(lnIdx) = " "c) And (lnIdx < lnLen - 1)
                    lnIdx += 1
                Loop
                ' count each hex digit pair, the only bytes the rebuild below writes
                If lnIdx + 1 < lnLen Then
                    ' skip character if it's followed by a hexdigit
                    If isHexDigit(cmd(lnIdx)) And isHexDigit(cmd(lnIdx + 1)) Then
                        ' skip next
                        lnIdx += 1
                        lnByteCnt += 1
                    End If
                End If
            Next

            ' rebuild string
            ReDim byBuffer(lnByteCnt - 1)
            For lnIdx = 0 To lnLen - 1
                ' skip character if it's followed by a hexdigit but is not part of a hex digit pair
                If lnIdx + 1 < lnLen Then
                    If isHexDigit(cmd(lnIdx)) And isHexDigit(cmd(lnIdx + 1)) Then
                        byBuffer(lnOffset) = toHex(cmd(lnIdx), cmd(lnIdx + 1))
                        lnIdx += 1
                        lnOffset += 1
                    End If
                End If
            Next
        Else
            ' find translated string byte count to convert any escaped hex
            ' e.g. Asc(#\x39#) will yield 57, the '9' character
            For lnIdx = 0 To lnLen - 1
                'Look for an escape char '\' followed by 2 hexadecimal digits
                If lnIdx + 3 < lnLen AndAlso cmd(lnIdx) = "\"c AndAlso (cmd(lnIdx + 1) = "x"c Or cmd(lnIdx + 1) = "X"c) AndAlso isHexDigit(cmd(lnIdx + 2)) AndAlso isHexDigit(cmd(lnIdx + 3)) Then
                    lnIdx += 3
                End If
                lnByteCnt += 1
            Next

            ReDim byBuffer(lnByteCnt - 1)
            ' covert string into bytes
            For lnIdx = 0 To lnLen - 1
                If (lnIdx + 3) < lnLen Then
                    ' if an escaped hex code is found then convert to a byte
                    ' else just convert the char does not fit the hex code pattern to a byte
                    If cmd(lnIdx) = "\"c And (cmd(lnIdx + 1) = "x"c Or cmd(lnIdx + 1) = "X"c) And isHexDigit(cmd(lnIdx + 2)) And isHexDigit(cmd(lnIdx + 3)) Then
                        byBuffer(lnOffset) = toHex(cmd(lnIdx + 2), cmd(lnIdx + 3))
                        lnIdx += 3
                    Else
                        byBuffer(lnOffset) = Asc(cmd(lnIdx))
                    End If
                Else
                    ' there is less than 4 numeric chars left to interpret so the chars need to be shifted
                    byBuffer(lnOffset) = Asc(cmd(lnIdx))
                End If
                lnOffset += 1
            Next
        End If

        Return byBuffer

    End Function

    ''' <summary>
    ''' The command uses parseCommand syntax and is sent unframed when nowrapper is set. Returns
    ''' Nothing while another transfer is active or CommStatus is COMM_BUSY, and "" on any
    ''' exception.
    ''' </summary>
    Public Function CommTx(ByRef sCommand As String) As String
        Dim byCmd() As Byte
        Dim byMsg(0) As Byte
        Dim Count As Short
        Dim t As DateTime
        Dim barraypos As Short
        Try
            t = Now
            CommTx = Nothing
            If gbCommActive Then
                CommTx = Nothing
                Exit Function
            End If

            gbCommActive = True

            msRcvMsg = ""
            TxStr = ""
            RxStr = ""

            ReDim byMsg(0)
            If CommStatus = COMM_BUSY Then
                TxTime = Now.Subtract(t).TotalMilliseconds
            Else
                CommStatus = COMM_BUSY

                byCmd = parseCommand(sCommand)
                barraypos = byCmd.Length
                If nowrapper = True Then
                    ReDim byMsg(barraypos - 1)

                    ' make copy
                    For Count = 0 To barraypos - 1
                        byMsg(Count) = byCmd(Count)
                    Next Count

                Else
                    ' The frame is n+4 bytes: "!", length char, n payload bytes and two check
                    ' chars. For "@" that is "!", 35, "@", c0, c1.
                    ReDim byMsg(barraypos + 3)

                    ' make character at index zero an exclamation "!"
                    byMsg(0) = Convert.ToByte("!"c)

                    ' make character at index one the equivalent integer byte count plus 34 ' keeps the byte count >= 34d and < 126d = ~ this is to keep the byte count set to an readable character on an ASCII table
                    byMsg(1) = barraypos + 34

                    ' write out parse command to msg array starting from index two
                    For Count = 1 To barraypos
                        byMsg(Count + 1) = byCmd(Count - 1)
                    Next Count

                    ' The check slots reserved by the ReDim must exist before this call, because
                    ' the checksum stops at UBound-2.
                    CalcChkSumByte(byMsg, byCRC)

                    byMsg(UBound(byMsg) - 1) = byCRC(0)
                    byMsg(UBound(byMsg)) = byCRC(1)
                End If
                ' CommResponse reads msTxMsg as the frame sent, as CommTxS and CommTxB set it.
                msTxMsg = ""
                For Count = 0 To UBound(byMsg)
                    msTxMsg &= Convert.ToChar(byMsg(Count))
                Next Count

                'dump string for debug
                For Count = 0 To byMsg.Length - 3
                    TxStr &= Chr(byMsg(Count))
                Next
                TxStr &= "(" & byCRC(0) & ")(" & byCRC(1) & ")"

                msTxHex = "" 'erase any previous value
                For Count = 0 To UBound(byMsg)
                    msTxHex = msTxHex & toHexString(byMsg(Count)) & " "
                Next Count

                ' write bytes to the active communication device
                '
                Select Case gnCommType
                    Case COMM_RS232
                        If port.IsOpen Then
                            ' Unread input is discarded first, so only bytes arriving after this
                            ' send are parsed as the reply.
                            port.ReadExisting()
                            port.Write(byMsg, 0, byMsg.Length)
                        End If
                    Case COMM_USB
                        If modUSB.USBTxByte(glUSBHandle, byMsg) Then
                            Call modUSB.USBClose(glUSBHandle)
                        End If
                    Case COMM_ENET
                        If net.Connected Then
                            netstream.Write(byMsg, 0, byMsg.Length)
                        End If
                End Select

                TxTime = Now.Subtract(t).TotalMilliseconds
                RxStr = CommRx()

                CommTx = RxStr
            End If

        Catch ex As Exception
            CommTx = ""
        End Try

        ' This line is reached after a caught exception too, so the guard is always released. The
        ' early exit above skips it because another call still owns the link.
        gbCommActive = False

    End Function

    Public Function toBytes(ByVal str As String) As Byte()
        toBytes = toBytes(str.ToCharArray)
    End Function

    Public Function toBytes(ByVal chrs() As Char) As Byte()
        Dim val(chrs.Length - 1) As Byte
        Dim idx As Integer
        For idx = 0 To chrs.Length - 1
            val(idx) = Convert.ToByte(chrs(idx))
        Next
        toBytes = val
    End Function

    ''' <summary>
    ''' bufs must have room for offset + chrs.Length bytes, and chars above 255 throw.
    ''' </summary>
    Public Function insBytes(ByVal chrs() As Char, ByRef bufs() As Byte, ByVal offset As Integer) As Byte()
        Dim idx As Integer
        For idx = 0 To chrs.Length - 1
            bufs(offset + idx) = Convert.ToByte(chrs(idx))
        Next
        insBytes = bufs
    End Function

    ''' <summary>
    ''' Only the first char of sCmd is used; an empty string throws.
    ''' </summary>
    Public Function makeMsgC(ByVal sCmd As String) As Byte()
        Dim val(0) As Byte
        val(0) = Asc(sCmd)
        Return val
    End Function

    Public Function makeMsgCA(ByVal sCmd As String, ByVal nArg As Byte) As Byte()
        Dim val(1) As Byte
        val(0) = Asc(sCmd)
        val(1) = nArg
        Return val
    End Function

    ''' <summary>
    ''' The result is Len(sArg)+2 bytes; for example, "S", 3, "AB" gives "S", 3, "A", "B".
    ''' </summary>
    Public Function makeMsgCAS(ByVal sCmd As String, ByVal nArg As Byte, ByVal sArg As String) As Byte()
        Dim val(0 + 1 + Len(sArg)) As Byte
        val(0) = Asc(sCmd)
        val(1) = nArg
        insBytes(sArg, val, 2)
        Return val
    End Function

    Public Function makeMsgCS(ByVal sCmd As String, ByVal sArg As String) As Byte()
        Dim val(sCmd.Length + sArg.Length - 1) As Byte
        insBytes(sCmd, val, 0)
        insBytes(sArg, val, sCmd.Length)
        Return val
    End Function

    ''' <summary>
    ''' The result is sCmd.Length + sArg.Length + 1 bytes, with nArg between the two strings.
    ''' </summary>
    Public Function makeMsg(ByVal sCmd As String, ByVal nArg As Byte, ByVal sArg As String) As Byte()
        Dim val(sCmd.Length + sArg.Length) As Byte
        insBytes(sCmd, val, 0)
        val(sCmd.Length) = nArg
        insBytes(sArg, val, sCmd.Length + 1)
        Return val
    End Function

    ''' <summary>
    ''' Same framing as CommTxB for a text command. Chars above 255 make Convert.ToByte throw, and
    ''' "" is returned.
    ''' </summary>
    Public Function CommTxS(ByVal sCommand As String) As String
        Static sPendingCmd As String
        Dim Count As Integer
        Dim byChk(1) As Byte
        Dim byMsg() As Byte
        Dim sMsg As String
        Dim asCmd() As Char
        'This should have about a 95% duty cycle.  The time is used up waiting for response

        Try
            If gbCommActive Then
                CommTxS = Nothing
                Exit Function
            End If

            gbCommActive = True
            CommTxS = Nothing

            ReDim byChk(1)
            If CommStatus = COMM_BUSY Then
                'Store the command to be transmitted upon return to COMM_OK
                sPendingCmd = sCommand
            Else
                'Set the comm device to busy
                CommStatus = COMM_BUSY

                'Construct the message for transmission
                sMsg = Convert.ToChar(sCommand.Length + 34) & sCommand
                ' CommResponse reads msTxMsg while CommRx runs, so it must be set before the reply
                ' is awaited.
                msTxMsg = "!" & sMsg & CalcChkSumString(sMsg)
                ReDim byMsg(sCommand.Length + 3)
                byMsg(0) = Convert.ToByte("!"c)
                byMsg(1) = sCommand.Length + 34
                asCmd = sCommand.ToCharArray()
                For Count = 0 To sCommand.Length - 1
                    byMsg(Count + 2) = Convert.ToByte(asCmd(Count))
                Next

                CalcChkSumByte(byMsg, byChk)
                byMsg(byMsg.Length - 2) = byChk(0)
                byMsg(byMsg.Length - 1) = byChk(1)

                'erase buffers for reception
                msRcvMsg = ""
                ' write bytes to the active communication device
                Select Case gnCommType
                    Case COMM_RS232
                        If port.IsOpen Then
                            port.ReadExisting()
                            port.Write(byMsg, 0, byMsg.Length)
                        End If
                    Case COMM_USB
                        If modUSB.USBTxByte(glUSBHandle, byMsg) Then
                            Call modUSB.USBClose(glUSBHandle)
                        End If
                    Case COMM_ENET
                        If net.Connected Then
                            netstream.Write(byMsg, 0, byMsg.Length)
                        End If
                End Select

                Select Case Mid(msTxMsg, 3, 1)
                    Case "D"
                    Case "C"
                End Select

                sMsg = CommRx()
                CommTxS = sMsg
                ' if a command was attempted while busy, then send the last attempted command
                If sPendingCmd <> "" Then
                    sMsg = sPendingCmd
                    sPendingCmd = ""
                    ' the link is free again for the pending command
                    gbCommActive = False
                    CommTxS(sMsg)
                End If
            End If
        Catch ex As Exception
            CommTxS = ""
        End Try

        gbCommActive = False

    End Function

    ''' <summary>
    ''' Frames raw bytes, waits for the reply and returns its full frame text. Returns Nothing while
    ''' another transfer is active or CommStatus is COMM_BUSY, and "" on any exception.
    ''' </summary>
    Public Function CommTxB(ByRef byCmd() As Byte) As String
        Dim Count As Integer
        Dim byChk(1) As Byte
        Dim byMsg() As Byte
        Dim sMsg As String
        'This should have about a 95% duty cycle.  The time is used up waiting for response

        Try
            If gbCommActive Then
                CommTxB = Nothing
                Exit Function
            End If

            gbCommActive = True
            CommTxB = Nothing

            ReDim byChk(1)
            If CommStatus = COMM_BUSY Then
                CommTxB = Nothing
            Else
                'Set the comm device to busy
                CommStatus = COMM_BUSY

                'Construct the message for transmission
                sMsg = Convert.ToChar(byCmd.Length + 34)
                For Count = 0 To byCmd.Length - 1
                    sMsg &= Convert.ToChar(byCmd(Count))
                Next
                ' Must be set before CommRx, because CommResponse matches replies to "@" and "W"
                ' against it.
                msTxMsg = "!" & sMsg & CalcChkSumString(sMsg)
                ReDim byMsg(byCmd.Length + 3)
                byMsg(0) = Convert.ToByte("!"c)
                byMsg(1) = byCmd.Length + 34
                For Count = 0 To byCmd.Length - 1
                    byMsg(Count + 2) = byCmd(Count)
                Next

                CalcChkSumByte(byMsg, byChk)
                byMsg(byMsg.Length - 2) = byChk(0)
                byMsg(byMsg.Length - 1) = byChk(1)

                'erase buffers for reception
                msRcvMsg = ""
                ' write bytes to the active communication device
                Select Case gnCommType
                    Case COMM_RS232
                        If port.IsOpen Then
                            port.ReadExisting()
                            port.Write(byMsg, 0, byMsg.Length)
                        End If
                    Case COMM_USB
                        If modUSB.USBTxByte(glUSBHandle, byMsg) Then
                            Call modUSB.USBClose(glUSBHandle)
                        End If
                    Case COMM_ENET
                        If net.Connected Then
                            netstream.Write(byMsg, 0, byMsg.Length)
                        End If
                End Select

                Select Case Mid(msTxMsg, 3, 1)
                    Case "D"
                    Case "C"
                End Select

                sMsg = CommRx()
                CommTxB = sMsg
            End If
        Catch ex As Exception
            CommTxB = ""
        End Try

        gbCommActive = False

    End Function

    ''' <summary>
    ''' ASCIIEncoding replaces chars outside 0 to 127 with "?".
    ''' </summary>
    Public Function AscB(ByVal arg As String) As Byte()
        Return New System.Text.ASCIIEncoding().GetBytes(arg)
    End Function

    Public Function isHexDigit(ByVal cc As Char) As Boolean
        Return ("0" <= cc And cc <= "9") Or ("A" <= cc And cc <= "F") Or ("a" <= cc And cc <= "f")
    End Function

    ''' <summary>
    ''' The high nibble comes first; for example, 200 gives "C8".
    ''' </summary>
    Public Function toHexString(ByVal uc As Byte) As String
        toHexString = hexToAscii((uc >> 4) Mod 16)
        toHexString = toHexString & hexToAscii(uc Mod 16)
    End Function

    Public Function toHexString(ByVal uc As Byte, ByVal preamble As Boolean) As String
        If preamble Then
            Return "\x" & toHexString(uc)
        Else
            Return toHexString(uc)
        End If
    End Function

    ''' <summary>
    ''' Only values 0 to 15 are valid; larger values throw.
    ''' </summary>
    Public Function hexToAscii(ByVal uc As Byte) As String
        Return "0123456789ABCDEF".Chars(uc)
    End Function

    ''' <summary>
    ''' Returns 0 for a non-hex char, so callers check isHexDigit first.
    ''' </summary>
    Public Function toHex(ByVal cc As Char) As Byte
        toHex = 0
        If "0" <= cc And cc <= "9" Then
            toHex = Asc(cc) - Asc("0")
        ElseIf "A" <= cc And cc <= "F" Then
            toHex = 10 + Asc(cc) - Asc("A")
        ElseIf "a" <= cc And cc <= "f" Then
            toHex = 10 + Asc(cc) - Asc("a")
        End If
    End Function

    Public Function hexToStr(ByVal cc As Byte) As String
        Dim bi, bf As Byte
        bi = cc >> 4
        If 0 <= bi And bi <= 9 Then
            hexToStr = Chr(Asc("0") + bi)
        Else
            hexToStr = Chr(Asc("A") + bi - &HA)
        End If
        bf = cc Mod &H10
        If 0 <= bf And bf <= 9 Then
            hexToStr = hexToStr + Chr(Asc("0") + bf)
        Else
            hexToStr = hexToStr + Chr(Asc("A") + bf - &HA)
        End If
    End Function

    ''' <summary>
    ''' For example, "C" and "8" give 200.
    ''' </summary>
    Public Function toHex(ByVal hi As Char, ByVal lo As Char) As Byte
        toHex = (toHex(hi) << 4) + toHex(lo)
    End Function

    Private Function calcIC6CheckSum(ByRef str() As Byte, ByVal start As Short, ByVal endat As Short) As Short
        Dim cc As Short
        Dim total As Short
        total = 0
        If start <= endat Then
            For cc = start To endat
                total = total + str(cc)
            Next cc
        End If
        calcIC6CheckSum = total
    End Function

    Public Function CommRx() As String
        'Reads the com Port unless Comm Status = ?
        'waits for 3 seconds or until message is completed
        Dim t As DateTime
        Dim c As Short
        Dim byRxBuf(1024) As Byte
        Dim byR As Byte
        t = Now

        CommStatus = COMM_BUSY
        startOfMessage = True

        Dim lt As DateTime = Now()

        ' The loop ends when a frame is evaluated, after 3 seconds, or when the port is found
        ' closed.
        While CommStatus = COMM_BUSY
            ' The 3 seconds are counted from the start of CommRx, not from the send.
            If Now.Subtract(lt).TotalSeconds > 3 Then
                ' timeout after 3 seconds
                CommStatus = COMM_TIMEOUT 'Response not received within 3 seconds so timout
            Else
                Select Case gnCommType
                    Case COMM_RS232
                        If port.IsOpen Then
                            Do While port.BytesToRead > 0
                                byR = port.ReadByte()
                                CommResponse(byR)
                            Loop
                        Else
                            CommStatus = COMM_NOPORT
                        End If
                    Case COMM_USB
                        If glUSBHandle > 0 Then
                            ' The buffer is zeroed on every poll so old bytes are not fed again;
                            ' the zero padding is skipped by CommResponse.
                            ReDim byRxBuf(1024)
                            modUSB.USBRxByte(glUSBHandle, byRxBuf)
                            c = 0
                            ' Feeding stops once a frame completes; later bytes from the same read
                            ' are dropped.
                            Do While (CommStatus = COMM_BUSY) And (c < 1024)
                                CommResponse(byRxBuf(c))
                                c = c + 1
                            Loop
                        End If
                    Case COMM_ENET
                        If net.Connected Then
                            Do While netstream.DataAvailable
                                byR = netstream.ReadByte()
                                CommResponse(byR)
                            Loop
                        Else
                            CommStatus = COMM_NOPORT
                        End If
                    Case Else
                        ' no operation
                End Select
            End If
        End While

        ' Returns "" on timeout, checksum error or closed port, because senders clear msRcvMsg and
        ' only a valid frame sets it.
        CommRx = Trim(msRcvMsg)
        RxTime = Now.Subtract(t).TotalMilliseconds
    End Function

    Public Property CommStatus() As Short
        Get
            CommStatus = mnCommStatus
        End Get
        Set(ByVal Value As Short)
            mnCommStatus = Value
        End Set
    End Property

    Public Property OnLine() As Boolean
        Get
            OnLine = mbOnLine
        End Get
        Set(ByVal Value As Boolean)
            mbOnLine = Value
        End Set
    End Property

    ''' <summary>
    ''' Set only by CommInit from the "J" reply; 0 when the count is unknown.
    ''' </summary>
    Public ReadOnly Property NumChans() As Integer
        Get
            NumChans = mnNumChans
        End Get
    End Property

    ''' <summary>
    ''' The last 4 chars of the "@" reply text, or "" if that text has 4 chars or fewer.
    ''' </summary>
    Public ReadOnly Property Version() As String
        Get
            If Len(msVersion) > 4 Then
                Version = Right(msVersion, 4)
            Else
                Version = ""
            End If
        End Get
    End Property

    Public ReadOnly Property LastFilm() As Integer
        Get
            LastFilm = 99
        End Get
    End Property

    ''' <summary>
    ''' Slots 7 to 9 of gsBaud stay Nothing.
    ''' </summary>
    Sub New()
        ' Populate Baudrate list
        gsBaud(0) = "2400"
        gsBaud(1) = "4800"
        gsBaud(2) = "9600"
        gsBaud(3) = "19200"
        gsBaud(4) = "38400"
        gsBaud(5) = "57600"
        gsBaud(6) = "115200"
    End Sub

    ''' <summary>
    ''' This is the way to clear a COMM_BUSY status left by an interrupted exchange.
    ''' </summary>
    Public Sub ResetCommStatus()
        CommStatus = COMM_OK
    End Sub

    ''' <summary>
    ''' Receive state machine. nRcvIdx and sRcvRaw are Static, so one frame can span several reads
    ''' and calls to CommRx. Bytes are discarded until the first "!" arrives.
    ''' </summary>
    Private Function CommResponse(ByRef RcvByte As Byte) As Short
        ' Collects one received byte into the current message and
        ' evaluates the message once it is complete
        Static nRcvIdx As Integer
        Static sRcvRaw As String
        Dim lnIdx As Short
        Dim lnPos As Integer
        Dim lsVer As String

        ' This skip is what lets CommRx feed the zero-padded tail of the USB read buffer through
        ' here harmlessly.
        If RcvByte = 0 Then
            ' ignore null bytes
        Else
            sRcvRaw &= Chr(RcvByte)
            ' Any "!" restarts the frame, even one inside a payload. The check chars (34 to 161)
            ' and accepted length chars can never be 33, so they cannot trigger a restart.
            If RcvByte = 33 Then
                ' start of message "!"
                nRcvIdx = 1
                sRcvRaw = "!"
            Else
                Select Case nRcvIdx
                    Case 0
                        ' not inside a message
                    Case 1
                        ' length character
                        If RcvByte > 2 Then
                            ' For length char L the buffer holds L-31 bytes: "!", L, L-35 data
                            ' bytes and two check chars. For example, L=40 gives UBound 8 with
                            ' data at indices 2 to 6.
                            ReDim byRcvData(RcvByte - 32)
                            byRcvData(0) = 33
                            byRcvData(1) = RcvByte
                            nRcvIdx = 2
                        End If
                    ' Case order matters: this test would also match indices 0 and 1, so those two
                    ' cases must stay above it.
                    Case Is < UBound(byRcvData)
                        byRcvData(nRcvIdx) = RcvByte
                        nRcvIdx = nRcvIdx + 1
                    Case Else
                        ' last byte of the message, check the checksum
                        byRcvData(nRcvIdx) = RcvByte
                        CalcChkSumByte(byRcvData, byCRC)
                        ' The last two bytes received must equal the check chars computed over
                        ' index 1 up to UBound-2.
                        If byCRC(0) = byRcvData(nRcvIdx - 1) And byCRC(1) = byRcvData(nRcvIdx) Then
                            OnLine = True
                            CommStatus = COMM_OK
                            msRcvMsg = ""
                            ' The first byte after the length char is the reply code that maps to
                            ' a COMM_ status.
                            Select Case Chr(byRcvData(2))
                                Case "A"c
                                    CommStatus = COMM_OK
                                    ' On msTxMsg as built by CommTxS or CommTxB, this drops "!",
                                    ' the length char and the two check chars, leaving the command
                                    ' text. Version parsing runs only when that text is exactly
                                    ' "@".
                                    If msTxMsg.Substring(2, msTxMsg.Length - 4) = "@" Then
                                        ' version reply
                                        msVersion = Mid(sRcvRaw, 4, Len(sRcvRaw) - 5)
                                        lnPos = msVersion.LastIndexOf(" ")
                                        If lnPos >= 0 Then
                                            lsVer = msVersion.Substring(lnPos).Trim()
                                            lnPos = lsVer.IndexOf(".")
                                            If lnPos >= 0 Then
                                                ' The minor part is parsed as an integer, so "2.05"
                                                ' gives 5. Non-digit text throws, and the calling
                                                ' CommTx* returns "".
                                                mlVersionMajor = Integer.Parse(lsVer.Substring(0, lnPos))
                                                mlVersionMinor = Integer.Parse(lsVer.Substring(lnPos + 1))
                                            Else
                                                mlVersionMajor = Integer.Parse(lsVer)
                                                mlVersionMinor = 0
                                            End If
                                        End If
                                    End If
                                Case "B"c
                                    CommStatus = COMM_NOTRDY
                                ' A "C" reply counts as success only after the command "W"; after
                                ' any other command it means a bad command.
                                Case "C"c
                                    If msTxMsg.Substring(2, msTxMsg.Length - 4) = "W" Then
                                        CommStatus = COMM_OK
                                    Else
                                        CommStatus = COMM_BADCMD
                                    End If
                                Case "D"c
                                    CommStatus = COMM_BADDATA
                                Case "E"c
                                    CommStatus = COMM_BADMODE
                                ' Unrecognised reply codes are reported as COMM_BADDATA.
                                Case Else
                                    CommStatus = COMM_BADDATA
                            End Select

                            ' The whole frame is kept, including "!", the length char and the
                            ' check chars, so reply data starts at index 3.
                            For lnIdx = 0 To UBound(byRcvData)
                                msRcvMsg &= Chr(byRcvData(lnIdx))
                            Next lnIdx

                            msRxHex = ""
                            If OnLine And Not IsNothing(byRcvData) Then
                                For lnIdx = 0 To UBound(byRcvData)
                                    msRxHex = msRxHex & toHexString(byRcvData(lnIdx)) & " "
                                Next lnIdx
                            End If
                        Else
                            ' A mismatch ends the CommRx wait at once with COMM_CHKSUM; nothing is
                            ' resent here.
                            CommStatus = COMM_CHKSUM
                        End If
                End Select
            End If
        End If
    End Function

    Private Sub CalcCRC(ByRef ByData() As Byte, ByRef byCRC() As Byte)
        Dim BitCnt As Short
        Dim CrcWork As Short
        Dim LSBit As Short
        Dim ByCnt As Short
        If ByData(1) > 0 Then
            CrcWork = &H3FFF
            For ByCnt = 1 To ByData(1) - 34
                CrcWork = CrcWork Xor ByData(ByCnt)
                For BitCnt = 1 To 8
                    LSBit = CrcWork
                    CrcWork = CrcWork >> 1
                    If LSBit And 1 Then CrcWork = CrcWork Xor &H2001 'This enables CRC bit shift
                Next BitCnt
            Next ByCnt
            CrcWork = CrcWork And &H3FFF
            byCRC(0) = (CrcWork And &H7F) + &H22
            byCRC(1) = ((CrcWork >> 7) And &H7F) + &H22
        Else
            byCRC(0) = 0
            byCRC(1) = 0
        End If
    End Sub

    ''' <summary>
    ''' Check chars cover index 1 (the length char) through UBound-2, skipping "!" and the two check
    ''' slots. The array must therefore already be sized with both slots. For example, CrcWork
    ''' &amp;H1234 gives 52+34=86 and 36+34=70.
    ''' </summary>
    Public Sub CalcChkSumByte(ByRef ByData() As Byte, ByRef byCRC() As Byte)
        Dim BitCnt As Short
        Dim CrcWork As Short
        Dim LSBit As Short
        Dim ByCnt As Short
        Dim lnUBound As Integer
        lnUBound = UBound(ByData)
        If ByData(1) > 0 Then
            CrcWork = &H3FFF
            For ByCnt = 1 To lnUBound - 2
                CrcWork = CrcWork Xor ByData(ByCnt)
                For BitCnt = 1 To 8
                    LSBit = CrcWork
                    CrcWork = CrcWork >> 1
                    If LSBit And 1 Then CrcWork = CrcWork Xor &H2001 'This enables CRC bit shift
                Next BitCnt
            Next ByCnt
            CrcWork = CrcWork And &H3FFF
            ' Each 7-bit half is offset by 34, so both check chars fall between 34 and 161.
            ' Received frames rely on this so that neither can equal "!".
            byCRC(0) = (CrcWork And &H7F) + &H22
            byCRC(1) = ((CrcWork >> 7) And &H7F) + &H22
        Else
            byCRC(0) = 0
            byCRC(1) = 0
        End If

    End Sub

    ''' <summary>
    ''' Covers every char from index 0. Pass the length char and payload only, without "!" or check
    ''' slots, to match CalcChkSumByte.
    ''' </summary>
    Public Sub CalcChkSumString(ByRef ByData() As Char, ByRef byCRC() As Byte)
        Dim BitCnt As Short
        Dim CrcWork As Short
        Dim LSBit As Short
        Dim ByCnt As Short
        Dim lnUBound As Integer
        lnUBound = UBound(ByData)

        CrcWork = &H3FFF
        For ByCnt = 0 To lnUBound
            CrcWork = CrcWork Xor Convert.ToByte(ByData(ByCnt))
            For BitCnt = 1 To 8
                LSBit = CrcWork
                CrcWork = CrcWork >> 1
                If LSBit And 1 Then CrcWork = CrcWork Xor &H2001 'This enables CRC bit shift
            Next BitCnt
        Next ByCnt
        CrcWork = CrcWork And &H3FFF
        byCRC(0) = (CrcWork And &H7F) + &H22
        byCRC(1) = ((CrcWork >> 7) And &H7F) + &H22

    End Sub

    ''' <summary>
    ''' For the same length char and payload this yields the same pair as CalcChkSumByte, so msTxMsg
    ''' shows the check chars actually sent.
    ''' </summary>
    Private Function CalcChkSumString(ByVal Msg As String) As String
        Dim BitCnt As Integer
        Dim CrcWork As Integer
        Dim LSBit As Integer
        Dim ByCnt As Integer
        Dim n As Integer

        CrcWork = &H3FFF
        For ByCnt = 0 To Msg.Length - 1
            n = Convert.ToByte(Msg(ByCnt))
            CrcWork = CrcWork Xor n
            For BitCnt = 1 To 8
                LSBit = CrcWork
                CrcWork = CrcWork >> 1
                If LSBit And 1 Then CrcWork = CrcWork Xor &H2001 'This enables CRC bit shift
            Next BitCnt
        Next ByCnt
        Dim byCRC(1) As Byte
        CrcWork = CrcWork And &H3FFF
        byCRC(0) = (CrcWork And &H7F) + &H22
        byCRC(1) = ((CrcWork >> 7) And &H7F) + &H22

        Return Convert.ToChar(byCRC(0)) & Convert.ToChar(byCRC(1))
    End Function

    ''' <summary>
    ''' Returns False when port was never created, because IsOpen then raises an error.
    ''' </summary>
    Public Function MSCommClose() As Boolean
        On Error GoTo MyCatch

        If port.IsOpen Then port.Close()
MyCatch:
        If Err.Number = 0 Then
            MSCommClose = True
        Else
            MSCommClose = False
        End If
    End Function

    ''' <summary>
    ''' An empty line keeps the default. The entered name is not checked against the listed ports.
    ''' </summary>
    Public Function SetPortName(ByVal defaultPortName As String) As String

        Console.WriteLine("Available Ports:")
        Dim portName As String
        For Each portName In SerialPort.GetPortNames()
            Console.WriteLine("   {0}", portName)
        Next

        Console.Write("COM port({0}): ", defaultPortName)
        Dim portNameIn As String = Console.ReadLine()

        If portNameIn = "" Then
            portNameIn = defaultPortName
        End If

        Return (portNameIn)

    End Function

    Public Function SetPortBaudRate(ByVal defaultPortBaudRate As Integer) As Integer

        Console.Write("Baud Rate({0}): ", defaultPortBaudRate)
        Dim baudRate As String = Console.ReadLine()

        If baudRate = "" Then
            baudRate = defaultPortBaudRate.ToString()
        End If

        ' Non-numeric input throws FormatException to the caller.
        Return Integer.Parse(baudRate)
    End Function

    Public Function SetPortParity(ByVal defaultPortParity As System.IO.Ports.Parity) As System.IO.Ports.Parity

        Console.WriteLine("Available Parity options:")
        Dim parity As String
        For Each parity In System.Enum.GetNames(GetType(System.IO.Ports.Parity))
            Console.WriteLine("   {0}", parity)
        Next

        Console.Write("Parity({0}):", defaultPortParity.ToString)
        Dim parityString As String = Console.ReadLine()

        If parityString = "" Then
            parityString = defaultPortParity.ToString()
        End If

        ' Enum.Parse is case-sensitive and throws ArgumentException for unknown names.
        Return CType([Enum].Parse(GetType(System.IO.Ports.Parity), parityString), System.IO.Ports.Parity)

    End Function

    Public Function SetPortDataBits(ByVal defaultPortDataBits As Integer) As Integer

        Console.Write("Data Bits({0}): ", defaultPortDataBits)
        Dim dataBits As String = Console.ReadLine()

        If dataBits = "" Then
            dataBits = defaultPortDataBits.ToString()
        End If

        Return Integer.Parse(dataBits)
    End Function

    Public Function SetPortStopBits(ByVal defaultPortStopBits As System.IO.Ports.StopBits) As System.IO.Ports.StopBits

        Console.WriteLine("Available Stop Bits options:")
        Dim stopBit As String
        For Each stopBit In System.Enum.GetNames(GetType(System.IO.Ports.StopBits))
            Console.WriteLine("   {0}", stopBit)
        Next

        Console.Write("Stop Bits({0}):", defaultPortStopBits.ToString)
        Dim stopBitString As String = Console.ReadLine()

        If stopBitString = "" Then
            stopBitString = defaultPortStopBits.ToString()
        End If

        Return CType([Enum].Parse(GetType(System.IO.Ports.StopBits), stopBitString), System.IO.Ports.StopBits)

    End Function

    Public Function SetPortHandshake(ByVal defaultPortHandshake As System.IO.Ports.Handshake) As System.IO.Ports.Handshake

        Console.WriteLine("Available Handshake options:")
        Dim handShakeItem As String
        For Each handShakeItem In System.Enum.GetNames(GetType(System.IO.Ports.Handshake))
            Console.WriteLine("   {0}", handShakeItem)
        Next

        Console.Write("Handshake({0}):", defaultPortHandshake.ToString)
        Dim handShakeString As String = Console.ReadLine()

        If handShakeString = "" Then
            handShakeString = defaultPortHandshake.ToString()
        End If

        Return CType([Enum].Parse(GetType(System.IO.Ports.Handshake), handShakeString), System.IO.Ports.Handshake)

    End Function

    ' Open the comm port if possible
    Public Function MSCommOpen() As Boolean

        On Error GoTo MyCatch
        If port Is Nothing Then port = New SerialPort
        ' An open port is replaced by a new SerialPort, so no settings carry over from the old
        ' one.
        If port.IsOpen Then
            port.Close()
            port = New SerialPort
        End If
        port.PortName = gnPortName
        port.BaudRate = gnBaudRate
        port.Parity = Parity.None
        port.DataBits = 8
        port.StopBits = StopBits.One
        port.Handshake = Handshake.None
        ' ReadTimeout does not limit CommRx, which reads only while BytesToRead > 0; the 3-second
        ' loop governs instead.
        port.ReadTimeout = 1500
        port.WriteTimeout = 500

        port.Open()
        If port.IsOpen Then
            CommStatus = COMM_OK ' If there is no error right now, set COMM_OK
        Else
            CommStatus = COMM_NOPORT
        End If

' Both normal flow and errors arrive here; Err.Number tells them apart. On error CommStatus is
' left unchanged.
MyCatch:
        If Err.Number = 0 Then
            MSCommOpen = True
        Else
            MSCommOpen = False
        End If
    End Function

End Module
