' Prints the rows of a DataGridView through a print preview on a named printer. Print measures
' every column from its header and cell texts, switches to landscape when the summed width exceeds
' the paper width, and then opens the preview. The PrintDocument raises PrintPage once per page,
' and each handler call draws the header, then the rows starting at m_intRowsToPrint, then the
' page number. m_intRowsToPrint carries the next row index from page to page, and m_Pages counts
' pages until EndPrint resets it. The two-argument constructor must be used, because it sizes the
' width and header arrays that Print fills.
Imports System.Drawing.Printing
Imports System.Drawing.Printing.PrinterSettings
Imports System.Data.OleDb

Public Class DataGridPrintKlasse
    Private m_Pages As Integer

    Private WithEvents m_PrintDoc As PrintDocument
    Private m_DataGridView As DataGridView
    Private m_intTotalWidth As Integer
    Private m_intPageHeight As Integer
    ''' <summary>
    ''' Smaller font used for cell texts longer than 28 characters.
    ''' </summary>
    Dim Fontklein = New Font("Arial", 6)
    Private m_arColsWidth() As Integer
    Private m_arHeaderText() As String
    Private m_ftHeaderFont As Font

    Private m_intRowsToPrint As Integer
    Private AusgabeDrucker As String = ""

    Public Sub New()
        m_Pages = 0
        m_intTotalWidth = 0
        m_intPageHeight = 0
        m_intRowsToPrint = 0
        m_ftHeaderFont = New Font("Arial", 8)
    End Sub

    Public Sub New(ByVal dgv As DataGridView, Drucker As String)
        Me.New()
        m_DataGridView = dgv
        ReDim m_arColsWidth(m_DataGridView.ColumnCount - 1)
        ReDim m_arHeaderText(m_DataGridView.ColumnCount - 1)
        AusgabeDrucker = Drucker
    End Sub

    Public Sub Print()
        m_PrintDoc = New PrintDocument
        m_PrintDoc.PrinterSettings.PrinterName = AusgabeDrucker

        Try
            ' PaperSize.Width is in hundredths of an inch, so this rejects paper narrower than
            ' three inches before anything is measured.
            If m_PrintDoc.DefaultPageSettings.PaperSize.Width < 300 Then
                MsgBox("Bitte passenden A4-Drucker wählen!")
                m_PrintDoc.Dispose()
                Exit Sub
            End If
        Catch ex As Exception
            mdl_AllgemeineFunktionen.MessageboxSelf("Ein Druckerfehler ist aufgetreten:" & vbNewLine & ex.Message, "Druckerfehler", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End Try

        AddHandler m_PrintDoc.EndPrint, AddressOf EndPrint

        Dim i As Integer
        m_intTotalWidth = 0
        For i = 0 To m_DataGridView.ColumnCount - 1
            m_arColsWidth(i) = GetColumnsSize(i)
            m_arHeaderText(i) = GetHeaderText(i)
            m_intTotalWidth = m_intTotalWidth + m_arColsWidth(i)
        Next

        ' In landscape the rotated paper's width becomes the usable height, e.g. A4 827 x 1169
        ' gives m_intPageHeight 827.
        If m_intTotalWidth > m_PrintDoc.DefaultPageSettings.PaperSize.Width Then
            m_PrintDoc.DefaultPageSettings.Landscape = True
            m_PrintDoc.DefaultPageSettings.Margins.Top = 35
            m_PrintDoc.DefaultPageSettings.Margins.Left = 35
            m_intPageHeight = m_PrintDoc.DefaultPageSettings.PaperSize.Width
        Else
            m_intPageHeight = m_PrintDoc.DefaultPageSettings.PaperSize.Height
        End If

        Dim MyPrevDialog As New PrintPreviewDialog
        MyPrevDialog.Document = m_PrintDoc
        MyPrevDialog.Width = 1024
        MyPrevDialog.Height = 768
        MyPrevDialog.Left = 0
        MyPrevDialog.Top = 0
        MyPrevDialog.UseAntiAlias = True
        MyPrevDialog.ShowDialog()
        MyPrevDialog.Dispose()
    End Sub

    Private Sub m_PrintDoc_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles m_PrintDoc.PrintPage
        PrintHeader(e.Graphics)
        PrintRows(e)
        Dim strPage As String = "Seite " & m_Pages.ToString
        ' The page number is drawn 75 units above the bottom of the page, after PrintRows has
        ' advanced m_Pages to the current page.
        e.Graphics.DrawString(strPage, m_ftHeaderFont, Brushes.Blue, m_PrintDoc.DefaultPageSettings.Margins.Left, m_intPageHeight - 75)
    End Sub

    Private Sub PrintHeader(ByVal g As Graphics)
        Dim intX As Integer = m_PrintDoc.DefaultPageSettings.Margins.Left
        Dim intY As Integer = m_PrintDoc.DefaultPageSettings.Margins.Top

        For intCount As Integer = 0 To m_arHeaderText.Length - 1
            g.DrawString(m_arHeaderText(intCount), m_ftHeaderFont, Brushes.Blue, intX, intY)
            ' The 160 cap is written back into m_arColsWidth, so PrintHeader must run before
            ' PrintRows for the cells to use the same capped column positions.
            If m_arColsWidth(intCount) > 160 And DataGridAusdruckNichtAnpassen = False Then
                m_arColsWidth(intCount) = 160
            End If
            intX = intX + m_arColsWidth(intCount)
        Next
    End Sub

    Private Sub PrintRows(ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Dim NumberoCols As Integer = m_DataGridView.ColumnCount - 1

        Dim NumberoRows As Integer = m_DataGridView.RowCount - 2

        Dim intX As Integer = m_PrintDoc.DefaultPageSettings.Margins.Left
        ' The first row starts 50 below the header line.
        Dim intY As Integer = m_PrintDoc.DefaultPageSettings.Margins.Top + 50

        m_Pages += 1

        ' Runs up to index RowCount - 1. A cell whose Value is Nothing prints as empty
        ' text.
        For intRow As Integer = m_intRowsToPrint To NumberoRows + 1
            For IntCol As Integer = 0 To NumberoCols
                Dim myzelle As String = Convert.ToString(m_DataGridView.Rows(intRow).Cells(IntCol).Value)
                ' Long text is padded with 20 spaces and cut to 35 characters, then drawn in the
                ' 6-point font; a 40-character value keeps its first 35, and a 30-character value
                ' gains 5 spaces.
                If Len(myzelle) > 28 And DataGridAusdruckNichtAnpassen = False Then
                    myzelle = Left(myzelle + Space(20), 35)
                    e.Graphics.DrawString(myzelle, Fontklein, Brushes.Black, intX, intY)
                Else
                    e.Graphics.DrawString(myzelle, m_ftHeaderFont, Brushes.Black, intX, intY)
                End If
                intX = intX + m_arColsWidth(IntCol)

            Next

            intX = m_PrintDoc.DefaultPageSettings.Margins.Left

            intY = intY + 30

            'If next row extend below margin, exit sub
            If intY > m_intPageHeight - m_PrintDoc.DefaultPageSettings.Margins.Bottom Then
                e.HasMorePages = True
                m_intRowsToPrint = intRow + 1
                Exit For
            Else
                ' This branch runs after every row that fits, so only the last row decides: a page
                ' that ends without a break stops the job and resets the start row to 0 for the
                ' next rendering.
                e.HasMorePages = False
                m_intRowsToPrint = 0
            End If
        Next
    End Sub

    Private Function GetHeaderText(ByVal col As Integer) As String
        Return m_DataGridView.Columns(col).HeaderText
    End Function

    ''' <summary>
    ''' Width is the widest of the header and cell texts measured in the header font, plus 15; a
    ''' cell widens the column only when it beats the padded value, e.g. header 50 gives 65, cell 60
    ''' keeps 65, and cell 70 gives 85.
    ''' </summary>
    Private Function GetColumnsSize(ByVal col As Integer) As Integer
        Dim flWidth As Single = 0.0R

        Dim NumberoRows As Integer = m_DataGridView.RowCount - 2


        Using g As Graphics = Graphics.FromHwnd(m_DataGridView.Handle)
            Dim sizeF As SizeF = g.MeasureString(GetHeaderText(col), m_ftHeaderFont)
            flWidth = sizeF.Width + 15

            For i As Integer = 0 To NumberoRows
                sizeF = g.MeasureString(m_DataGridView.Rows(i).Cells(col).Value.ToString, m_ftHeaderFont)
                If sizeF.Width > flWidth Then
                    flWidth = sizeF.Width + 15
                End If
            Next
        End Using

        Return flWidth
    End Function

    ''' <summary>
    ''' Resets the counter after each job, so a later print from the preview again starts at page 1.
    ''' </summary>
    Private Sub EndPrint(ByVal sender As Object, ByVal e As PrintEventArgs)
        m_Pages = 0
    End Sub

End Class
