' Handles the main form's events for the income, fixed-cost and variable-cost grids, the reward
' points grid and the summary labels. Before a table is changed, deleted from or redrawn, the
' handlers copy each grid's column widths and sort column and direction into MainOptions. Reward
' point handlers map the selected grid row back to a TableRewPoints row by matching name, balance
' and link values, then read or write that row. The totals form a chain: sum labels feed the
' overview labels through TextChanged, and the overview labels then call Update_ProfitOverview.
Partial Public Class frmHaupt
    Inherits System.Windows.Forms.Form

#Region "Private Handles - Kategorie-----------------------------------------------------------------------------------------"

#Region "Handles Verbindung-------------------------------------------------------------------------------------------------------"

    'Button im Panel 1 zum Change der Daten
    Private Sub btnExpVarChange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExpVarChange.Click
        'variable Kosten
        'Spaltenbreite in das mdlDataIn_Out Modul übertragen
        MainOptions.ColWidthExpVar_Categ = dgvExpVar.Columns(0).Width
        ' Columns are read by position 0 to 4, so the grid must keep at least five columns in this
        ' order for the width properties to match.
        MainOptions.ColWidthExpVar_SubCateg = dgvExpVar.Columns(1).Width
        MainOptions.ColWidthExpVar_Date = dgvExpVar.Columns(2).Width
        MainOptions.ColWidthExpVar_Amount = dgvExpVar.Columns(3).Width
        MainOptions.ColWidthExpVar_Curr = dgvExpVar.Columns(4).Width

        ' The sort column index and direction are saved together with the widths, before
        ' Change_Item_in_Table runs, so they hold the grid state as the user left it.
        MainOptions.SortExpVarColumn = dgvExpVar.SortedColumn.Index
        MainOptions.SortExpVarDirection = dgvExpVar.SortOrder

        ' The table, its view and the grid are passed together; the delete handlers below call
        ' Remove_Items_from_Table with the same kind of triple.
        Change_Item_in_Table(TableExpVar, TableExpVarView, dgvExpVar)
    End Sub

    'Button im Panel um Daten zu löschen "Einkommen"
    Private Sub btnIncDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIncDelete.Click
        'Einkommen
        'Spaltenbreite in das mdlDataIn_Out Modul übertragen
        MainOptions.ColWidthInc_Categ = dgvIncome.Columns(0).Width
        MainOptions.ColWidthInc_SubCateg = dgvIncome.Columns(1).Width
        MainOptions.ColWidthInc_Date = dgvIncome.Columns(2).Width
        MainOptions.ColWidthInc_Amount = dgvIncome.Columns(3).Width
        MainOptions.ColWidthInc_Curr = dgvIncome.Columns(4).Width

        MainOptions.SortIncColumn = dgvIncome.SortedColumn.Index
        MainOptions.SortIncDirection = dgvIncome.SortOrder

        ' The three delete handlers differ only in which grid, table and view they use and which
        ' MainOptions fields they fill.
        Remove_Items_from_Table(TableIncome, TableIncomeView, dgvIncome)
    End Sub

    'Button im Panme um Daten zu löschen "Fixe Kosten"
    Private Sub btnExpFixDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExpFixDelete.Click
        'Fixe Kosten
        'Spaltenbreite in das mdlDataIn_Out Modul übertragen
        MainOptions.ColWidthExpFix_Categ = dgvExpFix.Columns(0).Width
        MainOptions.ColWidthExpFix_SubCateg = dgvExpFix.Columns(1).Width
        MainOptions.ColWidthExpFix_Date = dgvExpFix.Columns(2).Width
        MainOptions.ColWidthExpFix_Amount = dgvExpFix.Columns(3).Width
        MainOptions.ColWidthExpFix_Curr = dgvExpFix.Columns(4).Width

        MainOptions.SortExpFixColumn = dgvExpFix.SortedColumn.Index
        MainOptions.SortExpFixDirection = dgvExpFix.SortOrder

        Remove_Items_from_Table(TableExpFix, TableExpFixView, dgvExpFix)
    End Sub

    'Button im Panel um Daten zu löschen "Variable Kosten"
    Private Sub btnExpVarDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExpVarDelete.Click
        'Variable Kosten
        'Spaltenbreite in das mdlDataIn_Out Modul übertragen
        MainOptions.ColWidthExpVar_Categ = dgvExpVar.Columns(0).Width
        MainOptions.ColWidthExpVar_SubCateg = dgvExpVar.Columns(1).Width
        MainOptions.ColWidthExpVar_Date = dgvExpVar.Columns(2).Width
        MainOptions.ColWidthExpVar_Amount = dgvExpVar.Columns(3).Width
        MainOptions.ColWidthExpVar_Curr = dgvExpVar.Columns(4).Width

        MainOptions.SortExpVarColumn = dgvExpVar.SortedColumn.Index
        MainOptions.SortExpVarDirection = dgvExpVar.SortOrder

        Remove_Items_from_Table(TableExpVar, TableExpVarView, dgvExpVar)
    End Sub

    'Datengrid: Doppelklick löst das Change funk. aus
    Private Sub dgvIncome_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgvIncome.DoubleClick
        ' Double-clicking a row runs the same path as the income change button, with the grid as
        ' sender.
        btnIncChange_Click(sender, e)
    End Sub
    Private Sub dgvIncome_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgvIncome.MouseDown
        ' Only the right mouse button is routed to GridView_RightClick; other buttons leave the
        ' grid's normal handling alone.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            GridView_RightClick(dgvIncome, e)
        End If
    End Sub
    Private Sub dgvIncome_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgvIncome.SelectionChanged
        ' Every selection change recomputes the subtotal of the selected rows into the remark
        ' label through Show_SubTotal.
        Show_SubTotal(dgvIncome, lblIncRem)
    End Sub

    Private Sub dgvExpFix_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgvExpFix.DoubleClick
        ' Same pattern as the income grid: double-click reuses the change button handler.
        btnExpFixChange_Click(sender, e)
    End Sub
    Private Sub dgvExpFix_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgvExpFix.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            GridView_RightClick(dgvExpFix, e)
        End If
    End Sub
    Private Sub dgvExpFix_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgvExpFix.SelectionChanged
        ' Subtotal for the fixed-cost selection goes to lblExpFixRem.
        Show_SubTotal(dgvExpFix, lblExpFixRem)
    End Sub

    Private Sub dgvExpVar_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgvExpVar.DoubleClick
        ' Double-click on the variable-cost grid reuses btnExpVarChange_Click, which saves widths
        ' and sort state before changing the item.
        btnExpVarChange_Click(sender, e)
    End Sub
    Private Sub dgvExpVar_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgvExpVar.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            GridView_RightClick(dgvExpVar, e)
        End If
    End Sub
    Private Sub dgvExpVar_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgvExpVar.SelectionChanged
        ' Subtotal for the variable-cost selection goes to lblExpVarRem.
        Show_SubTotal(dgvExpVar, lblExpVarRem)
    End Sub

#End Region

#Region "Handles Optionen---------------------------------------------------------------------------------------------------------"

    'Optionen Button
    Private Sub btnRewardMangage_Click(sender As System.Object, e As System.EventArgs) Handles btnRewardMangage.Click

        ' The options dialog is created for each click and shown modally further down.
        Dim FrmOpt As New frmOptions()

        ' The evaluation period index and date are kept here and restored at the end, so the
        ' category and currency refreshes below do not leave them changed.
        Dim prevEval As Integer = -1
        Dim prevDate As Date = Today

        'setzen der alten ComboBox BoxID und update des Datums
        prevEval = cmbEvalPeriod.SelectedIndex
        prevDate = dtpDate.Value

        'Spaltenbreite in das mdlDataIn_Out Modul übertragen
        MainOptions.ColWidthInc_Categ = dgvIncome.Columns(0).Width
        MainOptions.ColWidthInc_SubCateg = dgvIncome.Columns(1).Width
        MainOptions.ColWidthInc_Date = dgvIncome.Columns(2).Width
        MainOptions.ColWidthInc_Amount = dgvIncome.Columns(3).Width
        MainOptions.ColWidthInc_Curr = dgvIncome.Columns(4).Width

        'Spaltenbreite in das mdlDataIn_Out Modul übertragen
        MainOptions.ColWidthExpFix_Categ = dgvExpFix.Columns(0).Width
        MainOptions.ColWidthExpFix_SubCateg = dgvExpFix.Columns(1).Width
        MainOptions.ColWidthExpFix_Date = dgvExpFix.Columns(2).Width
        MainOptions.ColWidthExpFix_Amount = dgvExpFix.Columns(3).Width
        MainOptions.ColWidthExpFix_Curr = dgvExpFix.Columns(4).Width

        'Spaltenbreite in das mdlDataIn_Out Modul übertragen
        MainOptions.ColWidthExpVar_Categ = dgvExpVar.Columns(0).Width
        MainOptions.ColWidthExpVar_SubCateg = dgvExpVar.Columns(1).Width
        MainOptions.ColWidthExpVar_Date = dgvExpVar.Columns(2).Width
        MainOptions.ColWidthExpVar_Amount = dgvExpVar.Columns(3).Width
        MainOptions.ColWidthExpVar_Curr = dgvExpVar.Columns(4).Width

        'Spaltenbreite in das mdlDataIn_Out Modul übertragen Reward Tabelle
        MainOptions.ColWidthRewName = dgvRewardPoints.Columns(0).Width
        ' The reward grid has three columns, read by position as name, balance and link.
        MainOptions.ColWidthRewBalance = dgvRewardPoints.Columns(1).Width
        MainOptions.ColWidthRewLink = dgvRewardPoints.Columns(2).Width

        ' Sort state for all four grids is captured before the dialog opens, so the redraws after
        ' it can work with the values saved here.
        MainOptions.SortIncColumn = dgvIncome.SortedColumn.Index
        MainOptions.SortIncDirection = dgvIncome.SortOrder

        MainOptions.SortExpFixColumn = dgvExpFix.SortedColumn.Index
        MainOptions.SortExpFixDirection = dgvExpFix.SortOrder

        MainOptions.SortExpVarColumn = dgvExpVar.SortedColumn.Index
        MainOptions.SortExpVarDirection = dgvExpVar.SortOrder

        MainOptions.SortRewColumn = dgvRewardPoints.SortedColumn.Index
        MainOptions.SortRewDirection = dgvRewardPoints.SortOrder

        ' The dialog opens with its tab named "tabRewardPoints" selected; ShowDialog blocks, so
        ' everything after it runs with the options as the dialog left them.
        FrmOpt.tabOptions.SelectedTab = FrmOpt.tabOptions.TabPages("tabRewardPoints")
        FrmOpt.ShowDialog()

        ' Language texts are applied first, then the three data tables are redrawn.
        Set_Language_frmHaupt()

        Show_Table(TableIncome, TableIncomeView, dgvIncome)
        Show_Table(TableExpFix, TableExpFixView, dgvExpFix)
        Show_Table(TableExpVar, TableExpVarView, dgvExpVar)

        ' The tab count shows whether the reward tab is present: three tabs means absent, more
        ' than three means present. Example: ShowRewardPoints False with four tabs removes it;
        ' True with three tabs appends it at the end; any other combination changes nothing.
        If MainOptions.ShowRewardPoints = False And tabContentTable.TabPages.Count > 3 Then
            tabContentTable.TabPages.Remove(tabReward)
        ElseIf MainOptions.ShowRewardPoints And tabContentTable.TabPages.Count = 3 Then
            tabContentTable.TabPages.Add(tabReward)
        End If

        ' The reward grid is redrawn after the tab has been added or removed.
        Show_Table_RewardPoints()

        ' Categories, subcategories and currencies are reloaded, since the dialog may have changed
        ' their sources.
        Set_Categories()
        Set_SubCategories()
        Set_Currency()

        ' Restoring the saved index and date undoes any reset caused by the reloads above.
        cmbEvalPeriod.SelectedIndex = prevEval
        dtpDate.Value = prevDate
    End Sub

    Private Sub txtRewardPointsValue_Click(sender As System.Object, e As System.EventArgs) Handles txtRewardPointsValue.Click
        ' Clicking selects the whole value, so typing replaces it instead of appending.
        txtRewardPointsValue.SelectAll()
    End Sub

    Private Sub txtRewardPointsValue_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtRewardPointsValue.KeyPress
        Dim i As Integer
        Dim SelectedRow As Integer = -1
        Dim VarTableIndex As Integer = -1
        i = 0

        ' Only Enter does anything. An empty field is ignored and not cleared; a zero value or a
        ' missing selection skips the update but still clears the field.
        If e.KeyChar = ChrW(Keys.Enter) Then
            If Not txtRewardPointsValue.Text = "" Then
                ' The text is converted with CSng; the TextChanged handler keeps it passing
                ' through Kontr_TextBox_Zahl on every edit.
                If Not CSng(txtRewardPointsValue.Text) = 0 And dgvRewardPoints.SelectedRows.Count > 0 And Not IsNothing(TableRewPoints) Then
                    SelectedRow = dgvRewardPoints.SelectedRows(0).Index

                    If SelectedRow > -1 Then

                        'Richtigen Index der Tabelle bestimmen
                        For i = 0 To TableRewPoints.Rows.Count - 1
                            ' Grid column 1 is compared with table column 2, and grid column 2
                            ' with table column 3, so grid and table order differ. The first table
                            ' row with equal name, balance and link wins, so duplicate rows always
                            ' resolve to the earliest one.
                            If dgvRewardPoints.Item(0, SelectedRow).Value = TableRewPoints.Rows(i).Item(0) And _
                                CSng(dgvRewardPoints.Item(1, SelectedRow).Value) = TableRewPoints.Rows(i).Item(2) And _
                                dgvRewardPoints.Item(2, SelectedRow).Value = TableRewPoints.Rows(i).Item(3) Then
                                VarTableIndex = i
                                Exit For
                            End If
                        Next

                        ' Widths are stored before Show_Table_RewardPoints rebuilds the grid.
                        If VarTableIndex > -1 Then
                            MainOptions.ColWidthRewName = dgvRewardPoints.Columns(0).Width
                            MainOptions.ColWidthRewBalance = dgvRewardPoints.Columns(1).Width
                            MainOptions.ColWidthRewLink = dgvRewardPoints.Columns(2).Width

                            ' The new balance is written into table column 2, the same column that
                            ' the grid's balance was matched against.
                            TableRewPoints.Rows(VarTableIndex).Item(2) = CSng(txtRewardPointsValue.Text)
                            Show_Table_RewardPoints()
                            ' After the redraw, the row at the same grid position is selected
                            ' again, which is the edited row only if the redraw kept its position.
                            dgvRewardPoints.Rows(SelectedRow).Selected = True
                        End If

                    End If

                End If
                ' The field is cleared and keeps focus for the next entry, whether or not a row
                ' was updated.
                txtRewardPointsValue.Text = ""
                txtRewardPointsValue.Focus()
            End If
        End If
    End Sub

    Private Sub txtRewardPointsValue_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtRewardPointsValue.TextChanged
        ' The caret position is saved because assigning Text below moves the caret; text and caret
        ' go through Kontr_TextBox_Zahl and are then written back.
        Dim txt As Integer = txtRewardPointsValue.SelectionStart
        Dim st As String = txtRewardPointsValue.Text

        Kontr_TextBox_Zahl(st, txt)

        txtRewardPointsValue.Text = st
        txtRewardPointsValue.SelectionStart = txt

    End Sub

    Private Sub dgvRewardPoints_DoubleClick(sender As System.Object, e As System.EventArgs) Handles dgvRewardPoints.DoubleClick
        ' Double-clicking the reward grid opens the options dialog, the same as the reward button.
        btnRewardMangage_Click(sender, e)
    End Sub

    Private Sub dgvRewardPoints_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles dgvRewardPoints.MouseDown
        Dim i As Integer = 0
        Dim cumulHeight As Single = 0

        ' Here the left button is handled, and the click goes to GridView_RightClick before the
        ' link check.
        If dgvRewardPoints.Rows.Count > 0 Then
            If e.Button = MouseButtons.Left Then
                ' Summing all row heights gives the bottom edge of the rows. Example: header 23
                ' and three rows of 22 make rows span y 23 to 89, so a click at y 100 opens
                ' nothing.
                For i = 0 To dgvRewardPoints.Rows.Count - 1 'cumulate the hight of the rows
                    cumulHeight = cumulHeight + dgvRewardPoints.Rows(i).Height
                Next

                GridView_RightClick(dgvRewardPoints, e)

                'If call process explorer to open link
                If e.Y > dgvRewardPoints.ColumnHeadersHeight And e.Y < (dgvRewardPoints.ColumnHeadersHeight + cumulHeight) _
                    And e.X >= (dgvRewardPoints.Columns(0).Width + dgvRewardPoints.Columns(1).Width) Then
                    ' A click counts as on the link when x lies past the first two columns. Every
                    ' selected row with a non-empty link is opened; an error from Open_With_Shell
                    ' is shown in a message box instead of being raised.
                    For i = 0 To dgvRewardPoints.Rows.Count - 1
                        If dgvRewardPoints.Rows(i).Selected = True And Not CStr(dgvRewardPoints(2, i).Value) = "" Then
                            Try
                                Call Open_With_Shell(CStr(dgvRewardPoints(2, i).Value))
                            Catch ex As Exception
                                MsgBox(ex.Message, , MsgTitle)
                            End Try
                        End If
                    Next
                End If

            End If
        End If

    End Sub

    Private Sub dgvRewardPoints_MouseMove(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles dgvRewardPoints.MouseMove
        ' The hand cursor uses the same x limit as the click handler but no lower row bound, so
        ' empty space below the rows in the link column also shows it.
        If dgvRewardPoints.RowCount > 0 Then
            'If move the mouse to the url make cursor as hand
            If e.Y > dgvRewardPoints.ColumnHeadersHeight And e.X >= (dgvRewardPoints.Columns(0).Width + dgvRewardPoints.Columns(1).Width) Then
                dgvRewardPoints.Cursor = Cursors.Hand
            Else
                dgvRewardPoints.Cursor = Cursors.Default
            End If
        End If
    End Sub

    Private Sub dgvRewardPoints_SelectionChanged(sender As System.Object, e As System.EventArgs) Handles dgvRewardPoints.SelectionChanged
        Dim i As Integer
        Dim VarTableIndex As Integer = -1
        i = 0

        ' With no selection or no table, the else branch clears the remark and the value field.
        If dgvRewardPoints.SelectedRows.Count > 0 And Not IsNothing(TableRewPoints) Then

            'Richtigen Index der Tabelle bestimmen
            For i = 0 To TableRewPoints.Rows.Count - 1
                ' Same three-value matching as in the KeyPress handler; the first matching table
                ' row is used.
                If dgvRewardPoints.Item(0, dgvRewardPoints.SelectedRows(0).Index).Value = TableRewPoints.Rows(i).Item(0) And _
                    CSng(dgvRewardPoints.Item(1, dgvRewardPoints.SelectedRows(0).Index).Value) = TableRewPoints.Rows(i).Item(2) And _
                    dgvRewardPoints.Item(2, dgvRewardPoints.SelectedRows(0).Index).Value = TableRewPoints.Rows(i).Item(3) Then
                    VarTableIndex = i
                    Exit For
                End If
            Next

            If VarTableIndex > -1 Then
                ' The remark prefix follows MainOptions.Language, with German for any unknown
                ' value, followed by table column 1.
                Select Case MainOptions.Language
                    Case "Deutsch"
                        lblRewardRem.Text = "Besteht seit " & TableRewPoints.Rows(VarTableIndex).Item(1)
                    Case "English"
                        lblRewardRem.Text = "Existing since " & TableRewPoints.Rows(VarTableIndex).Item(1)
                    Case "Espanol"
                        lblRewardRem.Text = "Existe desde " & TableRewPoints.Rows(VarTableIndex).Item(1)
                    Case Else
                        lblRewardRem.Text = "Besteht seit " & TableRewPoints.Rows(VarTableIndex).Item(1)
                End Select

                ' Table column 4 is appended in parentheses only when it is non-empty.
                If TableRewPoints.Rows(VarTableIndex).Item(4) <> "" Then
                    lblRewardRem.Text = lblRewardRem.Text & "  (" & TableRewPoints.Rows(VarTableIndex).Item(4) & ")"
                End If
                ' The balance is copied into the value field, so it can be edited and confirmed
                ' with Enter.
                txtRewardPointsValue.Text = TableRewPoints.Rows(VarTableIndex).Item(2)
            End If

        Else
            lblRewardRem.Text = ""
            txtRewardPointsValue.Text = ""
        End If

    End Sub
#End Region

#Region "Kalkulation-------------------------------------------------------------------------------------------------------------"

    'Einnahmen
    Private Sub lblIncSumVal_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblIncSumVal.TextChanged
        ' Both language forms of the error word are checked, since the sum label may carry either.
        ' Otherwise an empty sum shows "0.00" and any other value is reformatted to two decimals,
        ' e.g. "1234.5" becomes "1234.50".
        If Not lblIncSumVal.Text = "Error" And Not lblIncSumVal.Text = "Fehler" Then
            If Not lblIncSumVal.Text = "" Then
                lblValOvervInc.Text = Format(CSng(lblIncSumVal.Text), "0.00")
            Else
                lblValOvervInc.Text = "0.00"
            End If
        Else
            ' The error word shown follows the current language, with German as the fallback.
            Select Case MainOptions.Language
                Case "Deutsch"
                    lblValOvervInc.Text = "Fehler"
                Case "English"
                    lblValOvervInc.Text = "Error"
                Case "Espanol"
                    lblValOvervInc.Text = "Error"
                Case Else
                    lblValOvervInc.Text = "Fehler"
            End Select
        End If
    End Sub

    'Fixe Ausgaben
    Private Sub lblExpFixSumVal_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblExpFixSumVal.TextChanged
        ' The expense overview is the fixed sum plus the variable sum, so a change to either label
        ' recomputes the total. Example: 100 and 25.5 give "125.50". If either label is empty, the
        ' result is "0.00" even when the other has a value.
        If Not lblExpFixSumVal.Text = "Error" And Not lblExpFixSumVal.Text = "Fehler" And _
            Not lblExpVarSumVal.Text = "Error" And Not lblExpVarSumVal.Text = "Fehler" Then
            If Not lblExpFixSumVal.Text = "" And Not lblExpVarSumVal.Text = "" Then
                lblValOvervExp.Text = Format(CSng(lblExpFixSumVal.Text) + CSng(lblExpVarSumVal.Text), "0.00")
            Else
                lblValOvervExp.Text = "0.00"
            End If
        Else
            Select Case MainOptions.Language
                Case "Deutsch"
                    lblValOvervExp.Text = "Fehler"
                Case "English"
                    lblValOvervExp.Text = "Error"
                Case "Espanol"
                    lblValOvervExp.Text = "Error"
                Case Else
                    lblValOvervExp.Text = "Fehler"
            End Select
        End If
    End Sub


    'Variable Ausgaben
    Private Sub lblExpVarSumVal_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblExpVarSumVal.TextChanged
        ' Same logic as the fixed-cost handler, so the total reflects both sums whichever label
        ' changes last.
        If Not lblExpFixSumVal.Text = "Error" And Not lblExpFixSumVal.Text = "Fehler" And _
            Not lblExpVarSumVal.Text = "Error" And Not lblExpVarSumVal.Text = "Fehler" Then
            If Not lblExpFixSumVal.Text = "" And Not lblExpVarSumVal.Text = "" Then
                lblValOvervExp.Text = Format(CSng(lblExpFixSumVal.Text) + CSng(lblExpVarSumVal.Text), "0.00")
            Else
                lblValOvervExp.Text = "0.00"
            End If
        Else
            Select Case MainOptions.Language
                Case "Deutsch"
                    lblValOvervExp.Text = "Fehler"
                Case "English"
                    lblValOvervExp.Text = "Error"
                Case "Espanol"
                    lblValOvervExp.Text = "Error"
                Case Else
                    lblValOvervExp.Text = "Fehler"
            End Select
        End If
    End Sub

#End Region

#End Region

#Region "FORMS-------------------------------------------------------------------------------------------------------"

    'Einnahmen Übersicht
    Private Sub lblValOvervInc_TextChanged(sender As Object, e As System.EventArgs) Handles lblValOvervInc.TextChanged
        ' Any change to an overview label, including setting it to an error word, runs
        ' Update_ProfitOverview; this is the last step of the chain.
        Update_ProfitOverview()
    End Sub

    'Ausgaben Übersicht
    Private Sub lblValOvervExp_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblValOvervExp.TextChanged
        ' The expense overview ends in the same recalculation as the income overview.
        Update_ProfitOverview()
    End Sub

#End Region

End Class
