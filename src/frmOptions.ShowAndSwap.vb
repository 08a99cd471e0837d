' Fills the options dialog's lists and reward-points grid from working copies of categories,
' currencies and reward points, copies category, currency and option records between variables,
' and sorts categories or subcategories alphabetically. Subcategory arrays end in a "break" entry.
' Show_SubCateg stops at that entry, and the subcategory sort and Get_Kateg_Von_UnterKateg leave
' it out. To sort subcategories, Get_Kateg_Von_UnterKateg finds the category whose entries match
' what lstSubCateg shows, so Show_SubCateg must first have filled the list for the current
' category. The form-level IndexCateg, the Temp* arrays and the radio buttons are state that these
' methods share.
Partial Public Class frmOptions
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Lists the subcategories of the category at the form-level IndexCateg. It reads the array
    ''' that matches the checked radio button, which is income, fixed expenses or variable expenses.
    ''' Entries are added until the "break" sentinel, and the sentinel itself is never shown.
    ''' </summary>
    Private Sub Show_SubCateg()
        Dim IndexSubCateg As Integer = 0
        Dim AktSubCateg As String = ""
        ' The list is cleared before any check, so a missing array or an IndexCateg past the end
        ' of the array leaves the list empty instead of keeping the previous category's entries.
        lstSubCateg.Items.Clear()
        If rdbInc.Checked = True And Not IsNothing(TempCategInc) Then
            If Not IsNothing(TempCategInc) Then
                If IndexCateg <= UBound(TempCategInc) Then
                    AktSubCateg = TempCategInc(IndexCateg).SubCateg(0)
                    ' Example: SubCateg = {"Rent", "Power", "break"} adds Rent and Power, then
                    ' reads "break" at index 2 and stops.
                    Do While Not AktSubCateg = "break"
                        lstSubCateg.Items.Add(TempCategInc(IndexCateg).SubCateg(IndexSubCateg))
                        IndexSubCateg = IndexSubCateg + 1
                        AktSubCateg = TempCategInc(IndexCateg).SubCateg(IndexSubCateg)
                    Loop
                End If
            End If
        ElseIf rdbExpFix.Checked = True And Not IsNothing(TempCategExpFix) Then
            If Not IsNothing(TempCategExpFix) Then
                If IndexCateg <= UBound(TempCategExpFix) Then
                    AktSubCateg = TempCategExpFix(IndexCateg).SubCateg(0)
                    Do While Not AktSubCateg = "break"
                        lstSubCateg.Items.Add(TempCategExpFix(IndexCateg).SubCateg(IndexSubCateg))
                        IndexSubCateg = IndexSubCateg + 1
                        AktSubCateg = TempCategExpFix(IndexCateg).SubCateg(IndexSubCateg)
                    Loop
                End If
            End If
        ElseIf rdbExpVar.Checked = True And Not IsNothing(TempCategExpVar) Then
            If Not IsNothing(TempCategExpVar) Then
                If IndexCateg <= UBound(TempCategExpVar) Then
                    AktSubCateg = TempCategExpVar(IndexCateg).SubCateg(0)
                    Do While Not AktSubCateg = "break"
                        lstSubCateg.Items.Add(TempCategExpVar(IndexCateg).SubCateg(IndexSubCateg))
                        IndexSubCateg = IndexSubCateg + 1
                        AktSubCateg = TempCategExpVar(IndexCateg).SubCateg(IndexSubCateg)
                    Loop
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds both currency controls from TempCurrencies. The combo gets the bare names, and the
    ''' list gets each name followed by its Datum in parentheses, except EUR, which is shown without
    ''' a date.
    ''' </summary>
    Private Sub Show_Curr()
        Dim IndexCurr As Integer = 0
        lstCurr.Items.Clear()
        cmbCurrDefCurr.Items.Clear()
        If Not IsNothing(TempCurrencies) Then
            For IndexCurr = 0 To UBound(TempCurrencies)
                cmbCurrDefCurr.Items.Add(TempCurrencies(IndexCurr).Name)
                If TempCurrencies(IndexCurr).Name = "EUR" Then
                    lstCurr.Items.Add(TempCurrencies(IndexCurr).Name)
                Else
                    lstCurr.Items.Add(TempCurrencies(IndexCurr).Name + "                 (" + CStr(TempCurrencies(IndexCurr).Datum) + ")")
                End If
            Next
            ' The default currency is selected by its text only after the combo is filled. When
            ' TempCurrencies is Nothing, this step is skipped along with the rest and both
            ' controls stay empty.
            cmbCurrDefCurr.Text = TempOptions.DefCurr.Name
        End If
    End Sub

    ''' <summary>
    ''' Builds a new display table from TempTableRewPoints on each call, with headers in the
    ''' language set in MainOptions. Any unrecognized language gets the German headers. The table is
    ''' then bound to dgvRewardPoints, and the grid columns are styled by position.
    ''' </summary>
    Private Sub Show_RewPointTable()
        Dim IndexRewPoints As Integer = 0
        Dim NewRewPointsRow As DataRow

        TempTableRewPointsView = New DataTable

        Select Case MainOptions.Language
            Case "Deutsch"
                TempTableRewPointsView.Columns.Add("Name")
                TempTableRewPointsView.Columns.Add("Datum")
                TempTableRewPointsView.Columns.Add("Punktestand")
                TempTableRewPointsView.Columns.Add("Link")
                TempTableRewPointsView.Columns.Add("Bemerkungen")
            Case "English"
                TempTableRewPointsView.Columns.Add("Name")
                TempTableRewPointsView.Columns.Add("Date")
                TempTableRewPointsView.Columns.Add("Balance")
                TempTableRewPointsView.Columns.Add("Link")
                TempTableRewPointsView.Columns.Add("Notes")
            Case "Espanol"
                TempTableRewPointsView.Columns.Add("Nombre")
                TempTableRewPointsView.Columns.Add("Fecha")
                TempTableRewPointsView.Columns.Add("Saldo")
                TempTableRewPointsView.Columns.Add("Enlace")
                TempTableRewPointsView.Columns.Add("Notas")
            Case Else
                TempTableRewPointsView.Columns.Add("Name")
                TempTableRewPointsView.Columns.Add("Datum")
                TempTableRewPointsView.Columns.Add("Punktestand")
                TempTableRewPointsView.Columns.Add("Link")
                TempTableRewPointsView.Columns.Add("Bemerkungen")
        End Select
        ' Date and Balance must be typed while the table is still empty, because a DataTable
        ' refuses a DataType change once a column holds data.
        TempTableRewPointsView.Columns(1).DataType = GetType(DateTime)
        TempTableRewPointsView.Columns(2).DataType = GetType(Single)

        If Not IsNothing(TempTableRewPoints) Then
            ' Cells are copied by position, so the source table's first five columns must be in
            ' the order name, date, balance and link, then notes. The date and balance values must
            ' be convertible to DateTime and Single.
            For IndexRewPoints = 0 To TempTableRewPoints.Rows.Count - 1
                NewRewPointsRow = TempTableRewPointsView.NewRow
                NewRewPointsRow.Item(0) = TempTableRewPoints.Rows(IndexRewPoints).Item(0)
                NewRewPointsRow.Item(1) = TempTableRewPoints.Rows(IndexRewPoints).Item(1)
                NewRewPointsRow.Item(2) = TempTableRewPoints.Rows(IndexRewPoints).Item(2)
                NewRewPointsRow.Item(3) = TempTableRewPoints.Rows(IndexRewPoints).Item(3)
                NewRewPointsRow.Item(4) = TempTableRewPoints.Rows(IndexRewPoints).Item(4)
                TempTableRewPointsView.Rows.Add(NewRewPointsRow)
            Next
        End If

        dgvRewardPoints.DataSource = TempTableRewPointsView
        ' Grid columns are addressed by index because the header names differ per language. Index
        ' 2 is the balance, aligned right, and index 3 is the link, drawn blue and underlined.
        dgvRewardPoints.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvRewardPoints.Columns(3).DefaultCellStyle.ForeColor = System.Drawing.Color.Blue
        dgvRewardPoints.Columns(3).DefaultCellStyle.Font = New Font(Font, FontStyle.Underline)
        dgvRewardPoints.Columns(1).Width = 80
        dgvRewardPoints.Columns(2).Width = 60
    End Sub

    ''' <summary>
    ''' Makes CategTarget an element-by-element copy of CategSource, growing each array with ReDim
    ''' Preserve as it goes. The target ends with exactly the source's number of categories and, per
    ''' category, the source's number of subcategories. A Nothing source sets the target to Nothing.
    ''' </summary>
    Private Sub Swap_Categ(ByRef CategTarget() As Categ, ByVal CategSource() As Categ)
        ' This local IndexCateg hides the form-level field of the same name, so the loop does not
        ' change the category that Show_SubCateg displays.
        Dim IndexCateg As Integer = 0
        Dim IndexSubCateg As Integer = 0

        If Not IsNothing(CategSource) Then
            For IndexCateg = 0 To UBound(CategSource)
                ReDim Preserve CategTarget(IndexCateg)
                CategTarget(IndexCateg).Name = CategSource(IndexCateg).Name

                For IndexSubCateg = 0 To UBound(CategSource(IndexCateg).SubCateg)
                    ' DefVal is resized in step with SubCateg, which keeps the two arrays parallel
                    ' so each default value stays at its subcategory's index.
                    ReDim Preserve CategTarget(IndexCateg).SubCateg(IndexSubCateg)
                    ReDim Preserve CategTarget(IndexCateg).DefVal(IndexSubCateg)
                    CategTarget(IndexCateg).SubCateg(IndexSubCateg) = CategSource(IndexCateg).SubCateg(IndexSubCateg)
                    CategTarget(IndexCateg).DefVal(IndexSubCateg) = CategSource(IndexCateg).DefVal(IndexSubCateg)
                Next
            Next
        Else
            CategTarget = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Copies Name, Faktor and Datum of each currency into CurrTarget and resizes it to the
    ''' source's length. Unlike Swap_Categ, a Nothing source leaves CurrTarget unchanged.
    ''' </summary>
    Private Sub Swap_Curr(ByRef CurrTarget() As Waehr, ByVal CurrSource() As Waehr)
        Dim IndexCurr As Integer = 0

        If Not IsNothing(CurrSource) Then
            For IndexCurr = 0 To UBound(CurrSource)
                ReDim Preserve CurrTarget(IndexCurr)
                CurrTarget(IndexCurr).Name = CurrSource(IndexCurr).Name
                CurrTarget(IndexCurr).Faktor = CurrSource(IndexCurr).Faktor
                CurrTarget(IndexCurr).Datum = CurrSource(IndexCurr).Datum
            Next
        End If
    End Sub

    ''' <summary>
    ''' Copies the option values field by field into OptionTarget, which is ByRef so the caller's
    ''' variable receives them. A field added to the options type is not carried over until a line
    ''' for it is added here.
    ''' </summary>
    Private Sub Swap_Options(ByRef OptionTarget As Opt, ByVal OptionSource As Opt)
        OptionTarget.Language = OptionSource.Language

        OptionTarget.SaveDefaultIncExp = OptionSource.SaveDefaultIncExp
        OptionTarget.CarryOverInc = OptionSource.CarryOverInc
        OptionTarget.CarryOverExpFix = OptionSource.CarryOverExpFix

        OptionTarget.PasswordActive = OptionSource.PasswordActive
        OptionTarget.Password = OptionSource.Password

        OptionTarget.DefCurr = OptionSource.DefCurr

        OptionTarget.SaveColWidth = OptionSource.SaveColWidth

        'Spaltenbreiten Einnahmen
        OptionTarget.ColWidthInc_Categ = OptionSource.ColWidthInc_Categ
        OptionTarget.ColWidthInc_SubCateg = OptionSource.ColWidthInc_SubCateg
        OptionTarget.ColWidthInc_Date = OptionSource.ColWidthInc_Date
        OptionTarget.ColWidthInc_Amount = OptionSource.ColWidthInc_Amount
        OptionTarget.ColWidthInc_Curr = OptionSource.ColWidthInc_Curr
        'Spaltenbreiten Fixe Ausgaben
        OptionTarget.ColWidthExpFix_Categ = OptionSource.ColWidthExpFix_Categ
        OptionTarget.ColWidthExpFix_SubCateg = OptionSource.ColWidthExpFix_SubCateg
        OptionTarget.ColWidthExpFix_Date = OptionSource.ColWidthExpFix_Date
        OptionTarget.ColWidthExpFix_Amount = OptionSource.ColWidthExpFix_Amount
        OptionTarget.ColWidthExpFix_Curr = OptionSource.ColWidthExpFix_Curr
        'Spaltenbreiten Variable Ausgaben
        OptionTarget.ColWidthExpVar_Categ = OptionSource.ColWidthExpVar_Categ
        OptionTarget.ColWidthExpVar_SubCateg = OptionSource.ColWidthExpVar_SubCateg
        OptionTarget.ColWidthExpVar_Date = OptionSource.ColWidthExpVar_Date
        OptionTarget.ColWidthExpVar_Amount = OptionSource.ColWidthExpVar_Amount
        OptionTarget.ColWidthExpVar_Curr = OptionSource.ColWidthExpVar_Curr
        'Spaltenbreiten Bonuspunkte
        OptionTarget.ColWidthRewName = OptionSource.ColWidthRewName
        OptionTarget.ColWidthRewBalance = OptionSource.ColWidthRewBalance
        OptionTarget.ColWidthRewLink = OptionSource.ColWidthRewLink

        OptionTarget.ShowRewardPoints = OptionSource.ShowRewardPoints

        OptionTarget.ShoppingListItems = OptionSource.ShoppingListItems
        OptionTarget.ShoppingListOrder = OptionSource.ShoppingListOrder
    End Sub

    ''' <summary>
    ''' Sorts in place with an exchange sort: each position is compared with every later one, and
    ''' the pair is swapped at once when out of order. Comparison is case-insensitive through
    ''' CompareMethod.Text. SortType "Category" orders the categories by Name, and any other value
    ''' orders the subcategories of the category shown in lstSubCateg.
    ''' </summary>
    Private Sub Sort_Categ_Alphabet(ByVal SortAsc As Boolean, ByVal SortType As String, ByRef SortCateg() As Categ)
        Dim IndexElementCll As Integer
        Dim IndexElementRow As Integer
        Dim IndexSubCateg As Integer
        Dim ReplaceNeeded As Boolean = False
        Dim Ref As Categ
        Dim IndexLessRef As Integer = 0

        If Not IsNothing(SortCateg) Then
            If SortType = "Category" Then
                ' At least two categories are needed. Example, ascending with names b, a, c:
                ' position 0 swaps with position 1, giving a, b, c, and no later comparison finds
                ' a pair out of order.
                If UBound(SortCateg) > 0 Then
                    For IndexElementCll = 0 To UBound(SortCateg)
                        For IndexElementRow = IndexElementCll + 1 To UBound(SortCateg)
                            If SortAsc = True Then
                                If StrComp(SortCateg(IndexElementCll).Name, SortCateg(IndexElementRow).Name, CompareMethod.Text) > 0 Then
                                    ReplaceNeeded = True
                                    IndexLessRef = IndexElementRow
                                End If
                            Else
                                If StrComp(SortCateg(IndexElementCll).Name, SortCateg(IndexElementRow).Name, CompareMethod.Text) < 0 Then
                                    ReplaceNeeded = True
                                    IndexLessRef = IndexElementRow
                                End If
                            End If

                            ' A swap moves Name, SubCateg and DefVal together through Ref, so each
                            ' category keeps its own subcategories and default values. Each
                            ' destination array is resized to the length of the arrays it
                            ' receives.
                            If ReplaceNeeded = True Then
                                Ref.Name = SortCateg(IndexElementCll).Name
                                For IndexSubCateg = 0 To UBound(SortCateg(IndexElementCll).SubCateg)
                                    If IndexSubCateg = 0 Then
                                        ' A plain ReDim at index 0 discards whatever Ref held from
                                        ' an earlier swap before the copy grows it again.
                                        ReDim Ref.SubCateg(0)
                                        ReDim Ref.DefVal(0)
                                    Else
                                        ReDim Preserve Ref.SubCateg(IndexSubCateg)
                                        ReDim Preserve Ref.DefVal(IndexSubCateg)
                                    End If
                                    Ref.SubCateg(IndexSubCateg) = SortCateg(IndexElementCll).SubCateg(IndexSubCateg)
                                    Ref.DefVal(IndexSubCateg) = SortCateg(IndexElementCll).DefVal(IndexSubCateg)
                                Next
                                SortCateg(IndexElementCll).Name = SortCateg(IndexLessRef).Name
                                For IndexSubCateg = 0 To UBound(SortCateg(IndexLessRef).SubCateg)
                                    If IndexSubCateg = 0 Then
                                        ReDim SortCateg(IndexElementCll).SubCateg(0)
                                        ReDim SortCateg(IndexElementCll).DefVal(0)
                                    Else
                                        ReDim Preserve SortCateg(IndexElementCll).SubCateg(IndexSubCateg)
                                        ReDim Preserve SortCateg(IndexElementCll).DefVal(IndexSubCateg)
                                    End If
                                    SortCateg(IndexElementCll).SubCateg(IndexSubCateg) = SortCateg(IndexLessRef).SubCateg(IndexSubCateg)
                                    SortCateg(IndexElementCll).DefVal(IndexSubCateg) = SortCateg(IndexLessRef).DefVal(IndexSubCateg)
                                Next
                                SortCateg(IndexLessRef).Name = Ref.Name
                                For IndexSubCateg = 0 To UBound(Ref.SubCateg)
                                    If IndexSubCateg = 0 Then
                                        ReDim SortCateg(IndexLessRef).SubCateg(0)
                                        ReDim SortCateg(IndexLessRef).DefVal(0)
                                    Else
                                        ReDim Preserve SortCateg(IndexLessRef).SubCateg(IndexSubCateg)
                                        ReDim Preserve SortCateg(IndexLessRef).DefVal(IndexSubCateg)
                                    End If
                                    SortCateg(IndexLessRef).SubCateg(IndexSubCateg) = Ref.SubCateg(IndexSubCateg)
                                    SortCateg(IndexLessRef).DefVal(IndexSubCateg) = Ref.DefVal(IndexSubCateg)
                                Next

                                ' Reset so that the next comparison starts with no swap pending.
                                ReplaceNeeded = False
                            End If
                        Next
                    Next
                End If
            Else
                Dim KatIndex As Integer
                ' Identifies the category whose subcategories lstSubCateg is showing. A result of
                ' -1 means no category matched, and nothing is sorted.
                KatIndex = Get_Kateg_Von_UnterKateg(SortCateg)
                If KatIndex > -1 Then
                    ' UBound counts the trailing "break" entry, so this condition requires at
                    ' least two real subcategories. Both loops stop before the last index, which
                    ' keeps the sentinel at the end. Example: {"z", "y", "break"} has UBound 2, so
                    ' only indexes 0 and 1 are compared, and they are swapped.
                    If UBound(SortCateg(KatIndex).SubCateg) > 1 Then
                        For IndexElementCll = 0 To UBound(SortCateg(KatIndex).SubCateg) - 1
                            For IndexElementRow = IndexElementCll + 1 To UBound(SortCateg(KatIndex).SubCateg) - 1
                                If SortAsc = True Then
                                    If StrComp(SortCateg(KatIndex).SubCateg(IndexElementCll), SortCateg(KatIndex).SubCateg(IndexElementRow), CompareMethod.Text) > 0 Then
                                        ReplaceNeeded = True
                                        IndexLessRef = IndexElementRow
                                    End If
                                Else
                                    If StrComp(SortCateg(KatIndex).SubCateg(IndexElementCll), SortCateg(KatIndex).SubCateg(IndexElementRow), CompareMethod.Text) < 0 Then
                                        ReplaceNeeded = True
                                        IndexLessRef = IndexElementRow
                                    End If
                                End If

                                If ReplaceNeeded = True Then
                                    ' Only index 0 of Ref is used as scratch space. SubCateg and
                                    ' DefVal are swapped as a pair so each default value moves
                                    ' with its subcategory.
                                    ReDim Ref.SubCateg(0)
                                    ReDim Ref.DefVal(0)
                                    Ref.SubCateg(0) = SortCateg(KatIndex).SubCateg(IndexElementCll)
                                    Ref.DefVal(0) = SortCateg(KatIndex).DefVal(IndexElementCll)
                                    SortCateg(KatIndex).SubCateg(IndexElementCll) = SortCateg(KatIndex).SubCateg(IndexElementRow)
                                    SortCateg(KatIndex).DefVal(IndexElementCll) = SortCateg(KatIndex).DefVal(IndexElementRow)
                                    SortCateg(KatIndex).SubCateg(IndexElementRow) = Ref.SubCateg(0)
                                    SortCateg(KatIndex).DefVal(IndexElementRow) = Ref.DefVal(0)

                                    ReplaceNeeded = False
                                End If
                            Next
                        Next
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns the index of the first category whose subcategories, apart from the final sentinel,
    ''' equal the items in lstSubCateg in the same order. Returns -1 when no category matches or
    ''' KategTyp is Nothing.
    ''' </summary>
    Private Function Get_Kateg_Von_UnterKateg(ByVal KategTyp() As Categ) As Integer
        Dim IndexCateg As Integer
        Dim IndexSubCateg As Integer
        Dim CurrExist As Boolean = False
        Get_Kateg_Von_UnterKateg = -1

        If Not IsNothing(KategTyp) Then
            For IndexCateg = 0 To UBound(KategTyp)
                ' Only categories with as many real subcategories as the list shows are checked.
                If UBound(KategTyp(IndexCateg).SubCateg) = lstSubCateg.Items.Count Then
                    ' CurrExist becomes true only while every compared entry matches and turns
                    ' false at the first mismatch. A category skipped by the length check leaves
                    ' it false. An empty list never matches, because this loop then runs zero
                    ' times.
                    For IndexSubCateg = 0 To UBound(KategTyp(IndexCateg).SubCateg) - 1
                        If KategTyp(IndexCateg).SubCateg(IndexSubCateg) = lstSubCateg.Items(IndexSubCateg) Then
                            CurrExist = True
                            Get_Kateg_Von_UnterKateg = IndexCateg
                        Else
                            CurrExist = False
                            Exit For
                        End If
                    Next
                End If

                ' Leaving here returns the first match, so a later category with the same
                ' subcategories is never returned.
                If CurrExist = True Then
                    Exit For
                End If
            Next
        Else
            Get_Kateg_Von_UnterKateg = -1
        End If
    End Function
End Class
