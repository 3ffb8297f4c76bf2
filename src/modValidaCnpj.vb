''' <summary>
''' Validates a CNPJ: the input is reduced with GetNumericFromString, must then be exactly fourteen
''' characters, and both check digits are recomputed with mod-11 weighted sums and compared to its
''' last two.
''' </summary>
Friend Module modValidaCnpj

    Public Function IsCnpjValido(ByVal pCnpj As String) As Boolean
        Dim lngDigitos As Long = 0
        Dim intFirstDigit As Integer = 0
        Dim intSecondDigit As Integer = 0
        Dim intAppropriateWeight As Integer = 0

        ' Setting False first makes every Exit Function report invalid.
        IsCnpjValido = False

        pCnpj = GetNumericFromString(pCnpj)

        If pCnpj.Length <> 14 Then
            Exit Function
        End If

        ' Pass 5 weighs the first 12 digits by 5,4,3,2,9..2 and pass 6 weighs the first 13 by
        ' 6..2,9..2, giving the two check digits.
        For intCnt As Integer = 5 To 6
            lngDigitos = 0
            intAppropriateWeight = intCnt

            ' The pass runs intCnt+7 times, so 12 positions then 13; the second sum uses the typed
            ' first check digit, not the computed one.
            For intRuns As Integer = 1 To intCnt + 7

                lngDigitos = lngDigitos + _
                Val(Mid$(pCnpj, intRuns, 1)) * intAppropriateWeight

                ' Weight wraps from 2 back to 9.
                intAppropriateWeight = IIf(intAppropriateWeight > 2, _
                                            intAppropriateWeight - 1, 9)

            Next intRuns

            lngDigitos = lngDigitos Mod 11

            If intCnt = 5 Then
                ' Remainder 0 or 1 gives 0, otherwise 11 minus it, so remainder 7 gives 4.
                intFirstDigit = IIf(lngDigitos > 1, 11 - lngDigitos, 0)
            End If

            If intCnt = 6 Then
                intSecondDigit = IIf(lngDigitos > 1, 11 - lngDigitos, 0)
            End If

        Next intCnt

        ' Each computed digit is 0 to 9, so concatenating gives exactly two characters to match.
        If (CStr(intFirstDigit) & CStr(intSecondDigit)) = (Right(pCnpj, 2)) Then
            IsCnpjValido = True
        Else
            Exit Function
        End If

    End Function
End Module
