' Adds and renames categories and subcategories on the options form. The work is done on one of
' three arrays, TempCategInc, TempCategExpFix or TempCategExpVar, picked by whichever of rdbInc,
' rdbExpFix or rdbExpVar is checked. Each category keeps a SubCateg list that ends in a "break"
' marker and a DefVal array with the same upper bound. After an array is changed, Show_Categ and
' Show_SubCateg refill the list boxes, and the code then sets the selection again. IndexCateg is
' shared form state: it holds the category that receives a new subcategory, and it keeps its old
' value when lstCateg has no selection.
Partial Public Class frmOptions
    Inherits System.Windows.Forms.Form

    Private Sub btnCategAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCategAdd.Click
        ' The category box is checked first, so if both boxes are filled only a category is added,
        ' and the subcategory text is cleared at the end without being used.
        If txtCateg.Text <> "" Then

            ' A new category starts with SubCateg = {"break"} and DefVal = {0}, so its list is
            ' never empty and its last entry is the marker that subcategory insertion depends on.
            If rdbInc.Checked Then
                'Kategorie einfügen:
                If Not IsNothing(TempCategInc) Then
                    ' ReDim Preserve grows the array by one and keeps the existing categories.
                    ' UBound cannot be taken on a Nothing array, so the first category is created
                    ' with a plain ReDim (0 To 0) instead.
                    ReDim Preserve TempCategInc(0 To UBound(TempCategInc, 1) + 1)
                Else
                    ReDim TempCategInc(0 To 0)
                End If
                TempCategInc(UBound(TempCategInc, 1)).Name = txtCateg.Text
                ReDim Preserve TempCategInc(UBound(TempCategInc, 1)).DefVal(0 To 0)
                TempCategInc(UBound(TempCategInc, 1)).DefVal(0) = 0
                ReDim Preserve TempCategInc(UBound(TempCategInc, 1)).SubCateg(0 To 0)
                TempCategInc(UBound(TempCategInc, 1)).SubCateg(0) = "break"
            End If
            ' The same append steps as above, applied to TempCategExpFix.
            If rdbExpFix.Checked Then
                'Kategorie einfügen:
                If Not IsNothing(TempCategExpFix) Then
                    ReDim Preserve TempCategExpFix(0 To UBound(TempCategExpFix, 1) + 1)
                Else
                    ReDim TempCategExpFix(0 To 0)
                End If
                TempCategExpFix(UBound(TempCategExpFix, 1)).Name = txtCateg.Text
                ReDim Preserve TempCategExpFix(UBound(TempCategExpFix, 1)).DefVal(0 To 0)
                TempCategExpFix(UBound(TempCategExpFix, 1)).DefVal(0) = 0
                ReDim Preserve TempCategExpFix(UBound(TempCategExpFix, 1)).SubCateg(0 To 0)
                TempCategExpFix(UBound(TempCategExpFix, 1)).SubCateg(0) = "break"
            End If
            ' The same append steps again, applied to TempCategExpVar.
            If rdbExpVar.Checked Then
                'Kategorie einfügen:
                If Not IsNothing(TempCategExpVar) Then
                    ReDim Preserve TempCategExpVar(0 To UBound(TempCategExpVar, 1) + 1)
                Else
                    ReDim TempCategExpVar(0 To 0)
                End If
                TempCategExpVar(UBound(TempCategExpVar, 1)).Name = txtCateg.Text
                ReDim Preserve TempCategExpVar(UBound(TempCategExpVar, 1)).DefVal(0 To 0)
                TempCategExpVar(UBound(TempCategExpVar, 1)).DefVal(0) = 0
                ReDim Preserve TempCategExpVar(UBound(TempCategExpVar, 1)).SubCateg(0 To 0)
                TempCategExpVar(UBound(TempCategExpVar, 1)).SubCateg(0) = "break"
            End If
            Show_Categ()
            ' Show_Categ rebuilds the list, and selecting its last item highlights the category
            ' that was just appended as the last array element.
            lstCateg.SelectedIndex = lstCateg.Items.Count - 1
        ElseIf txtSubCateg.Text <> "" Then
            'Bei Unterkategorie, Haupt-Kategorie als Bezugsgröße verwenden:
            If lstCateg.SelectedIndex > -1 Then
                ' If no category is selected, IndexCateg keeps the value an earlier call left in
                ' it, so the subcategory is added to that category.
                IndexCateg = lstCateg.SelectedIndex
            End If

            If rdbInc.Checked Then
                'Unterkategorie einfügen:
                If IsNothing(TempCategInc) Then
                    ' The message is chosen by language, with German used for any unrecognised
                    ' setting. Exit Sub also skips clearing the text boxes, so the typed name
                    ' remains for another try.
                    Select Case MainOptions.Language
                        Case "Deutsch"
                            MsgBox("Um eine Unterkategorie zu erstellen muss eine Kategorie vorhanden sein!", , MsgTitle)
                        Case "English"
                            MsgBox("In order to define a sub category, a category must exist!", , MsgTitle)
                        Case "Espanol"
                            MsgBox("Para definir una subcategoría, una categoría debe existir!", , MsgTitle)
                        Case Else
                            MsgBox("Um eine Unterkategorie zu erstellen muss eine Kategorie vorhanden sein!", , MsgTitle)
                    End Select
                    Exit Sub
                Else
                    ' The new name goes just before the marker. For example, {"A","break"} (UBound
                    ' 1) is grown to 0..2; slot 2 gets "break" and slot 1 gets the new name,
                    ' giving {"A","New","break"}.
                    ReDim Preserve TempCategInc(IndexCateg).SubCateg(0 To UBound(TempCategInc(IndexCateg).SubCateg, 1) + 1)
                    TempCategInc(IndexCateg).SubCateg(UBound(TempCategInc(IndexCateg).SubCateg, 1)) = "break"
                    TempCategInc(IndexCateg).SubCateg(UBound(TempCategInc(IndexCateg).SubCateg, 1) - 1) = txtSubCateg.Text
                    ' DefVal is resized to the new SubCateg upper bound so the two arrays stay the
                    ' same length, and its new last slot is set to 0.
                    ReDim Preserve TempCategInc(IndexCateg).DefVal(0 To UBound(TempCategInc(IndexCateg).SubCateg, 1))
                    TempCategInc(IndexCateg).DefVal(UBound(TempCategInc(IndexCateg).SubCateg, 1)) = 0
                End If
            End If
            If rdbExpFix.Checked Then
                'Unterkategorie einfügen:
                If IsNothing(TempCategExpFix) Then
                    Select Case MainOptions.Language
                        Case "Deutsch"
                            MsgBox("Um eine Unterkategorie zu erstellen muss eine Kategorie vorhanden sein!", , MsgTitle)
                        Case "English"
                            MsgBox("In order to define a sub category, a category must exist!", , MsgTitle)
                        Case "Espanol"
                            MsgBox("In order to define a sub category, a category must exist!", , MsgTitle)
                        Case Else
                            MsgBox("Um eine Unterkategorie zu erstellen muss eine Kategorie vorhanden sein!", , MsgTitle)
                    End Select
                    Exit Sub
                Else
                    ' Same marker-preserving insertion as for TempCategInc.
                    ReDim Preserve TempCategExpFix(IndexCateg).SubCateg(0 To UBound(TempCategExpFix(IndexCateg).SubCateg, 1) + 1)
                    TempCategExpFix(IndexCateg).SubCateg(UBound(TempCategExpFix(IndexCateg).SubCateg, 1)) = "break"
                    TempCategExpFix(IndexCateg).SubCateg(UBound(TempCategExpFix(IndexCateg).SubCateg, 1) - 1) = txtSubCateg.Text
                    ReDim Preserve TempCategExpFix(IndexCateg).DefVal(0 To UBound(TempCategExpFix(IndexCateg).SubCateg, 1))
                    TempCategExpFix(IndexCateg).DefVal(UBound(TempCategExpFix(IndexCateg).SubCateg, 1)) = 0
                End If
            End If
            If rdbExpVar.Checked Then
                'Unterkategorie einfügen:
                If IsNothing(TempCategExpVar) Then
                    Select Case MainOptions.Language
                        Case "Deutsch"
                            MsgBox("Um eine Unterkategorie zu erstellen muss eine Kategorie vorhanden sein!", , MsgTitle)
                        Case "English"
                            MsgBox("In order to define a sub category, a category must exist!", , MsgTitle)
                        Case "Espanol"
                            MsgBox("In order to define a sub category, a category must exist!", , MsgTitle)
                        Case Else
                            MsgBox("Um eine Unterkategorie zu erstellen muss eine Kategorie vorhanden sein!", , MsgTitle)
                    End Select
                    Exit Sub
                Else
                    ' Same marker-preserving insertion as for TempCategInc.
                    ReDim Preserve TempCategExpVar(IndexCateg).SubCateg(0 To UBound(TempCategExpVar(IndexCateg).SubCateg, 1) + 1)
                    TempCategExpVar(IndexCateg).SubCateg(UBound(TempCategExpVar(IndexCateg).SubCateg, 1)) = "break"
                    TempCategExpVar(IndexCateg).SubCateg(UBound(TempCategExpVar(IndexCateg).SubCateg, 1) - 1) = txtSubCateg.Text
                    ReDim Preserve TempCategExpVar(IndexCateg).DefVal(0 To UBound(TempCategExpVar(IndexCateg).SubCateg, 1))
                    TempCategExpVar(IndexCateg).DefVal(UBound(TempCategExpVar(IndexCateg).SubCateg, 1)) = 0
                End If
            End If
            Show_SubCateg()
            ' The category selection is cleared and the last entry in the refreshed subcategory
            ' list is selected.
            lstCateg.SelectedIndex = -1
            lstSubCateg.SelectedIndex = lstSubCateg.Items.Count - 1
        End If
        ' Both boxes are emptied after every path that does not exit early.
        txtCateg.Clear()
        txtSubCateg.Clear()
    End Sub

    Private Sub btnCategChange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCategChange.Click
        ' DefaultItemName carries the current name into the dialog, and ItemName is read back
        ' after the dialog closes.
        Dim ChangeVal As New frmMiscChangeName
        Dim NewCateg As Categ()
        Dim indCateg As Integer = -1
        NewCateg = Nothing
        ' The dialog title follows the language setting, with German as the fallback.
        Select Case MainOptions.Language
            Case "Deutsch"
                ChangeVal.Titel = "Kategorie ӓndern..."
            Case "English"
                ChangeVal.Titel = "Change category..."
            Case "Espanol"
                ChangeVal.Titel = "Cambiar categoría..."
            Case Else
                ChangeVal.Titel = "Kategorie ӓndern..."
        End Select
        'if selected index > -1 Kategorie
        If lstCateg.SelectedIndex > -1 Then
            ChangeVal.DefaultItemName = CStr(lstCateg.Items(lstCateg.SelectedIndex))
        ElseIf lstSubCateg.SelectedIndex > -1 Then
            ChangeVal.DefaultItemName = CStr(lstSubCateg.Items(lstSubCateg.SelectedIndex))
        Else
            Exit Sub
        End If

        ChangeVal.ShowDialog()

        ' If the name comes back unchanged, no array is touched.
        If ChangeVal.DefaultItemName <> ChangeVal.ItemName Then
            'Alter Kategorienwert soll auch geändert werden
            If rdbInc.Checked Then
                ' NewCateg starts as Nothing and gets its contents from this Swap_Categ call,
                ' which passes the array of the checked type second. TempCategExpVar is used
                ' whenever neither rdbInc nor rdbExpFix is checked.
                Swap_Categ(NewCateg, TempCategInc)
            ElseIf rdbExpFix.Checked Then
                Swap_Categ(NewCateg, TempCategExpFix)
            Else
                Swap_Categ(NewCateg, TempCategExpVar)
            End If
            If lstCateg.SelectedIndex > -1 Then
                If Not IsNothing(NewCateg) Then
                    ' The rename is applied only when the list index lies within NewCateg's
                    ' bounds.
                    If lstCateg.SelectedIndex <= UBound(NewCateg, 1) Then
                        NewCateg(lstCateg.SelectedIndex).Name = ChangeVal.ItemName

                        If rdbInc.Checked Then
                            ' With the arguments reversed, the edited NewCateg is handed back into
                            ' the array of the checked type.
                            Swap_Categ(TempCategInc, NewCateg)
                        ElseIf rdbExpFix.Checked Then
                            Swap_Categ(TempCategExpFix, NewCateg)
                        Else
                            Swap_Categ(TempCategExpVar, NewCateg)
                        End If
                        ' Show_Categ rebuilds the list, so the index is saved and set again before
                        ' Show_SubCateg refills the subcategories for that selection.
                        indCateg = lstCateg.SelectedIndex
                        Show_Categ()
                        lstCateg.SelectedIndex = indCateg
                        Show_SubCateg()
                    End If
                End If
            ElseIf lstSubCateg.SelectedIndex > -1 Then
                ' The value returned by Get_Kateg_Von_UnterKateg is used as the index of the
                ' category whose SubCateg holds the selected entry.
                indCateg = Get_Kateg_Von_UnterKateg(NewCateg)
                ' Subtracting one keeps the trailing "break" marker from being renamed. For
                ' example, with {"A","B","break"} (UBound 2), only indices 0 and 1 pass.
                If lstSubCateg.SelectedIndex <= UBound(NewCateg(indCateg).SubCateg, 1) - 1 Then
                    NewCateg(indCateg).SubCateg(lstSubCateg.SelectedIndex) = ChangeVal.ItemName

                    If rdbInc.Checked Then
                        ' As in the category case, the reversed call hands the renamed list back
                        ' to the array of the checked type.
                        Swap_Categ(TempCategInc, NewCateg)
                    ElseIf rdbExpFix.Checked Then
                        Swap_Categ(TempCategExpFix, NewCateg)
                    Else
                        Swap_Categ(TempCategExpVar, NewCateg)
                    End If
                    ' Show_SubCateg repopulates the list, so the selected subcategory index is
                    ' saved first and set again afterwards.
                    indCateg = lstSubCateg.SelectedIndex
                    Show_SubCateg()
                    lstSubCateg.SelectedIndex = indCateg
                End If
            End If
        End If
    End Sub

End Class
