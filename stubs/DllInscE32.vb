' Stand-in for the native DllInscE32.dll (ConsisteInscricaoEstadual, the check of a state
' registration number). It checks only what it can without the states' check-digit rules, which
' the native DLL holds and which are not rebuilt here: 2 for an unknown UF or an empty number,
' 1 for a number that is not all digits, 0 otherwise.
Public Module DllInscE32

    Private ReadOnly strUFs As String() = {"AC", "AL", "AM", "AP", "BA", "CE", "DF", "ES", "GO", "MA", "MG", "MS", "MT", "PA",
                                           "PB", "PE", "PI", "PR", "RJ", "RN", "RO", "RR", "RS", "SC", "SE", "SP", "TO"}

    Public Function ConsisteInscricaoEstadual(sIE As String, sUF As String) As Integer
        If String.IsNullOrEmpty(sIE) OrElse Array.IndexOf(strUFs, UCase(Trim(sUF))) < 0 Then Return 2
        If sIE Like "*[!0-9]*" Then Return 1
        Return 0
    End Function

End Module
