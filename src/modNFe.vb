Imports System.IO
Imports GemBox.Spreadsheet
Imports System.Xml
Imports CrystalDecisions.CrystalReports.Engine
Imports ADODB
Imports CrystalDecisions.Shared

''' <summary>
''' Module-wide convention: Consultar and Executar signal success with an empty string, and every
''' check here tests for "" rather than for a specific error code.
''' </summary>
Module modNFe


    ''' <summary>
    ''' Return a List(Of IcmsAgente) with the cutomers ICMS config for NF-e emitting.
    ''' </summary>
    Public Function GetAgentesIcms() As List(Of IcmsAgente)

        Dim sSql As String = ""
        Dim sRetorno As String = ""
        Dim rs As New Recordset

        Dim listIcmsAg As New List(Of IcmsAgente)

        ' Only customers with a non-empty nfe_icms_cst are loaded; COALESCE makes a NULL CST count
        ' as empty, so those customers are left out too.
        sSql = "SELECT `codigo_ons`, `nfe_icms_orig`, `nfe_icms_cst`, `nfe_icms_modbc`, `nfe_icms_picms` "
        sSql = sSql & "FROM " & strTabelaClientes & " "
        sSql = sSql & "WHERE CONVERT(COALESCE(`nfe_icms_cst`, '') USING utf8) != '' "

        sRetorno = Consultar(sSql, rs)

        If sRetorno = "" Then

            While rs.EOF = False

                Dim objectIcmsAgente As New IcmsAgente

                objectIcmsAgente.codigoOns = rs.Fields("codigo_ons").Value
                objectIcmsAgente.nfeIcmsOrig = rs.Fields("nfe_icms_orig").Value
                objectIcmsAgente.nfeIcmsCst = rs.Fields("nfe_icms_cst").Value.ToString
                objectIcmsAgente.nfeIcmsModBc = rs.Fields("nfe_icms_modbc").Value
                objectIcmsAgente.nfeIcmsPIcms = rs.Fields("nfe_icms_picms").Value

                listIcmsAg.Add(objectIcmsAgente)
                rs.MoveNext()

            End While

            ' A successful query with no matching rows returns an empty list, not Nothing.
            Return listIcmsAg

        End If

        ' Nothing means the query failed, so callers have to tell it apart from an empty list.
        Return Nothing

    End Function


    ''' <summary>
    ''' Return the first number of Id_NF-e available for issuing.
    ''' </summary>
    ''' <param name="numeracaoInicial">The first sequential number to be used in the emitting procces.</param>
    ''' <returns></returns>
    Public Function GetFirstAvailableIdNFe(numeracaoInicial As Integer) As Integer

        Dim sSql As String = ""
        Dim sRetorno As String = ""
        Dim rs As New Recordset

        Dim listIdNfe As New List(Of Integer)

        ' Numbers already on a bill and numbers recorded as cancelled are both taken, so a
        ' cancelled number is never handed out again.
        sSql = "SELECT `id_nfe` "
        sSql += "FROM `faturas` "
        sSql += "WHERE `id_nfe` IS NOT NULL "
        sSql += "UNION ALL "
        sSql += "SELECT `id_nfe` "
        sSql += "FROM `nfe_numeracao_cancelada` "
        sSql += "GROUP BY 1 "
        sSql += "ORDER BY 1 "

        ' The result may hold the same id more than once; Except below works on distinct values,
        ' so repeats do no harm.
        sRetorno = Consultar(sSql, rs)

        If sRetorno = "" Then
            While rs.EOF = False
                listIdNfe.Add(rs.Fields("id_nfe").Value)
                rs.MoveNext()
            End While

            ' Range is lazy and Except yields the lowest candidate not yet used, so gaps are
            ' filled before the sequence grows. Example: numeracaoInicial = 100 and used ids {100,
            ' 101, 103} give 102. The count Int32.MaxValue - numeracaoInicial keeps the range
            ' ending at Int32.MaxValue - 1.
            Dim intId As Integer = Enumerable.Range(numeracaoInicial, Int32.MaxValue - numeracaoInicial).Except(listIdNfe).FirstOrDefault()

            Return intId

        ElseIf sRetorno = "-1" Then

            Return numeracaoInicial

        Else

            Return 1

        End If

    End Function


    ''' <summary>
    ''' Return a filepath for a NF-e file in the xml repository
    ''' </summary>
    ''' <param name="pCaminhoRepositorio">The path to the XML files repository.</param>
    ''' <param name="pIdNFe">The NF-e id number to looking for.</param>
    ''' <returns></returns>
    Public Function GetCaminhoXmlNfe(pCaminhoRepositorio As String, pIdNFe As Integer) As String

        Dim iTotalArquivos As Integer
        Dim strCaminhoarquivo As String = ""

        ' An empty or missing folder gives "", the same value as "not found".
        If pCaminhoRepositorio = "" Or Directory.Exists(pCaminhoRepositorio) = False Then
            'Repository path is null or doesn't exist 
            Return ""
        End If

        ' The first match is taken in whatever order GetFiles returns, so if two files share an
        ' invoice number, the one returned first wins.
        Dim sEntries As String() = Directory.GetFiles(pCaminhoRepositorio)

        'Run thru the XML file repository
        iTotalArquivos = sEntries.Count() - 1

        For i As Integer = 0 To iTotalArquivos

            ' The file name has to begin with the 44-digit access key, so shorter names and
            ' non-.xml files are skipped.
            If Path.GetFileNameWithoutExtension(sEntries(i)).Length >= 44 And Path.GetExtension(sEntries(i)) = ".xml" Then
                ' Mid is 1-based. Characters 26 to 34 of the access key hold the nine-digit
                ' invoice number (nNF), e.g. "000001234" gives 1234. A name with non-digits in
                ' that slot makes Convert.ToInt32 throw, and the whole scan stops.
                If Convert.ToInt32(Mid(Path.GetFileName(sEntries(i)), 26, 9)) = pIdNFe Then
                    strCaminhoarquivo = sEntries(i)
                    Exit For
                End If
            End If

        Next

        If strCaminhoarquivo = "" Then
            Return ""
        Else
            Return strCaminhoarquivo
        End If


    End Function


    ''' <summary>
    ''' Reads the file informed and extracts the NF-e id and number 
    ''' </summary>
    ''' <param name="pCaminho"></param>
    ''' <param name="pId"></param>
    ''' <param name="pNnf"></param>
    ''' <remarks></remarks>
    Public Sub GetIdNnfFromXML(pCaminho As String, ByRef pId As String, ByRef pNnf As String)

        Dim xmlDSet As New DataSet

        ' Only the file name is checked here. A name that doesn't fit sets both outputs to "0"
        ' without opening the file.
        If Path.GetFileNameWithoutExtension(pCaminho).Length >= 44 And Path.GetExtension(pCaminho) = ".xml" Then

            'Read the file in a DataSet object
            xmlDSet.ReadXml(pCaminho)

            ' ReadXml turns each XML element into a DataTable of the same name. Only the first row
            ' is read, and a file with no <infNFe> or <ide> throws because Tables(...) returns
            ' Nothing.
            pId = xmlDSet.Tables("infNFe").Rows(0).Item("Id")
            pNnf = xmlDSet.Tables("ide").Rows(0).Item("nNF")

        Else
            pId = 0
            pNnf = 0
        End If

    End Sub


    ''' <summary>
    ''' Search thru the XML repository and retrieve the NF-e access key
    ''' </summary>
    ''' <param name="pCaminhoRepositorio">The path to the XML files repository.</param>
    ''' <param name="pIdNfe">The NF-e id number.</param>
    ''' <returns>A string containing the key (44 digits).</returns>
    ''' <remarks>This code expects 
    ''' 1.that the XML was saved to the repository folder with the pattern: (aaaa.mm + 36 valid chars + -procNfe + .xml)</remarks>
    Public Function GetChaveAcessoNfeByFilename(pCaminhoRepositorio As String, pIdNfe As Integer) As String

        Dim iTotalArquivos As Integer

        If pCaminhoRepositorio = "" Or Directory.Exists(pCaminhoRepositorio) = False Then
            'Repository path is null or or doesn't exist 
            Return ""
        End If

        Dim sEntries As String() = Directory.GetFiles(pCaminhoRepositorio)
        Dim strCaminhoarquivo As String = ""
        Dim strIdNfe As String = ""

        'Run thru the XML file repository
        iTotalArquivos = sEntries.Count() - 1

        For i As Integer = 0 To iTotalArquivos

            ' Four filters must all pass: a key-length name, a .xml extension, a size over 1024
            ' bytes as reported by GetFileSize, and a name ending in "-procNfe". The first 44
            ' characters of a file that passes are returned as the key.
            If Path.GetFileNameWithoutExtension(sEntries(i)).Length >= 44 And Path.GetExtension(sEntries(i)) = ".xml" And GetFileSize(sEntries(i)) > 1024 And Right(Path.GetFileNameWithoutExtension(sEntries(i)), 8) = "-procNfe" Then
                'XML file seems valid. Retrive the NF-e number
                If Convert.ToInt32(Mid(Path.GetFileName(sEntries(i)), 26, 9)) = pIdNfe.ToString.PadLeft(9, "0") Then
                    'XML filename contains the same NF-e number
                    Return Left(System.IO.Path.GetFileName(sEntries(i)), 44)
                End If

            End If

        Next

        ' "" means no file in the folder matched the invoice number.
        Return ""

    End Function


    ''' <summary>
    ''' Search thru the XML repository and retrieve the NF-e access key
    ''' </summary>
    ''' <param name="pCaminhoRepositorio">The path to the XML files repository.</param>
    ''' <param name="pCnpjEmitente">The CNPJ of the emitting company.</param>
    ''' <param name="pIdFatura">The value from the tag <![CDATA[<nFat>]]> of the XML.</param>
    ''' <param name="pArquivosAnalisados">A reference for a List (Of String) to store the already analized files from the repository.</param>
    ''' <returns>A string containing the key (44 digits).</returns>
    ''' <remarks>This code expects 
    ''' 1.that the XML was saved to the repository folder with the pattern: (aaaa.mm + 36 valid chars); 
    ''' 2.that the NF-e (XML) file contains the tag fat.nFat defining the id_fatura.</remarks>
    Public Function GetChaveAcessoNfeByTag(pCaminhoRepositorio As String, pCnpjEmitente As String, pIdFatura As String, ByRef pArquivosAnalisados As List(Of String)) As String

        Dim iTotalArquivos As Integer

        If pCaminhoRepositorio = "" Or Directory.Exists(pCaminhoRepositorio) = False Then
            Return ""
        End If

        Dim sEntries As String() = Directory.GetFiles(pCaminhoRepositorio)
        Dim xmlDSet As DataSet
        Dim strCnpjGet As String
        Dim iIdFaturaGet As Integer

        iTotalArquivos = sEntries.Count() - 1

        For i As Integer = 0 To iTotalArquivos

            ' Only files named with a leading access key are opened.
            If Path.GetFileNameWithoutExtension(sEntries(i)).Length >= 44 And Path.GetExtension(sEntries(i)) = ".xml" Then

                ' pArquivosAnalisados is shared between calls. Only files that matched are added
                ' to it, so a file already returned is never returned again, while files that
                ' didn't match are reopened on every call.
                If Not pArquivosAnalisados.Contains(sEntries(i)) Then

                    xmlDSet = New DataSet
                    ' ReadXml throws on a malformed file, and that ends the whole scan.
                    xmlDSet.ReadXml(sEntries(i))

                    'XML file seems valid. Retrive the emitter CNPJ
                    strCnpjGet = GetDataSetColumnValue("emit", "CNPJ", xmlDSet)

                    ' nFat is only read once the emitter CNPJ matches. A matching file without a
                    ' numeric <nFat> throws when converted to Integer.
                    If strCnpjGet = pCnpjEmitente Then
                        'Same emitter. Compare the bill id
                        iIdFaturaGet = GetDataSetColumnValue("fat", "nFat", xmlDSet)

                        If iIdFaturaGet = pIdFatura Then
                            ' The file is recorded before its key is returned, so the next call
                            ' with the same list skips it.
                            pArquivosAnalisados.Add(sEntries(i))
                            Return Left(System.IO.Path.GetFileName(sEntries(i)), 44)
                        End If
                    End If

                End If

            End If

        Next

        Return ""

    End Function


    ''' <summary>
    ''' Search thru the XML repository and retrieve the NF-e access key, matching the first duplicata of the XML with the bills in the database
    ''' </summary>
    ''' <param name="pCaminhoRepositorio">The path to the XML files repository.</param>
    ''' <param name="pCnpjEmitente">The CNPJ of the emitting company.</param>
    ''' <param name="pIdFatura">The bill id to look for.</param>
    ''' <param name="pArquivosAnalisados">A reference for a List (Of String) to store the already analized files from the repository.</param>
    ''' <returns>A string containing the key (44 digits).</returns>
    ''' <remarks>This code expects 
    ''' 1.that the XML was saved to the repository folder with the pattern: (aaaa.mm + 36 valid chars); 
    ''' 2.that the NF-e (XML) file contains the tag dup with the due date and value of the bill.</remarks>
    Public Function GetChaveAcessoNfeForced(pCaminhoRepositorio As String, pCnpjEmitente As String, pIdFatura As String, ByRef pArquivosAnalisados As List(Of String)) As String

        Dim iTotalArquivos As Integer

        If pCaminhoRepositorio = "" Or Directory.Exists(pCaminhoRepositorio) = False Then
            Return ""
        End If

        Dim sEntries As String() = Directory.GetFiles(pCaminhoRepositorio)
        Dim xmlDSet As DataSet
        Dim strCnpjGet As String

        Dim dtDuplicata1Venc As Date
        Dim numDuplicata1Vdup As Double
        Dim iIdFaturaye As Double

        Dim sSql As String = ""
        Dim sRet As String = ""
        Dim rs As Recordset
        Dim strCodOns As String = ""

        iTotalArquivos = sEntries.Count() - 1

        For i As Integer = 0 To iTotalArquivos

            If Path.GetFileNameWithoutExtension(sEntries(i)).Length >= 44 And Path.GetExtension(sEntries(i)) = ".xml" Then

                If Not pArquivosAnalisados.Contains(sEntries(i)) Then

                    xmlDSet = New DataSet
                    xmlDSet.ReadXml(sEntries(i))
                    rs = New Recordset
                    ' The first four characters of the receiver name are used as codigo_ons to
                    ' filter bills by customer.
                    strCodOns = Left(GetDataSetColumnValue("dest", "xNome", xmlDSet), 4)
                    'XML file seems valid. Retrive the duplicata vencimento and valor.
                    strCnpjGet = GetDataSetColumnValue("emit", "CNPJ", xmlDSet)
                    ' Only the first <dup> is used. Its dVenc must convert to Date, and a missing
                    ' <dup> gives "", which throws.
                    dtDuplicata1Venc = GetDataSetColumnValue("dup", "dVenc", xmlDSet)
                    ' vDup is written with a dot as the decimal mark, e.g. "1500.25" or "1500".
                    numDuplicata1Vdup = Double.Parse(GetDataSetColumnValue("dup", "vDup", xmlDSet), Globalization.CultureInfo.InvariantCulture)

                    If strCnpjGet = pCnpjEmitente Then

                        ' The amount has to come out with a dot as the decimal mark, e.g. "1234.56".
                        sSql = "SELECT c.`id_fatura` " &
                            "FROM  faturas_det d, " &
                            "faturas c " &
                            "WHERE d.valor_parcela =" & numDuplicata1Vdup.ToString("0.00", Globalization.CultureInfo.InvariantCulture) & " " &
                            "and d.data_vencimento = '" & Format(dtDuplicata1Venc, "yyyy-MM-dd") & "' " &
                            "and d.`id_fatura` =c.`id_fatura`  " &
                            "AND c.codigo_ons='" & SetStringMySql(strCodOns) & "'"

                        sRet = Consultar(sSql, rs)

                        ' Only the first row of the result is read, even if several bills share
                        ' the same amount, due date and customer.
                        If sRet = "" Then
                            iIdFaturaye = Format(rs.Fields("id_fatura").Value, "000000")
                            rs.Close()
                        End If

                        If iIdFaturaye = pIdFatura Then
                            pArquivosAnalisados.Add(sEntries(i))
                            Return Left(System.IO.Path.GetFileName(sEntries(i)), 44)
                        End If
                    End If

                End If

            End If

        Next

        Return ""

    End Function


    ''' <summary>
    ''' Read and save the needed data of the XML for NF-e carried by the bills to the customers.
    ''' </summary>
    ''' <param name="pCaminhoXml">The path for the XML file to be read.</param>
    Public Function GetDadosXmlNfe(pCaminhoXml As String) As XmlNFe

        Dim xmlDSet As New DataSet

        ' A missing file and any read error (see the Catch) both return Nothing.
        ' GravaRegistroDanfe treats both as failure.
        If File.Exists(pCaminhoXml) Then
            Try

                xmlDSet.ReadXml(pCaminhoXml)

                Dim xmlNotaFiscal As New XmlNFe

                'Tag <ide>
                xmlNotaFiscal.ide_natOp = GetDataSetColumnValue("ide", "natOp", xmlDSet)
                xmlNotaFiscal.ide_serie = GetDataSetColumnValue("ide", "serie", xmlDSet)
                xmlNotaFiscal.ide_nNF = GetDataSetColumnValue("ide", "nNF", xmlDSet)
                xmlNotaFiscal.ide_dhEmi = GetDataSetColumnValue("ide", "dhEmi", xmlDSet)
                xmlNotaFiscal.ide_dhSaiEnt = GetDataSetColumnValue("ide", "dhSaiEnt", xmlDSet)

                'Tag <emit>
                xmlNotaFiscal.emit_CNPJ = GetDataSetColumnValue("emit", "CNPJ", xmlDSet)
                xmlNotaFiscal.emit_xNome = GetDataSetColumnValue("emit", "xNome", xmlDSet)
                xmlNotaFiscal.enderEmit_xLgr = GetDataSetColumnValue("enderEmit", "xLgr", xmlDSet)
                xmlNotaFiscal.enderEmit_nro = GetDataSetColumnValue("enderEmit", "nro", xmlDSet)
                xmlNotaFiscal.enderEmit_xCpl = GetDataSetColumnValue("enderEmit", "xCpl", xmlDSet)
                xmlNotaFiscal.enderEmit_xBairro = GetDataSetColumnValue("enderEmit", "xBairro", xmlDSet)
                xmlNotaFiscal.enderEmit_xMun = GetDataSetColumnValue("enderEmit", "xMun", xmlDSet)
                xmlNotaFiscal.enderEmit_UF = GetDataSetColumnValue("enderEmit", "UF", xmlDSet)
                xmlNotaFiscal.enderEmit_CEP = GetDataSetColumnValue("enderEmit", "CEP", xmlDSet)
                xmlNotaFiscal.enderEmit_fone = GetDataSetColumnValue("enderEmit", "fone", xmlDSet)
                xmlNotaFiscal.emit_IE = GetDataSetColumnValue("emit", "IE", xmlDSet)
                xmlNotaFiscal.emit_IM = GetDataSetColumnValue("emit", "IM", xmlDSet)

                'Tag <dest>
                xmlNotaFiscal.dest_CNPJ = GetDataSetColumnValue("dest", "CNPJ", xmlDSet)
                xmlNotaFiscal.dest_xNome = GetDataSetColumnValue("dest", "xNome", xmlDSet)
                xmlNotaFiscal.enderDest_xLgr = GetDataSetColumnValue("enderDest", "xLgr", xmlDSet)
                xmlNotaFiscal.enderDest_nro = GetDataSetColumnValue("enderDest", "nro", xmlDSet)
                xmlNotaFiscal.enderDest_xCpl = GetDataSetColumnValue("enderDest", "xCpl", xmlDSet)
                xmlNotaFiscal.enderDest_xBairro = GetDataSetColumnValue("enderDest", "xBairro", xmlDSet)
                xmlNotaFiscal.enderDest_xMun = GetDataSetColumnValue("enderDest", "xMun", xmlDSet)
                xmlNotaFiscal.enderDest_UF = GetDataSetColumnValue("enderDest", "UF", xmlDSet)
                xmlNotaFiscal.enderDest_CEP = GetDataSetColumnValue("enderDest", "CEP", xmlDSet)
                xmlNotaFiscal.enderDest_fone = GetDataSetColumnValue("enderDest", "fone", xmlDSet)
                xmlNotaFiscal.dest_IE = GetDataSetColumnValue("dest", "IE", xmlDSet)

                'Tag <prod>
                xmlNotaFiscal.prod_cProd = GetDataSetColumnValue("prod", "cProd", xmlDSet)
                ' Only row 0 of <prod> is read, so an invoice with several items keeps only the
                ' first item here.
                xmlNotaFiscal.prod_xProd = GetDataSetColumnValue("prod", "xProd", xmlDSet)
                xmlNotaFiscal.prod_NCM = GetDataSetColumnValue("prod", "NCM", xmlDSet)
                xmlNotaFiscal.prod_CFOP = GetDataSetColumnValue("prod", "CFOP", xmlDSet)
                xmlNotaFiscal.prod_uCom = GetDataSetColumnValue("prod", "uCom", xmlDSet)
                xmlNotaFiscal.prod_qCom = GetDataSetColumnValue("prod", "qCom", xmlDSet)
                xmlNotaFiscal.prod_vUnCom = GetDataSetColumnValue("prod", "vUnCom", xmlDSet)
                xmlNotaFiscal.prod_vProd = GetDataSetColumnValue("prod", "vProd", xmlDSet)

                'Tag <ICMS00>, <ICMS10>, <ICMS20>, <ICMS30>, <ICMS40>, <ICMS51>, <ICMS60>, <ICMS70> e <ICMS90>


                If xmlNotaFiscal.ICMS_orig = "" And xmlNotaFiscal.ICMS_CST = "" Then
                    ' The ICMS groups are tried in order from ICMS00 to ICMS90, and the first
                    ' group that gives a non-empty orig or CST wins. Nothing compares equal to ""
                    ' in VB, so unset fields also pass the first test.
                    xmlNotaFiscal.ICMS_orig = GetDataSetColumnValue("ICMS00", "orig", xmlDSet)
                    xmlNotaFiscal.ICMS_CST = GetDataSetColumnValue("ICMS00", "CST", xmlDSet)
                End If
                If xmlNotaFiscal.ICMS_orig = "" And xmlNotaFiscal.ICMS_CST = "" Then
                    xmlNotaFiscal.ICMS_orig = GetDataSetColumnValue("ICMS10", "orig", xmlDSet)
                    xmlNotaFiscal.ICMS_CST = GetDataSetColumnValue("ICMS10", "CST", xmlDSet)
                End If
                If xmlNotaFiscal.ICMS_orig = "" And xmlNotaFiscal.ICMS_CST = "" Then
                    xmlNotaFiscal.ICMS_orig = GetDataSetColumnValue("ICMS20", "orig", xmlDSet)
                    xmlNotaFiscal.ICMS_CST = GetDataSetColumnValue("ICMS20", "CST", xmlDSet)
                End If
                If xmlNotaFiscal.ICMS_orig = "" And xmlNotaFiscal.ICMS_CST = "" Then
                    xmlNotaFiscal.ICMS_orig = GetDataSetColumnValue("ICMS30", "orig", xmlDSet)
                    xmlNotaFiscal.ICMS_CST = GetDataSetColumnValue("ICMS30", "CST", xmlDSet)
                End If
                If xmlNotaFiscal.ICMS_orig = "" And xmlNotaFiscal.ICMS_CST = "" Then
                    xmlNotaFiscal.ICMS_orig = GetDataSetColumnValue("ICMS40", "orig", xmlDSet)
                    xmlNotaFiscal.ICMS_CST = GetDataSetColumnValue("ICMS40", "CST", xmlDSet)
                End If
                If xmlNotaFiscal.ICMS_orig = "" And xmlNotaFiscal.ICMS_CST = "" Then
                    xmlNotaFiscal.ICMS_orig = GetDataSetColumnValue("ICMS51", "orig", xmlDSet)
                    xmlNotaFiscal.ICMS_CST = GetDataSetColumnValue("ICMS51", "CST", xmlDSet)
                End If
                If xmlNotaFiscal.ICMS_orig = "" And xmlNotaFiscal.ICMS_CST = "" Then
                    xmlNotaFiscal.ICMS_orig = GetDataSetColumnValue("ICMS60", "orig", xmlDSet)
                    xmlNotaFiscal.ICMS_CST = GetDataSetColumnValue("ICMS60", "CST", xmlDSet)
                End If
                If xmlNotaFiscal.ICMS_orig = "" And xmlNotaFiscal.ICMS_CST = "" Then
                    xmlNotaFiscal.ICMS_orig = GetDataSetColumnValue("ICMS70", "orig", xmlDSet)
                    xmlNotaFiscal.ICMS_CST = GetDataSetColumnValue("ICMS70", "CST", xmlDSet)
                End If
                If xmlNotaFiscal.ICMS_orig = "" And xmlNotaFiscal.ICMS_CST = "" Then
                    xmlNotaFiscal.ICMS_orig = GetDataSetColumnValue("ICMS90", "orig", xmlDSet)
                    xmlNotaFiscal.ICMS_CST = GetDataSetColumnValue("ICMS90", "CST", xmlDSet)
                End If

                'Tag <ICMSTot>
                xmlNotaFiscal.ICMSTot_vBC = GetDataSetColumnValue("ICMSTot", "vBC", xmlDSet)
                xmlNotaFiscal.ICMSTot_vICMS = GetDataSetColumnValue("ICMSTot", "vICMS", xmlDSet)
                xmlNotaFiscal.ICMSTot_vBCST = GetDataSetColumnValue("ICMSTot", "vBCST", xmlDSet)
                xmlNotaFiscal.ICMSTot_vST = GetDataSetColumnValue("ICMSTot", "vST", xmlDSet)
                xmlNotaFiscal.ICMSTot_vProd = GetDataSetColumnValue("ICMSTot", "vProd", xmlDSet)
                xmlNotaFiscal.ICMSTot_vFrete = GetDataSetColumnValue("ICMSTot", "vFrete", xmlDSet)
                xmlNotaFiscal.ICMSTot_vSeg = GetDataSetColumnValue("ICMSTot", "vSeg", xmlDSet)
                xmlNotaFiscal.ICMSTot_vDesc = GetDataSetColumnValue("ICMSTot", "vDesc", xmlDSet)
                xmlNotaFiscal.ICMSTot_vIPI = GetDataSetColumnValue("ICMSTot", "vIPI", xmlDSet)
                xmlNotaFiscal.ICMSTot_vOutro = GetDataSetColumnValue("ICMSTot", "vOutro", xmlDSet)
                xmlNotaFiscal.ICMSTot_vNF = GetDataSetColumnValue("ICMSTot", "vNF", xmlDSet)

                'Tag <fat>
                xmlNotaFiscal.fat_nFat = GetDataSetColumnValue("fat", "nFat", xmlDSet)
                xmlNotaFiscal.fat_vOrig = GetDataSetColumnValue("fat", "vOrig", xmlDSet)
                xmlNotaFiscal.fat_vDesc = GetDataSetColumnValue("fat", "vDesc", xmlDSet)
                xmlNotaFiscal.fat_vLiq = GetDataSetColumnValue("fat", "vLiq", xmlDSet)

                'Tag <dup>
                xmlNotaFiscal.dup_nDup1 = GetDataSetColumnValue("dup", "nDup", xmlDSet)
                xmlNotaFiscal.dup_dVenc1 = GetDataSetColumnValue("dup", "dVenc", xmlDSet)
                xmlNotaFiscal.dup_vDup1 = GetDataSetColumnValue("dup", "vDup", xmlDSet)

                ' Row indexes 1 and 2 are the second and third <dup>. Any further installments are
                ' ignored, and a missing one gives "".
                xmlNotaFiscal.dup_nDup2 = GetDataSetColumnValue("dup", "nDup", xmlDSet, 1)
                xmlNotaFiscal.dup_dVenc2 = GetDataSetColumnValue("dup", "dVenc", xmlDSet, 1)
                xmlNotaFiscal.dup_vDup2 = GetDataSetColumnValue("dup", "vDup", xmlDSet, 1)

                xmlNotaFiscal.dup_nDup3 = GetDataSetColumnValue("dup", "nDup", xmlDSet, 2)
                xmlNotaFiscal.dup_dVenc3 = GetDataSetColumnValue("dup", "dVenc", xmlDSet, 2)
                xmlNotaFiscal.dup_vDup3 = GetDataSetColumnValue("dup", "vDup", xmlDSet, 2)

                'Tag <infAdic>
                xmlNotaFiscal.infAdic_infCpl = GetDataSetColumnValue("infAdic", "infCpl", xmlDSet)

                'Tag <infProt>
                xmlNotaFiscal.infProt_chNFe = GetDataSetColumnValue("infProt", "chNFe", xmlDSet)
                xmlNotaFiscal.infProt_nProt = GetDataSetColumnValue("infProt", "nProt", xmlDSet)
                xmlNotaFiscal.infProt_dhRecbto = GetDataSetColumnValue("infProt", "dhRecbto", xmlDSet)

                Return xmlNotaFiscal

            Catch ex As Exception

                Return Nothing

            End Try

        End If

        Return Nothing

    End Function


    ''' <summary>
    ''' Return a field value of a dataset datatable as the column and row informed.
    ''' </summary>
    ''' <param name="tableName">The targeted datatable name containing the column and the row.</param>
    ''' <param name="columnName">The targeted datatable column name.</param>
    ''' <param name="dataSet">The dataset object contaning the datatable.</param>
    ''' <param name="rowIndex">The row index to take the value. Default: 0</param>
    ''' <returns></returns>
    Public Function GetDataSetColumnValue(ByVal tableName As String, columnName As String, dataSet As Data.DataSet, Optional rowIndex As Integer = 0) As String

        ' A missing table, column or row each returns "", so optional tags never throw here.
        If dataSet.Tables.Contains(tableName) Then

            If dataSet.Tables(tableName).Columns.Contains(columnName) Then

                If dataSet.Tables(tableName).Rows.Count > rowIndex Then
                    ' The cell is converted to String. A DBNull cell throws; ReadXml leaves one
                    ' when an element is absent in this row but present in another row of the same
                    ' table.
                    Return dataSet.Tables(tableName).Rows(rowIndex).Item(columnName)
                End If

            End If

        End If

        Return ""

    End Function


    ''' <summary>
    ''' Updates the table impressao_danfe to contain a new set of DANFE data to print
    ''' </summary>
    ''' <param name="caminhoArquivoXml">The path of the target XML file.</param>
    ''' <remarks></remarks>
    Public Function GravaRegistroDanfe(caminhoArquivoXml As String) As Boolean

        Dim strSql As String = ""
        Dim sRetorno As String = ""

        'Recupera os principais dados a serem impressos no formulário DANFe PDF
        Dim xmlNFe As XmlNFe = GetDadosXmlNfe(caminhoArquivoXml)

        If xmlNFe Is Nothing Then
            'XML file not found or unable to open.
            Return False
        End If

        ' The table is emptied first so that it holds exactly one invoice. The report routines
        ' below read it with SELECT * and no filter. If the INSERT fails, the table stays empty.
        Dim sql As String = "DELETE FROM `impressao_danfe` "
        Dim numAf As Integer = 0

        sRetorno = Executar(sql, numAf)

        If sRetorno <> "" Then
            Return False
        End If

        ' INSERT ... SET is MySQL syntax. Text goes through SetStringMySql, and amounts go
        ' unquoted when they parse as numbers.
        strSql = "INSERT INTO `impressao_danfe` SET "
        strSql += "`ide_natOp` = '" & SetStringMySql(xmlNFe.ide_natOp) & "', "
        strSql += "`ide_serie` = '" & SetStringMySql(xmlNFe.ide_serie) & "', "
        strSql += "`ide_nNF` = '" & SetStringMySql(xmlNFe.ide_nNF) & "', "
        strSql += "`ide_dhEmi` = '" & SetStringMySql(xmlNFe.ide_dhEmi) & "', "
        strSql += "`ide_dhSaiEnt` = '" & SetStringMySql(xmlNFe.ide_dhSaiEnt) & "', "
        strSql += "`emit_CNPJ` = '" & SetStringMySql(xmlNFe.emit_CNPJ) & "', "
        strSql += "`emit_xNome` = '" & SetStringMySql(xmlNFe.emit_xNome) & "', "
        strSql += "`enderEmit_xLgr` = '" & SetStringMySql(xmlNFe.enderEmit_xLgr) & "', "
        strSql += "`enderEmit_nro` = '" & SetStringMySql(xmlNFe.enderEmit_nro) & "', "
        strSql += "`enderEmit_xCpl` = '" & SetStringMySql(xmlNFe.enderEmit_xCpl) & "', "
        strSql += "`enderEmit_xBairro` = '" & SetStringMySql(xmlNFe.enderEmit_xBairro) & "', "
        strSql += "`enderEmit_xMun` = '" & SetStringMySql(xmlNFe.enderEmit_xMun) & "', "
        strSql += "`enderEmit_UF` = '" & SetStringMySql(xmlNFe.enderEmit_UF) & "', "
        strSql += "`enderEmit_CEP` = '" & SetStringMySql(xmlNFe.enderEmit_CEP) & "', "
        strSql += "`enderEmit_fone` = '" & SetStringMySql(xmlNFe.enderEmit_fone) & "', "
        strSql += "`emit_IE` = '" & SetStringMySql(xmlNFe.emit_IE) & "', "
        strSql += "`emit_IM` = '" & SetStringMySql(xmlNFe.emit_IM) & "', "
        strSql += "`dest_CNPJ` = '" & SetStringMySql(xmlNFe.dest_CNPJ) & "', "
        strSql += "`dest_xNome` = '" & SetStringMySql(xmlNFe.dest_xNome) & "', "
        strSql += "`enderDest_xLgr` = '" & SetStringMySql(xmlNFe.enderDest_xLgr) & "', "
        strSql += "`enderDest_nro` = '" & SetStringMySql(xmlNFe.enderDest_nro) & "', "
        strSql += "`enderDest_xCpl` = '" & SetStringMySql(xmlNFe.enderDest_xCpl) & "', "
        strSql += "`enderDest_xBairro` = '" & SetStringMySql(xmlNFe.enderDest_xBairro) & "', "
        strSql += "`enderDest_xMun` = '" & SetStringMySql(xmlNFe.enderDest_xMun) & "', "
        strSql += "`enderDest_UF` = '" & SetStringMySql(xmlNFe.enderDest_UF) & "', "
        strSql += "`enderDest_CEP` = '" & SetStringMySql(xmlNFe.enderDest_CEP) & "', "
        strSql += "`enderDest_fone` = '" & SetStringMySql(xmlNFe.enderDest_fone) & "', "
        strSql += "`dest_IE` = '" & SetStringMySql(xmlNFe.dest_IE) & "', "
        strSql += "`prod_cProd` = '" & SetStringMySql(xmlNFe.prod_cProd) & "', "
        strSql += "`prod_xProd` = '" & SetStringMySql(xmlNFe.prod_xProd) & "', "
        strSql += "`prod_NCM` = '" & SetStringMySql(xmlNFe.prod_NCM) & "', "
        strSql += "`prod_CFOP` = '" & SetStringMySql(xmlNFe.prod_CFOP) & "', "
        strSql += "`prod_uCom` = '" & SetStringMySql(xmlNFe.prod_uCom) & "', "
        strSql += "`prod_qCom` = " & ValorNumericoSql(xmlNFe.prod_qCom) & ", "
        strSql += "`prod_vUnCom` = " & ValorNumericoSql(xmlNFe.prod_vUnCom) & ", "
        strSql += "`prod_vProd` = " & ValorNumericoSql(xmlNFe.prod_vProd) & ", "
        strSql += "`ICMS_orig` = '" & SetStringMySql(xmlNFe.ICMS_orig) & "', "
        strSql += "`ICMS_CST` = '" & SetStringMySql(xmlNFe.ICMS_CST) & "', "
        strSql += "`ICMSTot_vBC` = " & ValorNumericoSql(xmlNFe.ICMSTot_vBC) & ", "
        strSql += "`ICMSTot_vICMS` = " & ValorNumericoSql(xmlNFe.ICMSTot_vICMS) & ", "
        strSql += "`ICMSTot_vBCST` = " & ValorNumericoSql(xmlNFe.ICMSTot_vBCST) & ", "
        strSql += "`ICMSTot_vST` = " & ValorNumericoSql(xmlNFe.ICMSTot_vST) & ", "
        strSql += "`ICMSTot_vProd` = " & ValorNumericoSql(xmlNFe.ICMSTot_vProd) & ", "
        strSql += "`ICMSTot_vFrete` = " & ValorNumericoSql(xmlNFe.ICMSTot_vFrete) & ", "
        strSql += "`ICMSTot_vSeg` = " & ValorNumericoSql(xmlNFe.ICMSTot_vSeg) & ", "
        strSql += "`ICMSTot_vDesc` = " & ValorNumericoSql(xmlNFe.ICMSTot_vDesc) & ", "
        strSql += "`ICMSTot_vIPI` = " & ValorNumericoSql(xmlNFe.ICMSTot_vIPI) & ", "
        strSql += "`ICMSTot_vOutro` = " & ValorNumericoSql(xmlNFe.ICMSTot_vOutro) & ", "
        strSql += "`ICMSTot_vNF` = " & ValorNumericoSql(xmlNFe.ICMSTot_vNF) & ", "
        strSql += "`fat_nFat` = '" & SetStringMySql(xmlNFe.fat_nFat) & "', "
        strSql += "`fat_vOrig` = " & ValorNumericoSql(xmlNFe.fat_vOrig) & ", "
        strSql += "`fat_vDesc` = " & ValorNumericoSql(xmlNFe.fat_vDesc) & ", "
        strSql += "`fat_vLiq` = " & ValorNumericoSql(xmlNFe.fat_vLiq) & ", "
        strSql += "`dup_nDup1` = '" & SetStringMySql(xmlNFe.dup_nDup1) & "', "
        strSql += "`dup_dVenc1` = '" & SetStringMySql(xmlNFe.dup_dVenc1) & "', "
        ' An empty installment amount becomes 0, so a missing second or third installment stores
        ' zero rather than ''.
        strSql += "`dup_vDup1` = " & ValorNumericoSql(If(xmlNFe.dup_vDup1 = "", "0", xmlNFe.dup_vDup1)) & ", "
        strSql += "`dup_nDup2` = '" & SetStringMySql(xmlNFe.dup_nDup2) & "', "
        strSql += "`dup_dVenc2` = '" & SetStringMySql(xmlNFe.dup_dVenc2) & "', "
        strSql += "`dup_vDup2` = " & ValorNumericoSql(If(xmlNFe.dup_vDup2 = "", "0", xmlNFe.dup_vDup2)) & ", "
        strSql += "`dup_nDup3` = '" & SetStringMySql(xmlNFe.dup_nDup3) & "', "
        strSql += "`dup_dVenc3` = '" & SetStringMySql(xmlNFe.dup_dVenc3) & "', "
        strSql += "`dup_vDup3` = " & ValorNumericoSql(If(xmlNFe.dup_vDup3 = "", "0", xmlNFe.dup_vDup3)) & ", "
        strSql += "`infAdic_infCpl` = '" & SetStringMySql(xmlNFe.infAdic_infCpl) & "', "
        strSql += "`infProt_chNFe` = '" & SetStringMySql(xmlNFe.infProt_chNFe) & "', "
        strSql += "`infProt_nProt` = '" & SetStringMySql(xmlNFe.infProt_nProt) & "', "
        strSql += "`infProt_dhRecbto` = '" & SetStringMySql(xmlNFe.infProt_dhRecbto) & "', "
        ' The logo comes from the first row of `empresa` that the server returns.
        strSql += "`logotipo_empresa` = (SELECT `logotipo` FROM `empresa` LIMIT 1) "

        If Executar(strSql) <> "" Then
            Return False
        End If

        'Gera o código de barras da chave de acesso da NFe
        Dim code As New BarcodeCode128C(2, 40, 0, 0, 0, 0) With
        {
            .Codigo = xmlNFe.infProt_chNFe
        }

        'Salva o código de barras na tabela impressao_danfe
        Dim imgPct As New PictureBox
        ' Code 128 set C encodes pairs of digits, which fits the all-digit 44-character key.
        imgPct.Image = code.GetBitmap

        Dim imgPct2 As PictureBox = imgPct
        Dim mstream As New System.IO.MemoryStream()

        ' The image is saved as PNG in memory; the bytes stored below come from ToArray, which
        ' holds only the bytes actually written.
        imgPct2.Image.Save(mstream, System.Drawing.Imaging.ImageFormat.Png)
        Dim arrImage() As Byte = mstream.GetBuffer()

        Dim rsDanfe As New Recordset

        ' The row just inserted is read back by its key so the binary barcode can be written
        ' through the recordset. If it isn't found, the method returns False, and the row stays
        ' without a barcode.
        sRetorno = Consultar("SELECT `infProt_chNFe`, `codigo_barras` FROM `impressao_danfe` WHERE `infProt_chNFe` = '" & SetStringMySql(xmlNFe.infProt_chNFe) & "' LIMIT 1 ", rsDanfe)

        If sRetorno = "" Then
            'Achou o registro da NF-e na tabela impressao_danfe
            rsDanfe.Fields("codigo_barras").Value = mstream.ToArray()
            rsDanfe.Update()
        Else
            'NF-e não encontrada na tabela de impressão
            Return False
        End If

        Return True

    End Function


    ''' <summary>
    ''' The text is kept as written when it parses as a number under invariant culture, so "1500.00"
    ''' and "1.5E3" stay unquoted. Anything else, such as "1,500.00" or "", is sent as a quoted
    ''' string.
    ''' </summary>
    Private Function ValorNumericoSql(valor As String) As String
        Dim numero As Decimal
        If Decimal.TryParse(valor, System.Globalization.NumberStyles.Float, System.Globalization.CultureInfo.InvariantCulture, numero) Then
            Return valor
        End If
        Return "'" & SetStringMySql(valor) & "'"
    End Function


    ''' <summary>
    ''' Prints a DANFe form based on a impressao_danfe table in a ADODB Recordset.
    ''' </summary>
    ''' <param name="formOwner">The window that will be the parent of the printing dialog box</param>
    Public Sub ImprimirDanfe(formOwner As Windows.Forms.Form)

        ' The report is bound to every row of impressao_danfe and relies on GravaRegistroDanfe
        ' having left a single row. A missing danfe.rpt shows a warning and opens no viewer.
        Dim cryRpt As New ReportDocument
        Dim caminho As String = My.Application.Info.DirectoryPath & "\Report\danfe.rpt"
        Dim sSql As String = ""
        Dim sRet As String = ""
        Dim rs As New Recordset

        sSql = "SELECT * "
        sSql += "FROM `impressao_danfe` "

        sRet = Consultar(sSql, rs)

        Try : cryRpt.Load(caminho) : Catch ex As Exception
            ShowCenteredMessageBox.ShowMsgBox(formOwner, "Não foi possível localizar o arquivo `" & caminho & "`!", nomeSistema, Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Warning)
            Return
        End Try

        ' The recordset's query result isn't checked; the report gets whatever rs holds.
        cryRpt.SetDataSource(rs)

        Dim frmR As New frmRelatorio

        frmR.Text = "Impressão de DANFe"
        frmR.cryRpt = cryRpt
        frmR.Show(formOwner)

    End Sub


    ''' <summary>
    ''' saveToPath is joined with "\", so it is passed without a trailing separator. nomeArquivo is
    ''' overwritten with the access key plus ".pdf", whatever was passed in.
    ''' </summary>
    Public Sub ExportarDanfePdf(saveToPath As String, Optional ByRef nomeArquivo As String = "")

        Dim cryRpt As New ReportDocument
        Dim caminho As String = My.Application.Info.DirectoryPath & "\Report\danfe.rpt"
        Dim sSql As String = ""
        Dim sRet As String = ""
        Dim rs As New Recordset

        sSql = "SELECT * "
        sSql += "FROM `impressao_danfe` "

        sRet = Consultar(sSql, rs)

        Dim chNFe As String

        Try : cryRpt.Load(caminho) : Catch ex As Exception
            MsgBox("Não foi possível localizar o arquivo `" & caminho & "`!", MsgBoxStyle.Critical)
            Return
        End Try

        ' The key is read from the recordset's current row, which is the first one. An empty table
        ' leaves rs at EOF, and reading a field there raises an error.
        chNFe = rs.Fields("infProt_chNFe").Value()
        nomeArquivo = chNFe & ".pdf"

        cryRpt.SetDataSource(rs)
        ' An existing PDF with the same key name in saveToPath is written over by the export.
        cryRpt.ExportToDisk(CrystalDecisions.Shared.ExportFormatType.PortableDocFormat, saveToPath & "\" & nomeArquivo)

    End Sub


    ''' <summary>
    ''' Same data source as ExportarDanfePdf, but the PDF is returned as a stream instead of a file.
    ''' It returns Nothing if danfe.rpt can't be loaded.
    ''' </summary>
    Public Function GetDanfeStream() As Stream

        Dim cryRpt As New ReportDocument
        Dim caminho As String = My.Application.Info.DirectoryPath & "\Report\danfe.rpt"
        Dim sSql As String = ""
        Dim sRet As String = ""
        Dim rs As New Recordset

        sSql = "SELECT * "
        sSql += "FROM `impressao_danfe` "

        sRet = Consultar(sSql, rs)

        Try : cryRpt.Load(caminho) : Catch ex As Exception
            MsgBox("Não foi possível localizar o arquivo `" & caminho & "`!", MsgBoxStyle.Critical)
            Return Nothing
        End Try

        cryRpt.SetDataSource(rs)

        Return cryRpt.ExportToStream(CrystalDecisions.Shared.ExportFormatType.PortableDocFormat)

    End Function

End Module
