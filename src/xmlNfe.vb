''' <summary>
''' Campos de XMLs de NFe
''' </summary>
Friend Class XmlNFe
    ''' <summary>
    ''' Natureza de operação
    ''' </summary>
    Public ide_natOp As String

    ''' <summary>
    ''' Série
    ''' </summary>
    Public ide_serie As String

    ''' <summary>
    ''' Número do documento fiscal
    ''' </summary>
    Public ide_nNF As String

    ''' <summary>
    ''' Data e hora da emissão
    ''' </summary>
    Public ide_dhEmi As String

    ''' <summary>
    ''' Data e hora de saída / entrega
    ''' </summary>
    Public ide_dhSaiEnt As String

    ''' <summary>
    ''' CNPJ do emitente
    ''' </summary>
    Public emit_CNPJ As String

    ''' <summary>
    ''' Razão Social do emitente
    ''' </summary>
    Public emit_xNome As String

    ''' <summary>
    ''' Endereço: Rua / Avenida / Logradouro
    ''' </summary>
    Public enderEmit_xLgr As String

    ''' <summary>
    ''' Número do endereço do emitente
    ''' </summary>
    Public enderEmit_nro As String

    ''' <summary>
    ''' Complemento
    ''' </summary>
    Public enderEmit_xCpl As String

    ''' <summary>
    ''' Bairro do emitente
    ''' </summary>
    Public enderEmit_xBairro As String

    ''' <summary>
    ''' Município do emitente
    ''' </summary>
    Public enderEmit_xMun As String

    ''' <summary>
    ''' UF do emitente
    ''' </summary>
    Public enderEmit_UF As String

    ''' <summary>
    ''' CEP do emitente
    ''' </summary>
    Public enderEmit_CEP As String

    ''' <summary>
    ''' Número de telefone do emitente
    ''' </summary>
    Public enderEmit_fone As String

    ''' <summary>
    ''' Inscrição Estadual do emitente
    ''' </summary>
    Public emit_IE As String

    ''' <summary>
    ''' Inscrição Municipal do emitente
    ''' </summary>
    Public emit_IM As String

    ''' <summary>
    ''' CNPJ do destinatário
    ''' </summary>
    Public dest_CNPJ As String

    ''' <summary>
    ''' Razão social do destinatário
    ''' </summary>
    Public dest_xNome As String

    ''' <summary>
    ''' Endereço: Rua / Avenida / Logradouro
    ''' </summary>
    Public enderDest_xLgr As String

    ''' <summary>
    ''' Número do endereço do destinatário
    ''' </summary>
    Public enderDest_nro As String

    ''' <summary>
    ''' Complemento do destinatário
    ''' </summary>
    Public enderDest_xCpl As String

    ''' <summary>
    ''' Bairro do destinatário
    ''' </summary>
    Public enderDest_xBairro As String

    ''' <summary>
    ''' Município do destinatário
    ''' </summary>
    Public enderDest_xMun As String

    ''' <summary>
    ''' Estado (UF) do destinatário
    ''' </summary>
    Public enderDest_UF As String

    ''' <summary>
    ''' CEP do destinatário
    ''' </summary>
    Public enderDest_CEP As String

    ''' <summary>
    ''' Número de telefone do destinatário
    ''' </summary>
    Public enderDest_fone As String

    ''' <summary>
    ''' Inscrição Estadual do destinatário
    ''' </summary>
    Public dest_IE As String

    ''' <summary>
    ''' Código do produto
    ''' </summary>
    Public prod_cProd As String

    ''' <summary>
    ''' Descrição do produto
    ''' </summary>
    Public prod_xProd As String

    ''' <summary>
    ''' Código NCM
    ''' </summary>
    Public prod_NCM As String

    ''' <summary>
    ''' CFOP (Código Fiscal de Operações e Prestações)
    ''' </summary>
    Public prod_CFOP As String

    ''' <summary>
    ''' Unidade de medida comercial
    ''' </summary>
    Public prod_uCom As String

    ''' <summary>
    ''' Quantidade comercial
    ''' </summary>
    Public prod_qCom As String

    ''' <summary>
    ''' Valor unitário de comercialização
    ''' </summary>
    Public prod_vUnCom As String

    ''' <summary>
    ''' Valor total bruto dos produtos ou serviços
    ''' </summary>
    Public prod_vProd As String

    ''' <summary>
    ''' Origem da mercadoria
    ''' </summary>
    Public ICMS_orig As String

    ''' <summary>
    ''' CST (Código da situação tributária)
    ''' </summary>
    Public ICMS_CST As String

    ''' <summary>
    ''' Valor da BC do ICMS
    ''' </summary>
    Public ICMSTot_vBC As String

    ''' <summary>
    ''' Valor total do ICMS
    ''' </summary>
    Public ICMSTot_vICMS As String

    ''' <summary>
    ''' Valor da BC do ICMS ST
    ''' </summary>
    Public ICMSTot_vBCST As String

    ''' <summary>
    ''' Valor total do ICMS ST
    ''' </summary>
    Public ICMSTot_vST As String

    ''' <summary>
    ''' Valor total dos produtos e serviços
    ''' </summary>
    Public ICMSTot_vProd As String

    ''' <summary>
    ''' Valor total do frete
    ''' </summary>
    Public ICMSTot_vFrete As String

    ''' <summary>
    ''' Valor total do seguro
    ''' </summary>
    Public ICMSTot_vSeg As String

    ''' <summary>
    ''' Valor total do desconto
    ''' </summary>
    Public ICMSTot_vDesc As String

    ''' <summary>
    ''' Valor total do IPI
    ''' </summary>
    Public ICMSTot_vIPI As String

    ''' <summary>
    ''' Outras despesas acessórias
    ''' </summary>
    Public ICMSTot_vOutro As String

    ''' <summary>
    ''' Valor total da NFe
    ''' </summary>
    Public ICMSTot_vNF As String

    ''' <summary>
    ''' Número da fatura
    ''' </summary>
    Public fat_nFat As String

    ''' <summary>
    ''' Valor original da fatura
    ''' </summary>
    Public fat_vOrig As String

    ''' <summary>
    ''' Valor do desconto da fatura
    ''' </summary>
    Public fat_vDesc As String

    ''' <summary>
    ''' Valor líquido da fatura
    ''' </summary>
    Public fat_vLiq As String

    ''' <summary>
    ''' Número da 1ª duplicata
    ''' </summary>
    Public dup_nDup1 As String

    ''' <summary>
    ''' Data de vencimento da 1ª duplicata
    ''' </summary>
    Public dup_dVenc1 As String

    ''' <summary>
    ''' Valor da 1ª duplicata
    ''' </summary>
    Public dup_vDup1 As String

    ''' <summary>
    ''' Número da 2ª duplicata
    ''' </summary>
    Public dup_nDup2 As String

    ''' <summary>
    ''' Data de vencimento da 2ª duplicata
    ''' </summary>
    Public dup_dVenc2 As String

    ''' <summary>
    ''' Valor da 2ª duplicata
    ''' </summary>
    Public dup_vDup2 As String

    ''' <summary>
    ''' Número da 3ª duplicata
    ''' </summary>
    Public dup_nDup3 As String

    ''' <summary>
    ''' Data de vencimento da 3ª duplicata
    ''' </summary>
    Public dup_dVenc3 As String

    ''' <summary>
    ''' Valor da 3ª duplicata
    ''' </summary>
    Public dup_vDup3 As String

    ''' <summary>
    ''' Informações complementares de interesse do contribuinte
    ''' </summary>
    Public infAdic_infCpl As String

    ''' <summary>
    ''' Chave de acesso da NFe
    ''' </summary>
    Public infProt_chNFe As String

    ''' <summary>
    ''' Número do protocolo de autorização da NFe
    ''' </summary>
    Public infProt_nProt As String

    ''' <summary>
    ''' Data e hora de processamento do protocolo de autorização
    ''' </summary>
    Public infProt_dhRecbto As String

End Class
