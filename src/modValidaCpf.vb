''' <summary>
''' Checks a CPF by keeping only its digits and requiring exactly eleven of them, then recomputing
''' both check digits with descending weights modulo 11 and comparing them to the tenth and eleventh
''' digits.
''' </summary>
Friend Module modValidaCpf

    Public Function IsCpfValido(ByVal pCpf As String) As Boolean

        pCpf = modPrincipal.GetNumericFromString(pCpf)

        If pCpf.Length <> 11 Then
            Return False
        End If

        Dim mintSoma As Integer = 0
        Dim mintDigito As Integer
        Dim mintPeso As Integer = 1

        For mintPeso = 1 To 9
            mintSoma = mintSoma + Val(Mid(pCpf, mintPeso, 1)) * (11 - mintPeso)
        Next mintPeso

        ' The bracket is the sum modulo 11. A remainder of 0 or 1 gives 11 or 10, which map to 0,
        ' and a remainder of 8 gives 3.
        mintDigito = 11 - (mintSoma - (Int(mintSoma / 11) * 11))
        If (mintDigito = 10) Or (mintDigito = 11) Then
            mintDigito = 0
        End If
        If mintDigito <> Val(Mid(pCpf, 10, 1)) Then
            Return False
        End If

        mintSoma = 0
        For mintPeso = 1 To 10
            mintSoma = mintSoma + Val(Mid(pCpf, mintPeso, 1)) * (12 - mintPeso)
        Next mintPeso

        mintDigito = 11 - (mintSoma - (Int(mintSoma / 11) * 11))
        If (mintDigito = 10) Or (mintDigito = 11) Then
            mintDigito = 0
        End If
        If mintDigito <> Val(Mid(pCpf, 11, 1)) Then
            Return False
        End If

        Return True
    End Function

End Module
