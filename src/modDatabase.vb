' Wraps one module-wide ADODB connection to a MySQL server over ODBC, whose driver string is
' chosen once, at module initialization, by probing the registry. Conectar must open that shared
' connection before the query, execute and grid methods use it. String results are "" on success,
' "-1" for a query with no rows, and otherwise exception text with bracketed segments stripped by
' FormatErrorMessage.
Imports ADODB

Module modDatabase

    Dim dbConnection As New ADODB.Connection
    Dim dbCommand As New ADODB.Command

    ' obtém o driver adequado 
    Dim connectionStringDriver As String = GetMySqlDriver()

    ''' <summary>
    ''' Probes the newest driver first, so with both 5.3 and 5.1 installed the 5.3 string is
    ''' returned. An empty string means no key was found, which Conectar checks before building a
    ''' connection string.
    ''' </summary>
    Private Function GetMySqlDriver() As String
        If RegKeyExists("HKEY_LOCAL_MACHINE\SOFTWARE\ODBC\ODBCINST.INI\ODBC Drivers\MySQL ODBC 5.3 Unicode Driver") Then
            Return "Driver={MySQL ODBC 5.3 Unicode Driver}"
        ElseIf RegKeyExists("HKEY_LOCAL_MACHINE\SOFTWARE\ODBC\ODBCINST.INI\ODBC Drivers\MySQL ODBC 5.2 Unicode Driver") Then
            Return "Driver={MySQL ODBC 5.2 Unicode Driver}"
        ElseIf RegKeyExists("HKEY_LOCAL_MACHINE\SOFTWARE\ODBC\ODBCINST.INI\ODBC Drivers\MySQL ODBC 5.1 Driver") Then
            Return "Driver={MySQL ODBC 5.1 Driver}"
        ElseIf RegKeyExists("HKEY_LOCAL_MACHINE\SOFTWARE\ODBC\ODBCINST.INI\ODBC Drivers\MySQL ODBC 3.51 Driver") Then
            Return "Driver={MySQL ODBC 3.51 Driver}"
        Else
            Return ""
        End If
    End Function

    Public Function Conectar(ByVal dbHostname As String, ByVal dbPort As String, _
                             ByVal dbDatabase As String, ByVal dbUsername As String, _
                             ByVal dbPassword As String) As String

        ' verifica se há drivers mysql no PC do usuário
        If connectionStringDriver = "" Then
            Return "Nenhum driver ODBC compatível está disponível!"
        End If

        Try

            ' Mode and cursor location must be set before Open, since they are read when the
            ' connection opens.
            dbConnection.Mode = ADODB.ConnectModeEnum.adModeReadWrite
            dbConnection.CursorLocation = ADODB.CursorLocationEnum.adUseServer

            dbConnection.ConnectionString = connectionStringDriver _
                                            & ";Server=" & dbHostname _
                                            & ";Port=" & dbPort _
                                            & ";Database=" & dbDatabase _
                                            & ";User=" & dbUsername & "; Password=" & dbPassword & ";Option=3;"

            dbConnection.Open()
            Return ""

        Catch ex As Exception

            Return FormatErrorMessage(ex.Message)

        End Try

    End Function

    Public Function Desconectar() As String
        Try
            ' Closing an already closed connection raises an error, which comes back as message
            ' text rather than "".
            dbConnection.Close()
            Return ""
        Catch ex As Exception
            Return FormatErrorMessage(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' rs must be an existing, closed Recordset supplied by the caller, and it is left open on
    ''' return for the caller to read and close. The shared dbCommand is re-pointed at the
    ''' connection and given the new SQL on each call.
    ''' </summary>
    Public Function Consultar(ByVal sql As String, ByRef rs As ADODB.Recordset) As String
        Try

            ' define se rs irá trabalhar com o banco principal
            dbCommand.ActiveConnection = dbConnection
            dbCommand.CommandType = ADODB.CommandTypeEnum.adCmdText
            dbCommand.CommandText = sql

            rs.LockType = ADODB.LockTypeEnum.adLockOptimistic
            rs.CursorType = ADODB.CursorTypeEnum.adOpenKeyset
            ' A client-side cursor lets RecordCount report the actual row count, which the ""
            ' versus "-1" result below depends on.
            rs.CursorLocation = ADODB.CursorLocationEnum.adUseClient
            rs.Open(dbCommand)

            ' "-1" marks an empty result, not a failure, and FillDataGrid treats it as success.
            If rs.RecordCount > 0 Then
                Return ""
            Else
                Return "-1"
            End If

        Catch ex As Exception
            Return FormatErrorMessage(ex.Message)
        End Try

    End Function

    Public Function Executar(ByVal sql As String, Optional ByRef recordsAffected As Integer = Nothing) As String

        Try
            ' The count of affected rows is written back through recordsAffected, and callers may
            ' omit it because the parameter is Optional.
            dbConnection.Execute(sql, recordsAffected)
            Return ""
        Catch ex As Exception
            Return FormatErrorMessage(ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' Como Consultar e Executar, com os valores passados como parâmetros (um "?" no SQL para cada valor).
    ''' </summary>
    Public Function ConsultarParametros(ByVal sql As String, ByRef rs As ADODB.Recordset, ByVal ParamArray valores() As Object) As String
        Try
            ' rs is opened with whatever lock and cursor settings it already has, since unlike
            ' Consultar this path does not set them.
            rs.Open(CriarComandoParametros(sql, valores))
            Return IIf(rs.RecordCount > 0, "", "-1")
        Catch ex As Exception
            Return FormatErrorMessage(ex.Message)
        End Try
    End Function

    Public Function ExecutarParametros(ByVal sql As String, ByVal ParamArray valores() As Object) As String
        Try
            ' A fresh Command is built per call, so the shared dbCommand used by Consultar is left
            ' untouched.
            CriarComandoParametros(sql, valores).Execute()
            Return ""
        Catch ex As Exception
            Return FormatErrorMessage(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Appends one unnamed input parameter per value in array order, matched by position to the "?"
    ''' marks. For the values 5 and "abc", the first becomes adInteger and the second adVarChar.
    ''' Nothing, Boolean and any other unlisted type fall through to adVarChar, and size 0 is passed
    ''' for all of them.
    ''' </summary>
    Private Function CriarComandoParametros(ByVal sql As String, ByVal valores() As Object) As ADODB.Command
        Dim cmd As New ADODB.Command
        cmd.ActiveConnection = dbConnection
        cmd.CommandType = ADODB.CommandTypeEnum.adCmdText
        cmd.CommandText = sql
        For Each valor As Object In valores
            Dim tipo As ADODB.DataTypeEnum = ADODB.DataTypeEnum.adVarChar
            If TypeOf valor Is Date Then
                tipo = ADODB.DataTypeEnum.adDate
            ElseIf TypeOf valor Is Integer OrElse TypeOf valor Is Long OrElse TypeOf valor Is Short Then
                tipo = ADODB.DataTypeEnum.adInteger
            ElseIf TypeOf valor Is Double OrElse TypeOf valor Is Decimal OrElse TypeOf valor Is Single Then
                tipo = ADODB.DataTypeEnum.adDouble
            ElseIf TypeOf valor Is Byte() Then
                tipo = ADODB.DataTypeEnum.adLongVarBinary
            End If
            cmd.Parameters.Append(cmd.CreateParameter("", tipo, ADODB.ParameterDirectionEnum.adParamInput, 0, valor))
        Next
        Return cmd
    End Function

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Function FormatErrorMessage(ByVal pMessage As String) As String
        Dim i As Integer
        Dim result As String

        result = ""
        ' Drops every "[...]" segment. For "[A][B]fail", the inner loop advances i to each "]" and
        ' Next then steps past it, leaving "fail". An unclosed "[" drops the rest of the text, so
        ' "ab[cd" gives "ab".
        For i = 1 To pMessage.Length
            If Mid(pMessage, i, 1) = "[" Then
                Do Until i > pMessage.Length OrElse Mid(pMessage, i, 1) = "]"
                    i = i + 1
                Loop
            Else
                result = result & Mid(pMessage, i, 1)
            End If
        Next
        Return result
    End Function

    Sub FillDataGrid(ByVal sql As String, ByRef pDataGridView As DataGridView)

        ' Declared outside the Try so that Finally can close it whichever path is taken.
        Dim rs As New ADODB.Recordset

        Try

            Dim da As New System.Data.OleDb.OleDbDataAdapter
            Dim ds As New DataSet("Pesquisa")

            Dim strResult As String
            strResult = FatTransmissão.NET.Consultar(sql, rs)

            ' The grid is rebuilt on "" and on "-1" (no rows: an empty grid). An error empties the
            ' grid and shows the text from Consultar.
            If strResult = "" Or strResult = "-1" Then
                pDataGridView.Columns.Clear()
                ' Copies the ADO recordset rows into the "Tabela" table of the DataSet, one column per
                ' field (OleDbDataAdapter.Fill from a recordset is not implemented on Mono).
                Dim dt As DataTable = ds.Tables.Add("Tabela")
                For i As Integer = 0 To rs.Fields.Count - 1
                    dt.Columns.Add(rs.Fields(i).Name, GetType(Object))
                Next
                ' Each row becomes an Object array of its field values in field order. For an
                ' empty result EOF is already true, which gives a table with columns but no rows.
                Do Until rs.EOF
                    dt.Rows.Add(Enumerable.Range(0, rs.Fields.Count).Select(Function(i) rs.Fields(i).Value).ToArray())
                    rs.MoveNext()
                Loop
                pDataGridView.DataSource = ds
                pDataGridView.DataMember = "Tabela"
            Else
                pDataGridView.DataSource = Nothing
                MessageBox.Show(strResult, "Mensagem do sistema", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign)
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Mensagem do sistema", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign)
        Finally
            ' Consultar may leave rs open or closed depending on where it failed, so the state is
            ' checked before closing.
            If rs.State <> ADODB.ObjectStateEnum.adStateClosed Then rs.Close()
        End Try

    End Sub

    Function getEstadoConexao() As Integer
        ' Returns the ADODB ObjectStateEnum value as an Integer, for example adStateClosed before
        ' Conectar succeeds or after Desconectar.
        Return dbConnection.State
    End Function


End Module
