' Detects whether the options dialog's working copies differ from the live settings, and reorders
' category and subcategory entries while the dialog is open. ChangeTrue compares each Temp* array,
' TempOptions and TempTableRewPoints against CategInc, CategExpFix, CategExpVar, MainOptions,
' Currencies and TableRewPoints, and stops at the first difference it finds. MoveCateg swaps the
' entry selected in lstCateg or lstSubCateg with its neighbour inside the array passed to it by
' reference. It then calls Show_Categ and/or Show_SubCateg and moves the list selection along with
' the entry. If MoveCateg is given one of the Temp* arrays, the reordering is what a later
' ChangeTrue call reports as a change.
Partial Public Class frmOptions
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True as soon as any compared setting differs, and False only when every check
    ''' passes. Each True sets the result and jumps to the ende label, so later sections are
    ''' skipped. The sections run in a fixed order: income, fixed and variable categories, general
    ''' options, currencies, reward-point display and table, then shopping-list settings.
    ''' </summary>
    Private Function ChangeTrue() As Boolean 'check if there are changes

        Dim ListIndex As Integer = 0

        ' Default result. The nothing-to-compare branches below also set False again, which cannot
        ' hide a difference because any earlier difference would already have jumped to ende.
        ChangeTrue = False

        'Income-List change?
        If Not IsNothing(TempCategInc) And Not IsNothing(CategInc) Then
            ' Lists of different length count as a change at once. For example, 3 temporary
            ' entries (UBound 2) against 4 live entries (UBound 3) reach the Else branch and
            ' return True. Equal lengths lead to an entry-by-entry comparison by index, so merely
            ' reordering categories also counts as a change.
            If UBound(TempCategInc) = UBound(CategInc) Then

                For ListIndex = 0 To UBound(TempCategInc)

                    ' Only Name and the SubCateg strings are compared; DefVal values are not part
                    ' of this check.
                    If TempCategInc(ListIndex).Name = CategInc(ListIndex).Name Then

                        ' The subcategory arrays must also have the same upper bound before their
                        ' strings are compared position by position.
                        If UBound(TempCategInc(ListIndex).SubCateg) = UBound(CategInc(ListIndex).SubCateg) Then

                            For SubIndex As Integer = 0 To UBound(TempCategInc(ListIndex).SubCateg)

                                If TempCategInc(ListIndex).SubCateg(SubIndex) <> CategInc(ListIndex).SubCateg(SubIndex) Then
                                    ChangeTrue = True
                                    GoTo ende
                                End If

                            Next

                        Else
                            ChangeTrue = True
                            GoTo ende

                        End If
                    Else
                        ChangeTrue = True
                        GoTo ende

                    End If
                Next


            Else
                ChangeTrue = True
                GoTo ende

            End If
        Else
            ' Exactly one side being Nothing counts as a change. Both being Nothing means there is
            ' nothing to compare, and the next section runs.
            If IsNothing(TempCategInc) And IsNothing(CategInc) Then
                ChangeTrue = False

            Else
                ChangeTrue = True
                GoTo ende
            End If
        End If

        'FIX-List change?
        If Not IsNothing(TempCategExpFix) And Not IsNothing(CategExpFix) Then
            ' Same check as for the income lists, applied to the fixed-expense categories.
            If UBound(TempCategExpFix) = UBound(CategExpFix) Then

                For ListIndex = 0 To UBound(TempCategExpFix)

                    If TempCategExpFix(ListIndex).Name = CategExpFix(ListIndex).Name Then

                        If UBound(TempCategExpFix(ListIndex).SubCateg) = UBound(CategExpFix(ListIndex).SubCateg) Then

                            For SubIndex As Integer = 0 To UBound(TempCategExpFix(ListIndex).SubCateg)

                                If TempCategExpFix(ListIndex).SubCateg(SubIndex) <> CategExpFix(ListIndex).SubCateg(SubIndex) Then
                                    ChangeTrue = True
                                    GoTo ende
                                End If

                            Next

                        Else
                            ChangeTrue = True
                            GoTo ende

                        End If
                    Else
                        ChangeTrue = True
                        GoTo ende

                    End If
                Next

            Else
                ChangeTrue = True
                GoTo ende

            End If
        Else
            If IsNothing(TempCategExpFix) And IsNothing(CategExpFix) Then
                ChangeTrue = False

            Else
                ChangeTrue = True
                GoTo ende

            End If
        End If

        'VAR-List change?
        If Not IsNothing(TempCategExpVar) And Not IsNothing(CategExpVar) Then
            ' Same check again, for the variable-expense categories.
            If UBound(TempCategExpVar) = UBound(CategExpVar) Then

                For ListIndex = 0 To UBound(TempCategExpVar)

                    If TempCategExpVar(ListIndex).Name = CategExpVar(ListIndex).Name Then

                        If UBound(TempCategExpVar(ListIndex).SubCateg) = UBound(CategExpVar(ListIndex).SubCateg) Then

                            For SubIndex As Integer = 0 To UBound(TempCategExpVar(ListIndex).SubCateg)

                                If TempCategExpVar(ListIndex).SubCateg(SubIndex) <> CategExpVar(ListIndex).SubCateg(SubIndex) Then
                                    ChangeTrue = True
                                    GoTo ende
                                End If

                            Next

                        Else
                            ChangeTrue = True
                            GoTo ende

                        End If
                    Else
                        ChangeTrue = True
                        GoTo ende

                    End If
                Next

            Else
                ChangeTrue = True
                GoTo ende
            End If
        Else
            If IsNothing(TempCategExpVar) And IsNothing(CategExpVar) Then
                ChangeTrue = False

            Else
                ChangeTrue = True
                GoTo ende
            End If
        End If

        'Options change?
        If TempOptions.Language <> MainOptions.Language Then
            ChangeTrue = True
            GoTo ende
        End If
        If TempOptions.SaveColWidth <> MainOptions.SaveColWidth Then
            ChangeTrue = True
            GoTo ende
        End If
        ' A difference in any one of the five income-table column widths is enough. The fixed,
        ' variable and reward tables follow the same pattern below.
        If TempOptions.ColWidthInc_Categ <> MainOptions.ColWidthInc_Categ Or TempOptions.ColWidthInc_SubCateg <> MainOptions.ColWidthInc_SubCateg _
           Or TempOptions.ColWidthInc_Date <> MainOptions.ColWidthInc_Date Or TempOptions.ColWidthInc_Amount <> MainOptions.ColWidthInc_Amount _
           Or TempOptions.ColWidthInc_Curr <> MainOptions.ColWidthInc_Curr Then
            ChangeTrue = True
            GoTo ende
        End If
        If TempOptions.ColWidthExpFix_Categ <> MainOptions.ColWidthExpFix_Categ Or TempOptions.ColWidthExpFix_SubCateg <> MainOptions.ColWidthExpFix_SubCateg _
           Or TempOptions.ColWidthExpFix_Date <> MainOptions.ColWidthExpFix_Date Or TempOptions.ColWidthExpFix_Amount <> MainOptions.ColWidthExpFix_Amount _
           Or TempOptions.ColWidthExpFix_Curr <> MainOptions.ColWidthExpFix_Curr Then
            ChangeTrue = True
            GoTo ende
        End If
        If TempOptions.ColWidthExpVar_Categ <> MainOptions.ColWidthExpVar_Categ Or TempOptions.ColWidthExpVar_SubCateg <> MainOptions.ColWidthExpVar_SubCateg _
           Or TempOptions.ColWidthExpVar_Date <> MainOptions.ColWidthExpVar_Date Or TempOptions.ColWidthExpVar_Amount <> MainOptions.ColWidthExpVar_Amount _
           Or TempOptions.ColWidthExpVar_Curr <> MainOptions.ColWidthExpVar_Curr Then
            ChangeTrue = True
            GoTo ende
        End If
        If TempOptions.ColWidthRewName <> MainOptions.ColWidthRewName Or TempOptions.ColWidthRewBalance <> MainOptions.ColWidthRewBalance _
           Or TempOptions.ColWidthRewLink <> MainOptions.ColWidthRewLink Then
            ChangeTrue = True
            GoTo ende
        End If
        If TempOptions.SaveDefaultIncExp <> MainOptions.SaveDefaultIncExp Then
            ChangeTrue = True
            GoTo ende
        End If
        If TempOptions.CarryOverInc <> MainOptions.CarryOverInc Then
            ChangeTrue = True
            GoTo ende
        End If
        If TempOptions.CarryOverExpFix <> MainOptions.CarryOverExpFix Then
            ChangeTrue = True
            GoTo ende
        End If
        If TempOptions.PasswordActive <> MainOptions.PasswordActive Then
            ChangeTrue = True
            GoTo ende
        End If
        If TempOptions.Password <> MainOptions.Password Then
            ChangeTrue = True
            GoTo ende
        End If
        ' The default currency is compared by Name only.
        If TempOptions.DefCurr.Name <> MainOptions.DefCurr.Name Then
            ChangeTrue = True
            GoTo ende
        End If

        'Currencies change?
        If Not IsNothing(TempCurrencies) And Not IsNothing(Currencies) Then
            ' When both currency lists are Nothing, this block reports nothing and the checks go
            ' on.
            If UBound(TempCurrencies) = UBound(Currencies) Then

                For ListIndex = 0 To UBound(TempCurrencies)

                    ' Currencies are compared by position on Name, Faktor and Datum together, so a
                    ' changed rate or date on a single entry is enough.
                    If TempCurrencies(ListIndex).Name <> Currencies(ListIndex).Name Or TempCurrencies(ListIndex).Faktor <> Currencies(ListIndex).Faktor _
                       Or TempCurrencies(ListIndex).Datum <> Currencies(ListIndex).Datum Then
                        ChangeTrue = True
                        GoTo ende
                    End If

                Next
            Else
                ChangeTrue = True
                GoTo ende

            End If
        Else
            ' As with the category lists, only one side being Nothing counts as a change.
            If IsNothing(TempCurrencies) And IsNothing(Currencies) Then
                ChangeTrue = False

            Else
                ChangeTrue = True
                GoTo ende
            End If
        End If

        'Reward Points Show
        If TempOptions.ShowRewardPoints <> MainOptions.ShowRewardPoints Then
            ChangeTrue = True
            GoTo ende
        End If

        'Options Rewards Table change?
        If Not IsNothing(TableRewPoints) And Not IsNothing(TempTableRewPoints) Then
            ' Rows are compared by position over the first five columns. A differing row count
            ' returns True before any cell is read.
            If TableRewPoints.Rows.Count = TempTableRewPoints.Rows.Count Then

                For ListIndex = 0 To TableRewPoints.Rows.Count - 1

                    If TableRewPoints.Rows(ListIndex).Item(0) <> TempTableRewPoints.Rows(ListIndex).Item(0) _
                    Or TableRewPoints.Rows(ListIndex).Item(1) <> TempTableRewPoints.Rows(ListIndex).Item(1) _
                    Or TableRewPoints.Rows(ListIndex).Item(2) <> TempTableRewPoints.Rows(ListIndex).Item(2) _
                    Or TableRewPoints.Rows(ListIndex).Item(3) <> TempTableRewPoints.Rows(ListIndex).Item(3) _
                    Or TableRewPoints.Rows(ListIndex).Item(4) <> TempTableRewPoints.Rows(ListIndex).Item(4) Then
                        ChangeTrue = True
                        GoTo ende
                    End If
                Next
            Else
                ChangeTrue = True
                GoTo ende

            End If
        Else
            ' Unlike the array sections above, this Else also covers both tables being Nothing, so
            ' a missing table on either side always yields True.
            ChangeTrue = True
            GoTo ende

        End If

        'Options change?
        If TempOptions.ShoppingListOrder <> MainOptions.ShoppingListOrder Then
            ChangeTrue = True
            GoTo ende
        End If

        If TempOptions.ShoppingListItems <> MainOptions.ShoppingListItems Then
            ChangeTrue = True
            GoTo ende
        End If

        ' A pending reset of the shopping-list order counts as a change only while an order list
        ' still exists to be reset.
        If ShoppingListOrderReset = True And Not IsNothing(ShoppingListOrder) Then
            ChangeTrue = True
            GoTo ende
        End If

        ' Same rule for the flag that resets the shopping-list items.
        If ShoppingListItemReset = True And Not IsNothing(ShoppingListItems) Then
            ChangeTrue = True
            GoTo ende
        End If

' Every early exit lands here, and the function returns whatever ChangeTrue holds at that point.
ende:

    End Function

    ''' <summary>
    ''' Swaps one entry of SortCategory with its neighbour, in place through ByRef. When SortType is
    ''' "Category", the whole category selected in lstCateg moves; for any other SortType, the
    ''' subcategory selected in lstSubCateg moves within its category. Up = True moves toward index
    ''' 0, and False moves toward the end. Nothing happens when SortCategory is Nothing, when no
    ''' item is selected, or when the move would leave the array.
    ''' </summary>
    Private Sub MoveCateg(ByRef SortCategory() As Categ, ByVal SortType As String, ByVal Up As Boolean)

        Dim CategTemp As Categ
        Dim CategZaehler As Integer = 0
        Dim SubCategZaehler As Integer = 0
        Dim KategPos As Integer = 0

        If Not IsNothing(SortCategory) Then
            If SortType = "Category" Then
                ' The list index is used directly as the array index, so the code relies on
                ' lstCateg listing the categories in SortCategory order.
                CategZaehler = lstCateg.SelectedIndex
                If CategZaehler > -1 Then
                    ' Moving up needs a predecessor and moving down needs a successor. With four
                    ' categories (UBound 3), index 0 cannot move up, and index 3 cannot move down
                    ' because 3 <= 2 fails.
                    If (Up = True And CategZaehler > 0) Or (Up = False And CategZaehler <= UBound(SortCategory) - 1) Then

                        'Save selected Category
                        CategTemp.Name = SortCategory(CategZaehler).Name

                        ' The selected category is copied into CategTemp first because the next
                        ' step overwrites its slot. Each SubCateg/DefVal pair is copied by growing
                        ' CategTemp's arrays one element at a time. ReDim at index 0 drops any old
                        ' contents, then ReDim Preserve extends the arrays to the current index,
                        ' so the copy ends with the same upper bound as the source.
                        For SubCategZaehler = 0 To UBound(SortCategory(CategZaehler).SubCateg)
                            If SubCategZaehler = 0 Then
                                ReDim CategTemp.SubCateg(0)
                                ReDim CategTemp.DefVal(0)
                            Else
                                ReDim Preserve CategTemp.SubCateg(SubCategZaehler)
                                ReDim Preserve CategTemp.DefVal(SubCategZaehler)
                            End If
                            CategTemp.SubCateg(SubCategZaehler) = SortCategory(CategZaehler).SubCateg(SubCategZaehler)
                            CategTemp.DefVal(SubCategZaehler) = SortCategory(CategZaehler).DefVal(SubCategZaehler)
                        Next


                        ' The swap runs in three steps: selected entry into CategTemp, neighbour
                        ' into the selected slot, then CategTemp into the neighbour slot.
                        ' Reversing the last two steps would lose the neighbour's data.
                        If Up = True Then

                            'Overwrite Selected Categ with Categ before the SELECTED Categ
                            SortCategory(CategZaehler).Name = SortCategory(CategZaehler - 1).Name

                            ' Restarting with ReDim at index 0 resizes the target arrays to the
                            ' neighbour's length, so a longer old subcategory list leaves no stale
                            ' entries behind.
                            For SubCategZaehler = 0 To UBound(SortCategory(CategZaehler - 1).SubCateg)
                                If SubCategZaehler = 0 Then
                                    ReDim SortCategory(CategZaehler).SubCateg(0)
                                    ReDim SortCategory(CategZaehler).DefVal(0)
                                Else
                                    ReDim Preserve SortCategory(CategZaehler).SubCateg(SubCategZaehler)
                                    ReDim Preserve SortCategory(CategZaehler).DefVal(SubCategZaehler)
                                End If
                                SortCategory(CategZaehler).SubCateg(SubCategZaehler) = SortCategory(CategZaehler - 1).SubCateg(SubCategZaehler)
                                SortCategory(CategZaehler).DefVal(SubCategZaehler) = SortCategory(CategZaehler - 1).DefVal(SubCategZaehler)
                            Next


                            'Overwrite Categ before the SELECTED Categ with SELECTED Categ
                            SortCategory(CategZaehler - 1).Name = CategTemp.Name

                            For SubCategZaehler = 0 To UBound(CategTemp.SubCateg)
                                If SubCategZaehler = 0 Then
                                    ReDim SortCategory(CategZaehler - 1).SubCateg(0)
                                    ReDim SortCategory(CategZaehler - 1).DefVal(0)
                                Else
                                    ReDim Preserve SortCategory(CategZaehler - 1).SubCateg(SubCategZaehler)
                                    ReDim Preserve SortCategory(CategZaehler - 1).DefVal(SubCategZaehler)
                                End If
                                SortCategory(CategZaehler - 1).SubCateg(SubCategZaehler) = CategTemp.SubCateg(SubCategZaehler)
                                SortCategory(CategZaehler - 1).DefVal(SubCategZaehler) = CategTemp.DefVal(SubCategZaehler)
                            Next

                            ' After the lists are redrawn, the selection is set to the entry's new
                            ' index, so repeated Up clicks keep moving the same category.
                            Show_Categ()
                            Show_SubCateg()
                            lstCateg.SelectedIndex = CategZaehler - 1

                        Else
                            'Overwrite Selected Categ with Categ AFTER the SELECTED Categ
                            SortCategory(CategZaehler).Name = SortCategory(CategZaehler + 1).Name

                            ' Same copy as for the upward move, taken from the following slot.
                            For SubCategZaehler = 0 To UBound(SortCategory(CategZaehler + 1).SubCateg)
                                If SubCategZaehler = 0 Then
                                    ReDim SortCategory(CategZaehler).SubCateg(0)
                                    ReDim SortCategory(CategZaehler).DefVal(0)
                                Else
                                    ReDim Preserve SortCategory(CategZaehler).SubCateg(SubCategZaehler)
                                    ReDim Preserve SortCategory(CategZaehler).DefVal(SubCategZaehler)
                                End If
                                SortCategory(CategZaehler).SubCateg(SubCategZaehler) = SortCategory(CategZaehler + 1).SubCateg(SubCategZaehler)
                                SortCategory(CategZaehler).DefVal(SubCategZaehler) = SortCategory(CategZaehler + 1).DefVal(SubCategZaehler)
                            Next

                            'Overwrite Categ after the SELECTED Categ  with SELECTED Categ
                            SortCategory(CategZaehler + 1).Name = CategTemp.Name

                            ' The saved category is written into the following slot, again sized
                            ' to its own subcategory count.
                            For SubCategZaehler = 0 To UBound(CategTemp.SubCateg)
                                If SubCategZaehler = 0 Then
                                    ReDim SortCategory(CategZaehler + 1).SubCateg(0)
                                    ReDim SortCategory(CategZaehler + 1).DefVal(0)
                                Else
                                    ReDim Preserve SortCategory(CategZaehler + 1).SubCateg(SubCategZaehler)
                                    ReDim Preserve SortCategory(CategZaehler + 1).DefVal(SubCategZaehler)
                                End If
                                SortCategory(CategZaehler + 1).SubCateg(SubCategZaehler) = CategTemp.SubCateg(SubCategZaehler)
                                SortCategory(CategZaehler + 1).DefVal(SubCategZaehler) = CategTemp.DefVal(SubCategZaehler)
                            Next

                            ' The selection follows the category to index CategZaehler + 1.
                            Show_Categ()
                            Show_SubCateg()
                            lstCateg.SelectedIndex = CategZaehler + 1
                        End If
                    End If
                End If

            Else
                'Category = Subcategory...

                SubCategZaehler = lstSubCateg.SelectedIndex
                If SubCategZaehler > -1 Then

                    ' The index returned by Get_Kateg_Von_UnterKateg picks the category whose
                    ' subcategory arrays are swapped below.
                    KategPos = Get_Kateg_Von_UnterKateg(SortCategory)
                    ' The downward limit is stricter than for categories. With UBound 4 (five
                    ' subcategories), only indices 0 to 2 pass, since 3 <= 2 fails.
                    If (Up = True And SubCategZaehler > 0) Or (Up = False And SubCategZaehler <= UBound(SortCategory(KategPos).SubCateg) - 2) Then

                        'Save selected SubCategory
                        ReDim CategTemp.SubCateg(0)
                        ' Only slot 0 of CategTemp is used, as a one-element buffer for the
                        ' selected subcategory and its default value.
                        ReDim CategTemp.DefVal(0)
                        CategTemp.SubCateg(0) = SortCategory(KategPos).SubCateg(SubCategZaehler)
                        CategTemp.DefVal(0) = SortCategory(KategPos).DefVal(SubCategZaehler)

                        ' Subcategories are swapped as two elements in place, so unlike the
                        ' category branch the array sizes never change.
                        If Up = True Then

                            'Overwrite Selected Categ with Categ before the SELECTED Categ
                            SortCategory(KategPos).SubCateg(SubCategZaehler) = SortCategory(KategPos).SubCateg(SubCategZaehler - 1)
                            SortCategory(KategPos).DefVal(SubCategZaehler) = SortCategory(KategPos).DefVal(SubCategZaehler - 1)
                            SortCategory(KategPos).SubCateg(SubCategZaehler - 1) = CategTemp.SubCateg(0)
                            SortCategory(KategPos).DefVal(SubCategZaehler - 1) = CategTemp.DefVal(0)

                            ' Only the subcategory list is refreshed because the category order is
                            ' untouched, and the selection follows the entry to its new index.
                            Show_SubCateg()
                            lstSubCateg.SelectedIndex = SubCategZaehler - 1

                        Else
                            'Overwrite Selected Categ with Categ AFTER the SELECTED Categ
                            SortCategory(KategPos).SubCateg(SubCategZaehler) = SortCategory(KategPos).SubCateg(SubCategZaehler + 1)
                            SortCategory(KategPos).DefVal(SubCategZaehler) = SortCategory(KategPos).DefVal(SubCategZaehler + 1)
                            SortCategory(KategPos).SubCateg(SubCategZaehler + 1) = CategTemp.SubCateg(0)
                            SortCategory(KategPos).DefVal(SubCategZaehler + 1) = CategTemp.DefVal(0)

                            Show_SubCateg()
                            lstSubCateg.SelectedIndex = SubCategZaehler + 1

                        End If
                    End If
                End If
            End If
        End If

    End Sub

End Class
