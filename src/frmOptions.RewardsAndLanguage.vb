' Manages the currency, reward-points and shopping-list tabs of the options form, sets every
' caption for the chosen language, and fills the category list. Currency edits go into
' TempCurrencies, reward-account edits go into TempTableRewPoints, and checkbox states go into
' TempOptions. After each edit the code redraws the affected list or grid by calling Show_Curr or
' Show_RewPointTable, so the display is always rebuilt from the array or table. A reward grid row
' is tied to its table row by comparing all five column values, not by position. User-facing text
' switches on MainOptions.Language, and any value other than "Deutsch", "English" or "Espanol"
' falls back to the German text.
Partial Public Class frmOptions
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens frmMiscChangeValue prefilled with the selected currency's Faktor and a localized
    ''' title. After the modal dialog closes, it reads ItemValue back and stores it only if it
    ''' differs from the old value.
    ''' </summary>
    Private Sub btnCurrChange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles btnCurrChange.Click

        Dim frmFactor As New frmMiscChangeValue
        Dim ind As Integer

        ind = lstCurr.SelectedIndex

        ' Index 0 is excluded, so the first entry in lstCurr can never be edited here, and -1
        ' (nothing selected) fails too. The UBound test keeps the index inside TempCurrencies:
        ' with UBound 3, only selections 1, 2 and 3 pass.
        If ind > 0 And UBound(TempCurrencies) >= ind Then

            ' The same language switch as in the rest of the file, so an unknown language gets the
            ' German title.
            Select Case MainOptions.Language

                Case "Deutsch"
                    frmFactor.Titel = "Umrechnungsfaktor für " & TempCurrencies(ind).Name

                Case "English"
                    frmFactor.Titel = "Exchange rate for " & TempCurrencies(ind).Name

                Case "Espanol"
                    frmFactor.Titel = "Tasa de cambio para " & TempCurrencies(ind).Name

                Case Else
                    frmFactor.Titel = "Umrechnungsfaktor für " & TempCurrencies(ind).Name

            End Select

            frmFactor.DefaultItemValue = TempCurrencies(ind).Faktor

            ' ShowDialog blocks until the dialog closes, which is why ItemValue is read only after
            ' this line.
            frmFactor.ShowDialog()

            ' Datum is stamped with today only on a real change, so it records when the rate last
            ' changed rather than when the dialog was last opened.
            If TempCurrencies(ind).Faktor <> frmFactor.ItemValue Then
                TempCurrencies(ind).Faktor = frmFactor.ItemValue
                TempCurrencies(ind).Datum = Today
                Call Show_Curr()
            End If

        End If

    End Sub

    ''' <summary>
    ''' Deletes the selected currency from TempCurrencies by shrinking the array, but refuses the
    ''' entry whose Name matches the default currency in TempOptions.
    ''' </summary>
    Private Sub btnCurrRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles btnCurrRemove.Click

        Dim i, ind_last, ind As Integer

        i = 0
        ' ind keeps the selection as it was before removal, because the selection is restored from
        ' it after Show_Curr rebuilds the list.
        ind = lstCurr.SelectedIndex

        If Not IsNothing(TempCurrencies) Then

            ' The same range rule as for changing a rate: index 0 and -1 are rejected, and the
            ' index must be within UBound.
            If lstCurr.SelectedIndex > 0 And lstCurr.SelectedIndex <= UBound(TempCurrencies) Then

                ' The default currency is recognized by name only, so a different entry with the
                ' same name would also be protected.
                If TempCurrencies(lstCurr.SelectedIndex).Name = TempOptions.DefCurr.Name Then

                    Select Case MainOptions.Language

                        Case "Deutsch"
                            MsgBox("Die Standardwährung kann nicht gelöscht werden!", MsgBoxStyle.OkOnly, MsgTitle)

                        Case "English"
                            MsgBox("The default currency cannot be deleted!", MsgBoxStyle.OkOnly, MsgTitle)

                        Case "Espanol"
                            MsgBox("La divisa por defecto no se puede borrar!", MsgBoxStyle.OkOnly, MsgTitle)

                        Case Else
                            MsgBox("Die Standardwährung kann nicht gelöscht werden!", MsgBoxStyle.OkOnly, MsgTitle)

                    End Select

                Else

                    ' Removing the last element needs no shifting: the array simply loses its top
                    ' slot. The selection moves up one, so with UBound 3 and selection 3 the array
                    ' becomes 0 to 2 and selection 2 is shown.
                    If lstCurr.SelectedIndex = UBound(TempCurrencies) Then
                        ReDim Preserve TempCurrencies(0 To UBound(TempCurrencies) - 1)
                        Call Show_Curr()
                        lstCurr.SelectedIndex = ind - 1
                    Else

                        ' For a middle element, each later entry is copied one slot down and then
                        ' the now-duplicated top slot is dropped. For example, with UBound 4 and
                        ' selection 2, entry 3 moves to 2 and entry 4 moves to 3, the array is cut
                        ' to 0 to 3, and selection 2 now shows the currency that followed the
                        ' removed one.
                        ind_last = UBound(TempCurrencies) - 1

                        For i = lstCurr.SelectedIndex To ind_last
                            ' Fields are copied one by one, so any field added to the currency
                            ' structure must also be copied here or it will stay with the wrong
                            ' slot.
                            TempCurrencies(i).Name = TempCurrencies(i + 1).Name
                            TempCurrencies(i).Faktor = TempCurrencies(i + 1).Faktor
                            TempCurrencies(i).Datum = TempCurrencies(i + 1).Datum
                        Next

                        ReDim Preserve TempCurrencies(0 To UBound(TempCurrencies) - 1)
                        Call Show_Curr()
                        lstCurr.SelectedIndex = ind

                    End If

                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' Stores the checkbox in TempOptions.ShowRewardPoints and enables or disables every
    ''' reward-editing control together. The Else branch mirrors the True branch, so a control added
    ''' to one list must be added to the other.
    ''' </summary>
    Private Sub chkKeepRewardPoints_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles chkKeepRewardPoints.CheckedChanged

        TempOptions.ShowRewardPoints = chkKeepRewardPoints.Checked

        If chkKeepRewardPoints.Checked = True Then

            lblRewName.Enabled = True
            txtRewName.Enabled = True

            lblRewLink.Enabled = True
            txtRewLink.Enabled = True

            lblRewNotes.Enabled = True
            txtRewNotes.Enabled = True

            btnRewAdd.Enabled = True
            btnRewChange.Enabled = True
            btnRewRemove.Enabled = True

            dgvRewardPoints.Enabled = True

        Else

            lblRewName.Enabled = False
            txtRewName.Enabled = False

            lblRewLink.Enabled = False
            txtRewLink.Enabled = False

            lblRewNotes.Enabled = False
            txtRewNotes.Enabled = False

            btnRewAdd.Enabled = False
            btnRewChange.Enabled = False
            btnRewRemove.Enabled = False

            dgvRewardPoints.Enabled = False

        End If

    End Sub

    ''' <summary>
    ''' Pressing Enter (Chr(13)) moves focus from name to link, so an account can be entered from
    ''' the keyboard alone.
    ''' </summary>
    Private Sub txtRewName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) _
        Handles txtRewName.KeyPress

        If e.KeyChar = Chr(13) Then
            txtRewLink.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Enter in the link box continues the chain to the notes box.
    ''' </summary>
    Private Sub txtRewLink_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) _
        Handles txtRewLink.KeyPress

        If e.KeyChar = Chr(13) Then
            txtRewNotes.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Strips ";", "&lt;" and "&gt;" from the name as it is typed, using Kontr_TextBox_PreventChar
    ''' with the text and caret position, and writes both back to the box.
    ''' </summary>
    Private Sub txtRewName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRewName.TextChanged

        Dim txt As String
        Dim val_char() As String = _
            New String() {";", "<", ">"}
        Dim pos As Integer

        ' The caret position is saved before Text is reassigned, because assigning Text moves the
        ' caret. Restoring pos keeps the cursor where the user was typing.
        pos = txtRewName.SelectionStart

        txt = txtRewName.Text
        Call Kontr_TextBox_PreventChar(txt, pos, val_char)
        txtRewName.Text = txt

        txtRewName.SelectionStart = pos

    End Sub

    ''' <summary>
    ''' Same character filtering as the name box, applied to the link field.
    ''' </summary>
    Private Sub txtRewLink_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRewLink.TextChanged

        Dim txt As String
        Dim val_char() As String = _
            New String() {";", "<", ">"}
        Dim pos As Integer

        pos = txtRewLink.SelectionStart

        txt = txtRewLink.Text
        Call Kontr_TextBox_PreventChar(txt, pos, val_char)
        txtRewLink.Text = txt

        txtRewLink.SelectionStart = pos

    End Sub

    ''' <summary>
    ''' Same character filtering as the name box, applied to the notes field.
    ''' </summary>
    Private Sub txtRewNotes_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRewNotes.TextChanged

        Dim txt As String
        Dim val_char() As String = _
            New String() {";", "<", ">"}
        Dim pos As Integer

        pos = txtRewNotes.SelectionStart

        txt = txtRewNotes.Text
        Call Kontr_TextBox_PreventChar(txt, pos, val_char)
        txtRewNotes.Text = txt

        txtRewNotes.SelectionStart = pos

    End Sub

    ''' <summary>
    ''' Adds a reward account only when a name was entered. Otherwise it shows a localized prompt
    ''' and returns focus to the name box.
    ''' </summary>
    Private Sub btnRewAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles btnRewAdd.Click

        Dim row As DataRow = Nothing

        If txtRewName.Text = "" Then

            Select Case MainOptions.Language

                Case "Deutsch"
                    MsgBox("Bitte geben Sie einen Namen für das neue Punktekonto ein!", MsgBoxStyle.OkOnly, MsgTitle)

                Case "English"
                    MsgBox("Please enter a name for the new reward points account!", MsgBoxStyle.OkOnly, MsgTitle)

                Case "Espanol"
                    MsgBox("Favor introducir un nombre para la nueva cuenta de puntos por premio!", MsgBoxStyle.OkOnly, MsgTitle)

                Case Else
                    MsgBox("Bitte geben Sie einen Namen für das neue Punktekonto ein!", MsgBoxStyle.OkOnly, MsgTitle)

            End Select

            txtRewName.Focus()

        Else

            ' NewRow only creates a row with the table's columns. The row is not part of
            ' TempTableRewPoints until Rows.Add.
            row = TempTableRewPoints.NewRow()

            ' Column order is name, date, a numeric value, link, notes. The new account is stamped
            ' with today and starts its numeric column at 0.
            row(0) = txtRewName.Text
            row(1) = Today
            row(2) = 0
            row(3) = txtRewLink.Text
            row(4) = txtRewNotes.Text

            TempTableRewPoints.Rows.Add(row)

            ' The grid is redrawn from the table and the three inputs are cleared, so the next
            ' account can be typed straight into the focused name box.
            Call Show_RewPointTable()

            txtRewName.Text = ""
            txtRewLink.Text = ""
            txtRewNotes.Text = ""

            txtRewName.Focus()

        End If

    End Sub

    ''' <summary>
    ''' For each selected grid row, finds the first table row whose five values equal the grid cells
    ''' and removes it. If two identical accounts exist and one is selected, only the first match in
    ''' the table is removed.
    ''' </summary>
    Private Sub btnRewRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles btnRewRemove.Click

        Dim i, j As Integer

        If dgvRewardPoints.RowCount >= 0 And Not IsNothing(TempTableRewPoints) Then

            For i = 0 To dgvRewardPoints.RowCount - 1

                If dgvRewardPoints.Rows(i).Selected = True Then

                    For j = 0 To TempTableRewPoints.Rows.Count - 1

                        ' The grid row is linked to the table row by content, not by index, so
                        ' every one of the five columns must match for a removal to happen.
                        If TempTableRewPoints.Rows(j)(0) = dgvRewardPoints.Rows(i).Cells(0).Value And _
                            TempTableRewPoints.Rows(j)(1) = dgvRewardPoints.Rows(i).Cells(1).Value And _
                            TempTableRewPoints.Rows(j)(2) = dgvRewardPoints.Rows(i).Cells(2).Value And _
                            TempTableRewPoints.Rows(j)(3) = dgvRewardPoints.Rows(i).Cells(3).Value And _
                            TempTableRewPoints.Rows(j)(4) = dgvRewardPoints.Rows(i).Cells(4).Value Then

                            TempTableRewPoints.Rows.RemoveAt(j)

                            ' Leaving the inner loop after one match ensures that a single
                            ' selected grid row deletes at most one table row.
                            Exit For

                        End If

                    Next

                End If

            Next

        End If

        ' The grid is redrawn even when nothing matched or nothing was removed.
        Call Show_RewPointTable()

    End Sub

    ''' <summary>
    ''' Edits the name, link and notes of one reward account through frmOptionsChangeRewPointAcc.
    ''' Only the first selected grid row is used, because of the outer Exit For.
    ''' </summary>
    Private Sub btnRewChange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles btnRewChange.Click

        Dim frmChangePointAcc As New frmOptionsChangeRewPointAcc
        Dim i, j, ind As Integer

        ' ind stays -1 when no table row matches the selected grid row, and the dialog is then not
        ' shown.
        ind = -1

        If dgvRewardPoints.SelectedRows.Count > 0 Then

            For i = 0 To dgvRewardPoints.RowCount - 1

                If dgvRewardPoints.Rows(i).Selected = True Then

                    For j = 0 To TempTableRewPoints.Rows.Count - 1

                        If TempTableRewPoints.Rows(j)(0) = dgvRewardPoints.Rows(i).Cells(0).Value And _
                            TempTableRewPoints.Rows(j)(1) = dgvRewardPoints.Rows(i).Cells(1).Value And _
                            TempTableRewPoints.Rows(j)(2) = dgvRewardPoints.Rows(i).Cells(2).Value And _
                            TempTableRewPoints.Rows(j)(3) = dgvRewardPoints.Rows(i).Cells(3).Value And _
                            TempTableRewPoints.Rows(j)(4) = dgvRewardPoints.Rows(i).Cells(4).Value Then

                            ind = j

                            Exit For

                        End If

                    Next

                    Exit For

                End If

            Next

            If ind > -1 Then

                ' The dialog is given only name, link and notes. The date and the numeric column
                ' cannot be edited here.
                frmChangePointAcc.ItemName = TempTableRewPoints.Rows(ind)(0)
                frmChangePointAcc.ItemLink = TempTableRewPoints.Rows(ind)(3)
                frmChangePointAcc.ItemNotes = TempTableRewPoints.Rows(ind)(4)

                frmChangePointAcc.ShowDialog()

                ' Write-back happens only if at least one of the three values changed. Cancelling
                ' or confirming without edits leaves the row and its date untouched.
                If frmChangePointAcc.ItemName <> TempTableRewPoints.Rows(ind)(0) Or _
                    frmChangePointAcc.ItemLink <> TempTableRewPoints.Rows(ind)(3) Or _
                    frmChangePointAcc.ItemNotes <> TempTableRewPoints.Rows(ind)(4) Then

                    TempTableRewPoints.Rows(ind)(0) = frmChangePointAcc.ItemName
                    ' Any edit re-stamps the date column with today, while the numeric column 2 is
                    ' kept as it was.
                    TempTableRewPoints.Rows(ind)(1) = Today
                    TempTableRewPoints.Rows(ind)(3) = frmChangePointAcc.ItemLink
                    TempTableRewPoints.Rows(ind)(4) = frmChangePointAcc.ItemNotes

                    Call Show_RewPointTable()

                    ' All selections are cleared first so that only one row ends up selected after
                    ' the redraw.
                    For i = 0 To dgvRewardPoints.RowCount - 1

                        dgvRewardPoints.Rows(i).Selected = False

                    Next

                    ' Rows(ind) uses the table index as the grid row index, which selects the
                    ' edited account when the grid lists rows in table order.
                    dgvRewardPoints.Rows(ind).Selected = True

                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' The checkbox value is copied directly into TempOptions.ShoppingListOrder.
    ''' </summary>
    Private Sub chkShoppingListSort_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles chkShoppingListSort.CheckedChanged

        TempOptions.ShoppingListOrder = chkShoppingListSort.Checked

    End Sub

    ''' <summary>
    ''' The checkbox value is copied directly into TempOptions.ShoppingListItems.
    ''' </summary>
    Private Sub chkShoppingListItems_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles chkShoppingListItems.CheckedChanged

        TempOptions.ShoppingListItems = chkShoppingListItems.Checked

    End Sub

    ''' <summary>
    ''' Nothing is cleared here: the button only sets ShoppingListOrderReset to True.
    ''' </summary>
    Private Sub btnShoppingListSortRes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles btnShoppingListSortRes.Click

        ShoppingListOrderReset = True

    End Sub

    ''' <summary>
    ''' Like the order reset, this only raises the ShoppingListItemReset flag.
    ''' </summary>
    Private Sub btnShoppingListItemsRes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles btnShoppingListItemsRes.Click

        ShoppingListItemReset = True

    End Sub

#Region "Language and other format functions"

    ''' <summary>
    ''' Sets the form title and every caption on all tabs for MainOptions.Language. Each of the four
    ''' branches assigns the same set of controls, so a new control needs a caption in all four.
    ''' </summary>
    Private Sub Set_Language_frmOptions()

        Select Case MainOptions.Language

            Case "Deutsch"

                Me.Text = "Optionen"

                'Kategorien
                Me.tabCategories.Text = "Kategorien..."
                Me.grpCateg.Text = "Kategorien hinzufügen oder entfernen"
                Me.rdbInc.Text = "Einnahmen"
                Me.rdbExpFix.Text = "Fixe Ausgaben"
                Me.rdbExpVar.Text = "Variable Ausgaben"
                Me.lblCateg.Text = "Kategorien"
                Me.lblSubCateg.Text = "Unterkategorien"
                Me.lblNewCateg.Text = "Neu..."
                Me.btnCategAdd.Text = "Hinzufügen"
                Me.btnCategChange.Text = "Ӓndern"
                Me.btnCategDel.Text = "Entfernen"

                'General
                Me.tabGeneral.Text = "Allgemein..."
                Me.lblGenLang.Text = "Sprache"
                Me.chkGenColWidth.Text = "Spaltenbreite automatisch speichern"
                Me.btnGenColWidthRes.Text = "Zurücksetzen"
                Me.chkGenDefValues.Text = "Default Werte für Einnahmen und fixe Ausgaben speichern und vorschlagen"
                Me.chkGenAutoInc.Text = "Einnahmen automatisch übernehmen"
                Me.chkGenAutoExpFix.Text = "Fixe Ausgaben automatisch übernehmen"
                Me.btnGenCarryOver.Text = "Verwalten..."
                Me.chkGenPWActive.Text = "Passwortschutz aktivieren"
                Me.lblGenPWConf.Text = "Bitte bestӓtigen:"

                'Währungen
                Me.tabCurr.Text = "Wӓhrungen"
                Me.lblCurrDefCurr.Text = "Standardwӓhrung"
                Me.grpCurr.Text = "Wӓhrungen hinzufügen / entfernen"
                Me.lblCurrName.Text = "Name (Kurzzeichen)"
                Me.lblCurrFact.Text = "Umrechnungsfaktor"
                Me.btnCurrAdd.Text = "Hinzufügen"
                Me.btnCurrChange.Text = "Ӓndern"
                Me.btnCurrRemove.Text = "Entfernen"
                Me.lnkExchange.Text = "aktuelle Umrechnungskurse aus dem Internet (www.google.de)"

                'Punktekonten
                Me.tabRewardPoints.Text = "Punktekonten"
                Me.chkKeepRewardPoints.Text = "Punktekonten anzeigen..."
                Me.grpRewardPoints.Text = "Punktekonto hinzufügen"
                Me.lblRewName.Text = "Name"
                Me.lblRewLink.Text = "www-link"
                Me.lblRewNotes.Text = "Bemerkungen"
                Me.btnRewAdd.Text = "Hinzufügen"
                Me.btnRewChange.Text = "Ӓndern"
                Me.btnRewRemove.Text = "Entfernen"

                'Einkaufsliste
                Me.tabShoppingList.Text = "Einkaufsliste"
                Me.chkShoppingListSort.Text = "Reihenfolge der Einkausfliste automatisch speichern"
                Me.chkShoppingListItems.Text = "Artikel der Einkaufsliste speichern und automatisch vorschlagen"
                Me.btnShoppingListSortRes.Text = "Zurücksetzen"
                Me.btnShoppingListItemsRes.Text = "Zurücksetzen"

                'Cancel button
                Me.btnCancel.Text = "Abbrechen"

            Case "English"

                Me.Text = "Options"

                'Kategorien
                Me.tabCategories.Text = "Categories..."
                Me.grpCateg.Text = "Add or remove categories"
                Me.rdbInc.Text = "Income"
                Me.rdbExpFix.Text = "Fix expenses"
                Me.rdbExpVar.Text = "Variable expenses"
                Me.lblCateg.Text = "Categories"
                Me.lblSubCateg.Text = "Sub categories"
                Me.lblNewCateg.Text = "New..."
                Me.btnCategAdd.Text = "Add"
                Me.btnCategChange.Text = "Change"
                Me.btnCategDel.Text = "Delete"

                'General
                Me.tabGeneral.Text = "General..."
                Me.lblGenLang.Text = "Language"
                Me.chkGenColWidth.Text = "Automatically save column width"
                Me.btnGenColWidthRes.Text = "Reset"
                Me.chkGenDefValues.Text = "Save default values for income and fix expenses and automatically suggest"
                Me.chkGenAutoInc.Text = "Carry over income automatically"
                Me.chkGenAutoExpFix.Text = "Carry over fix expenses automatically"
                Me.btnGenCarryOver.Text = "Manage..."
                Me.chkGenPWActive.Text = "Activate password protection"
                Me.lblGenPWConf.Text = "Please confirm:"

                'Währungen
                Me.tabCurr.Text = "Currencies"
                Me.lblCurrDefCurr.Text = "Standard currency"
                Me.grpCurr.Text = "Add /  remove currency"
                Me.lblCurrName.Text = "Name (short)"
                Me.lblCurrFact.Text = "Exchange rate"
                Me.btnCurrAdd.Text = "Add"
                Me.btnCurrChange.Text = "Change"
                Me.btnCurrRemove.Text = "Remove"
                Me.lnkExchange.Text = "show current exchange rates on the internet (www.google.com)"

                'Punktekonten
                Me.tabRewardPoints.Text = "Reward points"
                Me.chkKeepRewardPoints.Text = "Show reward point accounts..."
                Me.grpRewardPoints.Text = "Add reward points account"
                Me.lblRewName.Text = "Name"
                Me.lblRewLink.Text = "www-link"
                Me.lblRewNotes.Text = "Notes"
                Me.btnRewAdd.Text = "Add"
                Me.btnRewChange.Text = "Change"
                Me.btnRewRemove.Text = "Remove"

                'Einkaufsliste
                Me.tabShoppingList.Text = "Shopping list"
                Me.chkShoppingListSort.Text = "Save order of items automatically"
                Me.chkShoppingListItems.Text = "Save and automatically suggest items"
                Me.btnShoppingListSortRes.Text = "Reset"
                Me.btnShoppingListItemsRes.Text = "Reset"

                'Cancel button
                Me.btnCancel.Text = "Cancel"

            Case "Espanol"

                Me.Text = "Opciones"

                'Kategorien
                Me.tabCategories.Text = "Categorías..."
                Me.grpCateg.Text = "Agregar o remover categorías"
                Me.rdbInc.Text = "Ingresos"
                Me.rdbExpFix.Text = "Gastos fijos"
                Me.rdbExpVar.Text = "Gastos variables"
                Me.lblCateg.Text = "Categorías"
                Me.lblSubCateg.Text = "Sub categorías"
                Me.lblNewCateg.Text = "Nueva..."
                Me.btnCategAdd.Text = "Agregar"
                Me.btnCategChange.Text = "Cambio"
                Me.btnCategDel.Text = "Borrar"

                'General
                Me.tabGeneral.Text = "General..."
                Me.lblGenLang.Text = "Idioma"
                Me.chkGenColWidth.Text = "Guardar ancho de columna automaticamente"
                Me.btnGenColWidthRes.Text = "Reiniciar"
                Me.chkGenDefValues.Text = "Guardar valores de ingreso por defecto y gastos fijos y sugerir automaticamente"
                Me.chkGenAutoInc.Text = "Arrastrar ingresos automaticamente"
                Me.chkGenAutoExpFix.Text = "Arrastrar gastos fijos automaticamente"
                Me.btnGenCarryOver.Text = "Gestionar..."
                Me.chkGenPWActive.Text = "Activar protección de contraseña"
                Me.lblGenPWConf.Text = "Favor confirmar:"

                'Währungen
                Me.tabCurr.Text = "Divisas"
                Me.lblCurrDefCurr.Text = "Divisa estandard"
                Me.grpCurr.Text = "Agregar / remover divisa"
                Me.lblCurrName.Text = "Nombre (corto)"
                Me.lblCurrFact.Text = "Tasa de cambio"
                Me.btnCurrAdd.Text = "Agregar"
                Me.btnCurrChange.Text = "Cambio"
                Me.btnCurrRemove.Text = "Remover"
                Me.lnkExchange.Text = "Mostrar tasas de cambio actuales en internet (www.google.com)"

                'Punktekonten
                Me.tabRewardPoints.Text = "Puntos de premio"
                Me.chkKeepRewardPoints.Text = "Mostrar cuentas con puntos de premio..."
                Me.grpRewardPoints.Text = "Agregar cuenta con puntos de premio"
                Me.lblRewName.Text = "Nombre"
                Me.lblRewLink.Text = "www-enlace"
                Me.lblRewNotes.Text = "Notas"
                Me.btnRewAdd.Text = "Agregar"
                Me.btnRewChange.Text = "Cambio"
                Me.btnRewRemove.Text = "Remover"

                'Einkaufsliste
                Me.tabShoppingList.Text = "Lista de compras"
                Me.chkShoppingListSort.Text = "Guardar orden de elementos automaticamente"
                Me.chkShoppingListItems.Text = "Guardar y sugerir elementos automaticamente"
                Me.btnShoppingListSortRes.Text = "Reiniciar"
                Me.btnShoppingListItemsRes.Text = "Reiniciar"

                'Cancel button
                Me.btnCancel.Text = "Cancelar"

            ' This branch repeats the Deutsch block word for word, so any unknown or empty
            ' language value shows German captions.
            Case Else

                Me.Text = "Optionen"

                'Kategorien
                Me.tabCategories.Text = "Kategorien..."
                Me.grpCateg.Text = "Kategorien hinzufügen oder entfernen"
                Me.rdbInc.Text = "Einnahmen"
                Me.rdbExpFix.Text = "Fixe Ausgaben"
                Me.rdbExpVar.Text = "Variable Ausgaben"
                Me.lblCateg.Text = "Kategorien"
                Me.lblSubCateg.Text = "Unterkategorien"
                Me.lblNewCateg.Text = "Neu..."
                Me.btnCategAdd.Text = "Hinzufügen"
                Me.btnCategChange.Text = "Ӓndern"
                Me.btnCategDel.Text = "Entfernen"

                'General
                Me.tabGeneral.Text = "Allgemein..."
                Me.lblGenLang.Text = "Sprache"
                Me.chkGenColWidth.Text = "Spaltenbreite automatisch speichern"
                Me.btnGenColWidthRes.Text = "Zurücksetzen"
                Me.chkGenDefValues.Text = "Default Werte für Einnahmen und fixe Ausgaben speichern und vorschlagen"
                Me.chkGenAutoInc.Text = "Einnahmen automatisch übernehmen"
                Me.chkGenAutoExpFix.Text = "Fixe Ausgaben automatisch übernehmen"
                Me.btnGenCarryOver.Text = "Verwalten..."
                Me.chkGenPWActive.Text = "Passwortschutz aktivieren"
                Me.lblGenPWConf.Text = "Bitte bestӓtigen:"

                'Währungen
                Me.tabCurr.Text = "Wӓhrungen"
                Me.lblCurrDefCurr.Text = "Standardwӓhrung"
                Me.grpCurr.Text = "Wӓhrungen hinzufügen / entfernen"
                Me.lblCurrName.Text = "Name (Kurzzeichen)"
                Me.lblCurrFact.Text = "Umrechnungsfaktor"
                Me.btnCurrAdd.Text = "Hinzufügen"
                Me.btnCurrChange.Text = "Ӓndern"
                Me.btnCurrRemove.Text = "Entfernen"
                Me.lnkExchange.Text = "aktuelle Umrechnungskurse aus dem Internet (www.google.de)"

                'Punktekonten
                Me.tabRewardPoints.Text = "Punktekonten"
                Me.chkKeepRewardPoints.Text = "Punktekonten anzeigen..."
                Me.grpRewardPoints.Text = "Punktekonto hinzufügen"
                Me.lblRewName.Text = "Name"
                Me.lblRewLink.Text = "www-link"
                Me.lblRewNotes.Text = "Bemerkungen"
                Me.btnRewAdd.Text = "Hinzufügen"
                Me.btnRewChange.Text = "Ӓndern"
                Me.btnRewRemove.Text = "Entfernen"

                'Einkaufsliste
                Me.tabShoppingList.Text = "Einkaufsliste"
                Me.chkShoppingListSort.Text = "Reihenfolge der Einkausfliste automatisch speichern"
                Me.chkShoppingListItems.Text = "Artikel der Einkaufsliste speichern und automatisch vorschlagen"
                Me.btnShoppingListSortRes.Text = "Zurücksetzen"
                Me.btnShoppingListItemsRes.Text = "Zurücksetzen"

                'Cancel button
                Me.btnCancel.Text = "Abbrechen"

        End Select

    End Sub

    ''' <summary>
    ''' Refills lstCateg with the names from whichever category array matches the checked radio
    ''' button: income, fixed expenses or variable expenses.
    ''' </summary>
    Private Sub Show_Categ()

        Dim i As Integer

        lstCateg.Items.Clear()

        ' Only one branch runs. If no radio button is checked, or the matching array is Nothing,
        ' the list stays empty.
        If rdbInc.Checked = True And Not IsNothing(TempCategInc) Then
            For i = 0 To UBound(TempCategInc)
                lstCateg.Items.Add(TempCategInc(i).Name)
            Next
        ElseIf rdbExpFix.Checked = True And Not IsNothing(TempCategExpFix) Then
            For i = 0 To UBound(TempCategExpFix)
                lstCateg.Items.Add(TempCategExpFix(i).Name)
            Next
        ElseIf rdbExpVar.Checked = True And Not IsNothing(TempCategExpVar) Then
            For i = 0 To UBound(TempCategExpVar)
                lstCateg.Items.Add(TempCategExpVar(i).Name)
            Next
        End If

        ' The guard is needed because setting SelectedIndex to 0 on an empty ListBox throws an
        ' exception. With entries present, the first category starts out selected.
        If lstCateg.Items.Count > 0 Then
            lstCateg.SelectedIndex = 0
        End If

    End Sub

#End Region

End Class
