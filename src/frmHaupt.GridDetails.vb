' Helpers of the main form that keep its grids, labels and carry-over tables in step. Carry-over
' tables have six columns: category, subcategory, date, amount, currency name and an interval
' string such as "1_m". A grid row and a table row count as the same item when their category,
' subcategory, amount and currency are equal, so the date is not part of that match.
' SelIdx_CarryOverTable returns a table index, or -1, that Change_CarryOverInterval takes to
' decide between editing an item and adding one. The subtotal, error and profit texts depend on
' MainOptions.Language, and any unknown language falls back to the German texts.
Partial Public Class frmHaupt
    Inherits System.Windows.Forms.Form

#Region " Private methodes (gui details) "

    ''' <summary>
    ''' The subtotal comes from ZwischenSumme, which fills SubTotal by reference. The label is
    ''' filled only while at least one row is selected. For example, three selected rows summing to
    ''' 12.5 give "3 items selected   /   sub total: 12.50" followed by the default currency name.
    ''' </summary>
    Private Sub Show_SubTotal(ByRef GridView As DataGridView, ByRef LabelRem As Label)

        ' Description: show subtotal of calculated amount in given GridView
        '
        ' Parameters:
        ' - Name of GridView (call by reference!)
        ' - Name of remark label (call by reference!)

        Dim SubTotal As Single = 0

        ' --- calculate subtotal
        Call ZwischenSumme(GridView, SubTotal)

        ' --- fill subtotal label

        If GridView.SelectedRows.Count > 0 Then

            ' ZwischenSumme's result is accepted only when it is above -1; a value of -1 or lower
            ' takes the currency-error branch, whatever the selection.
            If SubTotal > -1 Then

                ' Each language has its own singular and plural wording, because the count is
                ' written out only in the plural case.
                Select Case MainOptions.Language

                    Case Is = "Deutsch"

                        If GridView.SelectedRows.Count = 1 Then
                            LabelRem.Text = "1 Eintrag selektiert" & "   /   " & _
                                            "Zwischensumme: " & _
                                            Format(SubTotal, "0.00") & " " & _
                                            MainOptions.DefCurr.Name
                        Else
                            LabelRem.Text = GridView.SelectedRows.Count & " Eintrӓge selektiert" & "   /   " & _
                                            "Zwischensumme: " & _
                                            Format(SubTotal, "0.00") & " " & _
                                            MainOptions.DefCurr.Name
                        End If

                    Case Is = "English"

                        If GridView.SelectedRows.Count = 1 Then
                            LabelRem.Text = "1 item selected" & "   /   " & _
                                            "sub total: " & _
                                            Format(SubTotal, "0.00") & " " & _
                                            MainOptions.DefCurr.Name
                        Else
                            LabelRem.Text = GridView.SelectedRows.Count & " items selected" & "   /   " & _
                                            "sub total: " & _
                                            Format(SubTotal, "0.00") & " " & _
                                            MainOptions.DefCurr.Name
                        End If

                    Case Is = "Espanol"

                        If GridView.SelectedRows.Count = 1 Then
                            LabelRem.Text = "1 elemento seleccionado" & "   /   " & _
                                            "sub total: " & _
                                            Format(SubTotal, "0.00") & " " & _
                                            MainOptions.DefCurr.Name
                        Else
                            LabelRem.Text = GridView.SelectedRows.Count & " elementos seleccionados" & "   /   " & _
                                            "sub total: " & _
                                            Format(SubTotal, "0.00") & " " & _
                                            MainOptions.DefCurr.Name
                        End If

                    ' An unrecognised language setting gets the same German text as "Deutsch".
                    Case Else
                        If GridView.SelectedRows.Count = 1 Then
                            LabelRem.Text = "1 Eintrag selektiert" & "   /   " & _
                                            "Zwischensumme: " & _
                                            Format(SubTotal, "0.00") & " " & _
                                            MainOptions.DefCurr.Name
                        Else
                            LabelRem.Text = GridView.SelectedRows.Count & " Eintrӓge selektiert" & "   /   " & _
                                            "Zwischensumme: " & _
                                            Format(SubTotal, "0.00") & " " & _
                                            MainOptions.DefCurr.Name
                        End If
                End Select
            Else
                Select Case MainOptions.Language
                    Case Is = "Deutsch"
                        LabelRem.Text = "Wӓhrungsfehler (Berechnung nicht mӧglich)"
                    Case Is = "English"
                        LabelRem.Text = "currency error (evaluation not possible)"
                    Case Is = "Espanol"
                        LabelRem.Text = "error de divisa (no es posible evaluar)"
                    Case Else
                        LabelRem.Text = "Wӓhrungsfehler (Berechnung nicht mӧglich)"
                End Select
            End If
        Else
            ' With no selected rows the label is cleared, even if ZwischenSumme produced a value.
            LabelRem.Text = ""
        End If

    End Sub

    ''' <summary>
    ''' Finds the grid row whose first five cells equal columns 0 to 4 of table row SelIdxTable,
    ''' selects only that row and makes it current. If no grid row matches, row 0 is selected
    ''' instead. Nothing happens when the table is Nothing, the grid is empty or the index lies
    ''' beyond the table's last row.
    ''' </summary>
    Private Sub Select_Item_In_GridView(ByVal Table As System.Data.DataTable, _
                                        ByVal SelIdxTable As Integer, _
                                        ByRef GridView As DataGridView)
        ' Description: Item wird in GridView selektiert.
        '
        ' Parameters:
        ' - Table object (can be nothing)
        ' - Index of item in table
        ' - GridView (call by reference!)

        Dim Idy As Integer = 0
        Dim SelIdy As Integer = -1


        If Not IsNothing(Table) Then
            If GridView.RowCount > 0 Then

                ' --- deselect all items
                For Idy = 0 To GridView.Rows.Count - 1
                    ' Clearing every row first leaves exactly one selected row once the match is
                    ' chosen below.
                    GridView.Rows(Idy).Selected = False
                Next Idy

                ' --- select current item
                If SelIdxTable <= Table.Rows.Count - 1 Then

                    For Idy = 0 To GridView.Rows.Count - 1
                        ' Unlike the carry-over matching elsewhere in this class, this comparison
                        ' also includes the date column (index 2). And does not short-circuit, so
                        ' all five pairs are always compared.
                        If Table.Rows(SelIdxTable).Item(0) = GridView.Rows(Idy).Cells(0).Value And _
                           Table.Rows(SelIdxTable).Item(1) = GridView.Rows(Idy).Cells(1).Value And _
                           Table.Rows(SelIdxTable).Item(2) = GridView.Rows(Idy).Cells(2).Value And _
                           Table.Rows(SelIdxTable).Item(3) = GridView.Rows(Idy).Cells(3).Value And _
                           Table.Rows(SelIdxTable).Item(4) = GridView.Rows(Idy).Cells(4).Value Then
                            SelIdy = Idy
                            Exit For
                        End If
                    Next Idy

                    If SelIdy > -1 Then
                        GridView.Rows(SelIdy).Selected = True
                    Else
                        ' Row 0 is the fallback, so something is always selected when the grid has
                        ' rows.
                        GridView.Rows(0).Selected = True
                    End If

                    ' Moving the current cell to column 0 of the selected row scrolls that row
                    ' into view, so the highlighted row and the current row agree.
                    GridView.CurrentCell = GridView.Item(0, CType(GridView.SelectedRows(0).Index, Integer))

                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Works out which row lies under the mouse by adding up row heights instead of asking the grid
    ''' for a hit test, then selects only that row. A click that hits no row keeps the first row
    ''' that is already selected.
    ''' </summary>
    Private Sub GridView_RightClick(ByRef GridView As DataGridView, ByVal e As System.Windows.Forms.MouseEventArgs)

        ' Description: selects item in given gridview, if gird view was right clicked
        '
        ' Parameters:
        ' - Name of gridview
        ' - Mouse event

        Dim Idy As Integer = 0
        Dim SelIdy As Integer = -1

        If GridView.Rows.Count > 0 Then

            ' ClickY becomes a position in the whole list of rows. The header height is removed
            ' here, and the heights of rows 0 through the first displayed row are added back
            ' below. With a 20-pixel header, 22-pixel rows, the first displayed row at 2 and e.Y =
            ' 30, ClickY = 10 + 66 = 76.
            Dim ClickY As Single = e.Y - GridView.ColumnHeadersHeight
            ' Row n is taken to start at header height plus the heights of rows 0 to n-1. In the
            ' example, row 2 spans 64 to 86, which holds 76, so row 2 is hit. A click on the
            ' header itself (e.Y = 10, no scrolling) gives 12, which lies below 20 and hits no
            ' row.
            Dim MinY As Single = GridView.ColumnHeadersHeight

            ' --- add till first displayed row
            For Idy = 0 To CType(GridView.FirstDisplayedScrollingRowIndex, Integer)
                ClickY += GridView.Rows(Idy).Height
            Next Idy


            ' --- find out on which row the click was
            For Idy = 0 To GridView.Rows.Count - 1
                ' Both bounds are inclusive, so a click exactly on a border between rows picks the
                ' upper row.
                If ClickY >= MinY And ClickY <= MinY + GridView.Rows(Idy).Height Then
                    SelIdy = Idy
                    Exit For
                End If
                MinY += GridView.Rows(Idy).Height
            Next Idy


            ' --- keep the currently selected row, if no row was right clicked
            If SelIdy = -1 Then

                ' If no row is selected either, SelIdy stays -1 and the selection is left
                ' unchanged.
                For Idy = 0 To GridView.Rows.Count - 1

                    If GridView.Rows(Idy).Selected = True Then
                        SelIdy = Idy
                        Exit For
                    End If

                Next Idy

            End If


            ' --- select clicked item
            If SelIdy > -1 Then

                ' Every row is deselected before the chosen one is selected, so a right click
                ' always leaves exactly one row selected.
                For Idy = 0 To GridView.Rows.Count - 1
                    GridView.Rows(Idy).Selected = False
                Next Idy

                GridView.Rows(SelIdy).Selected = True

            End If

        End If

    End Sub

    ''' <summary>
    ''' Builds a carry-over row from the income or expense input controls and the date picker, then
    ''' either appends it or refreshes a matching entry. Only a table named "CarryOverIncome" reads
    ''' the income controls; any other name reads the expense controls.
    ''' </summary>
    Private Sub EinAusFixUebernahme_Hinzufuegen(ByRef Tabelle As Data.DataTable)

        ' Description: frmHaupt specific changes after income/expenses addition

        Dim Idx As Integer = Nothing
        Dim Idy As Integer = Nothing
        Dim AddRow As DataRow = Nothing
        Dim Condition As Boolean = False
        Dim Index As Integer = 0

        If Not IsNothing(Tabelle) Then

            ' --- add row
            AddRow = Tabelle.NewRow

            ' A combo box still showing its placeholder prompt in German, English or Spanish is
            ' stored as an empty string rather than as the prompt text.
            If Tabelle.TableName = "CarryOverIncome" Then

                ' --- insert income data

                If Not cmbIncCateg.Text = "Kategorie..." And _
                   Not cmbIncCateg.Text = "Category..." And _
                   Not cmbIncCateg.Text = "Categoría..." Then
                    AddRow.Item(0) = cmbIncCateg.Text
                Else
                    AddRow.Item(0) = ""
                End If
                If Not cmbIncSubCateg.Text = "Unterkategorie..." And _
                   Not cmbIncSubCateg.Text = "Sub category..." And _
                   Not cmbIncSubCateg.Text = "Sub categoría..." Then
                    AddRow.Item(1) = cmbIncSubCateg.Text
                Else
                    AddRow.Item(1) = ""
                End If
                ' The amount text must parse as a Single, or CType throws. The amount is stored
                ' rounded to two decimals, so 12.5 becomes "12.50".
                AddRow.Item(3) = Format(CType(txtIncAmount.Text, Single), "0.00")

            Else

                ' --- insert expense data

                If Not cmbExpCateg.Text = "Kategorie..." And _
                   Not cmbExpCateg.Text = "Category..." And _
                   Not cmbExpCateg.Text = "Categoría..." Then
                    AddRow.Item(0) = cmbExpCateg.Text
                Else
                    AddRow.Item(0) = ""
                End If
                If Not cmbExpSubCateg.Text = "Unterkategorie..." And _
                   Not cmbExpSubCateg.Text = "Sub category..." And _
                   Not cmbExpSubCateg.Text = "Sub categoría..." Then
                    AddRow.Item(1) = cmbExpSubCateg.Text
                Else
                    AddRow.Item(1) = ""
                End If
                AddRow.Item(3) = Format(CType(txtExpAmount.Text, Single), "0.00")

            End If

            ' --- inset date
            AddRow.Item(2) = CType(dtpDate.Value.Date, DateTime)

            ' --- insert curr
            AddRow.Item(4) = MainOptions.DefCurr.Name

            ' --- insert default interval
            AddRow.Item(5) = "1_m"

            ' --- add row
            If Tabelle.Rows.Count > 0 Then
                For Idx = 0 To Tabelle.Rows.Count - 1
                    ' Duplicates are found by category, subcategory, amount and currency; date and
                    ' interval are ignored. For example, re-adding the same category and amount
                    ' with a later date refreshes the existing row instead of creating a second
                    ' one.
                    If Tabelle.Rows(Idx).Item(0) = AddRow.Item(0) And _
                       Tabelle.Rows(Idx).Item(1) = AddRow.Item(1) And _
                       Tabelle.Rows(Idx).Item(3) = AddRow.Item(3) And _
                       Tabelle.Rows(Idx).Item(4) = AddRow.Item(4) Then
                        Condition = True
                        Index = Idx
                        Exit For
                    End If
                Next Idx
            End If

            ' Only the first match counts. The Exit For above leaves Idx on that row, which the
            ' update branch relies on.
            If Not Condition Then
                ' --- add new entry
                Tabelle.Rows.Add(AddRow)
            Else
                ' --- update existing entry
                Tabelle.Rows(Idx).Item(2) = CType(dtpDate.Value.Date, DateTime)
                ' An existing entry also has its interval reset to the "1_m" default, so a
                ' previously customised interval is replaced.
                Tabelle.Rows(Idx).Item(5) = "1_m"
            End If

        End If

    End Sub

    ''' <summary>
    ''' Both grids share one context menu. A grid gets the menu only while its carry-over option is
    ''' on and it has rows; otherwise the menu is removed, so a right click shows nothing.
    ''' </summary>
    Private Sub Show_ContextCarryOver()

        ' Description: show/hide context menu for carry over items

        If MainOptions.CarryOverInc And Me.dgvIncome.Rows.Count > 0 Then

            Me.dgvIncome.ContextMenuStrip = Me.cmnContextIncExpFix

        Else

            Me.dgvIncome.ContextMenuStrip = Nothing

        End If

        If MainOptions.CarryOverExpFix And Me.dgvExpFix.Rows.Count > 0 Then

            Me.dgvExpFix.ContextMenuStrip = Me.cmnContextIncExpFix

        Else

            Me.dgvExpFix.ContextMenuStrip = Nothing

        End If

    End Sub

    ''' <summary>
    ''' Only the first selected grid row, scanning from the top, is examined. Its category,
    ''' subcategory, amount and currency are compared with each table row, and the index of the
    ''' first equal row is returned. For example, if the selected row matches table row 4, the
    ''' result is 4; otherwise it is -1.
    ''' </summary>
    Private Function SelIdx_CarryOverTable(ByVal GridView As System.Windows.Forms.DataGridView, _
                                           ByVal TableCarryOver As Data.DataTable) As Integer

        ' Description: return index of selected item in carry over table
        '
        ' Return value: item index / -1 (-1: item not found!)
        '
        ' Parameters:
        ' - object of DataGridView
        ' - object of Data.DataTable

        Dim Idx As Integer = Nothing
        Dim Idy As Integer = Nothing
        Dim SelIdx As Integer = -1
        Dim SelIdy As Integer = -1

        If Not IsNothing(TableCarryOver) Then

            If GridView.Rows.Count > 0 And TableCarryOver.Rows.Count > 0 Then

                For Idx = 0 To GridView.Rows.Count - 1

                    If GridView.Rows(Idx).Selected Then

                        For Idy = 0 To TableCarryOver.Rows.Count - 1

                            If GridView.Item(0, Idx).Value = TableCarryOver.Rows(Idy).Item(0) And _
                               GridView.Item(1, Idx).Value = TableCarryOver.Rows(Idy).Item(1) And _
                               GridView.Item(3, Idx).Value = TableCarryOver.Rows(Idy).Item(3) And _
                               GridView.Item(4, Idx).Value = TableCarryOver.Rows(Idy).Item(4) Then
                                SelIdx = Idy
                                Exit For
                            End If

                        Next Idy

                        ' The outer loop stops after the first selected row even when no table row
                        ' matched, so later selected rows are never tried.
                        Exit For

                    End If
                Next Idx

            End If

        End If

        Return SelIdx

    End Function

    ''' <summary>
    ''' A valid SelIdx edits that table row's interval. Any other index, including -1, adds the
    ''' first selected grid row as a new item. The interval "userdef" opens the change dialog
    ''' instead of writing the given string. The dialog is created before either path and disposed
    ''' at the end on every path.
    ''' </summary>
    Private Sub Change_CarryOverInterval(ByRef TableCarryOver As Data.DataTable, _
                                         ByVal GridView As DataGridView, _
                                         ByVal SelIdx As Integer, _
                                         ByVal Interval As String)

        ' Description: changes interval for a carry over item.
        '
        ' Parameter:
        ' - carry over table
        ' - GridView
        ' - index of the item to change (if -1: selected row is added as new item)
        ' - interval string

        Dim Idx As Integer = Nothing
        Dim Idy As Integer = Nothing
        Dim SelIdy As Integer = 0
        Dim NewRow As DataRow = Nothing
        Dim Index As Integer = 0
        Dim ChangeCarryOver As New frmChangeCarryOverIncExpFix

        If Not IsNothing(TableCarryOver) Then

            ' An index outside the table, or an empty table, falls through to the add branch
            ' rather than being rejected.
            If SelIdx > -1 And TableCarryOver.Rows.Count > 0 And SelIdx <= TableCarryOver.Rows.Count - 1 Then

                ' --- change interval for single row
                If Not Interval = "userdef" Then

                    TableCarryOver.Rows(SelIdx).Item(5) = Interval

                Else

                    ' The dialog's name is "category - subcategory", or whichever of the two is
                    ' non-empty. If both are empty, ItemName is not set here.
                    If Not CType(TableCarryOver.Rows(SelIdx).Item(0), String) = "" Then
                        ' --- category was selected
                        ChangeCarryOver.ItemName = CType(TableCarryOver.Rows(SelIdx).Item(0), String)
                        If Not CType(TableCarryOver.Rows(SelIdx).Item(1), String) = "" Then
                            ' --- both, category and subcategory were selected
                            ChangeCarryOver.ItemName = ChangeCarryOver.ItemName & " - " & CType(TableCarryOver.Rows(SelIdx).Item(1), String)
                        End If
                    Else
                        If Not CType(TableCarryOver.Rows(SelIdx).Item(1), String) = "" Then
                            ' --- only subcategory was selected
                            ChangeCarryOver.ItemName = CType(TableCarryOver.Rows(SelIdx).Item(1), String)
                        End If
                    End If
                    ChangeCarryOver.ItemDate = CType(TableCarryOver.Rows(SelIdx).Item(2), DateTime)
                    ChangeCarryOver.ItemAmount = CType(TableCarryOver.Rows(SelIdx).Item(3), Single)
                    ' The amount is shown but locked, so the dialog can change only the interval.
                    ChangeCarryOver.ItemAmountEnabled = False
                    ChangeCarryOver.ItemCurr = CType(TableCarryOver.Rows(SelIdx).Item(4), String)
                    ChangeCarryOver.ItemInterval = CType(TableCarryOver.Rows(SelIdx).Item(5), String)
                    ChangeCarryOver.ShowDialog()
                    ' Whatever ItemInterval holds after the dialog closes is written back; the
                    ' dialog result is not checked.
                    TableCarryOver.Rows(SelIdx).Item(5) = ChangeCarryOver.ItemInterval
                End If

            Else

                ' --- add selected row as new carry over item
                If Not Interval = "userdef" Then

                    If GridView.Rows.Count > 0 Then

                        For Idx = 0 To GridView.Rows.Count - 1
                            If GridView.Rows(Idx).Selected Then
                                ' Columns 0 to 4 are copied from the grid row and only the
                                ' interval is taken from the argument. The Exit For below means at
                                ' most one item is added, even with several rows selected.
                                NewRow = TableCarryOver.NewRow
                                NewRow.Item(0) = GridView.Item(0, Idx).Value
                                NewRow.Item(1) = GridView.Item(1, Idx).Value
                                NewRow.Item(2) = GridView.Item(2, Idx).Value
                                NewRow.Item(3) = GridView.Item(3, Idx).Value
                                NewRow.Item(4) = GridView.Item(4, Idx).Value
                                NewRow.Item(5) = Interval
                                TableCarryOver.Rows.Add(NewRow)
                                Exit For
                            End If
                        Next Idx

                    End If

                Else

                    If GridView.Rows.Count > 0 Then

                        For Idx = 0 To GridView.Rows.Count - 1
                            If GridView.Rows(Idx).Selected Then
                                NewRow = TableCarryOver.NewRow
                                NewRow.Item(0) = GridView.Item(0, Idx).Value
                                NewRow.Item(1) = GridView.Item(1, Idx).Value
                                NewRow.Item(2) = GridView.Item(2, Idx).Value
                                NewRow.Item(3) = GridView.Item(3, Idx).Value
                                NewRow.Item(4) = GridView.Item(4, Idx).Value
                                If Not CType(NewRow.Item(0), String) = "" Then
                                    ' --- category was selected
                                    ChangeCarryOver.ItemName = CType(NewRow.Item(0), String)
                                    If Not CType(NewRow.Item(1), String) = "" Then
                                        ' --- both, category and subcategory were selected
                                        ChangeCarryOver.ItemName = ChangeCarryOver.ItemName & " - " & CType(NewRow.Item(1), String)
                                    End If
                                Else
                                    If Not CType(NewRow.Item(1), String) = "" Then
                                        ' --- only subcategory was selected
                                        ChangeCarryOver.ItemName = CType(NewRow.Item(1), String)
                                    End If
                                End If
                                ChangeCarryOver.ItemDate = CType(NewRow.Item(2), DateTime)
                                ChangeCarryOver.ItemAmount = CType(NewRow.Item(3), Single)
                                ChangeCarryOver.ItemAmountEnabled = False
                                ChangeCarryOver.ItemCurr = CType(NewRow.Item(4), String)
                                ' A new user-defined item starts the dialog at "1_m", the same
                                ' default that EinAusFixUebernahme_Hinzufuegen uses.
                                ChangeCarryOver.ItemInterval = "1_m"
                                ChangeCarryOver.ShowDialog()
                                NewRow.Item(5) = ChangeCarryOver.ItemInterval
                                TableCarryOver.Rows.Add(NewRow)
                                Exit For
                            End If
                        Next Idx

                    End If

                End If

            End If

        End If

        ' Disposing is needed because a form shown with ShowDialog is hidden, not disposed, when
        ' it closes.
        ChangeCarryOver.Dispose()

    End Sub

    ''' <summary>
    ''' The profit label is derived from the text of the income and expense overview labels, so
    ''' those must already be filled. For example, "1200.00" and "1350.50" give "-150.50" in red.
    ''' Only the texts "Error" and "Fehler" are recognised as error states.
    ''' </summary>
    Private Sub Update_ProfitOverview()

        ' Description: update the income, expense and profit overview labels

        If Not lblValOvervInc.Text = "Error" And _
           Not lblValOvervInc.Text = "Fehler" And _
           Not lblValOvervExp.Text = "Error" And _
           Not lblValOvervExp.Text = "Fehler" Then

            ' If either label is still empty, the profit shows "0.00" and keeps its previous
            ' colour.
            If Not lblValOvervInc.Text = "" And _
               Not lblValOvervExp.Text = "" Then

                ' --- update profit overview
                lblValOvervProfit.Text = Format(CType(lblValOvervInc.Text, Single) - CType(lblValOvervExp.Text, Single), "0.00")
                ' The difference is computed again for the colour: a negative profit is red, and
                ' zero or a positive profit is black.
                If CType(lblValOvervInc.Text, Single) - CType(lblValOvervExp.Text, Single) < 0 Then
                    lblValOvervProfit.ForeColor = Color.Red
                Else
                    lblValOvervProfit.ForeColor = Color.Black
                End If
            Else
                ' --- initialize zero value
                lblValOvervProfit.Text = "0.00"
            End If

        Else

            ' --- display error
            Select Case MainOptions.Language

                ' English and Spanish both show "Error"; German and any unknown language show
                ' "Fehler", matching the texts the check above recognises.
                Case Is = "Deutsch"
                    lblValOvervProfit.Text = "Fehler"
                Case Is = "English"
                    lblValOvervProfit.Text = "Error"
                Case Is = "Espanol"
                    lblValOvervProfit.Text = "Error"
                Case Else
                    lblValOvervProfit.Text = "Fehler"

            End Select

        End If

    End Sub

#End Region

End Class
