' Stand-in for Infragistics.Win.UltraWinGrid.UltraGridPrintDocument (not available here): a
' PrintDocument that prints the grid's rows as pages, a header line of captions and a line per row
' with the text of the visible columns, each expanded row followed by its child rows, scaled down
' to the page width when FitWidthToPages is set. With SaveSettings its page settings are kept
' under SettingsKey in the user's settings.
Imports System.Configuration
Imports System.Drawing.Printing

Namespace Infragistics.Win.UltraWinGrid

    Public Class UltraGridPrintDocument
        Inherits PrintDocument
        Implements IPersistComponentSettings

        Private m_Grid As UltraGrid
        Private m_intFitWidthToPages As Integer
        Private m_blnSaveSettings As Boolean
        Private m_strSettingsKey As String = ""
        Private m_lstLines As List(Of PrintLine)
        Private m_intNextLine As Integer
        Private m_intPage As Integer

        ''' <summary>A line on paper: the captions of a band (Row is Nothing) or a row.</summary>
        Private Class PrintLine
            Public ReadOnly Band As UltraGridBand
            Public ReadOnly Row As UltraGridRow

            Public Sub New(ByVal band As UltraGridBand, ByVal row As UltraGridRow)
                Me.Band = band
                Me.Row = row
            End Sub
        End Class

        ''' <summary>The page settings kept between runs, one set per SettingsKey.</summary>
        Private Class PrintSettings
            Inherits ApplicationSettingsBase

            Public Sub New(ByVal strSettingsKey As String)
                MyBase.New(strSettingsKey)
            End Sub

            <UserScopedSetting()>
            Public Property Landscape() As Boolean
                Get
                    Return CBool(Me("Landscape"))
                End Get
                Set(ByVal value As Boolean)
                    Me("Landscape") = value
                End Set
            End Property

            <UserScopedSetting()>
            Public Property Margins() As String
                Get
                    Return CStr(Me("Margins"))
                End Get
                Set(ByVal value As String)
                    Me("Margins") = value
                End Set
            End Property
        End Class

        Public Sub New()
        End Sub

        Public Sub New(ByVal container As IContainer)
            Me.New()
            container.Add(Me)
        End Sub

        Public Property Grid() As UltraGrid
            Get
                Return m_Grid
            End Get
            Set(ByVal value As UltraGrid)
                m_Grid = value
            End Set
        End Property

        ''' <summary>1 or more scales the rows down so that they fit the width of a page.</summary>
        Public Property FitWidthToPages() As Integer
            Get
                Return m_intFitWidthToPages
            End Get
            Set(ByVal value As Integer)
                m_intFitWidthToPages = value
            End Set
        End Property

        Public Property SaveSettings() As Boolean Implements IPersistComponentSettings.SaveSettings
            Get
                Return m_blnSaveSettings
            End Get
            Set(ByVal value As Boolean)
                m_blnSaveSettings = value
            End Set
        End Property

        Public Property SettingsKey() As String Implements IPersistComponentSettings.SettingsKey
            Get
                Return m_strSettingsKey
            End Get
            Set(ByVal value As String)
                m_strSettingsKey = If(value, "")
            End Set
        End Property

        ''' <summary>Takes the page settings saved under SettingsKey, if any were saved.</summary>
        Public Sub LoadComponentSettings() Implements IPersistComponentSettings.LoadComponentSettings
            If Not m_blnSaveSettings Then Return
            Dim settings As New PrintSettings(m_strSettingsKey)
            If String.IsNullOrEmpty(settings.Margins) Then Return
            DefaultPageSettings.Landscape = settings.Landscape
            Dim arrMargins As String() = settings.Margins.Split(","c)
            If arrMargins.Length = 4 Then
                DefaultPageSettings.Margins = New Margins(CInt(arrMargins(0)), CInt(arrMargins(1)), CInt(arrMargins(2)), CInt(arrMargins(3)))
            End If
        End Sub

        Public Sub SaveComponentSettings() Implements IPersistComponentSettings.SaveComponentSettings
            If Not m_blnSaveSettings Then Return
            Dim settings As New PrintSettings(m_strSettingsKey)
            Dim margins As Margins = DefaultPageSettings.Margins
            settings.Landscape = DefaultPageSettings.Landscape
            settings.Margins = margins.Left & "," & margins.Right & "," & margins.Top & "," & margins.Bottom
            settings.Save()
        End Sub

        Public Sub ResetComponentSettings() Implements IPersistComponentSettings.ResetComponentSettings
            Dim settings As New PrintSettings(m_strSettingsKey)
            settings.Reset()
        End Sub

        ''' <summary>
        ''' The pages as pictures of the given size, for a preview on a machine without a printer
        ''' (where PrintDocument.Print cannot get a paper size).
        ''' </summary>
        Friend Function RenderPages(ByVal sizePage As Size, ByVal rectMargins As Rectangle) As List(Of Bitmap)
            Dim lstPages As New List(Of Bitmap)
            OnBeginPrint(New PrintEventArgs())
            Dim blnMore As Boolean = True
            Do While blnMore
                Dim bmp As New Bitmap(sizePage.Width, sizePage.Height)
                Using g As Graphics = Graphics.FromImage(bmp)
                    g.Clear(Color.White)
                    Dim e As New PrintPageEventArgs(g, rectMargins, New Rectangle(Point.Empty, sizePage), Nothing)
                    OnPrintPage(e)
                    blnMore = e.HasMorePages AndAlso Not e.Cancel
                End Using
                lstPages.Add(bmp)
            Loop
            m_lstLines = Nothing
            Return lstPages
        End Function

        Protected Overrides Sub OnBeginPrint(ByVal e As PrintEventArgs)
            MyBase.OnBeginPrint(e)
            m_lstLines = New List(Of PrintLine)
            m_intNextLine = 0
            m_intPage = 0
            If m_Grid Is Nothing OrElse m_Grid.DisplayLayout.Bands.Count = 0 Then Return
            m_lstLines.Add(New PrintLine(m_Grid.DisplayLayout.Bands(0), Nothing))
            AddLines(m_Grid.Rows)
        End Sub

        Private Sub AddLines(ByVal rows As RowsCollection)
            For Each row As UltraGridRow In rows
                m_lstLines.Add(New PrintLine(row.Band, row))
                If row.Expanded Then
                    For Each childBand As UltraGridChildBand In row.ChildBands
                        If childBand.Rows.Count > 0 Then
                            m_lstLines.Add(New PrintLine(childBand.Band, Nothing))
                            AddLines(childBand.Rows)
                        End If
                    Next
                End If
            Next
        End Sub

        Protected Overrides Sub OnPrintPage(ByVal e As PrintPageEventArgs)
            MyBase.OnPrintPage(e)
            m_intPage += 1
            If m_lstLines Is Nothing OrElse m_lstLines.Count = 0 Then
                e.HasMorePages = False
                Return
            End If
            Dim g As Graphics = e.Graphics
            Dim rectMargins As Rectangle = e.MarginBounds
            Dim intFullWidth As Integer = 0
            For Each band As UltraGridBand In m_Grid.DisplayLayout.Bands
                intFullWidth = Math.Max(intFullWidth, Indent(band) + BandWidth(band))
            Next
            Dim sngScale As Single = 1
            ' Any FitWidthToPages of 1 or more acts only as an on/off switch in this stub: the
            ' widest band, indent included, is scaled to fit one page width, and rows are never
            ' enlarged. In Infragistics the value is the largest number of sheets across that one
            ' page's width may be spread over.
            If m_intFitWidthToPages > 0 AndAlso intFullWidth > rectMargins.Width Then sngScale = CSng(rectMargins.Width / intFullWidth)
            g.TranslateTransform(rectMargins.Left, rectMargins.Top)
            g.ScaleTransform(sngScale, sngScale)

            Dim fnt As Font = m_Grid.Font
            Using fntBold As New Font(fnt, FontStyle.Bold)
                Dim sngLineHeight As Single = fnt.GetHeight(g) + 6
                Dim sngPageHeight As Single = rectMargins.Height / sngScale
                Dim sngY As Single = 0
                ' From the second page on, band 0 rows get their captions again.
                If m_intPage > 1 AndAlso m_lstLines(m_intNextLine).Row IsNot Nothing AndAlso m_lstLines(m_intNextLine).Band.Index = 0 Then
                    DrawLine(g, New PrintLine(m_lstLines(m_intNextLine).Band, Nothing), sngY, sngLineHeight, fnt, fntBold)
                    sngY += sngLineHeight
                End If
                Do While m_intNextLine < m_lstLines.Count AndAlso sngY + sngLineHeight <= sngPageHeight
                    DrawLine(g, m_lstLines(m_intNextLine), sngY, sngLineHeight, fnt, fntBold)
                    sngY += sngLineHeight
                    m_intNextLine += 1
                Loop
            End Using
            e.HasMorePages = m_intNextLine < m_lstLines.Count
        End Sub

        Protected Overrides Sub OnEndPrint(ByVal e As PrintEventArgs)
            MyBase.OnEndPrint(e)
            If m_blnSaveSettings Then SaveComponentSettings()
        End Sub

        Private Sub DrawLine(ByVal g As Graphics, ByVal line As PrintLine, ByVal sngY As Single, ByVal sngHeight As Single, ByVal fnt As Font, ByVal fntBold As Font)
            Dim sngX As Single = Indent(line.Band)
            Using fmt As New StringFormat(StringFormatFlags.NoWrap)
                fmt.Trimming = StringTrimming.EllipsisCharacter
                fmt.LineAlignment = StringAlignment.Center
                For Each column As UltraGridColumn In line.Band.VisibleColumns()
                    Dim rect As New RectangleF(sngX, sngY, column.ShownWidth, sngHeight)
                    If line.Row Is Nothing Then
                        g.FillRectangle(Brushes.Gainsboro, rect)
                        fmt.Alignment = StringAlignment.Near
                        g.DrawString(column.Header.Caption, fntBold, Brushes.Black, InsetOf(rect), fmt)
                    Else
                        Select Case column.CellAppearance.TextHAlign
                            Case HAlign.Center
                                fmt.Alignment = StringAlignment.Center
                            Case HAlign.Right
                                fmt.Alignment = StringAlignment.Far
                            Case Else
                                fmt.Alignment = StringAlignment.Near
                        End Select
                        g.DrawString(line.Row.Cells(column).Text, fnt, Brushes.Black, InsetOf(rect), fmt)
                    End If
                    g.DrawRectangle(Pens.Gray, rect.X, rect.Y, rect.Width, rect.Height)
                    sngX += column.ShownWidth
                Next
            End Using
        End Sub

        Private Shared Function InsetOf(ByVal rect As RectangleF) As RectangleF
            Return New RectangleF(rect.X + 2, rect.Y, Math.Max(rect.Width - 4, 1), rect.Height)
        End Function

        ''' <summary>Child bands are set in by 20 for each level.</summary>
        Private Shared Function Indent(ByVal band As UltraGridBand) As Integer
            Dim intIndent As Integer = 0
            Dim bandParent As UltraGridBand = band.ParentBand
            Do While bandParent IsNot Nothing
                intIndent += 20
                bandParent = bandParent.ParentBand
            Loop
            Return intIndent
        End Function

        Private Shared Function BandWidth(ByVal band As UltraGridBand) As Integer
            Dim intWidth As Integer = 0
            For Each column As UltraGridColumn In band.VisibleColumns()
                intWidth += column.ShownWidth
            Next
            Return intWidth
        End Function
    End Class

End Namespace
