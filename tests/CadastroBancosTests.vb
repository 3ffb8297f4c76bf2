''' <summary>
''' Drives the bank register through its controls, with ResponderMensagens collecting the messages
''' in order and answering the delete confirmation with Yes. A contabil account of 123456 is shown
''' completed under the mask. When two banks are saved both marked as default, only the last one
''' saved keeps the flag ("341 0,001 1"). Code 1 plus Enter reloads the first bank with the box
''' unticked, and deleting it leaves only bank 001.
''' </summary>
Public Class CadastroBancosTests

    <Fact>
    Public Sub SalvarContaPadraoLocalizarEExcluir()
        PrepararBanco()
        Dim frm As New frmCadastroBancos
        frm.Show()
        frm.txtNumero.Text = "341" : frm.txtNome.Text = "Banco Itaú" : frm.txtAgencia.Text = "1234" : frm.chkContaPadrao.Checked = True
        frm.txtContaContabil.Text = "123456"
        ' contabilizacao.contaBancaria + a conta, na máscara ####,#,##,##,##,#,### (em pt-BR a vírgula vira ponto).
        Assert.Equal("1101.1.02.00.12.3.456", frm.txtContaContabilCompleta.Text)
        Dim msgs = ResponderMensagens(Sub()
                                          frm.btSalvar.PerformClick()
                                          frm.btNovo.PerformClick()
                                          frm.txtNumero.Text = "001" : frm.txtNome.Text = "Banco do Brasil" : frm.chkContaPadrao.Checked = True
                                          frm.btSalvar.PerformClick()
                                      End Sub)
        Assert.Equal({"Dados gravados com sucesso!", "Dados gravados com sucesso!"}, msgs)
        Assert.Equal("341 0,001 1", ConsultarValor("SELECT GROUP_CONCAT(numero, ' ', conta_padrao ORDER BY id) FROM bancos"))
        frm.txtCodigo.Text = "1"
        Teclar(frm.txtCodigo, Keys.Enter)
        Assert.Equal({"Banco Itaú", "1234", "123456", "False"}, {frm.txtNome.Text, frm.txtAgencia.Text, frm.txtContaContabil.Text, frm.chkContaPadrao.Checked.ToString})
        msgs = ResponderMensagens(Sub() frm.btExcluir.PerformClick(), DialogResult.Yes)
        Assert.Equal({"Tem certeza de que deseja excluir a conta bancária selecionada?"}, msgs)
        Assert.Equal("001", ConsultarValor("SELECT GROUP_CONCAT(numero) FROM bancos"))
        FecharJanelas()
    End Sub

End Class
