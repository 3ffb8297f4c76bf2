''' <summary>
''' A Windows form for keeping one tax rate per tax type and month/year in the
''' `aliquotas_pis_cofins` table. A record is loaded by typing its id and pressing Enter, or through
''' a search form that is given this form and the name LocalizarAliquota. Loading fills the controls
''' and copies the id into txtCodigoControle, which is the shared state the rest of the form relies
''' on. When it is empty, saving inserts a new record after a duplicate check and deleting is
''' refused; when it is filled, saving updates that id. Ctrl and function-key shortcuts go through
''' the same button clicks.
''' </summary>
Public Class frmCadastroPisCofins
    ''' <summary>
    ''' These four fields keep the picker's current and previous month and year so ValueChanged can
    ''' spot a month wrapping without its year changing. All four start at today's date.
    ''' </summary>
    Dim anoAtual As Integer = Now.Year
    Dim anoAnterior As Integer = Now.Year
    Dim mesAtual As Integer = Now.Month
    Dim mesAnterior As Integer = Now.Month

    ''' <summary>
    ''' If the month goes from 12 to 1, or from 1 to 12, while the year stays the same, the year is
    ''' moved by one. For example, 12/2023 becoming 01/2023 is corrected to 01/01/2024. Setting
    ''' Value raises this event again. On that second pass the previous month is already 1 and the
    ''' year has changed, so neither branch runs again.
    ''' </summary>
    Private Sub dtpCompetencia_ValueChanged(sender As Object, e As EventArgs) Handles dtpCompetencia.ValueChanged
        mesAnterior = mesAtual
        mesAtual = dtpCompetencia.Value.Month

        anoAnterior = anoAtual
        anoAtual = dtpCompetencia.Value.Year

        If dtpCompetencia.Value.Month = 1 And mesAnterior = 12 And anoAtual = anoAnterior Then
            dtpCompetencia.Value = DateSerial(anoAnterior + 1, 1, 1)
        ElseIf dtpCompetencia.Value.Month = 12 And mesAnterior = 1 And anoAtual = anoAnterior Then
            dtpCompetencia.Value = DateSerial(anoAnterior - 1, 12, 1)
        End If
    End Sub

    Private Sub btNova_Click(sender As Object, e As EventArgs) Handles btNova.Click
        LimparCampos()
    End Sub

    Private Sub btSalvar_Click(sender As Object, e As EventArgs) Handles btSalvar.Click
        SalvarAliquota()
    End Sub

    Private Sub btExcluir_Click(sender As Object, e As EventArgs) Handles btExcluir.Click
        Dim SQL As String = ""
        Dim Retorno As String

        ' txtCodigoControle is filled only after a record has been loaded or saved.
        If txtCodigoControle.Text = "" Then
            MsgBox("Por favor, localize a alíquota que deseja excluir!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If MsgBox("Tem certeza de que deseja excluir a alíquota de " & cbTipo.SelectedItem & " do mês " & dtpCompetencia.Text & "?" & vbNewLine & vbNewLine & _
                    "Esta operação não possui retorno.", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            SQL = ""
            SQL = "DELETE "
            SQL &= "FROM `aliquotas_pis_cofins` "
            ' The id comes from the control field and not from txtCodigo, so a code typed without
            ' pressing Enter never changes which record is deleted.
            SQL &= "WHERE `id` = '" & txtCodigoControle.Text & "' "

            ' Executar returns an empty string on success and error text otherwise, and that text
            ' is shown to the user.
            Retorno = Executar(SQL, 0)
            If Retorno = "" Then
                LimparCampos()
                MsgBox("Alíquota excluída com sucesso!", MsgBoxStyle.Information)
            Else
                MsgBox("Ocorreu um erro ao excluir a alíquota selecionada!" & vbNewLine & vbNewLine & _
                        Retorno, MsgBoxStyle.Exclamation)
            End If
        End If
    End Sub

    Private Sub btLocalizar_Click(sender As Object, e As EventArgs) Handles btLocalizar.Click
        Dim frmPes As New frmPesquisaSimples

        With frmPes
            .p1FormOrigem = Me
            ' The method name is passed along with this form so the chosen record can be loaded
            ' through LocalizarAliquota, which takes an id.
            .p2MetodoOrigem = "LocalizarAliquota"

            .p3Tabela = "aliquotas_pis_cofins"
            .p4CriterioOpcional = ""
            ' mesano is text with the month first, for example "03/2024", so the year (RIGHT 4) is
            ' sorted before the month (LEFT 2). Plain text order would group rows by month across
            ' years.
            .p5OrdemListagem = "RIGHT(`mesano`, 4) DESC, LEFT(`mesano`, 2) DESC, `tipo`"

            .p6Colunas = New String(,) {{"Código", "D"}, {"Mês/Ano", "C"}, {"Tipo", "E"}, {"Alíquota (%)", "D"}}
            .p7ColunasLista = New String() {"id", "mesano", "tipo", "aliquota"}
            ' Rates are stored with a dot. Filtering on a comma-replaced copy lets a typed "1,65"
            ' match a stored 1.65.
            .p8ColunasFiltro = New String() {"id", "mesano", "tipo", "REPLACE(aliquota, '.', ',')"}

            .Show(Me)
        End With
    End Sub

    Private Sub btFechar_Click(sender As Object, e As EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    Private Sub frmCadastroPisCofins_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' This expects the form to have been shown with an owner.
        Owner.BringToFront()
        Dispose()
    End Sub

    ''' <summary>
    ''' Clearing txtCodigoControle turns the next save into an insert and makes delete ask the user
    ''' to locate a record first.
    ''' </summary>
    Private Sub LimparCampos()
        txtCodigo.Clear()
        txtCodigoControle.Clear()
        dtpCompetencia.Text = ""
        cbTipo.SelectedIndex = -1
        txtAliquota.Clear()

        txtCodigo.Select()
    End Sub

    Sub LocalizarAliquota(pCodigo As Integer)
        Dim SQL As String = ""
        Dim rst As New ADODB.Recordset
        Dim Retorno As String

        SQL = "SELECT * "
        SQL &= "FROM `aliquotas_pis_cofins` "
        SQL &= "WHERE `id` = '" & pCodigo & "' "

        ' Consultar returns an empty string when a row was read, "-1" when none matched, and error
        ' text otherwise.
        Retorno = Consultar(SQL, rst)
        If Retorno = "" Then
            txtCodigo.Text = pCodigo
            txtCodigoControle.Text = pCodigo

            cbTipo.SelectedIndex = cbTipo.FindStringExact(rst.Fields("tipo").Value)
            ' Prefixing "01/" turns a stored "03/2024" into "01/03/2024", the first day of that
            ' month. CDate reads it with the current culture, so this expects a day-first date
            ' format.
            dtpCompetencia.Value = CDate("01/" & rst.Fields("mesano").Value)
            txtAliquota.Text = rst.Fields("aliquota").Value
        ElseIf Retorno = "-1" Then
            MsgBox("A alíquota do período especificado não foi encontrada!", MsgBoxStyle.Exclamation)
            LimparCampos()
        Else
            MsgBox("Ocorreu um erro ao consultar a alíquota especificada!" & vbNewLine & vbNewLine & _
                    Retorno, MsgBoxStyle.Exclamation)
            LimparCampos()
        End If

        ' After a "-1" or an error the recordset may not be open, so it is closed only when it is.
        If rst.State = ADODB.ObjectStateEnum.adStateOpen Then rst.Close()

        txtCodigo.Select()
        txtCodigo.SelectAll()
    End Sub

    ''' <summary>
    ''' The tax type and rate are checked first and the rate is parsed. New records are then checked
    ''' for duplicates, and one INSERT or UPDATE is built from the same assignments. After a
    ''' successful insert, the generated id is put into both code fields.
    ''' </summary>
    Private Sub SalvarAliquota()
        Dim SQL As String = ""
        Dim Retorno As String = ""
        Dim rst As New ADODB.Recordset
        Dim NovaAliquota As Boolean = False
        Dim valorAliquota As Double

        If cbTipo.SelectedIndex = -1 Then
            MsgBox("Por favor, selecione o imposto!", MsgBoxStyle.Exclamation)
            cbTipo.Select()
            Exit Sub
        End If

        If txtAliquota.Text = "" Then
            MsgBox("Por favor, digite a alíquota do tipo e mês selecionado!", MsgBoxStyle.Exclamation)
            txtAliquota.Select()
            Exit Sub
        End If

        ' When a comma is present, dots are removed as thousand separators and the comma becomes
        ' the decimal point before an invariant parse. For example, "1.234,5" becomes "1234.5".
        ' Without a comma, a dot is read as the decimal point.
        If Not Double.TryParse(If(txtAliquota.Text.Contains(","), Replace(Replace(txtAliquota.Text, ".", ""), ",", "."), txtAliquota.Text), Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, valorAliquota) Then
            MsgBox("Por favor, digite uma alíquota válida!", MsgBoxStyle.Exclamation)
            txtAliquota.Select()
            Exit Sub
        End If

        'Verificamos se já existe uma alíquota com o mês e tipo informados
        If txtCodigoControle.Text = "" Then
            SQL = "SELECT COUNT(*) AS `qtde` "
            SQL &= "FROM `aliquotas_pis_cofins` "
            SQL &= "WHERE `tipo` = '" & cbTipo.SelectedItem & "' "
            ' dtpCompetencia.Text is the same text written to mesano below, so this comparison
            ' matches the stored form.
            SQL &= "AND `mesano` = '" & dtpCompetencia.Text & "' "

            ' A "-1" result means no row, so the check falls through to the insert. Only other
            ' error text stops the save.
            Retorno = Consultar(SQL, rst)
            If Retorno = "" Then
                If rst.Fields("qtde").Value > 0 Then
                    MsgBox("Já existe alíquota para o tipo de imposto selecionado e para o mês/ano informado!" & vbNewLine & vbNewLine & _
                            "Utilize o botão `Procurar` para localizar e alterar uma alíquota existente.", MsgBoxStyle.Exclamation)
                    Exit Sub
                Else
                    rst.Close()
                End If
            ElseIf Retorno = "-1" Then
            Else
                MsgBox("Ocorreu um erro ao verificar se a alíquota informada já está cadastrada no banco de dados!", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
        End If

        ' Updates skip the duplicate check, so changing the month or type of a loaded record is
        ' not tested against other rows.
        If txtCodigoControle.Text <> "" Then
            NovaAliquota = False

            SQL = "UPDATE `aliquotas_pis_cofins` SET "
        Else
            NovaAliquota = True

            ' The INSERT ... SET form lets both statements share the column assignments built
            ' next.
            SQL = "INSERT INTO `aliquotas_pis_cofins` SET "
        End If

        SQL &= "`mesano` = '" & dtpCompetencia.Text & "', "
        SQL &= "`tipo` = '" & cbTipo.SelectedItem & "', "
        ' The invariant culture always writes a dot as the decimal separator, so a typed "1,65"
        ' goes into the SQL as 1.65 on any locale.
        SQL &= "`aliquota` = " & valorAliquota.ToString(Globalization.CultureInfo.InvariantCulture) & ", "
        SQL &= "`id_usuario` = " & usuario.id & ", "
        ' The timestamp uses the year-month-day 24-hour text form expected by the database column.
        SQL &= "`data_hora_usuario` = '" & Format(Now, "yyyy-MM-dd HH:mm:ss") & "' "
        If txtCodigoControle.Text <> "" Then SQL &= "WHERE `id` = '" & txtCodigoControle.Text & "' "

        Retorno = Executar(SQL, 0)
        If Retorno = "" Then
            'Se não ocorreu nenhum erro ao inserir capturamos o ID gerado
            If txtCodigoControle.Text = "" Then
                txtCodigo.Text = GetLastInsertID("aliquotas_pis_cofins")
                ' Filling the control field makes the next save update this new row instead of
                ' inserting it again.
                txtCodigoControle.Text = txtCodigo.Text
            End If

            MsgBox("Dados gravados com sucesso!", MsgBoxStyle.Information)
        Else
            MsgBox("Ocorreu um erro ao salvar a alíquota!" & vbNewLine & vbNewLine & _
                    Retorno, MsgBoxStyle.Exclamation)
        End If
    End Sub

    Private Sub txtCodigo_GotFocus(sender As Object, e As EventArgs) Handles txtCodigo.GotFocus
        txtCodigo.SelectAll()
    End Sub

    Private Sub txtCodigo_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCodigo.KeyDown
        If txtCodigo.Text <> "" And e.KeyCode = Keys.Enter Then
            ' SuppressKeyPress keeps the Enter key from also reaching the text box. The text is
            ' converted to the Integer parameter.
            e.SuppressKeyPress = True

            LocalizarAliquota(txtCodigo.Text)
        End If
    End Sub

    Private Sub txtCodigo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCodigo.KeyPress
        SomenteInteger(e.KeyChar, txtCodigo, False)
    End Sub

    Private Sub txtAliquota_GotFocus(sender As Object, e As EventArgs) Handles txtAliquota.GotFocus
        txtAliquota.SelectAll()
    End Sub

    Private Sub txtAliquota_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtAliquota.KeyPress
        SomenteDouble(e.KeyChar, txtAliquota, False)
    End Sub

    Private Sub frmCadastroPisCofins_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Shortcuts call PerformClick, so each one takes exactly the same path as clicking its
        ' button, checks included.
        If e.Control Then
            Select Case e.KeyCode
                Case Keys.N
                    e.SuppressKeyPress = True
                    btNova.PerformClick()
                Case Keys.S
                    e.SuppressKeyPress = True
                    btSalvar.PerformClick()
                Case Keys.E
                    e.SuppressKeyPress = True
                    btExcluir.PerformClick()
                Case Keys.L
                    e.SuppressKeyPress = True
                    btLocalizar.PerformClick()
            End Select
        Else
            Select Case e.KeyCode
                Case Keys.F3
                    e.SuppressKeyPress = True
                    btLocalizar.PerformClick()
                Case Keys.Escape
                    e.SuppressKeyPress = True
                    btFechar.PerformClick()
            End Select
        End If
    End Sub

    Private Sub frmCadastroPisCofins_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ShowInTaskbar = GetConfig("sistema.forms.showInTaskbar", True, False, 0)
        BringToFront()

        ' The picker starts on the first day of the current month. This raises ValueChanged, but
        ' the year does not wrap, so no correction is made.
        dtpCompetencia.Value = DateSerial(Now.Year, Now.Month, 1)
    End Sub
End Class
