' Framing of the SQM-160 stand-in: the check chars and the reply frame, as src/modComm.vb builds and
' checks them.
Module Protocol

    ''' <summary>
    ''' The two check chars over bytes first to last: a 14-bit CRC (start 3FFF, polynomial 2001),
    ''' each 7-bit half offset by 34.
    ''' </summary>
    Public Function CheckChars(ByVal data() As Byte, ByVal first As Integer, ByVal last As Integer) As Byte()
        Dim crc As Integer = &H3FFF
        For i As Integer = first To last
            crc = crc Xor data(i)
            For bit As Integer = 1 To 8
                Dim lsb As Integer = crc And 1
                crc >>= 1
                If lsb = 1 Then crc = crc Xor &H2001
            Next
        Next
        crc = crc And &H3FFF
        Return {CByte((crc And &H7F) + 34), CByte(((crc >> 7) And &H7F) + 34)}
    End Function

    ''' <summary>
    ''' A reply frame: "!", length char = payload bytes + 35, the payload (reply code and data) and
    ''' the check chars over the length char and payload.
    ''' </summary>
    Public Function Frame(ByVal payload As String) As Byte()
        Dim bytes(payload.Length + 3) As Byte
        bytes(0) = 33
        bytes(1) = CByte(payload.Length + 35)
        Text.Encoding.Latin1.GetBytes(payload, 0, payload.Length, bytes, 2)
        Dim check() As Byte = CheckChars(bytes, 1, bytes.Length - 3)
        bytes(bytes.Length - 2) = check(0)
        bytes(bytes.Length - 1) = check(1)
        Return bytes
    End Function
End Module
