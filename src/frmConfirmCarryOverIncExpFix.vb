' Shows the income and fixed-expense entries due for automatic carry-over in a grid where each
' entry can be ticked, then applies the user's choice. On load the language texts are set, and the
' rows of the two current carry-over tables are copied into a private table that backs the grid.
' Each copied row gets a localized type tag, a Boolean tick set to true, and typed date and amount
' columns. On OK each ticked row becomes a new row in the income or fixed-expense table, while
' each unticked row removes its first match from the stored carry-over table of its kind. The
' check box decides whether both carry-over options stay on, and Cancel closes without touching
' any table.
Option Explicit On

Public Class frmConfirmCarryOverIncExpFix
    ''' <summary>
    ''' Backs the grid. Its columns are type tag, tick, category, sub category, date, amount and
    ''' currency, and the other methods address them only by these positions.
    ''' </summary>
    Dim TempTableCarryOverIncExpFixCurr As DataTable

#Region "'Form load, Set language etc..."

    ''' <summary>
    ''' Every row is created ticked, so the select button starts with its de-select label, which
    ''' Set_Language_frmConfirmCarryOverIncExpFix sets.
    ''' </summary>
    Private Sub frmConfirmCarryOver_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call Set_Language_frmConfirmCarryOverIncExpFix()
        Call Show_Table_CarryOverCurrent()
        ' Opens the dialog 100 pixels to the right of and below the stored main start position.
        Me.Location = New Point(CInt(Haushaltsbuch_60.MainOptions.StartPosX + 100), CInt(Haushaltsbuch_60.MainOptions.StartPosY + 100))
        ' Carry-over stays on by default; the user must untick this box for btnOK_Click to switch
        ' both options off.
        chkIncExpFix.Checked = True
        ' Select all is enabled only when at least one entry was loaded; with an empty table the
        ' toggle would have nothing to change.
        If Not (IsNothing(TempTableCarryOverIncExpFixCurr)) Then
            If TempTableCarryOverIncExpFixCurr.Rows.Count > 0 Then
                btnSelect.Enabled = True
            Else
                btnSelect.Enabled = False
            End If
        Else
            btnSelect.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Toggles every tick at once, using the button label as the state. A select-all label in any
    ''' of the three languages means tick everything and switch to the de-select label. Any other
    ''' label means untick everything and switch back. Because the label starts as de-select, the
    ''' first click unticks all rows.
    ''' </summary>
    Private Sub btnSelect_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSelect.Click
        Dim Flag_All_Selected As Boolean = False
        Dim i As Integer = 0

        If btnSelect.Text = "Alles auswӓhlen" Or btnSelect.Text = "Select all" Or btnSelect.Text = "Seleccionar todo" Then
            Flag_All_Selected = True
            Select Case MainOptions.Language
                Case "Deutsch"
                    btnSelect.Text = "Alles abwӓhlen"
                Case "English"
                    btnSelect.Text = "De-select all"
                Case "Espanol"
                    btnSelect.Text = "Deseleccionar todo"
                Case Else
                    btnSelect.Text = "Alles abwӓhlen"
            End Select
        Else
            Flag_All_Selected = False
            Select Case MainOptions.Language
                Case "Deutsch"
                    btnSelect.Text = "Alles auswӓhlen"
                Case "English"
                    btnSelect.Text = "Select all"
                Case "Espanol"
                    btnSelect.Text = "Seleccionar todo"
                Case Else
                    btnSelect.Text = "Alles auswӓhlen"
            End Select
        End If

        ' Writes into column 1, the Boolean tick column of the bound table.
        If dgvCarryOver.Rows.Count > 0 Then
            For i = 0 To dgvCarryOver.Rows.Count - 1
                dgvCarryOver.Item(1, i).Value = Flag_All_Selected
            Next
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Applies the choices row by row. Rows are told apart only by the type tag in column 0: any of
    ''' the three income tags counts as income, and every other tag counts as a fixed expense. This
    ''' makes the check work whatever language built the table.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim a As Integer = 0
        Dim b As Integer = 0
        Dim NewRow As DataRow = Nothing

        If dgvCarryOver.Rows.Count > 0 Then
            For a = 0 To dgvCarryOver.Rows.Count - 1
                ' A ticked row is copied as a new entry, with grid columns 2 to 6 mapping to
                ' columns 0 to 4 of the target table.
                If dgvCarryOver.Item(1, a).Value = True Then
                    If dgvCarryOver.Item(0, a).Value = "Inc" Or dgvCarryOver.Item(0, a).Value = "Ein" Or dgvCarryOver.Item(0, a).Value = "Ingr" Then
                        NewRow = TableIncome.NewRow
                        NewRow.Item(0) = dgvCarryOver.Item(2, a).Value      'Kategorie
                        NewRow.Item(1) = dgvCarryOver.Item(3, a).Value      'Unerkategorie
                        NewRow.Item(2) = dgvCarryOver.Item(4, a).Value      'Datum
                        NewRow.Item(3) = dgvCarryOver.Item(5, a).Value      'Betrag
                        NewRow.Item(4) = dgvCarryOver.Item(6, a).Value      'Währung
                        TableIncome.Rows.Add(NewRow)
                    Else
                        NewRow = TableExpFix.NewRow
                        NewRow.Item(0) = dgvCarryOver.Item(2, a).Value      'Kategorie
                        NewRow.Item(1) = dgvCarryOver.Item(3, a).Value      'Unerkategorie
                        NewRow.Item(2) = dgvCarryOver.Item(4, a).Value      'Datum
                        NewRow.Item(3) = dgvCarryOver.Item(5, a).Value      'Betrag
                        NewRow.Item(4) = dgvCarryOver.Item(6, a).Value      'Währung
                        TableExpFix.Rows.Add(NewRow)
                    End If
                Else
                    ' An unticked row is dropped from the stored carry-over table of its kind.
                    If dgvCarryOver.Item(0, a).Value = "Inc" Or dgvCarryOver.Item(0, a).Value = "Ein" Or dgvCarryOver.Item(0, a).Value = "Ingr" Then
                        'Delete item in TableCarryOverIncome/ no need to check prognosis state as prognosis already deleted.
                        'Attention: Only delete first occurence...
                        If Not IsNothing(TableCarryOverIncome) Then
                            If TableCarryOverIncome.Rows.Count > 0 Then
                                For b = 0 To TableCarryOverIncome.Rows.Count - 1
                                    ' Matches on category, sub category, amount and currency; the
                                    ' date (item 2) is not compared. So two entries that differ
                                    ' only in their dates count as the same, and the first one in
                                    ' the table is removed.
                                    If TableCarryOverIncome.Rows(b).Item(0) = dgvCarryOver.Item(2, a).Value And _
                                        TableCarryOverIncome.Rows(b).Item(1) = dgvCarryOver.Item(3, a).Value And _
                                        TableCarryOverIncome.Rows(b).Item(3) = dgvCarryOver.Item(5, a).Value And _
                                        TableCarryOverIncome.Rows(b).Item(4) = dgvCarryOver.Item(6, a).Value Then
                                        ' Exit For right after RemoveAt stops the loop before it
                                        ' runs past the now shorter row count. It also limits the
                                        ' removal to one stored row per unticked grid row.
                                        TableCarryOverIncome.Rows.RemoveAt(b)
                                        Exit For
                                    End If
                                Next
                            End If
                        End If
                    Else
                        'Delete item in TableCarryOverExpFix/ no need to check prognosis state as prognosis already deleted.
                        'Attention: Only delete first occurence...
                        If Not IsNothing(TableCarryOverExpFix) Then
                            If TableCarryOverExpFix.Rows.Count > 0 Then
                                For b = 0 To TableCarryOverExpFix.Rows.Count - 1
                                    ' Same four-column, first-match removal as for income, applied
                                    ' to the fixed-expense carry-over table.
                                    If TableCarryOverExpFix.Rows(b).Item(0) = dgvCarryOver.Item(2, a).Value And _
                                        TableCarryOverExpFix.Rows(b).Item(1) = dgvCarryOver.Item(3, a).Value And _
                                        TableCarryOverExpFix.Rows(b).Item(3) = dgvCarryOver.Item(5, a).Value And _
                                        TableCarryOverExpFix.Rows(b).Item(4) = dgvCarryOver.Item(6, a).Value Then
                                        TableCarryOverExpFix.Rows.RemoveAt(b)
                                        Exit For
                                    End If
                                Next
                            End If
                        End If
                    End If
                End If
            Next
        End If

        ' Unticking the check box switches off income and fixed-expense carry-over together; when
        ' it stays ticked, both options are left as they were.
        If chkIncExpFix.Checked = False Then
            MainOptions.CarryOverInc = False
            MainOptions.CarryOverExpFix = False
        End If

        ' No dialog result is set, so the caller sees the outcome only through the changed tables
        ' and options.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Sets the title, message, select button, check box and cancel texts for the chosen language,
    ''' and any unknown language falls back to German. The select button gets its de-select label
    ''' here to match the all-ticked rows built in Show_Table_CarryOverCurrent.
    ''' </summary>
    Private Sub Set_Language_frmConfirmCarryOverIncExpFix()
        Select Case MainOptions.Language
            Case "Deutsch"
                Me.Text = "Automatische Übernahme..."
                lblMsgText.Text = "Sie haben die Option gewӓhlt Einnahmen und/oder fixe Ausgaben automatisch in definierten Zeitabstӓnden zu übernehmen." & ControlChars.Lf & "Folgende Eintrӓge werden übernommen..."
                btnSelect.Text = "Alles abwӓhlen"
                chkIncExpFix.Text = "Einnahmen und/oder fixe Ausgaben auch weiterhin automatisch übernehmen..."
                btnCancel.Text = "Abbrechen"
            Case "English"
                Me.Text = "Automatic carry over..."
                lblMsgText.Text = "You have chosen the option to carry over income and fix expenses automatically in fix time spans." & ControlChars.Lf & "The following items will be carried over..."
                btnSelect.Text = "De-select all"
                chkIncExpFix.Text = "Keep on carrying over income and/or fix expenses in the future..."
                btnCancel.Text = "Cancel"
            Case "Espanol"
                Me.Text = "Arrastre automático..."
                lblMsgText.Text = "Ha elegido la opción de arrastrar ingresos y gastos fijos automaticamente en lapsos de tiempo fijos." & ControlChars.Lf & "Los siguientes elementos serán arrastrados..."
                btnSelect.Text = "Deseleccionar todo"
                chkIncExpFix.Text = "Mantener el arrastre de ingresos y/o gastos fijos en el futuro..."
                btnCancel.Text = "Cancelar"
            Case Else
                Me.Text = "Automatische Übernahme..."
                lblMsgText.Text = "Sie haben die Option gewӓhlt Einnahmen und/oder fixe Ausgaben automatisch in definierten Zeitabstӓnden zu übernehmen." & ControlChars.Lf & "Folgende Eintrӓge werden übernommen..."
                btnSelect.Text = "Alles abwӓhlen"
                chkIncExpFix.Text = "Einnahmen und/oder fixe Ausgaben auch weiterhin automatisch übernehmen..."
                btnCancel.Text = "Abbrechen"
        End Select
    End Sub

#End Region

#Region "'Prepare table for input and set table characteristics..."

    ''' <summary>
    ''' Creates a new table on each call, so repeated calls do not add rows twice. Column headers
    ''' and type tags are localized, but column positions stay fixed in every language.
    ''' </summary>
    Private Sub Show_Table_CarryOverCurrent()
        Dim a As Integer = 0
        Dim NewRow As DataRow = Nothing
        Dim IncSign, ExpSign As String

        TempTableCarryOverIncExpFixCurr = New DataTable
        Select Case MainOptions.Language
            Case "Deutsch"
                TempTableCarryOverIncExpFixCurr.Columns.Add("Typ")
                TempTableCarryOverIncExpFixCurr.Columns.Add("Übernehmen")
                TempTableCarryOverIncExpFixCurr.Columns.Add("Kategorie")
                TempTableCarryOverIncExpFixCurr.Columns.Add("Unterkategorie")
                TempTableCarryOverIncExpFixCurr.Columns.Add("Datum")
                TempTableCarryOverIncExpFixCurr.Columns.Add("Betrag")
                TempTableCarryOverIncExpFixCurr.Columns.Add("Wӓhrung")
                ' IncSign and ExpSign become column 0 of each row. btnOK_Click recognises the
                ' income tags of all three languages, so a table built in any language is sorted
                ' correctly.
                IncSign = "Ein"
                ExpSign = "Ausg"
            Case "English"
                TempTableCarryOverIncExpFixCurr.Columns.Add("Type")
                TempTableCarryOverIncExpFixCurr.Columns.Add("Carry-over")
                TempTableCarryOverIncExpFixCurr.Columns.Add("Category")
                TempTableCarryOverIncExpFixCurr.Columns.Add("Sub category")
                TempTableCarryOverIncExpFixCurr.Columns.Add("Date")
                TempTableCarryOverIncExpFixCurr.Columns.Add("Amount")
                TempTableCarryOverIncExpFixCurr.Columns.Add("Currency")
                IncSign = "Inc"
                ExpSign = "Exp"
            Case "Espanol"
                TempTableCarryOverIncExpFixCurr.Columns.Add("Tipo")
                TempTableCarryOverIncExpFixCurr.Columns.Add("Arrastrar")
                TempTableCarryOverIncExpFixCurr.Columns.Add("Categoría")
                TempTableCarryOverIncExpFixCurr.Columns.Add("Sub categoría")
                TempTableCarryOverIncExpFixCurr.Columns.Add("Fecha")
                TempTableCarryOverIncExpFixCurr.Columns.Add("Cantidad")
                TempTableCarryOverIncExpFixCurr.Columns.Add("Divisa")
                IncSign = "Ingr"
                ExpSign = "Gast"
            Case Else
                TempTableCarryOverIncExpFixCurr.Columns.Add("Typ")
                TempTableCarryOverIncExpFixCurr.Columns.Add("Übernehmen")
                TempTableCarryOverIncExpFixCurr.Columns.Add("Kategorie")
                TempTableCarryOverIncExpFixCurr.Columns.Add("Unterkategorie")
                TempTableCarryOverIncExpFixCurr.Columns.Add("Datum")
                TempTableCarryOverIncExpFixCurr.Columns.Add("Betrag")
                TempTableCarryOverIncExpFixCurr.Columns.Add("Wӓhrung")
                IncSign = "Ein"
                ExpSign = "Ausg"
        End Select

        'Set date type for single columns
        TempTableCarryOverIncExpFixCurr.Columns.Item(1).DataType = GetType(Boolean)
        ' Columns are added as strings, so these type changes must come before any row is added,
        ' because a DataTable refuses a type change on a column that already holds data. The
        ' Boolean type on column 1 makes the grid show that column as check boxes.
        TempTableCarryOverIncExpFixCurr.Columns.Item(4).DataType = GetType(Date)
        TempTableCarryOverIncExpFixCurr.Columns.Item(5).DataType = GetType(Single)

        ' Income entries are added first, then fixed expenses, each ticked by default. Every cell
        ' goes through CStr, CDate or CSng, so a value that cannot be converted throws here and
        ' stops the load.
        If Not (IsNothing(TableCarryOverIncCurrent)) Then
            If TableCarryOverIncCurrent.Rows.Count > 0 Then
                For a = 0 To TableCarryOverIncCurrent.Rows.Count - 1
                    NewRow = TempTableCarryOverIncExpFixCurr.NewRow
                    NewRow.Item(0) = IncSign
                    NewRow.Item(1) = True
                    NewRow.Item(2) = CStr(TableCarryOverIncCurrent.Rows(a).Item(0))     'Kategorie
                    NewRow.Item(3) = CStr(TableCarryOverIncCurrent.Rows(a).Item(1))     'Unerkategorie
                    NewRow.Item(4) = CDate(TableCarryOverIncCurrent.Rows(a).Item(2))    'Datum
                    NewRow.Item(5) = CSng(TableCarryOverIncCurrent.Rows(a).Item(3))     'Betrag
                    NewRow.Item(6) = CStr(TableCarryOverIncCurrent.Rows(a).Item(4))     'Währung
                    TempTableCarryOverIncExpFixCurr.Rows.Add(NewRow)
                Next
            End If
        End If

        If Not (IsNothing(TableCarryOverExpFixCurrent)) Then
            If TableCarryOverExpFixCurrent.Rows.Count > 0 Then
                For a = 0 To TableCarryOverExpFixCurrent.Rows.Count - 1
                    NewRow = TempTableCarryOverIncExpFixCurr.NewRow
                    NewRow.Item(0) = ExpSign
                    NewRow.Item(1) = True
                    NewRow.Item(2) = CStr(TableCarryOverExpFixCurrent.Rows(a).Item(0))     'Kategorie
                    NewRow.Item(3) = CStr(TableCarryOverExpFixCurrent.Rows(a).Item(1))     'Unerkategorie
                    NewRow.Item(4) = CDate(TableCarryOverExpFixCurrent.Rows(a).Item(2))    'Datum
                    NewRow.Item(5) = CSng(TableCarryOverExpFixCurrent.Rows(a).Item(3))     'Betrag
                    NewRow.Item(6) = CStr(TableCarryOverExpFixCurrent.Rows(a).Item(4))     'Währung
                    TempTableCarryOverIncExpFixCurr.Rows.Add(NewRow)
                Next
            End If
        End If

        ' Binding generates the grid columns in table order, which is why the settings below can
        ' use fixed indices.
        Me.dgvCarryOver.DataSource = TempTableCarryOverIncExpFixCurr
        'Set column width...
        dgvCarryOver.Columns.Item(0).Width = 35
        dgvCarryOver.Columns.Item(1).Width = 60
        dgvCarryOver.Columns.Item(4).Width = 80
        dgvCarryOver.Columns.Item(5).Width = 60
        dgvCarryOver.Columns.Item(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        ' Shows the amount with two decimals, so 12.5 appears as 12.50.
        dgvCarryOver.Columns.Item(5).DefaultCellStyle.Format = "0.00"
        dgvCarryOver.Columns.Item(6).Width = 60
        ' Only the tick column can be edited; every other value is kept as loaded.
        dgvCarryOver.Columns.Item(0).ReadOnly = True
        dgvCarryOver.Columns.Item(1).ReadOnly = False
        dgvCarryOver.Columns.Item(2).ReadOnly = True
        dgvCarryOver.Columns.Item(3).ReadOnly = True
        dgvCarryOver.Columns.Item(4).ReadOnly = True
        dgvCarryOver.Columns.Item(5).ReadOnly = True
        dgvCarryOver.Columns.Item(6).ReadOnly = True
    End Sub

#End Region

End Class
