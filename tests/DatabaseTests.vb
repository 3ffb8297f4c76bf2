''' <summary>
''' Exercises the database layer directly: connecting and reading the connection state, the return
''' conventions of Executar and Consultar, ADODB recordset reads, positioning and a blob write. It
''' ends with the simple search form over bancos. The helpers return an empty string on success and
''' the server's text on error. Consultar returns "-1" when a query finds no rows.
''' </summary>
Public Class DatabaseTests

    <Fact>
    Public Sub ConectarAoServidorCertoEAoErrado()
        PrepararBanco()
        Desconectar()
        ' Nothing listens on port 1, so Conectar returns the driver's message and the state drops
        ' to 0. The same credentials on port 3316 return "" and state 1.
        Assert.Equal("Unable to connect to any of the specified MySQL hosts.", Conectar("127.0.0.1", "1", BancoEmpresa, "fatt", "fatt"))
        Assert.Equal(0, getEstadoConexao())
        Assert.Equal("", Conectar("127.0.0.1", "3316", BancoEmpresa, "fatt", "fatt"))
        Assert.Equal(1, getEstadoConexao())
    End Sub

    <Fact>
    Public Sub ConsultarEExecutar()
        PrepararBanco()
        Dim intLinhas As Integer
        ' The ByRef count receives the rows affected: 2 for the insert and 1 for the delete.
        Assert.Equal("", Executar("INSERT INTO `bancos` (`numero`, `nome`) VALUES ('001', 'Banco do Brasil'), ('104', 'Caixa')", intLinhas))
        Assert.Equal(2, intLinhas)
        Assert.Equal("", Executar("DELETE FROM `bancos` WHERE `numero` = '104'", intLinhas))
        Assert.Equal(1, intLinhas)
        Assert.Equal("", Consultar("SELECT * FROM `bancos`", New ADODB.Recordset))
        ' An empty result is reported as "-1", not as an error text.
        Assert.Equal("-1", Consultar("SELECT * FROM `bancos` WHERE `numero` = '104'", New ADODB.Recordset))
        ' Both helpers pass the server error through unchanged, with the company database name in
        ' front of the table name.
        Assert.Equal("Table '" & BancoEmpresa & ".nada' doesn't exist", Consultar("SELECT * FROM `nada`", New ADODB.Recordset))
        Assert.Equal("Table '" & BancoEmpresa & ".nada' doesn't exist", Executar("DELETE FROM `nada`"))
    End Sub

    <Fact>
    Public Sub LerValoresEPosicoes()
        PrepararBanco()
        ExecutarSql("INSERT INTO `faturas` (`data_emissao`, `valor_total`) VALUES ('2024-03-05', 1234.5), ('2024-04-01', 10)")
        Dim rs As New ADODB.Recordset
        Assert.Equal("", Consultar("SELECT `id_fatura`, `data_emissao`, `valor_total`, `avc_data` FROM `faturas` ORDER BY `id_fatura`", rs))
        ' After Consultar the cursor is on record 1, and RecordCount already gives the full 2.
        Assert.Equal({1, 2}, {rs.AbsolutePosition, rs.RecordCount})
        ' Dates come back as Date, DECIMAL as Decimal and NULL as DBNull.
        Assert.Equal(CObj(#3/5/2024#), rs!data_emissao.Value)
        Assert.Equal(CObj(1234.5D), rs("valor_total").Value)
        Assert.Equal(DBNull.Value, rs.Fields(3).Value)
        rs.MoveNext()
        Assert.Equal(2, rs.AbsolutePosition)
        Assert.Equal(2, rs.Fields("id_fatura").Value)
        rs.MoveFirst()
        Assert.Equal(1, rs.AbsolutePosition)
        Assert.Equal(1, rs.Fields("id_fatura").Value)
        rs.Close()
        ' The closed recordset is reused; no match again gives "-1".
        Assert.Equal("-1", Consultar("SELECT * FROM `faturas` WHERE `id_fatura` = 3", rs))
    End Sub

    ' Como GravaRegistroDanfe grava o código de barras (modNFe.vb).
    <Fact>
    Public Sub GravarBlobPeloRecordset()
        PrepararBanco()
        ExecutarSql("INSERT INTO `impressao_danfe` (`infProt_chNFe`) VALUES ('111'), ('222')")
        Dim rsDanfe As New ADODB.Recordset
        ' Only row 222 is selected, so Update writes the bytes there and row 111 must stay NULL.
        Assert.Equal("", Consultar("SELECT `infProt_chNFe`, `codigo_barras` FROM `impressao_danfe` WHERE `infProt_chNFe` = '222' LIMIT 1 ", rsDanfe))
        rsDanfe.Fields("codigo_barras").Value = New Byte() {137, 80, 0, 255}
        rsDanfe.Update()
        Assert.Equal(DBNull.Value, ConsultarValor("SELECT `codigo_barras` FROM `impressao_danfe` WHERE `infProt_chNFe` = '111'"))
        Dim rs As New ADODB.Recordset
        Assert.Equal("", Consultar("SELECT `codigo_barras` FROM `impressao_danfe` WHERE `infProt_chNFe` = '222'", rs))
        ' Reading back gives the same four bytes, including the zero byte.
        Assert.Equal(New Byte() {137, 80, 0, 255}, rs!codigo_barras.Value)
    End Sub

    <Fact>
    Public Sub LocalizarBancos()
        PrepararBanco()
        ExecutarSql("INSERT INTO `bancos` (`numero`, `nome`, `agencia`, `conta`, `digito_conta`) VALUES ('001', 'Banco do Brasil', '1234', '5678', '9'), ('341', 'Banco Itaú', '4321', '8765', '0')")
        Dim frm As New frmCadastroBancos
        frm.Show()
        frm.btLocalizar.PerformClick()
        Dim frmPesquisa As frmPesquisaSimples = Application.OpenForms.OfType(Of frmPesquisaSimples)().Single()
        ' A search with empty criteria raises no message and finds both banks.
        Assert.Empty(ResponderMensagens(Sub() frmPesquisa.btPesquisar.PerformClick()))
        Assert.Equal("2 registro(s) encontrado(s).", frmPesquisa.labelQtdeRegistros.Text)
        ' The words are matched across columns and regardless of case: "itaú" in the name plus
        ' 8765 in the account leave only bank 341.
        frmPesquisa.txtCriterios.Text = "itaú 8765"
        frmPesquisa.btPesquisar.PerformClick()
        Dim grade As DataGridView = frmPesquisa.Controls.Find("DataGridView1", True).Single()
        Dim linha As DataGridViewRow = grade.Rows.Cast(Of DataGridViewRow)().Single()
        ' The grid shows the code padded to 00002 and the account joined to its digit with a dash.
        ' The last column is empty.
        Assert.Equal({"00002", "341", "4321", "8765-0", "Banco Itaú", ""}, linha.Cells.Cast(Of DataGridViewCell)().Select(Function(c) c.FormattedValue))
        Assert.Equal("Número", grade.Columns(1).HeaderText)
        FecharJanelas()
    End Sub

End Class
