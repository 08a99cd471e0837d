' Draws a line chart of how incomes and expenses develop over a period, fills a legend grid with
' each category's name, total, percentage share and colour, and copies the user's show/hide
' checkboxes from that legend back into per-table flag arrays. The chart uses a fixed frame: the
' x-axis runs from 15 to 155 at y = 90 and the y-axis from 90 up to 10, and every label, grid line
' and point is placed in that frame. Legend rows and chart series are matched by index i, so row
' i's colour and checkbox belong to series i. Form-level state ties the three routines together:
' EvalName selects the "Expenses" or "Development" layout, TableName selects the flag array to
' update, and StartDate/EndDate set the period.
Imports System.Math
Imports System
Imports System.Globalization.CultureInfo
Imports System.Threading.Thread
Imports System.Drawing
Imports System.Drawing.Bitmap
Imports System.Drawing.Printing
Imports Haushaltsbuch_60.mdlDataInOut
Imports Haushaltsbuch_60.frmDescription

Partial Public Class frmEvaluationMain
    Inherits System.Windows.Forms.Form

#Region " Deklarations "

#End Region

#Region " Subs "

    ''' <summary>
    ''' Gets one vertical scale for all visible series from their largest amount, picks daily,
    ''' weekly or monthly x-labels from the period length, then plots each visible series as dots
    ''' joined by lines, with row j of every table at the same x as row j of TableDevelopment(0).
    ''' </summary>
    Private Sub Draw_DevelopmentChart(ByRef Graphic As Graphics, ByVal TableDevelopment() As DataTable, ByVal SumExpName() As String, ByVal SumExpShow() As Boolean, ByVal FontNormal As Font)
        'draws lines that reflect the development of both incomes and expenses
        'Details:
        '   Graphic ... System.Drawing-element created with "Canvas.CreateGraphics"
        '   TableDevelopment(i) ... table with sums for each income/expense as sub-elementes
        '       1. index: date (string)
        '       2. index: amount (numeric)
        '   SumExpName() ... array of expenditure-names
        '   SumExpShow() ... array flags if a line should be shown or not
        '   FontNormal ... Font-element to be used for drawing chart & legend

        Dim j, i As Integer
        Dim Num_ValuesAxis As Int32
        ' Max_Value starts at 0 and only grows, so negative amounts never lower the scale, and
        ' with no visible rows the scale is built for 0.
        Dim Max_Value, Max_ValueAxis, TextPos, MajorUnit_YAxis, MinorUnit_YAxis, fStep, fStep_XAxis, fX, fY, fYold As Single
        Dim BrushDevelop As New SolidBrush(GraphicOptions.DevelopmentColors(0))
        Dim BrushBackground As New SolidBrush(GraphicOptions.EntwHintergrundfarbe)
        Dim BrushFont As New SolidBrush(Color.Black)
        Dim PenAxis As New Pen(Color.Black)
        Dim PenGrid As New Pen(Color.DarkGray)
        Dim PenDevelop As New Pen(GraphicOptions.DevelopmentColors(0))
        Dim Sum_Value As Double = 0.0
        Dim Num_Days As Int32 = 0
        Dim Num_Weeks As Int32 = 0
        Dim Num_Months As Int32 = 0
        ' MonthIndic holds 12 month labels (index 0 = January slot) and DayIndic 7 weekday labels
        ' (indices 0 to 6).
        Dim MonthIndic(11), DayIndic(6), SplitArray(), Intervall_XAxis As String
        Dim StartPos_XAxis As Integer
        ' Colour index shared by all series; it must advance the same way as the legend's colour
        ' index so the curve and legend colours match.
        Dim Counter_Color As Integer = 0
        Dim NumWeeks As Int32
        Dim NumMonths As Int32
        Dim NumDays As Int32

        'initialization
        PenAxis.Width = 0.1         'Koordinatenachsen
        PenGrid.Width = 0.1         'Hilfslinien
        PenDevelop.Width = 0.5      'Kurven
        MinorUnit_YAxis = 0         'y-Achse
        NumMonths = 0               'Zeitraum
        NumWeeks = 0
        NumDays = 0

        'check if input lists exist
        If IsNothing(SumExpName) = True Then
            ' All six brushes and pens created above are released here too, because this early
            ' exit skips the disposal at the end.
            BrushDevelop.Dispose() : BrushBackground.Dispose() : BrushFont.Dispose() : PenAxis.Dispose() : PenGrid.Dispose() : PenDevelop.Dispose()
            Exit Sub
        End If

        ' These three counts choose the x-axis mode below.
        Call Determine_NumMonth_NumWeeks_NumDays(StartDate, EndDate, NumMonths, NumWeeks, NumDays)
        ' Hidden series and empty tables are left out, so unticking a large category rescales the
        ' chart to the remaining ones. CLng rounds each amount to a whole number before
        ' comparison.
        For i = 0 To UBound(SumExpName)         'maximum values of all given columns are compared
            If SumExpShow(i) = True And TableDevelopment(i).Rows.Count > 0 Then
                For j = 0 To TableDevelopment(i).Rows.Count - 1
                    Max_Value = Max(Max_Value, CLng(TableDevelopment(i).Rows(j).Item(1)))
                Next
            End If
        Next
        'Koordinatensystem
        Graphic.DrawLine(PenAxis, 15, 90, 155, 90)              'x-Achse
        Graphic.DrawLine(PenAxis, 15, 90, 15, 10)               'y-Achse
        'y-Achse
        If GraphicOptions.Gitternetz = True Then                'vertikale Rasterlinien
            ' The y-step below divides by MinorUnit_YAxis as the value that reaches the top (y =
            ' 10), so it relies on what this scale routine leaves in it. With the grid on, lines
            ' are drawn 140 long, the width of the x-axis; otherwise 2, giving short ticks.
            Call Zeichne_YSkalaDiagramm(Graphic, MinorUnit_YAxis, Max_Value, 90, 10, 15, PenGrid, FontNormal, BrushFont, 140)
        Else
            Call Zeichne_YSkalaDiagramm(Graphic, MinorUnit_YAxis, Max_Value, 90, 10, 15, PenAxis, FontNormal, BrushFont, 2)
        End If
        'x-Achse
        TextPos = 15
        ' Daily mode for 2 to 36 days. Example: 31 days gives a step of 140 / 30 ≈ 4.67, so the
        ' first day sits at x = 15 and the last at 155. A period of 1 day or less falls through to
        ' the monthly branch.
        If NumDays > 1 And NumDays <= 36 Then   'Anzahl Tage <= 1 Monat
            fStep_XAxis = 140 / (NumDays - 1)
            Call Determine_DayIndicators(DayIndic, NumDays)
            If TableDevelopment(0).Rows.Count > 0 Then
                For j = 0 To TableDevelopment(0).Rows.Count - 1
                    ' Each date label is expected as "<text>-<n>": the first part is drawn on the
                    ' first label line and n (0 to 6) picks the weekday label drawn one text
                    ' height lower.
                    SplitArray = Split(CStr(TableDevelopment(0).Rows(j).Item(0)), "-")
                    Graphic.DrawString(SplitArray(0), FontNormal, BrushFont, TextPos - Graphic.MeasureString(SplitArray(0), FontNormal).Width / 2, 91)
                    Graphic.DrawString(DayIndic(CInt(SplitArray(1))), FontNormal, BrushFont, TextPos - Graphic.MeasureString(DayIndic(CInt(SplitArray(1))), FontNormal).Width / 2, 91 + Graphic.MeasureString("X", FontNormal).Height)
                    If GraphicOptions.Gitternetz = True Then
                        Graphic.DrawLine(PenGrid, TextPos, 90, TextPos, 10)
                    End If
                    TextPos = TextPos + fStep_XAxis
                Next
            End If
        ElseIf NumDays > 36 And NumMonths <= 3 Then     'Anzahl Monate <= 3
            fStep_XAxis = 140 / (NumWeeks - 1)
            If TableDevelopment(0).Rows.Count > 0 Then
                For j = 0 To TableDevelopment(0).Rows.Count - 1
                    Graphic.DrawString(CStr(TableDevelopment(0).Rows(j).Item(0)), FontNormal, BrushFont, TextPos - Graphic.MeasureString(CStr(TableDevelopment(0).Rows(j).Item(0)), FontNormal).Width / 2, 91)
                    If GraphicOptions.Gitternetz = True Then
                        Graphic.DrawLine(PenGrid, TextPos, 90, TextPos, 10)
                    End If
                    TextPos = TextPos + fStep_XAxis
                Next
            End If

        Else
            ' Monthly mode for longer periods. Labels are generated from the start month rather
            ' than read from the table rows, so their number equals NumMonths.
            fStep_XAxis = 140 / (NumMonths - 1)                 'horizontale Rasterlinien
            Call Determine_MonthIndicators(MonthIndic, NumMonths)
            If TableDevelopment(0).Rows.Count > 0 Then
                Dim myDate As Date = StartDate
                StartPos_XAxis = myDate.Month
                ' Month labels and their grid lines are drawn only if the step is wider than one
                ' "X"; otherwise the axis stays unlabelled.
                If Graphic.MeasureString("X", FontNormal).Width < fStep_XAxis = True Then      ' check if enough space for 12 month's secondly
                    For j = 1 To NumMonths
                        Graphic.DrawString(MonthIndic(StartPos_XAxis - 1), FontNormal, BrushFont, TextPos - Graphic.MeasureString(MonthIndic(StartPos_XAxis - 1), FontNormal).Width / 2, 91)
                        If GraphicOptions.Gitternetz = True Then
                            Graphic.DrawLine(PenGrid, TextPos, 90, TextPos, 10)
                        End If
                        TextPos = TextPos + fStep_XAxis
                        StartPos_XAxis = StartPos_XAxis + 1
                        ' Wraps from December back to January, e.g. a start in November yields
                        ' Nov, Dec, Jan, Feb.
                        If StartPos_XAxis = 13 Then
                            StartPos_XAxis = 1
                        End If
                    Next
                End If
            End If
        End If



        ' TextPos restarts at 15 for each series, so all series share the x-slots laid out for the
        ' labels.
        For i = 0 To UBound(SumExpName)
            ' Cycles through colour indices 0 to 9.
            If Counter_Color > 9 Then      'restart with first color
                Counter_Color = 0
            End If
            BrushDevelop.Color = GraphicOptions.DevelopmentColors(Counter_Color)
            PenDevelop.Color = GraphicOptions.DevelopmentColors(Counter_Color)
            ' The index advances for hidden series as well, so series i keeps the colour of legend
            ' row i whether or not others are shown.
            Counter_Color = Counter_Color + 1

            If SumExpShow(i) = True And TableDevelopment(i).Rows.Count > 0 Then
                TextPos = 15                                                            'initial x-position
                ' -1 means no previous dot yet, so the first drawn point gets no connecting line.
                fYold = -1
                For j = 0 To TableDevelopment(i).Rows.Count - 1
                    ' Amounts of -1 mark missing values: no dot is drawn, but the x-position still
                    ' advances below, and the next drawn dot is joined to the last drawn one
                    ' across the gap.
                    If TableDevelopment(i).Rows(j).Item(1) > -1 Then            'do not display -1
                        ' Scales the amount into the 80-unit-high frame. Example: MinorUnit_YAxis
                        ' = 1000 and an amount of 500 give fY = 90 - 0.5 * 80 = 50, halfway up the
                        ' axis.
                        fY = 90 - (TableDevelopment(i).Rows(j).Item(1) / MinorUnit_YAxis * 80)           'calculation of y-position
                        Graphic.FillEllipse(BrushDevelop, CSng(TextPos - 1), CSng(fY - 1), 2, 2)   'draw "dot"
                        If fYold > -1 Then
                            Graphic.DrawLine(PenDevelop, fX, fYold, TextPos, fY)    'draw line between new and old "dot"
                        End If
                        fYold = fY                                                  'memorize y-position of actual "dot" for next loop run
                        fX = TextPos
                    End If
                    TextPos = TextPos + fStep_XAxis                                 'set new x-position
                Next
            End If
        Next
        BrushDevelop.Dispose() : BrushBackground.Dispose() : BrushFont.Dispose() : PenAxis.Dispose() : PenGrid.Dispose() : PenDevelop.Dispose()
    End Sub
    ''' <summary>
    ''' Builds a four-column table (colour, name, total, share), binds it to the grid, then fits the
    ''' columns to the current EvalName layout and colours column 0 of each row in sequence. Under
    ''' "Development" column 0 holds the SumExpShow flags as editable checkboxes, which
    ''' Save_DevelopmentShowItems reads back.
    ''' </summary>
    Public Sub Show_LegendExp(ByVal SumExpName() As String, ByVal SumExpAmount() As Single, ByRef SumExpShow() As Boolean, ByRef GridView As DataGridView, ByVal SubCateg As Boolean)
        'show names of expenditures, sum of expenditures and % portion in GridView-element.
        'Details:
        '   SumExpName() ... string-array which contains the names of expenditures
        '   SumExpAmount() ... single-array which contains the sum of expenditures
        '   SumExpShow() ... array flags if a line should be shown or not
        '   GridView ... DataGridView-element (e.g. "dgvLegend")
        '   SubCateg ... boolean whether sub category is to be displayed (True) or not (False)

        Dim DTLegend As New DataTable
        Dim DRLegend As DataRow = Nothing
        Dim ColCounter As Integer = 0
        Dim i, Counter_Color As Integer
        Dim Sum_Categ, PercentSharet As Single
        Dim lanzeige As String = MainOptions.Language

        Sum_Categ = 0

        'columns of DataGridView are added
        If lanzeige = "Deutsch" Then
            DTLegend.Columns.Add("Farbe")
            If SubCateg = False Then
                DTLegend.Columns.Add("Kategorie")
            Else
                DTLegend.Columns.Add("Unterkategorie")
            End If
            DTLegend.Columns.Add("Summe")
            DTLegend.Columns.Add("Anteil")
        ElseIf lanzeige = "English" Then
            DTLegend.Columns.Add("Color")
            If SubCateg = False Then
                DTLegend.Columns.Add("Category")
            Else
                DTLegend.Columns.Add("Sub category")
            End If
            DTLegend.Columns.Add("Total")
            DTLegend.Columns.Add("Share")
        ElseIf lanzeige = "Espanol" Then
            DTLegend.Columns.Add("Color")
            If SubCateg = False Then
                DTLegend.Columns.Add("Categoría")
            Else
                DTLegend.Columns.Add("Sub categoría")
            End If
            DTLegend.Columns.Add("Total")
            DTLegend.Columns.Add("Compartir")
        Else
            DTLegend.Columns.Add("Farbe")
            If SubCateg = False Then
                DTLegend.Columns.Add("Kategorie")
            Else
                DTLegend.Columns.Add("Unterkategorie")
            End If
            DTLegend.Columns.Add("Summe")
            DTLegend.Columns.Add("Anteil")
        End If

        If EvalName = "Development" Then
            ' A Boolean column is shown by the DataGridView as a checkbox, which lets the user
            ' toggle a curve on or off.
            DTLegend.Columns.Item(0).DataType = GetType(System.Boolean)
        End If

        'create data table
        If IsNothing(SumExpName) = False And IsNothing(SumExpAmount) = False Then
            ' Rows are added only if the three arrays have equal bounds; otherwise the grid gets
            ' just the headers.
            If UBound(SumExpName) = UBound(SumExpAmount) And UBound(SumExpName) = UBound(SumExpShow) Then
                For i = 0 To UBound(SumExpName)
                    ' An amount of -1 or lower marks an error. Once Sum_Categ becomes -1 it stays
                    ' -1 for the rest of the loop, and every row's share then shows the error
                    ' text.
                    If SumExpAmount(i) > -1 And Sum_Categ > -1 Then
                        Sum_Categ = Sum_Categ + SumExpAmount(i)
                    Else
                        Sum_Categ = -1      'reset variable for error message
                    End If
                Next

                For i = 0 To UBound(SumExpName)
                    DRLegend = DTLegend.NewRow
                    If EvalName = "Development" Then
                        DRLegend.Item(0) = SumExpShow(i)
                    Else
                        DRLegend.Item(0) = ""                       'data will be filled with color later
                    End If

                    DRLegend.Item(1) = SumExpName(i)


                    ' Example: 12.5 with currency "EUR" gives "12.50 EUR".
                    If SumExpAmount(i) > -1 Then
                        DRLegend.Item(2) = Format(SumExpAmount(i), "0.00") + " " + MainOptions.DefCurr.Name
                    Else
                        Select Case MainOptions.Language
                            Case "Deutsch"
                                DRLegend.Item(2) = "Fehler"
                            Case "English"
                                DRLegend.Item(2) = "Error"
                            Case "Espanol"
                                DRLegend.Item(2) = "Error"
                            Case Else
                                DRLegend.Item(2) = "Fehler"
                        End Select
                    End If


                    ' Example: amounts 30 and 70 give a total of 100 and shares "30.0 %" and "70.0
                    ' %". If either amount is -1, both shares show the error text.
                    If SumExpAmount(i) > -1 And Sum_Categ > -1 Then
                        PercentSharet = SumExpAmount(i) / Sum_Categ * 100
                        DRLegend.Item(3) = Format(PercentSharet, "0.0") + " %"
                    Else
                        Select Case MainOptions.Language
                            Case "Deutsch"
                                DRLegend.Item(3) = "Fehler"
                            Case "English"
                                DRLegend.Item(3) = "Error"
                            Case "Espanol"
                                DRLegend.Item(3) = "Error"
                            Case Else
                                DRLegend.Item(3) = "Fehler"
                        End Select
                    End If

                    DTLegend.Rows.Add(DRLegend)
                Next
            End If
        End If

        ' Clearing the source first makes the grid rebuild its columns from the new table, so the
        ' index-based column settings below apply to fresh columns.
        GridView.DataSource = Nothing
        GridView.DataSource = DTLegend

        'justify the columns of the GridView
        GridView.Columns.Item(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        GridView.Columns.Item(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        'send command through all columns in order to avoid sorting
        GridView.Columns.Item(0).SortMode = DataGridViewColumnSortMode.NotSortable
        GridView.Columns.Item(1).SortMode = DataGridViewColumnSortMode.NotSortable
        GridView.Columns.Item(2).SortMode = DataGridViewColumnSortMode.NotSortable
        GridView.Columns.Item(3).SortMode = DataGridViewColumnSortMode.NotSortable

        'preview of evalution form (Tab-Pages)
        If EvalName = "Expenses" Then
            GridView.Columns.Item(0).ReadOnly = True
            GridView.Columns.Item(1).ReadOnly = True
            GridView.Columns.Item(2).ReadOnly = True
            GridView.Columns.Item(3).ReadOnly = True

            ' When values are not to be shown, the total column is removed after the widths are
            ' set. The share column then moves to index 2.
            If GraphicOptions.AusgWerteAnzeigen = False Then
                GridView.Columns.Item(0).Width = 50
                GridView.Columns.Item(1).Width = 145
                GridView.Columns.Item(2).Width = 90
                GridView.Columns.Item(3).Width = 50
                GridView.Columns.Remove(GridView.Columns.Item(2))
            Else
                GridView.Columns.Item(0).Width = 50
                GridView.Columns.Item(1).Width = 60
                GridView.Columns.Item(2).Width = 85
                GridView.Columns.Item(3).Width = 50
            End If

        ElseIf EvalName = "Development" Then
            GridView.Columns.Item(0).ReadOnly = False
            GridView.Columns.Item(1).ReadOnly = True
            GridView.Columns.Item(2).ReadOnly = True
            GridView.Columns.Item(3).ReadOnly = True
            GridView.Columns.Item(0).Width = 50
            GridView.Columns.Item(1).Width = 110
            GridView.Columns.Item(2).Width = 85
            GridView.Columns.Item(3).Width = 50
            ' Development has no share column. After removal the total is still at index 2, and
            ' its right alignment is set again.
            GridView.Columns.Remove(GridView.Columns.Item(3))
            GridView.Columns.Item(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Select Case MainOptions.Language
                Case "Deutsch"
                    btnSelect.Text = "Alle abwӓhlen"
                Case "English"
                    btnSelect.Text = "De-select all"
                Case "Espanol"
                    btnSelect.Text = "Deseleccionar todo"
                Case Else
                    btnSelect.Text = "Alle abwӓhlen"
            End Select
        End If

        'Fill cell with color information
        If GridView.RowCount > 0 Then
            ' Row colours wrap after the last entry of the palette in use: DistributionColors for
            ' Expenses, DevelopmentColors for Development. Because it counts per row, this mirrors
            ' the per-series colour index of the chart.
            Counter_Color = 0
            For i = 0 To GridView.RowCount - 1
                If EvalName = "Expenses" Then
                    GridView.Item(0, i).Style.BackColor = GraphicOptions.DistributionColors(Counter_Color)
                    If Counter_Color >= UBound(GraphicOptions.DistributionColors) Then
                        Counter_Color = 0
                    Else
                        Counter_Color = Counter_Color + 1
                    End If
                ElseIf EvalName = "Development" Then
                    GridView.Item(0, i).Style.BackColor = GraphicOptions.DevelopmentColors(Counter_Color)
                    If Counter_Color >= UBound(GraphicOptions.DevelopmentColors) Then
                        Counter_Color = 0
                    Else
                        Counter_Color = Counter_Color + 1
                    End If
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Reads the checkbox column of the legend grid and copies it into the show-flag array of the
    ''' current table (income, fixed or variable expenses), so the user's choice persists in form
    ''' state.
    ''' </summary>
    Private Sub Save_DevelopmentShowItems()
        'save user defined selection about which row shall be displayed
        Dim i As Integer = 0
        Dim Arr_ShowExp() As Boolean = Nothing   'temporary array for overtaking of evalutaion options
        If EvalName = "Development" Then            'Only save if actually developement tab is displayed
            If dgvLegend.RowCount > 0 Then          'tranfer data of column 0 from DataGrid into Array
                For i = 0 To dgvLegend.RowCount - 1
                    ' The array grows one element per grid row, so its upper bound ends up as
                    ' RowCount - 1.
                    ReDim Preserve Arr_ShowExp(i)
                    Arr_ShowExp(i) = CBool(dgvLegend.Item(0, i).Value)
                Next

                ' Only one of the three flag arrays is updated, chosen by TableName; any other
                ' name changes nothing.
                If TableName = "TabInc" Then
                    If IsNothing(Sum_ShowInc) = False Then
                        ' If the grid row count differs from the stored array length, the stored
                        ' flags are left unchanged instead of being partly overwritten.
                        If UBound(Arr_ShowExp) = UBound(Sum_ShowInc) Then
                            For i = 0 To UBound(Sum_ShowInc)
                                Sum_ShowInc(i) = Arr_ShowExp(i)
                            Next
                        End If
                    End If
                ElseIf TableName = "TabExpFix" Then
                    If IsNothing(Sum_ShowExpFix) = False Then
                        If UBound(Arr_ShowExp) = UBound(Sum_ShowExpFix) Then
                            For i = 0 To UBound(Sum_ShowExpFix)
                                Sum_ShowExpFix(i) = Arr_ShowExp(i)
                            Next
                        End If
                    End If
                ElseIf TableName = "TabExpVar" Then
                    If IsNothing(Sum_ShowExpVar) = False Then
                        If UBound(Arr_ShowExp) = UBound(Sum_ShowExpVar) Then
                            For i = 0 To UBound(Sum_ShowExpVar)
                                Sum_ShowExpVar(i) = Arr_ShowExp(i)
                            Next
                        End If
                    End If
                End If
            End If
        End If

    End Sub
#End Region

End Class
