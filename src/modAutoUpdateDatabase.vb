Module modAutoUpdateDatabase

    ''' <summary>
    ''' Applies db_update.txt block by block: a block opens with "--- BEG #" and its version in
    ''' characters 11-14, and closes with "--- END". Only blocks numbered above the stored version
    ''' run.
    ''' </summary>
    Sub UpdateDatabase()
        Dim strVersion As String

        'Lê o arquivo de atualizações
        Dim intVersion As Integer

        ' The update script must sit in the application folder; without it no block runs, though
        ' the version record below is still created when missing.
        Dim strFileName As String = My.Application.Info.DirectoryPath & "\db_update.txt"
        Dim filenumber As Integer = FreeFile()

        Dim Linha As String
        Dim vControle As Boolean = False

        'Define a versão atual do banco de dados
        strVersion = GetConfig("sistema.versaoBancoDados", , , 0).ToString()
        'Se nao houver versao do banco de dados
        If strVersion = "" Then
            'Estabelece a versão do banco de dados como zero
            strVersion = "0"
            'Adiciona o registro
            SetConfig("sistema.versaoBancoDados", "String", "0", "0", "Última atualização do banco de dados", 1)
        End If

        'Abre o arquivo
        If Dir(strFileName) <> "" Then

            Dim vSQL As String = ""

            FileOpen(filenumber, strFileName, OpenMode.Input)

            ' Lines are trimmed and blank lines skipped. Lines before the first BEG marker are
            ' ignored because intVersion starts at 0, which is not above "0".
            Do Until EOF(filenumber)
                Linha = LineInput(filenumber)

                Linha = Trim(Linha)

                If Len(Linha) > 0 Then
                    'Se for o início da compilação da próxima versão
                    If Left(Linha, 9) = "--- BEG #" Then
                        'Le o número da próxima versão
                        intVersion = CInt(Mid(Linha, 11, 4))
                        'Se a versão for maior que a atual
                    ElseIf intVersion > strVersion Then
                        'Se for o final da compilação da próxima versão
                        If Left(Linha, 7) = "--- END" Then
                            'Se houver sql
                            If Trim(vSQL) <> "" Then
                                'Executa o sql
                                Try
                                    ' An error here stops the update, so the version below is not
                                    ' advanced. This text gets the same [[...]] table
                                    ' placeholder replacement that "/"-terminated statements get.
                                    If Executar(Replace(Replace(Replace(Replace(vSQL, "`[[clientes]]`", strTabelaClientes), "`[[contatos]]`", strTabelaContatos), "`[[grupo_empresarial]]`", strTabelaGrupoEmpresarial), "[[sys]]", strPrefixoTabelas)) <> "" Then Exit Do
                                Catch ex As Exception
                                End Try
                            End If
                                'Atualiza a versao
                                strVersion = CStr(intVersion)
                                ' This is reached whether or not text remains after the block's
                                ' last "/".
                                SetConfig("sistema.versaoBancoDados", "String", intVersion, "0", "Última atualização do banco de dados", 1)

                                'Se for a versão 37
                                If intVersion = 37 Then
                                    'Verifica se há dados de email na sistema.config
                                    Dim vSmtpHost As String = GetConfig("sistema.email.servidorSmtp")
                                    ' Falls back to port 587 when none is stored.
                                    Dim vSmtpPort As Integer = CInt(GetConfig("sistema.email.portaSmtp", 587))
                                    Dim vSmtpUser As String = GetConfig("sistema.email.usuario")
                                    Dim vSmtpPass As String = GetConfig("sistema.email.senha")
                                    Dim vEnableSsl As Boolean = GetConfig("sistema.email.enableSsl")
                                    Dim vEmailRemetente As String = GetConfig("sistema.email.emailRemetente")
                                    Dim vNomeRemetente As String = GetConfig("sistema.email.nomeRemetente")
                                    Dim rs_email As ADODB.Recordset = New ADODB.Recordset
                                    Dim vWhere As String = ""
                                    Dim strRsActivity As String = ""

                                    'Consulta os dados no banco de dados
                                    vWhere = "SELECT * "
                                    vWhere = vWhere & "FROM `contas_email` "
                                    vWhere = vWhere & "WHERE `nome_remetente` = '" & SqlText(vNomeRemetente) & "' "
                                    vWhere = vWhere & "AND `email_remetente` = '" & SqlText(vEmailRemetente) & "' "
                                    vWhere = vWhere & "AND `smtp_host` = '" & SqlText(vSmtpHost) & "' "
                                    vWhere = vWhere & "AND `smtp_port` = " & vSmtpPort & " "
                                    vWhere = vWhere & "AND `smtp_user` = '" & SqlText(vSmtpUser) & "' "
                                    vWhere = vWhere & "AND `smtp_pass` = '" & SqlText(vSmtpPass) & "' "
                                    ' A Boolean concatenates as True or False, which the SQL reads
                                    ' as keywords.
                                    vWhere = vWhere & "AND `enable_ssl` = " & vEnableSsl & " "

                                    strRsActivity = Consultar(vWhere, rs_email)

                                    ' Only a "-1" result leads to the insert. Any other result
                                    ' leaves contas_email unchanged.
                                    Select Case strRsActivity
                                        Case Is = "" 'Se não há dados na sistema.config

                                        Case Is = "-1"
                                            'Insere os dados no banco
                                            vWhere = "INSERT INTO `contas_email` SET "
                                            vWhere = vWhere & "`nome_remetente` = '" & SqlText(vNomeRemetente) & "', "
                                            vWhere = vWhere & "`email_remetente` = '" & SqlText(vEmailRemetente) & "', "
                                            vWhere = vWhere & "`smtp_host` = '" & SqlText(vSmtpHost) & "', "
                                            vWhere = vWhere & "`smtp_port` = " & vSmtpPort & ", "
                                            vWhere = vWhere & "`smtp_user` = '" & SqlText(vSmtpUser) & "', "
                                            vWhere = vWhere & "`smtp_pass` = '" & SqlText(vSmtpPass) & "', "
                                            vWhere = vWhere & "`enable_ssl` = " & vEnableSsl & ", "
                                            vWhere = vWhere & "`conta_padrao` = 1, "
                                            vWhere = vWhere & "`id_usuario` = " & usuario.id & ", "
                                            vWhere = vWhere & "`data_hora_usuario` = CURRENT_TIMESTAMP() "

                                            strRsActivity = Executar(vWhere)

                                            ' Runs right after the insert so every other account
                                            ' loses the default flag and the new row is the only
                                            ' default.
                                            vWhere = "UPDATE `contas_email` SET "
                                            vWhere = vWhere & "`conta_padrao` = 0 "
                                            vWhere = vWhere & "WHERE `id` != " & GetLastInsertID("`contas_email`") & " "

                                            Executar(vWhere)

                                        Case Else

                                    End Select

                                End If
                            ' Reset so the next block starts with no leftover SQL.
                            vControle = False
                            vSQL = ""
                            'Se chegou o sinal de delimitação da instrução sql
                        ElseIf Linha = "/" And Trim(vSQL) <> "" Then
                            'Executa o sql
                            Try
                                ' Solução provisória para substituição das tabelas no sql
                                If Executar(Replace(Replace(Replace(Replace(vSQL, "`[[clientes]]`", strTabelaClientes), "`[[contatos]]`", strTabelaContatos), "`[[grupo_empresarial]]`", strTabelaGrupoEmpresarial), "[[sys]]", strPrefixoTabelas)) <> "" Then Exit Do
                            Catch ex As Exception
                            End Try
                            vSQL = ""
                        Else
                            ' Lines are joined with line breaks so a statement spread over several
                            ' lines keeps its words apart.
                            vSQL = vSQL & Linha & vbLf & vbCr
                        End If
                    End If

                End If
            Loop

            FileClose(filenumber)

        End If
    End Sub

    ''' <summary>
    ''' Escapes text for a quoted SQL literal: a'b\c becomes a''b\\c.
    ''' </summary>
    Private Function SqlText(ByVal value As String) As String
        Return Replace(Replace(value, "\", "\\"), "'", "''")
    End Function

End Module
