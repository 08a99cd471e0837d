' Draws two printed report pages onto a supplied Graphics surface, using the form's print frames,
' fonts, start and end dates and monthly distribution tables. Print_OverviewLong fills the header
' band and hands the value table to Print_OverviewTable. It then scans the income, fixed-expense
' and variable-expense monthly tables for the largest bar value and plots, for each month, an
' income bar beside a stacked fixed-plus-variable expense bar, all scaled to that maximum.
' Print_PieChart hands the legend to Print_Legend, then draws one slice per entry in proportion to
' its share of the total, cycling through ten distribution colours. Both routines create their own
' pen and brushes and dispose them before returning.
Partial Public Class frmEvaluationMain
   Inherits System.Windows.Forms.Form

#Region "Uebersicht lang"
   ''' <summary>
   ''' Each month in the range takes three bar widths: the income bar, the expense stack, and an
   ''' empty gap. Table rows are matched on column 0 (month) and column 1 (year), and column 2 holds
   ''' the value, where -1 means no value for that month.
   ''' </summary>
   Private Sub Print_OverviewLong(ByRef Graphic As System.Drawing.Graphics, ByVal GraphSumInc As Single, _
                                  ByVal GraphSumExpFix As Single, ByVal GraphSumExpVar As Single, ByVal Shadow As Boolean)

      ' The same pen outlines the header and the frame at its default width, then is thinned to
      ' 0.1 before the bars are outlined.
      Dim PenFrame As New Pen(Color.Black)
      Dim BrushIN As New SolidBrush(GraphicOptions.UebersSaeulenFarbe_1)
      Dim BrushEXF As New SolidBrush(GraphicOptions.UebersSaeulenFarbe_2)
      Dim BrushEXV As New SolidBrush(GraphicOptions.UebersSaeulenFarbe_3)
      Dim BrushShadow As New SolidBrush(Color.Gray)
      ' Holds the largest income value or fixed-plus-variable stack found, and is the divisor for
      ' every bar height. It starts at 0, so negative values never raise it.
      Dim TabBarHeight As Single = 0
      ' Indexed by calendar month minus one, so the month labels can wrap from December back to
      ' January.
      Dim TabMon(11) As String
      Dim TabTitl(2) As String
      Dim TabRange As Integer = 0
      Dim MonCount As Integer = 0
      Dim YearCount As Integer
      Dim BarWidth As Single = 0
      Dim ExpVarIndex As Integer
      Dim BarHeightEXF As Single
      Dim BarHeightEXV As Single
      Dim BarPosX As Single = 0
      '------------------------------------------------------------

      '***********Ueberschrift**********************************************************
      Graphic.FillRectangle(Brushes.LightGray, PrintFrame_Head)    '...Rechteck
      Graphic.DrawRectangle(PenFrame, PrintFrame_Head)             '...Umrandung
      ' The title is centred horizontally by taking half the head frame's width and subtracting
      ' half the measured text width. The vertical centring measures only Me.Text, without the
      ' date suffix.
      Graphic.DrawString(Me.Text & " (" & StartDate & " - " & EndDate & ")", PrintFontNormal_Bold, _
          Brushes.Black, PrintBorderLeft + PrintFrame_Head.Width / 2 - Graphic.MeasureString(Me.Text & " (" & StartDate & " - " & EndDate & ")", _
                         PrintFontNormal_Bold).Width / 2, PrintFrame_Head.Top + PrintFrame_Head.Height / 2 - Graphic.MeasureString(Me.Text, _
                                                                       PrintFontNormal_Bold).Height / 2)

      '*********Print Tabelle in den Möglichen werten einlesen***********************
      Print_OverviewTable(Graphic, GraphSumInc, GraphSumExpFix, GraphSumExpVar)

      '************Balken zeichnen********************************************************
      '-Anzahl Monate in Range ermitteln
      If StartDate.Year = EndDate.Year Then
         ' Within one year the range is inclusive, e.g. March to May gives 5 - 3 + 1 = 3 months.
         TabRange = EndDate.Month - StartDate.Month + 1
      Else
         ' Counts the rest of the first year, plus the full years in between, plus the months of
         ' the last year. E.g. November to February two years later gives (12 - 11 + 1) + 1 * 12 +
         ' 2 = 16.
         TabRange = (12 - StartDate.Month + 1) + ((EndDate.Year - StartDate.Year - 1) * 12) + EndDate.Month
      End If

      'Tab Monate mit Default Monatsabkürzungen belegen
      Determine_MonthIndicators(TabMon, TabRange)

      'Tab Titel mit Abkrzg. in Prof.Sprache vorbelegen
      Select Case MainOptions.Language
         ' Selects the three legend labels. Any language not listed falls through to the German
         ' labels in Case Else.
         Case "Deutsch"
            TabTitl(0) = "Einnahmen"
            TabTitl(1) = "Fixe Ausg."
            TabTitl(2) = "Var. Ausg."
         Case "English"
            TabTitl(0) = "Income"
            TabTitl(1) = "Fix exp."
            TabTitl(2) = "Var. exp."
         Case "Espanol"
            TabTitl(0) = "Ingresos"
            TabTitl(1) = "Gast. fijos"
            TabTitl(2) = "Gast. var."
         Case Else
            TabTitl(0) = "Einnahmen"
            TabTitl(1) = "Fixe Ausg."
            TabTitl(2) = "Var. Ausg."
      End Select

      'Lese die maximalen Barwerte aus den jeweiligen Tabellen
      'Income
      If TableMonthlyDistrInc.Rows.Count > 0 Then
         ' Income bars stand alone, so only their single values can set the maximum.
         For i As Integer = 0 To TableMonthlyDistrInc.Rows.Count - 1
            TabBarHeight = Math.Max(TabBarHeight, TableMonthlyDistrInc.Rows(i).Item(2))
         Next i
      End If
      'ExpFix
      If TableMonthlyDistrExpFix.Rows.Count > 0 Then
         ' The expense bar is a stack, so for each fixed row the variable row of the same month
         ' and year is also looked up, and their sum can set the maximum.
         For i As Integer = 0 To TableMonthlyDistrExpFix.Rows.Count - 1
            TabBarHeight = Math.Max(TabBarHeight, TableMonthlyDistrExpFix.Rows(i).Item(2))
            If TableMonthlyDistrExpVar.Rows.Count > 0 Then
               'ExpVar 1
               ExpVarIndex = -1
               For j As Integer = 0 To TableMonthlyDistrExpVar.Rows.Count - 1
                  'Maximalen Wert ermitteln und an BarHeight weitergeben
                  If TableMonthlyDistrExpFix.Rows(i).Item(0) = TableMonthlyDistrExpVar.Rows(j).Item(0) And _
                     TableMonthlyDistrExpFix.Rows(i).Item(1) = TableMonthlyDistrExpVar.Rows(j).Item(1) Then
                     ' Only the first matching row is used. A match holding -1 leaves the index at
                     ' -1, so no sum is formed for that month.
                     If TableMonthlyDistrExpVar.Rows(j).Item(2) <> -1 Then
                        ExpVarIndex = j
                     End If
                     Exit For
                  End If
               Next j
               'Bei Buchungen exp und expVar gleiche Barlänge suchen
               If ExpVarIndex > -1 Then
                  ' Sum of fixed and variable for one month, i.e. the height of the whole stack.
                  TabBarHeight = Math.Max(TabBarHeight, TableMonthlyDistrExpFix.Rows(i).Item(2) + TableMonthlyDistrExpVar.Rows(ExpVarIndex).Item(2))
               End If
            End If
         Next i
      End If

      'Exp Zweite Schleife, abfangen das Monate ohne Expenses sind.
      If TableMonthlyDistrExpVar.Rows.Count > 0 Then
         'ExpVar 2
         For i As Integer = 0 To TableMonthlyDistrExpVar.Rows.Count - 1
            ' This second pass still counts variable values when the fixed table is empty and the
            ' first loop never runs. The sums for months present in both tables are simply
            ' recomputed.
            TabBarHeight = Math.Max(TabBarHeight, TableMonthlyDistrExpVar.Rows(i).Item(2))
            If TableMonthlyDistrExpFix.Rows.Count > 0 Then
               ExpVarIndex = -1
               For j As Integer = 0 To TableMonthlyDistrExpFix.Rows.Count - 1
                  'Maximalen Wert ermitteln und an BarHeight weitergeben
                  If TableMonthlyDistrExpVar.Rows(i).Item(0) = TableMonthlyDistrExpFix.Rows(j).Item(0) And _
                     TableMonthlyDistrExpVar.Rows(i).Item(1) = TableMonthlyDistrExpFix.Rows(j).Item(1) Then
                     ' ExpVarIndex is reused here to hold a row index in the fixed table.
                     If TableMonthlyDistrExpFix.Rows(j).Item(2) <> -1 Then
                        ExpVarIndex = j
                     End If
                     Exit For
                  End If
               Next j
               'Bei Buchungen exp und expVar gleiche Barlänge suchen
               If ExpVarIndex > -1 Then
                  TabBarHeight = Math.Max(TabBarHeight, TableMonthlyDistrExpVar.Rows(i).Item(2) + TableMonthlyDistrExpFix.Rows(ExpVarIndex).Item(2))
               End If
            End If
         Next i
      End If


      ' Guards against dividing by zero when the tables are empty or hold only zeros. All bars
      ' then get zero height.
      If TabBarHeight = 0 Then TabBarHeight = 1
      'Breite eines Balken ermitteln (auf 90% der Range verteilt auf die 3 Spalten)
      BarWidth = PrintFrame_Chart.Width * 0.9 / TabRange / 3

      'Abstand zum Schatten ermitteln
      Dim Shadow_Distance As Single = BarWidth * 0.2

      'Wenn Range kleiner 40 > Monatsbeschriftung über PrintFrame_Chart verteilen
      If TabRange < 40 Then
         ' Month labels are drawn only when there are fewer than 40 months; longer ranges get
         ' none. The first label is centred 1.5 bar widths past the 5% margin, which is the middle
         ' of the income-and-expense pair. E.g. chart width 600 and 12 months give BarWidth = 600
         ' * 0.9 / 12 / 3 = 15, so the label sits at Left + 30 + 22.5.
         BarPosX = PrintFrame_Chart.Left + PrintFrame_Chart.Width * 0.05 + BarWidth * 1.5
         MonCount = StartDate.Month
         For i As Integer = 0 To TabRange - 1
            ' Wraps past December back to January.
            If MonCount = 13 Then MonCount = 1
            ' Placed at 91% of the chart height, just below the baseline at 90%.
            Graphic.DrawString(TabMon(MonCount - 1), PrintFontNormal, Brushes.Black, BarPosX - Graphic.MeasureString(TabMon(MonCount - 1), PrintFontNormal).Width / 2, PrintFrame_Chart.Top + PrintFrame_Chart.Height * 0.91)
            MonCount += 1
            ' Moves the label by one month slot of three bar widths.
            BarPosX += BarWidth * 3
         Next i
      End If

      'Balkenansatz zeichnen
      Graphic.DrawLine(PenFrame, CSng(PrintFrame_Chart.Left + PrintFrame_Chart.Width * 0.05), CSng(PrintFrame_Chart.Top + PrintFrame_Chart.Height * 0.9), CSng(PrintFrame_Chart.Right - PrintFrame_Chart.Width * 0.05), CSng(PrintFrame_Chart.Top + PrintFrame_Chart.Height * 0.9))

      'Printframe zeichnen
      Graphic.DrawRectangle(PenFrame, PrintFrame_Chart)

      'Draw Legende Chart
      '------------------------------------------------------------

      '************Legende*************************************************************
      'Chart Legende Income
      Graphic.FillRectangle(BrushIN, CSng(PrintFrame_Chart.Left + PrintFrame_Chart.Width * 0.15625), CSng(PrintFrame_Chart.Top + PrintFrame_Chart.Height * 0.04), CSng(PrintFrame_Chart.Width * 0.09375), CSng(PrintFrame_Chart.Height * 0.04))
      ' Outlines the same rectangle that was just filled. The three swatches sit at 15.6%, 40.6%
      ' and 65.6% of the width, each 9.375% wide, with their labels just to the right.
      Graphic.DrawRectangle(PenFrame, CSng(PrintFrame_Chart.Left + PrintFrame_Chart.Width * 0.15625), CSng(PrintFrame_Chart.Top + PrintFrame_Chart.Height * 0.04), CSng(PrintFrame_Chart.Width * 0.09375), CSng(PrintFrame_Chart.Height * 0.04))
      Graphic.DrawString(TabTitl(0), PrintFontNormal, Brushes.Black, PrintFrame_Chart.Left + PrintFrame_Chart.Width * 0.2625, PrintFrame_Chart.Top + PrintFrame_Chart.Height * 0.04)

      'Chart Legende ExpFixed
      Graphic.FillRectangle(BrushEXF, CSng(PrintFrame_Chart.Left + PrintFrame_Chart.Width * 0.40625), CSng(PrintFrame_Chart.Top + PrintFrame_Chart.Height * 0.04), CSng(PrintFrame_Chart.Width * 0.09375), CSng(PrintFrame_Chart.Height * 0.04))
      Graphic.DrawRectangle(PenFrame, CSng(PrintFrame_Chart.Left + PrintFrame_Chart.Width * 0.40625), CSng(PrintFrame_Chart.Top + PrintFrame_Chart.Height * 0.04), CSng(PrintFrame_Chart.Width * 0.09375), CSng(PrintFrame_Chart.Height * 0.04))
      Graphic.DrawString(TabTitl(1), PrintFontNormal, Brushes.Black, PrintFrame_Chart.Left + PrintFrame_Chart.Width * 0.5125, PrintFrame_Chart.Top + PrintFrame_Chart.Height * 0.04)

      'Chart Legend ExpVariable
      Graphic.FillRectangle(BrushEXV, CSng(PrintFrame_Chart.Left + PrintFrame_Chart.Width * 0.65625), CSng(PrintFrame_Chart.Top + PrintFrame_Chart.Height * 0.04), CSng(PrintFrame_Chart.Width * 0.09375), CSng(PrintFrame_Chart.Height * 0.04))
      Graphic.DrawRectangle(PenFrame, CSng(PrintFrame_Chart.Left + PrintFrame_Chart.Width * 0.65625), CSng(PrintFrame_Chart.Top + PrintFrame_Chart.Height * 0.04), CSng(PrintFrame_Chart.Width * 0.09375), CSng(PrintFrame_Chart.Height * 0.04))
      Graphic.DrawString(TabTitl(2), PrintFontNormal, Brushes.Black, PrintFrame_Chart.Left + PrintFrame_Chart.Width * 0.7625, PrintFrame_Chart.Top + PrintFrame_Chart.Height * 0.04)

      '------------------------------------------------------------
      'Schleife über Range
      'Festlegen der 1. Balkenposition X-Achse
      BarPosX = PrintFrame_Chart.Left + PrintFrame_Chart.Width * 0.05 + BarWidth / 2
      ' Bars start half a bar width in from the 5% margin. The pair's centre therefore lies at
      ' margin + 1.5 bar widths, matching the month labels. The year is tracked so rows can be
      ' matched on both month and year.
      MonCount = StartDate.Month
      YearCount = StartDate.Year
      ' Thin outline so the bar edges do not swamp narrow bars.
      PenFrame.Width = 0.1

      '******************Balken plotten**************************************************
      For i As Integer = 0 To TabRange - 1
         'Bei 13 wieder erst 1. Monat
         If MonCount = 13 Then
            ' The year must advance with the wrap; otherwise later months would match the previous
            ' year's rows.
            MonCount = 1
            YearCount += 1
         End If

         'Balkenhöhe im Income Auslesen
         If TableMonthlyDistrInc.Rows.Count > 0 Then
            For j As Integer = 0 To TableMonthlyDistrInc.Rows.Count - 1
               ' Linear search for this month's row; only the first match is used.
               If TableMonthlyDistrInc.Rows(j).Item(0) = MonCount And TableMonthlyDistrInc.Rows(j).Item(1) = YearCount Then
                  If TableMonthlyDistrInc.Rows(j).Item(2) <> -1 Then
                     'Balken "schattieren"
                     If Shadow = True Then
                        ' The shadow is shifted right and down by Shadow_Distance (20% of a bar
                        ' width) and shortened by the same amount, so its bottom still ends on the
                        ' baseline.
                        Graphic.FillRectangle(BrushShadow, BarPosX + Shadow_Distance, (Shadow_Distance + PrintFrame_Chart.Top + PrintFrame_Chart.Height * 0.9) - (TableMonthlyDistrInc.Rows(j).Item(2) / TabBarHeight * PrintFrame_Chart.Height * 0.75), BarWidth, TableMonthlyDistrInc.Rows(j).Item(2) / TabBarHeight * PrintFrame_Chart.Height * 0.75 - Shadow_Distance)
                     End If

                     'Einnahmen (Heights auswerten)
                     Graphic.FillRectangle(BrushIN, BarPosX, PrintFrame_Chart.Top + PrintFrame_Chart.Height * 0.9 - TableMonthlyDistrInc.Rows(j).Item(2) / TabBarHeight * PrintFrame_Chart.Height * 0.75, BarWidth, TableMonthlyDistrInc.Rows(j).Item(2) / TabBarHeight * PrintFrame_Chart.Height * 0.75)
                     ' Height is value / maximum * 75% of the chart height, so the tallest bar
                     ' reaches from 90% up to 15%. E.g. value 500, maximum 1000, chart height 400
                     ' give 0.5 * 300 = 150 units, with the top at Top + 360 - 150 = Top + 210.
                     Graphic.DrawRectangle(PenFrame, BarPosX, PrintFrame_Chart.Top + PrintFrame_Chart.Height * 0.9 - TableMonthlyDistrInc.Rows(j).Item(2) / TabBarHeight * PrintFrame_Chart.Height * 0.75, BarWidth, TableMonthlyDistrInc.Rows(j).Item(2) / TabBarHeight * PrintFrame_Chart.Height * 0.75)
                  End If
                  Exit For
               End If
            Next j
         End If

         'Ausgaben Fixed und Variable auswerten
         'Balkenhöhen ermitteln, damit Gesamtbalken aus den 2 seperaten Balken zusammengesetzt werden kann.
         BarHeightEXF = 0

         If TableMonthlyDistrExpFix.Rows.Count > 0 Then
            For j As Integer = 0 To TableMonthlyDistrExpFix.Rows.Count - 1
               If TableMonthlyDistrExpFix.Rows(j).Item(0) = MonCount And TableMonthlyDistrExpFix.Rows(j).Item(1) = YearCount Then
                  ' A missing row or a -1 leaves the height at 0, so an empty stack of zero height
                  ' is still drawn for that month.
                  If TableMonthlyDistrExpFix.Rows(j).Item(2) > -1 Then BarHeightEXF = TableMonthlyDistrExpFix.Rows(j).Item(2)
                  Exit For
               End If
            Next j
         End If
         ' Both heights are reset for each month so one month's values never carry into the next.
         BarHeightEXV = 0
         If TableMonthlyDistrExpVar.Rows.Count > 0 Then
            For j As Integer = 0 To TableMonthlyDistrExpVar.Rows.Count - 1
               If TableMonthlyDistrExpVar.Rows(j).Item(0) = MonCount And TableMonthlyDistrExpVar.Rows(j).Item(1) = YearCount Then
                  If TableMonthlyDistrExpVar.Rows(j).Item(2) > -1 Then BarHeightEXV = TableMonthlyDistrExpVar.Rows(j).Item(2)
                  Exit For
               End If
            Next j
         End If

         'Balken schattieren
         If Shadow = True Then
            ' Shadows the whole stack with the same offset rule as the income shadow, in the
            ' second slot of the pair.
            Graphic.FillRectangle(BrushShadow, (BarPosX + BarWidth + Shadow_Distance), CSng(PrintFrame_Chart.Top + PrintFrame_Chart.Height * 0.9 + Shadow_Distance - (BarHeightEXF + BarHeightEXV) / TabBarHeight * PrintFrame_Chart.Height * 0.75), BarWidth, CSng((BarHeightEXF + BarHeightEXV) / TabBarHeight * PrintFrame_Chart.Height * 0.75 - Shadow_Distance))
         End If

         'Fixed
         Graphic.FillRectangle(BrushEXF, BarPosX + BarWidth, CSng(PrintFrame_Chart.Top + PrintFrame_Chart.Height * 0.9 - BarHeightEXF / TabBarHeight * PrintFrame_Chart.Height * 0.75), BarWidth, CSng(BarHeightEXF / TabBarHeight * PrintFrame_Chart.Height * 0.75))
         ' The fixed part forms the bottom of the stack, starting at the baseline.
         Graphic.DrawRectangle(PenFrame, BarPosX + BarWidth, CSng(PrintFrame_Chart.Top + PrintFrame_Chart.Height * 0.9 - BarHeightEXF / TabBarHeight * PrintFrame_Chart.Height * 0.75), BarWidth, CSng(BarHeightEXF / TabBarHeight * PrintFrame_Chart.Height * 0.75))

         'Variable
         Graphic.FillRectangle(BrushEXV, BarPosX + BarWidth, CSng(PrintFrame_Chart.Top + PrintFrame_Chart.Height * 0.9 - (BarHeightEXF + BarHeightEXV) / TabBarHeight * PrintFrame_Chart.Height * 0.75), BarWidth, CSng(BarHeightEXV / TabBarHeight * PrintFrame_Chart.Height * 0.75))
         ' The variable part's top is the scaled fixed + variable sum, and its height is the
         ' scaled variable value alone, so it sits exactly on the fixed part. E.g. fixed 200,
         ' variable 100, maximum 1000 and a 300-unit span give a fixed part 60 tall and a variable
         ' part from 60 to 90 above the baseline.
         Graphic.DrawRectangle(PenFrame, BarPosX + BarWidth, CSng(PrintFrame_Chart.Top + PrintFrame_Chart.Height * 0.9 - (BarHeightEXF + BarHeightEXV) / TabBarHeight * PrintFrame_Chart.Height * 0.75), BarWidth, CSng(BarHeightEXV / TabBarHeight * PrintFrame_Chart.Height * 0.75))

         'Balkenindex + 1, neue Balkenposition X-Achse
         MonCount += 1
         ' Next month slot: three bar widths on, leaving one width empty as a gap.
         BarPosX += BarWidth * 3
      Next i
      ' Pen and brushes were created here, so they are released here.
      PenFrame.Dispose()
      BrushIN.Dispose()
      BrushEXF.Dispose()
      BrushEXV.Dispose()
      BrushShadow.Dispose()
   End Sub
#End Region

#Region "Kuchenverteilung"
   ''' <summary>
   ''' SumExpName and SumExpAmount are parallel arrays, one entry per slice. SumExpShow is only
   ''' passed on to the legend.
   ''' </summary>
   Private Sub Print_PieChart(ByRef Graphic As System.Drawing.Graphics, ByVal SumExpName() As String, ByVal SumExpAmount() As Single, ByVal SumExpShow() As Boolean, ByVal Shadow As Boolean)
      Dim PenFrame As New Pen(Color.Black)
      ' One brush is recoloured for each slice instead of allocating a brush per slice.
      Dim BrushPieFill As New SolidBrush(GraphicOptions.DistributionColors(0))
      Dim BrushPieShadow As New SolidBrush(Color.Gray)
      Dim ColorIndex As Integer
      Dim NormSum As Single = 0
      Dim NormStart As Single
      Dim NormEnd As Single
      ' The shadow offset scales with the chart height: 11% of it in both directions.
      Dim Shadow_Distance As Single = (PrintFrame_Chart.Height * 0.11)
      '--------------------------------------------------------

      '*************Print legende*******************************************************
      Print_Legend(Graphic, SumExpName, SumExpAmount, SumExpShow, GraphicOptions.DistributionColors, GraphicOptions.AusgWerteAnzeigen)

      'Printframe zeichnen
      Graphic.DrawRectangle(PenFrame, PrintFrame_Chart)

      ' Without both arrays only the legend and the frame are printed.
      If IsNothing(SumExpName) = False And IsNothing(SumExpAmount) = False Then
         ' Arrays of different length draw no pie at all.
         If UBound(SumExpName) = UBound(SumExpAmount) Then
            'Summe der auszuwertenden Einträge ermitteln, negative Einträge setzen die Summe auf -1
            For i As Integer = 0 To UBound(SumExpName)
               ' Any amount of -1 or less marks the whole set as unusable: the sum becomes -1, the
               ' loop stops, and no pie is drawn.
               If SumExpAmount(i) > -1 Then
                  NormSum += SumExpAmount(i)
               Else
                  NormSum = -1
                  Exit For
               End If
            Next i

            'Größenordnung prüfen und anhand dessen gezeichnet bzw. nicht gezeichnet.
            If NormSum > -1 Then
               ' Thin outlines between slices.
               PenFrame.Width = 0.1

               '*******************Tortenverteilung*********************************************
               'Tortenstücke pro Eintrag ermitteln in norm. Länge (0 - 360)
               'getrennt durch Farbnummerierung.
               '-Normsum muss ungleich 0 sein
               If NormSum > 0 Then
                  'Schatten zeichnen
                  If Shadow = True Then Graphic.FillPie(BrushPieShadow, CSng(PrintFrame_Chart.Left + PrintFrame_Chart.Width / 2 - PrintFrame_Chart.Height / 2 + Shadow_Distance), CSng(PrintFrame_Chart.Top + PrintFrame_Chart.Height * 0.05 + Shadow_Distance), CSng(PrintFrame_Chart.Height * 0.8), CSng(PrintFrame_Chart.Height * 0.8), 0, 360)
                  ' Slices start at 0 degrees, which GDI+ measures clockwise from the positive
                  ' x-axis. The shadow drawn just before is a full 360-degree circle at 0.8 of the
                  ' chart height.
                  NormStart = 0
                  For i As Integer = 0 To UBound(SumExpName)
                     ' ColorIndex starts at 0 and wraps after 9, so the eleventh entry reuses the
                     ' first colour.
                     If ColorIndex > 9 Then ColorIndex = 0
                     ' Sweep is the share of the total times 360. E.g. amounts 50 and 150 (sum
                     ' 200) give slices from 0 to 90 and from 90 to 360 degrees.
                     NormEnd = NormStart + SumExpAmount(i) / NormSum * 360
                     BrushPieFill.Color = GraphicOptions.DistributionColors(ColorIndex)
                     ' The pie is bounded by a square 0.9 of the chart height on a side, starting
                     ' at half the height left of the frame's horizontal centre.
                     Graphic.FillPie(BrushPieFill, CSng(PrintFrame_Chart.Left + PrintFrame_Chart.Width / 2 - PrintFrame_Chart.Height / 2), CSng(PrintFrame_Chart.Top + PrintFrame_Chart.Height * 0.05), CSng(PrintFrame_Chart.Height * 0.9), CSng(PrintFrame_Chart.Height * 0.9), NormStart, NormEnd - NormStart)
                     Graphic.DrawPie(PenFrame, CSng(PrintFrame_Chart.Left + PrintFrame_Chart.Width / 2 - PrintFrame_Chart.Height / 2), CSng(PrintFrame_Chart.Top + PrintFrame_Chart.Height * 0.05), CSng(PrintFrame_Chart.Height * 0.9), CSng(PrintFrame_Chart.Height * 0.9), NormStart, NormEnd - NormStart)
                     ' Each slice begins where the previous one ended, so the slices together
                     ' close the circle.
                     NormStart = NormEnd
                     'ColorIndex um 1 erhöhen
                     ColorIndex += 1
                  Next i
               End If
            End If
         End If
      End If
      ' Releases the pen and brushes created at the start of this routine.
      PenFrame.Dispose()
      BrushPieFill.Dispose()
      BrushPieShadow.Dispose()
   End Sub
#End Region

End Class
