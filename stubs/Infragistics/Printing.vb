' Stand-in for Infragistics.Win.Printing (not available here): the print preview dialog, which
' shows its Document (the grid's print document) as pages in a standard PrintPreviewDialog, or,
' where no printer is installed (PrintPreviewDialog then fails), as pictures of the pages.
Imports System.Drawing.Printing

Namespace Infragistics.Win.Printing

    Public Class UltraPrintPreviewDialog
        Inherits Component

        Public Sub New()
        End Sub

        Public Sub New(ByVal container As IContainer)
            Me.New()
            container.Add(Me)
        End Sub

        Public Property Document As PrintDocument
        Public Property Name As String

        ''' <summary>
        ''' Previews the document's pages; the user can print them from the dialog. Without an
        ''' installed printer a grid's pages are drawn at Letter size into a plain window instead.
        ''' </summary>
        Public Function ShowDialog(ByVal owner As IWin32Window) As DialogResult
            Dim gridDocument As Infragistics.Win.UltraWinGrid.UltraGridPrintDocument = TryCast(Document, Infragistics.Win.UltraWinGrid.UltraGridPrintDocument)
            If PrinterSettings.InstalledPrinters.Count = 0 AndAlso gridDocument IsNot Nothing Then
                Return ShowPages(owner, gridDocument.RenderPages(New Size(850, 1100), New Rectangle(50, 50, 750, 1000)))
            End If
            Using dlg As New PrintPreviewDialog
                dlg.Document = Document
                dlg.Width = 800
                dlg.Height = 600
                Return dlg.ShowDialog(owner)
            End Using
        End Function

        Private Shared Function ShowPages(ByVal owner As IWin32Window, ByVal lstPages As List(Of Bitmap)) As DialogResult
            Using frm As New Form
                frm.Text = "Print Preview"
                frm.Width = 900
                frm.Height = 700
                frm.StartPosition = FormStartPosition.CenterParent
                Dim pnlPages As New FlowLayoutPanel
                pnlPages.Dock = DockStyle.Fill
                pnlPages.AutoScroll = True
                pnlPages.BackColor = SystemColors.AppWorkspace
                For Each bmp As Bitmap In lstPages
                    Dim pic As New PictureBox
                    pic.Image = bmp
                    pic.SizeMode = PictureBoxSizeMode.AutoSize
                    pic.Margin = New Padding(10)
                    pnlPages.Controls.Add(pic)
                Next
                frm.Controls.Add(pnlPages)
                Dim result As DialogResult = frm.ShowDialog(owner)
                For Each bmp As Bitmap In lstPages
                    bmp.Dispose()
                Next
                Return result
            End Using
        End Function
    End Class

End Namespace
