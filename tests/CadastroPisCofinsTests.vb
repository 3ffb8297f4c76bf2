''' <summary>
''' Drives the PIS/COFINS rate form against a freshly prepared database, taking every step through
''' the form's own buttons. Each Save in the first lambda fixes one more field, so the validation
''' messages appear one by one until a rate is stored. A duplicate for the same tax and month is
''' then refused. The record is reloaded by code and deleted, and a rate with a point decimal is
''' saved last. ResponderMensagens gathers the boxes raised inside each lambda, in order, as the
''' list that is compared.
''' </summary>
Public Class CadastroPisCofinsTests

    <Fact>
    Public Sub SalvarRecusarDuplicadaLocalizarEExcluir()
        PrepararBanco()
        Dim frm As New frmCadastroPisCofins
        frm.Show()
        frm.dtpCompetencia.Value = #3/1/2024#
        ' The order is fixed: no tax chosen, then no rate, then the malformed "7,6,0", then
        ' success, and last the duplicate March 2024 COFINS, which is refused even though its rate
        ' is 8.
        Dim msgs = ResponderMensagens(Sub()
                                          frm.btSalvar.PerformClick() : frm.cbTipo.SelectedItem = "COFINS"
                                          frm.btSalvar.PerformClick() : frm.txtAliquota.Text = "7,6,0"
                                          frm.btSalvar.PerformClick() : frm.txtAliquota.Text = "7,6"
                                          frm.btSalvar.PerformClick()
                                          frm.btNova.PerformClick() : frm.dtpCompetencia.Value = #3/1/2024#
                                          frm.cbTipo.SelectedItem = "COFINS" : frm.txtAliquota.Text = "8" : frm.btSalvar.PerformClick()
                                      End Sub)
        Assert.Equal({"Por favor, selecione o imposto!", "Por favor, digite a alíquota do tipo e mês selecionado!", "Por favor, digite uma alíquota válida!",
                      "Dados gravados com sucesso!", "Já existe alíquota para o tipo de imposto selecionado e para o mês/ano informado!" & vbNewLine & vbNewLine &
                      "Utilize o botão `Procurar` para localizar e alterar uma alíquota existente."}, msgs)
        ' A count of 1 in the same CONCAT shows the duplicate wrote nothing, and "7,6" comes back
        ' as 7.6000 because the column keeps four decimals.
        Assert.Equal("1 03/2024 COFINS 7.6000", ConsultarValor("SELECT CONCAT(COUNT(*), ' ', mesano, ' ', tipo, ' ', aliquota) FROM aliquotas_pis_cofins"))
        frm.btNova.PerformClick()
        frm.txtCodigo.Text = "1"
        ' Enter in the code box loads record 1, and the rate returns with a comma and four
        ' decimals.
        Teclar(frm.txtCodigo, Keys.Enter)
        Assert.Equal({"COFINS", "03/2024", "7,6000"}, {frm.cbTipo.Text, frm.dtpCompetencia.Text, frm.txtAliquota.Text})
        ' Yes answers the delete confirmation; only the final success text is checked.
        msgs = ResponderMensagens(Sub() frm.btExcluir.PerformClick(), DialogResult.Yes)
        Assert.Equal("Alíquota excluída com sucesso!", msgs.Last)
        Assert.Equal(0L, ConsultarValor("SELECT COUNT(*) FROM aliquotas_pis_cofins"))
        ' Sem vírgula, o ponto é a vírgula decimal.
        frm.btNova.PerformClick() : frm.dtpCompetencia.Value = #3/1/2024#
        frm.cbTipo.SelectedItem = "PIS" : frm.txtAliquota.Text = "0.65"
        ResponderMensagens(Sub() frm.btSalvar.PerformClick())
        ' The result is 0.6500, not a value scaled up by reading the point as a thousands mark.
        Assert.Equal("0.6500", ConsultarValor("SELECT CONCAT(aliquota) FROM aliquotas_pis_cofins"))
        FecharJanelas()
    End Sub

End Class
