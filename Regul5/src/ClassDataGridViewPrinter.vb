Imports System.Drawing.Printing

''' <summary>
''' Prints a DataGridView page by page for the print and preview buttons of the debug and list
''' forms. Each call of DrawDataGridView draws one page (title, column headers, as many rows as fit)
''' and returns True while rows remain. Columns wider than the page are scaled down to fit, with their text.
''' </summary>
Public Class ClassDataGridViewPrinter
    Private ReadOnly TheDataGridView As DataGridView
    Private ReadOnly ThePrintDocument As PrintDocument
    Private ReadOnly IsCenterOnPage As Boolean
    Private ReadOnly IsWithTitle As Boolean
    Private ReadOnly TheTitleText As String
    Private ReadOnly TheTitleFont As Font
    Private ReadOnly TheTitleColor As Color
    Private ReadOnly IsWithPaging As Boolean
    Private ReadOnly IsWithCellColors As Boolean
    ''' <summary>The subroutine the grid shows (0 for the main block list); kept with the print job.</summary>
    Public ReadOnly SubIndex As Integer

    Private CurrentRow As Integer
    Private PageNumber As Integer

    Public Sub New(ByVal aDataGridView As DataGridView, ByVal aPrintDocument As PrintDocument, ByVal CenterOnPage As Boolean,
                   ByVal WithTitle As Boolean, ByVal aTitleText As String, ByVal aTitleFont As Font, ByVal aTitleColor As Color,
                   ByVal WithPaging As Boolean, ByVal WithCellColors As Boolean, ByVal aSubIndex As Integer)
        TheDataGridView = aDataGridView
        ThePrintDocument = aPrintDocument
        IsCenterOnPage = CenterOnPage
        IsWithTitle = WithTitle
        TheTitleText = aTitleText
        TheTitleFont = aTitleFont
        TheTitleColor = aTitleColor
        IsWithPaging = WithPaging
        IsWithCellColors = WithCellColors
        SubIndex = aSubIndex
        CurrentRow = 0
        PageNumber = 0
    End Sub

    ''' <summary>Draws the next page; returns True when more rows are left for another page.</summary>
    Public Function DrawDataGridView(ByVal g As Graphics) As Boolean
        Dim Settings As PageSettings = ThePrintDocument.DefaultPageSettings
        Dim Margins As Margins = Settings.Margins
        Dim PaperWidth As Integer = If(Settings.Landscape, Settings.PaperSize.Height, Settings.PaperSize.Width)
        Dim PaperHeight As Integer = If(Settings.Landscape, Settings.PaperSize.Width, Settings.PaperSize.Height)
        ' The page is drawn in points, the one unit in which text and lines keep one scale on every
        ' printer; the page settings are in hundredths of an inch (0.72 point), the grid's column
        ' widths in screen pixels (1/96 inch, 0.75 point).
        g.PageUnit = GraphicsUnit.Point
        Const U As Single = 0.72F, PX As Single = 0.75F
        Dim Left As Single = Margins.Left * U, Top As Single = Margins.Top * U
        Dim PageWidth As Single = (PaperWidth - Margins.Left - Margins.Right) * U
        Dim Bottom As Single = (PaperHeight - Margins.Bottom) * U
        PageNumber += 1

        Dim Columns As New List(Of DataGridViewColumn)
        Dim TotalWidth As Single = 0
        For Each Col As DataGridViewColumn In TheDataGridView.Columns
            If Col.Visible Then
                Columns.Add(Col)
                TotalWidth += Col.Width
            End If
        Next
        Dim Scale As Single = PX
        If TotalWidth * PX > PageWidth AndAlso TotalWidth > 0 Then Scale = PageWidth / TotalWidth
        If IsCenterOnPage Then Left += (PageWidth - TotalWidth * Scale) / 2

        If IsWithTitle Then
            Dim TitleSize As SizeF = g.MeasureString(TheTitleText, TheTitleFont, CInt(PageWidth))
            Dim TitleLeft As Single = Margins.Left * U
            If IsCenterOnPage Then TitleLeft += (PageWidth - TitleSize.Width) / 2
            Using TitleBrush As New SolidBrush(TheTitleColor)
                g.DrawString(TheTitleText, TheTitleFont, TitleBrush, New RectangleF(TitleLeft, Top, TitleSize.Width + 1, TitleSize.Height))
            End Using
            Top += TitleSize.Height + 10
        End If

        ' The text prints smaller where a cell would not hold it whole (a grid scaled down to the page).
        Dim GridFont As Font = TheDataGridView.Font
        Dim Fit As Single = 1
        For Each Col As DataGridViewColumn In Columns
            Dim Texts As New List(Of String) From {Col.HeaderText}
            For Each Row As DataGridViewRow In TheDataGridView.Rows
                If Not Row.IsNewRow Then Texts.Add(Convert.ToString(Row.Cells(Col.Index).FormattedValue))
            Next
            For Each T As String In Texts
                Dim W As Single = g.MeasureString(T, GridFont).Width
                If W > 0 Then Fit = Math.Min(Fit, (Col.Width * Scale - 2) / W)
            Next
        Next
        If Fit < 1 Then GridFont = New Font(GridFont.FontFamily, GridFont.SizeInPoints * Fit, GridFont.Style, GraphicsUnit.Point)
        Dim RowHeight As Single = GridFont.GetHeight(g) + 6
        Dim Format As New StringFormat With {.Trimming = StringTrimming.EllipsisCharacter, .LineAlignment = StringAlignment.Center, .FormatFlags = StringFormatFlags.NoWrap}

        ' Column headers on every page.
        Dim X As Single = Left
        For Each Col As DataGridViewColumn In Columns
            Dim Cell As New RectangleF(X, Top, Col.Width * Scale, RowHeight)
            g.FillRectangle(Brushes.LightGray, Cell)
            g.DrawRectangle(Pens.Black, Cell.X, Cell.Y, Cell.Width, Cell.Height)
            g.DrawString(Col.HeaderText, GridFont, Brushes.Black, Cell, Format)
            X += Cell.Width
        Next
        Top += RowHeight

        Dim PagingHeight As Single = If(IsWithPaging, RowHeight, 0)
        Do While CurrentRow < TheDataGridView.Rows.Count
            Dim Row As DataGridViewRow = TheDataGridView.Rows(CurrentRow)
            If Row.IsNewRow OrElse Not Row.Visible Then
                CurrentRow += 1
                Continue Do
            End If
            If Top + RowHeight > Bottom - PagingHeight Then Exit Do
            X = Left
            For Each Col As DataGridViewColumn In Columns
                Dim Cell As New RectangleF(X, Top, Col.Width * Scale, RowHeight)
                Dim CellStyle As DataGridViewCellStyle = Row.Cells(Col.Index).InheritedStyle
                If IsWithCellColors AndAlso CellStyle.BackColor <> Color.Empty AndAlso CellStyle.BackColor <> Color.White Then
                    Using Back As New SolidBrush(CellStyle.BackColor)
                        g.FillRectangle(Back, Cell)
                    End Using
                End If
                g.DrawRectangle(Pens.Black, Cell.X, Cell.Y, Cell.Width, Cell.Height)
                ' Each cell keeps the alignment the grid shows it with.
                Select Case CellStyle.Alignment
                    Case DataGridViewContentAlignment.TopCenter, DataGridViewContentAlignment.MiddleCenter, DataGridViewContentAlignment.BottomCenter
                        Format.Alignment = StringAlignment.Center
                    Case DataGridViewContentAlignment.TopRight, DataGridViewContentAlignment.MiddleRight, DataGridViewContentAlignment.BottomRight
                        Format.Alignment = StringAlignment.Far
                    Case Else
                        Format.Alignment = StringAlignment.Near
                End Select
                g.DrawString(Convert.ToString(Row.Cells(Col.Index).FormattedValue), GridFont, Brushes.Black, Cell, Format)
                X += Cell.Width
            Next
            Top += RowHeight
            CurrentRow += 1
        Loop

        If IsWithPaging Then
            Dim PageText As String = "Sida " & PageNumber
            Dim PageSize As SizeF = g.MeasureString(PageText, GridFont)
            g.DrawString(PageText, GridFont, Brushes.Black, Margins.Left * U + (PageWidth - PageSize.Width) / 2, Bottom - PageSize.Height)
        End If

        ' Rows left over go on the next page; otherwise start again from the top for a new print.
        Dim More As Boolean = False
        For r As Integer = CurrentRow To TheDataGridView.Rows.Count - 1
            If Not TheDataGridView.Rows(r).IsNewRow AndAlso TheDataGridView.Rows(r).Visible Then More = True : Exit For
        Next
        If Not More Then
            CurrentRow = 0
            PageNumber = 0
        End If
        Return More
    End Function
End Class
