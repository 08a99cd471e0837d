' Handles the main form's entry controls and its closing. Pressing Enter moves focus from the date
' to the category, then to the subcategory, then to the amount field. Choosing a category or
' subcategory can fill the amount with a stored default value. Pressing Enter in an amount field
' appends a row to the income, fixed-expense or variable-expense table, redraws that grid and
' selects the new row. Column widths and sort order are copied into MainOptions before every grid
' rebuild so that Show_Table keeps them, and on close the options, categories and tables are
' written to disk.
Partial Public Class frmHaupt
    Inherits System.Windows.Forms.Form

#Region "Deklarationsteil"
#Region "Variablen"
#End Region
#End Region

#Region "Form-Aktionen"

    ''' <summary>
    ''' The column widths are copied into MainOptions first because MainOptions_Write below persists
    ''' whatever MainOptions holds at that moment. Without this step, widths the user changed during
    ''' the session would be lost. Columns 0 to 4 are read by position, so each grid must have at
    ''' least five columns, and the reward grid at least three.
    ''' </summary>
    Private Sub frmHaupt_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        'Ausführliche Daten zu Fenstereigenschaften speichern:
        'Spaltenbreiten Hauptfenster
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

        'Einstellungen speichern:
        MainOptions_Write()
        GraphicOptions_Write()
        Curr_Write()

        'Kategorien speichern:
        Categ_Write(CategInc, "KategEin.hb")
        ' Each category array goes to its own file, identified by name only, so the same array and
        ' file pairing must be used wherever the categories are read back in.
        Categ_Write(CategExpFix, "KategAusFix.hb")
        Categ_Write(CategExpVar, "KategAusVar.hb")

        'Tabellen speichern:
        Write_CSV(TableIncome, HomePfad & "HBDaten\DataIncome.csv")
        ' The four data tables are saved as CSV files in the HBDaten subfolder of HomePfad, so
        ' HomePfad must end with a path separator for these concatenated paths to be valid.
        Write_CSV(TableExpFix, HomePfad & "HBDaten\DataExpFix.csv")
        Write_CSV(TableExpVar, HomePfad & "HBDaten\DataExpVar.csv")
        Write_CSV(TableRewPoints, HomePfad & "HBDaten\RewardPoints.csv")
        ' The two carry-over tables for income and fixed expenses are saved through a separate
        ' writer rather than as CSV files.
        Write_EinAusgFixUebernahme(TableCarryOverIncome)
        Write_EinAusgFixUebernahme(TableCarryOverExpFix)
    End Sub

    'Aktion bei Eingabe Datum
    Private Sub dtpDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtpDate.KeyPress
        ' Chr(13) is the carriage return produced by Enter. It advances focus to the income
        ' category box and starts the keyboard entry chain.
        If e.KeyChar = Chr(13) Then cmbIncCateg.Focus()
    End Sub
    ''' <summary>
    ''' Only evaluation periods 0 (month) and 1 (year) react to a date change. Any other index
    ''' leaves StartDate, EndDate and the grids unchanged.
    ''' </summary>
    Private Sub dtpDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDate.ValueChanged
        'Neubestimmun des Anfangs- und Enddatums, wenn sich der Monat oder Jahr des neuen Eingabedatums vom akubellen Auswertungszeitraum unterscheided.
        'Dazu Prüfung, ob Zeitraum auf Monat eingesetzt ist und anschließend Monat und Jahr überprüft werden
        If cmbEvalPeriod.SelectedIndex = 0 Then
            ' Together, the two clauses amount to "month or year differs". For example, if the
            ' start month is 3 and the new month is 3 but in the next year, the first clause is
            ' false and the second is true, so the period is recomputed. A date inside the current
            ' month triggers nothing.
            If (dtpDate.Value.Month <> StartDate.Month) Or _
                    (dtpDate.Value.Month = StartDate.Month And dtpDate.Value.Year <> StartDate.Year) Then
                Determine_StartEndDates(StartDate, EndDate, cmbEvalPeriod, True)    'Neubestimmung Anfangs- und Enddatum
                'Table und Prozedur nur aufrufen, wenn sich ein neuer Anzeigezeitraum ergeben hat.
                Show_Table(TableIncome, TableIncomeView, dgvIncome)
                Show_Table(TableExpFix, TableExpFixView, dgvExpFix)
                Show_Table(TableExpVar, TableExpVarView, dgvExpVar)
            End If
            'Oder Prüfung, ob Zeitraum auf Jahre eingestellt ist
        ElseIf cmbEvalPeriod.SelectedIndex = 1 Then
            ' In yearly mode only the year is compared. Moving between months of the same year
            ' keeps the current period and avoids rebuilding the three grids.
            If dtpDate.Value.Year <> StartDate.Year Then
                Determine_StartEndDates(StartDate, EndDate, cmbEvalPeriod, True)    'Neubestimmung Anfangs- und Enddatum
                'Table und Prozedur nur aufrufen, wenn sich ein neuer Anzeigezeitraum ergeben hat.
                Show_Table(TableIncome, TableIncomeView, dgvIncome)
                Show_Table(TableExpFix, TableExpFixView, dgvExpFix)
                Show_Table(TableExpVar, TableExpVarView, dgvExpVar)
            End If
        End If
    End Sub

    'Aktionen bei Eingabe Kategorie
    Private Sub cmbIncCateg_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbIncCateg.DropDown
        ' The text colour is reset to black when the list opens, and again whenever the text
        ' changes.
        cmbIncCateg.ForeColor = Color.Black
    End Sub
    Private Sub cmbIncCateg_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbIncCateg.KeyPress
        If e.KeyChar = Chr(13) Then cmbIncSubCateg.Focus()
    End Sub
    Private Sub cmbIncCateg_TextChanged(sender As Object, e As EventArgs) Handles cmbIncCateg.TextChanged
        'Lesezeichen vor Chr(13), 59 = ;, 60 = <, 62 = >
        Kontr_TextBox_PreventChar(cmbIncCateg.Text, cmbIncCateg.SelectionStart, ";", "<", ">")
        ' After the text and caret position are handed to Kontr_TextBox_PreventChar together with
        ' ";", "<" and ">", the colour is forced to black.
        cmbIncCateg.ForeColor = Color.Black
    End Sub

    Private Sub cmbIncCateg_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbIncCateg.SelectedIndexChanged
        ' The subcategory list is refreshed before the default value is looked up, so
        ' cmbIncSubCateg.SelectedIndex below reflects the refreshed list.
        Call Set_SubCategories()

        'Vorgabewert einsetzen, falls Option hierzu aktiviert ist:
        txtIncAmount.Text = ""  'Text zunächst zurücksetzen
        ' The amount field is cleared first, so it stays empty when the option is off, when no
        ' categories are loaded, or when the stored default is 0.
        If MainOptions.SaveDefaultIncExp And Not IsNothing(CategInc) Then
            ' With no subcategory selected, slot 0 of DefVal holds the category's own default.
            ' With a subcategory at index n, slot n is used instead. For example, category 2 with
            ' no subcategory reads CategInc(2).DefVal(0), and the amount shows as "12.50" for a
            ' stored value of 12.5.
            If cmbIncCateg.SelectedIndex >= 0 And cmbIncSubCateg.SelectedIndex < 0 Then
                If CategInc(cmbIncCateg.SelectedIndex).DefVal(0) <> 0 Then txtIncAmount.Text = Format(CategInc(cmbIncCateg.SelectedIndex).DefVal(0), "0.00")
            ElseIf cmbIncCateg.SelectedIndex >= 0 And cmbIncSubCateg.SelectedIndex >= 0 Then
                If CategInc(cmbIncCateg.SelectedIndex).DefVal(cmbIncSubCateg.SelectedIndex) <> 0 Then txtIncAmount.Text = Format(CategInc(cmbIncCateg.SelectedIndex).DefVal(cmbIncSubCateg.SelectedIndex), "0.00")
            End If
        End If
    End Sub

    'Aktionen bei Eingabe Unterkategorie
    Private Sub cmbIncSubCateg_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbIncSubCateg.DropDown
        cmbIncSubCateg.ForeColor = Color.Black
    End Sub
    Private Sub cmbIncSubCateg_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbIncSubCateg.KeyPress
        If e.KeyChar = Chr(13) Then txtIncAmount.Focus()
    End Sub
    Private Sub cmbIncSubCateg_TextChanged(sender As Object, e As System.EventArgs) Handles cmbIncSubCateg.TextChanged
        'Lesezeichen vor Chr(13), 59 = ;, 60 = <, 62 = >
        Kontr_TextBox_PreventChar(cmbIncSubCateg.Text, cmbIncSubCateg.SelectionStart, ";", "<", ">")
        cmbIncSubCateg.ForeColor = Color.Black
    End Sub

    Private Sub cmbIncSubCateg_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbIncSubCateg.SelectedIndexChanged
        'Vorgabewert einsetzen, falls Option diesbezüglich aktiv:
        txtIncAmount.Text = ""  'Text zunächst zurücksetzen
        ' This repeats the category handler's lookup for a subcategory change. It also checks that
        ' the category index does not exceed the upper bound of CategInc before indexing it.
        If MainOptions.SaveDefaultIncExp And Not IsNothing(CategInc) _
               And cmbIncCateg.SelectedIndex >= 0 Then
            If cmbIncCateg.SelectedIndex <= UBound(CategInc, 1) Then
                If cmbIncSubCateg.SelectedIndex < 0 Then
                    ' Selecting index -1 (no subcategory) falls back to the category default in
                    ' slot 0.
                    If CategInc(cmbIncCateg.SelectedIndex).DefVal(0) <> 0 Then txtIncAmount.Text = Format(CategInc(cmbIncCateg.SelectedIndex).DefVal(0), "0.00")
                Else
                    If CategInc(cmbIncCateg.SelectedIndex).DefVal(cmbIncSubCateg.SelectedIndex) <> 0 Then txtIncAmount.Text = Format(CategInc(cmbIncCateg.SelectedIndex).DefVal(cmbIncSubCateg.SelectedIndex), "0.00")
                End If
            End If
        End If
    End Sub

    'Aktionen bei Eingabe Kategorie
    Private Sub cmbExpCateg_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbExpCateg.SelectedIndexChanged
        ' The expense categories are shared by the fixed and variable modes, so the subcategories
        ' are rebuilt first and rdbFixExp decides below whether defaults apply.
        Call Set_SubCategories()

        'Vorgabewert einsetzen, falls Option hierzu aktiviert ist:
        txtExpAmount.Text = ""  'Text zunächst zurücksetzen
        ' Defaults are only looked up for fixed expenses. In variable mode the amount field is
        ' simply left empty.
        If rdbFixExp.Checked And MainOptions.SaveDefaultIncExp And Not IsNothing(CategExpFix) Then
            If cmbExpCateg.SelectedIndex >= 0 And cmbExpSubCateg.SelectedIndex < 0 Then
                If CategExpFix(cmbExpCateg.SelectedIndex).DefVal(0) <> 0 Then txtExpAmount.Text = Format(CategExpFix(cmbExpCateg.SelectedIndex).DefVal(0), "0.00")
            ElseIf cmbExpCateg.SelectedIndex >= 0 And cmbExpSubCateg.SelectedIndex >= 0 Then
                If CategExpFix(cmbExpCateg.SelectedIndex).DefVal(cmbExpSubCateg.SelectedIndex) <> 0 Then txtExpAmount.Text = Format(CategExpFix(cmbExpCateg.SelectedIndex).DefVal(cmbExpSubCateg.SelectedIndex), "0.00")
            End If
        End If
    End Sub
    Private Sub cmbExpCateg_TextChanged(sender As Object, e As EventArgs) Handles cmbExpCateg.TextChanged
        'Lesezeichen vor Chr(13), 59 = ;, 60 = <, 62 = >
        Kontr_TextBox_PreventChar(cmbExpCateg.Text, cmbExpCateg.SelectionStart, ";", "<", ">")
        cmbExpCateg.ForeColor = Color.Black
    End Sub
    Private Sub cmbExpCateg_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbExpCateg.DropDown
        cmbExpCateg.ForeColor = Color.Black
    End Sub
    Private Sub cmbExpCateg_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbExpCateg.KeyPress
        If e.KeyChar = Chr(13) Then cmbExpSubCateg.Focus()
    End Sub

    'Aktionen bei Eingabe Unterkategorie
    Private Sub cmbExpSubCateg_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbExpSubCateg.DropDown
        cmbExpSubCateg.ForeColor = Color.Black
    End Sub
    Private Sub cmbExpSubCateg_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbExpSubCateg.KeyPress
        If e.KeyChar = Chr(13) Then txtExpAmount.Focus()
    End Sub
    Private Sub cmbExpSubCateg_TextChanged(sender As Object, e As EventArgs) Handles cmbExpSubCateg.TextChanged
        'Lesezeichen vor Chr(13), 59 = ;, 60 = <, 62 = >
        Kontr_TextBox_PreventChar(cmbExpSubCateg.Text, cmbExpSubCateg.SelectionStart, ";", "<", ">")
        cmbExpSubCateg.ForeColor = Color.Black
    End Sub

    Private Sub cmbExpSubCateg_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbExpSubCateg.SelectedIndexChanged
        'Vorgabewert einsetzen, falls Option diesbezüglich aktiv:
        txtExpAmount.Text = ""  'Text zunächst zurücksetzen
        ' As with income, the category index is checked against the upper bound of CategExpFix
        ' before use. The fixed-expense radio button must be checked.
        If rdbFixExp.Checked And MainOptions.SaveDefaultIncExp And Not IsNothing(CategExpFix) _
               And cmbExpCateg.SelectedIndex >= 0 Then
            If cmbExpCateg.SelectedIndex <= UBound(CategExpFix, 1) Then
                If cmbExpSubCateg.SelectedIndex < 0 Then
                    If CategExpFix(cmbExpCateg.SelectedIndex).DefVal(0) <> 0 Then txtExpAmount.Text = Format(CategExpFix(cmbExpCateg.SelectedIndex).DefVal(0), "0.00")
                Else
                    If CategExpFix(cmbExpCateg.SelectedIndex).DefVal(cmbExpSubCateg.SelectedIndex) <> 0 Then txtExpAmount.Text = Format(CategExpFix(cmbExpCateg.SelectedIndex).DefVal(cmbExpSubCateg.SelectedIndex), "0.00")
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' CheckedChanged fires both when this button gains its check and when it loses it, so
    ''' switching between fixed and variable reloads the categories and then the subcategories, in
    ''' that order.
    ''' </summary>
    Private Sub rdbFixExp_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdbFixExp.CheckedChanged
        Set_Categories()
        Set_SubCategories()
    End Sub
    Private Sub rdbFixExp_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles rdbFixExp.KeyPress
        ' Both expense-type radio buttons pass Enter on to the expense category box.
        If e.KeyChar = Chr(13) Then cmbExpCateg.Focus()
    End Sub
    Private Sub rdbVarExp_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles rdbVarExp.KeyPress
        If e.KeyChar = Chr(13) Then cmbExpCateg.Focus()
    End Sub

    Private Sub txtIncAmount_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIncAmount.Click
        ' The whole amount is selected on click, so typing replaces it instead of appending to it.
        txtIncAmount.SelectAll()
    End Sub
    Private Sub txtIncAmount_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtIncAmount.KeyPress
        ' An empty field does nothing. A zero amount adds no row, but the field is still cleared
        ' and refocused below.
        If e.KeyChar = Chr(13) Then
            If txtIncAmount.Text <> "" Then
                ' CSng converts the text using the current culture's number format.
                If CSng(txtIncAmount.Text) <> 0 Then    'Hinzufügen nur wenn Betrag ungleich 0
                    'Spaltenbreiten vor Änderung speichern:
                    MainOptions.ColWidthInc_Categ = dgvIncome.Columns(0).Width
                    MainOptions.ColWidthInc_SubCateg = dgvIncome.Columns(1).Width
                    MainOptions.ColWidthInc_Date = dgvIncome.Columns(2).Width
                    MainOptions.ColWidthInc_Amount = dgvIncome.Columns(3).Width
                    MainOptions.ColWidthInc_Curr = dgvIncome.Columns(4).Width
                    ' The sort column and direction are captured along with the widths, so the
                    ' rebuilt grid can be shown in the same order. This reads
                    ' dgvIncome.SortedColumn, so the grid is expected to have a sorted column at
                    ' this point.
                    MainOptions.SortIncColumn = dgvIncome.SortedColumn.Index
                    MainOptions.SortIncDirection = dgvIncome.SortOrder

                    ' The new row goes to the end of TableIncome, which is why its index is taken
                    ' as Rows.Count - 1 below. For example, 5 rows before the add means index 5
                    ' afterwards. Select_Item_In_GridView receives the table, so the row can be
                    ' located whatever sort the grid uses.
                    Call Add_Item_to_Table(TableIncome)
                    'Tabelle anzeigen:
                    Show_Table(TableIncome, TableIncomeView, dgvIncome)
                    ' The income tab is brought to the front so the selected new row is visible.
                    tabContentTable.SelectedTab = tabContentTable.TabPages("tabInc")
                    'Den neuen, hinzugefügten Eintrag finden und auswählen
                    Select_Item_In_GridView(TableIncome, TableIncome.Rows.Count - 1, dgvIncome)

                    ' A carry-over entry is only added when the CarryOverInc option is set.
                    If MainOptions.CarryOverInc Then EinAusFixUebernahme_Hinzufuegen(TableCarryOverIncome)
                    ' The typed amount becomes the new default, stored in slot 0 or in the
                    ' subcategory's slot by the same rule used when defaults are read. The next
                    ' selection of this category therefore prefills the amount, and FormClosed
                    ' persists the value through Categ_Write.
                    If Not IsNothing(CategInc) Then
                        'Defaultwert neu belegen:
                        If cmbIncCateg.SelectedIndex >= 0 And cmbIncSubCateg.SelectedIndex < 0 Then
                            CategInc(cmbIncCateg.SelectedIndex).DefVal(0) = txtIncAmount.Text 'Vorgabewert für Kategorie ändern)
                        ElseIf cmbIncCateg.SelectedIndex >= 0 And cmbIncSubCateg.SelectedIndex >= 0 Then
                            CategInc(cmbIncCateg.SelectedIndex).DefVal(cmbIncSubCateg.SelectedIndex) = txtIncAmount.Text
                        End If
                    End If
                End If
                'Betragsfeld löschen und fokussieren:
                txtIncAmount.Text = ""
                ' Focus stays in the amount field so several amounts can be entered in a row for
                ' the same category.
                txtIncAmount.Focus()
            End If
        End If
    End Sub

    Private Sub txtIncAmount_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtIncAmount.TextChanged
        Kontr_TextBox_Zahl(txtIncAmount.Text, txtIncAmount.SelectionStart)
    End Sub

    Private Sub txtExpAmount_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtExpAmount.Click
        txtExpAmount.SelectAll()
    End Sub
    Private Sub txtExpAmount_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtExpAmount.KeyPress
        If e.KeyChar = Chr(13) Then
            ' This mirrors the income logic. rdbFixExp selects the fixed table, and otherwise the
            ' variable table is used.
            If txtExpAmount.Text <> "" Then
                If CSng(txtExpAmount.Text) <> 0 Then    'Hinzufügen nur wenn Betrag ungleich 0
                    If rdbFixExp.Checked = True Then
                        'Spaltenbreiten vor Änderung speichern:
                        MainOptions.ColWidthExpFix_Categ = dgvExpFix.Columns(0).Width
                        MainOptions.ColWidthExpFix_SubCateg = dgvExpFix.Columns(1).Width
                        MainOptions.ColWidthExpFix_Date = dgvExpFix.Columns(2).Width
                        MainOptions.ColWidthExpFix_Amount = dgvExpFix.Columns(3).Width
                        MainOptions.ColWidthExpFix_Curr = dgvExpFix.Columns(4).Width
                        MainOptions.SortExpFixColumn = dgvExpFix.SortedColumn.Index
                        MainOptions.SortExpFixDirection = dgvExpFix.SortOrder

                        Call Add_Item_to_Table(TableExpFix)
                        'Tabelle anzeigen:
                        Show_Table(TableExpFix, TableExpFixView, dgvExpFix)
                        tabContentTable.SelectedTab = tabContentTable.TabPages("tabExpFix")
                        'Den neuen, hinzugefügten Eintrag finden und auswählen
                        Select_Item_In_GridView(TableExpFix, TableExpFix.Rows.Count - 1, dgvExpFix)

                        ' Only fixed expenses have a carry-over option and a remembered default
                        ' value. The variable branch below updates neither.
                        If MainOptions.CarryOverExpFix Then EinAusFixUebernahme_Hinzufuegen(TableCarryOverExpFix)
                        If Not IsNothing(CategExpFix) Then
                            'Defaultwert neü belegen:
                            If cmbExpCateg.SelectedIndex >= 0 And cmbExpSubCateg.SelectedIndex < 0 Then
                                CategExpFix(cmbExpCateg.SelectedIndex).DefVal(0) = txtExpAmount.Text
                            ElseIf cmbExpCateg.SelectedIndex >= 0 And cmbExpSubCateg.SelectedIndex >= 0 Then
                                CategExpFix(cmbExpCateg.SelectedIndex).DefVal(cmbExpSubCateg.SelectedIndex) = txtExpAmount.Text
                            End If
                        End If
                    Else
                        'Spaltenbreiten vor Änderung speichern:
                        MainOptions.ColWidthExpVar_Categ = dgvExpVar.Columns(0).Width
                        ' Variable expenses follow the same steps as fixed ones: widths and sort
                        ' order are saved, the row is appended, the grid is redrawn, the tab is
                        ' switched and the last row is selected.
                        MainOptions.ColWidthExpVar_SubCateg = dgvExpVar.Columns(1).Width
                        MainOptions.ColWidthExpVar_Date = dgvExpVar.Columns(2).Width
                        MainOptions.ColWidthExpVar_Amount = dgvExpVar.Columns(3).Width
                        MainOptions.ColWidthExpVar_Curr = dgvExpVar.Columns(4).Width
                        MainOptions.SortExpVarColumn = dgvExpVar.SortedColumn.Index
                        MainOptions.SortExpVarDirection = dgvExpVar.SortOrder

                        Call Add_Item_to_Table(TableExpVar)
                        'Tabelle anzeigen:
                        Show_Table(TableExpVar, TableExpVarView, dgvExpVar)
                        tabContentTable.SelectedTab = tabContentTable.TabPages("tabExpVar")
                        'Den neuen, hinzugefügten Eintrag finden und auswählen
                        Select_Item_In_GridView(TableExpVar, TableExpVar.Rows.Count - 1, dgvExpVar)
                    End If
                End If
                'Betragsfeld löschen und fokussieren:
                txtExpAmount.Text = ""
                txtExpAmount.Focus()
            End If
        End If
    End Sub
    Private Sub txtExpAmount_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtExpAmount.TextChanged
        ' The text and caret position are handed to Kontr_TextBox_Zahl on every change, as for the
        ' income amount.
        Kontr_TextBox_Zahl(txtExpAmount.Text, txtExpAmount.SelectionStart)
    End Sub

    ''' <summary>
    ''' The tab's Name string decides which grid is reset, so these literals must match the tab page
    ''' names. Any other tab leaves every width unchanged.
    ''' </summary>
    Private Sub cmnResetColWidth_Click(sender As Object, e As EventArgs) Handles cmnResetColWidth.Click
        'Spaltenbreiten zurücksetzen und Tabelle anzeigen
        'Bei Income
        If tabContentTable.SelectedTab.Name = "tabInc" Then
            ' The Def width constants are written into MainOptions before Show_Table is called,
            ' because Show_Table sizes the columns from MainOptions.
            MainOptions.ColWidthInc_Categ = DefWidthColCateg
            MainOptions.ColWidthInc_SubCateg = DefWidthColSubCateg
            MainOptions.ColWidthInc_Date = DefWidthColDate
            MainOptions.ColWidthInc_Amount = DefWidthColAmount
            MainOptions.ColWidthInc_Curr = DefWidthColCurr
            Show_Table(TableIncome, TableIncomeView, dgvIncome)
        ElseIf tabContentTable.SelectedTab.Name = "tabExpFix" Then
            MainOptions.ColWidthExpFix_Categ = DefWidthColCateg
            MainOptions.ColWidthExpFix_SubCateg = DefWidthColSubCateg
            MainOptions.ColWidthExpFix_Date = DefWidthColDate
            MainOptions.ColWidthExpFix_Amount = DefWidthColAmount
            MainOptions.ColWidthExpFix_Curr = DefWidthColCurr
            Show_Table(TableExpFix, TableExpFixView, dgvExpFix)
        ElseIf tabContentTable.SelectedTab.Name = "tabExpVar" Then
            MainOptions.ColWidthExpVar_Categ = DefWidthColCateg
            MainOptions.ColWidthExpVar_SubCateg = DefWidthColSubCateg
            MainOptions.ColWidthExpVar_Date = DefWidthColDate
            MainOptions.ColWidthExpVar_Amount = DefWidthColAmount
            MainOptions.ColWidthExpVar_Curr = DefWidthColCurr
            Show_Table(TableExpVar, TableExpVarView, dgvExpVar)
        ElseIf tabContentTable.SelectedTab.Name = "tabReward" Then
            ' The reward grid has only three columns and is redrawn by its own routine.
            MainOptions.ColWidthRewName = DefWidthColRewName
            MainOptions.ColWidthRewBalance = DefWidthColRewBalance
            MainOptions.ColWidthRewLink = DefWidthColRewLink
            Show_Table_RewardPoints()
        End If
    End Sub

    'Aktion bei Klick auf Button "btnIncChange"
    Private Sub btnIncChange_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnIncChange.Click
        'Spaltenbreiten vor Änderung speichern:
        MainOptions.ColWidthInc_Categ = dgvIncome.Columns(0).Width
        ' The current widths and sort order are saved before the edit, so the grid rebuilt after
        ' Change_Item_in_Table keeps the user's layout.
        MainOptions.ColWidthInc_SubCateg = dgvIncome.Columns(1).Width
        MainOptions.ColWidthInc_Date = dgvIncome.Columns(2).Width
        MainOptions.ColWidthInc_Amount = dgvIncome.Columns(3).Width
        MainOptions.ColWidthInc_Curr = dgvIncome.Columns(4).Width
        MainOptions.SortIncColumn = dgvIncome.SortedColumn.Index
        MainOptions.SortIncDirection = dgvIncome.SortOrder
        Call Change_Item_in_Table(TableIncome, TableIncomeView, dgvIncome)
    End Sub
    'Aktion bei Klick auf Button "btnExpFixChange"
    Private Sub btnExpFixChange_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExpFixChange.Click
        'Spaltenbreiten vor Änderung speichern:
        MainOptions.ColWidthExpFix_Categ = dgvExpFix.Columns(0).Width
        MainOptions.ColWidthExpFix_SubCateg = dgvExpFix.Columns(1).Width
        MainOptions.ColWidthExpFix_Date = dgvExpFix.Columns(2).Width
        MainOptions.ColWidthExpFix_Amount = dgvExpFix.Columns(3).Width
        MainOptions.ColWidthExpFix_Curr = dgvExpFix.Columns(4).Width
        MainOptions.SortExpFixColumn = dgvExpFix.SortedColumn.Index
        MainOptions.SortExpFixDirection = dgvExpFix.SortOrder
        ' The fixed-expense edit follows the same order as the income edit: the layout is captured
        ' first, then the table, view and grid are passed to Change_Item_in_Table.
        Call Change_Item_in_Table(TableExpFix, TableExpFixView, dgvExpFix)
    End Sub
#End Region
End Class
