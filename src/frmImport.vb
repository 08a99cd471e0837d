'frmImport.vb - Code des Import Forms

Imports System.IO
Imports System.Windows.Forms

Public Class frmImport

    ''' <summary>
    ''' Balloon tooltip for the help panel; its text is set per language in Set_Language_frmImport.
    ''' </summary>
    Dim ttpInfo As New ToolTip

    ''' <summary>
    ''' The order matters: the language routine fills cmbCSV, so it must run before SelectedIndex is
    ''' set to 0, which would throw on an empty list. Checking rdbCSV fires its CheckedChanged
    ''' handler, which enables the combo box.
    ''' </summary>
    Private Sub frmImport_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Set_Language_frmImport()

        ttpInfo.IsBalloon = True

        rdbCSV.Checked = True

        cmbCSV.SelectedIndex = 0

    End Sub

    ''' <summary>
    ''' The table choice is usable only in CSV mode; in the other mode the target table comes from
    ''' each file's name.
    ''' </summary>
    Private Sub rdbCSV_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdbCSV.CheckedChanged

        cmbCSV.Enabled = rdbCSV.Checked

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        Me.Close()

    End Sub

    ''' <summary>
    ''' CSV mode asks for one file and loads it into the table chosen in cmbCSV; the other mode asks
    ''' for a folder and imports every *.hb file in it, picking the table by file name prefix. The
    ''' form closes only after a confirmed dialog, so cancelling leaves it open.
    ''' </summary>
    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click

        Dim Tmp As String = ""
        ' Importieren von CSV Dateien
        If rdbCSV.Checked = True Then
            ' Nur importieren, falls tatsächlich eine Auswahl gemacht wurde
            If cmbCSV.SelectedIndex > -1 Then
                ' If DefaultPath cannot be assigned, the dialog starts in the user's documents
                ' folder instead.
                Try
                    ofdImport.InitialDirectory = DefaultPath
                Catch ex As Exception
                    ofdImport.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
                End Try

                ' Filterung der angezeigten Dateienendungen
                ' In OFD nur CSV Dateien anzeigen
                Select Case MainOptions.Language
                    Case "Deutsch"
                        ofdImport.Filter = "CSV Dateien (*.csv)|*.csv"
                    Case "English"
                        ofdImport.Filter = "CSV Files (*.csv)|*.csv"
                    Case "Espanol"
                        ofdImport.Filter = "CSV Datos (*.csv)|*.csv"
                    ' Any language not listed gets the German filter text, which matches the
                    ' fallback in Set_Language_frmImport.
                    Case Else
                        ofdImport.Filter = "CSV Dateien (*.csv)|*.csv"
                End Select

                If ofdImport.ShowDialog() = DialogResult.OK Then

                    ' je nach Auswahl der Combobox die entsprechende Tabelle auslesen
                    If cmbCSV.SelectedIndex = 0 Then
                        ' The indices follow the order in which Set_Language_frmImport adds items:
                        ' 0 income, 1 fixed expenses, 2 variable expenses, 3 reward points. This
                        ' order is the same in every language.
                        Read_CSV_DEF(TableIncome, ofdImport.FileName)
                    ElseIf cmbCSV.SelectedIndex = 1 Then
                        Read_CSV_DEF(TableExpFix, ofdImport.FileName)
                    ElseIf cmbCSV.SelectedIndex = 2 Then
                        Read_CSV_DEF(TableExpVar, ofdImport.FileName)
                    ElseIf cmbCSV.SelectedIndex = 3 Then
                        Read_CSV_DEF(TableRewPoints, ofdImport.FileName)
                    End If

                    ' Defaultpfad setzen...
                    DefaultPath = Mid(ofdImport.FileName, 1, ofdImport.FileName.Length - GetFileNameFromPath(ofdImport.FileName).Length)

                    ' DefaultPath was just set to the file's folder by cutting the name's length
                    ' off the end. For "C:\Data\x.csv" (13 characters) and a 5-character name from
                    ' GetFileNameFromPath, Mid keeps the first 8: "C:\Data\".
                    Me.Close()
                End If
            End If
        Else
            Try
                ' If DefaultPath cannot be assigned, the folder dialog starts in the user's
                ' documents folder.
                fbdImport.SelectedPath = DefaultPath
            Catch ex As Exception
                fbdImport.SelectedPath = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
            End Try

            If fbdImport.ShowDialog = DialogResult.OK Then

                ' Dir with a pattern starts a new search and returns only the first matching file
                ' name, without its folder, or an empty string when nothing matches. Each later
                ' argument-less Dir() call returns the next match.
                Tmp = Dir(fbdImport.SelectedPath & "\*.hb")

                If Not Tmp = "" Then

                    ' Je nach Datendefinition werden die zu importierenden Daten ausgelesen
                    If Tmp.Substring(0, 1) = "E" Then
                        ' Names starting with "E" go to income, "AF" to fixed expenses and "AV" to
                        ' variable expenses. Other *.hb files are skipped, and no reward point
                        ' data is imported in this mode.
                        Import_HBDaten(TableIncome, fbdImport.SelectedPath & "\" & Tmp)
                    ElseIf Tmp.Substring(0, 2) = "AF" Then
                        Import_HBDaten(TableExpFix, fbdImport.SelectedPath & "\" & Tmp)
                    ElseIf Tmp.Substring(0, 2) = "AV" Then
                        Import_HBDaten(TableExpVar, fbdImport.SelectedPath & "\" & Tmp)
                    End If

                End If
                ' The first match was handled above; this loop fetches the remaining matches. It
                ' stops on the empty string that Dir returns after the last one.
                Do While Not Tmp = ""
                    Tmp = Dir()
                    If Tmp = "" Then
                        Exit Do
                    End If

                    If Tmp.Substring(0, 1) = "E" Then
                        Import_HBDaten(TableIncome, fbdImport.SelectedPath & "\" & Tmp)
                    ElseIf Tmp.Substring(0, 2) = "AF" Then
                        Import_HBDaten(TableExpFix, fbdImport.SelectedPath & "\" & Tmp)
                    ElseIf Tmp.Substring(0, 2) = "AV" Then
                        Import_HBDaten(TableExpVar, fbdImport.SelectedPath & "\" & Tmp)
                    End If
                Loop

                ' The form closes even when the folder held no *.hb file.
                Me.Close()
            End If

        End If

    End Sub

    ''' <summary>
    ''' Sets the captions, combo items and tooltip according to MainOptions.Language, and any
    ''' unrecognised value gets the German texts. Clearing the items first keeps repeated calls from
    ''' duplicating entries.
    ''' </summary>
    Private Sub Set_Language_frmImport()
        Select Case MainOptions.Language
            Case "Deutsch"
                btnNext.Text = "Weiter"
                btnCancel.Text = "Abbrechen"

                rdbOldRel.Text = "Daten aus ӓlteren Haushaltsbuch Versionen..."
                rdbCSV.Text = "Daten im *.CSV Format..."

                cmbCSV.Items.Clear()
                cmbCSV.Items.Add("Einnahmen")
                cmbCSV.Items.Add("Fixe Ausgaben")
                cmbCSV.Items.Add("Variable Ausgaben")
                cmbCSV.Items.Add("Punktekonten")

                ttpInfo.SetToolTip(pnlHilfe, "Importieren Sie Daten im *.CSV Format oder" & vbLf & _
                                             "Daten aus ӓlteren Versionen von Haushaltsbuch..." & vbLf & _
                                             "(Die neuen Daten werden angehӓngt. Es werden keine bestehenden Daten überschrieben)")
            Case "English"
                btnNext.Text = "Next"
                btnCancel.Text = "Cancel"

                rdbOldRel.Text = "Data from previous releases of this software..."
                rdbCSV.Text = "Data in *.CSV format..."

                cmbCSV.Items.Clear()
                cmbCSV.Items.Add("Income")
                cmbCSV.Items.Add("Fix Expenses")
                cmbCSV.Items.Add("Variable expenses")
                cmbCSV.Items.Add("Reward point accounts")

                ttpInfo.SetToolTip(pnlHilfe, "Import data in *.CSV format or data" & vbLf & _
                                             "from older releases of Household Accounting Book..." & vbLf & _
                                             "(The new data will be added. No existing data will be overwritten.)")
            Case "Espanol"
                btnNext.Text = "Siguiente"
                btnCancel.Text = "Cancelar"

                rdbOldRel.Text = "Datos de lanzamientos anteriores de éste software..."
                rdbCSV.Text = "Datos en  formato *.CVS..."

                cmbCSV.Items.Clear()
                cmbCSV.Items.Add("Ingresos")
                cmbCSV.Items.Add("Gastos fijos")
                cmbCSV.Items.Add("Gastos variables")
                cmbCSV.Items.Add("Puntos de premio")

                ttpInfo.SetToolTip(pnlHilfe, "Importar datos en formato *.CVS o datos" & vbLf & _
                                             "de lanzamientos más antiguos de Household Accounting Book..." & vbLf & _
                                             "(los datos nuevos serán agregados. Si no hay datos, serán sobreescritos)")
            Case Else
                btnNext.Text = "Weiter"
                btnCancel.Text = "Abbrechen"

                rdbOldRel.Text = "Daten aus ӓlteren Haushaltsbuch Versionen..."
                rdbCSV.Text = "Daten im *.CSV Format..."

                cmbCSV.Items.Clear()
                cmbCSV.Items.Add("Einnahmen")
                cmbCSV.Items.Add("Fixe Ausgaben")
                cmbCSV.Items.Add("Variable Ausgaben")
                cmbCSV.Items.Add("Punktekonten")

                ttpInfo.SetToolTip(pnlHilfe, "Importieren Sie Daten im *.CSV Format oder" & vbLf & _
                                             "Daten aus ӓlteren Versionen von Haushaltsbuch..." & vbLf & _
                                             "(Die neuen Daten werden angehӓngt. Es werden keine bestehenden Daten überschrieben)")
        End Select
    End Sub

    ''' <summary>
    ''' Reads five length-prefixed strings per record until the stream ends and appends them as a
    ''' row in columns 0 to 4. Column 2 is converted with CDate. Column 3 is parsed as Single and
    ''' stored as text with two decimals, so 12.5 becomes "12.50" in the current culture's format.
    ''' </summary>
    Private Sub Import_HBDaten(ByVal ImportTable As DataTable, ByRef Path As String)
        Dim NewRow As DataRow = Nothing

        ' With OpenOrCreate, a missing path creates an empty file and yields zero rows rather than
        ' an error.
        Dim fsO As New FileStream(Path, FileMode.OpenOrCreate, FileAccess.Read)
        Dim brO As New BinaryReader(fsO)

        Try
            ' PeekChar returns -1 at the end of the stream, which ends the loop.
            Do Until brO.PeekChar() = -1
                NewRow = ImportTable.NewRow

                NewRow(0) = brO.ReadString()

                NewRow(1) = brO.ReadString()

                NewRow(2) = CDate(brO.ReadString())

                NewRow(3) = Format(CSng(brO.ReadString()), "0.00")

                NewRow(4) = brO.ReadString()

                ' Rows added before a failure stay in the table. An error only shows its message
                ' and stops reading this file.
                ImportTable.Rows.Add(NewRow)
            Loop
        Catch ex As Exception
            MsgBox(ex.Message, , MsgTitle)
        Finally
            ' Closing the reader also closes the underlying FileStream, whether the read succeeded
            ' or failed.
            brO.Close()
        End Try
    End Sub

End Class
