' Lets the user edit options, currencies, the income, fixed-expense and variable-expense
' categories and the reward-point table, all on temp copies made at load time. Every edit goes to
' these copies, so Cancel closes without copying anything back. OK checks the password fields
' first, then asks to save only when ChangeTrue reports a change, and only a Yes copies the temp
' values back into the main variables. The category handlers pick the temp set from the checked
' radio button and act on categories or subcategories, depending on which list holds the
' selection. The class field i keeps the alphabetical sort direction between clicks.
Imports System.Convert
Imports System.Data
Imports Haushaltsbuch_60.mdlMiscFunctions
Imports Haushaltsbuch_60.mdlDataInOut
Imports System.Data.OleDb

Partial Public Class frmOptions
    Inherits System.Windows.Forms.Form

    'Temp variables all options

    'Temp variables general

    'Reset shopping list order

    Private Sub frmOptions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' This local Integer hides the class-level Boolean field i, which holds the sort
        ' direction, for the rest of this method.
        Dim i As Integer = -1

        'Set language
        Set_Language_frmOptions()

        'Fill temp variables with values from main variables
        Swap_Options(TempOptions, MainOptions)
        ' Each category set is copied on its own, so each one is restored separately in
        ' btnOK_Click.
        Swap_Curr(TempCurrencies, Currencies)
        Swap_Categ(TempCategInc, CategInc)
        Swap_Categ(TempCategExpFix, CategExpFix)
        Swap_Categ(TempCategExpVar, CategExpVar)

        'Default select inc
        rdbInc.Checked = True

        'Show categories and subcategories
        Show_Categ()
        Show_SubCateg()
        ' Image 0 goes with the field i being False, its starting value, and btnCategSort_Click
        ' keeps the two in step.
        btnCategSort.Image = imgOptions.Images(0)

        'Show General parameters
        cmbGenLang.Items.Clear()
        cmbGenLang.Items.Add("Deutsch")
        cmbGenLang.Items.Add("English")
        cmbGenLang.Items.Add("Espanol")
        cmbGenLang.SelectedItem = TempOptions.Language
        chkGenColWidth.Checked = TempOptions.SaveColWidth
        chkGenDefValues.Checked = TempOptions.SaveDefaultIncExp
        chkGenAutoInc.Checked = TempOptions.CarryOverInc
        chkGenAutoExpFix.Checked = TempOptions.CarryOverExpFix
        chkGenPWActive.Checked = TempOptions.PasswordActive
        txtGenPW.Text = TempOptions.Password
        ' The confirmation box starts hidden and already holds the stored password, so an
        ' unchanged password passes the match check in btnOK_Click.
        txtGenPWConf.Visible = False
        lblGenPWConf.Visible = False
        txtGenPWConf.Text = TempOptions.Password

        'Show currencies
        Show_Curr()

        'Show shopping list order options
        chkShoppingListSort.Checked = TempOptions.ShoppingListOrder
        chkShoppingListItems.Checked = TempOptions.ShoppingListItems

        'Swap reward point table
        Swap_Table(TableRewPoints, TempTableRewPoints, "TempRewardPoints")
        chkKeepRewardPoints.Checked = TempOptions.ShowRewardPoints
        ' Setting Checked to the value it already has raises no CheckedChanged event, so the
        ' handler is called directly to apply the loaded state.
        chkKeepRewardPoints_CheckedChanged(sender, e)
        Show_RewPointTable()
        'Select the row that is selected in the main form
        If dgvRewardPoints.RowCount > 0 Then
            ' Rows are cleared one by one until one matches the main form's selected row; Exit Sub
            ' then ends Load, so any step added after this loop is skipped whenever a match is
            ' found.
            For i = 0 To dgvRewardPoints.RowCount - 1
                dgvRewardPoints.Rows(i).Selected = False
                ' If the main grid has nothing selected, every row here ends up unselected.
                If FormMain.dgvRewardPoints.SelectedRows.Count > 0 Then
                    ' This grid's columns 0, 2 and 3 are matched against the main grid's columns
                    ' 0, 1 and 2. Because And does not short-circuit, all three comparisons are
                    ' always evaluated.
                    If dgvRewardPoints.Item(0, i).Value = FormMain.dgvRewardPoints.Item(0, FormMain.dgvRewardPoints.SelectedRows(0).Index).Value And
                        dgvRewardPoints.Item(2, i).Value = FormMain.dgvRewardPoints.Item(1, FormMain.dgvRewardPoints.SelectedRows(0).Index).Value And
                        dgvRewardPoints.Item(3, i).Value = FormMain.dgvRewardPoints.Item(2, FormMain.dgvRewardPoints.SelectedRows(0).Index).Value Then
                        dgvRewardPoints.Rows(i).Selected = True
                        Exit Sub
                    End If
                End If
            Next
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Closes without copying the temp values back.
        Me.Close()
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim MsgResponse As MsgBoxResult
        Dim Lang As String

        'Check password
        If chkGenPWActive.Checked Then
            ' An active password left blank turns password protection off instead of raising an
            ' error.
            If txtGenPW.Text = "" Then
                TempOptions.PasswordActive = False
                TempOptions.Password = ""
            Else
                ' On a mismatch the message uses the current main language, with German for any
                ' unknown value. The user is sent back to the General tab and the handler exits,
                ' so nothing is saved and the form stays open.
                If txtGenPW.Text <> txtGenPWConf.Text Then
                    Lang = MainOptions.Language
                    If Lang = "Deutsch" Then
                        MsgBox("Es ist ein Fehler aufgetreten. Bitte überprüfen Sie das Passwort!", , MsgTitle)
                    ElseIf Lang = "English" Then
                        MsgBox("An error was detected. Please re-enter the password!", , MsgTitle)
                    ElseIf Lang = "Espanol" Then
                        MsgBox("Se detectó un error. Favor re-introducir la contraseña!", , MsgTitle)
                    Else
                        MsgBox("Es ist ein Fehler aufgetreten. Bitte überprüfen Sie das Passwort!", , MsgTitle)
                    End If
                    txtGenPW.Focus()
                    txtGenPW.SelectAll()
                    tabOptions.SelectedTab = tabOptions.TabPages("tabGeneral")
                    Exit Sub
                Else
                    TempOptions.Password = txtGenPW.Text
                End If
            End If
        Else
            TempOptions.PasswordActive = False
            TempOptions.Password = ""
        End If

        ' With no detected change the form closes without asking.
        If ChangeTrue() Then
            Lang = MainOptions.Language
            If Lang = "Deutsch" Then
                MsgResponse = MsgBox("Mӧchten Sie die Ӓnderungen speichern?", vbYesNo, MsgTitle)
            ElseIf Lang = "English" Then
                MsgResponse = MsgBox("Do you want to save changes?", vbYesNo, MsgTitle)
            ElseIf Lang = "Espanol" Then
                MsgResponse = MsgBox("Desea salvar los cambios?", vbYesNo, MsgTitle)
            Else
                MsgResponse = MsgBox("Mӧchten Sie die Ӓnderungen speichern?", vbYesNo, MsgTitle)
            End If
            ' Any answer other than Yes closes the form and discards the temp edits.
            If MsgResponse = vbYes Then
                're-swap temp variables and reward points table
                Swap_Options(MainOptions, TempOptions)
                Swap_Categ(CategInc, TempCategInc)
                Swap_Categ(CategExpFix, TempCategExpFix)
                Swap_Categ(CategExpVar, TempCategExpVar)
                Swap_Curr(Currencies, TempCurrencies)
                Swap_Table(TempTableRewPoints, TableRewPoints, "RewardPoints")
                ' A stored list is cleared and written out only when its reset flag is set and the
                ' list exists.
                If ShoppingListItemReset And Not IsNothing(ShoppingListItems) Then
                    ShoppingListItems = Nothing
                    EinkListeArtikel_Write()
                End If
                If ShoppingListOrderReset And Not IsNothing(ShoppingListOrder) Then
                    ShoppingListOrder = Nothing
                    EinkListeReihenfolge_Write()
                End If
            End If
            Me.Close()
        Else
            Me.Close()
        End If
    End Sub

    Private Sub lstCateg_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstCateg.Click
        ' Clicking one list clears the selection in the other, so at most one list is selected.
        ' The sort and move handlers depend on this to choose between category and subcategory.
        lstSubCateg.SelectedIndex = -1
    End Sub

    Private Sub lstCateg_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstCateg.SelectedIndexChanged
        ' Clearing the selection from lstSubCateg_Click also raises this event with -1. The guard
        ' keeps IndexCateg on the last chosen category, so its subcategories stay shown.
        If lstCateg.SelectedIndex > -1 Then
            IndexCateg = lstCateg.SelectedIndex
            Show_SubCateg()
        End If
    End Sub

    Private Sub lstSubCateg_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSubCateg.Click
        lstCateg.SelectedIndex = -1
    End Sub

    Private Sub rdbInc_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdbInc.CheckedChanged
        ' Switching buttons raises this event on the button being unchecked as well as the one
        ' being checked, so the lists can be rebuilt twice. Setting rdbInc in Load also triggers
        ' it.
        Show_Categ()
        Show_SubCateg()
    End Sub

    Private Sub rdbExpFix_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdbExpFix.CheckedChanged
        Show_Categ()
        Show_SubCateg()
    End Sub

    Private Sub rdbExpVar_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdbExpVar.CheckedChanged
        Show_Categ()
        Show_SubCateg()
    End Sub

    Private Sub txtCateg_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCateg.KeyPress
        ' Enter in either text box does the same as clicking the add button.
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Enter) Then
            btnCategAdd_Click(sender, e)
        End If
    End Sub

    Private Sub txtSubCateg_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSubCateg.KeyPress
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Enter) Then
            btnCategAdd_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Sort direction shared across clicks, passed to Sort_Categ_Alphabet and flipped after each
    ''' click.
    ''' </summary>
    Dim i As Boolean
    Private Sub btnCategSort_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCategSort.Click
        ' Categories take priority: subcategories are sorted only when no category is selected.
        If lstCateg.SelectedIndex > -1 Then
            If rdbInc.Checked Then
                Sort_Categ_Alphabet(i, "Category", TempCategInc)
            ElseIf rdbExpFix.Checked Then
                Sort_Categ_Alphabet(i, "Category", TempCategExpFix)
            Else
                Sort_Categ_Alphabet(i, "Category", TempCategExpVar)
            End If
            Show_Categ()
            Show_SubCateg()
            ' Setting index 0 raises SelectedIndexChanged, which sets IndexCateg to 0 and shows
            ' that category's subcategories.
            lstCateg.SelectedIndex = 0
        ElseIf lstSubCateg.SelectedIndex > -1 Then
            If rdbInc.Checked Then
                Sort_Categ_Alphabet(i, "SubCategory", TempCategInc)
            ElseIf rdbExpFix.Checked Then
                Sort_Categ_Alphabet(i, "SubCategory", TempCategExpFix)
            Else
                Sort_Categ_Alphabet(i, "SubCategory", TempCategExpVar)
            End If
            Show_SubCateg()
            lstSubCateg.SelectedIndex = 0
        End If
        ' Example: with i False the sort runs with False, then the image becomes 1 and i becomes
        ' True, so the next click sorts with True and shows image 0 again.
        If i Then
            btnCategSort.Image = imgOptions.Images(0)
            i = False
        Else
            btnCategSort.Image = imgOptions.Images(1)
            i = True
        End If
    End Sub

    ''' <summary>
    ''' True moves the selected item up here, and btnCategDown_Click passes False for down. The
    ''' choice of list and category set works the same way as in btnCategSort_Click.
    ''' </summary>
    Private Sub btnCategUp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCategUp.Click
        If lstCateg.SelectedIndex > -1 Then
            If rdbInc.Checked Then
                MoveCateg(TempCategInc, "Category", True)
            ElseIf rdbExpFix.Checked Then
                MoveCateg(TempCategExpFix, "Category", True)
            Else
                MoveCateg(TempCategExpVar, "Category", True)
            End If
        ElseIf lstSubCateg.SelectedIndex > -1 Then
            If rdbInc.Checked Then
                MoveCateg(TempCategInc, "SubCategory", True)
            ElseIf rdbExpFix.Checked Then
                MoveCateg(TempCategExpFix, "SubCategory", True)
            Else
                MoveCateg(TempCategExpVar, "SubCategory", True)
            End If
        End If
    End Sub

    Private Sub btnCategDown_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCategDown.Click
        If lstCateg.SelectedIndex > -1 Then
            If rdbInc.Checked Then
                MoveCateg(TempCategInc, "Category", False)
            ElseIf rdbExpFix.Checked Then
                MoveCateg(TempCategExpFix, "Category", False)
            Else
                MoveCateg(TempCategExpVar, "Category", False)
            End If
        ElseIf lstSubCateg.SelectedIndex > -1 Then
            If rdbInc.Checked Then
                MoveCateg(TempCategInc, "SubCategory", False)
            ElseIf rdbExpFix.Checked Then
                MoveCateg(TempCategExpFix, "SubCategory", False)
            Else
                MoveCateg(TempCategExpVar, "SubCategory", False)
            End If
        End If
    End Sub
End Class
