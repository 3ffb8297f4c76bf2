' Stand-in for GemBox.Spreadsheet (older API, Excel 97-2003 .xls only): the members the program
' calls, read through NPOI's HSSFWorkbook. A file that is not an OLE2 document fails with NPOI's
' exception, whose message mentions "OLE2" (modPrincipal.GetInicioAvc looks for that word).
Imports System.IO
Imports NPOI.HSSF.UserModel
Imports NPOI.SS.UserModel

Namespace GemBox.Spreadsheet

    Public NotInheritable Class SpreadsheetInfo
        ' The key is accepted and not used.
        Public Shared Sub SetLicense(serialKey As String)
        End Sub
    End Class

    Public Class ExcelFile
        Private wbPasta As HSSFWorkbook

        Public Sub LoadXls(fileName As String)
            Using fs As New FileStream(fileName, FileMode.Open, FileAccess.Read)
                wbPasta = New HSSFWorkbook(fs)
            End Using
        End Sub

        Public ReadOnly Property Worksheets(index As Integer) As ExcelWorksheet
            Get
                Return New ExcelWorksheet(wbPasta.GetSheetAt(index))
            End Get
        End Property
    End Class

    Public Class ExcelWorksheet
        Private ReadOnly shPlanilha As ISheet

        Friend Sub New(sheet As ISheet)
            shPlanilha = sheet
        End Sub

        Public ReadOnly Property Cells(row As Integer, column As Integer) As ExcelCell
            Get
                Dim linha As IRow = shPlanilha.GetRow(row)
                Return New ExcelCell(If(linha Is Nothing, Nothing, linha.GetCell(column)))
            End Get
        End Property
    End Class

    Public Class ExcelCell
        Private ReadOnly cCelula As ICell

        Friend Sub New(cell As ICell)
            cCelula = cell
        End Sub

        ' Numbers as Double, text as String, booleans as Boolean; an empty or missing cell is Nothing.
        Public ReadOnly Property Value As Object
            Get
                If cCelula Is Nothing Then Return Nothing
                Dim tipo As CellType = cCelula.CellType
                If tipo = CellType.Formula Then tipo = cCelula.CachedFormulaResultType
                Select Case tipo
                    Case CellType.Numeric : Return cCelula.NumericCellValue
                    Case CellType.String : Return cCelula.StringCellValue
                    Case CellType.Boolean : Return cCelula.BooleanCellValue
                    Case Else : Return Nothing
                End Select
            End Get
        End Property
    End Class

End Namespace
