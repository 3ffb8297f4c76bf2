Public Class CadastroBancosTests

    <Fact>
    Public Sub SalvarELocalizar()
        PrepararBanco()
        Dim frm As New frmCadastroBancos
        frm.Show()
        frm.txtNumero.Text = "341" : frm.txtNome.Text = "Banco Itaú" : frm.txtAgencia.Text = "1234"
        Dim msgs = ResponderMensagens(Sub() frm.btSalvar.PerformClick())
        Assert.Equal({"Dados gravados com sucesso!"}, msgs)
        Assert.Equal("Banco Itaú", ConsultarValor("SELECT nome FROM bancos WHERE numero = '341'"))
        frm.LocalizarBancosCadastro(CInt(frm.txtCodigoPrincipal.Text))
        Encerrar()
    End Sub

End Class
