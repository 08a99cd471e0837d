''' <summary>
''' Shows how the amounts of one category split across its sub categories, both as an on-screen
''' chart with a legend grid and as a printed one-page report. Load picks a source table from
''' TableName, copies the rows whose category equals CategName, and fills three parallel arrays of
''' names, amounts and show flags that the drawing and printing steps read. The screen chart and
''' legend are drawn by routines on FormEvaluation, while the printout uses this form's own pie,
''' column and legend routines against page regions that the print handler lays out first. CategName
''' and TableName must be set before the form loads. Every change to colours or chart options is
''' followed by redrawing the legend and then the chart.
''' </summary>
Public Class frmEvaluationSubCateg

    'Eigenschaften deklarieren
    Public Property CategName As String
    ''' <summary>
    ''' Both properties are read only in Load, so they must be assigned before the form is shown;
    ''' CategName also becomes part of the window caption, which the printed heading reuses.
    ''' </summary>
    Public Property TableName As String

    'Grafikdaten deklarieren
    Private TableViewCateg As DataTable
    ''' <summary>
    ''' Parallel arrays: the name, amount and show flag at the same index describe one sub category,
    ''' and Update_TableViewCateg rebuilds all three together.
    ''' </summary>
    Private Sum_NameCateg() As String
    Private Sum_AmountCateg() As Single
    Private Sum_CategShow() As Boolean

    'Druckobjekte deklarieren
    Private PrintWidth As Single
    Private PrintHeight As Single
    ''' <summary>
    ''' Margins are copied from the document's default page settings on each PrintPage call; like
    ''' the paper size, they are in hundredths of an inch.
    ''' </summary>
    Private PrintBorderLeft As Single
    Private PrintBorderRight As Single
    Private PrintBorderTop As Single
    Private PrintBorderBottom As Single
    ''' <summary>
    ''' The printed fonts are created once per form, and PrintPage measures them to size the heading
    ''' frame.
    ''' </summary>
    Private PrintFontNormal As New Font("Microsoft Sans Serif", 8)
    Private PrintFontNormal_Bold As New Font("Microsoft Sans Serif", 8, FontStyle.Bold)
    ''' <summary>
    ''' Filled in PrintPage by scaling the measured height of "X" with
    ''' DefaultPrintLineSpacingFactor.
    ''' </summary>
    Private PrintLineSpacingNormal As Single
    Private PrintLineSpacingNormal_Bold As Single
    ''' <summary>
    ''' Page regions stacked top to bottom (heading, chart, legend) are computed in PrintPage before
    ''' any print routine runs, because Print_PieChart, Print_ColumnChart and Print_Legend draw only
    ''' inside them.
    ''' </summary>
    Private PrintFrame_Head As Rectangle
    Private PrintFrame_Overview As Rectangle
    Private PrintFrame_Chart As Rectangle
    Private PrintFrame_Legend As Rectangle

#Region "Eventhandler"

    ''' <summary>
    ''' The order matters: the caption has to be set before printing, which copies it into the
    ''' report heading, and the arrays have to be filled before the legend grid and the chart can
    ''' read them.
    ''' </summary>
    Private Sub frmEvaluationSubCateg_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

        'Sprache einstellen
        Set_Language_frmEvaluationSubCateg()

        'Daten aktualisieren
        If TableName = "TabInc" Then
            ' Only the exact strings "TabInc" and "TabExpFix" select the income or fixed-expense
            ' table.
            Update_TableViewCateg(FormEvaluation.TableViewEvalInc)
        ElseIf TableName = "TabExpFix" Then
            Update_TableViewCateg(FormEvaluation.TableViewEvalExpFix)
        Else
            ' Any other TableName, including an unset one, falls through to the variable-expense
            ' table.
            Update_TableViewCateg(FormEvaluation.TableViewEvalExpVar)
        End If

        'Legende aktualisieren
        FormEvaluation.Show_LegendExp(Sum_NameCateg, Sum_AmountCateg, Sum_CategShow, Me.dgvLegendSubCateg, True)

        'Grafik zeichnen
        Draw_Chart()

        '# Close -----------------------------------------------------------------------------------------------------
        '# Generation: 6.0.0
        '# Added:      2015-03-16
        '# Modified:   ----------
        '#--------------------------------------------------------------------------------------------------------------

    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Lets the user recolour a sub category by double-clicking its legend row; the colour at the
    ''' selected row's index is edited in GraphicOptions.DistributionColors, so the change applies
    ''' wherever that shared palette is used.
    ''' </summary>
    Private Sub dgvLegendSubCateg_DoubleClick(sender As Object, e As EventArgs) Handles dgvLegendSubCateg.DoubleClick

        Dim iColor As Integer = 0
        Dim iRow As Integer = -1

        'Datensatz ermitteln
        If (dgvLegendSubCateg.RowCount > 0) Then
            ' iColor follows the row index modulo the palette length, matching the colour order
            ' the chart uses. With a ten-colour palette (UBound 9), rows 0 to 9 map to colours 0
            ' to 9 and row 10 maps back to 0.
            For iRow = 0 To (dgvLegendSubCateg.RowCount - 1)
                If dgvLegendSubCateg.Rows(iRow).Selected = True Then
                    cdlEvalSubCateg.Color = GraphicOptions.DistributionColors(iColor)
                    cdlEvalSubCateg.ShowDialog()
                    ' The dialog's colour is written back without checking its result, so whatever
                    ' Color holds after the dialog closes is stored.
                    GraphicOptions.DistributionColors(iColor) = cdlEvalSubCateg.Color
                    ' The legend is redrawn before the chart so both show the new colour, and the
                    ' sub stops at the first selected row.
                    FormEvaluation.Show_LegendExp(Sum_NameCateg, Sum_AmountCateg, Sum_CategShow, Me.dgvLegendSubCateg, True)
                    Draw_Chart()
                    Exit Sub
                Else
                    ' The counter resets to 0 after reaching the last palette index rather than
                    ' running past it.
                    If iColor >= UBound(GraphicOptions.DistributionColors) Then
                        iColor = 0
                    Else
                        iColor = iColor + 1
                    End If
                End If
            Next
        End If

    End Sub

    ''' <summary>
    ''' Opens the shared options dialog on the "tabAusgaben" page, disposes it once it closes, and
    ''' then redraws the legend and chart so any changed option takes effect here.
    ''' </summary>
    Private Sub picEvalSubCateg_DoubleClick(sender As Object, e As EventArgs) Handles picEvalSubCateg.DoubleClick
        Dim frmEvalOptions As frmEvaluationOptions = New frmEvaluationOptions()
        frmEvalOptions.tabGrafikOpt.SelectedTab = frmEvalOptions.tabGrafikOpt.TabPages("tabAusgaben")
        frmEvalOptions.ShowDialog()
        frmEvalOptions.Dispose()
        FormEvaluation.Show_LegendExp(Sum_NameCateg, Sum_AmountCateg, Sum_CategShow, Me.dgvLegendSubCateg, True)
        Draw_Chart()
    End Sub

    ''' <summary>
    ''' The document name is a language-dependent prefix followed by the current date, and printing
    ''' starts only when the print dialog returns OK; PrintPage then draws the report.
    ''' </summary>
    Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles btnPrint.Click

        'Berichtnamen festlegen und Druckdialog darstellen
        Select Case MainOptions.Language
            Case "Deutsch"
                prdEvalSubCateg.DocumentName = "Haushaltsbuch_Auswertung_"
            Case "English"
                prdEvalSubCateg.DocumentName = "Household_Accounting_Book_Evaluation_"
            Case "Espanol"
                prdEvalSubCateg.DocumentName = "Household_Accounting_Book_Evaluación_"
            Case Else
                prdEvalSubCateg.DocumentName = "Haushaltsbuch_Auswertung_"
        End Select
        ' Month and day are padded to two digits, so the suffix is year, month and day with no
        ' separators (month 3 becomes "03").
        prdEvalSubCateg.DocumentName = prdEvalSubCateg.DocumentName & Today.Year & Format(Today.Month, "00") & Format(Today.Day, "00")
        pdlEvalSubCateg.Document = prdEvalSubCateg

        'Bericht drucken
        If pdlEvalSubCateg.ShowDialog() = Windows.Forms.DialogResult.OK Then
            prdEvalSubCateg.Print()
        End If

        '# Print ------------------------------------------------------------------------------------------------
        '# Generation: 6.0.0
        '# Added:      2015-03-18
        '# Modified:   ----------
        '#--------------------------------------------------------------------------------------------------------------

    End Sub

#End Region 'OK

#Region "Routinen"

    ''' <summary>
    ''' Unknown languages fall back to the German caption. CategName is appended directly after the
    ''' dots, so the caption shows which category is being broken down.
    ''' </summary>
    Private Sub Set_Language_frmEvaluationSubCateg()

        'Formulartext abhängig von der gewählten Sprache einstellen
        Select Case MainOptions.Language
            Case "Deutsch"
                Me.Text = "Verteilung Unterkategorien..." & CategName
            Case "English"
                Me.Text = "Distribution sub categories..." & CategName
            Case "Espanol"
                Me.Text = "Distribución de sub categorías..." & CategName
            Case Else
                Me.Text = "Verteilung Unterkategorien..." & CategName
        End Select

        '# Set_Language -----------------------------------------------------------------------------------------------
        '# Generation: 6.0.0
        '# Added:      2015-03-16
        '# Modified:   ----------
        '#--------------------------------------------------------------------------------------------------------------

    End Sub

    ''' <summary>
    ''' Rebuilds the filtered table and the three chart arrays from one of FormEvaluation's
    ''' evaluation tables. If the source is Nothing or empty, the filtered table stays empty and the
    ''' grouping routine receives no rows.
    ''' </summary>
    Private Sub Update_TableViewCateg(ByVal TableView As DataTable)

        'Deklaration Variablen und Konstanten
        Dim iEntry As Integer = 0
        Dim nRow As DataRow = Nothing

        'TableViewCateg erzeugen
        TableViewCateg = New DataTable
        TableViewCateg.Columns.Add("Category")
        TableViewCateg.Columns.Add("Sub category")
        TableViewCateg.Columns.Add("Date")
        TableViewCateg.Columns.Add("Amount")
        TableViewCateg.Columns.Add("Currency")
        ' Typing Date and Amount makes copied values convert to Date and Single, which the
        ' grouping routine receives through TableViewCateg.
        TableViewCateg.Columns(2).DataType = GetType(Date)
        TableViewCateg.Columns(3).DataType = GetType(Single)

        'Filter nach Kategorien anwenden
        If Not IsNothing(TableView) Then
            If TableView.Rows.Count > 0 Then
                For iEntry = 0 To (TableView.Rows.Count - 1)
                    ' Only rows whose first column equals CategName are copied, and the five
                    ' columns are taken over in the same positions.
                    If TableView.Rows(iEntry).Item(0) = CategName Then
                        nRow = TableViewCateg.NewRow()
                        nRow(0) = TableView.Rows(iEntry).Item(0)
                        nRow(1) = TableView.Rows(iEntry).Item(1)
                        nRow(2) = TableView.Rows(iEntry).Item(2)
                        nRow(3) = TableView.Rows(iEntry).Item(3)
                        nRow(4) = TableView.Rows(iEntry).Item(4)
                        TableViewCateg.Rows.Add(nRow)
                    End If
                Next
            End If
        End If

        'Ausgaben zusammenstellen
        ReDim Sum_NameCateg(0)
        ' Both arrays are reset to a single element before Gruppiere_Kategorien_Prozent fills them
        ' for the evaluation period given by FormEvaluation.StartDate and EndDate.
        ReDim Sum_AmountCateg(0)
        Gruppiere_Kategorien_Prozent(TableViewCateg, Sum_NameCateg, Sum_AmountCateg, FormEvaluation.StartDate, FormEvaluation.EndDate, True)

        'Anzuzeigende Kategorien festlegen
        If Not IsNothing(Sum_NameCateg) Then
            ' Sum_CategShow is grown one slot at a time until it matches Sum_NameCateg's upper
            ' bound, and every entry is marked as shown.
            For iEntry = 0 To UBound(Sum_NameCateg)
                ReDim Preserve Sum_CategShow(iEntry)
                Sum_CategShow(iEntry) = True
            Next
        End If

        '# Update ----------------------------------------------------------------------------------------------------
        '# Generation: 6.0.0
        '# Added:      2015-03-16
        '# Modified:   ----------
        '#--------------------------------------------------------------------------------------------------------------

    End Sub

    ''' <summary>
    ''' Draws on the picture box through CreateGraphics, so the output is not kept by the control;
    ''' OnPaint calls this again whenever the form repaints.
    ''' </summary>
    Private Sub Draw_Chart()

        '###########################################################################################################################
        '# Grafikdiagramm zeichnen
        '#--------------------------------------------------------------------------------------------------------------------------
        '# Generation: 5.0.0
        '# Added:      ----------
        '# Modified:   2015-03-10
        '###########################################################################################################################

        'Deklaration Variablen und Konstanten
        Dim Graphic As Graphics = Nothing
        Dim Font As Font = New Font("Microsoft Sans Serif", 2.5)

        'Grafikfläche aktualisieren
        Me.picEvalSubCateg.BackColor = GraphicOptions.AusgHintergrundfarbe
        ' Setting the background colour and refreshing clears the previous chart before the new
        ' one is drawn.
        Me.picEvalSubCateg.Refresh()

        'Grafikobjekt und Grafikfläche für farbverlaufstransformation vorbereiten
        Graphic = Me.picEvalSubCateg.CreateGraphics()
        ' Maps a logical 160 by 100 drawing area onto the control. For example, a 320 by 200
        ' picture box gives a scale of 2 in both directions, so the shared chart routines can draw
        ' in fixed units whatever the control's size.
        Graphic.ScaleTransform(Me.picEvalSubCateg.Width / 160, Me.picEvalSubCateg.Height / 100)

        'Grafik zeichnen in abhängigkeit zum Diagrammtyp
        If GraphicOptions.AusgDiagrammTyp = True Then
            ' AusgDiagrammTyp True selects the pie chart; otherwise the column chart is drawn with
            ' the small label font, whose 2.5 size is in the scaled units.
            FormEvaluation.Draw_PieChart(Graphic, Sum_NameCateg, Sum_AmountCateg, GraphicOptions.AusgSchatten)
        Else
            FormEvaluation.Draw_ColumnChart(Graphic, Sum_NameCateg, Sum_AmountCateg, Font, GraphicOptions.AusgSchatten)
        End If
        Graphic.Dispose()
        Font.Dispose()

        '# Draw --------------------------------------------------------------------------------------------------------
        '# Generation: 5.0.0
        '# Added:      ----------
        '# Modified:   2015-03-10
        '#---------------------------------------------------------------------------------------------------------------

    End Sub

    ''' <summary>
    ''' Lays out the page and prints the heading, chart and legend on one page. The regions are
    ''' recomputed on every call so that changes made in the print dialog are picked up.
    ''' </summary>
    Private Sub prdEvalSubCateg_PrintPage(sender As Object, e As System.Drawing.Printing.PrintPageEventArgs) Handles prdEvalSubCateg.PrintPage

        'Deklaration Variablen und Konstanten
        Dim fValTemp As Single = 0

        'Druckeranzeigenbereich festlegen
        PrintWidth = Me.prdEvalSubCateg.DefaultPageSettings.PaperSize.Width
        PrintHeight = Me.prdEvalSubCateg.DefaultPageSettings.PaperSize.Height
        PrintBorderLeft = Me.prdEvalSubCateg.DefaultPageSettings.Margins.Left
        PrintBorderRight = Me.prdEvalSubCateg.DefaultPageSettings.Margins.Right
        PrintBorderTop = Me.prdEvalSubCateg.DefaultPageSettings.Margins.Top
        PrintBorderBottom = Me.prdEvalSubCateg.DefaultPageSettings.Margins.Bottom

        'Berücksichtigung von Quer- und Hochdruck
        If Me.prdEvalSubCateg.DefaultPageSettings.Landscape = True Then
            ' PaperSize always reports portrait dimensions, so width and height are swapped for
            ' landscape.
            fValTemp = PrintWidth
            PrintWidth = PrintHeight
            PrintHeight = fValTemp
        End If

        'Standart - Zeilenabstand festlegen - Schriftgröße müssen bereits bekannt sein
        Me.PrintLineSpacingNormal_Bold = DefaultPrintLineSpacingFactor * e.Graphics.MeasureString("X", Me.PrintFontNormal_Bold).Height
        Me.PrintLineSpacingNormal = DefaultPrintLineSpacingFactor * e.Graphics.MeasureString("X", Me.PrintFontNormal).Height

        'Position Formularkopf
        Me.PrintFrame_Head.X = PrintBorderLeft
        Me.PrintFrame_Head.Y = PrintBorderTop
        Me.PrintFrame_Head.Width = CInt(PrintWidth - PrintBorderLeft - PrintBorderRight)
        ' The heading frame is 1.5 times the bold text height, which leaves room to centre one
        ' line vertically.
        Me.PrintFrame_Head.Height = CInt(e.Graphics.MeasureString("X", Me.PrintFontNormal_Bold).Height * 1.5)

        'Position Diagrammübersicht
        Me.PrintFrame_Chart.X = PrintBorderLeft
        ' The chart begins 2 percent of the page height below the heading and takes 30 percent of
        ' the page height. On an 1100-unit-high page, that is a 22-unit gap and a 330-unit chart.
        Me.PrintFrame_Chart.Y = CInt(Me.PrintFrame_Head.Bottom + PrintHeight * 0.02)
        Me.PrintFrame_Chart.Width = Me.PrintFrame_Head.Width
        Me.PrintFrame_Chart.Height = CInt(PrintHeight * 0.3)

        'Position Legende
        Me.PrintFrame_Legend.X = PrintBorderLeft
        Me.PrintFrame_Legend.Y = CInt(Me.PrintFrame_Chart.Bottom + PrintHeight * 0.02)
        Me.PrintFrame_Legend.Width = Me.PrintFrame_Head.Width
        ' The legend fills everything from 2 percent below the chart down to the bottom margin.
        Me.PrintFrame_Legend.Height = CInt(PrintHeight - Me.PrintFrame_Legend.Y - PrintBorderBottom)

        'Grafik drucken
        If GraphicOptions.AusgDiagrammTyp = True Then
            Print_PieChart(e.Graphics, Sum_NameCateg, Sum_AmountCateg, Sum_CategShow, GraphicOptions.AusgSchatten)
        Else
            Print_ColumnChart(e.Graphics, Sum_NameCateg, Sum_AmountCateg, Sum_CategShow, GraphicOptions.AusgSchatten)
        End If
        ' The whole report fits on a single page, so printing ends after this one.
        e.HasMorePages = False

        '# PrintPage --------------------------------------------------------------------------------------------------
        '# Generation: 6.0.0
        '# Added:      2015-03-18
        '# Modified:   ----------
        '#--------------------------------------------------------------------------------------------------------------

    End Sub

    ''' <summary>
    ''' Prints the legend and heading first, then the frame, then the pie. Slices are drawn only if
    ''' both arrays exist, have equal bounds and no amount is -1 or less.
    ''' </summary>
    Private Sub Print_PieChart(ByRef Graphic As Graphics, ByVal SumExpName() As String, ByVal SumExpAmount() As Single, ByVal SumExpShow() As Boolean, ByVal Shadow As Boolean)

        '###########################################################################################################################
        '# Erzeugen eines Kreisdiagramms
        '#--------------------------------------------------------------------------------------------------------------------------
        '# Generation: 5.0.0
        '# Added:      ----------
        '# Modified:   2015-03-09
        '###########################################################################################################################

        'Deklaration Variablen und Konstanten
        Dim Pen As Pen = New Pen(Color.Black)
        Dim BrushFullPie As SolidBrush = New SolidBrush(GraphicOptions.DistributionColors(0))
        Dim BrushGray As SolidBrush = New SolidBrush(Color.Gray)
        Dim fTotal As Single = 0
        Dim iIndex As Integer
        Dim iColorStep As Integer
        ' Shadow offset is 11 percent of the chart height, applied to both x and y.
        Dim fSizeMod As Single = PrintFrame_Chart.Height * 0.11
        Dim fStart As Single
        Dim fEnd As Single

        'Legende erzeugen
        Print_Legend(Graphic, SumExpName, SumExpAmount, SumExpShow, GraphicOptions.DistributionColors, GraphicOptions.AusgWerteAnzeigen)

        'Umrahmung des Diagrammbereichs
        Graphic.DrawRectangle(Pen, PrintFrame_Chart)

        'Prüft ob Werte vorhanden und ob die Anzahl der Legendenwerte identisch ist
        If Not IsNothing(SumExpName) And Not IsNothing(SumExpAmount) Then
            If UBound(SumExpName) = UBound(SumExpAmount) Then
                For iIndex = 0 To UBound(SumExpName)
                    ' A single amount of -1 or less sets fTotal to -1 and skips all slices; a
                    ' total of exactly 0 draws nothing either, because it is checked before any
                    ' division.
                    If SumExpAmount(iIndex) > -1 Then
                        fTotal = fTotal + SumExpAmount(iIndex)
                    Else
                        fTotal = -1
                        Exit For
                    End If
                Next
                If fTotal > -1 Then
                    Pen.Width = 0.1
                    If fTotal > 0 Then

                        'Schattierung des Diagramms aktivieren, wenn aktiviert
                        If Shadow = True Then
                            ' The gray disc is drawn first, so the slices cover it. It is smaller
                            ' (0.8 rather than 0.9 of the frame height) and offset down and to the
                            ' right, so it shows as a shadow.
                            Graphic.FillPie(BrushGray, CSng(PrintFrame_Chart.Left + (PrintFrame_Chart.Width / 2 - PrintFrame_Chart.Height / 2) + fSizeMod), CSng(PrintFrame_Chart.Top + (PrintFrame_Chart.Height * 0.05) + fSizeMod), CSng(PrintFrame_Chart.Height * 0.8), CSng(PrintFrame_Chart.Height * 0.8), 0, 360)
                        End If

                        'Ringteildiagramm zeichnen
                        fStart = 0
                        For iIndex = 0 To UBound(SumExpName)
                            ' Slice colours wrap after index 9, so the pie cycles through ten
                            ' palette colours.
                            If iColorStep > 9 Then iColorStep = 0
                            ' Angles are proportional to the amount. With amounts 30 and 10,
                            ' fTotal is 40, so the first slice sweeps 0 to 270 degrees and the
                            ' second 270 to 360. Each slice starts where the previous one ended.
                            fEnd = fStart + SumExpAmount(iIndex) / fTotal * 360
                            BrushFullPie.Color = GraphicOptions.DistributionColors(iColorStep)
                            Graphic.FillPie(BrushFullPie, CSng(PrintFrame_Chart.Left + (PrintFrame_Chart.Width / 2 - PrintFrame_Chart.Height / 2)), CSng(PrintFrame_Chart.Top + (PrintFrame_Chart.Height * 0.05)), CSng(PrintFrame_Chart.Height * 0.9), CSng(PrintFrame_Chart.Height * 0.9), fStart, fEnd - fStart)
                            Graphic.DrawPie(Pen, CSng(PrintFrame_Chart.Left + (PrintFrame_Chart.Width / 2 - PrintFrame_Chart.Height / 2)), CSng(PrintFrame_Chart.Top + (PrintFrame_Chart.Height * 0.05)), CSng(PrintFrame_Chart.Height * 0.9), CSng(PrintFrame_Chart.Height * 0.9), fStart, fEnd - fStart)
                            fStart = fEnd
                            iColorStep = iColorStep + 1
                        Next

                    End If
                End If
            End If
        End If

        '# Print_PieChart ----------------------------------------------------------------------------------------------
        '# Generation: 6.0.0
        '# Added:      2015-03-18
        '# Modified:   ----------
        '#--------------------------------------------------------------------------------------------------------------

    End Sub

    ''' <summary>
    ''' Draws one bar per entry, scaled to the largest amount, with its base on a line at 90 percent
    ''' of the frame height. The same existence and equal-bounds checks as the pie chart guard the
    ''' drawing.
    ''' </summary>
    Private Sub Print_ColumnChart(ByRef Graphic As Graphics, ByVal SumExpName() As String, ByVal SumExpAmount() As Single, ByVal SumExpShow() As Boolean, ByVal Shadow As Boolean)

        '###########################################################################################################################
        '# Erzeugen eines Balkendiagramms
        '#--------------------------------------------------------------------------------------------------------------------------
        '# Generation: 6.0.0
        '# Added:      2015-03-18
        '# Modified:   ----------
        '###########################################################################################################################

        'Deklaration Variablen und Konstanten
        Dim Pen As Pen = New Pen(Color.Black)
        Dim BrushFullColumn As SolidBrush = New SolidBrush(GraphicOptions.DistributionColors(0))
        Dim BrushGray As SolidBrush = New SolidBrush(Color.Gray)
        Dim fMaxTotal As Single = 0
        Dim fBarWidth As Single
        Dim iIndex As Integer
        Dim iColorStep As Integer
        Dim fVal_x As Single
        Dim fVal_y As Single
        Dim fSizeMod As Single = 0

        'Legende erzeugen
        Print_Legend(Graphic, SumExpName, SumExpAmount, SumExpShow, GraphicOptions.DistributionColors, GraphicOptions.AusgWerteAnzeigen)

        'Umrahmung des Diagrammbereichs
        Graphic.DrawRectangle(Pen, PrintFrame_Chart)

        'Prüft ob Werte vorhanden und ob die Anzahl der Legendenwerte identisch ist
        If Not IsNothing(SumExpName) And Not IsNothing(SumExpAmount) Then
            If UBound(SumExpName) = UBound(SumExpAmount) Then

                'Maximalen Wert bestimmen und Balkenstärke definieren
                For iIndex = 0 To UBound(SumExpName)
                    fMaxTotal = Math.Max(fMaxTotal, SumExpAmount(iIndex))
                Next
                ' Bars and gaps share 90 percent of the frame width, with each bar followed by a
                ' half-width gap and a half-width lead-in. For a 1000-wide frame and 3 entries,
                ' the bar width is 900 / (4.5 + 0.5) = 180, so bars start 140, 410 and 680 units
                ' from the left edge, and the last one ends at 860.
                fBarWidth = CSng((PrintFrame_Chart.Width * 0.9) / ((1.5 * (UBound(SumExpName) + 1)) + 0.5))
                ' The shadow offset is 20 percent of the bar width.
                fSizeMod = CSng(fBarWidth * 0.2)
                Pen.Width = 0.1

                'Balken zeichnen
                For iIndex = 0 To UBound(SumExpName)
                    If iColorStep > UBound(GraphicOptions.DistributionColors) Then iColorStep = 0
                    BrushFullColumn.Color = GraphicOptions.DistributionColors(iColorStep)
                    fVal_x = PrintFrame_Chart.Left + (PrintFrame_Chart.Width * 0.05) + (0.5 * fBarWidth) + (iIndex * 1.5 * fBarWidth)
                    ' The bar top lies below the baseline's position minus up to 80 percent of the
                    ' frame height, so the largest amount reaches 10 percent below the frame top.
                    fVal_y = PrintFrame_Chart.Top + (PrintFrame_Chart.Height * 0.9) - (SumExpAmount(iIndex) / fMaxTotal * PrintFrame_Chart.Height * 0.8)
                    ' Bars are skipped when the amount is -1 or less, or when no positive maximum
                    ' exists, but the colour still advances, so colours stay aligned with the
                    ' legend.
                    If SumExpAmount(iIndex) > -1 And fMaxTotal > 0 Then
                        If Shadow = True Then
                            ' The shadow is shifted by fSizeMod and shortened by the same amount,
                            ' so its lower edge stays on the baseline.
                            Graphic.FillRectangle(BrushGray, fVal_x + fSizeMod, fVal_y + fSizeMod, fBarWidth, CSng((SumExpAmount(iIndex) / fMaxTotal * PrintFrame_Chart.Height * 0.8) - fSizeMod))
                        End If
                        Graphic.FillRectangle(BrushFullColumn, fVal_x, fVal_y, fBarWidth, CSng(SumExpAmount(iIndex) / fMaxTotal * PrintFrame_Chart.Height * 0.8))
                        Graphic.DrawRectangle(Pen, fVal_x, fVal_y, fBarWidth, CSng(SumExpAmount(iIndex) / fMaxTotal * PrintFrame_Chart.Height * 0.8))
                    End If
                    iColorStep = iColorStep + 1
                Next

                'Grundlinie zeichnen
                Graphic.DrawLine(Pen, CSng(PrintFrame_Chart.Left + (PrintFrame_Chart.Width * 0.05)), CSng(PrintFrame_Chart.Top + (PrintFrame_Chart.Height * 0.9)), CSng(PrintFrame_Chart.Left + (PrintFrame_Chart.Width * 0.95)), CSng(PrintFrame_Chart.Top + (PrintFrame_Chart.Height * 0.9)))

            End If
        End If

        '# Print_ColumnChart -------------------------------------------------------------------------------------------
        '# Generation: 6.0.0
        '# Added:      2015-03-18
        '# Modified:   ----------
        '#--------------------------------------------------------------------------------------------------------------

    End Sub

    ''' <summary>
    ''' Prints the centred heading, then lists the entries in up to two columns inside
    ''' PrintFrame_Legend. Each entry has a colour swatch, a name and a right-aligned amount, and
    ''' entries are spaced two text rows apart.
    ''' </summary>
    Private Sub Print_Legend(ByRef Graphic As Graphics, ByVal SumExpName() As String, ByVal SumExpAmount() As Single, ByVal SumExpShow() As Boolean, ByVal Colors() As Color, ByVal ShowValues As Boolean)

        '###########################################################################################################################
        '# Erstellen der Legende
        '#--------------------------------------------------------------------------------------------------------------------------
        '# Generation: 6.0.0
        '# Added:      2015-03-17
        '# Modified:   ----------
        '###########################################################################################################################

        'Deklaration Variablen und Konstanten
        Dim Text As String = ""
        Dim iItem As Integer
        Dim iIndex As Integer
        Dim Pen As Pen = New Pen(Color.Black)
        Dim BrushColor As SolidBrush = New SolidBrush(Colors(0))
        Dim fRowHeight As Single = Graphic.MeasureString("X", PrintFontNormal).Height
        Dim Value As String = ""
        Dim fVal_x As Single
        Dim fVal_y As Single

        'Überschrift zeichnen
        Text = Me.Text & " (" & FormEvaluation.StartDate & " - " & FormEvaluation.EndDate & ")"
        Graphic.FillRectangle(Brushes.LightGray, PrintFrame_Head)
        Graphic.DrawRectangle(Pen, PrintFrame_Head)
        ' The combined caption and period text is centred horizontally using its measured width,
        ' and vertically using the height of the caption alone.
        Graphic.DrawString(Text, PrintFontNormal_Bold, Brushes.Black, CSng(PrintBorderLeft + (PrintFrame_Head.Width / 2) - (Graphic.MeasureString(Me.Text & " (" & FormEvaluation.StartDate & " - " & FormEvaluation.EndDate & ")", PrintFontNormal_Bold).Width / 2)), PrintFrame_Head.Top + (PrintFrame_Head.Height / 2) - (Graphic.MeasureString(Me.Text, PrintFontNormal_Bold).Height / 2))

        'Legende erzeugen
        If Not IsNothing(SumExpName) And Not IsNothing(SumExpAmount) Then
            If UBound(SumExpName) = UBound(SumExpAmount) Then

                'Initialwerte festlegen
                fVal_x = PrintFrame_Legend.Left
                fVal_y = PrintFrame_Legend.Top
                iIndex = 0

                'Einträge aufzählen
                For iItem = 0 To UBound(SumExpName)
                    ' Legend colours wrap at the end of the palette passed in.
                    If iIndex > UBound(Colors) Then iIndex = 0
                    BrushColor.Color = Colors(iIndex)

                    'Kopfzeile löschen und neues Spaltenlayout, wenn Position unten angekommen ist
                    If fVal_y > (PrintFrame_Legend.Bottom - (fRowHeight * 2)) And fVal_x = PrintFrame_Legend.Left Then
                        ' Once the left column has no room for another entry, output moves to the
                        ' top of the right half of the legend area.
                        fVal_x = CSng(PrintFrame_Legend.Left + (PrintFrame_Legend.Width / 2))
                        fVal_y = PrintFrame_Legend.Top
                    End If

                    'Abbruchkriterien, wenn kein Platz mehr frei ist
                    If fVal_x = PrintFrame_Legend.Left + (PrintFrame_Legend.Width / 2) And fVal_y > (PrintFrame_Legend.Bottom - (fRowHeight * 2)) Then
                        ' When the right column is also full, a localized "and more" marker
                        ' replaces the remaining entries, and the whole sub returns.
                        Graphic.DrawString("...", PrintFontNormal, Brushes.Black, fVal_x, fVal_y)
                        Select Case MainOptions.Language
                            Case "Deutsch"
                                Graphic.DrawString("und weitere", PrintFontNormal, Brushes.Black, fVal_x + (PrintFrame_Legend.Width * 0.12), fVal_y)
                            Case "English"
                                Graphic.DrawString("and more", PrintFontNormal, Brushes.Black, fVal_x + (PrintFrame_Legend.Width * 0.12), fVal_y)
                            Case "Espanol"
                                Graphic.DrawString("y más", PrintFontNormal, Brushes.Black, fVal_x + (PrintFrame_Legend.Width * 0.12), fVal_y)
                            Case Else
                                Graphic.DrawString("und weitere", PrintFontNormal, Brushes.Black, fVal_x + (PrintFrame_Legend.Width * 0.12), fVal_y)
                        End Select
                        Exit Sub
                    End If

                    'Farbfeld, Beschreibungstext und dazugehörigen Wertetext erzeugen
                    Graphic.FillRectangle(BrushColor, fVal_x, fVal_y, CSng(PrintFrame_Legend.Width * 0.1), fRowHeight)
                    Graphic.DrawRectangle(Pen, fVal_x, fVal_y, CSng(PrintFrame_Legend.Width * 0.1), fRowHeight)
                    ' The swatch takes the first 10 percent of the column width, and the name
                    ' starts at 12 percent.
                    Graphic.DrawString(SumExpName(iItem), PrintFontNormal, Brushes.Black, fVal_x + (PrintFrame_Legend.Width * 0.12), fVal_y)
                    ' The amount is formatted to two decimals and followed by the default currency
                    ' name.
                    Value = Format(SumExpAmount(iItem), "0.00") & " " & MainOptions.DefCurr.Name
                    ' The value's right edge sits at 46 percent of the legend width from the
                    ' column start. A white box of the text's measured width is filled first, so a
                    ' long name running underneath does not show through the number.
                    Graphic.FillRectangle(Brushes.White, CSng(fVal_x + (PrintFrame_Legend.Width * 0.46) - Graphic.MeasureString(Value, PrintFontNormal).Width), fVal_y, Graphic.MeasureString(Value, PrintFontNormal).Width, fRowHeight)
                    Graphic.DrawString(Value, PrintFontNormal, Brushes.Black, CSng(fVal_x + (PrintFrame_Legend.Width * 0.46) - Graphic.MeasureString(Value, PrintFontNormal).Width), fVal_y)

                    'Position anpassen für den nächsten Eintrag
                    fVal_y = fVal_y + (fRowHeight * 2)
                    ' Each entry moves down by two row heights, and the colour index advances in
                    ' step with the entry.
                    iIndex = iIndex + 1
                Next

            End If
        End If

        '# Print_Legend -----------------------------------------------------------------------------------------------
        '# Generation: 6.0.0
        '# Added:      2015-03-18
        '# Modified:   ----------
        '#--------------------------------------------------------------------------------------------------------------

    End Sub

    ''' <summary>
    ''' Redraws the chart on every paint, because output drawn through CreateGraphics is lost when
    ''' the window is repainted.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)

        'Zeichen - Event aktualisieren
        Draw_Chart()

    End Sub

#End Region 'Teils OK

End Class
