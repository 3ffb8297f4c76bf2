' Stand-in for the Crystal Reports runtime (CrystalDecisions.CrystalReports.Engine, .Shared,
' .Windows.Forms): a plain renderer. ReportDocument keeps the report file, the rows of its data
' source, its parameters and its sub-reports, and "exports" them as plain text (file name, one
' "name = value" line per parameter, each sub-report's rows, one line per data row with the
' values separated by " | "). CrystalReportViewer shows that same text.
Imports System.IO
Imports System.Text
Imports System.Windows.Forms

Namespace CrystalDecisions.Shared

    Public Enum ExportFormatType
        PortableDocFormat = 5
    End Enum

End Namespace

Namespace CrystalDecisions.CrystalReports.Engine

    Public Class ReportDocument
        Private strArquivo As String
        Private ReadOnly lstLinhas As New List(Of String)
        Private ReadOnly dicParametros As New Dictionary(Of String, Object)
        Public ReadOnly Property Subreports As New Subreports

        ' Fails for a missing file, as the real one does.
        Public Sub Load(filename As String)
            If Not File.Exists(filename) Then Throw New FileNotFoundException("Invalid report file path.", filename)
            strArquivo = filename
        End Sub

        ' The rows are read at once (as the runtime copies its data source): an ADO recordset, left on
        ' its first row, or the first table of a DataSet.
        Public Sub SetDataSource(dataSource As Object)
            lstLinhas.Clear()
            Dim ds As DataSet = TryCast(dataSource, DataSet)
            If ds IsNot Nothing Then
                For Each linha As DataRow In ds.Tables(0).Rows
                    lstLinhas.Add(String.Join(" | ", linha.ItemArray.Select(AddressOf Valor)))
                Next
                Return
            End If
            Dim rs As ADODB.Recordset = TryCast(dataSource, ADODB.Recordset)
            If rs Is Nothing OrElse rs.State <> 1 OrElse rs.RecordCount = 0 Then Return
            rs.MoveFirst()
            Do While Not rs.EOF
                Dim strValores As New List(Of String)
                For i As Integer = 0 To rs.Fields.Count - 1
                    strValores.Add(Valor(rs.Fields(i).Value))
                Next
                lstLinhas.Add(String.Join(" | ", strValores))
                rs.MoveNext()
            Loop
            rs.MoveFirst()
        End Sub

        Private Shared Function Valor(objValor As Object) As String
            Return If(TypeOf objValor Is Byte(), "<" & DirectCast(objValor, Byte()).Length & " bytes>", Convert.ToString(objValor))
        End Function

        Public Sub SetParameterValue(name As String, val As Object)
            dicParametros(name) = val
        End Sub

        Public Sub ExportToDisk(formatType As CrystalDecisions.Shared.ExportFormatType, fileName As String)
            File.WriteAllText(fileName, Texto())
        End Sub

        Public Function ExportToStream(formatType As CrystalDecisions.Shared.ExportFormatType) As Stream
            Return New MemoryStream(Encoding.UTF8.GetBytes(Texto()))
        End Function

        ' Drops the rows read from the data source.
        Public Sub Dispose()
            lstLinhas.Clear()
        End Sub

        Friend Function Texto() As String
            If strArquivo Is Nothing Then Throw New InvalidOperationException("Load report failed.")
            Dim lstTexto As New List(Of String) From {Path.GetFileName(strArquivo.Replace("\"c, "/"c))}
            lstTexto.AddRange(dicParametros.Select(Function(p) p.Key & " = " & Convert.ToString(p.Value)))
            For Each subrelatorio In Subreports.dicRelatorios
                lstTexto.Add("[" & subrelatorio.Key & "]")
                lstTexto.AddRange(subrelatorio.Value.lstLinhas)
            Next
            lstTexto.AddRange(lstLinhas)
            Return String.Join(vbCrLf, lstTexto) & vbCrLf
        End Function
    End Class

    ' A sub-report is created on first use by name and keeps its own data source.
    Public Class Subreports
        Friend ReadOnly dicRelatorios As New Dictionary(Of String, ReportDocument)

        Default Public ReadOnly Property Item(name As String) As ReportDocument
            Get
                If Not dicRelatorios.ContainsKey(name) Then dicRelatorios(name) = New ReportDocument
                Return dicRelatorios(name)
            End Get
        End Property
    End Class

End Namespace

Namespace CrystalDecisions.Windows.Forms

    Public Class CrystalReportViewer
        Inherits TextBox

        Private objRelatorio As Object

        Public Sub New()
            [ReadOnly] = True
            Multiline = True
            WordWrap = False
            ScrollBars = ScrollBars.Both
            Font = New Drawing.Font(Drawing.FontFamily.GenericMonospace, 9)
        End Sub

        Public Property ReportSource As Object
            Get
                Return objRelatorio
            End Get
            Set(value As Object)
                objRelatorio = value
                Dim rpt = TryCast(value, CrystalDecisions.CrystalReports.Engine.ReportDocument)
                Text = If(rpt Is Nothing, "", rpt.Texto())
            End Set
        End Property
    End Class

End Namespace
