Module modUSB

    ''' <summary>
    ''' Declared without a type, so it is an Object. Every function here overwrites it, so it only
    ''' holds the status of the most recent library call.
    ''' </summary>
    Private mlStatus
    Private msTransmit As String
    Private msRecieve As String

    ''' <summary>
    ''' Reads ask for IOBufSize - 4 bytes, leaving headroom in the 257-byte buffers.
    ''' </summary>
    Private Const IOBufSize As Short = 256
    'The device string type paramater for the SI_GetProductString() function
    Private Const SI_RETURN_SERIAL_NUMBER As Short = 0
    Private Const SI_RETURN_DESCRIPTION As Short = 1
    Private Const SI_RETURN_VID As Short = &H2
    Private Const SI_RETURN_PID As Short = &H4
    '// Defines the return values of the library functions.
    Private Const SI_SUCCESS As Short = 0
    Private Const SI_INVALID_HANDLE As Short = 1
    Private Const SI_READ_ERROR As Short = 2
    Private Const SI_RX_QUEUE_NOT_READY As Short = 3 '// Data in the queue is not a full message.
    Private Const SI_WRITE_ERROR As Short = 4
    Private Const SI_RESET_ERROR As Short = 5
    Private Const SI_INVALID_PARAMETER As Short = 6
    Private Const SI_INVALID_REQUEST_LENGTH As Short = 7
    Private Const SI_DEVICE_IO_FAILED As Short = 8
    Private Const SI_INVALID_BAUDRATE As Short = 9
    Private Const SI_FUNCTION_NOT_SUPPORTED As Short = 10
    Private Const SI_GLOBAL_DATA_ERROR As Short = 11
    Private Const SI_SYSTEM_ERROR_CODE As Short = 12
    Private Const SI_READ_TIMED_OUT As Short = 13
    Private Const SI_WRITE_TIMED_OUT As Short = 14
    Private Const SI_IO_PENDING As Short = 15
    Private Const SI_DEVICE_NOT_FOUND As Short = 255 '// Device could not be found.

    'The Queue status type parameter for the SI_CheckRXQueue() function
    Private Const SI_QUEUE_NO_OVERRUN As Short = 0
    Private Const SI_QUEUE_OVERRUN As Short = 1
    Private Const SI_QUEUE_READY As Short = 2

    'Si USB returns a null terminated string for the "String Request"
    'functions.  The following defines the maximum length string with null character
    Private Const SI_MAX_DEVICE_STRLEN As Short = 256

    Private Const SI_MAX_READ_SIZE As Short = 64 '// Max read without SI_RX_QUEUE_NOT_READY
    Private Const SI_MAX_WRITE_SIZE As Short = 64

    Private Const MAX_PACKET_SIZE As Short = 64
    Private Const MAX_WRITE_PKTS As Short = 8

    Private Const FT_READ_MSG As Short = 0
    Private Const FT_WRITE_MSG As Short = 1
    Private Const FT_READ_ACK As Short = 2
    Private Const FT_MSG_SIZE As Short = 3

    '//Defining the export functions in the DLL
    '*******************************************************************************************************
    'Public Declarations of Silicon Labs USB API functions
    '*******************************************************************************************************
    '// Returns the number of devices connected to the host.
    Private Declare Function SI64_GetNumDevices Lib "SiUSBXp64.dll" Alias "SI_GetNumDevices" (ByRef lpwdNumDevices As Integer) As Short
    'Returns a null-terminated ASCII string containing the device's Serial String, product String, or Vendor ID.
    '[in] dwDeviceNum - The number of the device to be opened. This value ranges from 0 to (GetNumDevices()-1) and is same as the DEF_VAL parameter.
    '                  In the new naming convention of the API's, all the functions are device specific after the device is opened.
    '[out] lpvDeviceString - Pointer to the null terminated string. NULL on PRODUCT_STRING request returns the description string.
    '[in] dwFlags - Defines the string type desired.

    Private Declare Function SI64_GetProductString Lib "SiUSBXp64.dll" Alias "SI_GetProductString" (ByVal dwDeviceNum As Integer, ByRef lpvDeviceString As Byte, ByVal dwFlags As Integer) As Short

    'Returns a null-terminated ASCII string containing the chip subtype part number
    '[in] cyHandle - Handle of the device.
    '[out] lpPartNum - Pointer to a string.
    Private Declare Function SI64_GetPartNumber Lib "SiUSBXp64.dll" Alias "SI_GetPartNumber" (ByVal cyHandle As Long, ByRef lpPartNum As Byte) As Short


    ' Sets the timeouts for the specified Si USB device.
    '[in] dwReadTimeout - This value specifies the milliseconds between bytes to be received before returning a timeout error
    '[in] dwWriteTimeout - Specifies the timeout between bytes to be sent before returning a timeout error.

    Private Declare Function SI64_SetTimeouts Lib "SiUSBXp64.dll" Alias "SI_SetTimeouts" (ByVal dwReadTimeout As Integer, ByVal dwWriteTimeout As Integer) As Short

    'Retrieves the current timeouts for the target Si USB device.

    Private Declare Function SI64_GetTimeouts Lib "SiUSBXp64.dll" Alias "SI_GetTimeouts" (ByRef lpdwReadTimeout As Integer, ByRef lpdwWriteTimeout As Integer) As Short

    '//Public Declarations of Silicon Labs USB API functions

    '// Open the specified Si USB device.
    ' The 64-bit library's device handle is pointer-sized, so it is held in a Long here and by the
    ' callers.

    Private Declare Function SI64_Open Lib "SiUSBXp64.dll" Alias "SI_Open" (ByVal dwDevice As Integer, ByRef cyHandle As Long) As Short

    '// Close the specified Si USB device.

    Private Declare Function SI64_Close Lib "SiUSBXp64.dll" Alias "SI_Close" (ByVal cyHandle As Long) As Short

    '// Sets the Baud Rate (300, 1200, 2400, ... 128000).
    Private Declare Function SI64_SetBaudRate Lib "SiUSBXp64.dll" Alias "SI_SetBaudRate" (ByVal cyHandle As Long, ByVal dwBaudRate As Integer) As Short

    '// Sets the Line Control for the serial port
    Private Declare Function SI64_SetLineControl Lib "SiUSBXp64.dll" Alias "SI_SetLineControl" (ByVal cyHandle As Long, ByVal wLineControl As Short) As Short

    '// Set the flow control for the serial port.
    Private Declare Function SI64_SetFlowControl Lib "SiUSBXp64.dll" Alias "SI_SetFlowControl" (ByVal cyHandle As Long, ByVal lCTSMask As Byte, ByVal lRTSMask As Byte, ByVal lDTRMask As Byte, ByVal lDSRMask As Byte, ByVal lDCDMask As Byte, ByVal lXonXoff As Byte) As Short

    '// Retrieves the modem control status of the device.
    Private Declare Function SI64_GetModemStatus Lib "SiUSBXp64.dll" Alias "SI_GetModemStatus" (ByVal cyHandle As Long, ByRef lpModemStatus As Byte) As Short
    '// Reads data from the Si device.
    Private Declare Function SI64_Read Lib "SiUSBXp64.dll" Alias "SI_Read" (ByVal cyHandle As Long, ByRef lpBuffer As Byte, ByVal dwBytesToRead As Integer, ByRef lpdwBytesReturned As Integer, ByVal lpOverlapped As Integer) As Short

    ''' <summary>
    ''' Public, so callers can reach the 64-bit export directly without the bitness check in
    ''' SI_Write.
    ''' </summary>
    Public Declare Function SI64_Write Lib "SiUSBXp64.dll" Alias "SI_Write" (ByVal cyHandle As Long, ByRef lpBuffer As Byte, ByVal dwBytesToWrite As Integer, ByRef lpdwBytesWritten As Integer, ByVal lpOverlapped As Integer) As Short

    '// Flushes the Device TX and/or RX buffer(s)
    Private Declare Function SI64_FlushBuffers Lib "SiUSBXp64.dll" Alias "SI_FlushBuffers" (ByVal cyHandle As Long, ByRef lpFlushTx As Byte, ByRef lpFlushRx As Byte) As Short

    '// Determines the number of bytes in the receive queue.
    Private Declare Function SI64_CheckRXQueue Lib "SiUSBXp64.dll" Alias "SI_CheckRXQueue" (ByVal cyHandle As Long, ByRef lpdwNumBytesInQueue As Integer, ByRef lpdwQueueStatus As Integer) As Short

    '// Returns the number of devices connected to the host.
    Private Declare Function SI32_GetNumDevices Lib "SiUSBXp32.dll" Alias "SI_GetNumDevices" (ByRef lpwdNumDevices As Integer) As Short
    'Returns a null-terminated ASCII string containing the device's Serial String, product String, or Vendor ID.
    '[in] dwDeviceNum - The number of the device to be opened. This value ranges from 0 to (GetNumDevices()-1) and is same as the DEF_VAL parameter.
    '                  In the new naming convention of the API's, all the functions are device specific after the device is opened.
    '[out] lpvDeviceString - Pointer to the null terminated string. NULL on PRODUCT_STRING request returns the description string.
    '[in] dwFlags - Defines the string type desired.

    Private Declare Function SI32_GetProductString Lib "SiUSBXp32.dll" Alias "SI_GetProductString" (ByVal dwDeviceNum As Integer, ByRef lpvDeviceString As Byte, ByVal dwFlags As Integer) As Short

    'Returns a null-terminated ASCII string containing the chip subtype part number
    '[in] cyHandle - Handle of the device.
    '[out] lpPartNum - Pointer to a string.
    Private Declare Function SI32_GetPartNumber Lib "SiUSBXp32.dll" Alias "SI_GetPartNumber" (ByVal cyHandle As Integer, ByRef lpPartNum As Byte) As Short


    ' Sets the timeouts for the specified Si USB device.
    '[in] dwReadTimeout - This value specifies the milliseconds between bytes to be received before returning a timeout error
    '[in] dwWriteTimeout - Specifies the timeout between bytes to be sent before returning a timeout error.

    Private Declare Function SI32_SetTimeouts Lib "SiUSBXp32.dll" Alias "SI_SetTimeouts" (ByVal dwReadTimeout As Integer, ByVal dwWriteTimeout As Integer) As Short

    'Retrieves the current timeouts for the target Si USB device.

    Private Declare Function SI32_GetTimeouts Lib "SiUSBXp32.dll" Alias "SI_GetTimeouts" (ByRef lpdwReadTimeout As Integer, ByRef lpdwWriteTimeout As Integer) As Short

    '//Public Declarations of Silicon Labs USB API functions

    '// Open the specified Si USB device.

    Private Declare Function SI32_Open Lib "SiUSBXp32.dll" Alias "SI_Open" (ByVal dwDevice As Integer, ByRef cyHandle As Integer) As Short

    '// Close the specified Si USB device.

    Private Declare Function SI32_Close Lib "SiUSBXp32.dll" Alias "SI_Close" (ByVal cyHandle As Integer) As Short

    '// Sets the Baud Rate (300, 1200, 2400, ... 128000).
    Private Declare Function SI32_SetBaudRate Lib "SiUSBXp32.dll" Alias "SI_SetBaudRate" (ByVal cyHandle As Integer, ByVal dwBaudRate As Integer) As Short

    '// Sets the Line Control for the serial port
    Private Declare Function SI32_SetLineControl Lib "SiUSBXp32.dll" Alias "SI_SetLineControl" (ByVal cyHandle As Integer, ByVal wLineControl As Short) As Short

    '// Set the flow control for the serial port.
    Private Declare Function SI32_SetFlowControl Lib "SiUSBXp32.dll" Alias "SI_SetFlowControl" (ByVal cyHandle As Integer, ByVal lCTSMask As Byte, ByVal lRTSMask As Byte, ByVal lDTRMask As Byte, ByVal lDSRMask As Byte, ByVal lDCDMask As Byte, ByVal lXonXoff As Byte) As Short

    '// Retrieves the modem control status of the device.
    Private Declare Function SI32_GetModemStatus Lib "SiUSBXp32.dll" Alias "SI_GetModemStatus" (ByVal cyHandle As Integer, ByRef lpModemStatus As Byte) As Short
    '// Reads data from the Si device.
    Private Declare Function SI32_Read Lib "SiUSBXp32.dll" Alias "SI_Read" (ByVal cyHandle As Integer, ByRef lpBuffer As Byte, ByVal dwBytesToRead As Integer, ByRef lpdwBytesReturned As Integer, ByVal lpOverlapped As Integer) As Short

    ''' <summary>
    ''' Public, like SI64_Write; calling it directly from a 64-bit process would try to load the
    ''' 32-bit DLL.
    ''' </summary>
    Public Declare Function SI32_Write Lib "SiUSBXp32.dll" Alias "SI_Write" (ByVal cyHandle As Integer, ByRef lpBuffer As Byte, ByVal dwBytesToWrite As Integer, ByRef lpdwBytesWritten As Integer, ByVal lpOverlapped As Integer) As Short

    '// Flushes the Device TX and/or RX buffer(s)
    Private Declare Function SI32_FlushBuffers Lib "SiUSBXp32.dll" Alias "SI_FlushBuffers" (ByVal cyHandle As Integer, ByRef lpFlushTx As Byte, ByRef lpFlushRx As Byte) As Short

    '// Determines the number of bytes in the receive queue.
    Private Declare Function SI32_CheckRXQueue Lib "SiUSBXp32.dll" Alias "SI_CheckRXQueue" (ByVal cyHandle As Integer, ByRef lpdwNumBytesInQueue As Integer, ByRef lpdwQueueStatus As Integer) As Short

    '*******************************************************************************************************
    'Public Functions of USB API functions to handle both x64 and x32
    '*******************************************************************************************************
    Public Function SI_GetNumDevices(ByRef lpwdNumDevices As Integer) As Short
        ' Every wrapper checks bitness on each call. A process can only load the DLL of its own
        ' bitness, and each Declare binds its DLL on first call, so only the matching DLL has to
        ' be present.
        If System.Environment.Is64BitProcess Then
            SI_GetNumDevices = SI64_GetNumDevices(lpwdNumDevices)
        Else
            SI_GetNumDevices = SI32_GetNumDevices(lpwdNumDevices)
        End If
    End Function
    Public Function SI_GetProductString(ByVal dwDeviceNum As Integer, ByRef lpvDeviceString As Byte, ByVal dwFlags As Integer) As Short
        If System.Environment.Is64BitProcess Then
            SI_GetProductString = SI64_GetProductString(dwDeviceNum, lpvDeviceString, dwFlags)
        Else
            SI_GetProductString = SI32_GetProductString(dwDeviceNum, lpvDeviceString, dwFlags)
        End If
    End Function
    Public Function SI_GetPartNumber(ByVal cyHandle As Long, ByRef lpPartNum As Byte) As Short
        If System.Environment.Is64BitProcess Then
            SI_GetPartNumber = SI64_GetPartNumber(cyHandle, lpPartNum)
        Else
            SI_GetPartNumber = SI32_GetPartNumber(cyHandle, lpPartNum)
        End If
    End Function
    Public Function SI_SetTimeouts(ByVal dwReadTimeout As Integer, ByVal dwWriteTimeout As Integer) As Short
        If System.Environment.Is64BitProcess Then
            SI_SetTimeouts = SI64_SetTimeouts(dwReadTimeout, dwWriteTimeout)
        Else
            SI_SetTimeouts = SI32_SetTimeouts(dwReadTimeout, dwWriteTimeout)
        End If
    End Function
    Public Function SI_GetTimeouts(ByRef lpdwReadTimeout As Integer, ByRef lpdwWriteTimeout As Integer) As Short
        If System.Environment.Is64BitProcess Then
            SI_GetTimeouts = SI64_GetTimeouts(lpdwReadTimeout, lpdwWriteTimeout)
        Else
            SI_GetTimeouts = SI32_GetTimeouts(lpdwReadTimeout, lpdwWriteTimeout)
        End If
    End Function
    Public Function SI_Open(ByVal dwDevice As Integer, ByRef cyHandle As Long) As Short
        If System.Environment.Is64BitProcess Then
            SI_Open = SI64_Open(dwDevice, cyHandle)
        Else
            SI_Open = SI32_Open(dwDevice, cyHandle)
        End If
    End Function
    Public Function SI_Close(ByVal cyHandle As Long) As Short
        If System.Environment.Is64BitProcess Then
            SI_Close = SI64_Close(cyHandle)
        Else
            SI_Close = SI32_Close(cyHandle)
        End If
    End Function
    Public Function SI_SetBaudRate(ByVal cyHandle As Long, ByVal dwBaudRate As Integer) As Short
        If System.Environment.Is64BitProcess Then
            SI_SetBaudRate = SI64_SetBaudRate(cyHandle, dwBaudRate)
        Else
            SI_SetBaudRate = SI32_SetBaudRate(cyHandle, dwBaudRate)
        End If
    End Function
    Public Function SI_SetLineControl(ByVal cyHandle As Long, ByVal wLineControl As Short) As Short
        If System.Environment.Is64BitProcess Then
            SI_SetLineControl = SI64_SetLineControl(cyHandle, wLineControl)
        Else
            SI_SetLineControl = SI32_SetLineControl(cyHandle, wLineControl)
        End If
    End Function
    Public Function SI_SetFlowControl(ByVal cyHandle As Long, ByVal lCTSMask As Byte, ByVal lRTSMask As Byte, ByVal lDTRMask As Byte, ByVal lDSRMask As Byte, ByVal lDCDMask As Byte, ByVal lXonXoff As Byte) As Short
        If System.Environment.Is64BitProcess Then
            SI_SetFlowControl = SI64_SetFlowControl(cyHandle, lCTSMask, lRTSMask, lDTRMask, lDSRMask, lDCDMask, lXonXoff)
        Else
            SI_SetFlowControl = SI32_SetFlowControl(cyHandle, lCTSMask, lRTSMask, lDTRMask, lDSRMask, lDCDMask, lXonXoff)
        End If
    End Function
    Public Function SI_GetModemStatus(ByVal cyHandle As Long, ByRef lpModemStatus As Byte) As Short
        If System.Environment.Is64BitProcess Then
            SI_GetModemStatus = SI64_GetModemStatus(cyHandle, lpModemStatus)
        Else
            SI_GetModemStatus = SI32_GetModemStatus(cyHandle, lpModemStatus)
        End If
    End Function
    Public Function SI_Read(ByVal cyHandle As Long, ByRef lpBuffer As Byte, ByVal dwBytesToRead As Integer, ByRef lpdwBytesReturned As Integer, ByVal lpOverlapped As Integer) As Short
        If System.Environment.Is64BitProcess Then
            SI_Read = SI64_Read(cyHandle, lpBuffer, dwBytesToRead, lpdwBytesReturned, lpOverlapped)
        Else
            SI_Read = SI32_Read(cyHandle, lpBuffer, dwBytesToRead, lpdwBytesReturned, lpOverlapped)
        End If
    End Function
    Public Function SI_Write(ByVal cyHandle As Long, ByRef lpBuffer As Byte, ByVal dwBytesToWrite As Integer, ByRef lpdwBytesWritten As Integer, ByVal lpOverlapped As Integer) As Short
        If System.Environment.Is64BitProcess Then
            SI_Write = SI64_Write(cyHandle, lpBuffer, dwBytesToWrite, lpdwBytesWritten, lpOverlapped)
        Else
            SI_Write = SI32_Write(cyHandle, lpBuffer, dwBytesToWrite, lpdwBytesWritten, lpOverlapped)
        End If
    End Function
    Public Function SI_FlushBuffers(ByVal cyHandle As Long, ByRef lpFlushTx As Byte, ByRef lpFlushRx As Byte) As Short
        If System.Environment.Is64BitProcess Then
            SI_FlushBuffers = SI64_FlushBuffers(cyHandle, lpFlushTx, lpFlushRx)
        Else
            SI_FlushBuffers = SI32_FlushBuffers(cyHandle, lpFlushTx, lpFlushRx)
        End If
    End Function
    Public Function SI_CheckRXQueue(ByVal cyHandle As Long, ByRef lpdwNumBytesInQueue As Integer, ByRef lpdwQueueStatus As Integer) As Short
        If System.Environment.Is64BitProcess Then
            SI_CheckRXQueue = SI64_CheckRXQueue(cyHandle, lpdwNumBytesInQueue, lpdwQueueStatus)
        Else
            SI_CheckRXQueue = SI32_CheckRXQueue(cyHandle, lpdwNumBytesInQueue, lpdwQueueStatus)
        End If
    End Function

    Public Function GetNumUSBDevices() As Integer
        Dim iNumDevices As Integer
        Try
            ' Only the count reaches the caller. The status stays in mlStatus, so a library error
            ' is only visible there.
            mlStatus = SI_GetNumDevices(iNumDevices)
        Catch ex As Exception
            ' This is reached if the library cannot be loaded or called. iNumDevices is then still
            ' 0.
            MsgBox(ex.ToString)
        End Try
        ' This returns 0 both when no device is attached and when the call failed.
        GetNumUSBDevices = iNumDevices
    End Function
    Function GetUSBDeviceSN(ByVal DevNum As Integer) As String
        ' 257 bytes, 0 to SI_MAX_DEVICE_STRLEN, room for the library's null-terminated string.
        ' Passing byArray(0) ByRef hands over the address of the buffer start.
        Dim byArray(SI_MAX_DEVICE_STRLEN) As Byte

        ' The status is kept in mlStatus but not returned. On failure the buffer stays zeroed and
        ' the result is an empty string.
        mlStatus = SI_GetProductString(DevNum, byArray(0), SI_RETURN_SERIAL_NUMBER)
        GetUSBDeviceSN = Array2String(byArray)
    End Function

    Function GetUSBDevicePID(ByVal DevNum As Integer) As String
        ' Same 257-byte buffer as GetUSBDeviceSN.
        Dim byArray(SI_MAX_DEVICE_STRLEN) As Byte

        ' As with the serial number, a failed call gives an empty string, and its status is only
        ' kept in mlStatus.
        mlStatus = SI_GetProductString(DevNum, byArray(0), SI_RETURN_PID)
        GetUSBDevicePID = Array2String(byArray)
    End Function


    Function USBOpen(ByVal DevNum As Integer, ByRef USBHandle As Long) As Integer
        ' Open USB Port and Set Baud Rate.
        USBHandle = 1

        mlStatus = SI_Open(DevNum, USBHandle)
        ' The baud rate is set only after a successful open. The returned status is from whichever
        ' of the two calls ran last.
        If (mlStatus = SI_SUCCESS) Then
            ' And set the baud rate.
            mlStatus = SI_SetBaudRate(USBHandle, 115200)
        End If

        ' Non-zero means either the open or the baud rate call failed. After a failed baud rate
        ' call the device is still open, and USBHandle is valid for USBClose.
        USBOpen = mlStatus
    End Function

    Function USBClose(ByRef USBHandle As Long) As Integer

        USBClose = SI_Close(USBHandle)
    End Function

    Function USBRx(ByVal USBHandle As Long, ByRef sString As String) As Integer
        Dim dwNumBytesToRead As Integer
        Dim iCounter As Short, dwNumBytesRead As Integer
        Dim lpOverlapped As Integer
        ' The buffer is new on every call, so bytes past the read count are always zero.
        Dim byArray(SI_MAX_DEVICE_STRLEN) As Byte
        Dim sBuffer As String

        ' Read up to max BufSize. If there are no characters READY then
        ' status returned is SI_SUCCESS and dwNumBytesRead returned is 0.
        sBuffer = ""
        ' SI_SUCCESS is 0, so this sets the count of bytes read to zero before the call.
        dwNumBytesRead = SI_SUCCESS
        ' 256 - 4 = 252 bytes requested, which fits in the 257-byte byArray.
        dwNumBytesToRead = IOBufSize - 4

        mlStatus = SI_Read(USBHandle, byArray(0), dwNumBytesToRead, dwNumBytesRead, lpOverlapped)

        ' This scans the whole 257-byte buffer, indexes 0 to 255, not just the bytes read. Zero
        ' bytes are skipped, so NULs in the data are dropped. Unread slots of the fresh buffer are
        ' zero and add nothing.
        For iCounter = 0 To UBound(byArray) - 1
            If byArray(iCounter) > 0 Then
                sBuffer = sBuffer & Chr(byArray(iCounter))
            End If
        Next iCounter
        sString = sBuffer

        USBRx = mlStatus

    End Function

    Function USBRxByte(ByVal USBHandle As Long, ByRef ByData() As Byte) As Integer

        Dim iCounter As Short
        Dim dwNumBytesRead, dwNumBytesToRead As Integer
        Dim lpOverlapped As Integer
        Dim byArray(SI_MAX_DEVICE_STRLEN) As Byte

        On Error GoTo ErrorHandler

        ' Read up to max BufSize. If there are no characters READY then
        ' status returned is SI_SUCCESS and dwNumBytesRead returned is 0.
        ' so as of now is just 4 byte string but later .. change take care.

        dwNumBytesToRead = IOBufSize - 4

        mlStatus = SI_Read(USBHandle, byArray(0), dwNumBytesToRead, dwNumBytesRead, lpOverlapped)

        ' ByData must already hold at least dwNumBytesRead elements, up to 252. A smaller array
        ' raises an error and jumps to ErrorHandler.
        For iCounter = 0 To dwNumBytesRead - 1
            ' And copy the reply.
            ByData(iCounter) = byArray(iCounter)
        Next iCounter

' Normal completion falls through this label too. An error in the copy loop lands here and returns
' the SI_Read status; ByData keeps whatever was copied before the error.
ErrorHandler:
        USBRxByte = mlStatus

    End Function

    Function USBTx(ByVal USBHandle As Long, ByVal sString As String) As Integer
        Dim dwNumBytesToWrite As Integer, dwNumBytesWritten As Integer
        Dim iCounter As Short
        Dim lpOverlapped As Integer
        Dim byArray(SI_MAX_DEVICE_STRLEN) As Byte
        Dim sBuffer As String

        sBuffer = sString

        'Length of string to transmit
        dwNumBytesToWrite = Len(sBuffer)

        ' First flush the device's buffers.
        mlStatus = SI_FlushBuffers(USBHandle, 1, 1)

        ' And if all ok, send the string.
        If (mlStatus = SI_SUCCESS) Then
            ' An empty string only flushes and returns SI_SUCCESS. There is no error handler here,
            ' so a string over 257 characters raises an index error to the caller.
            If Len(sBuffer) > 0 Then
                For iCounter = 1 To Len(sBuffer)
                    ' Asc maps each character through the current ANSI code page. ASCII text gives
                    ' one byte per character, matching dwNumBytesToWrite = Len.
                    byArray(iCounter - 1) = Asc(Mid(sBuffer, iCounter, 1))
                Next iCounter
                mlStatus = SI_Write(USBHandle, byArray(0), dwNumBytesToWrite, dwNumBytesWritten, lpOverlapped)
            End If
        Else
            ' As in USBTxByte, any flush failure becomes SI_DEVICE_NOT_FOUND (255) and the real
            ' code is lost.
            mlStatus = SI_DEVICE_NOT_FOUND
        End If

        USBTx = mlStatus
    End Function


    Public Function USBTxByte(ByVal USBHandle As Long, ByRef byByte() As Byte) As Integer
        Dim dwNumBytesToWrite As Integer, dwNumBytesWritten As Integer
        Dim iCount As Short
        Dim lpOverlapped As Integer
        Dim byArray(SI_MAX_DEVICE_STRLEN) As Byte

        'Length of string to TX
        dwNumBytesToWrite = UBound(byByte) + 1

        ' This is set after the length is taken, so a byByte of Nothing raises to the caller
        ' instead of reaching ErrorHandler.
        On Error GoTo ErrorHandler

        ' First flush the device's buffers.
        mlStatus = SI_FlushBuffers(USBHandle, 1, 1)

        If (mlStatus = SI_SUCCESS) Then
            ' An empty array, with UBound -1 and a count of 0, only flushes and returns
            ' SI_SUCCESS.
            If (dwNumBytesToWrite > 0) Then
                For iCount = 0 To dwNumBytesToWrite - 1
                    byArray(iCount) = byByte(iCount)
                Next iCount

                ' Write the data.
                mlStatus = SI_Write(USBHandle, byArray(0), dwNumBytesToWrite, dwNumBytesWritten, lpOverlapped)
            End If
        Else
            ' A failed flush is reported as SI_DEVICE_NOT_FOUND (255) whatever the real code was,
            ' so callers cannot tell flush errors apart.
            mlStatus = SI_DEVICE_NOT_FOUND
        End If

' Normal completion also falls into this label. If byByte holds more than 257 bytes, the copy
' overruns byArray and jumps here with mlStatus still holding the flush result, SI_SUCCESS,
' although nothing was written.
ErrorHandler:
        USBTxByte = mlStatus
    End Function

    Private Function Array2String(ByRef byArray() As Byte) As String
        Dim iCount As Short
        Dim sBuffer As String

        sBuffer = ""
        ' iCount starts at 0. This stops at the first zero byte or after 255 bytes, so the result
        ' is at most 255 characters although the buffer holds 257. Bytes 65, 66, 0 give "AB".
        While (iCount < 255) And (byArray(iCount) > 0)
            sBuffer = sBuffer & Chr(byArray(iCount))
            iCount = iCount + 1
        End While
        Array2String = sBuffer
    End Function

End Module
