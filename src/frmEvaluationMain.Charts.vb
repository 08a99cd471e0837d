Partial Public Class frmEvaluationMain
	Inherits Form

	''' <summary>
	''' Column 0 of each row holds the month, column 1 the year and column 2 the value; a value of
	''' -1 means nothing was entered.
	''' </summary>
	Dim TableMonthlyDistrInc, TableMonthlyDistrExpFix, _
	TableMonthlyDistrExpVar As DataTable

	''' <summary>
	''' Draws income next to stacked fixed plus variable expenses for each month from StartDate to
	''' EndDate, with a legend at the top and month labels under the baseline at y 90.
	''' </summary>
	Private Sub Draw_OverviewLong(ByRef Graphic As Graphics, _
	ByRef FontNormal As Font, ByVal Shadow As Boolean)

		'Einnahmen, fixe und variable Ausgaben absolut in einer Grafik

		Dim SolidBrushInc, SolidBrushExpFix, SolidBrushExpVar, _
		SolidBrushLightGray, SolidBrushBlack As SolidBrush
		Dim Col_IncExpFix_Delta As Single
		Dim NumMonths As Integer = 0
		Dim IsNumMonthEqual As Integer = -1
		Dim MaxValue As Single = 0
		Dim Month, Year As Integer
		Dim GraphicPen As Pen
		Dim Col_Height_0 As Single = 0
		Dim Col_Height_Mem As Single
		Dim n As Integer
		Dim MonthIndicator(11), StringIncExp(2) As String

		'solidbrushes with colors for painting columns
		SolidBrushInc = New SolidBrush(GraphicOptions.UebersSaeulenFarbe_1)
		SolidBrushExpFix = New SolidBrush(GraphicOptions.UebersSaeulenFarbe_2)
		SolidBrushExpVar = New SolidBrush(GraphicOptions.UebersSaeulenFarbe_3)

		'solidbrush with color for shadowing columns
		SolidBrushLightGray = New SolidBrush(Color.Gray)

		'solidbrush with color for texts
		SolidBrushBlack = New SolidBrush(Color.Black)

		'pen with color and size
		GraphicPen = New Pen(Color.Black)

		'calculate number of months (difference) between start and end dates
		If StartDate.Year = EndDate.Year Then
			NumMonths = EndDate.Month - StartDate.Month + 1
		Else
			' Start month 11 and end month 2 of the following year give (12 - 11 + 1) + 0 * 12 + 2
			' = 4 months.
			NumMonths = (12 - StartDate.Month + 1) + (EndDate.Year - StartDate.Year - 1) * 12 + EndDate.Month
		End If

		'determine the month names
		Determine_MonthIndicators(MonthIndicator, NumMonths)

		Select Case MainOptions.Language

			Case "Deutsch"
				StringIncExp(0) = "Einnahmen"
				StringIncExp(1) = "Fixe Ausg."
				StringIncExp(2) = "Var. Ausg."

			Case "English"
				StringIncExp(0) = "Income"
				StringIncExp(1) = "Fix exp."
				StringIncExp(2) = "Var. exp."

			Case "Espanol"
				StringIncExp(0) = "Ingresos"
				StringIncExp(1) = "Gast. fijos"
				StringIncExp(2) = "Gast. var."

			Case Else ' Languages not fully translated
				StringIncExp(0) = "Einnahmen"
				StringIncExp(1) = "Fixe Ausg."
				StringIncExp(2) = "Var. Ausg."

		End Select 'end case language

		'draw the little legend 
		'frame
		GraphicPen.Width = 0.1
		Graphic.DrawRectangle(GraphicPen, 20, 5, 120, 10)

		'draw main value box
		Graphic.FillRectangle(SolidBrushInc, 25, 8, 15, 4)

		'edge
		Graphic.DrawRectangle(GraphicPen, 25, 8, 15, 4)

		'text
		Graphic.DrawString(StringIncExp(0), FontNormal, SolidBrushBlack, 25 + 17, 7.5)

		'draw main value box
		Graphic.FillRectangle(SolidBrushExpFix, 65, 8, 15, 4)

		'edge
		Graphic.DrawRectangle(GraphicPen, 65, 8, 15, 4)

		'text
		Graphic.DrawString(StringIncExp(1), FontNormal, SolidBrushBlack, 65 + 17, 7.5)

		'draw main value box
		Graphic.FillRectangle(SolidBrushExpVar, 105, 8, 15, 4)

		'edge
		Graphic.DrawRectangle(GraphicPen, 105, 8, 15, 4)

		'text
		Graphic.DrawString(StringIncExp(2), FontNormal, SolidBrushBlack, 105 + 17, 7.5)

		'if any rows, then find maximum value
		'Income
		If TableMonthlyDistrInc.Rows.Count > 0 Then

			'for each row in the table
			For Row = 0 To TableMonthlyDistrInc.Rows.Count - 1

				MaxValue = Math.Max(MaxValue, TableMonthlyDistrInc.Rows(Row)(2))

			Next 'end of for

		End If 'income rows

		'fixed expenses
		If TableMonthlyDistrExpFix.Rows.Count > 0 Then

			'for each row in the table
			For Row = 0 To TableMonthlyDistrExpFix.Rows.Count - 1

				'save the maximum value in maxvalue
				MaxValue = Math.Max(MaxValue, TableMonthlyDistrExpFix.Rows(Row)(2))

				'if variable expenses, find corresponding value and add it to maxvalue
				If TableMonthlyDistrExpVar.Rows.Count > 0 Then

					'set find value to -1
					IsNumMonthEqual = -1

					'look for corresponding value
					For r = 0 To TableMonthlyDistrExpVar.Rows.Count - 1

						' The expense column is drawn stacked, so MaxValue must also cover fixed
						' plus variable of the same month and year, not only each value alone.
						If TableMonthlyDistrExpFix.Rows(Row)(0) = TableMonthlyDistrExpVar.Rows(r)(0) _
						And TableMonthlyDistrExpFix.Rows(Row)(1) = TableMonthlyDistrExpVar.Rows(r)(1) Then

							'is the height unequal -1 then the value is there
							If TableMonthlyDistrExpVar.Rows(r)(2) <> -1 Then
								' A matching row whose value is -1 leaves IsNumMonthEqual at -1,
								' so no sum is formed; only the first row for a month is used.
								IsNumMonthEqual = r
							End If 'fix value <> -1

							'found item - so leave loop
							Exit For

						End If ' end if in the same month/year

					Next r 'end variable expenses row

					'if found value then calculate the sum
					If IsNumMonthEqual > -1 Then
						MaxValue = _
						Math.Max(MaxValue, TableMonthlyDistrExpFix.Rows(Row)(2) + _
						TableMonthlyDistrExpVar.Rows(IsNumMonthEqual)(2))
					End If 'corresponding value found 

				End If 'variable expenses

			Next 'table row for EXPFIX

		End If 'EXPFIX table

		'variable expenses
		If TableMonthlyDistrExpVar.Rows.Count > 0 Then

			'for each row in the table
			For Row = 0 To TableMonthlyDistrExpVar.Rows.Count - 1

				'save the maximum value in maxvalue
				MaxValue = Math.Max(MaxValue, TableMonthlyDistrExpVar.Rows(Row)(2))

				'if fixed expenses, find corresponding value and add it to maxvalue
				If TableMonthlyDistrExpFix.Rows.Count > 0 Then

					'set find value to -1
					IsNumMonthEqual = -1

					'look for corresponding value
					For r = 0 To TableMonthlyDistrExpFix.Rows.Count - 1

						If TableMonthlyDistrExpVar.Rows(Row)(0) = TableMonthlyDistrExpFix.Rows(r)(0) _
						And TableMonthlyDistrExpVar.Rows(Row)(1) = TableMonthlyDistrExpFix.Rows(r)(1) Then

							'is the height unequal -1 then the value is there
							If TableMonthlyDistrExpFix.Rows(r)(2) <> -1 Then
								IsNumMonthEqual = r
							End If 'fix value <> -1

							'found item - so leave loop
							Exit For

						End If ' end if same month-year

					Next r 'end fixed expenses row loop

					'if found value then calculate the sum
					If IsNumMonthEqual > -1 Then
						MaxValue = _
						Math.Max(MaxValue, _
						TableMonthlyDistrExpVar.Rows(Row)(2) + _
						TableMonthlyDistrExpFix.Rows(IsNumMonthEqual)(2))

					End If 'corresponding value found

				End If 'fixed expenses

			Next 'table row for EXPVAR

		End If 'EXPVAR

		' With all values 0 or -1 every drawn height is 0, so a scale of 1 keeps the divisions defined.
		If MaxValue = 0 Then MaxValue = 1

		' Each month takes three column widths (income, expenses, gap) across 140 units; 12 months
		' give 140 / 12 / 3 = 3.89.
		Col_Height_0 = 140 / NumMonths / 3
		' Shadows are offset by 20% of a column width, e.g. 0.78 for 12 months.
		Col_IncExpFix_Delta = Col_Height_0 * 0.2

		' determine position of month fields
		If NumMonths < 40 Then

			Month = StartDate.Month
			' Labels are centered at 10 + 1.5 widths, the border between the income column and the
			' expense column of that month.
			Col_Height_Mem = 10 + Col_Height_0 * 1.5

			For n = 0 To NumMonths - 1

				' Only the month name is needed here, so the year is not tracked in this loop.
				If Month = 13 Then
					Month = 1
				End If

				Graphic.DrawString(MonthIndicator(Month - 1), FontNormal, SolidBrushBlack, Col_Height_Mem - Graphic.MeasureString(MonthIndicator(Month - 1), FontNormal).Width / 2, 92)

				Month = Month + 1
				Col_Height_Mem = Col_Height_Mem + Col_Height_0 * 3

			Next

		End If

		'now draw the columns
		Graphic.DrawLine(GraphicPen, 8, 90, 152, 90)
		' Columns start half a width right of x 10.
		Col_Height_Mem = 10 + Col_Height_0 / 2 ' minimum distance to y-axis

		'for every month (between startdate and enddate)
		Month = StartDate.Month
		Year = StartDate.Year
		For n = 0 To NumMonths - 1

			' The year moves on with the month wrap so rows are matched by month and year.
			If Month = 13 Then
				Month = 1
				Year = Year + 1
			End If
			'for all rows in income table
			If TableMonthlyDistrInc.Rows.Count > 0 Then

				For r = 0 To TableMonthlyDistrInc.Rows.Count - 1

					If TableMonthlyDistrInc.Rows(r)(0) = Month And _
					TableMonthlyDistrInc.Rows(r)(1) = Year Then

						'is value unequal to -1, then income was defined
						If TableMonthlyDistrInc.Rows(r)(2) <> -1 Then

							'draw column for income
							If Shadow = True Then
								' The shadow is shifted right and down by the delta, and its
								' height is reduced by the same delta so its bottom stays on the
								' baseline at 90.
								Graphic.FillRectangle(SolidBrushLightGray, _
								Col_Height_Mem + Col_IncExpFix_Delta, _
								90 + Col_IncExpFix_Delta - _
								(TableMonthlyDistrInc.Rows(r)(2) / MaxValue * 70), _
								Col_Height_0, (TableMonthlyDistrInc.Rows(r)(2) / MaxValue * 70 - Col_IncExpFix_Delta))
							End If

							' MaxValue maps to a height of 70 units above the baseline.
							Graphic.FillRectangle(SolidBrushInc, Col_Height_Mem, 90 - TableMonthlyDistrInc.Rows(r)(2) / MaxValue * 70, Col_Height_0, TableMonthlyDistrInc.Rows(r)(2) / MaxValue * 70)
							Graphic.DrawRectangle(GraphicPen, Col_Height_Mem, 90 - TableMonthlyDistrInc.Rows(r)(2) / MaxValue * 70, _
							Col_Height_0, TableMonthlyDistrInc.Rows(r)(2) / MaxValue * 70)

						End If

						' Only the first row for a month is drawn, even if it holds -1.
						Exit For

					End If

				Next

			End If 'end of if income table

			'find the wanted fixed expenses in expense list

			'items for stacked columns
			Dim ExpFix_Value As Single = 0
			' Both values stay 0 when a month has no row or holds -1, so a zero-height expense
			' column is drawn.
			Dim ExpVar_Value As Single = 0

			'if any fixed expenses
			If TableMonthlyDistrExpFix.Rows.Count > 0 Then

				'for every fixed expense row
				For r = 0 To TableMonthlyDistrExpFix.Rows.Count - 1

					'if expense row is for this column (month / year)
					If TableMonthlyDistrExpFix.Rows(r)(0) = Month And _
					TableMonthlyDistrExpFix.Rows(r)(1) = Year Then

						'if fix expense height is not -1, then save in variable for paint
						If TableMonthlyDistrExpFix.Rows(r)(2) > -1 Then

							ExpFix_Value = TableMonthlyDistrExpFix.Rows(r)(2)

						End If

						'leave the no longer needed loop
						Exit For

					End If 'if in correct row

				Next r

			End If 'if expense row

			'same thing, but with variable expenses
			If TableMonthlyDistrExpVar.Rows.Count > 0 Then

				'for every variable expense row
				For r = 0 To TableMonthlyDistrExpVar.Rows.Count - 1

					'if expense row is for this column (month / year)
					If TableMonthlyDistrExpVar.Rows(r)(0) = Month And _
					TableMonthlyDistrExpVar.Rows(r)(1) = Year Then

						'if var expense height is not -1, then save in variable for paint
						If TableMonthlyDistrExpVar.Rows(r)(2) > -1 Then

							ExpVar_Value = TableMonthlyDistrExpVar.Rows(r)(2)

						End If

						'leave the no longer needed loop
						Exit For

					End If 'if in correct row

				Next r

			End If 'if expense row

			' The expense shadow covers the combined height of both stacked parts.
			If Shadow Then
				Graphic.FillRectangle(SolidBrushLightGray, _
				Col_Height_Mem + Col_Height_0 + Col_IncExpFix_Delta, _
				90 + Col_IncExpFix_Delta - ((ExpFix_Value + _
				ExpVar_Value) / MaxValue * 70), Col_Height_0, _
				((ExpFix_Value + ExpVar_Value) / MaxValue * 70 - _
				Col_IncExpFix_Delta))
			End If

			' Fixed expenses form the lower part of the stacked column, right next to the income
			' column.
			Graphic.FillRectangle(SolidBrushExpFix, _
			Col_Height_Mem + Col_Height_0, 90 - ExpFix_Value / _
			MaxValue * 70, Col_Height_0, ExpFix_Value / _
			MaxValue * 70)

			Graphic.DrawRectangle(GraphicPen, Col_Height_Mem + _
			Col_Height_0, 90 - ExpFix_Value / MaxValue * 70, _
			Col_Height_0, ExpFix_Value / MaxValue * 70)

			' Variable expenses sit on top of the fixed part; their top is at the combined height.
			Graphic.FillRectangle(SolidBrushExpVar, _
			Col_Height_Mem + Col_Height_0, 90 - (ExpFix_Value + _
			ExpVar_Value) / MaxValue * 70, Col_Height_0, ExpVar_Value / _
			MaxValue * 70)

			Graphic.DrawRectangle(GraphicPen, Col_Height_Mem + Col_Height_0, _
			90 - (ExpFix_Value + ExpVar_Value) / MaxValue * 70, _
			Col_Height_0, ExpVar_Value / MaxValue * 70)

			'go on to the next month
			Month = Month + 1
			' Two columns plus one gap make three widths per month.
			Col_Height_Mem = Col_Height_Mem + 3 * Col_Height_0
		Next n

		SolidBrushInc.Dispose()
		SolidBrushExpFix.Dispose()
		SolidBrushExpVar.Dispose()
		SolidBrushLightGray.Dispose()
		SolidBrushBlack.Dispose()
		GraphicPen.Dispose()

	End Sub

	''' <summary>
	''' Draws one slice per item, sized by its share of the total; nothing is drawn if the arrays
	''' are missing, differ in length or sum to 0.
	''' </summary>
	Public Sub Draw_PieChart(ByRef Graphic As Graphics, _
	ByVal SumExpName() As String, ByVal SumExpAmount() As Single, _
	ByVal Shadow As Boolean)
		Dim n, ColorCounter As Integer
		Dim SolidBrushLightGray As SolidBrush

		Dim GraphicPen As Pen = New Pen(Color.Black)
		Dim SolidBrushExpStd As SolidBrush = New SolidBrush(GraphicOptions.DistributionColors(0))

		SolidBrushLightGray = New SolidBrush(Color.Gray)

		Dim SumExpAmountTotal As Single = 0
		' The shadow pie (72 wide at 49, 19) is centered at 85, 55, five units down and right of
		' the pie (80 wide at 40, 10) centered at 80, 50.
		Dim SumExpAmountShifted As Single = 9
		Dim Col_Height As Single
		Dim Col_Height_Next As Single

		If IsNothing(SumExpName) = False And IsNothing(SumExpAmount) = False Then

			If UBound(SumExpName) = UBound(SumExpAmount) Then

				' get the total sum
				For n = 0 To UBound(SumExpName)

					If SumExpAmount(n) > -1 Then
						SumExpAmountTotal = SumExpAmountTotal + SumExpAmount(n)
					Else
						SumExpAmountTotal = -1
						Exit For

					End If

				Next

				'if there is something entered
				If SumExpAmountTotal > -1 Then

					GraphicPen.Width = 0.1

					'found something, start the graphic
					If SumExpAmountTotal > 0 Then

						'paint shadow when selected
						If Shadow = True Then

							' The shadow is painted first so the slices cover it.
							Graphic.FillPie(SolidBrushLightGray, 40 + SumExpAmountShifted, 10 + SumExpAmountShifted, 72, 72, 0, 360)

						End If

						'paint the actual items

						Col_Height = 0
						' Col_Height holds the start angle in degrees; amounts 30 and 10 give
						' slices from 0 to 270 and from 270 to 360.
						ColorCounter = 0

						'for all items
						For n = 0 To UBound(SumExpName)

							'start again with the first color when all colors are used
							If ColorCounter > UBound(GraphicOptions.DistributionColors) Then
								' Colors repeat once all distribution colors are used.
								ColorCounter = 0
							End If

							'the item for the next column is the previous one plus the current value
							'calculate item ("anteil" in percent times 360 degrees)
							Col_Height_Next = Col_Height + SumExpAmount(n) / SumExpAmountTotal * 360

							SolidBrushExpStd.Color = GraphicOptions.DistributionColors(ColorCounter)

							'paint value
							Graphic.FillPie(SolidBrushExpStd, 40, 10, 80, 80, Col_Height, Col_Height_Next - Col_Height)

							'draw contour
							Graphic.DrawPie(GraphicPen, 40, 10, 80, 80, Col_Height, Col_Height_Next - Col_Height)

							'increase col_height for next item
							Col_Height = Col_Height_Next

							'go on to next color
							ColorCounter = ColorCounter + 1

						Next n

					End If
				End If

			End If

		End If

		GraphicPen.Dispose()
		SolidBrushExpStd.Dispose()
		SolidBrushLightGray.Dispose()

	End Sub

	''' <summary>
	''' Draws one column per item, scaled so the largest amount is 80 units high, with optional
	''' value labels and shadows.
	''' </summary>
	Public Sub Draw_ColumnChart(ByRef Graphic As Graphics, ByVal SumExpName() As String, ByVal SumExpAmount() As Single, ByVal FontNormal As Font, ByVal Shadow As Boolean)
		Dim n, ColorCounter As Integer
		Dim Col_Height As Single
		Dim SolidBrushLightGray As SolidBrush

		Dim GraphicPen As Pen = New Pen(Color.Black)
		Dim SolidBrushExpStd As SolidBrush = New SolidBrush(GraphicOptions.DistributionColors(0))

		SolidBrushLightGray = New SolidBrush(Color.Gray)
		Dim SolidBrushExpBga As SolidBrush = New SolidBrush(GraphicOptions.AusgHintergrundfarbe)
		Dim SolidBrushExpTextStd As SolidBrush = New SolidBrush(Color.Black)

		Dim ExpMax As Single = 0
		Dim FakExp As Single = 0
		Dim FakExpdelta As Single = 0
		Dim ItemY As Single

		If IsNothing(SumExpName) = False And IsNothing(SumExpAmount) = False Then

			If UBound(SumExpName) = UBound(SumExpAmount) Then

				' find the maximum
				For n = 0 To UBound(SumExpName)
					' ExpMax starts at 0, so -1 entries never raise it.
					ExpMax = Math.Max(ExpMax, SumExpAmount(n))
				Next n

				' With all amounts 0 or -1 every drawn height is 0, so a scale of 1 keeps the divisions defined.
				If ExpMax = 0 Then ExpMax = 1

				' width of a column
				FakExp = 140 / (1.5 * (UBound(SumExpName) + 1) + 0.5)

				' n items take 1.5 widths each plus 0.5 leading width in 140 units; 4 items give
				' 140 / 6.5 = 21.5 wide columns and a shadow offset of 4.3.
				FakExpdelta = FakExp * 0.2

				GraphicPen.Width = 0.1

				'now paint the columns
				'attention: Pen and Brush are different!
				For n = 0 To UBound(SumExpName)

					'start again with the first color when all colors are used
					If ColorCounter > UBound(GraphicOptions.DistributionColors) Then
						ColorCounter = 0
					End If

					SolidBrushExpStd.Color = GraphicOptions.DistributionColors(ColorCounter)

					'set col_height variable (x position of the column)
					Col_Height = 10 + 0.5 * FakExp + n * 1.5 * FakExp

					' Top of the column: the baseline 90 minus up to 80 units.
					ItemY = 90 - SumExpAmount(n) / ExpMax * 80

					' A -1 entry draws nothing but still takes its slot and uses up a color.
					If SumExpAmount(n) > -1 Then

						'if selected to show add item values
						If GraphicOptions.AusgWerteAnzeigen = True Then
							' draw background
							Graphic.FillRectangle(SolidBrushExpBga, Col_Height, _
							ItemY - Graphic.MeasureString("X", FontNormal).Height * 1.3F, _
							Graphic.MeasureString(Format(SumExpAmount(n), "0.00"), FontNormal).Width, _
							Graphic.MeasureString("X", FontNormal).Height * 1.3F)

							' write value of the column
							Graphic.DrawString(Format(SumExpAmount(n), "0.00"), FontNormal, SolidBrushExpTextStd, Col_Height, ItemY - Graphic.MeasureString("X", FontNormal).Height * 1.3)
						End If

						' paint the shadow
						If Shadow = True Then
							' Same shadow rule as the overview: shifted by the delta, with its
							' bottom kept at 90.
							Graphic.FillRectangle(SolidBrushLightGray, Col_Height + FakExpdelta, _
							ItemY + FakExpdelta, FakExp, SumExpAmount(n) / ExpMax * 80 - FakExpdelta)
						End If

						' paint column
						Graphic.FillRectangle(SolidBrushExpStd, Col_Height, _
						ItemY, FakExp, SumExpAmount(n) / ExpMax * 80)

						' draw contour
						Graphic.DrawRectangle(GraphicPen, Col_Height, ItemY, FakExp, SumExpAmount(n) / ExpMax * 80)
					End If

					'go on to next color
					ColorCounter = ColorCounter + 1

				Next n

				' The baseline is drawn last so it lies over the lower edges of the columns.
				Graphic.DrawLine(GraphicPen, 10, 90, 150, 90)

			End If

		End If

		GraphicPen.Dispose()
		SolidBrushExpStd.Dispose()
		SolidBrushLightGray.Dispose()
		SolidBrushExpBga.Dispose()
		SolidBrushExpTextStd.Dispose()

	End Sub

End Class
