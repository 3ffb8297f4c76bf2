''' <summary>
''' Exercises the concession register through its buttons, with ResponderMensagens answering each
''' dialog. In the first test, Nova asks whether to prefill the contabil accounts and Yes fills
''' them, so conta_fat_cred_rede_basica begins 6101.2.01. Salvar refuses, one message per click,
''' until contract, ONS code and description are given, in that order. The typed 0122001 is stored
''' as 012/2001, and saving again after changing the description updates the same row. Nova answered
''' No clears the form. Code 1 plus Enter reloads the concession, and the search for "norte 4001"
''' finds it, showing the code as 00001 and ending with the form enabled. The second test shows that
''' No keeps both rows, while Yes deletes only the loaded concession 2 and empties the fields.
''' </summary>
Public Class CadastroConcessoesTests

    <Fact>
    Public Sub NovaSalvarAlterarELocalizar()
        PrepararBanco()
        Dim frm As New frmCadastroConcessoes
        frm.Show()
        Dim msgs = ResponderMensagens(Sub()
                                          frm.btNova.PerformClick()
                                          frm.btSalvar.PerformClick() : frm.txtContrato.Text = "0122001"
                                          frm.btSalvar.PerformClick() : frm.txtCodigoOns.Text = "4001"
                                          frm.btSalvar.PerformClick() : frm.txtDescricao.Text = "LT Norte"
                                          frm.btSalvar.PerformClick()
                                          frm.txtDescricao.Text = "LT Norte II" : frm.btSalvar.PerformClick()
                                      End Sub, DialogResult.Yes)
        Assert.Equal({"Deseja que o sistema preencha o início das contas contábeis de acordo com o Manual de Contabilidade?",
                      "Por favor, informe o número do contrato de concessão!", "Por favor, informe o código ONS da concessão!",
                      "Por favor, digite a descrição da concessão!", "Dados gravados com sucesso!", "Dados gravados com sucesso!"}, msgs)
        Assert.Equal("1 012/2001 LT Norte II 6101.2.01", ConsultarValor("SELECT CONCAT(COUNT(*), ' ', contrato, ' ', descricao, ' ', LEFT(conta_fat_cred_rede_basica, 9)) FROM concessoes"))
        ResponderMensagens(Sub() frm.btNova.PerformClick(), DialogResult.No)
        Assert.Equal("", frm.txtDescricao.Text)
        frm.txtCodigo.Text = "1"
        Teclar(frm.txtCodigo, Keys.Enter)
        Assert.Equal({"012/2001", "LT Norte II", "6101.2.01.  .  . ."}, {frm.txtContrato.Text, frm.txtDescricao.Text, frm.txtContaFatCredRedeBasica.Text})
        ResponderMensagens(Sub() frm.btNova.PerformClick(), DialogResult.No)
        frm.btLocalizar.PerformClick()
        Pesquisar("norte 4001")
        Assert.Equal({"00001", "LT Norte II", "True"}, {frm.txtCodigoPrincipal.Text, frm.txtDescricao.Text, frm.Enabled.ToString})
        FecharJanelas()
    End Sub

    <Fact>
    Public Sub ExcluirRemoveSoAConcessaoCarregadaDepoisDoSim()
        PrepararBanco()
        ExecutarSql("INSERT INTO concessoes (contrato, codigo_ons, descricao) VALUES ('012/2001', 4001, 'LT Norte'), ('013/2002', 4002, 'LT Sul')")
        Dim frm As New frmCadastroConcessoes
        frm.Show()
        frm.txtCodigo.Text = "2"
        Teclar(frm.txtCodigo, Keys.Enter)
        Assert.Equal({"Tem certeza de que deseja excluir a concessão selecionada?" & vbNewLine & vbNewLine & "Esta operação não possui retorno."},
                     ResponderMensagens(Sub() frm.btExcluir.PerformClick(), DialogResult.No))
        Assert.Equal(2L, ConsultarValor("SELECT COUNT(*) FROM concessoes"))
        Assert.Equal("Concessão excluída com sucesso!", ResponderMensagens(Sub() frm.btExcluir.PerformClick(), DialogResult.Yes).Last())
        Assert.Equal("LT Norte", ConsultarValor("SELECT GROUP_CONCAT(descricao) FROM concessoes"))
        Assert.Equal({"", ""}, {frm.txtCodigoPrincipal.Text, frm.txtDescricao.Text})
        FecharJanelas()
    End Sub

End Class
