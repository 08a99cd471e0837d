' Prints a short overview page onto the supplied Graphics. It draws a grey header with the form
' caption and the StartDate to EndDate period, then the table from Print_OverviewTable, then a
' four-bar chart of income, fixed expenses, variable expenses and the balance Inc - (Fix + Var).
' The header and table are drawn every time. The chart follows only when no sum is -1 and the sums
' are not all zero. All geometry is derived from the class fields PrintFrame_Head,
' PrintFrame_Chart, PrintBorderLeft and the print fonts, with colours and flags read from
' GraphicOptions and MainOptions. There are two chart layouts: bars stand on a fixed baseline when
' nothing is negative, or on a raised zero line with a loss bar hanging below it.
Imports System.Drawing.Printing
Partial Public Class frmEvaluationMain
    Inherits Form

#Region "Variablen-Deklaration"


#End Region


#Region "Drucken"
    ''' <summary>
    ''' Shadow adds a grey copy of each bar, offset right and down and drawn beneath it. Only the
    ''' drawing methods of Graphic are used, so passing it ByRef has no effect on the caller's
    ''' reference here.
    ''' </summary>
    Private Sub Print_OverviewShort(ByRef Graphic As Graphics, _
                               ByVal GraphSumInc As Single, _
                               ByVal GraphSumExpFix As Single, _
                               ByVal GraphSumExpVar As Single, _
                               ByVal Shadow As Boolean)

        ' GraphMax and GraphMin span the three sums and the balance, and together they fix the
        ' vertical scale of the chart.
        Dim GraphMax As Single = 0
        Dim GraphMin As Single = 0
        ' Horizontal sizes are fractions of the chart frame width, so the chart scales with
        ' PrintFrame_Chart.
        Dim GraphBarWidth As Single
        ' Distance by which each shadow is shifted right and down; it is 8% of the bar width.
        Dim GraphBarShadow As Single
        ' Margin from the frame edge to the centre of the first bar and, symmetrically, from the
        ' centre of the last bar to the right edge.
        Dim GraphSpace As Single

        ' Only indices 0 to 4 are filled. Index 3 (loss) is used only in the negative layout and
        ' index 4 (profit) only in the non-negative one.
        Dim TextArray(6) As String

        ' The same pen outlines the header, the chart frame, every bar and the axis, so its width
        ' change further down affects everything drawn after it.
        Dim DrawPen As New Pen(Drawing.Color.Black)
        Dim DrawBrushShadow As New SolidBrush(Drawing.Color.Gray)

        ' Despite its name, this holds the horizontal x coordinate of the current bar or text,
        ' advanced one bar slot at a time.
        Dim PrinterTextPosY As Single = 0

        ' One colour per bar position, taken from GraphicOptions; the fourth brush serves the loss
        ' bar and the profit bar alike.
        Dim DrawBrush_1 As New SolidBrush(GraphicOptions.UebersSaeulenFarbe_1)
        Dim DrawBrush_2 As New SolidBrush(GraphicOptions.UebersSaeulenFarbe_2)
        Dim DrawBrush_3 As New SolidBrush(GraphicOptions.UebersSaeulenFarbe_3)
        Dim DrawBrush_4 As New SolidBrush(GraphicOptions.UebersSaeulenFarbe_4)
        ' The Try block ensures that the Finally clause disposes the pen and brushes on normal
        ' completion, on the Exit Sub below and on an exception.
        Try


        ' The label set is chosen by exact string match on MainOptions.Language.
        Select Case MainOptions.Language
            ' German labels, identical to the fallback in Case Else.
            Case "Deutsch"
                TextArray(0) = "Einnahmen"
                TextArray(1) = "fixe Ausg."
                TextArray(2) = "variable Ausg."
                TextArray(3) = "Fehlbetrag"
                TextArray(4) = "Überschuss"
            Case "English"
                TextArray(0) = "Income"
                TextArray(1) = "fix Exp."
                TextArray(2) = "variable Exp."
                TextArray(3) = "Loss"
                TextArray(4) = "Profit"
            Case "Espanol"
                TextArray(0) = "Ingresos"
                TextArray(1) = "Gast. fijos"
                TextArray(2) = "Gast. var."
                TextArray(3) = "Pérdidas"
                TextArray(4) = "Ganancias "
            ' Any language value not matched above falls back to the German labels.
            Case Else
                TextArray(0) = "Einnahmen"
                TextArray(1) = "fixe Ausg."
                TextArray(2) = "variable Ausg."
                TextArray(3) = "Fehlbetrag"
                TextArray(4) = "Überschuss"
        End Select


        ' Überschrift
        Graphic.FillRectangle(Brushes.LightGray, PrintFrame_Head)
        ' The outline is drawn after the grey fill so that the border stays visible on top of it.
        Graphic.DrawRectangle(DrawPen, PrintFrame_Head)
        ' Horizontal centring uses x = PrintBorderLeft + head width / 2 - text width / 2; with a
        ' head width of 600 and a text width of 200, the text starts at PrintBorderLeft + 200. The
        ' vertical centre uses the height of Me.Text alone, which for one line in the same font
        ' matches the full caption.
        Graphic.DrawString(Me.Text & " (" & StartDate & " - " & EndDate & ")", PrintFontNormal_Bold, Brushes.Black, _
                           CSng(PrintBorderLeft + (PrintFrame_Head.Width / 2) - (Graphic.MeasureString(Me.Text & " (" & StartDate & " - " & EndDate & ")", PrintFontNormal_Bold).Width / 2)), _
                           CSng((PrintFrame_Head.Top + (PrintFrame_Head.Height / 2)) - (Graphic.MeasureString(Me.Text, PrintFontNormal_Bold).Height / 2)))

        ' Tabelle
        Print_OverviewTable(Graphic, GraphSumInc, GraphSumExpFix, GraphSumExpVar)

        ' The table has already been printed with the same three sums. If any sum equals -1, this
        ' empty branch is taken, so the page keeps only the header and table and no chart.
        If ((GraphSumInc = -1) Or (GraphSumExpFix = -1) Or (GraphSumExpVar = -1)) Then


        ElseIf ((GraphSumInc = 0) And (GraphSumExpFix = 0) And (GraphSumExpVar = 0)) Then
            ' With all three sums zero, GraphMax would also be zero and every bar height would
            ' divide 0 by 0, so the chart is skipped; Finally still disposes the drawing objects.
            Exit Sub
        Else
            ' The thin width applies only from the chart frame onward; the header outline above
            ' was drawn with the pen's default width.
            DrawPen.Width = 0.1

            ' Diagramm
            Graphic.DrawRectangle(DrawPen, PrintFrame_Chart)

            ' Balken
            GraphMax = Math.Max(GraphSumInc, GraphSumExpFix)
            ' The balance is included in the maximum. For Inc 1000, Fix 400 and Var 200, the
            ' balance is 400 and GraphMax is 1000.
            GraphMax = Math.Max(GraphMax, GraphSumExpVar)
            ' The balance expression here is written as Inc - (Fix + Var), while the bars further
            ' down use Inc - Var - Fix; both give the same value.
            GraphMax = Math.Max(GraphMax, (GraphSumInc - (GraphSumExpFix + GraphSumExpVar)))

            ' GraphMin turns negative as soon as any sum or the balance is negative. When the
            ' three sums are non-negative, it equals the balance whenever the balance is below
            ' zero.
            GraphMin = Math.Min(GraphSumInc, GraphSumExpFix)
            GraphMin = Math.Min(GraphMin, GraphSumExpVar)
            GraphMin = Math.Min(GraphMin, (GraphSumInc - (GraphSumExpFix + GraphSumExpVar)))

            ' Worked layout for a frame width W of 1000: GraphSpace is 170, the bar width is 120
            ' and the first bar starts at Left + 170 - 60 = Left + 110. The step of (1000 - 340) /
            ' 3 = 220 places the bars at 110, 330, 550 and 770, so the last bar ends at 890,
            ' leaving a 110 margin on each side.
            GraphSpace = PrintFrame_Chart.Width * 0.17
            GraphBarWidth = PrintFrame_Chart.Width * 0.12
            ' For a bar width of 120, the shadow offset is 9.6.
            GraphBarShadow = GraphBarWidth * 0.08

            ' Negative layout. The scale covers span = GraphMax + |GraphMin| over 80% of the frame
            ' height H. The zero line sits at y0 = Bottom - 0.1H - (|GraphMin| / span) * 0.8H.
            ' With Top 100, H 500, Inc 600, Fix 500 and Var 300, the balance is -200, span is 800,
            ' the baseline is at 550 and y0 = 550 - 100 = 450.
            If GraphMin < 0 Then

                ' The first bar slot, at Left + 0.11W as traced above.
                PrinterTextPosY = PrintFrame_Chart.Left + GraphSpace - (GraphBarWidth / 2)

                ' The shadow top is moved down by GraphBarShadow and its height reduced by the
                ' same amount, so its lower edge stays on the zero line. It is drawn before the
                ' bar so that the bar covers all but its right and top offset.
                If Shadow Then Graphic.FillRectangle(DrawBrushShadow, _
                                                     PrinterTextPosY + GraphBarShadow, _
                                                     CSng(PrintFrame_Chart.Bottom - (PrintFrame_Chart.Height * 0.1) - (((GraphSumInc + Math.Abs(GraphMin)) / (GraphMax + Math.Abs(GraphMin))) * PrintFrame_Chart.Height * 0.8) + GraphBarShadow), _
                                                     GraphBarWidth, _
                                                     CSng(((GraphSumInc / (GraphMax + Math.Abs(GraphMin))) * PrintFrame_Chart.Height * 0.8) - GraphBarShadow))
                ' Top = Bottom - 0.1H - ((v + |GraphMin|) / span) * 0.8H, which equals y0 minus
                ' the bar height (v / span) * 0.8H, so the bar rises from the zero line. In the
                ' example, income 600 gives height 300 and top 150.
                Graphic.FillRectangle(DrawBrush_1, _
                                      PrinterTextPosY, _
                                      CSng(PrintFrame_Chart.Bottom - (PrintFrame_Chart.Height * 0.1) - (((GraphSumInc + Math.Abs(GraphMin)) / (GraphMax + Math.Abs(GraphMin))) * PrintFrame_Chart.Height * 0.8)), _
                                      GraphBarWidth, _
                                      CSng((GraphSumInc / (GraphMax + Math.Abs(GraphMin))) * PrintFrame_Chart.Height * 0.8))
                ' The outline uses the same rectangle as the fill. The label drawn next sits 0.02H
                ' below the zero line, under the bar's foot.
                Graphic.DrawRectangle(DrawPen, _
                                      PrinterTextPosY, _
                                      CSng(PrintFrame_Chart.Bottom - (PrintFrame_Chart.Height * 0.1) - (((GraphSumInc + Math.Abs(GraphMin)) / (GraphMax + Math.Abs(GraphMin))) * PrintFrame_Chart.Height * 0.8)), _
                                      GraphBarWidth, _
                                      CSng((GraphSumInc / (GraphMax + Math.Abs(GraphMin))) * PrintFrame_Chart.Height * 0.8))

                ' Beschriftung
                Graphic.DrawString(TextArray(0), _
                                   PrintFontNormal_Bold, _
                                   Brushes.Black, _
                                   PrinterTextPosY, _
                                   CSng(0.02 * PrintFrame_Chart.Height + (PrintFrame_Chart.Bottom - (0.1 * PrintFrame_Chart.Height) - ((Math.Abs(GraphMin) / (Math.Abs(GraphMin) + GraphMax)) * 0.8 * PrintFrame_Chart.Height))))

                ' Moves to the next bar slot; the step is (W - 2 * GraphSpace) / 3, which is
                ' 0.22W.
                PrinterTextPosY = PrinterTextPosY + ((PrintFrame_Chart.Width - (2 * GraphSpace)) / 3)

                ' Bar 2
                If Shadow Then Graphic.FillRectangle(DrawBrushShadow, _
                                                     PrinterTextPosY + GraphBarShadow, _
                                                     CSng(PrintFrame_Chart.Bottom - (PrintFrame_Chart.Height * 0.1) - (((GraphSumExpFix + Math.Abs(GraphMin)) / (GraphMax + Math.Abs(GraphMin))) * PrintFrame_Chart.Height * 0.8) + GraphBarShadow), _
                                                     GraphBarWidth, _
                                                     CSng(((GraphSumExpFix / (GraphMax + Math.Abs(GraphMin))) * PrintFrame_Chart.Height * 0.8) - GraphBarShadow))
                ' Fixed expenses use the same zero-line formula; in the example, 500 gives height
                ' 250 and top 200.
                Graphic.FillRectangle(DrawBrush_2, _
                                      PrinterTextPosY, _
                                      CSng(PrintFrame_Chart.Bottom - (PrintFrame_Chart.Height * 0.1) - (((GraphSumExpFix + Math.Abs(GraphMin)) / (GraphMax + Math.Abs(GraphMin))) * PrintFrame_Chart.Height * 0.8)), _
                                      GraphBarWidth, _
                                      CSng((GraphSumExpFix / (GraphMax + Math.Abs(GraphMin))) * PrintFrame_Chart.Height * 0.8))
                ' Outline of the fixed-expense bar, drawn on top of its fill.
                Graphic.DrawRectangle(DrawPen, _
                                      PrinterTextPosY, _
                                      CSng(PrintFrame_Chart.Bottom - (PrintFrame_Chart.Height * 0.1) - (((GraphSumExpFix + Math.Abs(GraphMin)) / (GraphMax + Math.Abs(GraphMin))) * PrintFrame_Chart.Height * 0.8)), _
                                      GraphBarWidth, _
                                      CSng((GraphSumExpFix / (GraphMax + Math.Abs(GraphMin))) * PrintFrame_Chart.Height * 0.8))

                ' Beschriftung
                Graphic.DrawString(TextArray(1), _
                                   PrintFontNormal_Bold, _
                                   Brushes.Black, _
                                   PrinterTextPosY, _
                                   CSng(0.02 * PrintFrame_Chart.Height + (PrintFrame_Chart.Bottom - (0.1 * PrintFrame_Chart.Height) - ((Math.Abs(GraphMin) / (Math.Abs(GraphMin) + GraphMax)) * 0.8 * PrintFrame_Chart.Height))))

                ' Moves on to the third slot.
                PrinterTextPosY = PrinterTextPosY + ((PrintFrame_Chart.Width - (2 * GraphSpace)) / 3)

                ' Bar 3
                If Shadow Then Graphic.FillRectangle(DrawBrushShadow, _
                                                     PrinterTextPosY + GraphBarShadow, _
                                                     CSng(PrintFrame_Chart.Bottom - (PrintFrame_Chart.Height * 0.1) - (((GraphSumExpVar + Math.Abs(GraphMin)) / (GraphMax + Math.Abs(GraphMin))) * PrintFrame_Chart.Height * 0.8) + GraphBarShadow), _
                                                     GraphBarWidth, _
                                                     CSng(((GraphSumExpVar / (GraphMax + Math.Abs(GraphMin))) * PrintFrame_Chart.Height * 0.8) - GraphBarShadow))
                ' Variable expenses; in the example, 300 gives height 150 and top 300.
                Graphic.FillRectangle(DrawBrush_3, _
                                      PrinterTextPosY, _
                                      CSng(PrintFrame_Chart.Bottom - (PrintFrame_Chart.Height * 0.1) - (((GraphSumExpVar + Math.Abs(GraphMin)) / (GraphMax + Math.Abs(GraphMin))) * PrintFrame_Chart.Height * 0.8)), _
                                      GraphBarWidth, _
                                      CSng((GraphSumExpVar / (GraphMax + Math.Abs(GraphMin))) * PrintFrame_Chart.Height * 0.8))
                ' Outline of the variable-expense bar.
                Graphic.DrawRectangle(DrawPen, _
                                      PrinterTextPosY, _
                                      CSng(PrintFrame_Chart.Bottom - (PrintFrame_Chart.Height * 0.1) - (((GraphSumExpVar + Math.Abs(GraphMin)) / (GraphMax + Math.Abs(GraphMin))) * PrintFrame_Chart.Height * 0.8)), _
                                      GraphBarWidth, _
                                      CSng((GraphSumExpVar / (GraphMax + Math.Abs(GraphMin))) * PrintFrame_Chart.Height * 0.8))

                ' Beschriftung
                Graphic.DrawString(TextArray(2), _
                                   PrintFontNormal_Bold, _
                                   Brushes.Black, _
                                   PrinterTextPosY, _
                                   CSng(0.02 * PrintFrame_Chart.Height + (PrintFrame_Chart.Bottom - (0.1 * PrintFrame_Chart.Height) - ((Math.Abs(GraphMin) / (Math.Abs(GraphMin) + GraphMax)) * 0.8 * PrintFrame_Chart.Height))))

                ' Moves to the fourth slot. Its shadow starts exactly at the zero line and is
                ' taller by GraphBarShadow, so it shows below and to the right of the loss bar.
                PrinterTextPosY = PrinterTextPosY + ((PrintFrame_Chart.Width - (2 * GraphSpace)) / 3)

                ' Bar 4
                If Shadow Then Graphic.FillRectangle(DrawBrushShadow, _
                                                     PrinterTextPosY + GraphBarShadow, _
                                                     CSng(PrintFrame_Chart.Bottom - (PrintFrame_Chart.Height * 0.1) - ((Math.Abs(GraphMin) / (GraphMax + Math.Abs(GraphMin))) * PrintFrame_Chart.Height * 0.8)), _
                                                     GraphBarWidth, _
                                                     CSng(((Math.Abs(GraphMin) / (GraphMax + Math.Abs(GraphMin))) * PrintFrame_Chart.Height * 0.8) + GraphBarShadow))
                ' The loss bar hangs from the zero line down to the baseline, with height
                ' (|GraphMin| / span) * 0.8H; in the example it is 100, from 450 to 550. Its label
                ' therefore goes above the zero line, lifted by 0.02H plus one text line.
                Graphic.FillRectangle(DrawBrush_4, _
                                      PrinterTextPosY, _
                                      CSng(PrintFrame_Chart.Bottom - (PrintFrame_Chart.Height * 0.1) - ((Math.Abs(GraphMin) / (GraphMax + Math.Abs(GraphMin))) * PrintFrame_Chart.Height * 0.8)), _
                                      GraphBarWidth, _
                                      CSng((Math.Abs(GraphMin) / (GraphMax + Math.Abs(GraphMin))) * PrintFrame_Chart.Height * 0.8))
                ' Outline of the loss bar.
                Graphic.DrawRectangle(DrawPen, _
                                      PrinterTextPosY, _
                                      CSng(PrintFrame_Chart.Bottom - (PrintFrame_Chart.Height * 0.1) - ((Math.Abs(GraphMin) / (GraphMax + Math.Abs(GraphMin))) * PrintFrame_Chart.Height * 0.8)), _
                                      GraphBarWidth, _
                                      CSng((Math.Abs(GraphMin) / (GraphMax + Math.Abs(GraphMin))) * PrintFrame_Chart.Height * 0.8))

                ' Beschriftung
                Graphic.DrawString(TextArray(3), _
                                   PrintFontNormal_Bold, _
                                   Brushes.Black, _
                                   PrinterTextPosY, _
                                   CSng((PrintFrame_Chart.Bottom - (0.1 * PrintFrame_Chart.Height) - ((Math.Abs(GraphMin) / (Math.Abs(GraphMin) + GraphMax)) * 0.8 * PrintFrame_Chart.Height)) - (0.02 * PrintFrame_Chart.Height) - Graphic.MeasureString("X", PrintFontNormal_Bold).Height))

                ' Achse
                PrinterTextPosY = CSng(PrintFrame_Chart.Left + (PrintFrame_Chart.Width * 0.02))
                ' The zero line is drawn from 2% to 98% of the frame width at y0, separating the
                ' rising bars from the loss bar.
                Graphic.DrawLine(DrawPen, _
                                 PrinterTextPosY, _
                                 CSng(PrintFrame_Chart.Bottom - (0.1 * PrintFrame_Chart.Height) - ((Math.Abs(GraphMin) / (Math.Abs(GraphMin) + GraphMax)) * 0.8 * PrintFrame_Chart.Height)), _
                                 CSng(PrintFrame_Chart.Right - (0.02 * PrintFrame_Chart.Width)), _
                                 CSng(PrintFrame_Chart.Bottom - (0.1 * PrintFrame_Chart.Height) - ((Math.Abs(GraphMin) / (Math.Abs(GraphMin) + GraphMax)) * 0.8 * PrintFrame_Chart.Height)))


                ' Werte ausgeben
                If GraphicOptions.UebersWerteAnzeigen Then


                    ' Value texts restart at the first bar slot and follow the same 0.22W steps as
                    ' the bars.
                    PrinterTextPosY = PrintFrame_Chart.Left + GraphSpace - (GraphBarWidth / 2)

                    ' Each amount is formatted with two decimals followed by the name of
                    ' MainOptions.DefCurr. It is placed one text line plus 0.02H above the bar's
                    ' top edge, with the line height measured on "X".
                    Graphic.DrawString(String.Concat(Format((GraphSumInc), "0.00"), " ", MainOptions.DefCurr.Name), _
                                   PrintFontNormal, _
                                   Brushes.Black, _
                                   PrinterTextPosY, _
                                   CSng((PrintFrame_Chart.Bottom - (PrintFrame_Chart.Height * 0.1) - (((GraphSumInc + Math.Abs(GraphMin)) / (GraphMax + Math.Abs(GraphMin))) * PrintFrame_Chart.Height * 0.8)) - (PrintFrame_Chart.Height * 0.02) - Graphic.MeasureString("X", PrintFontNormal).Height))


                    ' Second slot, for the fixed-expense amount.
                    PrinterTextPosY = PrinterTextPosY + ((PrintFrame_Chart.Width - (2 * GraphSpace)) / 3)

                    ' Placed above the fixed-expense bar using the same top-edge formula.
                    Graphic.DrawString(String.Concat(Format((GraphSumExpFix), "0.00"), " ", MainOptions.DefCurr.Name), _
                                    PrintFontNormal, _
                                    Brushes.Black, _
                                    PrinterTextPosY, _
                                    CSng((PrintFrame_Chart.Bottom - (PrintFrame_Chart.Height * 0.1) - (((GraphSumExpFix + Math.Abs(GraphMin)) / (GraphMax + Math.Abs(GraphMin))) * PrintFrame_Chart.Height * 0.8)) - (PrintFrame_Chart.Height * 0.02) - Graphic.MeasureString("X", PrintFontNormal).Height))

                    ' Third slot, for the variable-expense amount.
                    PrinterTextPosY = PrinterTextPosY + ((PrintFrame_Chart.Width - (2 * GraphSpace)) / 3)

                    ' Placed above the variable-expense bar.
                    Graphic.DrawString(String.Concat(Format((GraphSumExpVar), "0.00"), " ", MainOptions.DefCurr.Name), _
                                    PrintFontNormal, _
                                    Brushes.Black, _
                                    PrinterTextPosY, _
                                    CSng((PrintFrame_Chart.Bottom - (PrintFrame_Chart.Height * 0.1) - (((GraphSumExpVar + Math.Abs(GraphMin)) / (GraphMax + Math.Abs(GraphMin))) * PrintFrame_Chart.Height * 0.8)) - (PrintFrame_Chart.Height * 0.02) - Graphic.MeasureString("X", PrintFontNormal).Height))

                    ' Fourth slot, for the balance.
                    PrinterTextPosY = PrinterTextPosY + ((PrintFrame_Chart.Width - (2 * GraphSpace)) / 3)

                    ' The negative balance is printed at Top + 0.92H, just under the baseline at
                    ' 0.9H, below the hanging loss bar rather than above it.
                    Graphic.DrawString(String.Concat(Format((GraphSumInc - (GraphSumExpFix + GraphSumExpVar)), "0.00"), " ", MainOptions.DefCurr.Name), _
                                    PrintFontNormal, _
                                    Brushes.Black, _
                                    PrinterTextPosY, _
                                    CSng(PrintFrame_Chart.Top + (PrintFrame_Chart.Height * 0.92)))

                End If
            Else
                ' Non-negative layout: every bar stands on the baseline Bottom - 0.1H with height
                ' (v / GraphMax) * 0.8H. Here GraphMin >= 0 means Inc >= Fix + Var >= 0, and
                ' because not all sums are zero, Inc and therefore GraphMax are positive.
                PrinterTextPosY = PrintFrame_Chart.Left + GraphSpace - (GraphBarWidth / 2)

                ' Bar 1
                If Shadow Then Graphic.FillRectangle(DrawBrushShadow, _
                                                     PrinterTextPosY + GraphBarShadow, _
                                                     CSng(PrintFrame_Chart.Bottom - (PrintFrame_Chart.Height * 0.1) - ((GraphSumInc / GraphMax) * 0.8 * PrintFrame_Chart.Height) + GraphBarShadow), _
                                                     GraphBarWidth, _
                                                     CSng(((GraphSumInc / GraphMax) * 0.8 * PrintFrame_Chart.Height) - GraphBarShadow))
                ' With H 500, Bottom 600, Inc 1000 and GraphMax 1000, the bar height is 400 and
                ' its top is 550 - 400 = 150.
                Graphic.FillRectangle(DrawBrush_1, _
                                      PrinterTextPosY, _
                                      CSng(PrintFrame_Chart.Bottom - (PrintFrame_Chart.Height * 0.1) - ((GraphSumInc / GraphMax) * 0.8 * PrintFrame_Chart.Height)), _
                                      GraphBarWidth, _
                                      CSng((GraphSumInc / GraphMax) * 0.8 * PrintFrame_Chart.Height))
                ' Outline of the income bar. Labels in this layout sit at Top + 0.92H, just below
                ' the baseline.
                Graphic.DrawRectangle(DrawPen, _
                                      PrinterTextPosY, _
                                      CSng(PrintFrame_Chart.Bottom - (PrintFrame_Chart.Height * 0.1) - ((GraphSumInc / GraphMax) * 0.8 * PrintFrame_Chart.Height)), _
                                      GraphBarWidth, _
                                      CSng((GraphSumInc / GraphMax) * 0.8 * PrintFrame_Chart.Height))

                ' Beschriftung
                Graphic.DrawString(TextArray(0), _
                                   PrintFontNormal_Bold, _
                                   Brushes.Black, _
                                   PrinterTextPosY, _
                                   CSng(PrintFrame_Chart.Top + (0.92 * PrintFrame_Chart.Height)))

                ' Next slot, 0.22W further to the right.
                PrinterTextPosY = PrinterTextPosY + ((PrintFrame_Chart.Width - (2 * GraphSpace)) / 3)

                ' Bar 2
                If Shadow Then Graphic.FillRectangle(DrawBrushShadow, _
                                                     PrinterTextPosY + GraphBarShadow, _
                                                     CSng(PrintFrame_Chart.Bottom - (PrintFrame_Chart.Height * 0.1) - ((GraphSumExpFix / GraphMax) * 0.8 * PrintFrame_Chart.Height) + GraphBarShadow), _
                                                     GraphBarWidth, _
                                                     CSng(((GraphSumExpFix / GraphMax) * 0.8 * PrintFrame_Chart.Height) - GraphBarShadow))
                ' Fixed expenses; in the example, 400 gives height 160 and top 390.
                Graphic.FillRectangle(DrawBrush_2, _
                                      PrinterTextPosY, _
                                      CSng(PrintFrame_Chart.Bottom - (PrintFrame_Chart.Height * 0.1) - ((GraphSumExpFix / GraphMax) * 0.8 * PrintFrame_Chart.Height)), _
                                      GraphBarWidth, _
                                      CSng((GraphSumExpFix / GraphMax) * 0.8 * PrintFrame_Chart.Height))
                ' Outline of the fixed-expense bar.
                Graphic.DrawRectangle(DrawPen, _
                                      PrinterTextPosY, _
                                      CSng(PrintFrame_Chart.Bottom - (PrintFrame_Chart.Height * 0.1) - ((GraphSumExpFix / GraphMax) * 0.8 * PrintFrame_Chart.Height)), _
                                      GraphBarWidth, _
                                      CSng((GraphSumExpFix / GraphMax) * 0.8 * PrintFrame_Chart.Height))

                ' Beschriftung
                Graphic.DrawString(TextArray(1), _
                                   PrintFontNormal_Bold, _
                                   Brushes.Black, _
                                   PrinterTextPosY, _
                                   CSng(PrintFrame_Chart.Top + (0.92 * PrintFrame_Chart.Height)))

                ' Third slot.
                PrinterTextPosY = PrinterTextPosY + ((PrintFrame_Chart.Width - (2 * GraphSpace)) / 3)

                ' Bar 3
                If Shadow Then Graphic.FillRectangle(DrawBrushShadow, _
                                                     PrinterTextPosY + GraphBarShadow, _
                                                     CSng(PrintFrame_Chart.Bottom - (PrintFrame_Chart.Height * 0.1) - ((GraphSumExpVar / GraphMax) * 0.8 * PrintFrame_Chart.Height) + GraphBarShadow), _
                                                     GraphBarWidth, _
                                                     CSng(((GraphSumExpVar / GraphMax) * 0.8 * PrintFrame_Chart.Height) - GraphBarShadow))
                ' Variable expenses; in the example, 200 gives height 80 and top 470.
                Graphic.FillRectangle(DrawBrush_3, _
                                      PrinterTextPosY, _
                                      CSng(PrintFrame_Chart.Bottom - (PrintFrame_Chart.Height * 0.1) - ((GraphSumExpVar / GraphMax) * 0.8 * PrintFrame_Chart.Height)), _
                                      GraphBarWidth, _
                                      CSng((GraphSumExpVar / GraphMax) * 0.8 * PrintFrame_Chart.Height))
                ' Outline of the variable-expense bar.
                Graphic.DrawRectangle(DrawPen, _
                                      PrinterTextPosY, _
                                      CSng(PrintFrame_Chart.Bottom - (PrintFrame_Chart.Height * 0.1) - ((GraphSumExpVar / GraphMax) * 0.8 * PrintFrame_Chart.Height)), _
                                      GraphBarWidth, _
                                      CSng((GraphSumExpVar / GraphMax) * 0.8 * PrintFrame_Chart.Height))

                ' Beschriftung
                Graphic.DrawString(TextArray(2), _
                                   PrintFontNormal_Bold, _
                                   Brushes.Black, _
                                   PrinterTextPosY, _
                                   CSng(PrintFrame_Chart.Top + (0.92 * PrintFrame_Chart.Height)))

                ' Fourth slot, for the balance bar. Its shadow uses the same shift and shortening
                ' as the other bars.
                PrinterTextPosY = PrinterTextPosY + ((PrintFrame_Chart.Width - (2 * GraphSpace)) / 3)

                ' Bar 4
                If Shadow Then Graphic.FillRectangle(DrawBrushShadow, _
                                                     PrinterTextPosY + GraphBarShadow, _
                                                     CSng(PrintFrame_Chart.Bottom - (PrintFrame_Chart.Height * 0.1) - (((GraphSumInc - GraphSumExpVar - GraphSumExpFix) / GraphMax) * 0.8 * PrintFrame_Chart.Height) + GraphBarShadow), _
                                                     GraphBarWidth, _
                                                     CSng((((GraphSumInc - GraphSumExpVar - GraphSumExpFix) / GraphMax) * 0.8 * PrintFrame_Chart.Height) - GraphBarShadow))
                ' The fourth bar shows the non-negative balance, labelled with TextArray(4); in
                ' the example, 400 gives height 160. A zero balance yields a bar of zero height.
                Graphic.FillRectangle(DrawBrush_4, _
                                      PrinterTextPosY, _
                                      CSng(PrintFrame_Chart.Bottom - (PrintFrame_Chart.Height * 0.1) - (((GraphSumInc - GraphSumExpVar - GraphSumExpFix) / GraphMax) * 0.8 * PrintFrame_Chart.Height)), _
                                      GraphBarWidth, _
                                      CSng(((GraphSumInc - GraphSumExpVar - GraphSumExpFix) / GraphMax) * 0.8 * PrintFrame_Chart.Height))
                ' Outline of the balance bar.
                Graphic.DrawRectangle(DrawPen, _
                                      PrinterTextPosY, _
                                      CSng(PrintFrame_Chart.Bottom - (PrintFrame_Chart.Height * 0.1) - (((GraphSumInc - GraphSumExpVar - GraphSumExpFix) / GraphMax) * 0.8 * PrintFrame_Chart.Height)), _
                                      GraphBarWidth, _
                                      CSng(((GraphSumInc - GraphSumExpVar - GraphSumExpFix) / GraphMax) * 0.8 * PrintFrame_Chart.Height))

                ' Beschriftung
                Graphic.DrawString(TextArray(4), _
                                   PrintFontNormal_Bold, _
                                   Brushes.Black, _
                                   PrinterTextPosY, _
                                   CSng(PrintFrame_Chart.Top + (0.92 * PrintFrame_Chart.Height)))

                ' Achse
                PrinterTextPosY = CSng(PrintFrame_Chart.Left + (PrintFrame_Chart.Width * 0.02))
                ' The axis runs along the baseline, since no bar goes below it in this layout.
                Graphic.DrawLine(DrawPen, _
                                 PrinterTextPosY, _
                                 CSng(PrintFrame_Chart.Bottom - (0.1 * PrintFrame_Chart.Height)), _
                                 CSng(PrintFrame_Chart.Right - (0.02 * PrintFrame_Chart.Width)), _
                                 CSng(PrintFrame_Chart.Bottom - (0.1 * PrintFrame_Chart.Height)))

                ' Werte ausgeben
                If GraphicOptions.UebersWerteAnzeigen Then

                    ' Value texts restart at the first bar slot.
                    PrinterTextPosY = PrintFrame_Chart.Left + GraphSpace - (GraphBarWidth / 2)

                    ' The income amount is placed one text line plus 0.02H above the bar top; in
                    ' the example, that is 150 - 10 - the text height.
                    Graphic.DrawString(String.Concat(Format((GraphSumInc), "0.00"), " ", MainOptions.DefCurr.Name), _
                                   PrintFontNormal, _
                                   Brushes.Black, _
                                   PrinterTextPosY, _
                                   CSng((PrintFrame_Chart.Bottom - (PrintFrame_Chart.Height * 0.1) - ((GraphSumInc / GraphMax) * 0.8 * PrintFrame_Chart.Height)) - (PrintFrame_Chart.Height * 0.02) - Graphic.MeasureString("X", PrintFontNormal).Height))


                    ' Second slot.
                    PrinterTextPosY = PrinterTextPosY + ((PrintFrame_Chart.Width - (2 * GraphSpace)) / 3)

                    ' Fixed-expense amount above its bar.
                    Graphic.DrawString(String.Concat(Format((GraphSumExpFix), "0.00"), " ", MainOptions.DefCurr.Name), _
                                    PrintFontNormal, _
                                    Brushes.Black, _
                                    PrinterTextPosY, _
                                    CSng((PrintFrame_Chart.Bottom - (PrintFrame_Chart.Height * 0.1) - ((GraphSumExpFix / GraphMax) * 0.8 * PrintFrame_Chart.Height)) - (PrintFrame_Chart.Height * 0.02) - Graphic.MeasureString("X", PrintFontNormal).Height))

                    ' Third slot.
                    PrinterTextPosY = PrinterTextPosY + ((PrintFrame_Chart.Width - (2 * GraphSpace)) / 3)

                    ' Variable-expense amount above its bar.
                    Graphic.DrawString(String.Concat(Format((GraphSumExpVar), "0.00"), " ", MainOptions.DefCurr.Name), _
                                    PrintFontNormal, _
                                    Brushes.Black, _
                                    PrinterTextPosY, _
                                    CSng((PrintFrame_Chart.Bottom - (PrintFrame_Chart.Height * 0.1) - ((GraphSumExpVar / GraphMax) * 0.8 * PrintFrame_Chart.Height)) - (PrintFrame_Chart.Height * 0.02) - Graphic.MeasureString("X", PrintFontNormal).Height))

                    ' Fourth slot.
                    PrinterTextPosY = PrinterTextPosY + ((PrintFrame_Chart.Width - (2 * GraphSpace)) / 3)

                    ' The balance amount sits above the balance bar, unlike the negative layout,
                    ' where it is printed below the chart.
                    Graphic.DrawString(String.Concat(Format((GraphSumInc - (GraphSumExpFix + GraphSumExpVar)), "0.00"), " ", MainOptions.DefCurr.Name), _
                                    PrintFontNormal, _
                                    Brushes.Black, _
                                    PrinterTextPosY, _
                                    CSng((PrintFrame_Chart.Bottom - (PrintFrame_Chart.Height * 0.1) - (((GraphSumInc - GraphSumExpVar - GraphSumExpFix) / GraphMax) * 0.8 * PrintFrame_Chart.Height)) - (PrintFrame_Chart.Height * 0.02) - Graphic.MeasureString("X", PrintFontNormal).Height))


                End If

            End If

        End If


        Finally
            ' Only the pen and brushes created in this method are disposed. Brushes.Black and
            ' Brushes.LightGray are shared system brushes and are left alone.
            DrawPen.Dispose()
            DrawBrushShadow.Dispose()
            DrawBrush_1.Dispose()
            DrawBrush_2.Dispose()
            DrawBrush_3.Dispose()
            DrawBrush_4.Dispose()
        End Try
    End Sub



#End Region

End Class
