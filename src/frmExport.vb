' Lets the user export one of four data sets (income, fixed expenses, variable expenses or reward
' point accounts) to a CSV file for a chosen period. On load, and whenever the period changes,
' Determine_StartEndDates is handed the ExpStartDate and ExpEndDate fields, which btnNext_Click
' and Transfer_IncExpTable later read as inclusive date bounds. btnNext_Click builds an empty
' DataTable laid out for the chosen data set, copies the rows whose date falls in the range, and
' derives a default file name from language, data set and period. It then shows the save dialog
' and passes the table to Write_CSV. The combo box indexes tested in btnNext_Click depend on the
' item order that Set_Language_frmExport adds.
Imports System.IO

Public Class frmExport

    ''' <summary>
    ''' Balloon tooltip for the help panel; its text is set per language in Set_Language_frmExport.
    ''' </summary>
    Private ttpInfo As New ToolTip
    ''' <summary>
    ''' Inclusive lower bound of the export range, shared by the row filtering in btnNext_Click and
    ''' Transfer_IncExpTable and used in the default file name.
    ''' </summary>
    Private ExpStartDate As Date
    ''' <summary>
    ''' Inclusive upper bound of the export range; only the custom period (cmbPeriod index 3) puts
    ''' it into the file name.
    ''' </summary>
    Private ExpEndDate As Date

    ''' <summary>
    ''' The combo boxes are filled first because selecting index 0 in an empty combo box would
    ''' throw. The date bounds must be set before the user can press Next.
    ''' </summary>
    Private Sub frmExport_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'set language text for form
        Set_Language_frmExport()

        'set tooltips for form
        ttpInfo.IsBalloon = True

        'set Selectedindex 0
        cmbData.SelectedIndex = 0
        ' Selecting an index can already raise cmbPeriod_SelectedIndexChanged. The explicit call
        ' below makes sure the bounds are computed even if no change event fires.
        cmbPeriod.SelectedIndex = 0

        'determine export start and end date
        Determine_StartEndDates(ExpStartDate, ExpEndDate, cmbPeriod, True)


    End Sub

    ''' <summary>
    ''' Recomputes the bounds whenever the period choice changes, keeping ExpStartDate and
    ''' ExpEndDate in step with the selection that btnNext_Click will use.
    ''' </summary>
    Private Sub cmbPeriod_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPeriod.SelectedIndexChanged

        'determine export start and end date
        Determine_StartEndDates(ExpStartDate, ExpEndDate, cmbPeriod, True)

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        ' Closes without exporting; no table has been built at this point.
        Me.Close()

    End Sub

    ''' <summary>
    ''' Runs the whole export: table layout, filtering, file name, save dialog, writing, and
    ''' remembering the folder. Nothing happens if either combo box has no selection. On OK the
    ''' folder is kept by cutting the length of the GetFileNameFromPath result off the end of the
    ''' chosen path; for example, a 10-character result on an 18-character path keeps the first 8
    ''' characters. Cancel in the dialog leaves the form open.
    ''' </summary>
    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click

        Dim DefaultExportFileName As String = ""
        ' Stays Nothing only for a data index outside 0 to 3, which the four items added in
        ' Set_Language_frmExport rule out.
        Dim ExportTable As DataTable = Nothing
        Dim i As Integer = 0
        Dim NewRow As DataRow = Nothing

        'check for selected index of comboboxes to be correct (not -1)
        If cmbData.SelectedIndex > -1 And cmbPeriod.SelectedIndex > -1 Then

            'setup ExportTable structure and get default export file name
            If cmbData.SelectedIndex = 0 Or cmbData.SelectedIndex = 1 Or cmbData.SelectedIndex = 2 Then
                ' Income and both expense sets share one layout. Columns 0 to 4 must match the
                ' source tables' positions, because Transfer_IncExpTable copies by position.
                ExportTable = New DataTable("IncExpensesExp")
                ExportTable.Columns.Add("Category")
                ExportTable.Columns.Add("Sub category")
                ExportTable.Columns.Add("Date")
                ExportTable.Columns.Add("Amount")
                ExportTable.Columns.Add("Currency")
                ' Typed columns make each assignment convert its value. A value that cannot be
                ' converted throws inside the copy loop and is reported by its Catch.
                ExportTable.Columns(2).DataType = GetType(Date)
                ExportTable.Columns(3).DataType = GetType(Single)
            ElseIf cmbData.SelectedIndex = 3 Then
                ' Reward layout; it is filled by position from TableRewPoints columns 0 to 4 in
                ' the branch further down.
                ExportTable = New DataTable("RewardExport")
                ExportTable.Columns.Add("Name")
                ExportTable.Columns.Add("Date")
                ExportTable.Columns.Add("Balance")
                ExportTable.Columns.Add("Link")
                ExportTable.Columns.Add("Notes")
                ' The Date and Single types here mean reward date and balance values are converted
                ' when assigned, just as for the other data sets.
                ExportTable.Columns(1).DataType = GetType(Date)
                ExportTable.Columns(2).DataType = GetType(Single)
            End If


            'case income selected
            If cmbData.SelectedIndex = 0 Then

                'set Default export file name
                Select Case MainOptions.Language

                    ' Language names must match MainOptions.Language exactly. Any other value
                    ' falls back to the German name, as in every language Select Case in this
                    ' form.
                    Case "Deutsch"
                        DefaultExportFileName = "Einnahmen"

                    Case "English"
                        DefaultExportFileName = "Income"

                    Case "Espanol"
                        DefaultExportFileName = "Ingresos"

                    Case Else
                        DefaultExportFileName = "Einnahmen"

                End Select

                'transfer from IncomeTable to ExportTable
                Transfer_IncExpTable(ExportTable, TableIncome)

                'case fix expense selected
            ElseIf cmbData.SelectedIndex = 1 Then

                'set Default export file name
                Select Case MainOptions.Language

                    Case "Deutsch"
                        DefaultExportFileName = "Fixe_Ausgaben"

                    Case "English"
                        DefaultExportFileName = "Fix_expenses"

                    Case "Espanol"
                        DefaultExportFileName = "Gastos_fijos"

                    Case Else
                        DefaultExportFileName = "Fixe_Ausgaben"

                End Select

                'transfer from ExpenseFixTable to ExportTable
                Transfer_IncExpTable(ExportTable, TableExpFix)

                'case variable expense selected
            ElseIf cmbData.SelectedIndex = 2 Then

                'set Default export file name
                Select Case MainOptions.Language

                    Case "Deutsch"
                        DefaultExportFileName = "Variable_Ausgaben"

                    Case "English"
                        DefaultExportFileName = "Variable_expenses"

                    Case "Espanol"
                        DefaultExportFileName = "Gastos_variables"

                    Case Else
                        DefaultExportFileName = "Variable_Ausgaben"
                End Select

                'transfer from ExpenseVarTable to ExportTable
                Transfer_IncExpTable(ExportTable, TableExpVar)

                'case reward point accounts selected
            ElseIf cmbData.SelectedIndex = 3 Then

                'set Default export file name
                Select Case MainOptions.Language

                    Case "Deutsch"
                        DefaultExportFileName = "Punktekonten"

                    Case "English"
                        DefaultExportFileName = "Reward_point_accounts"

                    Case "Espanol"
                        DefaultExportFileName = "Puntos_de_premio"

                    Case Else
                        DefaultExportFileName = "Punktekonten"

                End Select

                'transfer from RewardPointTable to ExportTable
                If Not IsNothing(TableRewPoints) Then
                    ' With no reward table or no rows, ExportTable stays empty but is still
                    ' offered for saving.
                    If TableRewPoints.Rows.Count > 0 Then
                        ' An exception stops the loop and shows a message, but the rows added so
                        ' far stay in ExportTable and the export continues with them.
                        Try
                            For i = 0 To TableRewPoints.Rows.Count - 1
                                ' Reward rows are filtered on column 1, with both bounds
                                ' inclusive. The comparison works on Object cells through late
                                ' binding.
                                If TableRewPoints.Rows(i)(1) >= ExpStartDate And TableRewPoints.Rows(i)(1) <= ExpEndDate Then
                                    NewRow = ExportTable.NewRow
                                    NewRow(0) = TableRewPoints.Rows(i)(0)
                                    NewRow(1) = TableRewPoints.Rows(i)(1)
                                    NewRow(2) = TableRewPoints.Rows(i)(2)
                                    NewRow(3) = TableRewPoints.Rows(i)(3)
                                    NewRow(4) = TableRewPoints.Rows(i)(4)
                                    ExportTable.Rows.Add(NewRow)
                                End If
                            Next
                        Catch ex As Exception
                            MsgBox(ex.Message, , MsgTitle)
                        End Try
                    End If
                End If
            End If

            'set DefaultExportFileName
            If cmbPeriod.SelectedIndex = 0 Then
                ' Month period. For example, English income with start month 3 gives
                ' Income_<year>_03.csv; Format pads single-digit months to two digits.
                DefaultExportFileName = DefaultExportFileName & "_" & ExpStartDate.Year & "_" & Format(ExpStartDate.Month, "00") & ".csv"
            ElseIf cmbPeriod.SelectedIndex = 1 Then
                ' Year period: only the start year is appended, e.g. Income_<year>.csv.
                DefaultExportFileName = DefaultExportFileName & "_" & ExpStartDate.Year & ".csv"
            ElseIf cmbPeriod.SelectedIndex = 2 Then
                ' All data: no date part, e.g. Income.csv.
                DefaultExportFileName = DefaultExportFileName & ".csv"
            Else
                ' Custom period, and any other index: both bounds appear as year_month_day joined
                ' by a hyphen. For example, start day 5 of month 3 gives ..._03_05-... before the
                ' end date.
                DefaultExportFileName = DefaultExportFileName & "_" & ExpStartDate.Year & "_" & Format(ExpStartDate.Month, "00") & "_" & Format(ExpStartDate.Day, "00") & "-" & ExpEndDate.Year & "_" & Format(ExpEndDate.Month, "00") & "_" & Format(ExpEndDate.Day, "00") + ".csv"
            End If

            'set ExportFile initial path
            Try
                ' DefaultPath holds the folder remembered from the previous export. If assigning
                ' it throws, the dialog starts in the user's documents folder instead.
                sfdExport.InitialDirectory = DefaultPath
            Catch ex As Exception
                sfdExport.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
            End Try

            'Set language text for SaveFileDialog sfdExport
            Select Case MainOptions.Language

                ' Only the description text of the filter is translated; the *.csv pattern is the
                ' same in every language.
                Case "Deutsch"
                    sfdExport.Filter = "CSV Dateien (*.csv)|*.csv"

                Case "English"
                    sfdExport.Filter = "CSV Files (*.csv)|*.csv"

                Case "Espanol"
                    sfdExport.Filter = "CSV Datos (*.csv)|*.csv"

                Case Else
                    sfdExport.Filter = "CSV Dateien (*.csv)|*.csv"

            End Select


            'set default export file name
            sfdExport.FileName = DefaultExportFileName

            'open sfdExport to determine export file and path
            If sfdExport.ShowDialog = Windows.Forms.DialogResult.OK Then

                'Export file from sfdExport.File
                Write_CSV(ExportTable, sfdExport.FileName)

                'remember current path for use with next operation
                DefaultPath = Mid(sfdExport.FileName, 1, sfdExport.FileName.Length - GetFileNameFromPath(sfdExport.FileName).Length)

                'close form frmExport
                Me.Close()

            End If

        End If

    End Sub


    '_________________________________________________________Own Functions_____________________________________________________________
    Private Sub Set_Language_frmExport()

        ' Every branch rebuilds both item lists in the same order, so the indexes checked in
        ' btnNext_Click mean the same data set and period in each language. Clearing first keeps a
        ' repeated call from doubling the items.
        Select Case MainOptions.Language

            ' German texts, also used by the Case Else fallback.
            Case "Deutsch"
                'controls
                lblData.Text = "Daten:"
                lblPeriod.Text = "Zeitraum:"
                btnNext.Text = "Weiter"
                btnCancel.Text = "Abbrechen"

                cmbData.Items.Clear()
                cmbData.Items.Add("Einnahmen")
                cmbData.Items.Add("Fixe Ausgaben")
                cmbData.Items.Add("Variable Ausgaben")
                cmbData.Items.Add("Punktekonten")

                cmbPeriod.Items.Clear()
                ' Period order: 0 selected month, 1 selected year, 2 all data, 3 user defined.
                ' These match the file name branches in btnNext_Click.
                cmbPeriod.Items.Add("gewӓhlter Monat")
                cmbPeriod.Items.Add("gewӓhltes Jahr")
                cmbPeriod.Items.Add("alle Daten")
                cmbPeriod.Items.Add("benutzerdefiniert")

                'Tooltips
                ttpInfo.SetToolTip(pnlHilfe, "Exportieren Sie Ihre Daten im *." + "CSV Format (durch Semikolon getrennte Datensӓtze)" + vbLf + _
                               "um sie mit anderen Programmen (z.B. MS Excel) zu verwalten...")

            ' Same item order as the German branch; only the texts differ.
            Case "English"
                'controls
                lblData.Text = "Data:"
                lblPeriod.Text = "Period:"
                btnNext.Text = "Next"
                btnCancel.Text = "Cancel"

                cmbData.Items.Clear()
                cmbData.Items.Add("Income")
                cmbData.Items.Add("Fix expenses")
                cmbData.Items.Add("Variable expenses")
                cmbData.Items.Add("Reward point accounts")

                cmbPeriod.Items.Clear()
                cmbPeriod.Items.Add("selected month")
                cmbPeriod.Items.Add("selected year")
                cmbPeriod.Items.Add("all data")
                cmbPeriod.Items.Add("user defined")

                'Tooltips
                ttpInfo.SetToolTip(pnlHilfe, "Export your data in *." + "CSV format (items separated by semicolon)" + vbLf + _
                               "in order to edit them in other applications, e.g. MS Excel...")

            ' Same item order as the other branches, so index 3 is again the reward accounts and
            ' the user-defined period.
            Case "Espanol"
                'controls
                lblData.Text = "Datos:"
                lblPeriod.Text = "Período:"
                btnNext.Text = "Siguiente"
                btnCancel.Text = "Cancelar"

                cmbData.Items.Clear()
                cmbData.Items.Add("Ingresos")
                cmbData.Items.Add("Gastos fijos")
                cmbData.Items.Add("Gastos variables")
                cmbData.Items.Add("Puntos de premio")

                cmbPeriod.Items.Clear()
                cmbPeriod.Items.Add("Mes seleccionado")
                cmbPeriod.Items.Add("Año seleccionado")
                cmbPeriod.Items.Add("Todos los datos")
                cmbPeriod.Items.Add("Definido por el usuario")

                'Tooltips
                ttpInfo.SetToolTip(pnlHilfe, "Exporte sus datos en formato *." + "CVS( elementos separados por punto y coma)" + vbLf + _
                               "para editarlos en otras aplicaciones, ej. MS Excel...")
            ' An unrecognised language gets the German texts, matching the fallback used for the
            ' file name and the dialog filter.
            Case Else
                'controls
                lblData.Text = "Daten:"
                lblPeriod.Text = "Zeitraum:"
                btnNext.Text = "Weiter"
                btnCancel.Text = "Abbrechen"

                cmbData.Items.Clear()
                cmbData.Items.Add("Einnahmen")
                cmbData.Items.Add("Fixe Ausgaben")
                cmbData.Items.Add("Variable Ausgaben")
                cmbData.Items.Add("Punktekonten")

                cmbPeriod.Items.Clear()
                cmbPeriod.Items.Add("gewӓhlter Monat")
                cmbPeriod.Items.Add("gewӓhltes Jahr")
                cmbPeriod.Items.Add("alle Daten")
                cmbPeriod.Items.Add("benutzerdefiniert")

                'Tooltips
                ttpInfo.SetToolTip(pnlHilfe, "Exportieren Sie Ihre Daten im *." + "CSV Format (durch Semikolon getrennte Datensӓtze)" + vbLf + _
                               "um sie mit anderen Programmen (z.B. MS Excel) zu verwalten...")
        End Select

    End Sub

    ''' <summary>
    ''' Copies into TargetTable, by column position 0 to 4, the income or expense rows whose column
    ''' 2 date lies between ExpStartDate and ExpEndDate inclusive. It reads the form fields, so the
    ''' bounds must already be set. A Nothing or empty source adds no rows.
    ''' </summary>
    Private Sub Transfer_IncExpTable(ByRef TargetTable As DataTable, ByVal SourceTable As DataTable)

        Dim i As Integer = 0
        Dim NewRow As DataRow = Nothing

        If Not IsNothing(SourceTable) Then
            If SourceTable.Rows.Count > 0 Then
                Try
                    For i = 0 To SourceTable.Rows.Count - 1
                        ' Both bounds are inclusive. The Object cells are compared through late
                        ' binding, so a cell that cannot be compared with a date throws and ends
                        ' the loop in the Catch, leaving the earlier rows copied.
                        If SourceTable.Rows(i)(2) >= ExpStartDate And SourceTable.Rows(i)(2) <= ExpEndDate Then
                            NewRow = TargetTable.NewRow
                            NewRow(0) = SourceTable.Rows(i)(0)
                            NewRow(1) = SourceTable.Rows(i)(1)
                            NewRow(2) = SourceTable.Rows(i)(2)
                            NewRow(3) = SourceTable.Rows(i)(3)
                            NewRow(4) = SourceTable.Rows(i)(4)
                            ' Rows are added in source order; no sorting happens before export.
                            TargetTable.Rows.Add(NewRow)
                        End If
                    Next
                Catch ex As Exception
                    ' The error is only shown. btnNext_Click then goes on to offer the partly
                    ' filled table for saving.
                    MsgBox(ex.Message, , MsgTitle)
                End Try
            End If
        End If

    End Sub

End Class
