' Lists client records from the database in a ListView and then checks each row's registration
' fields, colouring every checked cell green or red and appending a status tag to its text. The
' Listar button fills the list, optionally limited to clients with an invoice in the chosen month,
' and enables the Validar button. Validation reads the columns by fixed position, so the SELECT
' column order and the subitem indexes must stay in step. The month and year fields let the date
' picker's handler notice when the month wraps around and move the year to match.
Imports ADODB
Imports System.Windows.Forms

Public Class frmNFeValidarDadosClientes

    ' Relaciona todas as variáveis que serão usadas pelo form:

    Private anoAtual As Integer = Now.Year
    Private anoAnterior As Integer = Now.Year
    Private mesAtual As Integer = Now.Month
    Private mesAnterior As Integer = Now.Month

    ' Códigos do FORM:

    ' +-------------------------------------------------------------------------
    ' | Função....: dtpCompetencia_ValueChanged()
    ' +-------------------------------------------------------------------------

    Private Sub dtpCompetencia_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpCompetencia.ValueChanged

        ' Ajusta o ano quando necessário:

        mesAnterior = mesAtual
        ' The previous values must be saved before the current ones are overwritten, because the
        ' wrap test compares the new month with the old one.
        mesAtual = dtpCompetencia.Value.Month
        anoAnterior = anoAtual
        anoAtual = dtpCompetencia.Value.Year

        ' A jump from December to January is treated as moving forward one year, based on the year
        ' before the change. For example, going from 12/2023 to 1/2023 sets the value to 1/2024.
        ' Setting Value raises this event again, but then the previous month is 1 and neither
        ' branch matches.
        If (dtpCompetencia.Value.Month = 1) And (mesAnterior = 12) Then
            dtpCompetencia.Value = DateSerial(anoAnterior + 1, 1, 1)

        ElseIf (dtpCompetencia.Value.Month = 12) And (mesAnterior = 1) Then
            ' This mirrors the case above. Going from January back to December moves to December
            ' of the previous year.
            dtpCompetencia.Value = DateSerial(anoAnterior - 1, 12, 1)

        End If

    End Sub

    ' +-------------------------------------------------------------------------
    ' | Função...: btListar_Click()
    ' +-------------------------------------------------------------------------

    Private Sub btListar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btListar.Click

        ' The wait form is shown modelessly with this form as its owner, and it is closed when
        ' listing ends.
        Dim frmAguarde As New frmAguarde : frmAguarde.Show(Me)

        ' Verifica se há clientes para validar e exibe no ListView:

        Dim cmd As String = ""
        Dim msg As String = ""
        Dim rs As New Recordset

        ListView1.Items.Clear()

        ' Only this query uses the competence date. It keeps clients that have an invoice whose
        ' month and year match the picker, because the WHERE on `f` drops clients without such an
        ' invoice.
        If chkListarApenasComFaturaEmitidaNoPeriodo.Checked Then

            cmd &= "SELECT `c`.`codigo_ons`, `sigla`, `razao_social`, `cnpj`, `inscricao_estadual`, `cod_cidade`, `cidade`, `bairro`, `cod_uf`, `uf` "

            cmd &= "FROM " & strTabelaClientes & " As `c` LEFT JOIN `faturas` As `f` On (`c`.`codigo_ons` = `f`.`codigo_ons`) "

            cmd &= "WHERE `f`.`mes_fatura` = " & dtpCompetencia.Value.Month & " "

            cmd &= "AND `f`.`ano_fatura` = " & dtpCompetencia.Value.Year & " "

            cmd &= "ORDER BY `c`.`codigo_ons` "

        Else

            cmd &= "SELECT `codigo_ons`, `sigla`, `razao_social`, `cnpj`, `inscricao_estadual`, `cod_cidade`, `cidade`, `bairro`, `cod_uf`, `uf` "

            cmd &= "FROM " & strTabelaClientes & " "

            cmd &= "ORDER BY `codigo_ons` "

        End If

        ' Consultar returns "" when rows were found and "-1" when none were found. Any other
        ' message leaves the list empty with no notice.
        msg = Consultar(cmd, rs)

        Select Case msg
            Case ""
                Do While rs.EOF = False

                    ' Column layout: 0 code, 1 sigla, 2 razão social, 3 CNPJ, 4 IE, 5 "cod_cidade
                    ' - cidade", 6 bairro, 7 "cod_uf - uf". btValidar_Click splits columns 5 and 7
                    ' on " - " and reads the last two characters of column 7.
                    ListView1.Items.Add(rs.Fields("codigo_ons").Value)
                    ListView1.Items(ListView1.Items.Count - 1).SubItems.Add(rs.Fields("sigla").Value.ToString)
                    ListView1.Items(ListView1.Items.Count - 1).SubItems.Add(rs.Fields("razao_social").Value.ToString)
                    ListView1.Items(ListView1.Items.Count - 1).SubItems.Add(rs.Fields("cnpj").Value.ToString)
                    ListView1.Items(ListView1.Items.Count - 1).SubItems.Add(rs.Fields("inscricao_estadual").Value.ToString)
                    ListView1.Items(ListView1.Items.Count - 1).SubItems.Add(rs.Fields("cod_cidade").Value & " - " & rs.Fields("cidade").Value.ToString)
                    ListView1.Items(ListView1.Items.Count - 1).SubItems.Add(rs.Fields("bairro").Value.ToString)
                    ListView1.Items(ListView1.Items.Count - 1).SubItems.Add(rs.Fields("cod_uf").Value & " - " & rs.Fields("uf").Value.ToString)

                    EfeitoZebradoListView(ListView1)

                    rs.MoveNext()

                Loop

            Case "-1"
                ' A consulta não retornou registros.
            Case Else
        End Select

        ' The recordset is closed whatever Consultar returned, as long as it is still open.
        If rs.State <> ObjectStateEnum.adStateClosed Then rs.Close()

        SetListViewColumnWidth(ListView1)

        GroupBox1.Text = "Clientes Encontrados (" & ListView1.Items.Count & ")"

        ' Validar is only enabled when rows were listed. It is disabled again after one run, so
        ' the status tags are not appended twice until the list is rebuilt.
        If ListView1.Items.Count > 0 Then btValidar.Enabled = True

        frmAguarde.Close()

    End Sub

    ' +-------------------------------------------------------------------------
    ' | Função...: btValidar_Click()
    ' +-------------------------------------------------------------------------

    Private Sub btValidar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btValidar.Click

        Dim frmAguarde As New frmAguarde : frmAguarde.Show(Me)

        ' Validation edits the cell text in place, so a second run on the same rows would see
        ' "[OK]" and error tags as data.
        btValidar.Enabled = False

        Dim backColorOK As New Color
        Dim backColorError As New Color

        backColorOK = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(127, Byte), Integer))
        backColorError = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(63, Byte), Integer), CType(CType(63, Byte), Integer))

        ' Each counter counts failing cells for one field, not failing clients. One client can add
        ' to several counters.
        Dim cod_1 As Integer
        Dim cod_2 As Integer
        Dim cod_3 As Integer
        Dim cod_4 As Integer
        Dim cod_5 As Integer
        Dim cod_6 As Integer
        Dim cod_7 As Integer

        For Each item As ListViewItem In ListView1.Items

            ' Without this, each subitem would take the item's style, and the per-cell BackColor
            ' below would not show.
            item.UseItemStyleForSubItems = False

            item.SubItems(1).BackColor = item.SubItems(0).BackColor

            ' Sigla:
            If Trim(item.SubItems(1).Text) = "" Then
                item.SubItems(1).Text = "[Sigla não informada]"
                item.SubItems(1).BackColor = backColorError
                cod_1 += 1
            Else
                item.SubItems(1).Text &= " [OK]"
                item.SubItems(1).BackColor = backColorOK
            End If

            ' Razão Social:
            If Trim(item.SubItems(2).Text) = "" Then
                item.SubItems(2).Text = "[Razão Social não informada]"
                item.SubItems(2).BackColor = backColorError
                cod_2 += 1
            Else
                item.SubItems(2).Text &= " [OK]"
                item.SubItems(2).BackColor = backColorOK
            End If

            ' CNPJ:
            If IsCnpjValido(item.SubItems(3).Text) Then
                item.SubItems(3).Text &= " [OK]"
                item.SubItems(3).BackColor = backColorOK
            Else
                item.SubItems(3).Text &= " [CNPJ inválido]"
                item.SubItems(3).BackColor = backColorError
                cod_3 += 1
            End If

            ' Inscrição Estadual:
            Dim msgError As String = ""

            ' The UF is the last two characters of column 7, for example "12 - AB" gives "AB".
            ' This must run before the UF check further down appends " [OK]", or the last two
            ' characters would become "K]". The exact, case-sensitive text "ISENTO" passes without
            ' a length or digit check.
            If ValidaTamanhoIE(item.SubItems(4).Text, Strings.Right(item.SubItems(7).Text, 2), msgError) Or item.SubItems(4).Text = "ISENTO" Then
                If item.SubItems(4).Text <> "ISENTO" Then
                    ' When the length is accepted, the check digits are verified, and the cell is
                    ' rewritten in the formatted form from FormatIE in both outcomes.
                    If IsIeValida(item.SubItems(4).Text, Strings.Right(item.SubItems(7).Text, 2)) = modValidaIe.RetIE.IEValida Then
                        item.SubItems(4).Text = FormatIE(item.SubItems(4).Text, Strings.Right(item.SubItems(7).Text, 2)) & " [OK]"
                        item.SubItems(4).BackColor = backColorOK
                    Else
                        item.SubItems(4).Text = FormatIE(item.SubItems(4).Text, Strings.Right(item.SubItems(7).Text, 2)) & " [IE inválida]"
                        item.SubItems(4).BackColor = backColorError
                        cod_4 += 1
                    End If
                Else
                    item.SubItems(4).Text &= " [OK]"
                    item.SubItems(4).BackColor = backColorOK
                End If
            Else
                ' The message left in msgError by the length check becomes the cell's tag.
                item.SubItems(4).Text &= " [" & msgError & "]"
                item.SubItems(4).BackColor = backColorError
                cod_4 += 1
            End If

            ' Município:
            Dim strMunicipio() As String = Split(item.SubItems(5).Text, " - ")

            ' Only the length of the code before " - " is checked, and it must be exactly 7
            ' characters. An empty cell splits into a single empty string, which fails with length
            ' 0.
            If Not (strMunicipio(0).Length = 7) Then
                item.SubItems(5).Text &= " [Código inválido]"
                item.SubItems(5).BackColor = backColorError
                cod_5 += 1
            Else
                item.SubItems(5).Text &= " [OK]"
                item.SubItems(5).BackColor = backColorOK
            End If

            ' Bairro:
            If Trim(item.SubItems(6).Text) = "" Then
                item.SubItems(6).Text = "[Bairro não informado]"
                item.SubItems(6).BackColor = backColorError
                cod_6 += 1
            Else
                ' A value that is not blank but has fewer than 2 characters after trimming, such
                ' as "A ", is rejected.
                If Trim(item.SubItems(6).Text).Length < 2 Then
                    item.SubItems(6).Text &= " [O campo deve ter no mínimo 2 caracteres]"
                    item.SubItems(6).BackColor = backColorError
                    cod_6 += 1
                Else
                    item.SubItems(6).Text &= " [OK]"
                    item.SubItems(6).BackColor = backColorOK
                End If
            End If

            ' UF:
            Dim strUf() As String = Split(item.SubItems(7).Text, " - ")

            ' The UF code before " - " must be exactly 2 characters long. Its content is not
            ' checked.
            If Not (strUf(0).Length = 2) Then
                item.SubItems(7).Text &= " [Código inválido]"
                item.SubItems(7).BackColor = backColorError
                cod_7 += 1
            Else
                item.SubItems(7).Text &= " [OK]"
                item.SubItems(7).BackColor = backColorOK
            End If

        Next

        SetListViewColumnWidth(ListView1)

        frmAguarde.Close()

        ' Exibe o resultado da verificação:

        Dim TotalCodErro As Integer = cod_1 + cod_2 + cod_6 + cod_3 + cod_4 + cod_5 + cod_7

        ' The summary lists only the fields with a nonzero count, one per line.
        If TotalCodErro = 0 Then
            ' Não foram localizados erros:
            ShowCenteredMessageBox.ShowMsgBox(Me, "Validação concluída!" & vbCrLf & vbCrLf & "Nenhum registro inválido foi localizado.", nomeSistema, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            ' Há registros inconsistentes:
            ShowCenteredMessageBox.ShowMsgBox(Me, "Resultado da validação:" & vbCrLf & vbCrLf & _
                                              IIf(cod_1 > 0, "Siglas inválidas: " & cod_1 & vbCrLf, "") & _
                                              IIf(cod_2 > 0, "Razões Sociais inválidas: " & cod_2 & vbCrLf, "") & _
                                              IIf(cod_3 > 0, "CNPJs inválidos: " & cod_3 & vbCrLf, "") & _
                                              IIf(cod_4 > 0, "Inscrições Estaduais inválidas: " & cod_4 & vbCrLf, "") & _
                                              IIf(cod_5 > 0, "Municípios inválidos: " & cod_5 & vbCrLf, "") & _
                                              IIf(cod_6 > 0, "Bairros inválidos: " & cod_6 & vbCrLf, "") & _
                                              IIf(cod_7 > 0, "UFs inválidas: " & cod_7, ""), nomeSistema, MessageBoxButtons.OK, MessageBoxIcon.Information)

        End If

    End Sub

    ' +-------------------------------------------------------------------------
    ' | Função...: btFechar_Click()
    ' +-------------------------------------------------------------------------

    Private Sub btFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFechar.Click

        Me.Close()

    End Sub

    ' +-------------------------------------------------------------------------
    ' | Função...: ListView1_DoubleClick()
    ' +-------------------------------------------------------------------------

    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick

        ' Column 0 is never changed by validation, so CInt still reads a plain client code after a
        ' run.
        If ListView1.SelectedItems.Count = 1 Then
            Dim frmCadastroClientes As New frmCadastroClientes : frmCadastroClientes.Show(Me)
            ' The registration form opens modelessly and is sent to the selected client's record.
            frmCadastroClientes.LocalizarCliente(CInt(ListView1.SelectedItems(0).Text))
        End If

    End Sub

    ' +-------------------------------------------------------------------------
    ' | Função...: frmNFeValidarDadosClientes_Load()
    ' +-------------------------------------------------------------------------

    Private Sub frmNFeValidarDadosClientes_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Prepara o FORM para ser exibido:
        Me.ShowInTaskbar = CBool(GetConfig("sistema.forms.showInTaskbar", True, False, 0))
        Me.BringToFront()
        ' DateSerial rolls month 0 back to December of the previous year, so in January this
        ' selects last December. Setting the value runs the wrap handler with the initial fields.
        dtpCompetencia.Value = DateSerial(Now.Year, Now.Month - 1, 1)

    End Sub

    ' +-------------------------------------------------------------------------
    ' | Função....: frmNFeValidarDadosClientes_FormClosed()
    ' +-------------------------------------------------------------------------

    Private Sub frmNFeValidarDadosClientes_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        ' Prepara o FORM pai para ser exibido:

        If Not Me.Owner Is Nothing Then Me.Owner.BringToFront()

        ' The form disposes itself on close, so a new instance is needed each time it is opened.
        Me.Dispose()

    End Sub

    Private Sub chkListarApenasComFaturaEmitidaNoPeriodo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkListarApenasComFaturaEmitidaNoPeriodo.CheckedChanged

        ' The date picker only matters for the invoice-filtered query, so it is enabled only while
        ' that filter is checked.
        dtpCompetencia.Enabled = chkListarApenasComFaturaEmitidaNoPeriodo.Checked

    End Sub

End Class
