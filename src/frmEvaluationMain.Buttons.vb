' Handles the button, legend and period events of the evaluation window, switching between the
' overview, distribution and development views and redrawing the chart after each change. The
' handlers share form state: EvalName for the current view, TableName for the chosen income or
' expense table, the Sum_* arrays for each table, and StartDate and EndDate. Most handlers first
' set this state, then refill the legend through Show_LegendExp, then call Draw_Chart, so the
' chart is drawn from state that was just updated. Development data is rebuilt only when the
' development view is entered from another view, or when the period changes while that view is
' shown. Distribution, development and printing run only when MainOptions.FullVersion is True;
' otherwise an advertising dialog opens and is told which function was requested.
Partial Public Class frmEvaluationMain
    Inherits System.Windows.Forms.Form

    ' Declaration of variables for data handling main form
    ' ----------------------------------------------------


    Private Sub dgvLegend_DoubleClick(sender As Object, e As MouseEventArgs) Handles dgvLegend.DoubleClick
        ' i is the color index for the row being scanned; it advances with ClickedItem and wraps
        ' after the upper bound of DistributionColors, so with a bound of 9, rows 0 to 9 get
        ' colors 0 to 9 and row 10 gets color 0 again.
        Dim i As Integer = 0
        Dim NewFormEvaluationSubCateg As New frmEvaluationSubCateg
        Dim ClickedItem As Integer = -1

        ' Determing clicked item
        ' ----------------------
        If dgvLegend.RowCount > 0 Then
            ' Only the first selected row is handled, because Exit Sub ends the scan once that row
            ' is processed.
            For ClickedItem = 0 To dgvLegend.RowCount - 1
                If dgvLegend.Rows(ClickedItem).Selected Then

                    ' Changing color of picked element
                    ' --------------------------------
                    If EvalName = "Expenses" Then
                        ' In the distribution view, a double-click whose mouse X lies within the
                        ' first column's width edits that row's color; a click further right opens
                        ' the subcategory window for the category named in column 1.
                        If e.X <= dgvLegend.Columns.Item(0).Width Then
                            ' The dialog starts with the current color, and its result is not
                            ' checked; whatever Color the dialog holds afterwards is stored back.
                            cdlEvalMain.Color = GraphicOptions.DistributionColors(i)
                            cdlEvalMain.ShowDialog()
                            GraphicOptions.DistributionColors(i) = cdlEvalMain.Color
                        Else
                            NewFormEvaluationSubCateg.TableName = TableName
                            NewFormEvaluationSubCateg.CategName = CStr(dgvLegend.Item(1, ClickedItem).Value)
                            NewFormEvaluationSubCateg.ShowDialog()
                        End If
                    Else
                        ' Every view other than the distribution view uses the development
                        ' palette, indexed by the same wrapped i.
                        cdlEvalMain.Color = GraphicOptions.DevelopmentColors(i)
                        cdlEvalMain.ShowDialog()
                        GraphicOptions.DevelopmentColors(i) = cdlEvalMain.Color
                    End If

                    ' Refreshing colorlegend
                    ' ----------------------
                    If TableName = "TabInc" Then Call Show_LegendExp(Sum_NameInc, Sum_AmountInc, Sum_ShowInc, dgvLegend, False) Else If TableName = "TabExpFix" Then Call Show_LegendExp(Sum_NameExpFix, Sum_AmountExpFix, Sum_ShowExpFix, dgvLegend, False) Else If TableName = "TabExpVar" Then Call Show_LegendExp(Sum_NameExpVar, Sum_AmountExpVar, Sum_ShowExpVar, dgvLegend, False)

                    ' Refresh chart
                    ' -------------
                    Call Draw_Chart()
                    ' Leaving here keeps the wrap step below from running for the row that was
                    ' handled.
                    Exit Sub
                End If

                ' Determing color of clicked item
                ' -------------------------------
                If i >= UBound(GraphicOptions.DistributionColors) Then i = 0 Else i = i + 1
            Next
        End If

    End Sub

    ''' <summary>
    ''' The button toggles: if its caption is any of the three "select all" captions, every legend
    ''' check cell is set to True and the caption changes to the de-select text; otherwise every
    ''' cell is cleared and the caption changes back. Languages that are not recognised fall back to
    ''' the German captions.
    ''' </summary>
    Private Sub btnSelect_Click(sender As Object, e As EventArgs) Handles btnSelect.Click
        Dim i As Integer
        Dim Select_Option As Boolean = True

        i = 0

        ' The caption itself holds the toggle state, so the test accepts all three languages and
        ' keeps working after a language switch.
        If btnSelect.Text = "Alle auswӓhlen" Or btnSelect.Text = "Select all" Or btnSelect.Text = "Seleccionar todo" Then
            Select_Option = True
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
        Else
            Select_Option = False
            Select Case MainOptions.Language
                Case "Deutsch"
                    btnSelect.Text = "Alle auswӓhlen"
                Case "English"
                    btnSelect.Text = "Select all"
                Case "Espanol"
                    btnSelect.Text = "Seleccionar todo"
                Case Else
                    btnSelect.Text = "Alle auswӓhlen"
            End Select
        End If

        ' Column 0 holds the show flags; the selection is saved before the chart is redrawn.
        If dgvLegend.RowCount > 0 Then
            For i = 0 To dgvLegend.RowCount - 1
                dgvLegend.Item(0, i).Value = Select_Option
            Next
        End If

        ' Saving options for development
        ' ------------------------------
        Call Save_DevelopmentShowItems()

        ' Redrawing chart
        ' ---------------
        Call Draw_Chart()

    End Sub

    ' Exit evaluation window
    ' ----------------------

    Private Sub btnExit_Click(sender As Object, e As System.EventArgs) Handles btnExit.Click
        ' Closing the form ends the evaluation; nothing is saved here.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Printing is limited to the full version; the document name combines a localized prefix with
    ''' today's date.
    ''' </summary>
    Private Sub btnPrint_Click(sender As Object, e As System.EventArgs) Handles btnPrint.Click
        Dim NewFormAdvertiseFullVersion As New frmAdvertiseFullVersion

        If MainOptions.FullVersion = True Then
            Select Case MainOptions.Language
                Case "Deutsch"
                    prdEvalMain.DocumentName = "Haushaltsbuch_Auswertung_"
                Case "English"
                    prdEvalMain.DocumentName = "Household_Accounting_Book_Evaluation_"
                Case "Espanol"
                    prdEvalMain.DocumentName = "Household_Accounting_Book_Evaluación_"
                Case Else
                    prdEvalMain.DocumentName = "Haushaltsbuch_Auswertung_"
            End Select
            ' Format with "00" pads the month and day to two digits, so month 3 becomes 03 and the
            ' suffix always has eight digits.
            prdEvalMain.DocumentName = prdEvalMain.DocumentName & CStr(Today.Year) & Format(Today.Month, "00") & Format(Today.Day, "00")
            pdlEvalMain.Document = prdEvalMain

            ' Print runs only when the user confirms the print dialog with OK.
            If pdlEvalMain.ShowDialog = Windows.Forms.DialogResult.OK Then
                prdEvalMain.Print()
            End If
        Else
            ' FunctionName tells the advertising form which feature the user tried to open.
            NewFormAdvertiseFullVersion.FunctionName = "Print"
            NewFormAdvertiseFullVersion.ShowDialog()
        End If

    End Sub

    ''' <summary>
    ''' Select_Button receives the clicked view button, the other two view buttons and a localized
    ''' title; German is the fallback.
    ''' </summary>
    Private Sub btnOverview_Click(sender As Object, e As EventArgs) Handles btnOverview.Click
        Select Case MainOptions.Language
            Case "Deutsch"
                Call Select_Button(btnOverview, {btnExpenses, btnDevelop}, "Auswertung...Übersicht")
            Case "English"
                Call Select_Button(btnOverview, {btnExpenses, btnDevelop}, "Evaluation...Overview")
            Case "Espanol"
                Call Select_Button(btnOverview, {btnExpenses, btnDevelop}, "Evaluación...Vista general")
            Case Else
                Call Select_Button(btnOverview, {btnExpenses, btnDevelop}, "Auswertung...Übersicht")
        End Select
        ' EvalName is set before Draw_Chart so the chart is drawn for the overview; the overview
        ' needs no full version.
        EvalName = "Overview"
        grpExp.Visible = False
        grpEval.Visible = True
        ' The chart box is placed 5 pixels right of the visible option group and stretched to the
        ' right edge of tabMenu.
        picEval.Left = grpEval.Right + 5
        picEval.Width = tabMenu.Right - picEval.Left
        picEval.Left = grpEval.Right + 5
        picEval.Width = tabMenu.Right - picEval.Left
        Call Draw_Chart()
    End Sub

    ''' <summary>
    ''' The distribution view reuses grpExp with the select-all button hidden, so show flags can
    ''' only be changed row by row here.
    ''' </summary>
    Private Sub btnExpenses_Click(sender As Object, e As EventArgs) Handles btnExpenses.Click
        Dim NewFormAdvertiseFullVersion As New frmAdvertiseFullVersion

        If MainOptions.FullVersion = True Then
            Select Case MainOptions.Language
                Case "Deutsch"
                    Call Select_Button(btnExpenses, {btnOverview, btnDevelop}, "Auswertung...Verteilung")
                Case "English"
                    Call Select_Button(btnExpenses, {btnOverview, btnDevelop}, "Evaluation...Distribution")
                Case "Espanol"
                    Call Select_Button(btnExpenses, {btnOverview, btnDevelop}, "Evaluación...Distribución")
                Case Else
                    Call Select_Button(btnExpenses, {btnOverview, btnDevelop}, "Auswertung...Verteilung")
            End Select
            EvalName = "Expenses"
            grpEval.Visible = False
            grpExp.Visible = True
            btnSelect.Visible = False
            ' grpExp is moved to grpEval's top, so the group that replaces the hidden one appears
            ' in the same place.
            grpExp.Top = grpEval.Top
            picEval.Left = grpExp.Right + 5
            picEval.Width = tabMenu.Right - picEval.Left
            picEval.Left = grpExp.Right + 5
            picEval.Width = tabMenu.Right - picEval.Left

            ' The legend is refilled from the sums of the table named in TableName; any other name
            ' leaves the legend as it was.
            If TableName = "TabInc" Then Call Show_LegendExp(Sum_NameInc, Sum_AmountInc, Sum_ShowInc, dgvLegend, False) Else If TableName = "TabExpFix" Then Call Show_LegendExp(Sum_NameExpFix, Sum_AmountExpFix, Sum_ShowExpFix, dgvLegend, False) Else If TableName = "TabExpVar" Then Call Show_LegendExp(Sum_NameExpVar, Sum_AmountExpVar, Sum_ShowExpVar, dgvLegend, False)

            Call Draw_Chart()
        Else
            NewFormAdvertiseFullVersion.FunctionName = "Expenses"
            NewFormAdvertiseFullVersion.ShowDialog()
        End If
    End Sub

    Private Sub btnDevelop_Click(sender As Object, e As EventArgs) Handles btnDevelop.Click
        Dim NewFormAdvertiseFullVersion As New frmAdvertiseFullVersion

        If MainOptions.FullVersion = True Then
            ' Development tables are rebuilt only when switching in from another view; a repeated
            ' click reuses the existing tables, and period changes rebuild them in
            ' cmbEvalPeriod_SelectedIndexChanged.
            If EvalName <> "Development" Then
                ' A wait cursor is shown while all three tables (income, fixed and variable
                ' expenses) are rebuilt for the current dates.
                Me.Cursor = Cursors.WaitCursor
                Call Update_Development_Data(TableViewEvalInc, TableDevelopmentInc, Sum_NameInc, StartDate, EndDate)
                Call Update_Development_Data(TableViewEvalExpFix, TableDevelopmentExpFix, Sum_NameExpFix, StartDate, EndDate)
                Call Update_Development_Data(TableViewEvalExpVar, TableDevelopmentExpVar, Sum_NameExpVar, StartDate, EndDate)
                Me.Cursor = Cursors.Default
            End If
            Select Case MainOptions.Language
                Case "Deutsch"
                    Call Select_Button(btnDevelop, {btnOverview, btnExpenses}, "Auswertung...Entwicklung")
                Case "English"
                    Call Select_Button(btnDevelop, {btnOverview, btnExpenses}, "Evaluation...Development")
                Case "Espanol"
                    Call Select_Button(btnDevelop, {btnOverview, btnExpenses}, "Evaluación...Desarrollo")
                Case Else
                    Call Select_Button(btnDevelop, {btnOverview, btnExpenses}, "Auswertung...Entwicklung")
            End Select
            EvalName = "Development"
            grpEval.Visible = False
            grpExp.Visible = True
            ' Unlike the distribution view, this view shows btnSelect, so all items can be shown
            ' or hidden at once.
            btnSelect.Visible = True
            grpExp.Top = grpEval.Top
            picEval.Left = grpExp.Right + 5
            picEval.Width = tabMenu.Right - picEval.Left
            picEval.Left = grpExp.Right + 5
            picEval.Width = tabMenu.Right - picEval.Left

            If TableName = "TabInc" Then Call Show_LegendExp(Sum_NameInc, Sum_AmountInc, Sum_ShowInc, dgvLegend, False) Else If TableName = "TabExpFix" Then Call Show_LegendExp(Sum_NameExpFix, Sum_AmountExpFix, Sum_ShowExpFix, dgvLegend, False) Else If TableName = "TabExpVar" Then Call Show_LegendExp(Sum_NameExpVar, Sum_AmountExpVar, Sum_ShowExpVar, dgvLegend, False)

            Call Draw_Chart()
        Else
            NewFormAdvertiseFullVersion.FunctionName = "Development"
            NewFormAdvertiseFullVersion.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Recomputes the dates, then the evaluation data, then the development data if needed, then
    ''' the overview options, legend and chart, in that order.
    ''' </summary>
    Private Sub cmbEvalPeriod_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbEvalPeriod.SelectedIndexChanged
        ' Calculation start and end by period choosen
        ' -------------------------------------------
        If NewStart = True Then
            ' While NewStart is True, the first change passes False as the last argument; NewStart
            ' is then reset, so every later change passes True.
            Call Determine_StartEndDates(StartDate, EndDate, cmbEvalPeriod, False)
            NewStart = False
        Else
            Call Determine_StartEndDates(StartDate, EndDate, cmbEvalPeriod, True)
        End If

        ' Update all data on form
        ' -----------------------
        Call Update_Evaluation_Data(TableIncome, TableViewEvalInc, TableMonthlyDistrInc, TableDevelopmentInc, EvalSumInc, lblIncValue, Sum_NameInc, Sum_AmountInc, Sum_ShowInc, StartDate, EndDate)
        ' Each table is evaluated by the same routine with its own view, sums and value label, all
        ' for the same StartDate and EndDate.
        Call Update_Evaluation_Data(TableExpFix, TableViewEvalExpFix, TableMonthlyDistrExpFix, TableDevelopmentExpFix, EvalSumExpFix, lblExpFixValue, Sum_NameExpFix, Sum_AmountExpFix, Sum_ShowExpFix, StartDate, EndDate)
        Call Update_Evaluation_Data(TableExpVar, TableViewEvalExpVar, TableMonthlyDistrExpVar, TableDevelopmentExpVar, EvalSumExpVar, lblExpVarValue, Sum_NameExpVar, Sum_AmountExpVar, Sum_ShowExpVar, StartDate, EndDate)

        ' Update developmentdata
        ' ----------------------
        If EvalName = "Development" Then
            ' This runs after the evaluation update and takes the same view tables and dates. It
            ' runs only while the development view is shown; otherwise the tables are rebuilt when
            ' that view is next entered.
            Me.Cursor = Cursors.WaitCursor
            Call Update_Development_Data(TableViewEvalInc, TableDevelopmentInc, Sum_NameInc, StartDate, EndDate)
            Call Update_Development_Data(TableViewEvalExpFix, TableDevelopmentExpFix, Sum_NameExpFix, StartDate, EndDate)
            Call Update_Development_Data(TableViewEvalExpVar, TableDevelopmentExpVar, Sum_NameExpVar, StartDate, EndDate)
            Me.Cursor = Cursors.Default
        End If

        ' The monthly overview is enabled only when the range spans more than one calendar month;
        ' a range from the 1st to the 30th of one month disables it.
        If StartDate.Year <> EndDate.Year Or (StartDate.Year = EndDate.Year And StartDate.Month <> EndDate.Month) Then
            rdbOverviewMonthly.Enabled = True
        Else
            rdbOverviewMonthly.Enabled = False
            ' Total is forced so that the disabled monthly option is not left checked.
            rdbOverviewTotal.Checked = True
        End If

        ' Update legend
        ' -------------
        If TableName = "TabInc" Then Show_LegendExp(Sum_NameInc, Sum_AmountInc, Sum_ShowInc, dgvLegend, False) Else If TableName = "TabExpFix" Then Show_LegendExp(Sum_NameExpFix, Sum_AmountExpFix, Sum_ShowExpFix, dgvLegend, False) Else If TableName = "TabExpVar" Then Show_LegendExp(Sum_NameExpVar, Sum_AmountExpVar, Sum_ShowExpVar, dgvLegend, False)

        ' Refresh chart
        ' -------------
        Call Draw_Chart()
    End Sub

    ''' <summary>
    ''' The options dialog is modal; the legend and chart are refreshed after it closes, whatever
    ''' result it returns.
    ''' </summary>
    Private Sub btnOptions_Click(sender As Object, e As EventArgs) Handles btnOptions.Click
        Dim NewFormEvaluationOptions As New frmEvaluationOptions

        NewFormEvaluationOptions.ShowDialog()

        ' The legend is refilled before the chart is drawn, so any changed options appear in both.
        If TableName = "TabInc" Then Call Show_LegendExp(Sum_NameInc, Sum_AmountInc, Sum_ShowInc, dgvLegend, False) Else If TableName = "TabExpFix" Then Call Show_LegendExp(Sum_NameExpFix, Sum_AmountExpFix, Sum_ShowExpFix, dgvLegend, False) Else If TableName = "TabExpVar" Then Call Show_LegendExp(Sum_NameExpVar, Sum_AmountExpVar, Sum_ShowExpVar, dgvLegend, False)

        ' Draw chart
        ' ----------
        Call Draw_Chart()

    End Sub

    ''' <summary>
    ''' The help page is opened from a relative path chosen by language; any language not recognised
    ''' gets the German page.
    ''' </summary>
    Private Sub btnHelp_Click(sender As Object, e As EventArgs) Handles btnHelp.Click
        Select Case MainOptions.Language
            Case "Deutsch"
                Open_With_Shell("Source\Help\ausw_01.html")
            Case "English"
                Open_With_Shell("Source\Help\ausw_01_eng.html")
            Case "Espanol"
                Open_With_Shell("Source\Help\ausw_01_es.html")
            Case Else
                Open_With_Shell("Source\Help\ausw_01.html")
        End Select
    End Sub

    ''' <summary>
    ''' The contact page is chosen by language; Spanish uses the English page, and any language not
    ''' recognised uses the German page.
    ''' </summary>
    Private Sub btnContact_Click(sender As Object, e As EventArgs) Handles btnContact.Click
        Select Case MainOptions.Language
            Case "Deutsch"
                Open_With_Shell("http://www.vendor-de.example/kontakt.php")
            Case "English"
                Open_With_Shell("http://www.vendor.example/contact.php")
            Case "Espanol"
                Open_With_Shell("http://www.vendor.example/contact.php")
            Case Else
                Open_With_Shell("http://www.vendor-de.example/kontakt.php")
        End Select
    End Sub


End Class
