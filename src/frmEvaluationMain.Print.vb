' Lays out and draws the single printed page of the evaluation form. The PrintPage handler reads
' paper size and margins, swaps width and height for landscape, measures line spacing from the
' fonts, and fills the shared frame rectangles (head, overview, chart, legend) according to the
' evaluation being shown. It then hands the page's Graphics to the drawing routine picked by the
' form's radio buttons and option flags. Print_OverviewTable and Print_Legend draw into those same
' shared frames, fonts and spacings, so they lay out correctly only after the handler has set them
' for the current page. Every print job produced here is exactly one page.
Imports System.Drawing.Printing

Partial Public Class frmEvaluationMain
    Inherits System.Windows.Forms.Form


    Private Sub prdEvalMain_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles prdEvalMain.PrintPage
        ' buffer serves only as the temporary for the landscape swap below.
        Dim buffer As Single = 0
        ' PaperSize and Margins are given in hundredths of an inch, so every frame computed below
        ' uses that unit; they are re-read on each page, so a changed page setup takes effect on
        ' the next print.
        PrintWidth = prdEvalMain.DefaultPageSettings.PaperSize.Width   'Breite
        PrintHeight = prdEvalMain.DefaultPageSettings.PaperSize.Height  'Hoehe
        PrintBorderLeft = prdEvalMain.DefaultPageSettings.Margins.Left   'Rand links
        PrintBorderRight = prdEvalMain.DefaultPageSettings.Margins.Right   'Rand auf der rechten Seite
        PrintBorderTop = prdEvalMain.DefaultPageSettings.Margins.Top     'Rand oben
        PrintBorderBottom = prdEvalMain.DefaultPageSettings.Margins.Bottom  'Rand unten
        'wenn ganzseitiges Querformat gedruckt werden soll, muss auf dem Drucker nur die höhe geändert werden, d.h. der höhenwert muss nach der Späteren Errechnung der Ränder dem höhenwert zugewiesen werden
        If prdEvalMain.DefaultPageSettings.Landscape = True Then
            ' Example: a portrait size of 827 x 1169 becomes PrintWidth 1169 and PrintHeight 827,
            ' so the frames below stretch across the long edge.
            buffer = PrintWidth
            PrintWidth = PrintHeight
            PrintHeight = buffer
        End If

        'Abstand zwischen zwei Zeilen Text
        PrintLineSpacingNormal_Bold = DefaultPrintLineSpacingFactor * e.Graphics.MeasureString("X", PrintFontNormal_Bold).Height
        PrintLineSpacingNormal = DefaultPrintLineSpacingFactor * e.Graphics.MeasureString("X", PrintFontNormal).Height

        ' The header bar spans the printable width between the margins and is 1.5 bold text lines
        ' tall; with width 827 and margins of 100 each it is 627 wide.
        PrintFrame_Head.X = PrintBorderLeft
        PrintFrame_Head.Y = PrintBorderTop
        PrintFrame_Head.Width = PrintWidth - PrintBorderLeft - PrintBorderRight
        PrintFrame_Head.Height = e.Graphics.MeasureString("X", PrintFontNormal_Bold).Height * 1.5

        ' EvalName picks the page layout; for any other value no frame is recalculated, no drawing
        ' routine runs and the page is ended empty.
        If EvalName = "Overview" Then
            ' Overview layout stacks header, a gap of 2% of page height, a table seven bold lines
            ' tall, another gap, and a chart 30% of page height; at height 1169 each gap is about
            ' 23.4 and the chart about 350.7.
            PrintFrame_Overview.X = PrintBorderLeft
            PrintFrame_Overview.Y = PrintFrame_Head.Bottom + PrintHeight * 0.02
            PrintFrame_Overview.Width = PrintFrame_Head.Width
            PrintFrame_Overview.Height = PrintLineSpacingNormal_Bold * 7

            PrintFrame_Chart.X = PrintBorderLeft
            PrintFrame_Chart.Y = PrintFrame_Overview.Bottom + PrintHeight * 0.02
            PrintFrame_Chart.Width = PrintFrame_Head.Width
            PrintFrame_Chart.Height = PrintHeight * 0.3

            ' The monthly option selects the long overview drawing and any other choice the short
            ' one; both receive the three category totals and the shadow flag.
            If rdbOverviewMonthly.Checked = True Then
                Print_OverviewLong(e.Graphics, EvalSumInc, EvalSumExpFix, EvalSumExpVar, GraphicOptions.UebersSchatten)
            Else
                Print_OverviewShort(e.Graphics, EvalSumInc, EvalSumExpFix, EvalSumExpVar, GraphicOptions.UebersSchatten)
            End If
        ElseIf EvalName = "Expenses" Then
            ' Here the chart sits directly under the header and the legend takes everything left
            ' between the chart and the bottom margin, so its height shrinks as the header or
            ' chart grows.
            PrintFrame_Chart.X = PrintBorderLeft
            PrintFrame_Chart.Y = PrintFrame_Head.Bottom + PrintHeight * 0.02
            PrintFrame_Chart.Width = PrintFrame_Head.Width
            PrintFrame_Chart.Height = PrintHeight * 0.3

            PrintFrame_Legend.X = PrintBorderLeft
            PrintFrame_Legend.Y = PrintFrame_Chart.Bottom + PrintHeight * 0.02
            PrintFrame_Legend.Width = PrintFrame_Head.Width
            PrintFrame_Legend.Height = PrintHeight - PrintFrame_Legend.Y - PrintBorderBottom

            ' The checked radio button chooses which name, amount and show arrays are drawn:
            ' income first, then fixed expenses, with variable expenses as the fall-through when
            ' neither is checked.
            If rdbIncome.Checked = True Then
                ' When the type flag is True a pie chart is drawn, otherwise a column chart, with
                ' the same arrays either way.
                If GraphicOptions.AusgDiagrammTyp = True Then
                    Print_PieChart(e.Graphics, Sum_NameInc, Sum_AmountInc, Sum_ShowInc, GraphicOptions.AusgSchatten)
                Else
                    Print_ColumnChart(e.Graphics, Sum_NameInc, Sum_AmountInc, Sum_ShowInc, GraphicOptions.AusgSchatten)
                End If
            ElseIf rdbExpFix.Checked = True Then
                If GraphicOptions.AusgDiagrammTyp = True Then
                    Print_PieChart(e.Graphics, Sum_NameExpFix, Sum_AmountExpFix, Sum_ShowExpFix, GraphicOptions.AusgSchatten)
                Else
                    Print_ColumnChart(e.Graphics, Sum_NameExpFix, Sum_AmountExpFix, Sum_ShowExpFix, GraphicOptions.AusgSchatten)
                End If
            Else
                If GraphicOptions.AusgDiagrammTyp = True Then
                    Print_PieChart(e.Graphics, Sum_NameExpVar, Sum_AmountExpVar, Sum_ShowExpVar, GraphicOptions.AusgSchatten)
                Else
                    Print_ColumnChart(e.Graphics, Sum_NameExpVar, Sum_AmountExpVar, Sum_ShowExpVar, GraphicOptions.AusgSchatten)
                End If
            End If
        ElseIf EvalName = "Development" Then
            ' Same chart and legend frames as the expenses case; only the drawing routine differs,
            ' and it also receives the development table of the chosen category.
            PrintFrame_Chart.X = PrintBorderLeft
            PrintFrame_Chart.Y = PrintFrame_Head.Bottom + PrintHeight * 0.02
            PrintFrame_Chart.Width = PrintFrame_Head.Width
            PrintFrame_Chart.Height = PrintHeight * 0.3

            PrintFrame_Legend.X = PrintBorderLeft
            PrintFrame_Legend.Y = PrintFrame_Chart.Bottom + PrintHeight * 0.02
            PrintFrame_Legend.Width = PrintFrame_Head.Width
            PrintFrame_Legend.Height = PrintHeight - PrintFrame_Legend.Y - PrintBorderBottom

            If rdbIncome.Checked = True Then
                Print_DevelopmentChart(e.Graphics, TableDevelopmentInc, Sum_NameInc, Sum_AmountInc, Sum_ShowInc)
            ElseIf rdbExpFix.Checked = True Then
                Print_DevelopmentChart(e.Graphics, TableDevelopmentExpFix, Sum_NameExpFix, Sum_AmountExpFix, Sum_ShowExpFix)
            Else
                Print_DevelopmentChart(e.Graphics, TableDevelopmentExpVar, Sum_NameExpVar, Sum_AmountExpVar, Sum_ShowExpVar)
            End If
        End If

        ' Everything is laid out for a single page, so the job ends after this one page.
        e.HasMorePages = False
    End Sub

    '##########################################   Print_OverviewTable - Print_OverviewTable   ##########################################

    Private Sub Print_OverviewTable(ByRef Graphic As Graphics, ByVal GraphSumInc As Single, ByVal GraphSumExpFix As Single, ByVal GraphSumExpVar As Single)
        ' Indices 0 to 5 hold the row labels and index 6 holds the text printed in place of any
        ' amount that is not available.
        Dim RowName(6) As String
        Dim PenRahmen As New Drawing.Pen(Color.Black)
        Dim PosX As Single
        Dim PosY As Single

        ' An unrecognised language falls back to the German labels, the same as "Deutsch".
        Select Case MainOptions.Language
            Case "Deutsch"
                RowName(0) = "Einnahmen"
                RowName(1) = "Summe Ausgaben"
                RowName(2) = "fixe Ausg."
                RowName(3) = "variable Ausg."
                RowName(4) = "Fehlbetrag"
                RowName(5) = "Überschuss"
                RowName(6) = "Fehler"
            Case "English"
                RowName(0) = "Income"
                RowName(1) = "Total Expenses"
                RowName(2) = "fix Exp."
                RowName(3) = "variable Exp."
                RowName(4) = "Loss"
                RowName(5) = "Profit"
                RowName(6) = "Error"
            Case "Espanol"
                RowName(0) = "Ingresos"
                RowName(1) = "Total gastos"
                RowName(2) = "Gast. fijos"
                RowName(3) = "Gast. var."
                RowName(4) = "Pérdidas"
                RowName(5) = "Ganancias"
                RowName(6) = "Error"
            Case Else
                RowName(0) = "Einnahmen"
                RowName(1) = "Summe Ausgaben"
                RowName(2) = "fixe Ausg."
                RowName(3) = "variable Ausg."
                RowName(4) = "Fehlbetrag"
                RowName(5) = "Überschuss"
                RowName(6) = "Fehler"
        End Select
        ' Only the frame border is drawn; rows start half a bold line spacing below its top, with
        ' labels 2% of the page width in from the left.
        Graphic.DrawRectangle(PenRahmen, PrintFrame_Overview)

        PosX = PrintFrame_Overview.Left + PrintWidth * 0.02
        PosY = PrintFrame_Overview.Top + PrintLineSpacingNormal_Bold * 0.5
        Graphic.DrawString(RowName(0), PrintFontNormal_Bold, Brushes.Black, PosX, PosY)

        ' Amounts greater than -1 are printed; -1 or less counts as unavailable and shows the
        ' error text. Each amount is right-aligned to end at 80% of the frame width, e.g. frame
        ' left 100, width 627 and text 40 wide give PosX = 100 + 501.6 - 40 = 561.6.
        If GraphSumInc > -1 Then
            PosX = (PrintFrame_Overview.Left + 0.8 * PrintFrame_Overview.Width) - Graphic.MeasureString(Format(GraphSumInc, "0.00"), PrintFontNormal_Bold).Width
            Graphic.DrawString(Format(GraphSumInc, "0.00"), PrintFontNormal_Bold, Brushes.Black, PosX, PosY)
        Else
            PosX = (PrintFrame_Overview.Left + 0.8 * PrintFrame_Overview.Width) - Graphic.MeasureString(RowName(6), PrintFontNormal_Bold).Width
            Graphic.DrawString(RowName(6), PrintFontNormal_Bold, Brushes.Black, PosX, PosY)
        End If

        ' The currency name starts at 85% of the frame width, leaving a fixed gap after the
        ' right-aligned amounts.
        PosX = PrintFrame_Overview.Left + 0.85 * PrintFrame_Overview.Width
        Graphic.DrawString(MainOptions.DefCurr.Name, PrintFontNormal_Bold, Brushes.Black, PosX, PosY)

        PosX = PrintFrame_Overview.Left + PrintWidth * 0.02
        PosY += PrintLineSpacingNormal_Bold
        Graphic.DrawString(RowName(1), PrintFontNormal_Bold, Brushes.Black, PosX, PosY)

        ' The total is shown only when both expense totals are available; if either one is missing
        ' the whole row shows the error text.
        If GraphSumExpFix > -1 And GraphSumExpVar > -1 Then
            PosX = (PrintFrame_Overview.Left + 0.8 * PrintFrame_Overview.Width) - Graphic.MeasureString(Format(GraphSumExpFix + GraphSumExpVar, "0.00"), PrintFontNormal_Bold).Width
            Graphic.DrawString(Format(GraphSumExpFix + GraphSumExpVar, "0.00"), PrintFontNormal_Bold, Brushes.Black, PosX, PosY)
        Else
            PosX = (PrintFrame_Overview.Left + 0.8 * PrintFrame_Overview.Width) - Graphic.MeasureString(RowName(6), PrintFontNormal_Bold).Width
            Graphic.DrawString(RowName(6), PrintFontNormal_Bold, Brushes.Black, PosX, PosY)
        End If

        PosX = PrintFrame_Overview.Left + 0.85 * PrintFrame_Overview.Width
        Graphic.DrawString(MainOptions.DefCurr.Name, PrintFontNormal_Bold, Brushes.Black, PosX, PosY)

        ' The fixed and variable rows are indented to 4% of the page width and use the regular
        ' font, but still advance by the bold spacing so all rows keep the same pitch.
        PosX = PrintFrame_Overview.Left + PrintWidth * 0.04
        PosY += PrintLineSpacingNormal_Bold
        Graphic.DrawString(RowName(2), PrintFontNormal, Brushes.Black, PosX, PosY)

        If GraphSumExpFix > -1 Then
            PosX = (PrintFrame_Overview.Left + 0.8 * PrintFrame_Overview.Width) - Graphic.MeasureString(Format(GraphSumExpFix, "0.00"), PrintFontNormal).Width
            Graphic.DrawString(Format(GraphSumExpFix, "0.00"), PrintFontNormal, Brushes.Black, PosX, PosY)
        Else
            PosX = (PrintFrame_Overview.Left + 0.8 * PrintFrame_Overview.Width) - Graphic.MeasureString(RowName(6), PrintFontNormal).Width
            Graphic.DrawString(RowName(6), PrintFontNormal, Brushes.Black, PosX, PosY)
        End If

        PosX = PrintFrame_Overview.Left + 0.85 * PrintFrame_Overview.Width
        Graphic.DrawString(MainOptions.DefCurr.Name, PrintFontNormal, Brushes.Black, PosX, PosY)

        PosX = PrintFrame_Overview.Left + PrintWidth * 0.04
        PosY += PrintLineSpacingNormal_Bold
        Graphic.DrawString(RowName(3), PrintFontNormal, Brushes.Black, PosX, PosY)

        If GraphSumExpVar > -1 Then
            PosX = (PrintFrame_Overview.Left + 0.8 * PrintFrame_Overview.Width) - Graphic.MeasureString(Format(GraphSumExpVar, "0.00"), PrintFontNormal).Width
            Graphic.DrawString(Format(GraphSumExpVar, "0.00"), PrintFontNormal, Brushes.Black, PosX, PosY)
        Else
            PosX = (PrintFrame_Overview.Left + 0.8 * PrintFrame_Overview.Width) - Graphic.MeasureString(RowName(6), PrintFontNormal).Width
            Graphic.DrawString(RowName(6), PrintFontNormal, Brushes.Black, PosX, PosY)
        End If

        PosX = PrintFrame_Overview.Left + 0.85 * PrintFrame_Overview.Width
        Graphic.DrawString(MainOptions.DefCurr.Name, PrintFontNormal, Brushes.Black, PosX, PosY)

        ' After four rows the separator sits at 4.5 bold spacings and the balance row at 5.5,
        ' which fits inside the frame's height of seven spacings.
        PosX = PrintFrame_Overview.Left + PrintWidth * 0.02
        PosY += PrintLineSpacingNormal_Bold
        Graphic.DrawLine(PenRahmen, PosX, PosY, CSng(PrintFrame_Overview.Right - PrintWidth * 0.02), PosY)
        PosX = PrintFrame_Overview.Left + PrintWidth * 0.02
        PosY += PrintLineSpacingNormal_Bold
        ' The balance needs all three totals, and income minus both expense totals chooses the
        ' label. Example: income 1000, fixed 600, variable 500 gives -100, printed in red under
        ' the loss label; zero or more counts as profit.
        If GraphSumInc > -1 And GraphSumExpFix > -1 And GraphSumExpVar > -1 Then
            If GraphSumInc - (GraphSumExpFix + GraphSumExpVar) >= 0 Then
                'Überschuss
                Graphic.DrawString(RowName(5), PrintFontNormal, Brushes.Black, PosX, PosY)
                PosX = (PrintFrame_Overview.Left + 0.8 * PrintFrame_Overview.Width) - Graphic.MeasureString(Format(GraphSumInc - (GraphSumExpFix + GraphSumExpVar), "0.00"), PrintFontNormal_Bold).Width
                Graphic.DrawString(Format(GraphSumInc - (GraphSumExpFix + GraphSumExpVar), "0.00"), PrintFontNormal_Bold, Brushes.Black, PosX, PosY)
            Else
                'Fehlbetrag
                Graphic.DrawString(RowName(4), PrintFontNormal, Brushes.Black, PosX, PosY)
                PosX = (PrintFrame_Overview.Left + 0.8 * PrintFrame_Overview.Width) - Graphic.MeasureString(Format(GraphSumInc - (GraphSumExpFix + GraphSumExpVar), "0.00"), PrintFontNormal_Bold).Width
                Graphic.DrawString(Format(GraphSumInc - (GraphSumExpFix + GraphSumExpVar), "0.00"), PrintFontNormal_Bold, Brushes.Red, PosX, PosY)
            End If
        Else
            ' When any total is unavailable no row label is printed, only the error text at the
            ' amount position.
            PosX = (PrintFrame_Overview.Left + 0.8 * PrintFrame_Overview.Width) - Graphic.MeasureString(RowName(6), PrintFontNormal).Width
            Graphic.DrawString(RowName(6), PrintFontNormal, Brushes.Black, PosX, PosY)
        End If

        PosX = PrintFrame_Overview.Left + 0.85 * PrintFrame_Overview.Width
        Graphic.DrawString(MainOptions.DefCurr.Name, PrintFontNormal_Bold, Brushes.Black, PosX, PosY)
        ' A new pen is created on every call, so it is disposed here at the end.
        PenRahmen.Dispose()
    End Sub

    '##########################################   PrintLegend - PrintLegend   ##########################################

    Private Sub Print_Legend(ByRef Graphic As Graphics, ByVal SumExpName() As String, ByVal SumExpAmount() As Single, ByVal SumExpShow() As Boolean, ByVal Colors() As Drawing.Color, ByVal ShowValues As Boolean)
        Dim HeadName As String = ""
        Dim I As Integer
        Dim J As Integer
        Dim PenRahmen As New Drawing.Pen(Color.Black)
        ' The brush starts with the first colour and is recoloured per item, so one brush serves
        ' the whole legend; Colors must contain at least one entry.
        Dim ColorBrush As New SolidBrush(Colors(0))
        ' One regular text line height sets the swatch height, and entries are spaced two of these
        ' apart.
        Dim LineSpacingX1 As Single = Graphic.MeasureString("X", PrintFontNormal).Height
        Dim PosXLegendValue As String = ""
        Dim PosX As Single
        Dim PosY As Single

        ' The title is the form caption, the category of the checked radio button and the
        ' StartDate to EndDate range; an unknown language uses the German wording.
        Select Case MainOptions.Language
            Case "Deutsch"
                If rdbIncome.Checked = True Then
                    HeadName = Me.Text & " Einnahmen (" & StartDate & " - " & EndDate & ")"
                ElseIf rdbExpFix.Checked = True Then
                    HeadName = Me.Text & " fixe Ausgaben (" & StartDate & " - " & EndDate & ")"
                Else
                    HeadName = Me.Text & " variable Ausgaben (" & StartDate & " - " & EndDate & ")"
                End If
            Case "English"
                If rdbIncome.Checked = True Then
                    HeadName = Me.Text & " income (" & StartDate & " - " & EndDate & ")"
                ElseIf rdbExpFix.Checked = True Then
                    HeadName = Me.Text & " fix expenses (" & StartDate & " - " & EndDate & ")"
                Else
                    HeadName = Me.Text & " variable expenses (" & StartDate & " - " & EndDate & ")"
                End If
            Case "Espanol"
                If rdbIncome.Checked = True Then
                    HeadName = Me.Text & " ingresos (" & StartDate & " - " & EndDate & ")"
                ElseIf rdbExpFix.Checked = True Then
                    HeadName = Me.Text & " gastos fijos (" & StartDate & " - " & EndDate & ")"
                Else
                    HeadName = Me.Text & " gastos variables (" & StartDate & " - " & EndDate & ")"
                End If
            Case Else
                If rdbIncome.Checked = True Then
                    HeadName = Me.Text & " Einnahmen (" & StartDate & " - " & EndDate & ")"
                ElseIf rdbExpFix.Checked = True Then
                    HeadName = Me.Text & " fixe Ausgaben (" & StartDate & " - " & EndDate & ")"
                Else
                    HeadName = Me.Text & " variable Ausgaben (" & StartDate & " - " & EndDate & ")"
                End If
        End Select
        ' The header bar is filled grey, outlined, and the title is centred horizontally within
        ' the printable width.
        Graphic.FillRectangle(Brushes.LightGray, PrintFrame_Head)
        Graphic.DrawRectangle(PenRahmen, PrintFrame_Head)
        Graphic.DrawString(HeadName, PrintFontNormal_Bold, Brushes.Black, PrintBorderLeft + PrintFrame_Head.Width / 2 - Graphic.MeasureString(HeadName, PrintFontNormal_Bold).Width / 2, PrintFrame_Head.Top + PrintFrame_Head.Height / 2 - Graphic.MeasureString(Me.Text, PrintFontNormal_Bold).Height / 2)

        ' Without both name and amount arrays, or when their upper bounds differ, only the header
        ' is drawn and no legend entries appear.
        If Not IsNothing(SumExpName) And Not IsNothing(SumExpAmount) Then
            If UBound(SumExpName) = UBound(SumExpAmount) Then
                PosX = PrintFrame_Legend.Left
                PosY = PrintFrame_Legend.Top
                J = 0
                For I = 0 To UBound(SumExpName)
                    If J > UBound(Colors) Then J = 0
                    ColorBrush.Color = Colors(J)

                    ' In the development evaluation only items flagged in SumExpShow are listed,
                    ' elsewhere every item. VB's And evaluates both sides, so SumExpShow(I) is
                    ' read for every item and needs at least as many entries as SumExpName.
                    If (EvalName = "Development" And SumExpShow(I) = True) Or Not EvalName = "Development" Then
                        ' The legend has two columns: once the left column passes two line heights
                        ' above the bottom, output moves to the right half and restarts at the
                        ' top.
                        If PosY > PrintFrame_Legend.Bottom - LineSpacingX1 * 2 And PosX = PrintFrame_Legend.Left Then
                            PosX = PrintFrame_Legend.Left + PrintFrame_Legend.Width / 2
                            PosY = PrintFrame_Legend.Top
                        End If
                        ' When the right column is also full, "..." and the localised "and more"
                        ' text replace the entry and the loop stops, so the remaining items do not
                        ' appear in print.
                        If PosX = PrintFrame_Legend.Left + PrintFrame_Legend.Width / 2 And PosY > PrintFrame_Legend.Bottom - LineSpacingX1 * 2 Then
                            Graphic.DrawString("...", PrintFontNormal, Brushes.Black, PosX, PosY)
                            Select Case MainOptions.Language
                                Case "Deutsch"
                                    Graphic.DrawString("und weitere", PrintFontNormal, Brushes.Black, PosX + PrintFrame_Legend.Width * 0.12, PosY)
                                Case "English"
                                    Graphic.DrawString("and more", PrintFontNormal, Brushes.Black, PosX + PrintFrame_Legend.Width * 0.12, PosY)
                                Case "Espanol"
                                    Graphic.DrawString("y más", PrintFontNormal, Brushes.Black, PosX + PrintFrame_Legend.Width * 0.12, PosY)
                                Case Else
                                    Graphic.DrawString("und weitere", PrintFontNormal, Brushes.Black, PosX + PrintFrame_Legend.Width * 0.12, PosY)
                            End Select
                            Exit For
                        End If

                        ' Each entry is a swatch 10% of the legend width, the name from 12%, and
                        ' the value right-aligned to 46%, so it ends inside its half-width column.
                        ' Example: width 627 gives a 62.7 swatch, the name at 75.24 and the value
                        ' ending at 288.42.
                        Graphic.FillRectangle(ColorBrush, PosX, PosY, CSng(PrintFrame_Legend.Width * 0.1), LineSpacingX1)
                        Graphic.DrawRectangle(PenRahmen, PosX, PosY, CSng(PrintFrame_Legend.Width * 0.1), LineSpacingX1)
                        Graphic.DrawString(SumExpName(I), PrintFontNormal, Brushes.Black, PosX + PrintFrame_Legend.Width * 0.12, PosY)

                        PosXLegendValue = Format(SumExpAmount(I), "0.00") & " " & MainOptions.DefCurr.Name
                        ' The white box under the value blanks out any part of a long name that
                        ' runs into the value area, so the amount stays readable.
                        Graphic.FillRectangle(Brushes.White, CSng(PosX + PrintFrame_Legend.Width * 0.46 - Graphic.MeasureString(PosXLegendValue, PrintFontNormal).Width), PosY, Graphic.MeasureString(PosXLegendValue, PrintFontNormal).Width, LineSpacingX1)
                        Graphic.DrawString(PosXLegendValue, PrintFontNormal, Brushes.Black, PosX + PrintFrame_Legend.Width * 0.46 - Graphic.MeasureString(PosXLegendValue, PrintFontNormal).Width, PosY)
                        PosY += LineSpacingX1 * 2
                    End If
                    J += 1
                Next
            End If
        End If
        ' Pen and brush are created on every call and are disposed together here.
        PenRahmen.Dispose()
        ColorBrush.Dispose()
    End Sub

End Class
