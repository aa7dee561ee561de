Option Strict Off
Option Explicit On
Module modCommOperate
	
    Public Function SendDefaults() As Short
        
        ' name: SendDefaults
        ' abstract: Sends default settings to the SQM160
        ' arguments: none
        ' returns: 0 if send was successful
        '          non-zero if we had a problem
        ' calls: CommTxS


        ' The reply is ignored and only CommStatus decides the result; ZeroReadings and ZeroTime
        ' work the same way.
        Dim CommTxBMsg() As Byte = modComm.makeMsgC("Z")
        CommTxB(CommTxBMsg)

        If CommStatus <> COMM_OK Then
            SendDefaults = CommStatus
        End If

    End Function
	
    Public Function ZeroReadings() As Short
        
        ' name: ZeroReadings
        ' abstract: Send Zero command to SQM160
        ' arguments: none
        ' returns: 0 if send was successful
        '          non-zero if we had a problem
        ' calls: CommTxS
        
        Dim CommTxBMsg() As Byte = modComm.makeMsgC("S")
        CommTxB(CommTxBMsg)
        
        If CommStatus <> COMM_OK Then
            ZeroReadings = CommStatus
        End If
        
    End Function
	
    Public Function ZeroTime() As Short
        
        ' name: ZeroTime
        ' abstract: Zeros the time on the SQM160
        ' arguments: none
        ' returns: 0 if send was successful
        '          non-zero if we had a problem
        ' calls: CommTxS
        Dim CommTxBMsg() As Byte = modComm.makeMsgC("T")
        CommTxB(CommTxBMsg)
        If CommStatus <> COMM_OK Then
            ZeroTime = CommStatus
        End If
        
    End Function
	
 	''' <summary>
 	''' Get returns the digit in the fourth character of the reply, read with Val. It returns -999
 	''' when status is COMM_BUSY or the reply is five characters or shorter.
 	''' </summary>
 	Public Property Shutter() As Short
		Get
			
			' name: shutter
			' abstract: Get or Set status of the shutter
			' arguments: none if getting status
			'            ShutterStatus if setting status
			' returns: If getting or setting shutter was successful
			'          0 if successful getting or setting status
			'          non-zero if we had a problem
			' calls: CommTxS, Val
            
            Dim szData As String
            Dim CommTxBMsg() As Byte = modComm.makeMsgCS("U", "?")
            szData = CommTxB(CommTxBMsg)
            ' AndAlso skips the length test when status is COMM_BUSY.
            If CommStatus <> COMM_BUSY AndAlso szData.Length > 5 Then
                Shutter = Val(szData.Substring(3, 1))
            Else
                Shutter = -999
            End If

			
		End Get
		Set(ByVal Value As Short)
            ' The setter sends the value as text with no status check and discards the reply.
            Dim CommTxBMsg() As Byte = modComm.makeMsgCS("U", CStr(Value))
            CommTxB(CommTxBMsg)
		End Set
	End Property
End Module
