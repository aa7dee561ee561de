' Stand-in for the SQM-160 deposition monitor, for running and testing SQM160Comm where no monitor
' can be had. It listens on 127.0.0.1 at the port it is given (default 2101), serves connections one
' beside another, and answers the framed protocol that src/modComm.vb speaks from the state that
' Monitor keeps. Start: dotnet run --project stubs/SQM160Sim -- [port]
Imports System.Net
Imports System.Net.Sockets

Module Program

    Private ReadOnly monitor As New Monitor

    Sub Main(ByVal args() As String)
        Dim port As Integer = If(args.Length > 0, Integer.Parse(args(0)), 2101)
        Dim listener As New TcpListener(IPAddress.Loopback, port)
        listener.Start()
        Console.WriteLine("SQM-160 stand-in listening on 127.0.0.1:" & port)
        Do
            Dim client As TcpClient = listener.AcceptTcpClient()
            Dim t As New Threading.Thread(Sub() Serve(client))
            t.IsBackground = True
            t.Start()
        Loop
    End Sub

    ''' <summary>
    ''' Reads frames ("!", length char = payload bytes + 34, payload, two check chars) and writes a
    ''' reply frame for each one whose check chars are right. A reply is sent at the pace of a
    ''' 115200-baud line, as the monitor's serial link would carry it.
    ''' </summary>
    Private Sub Serve(ByVal client As TcpClient)
        Using client
            Dim stream As NetworkStream = client.GetStream()
            Try
                Do
                    Dim b As Integer = stream.ReadByte()
                    If b < 0 Then Exit Do
                    If b <> 33 Then Continue Do
                    Dim lengthChar As Integer = stream.ReadByte()
                    If lengthChar < 34 Then Exit Do
                    Dim frame(lengthChar - 34 + 3) As Byte
                    frame(0) = 33
                    frame(1) = CByte(lengthChar)
                    For i As Integer = 2 To frame.Length - 1
                        Dim c As Integer = stream.ReadByte()
                        If c < 0 Then Exit Do
                        frame(i) = CByte(c)
                    Next
                    Dim check() As Byte = Protocol.CheckChars(frame, 1, frame.Length - 3)
                    If check(0) <> frame(frame.Length - 2) Or check(1) <> frame(frame.Length - 1) Then Continue Do
                    Dim command As String = Text.Encoding.Latin1.GetString(frame, 2, frame.Length - 4)
                    Dim reply() As Byte = Protocol.Frame(monitor.Answer(command))
                    Threading.Thread.Sleep(CInt(Math.Ceiling((frame.Length + reply.Length) * 10 * 1000.0 / 115200)))
                    stream.Write(reply, 0, reply.Length)
                Loop
            Catch ex As IO.IOException
                ' the program closed the link
            End Try
        End Using
    End Sub
End Module
