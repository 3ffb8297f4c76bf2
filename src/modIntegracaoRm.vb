''' <summary>
''' Estornos da contabilização RM: limpam a data de exportação contábil, como o estorno do
''' financeiro (frmIntegracaoFinanceiroRmEstorno) limpa a data de exportação financeira.
''' </summary>
Module modIntegracaoRm

    ''' <summary>
    ''' Estorna a contabilização do faturamento de uma fatura.
    ''' </summary>
    Public Function EstornarFaturaRm(ByVal idFatura As String) As String
        Return ExecutarParametros("UPDATE `faturas` SET `data_exportacao_contabil` = NULL WHERE `id_fatura` = ?", CInt(idFatura))
    End Function

    ''' <summary>
    ''' Estorna a contabilização do recebimento de uma parcela.
    ''' </summary>
    Public Function EstornarRecebimentoRm(ByVal idFatura As String, ByVal parcela As String, ByVal subParcela As String) As String
        Return ExecutarParametros("UPDATE `faturas_det` SET `data_exportacao_contabil` = NULL WHERE `id_fatura` = ? AND `id_parcela` = ? AND `id_sub_parcela` = ?", _
                                  CInt(idFatura), CInt(parcela), CInt(subParcela))
    End Function

End Module
