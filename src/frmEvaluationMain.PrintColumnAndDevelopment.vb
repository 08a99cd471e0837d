''' <summary> Main form for the analysis of expenses and income </summary>
Partial Public Class frmEvaluationMain
  Inherits Form

  ' La función Print_ColumnChart imprime un diagrama en columnas
  Private Sub Print_ColumnChart(ByRef Graphic As System.Drawing.Graphics, ByVal SumExpName() As String,
                                ByVal SumExpAmount() As Single, ByVal SumExpShow() As Boolean, ByVal Shadow As Boolean)

    Dim ColorIndex As Integer
    Dim PenBlack As New Pen(Color.Black)
    Dim BrushItem As New SolidBrush(GraphicOptions.DistributionColors(0))
    Dim ShadowBrush As New SolidBrush(Color.Gray)

    Dim Maximum As Single = 0
    Dim IterationColumn As Integer = 0
    Dim BarWidth As Single = 0
    Dim DisplacementShadow As Single = 0

    Print_Legend(Graphic, SumExpName, SumExpAmount, SumExpShow, GraphicOptions.DistributionColors, GraphicOptions.AusgWerteAnzeigen)

    ' Rahmen zeichnen
    Graphic.DrawRectangle(PenBlack, PrintFrame_Chart)

    If Not IsNothing(SumExpName) And Not IsNothing(SumExpAmount) Then
      ' If the two arrays differ in length, only the legend and the frame are printed.
      If UBound(SumExpName) = UBound(SumExpAmount) Then

        ' Valor máximo calcular
        For IterationColumn = 0 To UBound(SumExpName)
          Maximum = Math.Max(Maximum, SumExpAmount(IterationColumn))
        Next IterationColumn
        If Maximum = 0 Then Maximum = 1

        ' Calcular anchura del gráfico en columnas
        BarWidth = PrintFrame_Chart.Width * 0.9 / (1.5 * (UBound(SumExpName) + 1) + 0.5)
        ' Each of n columns takes one bar width plus half a width of gap, with a closing half gap,
        ' so 90% of the frame width is split into 1.5n + 0.5 widths. For a frame 1000 wide with 4
        ' columns, 900 / 6.5 ≈ 138.5, and the shadow offset is a fifth of that, about 27.7.
        DisplacementShadow = BarWidth * 0.2

        ' The pen is thinned only after the frame is drawn, so the frame keeps the default width
        ' and the bars and axis are thin.
        PenBlack.Width = 0.1
        Dim xDiagramm As Single
        Dim yDiagramm As Single

        For IterationColumn = 0 To UBound(SumExpName)
          ' Si no hay suficientes colores se comienza de nuevo con el primero
          If ColorIndex > UBound(GraphicOptions.DistributionColors) Then ColorIndex = 0
          BrushItem.Color = GraphicOptions.DistributionColors(ColorIndex)

          ' Left margin of 5%, then half a bar of gap, then 1.5 bar widths per column.
          xDiagramm = PrintFrame_Chart.Left + PrintFrame_Chart.Width * 0.05 + 0.5 * BarWidth + IterationColumn * 1.5 * BarWidth
          ' The baseline sits at 90% of the frame height and the largest amount spans 80% of it.
          yDiagramm = PrintFrame_Chart.Top + PrintFrame_Chart.Height * 0.9 - SumExpAmount(IterationColumn) / Maximum * PrintFrame_Chart.Height * 0.8

          ' Amounts of -1 or below are not drawn, but their slot and their color are still used
          ' up.
          If SumExpAmount(IterationColumn) > -1 Then
            ' Sombra del gráfico

            If Shadow Then
              ' The shadow is shifted right and down by the offset and made shorter by the same
              ' amount, so its bottom ends on the same baseline as the bar.
              Graphic.FillRectangle(ShadowBrush, xDiagramm + DisplacementShadow, yDiagramm + DisplacementShadow, BarWidth, CSng(SumExpAmount(IterationColumn) / Maximum * PrintFrame_Chart.Height * 0.8 - DisplacementShadow))
            End If

            ' Gráfico
            Graphic.FillRectangle(BrushItem, xDiagramm, yDiagramm, BarWidth, CSng(SumExpAmount(IterationColumn) / Maximum * PrintFrame_Chart.Height * 0.8))
            Graphic.DrawRectangle(PenBlack, xDiagramm, yDiagramm, BarWidth, CSng(SumExpAmount(IterationColumn) / Maximum * PrintFrame_Chart.Height * 0.8))
          End If

          ' This advances for every column, drawn or not, so a column's color depends only on its
          ' position.
          ColorIndex += 1
        Next IterationColumn

        ' Eje x del gráfico
        Graphic.DrawLine(PenBlack, CSng(PrintFrame_Chart.Left + PrintFrame_Chart.Width * 0.05), CSng(PrintFrame_Chart.Top + PrintFrame_Chart.Height * 0.9),
                         CSng(PrintFrame_Chart.Left + PrintFrame_Chart.Width * 0.95), CSng(PrintFrame_Chart.Top + PrintFrame_Chart.Height * 0.9))
      End If
    End If
    ShadowBrush.Dispose()
    BrushItem.Dispose()
    PenBlack.Dispose()
  End Sub

  ' La función Print_DevelopmentChart imprime un diagrama de evolución (evolución de ingresos/gastos durante un periodo de tiempo
  ' elegido por el usuario)
  Private Sub Print_DevelopmentChart(ByRef Graphic As System.Drawing.Graphics, ByVal TableDevelopment() As DataTable, ByVal SumExpName() As String,
                                     ByVal SumExpAmount() As Single, ByVal SumExpShow() As Boolean)

    Dim PenBlack As New Pen(Color.Black)
    Dim PenLightGray As New Pen(Color.LightGray)
    Dim OutliningLine As New Pen(GraphicOptions.DevelopmentColors(0))
    Dim BrushItem As New SolidBrush(GraphicOptions.DevelopmentColors(0))

    Dim Maximum As Single = 0
    Dim NumberMonth As Integer = 0
    Dim NumberWeek As Integer = 0
    Dim NumberDay As Integer = 0

    Dim MeasurePieces As Single = 0
    Dim xDevelopmentOrigin As Single = 0
    Dim yDevelopmentOrigin As Single = 0
    Dim yPreviousPoint As Single
    Dim xPreviousPoint As Single
    Dim DistanceLineX As Single = 0
    Dim ColorIndex As Integer = 0

    Dim IterationMonth(11) As String
    Dim IterationWeek(6) As String

    Dim Start_End As String()
    Dim MonthDay As Integer
    Dim MonthWeek As Integer

    Print_Legend(Graphic, SumExpName, SumExpAmount, SumExpShow, GraphicOptions.DevelopmentColors, False)

    ' Rahmen zeichnen
    Graphic.DrawRectangle(PenBlack, PrintFrame_Chart)

    If Not IsNothing(SumExpName) Then
      ' Valor máximo encontrar
      Determine_NumMonth_NumWeeks_NumDays(StartDate, EndDate, NumberMonth, NumberWeek, NumberDay)

      For MonthDay = 0 To UBound(SumExpName)
        ' SumExpShow and TableDevelopment must have at least as many entries as SumExpName.
        If SumExpShow(MonthDay) And TableDevelopment(MonthDay).Rows.Count > 0 Then
          For MonthWeek = 0 To TableDevelopment(MonthDay).Rows.Count - 1
            ' Column 1 holds the value; CLng rounds it to a whole number before it is compared.
            Maximum = Math.Max(Maximum, CLng(TableDevelopment(MonthDay).Rows(MonthWeek)(1)))
          Next MonthWeek
        End If
      Next MonthDay

      PenBlack.Width = 0.1
      PenLightGray.Width = 0.1
      OutliningLine.Width = 1

      ' Líneas del eje de coordenadas
      Graphic.DrawLine(PenBlack, CSng(PrintFrame_Chart.Left + PrintFrame_Chart.Width * 0.1), CSng(PrintFrame_Chart.Top + PrintFrame_Chart.Height * 0.85),
                       CSng(PrintFrame_Chart.Right - PrintFrame_Chart.Width * 0.03), CSng(PrintFrame_Chart.Top + PrintFrame_Chart.Height * 0.85))
      Graphic.DrawLine(PenBlack, CSng(PrintFrame_Chart.Left + PrintFrame_Chart.Width * 0.1), CSng(PrintFrame_Chart.Top + PrintFrame_Chart.Height * 0.85),
                       CSng(PrintFrame_Chart.Left + PrintFrame_Chart.Width * 0.1), CSng(PrintFrame_Chart.Top + PrintFrame_Chart.Height * 0.05))

      If GraphicOptions.Gitternetz = True Then
        ' The points below are scaled by MeasurePieces, which this method changes nowhere else, so
        ' this call must come before the final loop.
        Zeichne_YSkalaDiagramm(Graphic, MeasurePieces, Maximum, PrintFrame_Chart.Top + PrintFrame_Chart.Height * 0.85, PrintFrame_Chart.Top + PrintFrame_Chart.Height * 0.05,
                               PrintFrame_Chart.Left + PrintFrame_Chart.Width * 0.1, PenLightGray, PrintFontNormal, Brushes.Black, PrintFrame_Chart.Width * 0.87)
      Else
        Zeichne_YSkalaDiagramm(Graphic, MeasurePieces, Maximum, PrintFrame_Chart.Top + PrintFrame_Chart.Height * 0.85, PrintFrame_Chart.Top + PrintFrame_Chart.Height * 0.05,
                               PrintFrame_Chart.Left + PrintFrame_Chart.Width * 0.1, PenBlack, PrintFontNormal, Brushes.Black, PrintFrame_Chart.Width * 0.0125)
      End If

      ' Se determina el punto de inicio para iniciar a pintar el diagrama
      xDevelopmentOrigin = PrintFrame_Chart.Left + PrintFrame_Chart.Width * 0.1

      ' Day axis for 2 to 36 days; the step divides the plot width by the gaps between days.
      If NumberDay > 1 And NumberDay <= 36 Then
        ' inferiores a 37 días

        ' La distancia del punto de inicio está calculada sobre el número de días
        DistanceLineX = PrintFrame_Chart.Width * 0.87 / (NumberDay - 1)

        Determine_DayIndicators(IterationWeek, NumberDay)

        ' Usar diagrama de días
        If TableDevelopment(0).Rows.Count > 0 Then
          ' Only the rows of the first table set the axis labels; every other series is stepped
          ' one slot per row, so its rows must line up with these.
          For MonthDay = 0 To TableDevelopment(0).Rows.Count - 1

            ' Column 0 is expected as "label-index": the part before the dash is printed, and the
            ' part after it picks one of the seven entries of IterationWeek.
            Start_End = Split(CStr(TableDevelopment(0).Rows(MonthDay)(0)), "-")

            Graphic.DrawString(Start_End(0), PrintFontNormal, Brushes.Black, xDevelopmentOrigin - Graphic.MeasureString(Start_End(0), PrintFontNormal).Width / 2,
                               PrintFrame_Chart.Top + PrintFrame_Chart.Height * 0.86)
            Graphic.DrawString(IterationWeek(CInt(Start_End(1))), PrintFontNormal, Brushes.Black, xDevelopmentOrigin - Graphic.MeasureString(IterationWeek(CInt(Start_End(1))), PrintFontNormal).Width / 2,
                               PrintFrame_Chart.Top + PrintFrame_Chart.Height * 0.86 + Graphic.MeasureString("X", PrintFontNormal).Height)

            ' Gitternetz - Wenn Aktiv Gitterlinien Ziehen
            If GraphicOptions.Gitternetz = True Then
              Graphic.DrawLine(PenLightGray, xDevelopmentOrigin, CSng(PrintFrame_Chart.Top + PrintFrame_Chart.Height * 0.85), xDevelopmentOrigin, CSng(PrintFrame_Chart.Top + PrintFrame_Chart.Height * 0.05))
            End If

            xDevelopmentOrigin = xDevelopmentOrigin + DistanceLineX
          Next MonthDay
        End If


      ElseIf NumberDay > 36 And NumberMonth <= 3 Then
        ' Between 36 days and 3 months

        ' La distancia del punto de inicio está calculada sobre el número de semanas
        DistanceLineX = PrintFrame_Chart.Width * 0.87 / (NumberWeek - 1)

        If TableDevelopment(0).Rows.Count > 0 Then
          ' Recorremos hasta que lleguemos al final de la existencia de la tabla
          For MonthDay = 0 To TableDevelopment(0).Rows.Count - 1
            ' Ponemos el eje x
            Graphic.DrawString(CStr(TableDevelopment(0).Rows(MonthDay)(0)), PrintFontNormal, Brushes.Black, xDevelopmentOrigin - Graphic.MeasureString(CStr(TableDevelopment(0).Rows(MonthDay)(0)), PrintFontNormal).Width / 2,
                               PrintFrame_Chart.Top + PrintFrame_Chart.Height * 0.86)
            ' Hay gitter ? pues hay que pintar la línea de gitter
            If GraphicOptions.Gitternetz = True Then Graphic.DrawLine(PenLightGray, xDevelopmentOrigin, CSng(PrintFrame_Chart.Top + PrintFrame_Chart.Height * 0.85), xDevelopmentOrigin, CSng(PrintFrame_Chart.Top + PrintFrame_Chart.Height * 0.05))

            ' Al punto inicial debemos agregarle la distancia creada para la siguente linea
            xDevelopmentOrigin = xDevelopmentOrigin + DistanceLineX
          Next MonthDay
        End If
      Else
        ' Otherwise a month chart is used

        ' La distancia del punto de inicio está calculada sobre el número de meses
        DistanceLineX = PrintFrame_Chart.Width * 0.87 / (NumberMonth - 1)

        Determine_MonthIndicators(IterationMonth, NumberMonth)

        If TableDevelopment(0).Rows.Count > 0 Then
          ' MonthWeek now holds a month number from 1 to 12, starting at the month of StartDate.
          MonthWeek = StartDate.Month

          ' When the step is narrower than one character, neither month labels nor grid lines are
          ' drawn.
          If Graphic.MeasureString("X", PrintFontNormal).Width < DistanceLineX Then
            For MonthDay = 1 To NumberMonth
              ' Poner el nombre del mes en el eje de las x
              Graphic.DrawString(IterationMonth(MonthWeek - 1), PrintFontNormal, Brushes.Black, xDevelopmentOrigin - Graphic.MeasureString(IterationMonth(MonthWeek - 1), PrintFontNormal).Width / 2,
                                 PrintFrame_Chart.Top + PrintFrame_Chart.Height * 0.86)

              ' Hay gitter ? pues hay que pintar la línea de gitter
              If GraphicOptions.Gitternetz = True Then Graphic.DrawLine(PenLightGray, xDevelopmentOrigin, CSng(PrintFrame_Chart.Top + PrintFrame_Chart.Height * 0.86), xDevelopmentOrigin, CSng(PrintFrame_Chart.Top + PrintFrame_Chart.Height * 0.05))

              ' Al punto inicial debemos agregarle la distancia creada para la siguente linea
              xDevelopmentOrigin = xDevelopmentOrigin + DistanceLineX

              ' Y por último actualizamos el mes
              MonthWeek = MonthWeek + 1
              ' December wraps to January, so a period that crosses a year end labels correctly.
              If MonthWeek = 13 Then MonthWeek = 1
            Next MonthDay
          End If
        End If
      End If

      ' Bucle por todas las líneas
      For MonthDay = 0 To UBound(SumExpName)
        ' ¿Se ha terminado el color... comenzamos desde el principio
        If ColorIndex > UBound(GraphicOptions.DevelopmentColors) Then ColorIndex = 0
        ' The color advances for every series, shown or not, so each line keeps the color at its
        ' position in the same array passed to the legend.
        BrushItem.Color = GraphicOptions.DevelopmentColors(ColorIndex)
        OutliningLine.Color = GraphicOptions.DevelopmentColors(ColorIndex)
        ColorIndex = ColorIndex + 1

        If SumExpShow(MonthDay) And TableDevelopment(MonthDay).Rows.Count > 0 Then

          ' Resetear el punto de inicio
          xDevelopmentOrigin = PrintFrame_Chart.Left + PrintFrame_Chart.Width * 0.1
          ' -1 marks that no point has been drawn yet, so the first point gets no connecting line.
          yPreviousPoint = -1

          For MonthWeek = 0 To TableDevelopment(MonthDay).Rows.Count - 1

            ' Próximo punto de la línea
            If TableDevelopment(MonthDay).Rows(MonthWeek)(1) > -1 Then
              ' Actualizamos el punto hacia el que va
              yDevelopmentOrigin = CSng(PrintFrame_Chart.Top + PrintFrame_Chart.Height * 0.85 - TableDevelopment(MonthDay).Rows(MonthWeek)(1) / MeasurePieces * PrintFrame_Chart.Height * 0.8)
              ' El círculo indicador
              Graphic.FillEllipse(BrushItem, CSng(xDevelopmentOrigin - PrintFrame_Chart.Height * 0.01), CSng(yDevelopmentOrigin - PrintFrame_Chart.Height * 0.01),
                                  CSng(PrintFrame_Chart.Height * 0.02), CSng(PrintFrame_Chart.Height * 0.02))

              ' Sólo debe dibujarse la línea cuando se haya definido el punto anterior
              If yPreviousPoint > -1 Then
                Graphic.DrawLine(OutliningLine, xPreviousPoint, yPreviousPoint, xDevelopmentOrigin, yDevelopmentOrigin)
              End If

              ' Skipped values still advance x below, so later points stay in their own slot.
              yPreviousPoint = yDevelopmentOrigin
              xPreviousPoint = xDevelopmentOrigin
            End If

            ' Próxima línea vertical
            xDevelopmentOrigin = xDevelopmentOrigin + DistanceLineX
          Next MonthWeek
        End If

      Next MonthDay
    End If
    BrushItem.Dispose()
    OutliningLine.Dispose()
    PenLightGray.Dispose()
    PenBlack.Dispose()
  End Sub

  ''' <remarks> Called when the graphic needs to be drawn </remarks>
  Protected Overrides Sub OnPaint(e As PaintEventArgs)
    ' MyBase.OnPaint is not called, so handlers attached to the Paint event are not raised.
    Draw_Chart()
  End Sub

End Class
