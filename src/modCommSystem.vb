Option Strict Off
Option Explicit On
Module modCommSystem
	
	
	Public Structure typSys1
		Dim TimeBase As Double
		Dim SimMode As Double
		Dim FreqDisp As Double
        Dim FreqDisp2 As Double
		Dim RateRes As Double
		Dim RateFilt As Double
        <VBFixedArray(5)> Dim XTool() As Double
		
		''' <summary>
		''' ReDim to count gives count + 1 slots. Get160System writes XTool(5), so count must be at
		''' least 5.
		''' </summary>
		Public Sub New(ByVal count As Integer)
			ReDim XTool(count)
		End Sub
	End Structure
	
	Public Structure typSys2
		Dim FMin As Double
		Dim FMax As Double
		Dim RMin As Double
		Dim RMax As Double
		Dim TMin As Double
		Dim TMax As Double
		Dim EtchMode As Double
	End Structure
	
	
	Public CommSys1 As typSys1 = New typSys1(5)
	Public CommSys2 As typSys2
	
	''' <summary>
	''' Returns -1 if either part fails; the second part ("C") is requested only while CommStatus is
	''' COMM_OK.
	''' </summary>
	Public Function Get160System() As Short
		' name:		Get160System
		' abstract:	Gets configuration parameters from the SQM160.
		'           The system configuration is read on each call to
		'           this function so that the freqDisp state can be
		'           accurately determined.
		' arguments: none
		' returns:
		'           0 if read was successful
		'           non--zero on error
		'           :Error condition:
		'           1 if couldn't read/parse string successfully
		' calls:	CommTxB , ToFloat

        Dim szData As String
        Dim szDataArray() As String
        Dim CommTxMsg() As Byte
		
		If CommStatus <> COMM_BUSY Then
            CommTxMsg = modComm.makeMsgCS("B", "?")
            szData = CommTxB(CommTxMsg)
            ' Collapses double spaces so Split gives one entry per field.
            szData = szData.Replace("  ", " ")

			If CommStatus = COMM_OK Then
				' An empty reply leaves CommSys1 unchanged and does not count as a failure.
				If szData <> "" Then
                    ' Drops three leading and two trailing characters and needs eleven fields:
                    ' five settings, then six tooling values.
                    szDataArray = szData.Substring(3, szData.Length - 5).Trim.Split(" "c)
					With CommSys1
                        ' Fields are read with a point for the decimal separator, as the monitor
                        ' sends them; a non-numeric field throws.
                        .TimeBase = Double.Parse(szDataArray(0), CultureInfo.InvariantCulture)
                        .SimMode = Double.Parse(szDataArray(1), CultureInfo.InvariantCulture)
                        .FreqDisp2 = Double.Parse(szDataArray(2), CultureInfo.InvariantCulture)
                        .RateRes = Double.Parse(szDataArray(3), CultureInfo.InvariantCulture)
                        .RateFilt = Double.Parse(szDataArray(4), CultureInfo.InvariantCulture)

                        .XTool(0) = Double.Parse(szDataArray(5), CultureInfo.InvariantCulture)
                        .XTool(1) = Double.Parse(szDataArray(6), CultureInfo.InvariantCulture)
                        .XTool(2) = Double.Parse(szDataArray(7), CultureInfo.InvariantCulture)
                        .XTool(3) = Double.Parse(szDataArray(8), CultureInfo.InvariantCulture)
                        .XTool(4) = Double.Parse(szDataArray(9), CultureInfo.InvariantCulture)
                        .XTool(5) = Double.Parse(szDataArray(10), CultureInfo.InvariantCulture)
					End With
				End If
			Else
				Get160System = -1
			End If
		Else
			Get160System = -1
		End If
		
		' Read second part of system config
		
		If CommStatus = COMM_OK Then
            CommTxMsg = modComm.makeMsgCS("C", "?")
            szData = CommTxB(CommTxMsg)
            szData = szData.Replace("  ", " ")

			' A reply of five characters or fewer holds no data, and the read fails.
			If CommStatus = COMM_OK And Len(szData) > 5 Then
                szDataArray = szData.Substring(3, szData.Length - 5).Trim.Split(" "c)
				With CommSys2
                    .FMin = Double.Parse(szDataArray(0), CultureInfo.InvariantCulture)
                    .FMax = Double.Parse(szDataArray(1), CultureInfo.InvariantCulture)
					.RMin = Double.Parse(szDataArray(2), CultureInfo.InvariantCulture)
                    .RMax = Double.Parse(szDataArray(3), CultureInfo.InvariantCulture)
                    .TMin = Double.Parse(szDataArray(4), CultureInfo.InvariantCulture)
                    .TMax = Double.Parse(szDataArray(5), CultureInfo.InvariantCulture)
                    .EtchMode = Double.Parse(szDataArray(6), CultureInfo.InvariantCulture)
				End With
			Else
				Get160System = -1
			End If
		Else
			Get160System = -1
		End If
		
	End Function
	
	''' <summary>
	''' Sends two messages, "B" then "C". If "B" leaves a non-zero status, "C" is not sent and that
	''' status is returned.
	''' </summary>
	Public Function Set160System() As Short
		' name:		Set160System
		' abstract:	Sets configuration parameters on the SQM160.
		'           Entries are sent to the SQM160 one at a time.
		' arguments: none
		' returns:
		'           0 if write was successful
		'           non--zero on error
		' calls:	CommTxS, Format$
		
        Dim szComm As String
		
		' Values are joined with a trailing space, in text with a point for the decimal separator as
		' the monitor reads it.
		szComm = CommSys1.TimeBase.ToString(CultureInfo.InvariantCulture) & " "
		szComm = szComm & CommSys1.SimMode.ToString(CultureInfo.InvariantCulture) & " "
		szComm = szComm & CommSys1.FreqDisp2.ToString(CultureInfo.InvariantCulture) & " "
		szComm = szComm & CommSys1.RateRes.ToString(CultureInfo.InvariantCulture) & " "
		szComm = szComm & CommSys1.RateFilt.ToString(CultureInfo.InvariantCulture) & " "
        szComm = szComm & CommSys1.XTool(0).ToString(CultureInfo.InvariantCulture) & " "
        szComm = szComm & CommSys1.XTool(1).ToString(CultureInfo.InvariantCulture) & " "
        szComm = szComm & CommSys1.XTool(2).ToString(CultureInfo.InvariantCulture) & " "
        szComm = szComm & CommSys1.XTool(3).ToString(CultureInfo.InvariantCulture) & " "
        szComm = szComm & CommSys1.XTool(4).ToString(CultureInfo.InvariantCulture) & " "
        szComm = szComm & CommSys1.XTool(5).ToString(CultureInfo.InvariantCulture) & " "

        Dim CommTxMsg() As Byte = modComm.makeMsgCS("B", szComm)
        CommTxB(CommTxMsg)

        If CommStatus <> COMM_OK Then
            Set160System = CommStatus
            Exit Function
        End If
		
		szComm = CommSys2.FMin.ToString(CultureInfo.InvariantCulture) & " "
		szComm = szComm & CommSys2.FMax.ToString(CultureInfo.InvariantCulture) & " "
        szComm = szComm & CommSys2.RMin.ToString(CultureInfo.InvariantCulture) & " "
        szComm = szComm & CommSys2.RMax.ToString(CultureInfo.InvariantCulture) & " "
		szComm = szComm & CommSys2.TMin.ToString(CultureInfo.InvariantCulture) & " "
		szComm = szComm & CommSys2.TMax.ToString(CultureInfo.InvariantCulture) & " "
		szComm = szComm & CommSys2.EtchMode.ToString(CultureInfo.InvariantCulture) & " "
		
        CommTxMsg = modComm.makeMsgCS("C", szComm)
        CommTxB(CommTxMsg)

        If CommStatus <> COMM_OK Then
            Set160System = CommStatus
            Exit Function
        End If
	End Function
End Module
