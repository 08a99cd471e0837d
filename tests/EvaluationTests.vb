Imports System.Reflection

''' <summary>
''' The evaluation window (frmEvaluationMain) as the main window's Evaluation tab opens it, with
''' entries recorded through the main window's input boxes. Charts are drawn with CreateGraphics,
''' so they are checked on the screen (Xvfb) by counting the pixels of a series' colour.
''' </summary>
Public Class EvaluationTests

    ' Clicks one of the main window's Evaluation buttons, runs Check on the evaluation window it
    ' shows modally and closes that window. A failure inside Check is thrown here.
    Private Shared Sub Evaluate(ByVal Main As frmHaupt, ByVal EvalButton As Button, ByVal Check As Action(Of frmEvaluationMain))
        ' The handler is registered before the button is pressed. The evaluation window is modal,
        ' so PerformClick returns only after it closes, and Check has to run while it is open.
        ' Closing the window inside the handler is what lets PerformClick return at all.
        WhenShown(Of frmEvaluationMain)(Sub(Eval)
                                            Check(Eval)
                                            Eval.Close()
                                        End Sub)
        ' The tab is selected first, as the user does, so the button is pressed on the visible
        ' page; the EvalButton passed in is one of this tab's controls.
        Main.tabMenu.SelectedTab = Main.tabEvaluation
        EvalButton.PerformClick()
        ThrowAnswerFault()
    End Sub

    ' Pixels of Colour in Box: the median of three shots, so that a window of another program
    ' passing over the chart on the shared display does not decide the count.
    Private Shared Function Pixels(ByVal Box As Control, ByVal Colour As Color) As Integer
        ' Three shots are counted, sorted, and the middle one is taken. Example: shots of 118, 0
        ' (covered by another window) and 120 sort to 0, 118, 120, so ElementAt(1) gives 118. A
        ' single odd shot, high or low, can never be the result.
        Return Enumerable.Range(0, 3).Select(Function(Shot) ShotPixels(Box, Colour)).OrderBy(Function(N) N).ElementAt(1)
    End Function

    ' One shot, taken after Box's window has been raised and repainted (the paint draws the chart).
    Private Shared Function ShotPixels(ByVal Box As Control, ByVal Colour As Color) As Integer
        ' The form holding the chart is moved and raised, not the chart control itself.
        Dim Window As Form = Box.FindForm()
        ' Moved to the screen's top left corner so the whole chart lies on the display and no part
        ' is cut off when it is copied from the screen.
        Window.Location = Point.Empty
        Window.Activate()
        ' Five rounds of DoEvents with a 20 ms pause, about 100 ms in all, let the move and the
        ' activation be processed before the window is raised and redrawn.
        For Pass As Integer = 1 To 5
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Next
        Window.BringToFront()
        ' Refresh repaints at once. Since the chart is drawn by the paint, this puts it on screen
        ' again even if another window had covered it.
        Window.Refresh()
        Application.DoEvents()
        ' CopyFromScreen takes screen coordinates, so the client area (the chart without its
        ' border) is converted first. Area then gives both the source point and the bitmap's size.
        Dim Area As Rectangle = Box.RectangleToScreen(Box.ClientRectangle)
        Using Shot As New Bitmap(Area.Width, Area.Height), G As Graphics = Graphics.FromImage(Shot)
            G.CopyFromScreen(Area.Location, Point.Empty, Area.Size)
            ' Every pixel is compared by its exact ARGB value, so a pixel mixed with another
            ' colour is not counted. The tests only use the count as more than zero, zero, or
            ' equal or unequal between two draws.
            Return (From X In Enumerable.Range(0, Area.Width) From Y In Enumerable.Range(0, Area.Height)
                    Where Shot.GetPixel(X, Y).ToArgb() = Colour.ToArgb()).Count()
        End Using
    End Function

    ''' <summary>
    ''' Column 0 is left out: in the legend it holds the series colour (as its BackColor) or, for
    ''' the development chart, a check box. The other cells are joined with "|"; a row Kleidung,
    ''' 160, 45.7 % reads "Kleidung|160.00 EUR|45.7 %" under en-US. CStr turns an empty cell into
    ''' "".
    ''' </summary>
    Private Shared Function Row(ByVal Grid As DataGridView, ByVal Index As Integer) As String
        Return String.Join("|", Enumerable.Range(1, Grid.ColumnCount - 1).Select(Function(C) CStr(Grid(C, Index).Value)))
    End Function

    ''' <summary>
    ''' Format uses the current culture, so 190 becomes "190,00 EUR" under de-DE and "190.00 EUR"
    ''' under en-US; the expected text is built with the culture the test runs under.
    ''' </summary>
    Private Shared Function Money(ByVal Amount As Single) As String
        Return Format(Amount, "0.00") & " EUR"
    End Function

    ''' <summary>
    ''' The Title values are the German captions the evaluation window has to carry for each chart.
    ''' </summary>
    <Theory>
    <InlineData("Overview", "Auswertung...Übersicht")>
    <InlineData("Expenses", "Auswertung...Verteilung")>
    <InlineData("Develop", "Auswertung...Entwicklung")>
    Public Sub EvaluationButton_OpensChartForMainWindowsPeriod(ByVal Name As String, ByVal Title As String)
        NewHome()
        Dim Main As frmHaupt = StartMain()
        Try
            RecordEntries(Main)
            ' Only the Overview is opened without the full version. Expenses and Develop need it,
            ' since otherwise the main window shows the full-version advertisement instead (see
            ' the last test).
            MainOptions.FullVersion = (Name <> "Overview")
            ' Index 1 is the year, in the order month, year, all data, user defined. The
            ' evaluation window has to take this period over, which is checked just below.
            Main.cmbEvalPeriod.SelectedIndex = 1
            Evaluate(Main, CType(Main.tabEvaluation.Controls("btn" & Name), Button),
                Sub(Eval)
                    Assert.Equal(Title, Eval.Text)
                    Assert.Equal(1, Eval.cmbEvalPeriod.SelectedIndex)
                    ' The four labels are income, fixed expenses, variable expenses and the result
                    ' for the year: 2000 − 800 − 350 = 850. The variable 350 is also the sum of
                    ' the two legend rows, 190 + 160.
                    Assert.Equal(New String() {Format(2000, "0.00"), Format(800, "0.00"), Format(350, "0.00"), Format(850, "0.00")},
                                 {Eval.lblIncValue.Text, Eval.lblExpFixValue.Text, Eval.lblExpVarValue.Text, Eval.lblProfitValue.Text})
                    ' Variable expenses are the series shown when the window opens, so the legend
                    ' lists their categories.
                    Assert.True(Eval.rdbExpVar.Checked)
                    Assert.Equal(2, Eval.dgvLegend.RowCount)
                    ' The expected order puts the larger sum first: Lebensmittel 190 before
                    ' Kleidung 160.
                    Assert.StartsWith("Lebensmittel|" & Money(190), Row(Eval.dgvLegend, 0))
                    Assert.StartsWith("Kleidung|" & Money(160), Row(Eval.dgvLegend, 1))
                    Select Case Name
                        Case "Overview"
                            Assert.True(Pixels(Eval.picEval, GraphicOptions.UebersSaeulenFarbe_3) > 0)
                        Case "Expenses"
                            ' This is the share column of the distribution legend: 160 of 350 is
                            ' 45.714 %, shown with one decimal as 45.7 %.
                            Assert.EndsWith(Format(45.7, "0.0") & " %", Row(Eval.dgvLegend, 1))
                            Assert.True(Pixels(Eval.picEval, GraphicOptions.DistributionColors(1)) > 0)
                        Case Else
                            ' In the development legend column 0 is a check box, and a category's
                            ' line is drawn while its box is checked.
                            Assert.True(CBool(Eval.dgvLegend(0, 1).Value))
                            Assert.True(Pixels(Eval.picEval, GraphicOptions.DevelopmentColors(1)) > 0)
                    End Select
                End Sub)
        Finally
            ' In Finally, so the main window is closed even when an assertion fails, and the next
            ' test starts without it.
            CloseMain()
        End Try
    End Sub

    ' A category whose sum is 0 (an imported 0.00) keeps its legend row when another category
    ' follows it in the table.
    <Fact>
    Public Sub ZeroSumCategory_KeepsItsLegendRow()
        ' NewHome's return value is used as the folder of the CSV file.
        Dim Csv As String = NewHome() & "zero.csv"
        Dim Main As frmHaupt = StartMain()
        Try
            ' The file is semicolon-separated, with a header line and vbLf line ends. The
            ' zero-amount category Zinsen is written before Gehalt, and Today.ToString writes the
            ' date in the current culture's format.
            File.WriteAllText(Csv, "Kategorie;Unterkategorie;Datum;Betrag;Währung" & vbLf & "Zinsen;;" & Today.ToString() & ";0;EUR" & vbLf &
                                   "Gehalt;;" & Today.ToString() & ";2000;EUR" & vbLf)
            Read_CSV_DEF(TableIncome, Csv)
            ' The Overview is used because it opens without the full version.
            Evaluate(Main, Main.btnOverview,
                Sub(Eval)
                    Assert.Equal(2, Eval.dgvLegend.RowCount)
                    ' Gehalt (2000) is expected first even though it follows Zinsen in the file.
                    ' Zinsen, with 0.00, still gets its row.
                    Assert.StartsWith("Gehalt|" & Money(2000), Row(Eval.dgvLegend, 0))
                    Assert.StartsWith("Zinsen|" & Money(0), Row(Eval.dgvLegend, 1))
                End Sub)
        Finally
            CloseMain()
        End Try
    End Sub

    ' Weeks of the development chart, from a start that the calendar still counts as the last week
    ' of the year before (Friday 1 January 2021 is in week 53 of 2020), within a year and across
    ' a year end.
    <Fact>
    Public Sub WeekCount_StartOrEndInLastWeekOfYearBefore()
        ' The routine fills all three counts through ByRef parameters; only Weeks is checked here.
        Dim Months, Weeks, Days As Integer
        ' Friday 1 January 2021 is in week 53 of 2020, and Sunday 28 February 2021 ends week 8 of
        ' 2021, so weeks 53 and 1 to 8 give 9.
        Determine_NumMonth_NumWeeks_NumDays(#1/1/2021#, #2/28/2021#, Months, Weeks, Days)
        Assert.Equal(9, Weeks)
        ' Wednesday 25 November 2020 is in week 48, and Saturday 2 January 2021 is still in week
        ' 53 of 2020, so weeks 48 to 53 give 6.
        Determine_NumMonth_NumWeeks_NumDays(#11/25/2020#, #1/2/2021#, Months, Weeks, Days)
        Assert.Equal(6, Weeks)
    End Sub

    <Theory>
    <InlineData("Overview")>
    <InlineData("Expenses")>
    <InlineData("Develop")>
    Public Sub PeriodComboBox_RedrawsForAnotherPeriod(ByVal Name As String)
        NewHome()
        Dim Main As frmHaupt = StartMain()
        Try
            RecordEntries(Main)
            ' The full version is on, so all three buttons open the evaluation window rather than
            ' the advertisement.
            MainOptions.FullVersion = True
            Evaluate(Main, CType(Main.tabEvaluation.Controls("btn" & Name), Button),
                Sub(Eval)
                    Dim Colour As Color = If(Name = "Overview", GraphicOptions.UebersSaeulenFarbe_3,
                                          If(Name = "Expenses", GraphicOptions.DistributionColors(1), GraphicOptions.DevelopmentColors(1)))
                    ' This is the count for the period the window opened with. The last step
                    ' returns to index 0 and expects the same count, so this period is the month.
                    Dim MonthPixels As Integer = Pixels(Eval.picEval, Colour)
                    ' The monthly option stays off while a single month is shown, and it is on for
                    ' the year, as checked after the switch.
                    Assert.False(Eval.rdbOverviewMonthly.Enabled)

                    ' Switching to the year raises the variable expenses from 250 to 350, so 100
                    ' of them lie in the year outside the current month. A changed pixel count
                    ' shows that the chart was drawn anew.
                    Eval.cmbEvalPeriod.SelectedIndex = 1
                    Assert.Equal(Format(350, "0.00"), Eval.lblExpVarValue.Text)
                    Assert.StartsWith("Kleidung|" & Money(160), Row(Eval.dgvLegend, 1))
                    Assert.True(Eval.rdbOverviewMonthly.Enabled)
                    Assert.NotEqual(MonthPixels, Pixels(Eval.picEval, Colour))

                    ' Back at the month, the label and the pixel count match the start, so drawing
                    ' the same period again gives the same chart.
                    Eval.cmbEvalPeriod.SelectedIndex = 0
                    Assert.Equal(Format(250, "0.00"), Eval.lblExpVarValue.Text)
                    Assert.Equal(MonthPixels, Pixels(Eval.picEval, Colour))
                End Sub)
        Finally
            CloseMain()
        End Try
    End Sub

    <Theory>
    <InlineData("Expenses")>
    <InlineData("Develop")>
    Public Sub LegendDoubleClickOnColour_ChangesThatSeriesColour(ByVal Name As String)
        NewHome()
        Dim Main As frmHaupt = StartMain()
        Try
            RecordEntries(Main)
            MainOptions.FullVersion = True
            ' Expenses use the distribution colours and Develop the development colours. Entry 1
            ' belongs to the second legend row, which the double click targets.
            Dim Colours As Color() = If(Name = "Expenses", GraphicOptions.DistributionColors, GraphicOptions.DevelopmentColors)
            ' Color is a structure, so Before keeps the old colour after entry 1 is changed.
            Dim Before As Color = Colours(1)
            Dim Chosen As Color = Nothing
            Evaluate(Main, CType(Main.tabEvaluation.Controls("btn" & Name), Button),
                Sub(Eval)
                    ' The colour dialog is a Form under Mono: pick a base colour and press OK.
                    WhenShown(Of Form)(
                        Sub(Dialog)
                            ' Single also requires the colour dialog to have exactly one Panel,
                            ' the preview of the chosen colour.
                            Dim Preview As Control = Dialog.Controls.Cast(Of Control)().Single(Function(C) C.GetType() Is GetType(Panel))
                            ' The base colour grid is found by its type name; each of its child
                            ' controls is one colour cell.
                            For Each Cell As Control In Dialog.Controls.Cast(Of Control)().Single(Function(C) C.GetType().Name = "BaseColorControl").Controls
                                ' OnClick is protected, so it is called through reflection; this
                                ' acts like a mouse click on the cell and sets the preview.
                                GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Cell, {EventArgs.Empty})
                                ' Cells are tried in order until one gives a colour other than
                                ' Before. This makes the chosen colour a real change even if the
                                ' first cell holds the current colour.
                                If Preview.BackColor.ToArgb() <> Before.ToArgb() Then Exit For
                            Next
                            Chosen = Preview.BackColor
                            Dialog.Controls.OfType(Of Button)().Single(Function(B) B.Text = "OK").PerformClick()
                        End Sub, "DialogForm")
                    ' An x of 5 lands inside the colour column (column 0) of row 1; a click
                    ' further right is tested in the next test. The dialog handler above is
                    ' registered before this double click shows the dialog.
                    DoubleClickLegend(Eval.dgvLegend, 1, 5)

                    ' The colour array entry, the legend's colour cell and the chart all have to
                    ' carry the new colour, and the old colour must be gone from the chart.
                    Assert.NotEqual(Before.ToArgb(), Chosen.ToArgb())
                    Assert.Equal(Chosen.ToArgb(), Colours(1).ToArgb())
                    Assert.Equal(Chosen.ToArgb(), Eval.dgvLegend(0, 1).Style.BackColor.ToArgb())
                    Assert.True(Pixels(Eval.picEval, Chosen) > 0)
                    Assert.Equal(0, Pixels(Eval.picEval, Before))
                End Sub)
        Finally
            CloseMain()
        End Try
    End Sub

    <Fact>
    Public Sub LegendDoubleClickRightOfColour_ChartsTheCategorysSubCategories()
        NewHome()
        Dim Main As frmHaupt = StartMain()
        Try
            RecordEntries(Main)
            MainOptions.FullVersion = True
            Evaluate(Main, Main.btnExpenses,
                Sub(Eval)
                    ' The first colour is noted so the check after the double click shows that
                    ' clicking right of the colour column left that colour unchanged.
                    Dim Before As Color = GraphicOptions.DistributionColors(0)
                    WhenShown(Of frmEvaluationSubCateg)(
                        Sub(SubCateg)
                            ' Row 0 of the legend is Lebensmittel, the larger expense category, so
                            ' its subcategories are the ones charted.
                            Assert.Equal("Verteilung Unterkategorien...Lebensmittel", SubCateg.Text)
                            Assert.Equal(2, SubCateg.dgvLegendSubCateg.RowCount)
                            ' Brot 150 and Obst 40 make up Lebensmittel's 190. 150/190 = 78.947 %
                            ' gives 78.9 %, and 40/190 = 21.053 % gives 21.1 %.
                            Assert.Equal("Brot|" & Money(150) & "|" & Format(78.9, "0.0") & " %", Row(SubCateg.dgvLegendSubCateg, 0))
                            Assert.Equal("Obst|" & Money(40) & "|" & Format(21.1, "0.0") & " %", Row(SubCateg.dgvLegendSubCateg, 1))
                            ' Subcategories are drawn with the distribution colours too, and the
                            ' second one uses entry 1.
                            Assert.True(Pixels(SubCateg.picEvalSubCateg, GraphicOptions.DistributionColors(1)) > 0)
                            ' Closed inside the handler so the double click returns and the test
                            ' goes on in the evaluation window.
                            SubCateg.Close()
                        End Sub)
                    ' The colour column's width plus 10 puts the click in the name cell of row 0.
                    DoubleClickLegend(Eval.dgvLegend, 0, Eval.dgvLegend.Columns(0).Width + 10)
                    Assert.Equal(Before, GraphicOptions.DistributionColors(0))
                End Sub)
        Finally
            CloseMain()
        End Try
    End Sub

    <Theory>
    <InlineData("Deutsch", "Alle abwӓhlen", "Alle auswӓhlen")>
    <InlineData("English", "De-select all", "Select all")>
    <InlineData("Espanol", "Deseleccionar todo", "Seleccionar todo")>
    Public Sub SelectAll_UnchecksThenChecksEveryDevelopmentLine(ByVal Language As String, ByVal DeselectAll As String, ByVal SelectAll As String)
        NewHome()
        Dim Main As frmHaupt = StartMain()
        Try
            RecordEntries(Main)
            MainOptions.FullVersion = True
            ' Set before the window opens, so its select button carries the caption in that
            ' language.
            MainOptions.Language = Language
            Evaluate(Main, Main.btnDevelop,
                Sub(Eval)
                    ' There is one line per legend row, and the two categories use development
                    ' colours 0 and 1.
                    Dim Lines As Color() = {GraphicOptions.DevelopmentColors(0), GraphicOptions.DevelopmentColors(1)}
                    Assert.Equal(DeselectAll, Eval.btnSelect.Text)

                    ' The first press unchecks every row: the caption turns to select all, and
                    ' neither line's colour is left on the chart.
                    Eval.btnSelect.PerformClick()
                    Assert.Equal(SelectAll, Eval.btnSelect.Text)
                    Assert.All(Enumerable.Range(0, 2), Sub(I) Assert.False(CBool(Eval.dgvLegend(0, I).Value)))
                    Assert.All(Lines, Sub(C) Assert.Equal(0, Pixels(Eval.picEval, C)))

                    ' The second press checks both rows again, and both lines come back.
                    Eval.btnSelect.PerformClick()
                    Assert.Equal(DeselectAll, Eval.btnSelect.Text)
                    Assert.All(Enumerable.Range(0, 2), Sub(I) Assert.True(CBool(Eval.dgvLegend(0, I).Value)))
                    Assert.All(Lines, Sub(C) Assert.True(Pixels(Eval.picEval, C) > 0))
                End Sub)
        Finally
            CloseMain()
        End Try
    End Sub

    <Theory>
    <InlineData("Expenses")>
    <InlineData("Develop")>
    Public Sub FullVersionEvaluations_AdvertiseInsteadOutsideTheFullVersion(ByVal Name As String)
        NewHome()
        Dim Main As frmHaupt = StartMain()
        Dim Advertised As String = Nothing
        Try
            RecordEntries(Main)
            ' Precondition: the full version is off, and this test does not switch it.
            Assert.False(MainOptions.FullVersion)
            ' Registered before the click, as Evaluate does for the evaluation window.
            WhenShown(Of frmAdvertiseFullVersion)(Sub(Advert)
                                                      Advertised = Advert.FunctionName
                                                      Advert.Close()
                                                  End Sub)
            Main.tabMenu.SelectedTab = Main.tabEvaluation
            CType(Main.tabEvaluation.Controls("btn" & Name), Button).PerformClick()
            ' The advertisement is handed the function's name, and Develop's button hands
            ' "Development" rather than its button name.
            Assert.Equal(If(Name = "Expenses", "Expenses", "Development"), Advertised)
            ' No evaluation window may be open afterwards, because the advertisement takes its
            ' place.
            Assert.Empty(Application.OpenForms.OfType(Of frmEvaluationMain)())
        Finally
            CloseMain()
        End Try
    End Sub

End Class
