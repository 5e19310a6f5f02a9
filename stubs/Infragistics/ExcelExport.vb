' Stand-in for Infragistics.Win.UltraWinGrid.ExcelExport (not available here): writes the grid's
' visible columns and rows to an Excel 97-2003 workbook (.xls) through NPOI. Band 0 gets a caption
' line and a line per row; the child rows of each row follow it under their own captions, set one
' column further in per band level. Numbers, dates and Booleans are written as such (a column
' with a Format or a value list as its shown text).
Imports System.IO
Imports NPOI.SS.UserModel
Imports NPOI.HSSF.UserModel

Namespace Infragistics.Win.UltraWinGrid.ExcelExport

    Public Class UltraGridExcelExporter
        Inherits Component

        Public Sub New()
        End Sub

        Public Sub New(ByVal container As IContainer)
            Me.New()
            container.Add(Me)
        End Sub

        ''' <summary>Writes the grid to the file, replacing it.</summary>
        Public Sub Export(ByVal grid As UltraGrid, ByVal fileName As String)
            ' Unlike the Infragistics exporter, whose Export returns the Workbook it builds and
            ' raises events such as InitializeColumn and CellExporting along the way, this stub
            ' returns nothing, raises no events and writes the file itself through NPOI.
            Dim workbook As New HSSFWorkbook()
            Dim sheet As ISheet = workbook.CreateSheet("Sheet1")
            Dim styleCaption As ICellStyle = workbook.CreateCellStyle()
            Dim fntCaption As IFont = workbook.CreateFont()
            fntCaption.Boldweight = CShort(FontBoldWeight.Bold)
            styleCaption.SetFont(fntCaption)
            Dim styleDate As ICellStyle = workbook.CreateCellStyle()
            styleDate.DataFormat = workbook.CreateDataFormat().GetFormat("dd/mm/yyyy hh:mm")

            Dim intLine As Integer = 0
            If grid.DisplayLayout.Bands.Count > 0 Then
                WriteCaptions(sheet, intLine, grid.DisplayLayout.Bands(0), styleCaption)
                WriteRows(sheet, intLine, grid.Rows, styleCaption, styleDate)
                Dim lstColumns As List(Of UltraGridColumn) = grid.DisplayLayout.Bands(0).VisibleColumns()
                For intIndex As Integer = 0 To lstColumns.Count - 1
                    sheet.SetColumnWidth(intIndex, Math.Min(255, lstColumns(intIndex).ShownWidth \ 7 + 1) * 256)
                Next
            End If

            Using fs As New FileStream(fileName, FileMode.Create, FileAccess.Write)
                workbook.Write(fs)
            End Using
        End Sub

        Private Shared Sub WriteCaptions(ByVal sheet As ISheet, ByRef intLine As Integer, ByVal band As UltraGridBand, ByVal styleCaption As ICellStyle)
            Dim rowSheet As IRow = sheet.CreateRow(intLine)
            Dim intColumn As Integer = Level(band)
            For Each column As UltraGridColumn In band.VisibleColumns()
                Dim cell As ICell = rowSheet.CreateCell(intColumn)
                cell.SetCellValue(column.Header.Caption)
                cell.CellStyle = styleCaption
                intColumn += 1
            Next
            intLine += 1
        End Sub

        Private Shared Sub WriteRows(ByVal sheet As ISheet, ByRef intLine As Integer, ByVal rows As RowsCollection, ByVal styleCaption As ICellStyle, ByVal styleDate As ICellStyle)
            For Each row As UltraGridRow In rows
                Dim rowSheet As IRow = sheet.CreateRow(intLine)
                Dim intColumn As Integer = Level(row.Band)
                For Each column As UltraGridColumn In row.Band.VisibleColumns()
                    WriteCell(rowSheet.CreateCell(intColumn), row.Cells(column), styleDate)
                    intColumn += 1
                Next
                intLine += 1
                For Each childBand As UltraGridChildBand In row.ChildBands
                    If childBand.Rows.Count > 0 Then
                        WriteCaptions(sheet, intLine, childBand.Band, styleCaption)
                        WriteRows(sheet, intLine, childBand.Rows, styleCaption, styleDate)
                    End If
                Next
            Next
        End Sub

        Private Shared Sub WriteCell(ByVal cellSheet As ICell, ByVal cell As UltraGridCell, ByVal styleDate As ICellStyle)
            Dim objValue As Object = cell.Value
            If objValue Is Nothing OrElse objValue Is DBNull.Value Then Return
            If cell.Column.ValueList Is Nothing AndAlso String.IsNullOrEmpty(cell.Column.Format) Then
                Select Case Type.GetTypeCode(objValue.GetType())
                    Case TypeCode.Byte, TypeCode.Int16, TypeCode.Int32, TypeCode.Int64, TypeCode.Single, TypeCode.Double, TypeCode.Decimal
                        cellSheet.SetCellValue(Convert.ToDouble(objValue))
                        Return
                    Case TypeCode.Boolean
                        cellSheet.SetCellValue(CBool(objValue))
                        Return
                    Case TypeCode.DateTime
                        cellSheet.SetCellValue(CDate(objValue))
                        cellSheet.CellStyle = styleDate
                        Return
                End Select
            End If
            cellSheet.SetCellValue(cell.Text)
        End Sub

        Private Shared Function Level(ByVal band As UltraGridBand) As Integer
            Dim intLevel As Integer = 0
            Dim bandParent As UltraGridBand = band.ParentBand
            Do While bandParent IsNot Nothing
                intLevel += 1
                bandParent = bandParent.ParentBand
            Loop
            Return intLevel
        End Function
    End Class

End Namespace
