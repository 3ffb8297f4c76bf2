''' <summary>
''' Formats, length-checks and edits Brazilian state registration numbers (Inscrição Estadual) by UF
''' code, using one hard-coded table of UF rules repeated across four routines. FormatIE reduces the
''' input with GetNumericFromString and passes it through a throwaway MaskedTextBox whose mask
''' depends on the UF and the digit count. ValidaTamanhoIE accepts exactly the digit counts that
''' FormatIE has masks for. GotFocus and LostFocus are meant to be paired on one TextBoxEx: GotFocus
''' reduces the value and limits MaxLength to the largest digit count, then LostFocus raises
''' MaxLength to the longest masked length and reformats through FormatIE. A change to any UF's
''' lengths or mask must be repeated in all four tables, or validation, editing limit and display
''' will disagree.
''' </summary>
Module modInscricaoEstadual

    ''' <summary>Formata uma Inscrição Estadual de acordo com a UF informada.
    ''' </summary>
    ''' <param name="pInscricaoEstadual">Inscrição Estadual.</param>
    ''' <param name="pUF">Unidade Federativa da inscrição Estadual.</param>
    ''' <returns>Inscrição Estadual formatada.</returns>
    ''' <remarks>Caso a UF não seja encontrada a Inscrição Estadual é retornada sem formatação.
    ''' </remarks>
    Public Function FormatIE(ByVal pInscricaoEstadual As String, ByVal pUF As String) As String

        ' The control is used only as a formatting engine: with a mask set, assigning Text and
        ' reading it back inserts the mask's separators. If no case below assigns a mask, the box
        ' keeps its default mask and the text comes back unformatted.
        Dim lMaskedTextBoxInscricaoEstadual As New MaskedTextBox 'Caixa de texto com máscara.

        ' The input is replaced by GetNumericFromString's result before the length tests. Lengths
        ' below therefore count that result, not the typed text, and an unmatched UF or length
        ' returns this reduced value rather than the caller's original string.
        pInscricaoEstadual = GetNumericFromString(pInscricaoEstadual)

        ' Each UF picks a mask only when the digit count matches one of its accepted lengths, so a
        ' wrong length leaves the value unformatted rather than partly masked. In these masks "#"
        ' takes one digit, "," is the culture's thousands separator and "/" its date separator,
        ' while "-" is a literal.
        Select Case pUF

            Case "AC"

                ' Example: "1234567890123" becomes "12.345.678/901-23" under a culture whose group
                ' separator is "." and date separator is "/".
                If (pInscricaoEstadual.Length = 13) Then lMaskedTextBoxInscricaoEstadual.Mask = "##,###,###/###-##"

            Case "AL"

                ' Nine "#" and no separators, so AL values come back as the same nine digits; PI
                ' and DF behave the same way with 9 and 13 digits.
                If (pInscricaoEstadual.Length = 9) Then lMaskedTextBoxInscricaoEstadual.Mask = "#########"


            Case "AM"

                If (pInscricaoEstadual.Length = 9) Then lMaskedTextBoxInscricaoEstadual.Mask = "##,###,###-#"

            Case "AP"

                If (pInscricaoEstadual.Length = 9) Then lMaskedTextBoxInscricaoEstadual.Mask = "##,######-#"

            Case "BA"

                ' BA is one of five UFs, with PE, RN, RO and TO, that accept two lengths. The
                ' nested Select picks the mask by count, and any other count sets no mask.
                Select Case pInscricaoEstadual.Length
                    Case 8
                        lMaskedTextBoxInscricaoEstadual.Mask = "##,###,###"
                    Case 9
                        lMaskedTextBoxInscricaoEstadual.Mask = "###,###,###"
                End Select

            Case "CE"

                If (Len(pInscricaoEstadual) = 9) Then lMaskedTextBoxInscricaoEstadual.Mask = "##,######-#"

            Case "DF"

                If (Len(pInscricaoEstadual) = 13) Then lMaskedTextBoxInscricaoEstadual.Mask = "#############"

            Case "ES"

                If (pInscricaoEstadual.Length = 9) Then lMaskedTextBoxInscricaoEstadual.Mask = "###,###,##-#"

            Case "GO"

                If (pInscricaoEstadual.Length = 9) Then lMaskedTextBoxInscricaoEstadual.Mask = "##,###,###-#"

            Case "MA"

                If (pInscricaoEstadual.Length = 9) Then lMaskedTextBoxInscricaoEstadual.Mask = "##,######-#"


            Case "MG"

                ' MG puts the group separator after nine digits: "1234567890123" becomes
                ' "123456789.01-23" where that separator is ".".
                If (Len(pInscricaoEstadual) = 13) Then lMaskedTextBoxInscricaoEstadual.Mask = "#########,##-##"


            Case "MS"

                If (pInscricaoEstadual.Length = 9) Then lMaskedTextBoxInscricaoEstadual.Mask = "##,###,###-#"

            Case "MT"

                If (pInscricaoEstadual.Length = 9) Then lMaskedTextBoxInscricaoEstadual.Mask = "##,###,###-#"


            Case "PA"

                If (pInscricaoEstadual.Length = 9) Then lMaskedTextBoxInscricaoEstadual.Mask = "##,###,###-#"

            Case "PB"

                If (pInscricaoEstadual.Length = 9) Then lMaskedTextBoxInscricaoEstadual.Mask = "##,###,###-#"


            Case "PE"

                Select Case (Len(pInscricaoEstadual))
                    Case 9
                        lMaskedTextBoxInscricaoEstadual.Mask = "#######-##"
                    Case 14
                        ' Fourteen digits split 2-1-3-7-1, so "12345678901234" becomes
                        ' "12.3.456.7890123-4" with "." as group separator.
                        lMaskedTextBoxInscricaoEstadual.Mask = "##,#,###,#######-#"
                End Select

            Case "PI"

                If (pInscricaoEstadual.Length = 9) Then lMaskedTextBoxInscricaoEstadual.Mask = "#########"


            Case "PR"

                ' PR's last two digits sit after the literal "-": "1234567890" becomes
                ' "12345678-90".
                If (pInscricaoEstadual.Length = 10) Then lMaskedTextBoxInscricaoEstadual.Mask = "########-##"


            Case "RJ"

                If (pInscricaoEstadual.Length = 8) Then lMaskedTextBoxInscricaoEstadual.Mask = "##,###,###"


            Case "RN"

                Select Case (pInscricaoEstadual.Length)
                    Case 9
                        lMaskedTextBoxInscricaoEstadual.Mask = "##,###,###-#"
                    Case 10
                        lMaskedTextBoxInscricaoEstadual.Mask = "##,#,###,###-#"
                End Select

            Case "RO"

                Select Case (Len(pInscricaoEstadual))

                    Case 9
                        lMaskedTextBoxInscricaoEstadual.Mask = "###,#####-#"
                    Case 14
                        ' The 14-digit RO mask has no separator except the final "-":
                        ' "12345678901234" becomes "1234567890123-4".
                        lMaskedTextBoxInscricaoEstadual.Mask = "#############-#"
                End Select

            Case "RR"

                If (pInscricaoEstadual.Length = 9) Then lMaskedTextBoxInscricaoEstadual.Mask = "########-#"


            Case "RS"

                ' "/" here is the culture date separator, not a literal, so "1234567890" shows as
                ' "123/4567890" only where that separator is "/".
                If (pInscricaoEstadual.Length = 10) Then lMaskedTextBoxInscricaoEstadual.Mask = "###/#######"


            Case "SC"

                If (pInscricaoEstadual.Length = 9) Then lMaskedTextBoxInscricaoEstadual.Mask = "###,###,###"


            Case "SE"

                If (pInscricaoEstadual.Length = 9) Then lMaskedTextBoxInscricaoEstadual.Mask = "##,###,###-#"


            Case "SP"

                If (pInscricaoEstadual.Length = 12) Then lMaskedTextBoxInscricaoEstadual.Mask = "###,###,###,###"


            Case "TO"

                Select Case (Len(pInscricaoEstadual))
                    Case 9
                        lMaskedTextBoxInscricaoEstadual.Mask = "##,###,###-#"
                    Case 11
                        lMaskedTextBoxInscricaoEstadual.Mask = "##,##,###,###-#"
                End Select

        End Select

        ' The mask must already be set here. The digit count was checked to equal the number of
        ' "#" slots, so every digit is placed and none is left over.
        lMaskedTextBoxInscricaoEstadual.Text = pInscricaoEstadual

        ' Text is read back in the control's default format, which includes literals and
        ' separators. The result is therefore the display form, e.g. "12.345.678-9" for a
        ' nine-digit AM value with "." as group separator.
        Return lMaskedTextBoxInscricaoEstadual.Text

    End Function

    ''' <summary>Verifica o tamanho da Inscrição Estadual de acordo com a UF informada.
    ''' </summary>
    ''' <param name="pInscricaoEstadual">Inscrição Estadual.</param>
    ''' <param name="pUF">Unidade Federativa da inscrição Estadual.</param>
    ''' <returns>Se a Inscrição Estadual é válida.</returns>
    ''' <remarks>Caso a UF não seja encontrada a Inscrição Estadual é considerada válida.
    ''' </remarks>
    Public Function ValidaTamanhoIE(ByVal pInscricaoEstadual As String, ByVal pUF As String, ByRef mensagem As String) As Boolean

        ' This uses the same reduction as FormatIE, so a value that passes here has one of the
        ' lengths FormatIE masks for its UF.
        pInscricaoEstadual = GetNumericFromString(pInscricaoEstadual)
        ' "{0}" receives the allowed count as text, e.g. "8 ou 9" for BA.
        Dim lMensagem As String = "A Incrição Estadual precisa ter {0} caracteres."

        ' Only a failure writes mensagem. On success, or for a UF with no case here (including an
        ' empty one), the function returns True and leaves the caller's mensagem as it was.
        Select Case pUF

            Case "AC"

                ' Each branch returns at the first mismatch, so only one message is produced.
                If Not pInscricaoEstadual.Length = 13 Then
                    mensagem = String.Format(lMensagem, "13")
                    Return False
                End If

            Case "AL"

                If Not pInscricaoEstadual.Length = 9 Then
                    mensagem = String.Format(lMensagem, "9")
                    Return False
                End If

            Case "AM"

                If Not pInscricaoEstadual.Length = 9 Then
                    mensagem = String.Format(lMensagem, "9")
                    Return False
                End If

            Case "AP"

                If Not pInscricaoEstadual.Length = 9 Then
                    mensagem = String.Format(lMensagem, "9")
                    Return False
                End If

            Case "BA"

                ' Not binds looser than "=", so this reads (length <> 8) And (length <> 9) and
                ' fails only when the length is neither. A 10-digit BA value gives "A Incrição
                ' Estadual precisa ter 8 ou 9 caracteres.".
                If Not pInscricaoEstadual.Length = 8 And Not pInscricaoEstadual.Length = 9 Then
                    mensagem = String.Format(lMensagem, "8 ou 9")
                    Return False
                End If

            Case "CE"

                If Not pInscricaoEstadual.Length = 9 Then
                    mensagem = String.Format(lMensagem, "9")
                    Return False
                End If


            Case "DF"

                If Not pInscricaoEstadual.Length = 13 Then
                    mensagem = String.Format(lMensagem, "13")
                    Return False
                End If

            Case "ES"

                If Not pInscricaoEstadual.Length = 9 Then
                    mensagem = String.Format(lMensagem, "9")
                    Return False
                End If

            Case "GO"

                If Not pInscricaoEstadual.Length = 9 Then
                    mensagem = String.Format(lMensagem, "9")
                    Return False
                End If

            Case "MA"

                If Not pInscricaoEstadual.Length = 9 Then
                    mensagem = String.Format(lMensagem, "9")
                    Return False
                End If

            Case "MG"

                If Not pInscricaoEstadual.Length = 13 Then
                    mensagem = String.Format(lMensagem, "13")
                    Return False
                End If

            Case "MS"

                If Not pInscricaoEstadual.Length = 9 Then
                    mensagem = String.Format(lMensagem, "9")
                    Return False
                End If

            Case "MT"

                If Not pInscricaoEstadual.Length = 9 Then
                    mensagem = String.Format(lMensagem, "9")
                    Return False
                End If

            Case "PA"

                If Not pInscricaoEstadual.Length = 9 Then
                    mensagem = String.Format(lMensagem, "9")
                    Return False
                End If

            Case "PB"

                If Not pInscricaoEstadual.Length = 9 Then
                    mensagem = String.Format(lMensagem, "9")
                    Return False
                End If

            Case "PE"

                ' This is the same two-length test as BA: a 9- or 14-digit PE value passes,
                ' matching FormatIE's two PE masks.
                If Not pInscricaoEstadual.Length = 9 And Not pInscricaoEstadual.Length = 14 Then
                    mensagem = String.Format(lMensagem, "9 ou 14")
                    Return False
                End If

            Case "PI"

                If Not pInscricaoEstadual.Length = 9 Then
                    mensagem = String.Format(lMensagem, "9")
                    Return False
                End If

            Case "PR"

                If Not pInscricaoEstadual.Length = 10 Then
                    mensagem = String.Format(lMensagem, "10")
                    Return False
                End If

            Case "RJ"

                If Not pInscricaoEstadual.Length = 8 Then
                    mensagem = String.Format(lMensagem, "8")
                    Return False
                End If

            Case "RN"

                If Not pInscricaoEstadual.Length = 9 And Not pInscricaoEstadual.Length = 10 Then
                    mensagem = String.Format(lMensagem, "9 ou 10")
                    Return False
                End If

            Case "RO"

                If Not pInscricaoEstadual.Length = 9 And Not pInscricaoEstadual.Length = 14 Then
                    mensagem = String.Format(lMensagem, "9 ou 14")
                    Return False
                End If

            Case "RR"

                If Not pInscricaoEstadual.Length = 9 Then
                    mensagem = String.Format(lMensagem, "9")
                    Return False
                End If

            Case "RS"

                If Not pInscricaoEstadual.Length = 10 Then
                    mensagem = String.Format(lMensagem, "10")
                    Return False
                End If

            Case "SC"

                If Not pInscricaoEstadual.Length = 9 Then
                    mensagem = String.Format(lMensagem, "9")
                    Return False
                End If

            Case "SE"

                If Not pInscricaoEstadual.Length = 9 Then
                    mensagem = String.Format(lMensagem, "9")
                    Return False
                End If

            Case "SP"

                If Not pInscricaoEstadual.Length = 12 Then
                    mensagem = String.Format(lMensagem, "12")
                    Return False
                End If

            Case "TO"

                If Not pInscricaoEstadual.Length = 9 And Not pInscricaoEstadual.Length = 11 Then
                    mensagem = String.Format(lMensagem, "9 ou 11")
                    Return False
                End If

        End Select

        ' Reached by every listed UF whose length matched and by any UF with no case above.
        Return True 'Se chegou aqui passou por todas as validações.

    End Function

    ''' <summary>Modifica a caixa de texto passada quando ela recebe o foco: Verifica o tamanho disponível para a UF informada e retira toda a formatação.
    ''' </summary>
    ''' <param name="pTextBoxInscricaoEstadual">Caixa de texto que está recebendo o foco.</param>
    ''' <param name="pUF">Unidade Federativa da inscrição Estadual.</param>
    ''' <remarks>Use esta rotina no assessor de eventos GotFocus.
    ''' </remarks>
    Public Sub GotFocus(ByRef pTextBoxInscricaoEstadual As TextBoxEx, ByRef pUF As String)

        ' With an empty UF, MaxLength is left as it was, but the text below is still reduced.
        If Not pUF = "" Then

            ' On focus, MaxLength is the largest raw digit count for the UF, so typing is limited
            ' to unformatted digits. Two-length UFs use the larger count: 9 for BA, 14 for PE and
            ' RO, 10 for RN, 11 for TO.
            Select Case pUF

                Case "AC"

                    pTextBoxInscricaoEstadual.MaxLength = 13

                Case "AL"

                    pTextBoxInscricaoEstadual.MaxLength = 9

                Case "AM"

                    pTextBoxInscricaoEstadual.MaxLength = 9

                Case "AP"

                    pTextBoxInscricaoEstadual.MaxLength = 9

                Case "BA"

                    pTextBoxInscricaoEstadual.MaxLength = 9

                Case "CE"

                    pTextBoxInscricaoEstadual.MaxLength = 9

                Case "DF"

                    pTextBoxInscricaoEstadual.MaxLength = 13

                Case "ES"

                    pTextBoxInscricaoEstadual.MaxLength = 9

                Case "GO"

                    pTextBoxInscricaoEstadual.MaxLength = 9

                Case "MA"

                    pTextBoxInscricaoEstadual.MaxLength = 9

                Case "MG"

                    pTextBoxInscricaoEstadual.MaxLength = 13

                Case "MS"

                    pTextBoxInscricaoEstadual.MaxLength = 9

                Case "MT"

                    pTextBoxInscricaoEstadual.MaxLength = 9

                Case "PA"

                    pTextBoxInscricaoEstadual.MaxLength = 9

                Case "PB"

                    pTextBoxInscricaoEstadual.MaxLength = 9

                Case "PE"

                    pTextBoxInscricaoEstadual.MaxLength = 14

                Case "PI"

                    pTextBoxInscricaoEstadual.MaxLength = 9

                Case "PR"

                    pTextBoxInscricaoEstadual.MaxLength = 10

                Case "RJ"

                    pTextBoxInscricaoEstadual.MaxLength = 8

                Case "RN"

                    pTextBoxInscricaoEstadual.MaxLength = 10

                Case "RO"

                    pTextBoxInscricaoEstadual.MaxLength = 14

                Case "RR"

                    pTextBoxInscricaoEstadual.MaxLength = 9

                Case "RS"

                    pTextBoxInscricaoEstadual.MaxLength = 10

                Case "SC"

                    pTextBoxInscricaoEstadual.MaxLength = 9

                Case "SE"

                    pTextBoxInscricaoEstadual.MaxLength = 9

                Case "SP"

                    pTextBoxInscricaoEstadual.MaxLength = 12

                Case "TO"

                    pTextBoxInscricaoEstadual.MaxLength = 11

            End Select

        End If

        ' "ISENTO" is kept as typed. Any other text is replaced by GetNumericFromString's result,
        ' so the user edits the same reduced value that FormatIE and ValidaTamanhoIE work on.
        If Not pTextBoxInscricaoEstadual.Text = "ISENTO" Then
            pTextBoxInscricaoEstadual.Text = GetNumericFromString(pTextBoxInscricaoEstadual.Text)
        End If

    End Sub

    ''' <summary>Modifica a caixa de texto passada quando ela perde o foco: Verifica o tamanho disponível para a UF informada e formata a inscrição estadual.
    ''' </summary>
    ''' <param name="pTextBoxInscricaoEstadual">Caixa de texto que está perdendo o foco.</param>
    ''' <param name="pUF">Unidade Federativa da inscrição Estadual.</param>
    ''' <remarks>Use esta rotina no assessor de eventos LostFocus.
    ''' </remarks>
    Public Sub LostFocus(ByRef pTextBoxInscricaoEstadual As TextBoxEx, ByVal pUF As String)

        ' Unlike GotFocus, everything here, including the reformatting, is skipped when UF is
        ' empty, so the text stays in its reduced form.
        If Not pUF = "" Then

            ' MaxLength is raised to the character count of the UF's longest mask so the formatted
            ' value and its separators fit. AC's 13 digits plus four separators give 17, PE's
            ' 14-digit mask gives 18, and SP's 12 digits plus three separators give 15.
            Select Case pUF

                Case "AC"

                    pTextBoxInscricaoEstadual.MaxLength = 17

                Case "AL"

                    pTextBoxInscricaoEstadual.MaxLength = 9

                Case "AM"

                    pTextBoxInscricaoEstadual.MaxLength = 12

                Case "AP"

                    pTextBoxInscricaoEstadual.MaxLength = 11

                Case "BA"

                    pTextBoxInscricaoEstadual.MaxLength = 11

                Case "CE"

                    pTextBoxInscricaoEstadual.MaxLength = 11

                Case "DF"

                    pTextBoxInscricaoEstadual.MaxLength = 13

                Case "ES"

                    pTextBoxInscricaoEstadual.MaxLength = 12

                Case "GO"

                    pTextBoxInscricaoEstadual.MaxLength = 12

                Case "MA"

                    pTextBoxInscricaoEstadual.MaxLength = 11

                Case "MG"

                    pTextBoxInscricaoEstadual.MaxLength = 15

                Case "MS"

                    pTextBoxInscricaoEstadual.MaxLength = 12

                Case "MT"

                    pTextBoxInscricaoEstadual.MaxLength = 12

                Case "PA"

                    pTextBoxInscricaoEstadual.MaxLength = 12

                Case "PB"

                    pTextBoxInscricaoEstadual.MaxLength = 12

                Case "PE"

                    pTextBoxInscricaoEstadual.MaxLength = 18

                Case "PI"

                    pTextBoxInscricaoEstadual.MaxLength = 9

                Case "PR"

                    pTextBoxInscricaoEstadual.MaxLength = 11

                Case "RJ"

                    pTextBoxInscricaoEstadual.MaxLength = 10

                Case "RN"

                    pTextBoxInscricaoEstadual.MaxLength = 14

                Case "RO"

                    pTextBoxInscricaoEstadual.MaxLength = 15

                Case "RR"

                    pTextBoxInscricaoEstadual.MaxLength = 10

                Case "RS"

                    pTextBoxInscricaoEstadual.MaxLength = 11

                Case "SC"

                    pTextBoxInscricaoEstadual.MaxLength = 11

                Case "SE"

                    pTextBoxInscricaoEstadual.MaxLength = 12

                Case "SP"

                    pTextBoxInscricaoEstadual.MaxLength = 15

                Case "TO"

                    pTextBoxInscricaoEstadual.MaxLength = 15

            End Select

            ' This exempts "ISENTO" as GotFocus does, so that text survives a focus round trip
            ' unchanged.
            If Not pTextBoxInscricaoEstadual.Text = "ISENTO" Then
                ' FormatIE reduces the text again with GetNumericFromString before masking, so
                ' this works whether or not GotFocus ran first. An entry of the wrong length comes
                ' back as the reduced digits without separators, and no length check happens here.
                pTextBoxInscricaoEstadual.Text = FormatIE(pTextBoxInscricaoEstadual.Text, pUF)
            End If

        End If

    End Sub

End Module
