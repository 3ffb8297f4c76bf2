' Stand-in for the ADO COM library (ADODB, Microsoft ActiveX Data Objects) reached through the
' MySQL ODBC driver: only the members the program calls, doing the real work over MySql.Data.
Imports System.Text.RegularExpressions
Imports MySql.Data.MySqlClient

Namespace ADODB

    Public Enum ConnectModeEnum
        adModeReadWrite = 3
    End Enum

    Public Enum CursorLocationEnum
        adUseServer = 2
        adUseClient = 3
    End Enum

    Public Enum CommandTypeEnum
        adCmdText = 1
    End Enum

    Public Enum LockTypeEnum
        adLockOptimistic = 3
    End Enum

    Public Enum CursorTypeEnum
        adOpenKeyset = 1
    End Enum

    Public Enum DataTypeEnum
        adInteger = 3
        adDouble = 5
        adDate = 7
        adVarChar = 200
        adLongVarBinary = 205
    End Enum

    Public Enum ParameterDirectionEnum
        adParamInput = 1
    End Enum

    Public Enum ObjectStateEnum
        adStateClosed = 0
        adStateOpen = 1
    End Enum

    Public Class Connection

        ''' <summary>
        ''' Mode and CursorLocation are stored but Open never reads them; in ADO they shape how the
        ''' connection opens and which cursors it provides.
        ''' </summary>
        Public Property Mode As ConnectModeEnum
        Public Property CursorLocation As CursorLocationEnum
        Public Property ConnectionString As String

        Private cnMySql As MySqlConnection

        ''' <summary>0 = fechada, 1 = aberta (adStateClosed / adStateOpen).</summary>
        Public ReadOnly Property State As Integer
            Get
                Return If(cnMySql Is Nothing, 0, 1)
            End Get
        End Property

        ''' <summary>
        ''' Traduz a string ODBC (Driver={...};Server=...;Port=...;Database=...;User=...; Password=...;Option=3;)
        ''' para o MySql.Data. Datas zeradas passam a NULL e TINYINT(1) fica numérico, como no driver ODBC.
        ''' </summary>
        Public Sub Open()
            If cnMySql IsNot Nothing Then Throw New InvalidOperationException("A operação não é permitida quando o objeto está aberto.")
            Dim csb As New MySqlConnectionStringBuilder With {.CharacterSet = "utf8mb4", .ConvertZeroDateTime = True,
                                                              .TreatTinyAsBoolean = False, .AllowUserVariables = True}
            For Each strPar As String In ConnectionString.Split(";"c)
                Dim intPos As Integer = strPar.IndexOf("="c)
                If intPos < 0 Then Continue For
                Dim strChave As String = strPar.Substring(0, intPos).Trim()
                Dim strValor As String = strPar.Substring(intPos + 1).Trim()
                If strValor <> "" AndAlso Not {"driver", "option"}.Contains(strChave.ToLower()) Then csb(strChave) = strValor
            Next
            Dim cn As New MySqlConnection(csb.ConnectionString)
            cn.Open()
            cnMySql = cn
        End Sub

        Public Sub Close()
            Aberta().Close()
            cnMySql = Nothing
        End Sub

        ''' <summary>RecordsAffected recebe o número de linhas encontradas pelo comando (Option=3).</summary>
        Public Sub Execute(ByVal CommandText As String, Optional ByRef RecordsAffected As Integer = 0)
            ' ADO's Connection.Execute returns a Recordset; this one returns nothing, so it only
            ' suits statements whose rows are not needed.
            Using cmd As New MySqlCommand(CommandText, Aberta())
                RecordsAffected = cmd.ExecuteNonQuery()
            End Using
        End Sub

        Friend Function Aberta() As MySqlConnection
            If cnMySql Is Nothing Then Throw New InvalidOperationException("A operação não é permitida quando o objeto está fechado.")
            Return cnMySql
        End Function

    End Class

    Public Class Parameter
        Public Property Name As String
        Public Property Type As DataTypeEnum
        Public Property Direction As ParameterDirectionEnum
        Public Property Size As Integer
        Public Property Value As Object
    End Class

    Public Class Parameters
        Friend ReadOnly Lista As New List(Of Parameter)

        Public Sub Append(ByVal Item As Parameter)
            Lista.Add(Item)
        End Sub
    End Class

    Public Class Command

        Public Property ActiveConnection As Connection
        Public Property CommandType As CommandTypeEnum
        Public Property CommandText As String
        Public ReadOnly Property Parameters As New Parameters

        Public Function CreateParameter(Optional ByVal Name As String = "", Optional ByVal Type As DataTypeEnum = DataTypeEnum.adVarChar,
                                        Optional ByVal Direction As ParameterDirectionEnum = ParameterDirectionEnum.adParamInput,
                                        Optional ByVal Size As Integer = 0, Optional ByVal Value As Object = Nothing) As Parameter
            ' Direction and Size are kept, but CriarComando ignores them, so only input parameters
            ' work; ADO also supports output and return-value parameters.
            Return New Parameter With {.Name = Name, .Type = Type, .Direction = Direction, .Size = Size, .Value = Value}
        End Function

        ''' <summary>Executa um comando que não devolve linhas.</summary>
        Public Sub Execute(Optional ByRef RecordsAffected As Integer = 0)
            ' As with Connection.Execute, ADO would return a Recordset here; this stub returns
            ' none.
            Using cmd As MySqlCommand = CriarComando()
                RecordsAffected = cmd.ExecuteNonQuery()
            End Using
        End Sub

        ''' <summary>Cada ? fora de aspas e crases recebe, em ordem, um dos parâmetros anexados.</summary>
        Friend Function CriarComando() As MySqlCommand
            Dim cmd As New MySqlCommand("", ActiveConnection.Aberta())
            Dim intParam As Integer = 0
            cmd.CommandText = Regex.Replace(CommandText, "'(?:\\.|[^'\\])*'|""(?:\\.|[^""\\])*""|`[^`]*`|\?",
                                            Function(m)
                                                If m.Value <> "?" Then Return m.Value
                                                intParam += 1
                                                Return "@p" & intParam
                                            End Function)
            If intParam <> Parameters.Lista.Count Then Throw New ArgumentException("O comando tem " & intParam & " marcadores ? e " & Parameters.Lista.Count & " parâmetros.")
            For i As Integer = 0 To intParam - 1
                Dim p As Parameter = Parameters.Lista(i)
                cmd.Parameters.Add(New MySqlParameter("@p" & (i + 1), TipoMySql(p.Type)) With {.Value = If(p.Value, DBNull.Value)})
            Next
            Return cmd
        End Function

        Private Shared Function TipoMySql(ByVal intTipo As DataTypeEnum) As MySqlDbType
            Select Case intTipo
                Case DataTypeEnum.adInteger : Return MySqlDbType.Int32
                Case DataTypeEnum.adDouble : Return MySqlDbType.Double
                Case DataTypeEnum.adDate : Return MySqlDbType.DateTime
                Case DataTypeEnum.adLongVarBinary : Return MySqlDbType.LongBlob
                Case Else : Return MySqlDbType.VarChar
            End Select
        End Function

    End Class

    ''' <summary>
    ''' Cursor do lado do cliente: Open lê todas as linhas, de modo que RecordCount já vale de início.
    ''' Update grava as colunas alteradas na linha atual da tabela de origem (pela chave primária
    ''' quando o SELECT a traz, senão por todos os valores lidos daquela tabela).
    ''' </summary>
    Public Class Recordset

        ''' <summary>
        ''' LockType, CursorType and CursorLocation are stored and ignored. Every Open reads all
        ''' rows into memory, whatever cursor ADO would have used.
        ''' </summary>
        Public Property LockType As LockTypeEnum
        Public Property CursorType As CursorTypeEnum
        Public Property CursorLocation As CursorLocationEnum
        Public ReadOnly Property Fields As Fields

        Friend Esquema As DataTable
        Private cnOrigem As Connection
        Private lstLinhas As List(Of Object())
        Private intPos As Integer
        Private ReadOnly dicOriginais As New Dictionary(Of Integer, Object)

        Public Sub New()
            Fields = New Fields(Me)
        End Sub

        Default Public ReadOnly Property Item(ByVal Index As Object) As Field
            Get
                Return Fields(Index)
            End Get
        End Property

        ''' <summary>
        ''' Only a Command is accepted as the source; ADO's Open also accepts SQL text with a
        ''' connection, cursor type and lock type as arguments.
        ''' </summary>
        Public Sub Open(ByVal Source As Command)
            If lstLinhas IsNot Nothing Then Throw New InvalidOperationException("A operação não é permitida quando o objeto está aberto.")
            Using cmd As MySqlCommand = Source.CriarComando(), dr As MySqlDataReader = cmd.ExecuteReader()
                If dr.FieldCount = 0 Then Return
                Dim lst As New List(Of Object())
                Do While dr.Read()
                    Dim objLinha(dr.FieldCount - 1) As Object
                    dr.GetValues(objLinha)
                    For i As Integer = 0 To objLinha.Length - 1
                        If TypeOf objLinha(i) Is TimeSpan Then objLinha(i) = Date.FromOADate(0).Add(objLinha(i))
                        If TypeOf objLinha(i) Is Date AndAlso objLinha(i) = Date.MinValue Then objLinha(i) = DBNull.Value
                    Next
                    lst.Add(objLinha)
                Loop
                Esquema = dr.GetSchemaTable()
                lstLinhas = lst
            End Using
            cnOrigem = Source.ActiveConnection
            intPos = 0
        End Sub

        ''' <summary>0 = fechado, 1 = aberto.</summary>
        Public ReadOnly Property State As Integer
            Get
                Return If(lstLinhas Is Nothing, 0, 1)
            End Get
        End Property

        ''' <summary>
        ''' Pending field changes are dropped silently here; ADO raises an error when Close is
        ''' called while an edit is in progress.
        ''' </summary>
        Public Sub Close()
            Linhas()
            lstLinhas = Nothing
            dicOriginais.Clear()
        End Sub

        Public ReadOnly Property RecordCount As Integer
            Get
                Return Linhas().Count
            End Get
        End Property

        Public ReadOnly Property EOF As Boolean
            Get
                Return intPos >= Linhas().Count
            End Get
        End Property

        ''' <summary>Posição 1-based da linha atual; -3 (adPosEOF) depois da última.</summary>
        Public ReadOnly Property AbsolutePosition As Integer
            Get
                Return If(EOF, -3, intPos + 1)
            End Get
        End Property

        Public Sub MoveNext()
            Linha()
            Mover(intPos + 1)
        End Sub

        Public Sub MoveFirst()
            Mover(0)
        End Sub

        Private Sub Mover(ByVal intNova As Integer)
            If dicOriginais.Count > 0 Then Update()
            intPos = intNova
        End Sub

        ''' <summary>
        ''' ADO's Update can also take field lists and values as arguments; this one takes none and
        ''' only writes changes already assigned through Field.Value.
        ''' </summary>
        Public Sub Update()
            If dicOriginais.Count = 0 Then Return
            Dim objLinha() As Object = Linha()
            Dim strTabela As String = Tabela(dicOriginais.Keys.First())
            If strTabela = "" Then Throw New InvalidOperationException("Informações insuficientes sobre a coluna de chave para atualizar ou renovar.")
            Dim lstColunas = Enumerable.Range(0, objLinha.Length).Where(Function(i) Tabela(i) = strTabela).ToList()
            If lstColunas.Any(Function(i) Esquema.Rows(i)("IsKey")) Then lstColunas = lstColunas.Where(Function(i) Esquema.Rows(i)("IsKey")).ToList()
            Using cmd As New MySqlCommand("", cnOrigem.Aberta())
                Dim Param = Function(objValor As Object) As String
                                cmd.Parameters.AddWithValue("@p" & cmd.Parameters.Count, objValor)
                                Return "@p" & (cmd.Parameters.Count - 1)
                            End Function
                Dim strSet = String.Join(", ", dicOriginais.Keys.Select(Function(i) Coluna(i) & " = " & Param(objLinha(i))))
                Dim strWhere = String.Join(" AND ", lstColunas.Select(Function(i) Coluna(i) & " <=> " & Param(If(dicOriginais.ContainsKey(i), dicOriginais(i), objLinha(i)))))
                cmd.CommandText = "UPDATE " & strTabela & " SET " & strSet & " WHERE " & strWhere & " LIMIT 1"
                If cmd.ExecuteNonQuery() = 0 Then Throw New InvalidOperationException("Não é possível localizar a linha para atualização. Alguns valores podem ter sido alterados desde a última leitura.")
            End Using
            dicOriginais.Clear()
        End Sub

        Private Function Tabela(ByVal i As Integer) As String
            Dim r As DataRow = Esquema.Rows(i)
            If IsDBNull(r("BaseTableName")) OrElse r("BaseTableName") = "" Then Return ""
            Return "`" & r("BaseSchemaName").Replace("`", "``") & "`.`" & r("BaseTableName").Replace("`", "``") & "`"
        End Function

        Private Function Coluna(ByVal i As Integer) As String
            Return "`" & Esquema.Rows(i)("BaseColumnName").Replace("`", "``") & "`"
        End Function

        Private Function Linhas() As List(Of Object())
            If lstLinhas Is Nothing Then Throw New InvalidOperationException("A operação não é permitida quando o objeto está fechado.")
            Return lstLinhas
        End Function

        Private Function Linha() As Object()
            If EOF Then Throw New InvalidOperationException("BOF ou EOF é verdadeiro ou o registro atual foi excluído. A operação solicitada requer um registro atual.")
            Return lstLinhas(intPos)
        End Function

        Friend Function Indice(ByVal Index As Object) As Integer
            Linhas()
            If TypeOf Index Is String Then
                For i As Integer = 0 To Esquema.Rows.Count - 1
                    If String.Equals(Esquema.Rows(i)("ColumnName"), Index, StringComparison.OrdinalIgnoreCase) Then Return i
                Next
            ElseIf Index >= 0 AndAlso Index < Esquema.Rows.Count Then
                Return Index
            End If
            Throw New IndexOutOfRangeException("O item não pode ser encontrado na coleção correspondente ao nome ou ordinal solicitado.")
        End Function

        Friend Property Valor(ByVal i As Integer) As Object
            Get
                Return Linha()(i)
            End Get
            Set(ByVal value As Object)
                Dim objLinha() As Object = Linha()
                If Not dicOriginais.ContainsKey(i) Then dicOriginais(i) = objLinha(i)
                objLinha(i) = value
            End Set
        End Property

    End Class

    Public Class Fields
        Private ReadOnly rs As Recordset

        Friend Sub New(ByVal rs As Recordset)
            Me.rs = rs
        End Sub

        Default Public ReadOnly Property Item(ByVal Index As Object) As Field
            Get
                Return New Field(rs, rs.Indice(Index))
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return If(rs.State = 1, rs.Esquema.Rows.Count, 0)
            End Get
        End Property
    End Class

    Public Class Field
        Private ReadOnly rs As Recordset
        Private ReadOnly intColuna As Integer

        Friend Sub New(ByVal rs As Recordset, ByVal intColuna As Integer)
            Me.rs = rs
            Me.intColuna = intColuna
        End Sub

        Public ReadOnly Property Name As String
            Get
                Return rs.Esquema.Rows(intColuna)("ColumnName")
            End Get
        End Property

        ''' <summary>DBNull para NULL, Byte() para blobs, datas e números tipados.</summary>
        Public Property Value As Object
            Get
                Return rs.Valor(intColuna)
            End Get
            Set(ByVal value As Object)
                rs.Valor(intColuna) = value
            End Set
        End Property
    End Class

End Namespace
