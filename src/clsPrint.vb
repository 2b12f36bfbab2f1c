Imports System.Drawing.Printing
Imports System.Drawing.Drawing2D
Imports System.Xml

''' <summary>
''' Prints each list of the company plan (a block per element plus a per-period summary) and the
''' line-based reports. Call Config before every Print method, because each Print method disposes
''' Printer and Dialog before it returns.
''' </summary>
Public Class clsPrint
    'Instal·lació de la impressora
    Private WithEvents Printer As PrintDocument
    ''' <summary>
    ''' Created by Config together with Printer and disposed by each Print method after its job, so
    ''' one dialog instance belongs to one print job.
    ''' </summary>
    Private Dialog As PrintDialog
    'Tipus de lletres
    Private TitleFont As Font = New Font("Arial", 14, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
    ''' <summary>
    ''' The report title and mode line are drawn in SubTitleFont, 20 units under the company name
    ''' drawn in TitleFont.
    ''' </summary>
    Private SubTitleFont As Font = New Font("Arial", 12, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
    ''' <summary>
    ''' The list reports use NormalFont for their values and PrintHeader uses it for the date and
    ''' page text; the bold variant is for labels and record headings.
    ''' </summary>
    Private NormalFont As Font = New Font("Arial", 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
    Private NormalFontBold As Font = New Font("Arial", 9, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
    ''' <summary>
    ''' The small fonts are used only by the line-based reports (Balanç, PiG, Pla, Ratis), where up
    ''' to twelve 65-wide value columns sit beside the row text.
    ''' </summary>
    Private SmallFont As Font = New Font("Arial", 7, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
    Private SmallFontBold As Font = New Font("Arial", 7, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
    ''' <summary>
    ''' Only style-4 lines of the Ratis report use this font; the other line reports print style 4
    ''' in bold.
    ''' </summary>
    Private SmallFontItalic As Font = New Font("Arial", 7, FontStyle.Italic, GraphicsUnit.Point, CType(0, Byte))
    ''' <summary>
    ''' Coordinates are PrintDocument units, hundredths of an inch. 25 is the left edge for labels
    ''' and header text.
    ''' </summary>
    Private Const LeftMargin As Integer = 25
    ''' <summary>
    ''' This is the row step. Many offsets below are literal multiples of it (28, 42, 56 … 140 are
    ''' 2× to 10×), so changing this constant alone does not move them.
    ''' </summary>
    Private Const Interline As Integer = 14
    'Variables de treball
    Private mintPage As Integer
    ''' <summary>
    ''' This is the index of the next record to draw, carried between PrintPage calls of one
    ''' document. It is 0-based for the XML lists and 1-based for LiniesInforme.
    ''' </summary>
    Private mintCurrentRecord As Integer
    ''' <summary>
    ''' This is the starting period for the PiG and Pla reports: 0 on the first pass, 12 on the pass
    ''' for the later periods.
    ''' </summary>
    Private mintCurrentPeriod As Integer
    ''' <summary>
    ''' Each Print method sets this before calling Print. PrintHeader shows it on every page, and it
    ''' is also part of the document name.
    ''' </summary>
    Private mTitle As String
    ''' <summary>
    ''' Config fills this from the company's display mode, and PrintHeader appends it to the title
    ''' in every page header.
    ''' </summary>
    Private mMode As String
    ''' <summary>
    ''' Holds the lines of the report being printed, as clsInformeLinia items in a 1-based
    ''' Collection.
    ''' </summary>
    Private LiniesInforme As Collection
    ''' <summary>
    ''' When True, the reports print Text2 instead of Text.
    ''' </summary>
    Private AlternativeText As Boolean
    Private Months As Boolean

    ''' <summary>
    ''' Creates the PrintDocument and dialog for one print job and sets the mode text shown in every
    ''' page header. Returns True only when the dialog closes with OK; both objects are created
    ''' either way.
    ''' </summary>
    Public Function Config() As Boolean
        ' Printer is declared WithEvents, so assigning a new PrintDocument moves the Handles
        ' clause of Printer_QueryPageSettings to the new object. The PrintPage handlers are not
        ' attached here; the Print method that follows adds them.
        Printer = New PrintDocument
        ' Like Printer, a new dialog is made on every call and replaces any dialog from an earlier
        ' call.
        Dialog = New PrintDialog
        ' Each print job counts its pages from 1.
        mintPage = 0
        Dim Resposta As DialogResult
        With Dialog
            ' Page ranges, current page, selection and print-to-file are all switched off, so
            ' every job prints the whole document; none of the page routines reads a page range.
            .AllowCurrentPage = False
            .AllowSomePages = False
            .AllowPrintToFile = False
            .AllowSelection = False
            .ShowHelp = False
            ' Once the document is bound, the dialog writes the chosen printer and its options
            ' into Printer.PrinterSettings when the user confirms.
            .Document = Printer
            ' The dialog is modal. Its result is checked only after the paper size below is set,
            ' so that size is applied whether the user confirms or cancels.
            Resposta = .ShowDialog
        End With
        ' Mono takes PageBounds from the paper alone, so the landscape page is given as an A4 sheet
        ' in landscape shape (1169 x 827 hundredths of an inch).
        Printer.DefaultPageSettings.PaperSize = New PaperSize("A4", 1169, 827)
        ' A Function's return value defaults to False, so Cancel or closing the dialog returns
        ' False without any assignment.
        If Resposta = DialogResult.OK Then
            Config = True
            ' Pending window messages are processed before returning, so the window under the
            ' closed dialog can repaint before the print job runs on this thread.
            Windows.Forms.Application.DoEvents()
        End If
        GC.Collect()
        ' mMode is set here, not per print call, so it reflects gEmpresa.Mode at the time Config
        ' runs.
        Select Case gEmpresa.Mode
            ' The text chosen here is exactly what PrintHeader puts after the report title, giving
            ' for example 'Vendes - Previsió 6 anys'.
            Case ModeVisual.Avançat
                mMode = "Previsió 6 anys"
            Case ModeVisual.Basic
                mMode = "Previsió 1 any"
            Case ModeVisual.Consolidat
                ' In Consolidat mode the text depends on the period granularity. If ModeReal
                ' matches none of the three cases, mMode keeps the text an earlier Config stored,
                ' or stays empty on the first call.
                Select Case gEmpresa.ModeReal
                    Case ModeVisualReal.Anual
                        mMode = "Real (anual)"
                    Case ModeVisualReal.Mensual
                        mMode = "Real (mensual)"
                    Case ModeVisualReal.Trimestral
                        mMode = "Real (trimestral)"
                End Select
        End Select
    End Function

    ''' <summary>
    ''' Prints the investments list: one block per investment, then a two-block summary by period.
    ''' Config must run first, because Printer and Dialog are used and then disposed here. Silence
    ''' matters only when the list is empty, where True suppresses the message box.
    ''' </summary>
    Public Sub PrintInversions(ByVal Silence As Boolean)
        ' Count is converted to Boolean, so any nonzero count prints. An empty list prints
        ' nothing, and with Silence = True no message is shown either.
        If gEmpresa.Inversions.ChildNodes.Count Then
            ' The page handler starts its record loop at this 0-based index and moves it forward
            ' at each page break.
            mintCurrentRecord = 0
            ' PrintHeader uses this on every page, and the job name below uses it too.
            mTitle = "Inversions"
            ' DocumentName is the name the print queue shows for the job, for example 'EINA -
            ' company name - Inversions'.
            Printer.DocumentName = "EINA - " & gEmpresa.Nom & " - " & mTitle
            ' Printer comes fresh from Config, so this handler is the only one attached to its
            ' PrintPage event.
            AddHandler Printer.PrintPage, AddressOf PrintPageInversions
            ' Print raises PrintPage until HasMorePages is False and returns only afterwards, so
            ' the disposal below follows the last page.
            Printer.Print()
        Else
            ' MsgBox blocks until the user dismisses it; the method then still falls through to
            ' the disposal below.
            If Silence = False Then MsgBox("No hi ha inversions per imprimir.", MsgBoxStyle.Information)
        End If
        ' This runs whether or not anything was printed, so Config must be called again before the
        ' next Print method.
        Printer.Dispose()
        Dialog.Dispose()
    End Sub

    ''' <summary>
    ''' Prints the financial resources list: one block per resource, laid out according to its
    ''' Tipus, then a two-block summary of receipts and payments by period. Like every Print method,
    ''' it needs a Config call beforehand.
    ''' </summary>
    Public Sub PrintRecursosFinancers(ByVal Silence As Boolean)
        If gEmpresa.RecursosFinancers.ChildNodes.Count Then
            ' The index is reset so this job starts at the first resource, even if an earlier job
            ' on the same instance left a later index.
            mintCurrentRecord = 0
            mTitle = "Recursos financers"
            Printer.DocumentName = "EINA - " & gEmpresa.Nom & " - " & mTitle
            ' PrintPageRecursosFinancers handles every page of this job and keeps its position in
            ' mintCurrentRecord between pages.
            AddHandler Printer.PrintPage, AddressOf PrintPageRecursosFinancers
            ' Print returns only after the handler stops asking for more pages, or after an error
            ' inside it has ended the document.
            Printer.Print()
        Else
            If Silence = False Then MsgBox("No hi ha recursos financers per imprimir.", MsgBoxStyle.Information)
        End If
        Printer.Dispose()
        Dialog.Dispose()
    End Sub

    ''' <summary>
    ''' Prints the purchases list: one block per purchase with its payments, then a summary whose
    ''' second block also holds the first stock element's values.
    ''' </summary>
    Public Sub PrintCompres(ByVal Silence As Boolean)
        If gEmpresa.Compres.ChildNodes.Count Then
            ' Purchases page from a 0-based index, as every XML list in this class does.
            mintCurrentRecord = 0
            mTitle = "Compres"
            Printer.DocumentName = "EINA - " & gEmpresa.Nom & " - " & mTitle
            AddHandler Printer.PrintPage, AddressOf PrintPageCompres
            Printer.Print()
        Else
            If Silence = False Then MsgBox("No hi ha compres per imprimir.", MsgBoxStyle.Information)
        End If
        Printer.Dispose()
        Dialog.Dispose()
    End Sub

    ''' <summary>
    ''' Prints the sales list: one block per sale with its receipts by period, then a two-block
    ''' summary of value, IVA, total and receipts.
    ''' </summary>
    Public Sub PrintVendes(ByVal Silence As Boolean)
        If gEmpresa.Vendes.ChildNodes.Count Then
            mintCurrentRecord = 0
            mTitle = "Vendes"
            Printer.DocumentName = "EINA - " & gEmpresa.Nom & " - " & mTitle
            ' The handler rereads gEmpresa.Vendes on every page and indexes it by the saved record
            ' number, so the list is expected to stay unchanged until Print returns.
            AddHandler Printer.PrintPage, AddressOf PrintPageVendes
            Printer.Print()
        Else
            If Silence = False Then MsgBox("No hi ha vendes per imprimir.", MsgBoxStyle.Information)
        End If
        Printer.Dispose()
        Dialog.Dispose()
    End Sub

    ''' <summary>
    ''' Prints the other-expenses list (AltresDespeses): one block per expense with its type, IVA
    ''' rate and payments, then a summary of value, IVA and total by period.
    ''' </summary>
    Public Sub PrintDespeses(ByVal Silence As Boolean)
        If gEmpresa.AltresDespeses.ChildNodes.Count Then
            mintCurrentRecord = 0
            mTitle = "Altres despeses"
            Printer.DocumentName = "EINA - " & gEmpresa.Nom & " - " & mTitle
            AddHandler Printer.PrintPage, AddressOf PrintPageDespeses
            Printer.Print()
        Else
            If Silence = False Then MsgBox("No hi ha despeses per imprimir.", MsgBoxStyle.Information)
        End If
        Printer.Dispose()
        Dialog.Dispose()
    End Sub

    ''' <summary>
    ''' Prints the staff list: one block per person with contract data and a period-by-period table,
    ''' then a seven-row summary by period. An empty list sends no job.
    ''' </summary>
    Public Sub PrintRecursosHumans(ByVal Silence As Boolean)
        If gEmpresa.RecursosHumans.ChildNodes.Count Then
            mintCurrentRecord = 0
            mTitle = "Recursos humans"
            Printer.DocumentName = "EINA - " & gEmpresa.Nom & " - " & mTitle
            ' PrintPageHumans is the page routine that reads gEmpresa.RecursosHumans.
            AddHandler Printer.PrintPage, AddressOf PrintPageHumans
            Printer.Print()
        Else
            If Silence = False Then MsgBox("No hi ha recursos humans per imprimir.", MsgBoxStyle.Information)
        End If
        Printer.Dispose()
        Dialog.Dispose()
    End Sub

    ''' <summary>
    ''' Draws the shared page header and counts the page. The band runs from x = 20 to 25 short of
    ''' the right edge and is 50 high; body content starts at y = 100.
    ''' </summary>
    Private Sub PrintHeader(ByVal e As PrintPageEventArgs)
        ' Holds the date and page text, so the same string is measured for right alignment and
        ' then drawn.
        Dim Text As String
        Dim g As Graphics
        'Afegeix una pàgina
        mintPage += 1
        ' The Graphics comes from the event, so the scaling set below also applies to everything
        ' the calling page routine draws after PrintHeader returns.
        g = e.Graphics
        ' Every page passes here first. Mono draws text in points but shapes in hundredths of an
        ' inch; a unit of 0.72 points is a hundredth of an inch for both. The next page may reuse
        ' this Graphics, so the scale is set afresh.
        g.PageUnit = GraphicsUnit.Point
        ' Without this reset the scale would compound. A Graphics reused for page two would end up
        ' at 0.72 × 0.72 = 0.5184 and shrink the whole page.
        g.ResetTransform()
        ' With this factor, a PageBounds width of 1100 hundredths maps to 792 points, which is 11
        ' inches. Page sizes and drawing coordinates are therefore in the same units.
        g.ScaleTransform(0.72, 0.72)
        'Impressió del títol
        g.SmoothingMode = SmoothingMode.HighQuality
        ' HighQuality smoothing affects shapes, such as this band and the record rules drawn
        ' later; it does not affect text.
        g.FillRectangle(Brushes.LightGray, 20, 5, e.PageBounds.Width - 45, 50)
        ' The company name sits at y = 10 in the 14-point title font, and the report title line is
        ' 20 units lower.
        g.DrawString(gEmpresa.Nom, TitleFont, Brushes.Black, LeftMargin, 10)
        ' mTitle comes from the Print method and mMode from Config, giving for example 'Compres -
        ' Real (mensual)'.
        g.DrawString(mTitle & " - " & mMode, SubTitleFont, Brushes.Black, LeftMargin, 30)
        'Impressio de la data de hui i el número de pàgina
        Text = Format(Now, "dd/MM/yyyy") & " - Pàgina " & mintPage
        ' The text is right-aligned 50 from the edge: on a 1100-wide page, a 150-wide text starts
        ' at x = 900.
        g.DrawString(Text, NormalFont, Brushes.Black, e.PageBounds.Width - e.Graphics.MeasureString(Text, NormalFont).Width - 50, 10)
    End Sub

    ''' <summary>
    ''' This handler is wired through the WithEvents field, so it applies to whichever PrintDocument
    ''' Config assigned last; no AddHandler is needed.
    ''' </summary>
    Private Sub Printer_QueryPageSettings(ByVal sender As Object, ByVal e As System.Drawing.Printing.QueryPageSettingsEventArgs) Handles Printer.QueryPageSettings
        ' This is raised before every page, so every page is landscape and the PageBounds width
        ' used by all layouts is the long side.
        e.PageSettings.Landscape = True
    End Sub

    ''' <summary>
    ''' Draws one page of the investments list. Each call draws records from mintCurrentRecord until
    ''' the next one would not fit, then either asks for another page or, after the last record,
    ''' draws the summary if there is room. Each record has a detail column at x = 40/145, payments
    ''' from x = 290 and amortisation quotas from x = 660.
    ''' </summary>
    Private Sub PrintPageInversions(ByVal sender As Object, ByVal e As PrintPageEventArgs)
        ' Stopping is the default; only the page-break branches below set this back to True.
        e.HasMorePages = False
        ' c is the x of the current period column, i the period index, j the lowest row this
        ' record used, k the record index, l the slot within the column and m the current y.
        Dim c, i, j, k, l, m As Integer
        Dim Inversio As clsInversio
        Dim Element As XmlElement
        Dim g As Graphics
        ' These are the per-period totals for the summary; each is reset before its column is
        ' summed.
        Dim IVA, Valor As Decimal
        Dim ValorTotal, Pagament, Amortitzacio As Decimal
        Try
            PrintHeader(e)
            ' The body starts at 100, below the header band, which ends at y = 55.
            m = 100
            g = e.Graphics
            ' Resumes at the record saved by the previous page; on the first page this is 0.
            For k = mintCurrentRecord To gEmpresa.Inversions.ChildNodes.Count - 1
                ' j is reset for each record, so the next record's position depends only on the
                ' rows this one drew.
                j = 0
                ' CType throws if the child is not an element, for example an XML comment. The
                ' catch below then ends the document with a message.
                Element = CType(gEmpresa.Inversions.ChildNodes.Item(k), XmlElement)
                ' The clsInversio supplies the per-period arrays the columns read: Pagament and
                ' Amortitzacio here, and Valor, IVA and ValorIVA in the summary.
                Inversio = New clsInversio(Element)
                ' Descripcio, Tipus, Codi, PorcIVA and AnysAmortitzacio must be present. The
                ' attribute indexer returns Nothing for a missing name, so .Value throws and the
                ' catch ends the document.
                g.DrawString(Element.Attributes("Descripcio").Value & " (" & gActiusTipus(CInt(Element.Attributes("Tipus").Value)) & ")", NormalFontBold, Brushes.Black, LeftMargin, m)
                ' The rule sits 13 below the heading text and stops 22 short of the page edge.
                g.DrawLine(Pens.Black, LeftMargin, m + 13, e.PageBounds.Width - 22, m + 13)

                ' Labels go at x = 40 and their values at x = 145, one Interline apart, from m +
                ' 14 down to m + 84.
                g.DrawString("Valor:", NormalFontBold, Brushes.Black, 40, m + Interline)
                ' '#,##0.#0' always shows two decimals with group separators: 1234.5 prints as
                ' 1,234.50, with separators following the current culture.
                g.DrawString(Format(gEmpresa.GetSingleSaldo(TipusElement.Inversio, Element.Attributes("Codi").Value, TipusValor.InvValor), "#,##0.#0"), NormalFont, Brushes.Black, 145, m + Interline)
                ' PorcIVA is an integer key passed to GetIVA. A non-numeric value makes CInt
                ' throw, which ends the document.
                g.DrawString("% IVA:", NormalFontBold, Brushes.Black, 40, m + 28)
                g.DrawString(Format(gEmpresa.GetIVA(CInt(Element.Attributes("PorcIVA").Value)), "#,##0.#0"), NormalFont, Brushes.Black, 145, m + 28)
                g.DrawString("Quota IVA:", NormalFontBold, Brushes.Black, 40, m + 42)
                g.DrawString(Format(gEmpresa.GetSingleSaldo(TipusElement.Inversio, Element.Attributes("Codi").Value, TipusValor.InvIVA), "#,##0.#0"), NormalFont, Brushes.Black, 145, m + 42)
                g.DrawString("Valor total:", NormalFontBold, Brushes.Black, 40, m + 56)
                g.DrawString(Format(gEmpresa.GetSingleSaldo(TipusElement.Inversio, Element.Attributes("Codi").Value, TipusValor.InvValorIVA), "#,##0.#0"), NormalFont, Brushes.Black, 145, m + 56)
                g.DrawString("Per. adquisició:", NormalFontBold, Brushes.Black, 40, m + 70)
                ' GetSinglePeriode returns text, which is drawn as is.
                g.DrawString(gEmpresa.GetSinglePeriode(TipusElement.Inversio, Element.Attributes("Codi").Value, TipusValor.InvValor), NormalFont, Brushes.Black, 145, m + 70)
                g.DrawString("Anys amort.:", NormalFontBold, Brushes.Black, 40, m + 84)
                g.DrawString(Element.Attributes("AnysAmortitzacio").Value, NormalFont, Brushes.Black, 145, m + 84)
                ' After the six detail rows j is m + 84, so a record with few payments still
                ' advances by the height of this column.
                If (m + 84) > j Then j = (m + 84)

                ' l starts at 1, so the first entry lands at m + 28, one row below the
                ' 'Pagaments:' label at m + 14.
                l = 1
                c = 290
                ' The column label sits 15 to the left of the entries, at x = 275.
                g.DrawString("Pagaments:", NormalFontBold, Brushes.Black, 275, m + Interline)
                ' The loop is bounded by this investment's own array length, so it covers every
                ' period the array holds, subject to the Basic limit below.
                For i = 0 To Inversio.Pagament.Saldos.Length - 1
                    ' Only nonzero periods are listed, and index 12 never is. In Basic mode the
                    ' loop stops after 12, so only 0–11 can appear.
                    If gEmpresa.Mode = ModeVisual.Basic And i > 12 Then Exit For
                    If Inversio.Pagament.Saldos(i) <> 0 And i <> 12 Then
                        ' Worked example: nonzero payments in periods 0, 3 and 5 are drawn at m +
                        ' 28, m + 42 and m + 56, and l ends at 4. The row check reaches m + 70,
                        ' which is not below the detail column's m + 84, so j stays m + 84.
                        g.DrawString(gPeriodesTextes(i) & ":", NormalFont, Brushes.Black, c, m + Interline * (l + 1))
                        g.DrawString(Format(Inversio.Pagament.Saldos(i), "#,##0.#0"), NormalFont, Brushes.Black, c + 105, m + Interline * (l + 1))
                        l += 1
                        If (m + Interline * (l + 1)) > j Then j = (m + Interline * (l + 1))
                        ' Each column holds nine entries, at rows m + 28 to m + 140 under the
                        ' label at m + Interline. The tenth nonzero period opens a new column 170
                        ' to the right, back at m + 28. j tracks one step below the lowest entry
                        ' drawn.
                        If l > 9 Then
                            l = 1
                            ' Starting from c = 290, the second payment column begins at 460 and
                            ' the third at 630.
                            c += 170
                        End If
                    End If
                Next

                ' The amortisation block uses the same packing of nine entries per column,
                ' starting at x = 660 with its label at 645; further columns begin at 830 and
                ' 1000.
                l = 1
                c = 660
                g.DrawString("Quotes amortització:", NormalFontBold, Brushes.Black, 645, m + Interline)
                ' The loop is bounded by Pagament's length but indexes Amortitzacio, so
                ' Amortitzacio.Saldos must be at least as long.
                For i = 0 To Inversio.Pagament.Saldos.Length - 1
                    If gEmpresa.Mode = ModeVisual.Basic And i > 12 Then Exit For
                    ' Period 12 is left out here, as it is in the payments block.
                    If Inversio.Amortitzacio.Saldos(i) <> 0 And i <> 12 Then
                        g.DrawString(gPeriodesTextes(i) & ":", NormalFont, Brushes.Black, c, m + Interline * (l + 1))
                        g.DrawString(Format(Inversio.Amortitzacio.Saldos(i), "#,##0.#0"), NormalFont, Brushes.Black, c + 105, m + Interline * (l + 1))
                        l += 1
                        If (m + Interline * (l + 1)) > j Then j = (m + Interline * (l + 1))
                        If l > 9 Then
                            l = 1
                            c += 170
                        End If
                    End If
                Next

                If j = 0 Then j = Interline
                ' The next record starts 28 below the lowest row this one used.
                m = (j + 28)
                ' The check runs after a record is drawn and decides whether the next one starts
                ' on this page. On a letter page in landscape (850 high), another record starts
                ' only while m ≤ 632, that is, 850 − 50 − 168.
                If (e.PageBounds.Height - 50 - m) < 168 Then
                    ' The record just drawn is complete, so the next page resumes with the
                    ' following one and nothing of record k is drawn again.
                    mintCurrentRecord = k + 1
                    e.HasMorePages = True
                    Exit Sub
                End If
            Next

            ' After the loop runs to the end, k is one past the last index. So k + 1 makes the
            ' next page skip the record loop and start at the top with the summary. Example: with
            ' 5 investments the loop leaves k = 5 and mintCurrentRecord becomes 6, so the next
            ' page's loop from 6 to 4 runs zero times. The summary's last row starts at m + 196,
            ' and 210 leaves room for that 14-high row.
            If (e.PageBounds.Height - 50 - m) < 210 Then
                mintCurrentRecord = k + 1
                e.HasMorePages = True
                Exit Sub
            End If

            ' The summary starts where the last record left m, under its own heading and rule.
            g.DrawString("Resum Inversions", NormalFontBold, Brushes.Black, LeftMargin, m)
            g.DrawLine(Pens.Black, LeftMargin, m + 13, e.PageBounds.Width - 22, m + 13)
            ' The row labels occupy m + 42 to m + 98. The two-line period labels above them use m
            ' + 14 and m + 28.
            g.DrawString("Valor inversions:", NormalFontBold, Brushes.Black, 40, m + 42)
            g.DrawString("IVA inversions:", NormalFontBold, Brushes.Black, 40, m + 56)
            g.DrawString("Valor total:", NormalFontBold, Brushes.Black, 40, m + 70)
            g.DrawString("Pagaments:", NormalFontBold, Brushes.Black, 40, m + 84)
            g.DrawString("Quota amort.:", NormalFontBold, Brushes.Black, 40, m + 98)
            ' The first summary block covers periods 0 to 11, one 80-wide column each.
            For i = 0 To 11
                ' Twelve columns 80 apart: period 0 at x = 155 and period 11 at x = 1035.
                c = 155 + (80 * i)
                ' Spaces become line breaks so a two-word period label stacks within its 80-wide
                ' column.
                g.DrawString(gPeriodesTextes(i).Replace(" ", vbNewLine), NormalFontBold, Brushes.Black, c, m + Interline)
                Valor = 0 : IVA = 0 : ValorTotal = 0 : Pagament = 0 : Amortitzacio = 0
                ' Every column walks the whole list and rebuilds each clsInversio, so n
                ' investments mean 12 × n constructions in this block alone. Example: two
                ' investments with Valor 1000 and 250.5 in period 3 give '1,250.50' in that
                ' column.
                For Each Element In gEmpresa.Inversions.ChildNodes
                    Inversio = New clsInversio(Element)
                    Valor += Inversio.Valor.Saldos(i)
                    IVA += Inversio.IVA.Saldos(i)
                    ValorTotal += Inversio.ValorIVA.Saldos(i)
                    Pagament += Inversio.Pagament.Saldos(i)
                    Amortitzacio += Inversio.Amortitzacio.Saldos(i)
                Next
                ' Each total prints at the same y as its label on the left, so a row reads across.
                g.DrawString(Format(Valor, "#,##0.#0"), NormalFont, Brushes.Black, c, m + 42)
                g.DrawString(Format(IVA, "#,##0.#0"), NormalFont, Brushes.Black, c, m + 56)
                g.DrawString(Format(ValorTotal, "#,##0.#0"), NormalFont, Brushes.Black, c, m + 70)
                g.DrawString(Format(Pagament, "#,##0.#0"), NormalFont, Brushes.Black, c, m + 84)
                g.DrawString(Format(Amortitzacio, "#,##0.#0"), NormalFont, Brushes.Black, c, m + 98)
            Next
            ' The second row block starts 112 below, past the first block's last row at m + 98.
            m += 112
            ' In the second block the rows sit one step higher than in the first, from m + 28 to m
            ' + 84, under period labels starting at m + 14.
            g.DrawString("Valor inversions:", NormalFontBold, Brushes.Black, 40, m + 28)
            g.DrawString("IVA inversions:", NormalFontBold, Brushes.Black, 40, m + 42)
            g.DrawString("Valor total:", NormalFontBold, Brushes.Black, 40, m + 56)
            g.DrawString("Pagaments:", NormalFontBold, Brushes.Black, 40, m + 70)
            g.DrawString("Quota amort.:", NormalFontBold, Brushes.Black, 40, m + 84)
            ' Periods 12 onward form the second row; outside Avançat only period 12 is printed.
            For i = 12 To gPeriodes.Length - 1
                If gEmpresa.Mode <> ModeVisual.Avançat And i > 12 Then Exit For
                ' Period 12 lands at x = 155 and period 17 at 155 + 80 × 5 = 555.
                c = 155 + (80 * (i - 12))
                g.DrawString(gPeriodesTextes(i).Replace(" ", vbNewLine), NormalFontBold, Brushes.Black, c, m + Interline)
                Valor = 0 : IVA = 0 : ValorTotal = 0 : Pagament = 0 : Amortitzacio = 0
                For Each Element In gEmpresa.Inversions.ChildNodes
                    Inversio = New clsInversio(Element)
                    Valor += Inversio.Valor.Saldos(i)
                    IVA += Inversio.IVA.Saldos(i)
                    ValorTotal += Inversio.ValorIVA.Saldos(i)
                    Pagament += Inversio.Pagament.Saldos(i)
                    Amortitzacio += Inversio.Amortitzacio.Saldos(i)
                Next
                g.DrawString(Format(Valor, "#,##0.#0"), NormalFont, Brushes.Black, c, m + 28)
                g.DrawString(Format(IVA, "#,##0.#0"), NormalFont, Brushes.Black, c, m + 42)
                g.DrawString(Format(ValorTotal, "#,##0.#0"), NormalFont, Brushes.Black, c, m + 56)
                g.DrawString(Format(Pagament, "#,##0.#0"), NormalFont, Brushes.Black, c, m + 70)
                g.DrawString(Format(Amortitzacio, "#,##0.#0"), NormalFont, Brushes.Black, c, m + 84)
            Next

            ' Only the local reference is dropped; the Graphics belongs to the print event and is
            ' not disposed here.
            g = Nothing
        Catch ex As Exception
            ' Any error while drawing, such as a missing or non-numeric attribute, ends the
            ' document on this page and is shown.
            MsgBox(ex.Message, MsgBoxStyle.Critical)
            ' This page becomes the last one, so Print returns once the message has been
            ' dismissed.
            e.HasMorePages = False
        Finally
            ' The working references are cleared whichever way the page ended.
            Element = Nothing
            Inversio = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Draws one page of the financial resources list. Each record's layout depends on
    ''' RecursFinancer.Tipus, with cases 0 to 5. After the last record, the two-block summary of
    ''' receipts and payments is drawn on the same page.
    ''' </summary>
    Private Sub PrintPageRecursosFinancers(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        e.HasMorePages = False
        ' h is the record index, c the period index, i the x of the current column, k the slot in
        ' that column, j the lowest row used and m the current y.
        Dim c, h, i, j, k, m As Integer
        Dim Element As XmlElement
        Dim RecursFinancer As clsRecursFinancer
        Dim g As Graphics
        Dim Cobrament As Decimal
        Dim Pagament As Decimal
        Try
            PrintHeader(e)
            m = 100
            g = e.Graphics
            ' The loop resumes at the record saved by the last page break, which is 0 on the first
            ' page.
            For h = mintCurrentRecord To gEmpresa.RecursosFinancers.ChildNodes.Count - 1
                j = 0
                Element = CType(gEmpresa.RecursosFinancers.ChildNodes.Item(h), XmlElement)
                RecursFinancer = New clsRecursFinancer(Element)
                ' The Tipus attribute is converted and used as an index into
                ' gRecursosFinancersTipus for the heading. The layout below switches on the
                ' clsRecursFinancer's own Tipus property.
                g.DrawString(Element.Attributes("Descripcio").Value & " (" & gRecursosFinancersTipus(CInt(Element.Attributes("Tipus").Value)) & ")", NormalFontBold, Brushes.Black, LeftMargin, m)
                g.DrawLine(Pens.Black, LeftMargin, m + 13, e.PageBounds.Width - 22, m + 13)

                ' Tipus picks the layout. Types 0 and 1 both list contributions by period, type 3
                ' draws the loan terms in two label columns with its quotes from x = 540, and type
                ' 5 shows only the three policy figures.
                Select Case RecursFinancer.Tipus
                    ' Contributions are listed from x = 55, with the label at 40. After nine
                    ' entries the next column starts at 225, then 395.
                    Case 0
                        k = 1 : i = 55
                        g.DrawString("Aportacions:", NormalFontBold, Brushes.Black, 40, m + Interline)
                        For c = 0 To RecursFinancer.Cobrament.Saldos.Length - 1
                            If gEmpresa.Mode = ModeVisual.Basic And c > 12 Then Exit For
                            If RecursFinancer.Cobrament.Saldos(c) <> 0 And c <> 12 Then
                                g.DrawString(gPeriodesTextes(c) & ":", NormalFont, Brushes.Black, i, m + Interline * (k + 1))
                                g.DrawString(Format(RecursFinancer.Cobrament.Saldos(c), "#,##0.#0"), NormalFont, Brushes.Black, i + 105, m + Interline * (k + 1))
                                k += 1
                                If (m + Interline * (k + 1)) > j Then j = (m + Interline * (k + 1))
                                If k > 9 Then
                                    k = 1
                                    i += 170
                                End If
                            End If
                        Next

                    ' Tipus 1 is drawn exactly like Tipus 0.
                    Case 1
                        k = 1 : i = 55
                        g.DrawString("Aportacions:", NormalFontBold, Brushes.Black, 40, m + Interline)
                        For c = 0 To RecursFinancer.Cobrament.Saldos.Length - 1
                            If gEmpresa.Mode = ModeVisual.Basic And c > 12 Then Exit For
                            If RecursFinancer.Cobrament.Saldos(c) <> 0 And c <> 12 Then
                                g.DrawString(gPeriodesTextes(c) & ":", NormalFont, Brushes.Black, i, m + Interline * (k + 1))
                                g.DrawString(Format(RecursFinancer.Cobrament.Saldos(c), "#,##0.#0"), NormalFont, Brushes.Black, i + 105, m + Interline * (k + 1))
                                k += 1
                                If (m + Interline * (k + 1)) > j Then j = (m + Interline * (k + 1))
                                If k > 9 Then
                                    k = 1
                                    i += 170
                                End If
                            End If
                        Next

                    Case 2
                        ' Tipus 2 shows one amount and its period on the left, and the repayments
                        ' in columns from x = 290.
                        g.DrawString("Import:", NormalFontBold, Brushes.Black, 40, m + Interline)
                        g.DrawString(Format(gEmpresa.GetSingleSaldo(TipusElement.RecursFinancer, Element.Attributes("Codi").Value, TipusValor.RecFinCobrament), "#,##0.#0"), NormalFont, Brushes.Black, 145, m + Interline)
                        g.DrawString("Periode:", NormalFontBold, Brushes.Black, 40, m + 28)
                        g.DrawString(gEmpresa.GetSinglePeriode(TipusElement.RecursFinancer, Element.Attributes("Codi").Value, TipusValor.RecFinCobrament), NormalFont, Brushes.Black, 145, m + 28)
                        If (m + 42) > j Then j = (m + 28)

                        ' Repayments are packed nine per column, as the contributions are.
                        k = 1 : i = 290
                        g.DrawString("Devolucions:", NormalFontBold, Brushes.Black, 275, m + Interline)
                        For c = 0 To RecursFinancer.Pagament.Saldos.Length - 1
                            If gEmpresa.Mode = ModeVisual.Basic And c > 12 Then Exit For
                            If RecursFinancer.Pagament.Saldos(c) <> 0 And c <> 12 Then
                                g.DrawString(gPeriodesTextes(c) & ":", NormalFont, Brushes.Black, i, m + Interline * (k + 1))
                                g.DrawString(Format(RecursFinancer.Pagament.Saldos(c), "#,##0.#0"), NormalFont, Brushes.Black, i + 105, m + Interline * (k + 1))
                                k += 1
                                If (m + Interline * (k + 1)) > j Then j = (m + Interline * (k + 1))
                                If k > 9 Then
                                    k = 1
                                    i += 170
                                End If
                            End If
                        Next

                    Case 3
                        ' Tipus 3 has two label columns: the loan terms at x = 40/145 and the
                        ' commissions at x = 275/395.
                        g.DrawString("Import:", NormalFontBold, Brushes.Black, 40, m + Interline)
                        g.DrawString(Format(gEmpresa.GetSingleSaldo(TipusElement.RecursFinancer, Element.Attributes("Codi").Value, TipusValor.RecFinCobrament), "#,##0.#0"), NormalFont, Brushes.Black, 145, m + Interline)
                        g.DrawString("Periode:", NormalFontBold, Brushes.Black, 40, m + 28)
                        g.DrawString(gEmpresa.GetSinglePeriode(TipusElement.RecursFinancer, Element.Attributes("Codi").Value, TipusValor.RecFinCobrament), NormalFont, Brushes.Black, 145, m + 28)
                        g.DrawString("Anys amort.:", NormalFontBold, Brushes.Black, 40, m + 42)
                        ' Counts are converted with CStr, so they print without the '#,##0.#0'
                        ' format used for amounts.
                        g.DrawString(CStr(RecursFinancer.Anys), NormalFont, Brushes.Black, 145, m + 42)
                        g.DrawString("Interès anual:", NormalFontBold, Brushes.Black, 40, m + 56)
                        ' Rates use the amount format followed by '%', so 4.5 prints as '4.50%'.
                        g.DrawString(Format(RecursFinancer.InteresAnual, "#,##0.#0") & "%", NormalFont, Brushes.Black, 145, m + 56)
                        g.DrawString("Quotes/any:", NormalFontBold, Brushes.Black, 40, m + 70)
                        g.DrawString(CStr(RecursFinancer.QuotesAny), NormalFont, Brushes.Black, 145, m + 70)

                        g.DrawString("Com. obertura:", NormalFontBold, Brushes.Black, 275, m + Interline)
                        g.DrawString(Format(RecursFinancer.ComissioConstitucio, "#,##0.#0") & "%", NormalFont, Brushes.Black, 395, m + Interline)
                        g.DrawString("Carència:", NormalFontBold, Brushes.Black, 275, m + 28)
                        ' The grace period prints as a plain count followed by 'mesos'.
                        g.DrawString(CStr(RecursFinancer.MesosCarencia) & " mesos", NormalFont, Brushes.Black, 395, m + 28)
                        g.DrawString("Com. canc. parcial:", NormalFontBold, Brushes.Black, 275, m + 42)
                        g.DrawString(Format(RecursFinancer.ComissioCancelacioParcial, "#,##0.#0") & "%", NormalFont, Brushes.Black, 395, m + 42)
                        g.DrawString("Com. canc. total:", NormalFontBold, Brushes.Black, 275, m + 56)
                        g.DrawString(Format(RecursFinancer.ComissioCancelacioTotal, "#,##0.#0") & "%", NormalFont, Brushes.Black, 395, m + 56)
                        g.DrawString("Per. canc. total:", NormalFontBold, Brushes.Black, 275, m + 70)
                        ' A stored period of 0 means none. Any other value is 1-based, so 1 prints
                        ' gPeriodesTextes(0) and 13 prints gPeriodesTextes(12).
                        If RecursFinancer.PeriodeCancelacioTotal = 0 Then
                            g.DrawString("N/A", NormalFont, Brushes.Black, 395, m + 70)
                        Else
                            g.DrawString(gPeriodesTextes(CInt(RecursFinancer.PeriodeCancelacioTotal) - 1), NormalFont, Brushes.Black, 395, m + 70)
                        End If
                        If (m + 42) > j Then j = (m + 70)

                        ' Quote entries start at x = 540, with the label at 525.
                        k = 1 : i = 540
                        g.DrawString("Quotes:", NormalFontBold, Brushes.Black, i - 15, m + Interline)
                        For c = 0 To RecursFinancer.Pagament.Saldos.Length - 1
                            If gEmpresa.Mode = ModeVisual.Basic And c > 12 Then Exit For
                            If RecursFinancer.Pagament.Saldos(c) <> 0 And c <> 12 Then
                                g.DrawString(gPeriodesTextes(c) & ":", NormalFont, Brushes.Black, i, m + Interline * (k + 1))
                                ' Each entry shows the period's payment and, in brackets, the
                                ' capital return for the same period from RetornCapital, for
                                ' example '1,200.00 (Retorn: 950.00)'.
                                g.DrawString(Format(RecursFinancer.Pagament.Saldos(c), "#,##0.#0") & " (Retorn: " & Format(RecursFinancer.RetornCapital.Saldos(c), "#,##0.#0") & ")", NormalFont, Brushes.Black, i + 105, m + Interline * (k + 1))
                                k += 1
                                If (m + Interline * (k + 1)) > j Then j = (m + Interline * (k + 1))
                                If k > 9 Then
                                    k = 1
                                    ' Each quote entry also carries the capital return '(Retorn:
                                    ' …)', so columns here are 250 apart instead of 170.
                                    i += 250
                                End If
                            End If
                        Next

                    Case 4
                        ' Tipus 4 shows the single payment and its period, read with
                        ' RecFinPagament instead of the RecFinCobrament used by types 2 and 3.
                        g.DrawString("Pagament:", NormalFontBold, Brushes.Black, 40, m + Interline)
                        g.DrawString(Format(gEmpresa.GetSingleSaldo(TipusElement.RecursFinancer, Element.Attributes("Codi").Value, TipusValor.RecFinPagament), "#,##0.#0"), NormalFont, Brushes.Black, 145, m + Interline)
                        g.DrawString("Periode:", NormalFontBold, Brushes.Black, 40, m + 28)
                        g.DrawString(gEmpresa.GetSinglePeriode(TipusElement.RecursFinancer, Element.Attributes("Codi").Value, TipusValor.RecFinPagament), NormalFont, Brushes.Black, 145, m + 28)
                        If (m + 42) > j Then j = (m + 28)

                        k = 1 : i = 290
                        g.DrawString("Devolucions:", NormalFontBold, Brushes.Black, 275, m + Interline)
                        For c = 0 To RecursFinancer.Pagament.Saldos.Length - 1
                            If gEmpresa.Mode = ModeVisual.Basic And c > 12 Then Exit For
                            If RecursFinancer.Cobrament.Saldos(c) <> 0 And c <> 12 Then
                                g.DrawString(gPeriodesTextes(c) & ":", NormalFont, Brushes.Black, i, m + Interline * (k + 1))
                                g.DrawString(Format(RecursFinancer.Cobrament.Saldos(c), "#,##0.#0"), NormalFont, Brushes.Black, i + 105, m + Interline * (k + 1))
                                k += 1
                                If (m + Interline * (k + 1)) > j Then j = (m + Interline * (k + 1))
                                If k > 9 Then
                                    k = 1
                                    i += 170
                                End If
                            End If
                        Next

                    Case 5
                        ' Tipus 5 uses a wider label column, with values at x = 165, and has no
                        ' per-period list.
                        g.DrawString("Import:", NormalFontBold, Brushes.Black, 40, m + Interline)
                        g.DrawString(Format(RecursFinancer.PolissaValor, "#,##0.#0"), NormalFont, Brushes.Black, 165, m + Interline)
                        g.DrawString("% Com. Disponible:", NormalFontBold, Brushes.Black, 40, m + 28)
                        g.DrawString(Format(RecursFinancer.PolissaPorcDisponible, "#,##0.#0") & " %", NormalFont, Brushes.Black, 165, m + 28)
                        g.DrawString("% Com. Disposat:", NormalFontBold, Brushes.Black, 40, m + 42)
                        g.DrawString(Format(RecursFinancer.PolissaPorcDisposat, "#,##0.#0") & " %", NormalFont, Brushes.Black, 165, m + 42)

                        ' The three rows end at m + 42, which becomes j.
                        If (m + 42) > j Then j = (m + 42)
                End Select

                If j = 0 Then j = Interline
                ' The next record starts two rows below the lowest row of this one.
                m = (j + 28)
                ' A new record needs 168 units clear above the bottom margin; without that room
                ' the page ends after this record.
                If (e.PageBounds.Height - 50 - m) < 168 Then
                    ' The next 0-based index is saved, so the following page begins with the next
                    ' resource.
                    mintCurrentRecord = h + 1
                    e.HasMorePages = True
                    Exit Sub
                End If
            Next

            ' Each summary block has two rows: receipts at m + 42 and payments at m + 56, under
            ' two-line period labels.
            g.DrawString("Resum Recursos Financers", NormalFontBold, Brushes.Black, LeftMargin, m)
            g.DrawLine(Pens.Black, LeftMargin, m + 13, e.PageBounds.Width - 22, m + 13)
            g.DrawString("Cobraments:", NormalFontBold, Brushes.Black, 40, m + 42)
            g.DrawString("Pagaments:", NormalFontBold, Brushes.Black, 40, m + 56)
            ' The first block covers periods 0 to 11, at x = 155 + 80 × period.
            For c = 0 To 11
                i = 155 + (80 * c)
                g.DrawString(gPeriodesTextes(c).Replace(" ", vbNewLine), NormalFontBold, Brushes.Black, i, m + Interline)
                Cobrament = 0 : Pagament = 0
                ' Every resource is rebuilt for each column. The column shows the sums of
                ' Cobrament and of Pagament over all resources for that period.
                For Each Element In gEmpresa.RecursosFinancers.ChildNodes
                    RecursFinancer = New clsRecursFinancer(Element)
                    Cobrament += RecursFinancer.Cobrament.Saldos(c)
                    Pagament += RecursFinancer.Pagament.Saldos(c)
                Next
                g.DrawString(Format(Cobrament, "#,##0.#0"), NormalFont, Brushes.Black, i, m + 42)
                g.DrawString(Format(Pagament, "#,##0.#0"), NormalFont, Brushes.Black, i, m + 56)
            Next
            ' The second row block starts 70 below, past the 'Pagaments' row at m + 56.
            m += 70
            ' After m moves 70 down, the second block's rows are at m + 28 and m + 42.
            g.DrawString("Cobraments:", NormalFontBold, Brushes.Black, 40, m + 28)
            g.DrawString("Pagaments:", NormalFontBold, Brushes.Black, 40, m + 42)
            ' This block covers periods 12 onward; outside Avançat the loop stops after period 12.
            For c = 12 To gPeriodes.Length - 1
                If gEmpresa.Mode <> ModeVisual.Avançat And c > 12 Then Exit For
                i = 155 + (80 * (c - 12))
                g.DrawString(gPeriodesTextes(c).Replace(" ", vbNewLine), NormalFontBold, Brushes.Black, i, m + Interline)
                Cobrament = 0 : Pagament = 0
                For Each Element In gEmpresa.RecursosFinancers.ChildNodes
                    RecursFinancer = New clsRecursFinancer(Element)
                    Cobrament += RecursFinancer.Cobrament.Saldos(c)
                    Pagament += RecursFinancer.Pagament.Saldos(c)
                Next
                g.DrawString(Format(Cobrament, "#,##0.#0"), NormalFont, Brushes.Black, i, m + 28)
                g.DrawString(Format(Pagament, "#,##0.#0"), NormalFont, Brushes.Black, i, m + 42)
            Next

            g = Nothing
        Catch ex As Exception
            ' The error message is shown, and because HasMorePages is False the job ends on this
            ' page.
            MsgBox(ex.Message, MsgBoxStyle.Critical)
            e.HasMorePages = False
        Finally
            Element = Nothing
            RecursFinancer = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Draws one page of the purchases list. Each purchase gets a five-row detail column and its
    ''' payments, then the summary follows, whose second block adds the stock value row.
    ''' </summary>
    Private Sub PrintPageCompres(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        e.HasMorePages = False
        ' c is the record index, k the period, i the x of the current payment column, l its slot,
        ' j the lowest row used and m the current y.
        Dim c, i, j, k, l, m As Integer
        Dim Element As XmlElement
        Dim Compra As clsCompra
        Dim g As Graphics
        Dim Valor As Decimal
        Dim IVA As Decimal
        Dim ValorTotal As Decimal
        Dim Pagament As Decimal
        Dim Stock As clsStock
        Try
            PrintHeader(e)
            m = 100
            g = e.Graphics
            For c = mintCurrentRecord To gEmpresa.Compres.ChildNodes.Count - 1
                j = 0
                Element = CType(gEmpresa.Compres.ChildNodes.Item(c), XmlElement)
                Compra = New clsCompra(Element)
                ' Purchases have no type, so the heading is the description alone.
                g.DrawString(Element.Attributes("Descripcio").Value, NormalFontBold, Brushes.Black, LeftMargin, m)
                g.DrawLine(Pens.Black, LeftMargin, m + 13, e.PageBounds.Width - 22, m + 13)

                g.DrawString("Valor:", NormalFontBold, Brushes.Black, 40, m + Interline)
                ' The purchase's value, IVA quota and total come from GetSingleSaldo, keyed by its
                ' Codi and the kind of value.
                g.DrawString(Format(gEmpresa.GetSingleSaldo(TipusElement.Compra, Element.Attributes("Codi").Value, TipusValor.CompraValor), "#,##0.#0"), NormalFont, Brushes.Black, 145, m + Interline)
                g.DrawString("% IVA:", NormalFontBold, Brushes.Black, 40, m + 28)
                g.DrawString(Format(gEmpresa.GetIVA(CInt(Element.Attributes("PorcIVA").Value)), "#,##0.#0"), NormalFont, Brushes.Black, 145, m + 28)
                g.DrawString("Quota IVA:", NormalFontBold, Brushes.Black, 40, m + 42)
                g.DrawString(Format(gEmpresa.GetSingleSaldo(TipusElement.Compra, Element.Attributes("Codi").Value, TipusValor.CompraIVA), "#,##0.#0"), NormalFont, Brushes.Black, 145, m + 42)
                g.DrawString("Valor total:", NormalFontBold, Brushes.Black, 40, m + 56)
                g.DrawString(Format(gEmpresa.GetSingleSaldo(TipusElement.Compra, Element.Attributes("Codi").Value, TipusValor.CompraValorIVA), "#,##0.#0"), NormalFont, Brushes.Black, 145, m + 56)
                g.DrawString("Per. adquisició:", NormalFontBold, Brushes.Black, 40, m + 70)
                g.DrawString(gEmpresa.GetSinglePeriode(TipusElement.Compra, Element.Attributes("Codi").Value, TipusValor.CompraValor), NormalFont, Brushes.Black, 145, m + 70)
                ' The five detail rows end at m + 70.
                If (m + 70) > j Then j = (m + 70)

                ' The payments column is at x = 290 with its label at 275; later columns are at
                ' 460, 630 and so on.
                l = 1 : i = 290
                g.DrawString("Pagaments:", NormalFontBold, Brushes.Black, 275, m + Interline)
                For k = 0 To Compra.Pagament.Saldos.Length - 1
                    If gEmpresa.Mode = ModeVisual.Basic And k > 12 Then Exit For
                    If Compra.Pagament.Saldos(k) <> 0 And k <> 12 Then
                        g.DrawString(gPeriodesTextes(k) & ":", NormalFont, Brushes.Black, i, m + Interline * (l + 1))
                        g.DrawString(Format(Compra.Pagament.Saldos(k), "#,##0.#0"), NormalFont, Brushes.Black, i + 105, m + Interline * (l + 1))
                        l += 1
                        ' Example: ten nonzero payments fill slots 1 to 9 at m + 28 to m + 140,
                        ' which makes j = m + 154. The tenth goes to the top of the next column,
                        ' at x = 460, y = m + 28.
                        If (m + Interline * (l + 1)) > j Then j = (m + Interline * (l + 1))
                        If l > 9 Then
                            l = 1
                            i += 170
                        End If
                    End If
                Next

                If j = 0 Then j = Interline
                ' With j = m + 154 from that example, the next purchase starts at m + 182.
                m = (j + 28)
                If (e.PageBounds.Height - 50 - m) < 168 Then
                    mintCurrentRecord = c + 1
                    e.HasMorePages = True
                    Exit Sub
                End If
            Next

            ' As in the investments list, after a full loop c is one past the last index, so the
            ' next page starts straight with the summary. Its last row starts at m + 182.
            If (e.PageBounds.Height - 50 - m) < 210 Then
                mintCurrentRecord = c + 1
                e.HasMorePages = True
                Exit Sub
            End If

            ' The first summary block's rows run from m + 42 to m + 84.
            g.DrawString("Resum compres", NormalFontBold, Brushes.Black, LeftMargin, m)
            g.DrawLine(Pens.Black, LeftMargin, m + 13, e.PageBounds.Width - 22, m + 13)
            g.DrawString("Valor compres:", NormalFontBold, Brushes.Black, 40, m + 42)
            g.DrawString("IVA compres:", NormalFontBold, Brushes.Black, 40, m + 56)
            g.DrawString("Valor total:", NormalFontBold, Brushes.Black, 40, m + 70)
            g.DrawString("Pagaments:", NormalFontBold, Brushes.Black, 40, m + 84)
            ' l is reused here as the period index, since slot counting is finished.
            For l = 0 To 11
                i = 155 + (80 * l)
                g.DrawString(gPeriodesTextes(l).Replace(" ", vbNewLine), NormalFontBold, Brushes.Black, i, m + Interline)
                Valor = 0 : IVA = 0 : ValorTotal = 0 : Pagament = 0
                ' All purchases are summed for each period, and each column rebuilds every
                ' clsCompra.
                For Each Element In gEmpresa.Compres.ChildNodes
                    Compra = New clsCompra(Element)
                    Valor += Compra.Valor.Saldos(l)
                    IVA += Compra.IVA.Saldos(l)
                    ValorTotal += Compra.ValorIVA.Saldos(l)
                    Pagament += Compra.Pagament.Saldos(l)
                Next
                g.DrawString(Format(Valor, "#,##0.#0"), NormalFont, Brushes.Black, i, m + 42)
                g.DrawString(Format(IVA, "#,##0.#0"), NormalFont, Brushes.Black, i, m + 56)
                g.DrawString(Format(ValorTotal, "#,##0.#0"), NormalFont, Brushes.Black, i, m + 70)
                g.DrawString(Format(Pagament, "#,##0.#0"), NormalFont, Brushes.Black, i, m + 84)
            Next
            ' The second row block starts 98 below, past the first block's last row at m + 84.
            m += 98
            ' The second block has one extra row, 'Valor Stock.', at m + 84.
            g.DrawString("Valor compres:", NormalFontBold, Brushes.Black, 40, m + 28)
            g.DrawString("IVA compres:", NormalFontBold, Brushes.Black, 40, m + 42)
            g.DrawString("Valor total:", NormalFontBold, Brushes.Black, 40, m + 56)
            g.DrawString("Pagaments:", NormalFontBold, Brushes.Black, 40, m + 70)
            g.DrawString("Valor Stock.:", NormalFontBold, Brushes.Black, 40, m + 84)
            ' Only the first Stock element feeds the 'Valor Stock.' row; when there is none, a
            ' clsStock built from "p" is used instead.
            If gEmpresa.Stock.ChildNodes.Count > 0 Then
                ' FirstChild is cast to XmlElement. A non-element first child would make the cast
                ' throw, and the catch would end the job.
                Stock = New clsStock(CType(gEmpresa.Stock.FirstChild, XmlElement))
            Else
                Stock = New clsStock("p")
            End If
            For l = 12 To gPeriodes.Length - 1
                If gEmpresa.Mode <> ModeVisual.Avançat And l > 12 Then Exit For
                i = 155 + (80 * (l - 12))
                g.DrawString(gPeriodesTextes(l).Replace(" ", vbNewLine), NormalFontBold, Brushes.Black, i, m + Interline)
                Valor = 0 : IVA = 0 : ValorTotal = 0 : Pagament = 0
                For Each Element In gEmpresa.Compres.ChildNodes
                    Compra = New clsCompra(Element)
                    Valor += Compra.Valor.Saldos(l)
                    IVA += Compra.IVA.Saldos(l)
                    ValorTotal += Compra.ValorIVA.Saldos(l)
                    Pagament += Compra.Pagament.Saldos(l)
                Next
                g.DrawString(Format(Valor, "#,##0.#0"), NormalFont, Brushes.Black, i, m + 28)
                g.DrawString(Format(IVA, "#,##0.#0"), NormalFont, Brushes.Black, i, m + 42)
                g.DrawString(Format(ValorTotal, "#,##0.#0"), NormalFont, Brushes.Black, i, m + 56)
                g.DrawString(Format(Pagament, "#,##0.#0"), NormalFont, Brushes.Black, i, m + 70)
                ' Stock values appear only in this block, for periods 12 onward; the first block
                ' has no stock row.
                g.DrawString(Format(Stock.Stock.Saldos(l), "#,##0.#0"), NormalFont, Brushes.Black, i, m + 84)
            Next

            g = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
            e.HasMorePages = False
        Finally
            Element = Nothing
            Compra = Nothing
            Stock = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Draws one page of the sales list. The layout mirrors purchases, with receipts (Cobrament)
    ''' where purchases show payments, and there is no stock row.
    ''' </summary>
    Private Sub PrintPageVendes(ByVal sender As Object, ByVal e As PrintPageEventArgs)
        e.HasMorePages = False
        ' c is the record index, k the period, i the x of the receipts column, l its slot, j the
        ' lowest row used and m the current y.
        Dim c, i, j, k, l, m As Integer
        Dim Element As XmlElement
        Dim Venda As clsVenda
        Dim g As Graphics
        Dim Valor As Decimal
        Dim IVA As Decimal
        Dim ValorTotal As Decimal
        Dim Cobrament As Decimal
        Try
            PrintHeader(e)
            m = 100
            g = e.Graphics
            For c = mintCurrentRecord To gEmpresa.Vendes.ChildNodes.Count - 1
                j = 0
                Element = CType(gEmpresa.Vendes.ChildNodes.Item(c), XmlElement)
                Venda = New clsVenda(Element)
                g.DrawString(Element.Attributes("Descripcio").Value, NormalFontBold, Brushes.Black, LeftMargin, m)
                g.DrawLine(Pens.Black, LeftMargin, m + 13, e.PageBounds.Width - 22, m + 13)

                g.DrawString("Valor:", NormalFontBold, Brushes.Black, 40, m + Interline)
                ' The sale's value, IVA quota and total come from GetSingleSaldo, keyed by its
                ' Codi.
                g.DrawString(Format(gEmpresa.GetSingleSaldo(TipusElement.Venda, Element.Attributes("Codi").Value, TipusValor.VendaValor), "#,##0.#0"), NormalFont, Brushes.Black, 145, m + Interline)
                g.DrawString("% IVA:", NormalFontBold, Brushes.Black, 40, m + 28)
                g.DrawString(Format(gEmpresa.GetIVA(CInt(Element.Attributes("PorcIVA").Value)), "#,##0.#0"), NormalFont, Brushes.Black, 145, m + 28)
                g.DrawString("Quota IVA:", NormalFontBold, Brushes.Black, 40, m + 42)
                g.DrawString(Format(gEmpresa.GetSingleSaldo(TipusElement.Venda, Element.Attributes("Codi").Value, TipusValor.VendaIVA), "#,##0.#0"), NormalFont, Brushes.Black, 145, m + 42)
                g.DrawString("Valor total:", NormalFontBold, Brushes.Black, 40, m + 56)
                g.DrawString(Format(gEmpresa.GetSingleSaldo(TipusElement.Venda, Element.Attributes("Codi").Value, TipusValor.VendaValorIVA), "#,##0.#0"), NormalFont, Brushes.Black, 145, m + 56)
                g.DrawString("Per. adquisició:", NormalFontBold, Brushes.Black, 40, m + 70)
                ' The period shown is the one for the sale's value (VendaValor).
                g.DrawString(gEmpresa.GetSinglePeriode(TipusElement.Venda, Element.Attributes("Codi").Value, TipusValor.VendaValor), NormalFont, Brushes.Black, 145, m + 70)
                ' The five detail rows end at m + 70.
                If (m + 70) > j Then j = (m + 70)

                ' The receipts column is at x = 290 with its label at 275. It wraps every nine
                ' entries to x = 460, 630 and so on.
                l = 1 : i = 290
                g.DrawString("Cobraments:", NormalFontBold, Brushes.Black, 275, m + Interline)
                For k = 0 To Venda.Cobrament.Saldos.Length - 1
                    If gEmpresa.Mode = ModeVisual.Basic And k > 12 Then Exit For
                    ' Only nonzero periods are listed, and period 12 is always left out.
                    If Venda.Cobrament.Saldos(k) <> 0 And k <> 12 Then
                        g.DrawString(gPeriodesTextes(k) & ":", NormalFont, Brushes.Black, i, m + Interline * (l + 1))
                        g.DrawString(Format(Venda.Cobrament.Saldos(k), "#,##0.#0"), NormalFont, Brushes.Black, i + 105, m + Interline * (l + 1))
                        l += 1
                        If (m + Interline * (l + 1)) > j Then j = (m + Interline * (l + 1))
                        If l > 9 Then
                            l = 1
                            i += 170
                        End If
                    End If
                Next

                If j = 0 Then j = Interline
                m = (j + 28)
                ' A record that leaves less than 168 units above the bottom margin ends the page,
                ' and the next record starts a new one.
                If (e.PageBounds.Height - 50 - m) < 168 Then
                    mintCurrentRecord = c + 1
                    e.HasMorePages = True
                    Exit Sub
                End If
            Next

            ' This is the same hand-off to the summary as above; its last row starts at m + 168.
            If (e.PageBounds.Height - 50 - m) < 210 Then
                mintCurrentRecord = c + 1
                e.HasMorePages = True
                Exit Sub
            End If

            g.DrawString("Resum vendes", NormalFontBold, Brushes.Black, LeftMargin, m)
            g.DrawLine(Pens.Black, LeftMargin, m + 13, e.PageBounds.Width - 22, m + 13)
            g.DrawString("Valor vendes:", NormalFontBold, Brushes.Black, 40, m + 42)
            g.DrawString("IVA vendes:", NormalFontBold, Brushes.Black, 40, m + 56)
            g.DrawString("Valor total:", NormalFontBold, Brushes.Black, 40, m + 70)
            g.DrawString("Cobraments:", NormalFontBold, Brushes.Black, 40, m + 84)
            ' The first block covers periods 0 to 11, in columns 80 apart starting at x = 155.
            For k = 0 To 11
                i = 155 + (80 * k)
                g.DrawString(gPeriodesTextes(k).Replace(" ", vbNewLine), NormalFontBold, Brushes.Black, i, m + Interline)
                Valor = 0 : IVA = 0 : ValorTotal = 0 : Cobrament = 0
                For Each Element In gEmpresa.Vendes.ChildNodes
                    Venda = New clsVenda(Element)
                    Valor += Venda.Valor.Saldos(k)
                    IVA += Venda.IVA.Saldos(k)
                    ValorTotal += Venda.ValorIVA.Saldos(k)
                    Cobrament += Venda.Cobrament.Saldos(k)
                Next
                g.DrawString(Format(Valor, "#,##0.#0"), NormalFont, Brushes.Black, i, m + 42)
                g.DrawString(Format(IVA, "#,##0.#0"), NormalFont, Brushes.Black, i, m + 56)
                g.DrawString(Format(ValorTotal, "#,##0.#0"), NormalFont, Brushes.Black, i, m + 70)
                g.DrawString(Format(Cobrament, "#,##0.#0"), NormalFont, Brushes.Black, i, m + 84)
            Next
            ' The second block starts 98 below, past the 'Cobraments' row at m + 84.
            m += 98
            g.DrawString("Valor vendes:", NormalFontBold, Brushes.Black, 40, m + 28)
            g.DrawString("IVA vendes:", NormalFontBold, Brushes.Black, 40, m + 42)
            g.DrawString("Valor total:", NormalFontBold, Brushes.Black, 40, m + 56)
            g.DrawString("Cobraments:", NormalFontBold, Brushes.Black, 40, m + 70)
            For k = 12 To gPeriodes.Length - 1
                If gEmpresa.Mode <> ModeVisual.Avançat And k > 12 Then Exit For
                i = 155 + (80 * (k - 12))
                g.DrawString(gPeriodesTextes(k).Replace(" ", vbNewLine), NormalFontBold, Brushes.Black, i, m + Interline)
                Valor = 0 : IVA = 0 : Cobrament = 0 : ValorTotal = 0
                For Each Element In gEmpresa.Vendes.ChildNodes
                    Venda = New clsVenda(Element)
                    Valor += Venda.Valor.Saldos(k)
                    IVA += Venda.IVA.Saldos(k)
                    ValorTotal += Venda.ValorIVA.Saldos(k)
                    Cobrament += Venda.Cobrament.Saldos(k)
                Next
                g.DrawString(Format(Valor, "#,##0.#0"), NormalFont, Brushes.Black, i, m + 28)
                g.DrawString(Format(IVA, "#,##0.#0"), NormalFont, Brushes.Black, i, m + 42)
                g.DrawString(Format(ValorTotal, "#,##0.#0"), NormalFont, Brushes.Black, i, m + 56)
                g.DrawString(Format(Cobrament, "#,##0.#0"), NormalFont, Brushes.Black, i, m + 70)
            Next

            g = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
            e.HasMorePages = False
        Finally
            Element = Nothing
            Venda = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Draws one page of the other-expenses list. Here l holds the current y instead of m. Each
    ''' record shows only its type and IVA rate beside a payments list, and a three-row summary
    ''' follows.
    ''' </summary>
    Private Sub PrintPageDespeses(ByVal sender As Object, ByVal e As PrintPageEventArgs)
        e.HasMorePages = False
        ' c is the record index, n the period, i the x of the payments column, k its slot, j the
        ' lowest row used and l the y position.
        Dim c, i, j, k, l, n As Integer
        Dim Element As XmlElement
        Dim AltraDespesa As clsAltraDespesa
        Dim g As Graphics
        Dim Valor As Decimal
        Dim IVA As Decimal
        Dim ValorTotal As Decimal
        Try
            PrintHeader(e)
            l = 100
            g = e.Graphics
            For c = mintCurrentRecord To gEmpresa.AltresDespeses.ChildNodes.Count - 1
                j = 0
                Element = CType(gEmpresa.AltresDespeses.ChildNodes.Item(c), XmlElement)
                AltraDespesa = New clsAltraDespesa(Element)
                g.DrawString(Element.Attributes("Descripcio").Value, NormalFontBold, Brushes.Black, LeftMargin, l)
                g.DrawLine(Pens.Black, LeftMargin, l + 13, e.PageBounds.Width - 22, l + 13)

                g.DrawString("Tipus:", NormalFontBold, Brushes.Black, 40, l + Interline)
                ' AltraDespesa.Tipus indexes gDespesesTipus; an index outside that array throws
                ' and ends the document.
                g.DrawString(gDespesesTipus(AltraDespesa.Tipus), NormalFont, Brushes.Black, 145, l + Interline)
                g.DrawString("% IVA:", NormalFontBold, Brushes.Black, 40, l + 28)
                g.DrawString(Format(gEmpresa.GetIVA(CInt(Element.Attributes("PorcIVA").Value)), "#,##0.#0"), NormalFont, Brushes.Black, 145, l + 28)
                ' The two detail rows end at l + 28.
                If (l + 28) > j Then j = (l + 28)

                ' The payments column starts further right than in the other lists, at x = 415
                ' with its label at 400, and wraps to 585, 755 and so on.
                k = 1 : i = 415
                g.DrawString("Pagaments:", NormalFontBold, Brushes.Black, i - 15, l + Interline)
                For n = 0 To AltraDespesa.Pagament.Saldos.Length - 1
                    If gEmpresa.Mode = ModeVisual.Basic And n > 12 Then Exit For
                    If AltraDespesa.Pagament.Saldos(n) <> 0 And n <> 12 Then
                        g.DrawString(gPeriodesTextes(n) & ":", NormalFont, Brushes.Black, i, l + Interline * (k + 1))
                        g.DrawString(Format(AltraDespesa.Pagament.Saldos(n), "#,##0.#0"), NormalFont, Brushes.Black, i + 105, l + Interline * (k + 1))
                        k += 1
                        If (l + Interline * (k + 1)) > j Then j = (l + Interline * (k + 1))
                        If k > 9 Then
                            k = 1
                            i += 170
                        End If
                    End If
                Next

                If j = 0 Then j = Interline
                ' Example: four nonzero payments are drawn at l + 28 to l + 70 and make j = l +
                ' 84, so the next expense starts at l + 112.
                l = (j + 28)
                If (e.PageBounds.Height - 50 - l) < 168 Then
                    mintCurrentRecord = c + 1
                    e.HasMorePages = True
                    Exit Sub
                End If
            Next

            ' This is the same hand-off to the summary as above; its last row starts at l + 154.
            If (e.PageBounds.Height - 50 - l) < 210 Then
                mintCurrentRecord = c + 1
                e.HasMorePages = True
                Exit Sub
            End If

            g.DrawString("Resum altres despeses", NormalFontBold, Brushes.Black, LeftMargin, l)
            g.DrawLine(Pens.Black, LeftMargin, l + 13, e.PageBounds.Width - 22, l + 13)
            g.DrawString("Valor despeses:", NormalFontBold, Brushes.Black, 40, l + 42)
            g.DrawString("IVA despeses:", NormalFontBold, Brushes.Black, 40, l + 56)
            g.DrawString("Valor total:", NormalFontBold, Brushes.Black, 40, l + 70)
            ' j is free again and serves as the period index for the summary.
            For j = 0 To 11
                i = 155 + (80 * j)
                g.DrawString(gPeriodesTextes(j).Replace(" ", vbNewLine), NormalFontBold, Brushes.Black, i, l + Interline)
                Valor = 0 : IVA = 0 : ValorTotal = 0
                For Each Element In gEmpresa.AltresDespeses.ChildNodes
                    AltraDespesa = New clsAltraDespesa(Element)
                    Valor += AltraDespesa.Valor.Saldos(j)
                    IVA += AltraDespesa.IVA.Saldos(j)
                    ValorTotal += AltraDespesa.ValorIVA.Saldos(j)
                Next
                g.DrawString(Format(Valor, "#,##0.#0"), NormalFont, Brushes.Black, i, l + 42)
                g.DrawString(Format(IVA, "#,##0.#0"), NormalFont, Brushes.Black, i, l + 56)
                g.DrawString(Format(ValorTotal, "#,##0.#0"), NormalFont, Brushes.Black, i, l + 70)
            Next
            ' The second block starts 98 below the first, and its rows run from l + 28 to l + 56.
            l += 98
            g.DrawString("Valor despeses:", NormalFontBold, Brushes.Black, 40, l + 28)
            g.DrawString("IVA despeses:", NormalFontBold, Brushes.Black, 40, l + 42)
            g.DrawString("Valor total:", NormalFontBold, Brushes.Black, 40, l + 56)
            For j = 12 To gPeriodes.Length - 1
                If gEmpresa.Mode <> ModeVisual.Avançat And j > 12 Then Exit For
                i = 155 + (80 * (j - 12))
                g.DrawString(gPeriodesTextes(j).Replace(" ", vbNewLine), NormalFontBold, Brushes.Black, i, l + Interline)
                Valor = 0 : IVA = 0 : ValorTotal = 0
                For Each Element In gEmpresa.AltresDespeses.ChildNodes
                    AltraDespesa = New clsAltraDespesa(Element)
                    Valor += AltraDespesa.Valor.Saldos(j)
                    IVA += AltraDespesa.IVA.Saldos(j)
                    ValorTotal += AltraDespesa.ValorIVA.Saldos(j)
                Next
                g.DrawString(Format(Valor, "#,##0.#0"), NormalFont, Brushes.Black, i, l + 28)
                g.DrawString(Format(IVA, "#,##0.#0"), NormalFont, Brushes.Black, i, l + 42)
                g.DrawString(Format(ValorTotal, "#,##0.#0"), NormalFont, Brushes.Black, i, l + 56)
            Next

            g = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
            e.HasMorePages = False
        Finally
            Element = Nothing
            AltraDespesa = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Draws one page of the staff list. Each person gets a detail column (type, salary, social
    ''' security, contract dates) and a table with one row per period index. A seven-row summary
    ''' across all people follows.
    ''' </summary>
    Private Sub PrintPageHumans(ByVal sender As Object, ByVal e As PrintPageEventArgs)
        e.HasMorePages = False
        ' i is the record index, c the period, k the lowest row used, l the table's x origin and m
        ' the current y.
        Dim c, i, k, l, m As Integer
        Dim Element As XmlElement
        Dim RecursHuma As clsRecursHuma
        Dim g As Graphics
        ' These are the per-period totals for the summary; each is reset before its column is
        ' summed.
        Dim Paga As Decimal
        Dim Extres As Decimal
        Dim SS As Decimal
        Dim PagaSS As Decimal
        Dim Despesa As Decimal
        Dim Pagament As Decimal
        Dim Creditor As Decimal
        Dim FiContracte As String
        Dim IniciContracte As String
        Try
            PrintHeader(e)
            m = 100
            g = e.Graphics
            For i = mintCurrentRecord To gEmpresa.RecursosHumans.ChildNodes.Count - 1
                k = 0
                Element = CType(gEmpresa.RecursosHumans.ChildNodes.Item(i), XmlElement)
                RecursHuma = New clsRecursHuma(Element)
                g.DrawString(Element.Attributes("Descripcio").Value, NormalFontBold, Brushes.Black, LeftMargin, m)
                g.DrawLine(Pens.Black, LeftMargin, m + 13, e.PageBounds.Width - 22, m + 13)

                g.DrawString("Tipus:", NormalFontBold, Brushes.Black, 40, m + Interline)
                ' RecursHuma.Tipus indexes gRecursosHumansTipus to get the type name.
                g.DrawString(gRecursosHumansTipus(RecursHuma.Tipus), NormalFont, Brushes.Black, 165, m + Interline)
                g.DrawString("Sou brut:", NormalFontBold, Brushes.Black, 40, m + 28)
                ' Values in this block go at x = 165, further right than the 145 used by the other
                ' lists.
                g.DrawString(Format(RecursHuma.Sou, "#,##0.#0"), NormalFont, Brushes.Black, 165, m + 28)
                ' Tipus 1 shows a percentage (PorcSS); every other type shows a fixed quota
                ' (QuotaSS).
                If RecursHuma.Tipus = 1 Then
                    g.DrawString("% S.S.:", NormalFontBold, Brushes.Black, 40, m + 42)
                    ' Example: a PorcSS of 30 prints as '30.00 %'.
                    g.DrawString(Format(RecursHuma.PorcSS, "#,##0.#0") & " %", NormalFont, Brushes.Black, 165, m + 42)
                Else
                    g.DrawString("Quota S.S.:", NormalFontBold, Brushes.Black, 40, m + 42)
                    g.DrawString(Format(RecursHuma.QuotaSS, "#,##0.#0"), NormalFont, Brushes.Black, 165, m + 42)
                End If
                ' MesInici and AnyInici are printed plus one, while MesFinal and AnyFinal are
                ' printed as stored.
                IniciContracte = "Mes " & CStr(CDbl(Element.Attributes("MesInici").Value) + 1) & " d'Any " & CStr(CDbl(Element.Attributes("AnyInici").Value) + 1)
                ' An AnyFinal of 0 converts to False and prints '-' for the contract end.
                If CDbl(Element.Attributes("AnyFinal").Value) Then FiContracte = "Mes " & Element.Attributes("MesFinal").Value & " d'Any " & Element.Attributes("AnyFinal").Value Else FiContracte = "-"
                g.DrawString("Inici Contracte:", NormalFontBold, Brushes.Black, 40, m + 56)
                ' Example: a stored MesInici of 0 and AnyInici of 0 print as 'Mes 1 d'Any 1'.
                g.DrawString(IniciContracte, NormalFont, Brushes.Black, 165, m + 56)
                g.DrawString("Fi Contracte:", NormalFontBold, Brushes.Black, 40, m + 70)
                g.DrawString(FiContracte, NormalFont, Brushes.Black, 165, m + 70)
                g.DrawString("Prorrateig p. extres:", NormalFontBold, Brushes.Black, 40, m + 84)
                g.DrawString(IIf(RecursHuma.TipusPagaExtra = 0, "No", "Si") & " " & gPeriodesTextes(RecursHuma.AnyFinal), NormalFont, Brushes.Black, 165, m + 84)
                ' The seven detail rows end at m + 84.
                If (m + 84) > k Then k = (m + 84)

                ' The table origin is x = 295. Period names go at 295, then six value columns at
                ' 400, 480, 560, 640, 725 and 805.
                l = 295
                g.DrawString("Mensualitats:", NormalFontBold, Brushes.Black, l - 15, m + Interline)
                ' The column titles sit at m + 28, so the first period row, at m + 42, lies just
                ' below them.
                g.DrawString("Sou Brut", NormalFontBold, Brushes.Black, l + 105, m + 28)
                g.DrawString("Paga extra", NormalFontBold, Brushes.Black, l + 185, m + 28)
                g.DrawString("S.S.", NormalFontBold, Brushes.Black, l + 265, m + 28)
                g.DrawString("Pagament S.S.", NormalFontBold, Brushes.Black, l + 345, m + 28)
                g.DrawString("Despesa", NormalFontBold, Brushes.Black, l + 430, m + 28)
                g.DrawString("Pagament", NormalFontBold, Brushes.Black, l + 510, m + 28)
                For c = 0 To RecursHuma.SouBrut.Saldos.Length - 1
                    ' In Basic mode periods 0 to 12 are considered, so the table reaches at most m
                    ' + 14 × 15 = m + 210.
                    If gEmpresa.Mode = ModeVisual.Basic And c > 12 Then Exit For
                    ' Rows are placed by period index rather than packed. Period c goes at m + 14
                    ' × (c + 3), so period 0 sits at m + 42 under the titles at m + 28, and a
                    ' period with zero salary leaves an empty row. Index 12 is not skipped here,
                    ' unlike the other lists.
                    If RecursHuma.SouBrut.Saldos(c) <> 0 Then
                        ' Only rows with a nonzero salary print. All six figures in such a row
                        ' come from the same period index c.
                        g.DrawString(gPeriodesTextes(c), NormalFont, Brushes.Black, l, m + Interline * (c + 3))
                        g.DrawString(Format(RecursHuma.SouBrut.Saldos(c), "#,##0.#0"), NormalFont, Brushes.Black, l + 105, m + Interline * (c + 3))
                        g.DrawString(Format(RecursHuma.PaguesExtres.Saldos(c), "#,##0.#0"), NormalFont, Brushes.Black, l + 185, m + Interline * (c + 3))
                        g.DrawString(Format(RecursHuma.SeguretatSocial.Saldos(c), "#,##0.#0"), NormalFont, Brushes.Black, l + 265, m + Interline * (c + 3))
                        g.DrawString(Format(RecursHuma.PagamentSeguretatSocial.Saldos(c), "#,##0.#0"), NormalFont, Brushes.Black, l + 345, m + Interline * (c + 3))
                        g.DrawString(Format(RecursHuma.Despesa.Saldos(c), "#,##0.#0"), NormalFont, Brushes.Black, l + 430, m + Interline * (c + 3))
                        g.DrawString(Format(RecursHuma.Pagament.Saldos(c), "#,##0.#0"), NormalFont, Brushes.Black, l + 510, m + Interline * (c + 3))
                        ' Example: with salaries through period 11, the lowest row is m + 196,
                        ' which becomes k.
                        If (m + Interline * (c + 3)) > k Then k = (m + Interline * (c + 3))
                    End If
                Next

                If k = 0 Then k = Interline
                ' Continuing the example, the next person starts at m + 224.
                m = (k + 28)
                ' The next record's rows reach m + 280 (period 17), so it starts here only with
                ' that room left.
                If (e.PageBounds.Height - 50 - m) < 280 Then
                    ' The page ends after this record, and the next page resumes with the next
                    ' person.
                    mintCurrentRecord = i + 1
                    e.HasMorePages = True
                    Exit Sub
                End If
            Next

            ' The summary's last row starts at m + 252, so this check keeps that row's top edge
            ' above the bottom margin. After a full loop, i + 1 sends the next page straight to
            ' the summary.
            If (e.PageBounds.Height - 50 - m) < 252 Then
                mintCurrentRecord = i + 1
                e.HasMorePages = True
                Exit Sub
            End If

            g.DrawString("Resum recursos humans", NormalFontBold, Brushes.Black, LeftMargin, m)
            g.DrawLine(Pens.Black, LeftMargin, m + 13, e.PageBounds.Width - 22, m + 13)
            ' The seven summary rows run from m + 42 to m + 126. Each is the sum over all people
            ' for the column's period.
            g.DrawString("Sou Brut:", NormalFontBold, Brushes.Black, 40, m + 42)
            g.DrawString("Pagues extra:", NormalFontBold, Brushes.Black, 40, m + 56)
            g.DrawString("Despesa S.S.:", NormalFontBold, Brushes.Black, 40, m + 70)
            g.DrawString("Pagament S.S.:", NormalFontBold, Brushes.Black, 40, m + 84)
            g.DrawString("Despesa total:", NormalFontBold, Brushes.Black, 40, m + 98)
            g.DrawString("Total pagament:", NormalFontBold, Brushes.Black, 40, m + 112)
            g.DrawString("Creditors S.S.:", NormalFontBold, Brushes.Black, 40, m + 126)
            ' The first block covers periods 0 to 11.
            For c = 0 To 11
                l = 155 + (80 * c)
                g.DrawString(gPeriodesTextes(c).Replace(" ", vbNewLine), NormalFontBold, Brushes.Black, l, m + Interline)
                Paga = 0 : Extres = 0 : SS = 0 : PagaSS = 0 : Despesa = 0 : Pagament = 0 : Creditor = 0
                For Each Element In gEmpresa.RecursosHumans.ChildNodes
                    RecursHuma = New clsRecursHuma(Element)
                    Paga += RecursHuma.SouBrut.Saldos(c)
                    Extres += RecursHuma.PaguesExtres.Saldos(c)
                    SS += RecursHuma.SeguretatSocial.Saldos(c)
                    PagaSS += RecursHuma.PagamentSeguretatSocial.Saldos(c)
                    Despesa += RecursHuma.Despesa.Saldos(c)
                    Pagament += RecursHuma.Pagament.Saldos(c)
                    ' Creditor is summed for the summary only; the per-person table has no column
                    ' for it.
                    Creditor += RecursHuma.Creditor.Saldos(c)
                Next
                g.DrawString(Format(Paga, "#,##0.#0"), NormalFont, Brushes.Black, l, m + 42)
                g.DrawString(Format(Extres, "#,##0.#0"), NormalFont, Brushes.Black, l, m + 56)
                g.DrawString(Format(SS, "#,##0.#0"), NormalFont, Brushes.Black, l, m + 70)
                g.DrawString(Format(PagaSS, "#,##0.#0"), NormalFont, Brushes.Black, l, m + 84)
                g.DrawString(Format(Despesa, "#,##0.#0"), NormalFont, Brushes.Black, l, m + 98)
                g.DrawString(Format(Pagament, "#,##0.#0"), NormalFont, Brushes.Black, l, m + 112)
                g.DrawString(Format(Creditor, "#,##0.#0"), NormalFont, Brushes.Black, l, m + 126)
            Next
            ' The second row block starts 140 below, past the first block's last row at m + 126.
            m += 140
            g.DrawString("Sou Brut:", NormalFontBold, Brushes.Black, 40, m + 28)
            g.DrawString("Pagues extra:", NormalFontBold, Brushes.Black, 40, m + 42)
            g.DrawString("Despesa S.S.:", NormalFontBold, Brushes.Black, 40, m + 56)
            g.DrawString("Pagament S.S.:", NormalFontBold, Brushes.Black, 40, m + 70)
            g.DrawString("Despesa total:", NormalFontBold, Brushes.Black, 40, m + 84)
            g.DrawString("Total pagament:", NormalFontBold, Brushes.Black, 40, m + 98)
            g.DrawString("Creditors S.S.:", NormalFontBold, Brushes.Black, 40, m + 112)
            ' The second block covers periods 12 onward; outside Avançat it shows only period 12.
            For c = 12 To gPeriodes.Length - 1
                If gEmpresa.Mode <> ModeVisual.Avançat And c > 12 Then Exit For
                l = 155 + (80 * (c - 12))
                g.DrawString(gPeriodesTextes(c).Replace(" ", vbNewLine), NormalFontBold, Brushes.Black, l, m + Interline)
                Paga = 0 : Extres = 0 : SS = 0 : PagaSS = 0 : Despesa = 0 : Pagament = 0 : Creditor = 0
                For Each Element In gEmpresa.RecursosHumans.ChildNodes
                    RecursHuma = New clsRecursHuma(Element)
                    Paga += RecursHuma.SouBrut.Saldos(c)
                    Extres += RecursHuma.PaguesExtres.Saldos(c)
                    SS += RecursHuma.SeguretatSocial.Saldos(c)
                    PagaSS += RecursHuma.PagamentSeguretatSocial.Saldos(c)
                    Despesa += RecursHuma.Despesa.Saldos(c)
                    Pagament += RecursHuma.Pagament.Saldos(c)
                    Creditor += RecursHuma.Creditor.Saldos(c)
                Next
                g.DrawString(Format(Paga, "#,##0.#0"), NormalFont, Brushes.Black, l, m + 28)
                g.DrawString(Format(Extres, "#,##0.#0"), NormalFont, Brushes.Black, l, m + 42)
                g.DrawString(Format(SS, "#,##0.#0"), NormalFont, Brushes.Black, l, m + 56)
                g.DrawString(Format(PagaSS, "#,##0.#0"), NormalFont, Brushes.Black, l, m + 70)
                g.DrawString(Format(Despesa, "#,##0.#0"), NormalFont, Brushes.Black, l, m + 84)
                g.DrawString(Format(Pagament, "#,##0.#0"), NormalFont, Brushes.Black, l, m + 98)
                g.DrawString(Format(Creditor, "#,##0.#0"), NormalFont, Brushes.Black, l, m + 112)
            Next

            g = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
            e.HasMorePages = False
        Finally
            Element = Nothing
            RecursHuma = Nothing
        End Try
    End Sub
    ' Imprimeix informe de balanç de situació
    Public Sub PrintBalanc(ByVal Linies As Collection, ByVal AltText As Boolean)
        ' Linies is kept in LiniesInforme and read by every page while Print runs. Its items must
        ' be clsInformeLinia, indexed 1 to Count.
        LiniesInforme = Linies
        ' This chooses between each line's Text and Text2 for the whole job.
        AlternativeText = AltText
        ' Report lines live in a VB Collection, which is 1-based, so paging starts at 1 here,
        ' unlike the 0-based ChildNodes lists. An empty collection still prints one page with the
        ' header and period labels.
        mintCurrentRecord = 1
        mTitle = "Balanç de situació"
        Printer.DocumentName = "EINA - " & gEmpresa.Nom & " - " & mTitle
        ' PrintPageBalanc draws every page of this job.
        AddHandler Printer.PrintPage, AddressOf PrintPageBalanc
        Printer.Print()
        ' Printer and Dialog are disposed right after printing, so PrintBalanc also needs a fresh
        ' Config each time.
        Printer.Dispose()
        Dialog.Dispose()
    End Sub
    ' Imprimeix una pàgina de l'informe de balanç de situació
    Private Sub PrintPageBalanc(ByVal sender As Object, ByVal e As PrintPageEventArgs)
        ' Draws one page of the balance sheet: period labels at the top, then one 14-unit row per
        ' report line with its values in 65-wide columns. Pages break by line count.
        e.HasMorePages = False
        ' Font and Color are chosen for each line from its Estil.
        Dim Font As Font
        Dim Color As System.Drawing.Brush
        Dim i, k, m, PrimerPeriode, UltimPeriode As Integer
        Dim Linia As clsInformeLinia
        Try
            PrintHeader(e)
            m = 100
            ' Balance sheet columns: Basic shows only period 12 and Avançat periods 12 to 17.
            ' Consolidat shows periods 0 to 4, 11 or 3 for annual, monthly or quarterly.
            Select Case gEmpresa.Mode
                ' In Basic only period 12 is shown, so the report has a single value column at x =
                ' 325.
                Case ModeVisual.Basic
                    PrimerPeriode = 12
                    UltimPeriode = 12
                Case ModeVisual.Avançat
                    PrimerPeriode = 12
                    UltimPeriode = 17
                Case ModeVisual.Consolidat
                    PrimerPeriode = 0
                    Select Case gEmpresa.ModeReal
                        Case ModeVisualReal.Anual
                            ' Consolidat annual shows five columns, periods 0 to 4, from x = 325
                            ' to 585.
                            UltimPeriode = 4
                        Case ModeVisualReal.Mensual
                            UltimPeriode = 11
                        Case ModeVisualReal.Trimestral
                            ' Consolidat quarterly shows four columns, from x = 325 to 520.
                            UltimPeriode = 3
                    End Select
            End Select
            With e.Graphics
                ' Columns start at x = 325 and are 65 apart, counted from the first period shown.
                ' In Avançat period 12 is at 325 and period 17 at 650; in monthly Consolidat
                ' period 11 is at 1040.
                For i = PrimerPeriode To UltimPeriode
                    ' These labels are not split into two lines, so rows start at 114 and are
                    ' drawn at m. The other reports draw one Interline lower.
                    e.Graphics.DrawString(gPeriodesTextes(i), SmallFontBold, Brushes.Black, 325 + (65 * (i - PrimerPeriode)), m)
                Next
                m = 114
                ' k resumes at the 1-based line saved by the previous page break.
                For k = mintCurrentRecord To LiniesInforme.Count
                    ' CType throws if an item is not a clsInformeLinia. The catch shows the
                    ' message, and because HasMorePages is still False at that point the job ends.
                    Linia = CType(LiniesInforme.Item(k), clsInformeLinia)
                    ' Styles 2 and 3 get a shaded band, 4 and 5 print bold without one, and any
                    ' other value prints plain.
                    Select Case Linia.Estil
                        Case 2
                            ' A new SolidBrush is created for each shaded line and disposed right
                            ' after its band is filled, so no brush outlives its row.
                            Font = SmallFontBold : Color = New System.Drawing.SolidBrush(INFORMECOLOR2)
                        Case 3
                            Font = SmallFontBold : Color = New System.Drawing.SolidBrush(INFORMECOLOR3)
                        Case 4
                            ' Styles 4 and 5 are drawn identically in this report.
                            Font = SmallFontBold : Color = Nothing
                        Case 5
                            Font = SmallFontBold : Color = Nothing
                        Case Else
                            ' Any other Estil value, including 0 and 1, prints in the plain font
                            ' with no band.
                            Font = SmallFont : Color = Nothing
                    End Select

                    ' The 16-high band starts 2 above the row so the 14-unit text sits inside it.
                    If Color IsNot Nothing Then .FillRectangle(Color, 20, m - 2, e.PageBounds.Width - 60, 16) : Color.Dispose()

                    If AlternativeText Then
                        e.Graphics.DrawString(Linia.Text2, Font, Brushes.Black, LeftMargin, m)
                    Else
                        e.Graphics.DrawString(Linia.Text, Font, Brushes.Black, LeftMargin, m)
                    End If
                    For i = PrimerPeriode To UltimPeriode
                        ' Zero values are left blank, except on style 3 lines, which show every
                        ' column.
                        If (Linia.Valors.Saldos(i) <> 0) Or (Linia.Estil = 3) Then
                            ' Values use the line's font, so bold lines get bold figures. Example:
                            ' 1234.5 prints as 1,234.50 at its period's column x.
                            e.Graphics.DrawString(Format(Linia.Valors.Saldos(i), "#,##0.#0"), Font, Brushes.Black, 325 + (65 * (i - PrimerPeriode)), m)
                        End If
                    Next

                    m = m + Interline
                    ' The page breaks once fewer than 42 units remain above the 50-unit bottom
                    ' margin, but never after the last line, so no empty trailing page is
                    ' produced. On a letter page in landscape (850 high) this gives 47 lines:
                    ' after 47 rows m = 114 + 47 × 14 = 772, and 850 − 50 − 772 = 28 < 42.
                    If ((e.PageBounds.Height - 50 - m) < 42) AndAlso (k < LiniesInforme.Count) Then
                        ' The next page resumes at the following line, and PrintHeader and the
                        ' period labels are drawn again on it.
                        mintCurrentRecord = k + 1
                        e.HasMorePages = True
                        Exit Sub
                    End If
                Next
            End With
        Catch ex As Exception
            ' An error shows its message; HasMorePages is still False, so the job stops on this
            ' page.
            MsgBox(ex.Message, MsgBoxStyle.Critical)
            Linia = Nothing
        End Try
    End Sub
    ' Imprimeix informe de Pèrdues i Guanys
    Public Sub PrintPiG(ByVal Linies As Collection, ByVal AltText As Boolean)
        LiniesInforme = Linies
        AlternativeText = AltText
        mintCurrentRecord = 1
        ' This reset is needed because a finished Basic or Avançat job leaves 12 here, which would
        ' make the next job go straight to the later periods.
        mintCurrentPeriod = 0
        mTitle = "Pèrdues i Guanys"
        Printer.DocumentName = "EINA - " & gEmpresa.Nom & " - " & mTitle
        AddHandler Printer.PrintPage, AddressOf PrintPagePiG
        Printer.Print()
        Printer.Dispose()
        Dialog.Dispose()
    End Sub
    ' Imprimeix una pàgina de PIG
    Private Sub PrintPagePiG(ByVal sender As Object, ByVal e As PrintPageEventArgs)
        ' Draws one page of the PiG report. In Basic and Avançat the lines are printed twice:
        ' first with periods 0 to 11, then with the remaining periods in the first columns. Each
        ' pass breaks pages by line count.
        e.HasMorePages = False
        Dim Font As Font
        Dim Color As System.Drawing.Brush
        Dim i, k, m, PrimerPeriode, UltimPeriode As Integer
        Dim Linia As clsInformeLinia
        Try
            PrintHeader(e)
            m = 100
            ' Unlike the balance sheet, the forecast modes start at period 0: Basic covers 0 to 12
            ' and Avançat 0 to 17.
            Select Case gEmpresa.Mode
                Case ModeVisual.Basic
                    PrimerPeriode = 0
                    UltimPeriode = 12
                Case ModeVisual.Avançat
                    PrimerPeriode = 0
                    UltimPeriode = 17
                Case ModeVisual.Consolidat
                    PrimerPeriode = 0
                    Select Case gEmpresa.ModeReal
                        Case ModeVisualReal.Anual
                            UltimPeriode = 4
                        Case ModeVisualReal.Mensual
                            UltimPeriode = 11
                        Case ModeVisualReal.Trimestral
                            UltimPeriode = 3
                    End Select
            End Select
            ' A nonzero mintCurrentPeriod (12) marks the second pass. It prints the periods after
            ' the first twelve, starting in the first column: period 12 at x = 325 and period 17
            ' at 325 + 65 × 5 = 650.
            If mintCurrentPeriod Then PrimerPeriode = mintCurrentPeriod
            With e.Graphics
                For i = PrimerPeriode To UltimPeriode
                    ' On the first pass only the twelve monthly labels are drawn, matching the
                    ' value columns below.
                    If (PrimerPeriode = 0) And (i > 11) Then Exit For
                    e.Graphics.DrawString(gPeriodesTextes(i).Replace(" ", vbNewLine), SmallFontBold, Brushes.Black, 325 + (65 * (i - PrimerPeriode)), m)
                Next
                m = 114
                For k = mintCurrentRecord To LiniesInforme.Count
                    Linia = CType(LiniesInforme.Item(k), clsInformeLinia)
                    Select Case Linia.Estil
                        Case 2
                            Font = SmallFontBold : Color = New System.Drawing.SolidBrush(INFORMECOLOR2)
                        Case 3
                            Font = SmallFontBold : Color = New System.Drawing.SolidBrush(INFORMECOLOR3)
                        Case 4
                            Font = SmallFontBold : Color = Nothing
                        Case 5
                            Font = SmallFontBold : Color = Nothing
                        Case Else
                            Font = SmallFont : Color = Nothing
                    End Select
                    ' PiG, Pla and Ratis draw each row one Interline below m because their period
                    ' labels take two lines above.
                    If Color IsNot Nothing Then .FillRectangle(Color, 20, m + Interline - 2, e.PageBounds.Width - 60, 16) : Color.Dispose()

                    If AlternativeText Then
                        e.Graphics.DrawString(Linia.Text2, Font, Brushes.Black, LeftMargin, m + Interline)
                    Else
                        e.Graphics.DrawString(Linia.Text, Font, Brushes.Black, LeftMargin, m + Interline)
                    End If
                    For i = PrimerPeriode To UltimPeriode
                        ' When the range goes past period 11 (Basic and Avançat), each line stops
                        ' at column 11 and asks for another page with mintCurrentPeriod = 12. A
                        ' page break keeps the pass's periods, and after the last line the next
                        ' page repeats every line from the first with the remaining periods.
                        ' Consolidat ranges end at 11 or earlier and need only one pass.
                        If (PrimerPeriode = 0) And (i > 11) Then
                            ' Worked trace for Basic with 30 lines: page 1 draws all 30 lines with
                            ' periods 0 to 11, and each line sets 12 here. Page 2 starts with
                            ' PrimerPeriode 12 and draws period 12 for all 30 lines at x = 325.
                            ' Nothing sets HasMorePages again, so the job ends.
                            mintCurrentPeriod = 12
                            e.HasMorePages = True
                            Exit For
                        End If
                        If (Linia.Valors.Saldos(i) <> 0) Or (Linia.Estil = 3) Then
                            e.Graphics.DrawString(Format(Linia.Valors.Saldos(i), "#,##0.#0"), Font, Brushes.Black, 325 + (65 * (i - PrimerPeriode)), m + Interline)
                        End If
                    Next

                    m = m + Interline
                    If ((e.PageBounds.Height - 50 - m) < 42) AndAlso (k < LiniesInforme.Count) Then
                        mintCurrentRecord = k + 1
                        ' This overwrites the 12 that the column loop set for this line. A break
                        ' inside the first pass must continue that pass at period 0, not jump to
                        ' the later periods.
                        mintCurrentPeriod = PrimerPeriode
                        e.HasMorePages = True
                        Exit Sub
                    End If
                Next
                mintCurrentRecord = 1
            End With
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
            Linia = Nothing
        End Try
    End Sub
    ' Imprimeix informe de Pla de Tresoreria
    Public Sub PrintPla(ByVal Linies As Collection, ByVal AltText As Boolean)
        ' Set up like PrintPiG, including the period reset that starts every job on the first
        ' pass.
        LiniesInforme = Linies
        AlternativeText = AltText
        mintCurrentRecord = 1
        mintCurrentPeriod = 0
        mTitle = "Pla de Tresoreria"
        Printer.DocumentName = "EINA - " & gEmpresa.Nom & " - " & mTitle
        AddHandler Printer.PrintPage, AddressOf PrintPagePla
        Printer.Print()
        Printer.Dispose()
        Dialog.Dispose()
    End Sub
    ' Imprimeix una pàgina del Pla de Tresoreria
    Private Sub PrintPagePla(ByVal sender As Object, ByVal e As PrintPageEventArgs)
        ' Draws one page of the Pla de Tresoreria, using the same two-pass paging as the PiG
        ' report.
        e.HasMorePages = False
        Dim Font As Font
        Dim Color As System.Drawing.Brush
        Dim i, k, m, PrimerPeriode, UltimPeriode As Integer
        Dim Linia As clsInformeLinia
        Try
            PrintHeader(e)
            m = 100
            Select Case gEmpresa.Mode
                Case ModeVisual.Basic
                    PrimerPeriode = 0
                    UltimPeriode = 12
                Case ModeVisual.Avançat
                    PrimerPeriode = 0
                    UltimPeriode = 17
            End Select
            ' On the second pass both the label loop and the value loop begin at period 12, so the
            ' column offsets restart at x = 325.
            If mintCurrentPeriod Then PrimerPeriode = mintCurrentPeriod
            With e.Graphics
                For i = PrimerPeriode To UltimPeriode
                    If (PrimerPeriode = 0) And (i > 11) Then Exit For
                    e.Graphics.DrawString(gPeriodesTextes(i).Replace(" ", vbNewLine), SmallFontBold, Brushes.Black, 325 + (65 * (i - PrimerPeriode)), m)
                Next
                m = 114
                For k = mintCurrentRecord To LiniesInforme.Count
                    Linia = CType(LiniesInforme.Item(k), clsInformeLinia)
                    Select Case Linia.Estil
                        Case 2
                            Font = SmallFontBold : Color = New System.Drawing.SolidBrush(INFORMECOLOR2)
                        Case 3
                            Font = SmallFontBold : Color = New System.Drawing.SolidBrush(INFORMECOLOR3)
                        Case 4
                            Font = SmallFontBold : Color = Nothing
                        Case 5
                            Font = SmallFontBold : Color = Nothing
                        Case Else
                            Font = SmallFont : Color = Nothing
                    End Select

                    If Color IsNot Nothing Then .FillRectangle(Color, 20, m + Interline - 2, e.PageBounds.Width - 60, 16) : Color.Dispose()
                    If AlternativeText Then
                        e.Graphics.DrawString(Linia.Text2, Font, Brushes.Black, LeftMargin, m + Interline)
                    Else
                        e.Graphics.DrawString(Linia.Text, Font, Brushes.Black, LeftMargin, m + Interline)
                    End If

                    For i = PrimerPeriode To UltimPeriode
                        ' In both modes the first pass reaches this branch on every line, so after
                        ' the last line another page with the later periods follows.
                        If (PrimerPeriode = 0) And (i > 11) Then
                            mintCurrentPeriod = 12
                            e.HasMorePages = True
                            Exit For
                        End If
                        If (Linia.Valors.Saldos(i) <> 0) Or (Linia.Estil = 3) Then
                            e.Graphics.DrawString(Format(Linia.Valors.Saldos(i), "#,##0.#0"), Font, Brushes.Black, 325 + (65 * (i - PrimerPeriode)), m + Interline)
                        End If
                    Next
                    m = m + Interline
                    If ((e.PageBounds.Height - 50 - m) < 42) AndAlso (k < LiniesInforme.Count) Then
                        mintCurrentRecord = k + 1
                        ' As in PiG, a break during the first pass keeps that pass, overriding the
                        ' 12 just set by the column loop.
                        mintCurrentPeriod = PrimerPeriode
                        e.HasMorePages = True
                        Exit Sub
                    End If
                Next
                mintCurrentRecord = 1
            End With
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
            Linia = Nothing
        End Try
    End Sub
    ' Imprimeix informe de Ratis
    Public Sub PrintRatis(ByVal Linies As Collection, ByVal AltText As Boolean)
        ' Ratis prints in one pass, so unlike PiG and Pla it does not touch mintCurrentPeriod.
        LiniesInforme = Linies
        AlternativeText = AltText
        mintCurrentRecord = 1
        mTitle = "Ratis"
        Printer.DocumentName = "EINA - " & gEmpresa.Nom & " - " & mTitle
        AddHandler Printer.PrintPage, AddressOf PrintPageRatis
        Printer.Print()
        Printer.Dispose()
        Dialog.Dispose()
    End Sub
    ' Imprimeix una pàgina de Ratis
    Private Sub PrintPageRatis(ByVal sender As Object, ByVal e As PrintPageEventArgs)
        ' Draws one page of the Ratis report. It uses the balance sheet's period range with
        ' two-line period labels, and wraps long labels, each row growing by one Interline per
        ' wrapped line.
        e.HasMorePages = False
        Dim Font As Font
        Dim Color As System.Drawing.Brush
        Dim i, k, m, PrimerPeriode, UltimPeriode, l As Integer
        Dim Linia As clsInformeLinia
        Dim Text As String
        Dim cells() As String
        Try
            PrintHeader(e)
            m = 100
            Select Case gEmpresa.Mode
                Case ModeVisual.Basic
                    ' The period range matches the balance sheet's: Basic shows period 12 only,
                    ' Avançat 12 to 17, and Consolidat starts from 0.
                    PrimerPeriode = 12
                    UltimPeriode = 12
                Case ModeVisual.Avançat
                    PrimerPeriode = 12
                    UltimPeriode = 17
                Case ModeVisual.Consolidat
                    PrimerPeriode = 0
                    Select Case gEmpresa.ModeReal
                        Case ModeVisualReal.Anual
                            UltimPeriode = 4
                        Case ModeVisualReal.Mensual
                            UltimPeriode = 11
                        Case ModeVisualReal.Trimestral
                            UltimPeriode = 3
                    End Select
            End Select
            With e.Graphics
                For i = PrimerPeriode To UltimPeriode
                    e.Graphics.DrawString(gPeriodesTextes(i).Replace(" ", vbNewLine), SmallFontBold, Brushes.Black, 325 + (65 * (i - PrimerPeriode)), m)
                Next
                m = 114
                For k = mintCurrentRecord To LiniesInforme.Count
                    Linia = CType(LiniesInforme.Item(k), clsInformeLinia)
                    Select Case Linia.Estil
                        Case 2
                            Font = SmallFontBold : Color = New System.Drawing.SolidBrush(INFORMECOLOR2)
                        Case 3
                            Font = SmallFontBold : Color = New System.Drawing.SolidBrush(INFORMECOLOR3)
                        Case 4
                            Font = SmallFontItalic : Color = Nothing
                        Case 5
                            Font = SmallFontBold : Color = Nothing
                        Case Else
                            Font = SmallFont : Color = Nothing
                    End Select
                    If Color IsNot Nothing Then .FillRectangle(Color, 20, m + Interline - 2, e.PageBounds.Width - 60, 16) : Color.Dispose()
                    ' cells holds the wrapped lines of this row's label and is reset for every
                    ' row.
                    ReDim cells(0)
                    ' IIf returns an Object, which is converted to String on assignment. Both Text
                    ' and Text2 are read whichever one is chosen.
                    cells(0) = IIf(AlternativeText, Linia.Text2, Linia.Text)
                    ' Labels over 60 characters are broken at the first space at index 59 or
                    ' later, or at the last space when none follows. The loop then repeats on the
                    ' remainder.
                    Do While cells(UBound(cells)).Length > 60
                        ' The loop runs only on lines longer than 60 characters, so start index 59
                        ' is always inside the string.
                        l = cells(UBound(cells)).IndexOf(" ", 59)
                        ' When no space follows index 59, the break falls back to the last space
                        ' in the line, which lies before index 59.
                        If l = -1 Then l = cells(UBound(cells)).LastIndexOf(" ")
                        ' Mid is 1-based, so l + 2 starts just after the space at 0-based index l.
                        ' Example: a 75-character label whose first late space is at 62 becomes a
                        ' 62-character line and a 12-character line.
                        Text = Mid(cells(UBound(cells)), l + 2)
                        ' Left keeps the first l characters, so the space at index l belongs to
                        ' neither part.
                        cells(UBound(cells)) = Left(cells(UBound(cells)), l)
                        ' The array grows by one and the remainder becomes the new last line,
                        ' which the loop tests again.
                        ReDim Preserve cells(UBound(cells) + 1)
                        cells(UBound(cells)) = Text
                    Loop
                    ' DrawString honours the line breaks, so the wrapped label prints as stacked
                    ' lines starting at m + 14.
                    Text = Join(cells, vbNewLine)
                    e.Graphics.DrawString(Text, Font, Brushes.Black, LeftMargin, m + Interline)
                    ' Values sit on the first text line of a wrapped label.
                    For i = PrimerPeriode To UltimPeriode
                        If (Linia.Valors.Saldos(i) <> 0) Or (Linia.Estil = 3) Then
                            e.Graphics.DrawString(Format(Linia.Valors.Saldos(i), "#,##0.#0"), Font, Brushes.Black, 325 + (65 * (i - PrimerPeriode)), m + Interline)
                        End If
                    Next

                    ' The row advances one Interline per text line, so a label wrapped into 3
                    ' lines moves m down 42 before the page check.
                    m = m + Interline * cells.Length
                    ' The check runs after m has moved by the row's full height, so a wrapped
                    ' label counts as several rows toward the page break.
                    If ((e.PageBounds.Height - 50 - m) < 42) AndAlso (k < LiniesInforme.Count) Then
                        mintCurrentRecord = k + 1
                        e.HasMorePages = True
                        Exit Sub
                    End If
                Next
            End With
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
            Linia = Nothing
        End Try
    End Sub
End Class
