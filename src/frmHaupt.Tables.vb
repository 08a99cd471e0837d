' Keeps the main form's income, fixed-expense and variable-expense entries in DataTables and shows
' them in DataGridViews. Entries are added from the input controls. Entries are deleted or edited
' by finding the stored row whose five columns (category, subcategory, date, amount, currency)
' equal the cells of a selected grid row. After each change, the grid's view table is rebuilt from
' the source: only rows whose date lies between StartDate and EndDate are copied, the copy is
' bound to the grid, and stored widths, sort order and the total are applied. All of these methods
' rely on that shared column order 0 to 4. The reward-point legend is bound to its grid in the
' same way.
Imports System.ComponentModel


Partial Public Class frmHaupt
    Inherits System.Windows.Forms.Form

    'Globale Variablen

#Region "Eingabe der Einnahmen/Ausgaben"
    ''' <summary>
    ''' Builds one five-column row from the entry controls and appends it. Which controls are used
    ''' depends only on the table's name: "Income" reads the income controls, and "ExpFix" or
    ''' "ExpVar" read the expense controls. A table with any other name gets a row with no values
    ''' set.
    ''' </summary>
    Private Sub Add_Item_to_Table(ByRef Table As DataTable)
        '========================================================================================================================
        'Name:          Add_Item_to_Table()
        'Funktion:      Trägt Eintrag in Tabelle ein
        'Version:       1.0
        '------------------------------------------------------------------------------------------------------------------------
        'Eingabe:       DataTable als Datensatz der zu ändernden Daten
        'Ausgabe:       Eingetragene neue Daten im DataTable
        '========================================================================================================================
        Dim New_Row As DataRow = Nothing                        'Neue Datenzeile die hinzugefügt werden soll
        New_Row = Table.NewRow
        ' The source controls are chosen by the DataTable's name, not by which grid or tab is
        ' active, so the table names must match these literals exactly.
        Select Case Table.TableName
            Case "Income"
                ' The three prompt texts are the German, English and Spanish placeholders of the
                ' combo box. A combo showing a placeholder is stored as an empty category, just
                ' like a blank one.
                If cmbIncCateg.Text <> "" And cmbIncCateg.Text <> "Kategorie..." And cmbIncCateg.Text <> "Category..." And cmbIncCateg.Text <> "Categoría..." Then
                    New_Row(0) = cmbIncCateg.Text
                Else
                    New_Row(0) = ""
                End If
                If cmbIncSubCateg.Text <> "" And cmbIncSubCateg.Text <> "Unterkategorie..." And cmbIncSubCateg.Text <> "Sub category..." And cmbIncSubCateg.Text <> "Sub categoría..." Then
                    New_Row(1) = cmbIncSubCateg.Text
                Else
                    New_Row(1) = ""
                End If
                New_Row(2) = dtpDate.Value
                ' The amount is stored as a two-decimal string, not a number. For example, text
                ' "7" becomes "7.00", with the decimal separator of the current culture. Text that
                ' CSng cannot convert throws here, before Rows.Add, so no row is added.
                New_Row(3) = Format(CSng(txtIncAmount.Text), "0.00")
                ' The currency is the default currency at the time of entry; no control on this
                ' path chooses another one.
                New_Row(4) = MainOptions.DefCurr.Name
            Case "ExpFix", "ExpVar"
                If cmbExpCateg.Text <> "" And cmbExpCateg.Text <> "Kategorie..." And cmbExpCateg.Text <> "Category..." And cmbExpCateg.Text <> "Categoría..." Then
                    New_Row(0) = cmbExpCateg.Text
                Else
                    New_Row(0) = ""
                End If
                If cmbExpSubCateg.Text <> "" And cmbExpSubCateg.Text <> "Unterkategorie..." And cmbExpSubCateg.Text <> "Sub category..." And cmbExpSubCateg.Text <> "Sub categoría..." Then
                    New_Row(1) = cmbExpSubCateg.Text
                Else
                    New_Row(1) = ""
                End If
                New_Row(2) = dtpDate.Value
                New_Row(3) = Format(CSng(txtExpAmount.Text), "0.00")
                New_Row(4) = MainOptions.DefCurr.Name
        End Select
        ' Only the source table changes here; the grid shows the new row once Show_Table rebuilds
        ' the view.
        Table.Rows.Add(New_Row)
    End Sub
    ''' <summary>
    ''' After a language-specific confirmation, deletes one stored row for each selected grid row.
    ''' For income and fixed expenses, it also deletes one matching carry-over row. The view is then
    ''' rebuilt once.
    ''' </summary>
    Private Sub Remove_Items_from_Table(ByRef Table As DataTable, ByRef TableView As DataTable, ByVal GridView As DataGridView)
        '========================================================================================================================
        'Name:          Remove_Items_from_Table()
        'Funktion:      Entfernt Einträge aus Tabelle
        'Version:       1.0
        '------------------------------------------------------------------------------------------------------------------------
        'Eingabe:       DataTable als Datensatz der zu ändernden Daten
        '               Selektionierte Zeilen
        'Ausgabe:       Geänderte Daten im DataTable
        '========================================================================================================================
        Dim iRowGrid As Integer                         'Zähler für Zeilen in dgvControl
        Dim iRow As Integer                             'Zähler für Zeilen in TableType
        Dim iRowCarryOver As Integer                    'Zähler für Zeilen in TableCarryOver
        Dim UserResp As MsgBoxResult = MsgBoxResult.No  'Antwort Benutzer
        ' An empty grid or a missing table ends the method without asking anything.
        If GridView.RowCount > 0 And Not IsNothing(Table) Then
            If GridView.SelectedRows.Count > 0 Then
                'Nachfrage ob alle selektierten Zeilen gelöscht werden sollen
                Select Case MainOptions.Language
                    ' Only the German text (and the fallback for an unknown language) tells one
                    ' selected entry from several; English and Spanish use one combined wording.
                    Case Is = "Deutsch"
                        If GridView.SelectedRows.Count = 1 Then
                            UserResp = MsgBox("Mӧchten Sie den selektierten Eintrag wirklich lӧschen?", MsgBoxStyle.YesNo, MsgTitle)
                        Else
                            UserResp = MsgBox("Mӧchten Sie die selektierten Eintrӓge wirklich lӧschen?", MsgBoxStyle.YesNo, MsgTitle)
                        End If
                    Case Is = "English"
                        UserResp = MsgBox("Do you really want to delete the selected item(s)?", MsgBoxStyle.YesNo, MsgTitle)
                    Case Is = "Espanol"
                        UserResp = MsgBox("Realmente desea borrara el (los) elemento(s)?", MsgBoxStyle.YesNo, MsgTitle)
                    Case Else
                        If GridView.SelectedRows.Count = 1 Then
                            UserResp = MsgBox("Mӧchten Sie den selektierten Eintrag wirklich lӧschen?", MsgBoxStyle.YesNo, MsgTitle)
                        Else
                            UserResp = MsgBox("Mӧchten Sie die selektierten Eintrӓge wirklich lӧschen?", MsgBoxStyle.YesNo, MsgTitle)
                        End If
                End Select
                If UserResp = MsgBoxResult.Yes Then
                    ' Grid rows are walked by index in display order. The grid is bound to the
                    ' separate view table, so removing rows from Table does not shift these
                    ' indices while the loop runs.
                    For iRowGrid = 0 To GridView.RowCount - 1
                        If GridView.Rows(iRowGrid).Selected = True Then
                            For iRow = 0 To Table.Rows.Count - 1
                                ' A stored row matches only when all five columns equal the grid
                                ' cells. With duplicate entries, each selected grid row removes
                                ' just the first match. So two identical entries with only one
                                ' selected lose one row, not both.
                                If CBool(Table.Rows(iRow).Item(0) = GridView.Rows(iRowGrid).Cells(0).Value And Table.Rows(iRow).Item(1) = GridView.Rows(iRowGrid).Cells(1).Value And Table.Rows(iRow).Item(2) = GridView.Rows(iRowGrid).Cells(2).Value And Table.Rows(iRow).Item(3) = GridView.Rows(iRowGrid).Cells(3).Value And Table.Rows(iRow).Item(4) = GridView.Rows(iRowGrid).Cells(4).Value) Then
                                    ' Exit For follows right after RemoveAt. The loop's upper
                                    ' bound was fixed when the loop started, so continuing would
                                    ' read past the shortened collection.
                                    Table.Rows.RemoveAt(iRow)
                                    Exit For
                                End If
                            Next
                            ' Only the income and fixed-expense tables have a carry-over table
                            ' here; deleting variable expenses touches nothing else.
                            If Table.TableName = "Income" Then
                                If TableCarryOverIncome.Rows.Count > 0 Then
                                    For iRowCarryOver = 0 To TableCarryOverIncome.Rows.Count - 1
                                        ' Unlike the main match, the carry-over match leaves out
                                        ' column 2 (date). A carry-over row with the same
                                        ' category, subcategory, amount and currency is removed
                                        ' whatever its date, and only the first such row.
                                        If CBool(TableCarryOverIncome.Rows(iRowCarryOver).Item(0) = GridView.Rows(iRowGrid).Cells(0).Value And TableCarryOverIncome.Rows(iRowCarryOver).Item(1) = GridView.Rows(iRowGrid).Cells(1).Value And TableCarryOverIncome.Rows(iRowCarryOver).Item(3) = GridView.Rows(iRowGrid).Cells(3).Value And TableCarryOverIncome.Rows(iRowCarryOver).Item(4) = GridView.Rows(iRowGrid).Cells(4).Value) Then
                                            TableCarryOverIncome.Rows.RemoveAt(iRowCarryOver)
                                            Exit For
                                        End If
                                    Next
                                End If
                            ElseIf Table.TableName = "ExpFix" Then
                                If TableCarryOverExpFix.Rows.Count > 0 Then
                                    For iRowCarryOver = 0 To TableCarryOverExpFix.Rows.Count - 1
                                        If CBool(TableCarryOverExpFix.Rows(iRowCarryOver).Item(0) = GridView.Rows(iRowGrid).Cells(0).Value And TableCarryOverExpFix.Rows(iRowCarryOver).Item(1) = GridView.Rows(iRowGrid).Cells(1).Value And TableCarryOverExpFix.Rows(iRowCarryOver).Item(3) = GridView.Rows(iRowGrid).Cells(3).Value And TableCarryOverExpFix.Rows(iRowCarryOver).Item(4) = GridView.Rows(iRowGrid).Cells(4).Value) Then
                                            TableCarryOverExpFix.Rows.RemoveAt(iRowCarryOver)
                                            Exit For
                                        End If
                                    Next
                                End If
                            End If
                        End If
                    Next
                    ' The view is rebuilt once, after all deletions, so the grid row indices used
                    ' above stay valid until the end.
                    Show_Table(Table, TableView, GridView)
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Edits only the first selected grid row in display order, using a modal frmItemChange dialog.
    ''' The five values go into the dialog's properties, and the values it holds after closing are
    ''' written back to the same stored row.
    ''' </summary>
    Private Sub Change_Item_in_Table(ByRef Table As DataTable, ByRef TableView As DataTable, ByVal GridView As DataGridView)
        '========================================================================================================================
        'Name:          Change_Item_in_Table()
        'Funktion:      Ändert Einträge in Tabelle
        'Version:       1.0
        '------------------------------------------------------------------------------------------------------------------------
        'Eingabe:       DataTable als Datensatz der zu ändernden Daten
        'Ausgabe:       Geänderte Daten im DataTable
        '========================================================================================================================
        Dim ItemChangeDialog As New frmItemChange           'Instanz des Formulars frmItemChange
        Dim iRowGrid As Integer                             'Zähler für Zeilen in dgvControl
        Dim iRow As Integer                                 'Zähler für Zeilen in TableType
        ' A value of -1 means no stored row equals the selected grid row; in that case nothing is
        ' shown or changed.
        Dim rowIndex As Integer = -1                        'Zeilenindex für die zu ändernde Zeile
        If GridView.RowCount > 0 And Not IsNothing(Table) Then
            If Table.Rows.Count > 0 Then
                For iRowGrid = 0 To GridView.RowCount - 1
                    If GridView.Rows(iRowGrid).Selected = True Then
                        For iRow = 0 To Table.Rows.Count - 1
                            If CBool(Table.Rows(iRow).Item(0) = GridView.Rows(iRowGrid).Cells(0).Value And Table.Rows(iRow).Item(1) = GridView.Rows(iRowGrid).Cells(1).Value And Table.Rows(iRow).Item(2) = GridView.Rows(iRowGrid).Cells(2).Value And Table.Rows(iRow).Item(3) = GridView.Rows(iRowGrid).Cells(3).Value And Table.Rows(iRow).Item(4) = GridView.Rows(iRowGrid).Cells(4).Value) Then
                                rowIndex = iRow
                                Exit For
                            End If
                        Next
                        ' The search stops after the first selected grid row, whether or not a
                        ' stored match was found, so further selected rows are ignored.
                        Exit For
                    End If
                Next
                If rowIndex > -1 Then
                    ItemChangeDialog.TableName = Table.TableName
                    ItemChangeDialog.ItemCategory = CStr(Table.Rows(rowIndex).Item(0))
                    ItemChangeDialog.ItemSubCategory = CStr(Table.Rows(rowIndex).Item(1))
                    ItemChangeDialog.ItemDate = CDate(Table.Rows(rowIndex).Item(2))
                    ' Amounts stored as text such as "7.00" are converted to Single 7 for the
                    ' dialog.
                    ItemChangeDialog.ItemAmount = CSng(Table.Rows(rowIndex).Item(3))
                    ItemChangeDialog.ItemCurrency = CStr(Table.Rows(rowIndex).Item(4))
                    ' The dialog's result is not checked: the five values are written back whether
                    ' the dialog was confirmed or closed.
                    ItemChangeDialog.ShowDialog()
                    Table.Rows(rowIndex).Item(0) = ItemChangeDialog.ItemCategory
                    Table.Rows(rowIndex).Item(1) = ItemChangeDialog.ItemSubCategory
                    Table.Rows(rowIndex).Item(2) = ItemChangeDialog.ItemDate
                    Table.Rows(rowIndex).Item(3) = ItemChangeDialog.ItemAmount
                    Table.Rows(rowIndex).Item(4) = ItemChangeDialog.ItemCurrency
                    Show_Table(Table, TableView, GridView)
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds the view table that the grid is bound to. Table is only read; TableView is passed
    ''' ByRef and replaced by a new DataTable, so the caller's variable refers to the new view
    ''' afterwards. The grid must be one of dgvIncome, dgvExpFix or dgvExpVar, because the total
    ''' label is chosen by that name.
    ''' </summary>
    Private Sub Show_Table(ByVal Table As DataTable, ByRef TableView As DataTable, ByRef GridView As DataGridView)
        '========================================================================================================================
        'Name:          Show_Table()
        'Funktion:      Liest Zeilen aus Tabelle aus und zeigt diese im Datenraster an
        'Version:       1.0
        '------------------------------------------------------------------------------------------------------------------------
        'Input:         Datenraster, Datentabelle und Quelltabelle, StartDate und EndDate von Funktion "btnSearchGrid()"
        'Output:        Eingetragene Rows im gewünschten Datenraster
        '========================================================================================================================
        Dim iRowView As Integer = 0                             'Index der Zeilen für die Anzeige der Daten
        Dim RowNewView As DataRow = Nothing                     'Neue Datenzeile die für die Datenanzeige hinzugefügt werden soll
        Dim Total_Summe As Single = 0                           'Variable für aktuelle Total-Summe "GesamtSumme()"
        Dim lblSumVal As Label = Nothing                        'Label beinhaltet aktuelle Total-Summe in Anzeigeeinheit "CurrencySymbol"


        'Ueberschrift der TableView-Tabelle definieren
        Select Case MainOptions.Language
            Case Is = "Deutsch"
                ' Every call starts from an empty table with headers in the configured language;
                ' an unknown language falls back to German.
                TableView = New DataTable
                TableView.Columns.Add("Kategorie")
                TableView.Columns.Add("Unterkategorie")
                TableView.Columns.Add("Datum")
                TableView.Columns.Add("Betrag")
                TableView.Columns.Add("Wӓhrung")
            Case Is = "English"
                TableView = New DataTable
                TableView.Columns.Add("Category")
                TableView.Columns.Add("Sub category")
                TableView.Columns.Add("Date")
                TableView.Columns.Add("Amount")
                TableView.Columns.Add("Currency")
            Case Is = "Espanol"
                TableView = New DataTable
                TableView.Columns.Add("Categoría")
                TableView.Columns.Add("Sub categoría")
                TableView.Columns.Add("Fecha")
                TableView.Columns.Add("Cantidad")
                TableView.Columns.Add("Divisa")
            Case Else
                TableView = New DataTable
                TableView.Columns.Add("Kategorie")
                TableView.Columns.Add("Unterkategorie")
                TableView.Columns.Add("Datum")
                TableView.Columns.Add("Betrag")
                TableView.Columns.Add("Wӓhrung")
        End Select
        ' Date and amount get real types so the grid sorts them chronologically and numerically. A
        ' column's type can only be changed while it holds no data, so this must come before the
        ' rows are filled.
        TableView.Columns(2).DataType = GetType(Date)                       'Format Datum
        TableView.Columns(3).DataType = GetType(Single)                     'Format Betrag

        'Ueberpruefung ob Input-Tabelle leer ist
        If Not IsNothing(Table) Then
            If Table.Rows.Count > 0 Then
                Try
                    'TableView mit Daten füllen
                    For iRowView = 0 To Table.Rows.Count - 1
                        ' Both bounds are inclusive. With StartDate 1 March and EndDate 31 March,
                        ' a row dated 31 March 00:00 is shown, and one dated 1 April is not.
                        If CBool(Table.Rows(iRowView).Item(2) >= StartDate And Table.Rows(iRowView).Item(2) <= EndDate) Then
                            RowNewView = TableView.NewRow
                            RowNewView(0) = Table.Rows(iRowView).Item(0)
                            RowNewView(1) = Table.Rows(iRowView).Item(1)
                            RowNewView(2) = Table.Rows(iRowView).Item(2)
                            ' A stored amount string such as "7.00" is converted to Single 7 by
                            ' the typed column. A value that cannot be converted throws, and the
                            ' exception is handled below.
                            RowNewView(3) = Table.Rows(iRowView).Item(3)
                            RowNewView(4) = Table.Rows(iRowView).Item(4)
                            TableView.Rows.Add(RowNewView)
                        End If
                    Next
                Catch ex As Exception
                    ' After an error the view keeps the rows copied so far, and the method goes on
                    ' to bind them and compute the total from them.
                    MsgBox(ex.Message, , MsgTitle)
                End Try
            End If
        End If

        'Datenraster mit Daten aus TableView füllen
        GridView.DataSource = TableView                 'Datenquelle festlegen
        GridView.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight     'Numerisch ausrichten
        ' Only the display is rounded to two decimals; the value in the view stays a Single.
        GridView.Columns(3).DefaultCellStyle.Format = "0.00"                                          'Anzahl Nachkommastellen
        GridView.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight     'Numerisch ausrichten


        'Datenraster auf grafischer Oberfläche positionieren
        If GridView.Name = "dgvIncome" Then
            'Breite der Spalten anpassen
            GridView.Columns(0).Width = MainOptions.ColWidthInc_Categ
            GridView.Columns(1).Width = MainOptions.ColWidthInc_SubCateg
            GridView.Columns(2).Width = MainOptions.ColWidthInc_Date
            GridView.Columns(3).Width = MainOptions.ColWidthInc_Amount
            GridView.Columns(4).Width = MainOptions.ColWidthInc_Curr
            ' lblSumVal is set only in these three branches. For a grid with any other name it
            ' stays Nothing, and setting its Text at the end of the method would throw.
            lblSumVal = lblIncSumVal                                'Dem Label, welches die Summe anzeigt, das Label für Einnahmen zuordnen
            'Einnahmen sortieren
            If MainOptions.SortIncDirection = 1 Then
                ' A direction value of 1 sorts ascending and any other value sorts descending. The
                ' stored column index has to be between 0 and 4.
                GridView.Sort(GridView.Columns(MainOptions.SortIncColumn), ListSortDirection.Ascending)
            Else
                GridView.Sort(GridView.Columns(MainOptions.SortIncColumn), ListSortDirection.Descending)
            End If
            'Uebertrag einblenden...
            Show_ContextCarryOver()
        ElseIf GridView.Name = "dgvExpFix" Then
            'Breite der Spalten anpassen
            GridView.Columns(0).Width = MainOptions.ColWidthExpFix_Categ
            GridView.Columns(1).Width = MainOptions.ColWidthExpFix_SubCateg
            GridView.Columns(2).Width = MainOptions.ColWidthExpFix_Date
            GridView.Columns(3).Width = MainOptions.ColWidthExpFix_Amount
            GridView.Columns(4).Width = MainOptions.ColWidthExpFix_Curr
            lblSumVal = lblExpFixSumVal                             'Dem Label, welches die Summe anzeigt, das Label für fixe Ausgaben zuordnen
            'Fixe Ausgaben sortieren
            If MainOptions.SortExpFixDirection = 1 Then
                GridView.Sort(GridView.Columns(MainOptions.SortExpFixColumn), ListSortDirection.Ascending)
            Else
                GridView.Sort(GridView.Columns(MainOptions.SortExpFixColumn), ListSortDirection.Descending)
            End If
            'Uebertrag einblenden...
            Show_ContextCarryOver()
        ElseIf GridView.Name = "dgvExpVar" Then
            'Breite der Spalten anpassen
            GridView.Columns(0).Width = MainOptions.ColWidthExpVar_Categ
            GridView.Columns(1).Width = MainOptions.ColWidthExpVar_SubCateg
            GridView.Columns(2).Width = MainOptions.ColWidthExpVar_Date
            GridView.Columns(3).Width = MainOptions.ColWidthExpVar_Amount
            GridView.Columns(4).Width = MainOptions.ColWidthExpVar_Curr
            lblSumVal = lblExpVarSumVal                             'Dem Label, welches die Summe anzeigt, das Label für variable Ausgaben zuordnen
            'Variable Ausgaben sortieren
            If MainOptions.SortExpVarDirection = 1 Then
                ' Unlike the income and fixed-expense branches, the variable-expense branch does
                ' not call Show_ContextCarryOver.
                GridView.Sort(GridView.Columns(MainOptions.SortExpVarColumn), ListSortDirection.Ascending)
            Else
                GridView.Sort(GridView.Columns(MainOptions.SortExpVarColumn), ListSortDirection.Descending)
            End If
        End If

        ' All five header cells share one context menu, which has to be set again after each
        ' rebinding.
        GridView.Columns(0).HeaderCell.ContextMenuStrip = cmnContextHeader          'Funktion ShowListChooser()
        GridView.Columns(1).HeaderCell.ContextMenuStrip = cmnContextHeader          'Funktion ShowListChooser()
        GridView.Columns(2).HeaderCell.ContextMenuStrip = cmnContextHeader          'Funktion ShowListChooser()
        GridView.Columns(3).HeaderCell.ContextMenuStrip = cmnContextHeader          'Funktion ShowListChooser()
        GridView.Columns(4).HeaderCell.ContextMenuStrip = cmnContextHeader          'Funktion ShowListChooser()

        'Gesamtsumme anzeigen
        GesamtSumme(TableView, Total_Summe)                         'Berechnung der Gesamtsumme
        ' Only a total greater than -1 is shown as a number. For example, -0.50 is shown as
        ' "-0.50", while -1 or -250 shows the localized error text.
        If Total_Summe > -1 Then
            lblSumVal.Text = Format(Total_Summe, "0.00")
        Else
            Select Case MainOptions.Language
                Case Is = "Deutsch"
                    lblSumVal.Text = "Fehler"
                Case Is = "English"
                    lblSumVal.Text = "Error"
                Case Is = "Espanol"
                    lblSumVal.Text = "Error"
                Case Else
                    lblSumVal.Text = "Fehler"
            End Select
        End If

    End Sub
#End Region
#Region "Legende Belohnungspunkte"
    ''' <summary>
    ''' Rebuilds TableRewPointsView from TableRewPoints, binds it to dgvRewardPoints, and then
    ''' applies styling, widths, sort and header menus. Unlike Show_Table, it applies no date
    ''' filter.
    ''' </summary>
    Private Sub Show_Table_RewardPoints()
        '========================================================================================================================
        'Name:          Show_Table_RewardPoints()
        'Funktion:      Fuellen der Tabelle TableRewPointsView welche auf dem Datenraster dgvRewardPoints angezeigt wird
        'Version:       1.0
        '------------------------------------------------------------------------------------------------------------------------
        'Input:         TableRewPointsView
        'Output:        3 Spalten-Datenraster dgvRewardPoints mit Belohnungsbezeichnungen, Mindestpunktestand und Link
        '========================================================================================================================
        Dim iRow As Integer = 0                             'Index der Zeilen für die Belohnungstabelle
        Dim RowNewView As DataRow = Nothing                 'Neue Datenzeile die für die Datenanzeige hinzugefügt werden soll

        'Ueberschrift der Tabelle definieren
        TableRewPointsView = New DataTable
        Select Case MainOptions.Language
            Case Is = "Deutsch"
                TableRewPointsView.Columns.Add("Name")
                TableRewPointsView.Columns.Add("Punktestand")
                TableRewPointsView.Columns.Add("Link")
            Case Is = "English"
                TableRewPointsView.Columns.Add("Name")
                TableRewPointsView.Columns.Add("Balance")
                TableRewPointsView.Columns.Add("Link")
            Case Is = "Espanol"
                TableRewPointsView.Columns.Add("Nombre")
                TableRewPointsView.Columns.Add("Saldo")
                TableRewPointsView.Columns.Add("Enlance")
            Case Else
                TableRewPointsView.Columns.Add("Name")
                TableRewPointsView.Columns.Add("Punktestand")
                TableRewPointsView.Columns.Add("Link")
        End Select

        'TableView mit Daten füllen
        If Not IsNothing(TableRewPoints) Then
            If TableRewPoints.Rows.Count > 0 Then
                For iRow = 0 To TableRewPoints.Rows.Count - 1
                    RowNewView = TableRewPointsView.NewRow
                    RowNewView(0) = TableRewPoints.Rows(iRow).Item(0)            'Name
                    ' The view's second column takes source column 2; source column 1 is not
                    ' shown.
                    RowNewView(1) = TableRewPoints.Rows(iRow).Item(2)            'Minimum
                    RowNewView(2) = TableRewPoints.Rows(iRow).Item(3)            'Link
                    TableRewPointsView.Rows.Add(RowNewView)
                Next
            End If
        End If

        'Datenraster mit Daten aus TableView füllen
        dgvRewardPoints.DataSource = TableRewPointsView
        dgvRewardPoints.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvRewardPoints.Columns(2).DefaultCellStyle.ForeColor = Color.Blue
        ' The underline font is derived from the form's own font, so the link column matches the
        ' form's typeface and size.
        dgvRewardPoints.Columns(2).DefaultCellStyle.Font = New Font(Font, FontStyle.Underline)

        'Breite der Spalten anpassen
        dgvRewardPoints.Columns(0).Width = MainOptions.ColWidthRewName
        dgvRewardPoints.Columns(1).Width = MainOptions.ColWidthRewBalance
        dgvRewardPoints.Columns(2).Width = MainOptions.ColWidthRewLink

        'Sortieren
        If MainOptions.SortRewDirection = 1 Then
            ' The view columns are text, so sorting by the balance column is textual: ascending
            ' puts "100" before "20". SortRewColumn has to be 0, 1 or 2.
            dgvRewardPoints.Sort(dgvRewardPoints.Columns(MainOptions.SortRewColumn), ListSortDirection.Ascending)
        Else
            dgvRewardPoints.Sort(dgvRewardPoints.Columns(MainOptions.SortRewColumn), ListSortDirection.Descending)
        End If

        ' Only three header cells exist here, each with the shared header context menu.
        dgvRewardPoints.Columns(0).HeaderCell.ContextMenuStrip = cmnContextHeader          'Funktion ShowListChooser()
        dgvRewardPoints.Columns(1).HeaderCell.ContextMenuStrip = cmnContextHeader          'Funktion ShowListChooser()
        dgvRewardPoints.Columns(2).HeaderCell.ContextMenuStrip = cmnContextHeader          'Funktion ShowListChooser()
    End Sub
#End Region


End Class
