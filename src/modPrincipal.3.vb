' Reads single values from database tables through modDatabase.Consultar and turns them into text
' or typed values for callers. Consultar returns an empty string when a row was read, "-1" as a
' case handled apart from the others, or other text on failure. GetConfig finds a named setting
' and converts its stored text to the type recorded beside it. When the lookup fails, GetConfig
' returns a caller default and can write that default back through SetConfig. The other functions
' fetch a concession contract number and a boleto status, and a private helper spells numbers from
' 1 to 99 in Portuguese words.
Partial Module modPrincipal

#Region "Configurações"

    Public Function GetConfig(ByVal pParametro As String, Optional ByVal pRetornoPadrao As Object = Nothing, _
                              Optional ByVal pCreateIfNotExists As Boolean = False, Optional ByVal pAcesso As Integer = 0) As Object

        Dim sql As String = ""
        Dim rst As New ADODB.Recordset
        Dim status As String = ""

        'sql de consulta
        sql = "SELECT `tipo`, `valor` "
        sql &= "FROM `configuracoes` "
        ' Backslashes and single quotes are doubled before the name goes inside the quoted
        ' literal, so a name like O'Brien is sent as O''Brien.
        sql &= "WHERE `nome` = '" & Replace(Replace(pParametro, "\", "\\"), "'", "''") & "' "

        status = modDatabase.Consultar(sql, rst)
        ' Any non-empty status, including "-1", skips the type conversion and falls through to the
        ' default handling below.
        If status <> "" Then

        Else

            ' retorna o valor convertido para o seu respectivo tipo
            Select Case rst("tipo").Value

                Case "String"
                    Return CStr(rst("valor").Value)

                Case "Número Inteiro"
                    Return CInt(rst("valor").Value)

                Case "Número Real"
                    Return CDbl(rst("valor").Value)

                Case "Boolean"
                    ' Only the exact text "True" gives True; "true" or "1" give False.
                    Return IIf(rst("valor").Value = "True", True, False)

                Case Else
                    Return rst("valor").Value

            End Select

        End If

        'se chegou aqui com um erro, retorna o valor padrão
        If pRetornoPadrao IsNot Nothing Then
            'verifica se devemos inserir um novo registro
            If pCreateIfNotExists Then
                'cria, inserindo o novo registro
                Dim pTipo As String
                ' The type label stored with the new setting comes from the default's runtime
                ' type, so a Long or Decimal default gets the placeholder label.
                If TypeOf (pRetornoPadrao) Is String Then
                    pTipo = "String"
                ElseIf TypeOf (pRetornoPadrao) Is Integer Then
                    pTipo = "Número Inteiro"
                ElseIf TypeOf (pRetornoPadrao) Is Double Then
                    pTipo = "Número Real"
                ElseIf TypeOf (pRetornoPadrao) Is Boolean Then
                    pTipo = "Boolean"
                Else
                    pTipo = "<Tipo Desconhecido>"
                End If

                SetConfig(pParametro, pTipo, pRetornoPadrao, pRetornoPadrao, CStr(pAcesso), 0)
            End If

            Return pRetornoPadrao
        Else
            ' Without a default, a failed lookup returns an empty String rather than Nothing, even
            ' for settings that are normally numbers.
            Return ""
        End If

    End Function

#End Region

#Region "Contrato de Venda"

    Public Function GetContratoConcessao(ByVal pIdContrato As Integer) As String

        Dim sql As String = ""
        Dim rst As New ADODB.Recordset

        sql = "SELECT `contrato` "
        sql &= "FROM `concessoes` "
        sql &= "WHERE `id` = " & pIdContrato & " "

        Dim status As String = modDatabase.Consultar(sql, rst)

        Select Case status

            Case ""
                ' Appending "" turns a database Null into an empty string.
                Return rst("contrato").Value & ""

            Case "-1"
                Return ""

            Case Else
                ' A message box appears only for statuses other than "" and "-1", and it shows the
                ' status text under the message.
                MsgBox("Ocorreu um erro ao consultar o número do contrato de concessão!" & vbCrLf & vbCrLf & status, MsgBoxStyle.Exclamation)
                Return ""

        End Select

    End Function

#End Region

#Region "Números"

    Private Function GetDecimal(ByVal pNumero As Byte) As String

        Try
            Select Case pNumero

                Case 0 : Return ""

                Case 1 To 19

                    Dim lista() As String = _
                        {"Um", "Dois", "Três", "Quatro", "Cinco", _
                         "Seis", "Sete", "Oito", "Nove", "Dez", _
                         "Onze", "Doze", "Treze", "Quatorze", "Quinze", _
                         "Dezesseis", "Dezessete", "Dezoito", "Dezenove"}

                    ' Each word ends with a space, so 7 gives "Sete ".
                    Return lista(pNumero - 1) & " "

                Case 20 To 99

                    Dim lista() As String = _
                        {"Vinte", "Trinta", "Quarenta", "Cinquenta", _
                         "Sessenta", "Setenta", "Oitenta", "Noventa"}

                    If pNumero Mod 10 = 0 Then
                        ' The tens word comes from the first digit minus 2. For 47: 47 \ 10 - 2 =
                        ' 2 gives "Quarenta", and the next line adds " e " plus "Sete " and one
                        ' more space.
                        Return lista(pNumero \ 10 - 2) & " "
                    Else
                        Return lista(pNumero \ 10 - 2) & " e " & _
                            GetDecimal(CByte(pNumero Mod 10)) & " "
                    End If

                ' Values from 100 to 255 return an empty string.
                Case Else
                    Return ""

            End Select

        Catch ex As Exception
            Return ""
        End Try

    End Function

#End Region

#Region "Boletos"

    Public Function GetEstadoBoleto(ByVal pIdFatura As Integer, ByVal pIdParcela As Integer, ByVal pIdSubParcela As Integer) As String

        Dim sql As String = ""
        Dim rst As New ADODB.Recordset

        sql = "SELECT `status` "
        sql &= "FROM `boletos` "
        sql &= "WHERE `id_fatura` = " & pIdFatura & " "
        sql &= "AND `id_parcela` = " & pIdParcela & " "
        sql &= "AND `id_sub_parcela` = " & pIdSubParcela & " "

        Select Case modDatabase.Consultar(sql, rst)

            Case ""
                Return rst("status").Value

            Case "-1"
                Return "Não existe"

            Case Else
                ' The error text from Consultar is dropped here, so callers see only "Erro!".
                Return "Erro!"

        End Select

    End Function

#End Region

End Module
