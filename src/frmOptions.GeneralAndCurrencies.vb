' Handles the Options dialog's category and subcategory deletion, its General tab and its
' Currencies tab. Every change goes into working copies: TempCategInc, TempCategExpFix and
' TempCategExpVar for categories, TempOptions for settings and TempCurrencies for currencies. The
' radio buttons rdbInc, rdbExpFix and rdbExpVar pick which category array is edited. IndexCateg,
' set outside these handlers, names the category being edited. After changing an array, each
' handler calls Show_Categ, Show_SubCateg or Show_Curr to refill the lists before it restores a
' selection. Messages are picked by comparing MainOptions.Language with "Deutsch", "English" or
' "Espanol", and any other value falls back to German.
Partial Public Class frmOptions
    Inherits System.Windows.Forms.Form


    '------------------------------------------------------------------------------
    '   Options > Categories
    '------------------------------------------------------------------------------
    Private Sub btnCategDel_Click(sender As System.Object, e As System.EventArgs) Handles btnCategDel.Click

        Dim I As Integer, N As Integer
        Dim IndexCateg_old As Integer
        Dim IndexSubCateg_old As Integer

        ' -1 marks "no earlier selection". These variables only hold the index from before a list
        ' refresh, so the handler can restore the selection afterwards.
        IndexCateg_old = -1
        IndexSubCateg_old = -1


        I = 0
        N = 0

        ' A selected category is deleted first. The subcategory branch below is checked afterwards
        ' against the list as Show_SubCateg has rebuilt it.
        If (lstCateg.SelectedIndex > -1) Then   ' Delete selected category

            If (rdbInc.Checked = True) Then
                ' There are three cases. If the last of several categories is selected, the array
                ' is truncated. If it is the only category, the array is erased and becomes
                ' Nothing. Otherwise the following categories are shifted down one slot and the
                ' duplicate at the end is cut off. For example, with UBound 3 and IndexCateg 1,
                ' slots 2 and 3 are copied into 1 and 2, and the array becomes 0 To 2. The case is
                ' chosen from IndexCateg, not from lstCateg.SelectedIndex, so the two must agree.
                If ((IndexCateg = UBound(TempCategInc)) And (UBound(TempCategInc) <> 0)) Then
                    ReDim Preserve TempCategInc(0 To (IndexCateg - 1))
                ElseIf (UBound(TempCategInc) = 0) Then      ' Only one element available in array
                    Erase TempCategInc
                Else
                    ' Each slot takes the name and subcategories of the slot after it. The ReDim
                    ' at N = 0 shrinks the slot's old arrays to one element, and each later step
                    ' grows them by one. After the inner loop, their upper bound therefore equals
                    ' the source's.
                    For I = IndexCateg To (UBound(TempCategInc) - 1)

                        TempCategInc(I).Name = TempCategInc(I + 1).Name

                        For N = 0 To UBound(TempCategInc(I + 1).SubCateg)

                            ' Preserve keeps entries 0 to N-1 that were already copied in this
                            ' pass. SubCateg and DefVal are resized together so that their indices
                            ' stay paired.
                            ReDim Preserve TempCategInc(I).SubCateg(0 To N)  ' Achtung Redim preserve
                            ReDim Preserve TempCategInc(I).DefVal(0 To N)    ' Achtung Redim preserve
                            TempCategInc(I).SubCateg(N) = TempCategInc(I + 1).SubCateg(N)
                            TempCategInc(I).DefVal(N) = TempCategInc(I + 1).DefVal(N)

                        Next N

                    Next

                    ' The last slot now duplicates the one before it, so dropping it completes the
                    ' removal.
                    ReDim Preserve TempCategInc(0 To (UBound(TempCategInc) - 1))
                End If

            ElseIf (rdbExpFix.Checked = True) Then
                ' The same three cases as for income, applied to the fixed-expense array.
                If ((IndexCateg = UBound(TempCategExpFix)) And (UBound(TempCategExpFix) <> 0)) Then
                    ReDim Preserve TempCategExpFix(0 To (IndexCateg - 1))
                ElseIf (UBound(TempCategExpFix) = 0) Then    ' Only one element available in array
                    Erase TempCategExpFix
                Else
                    For I = IndexCateg To (UBound(TempCategExpFix) - 1)
                        TempCategExpFix(I).Name = TempCategExpFix(I + 1).Name
                        For N = 0 To UBound(TempCategExpFix(I + 1).SubCateg)
                            ReDim Preserve TempCategExpFix(I).SubCateg(0 To N)     ' Achtung Redim preserve
                            ReDim Preserve TempCategExpFix(I).DefVal(0 To N)      ' Achtung Redim preserve
                            TempCategExpFix(I).SubCateg(N) = TempCategExpFix(I + 1).SubCateg(N)
                            TempCategExpFix(I).DefVal(N) = TempCategExpFix(I + 1).DefVal(N)
                        Next N
                    Next
                    ReDim Preserve TempCategExpFix(0 To (UBound(TempCategExpFix) - 1))
                End If

            ElseIf (rdbExpVar.Checked = True) Then
                ' The same three cases again, applied to the variable-expense array.
                If ((IndexCateg = UBound(TempCategExpVar)) And (UBound(TempCategExpVar) <> 0)) Then
                    ReDim Preserve TempCategExpVar(0 To (IndexCateg - 1))
                ElseIf (UBound(TempCategExpVar) = 0) Then    ' Only one element available in array
                    Erase TempCategExpVar
                Else
                    For I = IndexCateg To (UBound(TempCategExpVar) - 1)
                        TempCategExpVar(I).Name = TempCategExpVar(I + 1).Name
                        For N = 0 To UBound(TempCategExpVar(I + 1).SubCateg)
                            ReDim Preserve TempCategExpVar(I).SubCateg(0 To N)
                            ReDim Preserve TempCategExpVar(I).DefVal(0 To N)  ' Achtung Redim preserve
                            TempCategExpVar(I).SubCateg(N) = TempCategExpVar(I + 1).SubCateg(N)
                            TempCategExpVar(I).DefVal(N) = TempCategExpVar(I + 1).DefVal(N)
                        Next N
                    Next
                    ReDim Preserve TempCategExpVar(0 To (UBound(TempCategExpVar) - 1))
                End If

            End If

            ' The index is saved before Show_Categ refills the list, because the refill can reset
            ' the selection.
            IndexCateg_old = IndexCateg
            Show_Categ()

            ' The selection is restored after deletion. If the deleted category was the last one,
            ' the new last item is selected: with 4 items and index 3 deleted, the count becomes
            ' 3, equal to the old index, so index 2 is chosen. Otherwise the same index is kept,
            ' which now holds the following category.
            If (lstCateg.Items.Count = 0) Then
                lstCateg.SelectedIndex = -1
            ElseIf (IndexCateg_old = lstCateg.Items.Count) Then
                lstCateg.SelectedIndex = IndexCateg_old - 1
            Else
                lstCateg.SelectedIndex = IndexCateg_old
            End If

            Show_SubCateg()

        End If

        ' The selected subcategory is removed by shifting later entries down and shrinking both
        ' arrays by one. For example, with SubCateg 0 To 2 and index 0 selected, entries 1 and 2
        ' move to 0 and 1, and the arrays become 0 To 1. If only one subcategory exists, the loop
        ' does not run and the ReDim to 0 To -1 leaves zero-length arrays.
        If (lstSubCateg.SelectedIndex > -1) Then    ' Delete selected subcategory

            If (rdbInc.Checked = True) Then
                For I = lstSubCateg.SelectedIndex To (UBound(TempCategInc(IndexCateg).SubCateg) - 1)
                    TempCategInc(IndexCateg).SubCateg(I) = TempCategInc(IndexCateg).SubCateg(I + 1)
                    TempCategInc(IndexCateg).DefVal(I) = TempCategInc(IndexCateg).DefVal(I + 1)
                Next
                ReDim Preserve TempCategInc(IndexCateg).SubCateg(0 To (UBound(TempCategInc(IndexCateg).SubCateg) - 1))
                ReDim Preserve TempCategInc(IndexCateg).DefVal(0 To (UBound(TempCategInc(IndexCateg).DefVal) - 1))

            ElseIf (rdbExpFix.Checked = True) Then
                For I = lstSubCateg.SelectedIndex To (UBound(TempCategExpFix(IndexCateg).SubCateg) - 1)
                    TempCategExpFix(IndexCateg).SubCateg(I) = TempCategExpFix(IndexCateg).SubCateg(I + 1)
                    TempCategExpFix(IndexCateg).DefVal(I) = TempCategExpFix(IndexCateg).DefVal(I + 1)
                Next
                ReDim Preserve TempCategExpFix(IndexCateg).SubCateg(0 To (UBound(TempCategExpFix(IndexCateg).SubCateg) - 1))
                ReDim Preserve TempCategExpFix(IndexCateg).DefVal(0 To (UBound(TempCategExpFix(IndexCateg).DefVal) - 1))

            ElseIf (rdbExpVar.Checked = True) Then
                For I = lstSubCateg.SelectedIndex To (UBound(TempCategExpVar(IndexCateg).SubCateg) - 1)
                    TempCategExpVar(IndexCateg).SubCateg(I) = TempCategExpVar(IndexCateg).SubCateg(I + 1)
                    TempCategExpVar(IndexCateg).DefVal(I) = TempCategExpVar(IndexCateg).DefVal(I + 1)
                Next
                ReDim Preserve TempCategExpVar(IndexCateg).SubCateg(0 To (UBound(TempCategExpVar(IndexCateg).SubCateg) - 1))
                ReDim Preserve TempCategExpVar(IndexCateg).DefVal(0 To (UBound(TempCategExpVar(IndexCateg).DefVal) - 1))

            End If

            ' The index is saved before Show_SubCateg refills the list. It is restored with the
            ' same last-item rule used for categories above.
            IndexSubCateg_old = lstSubCateg.SelectedIndex


            Show_SubCateg()

            If (lstSubCateg.Items.Count = 0) Then
                lstSubCateg.SelectedIndex = -1

            ElseIf (IndexSubCateg_old = lstSubCateg.Items.Count) Then
                lstSubCateg.SelectedIndex = IndexSubCateg_old - 1

            Else
                lstSubCateg.SelectedIndex = IndexSubCateg_old
            End If

        End If

    End Sub

    '------------------------------------------------------------------------------
    '   Options > General
    '------------------------------------------------------------------------------
    Private Sub cmbGenLang_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbGenLang.SelectedIndexChanged
        ' The language is stored as the combo's display text. Message selection compares
        ' MainOptions.Language, not this working copy, against the literal names.
        TempOptions.Language = cmbGenLang.Text
    End Sub

    Private Sub chkGenColWidth_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkGenColWidth.CheckedChanged
        TempOptions.SaveColWidth = chkGenColWidth.Checked
    End Sub

    ''' <summary>
    ''' Resets every stored column width to its default. The income, fixed-expense and
    ''' variable-expense grids share the same five defaults, and the three reward columns have their
    ''' own.
    ''' </summary>
    Private Sub btnGenColWidthRes_Click(sender As System.Object, e As System.EventArgs) Handles btnGenColWidthRes.Click

        TempOptions.ColWidthInc_Categ = DefWidthColCateg
        TempOptions.ColWidthInc_SubCateg = DefWidthColSubCateg
        TempOptions.ColWidthInc_Date = DefWidthColDate
        TempOptions.ColWidthInc_Amount = DefWidthColAmount
        TempOptions.ColWidthInc_Curr = DefWidthColCurr


        TempOptions.ColWidthExpFix_Categ = DefWidthColCateg
        TempOptions.ColWidthExpFix_SubCateg = DefWidthColSubCateg
        TempOptions.ColWidthExpFix_Date = DefWidthColDate
        TempOptions.ColWidthExpFix_Amount = DefWidthColAmount
        TempOptions.ColWidthExpFix_Curr = DefWidthColCurr


        TempOptions.ColWidthExpVar_Categ = DefWidthColCateg
        TempOptions.ColWidthExpVar_SubCateg = DefWidthColSubCateg
        TempOptions.ColWidthExpVar_Date = DefWidthColDate
        TempOptions.ColWidthExpVar_Amount = DefWidthColAmount
        TempOptions.ColWidthExpVar_Curr = DefWidthColCurr


        TempOptions.ColWidthRewName = DefWidthColRewName
        TempOptions.ColWidthRewBalance = DefWidthColRewBalance
        TempOptions.ColWidthRewLink = DefWidthColRewLink

    End Sub

    Private Sub chkGenDefValues_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkGenDefValues.CheckedChanged
        TempOptions.SaveDefaultIncExp = chkGenDefValues.Checked
    End Sub

    Private Sub chkGenAutoInc_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkGenAutoInc.CheckedChanged
        TempOptions.CarryOverInc = chkGenAutoInc.Checked
    End Sub

    Private Sub chkGenAutoExpFix_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkGenAutoExpFix.CheckedChanged
        TempOptions.CarryOverExpFix = chkGenAutoExpFix.Checked
    End Sub

    Private Sub btnGenCarryOver_Click(sender As System.Object, e As System.EventArgs) Handles btnGenCarryOver.Click

        ' ShowDialog is modal, so this handler waits until the carry-over dialog closes.
        Dim frmCarryOverForm As New frmCarryOverIncExpFix

        frmCarryOverForm.ShowDialog()

    End Sub

    Private Sub chkGenPWActive_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkGenPWActive.CheckedChanged

        ' The flag is stored in the working options, and the password box is editable only while
        ' the flag is set.
        TempOptions.PasswordActive = chkGenPWActive.Checked

        If chkGenPWActive.Checked = True Then
            txtGenPW.Enabled = True
        Else
            txtGenPW.Enabled = False
        End If

    End Sub

    Private Sub txtGenPW_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtGenPW.TextChanged
        ' Any change to the password clears the confirmation, so it must be typed again. The
        ' confirmation fields are visible only while a password is entered.
        txtGenPWConf.Text = ""

        If txtGenPW.Text <> "" Then
            lblGenPWConf.Visible = True
            txtGenPWConf.Visible = True
        Else
            lblGenPWConf.Visible = False
            txtGenPWConf.Visible = False
        End If
    End Sub

    '------------------------------------------------------------------------------
    '   Options > Currencies
    '------------------------------------------------------------------------------
    Private Sub txtCurrFact_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtCurrFact.TextChanged
        Dim IndexKonto As Integer
        Dim NeuerKontostand As String

        ' The text and caret position are handed to Kontr_TextBox_Zahl, then both variables are
        ' written back to the box. Any change the helper makes to them shows up in the box, with
        ' the caret kept at the returned position.
        IndexKonto = txtCurrFact.SelectionStart
        NeuerKontostand = txtCurrFact.Text

        Kontr_TextBox_Zahl(NeuerKontostand, IndexKonto)

        txtCurrFact.Text = NeuerKontostand
        txtCurrFact.SelectionStart = IndexKonto
    End Sub

    Private Sub txtCurrFact_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtCurrFact.KeyPress
        ' Enter in the factor box acts like the Add button. The KeyPressEventArgs is passed on as
        ' the handler's EventArgs.
        If e.KeyChar = ChrW(Keys.Return) Then
            btnCurrAdd_Click(sender, e)
        End If
    End Sub

    Private Sub lnkExchange_LinkClicked(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkExchange.LinkClicked

        Try

            ' Opens a web search for exchange rates in the language set in MainOptions. Any
            ' unlisted language gets the German search.
            Select Case MainOptions.Language
                Case "Deutsch"
                    Open_With_Shell("http://www.google.de/#hl=en&sclient=psy-ab&q=aktuelle+umrechnungskurse&oq=aktuelle+umrechnungskurse&gs_l=hp.3..0j0i30l3.3388.4833.2.5235.9.9.0.0.0.2.149.1025.1j8.9.0...0.0...1c.gI9ctYCMitw&pbx=1&bav=on.2,or.r_gc.r_pw.r_qf.&fp=7e93ace83f0dad9b&biw=1920&bih=934")

                Case "English"
                    Open_With_Shell("http://www.google.ca/#hl=en&sclient=psy-ab&q=current+exchange+rates&oq=current+exchange+rates&gs_l=hp.3..0l4.5636.11539.0.11785.28.14.3.11.11.0.210.1628.7j6j1.14.0...0.0...1c.rv5nVN3Ue-A&pbx=1&bav=on.2,or.r_gc.r_pw.r_qf.&fp=e8e9168be5b85b86&biw=1920&bih=934")

                Case "Espanol"
                    Open_With_Shell("http://www.google.es/#hl=en&tbo=d&output=search&sclient=psy-ab&q=Tasa+de+cambio&oq=Tasa+de+cambio&gs_l=hp.3..0l4.13609.15353.0.15583.2.2.0.0.0.0.78.152.2.2.0.les%3B..0.0...1c.1.3.psy-ab.3nEsIhMBGh4&pbx=1&bav=on.2,or.r_gc.r_pw.r_qf.&bvm=bv.42553238,d.aWc&fp=2b304979f2f46b00&biw=1920&bih=934")


                Case Else
                    Open_With_Shell("http://www.google.de/#hl=en&sclient=psy-ab&q=aktuelle+umrechnungskurse&oq=aktuelle+umrechnungskurse&gs_l=hp.3..0j0i30l3.3388.4833.2.5235.9.9.0.0.0.2.149.1025.1j8.9.0...0.0...1c.gI9ctYCMitw&pbx=1&bav=on.2,or.r_gc.r_pw.r_qf.&fp=7e93ace83f0dad9b&biw=1920&bih=934")

            End Select


        Catch err As Exception
            ' Any exception from launching the browser is shown to the user instead of ending the
            ' program.
            MsgBox(err.Message, , MsgTitle)
        End Try

    End Sub

    Private Sub txtCurrName_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtCurrName.KeyPress
        If e.KeyChar = ChrW(Keys.Return) Then
            ' Enter in the name box moves to the factor box. The user can therefore type a name,
            ' press Enter, type a factor and press Enter again to add the currency.
            txtCurrFact.Focus()
        End If
    End Sub

    Private Sub cmbCurrDefCurr_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbCurrDefCurr.SelectedIndexChanged

        Dim I As Integer

        I = 0
        ' The name is stored first. Factor and date are then copied from the first currency with
        ' that exact name. If no currency matches, DefCurr keeps its earlier Faktor and Datum
        ' alongside the new name.
        TempOptions.DefCurr.Name = cmbCurrDefCurr.Text

        For I = 0 To UBound(TempCurrencies)
            If (TempOptions.DefCurr.Name = TempCurrencies(I).Name) Then
                TempOptions.DefCurr.Faktor = TempCurrencies(I).Faktor
                TempOptions.DefCurr.Datum = TempCurrencies(I).Datum
                Exit Sub
            End If
        Next


    End Sub

    Private Sub lstCurr_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles lstCurr.SelectedIndexChanged

        Dim NewCurrFact As Single
        Dim NewCurrName As String

        NewCurrName = ""
        NewCurrFact = 0
        lblCurrOverview.Text = ""

        ' The list index is used directly as the TempCurrencies index, so the list must show the
        ' currencies in array order. Index 0 is the base currency. Any other entry shows its
        ' factor as euros per unit with four decimals: a factor of 1.1 shows as "1 X = 1.1000
        ' EUR".
        If lstCurr.SelectedIndex > 0 Then
            ' Currency Overview: Load Currency Data
            NewCurrName = TempCurrencies(lstCurr.SelectedIndex).Name
            NewCurrFact = TempCurrencies(lstCurr.SelectedIndex).Faktor
            lblCurrOverview.Text = "1 " + NewCurrName + " = " + Format(NewCurrFact, "0.0000") + " EUR"

        ElseIf lstCurr.SelectedIndex = 0 Then
            Select Case MainOptions.Language
                Case "Deutsch"
                    lblCurrOverview.Text = "Basiswӓhrung..."

                Case "English"
                    lblCurrOverview.Text = "Base currency..."

                Case "Espanol"
                    lblCurrOverview.Text = "Divisa base..."

                Case Else
                    lblCurrOverview.Text = "Basiswӓhrung..."

            End Select

        End If
    End Sub

    Private Sub btnCurrAdd_Click(sender As System.Object, e As System.EventArgs) Handles btnCurrAdd.Click

        Dim N As Integer

        N = 0

        ' This is an exact, case-sensitive match, so only the text "EUR" is refused as the base
        ' currency. Both inputs are cleared and focus returns to the name box.
        If (txtCurrName.Text = "EUR") Then

            Select Case MainOptions.Language
                Case "Deutsch"
                    MsgBox("EUR ist die Basiswährung und kann nicht ersetzt werden!", , MsgTitle)
                Case "English"
                    MsgBox("EUR is the base currency and cannot be replaced!", , MsgTitle)
                Case "Espanol"
                    MsgBox("EUR es la divisa base y no puede ser reemplazada!", , MsgTitle)
                Case Else
                    MsgBox("EUR ist die Basiswährung und kann nicht ersetzt werden!", , MsgTitle)
            End Select

            txtCurrName.Clear()
            txtCurrFact.Clear()
            txtCurrName.Focus()

        ElseIf (txtCurrName.Text = "") Or (txtCurrFact.Text = "") Then
            ' Entry not complete

            Select Case MainOptions.Language
                Case "Deutsch"
                    MsgBox("Eingabe für die neue Währung ist unvollständig!", , MsgTitle)
                Case "English"
                    MsgBox("The entered data is incomplete!", , MsgTitle)
                Case "Espanol"
                    MsgBox("Los datos introducidos están incompletos!", , MsgTitle)
                Case Else
                    MsgBox("Eingabe für die neue Währung ist unvollständig!", , MsgTitle)
            End Select

            If txtCurrName.Text = "" Then
                txtCurrName.Focus()

            Else
                txtCurrFact.Focus()
            End If


        Else

            ' The duplicate check compares names exactly. The first match shows a message, focuses
            ' the name box and leaves without adding anything.
            If Not IsNothing(TempCurrencies) Then

                ' Check if currency already exists
                For N = 0 To UBound(TempCurrencies)

                    If TempCurrencies(N).Name = (txtCurrName.Text) Then

                        Select Case MainOptions.Language
                            Case "Deutsch"
                                MsgBox("Die Wӓhrung ist bereits vorhanden!", , MsgTitle)
                            Case "English"
                                MsgBox("The entered currency already exists!", , MsgTitle)
                            Case "Espanol"
                                MsgBox("La divisa introducida ya existe!", , MsgTitle)
                            Case Else
                                MsgBox("Die Wӓhrung ist bereits vorhanden!", , MsgTitle)
                        End Select

                        txtCurrName.Focus()
                        Exit Sub

                    End If
                Next N

            End If

            ' The new currency is appended at the end of the array. CSng converts the factor text
            ' using the current culture's number format, and the entry is stamped with today's
            ' date.
            ReDim Preserve TempCurrencies(0 To (UBound(TempCurrencies) + 1))
            TempCurrencies(UBound(TempCurrencies)).Name = txtCurrName.Text
            TempCurrencies(UBound(TempCurrencies)).Faktor = CSng(txtCurrFact.Text)
            TempCurrencies(UBound(TempCurrencies)).Datum = Today.Date

            ' The list is refreshed before the inputs are cleared. Clearing txtCurrFact raises its
            ' TextChanged handler once more, this time with empty text.
            Show_Curr()

            txtCurrName.Text = ""
            txtCurrFact.Text = ""

        End If

    End Sub

End Class
