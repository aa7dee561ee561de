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
	''' 0.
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
		
		If CommStatus <> 9 Then
            CommTxMsg = modComm.makeMsgCS("B", "?")
            szData = CommTxB(CommTxMsg)
            ' Collapses double spaces so Split gives one entry per field.
            szData = szData.Replace("  ", " ")

			If CommStatus = 0 Then
				' An empty reply leaves CommSys1 unchanged and does not count as a failure.
				If szData <> "" Then
                    ' Drops three leading and two trailing characters and needs eleven fields:
                    ' five settings, then six tooling values.
                    szDataArray = szData.Substring(3, szData.Length - 5).Trim.Split(" "c)
					With CommSys1
                        ' Fields convert to Double implicitly; a non-numeric field throws.
                        .TimeBase = szDataArray(0)
                        .SimMode = szDataArray(1)
                        .FreqDisp2 = szDataArray(2)
                        .RateRes = szDataArray(3)
                        .RateFilt = szDataArray(4)

                        .XTool(0) = szDataArray(5)
                        .XTool(1) = szDataArray(6)
                        .XTool(2) = szDataArray(7)
                        .XTool(3) = szDataArray(8)
                        .XTool(4) = szDataArray(9)
                        .XTool(5) = szDataArray(10)
					End With
				End If
			Else
				Get160System = -1
			End If
		Else
			Get160System = -1
		End If
		
		' Read second part of system config
		
		If CommStatus = 0 Then
            CommTxMsg = modComm.makeMsgCS("C", "?")
            szData = CommTxB(CommTxMsg)
            szData = szData.Replace("  ", " ")

			If CommStatus = 0 Then
                ' This part has no empty check; a reply shorter than five characters makes
                ' Substring throw, and nothing here catches it.
                szDataArray = szData.Substring(3, szData.Length - 5).Trim.Split(" "c)
				With CommSys2
                    .FMin = szDataArray(0)
                    .FMax = szDataArray(1)
					.RMin = szDataArray(2)
                    .RMax = szDataArray(3)
                    .TMin = szDataArray(4)
                    .TMax = szDataArray(5)
                    .EtchMode = szDataArray(6)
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
		
		Dim szData As String
        Dim szComm As String
		
		' Values are joined with a trailing space and converted to text under the current culture.
		szComm = CommSys1.TimeBase & " "
		szComm = szComm & CommSys1.SimMode & " "
		szComm = szComm & CommSys1.FreqDisp2 & " "
		szComm = szComm & CommSys1.RateRes & " "
		szComm = szComm & CommSys1.RateFilt & " "
        szComm = szComm & CommSys1.XTool(0) & " "
        szComm = szComm & CommSys1.XTool(1) & " "
        szComm = szComm & CommSys1.XTool(2) & " "
        szComm = szComm & CommSys1.XTool(3) & " "
        szComm = szComm & CommSys1.XTool(4) & " "
        szComm = szComm & CommSys1.XTool(5) & " "

        Dim CommTxMsg() As Byte = modComm.makeMsgCS("B", szComm)
        szData = CommTxB(CommTxMsg)

        If CommStatus <> 0 Then
            Set160System = CommStatus
            Exit Function
        End If
		
		szComm = CommSys2.FMin & " "
		szComm = szComm & CommSys2.FMax & " "
        szComm = szComm & CommSys2.RMin & " "
        szComm = szComm & CommSys2.RMax & " "
		szComm = szComm & CommSys2.TMin & " "
		szComm = szComm & CommSys2.TMax & " "
		szComm = szComm & CommSys2.EtchMode & " "
		
        CommTxMsg = modComm.makeMsgCS("C", szComm)
        szData = CommTxB(CommTxMsg)

        If CommStatus <> 0 Then
            Set160System = CommStatus
            Exit Function
        End If
	End Function
End Module
