''' <summary>
''' Validates and formats state registration numbers keyed by a two-letter state code. IsIeValida
''' cleans the number and state, checks nine-digit "BA" numbers with the check-digit routine in this
''' module, and sends every other case to ConsisteInscricaoEstadual. It then maps that result onto
''' RetIE. GetIEMask works separately: it picks a display mask from the state and the digit count.
''' The functions share no state and need no call order.
''' </summary>
Module modValidaIe

#Region "Pinvoke"
	' ConsisteInscricaoEstadual comes from the stand-in of DllInscE32 (stubs/DllInscE32.vb).
#End Region
	''' <summary>
	''' Members take implicit values 0 to 3, and IsIeValida reads the result of
	''' ConsisteInscricaoEstadual against them, so reordering members changes that mapping.
	''' </summary>
	Public Enum RetIE
		IEValida
		IEInvalida
		ParamInvalido
		RetDesconhecido
	End Enum

	Public Function IsIeValida(ByVal pInscricaoEstadual As String, ByVal pUF As String) As RetIE
		Dim Ret As RetIE
		Dim sIE As String
		Dim sUF As String

		sIE = GetNumericFromString(pInscricaoEstadual)
		sUF = UCase(pUF)

		' Only nine-digit "BA" numbers take the local route, and the raw argument goes in, where
		' IsIeValidaBahia applies GetNumericFromString again. Eight-digit "BA" numbers still go to
		' ConsisteInscricaoEstadual.
		If Len(sIE) = 9 And sUF = "BA" Then
			Ret = IsIeValidaBahia(pInscricaoEstadual, pUF)
			Return Ret
		End If

		Select Case ConsisteInscricaoEstadual(sIE, sUF)
			Case RetIE.IEValida : Ret = RetIE.IEValida
			Case RetIE.IEInvalida : Ret = RetIE.IEInvalida
			Case RetIE.ParamInvalido : Ret = RetIE.ParamInvalido
			' Any result other than the three known members becomes RetDesconhecido.
			Case Else : Ret = RetIE.RetDesconhecido
		End Select

		Return Ret
	End Function

	' esta rotina foi fornecida por terceiros
	' e alterada para que funcionasse corretamente
	Function IsIeValidaBahia(ByVal pInscricaoEstadual As String, _
						ByVal pUF As String) As RetIE

		Dim sNumFicticio As String
		Dim stNum As String
		Dim ind As Integer
		Dim wInt1 As Integer
		Dim nresto As Integer
		Dim NumBase, VerEst, Num As String


		Dim sIe As String = GetNumericFromString(pInscricaoEstadual)
		' The first seven digits are the base. Both check digits are recomputed from it, and the
		' rebuilt number must equal the whole cleaned input.
		stNum = Microsoft.VisualBasic.Left(sIe, 7)

		NumBase = ""
		VerEst = ""
		' The second digit picks the scheme: 0–5 or 8 uses modulus 10, and 6, 7 or 9 uses modulus
		' 11. Anything else leaves both check digits empty, so Num is only the base and a
		' nine-digit input fails.
		sNumFicticio = Mid(stNum, 2, 1)
		If Not (sNumFicticio <> "0" And sNumFicticio <> "1" And sNumFicticio <> "2" And _
		  sNumFicticio <> "3" And sNumFicticio <> "4" And sNumFicticio <> "5") Or sNumFicticio = "8" Then

			' For the first check digit, weights run 8 down to 2 over the seven base digits. For
			' example, base 1234567 sums to 112, remainder 2, so VerEst is 8. Convert.ToInt32
			' throws FormatException on a non-digit character.
			wInt1 = 0
			For ind = 1 To stNum.Length
				wInt1 = wInt1 + Convert.ToInt32(Mid(stNum, ind, 1)) * (8 - (ind - 1))
			Next ind
			nresto = wInt1 Mod 10
			If nresto = 0 Then
				VerEst = "0"
			Else
				VerEst = CStr(10 - nresto)
			End If

			' For the second check digit, weights run 9 down to 2 over the base plus VerEst. For
			' example, 12345678 sums to 156, remainder 6, so NumBase is 4.
			stNum = stNum & VerEst
			wInt1 = 0
			For ind = 1 To stNum.Length
				wInt1 = wInt1 + Convert.ToInt32(Mid(stNum, ind, 1)) * (9 - (ind - 1))
			Next ind
			nresto = wInt1 Mod 10
			If nresto = 0 Then
				NumBase = "0"
			Else
				NumBase = CStr(10 - nresto)
			End If

		ElseIf Not (sNumFicticio <> "6" And sNumFicticio <> "7") Or sNumFicticio = "9" Then

			wInt1 = 0
			For ind = 1 To stNum.Length
				wInt1 = wInt1 + Convert.ToInt32(Mid(stNum, ind, 1)) * (8 - (ind - 1))
			Next ind
			nresto = wInt1 Mod 11
			' Remainders 0 and 1 both give 0, so 11 minus the remainder never yields a
			' two-character digit.
			If nresto = 0 Or nresto = 1 Then
				VerEst = "0"
			Else
				VerEst = CStr(11 - nresto)
			End If

			stNum = stNum & VerEst
			wInt1 = 0
			For ind = 1 To stNum.Length
				wInt1 = wInt1 + Convert.ToInt32(Mid(stNum, ind, 1)) * (9 - (ind - 1))
			Next ind
			nresto = wInt1 Mod 11
			If nresto = 0 Or nresto = 1 Then
				NumBase = "0"
			Else
				NumBase = CStr(11 - nresto)
			End If

		End If

		' The digit computed second sits in position eight, ahead of the first one, so base
		' 1234567 rebuilds as 123456748.
		Num = Microsoft.VisualBasic.Left(sIe, 7) & NumBase & VerEst

		If sIe = Num Then
			Return RetIE.IEValida
		Else
			Return RetIE.IEInvalida
		End If

	End Function

	''' <summary>
	''' Returns an empty string when the state or the digit count has no entry. Each mask holds one
	''' # for every digit of the length it is chosen for. Trim on a Nothing pUF throws
	''' NullReferenceException.
	''' </summary>
	Function GetIEMask(ByVal pIE As String, ByVal pUF As String) As String
		Dim strMascara As String = ""
		pIE = GetNumericFromString(pIE)
		pUF = UCase(pUF.Trim)

		' For example, "BA" with 8 digits gives "##,###,###", while 9 digits gives "###,###,###".
		Select Case pUF
			Case "AC"
				Select Case pIE.Length
					Case 9 : strMascara = "##,##,####-#"
					Case 13 : strMascara = "##,###,###/###-##"
				End Select
			Case "AL"
				Select Case pIE.Length
					Case 9 : strMascara = "#########"
				End Select
			Case "AM"
				Select Case pIE.Length
					Case 9 : strMascara = "##,###,###-#"
				End Select
			Case "AP"
				Select Case pIE.Length
					Case 9 : strMascara = "#########"
				End Select
			Case "BA"
				Select Case pIE.Length
					Case 8 : strMascara = "##,###,###"
					Case 9 : strMascara = "###,###,###"
				End Select
			Case "CE"
				Select Case pIE.Length
					Case 9 : strMascara = "##,######-#"
				End Select
			Case "DF"
				Select Case pIE.Length
					Case 13 : strMascara = "###,#####,###-##"
				End Select
			Case "GO"
				Select Case pIE.Length
					Case 9 : strMascara = "##,###,###-#"
				End Select
			Case "PB"
				Select Case pIE.Length
					Case 9 : strMascara = "########-#"
				End Select
			Case "PE"
				Select Case pIE.Length
					Case 9 : strMascara = "#######-##"
					Case 14 : strMascara = "##,#,###,#######-#"
				End Select
			Case "MA"
				Select Case pIE.Length
					Case 9 : strMascara = "########-#"
				End Select
			Case "MG"
				Select Case pIE.Length
					Case 13 : strMascara = "###,###,###/####"
				End Select
			Case "PA"
				Select Case pIE.Length
					Case 9 : strMascara = "##-######-#"
				End Select
			Case "PR"
				Select Case pIE.Length
					Case 10 : strMascara = "########-##"
				End Select
			Case "RJ"
				Select Case pIE.Length
					Case 8 : strMascara = "##,###,##-#"
				End Select
			Case "RN"
				Select Case pIE.Length
					Case 9 : strMascara = "##,###,###-#"
				End Select
			Case "RO"
				Select Case pIE.Length
					Case 9 : strMascara = "###,#####-#"
				End Select
			Case "RR"
				Select Case pIE.Length
					Case 9 : strMascara = "########-#"
				End Select
			Case "RS"
				Select Case pIE.Length
					Case 10 : strMascara = "###/#######"
				End Select
			Case "SC"
				Select Case pIE.Length
					Case 9 : strMascara = "###,###,###"
				End Select
			Case "SP"
				Select Case pIE.Length
					Case 12 : strMascara = "###,###,###,###"
				End Select
			Case "TO"
				Select Case pIE.Length
					Case 11 : strMascara = "##,##,######-#"
					Case 9 : strMascara = "##,###,###-#"
				End Select
		End Select
		Return strMascara
	End Function

End Module
