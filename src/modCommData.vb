Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Friend Module modCommData
	
	''' <summary>
	''' Holds one sample. The arrays stay Nothing until New(count) runs; the VBFixedArray attribute
	''' alone does not allocate them.
	''' </summary>
	Public Structure typDataParam
        Dim TimeStamp As Double
		Dim AvgRate As Double
		Dim AvgThick As Double
        <VBFixedArray(5)> Dim ChRate() As Double
        <VBFixedArray(5)> Dim ChThick() As Double
        <VBFixedArray(5)> Dim ChFreq() As Double
		
		''' <summary>
		''' ReDim to count gives count + 1 zeroed slots, so New(5) yields indices 0 to 5.
		''' </summary>
		Public Sub New(ByVal count As Integer)
			ReDim ChRate(count)
			ReDim ChThick(count)
			ReDim ChFreq(count)
			
			Dim i As Integer
			For i = 0 To count - 1
                ChRate(i) = 0
                ChThick(i) = 0
                ChFreq(i) = 0
            Next i
		End Sub
	End Structure
	
	Public CommData As typDataParam = New typDataParam(5)
	
	''' <summary>
	''' Starts False and flips on every Fake160Data pass, so the simulated offset alternates between
	''' minus and plus.
	''' </summary>
	Private bFirst As Boolean ' first Data is plus
    Private nDeltaValue As Double
	
	''' <summary>
	''' Returns 0 on success and -1 on any failure, including COMM_BUSY, a short reply or a parse
	''' error.
	''' </summary>
	Public Function Read160Data() As Short
		
		' name:		Read160Data
		' abstract: Reads Process data from the SQM160 and
		'           tries to validate it.
		' arguments: none
		' returns:
		'           0 if read was successful
		'           non-zero on error
		'           :Error condition:
		'           1 if couldn't validate read
		' calls:	CommTxS, CommTxB
		
		Dim szData As String
        Dim szDataArray() As String
		Dim i As Short
        Dim nTries As Integer
		
		Try
			szData = Nothing
			
			If CommStatus <> COMM_BUSY Then
				Dim CommTxBMsg(0) As Byte
                CommTxBMsg(0) = Asc("W")
                ' Comparing a String to Nothing is also true for an empty string, so empty replies
                ' are retried too, up to three tries in all; then the read fails.
                szData = CommTxB(CommTxBMsg)
                ' If we get a null string, that means we didn't get a response.                
                ' Slow down a little and try again...
                nTries = 1
                While szData = Nothing And nTries < 3
                    System.Threading.Thread.Sleep(10)
                    szData = CommTxB(CommTxBMsg)
                    nTries += 1
                End While

				If Len(szData) > 5 Then
                    ' Drops the first four and last two characters. Fields are single-space
                    ' separated. Field 0 is skipped, and each channel takes three fields: rate,
                    ' thickness, frequency. Channel 1 uses fields 1 to 3.
                    szData = szData.Substring(4, szData.Length - 6)
                    szDataArray = szData.Split(" "c)
					' The monitor's numbers have a point for the decimal separator, whatever the
					' machine's number format.
					For i = 0 To NumChans - 1
						CommData.ChRate(i) = Double.Parse(szDataArray(3 * i + 1), CultureInfo.InvariantCulture)
                        ' FreqDisp2 picks the thickness scale. With 0 the value is divided by
                        ' 1000, so 1234 becomes 1.234. With 1 it is divided by 100. With 3 it is
                        ' multiplied by the active film's density and 10. Any other value keeps
                        ' the previous reading.
                        Select Case CommSys1.FreqDisp2
                            Case Is = 0
                                CommData.ChThick(i) = Double.Parse(szDataArray(3 * i + 2), CultureInfo.InvariantCulture) / 1000.0
                            Case Is = 1
                                CommData.ChThick(i) = Double.Parse(szDataArray(3 * i + 2), CultureInfo.InvariantCulture) / 100.0
                            Case Is = 3
                                CommData.ChThick(i) = modCommFilm.CommFilm(ActiveFilm).Density * Double.Parse(szDataArray(3 * i + 2), CultureInfo.InvariantCulture) * 10
                        End Select
                        CommData.ChFreq(i) = Double.Parse(szDataArray(3 * i + 3), CultureInfo.InvariantCulture)
                    Next i

					' parse the average rate and thickness
					CommTxBMsg(0) = Asc("M")
                    szData = CommTxB(CommTxBMsg)
                    nTries = 1
                    While szData = Nothing And nTries < 3
                        System.Threading.Thread.Sleep(10)
                        szData = CommTxB(CommTxBMsg)
                        nTries += 1
                    End While
                    If szData.Length > 5 Then
                        ' Drops three leading and two trailing characters; the rest is the number.
                        CommData.AvgRate = Double.Parse(szData.Substring(3, szData.Length - 5).Trim, CultureInfo.InvariantCulture)
                    End If

					CommTxBMsg(0) = Asc("O")
                    szData = CommTxB(CommTxBMsg)
                    nTries = 1
                    While szData = Nothing And nTries < 3
                        System.Threading.Thread.Sleep(10)
                        szData = CommTxB(CommTxBMsg)
                        nTries += 1
                    End While
                    If szData.Length > 5 Then
                        ' The average uses other factors than the channels: 0 as read, 1 times 10,
                        ' 3 density times 10000. With density 2 and a reply of 0.5, 3 gives 10000.
                        Select Case CommSys1.FreqDisp2
                            Case Is = 0
                                CommData.AvgThick = Double.Parse(szData.Substring(3, szData.Length - 5).Trim, CultureInfo.InvariantCulture)
                            Case Is = 1
                                CommData.AvgThick = Double.Parse(szData.Substring(3, szData.Length - 5).Trim, CultureInfo.InvariantCulture) * 10
                            Case Is = 3
                                CommData.AvgThick = modCommFilm.CommFilm(ActiveFilm).Density * Double.Parse(szData.Substring(3, szData.Length - 5).Trim, CultureInfo.InvariantCulture) * 10 * 1000
                        End Select
                    End If

					CommData.TimeStamp = (Now - frmMain.RunStartTime).TotalSeconds

                Else
					Read160Data = -1
				End If
			Else
				Read160Data = -1
			End If
		Catch excError As Exception
            Read160Data = -1
			Exit Function
		End Try
		
	End Function
	
	''' <summary>
	''' Reads each channel's frequency, rate and thickness and shifts them by 3, with the sign
	''' alternating each pass. Channels are numbered from 1 in commands and from 0 in the arrays.
	''' </summary>
	Public Function Fake160Data() As Short
		Dim CommTxBMsg(0) As Byte
		Dim i As Short
        Dim v As Double
		
        nDeltaValue = 3
		
		If CommStatus <> COMM_BUSY Then
			For i = 1 To NumChans
                v = Val(CommTxS("P" & i))
				
                ' A stored value already carries the previous pass's shift of 3, so a steady
                ' device frequency still differs and is rewritten.
                If CommData.ChFreq(i - 1) <> v Then
                    If bFirst Then
                        CommData.ChFreq(i - 1) = v + nDeltaValue
                        CommData.ChRate(i - 1) = modCommFilm.toDouble(CommTxS("L" & i)) + nDeltaValue
                        CommData.ChThick(i - 1) = modCommFilm.toDouble(CommTxS("N" & i)) + nDeltaValue
                    Else
                        CommData.ChFreq(i - 1) = v - nDeltaValue
                        CommData.ChRate(i - 1) = toDouble(CommTxS("L" & i)) - nDeltaValue
                        CommData.ChThick(i - 1) = toDouble(CommTxS("N" & i)) - nDeltaValue
                    End If
				End If
			Next i
			
            If bFirst Then
                CommTxBMsg(0) = Asc("M")
                CommData.AvgRate = toDouble(CommTxB(CommTxBMsg)) + nDeltaValue


                CommTxBMsg(0) = Asc("O")
                CommData.AvgThick = toDouble(CommTxB(CommTxBMsg)) + nDeltaValue

                CommData.TimeStamp = (Now - frmMain.RunStartTime).TotalSeconds

            Else
                CommTxBMsg(0) = Asc("M")
                CommData.AvgRate = toDouble(CommTxB(CommTxBMsg)) - nDeltaValue


                CommTxBMsg(0) = Asc("O")
                CommData.AvgThick = toDouble(CommTxB(CommTxBMsg)) - nDeltaValue

                CommData.TimeStamp = (Now - frmMain.RunStartTime).TotalSeconds
            End If

            ' Invert bFirst with each pass.
            bFirst = Not bFirst
        Else
            ' Success returns 0, since the function value defaults to 0.
            Fake160Data = -1
            MsgBox("Get Data Error")
		End If
		
	End Function
End Module
