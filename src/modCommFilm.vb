Option Strict Off
Option Explicit On
Module modCommFilm
	
	Public mnActiveFilm As Short
	''' <summary>
	''' The attribute does not pad or cut on assignment; Set160Film takes exactly eight characters
	''' itself.
	''' </summary>
	<VBFixedString(8)> Private FilmName As String
	''' <summary>
	''' Indices 0 to 99, so 100 films.
	''' </summary>
	Public CommFilm(99) As FilmType
	
	''' <summary>
	''' The setter sends "D" with the number. mnActiveFilm changes only when status is not COMM_BUSY,
	''' and the reply is not checked.
	''' </summary>
	Public Property ActiveFilm() As Short
		Get
			ActiveFilm = mnActiveFilm
		End Get
		Set(ByVal Value As Short)
			If CommStatus <> COMM_BUSY Then
				CommTxS("D" & Value)
				mnActiveFilm = Value
			End If
		End Set
	End Property
	
	''' <summary>
	''' Returns -1 on COMM_BUSY or on a reply of 13 characters or fewer, 0 otherwise.
	''' </summary>
	Public Function Get160Film(ByVal nSQMFilm As Short, ByVal nCommFilm As Short) As Short
		
		' name: Get160Film
		' abstract: Reads filmname from SQM160 and fills in
		'           the CommFilm
		' arguments: ByVal nSQMFilm As short
		'            ByVal nCommFilm As short
		' returns: 0 if read was successful
		'          non-zero if we had a problem
		' calls: commtxs, tofloat
		' called by: opensettings, nextfilm
		Dim szData As String
        Dim szPhrase As String
        Dim szDataArray() As String
		
		If CommStatus <> COMM_BUSY Then
			' The film number is offset by Asc("0"), so film 3 is sent as 51, the code of "3".
			Dim CommTxBMsg() As Byte = modComm.makeMsgCAS("A", nSQMFilm + Asc("0"), "?")
			szData = CommTxB(CommTxBMsg)
			If Len(szData) > 13 Then
				' Fill in a CommFilm Type from this message.
				
				With CommFilm(nCommFilm)
					' Characters 3 to 10 hold the name; values start at 11, and the last two
					' characters are dropped.
					.FilmName = Left(szData.Substring(3, szData.Length - 5), 8)
					szPhrase = szData.Substring(11, szData.Length - 13).Trim.Replace("  ", " ")
                    szDataArray = szPhrase.Split(" "c)
					
					' Needs seven fields in this order; fewer raises an exception that nothing
					' here catches.
					.FilmNum = nSQMFilm
					.Density = toDouble(szDataArray(0))
					.Tooling = toDouble(szDataArray(1))
					.ZFactor = toDouble(szDataArray(2))
					.Thick = toDouble(szDataArray(3))
					.ThickSP = toDouble(szDataArray(4))
                    .TimeSP = toDouble(szDataArray(5))
					.SensAvg = CShort(toDouble(szDataArray(6)))
				End With
			Else
				Get160Film = -1
				MsgBox("Get Film Error: " & szData)
			End If
		Else
			Get160Film = -1
		End If
		
	End Function
	
	''' <summary>
	''' Parsing stops at the first character that is not a digit or point, so " -12.5e3" gives -12.5
	''' and "abc" gives 0.
	''' </summary>
	Public Function toDouble(ByVal arg As String) As Double
		
		'  abstract:  Casts argument string to a number.  Anything other
		'            than [.0-9-] is an exponent so the algorithm
		'            parses three parts:  Whole, decimal point, fraction
		'  arguments: arg$ To be cast As Long
		'  returns: The converted number
		'  calls:
		'  called by: Film160, FilmFromComm, ParseCommand
		'
		
        Dim tempstr As String = "" ' builds the string
		Dim i As Short ' counter
		
		i = 1
		While i <= Len(arg) And Mid(arg, i, 1) = " "
			' skip over white space
			i = i + 1
		End While
		
		If Mid(arg, i, 1) = "-" Then
			tempstr = "-"
			i = i + 1
		End If
		
		While (i <= Len(arg)) And (Mid(arg, i, 1) = "." Or ("0" <= Mid(arg, i, 1) And Mid(arg, i, 1) <= "9"))
			tempstr = tempstr & Mid(arg, i, 1)
			i = i + 1
		End While
		
		' Attach a 0 to empty string so client gets a number
		If tempstr = "" Then
			tempstr = "0"
		End If
        ' The text has a point for the decimal separator, whatever the machine's number format;
        ' only an empty result was replaced by "0".
        toDouble = Double.Parse(tempstr, CultureInfo.InvariantCulture)
	End Function
	
	Public Function Set160Film(ByRef nFilm As Short) As Short
		
		' name: Film160
		' abstract: Sends film definition to the SQM160
		' arguments: ByVal nFilm As short
		' returns: 0 if send was successful
		'          non-zero if we had a problem
		' calls: sprintf, CommTxS
		Dim i As Short
		Dim szDataString As String
        Dim csPrePad() As Char

		With CommFilm(nFilm)
			' Substring(0, 8) throws when the name is shorter than eight characters, so names must
			' hold at least eight.
			csPrePad = UCase(.FilmName).Substring(0, 8).ToCharArray
			' Convert spaces to underscores
			For i = 0 To csPrePad.Length - 1
				If csPrePad(i) = " " Then
					csPrePad(i) = "_"
                End If
			Next i
			FilmName = csPrePad

			' Now create message with film info
			szDataString = FilmName & " "
			' Numbers go with a point for the decimal separator, as the monitor reads them. Density
			' 2.7 is sent as 2.70.
			szDataString = szDataString & String.Format(CultureInfo.InvariantCulture, "{0:F2}", .Density) & " "
			szDataString = szDataString & String.Format(CultureInfo.InvariantCulture, "{0:F0}", .Tooling) & " "
			szDataString = szDataString & String.Format(CultureInfo.InvariantCulture, "{0:F2}", .ZFactor) & " "
			szDataString = szDataString & String.Format(CultureInfo.InvariantCulture, "{0:F3}", .Thick) & " "
            szDataString = szDataString & String.Format(CultureInfo.InvariantCulture, "{0:F3}", .ThickSP) & " "
			szDataString = szDataString & .TimeSP.ToString(CultureInfo.InvariantCulture) & " "
			szDataString = szDataString & CStr(.SensAvg)

		End With

        Dim CommTxBMsg() As Byte = modComm.makeMsgCAS("A", nFilm + Asc("0"), szDataString)
        CommTxB(CommTxBMsg)

        ' Returns CommStatus when it is non-zero; the reply itself is not inspected.
        If CommStatus <> COMM_OK Then
            Set160Film = CommStatus
        End If
		
	End Function
	
End Module
