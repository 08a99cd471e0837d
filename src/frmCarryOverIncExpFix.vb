''' <summary>
''' Shows two carried-over tables, income and fixed expenses, on two grids and lets the user change
''' or delete their entries. Each grid is bound to a display table built from the matching source
''' table, with localized headers and a translated interval. The change and delete buttons pass the
''' matching source table, display table and grid to shared helpers. These helpers edit the source
''' table and then rebuild the display table. Grid rows are linked back to source rows by comparing
''' all six columns, so the display table must be rebuilt after every source edit.
''' </summary>
Public Class frmCarryOverIncExpFix

    Private Sub frmCarryOverIncExpFix_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Set_Language_frmCarryOverIncExpFix()

        ' The source tables go in ByVal and the display tables ByRef, so the newly built display
        ' table is written back to the variable passed in.
        Show_Table_CarryOver(TableCarryOverIncome, TableCarryOverIncomeView, dgvIncome)
        Show_Table_CarryOver(TableCarryOverExpFix, TableCarryOverExpFixView, dgvExpFix)

    End Sub

    Private Sub btnIncChange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIncChange.Click

        Change_Item_CarryOver(TableCarryOverIncome, TableCarryOverIncomeView, dgvIncome)

    End Sub

    Private Sub btnIncDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIncDelete.Click

        Remove_Items_From_Table_CarryOver(TableCarryOverIncome, TableCarryOverIncomeView, dgvIncome)

    End Sub

    Private Sub btnExpFixChange_Click(sender As System.Object, e As System.EventArgs) Handles btnExpFixChange.Click

        Change_Item_CarryOver(TableCarryOverExpFix, TableCarryOverExpFixView, dgvExpFix)

    End Sub

    Private Sub btnExpFixDelete_Click(sender As System.Object, e As System.EventArgs) Handles btnExpFixDelete.Click

        Remove_Items_From_Table_CarryOver(TableCarryOverExpFix, TableCarryOverExpFixView, dgvExpFix)

    End Sub

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click

        Me.Close()

    End Sub

    Private Sub Set_Language_frmCarryOverIncExpFix()

        ' Any language other than the three named ones falls through to the German texts.
        Select Case MainOptions.Language

            Case Is = "Deutsch"

                Me.Text = "Einnahmen und fixe Ausgaben verwalten..."
                Me.tabIncome.Text = "Einnahmen"
                Me.tabExpFix.Text = "Fixe Ausgaben"
                Me.btnIncChange.Text = "Ӓndern"
                Me.btnExpFixChange.Text = "Ӓndern"
                Me.btnClose.Text = "Schließen"

            Case Is = "English"

                Me.Text = "Manage income and fix expenses..."
                Me.tabIncome.Text = "Income"
                Me.tabExpFix.Text = "Fix expenses"
                Me.btnIncChange.Text = "Change"
                Me.btnExpFixChange.Text = "Change"
                Me.btnClose.Text = "Close"

            Case Is = "Espanol"

                Me.Text = "Gestionar ingresos y gastos fijos..."
                Me.tabIncome.Text = "Ingresos"
                Me.tabExpFix.Text = "Gastos fijos"
                Me.btnIncChange.Text = "Cambio"
                Me.btnExpFixChange.Text = "Cambio"
                Me.btnClose.Text = "Cerrar"

            Case Else

                Me.Text = "Einnahmen und fixe Ausgaben verwalten..."
                Me.tabIncome.Text = "Einnahmen"
                Me.tabExpFix.Text = "Fixe Ausgaben"
                Me.btnIncChange.Text = "Ӓndern"
                Me.btnExpFixChange.Text = "Ӓndern"
                Me.btnClose.Text = "Schließen"

        End Select

    End Sub

    ''' <summary>
    ''' Builds a new display table on every call, so the caller's TableView variable ends up
    ''' pointing to a fresh table. Columns are used by position everywhere: 0 category, 1 sub
    ''' category, 2 start date, 3 amount, 4 currency, 5 interval. The headers change with the
    ''' language, but the positions stay fixed.
    ''' </summary>
    Private Sub Show_Table_CarryOver(ByVal Table As DataTable, ByRef TableView As DataTable, ByRef GridView As DataGridView)

        Dim Index As Integer = 0
        Dim NewRow As DataRow = Nothing

        Select Case MainOptions.Language

            Case Is = "Deutsch"

                TableView = New DataTable
                TableView.Columns.Add("Kategorie")
                TableView.Columns.Add("Unterkategorie")
                TableView.Columns.Add("Startdatum")
                TableView.Columns.Add("Betrag")
                TableView.Columns.Add("Wӓhrung")
                TableView.Columns.Add("Intervall")

            Case Is = "English"

                TableView = New DataTable
                TableView.Columns.Add("Category")
                TableView.Columns.Add("Sub category")
                TableView.Columns.Add("Start date")
                TableView.Columns.Add("Amount")
                TableView.Columns.Add("Currency")
                TableView.Columns.Add("Interval")

            Case Is = "Espanol"

                TableView = New DataTable
                TableView.Columns.Add("Categoría")
                TableView.Columns.Add("Sub categoría")
                TableView.Columns.Add("Fecha de comienzo")
                TableView.Columns.Add("Cantidad")
                TableView.Columns.Add("Divisa")
                TableView.Columns.Add("Intervalo")

            Case Else

                TableView = New DataTable
                TableView.Columns.Add("Kategorie")
                TableView.Columns.Add("Unterkategorie")
                TableView.Columns.Add("Startdatum")
                TableView.Columns.Add("Betrag")
                TableView.Columns.Add("Wӓhrung")
                TableView.Columns.Add("Intervall")

        End Select

        ' Typing these two columns lets the grid sort dates and amounts by value and apply the
        ' "0.00" format. The other four columns stay String, the default for Columns.Add with a
        ' name only.
        TableView.Columns(2).DataType = GetType(DateTime)
        TableView.Columns(3).DataType = GetType(Single)

        ' A null or empty source still produces an empty display table with all six columns, so
        ' the binding and column setup below still work.
        If Not IsNothing(Table) Then

            If Table.Rows.Count > 0 Then

                Try

                    For Index = 0 To Table.Rows.Count - 1

                        NewRow = TableView.NewRow

                        NewRow(0) = Table.Rows(Index)(0)
                        NewRow(1) = Table.Rows(Index)(1)
                        NewRow(2) = Table.Rows(Index)(2)
                        NewRow(3) = Table.Rows(Index)(3)
                        NewRow(4) = Table.Rows(Index)(4)
                        ' The source keeps the interval untranslated and only the view holds the
                        ' translated text. This is why both helpers translate the source value
                        ' before comparing it with the grid.
                        NewRow(5) = TranslateIntervalCarryOver(Table.Rows(Index)(5))

                        TableView.Rows.Add(NewRow)

                    Next

                Catch ex As Exception

                    ' If copying fails partway, the rows added before the error stay in the view
                    ' and the grid is still bound below.
                    MsgBox(ex.Message, MsgBoxStyle.OkOnly, MsgTitle)

                End Try

            End If

        End If

        GridView.DataSource = TableView

        GridView.Columns(2).Width = 85
        GridView.Columns(3).DefaultCellStyle.Format = "0.00"
        GridView.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        GridView.Columns(3).Width = 60
        GridView.Columns(4).Width = 60

    End Sub

    ''' <summary>
    ''' Asks for confirmation, then removes one matching source row for each selected grid row, and
    ''' finally rebuilds the view.
    ''' </summary>
    Private Sub Remove_Items_From_Table_CarryOver(ByRef Table As DataTable, ByRef TableView As DataTable, ByVal GridView As DataGridView)

        Dim Index As Integer = 0
        Dim Index2 As Integer = 0
        Dim ResultBox As MsgBoxResult = MsgBoxResult.No

        If GridView.RowCount > 0 And IsNothing(Table) = False Then

            If GridView.SelectedRows.Count > 0 Then

                Select Case MainOptions.Language

                    Case Is = "Deutsch"

                        ' Only the German texts tell one entry from several. The other languages
                        ' use one combined message.
                        If GridView.SelectedRows.Count = 1 Then
                            ResultBox = MsgBox("Mӧchten Sie den selektierten Eintrag wirklich lӧschen?", MsgBoxStyle.YesNo, MsgTitle)
                        Else
                            ResultBox = MsgBox("Mӧchten Sie die selektierten Eintrӓge wirklich lӧschen?", MsgBoxStyle.YesNo, MsgTitle)
                        End If

                    Case Is = "English"

                        ResultBox = MsgBox("Do you really want to delete the selected item(s)?", MsgBoxStyle.YesNo, MsgTitle)

                    Case Is = "Espanol"

                        ResultBox = MsgBox("Realmente desea borrar el(los) elemento(s) seleccionado(s)?", MsgBoxStyle.YesNo, MsgTitle)

                    Case Else

                        If GridView.SelectedRows.Count = 1 Then
                            ResultBox = MsgBox("Mӧchten Sie den selektierten Eintrag wirklich lӧschen?", MsgBoxStyle.YesNo, MsgTitle)
                        Else
                            ResultBox = MsgBox("Mӧchten Sie die selektierten Eintrӓge wirklich lӧschen?", MsgBoxStyle.YesNo, MsgTitle)
                        End If

                End Select

                If ResultBox = MsgBoxResult.Yes Then

                    ' The grid is not rebuilt until after the loop, so its row indices stay valid
                    ' while source rows are removed.
                    For Index = 0 To GridView.RowCount - 1

                        If GridView.Rows(Index).Selected = True Then

                            For Index2 = 0 To Table.Rows.Count - 1

                                ' A source row matches only when all six values are equal, with
                                ' its interval translated to match the displayed text.
                                If Table.Rows(Index2)(0) = GridView.Rows(Index).Cells(0).Value And
                                    Table.Rows(Index2)(1) = GridView.Rows(Index).Cells(1).Value And
                                    Table.Rows(Index2)(2) = GridView.Rows(Index).Cells(2).Value And
                                    Table.Rows(Index2)(3) = GridView.Rows(Index).Cells(3).Value And
                                    Table.Rows(Index2)(4) = GridView.Rows(Index).Cells(4).Value And
                                    TranslateIntervalCarryOver(Table.Rows(Index2)(5)) = GridView.Rows(Index).Cells(5).Value Then

                                    ' Exit For removes just the first matching source row. With
                                    ' two identical entries where only one is selected, only one
                                    ' is deleted; if both are selected, both are removed.
                                    Table.Rows.RemoveAt(Index2)

                                    Exit For

                                End If

                            Next

                        End If

                    Next

                    ' Rebuilding rebinds the grid so it shows the reduced source table.
                    Show_Table_CarryOver(Table, TableView, GridView)

                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' Edits one entry: it finds the source row behind the first selected grid row, fills the
    ''' change dialog from it, and writes the amount and interval back.
    ''' </summary>
    Private Sub Change_Item_CarryOver(ByRef Table As DataTable, ByRef TableView As DataTable, ByVal GridView As DataGridView)

        Dim ChangeItem As New frmChangeCarryOverIncExpFix
        Dim Index As Integer = 0
        Dim Index2 As Integer = 0
        Dim SelectedIndex As Integer = 0

        If GridView.RowCount > 0 And IsNothing(Table) = False Then

            If GridView.SelectedRows.Count > 0 Then

                For Index = 0 To GridView.RowCount - 1

                    If GridView.Rows(Index).Selected = True Then

                        For Index2 = 0 To Table.Rows.Count - 1

                            ' The casts turn the grid cell values into String, Date and Single,
                            ' the types they are compared with in the source row.
                            If Table.Rows(Index2)(0) = CStr(GridView.Rows(Index).Cells(0).Value) And
                                Table.Rows(Index2)(1) = CStr(GridView.Rows(Index).Cells(1).Value) And
                                Table.Rows(Index2)(2) = CDate(GridView.Rows(Index).Cells(2).Value) And
                                Table.Rows(Index2)(3) = CSng(GridView.Rows(Index).Cells(3).Value) And
                                Table.Rows(Index2)(4) = CStr(GridView.Rows(Index).Cells(4).Value) And
                                TranslateIntervalCarryOver(Table.Rows(Index2)(5)) = CStr(GridView.Rows(Index).Cells(5).Value) Then

                                SelectedIndex = Index2

                                Exit For

                            End If

                        Next

                        ' Only the first selected row in grid order is edited, even when several
                        ' rows are selected.
                        Exit For

                    End If

                Next

                ' The dialog label is "Category - Sub category" when both parts are non-empty,
                ' otherwise whichever part is non-empty. For example, "Rent" and "Flat" give "Rent
                ' - Flat". If both are empty, ItemName is left unset.
                If Table.Rows(SelectedIndex)(0) <> "" Then

                    ChangeItem.ItemName = Table.Rows(SelectedIndex)(0)

                    If Table.Rows(SelectedIndex)(1) <> "" Then
                        ChangeItem.ItemName = ChangeItem.ItemName & " - " & Table.Rows(SelectedIndex)(1)
                    End If

                Else

                    If Table.Rows(SelectedIndex)(1) <> "" Then
                        ChangeItem.ItemName = Table.Rows(SelectedIndex)(1)
                    End If

                End If

                ChangeItem.ItemDate = Table.Rows(SelectedIndex)(2)
                ChangeItem.ItemAmount = Table.Rows(SelectedIndex)(3)
                ' Only the amount is made editable here. The interval is passed too and is read
                ' back after the dialog closes.
                ChangeItem.ItemAmountEnabled = True
                ChangeItem.ItemCurr = Table.Rows(SelectedIndex)(4)
                ' The raw source interval is handed over, not the translated text shown in the
                ' grid.
                ChangeItem.ItemInterval = Table.Rows(SelectedIndex)(5)

                ChangeItem.ShowDialog()

                ' This comparison must run before the amount is overwritten. A change from 50.00
                ' to 55.00 resets the start date to today, while a change to the interval only
                ' keeps the old date.
                If ChangeItem.ItemAmount <> Table.Rows(SelectedIndex)(3) Then
                    Table.Rows(SelectedIndex)(2) = Date.Today
                End If

                Table.Rows(SelectedIndex)(3) = ChangeItem.ItemAmount
                Table.Rows(SelectedIndex)(5) = ChangeItem.ItemInterval

                Show_Table_CarryOver(Table, TableView, GridView)

            End If

        End If

        ' The dialog form is disposed on every path, including when nothing was selected and it
        ' was never shown.
        ChangeItem.Dispose()

    End Sub

End Class
