' Handles the main form's buttons and the carry-over context menu for the income and fixed-expense
' grids. When the context menu opens, it looks up the carry-over row behind the selected grid
' entry through SelIdx_CarryOverTable and ticks the menu item whose caption matches that row's
' stored interval. Clicking an item hands an interval code to Change_CarryOverInterval, or deletes
' the row directly. The other buttons open modal dialogs or modeless tool windows. Several of them
' copy grid column widths and sort state into the shared MainOptions object and then redraw the
' tables with Show_Table, using the form's StartDate and EndDate.
Partial Public Class frmHaupt
    Inherits System.Windows.Forms.Form

#Region "--- Variables Declarations ------------------------------------------------- "

#End Region


#Region "--- Button Göö engl sp starten ------------------------------------------------------------------- "
    '-----------------------------------------------------------------------------------------------------------------------------------------------
    Private Sub cmnContextIncExpFix_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cmnContextIncExpFix.Opening
        '-----------------------------------------------------------------------------------------------------------------------------------------------
        Dim RowIdx As Integer = -1, ColIdx As Integer = 0

        ' All seven check marks are cleared first so that only one item is ticked after this
        ' opening. Without this, a tick left over from a previous opening would stay visible next
        ' to the new one.
        cmnWeekly.Checked = False : cmnBiWeekly.Checked = False : cmnMonthly.Checked = False : cmnQuarterly.Checked = False
        cmnYearly.Checked = False : cmnUserDefined.Checked = False : cmnRemove.Checked = False

        ' Only tab index 0 (income) and tab index 1 (fixed expenses) are handled here. On any
        ' other tab, every item stays unchecked and no row is looked up.
        If tabContentTable.SelectedIndex = 0 Then   'Income
            ' SelIdx_CarryOverTable maps the grid's current selection to a row of the carry-over
            ' table. A result of -1 is treated below as "this entry has no carry-over".
            RowIdx = SelIdx_CarryOverTable(dgvIncome, TableCarryOverIncome)
            ' This range check guards the Rows(RowIdx) access below. For example, with 4
            ' carry-over rows the accepted indexes are 0 to 3. An index of -1 or 4 falls through
            ' to the Remove branch.
            If RowIdx > -1 And RowIdx <= TableCarryOverIncome.Rows.Count - 1 Then
                ' Column 5 of the carry-over row holds the stored interval.
                ' TranslateIntervalCarryOver turns it into display text, which is compared with
                ' each item's caption. The match therefore depends on the captions and the
                ' translation using the same language. The first caption that matches wins.
                If cmnWeekly.Text = TranslateIntervalCarryOver(TableCarryOverIncome.Rows(RowIdx)(5)) Then
                    cmnWeekly.Checked = True : cmnWeekly.Select()
                ElseIf cmnBiWeekly.Text = TranslateIntervalCarryOver(TableCarryOverIncome.Rows(RowIdx)(5)) Then
                    cmnBiWeekly.Checked = True : cmnBiWeekly.Select()
                ElseIf cmnMonthly.Text = TranslateIntervalCarryOver(TableCarryOverIncome.Rows(RowIdx)(5)) Then
                    cmnMonthly.Checked = True : cmnMonthly.Select()
                ElseIf cmnQuarterly.Text = TranslateIntervalCarryOver(TableCarryOverIncome.Rows(RowIdx)(5)) Then
                    cmnQuarterly.Checked = True : cmnQuarterly.Select()
                ElseIf cmnYearly.Text = TranslateIntervalCarryOver(TableCarryOverIncome.Rows(RowIdx)(5)) Then
                    cmnYearly.Checked = True : cmnYearly.Select()
                Else
                    ' A stored interval that matches none of the five fixed captions is shown as
                    ' user-defined. So every valid row ends with exactly one ticked item.
                    cmnUserDefined.Checked = True : cmnUserDefined.Select()
                End If
            Else
                ' Ticking Remove when there is no valid carry-over row shows that the selected
                ' entry currently does not repeat.
                cmnRemove.Checked = True
                cmnRemove.Select()
            End If
        ElseIf tabContentTable.SelectedIndex = 1 Then   'Expenses Fixed
            ' This branch mirrors the income branch against the fixed-expense grid and table. A
            ' change to the matching logic has to be made in both branches.
            RowIdx = SelIdx_CarryOverTable(dgvExpFix, TableCarryOverExpFix)
            If RowIdx > -1 And RowIdx <= TableCarryOverExpFix.Rows.Count - 1 Then
                If cmnWeekly.Text = TranslateIntervalCarryOver(TableCarryOverExpFix.Rows(RowIdx)(5)) Then
                    cmnWeekly.Checked = True : cmnWeekly.Select()
                ElseIf cmnBiWeekly.Text = TranslateIntervalCarryOver(TableCarryOverExpFix.Rows(RowIdx)(5)) Then
                    cmnBiWeekly.Checked = True : cmnBiWeekly.Select()
                ElseIf cmnMonthly.Text = TranslateIntervalCarryOver(TableCarryOverExpFix.Rows(RowIdx)(5)) Then
                    cmnMonthly.Checked = True : cmnMonthly.Select()
                ElseIf cmnQuarterly.Text = TranslateIntervalCarryOver(TableCarryOverExpFix.Rows(RowIdx)(5)) Then
                    cmnQuarterly.Checked = True : cmnQuarterly.Select()
                ElseIf cmnYearly.Text = TranslateIntervalCarryOver(TableCarryOverExpFix.Rows(RowIdx)(5)) Then
                    cmnYearly.Checked = True : cmnYearly.Select()
                Else
                    cmnUserDefined.Checked = True : cmnUserDefined.Select()
                End If
            Else
                cmnRemove.Checked = True
                cmnRemove.Select()
            End If
        End If


    End Sub

    '*********************************************************************************************
    ' Subroutine:   cmnWeekly_Click, cmnBiWeekly_Click, cmnMonthly_Click, cmnQuarterly_Click,....
    ' Purpose:      Changes Interval of Carry Over
    '*********************************************************************************************
    '-----------------------------------------------------------------------------------------------------------------------------------------------
    Private Sub cmnWeekly_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnWeekly.Click
        '-----------------------------------------------------------------------------------------------------------------------------------------------
        Dim IdxCarryOver As Integer = -1
        ' Index 0 routes to the income grid and table. Every other tab index, not just 1, routes
        ' to the fixed-expense grid and table.
        If tabContentTable.SelectedIndex = 0 Then   'Income
            IdxCarryOver = SelIdx_CarryOverTable(dgvIncome, TableCarryOverIncome)
            ' The row index is passed on without a range check, so it may be -1. Handling it is
            ' left to Change_CarryOverInterval. The last argument is the interval code this menu
            ' item stands for.
            Call Change_CarryOverInterval(TableCarryOverIncome, dgvIncome, IdxCarryOver, "1_w")
        Else                                        'Expenes Fixed
            IdxCarryOver = SelIdx_CarryOverTable(dgvExpFix, TableCarryOverExpFix)
            Call Change_CarryOverInterval(TableCarryOverExpFix, dgvExpFix, IdxCarryOver, "1_w")
        End If
    End Sub

    ''' <summary>
    ''' Follows the same routing as cmnWeekly_Click and differs only in the interval code it passes.
    ''' </summary>
    Private Sub cmnBiWeekly_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnBiWeekly.Click
        Dim IdxCarryOver As Integer = -1
        If tabContentTable.SelectedIndex = 0 Then   'Income
            IdxCarryOver = SelIdx_CarryOverTable(dgvIncome, TableCarryOverIncome)
            Call Change_CarryOverInterval(TableCarryOverIncome, dgvIncome, IdxCarryOver, "2_w")
        Else                                        'Expenes Fixed
            IdxCarryOver = SelIdx_CarryOverTable(dgvExpFix, TableCarryOverExpFix)
            Call Change_CarryOverInterval(TableCarryOverExpFix, dgvExpFix, IdxCarryOver, "2_w")
        End If
    End Sub

    ''' <summary>
    ''' Follows the same routing as cmnWeekly_Click and differs only in the interval code it passes.
    ''' </summary>
    Private Sub cmnMonthly_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnMonthly.Click
        Dim IdxCarryOver As Integer = -1
        If tabContentTable.SelectedIndex = 0 Then   'Income
            IdxCarryOver = SelIdx_CarryOverTable(dgvIncome, TableCarryOverIncome)
            Call Change_CarryOverInterval(TableCarryOverIncome, dgvIncome, IdxCarryOver, "1_m")
        Else                                        'Expenes Fixed
            IdxCarryOver = SelIdx_CarryOverTable(dgvExpFix, TableCarryOverExpFix)
            Call Change_CarryOverInterval(TableCarryOverExpFix, dgvExpFix, IdxCarryOver, "1_m")
        End If
    End Sub

    ''' <summary>
    ''' Follows the same routing as cmnWeekly_Click and differs only in the interval code it passes.
    ''' </summary>
    Private Sub cmnQuarterly_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnQuarterly.Click
        Dim IdxCarryOver As Integer = -1
        If tabContentTable.SelectedIndex = 0 Then   'Income
            IdxCarryOver = SelIdx_CarryOverTable(dgvIncome, TableCarryOverIncome)
            Call Change_CarryOverInterval(TableCarryOverIncome, dgvIncome, IdxCarryOver, "3_m")
        Else                                        'Expenes Fixed
            IdxCarryOver = SelIdx_CarryOverTable(dgvExpFix, TableCarryOverExpFix)
            Call Change_CarryOverInterval(TableCarryOverExpFix, dgvExpFix, IdxCarryOver, "3_m")
        End If
    End Sub

    ''' <summary>
    ''' Follows the same routing as cmnWeekly_Click and differs only in the interval code it passes.
    ''' </summary>
    Private Sub cmnYearly_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnYearly.Click
        Dim IdxCarryOver As Integer = -1
        If tabContentTable.SelectedIndex = 0 Then   'Income
            IdxCarryOver = SelIdx_CarryOverTable(dgvIncome, TableCarryOverIncome)
            Call Change_CarryOverInterval(TableCarryOverIncome, dgvIncome, IdxCarryOver, "1_y")
        Else                                        'Expenes Fixed
            IdxCarryOver = SelIdx_CarryOverTable(dgvExpFix, TableCarryOverExpFix)
            Call Change_CarryOverInterval(TableCarryOverExpFix, dgvExpFix, IdxCarryOver, "1_y")
        End If
    End Sub

    ''' <summary>
    ''' Follows the same routing as cmnWeekly_Click, but passes the "userdef" code. What a
    ''' user-defined interval then involves is decided inside Change_CarryOverInterval.
    ''' </summary>
    Private Sub cmnUserDefined_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnUserDefined.Click
        Dim IdxCarryOver As Integer = -1
        If tabContentTable.SelectedIndex = 0 Then   'Income
            IdxCarryOver = SelIdx_CarryOverTable(dgvIncome, TableCarryOverIncome)
            Call Change_CarryOverInterval(TableCarryOverIncome, dgvIncome, IdxCarryOver, "userdef")
        Else                                        'Expenes Fixed
            IdxCarryOver = SelIdx_CarryOverTable(dgvExpFix, TableCarryOverExpFix)
            Call Change_CarryOverInterval(TableCarryOverExpFix, dgvExpFix, IdxCarryOver, "userdef")
        End If
    End Sub

    ''' <summary>
    ''' Remove does not go through Change_CarryOverInterval. It deletes the carry-over row from the
    ''' table itself, so the entry stops repeating.
    ''' </summary>
    Private Sub cmnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnRemove.Click
        Dim IdxCarryOver As Integer = -1
        If tabContentTable.SelectedIndex = 0 Then   'Income
            IdxCarryOver = SelIdx_CarryOverTable(dgvIncome, TableCarryOverIncome)
            ' The row is removed only when the index is not -1, the table has rows and the index
            ' is at most the last row. For example, with 2 rows, index 2 is rejected because 2 >
            ' 1. VB's And evaluates all three parts, but each is a plain comparison.
            If IdxCarryOver > -1 And TableCarryOverIncome.Rows.Count > 0 And IdxCarryOver <= TableCarryOverIncome.Rows.Count - 1 Then _
                TableCarryOverIncome.Rows.RemoveAt(IdxCarryOver)
        Else                                        'Expenes Fixed
            IdxCarryOver = SelIdx_CarryOverTable(dgvExpFix, TableCarryOverExpFix)
            If IdxCarryOver > -1 And TableCarryOverExpFix.Rows.Count > 0 And IdxCarryOver <= TableCarryOverExpFix.Rows.Count - 1 Then _
                TableCarryOverExpFix.Rows.RemoveAt(IdxCarryOver)
        End If
    End Sub


    ''' <summary>
    ''' The print dialog receives the current evaluation period, so it starts with the same date
    ''' range the grids show. NewStart is set before ShowDialog.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Dim frmPrint As New frmMainPrint
        frmPrint.StartDate = StartDate
        frmPrint.EndDate = EndDate
        frmPrint.NewStart = True
        ' ShowDialog is modal, so this handler only returns after the print dialog has been
        ' closed.
        frmPrint.ShowDialog()
    End Sub

    Private Sub btnExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExport.Click
        Dim frmExp As New frmExport

        ' The export dialog is opened modally without any values passed in.
        frmExp.ShowDialog()
    End Sub

    Private Sub btnImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImport.Click
        Dim frmImp As New frmImport

        frmImp.ShowDialog()

        ' These redraws run after the modal import dialog closes, whether or not anything was
        ' imported. They make imported income, expenses and reward points visible without
        ' reopening the form.
        Call Show_Table(TableIncome, TableIncomeView, dgvIncome)
        Call Show_Table(TableExpFix, TableExpFixView, dgvExpFix)
        Call Show_Table(TableExpVar, TableExpVarView, dgvExpVar)
        Call Show_Table_RewardPoints()

    End Sub
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        ' Close raises the form's closing events before the form goes away.
        Me.Close()
    End Sub

    Private Sub btnFullVersion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFullVersion.Click
        Dim frmActivate As New frmActivate

        ' The activation dialog is modal. Set_VersionMain runs after it closes in every case, so
        ' version-dependent state is refreshed whatever the user did in the dialog.
        frmActivate.ShowDialog()
        'checken ob registriert

        Call Set_VersionMain()
    End Sub


#End Region

#Region "--- Button Göö engl sp starten MIDDLE ------------------------------------------------------------------- "

    '-----------------------------------------------------------------------------------------------------------------------------------------------
    Private Sub cmbEvalPeriod_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbEvalPeriod.SelectedIndexChanged
        '-----------------------------------------------------------------------------------------------------------------------------------------------

        'hier werden die neuen Einstellungen in die Options geschrieben 29 00 08.01.2015

        Try
            ' Before the tables are rebuilt, each grid's current column widths are copied into
            ' MainOptions by column position. For the three money grids, positions 0 to 4 are
            ' category, subcategory, date, amount and currency. For the reward grid, positions 0
            ' to 2 are name, balance and link.
            MainOptions.ColWidthInc_Categ = dgvIncome.Columns(0).Width
            MainOptions.ColWidthInc_SubCateg = dgvIncome.Columns(1).Width
            MainOptions.ColWidthInc_Date = dgvIncome.Columns(2).Width
            MainOptions.ColWidthInc_Amount = dgvIncome.Columns(3).Width
            MainOptions.ColWidthInc_Curr = dgvIncome.Columns(4).Width

            MainOptions.ColWidthExpFix_Categ = dgvExpFix.Columns(0).Width
            MainOptions.ColWidthExpFix_SubCateg = dgvExpFix.Columns(1).Width
            MainOptions.ColWidthExpFix_Date = dgvExpFix.Columns(2).Width
            MainOptions.ColWidthExpFix_Amount = dgvExpFix.Columns(3).Width
            MainOptions.ColWidthExpFix_Curr = dgvExpFix.Columns(4).Width

            MainOptions.ColWidthExpVar_Categ = dgvExpVar.Columns(0).Width
            MainOptions.ColWidthExpVar_SubCateg = dgvExpVar.Columns(1).Width
            MainOptions.ColWidthExpVar_Date = dgvExpVar.Columns(2).Width
            MainOptions.ColWidthExpVar_Amount = dgvExpVar.Columns(3).Width
            MainOptions.ColWidthExpVar_Curr = dgvExpVar.Columns(4).Width

            MainOptions.ColWidthRewName = dgvRewardPoints.Columns(0).Width
            MainOptions.ColWidthRewBalance = dgvRewardPoints.Columns(1).Width
            MainOptions.ColWidthRewLink = dgvRewardPoints.Columns(2).Width

            'übergabe sortierrichtung
            MainOptions.SortIncColumn = dgvIncome.SortedColumn.Index
            ' SortedColumn is Nothing for a grid that has not been sorted, so the Index read
            ' throws. The empty Catch swallows that exception, which skips the remaining sort
            ' assignments in the block. The date and table refresh below still runs.
            MainOptions.SortIncDirection = dgvIncome.SortOrder

            MainOptions.SortExpFixColumn = dgvExpFix.SortedColumn.Index
            MainOptions.SortExpFixDirection = dgvExpFix.SortOrder

            MainOptions.SortExpVarColumn = dgvExpVar.SortedColumn.Index
            MainOptions.SortExpVarDirection = dgvExpVar.SortOrder

            MainOptions.SortRewColumn = dgvRewardPoints.SortedColumn.Index
            MainOptions.SortRewDirection = dgvRewardPoints.SortOrder

        Catch ex As Exception
        End Try

        ' The start and end dates are derived from the period chosen in cmbEvalPeriod. The redraws
        ' below come after this call so they use the new range.
        Call Determine_StartEndDates(StartDate, EndDate, cmbEvalPeriod, True)     'Determine StartDate; EndDate

        ' Only the three money grids are redrawn when the period changes. The reward-points grid
        ' is left as it is.
        Call Show_Table(TableIncome, TableIncomeView, dgvIncome)     'Show Table for Current Account
        Call Show_Table(TableExpFix, TableExpFixView, dgvExpFix)     '... for ExpFix
        Call Show_Table(TableExpVar, TableExpVarView, dgvExpVar)     '... for ExpVar
    End Sub

    '-----------------------------------------------------------------------------------------------------------------------------------------------


    '-----------------------------------------------------------------------------------------------------------------------------------------------
    Private Sub btnOverview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOverview.Click
        '-----------------------------------------------------------------------------------------------------------------------------------------------

        Dim frmEvalMain As New frmEvaluationMain

        ' The evaluation form receives the current period and the Name of the selected tab page,
        ' which tells it which table to evaluate. EvalName picks the kind of evaluation. Unlike
        ' Expenses and Development, the Overview is not limited to the full version.
        frmEvalMain.StartDate = StartDate
        frmEvalMain.EndDate = EndDate
        frmEvalMain.TableName = tabContentTable.SelectedTab.Name
        frmEvalMain.NewStart = True
        frmEvalMain.EvalName = "Overview"
        frmEvalMain.ShowDialog()

    End Sub

    '-----------------------------------------------------------------------------------------------------------------------------------------------
    Private Sub btnExpenses_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExpenses.Click
        '-----------------------------------------------------------------------------------------------------------------------------------------------
        Dim frmEvalMain As New frmEvaluationMain, frmEvalFuncFull As New frmAdvertiseFullVersion

        ' Both forms are constructed up front, but only one is shown. With FullVersion set the
        ' evaluation opens. Otherwise the advertising form opens, told through FunctionName which
        ' feature was requested.
        If MainOptions.FullVersion Then
            frmEvalMain.StartDate = StartDate
            frmEvalMain.EndDate = EndDate
            frmEvalMain.TableName = tabContentTable.SelectedTab.Name
            frmEvalMain.NewStart = True
            frmEvalMain.EvalName = "Expenses"
            frmEvalMain.ShowDialog()
        Else                                                    'Full Version only
            frmEvalFuncFull.FunctionName = "Expenses"
            frmEvalFuncFull.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Uses the same full-version gate as btnExpenses_Click, with "Development" as both the
    ''' evaluation name and the advertised function name.
    ''' </summary>
    Private Sub btnDevelop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDevelop.Click
        '-----------------------------------------------------------------------------------------------------------------------------------------------

        Dim frmEvalMain As New frmEvaluationMain, frmEvalFuncFull As New frmAdvertiseFullVersion

        If MainOptions.FullVersion Then
            frmEvalMain.StartDate = StartDate
            frmEvalMain.EndDate = EndDate
            frmEvalMain.TableName = tabContentTable.SelectedTab.Name
            frmEvalMain.NewStart = True
            frmEvalMain.EvalName = "Development"
            frmEvalMain.ShowDialog()
        Else
            frmEvalFuncFull.FunctionName = "Development"
            frmEvalFuncFull.ShowDialog()
        End If

    End Sub


#End Region

#Region "--- Button Göö engl sp starten ENDE  ------------------------------------------------------------------- "

    '-----------------------------------------------------------------------------------------------------------------------------------------------
    Private Sub btnOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOptions.Click
        '-----------------------------------------------------------------------------------------------------------------------------------------------
        Dim frmOptions As New frmOptions
        ' The period selection and the picked date are captured before the options dialog opens.
        ' They are written back at the very end, after language, tables and lists have been
        ' rebuilt.
        Dim SelIdxComboBox As Integer = -1, SelDate As Date = Today

        '14.02.13 aus Einstellungen
        SelIdxComboBox = cmbEvalPeriod.SelectedIndex
        SelDate = dtpDate.Value

        'hier werden die neuen Einstellungen in die Options geschrieben 29 00 08.01.2015

        MainOptions.ColWidthInc_Categ = dgvIncome.Columns(0).Width
        ' This repeats the layout capture from cmbEvalPeriod_SelectedIndexChanged. Here it runs
        ' before frmOptions opens, so MainOptions holds the current widths and sort state while
        ' the dialog is open.
        MainOptions.ColWidthInc_SubCateg = dgvIncome.Columns(1).Width
        MainOptions.ColWidthInc_Date = dgvIncome.Columns(2).Width
        MainOptions.ColWidthInc_Amount = dgvIncome.Columns(3).Width
        MainOptions.ColWidthInc_Curr = dgvIncome.Columns(4).Width

        MainOptions.ColWidthExpFix_Categ = dgvExpFix.Columns(0).Width
        MainOptions.ColWidthExpFix_SubCateg = dgvExpFix.Columns(1).Width
        MainOptions.ColWidthExpFix_Date = dgvExpFix.Columns(2).Width
        MainOptions.ColWidthExpFix_Amount = dgvExpFix.Columns(3).Width
        MainOptions.ColWidthExpFix_Curr = dgvExpFix.Columns(4).Width

        MainOptions.ColWidthExpVar_Categ = dgvExpVar.Columns(0).Width
        MainOptions.ColWidthExpVar_SubCateg = dgvExpVar.Columns(1).Width
        MainOptions.ColWidthExpVar_Date = dgvExpVar.Columns(2).Width
        MainOptions.ColWidthExpVar_Amount = dgvExpVar.Columns(3).Width
        MainOptions.ColWidthExpVar_Curr = dgvExpVar.Columns(4).Width

        MainOptions.ColWidthRewName = dgvRewardPoints.Columns(0).Width
        MainOptions.ColWidthRewBalance = dgvRewardPoints.Columns(1).Width
        MainOptions.ColWidthRewLink = dgvRewardPoints.Columns(2).Width

        'Sortierspalten übergeben
        MainOptions.SortIncColumn = dgvIncome.SortedColumn.Index
        MainOptions.SortIncDirection = dgvIncome.SortOrder

        MainOptions.SortExpFixColumn = dgvExpFix.SortedColumn.Index
        MainOptions.SortExpFixDirection = dgvExpFix.SortOrder

        MainOptions.SortExpVarColumn = dgvExpVar.SortedColumn.Index
        MainOptions.SortExpVarDirection = dgvExpVar.SortOrder

        MainOptions.SortRewColumn = dgvRewardPoints.SortedColumn.Index
        MainOptions.SortRewDirection = dgvRewardPoints.SortOrder

        ' The options dialog is modal. Everything after this line runs once it closes, whether or
        ' not any option was changed.
        frmOptions.ShowDialog()

        ' Language is applied before the tables are redrawn.
        Call Set_Language_frmHaupt()        'Set Language to be translated
        Call Show_Table(TableIncome, TableIncomeView, dgvIncome)     'Show Table for Current Account
        Call Show_Table(TableExpFix, TableExpFixView, dgvExpFix)     '... for ExpFix
        Call Show_Table(TableExpVar, TableExpVarView, dgvExpVar)     '... for ExpVar

        ' Reward points
        If MainOptions.ShowRewardPoints = False And tabContentTable.TabPages.Count > 3 Then
            ' The reward tab is removed only when the option is off and more than three pages
            ' exist. It is added back only when the option is on and exactly three pages exist.
            ' For example, 4 pages with the option off becomes 3 pages, and turning the option on
            ' again appends the tab as the last page.
            tabContentTable.TabPages.Remove(tabReward)
        ElseIf MainOptions.ShowRewardPoints = True And tabContentTable.TabPages.Count = 3 Then
            tabContentTable.TabPages.Add(tabReward)
        End If

        ' The reward-points grid is refreshed whether or not its tab is currently shown.
        Call Show_Table_RewardPoints()

        ' Categories, subcategories and currencies are reloaded after the options dialog.
        Call Set_Categories()
        Call Set_SubCategories()
        Call Set_Currency()

        ' Restoring the saved index raises SelectedIndexChanged if it differs from the current
        ' index. That runs cmbEvalPeriod_SelectedIndexChanged again, which re-saves the layout,
        ' recomputes the dates and redraws the tables. If the index is unchanged, no event fires.
        cmbEvalPeriod.SelectedIndex = SelIdxComboBox
        dtpDate.Value = SelDate

    End Sub

    '-----------------------------------------------------------------------------------------------------------------------------------------------
    Private Sub btnCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalc.Click
        '-----------------------------------------------------------------------------------------------------------------------------------------------
        Dim frmCalc As New frmTaschenrechner

        ' Show is modeless, so the calculator stays open next to the main form. Each click creates
        ' another new instance.
        frmCalc.Show()
    End Sub

    '-----------------------------------------------------------------------------------------------------------------------------------------------
    Private Sub btnCurrCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCurrCalc.Click
        'wechselkursrechner
        '-----------------------------------------------------------------------------------------------------------------------------------------------
        Dim frmCurrCalc As New frmWaehrRechner

        ' The currency calculator also opens modelessly, with a new window on every click.
        frmCurrCalc.Show()

    End Sub

    '-----------------------------------------------------------------------------------------------------------------------------------------------
    Private Sub btnShoppingList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShoppingList.Click
        'Einkaufsliste
        '-----------------------------------------------------------------------------------------------------------------------------------------------
        Dim frmList As New frmShoppingList

        ' The shopping list opens modelessly, and each click creates a separate instance.
        frmList.Show()

    End Sub

    '-----------------------------------------------------------------------------------------------------------------------------------------------
    Private Sub btnRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRegister.Click
        'anmelden
        '-----------------------------------------------------------------------------------------------------------------------------------------------

        Try
            ' The language stored in MainOptions picks the registration page. Espanol uses the
            ' English page, and any unrecognised language falls back to the German one. A failure
            ' to open the page is reported in a message box titled MsgTitle.
            Dim lan As String = MainOptions.Language
            Select Case lan
                Case Is = "Deutsch" : Open_With_Shell("http://www.vendor-site.example/php/registration/register.php?softw=HB&lan=de")
                Case Is = "English" : Open_With_Shell("http://www.vendor-site.example/php/registration/register.php?softw=HB&lan=en")
                Case Is = "Espanol" : Open_With_Shell("http://www.vendor-site.example/php/registration/register.php?softw=HB&lan=en")
                Case Else : Open_With_Shell("http://www.vendor-site.example/php/registration/register.php?softw=HB&lan=de")
            End Select
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, MsgTitle)
        End Try
    End Sub

    '-----------------------------------------------------------------------------------------------------------------------------------------------
    Private Sub btnContact_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnContact.Click
        'kontakt
        '-----------------------------------------------------------------------------------------------------------------------------------------------
        Dim lan As String = MainOptions.Language
        ' The contact page is chosen by language in the same way. English and Espanol share one
        ' page, and any other value gets the German page.
        Select Case lan
            Case Is = "Deutsch" : Open_With_Shell("http://www.vendor-site-de.example/kontakt.php")
            Case Is = "English" : Open_With_Shell("http://www.vendor-site.example/contact.php")
            Case Is = "Espanol" : Open_With_Shell("http://www.vendor-site.example/contact.php")
            Case Else : Open_With_Shell("http://www.vendor-site-de.example/kontakt.php")
        End Select

    End Sub

    '-----------------------------------------------------------------------------------------------------------------------------------------------
    Private Sub btnAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAbout.Click
        '-----------------------------------------------------------------------------------------------------------------------------------------------
        Dim frmAbout As New frmInfo

        ' The info dialog is modal and receives no values.
        frmAbout.ShowDialog()

    End Sub

    '-----------------------------------------------------------------------------------------------------------------------------------------------
    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        '-----------------------------------------------------------------------------------------------------------------------------------------------
        Dim lan As String = MainOptions.Language
        'hauptfhilfe

        Select Case lan
            ' Each language has its own help file, given as a path relative to the application. An
            ' unrecognised language opens the German index page.
            Case Is = "Deutsch" : Open_With_Shell("Source\Help\index.html")
            Case Is = "English" : Open_With_Shell("Source\Help\index_eng.html")
            Case Is = "Espanol" : Open_With_Shell("Source\Help\index_es.html")
            Case Else : Open_With_Shell("Source\Help\index.html")
        End Select

    End Sub


#End Region

End Class
