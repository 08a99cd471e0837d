' Shows a print dialog where the user picks an evaluation period and the report sections to print,
' then prints an income and expense report page by page through a PrintDocument. Changing the
' period recomputes three parallel data sets (income, fixed expenses, variable expenses) into form
' fields, and every print routine reads only those fields. For each sheet, prdMainPrint_PrintPage
' derives the frames from the page settings and draws the header. On the first sheet it also draws
' the money overview. It then passes the sheet to the enabled sections in a fixed order: category
' summary, full listing, overview columns, distribution pie or columns, and development curves.
' The sections share a running vertical position and resume counters, and each reports through a
' ByRef Boolean whether it finished, so an unfinished section makes PrintPage ask for another
' sheet. The chosen options are loaded from MainOptions.PrintOptions when the form opens and
' written back when it closes.
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Drawing.Printing
Imports System.Data
Imports Microsoft.VisualBasic

''' <summary>
''' Layout values and progress counters are class fields rather than locals because PrintPage runs
''' once per sheet and a section interrupted on one sheet must continue on the next. Y_Start and
''' X_Start are handed from section to section, so the position where one section stops is where the
''' next one starts. The Sum_Name*, Sum_Amount* and Sum_Show* arrays are parallel per category, and
''' the print routines index names and amounts with the same counter.
''' </summary>
Public Class frmMainPrint

#Region "Variable Definitions"

    'Public Property StartDate: Steuert Start-Datum des Druckes
    'Public Property EndDate: Steuert End-Datum des Druckes
    Public Property StartDate As Date
    ''' <summary>
    ''' StartDate and EndDate bound the evaluated period. The period handler passes both to
    ''' Determine_StartEndDates and then hands the resulting values to the evaluation, the
    ''' development updates and the page title. The printed heading therefore always shows the same
    ''' range the data was computed for.
    ''' </summary>
    Public Property EndDate As Date
    ''' <summary>
    ''' One-shot flag read by cmbPeriod_SelectedIndexChanged. While it is True, the next selection
    ''' change calls Determine_StartEndDates with False as its last argument and then clears the
    ''' flag. Every later change passes True. Nothing in this form sets the flag to True; only code
    ''' outside it can, through the public property.
    ''' </summary>
    Public Property NewStart As Boolean

    'Auswertungsdaten: Einnahmen
    Private TableViewEvalInc As DataTable

    'Auswertungsdaten: fixe Ausgaben
    Private TableViewEvalExpFix As DataTable

    'Auswertungsdaten: variable Ausgaben
    Private TableViewEvalExpVar As DataTable

    'monatliche Verteilung: Einnahmen
    Private TableMonthlyDistrInc As DataTable

    'monatliche Verteilung: fixe Ausgaben
    Private TableMonthlyDistrExpFix As DataTable

    'monatliche Verteilung: variable Ausgaben
    Private TableMonthlyDistrExpVar As DataTable

    'Entwicklungsdaten: Einnahmen
    Private TableDevelopmentInc() As DataTable
    'Entwicklungsdaten: fixe Ausgaben
    Private TableDevelopmentExpFix() As DataTable
    'Entwicklungsdaten: variable Ausgaben
    Private TableDevelopmentExpVar() As DataTable

    'Summen-Namen: Einnahmen
    Private Sum_NameInc() As String
    'Summen-Namen: fixe Ausgaben
    Private Sum_NameExpFix() As String
    'Summen-Namen: variable Ausgaben
    Private Sum_NameExpVar() As String
    'Summen-Betrag: Einnahmen
    Private Sum_AmountInc() As Single
    'Summen-Betrag: fixe Ausgaben
    Private Sum_AmountExpFix() As Single
    'Summen-Betrag: variable Ausgaben
    Private Sum_AmountExpVar() As Single
    'Summen-Kennzeichner: Einnahmen
    'Kennzeichnet ob die Summe im Diagramm ausgewiesen werden soll
    Private Sum_ShowInc() As Boolean
    'Summen-Kennzeichner: fixe Ausgaben
    'Kennzeichnet ob die Summe im Diagramm ausgewiesen werden soll
    Private Sum_ShowExpFix() As Boolean
    'Summen-Kennzeichner: variable Ausgaben
    'Kennzeichnet ob die Summe im Diagramm ausgewiesen werden soll
    Private Sum_ShowExpVar() As Boolean

    'Summen für das Überblickszenario: Einnahmen
    Private EvalSumInc As Single
    'Summen für das Überblickszenario: fixe Ausgaben
    Private EvalSumExpFix As Single
    'Summen für das Überblickszenario: variable Ausgaben
    Private EvalSumExpVar As Single

    'Ausdruck: Breite des Druckes
    Private PrintWidth As Single
    'Ausdruck: Höhe des Druckes
    Private PrintHeight As Single
    'Ausdruck: linker Druckrand
    Private PrintBorderLeft As Single
    'Ausdruck: rechter Druckrand
    Private PrintBorderRight As Single

    'Ausdruck: oberer Druckrand
    Private PrintBorderTop As Single
    'Ausdruck: unterer Druckrand
    Private PrintBorderBottom As Single

    'Ausdruck: Zeilenabstand (z.B. für einfache Textzeilen)
    Private PrintLineSpacingNormal As Single
    'Ausdruck: Zeilenabstand (z.B. für fette Textzeilen - Überschriften)
    Private PrintLineSpacingNormal_Bold As Single

    'Zähler: Zeile
    Private Index_Zeile As Integer
    'Zähler: Tabelle
    Private Index_Tab As Integer

    'relatives Maß der Kopfhöhe
    Private RelKopfHoehe As Single = 1.5
    'relatives Maß des Zeilenabstands
    Private RelLineSpacing As Single = DefaultPrintLineSpacingFactor

    'Spaltenbreiten der Tabelle; PrintColumnWidth(x) = Spaltenbreite Spalte(x+1)
    'wird in "prdMainPrint_PrintPage" festgelegt, um unnötige Berechnungen in jedem
    'Schleifendurchlauf zu vermeiden...
    Private PrintColumnWidth(4) As Single

    'Zähler von Druckseiten
    Private Page As Single

    'Druck: Start-X-Koordinate
    Private X_Start As Single
    'Druck: Start-Y-Koordinate
    Private Y_Start As Single

    'Ausdruck: Rahmen-Kopf
    Private PrintFrame_Head As Rectangle
    'Ausdruck: Rahmen-Übersicht
    Private PrintFrame_Overview As Rectangle
    'Ausdruck: Rahmen-Tabellen auf Seite 1
    Private PrintFrame_TablePage1 As Rectangle
    'Ausdruck: Rahmen-Tabellen für andere Seiten
    Private PrintFrame_TablePageX As Rectangle

    'Ausdruck: Teildruck 1 fertiggestellt
    Private TeilDruckFertig_TabUebers As Boolean
    'Ausdruck: Teildruck 2 fertiggestellt
    Private TeilDruckFertig_TabGesamt As Boolean
    'Ausdruck: Teildruck 3 fertiggestellt
    Private TeilDruckFertig_GraphUebers As Boolean
    'Ausdruck: Teildruck 4 fertiggestellt
    Private TeilDruckFertig_GraphVert As Boolean
    'Ausdruck: Teildruck 5 fertiggestellt
    Private TeilDruckFertig_GraphEntw As Boolean

    'Schriftarten für den Ausdruck
    'Schriftgröße 10
    Private DruckFontGross As New Font("Microsoft Sans Serif", 10)
    'Schriftgröße 10 - fett
    Private DruckFontGross_Fett As New Font("Microsoft Sans Serif", 10, FontStyle.Bold)
    'Schriftgröße 8
    Private DruckFontMittel As New Font("Microsoft Sans Serif", 8)
    'Schriftgröße 8 - fett
    Private DruckFontMittel_Fett As New Font("Microsoft Sans Serif", 8, FontStyle.Bold)
    'Schriftgröße 6
    Private DruckFontKlein As New Font("Microsoft Sans Serif", 6)

    'Tabellennamen in deutsch
    Private TabName_Deutsch(2) As String
    'Tabellennamen in english
    Private TabName_English(2) As String
    'Tabellennamen in espanol
    Private TabName_Espanol(2) As String

#End Region

#Region "Form Load"

    '***************************************************************************
    '*** 'frmMainPrint_Load' - Routine, welche bei Laden der Form 'frmMainPrint'
    '***                        aufgerufen wird
    Private Sub frmMainPrint_Load(ByVal sender As System.Object, _
                                  ByVal e As System.EventArgs) Handles MyBase.Load

        '*** Sprache einstellen
        Call Set_Language_frmMainPrint()
        ' Must run after Set_Language_frmMainPrint, which clears and refills the combo items and
        ' so resets the selection to -1. Assigning the main form's period index here changes the
        ' selection and raises cmbPeriod_SelectedIndexChanged, which sets the dates and loads all
        ' evaluation data the print routines later read. Both combos must therefore list the
        ' periods in the same order.
        Me.cmbPeriod.SelectedIndex = FormMain.cmbEvalPeriod.SelectedIndex

        ' The section checkboxes are restored from the stored print options, which the FormClosed
        ' handler writes back, so the dialog reopens with the previous choice. These two table
        ' flags have no handler of their own; they are read only by btnPrint_Click and the
        ' PrintPage routine.
        Me.chkTabOverview.Checked = MainOptions.PrintOptions.DruckTabUebers
        Me.chkTabAll.Checked = MainOptions.PrintOptions.DruckTabGesamt

        ' The overview graph flag works the same way and is read only when printing starts and on
        ' each printed sheet.
        Me.chkGraphOverview.Checked = MainOptions.PrintOptions.DruckGrafikUebers
        Me.chkGraphDistribution.Checked = MainOptions.PrintOptions.DruckGrafikVerteilung
        ' Called directly because CheckedChanged fires only when the value actually changes. If
        ' the stored flag equals the designer default, the pie and column radio buttons would
        ' otherwise keep an enabled state that does not match the checkbox.
        Call chkGraphDistribution_CheckedChanged(sender, e)

        ' The two radio buttons are set to opposite values so that exactly one reflects the stored
        ' pie-or-column choice. Only rdbGraphDistrPie is saved on close and tested by PrintPage,
        ' so the column variant is simply "pie not checked".
        Me.rdbGraphDistrPie.Checked = MainOptions.PrintOptions.DruckGrafikVertTorte
        Me.rdbGraphDistrColumn.Checked = Not MainOptions.PrintOptions.DruckGrafikVertTorte

        ' Restored last on purpose. If this turns the development box on, its CheckedChanged
        ' handler runs Update_Development_Data, which reads the TableViewEval tables, so the
        ' period selection above must already have filled them.
        Me.chkGraphDevelopment.Checked = MainOptions.PrintOptions.DruckGrafikEntwicklung

    End Sub

#End Region

#Region "Form - Closed"

    '***************************************************************************
    '*** 'frmMainPrint_FormClosed' - Routine, welche bei Schließen der Form 'frmMainPrint'
    '***                             aufgerufen wird
    Private Sub frmMainPrint_FormClosed(ByVal sender As Object, _
                                        ByVal e As System.Windows.Forms.FormClosedEventArgs) _
                                        Handles Me.FormClosed

        '*** abschließende Durchführung...

        'Bearbeitung der Druck-Optionen
        '------------------------------------------------------------------------------

        'Tabelle: Übersicht
        MainOptions.PrintOptions.DruckTabUebers = Me.chkTabOverview.Checked

        'Tabelle: Gesamtauflistung
        MainOptions.PrintOptions.DruckTabGesamt = Me.chkTabAll.Checked

        'Grafik: Übersicht
        MainOptions.PrintOptions.DruckGrafikUebers = Me.chkGraphOverview.Checked

        'Grafik: Verteilung
        MainOptions.PrintOptions.DruckGrafikVerteilung = Me.chkGraphDistribution.Checked

        'Grafik: Verteilung - aktuell eingeschaltete Grafik-Option
        MainOptions.PrintOptions.DruckGrafikVertTorte = Me.rdbGraphDistrPie.Checked

        'Grafik: Entwicklung
        MainOptions.PrintOptions.DruckGrafikEntwicklung = Me.chkGraphDevelopment.Checked

    End Sub

#End Region

#Region "Menu 'Options'"

    '***************************************************************************
    '*** 'chkGraphDistribution_CheckedChanged' - Routine, welche bei Änderung
    '***                                         der Variable zur Ausgabe des
    '***                                         Verteilungsdiagramms aufgerufen wird
    Private Sub chkGraphDistribution_CheckedChanged(ByVal sender As System.Object, _
                                                    ByVal e As System.EventArgs) _
                                                    Handles chkGraphDistribution.CheckedChanged

        '*** Wenn kein Verteilungsdiagramm ausgegeben wird, so kön-
        '*** nen die Torte-/Säulen-Option nicht gewählt werden
        Me.rdbGraphDistrColumn.Enabled = Me.chkGraphDistribution.Checked
        ' Only the enabled state follows the checkbox. The pie radio's Checked value is kept and
        ' still saved on close while both radios are disabled.
        Me.rdbGraphDistrPie.Enabled = Me.chkGraphDistribution.Checked

    End Sub

    '***************************************************************************
    '*** 'cmbPeriod_SelectedIndexChanged' - Routine, welche bei Änderung
    '***                                      des Auswertungs-Zeitraumes aufgerufen wird
    Private Sub cmbPeriod_SelectedIndexChanged(ByVal sender As System.Object, _
                                               ByVal e As System.EventArgs) _
                                               Handles cmbPeriod.SelectedIndexChanged

        'Hilfs-Label für die Auswertungs-Routine
        Dim tmpLabel As New Label

        '*** Start- und End-Datum festlegen
        '------------------------------------------------------------------------------
        If Me.NewStart = True Then
            ' First period evaluation after NewStart was set. The dates are determined with False
            ' as the last argument, and the combo itself is passed along with the two date
            ' properties.
            Call Determine_StartEndDates(Me.StartDate, Me.EndDate, Me.cmbPeriod, False)
            ' Clearing the flag here makes the False variant happen once. Every later change,
            ' including those the user makes in this dialog, takes the True call below.
            Me.NewStart = False
        Else
            ' Subsequent changes of the period selection end up here.
            Call Determine_StartEndDates(Me.StartDate, Me.EndDate, Me.cmbPeriod, True)
        End If
        '------------------------------------------------------------------------------

        '*** Anzeigedaten für Auswertung aktualisieren (alle drei Haupt-Tabellen)
        '------------------------------------------------------------------------------
        'Einnahmen
        Call Update_Evaluation_Data(TableIncome, _
                                    Me.TableViewEvalInc, _
                                    Me.TableMonthlyDistrInc, _
                                    Me.TableDevelopmentInc, _
                                    Me.EvalSumInc, _
                                    tmpLabel, _
                                    Me.Sum_NameInc, _
                                    Me.Sum_AmountInc, _
                                    Me.Sum_ShowInc, _
                                    Me.StartDate, _
                                    Me.EndDate)

        'fixe Ausgaben
        Call Update_Evaluation_Data(TableExpFix, _
                                    Me.TableViewEvalExpFix, _
                                    Me.TableMonthlyDistrExpFix, _
                                    Me.TableDevelopmentExpFix, _
                                    Me.EvalSumExpFix, _
                                    tmpLabel, _
                                    Me.Sum_NameExpFix, _
                                    Me.Sum_AmountExpFix, _
                                    Me.Sum_ShowExpFix, _
                                    Me.StartDate, _
                                    Me.EndDate)

        'variable Ausgaben
        Call Update_Evaluation_Data(TableExpVar, _
                                    Me.TableViewEvalExpVar, _
                                    Me.TableMonthlyDistrExpVar, _
                                    Me.TableDevelopmentExpVar, _
                                    Me.EvalSumExpVar, _
                                    tmpLabel, _
                                    Me.Sum_NameExpVar, _
                                    Me.Sum_AmountExpVar, _
                                    Me.Sum_ShowExpVar, _
                                    Me.StartDate, _
                                    Me.EndDate)
        '------------------------------------------------------------------------------

        '*** Wenn das Ausgabe-Diagramm 'Entwicklung' aktiviert ist, so müssen
        '*** auch die Entwicklungsdaten aktualisiert werden!
        If Me.chkGraphDevelopment.Checked = True Then

            'update development data of graphic...
            '------------------------------------------------------------------------------
            Cursor = Cursors.WaitCursor
            ' Rebuilds the development tables from the TableViewEval tables just refreshed above
            ' and from the category names. It must follow the three Update_Evaluation_Data calls,
            ' or the chart would use the previous period. While the box is unchecked this is
            ' skipped, and chkGraphDevelopment_CheckedChanged catches up when the box is ticked
            ' later.
            Call Update_Development_Data(TableViewEvalInc, Me.TableDevelopmentInc, _
                                         Me.Sum_NameInc, Me.StartDate, Me.EndDate)
            ' Fixed expenses use the same call pattern with their own evaluation table,
            ' development array and names.
            Call Update_Development_Data(TableViewEvalExpFix, Me.TableDevelopmentExpFix, _
                                         Me.Sum_NameExpFix, Me.StartDate, Me.EndDate)
            ' Variable expenses come last; all three calls share the same StartDate and EndDate.
            Call Update_Development_Data(TableViewEvalExpVar, Me.TableDevelopmentExpVar, _
                                         Me.Sum_NameExpVar, Me.StartDate, Me.EndDate)
            ' The default cursor returns only after all three development updates have run.
            Cursor = Cursors.Default
            '------------------------------------------------------------------------------

        End If

    End Sub

    '***************************************************************************
    '*** 'chkGraphDevelopment_CheckedChanged' - Routine, welche bei Änderung
    '***                                         der Variable zur Ausgabe des
    '***                                         Entwicklungsdiagramms aufgerufen wird
    Private Sub chkGraphDevelopment_CheckedChanged(ByVal sender As System.Object, _
                                                   ByVal e As System.EventArgs) _
                                                   Handles chkGraphDevelopment.CheckedChanged

        '*** Wenn die Optionsbox zur Ausgabe des Entwicklungs-
        '*** diagramms angeklickt wird..
        If Me.chkGraphDevelopment.Checked = True Then

            'update development data of graphic...
            '------------------------------------------------------------------------------
            Cursor = Cursors.WaitCursor
            ' Ticking the box builds the development data for the current StartDate and EndDate
            ' from the evaluation tables last loaded by the period handler. Unticking it leaves
            ' the existing development tables unchanged; PrintPage simply skips the section.
            Call Update_Development_Data(TableViewEvalInc, Me.TableDevelopmentInc, _
                                         Me.Sum_NameInc, Me.StartDate, Me.EndDate)
            ' Same update for the fixed-expense development series.
            Call Update_Development_Data(TableViewEvalExpFix, Me.TableDevelopmentExpFix, _
                                         Me.Sum_NameExpFix, Me.StartDate, Me.EndDate)
            ' Same update for the variable-expense development series.
            Call Update_Development_Data(TableViewEvalExpVar, Me.TableDevelopmentExpVar, _
                                         Me.Sum_NameExpVar, Me.StartDate, Me.EndDate)
            ' The cursor returns to normal once the three development arrays are rebuilt.
            Cursor = Cursors.Default
            '------------------------------------------------------------------------------

        End If

    End Sub

#End Region

#Region "Form 'frmMain' - Buttons zum Bedienen der Funktionen"

    '***************************************************************************
    '*** 'btnCancel_Click' - Routine, welche beim Klicken der Schaltfläche 'Abbrechen'
    '***                      aufgerufen wird
    Private Sub btnCancel_Click(ByVal sender As System.Object, _
                                ByVal e As System.EventArgs) Handles btnCancel.Click

        '*********************************************************************
        '*** Dialog-Fenster wieder schliessen - (auf Wunsch des Bedieners)
        Me.Close()

    End Sub

    '***************************************************************************
    '*** 'btnPrint_Click' - Routine, welche beim Klicken der Schaltfläche 'Drucken'
    '***                     aufgerufen wird
    Private Sub btnPrint_Click(ByVal sender As System.Object, _
                               ByVal e As System.EventArgs) Handles btnPrint.Click

        'wurden Druck-Optionen aktiviert?
        If Me.chkTabOverview.Checked Or _
           Me.chkTabAll.Checked Or _
           Me.chkGraphOverview.Checked Or _
           Me.chkGraphDistribution.Checked Or _
           Me.chkGraphDevelopment.Checked Then

            'Tabelle beinhaltet Daten?
            If Me.TableViewEvalInc.Rows.Count > 0 Or _
               Me.TableViewEvalExpFix.Rows.Count > 0 Or _
               Me.TableViewEvalExpVar.Rows.Count > 0 Then

                '*** Dokumentenname aufdatieren...
                '--------------------------------------------------------------------------

                Select Case MainOptions.Language
                    ' The document name is the job name reported to the print system. Its prefix
                    ' follows the UI language.
                    Case "Deutsch"
                        Me.prdMainPrint.DocumentName = "Haushaltsbuch_Auswertung_"
                    Case "English"
                        Me.prdMainPrint.DocumentName = "Household_Accounting_Book_Evaluation_"
                    Case "Espanol"
                        Me.prdMainPrint.DocumentName = "Household_Accounting_Book_Evaluación_"
                    Case Else
                        ' Any language value not listed gets the German prefix, the same fallback
                        ' every language Select Case in this form uses.
                        Me.prdMainPrint.DocumentName = "Haushaltsbuch_Auswertung_"
                End Select

                ' Appends today's date as the four-digit year followed by a two-digit month and
                ' day, for example month 3 and day 7 become 03 and 07. Names of reports printed on
                ' different days therefore sort chronologically.
                Me.prdMainPrint.DocumentName = Me.prdMainPrint.DocumentName & _
                                               Today.Year & _
                                               Format(Today.Month, "00") & _
                                               Format(Today.Day, "00")

                '--------------------------------------------------------------------------

                '*** Drucken
                Me.pdlMainPrint.Document = Me.prdMainPrint
                ' Printing starts only when the print dialog returns OK. Print then raises
                ' PrintPage once per sheet until a call leaves HasMorePages False. The dialog
                ' closes on the next line whether the user printed or cancelled.
                If Me.pdlMainPrint.ShowDialog = Windows.Forms.DialogResult.OK Then Me.prdMainPrint.Print()

                '*** Dialog-Fenster wieder schliessen
                Me.Close()

            Else

                ' Reached when sections are selected but all three evaluation tables for the
                ' chosen period have no rows. The message text follows the UI language.
                Select Case MainOptions.Language
                    Case "Deutsch"
                        MsgBox("Es sind keine Daten für den Ausdruck vorhanden.", MsgBoxStyle.OkOnly, MsgTitle)
                    Case "English"
                        MsgBox("There is no data for the print out!", MsgBoxStyle.OkOnly, MsgTitle)
                    Case "Espanol"
                        MsgBox("No hay datos para imprimir!", MsgBoxStyle.OkOnly, MsgTitle)
                    Case Else
                        MsgBox("Es sind keine Daten für den Ausdruck vorhanden.", MsgBoxStyle.OkOnly, MsgTitle)
                End Select

            End If

        Else

            ' Reached when no print section is ticked. Nothing is printed and the dialog stays
            ' open so the user can choose a section.
            Select Case MainOptions.Language
                Case "Deutsch"
                    MsgBox("Bitte wӓhlen Sie mindestens eine Druckoption aus!", MsgBoxStyle.OkOnly, MsgTitle)
                Case "English"
                    MsgBox("Please select at least one print item!", MsgBoxStyle.OkOnly, MsgTitle)
                Case "Espanol"
                    MsgBox("Favor seleccionar al menos un elemento!", MsgBoxStyle.OkOnly, MsgTitle)
                Case Else
                    MsgBox("Bitte wӓhlen Sie mindestens eine Druckoption aus!", MsgBoxStyle.OkOnly, MsgTitle)
            End Select

        End If

    End Sub

#End Region

#Region "Set Language dependent Text-Strings"

    '***************************************************************************
    '*** 'Set_Language_frmMainPrint' - Routine, um die Sprach-abhängigen Texte einzustellen
    Private Sub Set_Language_frmMainPrint()

        ' Sets every caption and the period list for the current language. Any unrecognised
        ' language value falls into Case Else, which repeats the German texts.
        Select Case MainOptions.Language

            ' German captions; Case Else at the end duplicates this block as the fallback.
            Case "Deutsch"

                'Sprache
                Me.Text = "Drucken..."

                'Zeitraum
                Me.lblPeriod.Text = "Zeitraum:"
                ' Clearing and re-adding the items resets the selection, which is why the load
                ' handler sets the period index only after this routine. The four entries must
                ' keep this order (month, year, all data, user defined) because the index is
                ' copied from the main form's period combo and the combo is passed to
                ' Determine_StartEndDates.
                Me.cmbPeriod.Items.Clear()
                Me.cmbPeriod.Items.Add("gewӓhlter Monat") 'Month_to_evaluate
                Me.cmbPeriod.Items.Add("gewӓhltes Jahr") 'Year_to_evaluate
                Me.cmbPeriod.Items.Add("alle Daten") 'all_Data
                Me.cmbPeriod.Items.Add("benutzerdefiniert") 'user_defined

                'Tabellen
                Me.grpTables.Text = "Tabellen"
                ' Caption of the category summary section, printed by Drucken_TabellenUebers.
                Me.chkTabOverview.Text = "Zusammenfassung"
                ' Caption of the full item listing, printed by Drucken_TabellenGesamt.
                Me.chkTabAll.Text = "Gesamtaufstellung"

                'Grafik
                Me.grpGraphic.Text = "Grafik"
                ' Overview column chart, printed by Drucken_GraphUebers.
                Me.chkGraphOverview.Text = "Übersicht"
                ' Distribution section. The two radio buttons below choose between
                ' Drucken_GraphAusgTorte (pie) and Drucken_GraphAusgSaeule (columns).
                Me.chkGraphDistribution.Text = "Verteilung Einnahmen/Ausgaben"
                Me.rdbGraphDistrPie.Text = "Torte"
                Me.rdbGraphDistrColumn.Text = "Sӓule"
                ' Development curves, printed by Print_Development.
                Me.chkGraphDevelopment.Text = "Entwicklung"

                'Buttons
                Me.btnCancel.Text = "Abbrechen"
                ' Only the button captions are set here; their behaviour is in the click handlers.
                Me.btnPrint.Text = "Drucken"

            ' English captions; the period items keep the same order as in the German block so the
            ' copied index keeps its meaning.
            Case "English"

                'Sprache
                Me.Text = "Print..."

                'Zeitraum
                Me.lblPeriod.Text = "Period:"
                Me.cmbPeriod.Items.Clear()
                Me.cmbPeriod.Items.Add("selected month") 'Month_to_evaluate
                Me.cmbPeriod.Items.Add("selected year") 'Year_to_evaluate
                Me.cmbPeriod.Items.Add("all data") 'all_Data
                Me.cmbPeriod.Items.Add("user defined") 'user_defined

                'Tabellen
                Me.grpTables.Text = "Tables"
                Me.chkTabOverview.Text = "Summary"
                Me.chkTabAll.Text = "All items"

                'Grafik
                Me.grpGraphic.Text = "Graphics"
                Me.chkGraphOverview.Text = "Overview"
                Me.chkGraphDistribution.Text = "Distribution income/expenses"
                Me.rdbGraphDistrPie.Text = "Pie"
                Me.rdbGraphDistrColumn.Text = "Column"
                Me.chkGraphDevelopment.Text = "Development"

                'Buttons
                Me.btnCancel.Text = "Cancel"
                Me.btnPrint.Text = "Print"

            ' Spanish captions, again with the same four period items in the same order.
            Case "Espanol"

                'Sprache
                Me.Text = "Imprimir..."

                'Zeitraum
                Me.lblPeriod.Text = "Período:"
                Me.cmbPeriod.Items.Clear()
                Me.cmbPeriod.Items.Add("Mes seleccionado") 'Month_to_evaluate
                Me.cmbPeriod.Items.Add("Año seleccionado") 'Year_to_evaluate
                Me.cmbPeriod.Items.Add("Todos los datos") 'all_Data
                Me.cmbPeriod.Items.Add("Definido por el usuario") 'user_defined

                'Tabellen
                Me.grpTables.Text = "Tablas"
                Me.chkTabOverview.Text = "Resúmen"
                Me.chkTabAll.Text = "Todos los elementos"

                'Grafik
                Me.grpGraphic.Text = "Gráficos"
                Me.chkGraphOverview.Text = "Vista general"
                Me.chkGraphDistribution.Text = "Distribución ingresos/gastos"
                Me.rdbGraphDistrPie.Text = "Tarta"
                Me.rdbGraphDistrColumn.Text = "Columna"
                Me.chkGraphDevelopment.Text = "Desarrollo"

                'Buttons
                Me.btnCancel.Text = "Cancelar"
                Me.btnPrint.Text = "Imprimir"

            ' Fallback for any other language value: identical to the German block.
            Case Else

                'Sprache
                Me.Text = "Drucken..."

                'Zeitraum
                Me.lblPeriod.Text = "Zeitraum:"
                Me.cmbPeriod.Items.Clear()
                Me.cmbPeriod.Items.Add("gewӓhlter Monat") 'Month_to_evaluate
                Me.cmbPeriod.Items.Add("gewӓhltes Jahr") 'Year_to_evaluate
                Me.cmbPeriod.Items.Add("alle Daten") 'all_Data
                Me.cmbPeriod.Items.Add("benutzerdefiniert") 'user_defined

                'Tabellen
                Me.grpTables.Text = "Tabellen"
                Me.chkTabOverview.Text = "Zusammenfassung"
                Me.chkTabAll.Text = "Gesamtaufstellung"

                'Grafik
                Me.grpGraphic.Text = "Grafik"
                Me.chkGraphOverview.Text = "Übersicht"
                Me.chkGraphDistribution.Text = "Verteilung Einnahmen/Ausgaben"
                Me.rdbGraphDistrPie.Text = "Torte"
                Me.rdbGraphDistrColumn.Text = "Sӓule"
                Me.chkGraphDevelopment.Text = "Entwicklung"

                'Buttons
                Me.btnCancel.Text = "Abbrechen"
                Me.btnPrint.Text = "Drucken"

        End Select

    End Sub

#End Region

#Region "Zustand 'PrintPage' - hier wird jede Druck-Seite bearbeitet!"

    '***************************************************************************
    '*** 'prdMainPrint_PrintPage' - Routine, welche bei Ausdruck einer Seite
    '***                             aufgerufen wird
    Private Sub prdMainPrint_PrintPage(ByVal sender As Object, _
                                       ByVal e As System.Drawing.Printing.PrintPageEventArgs) _
                                       Handles prdMainPrint.PrintPage

        '*********************************************************************
        '*** ALLGEMEINE VORBERECHNUNGEN...

        '*** Initialisierung der benötigten Variablen
        '---------------------------------------------------------------------

        'Variable 1: Zwischenspeicher für den Tausch Breite/Höhe
        Dim tmpPrintBorderLeft As Single

        'Variable 2: Farbeinstellung
        Dim PenColor As New Pen(Color.Black)

        'Variable 3: Initialisierung Ausgabe-Text
        Dim PrintText As String = ""

        '---------------------------------------------------------------------

        '*** Relevante Druck-Einstellungen abspeichern
        'BREITE / HÖHE - DRUCKSEITE
        '-------------------------------------------------------------------------
        Me.PrintWidth = Me.prdMainPrint.DefaultPageSettings.PaperSize.Width
        ' The paper size is read on every sheet because all frames below are derived from it.
        ' PaperSize gives width and height in hundredths of an inch in portrait orientation.
        Me.PrintHeight = Me.prdMainPrint.DefaultPageSettings.PaperSize.Height
        '-------------------------------------------------------------------------
        'RÄNDER
        '-------------------------------------------------------------------------
        Me.PrintBorderLeft = Me.prdMainPrint.DefaultPageSettings.Margins.Left
        ' Margins are in the same hundredths of an inch, so they can be subtracted from the paper
        ' size directly.
        Me.PrintBorderRight = Me.prdMainPrint.DefaultPageSettings.Margins.Right

        ' The top margin positions the header band; the bottom margin limits the table frames.
        Me.PrintBorderTop = Me.prdMainPrint.DefaultPageSettings.Margins.Top
        Me.PrintBorderBottom = Me.prdMainPrint.DefaultPageSettings.Margins.Bottom
        '-------------------------------------------------------------------------

        '*** Druck in Landscape..
        '-------------------------------------------------------------------------
        If Me.prdMainPrint.DefaultPageSettings.Landscape = True Then

            ' In landscape the reported paper size is still portrait, so width and height are
            ' swapped through the temporary variable. For example 850 by 1100 becomes a print
            ' width of 1100 and a height of 850. The margins are used as reported.
            tmpPrintBorderLeft = Me.PrintWidth
            Me.PrintWidth = Me.PrintHeight
            Me.PrintHeight = tmpPrintBorderLeft

        End If
        '-------------------------------------------------------------------------

        'ZEILENABSTÄNDE festlegen
        '-------------------------------------------------------------------------
        Me.PrintLineSpacingNormal_Bold = Me.RelLineSpacing * _
                                         e.Graphics.MeasureString("X", Me.DruckFontMittel_Fett).Height

        ' Both line spacings are the height of an X in the medium font, regular or bold, scaled by
        ' RelLineSpacing. For instance an X height of 13 and a factor of 1.2 gives 15.6 between
        ' rows. Every section steps its Y position with these two values.
        Me.PrintLineSpacingNormal = Me.RelLineSpacing * _
                                    e.Graphics.MeasureString("X", Me.DruckFontMittel).Height
        '-------------------------------------------------------------------------

        '************************************************************************************************

        '*** Druck-Rahmen definieren
        '-------------------------------------------------------------------------
        '--> Gesamtrahmen Kopf
        Me.PrintFrame_Head.X = Me.PrintBorderLeft
        ' The header band starts at the top-left margin corner and spans the width between the
        ' left and right margins.
        Me.PrintFrame_Head.Y = Me.PrintBorderTop
        Me.PrintFrame_Head.Width = Me.PrintWidth - _
                                   Me.PrintBorderLeft - _
                                   Me.PrintBorderRight
        ' The band height is 1.5 times the height of an X in the large bold font. On Letter paper,
        ' 850 by 1100 with margins of 100, the band is 650 wide at (100, 100); a bold X height of
        ' 16 makes it 24 high. Rectangle fields are integers, so these Single results are rounded
        ' on assignment.
        Me.PrintFrame_Head.Height = e.Graphics.MeasureString("X", Me.DruckFontGross_Fett).Height * _
                                    Me.RelKopfHoehe
        '-------------------------------------------------------------------------
        '--> Gesamtrahmen Übersicht (nur auf der ersten Druck-Seite)
        Me.PrintFrame_Overview.X = Me.PrintBorderLeft
        ' The overview box sits directly under the header band and has the same width. Only the
        ' first sheet draws it.
        Me.PrintFrame_Overview.Y = Me.PrintFrame_Head.Bottom
        Me.PrintFrame_Overview.Width = Me.PrintFrame_Head.Width
        ' Seven bold line spacings leave room for what Drucken_Uebersicht draws: the half-line top
        ' padding, four value rows, the separator and the result row at 5.5 lines.
        Me.PrintFrame_Overview.Height = Me.PrintLineSpacingNormal_Bold * 7
        '-------------------------------------------------------------------------
        '--> Gesamtrahmen Auswertungs-Tabelle (für erste Druck-Seite, aufgrund Platz-Manko
        '***    oberhalb der Tabelle, im Unterschied zu allen weiteren Druck-Seiten!)
        Me.PrintFrame_TablePage1.X = Me.PrintBorderLeft
        ' On the first sheet the table area begins 2 % of the page height below the overview box.
        ' In the example a page 1100 high gives a gap of 22.
        Me.PrintFrame_TablePage1.Y = Me.PrintFrame_Overview.Bottom + _
                                     Me.PrintHeight * 0.02
        Me.PrintFrame_TablePage1.Width = Me.PrintFrame_Head.Width
        ' The height makes the bottom edge land at the page height minus the bottom margin minus a
        ' 5 % footer strip: 1100 - 100 - 55 = 945 in the example. This is the same bottom as the
        ' frame for later sheets.
        Me.PrintFrame_TablePage1.Height = Me.PrintHeight - _
                                          Me.PrintFrame_Overview.Bottom - _
                                          Me.PrintHeight * 0.02 - _
                                          Me.PrintBorderBottom - _
                                          Me.PrintHeight * 0.05
        '-------------------------------------------------------------------------
        '--> Gesamtrahmen Auswertungs-Tabelle (für weitere Druck-Seiten, aufgrund Platz-Manko
        '***    oberhalb der Tabelle, im Unterschied zur ersten Druck-Seite!)
        Me.PrintFrame_TablePageX.X = Me.PrintBorderLeft
        ' Later sheets have no overview box, so their table area starts 2 % of the page height
        ' below the header band: 124 + 22 = 146 with the example numbers.
        Me.PrintFrame_TablePageX.Y = Me.PrintFrame_Head.Bottom + _
                                     Me.PrintHeight * 0.02
        Me.PrintFrame_TablePageX.Width = Me.PrintFrame_Head.Width
        ' Subtracting the top margin and header height gives the same bottom edge of 945 and a
        ' height of 799 in the example. All sections use this frame's Bottom as the page-break
        ' limit, on the first sheet as well.
        Me.PrintFrame_TablePageX.Height = Me.PrintHeight - _
                                          Me.PrintBorderTop - _
                                          Me.PrintFrame_Head.Height - _
                                          Me.PrintHeight * 0.02 - _
                                          Me.PrintBorderBottom - _
                                          Me.PrintHeight * 0.05
        '-------------------------------------------------------------------------
        '--> Spaltenbreite
        Me.PrintColumnWidth(0) = Me.PrintFrame_TablePageX.Width * 0.25
        ' Column widths are fractions of the table width that add up to 100 %: 25, 25, 20, 15 and
        ' 15. For a width of 650 they are 162.5, 162.5, 130, 97.5 and 97.5, so column three starts
        ' at 325 and column four at 455 relative to the frame's left edge.
        Me.PrintColumnWidth(1) = Me.PrintFrame_TablePageX.Width * 0.25
        Me.PrintColumnWidth(2) = Me.PrintFrame_TablePageX.Width * 0.2
        Me.PrintColumnWidth(3) = Me.PrintFrame_TablePageX.Width * 0.15
        Me.PrintColumnWidth(4) = Me.PrintFrame_TablePageX.Width * 0.15
        '-------------------------------------------------------------------------

        '***Tabellennamen definieren
        '-------------------------------------------------------------------------
        '--> Deutsch
        Me.TabName_Deutsch(0) = "Einnahmen"
        ' Sub-table headings are indexed like Index_Tab: 0 income, 1 fixed expenses, 2 variable
        ' expenses. They are assigned on every sheet before any section that reads them.
        Me.TabName_Deutsch(1) = "Fixe Ausgaben"
        Me.TabName_Deutsch(2) = "Variable Ausgaben"
        '-------------------------------------------------------------------------
        '--> English
        Me.TabName_English(0) = "Income"
        ' English headings use the same index order.
        Me.TabName_English(1) = "Fix expenses"
        Me.TabName_English(2) = "Variable expenses"
        '-------------------------------------------------------------------------
        '--> Espanol
        Me.TabName_Espanol(0) = "Ingresos"
        ' Spanish headings use the same index order.
        Me.TabName_Espanol(1) = "Gastos fijos"
        Me.TabName_Espanol(2) = "Gastos variables"
        '-------------------------------------------------------------------------

        '************************************************************************************************

        '*** Druck-Rahmen drucken..
        '-------------------------------------------------------------------------
        e.Graphics.FillRectangle(Brushes.LightGray, Me.PrintFrame_Head)
        ' The gray header band with its black outline is drawn on every sheet, before any section
        ' content.
        e.Graphics.DrawRectangle(PenColor, Me.PrintFrame_Head)
        '-------------------------------------------------------------------------

        '*********************************************************************
        '*** DRUCK

        '*** Kopf drucken
        '------------------------------------------------------------------------------
        Select Case MainOptions.Language
            ' Page is zero-based, so the footer shows Page + 1. The number is drawn at the left
            ' margin, below the bottom edge of the later-sheet table frame.
            Case "Deutsch"

                PrintText = "Zusammenfassung für " & _
                            Me.StartDate & " - " & _
                            Me.EndDate
                e.Graphics.DrawString("Seite " & CStr(Page + 1), _
                                      Me.DruckFontKlein, _
                                      Brushes.Black, _
                                      Me.PrintBorderLeft, _
                                      Me.PrintFrame_TablePageX.Bottom + 0.02 * Me.Height)

            Case "English"

                PrintText = "Overview of " & _
                            Me.StartDate & " - " & _
                            Me.EndDate
                e.Graphics.DrawString("Page " & CStr(Page + 1), _
                                      Me.DruckFontKlein, _
                                      Brushes.Black, _
                                      Me.PrintBorderLeft, _
                                      Me.PrintFrame_TablePageX.Bottom + 0.02 * Me.Height)

            Case "Espanol"

                PrintText = "Vista general de " & _
                            Me.StartDate & " - " & _
                            Me.EndDate
                e.Graphics.DrawString("Página " & CStr(Page + 1), _
                                      Me.DruckFontKlein, _
                                      Brushes.Black, _
                                      Me.PrintBorderLeft, _
                                      Me.PrintFrame_TablePageX.Bottom + 0.02 * Me.Height)

            Case Else

                ' Unknown languages get the German title and page label.
                PrintText = "Zusammenfassung für " & _
                            Me.StartDate & " - " & _
                            Me.EndDate
                e.Graphics.DrawString("Seite " & CStr(Page + 1), _
                                      Me.DruckFontKlein, _
                                      Brushes.Black, _
                                      Me.PrintBorderLeft, _
                                      Me.PrintFrame_TablePageX.Bottom + 0.02 * Me.Height)

        End Select

        ' Centres the title in the header band. X is the band centre minus half the measured text
        ' width, and Y is the band centre minus half an X height. With a band from 100 to 750 the
        ' centre is 425, so a title measured 300 wide starts at 275.
        e.Graphics.DrawString(PrintText, _
                              Me.DruckFontGross_Fett, _
                              Brushes.Black, _
                              Me.PrintFrame_Head.Left + Me.PrintFrame_Head.Width / 2 - _
                              e.Graphics.MeasureString(PrintText, Me.DruckFontGross).Width / 2, _
                              Me.PrintFrame_Head.Top + Me.PrintFrame_Head.Height / 2 - _
                              e.Graphics.MeasureString("X", Me.DruckFontGross).Height / 2)
        '------------------------------------------------------------------------------

        '*** "Teildrucke"
        '------------------------------------------------------------------------------
        'Auf der ersten Druck-Seite die Übersicht drucken
        If Page = 0 Then Call Drucken_Uebersicht(e.Graphics)
        'Abfragen, ob entsprechender Druckabschnitt ausgewählt ist...

        'Daher zunächst die Einstellung - welche Druckoptionen sind aktiviert?
        'Und zusätzlich Überprüfung - ist der entsprechende Druckabschnitt vollständig
        'gedruckt?
        If Me.chkTabOverview.Checked = True Then

            'Aktuelle Seite "nur" Bearbeiten, wenn Überhaupt noch Informationen dafür
            'Anzudrucken sind...
            If Me.TeilDruckFertig_TabUebers = False Then

                'Tabellen-Übersicht - drucke Übersicht der Tabelle - unabhängig von Anzahl Zeilen
                Call Drucken_TabellenUebers(e.Graphics, TeilDruckFertig_TabUebers)

            End If
            '------------------------------------------------------------------------------

        Else

            '*** da Druck-Option nicht aktiviert, so steht der Teildruckt nicht aus..
            TeilDruckFertig_TabUebers = True
            '------------------------------------------------------------------------------

        End If

        'Wurde Teildruck (Übersichts-Tabelle) erfolgreich durchgeführt...
        '------------------------------------------------------------------------------
        If Me.chkTabAll.Checked = True Then

            ' Sections print strictly in order, so the full listing starts only after the summary
            ' flag is True. A disabled earlier section sets its flag True in this same call and
            ' never holds up later ones. With only the listing ticked, for example, the summary
            ' flag is set just above and the listing starts on the first sheet.
            If Me.TeilDruckFertig_TabUebers = True And _
               Me.TeilDruckFertig_TabGesamt = False Then

                'Tabelle - Gesamtdruck aller Zeilen
                Call Drucken_TabellenGesamt(e.Graphics, TeilDruckFertig_TabGesamt)

            End If

        Else

            '*** da Druck-Option nicht aktiviert, so steht der Teildruckt nicht aus..
            TeilDruckFertig_TabGesamt = True
            '------------------------------------------------------------------------------

        End If

        'Wurde Teildruck (Gesamt-Tabelle) erfolgreich durchgeführt...
        '------------------------------------------------------------------------------
        If Me.chkGraphOverview.Checked = True Then

            ' The overview graph waits for both table sections. Because all sections share
            ' Y_Start, it continues below wherever the listing stopped on this sheet.
            If Me.TeilDruckFertig_TabUebers = True And _
               Me.TeilDruckFertig_TabGesamt = True And _
               Me.TeilDruckFertig_GraphUebers = False Then

                ' Drucken_GraphUebers sets the flag True once the chart is drawn. It sets the flag
                ' False, after moving Y_Start for the next sheet, when the upper half of the frame
                ' is already used.
                Call Drucken_GraphUebers(e.Graphics, Me.TeilDruckFertig_GraphUebers)

            End If

        Else

            '*** da Druck-Option nicht aktiviert, so steht der Teildruckt nicht aus..
            Me.TeilDruckFertig_GraphUebers = True
        End If
        '------------------------------------------------------------------------------

        'Wurde Teildruck (Übersichts-Grafik-Tabelle) erfolgreich durchgeführt...
        '------------------------------------------------------------------------------
        If Me.chkGraphDistribution.Checked = True Then

            'Torte - Verteilung Einnahmen/Ausgaben
            If Me.rdbGraphDistrPie.Checked = True Then

                ' The pie and column variants share one completion flag, so only the chosen
                ' variant runs. Both wait for the three earlier sections.
                If Me.TeilDruckFertig_TabUebers = True And _
                   Me.TeilDruckFertig_TabGesamt = True And _
                   Me.TeilDruckFertig_GraphUebers = True And _
                   Me.TeilDruckFertig_GraphVert = False Then

                    ' The pie routine keeps Static flags recording which of its three charts are
                    ' printed, and reports completion only after the third.
                    Call Drucken_GraphAusgTorte(e.Graphics, Me.TeilDruckFertig_GraphVert)

                End If

            'Säule - Verteilung Einnahmen/Ausgaben
            Else

                ' The column variant has the same ordering condition as the pie variant.
                If Me.TeilDruckFertig_TabUebers = True And _
                   Me.TeilDruckFertig_TabGesamt = True And _
                   Me.TeilDruckFertig_GraphUebers = True And _
                   Me.TeilDruckFertig_GraphVert = False Then

                    ' Uses the same Static-flag progress handling as the pie routine.
                    Call Drucken_GraphAusgSaeule(e.Graphics, Me.TeilDruckFertig_GraphVert)

                End If

            End If

        Else

            '*** da Druck-Option nicht aktiviert, so steht der Teildruckt nicht aus..
            Me.TeilDruckFertig_GraphVert = True
            '------------------------------------------------------------------------------

        End If

        'Wurde Teildruck (Gesamt-Grafik-Tabelle) erfolgreich durchgeführt...
        '------------------------------------------------------------------------------
        If Me.chkGraphDevelopment.Checked = True Then

            ' Development runs last and needs all four earlier flags to be True.
            If Me.TeilDruckFertig_TabUebers = True And _
               Me.TeilDruckFertig_TabGesamt = True And _
               Me.TeilDruckFertig_GraphUebers = True And _
               Me.TeilDruckFertig_GraphVert = True And _
               Me.TeilDruckFertig_GraphEntw = False Then

                ' Print_Development can span several sheets; its own Static flags track which of
                ' its three charts are already printed.
                Call Print_Development(e.Graphics, Me.TeilDruckFertig_GraphEntw)

            End If

        Else

            ' A disabled development section counts as finished, which lets the document end.
            Me.TeilDruckFertig_GraphEntw = True

        End If

        '*** HasMorePages
        '------------------------------------------------------------------------------
        If Me.TeilDruckFertig_TabUebers = True And _
           Me.TeilDruckFertig_TabGesamt = True And _
           Me.TeilDruckFertig_GraphUebers = True And _
           Me.TeilDruckFertig_GraphVert = True And _
           Me.TeilDruckFertig_GraphEntw = True Then

            ' All five flags are True, so the document ends. Page returns to 0, so a later run
            ' numbers from 1 and prints the overview box on its first sheet again.
            e.HasMorePages = False
            ' Resetting Page here matters because the overview box and the summary's page-1 start
            ' are both keyed to Page = 0.
            Me.Page = 0

        Else

            ' Any unfinished section requests another sheet. PrintPage then runs again with Page
            ' one higher, and each section resumes from its saved counters and Y_Start.
            e.HasMorePages = True
            ' Page is also the footer number source, so it must grow by exactly one per sheet.
            Me.Page = Me.Page + 1

        End If
        '------------------------------------------------------------------------------

    End Sub

#End Region

#Region "Druck-Routine - Drucke die Übersicht der Tabellen"

    '*** 'Drucken_Uebersicht' - Routine, um die Übersicht zu drucken
    Private Sub Drucken_Uebersicht(ByRef Graphic As Graphics)

        '*********************************************************************
        '*** ALLGEMEINE VORBERECHNUNGEN...

        '*** Initialisierung der Variable(n)
        '------------------------------------------------------------------------------

        'Variable 1: erstellen eines Text-Farbobjektes
        Dim FontColorBlack As New System.Drawing.Pen(System.Drawing.Color.Black)

        'Variable 2: Text-String-Array
        Dim TextString(6) As String

        'Variable 3 + 4: Positions-Variablen
        Dim PositionX As Single, PositionY As Single

        'Variable 5: Vergleich Einnahmen/Ausgaben
        Dim Einnahmen_Ausgaben As Single

        'Variable 6: String für Formatierung als Währung ("#0.00")
        Dim NumFormatCurr As String

        '------------------------------------------------------------------------------

        '*** ABBILDUNG RAHMEN...
        '------------------------------------------------------------------------------
        Graphic.DrawRectangle(FontColorBlack, Me.PrintFrame_Overview)
        '------------------------------------------------------------------------------

        '*** SPALTE 1 - ABBILDUNG BEZEICHNUNG VON...
        '------------------------------------------------------------------------------
        PositionX = Me.PrintFrame_Overview.Left + _
                    Me.PrintWidth * 0.02

        ' Rows start half a bold line below the box top and move down one bold line each. Label
        ' columns sit at 2 % of the page width for the totals and at 4 % for the indented fixed
        ' and variable rows.
        PositionY = Me.PrintFrame_Overview.Top + _
                    Me.PrintLineSpacingNormal_Bold * 0.5

        ' Labels: 0 to 3 are row titles, 4 and 5 are deficit and surplus, and 6 is shown in place
        ' of any invalid sum.
        Select Case MainOptions.Language

            Case "Deutsch"

                TextString(0) = "Einnahmen"
                TextString(1) = "Summe Ausgaben"
                TextString(2) = "fixe Ausg."
                TextString(3) = "variable Ausg."
                TextString(4) = "Fehlbetrag"
                TextString(5) = "Überschuss"
                ' TextString(6) replaces any amount that is not above -1.
                TextString(6) = "Fehler"

            Case "English"

                TextString(0) = "Income"
                TextString(1) = "Total Expenses"
                TextString(2) = "fix Exp."
                TextString(3) = "variable Exp."
                TextString(4) = "Loss"
                TextString(5) = "Profit"
                TextString(6) = "Error"
            Case "Espanol"

                TextString(0) = "Ingresos"
                TextString(1) = "Total gastos"
                TextString(2) = "Gastos fijos"
                TextString(3) = "Gastos variables"
                TextString(4) = "Pérdidas"
                TextString(5) = "Ganancias"
                TextString(6) = "Error"

            Case Else

                TextString(0) = "Einnahmen"
                TextString(1) = "Summe Ausgaben"
                TextString(2) = "fixe Ausg."
                TextString(3) = "variable Ausg."
                TextString(4) = "Fehlbetrag"
                TextString(5) = "Überschuss"
                TextString(6) = "Fehler"

        End Select

        ' Income row, in bold like the other two total rows.
        Graphic.DrawString(TextString(0), _
                           Me.DruckFontMittel_Fett, _
                           Brushes.Black, _
                           PositionX, PositionY)
        '------------------------------------------------------------------------------

        '*** SPALTE 2 - ABBILDUNG SUMME ZU EVALUIERENDER DATEN
        '***             Einnahmen
        '------------------------------------------------------------------------------
        If Me.EvalSumInc > -1 Then

            ' Two decimals and no thousands separator; the decimal mark comes from the current
            ' culture.
            NumFormatCurr = "0.00"
            ' Amounts are right-aligned at 80 % of the box width by subtracting the measured text
            ' width from that edge. With a box at 100 and 650 wide the edge is 620, so a value
            ' measuring 40 starts at 580.
            PositionX = Me.PrintFrame_Overview.Left + (0.8 * Me.PrintFrame_Overview.Width)
            PositionX = PositionX - Graphic.MeasureString(Format(Me.EvalSumInc, _
                                                                 NumFormatCurr), _
                                                          Me.DruckFontMittel_Fett).Width

            ' The figure is drawn at the computed left position on the current row.
            Graphic.DrawString(Format(Me.EvalSumInc, NumFormatCurr), _
                               Me.DruckFontMittel_Fett, _
                               Brushes.Black, _
                               PositionX, PositionY)

        Else

            ' An income sum of -1 or lower is shown as the error text, right-aligned at the same
            ' 80 % edge.
            PositionX = Me.PrintFrame_Overview.Left + (0.8 * Me.PrintFrame_Overview.Width)
            PositionX = PositionX - Graphic.MeasureString(TextString(6), _
                                                          Me.DruckFontMittel_Fett).Width

            Graphic.DrawString(TextString(6), _
                               Me.DruckFontMittel_Fett, _
                               Brushes.Black, _
                               PositionX, PositionY)

        End If

        'Währung
        PositionX = Me.PrintFrame_Overview.Left + (0.85 * Me.PrintFrame_Overview.Width)

        ' The currency name starts at 85 % of the box width, just right of the amounts' edge:
        ' 552.5 with the example box.
        Graphic.DrawString(MainOptions.DefCurr.Name, _
                           Me.DruckFontMittel_Fett, _
                           Brushes.Black, _
                           PositionX, PositionY)
        '------------------------------------------------------------------------------

        '*** SPALTE 1 - ABBILDUNG BEZEICHNUNG VON...
        '------------------------------------------------------------------------------
        PositionX = Me.PrintFrame_Overview.Left + _
                    Me.PrintWidth * 0.02

        ' Second row, one bold line lower: total expenses.
        PositionY = PositionY + _
                    Me.PrintLineSpacingNormal_Bold

        Graphic.DrawString(TextString(1), _
                           Me.DruckFontMittel_Fett, _
                           Brushes.Black, _
                           PositionX, PositionY)
        '------------------------------------------------------------------------------

        '*** SPALTE 2 - ABBILDUNG SUMME ZU EVALUIERENDER DATEN
        '***             fixe und variable Ausgaben
        '------------------------------------------------------------------------------
        If Me.EvalSumExpFix > -1 And Me.EvalSumExpVar > -1 Then

            ' Total expenses is fixed plus variable. It is printed only when both parts are above
            ' -1; otherwise the error text takes its place.
            NumFormatCurr = "0.00"
            PositionX = Me.PrintFrame_Overview.Left + (0.8 * Me.PrintFrame_Overview.Width)
            PositionX = PositionX - Graphic.MeasureString(Format(Me.EvalSumExpFix + _
                                                                 Me.EvalSumExpVar, _
                                                                 NumFormatCurr), _
                                                          Me.DruckFontMittel_Fett).Width

            Graphic.DrawString(Format(Me.EvalSumExpFix + Me.EvalSumExpVar, NumFormatCurr), _
                               Me.DruckFontMittel_Fett, _
                               Brushes.Black, _
                               PositionX, PositionY)

        Else

            ' Either part invalid makes the total show the error text.
            PositionX = Me.PrintFrame_Overview.Left + (0.8 * Me.PrintFrame_Overview.Width)
            PositionX = PositionX - Graphic.MeasureString(TextString(6), _
                                                          Me.DruckFontMittel_Fett).Width

            Graphic.DrawString(TextString(6), _
                               Me.DruckFontMittel_Fett, _
                               Brushes.Black, _
                               PositionX, PositionY)

        End If

        'Währung
        PositionX = Me.PrintFrame_Overview.Left + (0.85 * Me.PrintFrame_Overview.Width)

        ' Currency column repeated for the total row, in bold to match.
        Graphic.DrawString(MainOptions.DefCurr.Name, _
                           Me.DruckFontMittel_Fett, _
                           Brushes.Black, _
                           PositionX, PositionY)
        '------------------------------------------------------------------------------

        '*** SPALTE 1 - ABBILDUNG BEZEICHNUNG VON...
        '------------------------------------------------------------------------------
        PositionX = Me.PrintFrame_Overview.Left + _
                    Me.PrintWidth * 0.04

        ' Fixed-expense row, indented to 4 % and in the regular font to mark it as part of the
        ' total above.
        PositionY = PositionY + _
                    Me.PrintLineSpacingNormal_Bold

        Graphic.DrawString(TextString(2), _
                           Me.DruckFontMittel, _
                           Brushes.Black, _
                           PositionX, PositionY)
        '------------------------------------------------------------------------------

        '*** SPALTE 2 - ABBILDUNG SUMME ZU EVALUIERENDER DATEN
        '***             fixe Ausgaben
        '------------------------------------------------------------------------------
        If Me.EvalSumExpFix > -1 Then

            ' Same right alignment, measured with the regular font because that is the font the
            ' value is drawn in.
            NumFormatCurr = "0.00"
            PositionX = Me.PrintFrame_Overview.Left + (0.8 * Me.PrintFrame_Overview.Width)
            PositionX = PositionX - Graphic.MeasureString(Format(Me.EvalSumExpFix, _
                                                                 NumFormatCurr), _
                                                          Me.DruckFontMittel).Width

            Graphic.DrawString(Format(Me.EvalSumExpFix, NumFormatCurr), _
                               Me.DruckFontMittel, _
                               Brushes.Black, _
                               PositionX, PositionY)

        Else

            PositionX = Me.PrintFrame_Overview.Left + (0.8 * Me.PrintFrame_Overview.Width)
            PositionX = PositionX - Graphic.MeasureString(TextString(6), _
                                                          Me.DruckFontMittel).Width

            Graphic.DrawString(TextString(6), _
                               Me.DruckFontMittel, _
                               Brushes.Black, _
                               PositionX, PositionY)

        End If

        'Währung
        PositionX = Me.PrintFrame_Overview.Left + (0.85 * Me.PrintFrame_Overview.Width)

        Graphic.DrawString(MainOptions.DefCurr.Name, _
                           Me.DruckFontMittel, _
                           Brushes.Black, _
                           PositionX, PositionY)
        '------------------------------------------------------------------------------

        '*** SPALTE 1 - ABBILDUNG BEZEICHNUNG VON...
        '------------------------------------------------------------------------------
        PositionX = Me.PrintFrame_Overview.Left + _
                    Me.PrintWidth * 0.04

        ' Variable-expense row, indented like the fixed row.
        PositionY = PositionY + _
                    Me.PrintLineSpacingNormal_Bold

        Graphic.DrawString(TextString(3), _
                           Me.DruckFontMittel, _
                           Brushes.Black, _
                           PositionX, PositionY)
        '------------------------------------------------------------------------------

        '*** SPALTE 2 - ABBILDUNG SUMME ZU EVALUIERENDER DATEN
        '***             variable Ausgaben
        '------------------------------------------------------------------------------
        If Me.EvalSumExpVar > -1 Then

            ' Variable sum, right-aligned at 80 % when it is above -1.
            NumFormatCurr = "0.00"
            PositionX = Me.PrintFrame_Overview.Left + (0.8 * Me.PrintFrame_Overview.Width)
            PositionX = PositionX - Graphic.MeasureString(Format(Me.EvalSumExpVar, _
                                                                 NumFormatCurr), _
                                                          Me.DruckFontMittel).Width

            Graphic.DrawString(Format(Me.EvalSumExpVar, NumFormatCurr), _
                               Me.DruckFontMittel, _
                               Brushes.Black, _
                               PositionX, PositionY)

        Else

            PositionX = Me.PrintFrame_Overview.Left + (0.8 * Me.PrintFrame_Overview.Width)
            PositionX = PositionX - Graphic.MeasureString(TextString(6), _
                                                          Me.DruckFontMittel).Width

            Graphic.DrawString(TextString(6), _
                               Me.DruckFontMittel, _
                               Brushes.Black, _
                               PositionX, PositionY)

        End If

        'Währung
        PositionX = Me.PrintFrame_Overview.Left + (0.85 * Me.PrintFrame_Overview.Width)

        Graphic.DrawString(MainOptions.DefCurr.Name, _
                           Me.DruckFontMittel, _
                           Brushes.Black, _
                           PositionX, PositionY)
        '------------------------------------------------------------------------------

        '*** SPALTE 1
        '*** Abbildung Gesamtbeurteilung = Einnahmen - Ausgaben >= 0 ?
        '------------------------------------------------------------------------------
        PositionX = Me.PrintFrame_Overview.Left + _
                    Me.PrintWidth * 0.02

        ' The separator sits one bold line below the variable-expense row and runs from 2 % inside
        ' the left edge to 2 % inside the right edge of the box.
        PositionY = PositionY + _
                    Me.PrintLineSpacingNormal_Bold

        Graphic.DrawLine(FontColorBlack, _
                         PositionX, PositionY, _
                         CSng(Me.PrintFrame_Overview.Right - Me.PrintWidth * 0.02), PositionY)


        PositionX = Me.PrintFrame_Overview.Left + _
                    Me.PrintWidth * 0.02

        ' The result row is one more bold line down, 5.5 bold lines below the box top and inside
        ' the seven lines reserved for the box.
        PositionY = PositionY + _
                    Me.PrintLineSpacingNormal_Bold

        ' The balance is computed only when all three sums are valid, that is above -1.
        If Me.EvalSumInc > -1 And _
           Me.EvalSumExpFix > -1 And _
           Me.EvalSumExpVar > -1 Then

            ' Balance is income minus (fixed + variable). For example 2000 - (1200 + 500) = 300
            ' prints the surplus label and 300.00 in black, while 1500 - (1200 + 500) = -200
            ' prints the deficit label and -200.00 in red.
            Einnahmen_Ausgaben = Me.EvalSumInc - (Me.EvalSumExpFix + Me.EvalSumExpVar)

            ' A balance of exactly zero counts as surplus.
            If Einnahmen_Ausgaben >= 0 Then

                Graphic.DrawString(TextString(5), _
                                   Me.DruckFontMittel, _
                                   Brushes.Black, _
                                   PositionX, PositionY)

                NumFormatCurr = "0.00"
                PositionX = Me.PrintFrame_Overview.Left + (0.8 * Me.PrintFrame_Overview.Width)
                PositionX = PositionX - Graphic.MeasureString(Format(Einnahmen_Ausgaben, _
                                                                     NumFormatCurr), _
                                                              Me.DruckFontMittel_Fett).Width

                Graphic.DrawString(Format(Einnahmen_Ausgaben, NumFormatCurr), _
                                   Me.DruckFontMittel_Fett, _
                                   Brushes.Black, _
                                   PositionX, PositionY)

            Else

                ' Deficit branch: the label changes, and the number below is drawn in red; the
                ' minus sign comes from the number format.
                Graphic.DrawString(TextString(4), _
                                   Me.DruckFontMittel, _
                                   Brushes.Black, _
                                   PositionX, PositionY)

                NumFormatCurr = "0.00"
                PositionX = Me.PrintFrame_Overview.Left + (0.8 * Me.PrintFrame_Overview.Width)
                PositionX = PositionX - Graphic.MeasureString(Format(Einnahmen_Ausgaben, _
                                                                     NumFormatCurr), _
                                                              Me.DruckFontMittel_Fett).Width

                Graphic.DrawString(Format(Einnahmen_Ausgaben, NumFormatCurr), _
                                   Me.DruckFontMittel_Fett, _
                                   Brushes.Red, _
                                   PositionX, PositionY)


            End If

        Else

            ' When any sum is invalid, only the error text appears on the right and the row gets
            ' no label on the left.
            PositionX = Me.PrintFrame_Overview.Left + (0.8 * Me.PrintFrame_Overview.Width)
            PositionX = PositionX - Graphic.MeasureString(TextString(6), _
                                                          Me.DruckFontMittel).Width

            Graphic.DrawString(TextString(6), _
                               Me.DruckFontMittel_Fett, _
                               Brushes.Black, _
                               PositionX, PositionY)

        End If

        'Währung
        PositionX = Me.PrintFrame_Overview.Left + (0.85 * Me.PrintFrame_Overview.Width)

        ' Every branch ends the result row with the bold currency name.
        Graphic.DrawString(MainOptions.DefCurr.Name, _
                           Me.DruckFontMittel_Fett, _
                           Brushes.Black, _
                           PositionX, PositionY)
        '------------------------------------------------------------------------------

    End Sub

#End Region

#Region "Druck-Routine - Drucke die Tabellen - Übersicht"

    '*** 'Drucken_TabellenUebers' - Routine zum Drucken der Tabellen - Übersicht
    Private Sub Drucken_TabellenUebers(ByRef Graph As Graphics, _
                                       ByRef Fertig As Boolean)


        '*********************************************************************
        '*** ALLGEMEINE VORBERECHNUNGEN...

        '*** Initialisierung der Variable(n)
        '------------------------------------------------------------------------------

        'Variable 1: erstellen eines Text-Farbobjektes
        Dim FontColorBlack As New System.Drawing.Pen(System.Drawing.Color.Black)

        'Variable 2: Index-Variable (numerisch)
        Dim i As Integer = 0

        'Variable 3: Text-Array
        Dim TextString(0) As String

        'Variable 4: Betrags-Array
        Dim TextAmount(0) As Single

        'Variable 5: Grenzwert - Y-Position
        Dim Limit_Y As Single

        'Variable 6: String für die Währungs-Formatierung
        Dim NumFormatCurr As String

        '------------------------------------------------------------------------------

        '------------------------------------------------------------------------------
        '*** Übertragung der Kopfzeile - erste Druck-Seite

        If Me.Page = 0 Then

            '*** Startpositionen definieren (GENERELL)
            'Y-Achse - Startposition
            '------------------------------------------------------------------------------
            Me.Y_Start = Me.PrintFrame_TablePage1.Top
            '------------------------------------------------------------------------------

            '*** abbilden Druck-Rahmen für den Kopf
            Graph.FillRectangle(Brushes.LightGray, _
                                Me.PrintBorderLeft, Me.Y_Start, _
                                Me.PrintFrame_Head.Width, _
                                Me.PrintLineSpacingNormal_Bold * Me.RelKopfHoehe)

            ' On the first sheet the section begins at the top of the page-1 table frame with its
            ' own gray title band, 1.5 bold lines tall, styled like the main header.
            Graph.DrawRectangle(FontColorBlack, _
                                Me.PrintBorderLeft, Me.Y_Start, _
                                Me.PrintFrame_Head.Width, _
                                Me.PrintLineSpacingNormal_Bold * Me.RelKopfHoehe)
            '------------------------------------------------------------------------------

            '*** abbilden Kopfzeile
            'Y-Achse - Startposition
            Me.Y_Start = Me.Y_Start + _
                         Me.PrintLineSpacingNormal_Bold * RelKopfHoehe / 2 - _
                         Graph.MeasureString("X", DruckFontMittel_Fett).Height / 2

            ' The title is vertically centred in the band because Y_Start was moved to the band
            ' centre minus half a bold X height.
            Select Case MainOptions.Language

                Case "Deutsch"

                    Graph.DrawString("Übersicht der Kategorien", _
                                     Me.DruckFontMittel_Fett, _
                                     Brushes.Black, _
                                     CSng(Me.PrintFrame_TablePage1.Left), Me.Y_Start)
                Case "English"

                    Graph.DrawString("Overview of categories", _
                                     Me.DruckFontMittel_Fett, _
                                     Brushes.Black, _
                                     CSng(Me.PrintFrame_TablePage1.Left), Me.Y_Start)

                Case "Espanol"

                    Graph.DrawString("Vista general de categorías", _
                                     Me.DruckFontMittel_Fett, _
                                     Brushes.Black, _
                                     CSng(Me.PrintFrame_TablePage1.Left), Me.Y_Start)

                Case Else

                    Graph.DrawString("Übersicht der Kategorien", _
                                     Me.DruckFontMittel_Fett, _
                                     Brushes.Black, _
                                     CSng(Me.PrintFrame_TablePage1.Left), Me.Y_Start)

            End Select

            '------------------------------------------------------------------------------

            '*** Startpositionen neu definieren (GENERELL) - jetzt: Einträge!
            '------------------------------------------------------------------------------
            'Y-Achse - Startposition
            Me.Y_Start = Me.PrintFrame_TablePage1.Top + _
                         Me.PrintLineSpacingNormal_Bold * RelKopfHoehe + _
                         0.5 * Me.PrintLineSpacingNormal_Bold

            ' Entries begin below the band plus half a bold line. Both counters start at zero on
            ' the first sheet; on later sheets they keep the values saved when the previous sheet
            ' broke off.
            Me.Index_Zeile = 0
            'Sub-Tabelle zurücksetzen
            Me.Index_Tab = 0
            '------------------------------------------------------------------------------

        End If
        '------------------------------------------------------------------------------

        '*** Startpositionen definieren (GENERELL)
        'X-Achse - Start- und Zwischenpositionen
        'Grenzwert + Distanzen der Spalten und Abschlusslinien
        '------------------------------------------------------------------------------
        Me.X_Start = Me.PrintFrame_TablePageX.Left + _
                     Me.PrintWidth * 0.02
        '------------------------------------------------------------------------------

        '*** Tabelle - Übersicht der Kategorien - Seit 1
        Do

            '*** Bedingung zum Durchlaufen der 'Sub-Tabellen'erfüllt? (index)
            '------------------------------------------------------------------------------
            If Me.Index_Tab > 2 Then

                ' All three sub-tables are done: report completion and reset both counters.
                ' Drucken_TabellenGesamt tests both counters for zero to decide whether to print
                ' its own header.
                Fertig = True

                'Zeilen-Index zurücksetzen
                Me.Index_Zeile = 0

                'Sub-Tabelle zurücksetzen
                Me.Index_Tab = 0

                Exit Do

            End If
            '------------------------------------------------------------------------------

            '*** angeführten Tabellen-Namen...
            '------------------------------------------------------------------------------
            If Me.Index_Zeile = 0 Then

                'abbilden den Tabellen-Namen..
                '------------------------------------------------------------------------------
                If Me.Index_Tab > 0 Then Me.Y_Start = Me.Y_Start + Me.PrintLineSpacingNormal_Bold
                ' A sub-table heading is started only if the heading (bold X height), the line
                ' below it, the quarter-line gap and at least one entry row fit above the frame
                ' bottom. Otherwise the heading moves to the next sheet so it is never left alone
                ' at the foot of a page.
                Limit_Y = Me.PrintFrame_TablePageX.Bottom - _
                          (Graph.MeasureString("X", DruckFontMittel_Fett).Height + _
                           Me.PrintLineSpacingNormal_Bold + _
                           Me.PrintLineSpacingNormal_Bold * 0.25 + _
                           Graph.MeasureString("X", DruckFontMittel).Height)

                ' Not enough room: Fertig stays False, Y_Start jumps to half a bold line below the
                ' later-sheet frame top, and Index_Tab is kept, so the same heading is printed
                ' first on the next sheet.
                If Me.Y_Start > Limit_Y Then

                    'aktuelle Daten wurden nicht ausgedruckt!
                    Fertig = False
                    Me.Y_Start = Me.PrintFrame_TablePageX.Top + _
                                 0.5 * Me.PrintLineSpacingNormal_Bold

                    Exit Do

                Else

                    ' Heading in the UI language, chosen by the current sub-table index.
                    Select Case MainOptions.Language

                        Case "Deutsch"

                            Graph.DrawString(Me.TabName_Deutsch(Me.Index_Tab), _
                                             Me.DruckFontMittel_Fett, _
                                             Brushes.Black, _
                                             Me.X_Start, Me.Y_Start)
                        Case "English"

                            Graph.DrawString(Me.TabName_English(Me.Index_Tab), _
                                             Me.DruckFontMittel_Fett, _
                                             Brushes.Black, _
                                             Me.X_Start, Me.Y_Start)

                        Case "Espanol"

                            Graph.DrawString(Me.TabName_Espanol(Me.Index_Tab), _
                                             Me.DruckFontMittel_Fett, _
                                             Brushes.Black, _
                                             Me.X_Start, Me.Y_Start)

                        Case Else

                            Graph.DrawString(Me.TabName_Deutsch(Me.Index_Tab), _
                                             Me.DruckFontMittel_Fett, _
                                             Brushes.Black, _
                                             Me.X_Start, Me.Y_Start)

                    End Select

                End If

                ' Below the heading come a gray rule, reaching to 2 % inside the overview box's
                ' right edge, and a quarter bold line of space.
                Me.Y_Start = Me.Y_Start + Me.PrintLineSpacingNormal_Bold

                Graph.DrawLine(Pens.Gray, _
                               Me.X_Start, Me.Y_Start, _
                               CSng(Me.PrintFrame_Overview.Right - Me.PrintWidth * 0.02), Me.Y_Start)

                Me.Y_Start = Me.Y_Start + Me.PrintLineSpacingNormal_Bold * 0.25
                '------------------------------------------------------------------------------

            End If
            '------------------------------------------------------------------------------

            '******************************************************************************

            'Array initial ZURÜCKSETZEN - da in 'Select case' Werte festgelegt werden
            ReDim TextString(0)
            ' Both work arrays shrink to one empty element before each sub-table so entries of the
            ' previous sub-table cannot reappear. If the category arrays are Nothing or differ in
            ' length they stay like this, and the zero amount makes the sub-table count as empty.
            ReDim TextAmount(0)

            'Festlegung der Array-Größe + Abbilden des Inhaltes
            '------------------------------------------------------------------------------
            Select Case Me.Index_Tab

                ' Income: names and amounts are copied pairwise. The copy happens only when both
                ' arrays have the same upper bound, so a name is never paired with a missing
                ' amount.
                Case 0

                    '*** 'Index_Tab = 0' = 'Übersicht: Einnahmen
                    '*** Hinweis: für SPEZIELLE ANFORDERUNGEN sind Änderungen vorzunehmen!!
                    If Not IsNothing(Me.Sum_NameInc) Then

                        'überprüfen, dass Anzahl der Zeilen übereinstimmen ('Sum_Name...)
                        If UBound(Me.Sum_NameInc) = UBound(Me.Sum_AmountInc) Then

                            ' ReDim Preserve grows both arrays by one element per category, so
                            ' after the loop each holds exactly UBound + 1 entries.
                            For i = 0 To UBound(Me.Sum_NameInc)

                                ReDim Preserve TextString(i)
                                ReDim Preserve TextAmount(i)

                                TextString(i) = Me.Sum_NameInc(i)
                                TextAmount(i) = Me.Sum_AmountInc(i)

                            Next

                        End If

                    End If

                ' Fixed expenses: same pairwise copy from their own name and amount arrays.
                Case 1

                    '*** 'Index_Tab = 1' = 'Übersicht: fixe Ausgaben
                    '*** Hinweis: für SPEZIELLE ANFORDERUNGEN sind Änderungen vorzunehmen!!
                    If Not IsNothing(Me.Sum_NameExpFix) Then

                        'überprüfen, dass Anzahl der Zeilen übereinstimmen ('Sum_Name...)
                        If UBound(Me.Sum_NameExpFix) = UBound(Me.Sum_AmountExpFix) Then

                            For i = 0 To UBound(Me.Sum_NameExpFix)

                                ReDim Preserve TextString(i)
                                ReDim Preserve TextAmount(i)

                                TextString(i) = Me.Sum_NameExpFix(i)
                                TextAmount(i) = Me.Sum_AmountExpFix(i)

                            Next

                        End If

                    End If

                ' Variable expenses: same pairwise copy.
                Case 2

                    '*** 'Index_Tab = 2' = 'Übersicht: variable Ausgaben
                    '*** Hinweis: für SPEZIELLE ANFORDERUNGEN sind Änderungen vorzunehmen!!
                    If Not IsNothing(Me.Sum_NameExpVar) Then

                        'überprüfen, dass Anzahl der Zeilen übereinstimmen ('Sum_Name...)
                        If UBound(Me.Sum_NameExpVar) = UBound(Me.Sum_AmountExpVar) Then

                            For i = 0 To UBound(Me.Sum_NameExpVar)

                                ReDim Preserve TextString(i)
                                ReDim Preserve TextAmount(i)

                                TextString(i) = Me.Sum_NameExpVar(i)
                                TextAmount(i) = Me.Sum_AmountExpVar(i)

                            Next

                        End If

                    End If

                ' Index_Tab is always 0 to 2 at this point, because values above 2 already left
                ' the loop at its top.
                Case Else

                    Exit Sub

            End Select
            '------------------------------------------------------------------------------

            'Vorhandene Werte abbilden?
            If TextAmount(0) > 0 Then

                '*** Eintrag der Tabelle
                '------------------------------------------------------------------------------
                Do

                    'Bedingung zum Durchlaufen des 'Sub-Tabellen'-Eintrags erfüllt? (index)
                    If Me.Index_Zeile > UBound(TextString) Then

                        'Sub-Tabelle erhöhen - 1
                        Me.Index_Tab = Me.Index_Tab + 1

                        'Zeile zurücksetzen
                        Me.Index_Zeile = 0

                        ' Every row of this sub-table is printed: move to the next sub-table and
                        ' restart at row 0 so its heading is drawn. Rows are printed only when the
                        ' first amount is above zero; otherwise the Else branch below skips the
                        ' sub-table after its heading.
                        Exit Do

                    End If

                    'Abbilden des Inhalts-Spalte 1
                    '--------------------------------------------------------------------------
                    Graph.DrawString(TextString(Me.Index_Zeile), _
                                     Me.DruckFontMittel, _
                                     Brushes.Black, _
                                     Me.X_Start, Me.Y_Start)
                    '--------------------------------------------------------------------------

                    'Einträge der Tabellen
                    '--------------------------------------------------------------------------

                    'SPALTE 2
                    Graph.FillRectangle(Brushes.White, _
                                        CSng(Me.PrintFrame_TablePage1.Right - _
                                        Me.PrintFrame_TablePage1.Width / 2), Me.Y_Start, _
                                        CSng(Me.PrintFrame_TablePage1.Width / 2), _
                                        Graph.MeasureString("X", DruckFontMittel).Height)

                    ' The white box just drawn over the right half of the frame on this row erases
                    ' any part of a long category name that ran past the middle, before the amount
                    ' is printed there.
                    NumFormatCurr = "0.00"
                    ' Amount right-aligned at 80 % of the frame width and currency at 85 %, the
                    ' same edges as the overview box, so the figures line up.
                    Graph.DrawString(Format(TextAmount(Me.Index_Zeile), NumFormatCurr), _
                                     Me.DruckFontMittel, _
                                     Brushes.Black, _
                                     Me.PrintFrame_TablePage1.Left + 0.8 * Me.PrintFrame_TablePage1.Width - _
                                     Graph.MeasureString(Format(TextAmount(Me.Index_Zeile), _
                                                                NumFormatCurr), _
                                                         Me.DruckFontMittel).Width, _
                                     Me.Y_Start)

                    'SPALTE 3: Währung
                    Graph.DrawString(MainOptions.DefCurr.Name, Me.DruckFontMittel, Brushes.Black, _
                                     Me.PrintFrame_TablePage1.Left + 0.85 * Me.PrintFrame_TablePage1.Width, Me.Y_Start)
                    '--------------------------------------------------------------------------

                    Me.Y_Start = Me.Y_Start + Me.PrintLineSpacingNormal

                    '*** Warum eine Zeile nicht abbilden?
                    'Übergang auf die nächste Druck-Seite!
                    '--------------------------------------------------------------------------
                    If Me.Y_Start >= Me.PrintFrame_TablePageX.Bottom - _
                                     Graph.MeasureString("X", Me.DruckFontMittel).Height Then

                        ' The break fires when the next row would start within one text height of
                        ' the frame bottom. The row just drawn is counted first, so the next sheet
                        ' continues with the following row; since Index_Zeile is no longer 0, the
                        ' heading is not repeated.
                        Me.Index_Zeile = Me.Index_Zeile + 1

                        'eine Zeile weniger abgebildet!
                        'Muss die Übergabe auf die nächste Reihe erfolgen?
                        'Dann: Übergabe durchführen!
                        '--------------------------------------------------------------------------
                        If Me.Index_Tab = 2 Then

                            'variable Ausgaben

                            'mindestens noch eine Zeile bei variabler Ausgabe
                            If Me.Index_Zeile <= UBound(TextString) Then

                                'aktuelle Daten wurden nicht ausgedruckt!
                                Fertig = False
                                ' Variable expenses with rows still left: continue on the next
                                ' sheet half a bold line below the frame top.
                                Me.Y_Start = Me.PrintFrame_TablePageX.Top + _
                                             0.5 * Me.PrintLineSpacingNormal_Bold

                            Else

                                ' The break came exactly after the last row of the last sub-table,
                                ' so the section reports finished instead of requesting a sheet
                                ' with nothing left for it.
                                Fertig = True

                            End If

                        Else

                            'aktuelle Daten wurden nicht ausgedruckt!
                            Fertig = False
                            ' Income or fixed expenses always go to the next sheet, even if the
                            ' break came after their last row. The next call then finds
                            ' Index_Zeile past the end and moves straight on to the following
                            ' sub-table.
                            Me.Y_Start = Me.PrintFrame_TablePageX.Top + _
                                         0.5 * Me.PrintLineSpacingNormal_Bold

                        End If
                        '--------------------------------------------------------------------------

                        Exit Sub

                    Else

                        ' Room remains: advance to the next row on this sheet.
                        Me.Index_Zeile = Me.Index_Zeile + 1

                    End If
                    '--------------------------------------------------------------------------

                Loop
                '------------------------------------------------------------------------------

            Else

                'abbrechen
                'kein Eintrag noch vorhanden für Kategorie in aktueller Tabelle
                Me.Index_Tab = Me.Index_Tab + 1

                'Zeilen-Index zurücksetzen
                Me.Index_Zeile = 0

            End If
            '******************************************************************************

        Loop
        '------------------------------------------------------------------------------

    End Sub

#End Region

#Region "Druck-Routine - Drucke die Tabellen - Gesamt-Auflistung"

    '*** 'Drucken_TabellenGesamt' - Routine zum Drucken der Tabellen - Gesamt-Auflistung
    Private Sub Drucken_TabellenGesamt(ByRef Graph As Graphics, _
                                       ByRef Fertig As Boolean)

        '*********************************************************************
        '*** ALLGEMEINE VORBERECHNUNGEN...

        '*** Initialisierung der Variable(n)
        '------------------------------------------------------------------------------

        'Variable 1: erstellen eines Text-Farbobjektes
        Dim FontColorBlack As New System.Drawing.Pen(System.Drawing.Color.Black)

        'Variable 2: Sortierung der Auswertungs-Tabelle
        Dim SortView(2) As DataView

        'Variable 3: Datum
        Dim Datum As Date

        'Variable 4: Grenzwert - Y-Position
        Dim Limit_Y As Single

        '------------------------------------------------------------------------------

        '*** Übertragung der Kopfzeile
        If Me.Index_Zeile = 0 And _
           Me.Index_Tab = 0 Then

            '*** Startpositionen definieren (GENERELL)
            'Y-Achse - Startposition

            'Bedingung - Überschrift der Zusammenfassung?
            If Me.chkTabOverview.Checked = False Then
                'Keine Angabe einer Zusammenfassung (Tabelle):
                '-> Bedingung: 'TabelleZusammenfassung' deaktiviert
                '-----------------------------------------------------
                Me.Y_Start = Me.PrintFrame_TablePage1.Top
            Else
                ' The summary left Y_Start below its last row, so one bold line of space is added.
                ' Without the summary, the listing starts at the page-1 frame top.
                Me.Y_Start = Me.Y_Start + Me.PrintLineSpacingNormal_Bold
            End If

            ' The header band, the first sub-table heading with its rule and gaps, and one entry
            ' row must all fit; otherwise the whole header goes to the next sheet.
            Limit_Y = Me.PrintFrame_TablePageX.Bottom - _
                      (Graph.MeasureString("X", DruckFontMittel).Height + _
                       Me.PrintLineSpacingNormal_Bold * 0.25 + _
                       Me.PrintLineSpacingNormal_Bold + _
                       Graph.MeasureString("X", DruckFontMittel_Fett).Height + _
                       Me.PrintLineSpacingNormal_Bold * 0.5 + _
                       Me.PrintLineSpacingNormal_Bold * Me.RelKopfHoehe)

            If Me.Y_Start > Limit_Y Then

                'aktuelle Daten wurden nicht ausgedruckt!
                Fertig = False
                ' Y_Start is parked one bold line above the later-sheet frame top. With the
                ' summary enabled, the next call adds that line back and starts exactly at the
                ' frame top. Both counters stay 0, so this header branch runs again on the next
                ' sheet.
                Me.Y_Start = Me.PrintFrame_TablePageX.Top - _
                             Me.PrintLineSpacingNormal_Bold

                Exit Sub

            End If

            '*** abbilden Druck-Rahmen für den Kopf
            Graph.FillRectangle(Brushes.LightGray, _
                                Me.PrintBorderLeft, Me.Y_Start, _
                                Me.PrintFrame_Head.Width, _
                                Me.PrintLineSpacingNormal_Bold * Me.RelKopfHoehe)

            ' Gray title band as wide as the main header and 1.5 bold lines tall, outlined in
            ' black.
            Graph.DrawRectangle(FontColorBlack, _
                                Me.PrintBorderLeft, Me.Y_Start, _
                                Me.PrintFrame_Head.Width, _
                                Me.PrintLineSpacingNormal_Bold * Me.RelKopfHoehe)
            '------------------------------------------------------------------------------

            '*** abbilden Kopfzeile
            'Y-Achse - Startposition
            Me.Y_Start = Me.Y_Start + _
                         Me.PrintLineSpacingNormal_Bold * RelKopfHoehe / 2 - _
                         Graph.MeasureString("X", DruckFontMittel_Fett).Height / 2

            ' Title text in the UI language, vertically centred in the band.
            Select Case MainOptions.Language

                Case "Deutsch"

                    Graph.DrawString("Gesamtauflistung der Einnahmen und Ausgaben", _
                                     Me.DruckFontMittel_Fett, _
                                     Brushes.Black, _
                                     CSng(Me.PrintFrame_TablePage1.Left), Me.Y_Start)
                Case "English"

                    Graph.DrawString("Overallview of income and expenses", _
                                     Me.DruckFontMittel_Fett, _
                                     Brushes.Black, _
                                     CSng(Me.PrintFrame_TablePage1.Left), Me.Y_Start)

                Case "Espanol"

                    Graph.DrawString("Visualización de ingresos y egresos", _
                                     Me.DruckFontMittel_Fett, _
                                     Brushes.Black, _
                                     CSng(Me.PrintFrame_TablePage1.Left), Me.Y_Start)

                Case Else

                    Graph.DrawString("Gesamtauflistung der Einnahmen und Ausgaben", _
                                     Me.DruckFontMittel_Fett, _
                                     Brushes.Black, _
                                     CSng(Me.PrintFrame_TablePage1.Left), Me.Y_Start)

            End Select

            '------------------------------------------------------------------------------

            '*** Startpositionen neu definieren (GENERELL) - jetzt: Einträge!
            Me.Y_Start = Me.Y_Start + _
                         Graph.MeasureString("X", DruckFontMittel_Fett).Height / 2 - _
                         Me.PrintLineSpacingNormal_Bold * RelKopfHoehe / 2 + _
                         Me.PrintLineSpacingNormal_Bold * RelKopfHoehe + _
                         Me.PrintLineSpacingNormal_Bold * 0.5
        End If

        '*** Daten sortieren
        SortView(0) = New DataView(Me.TableViewEvalInc)
        ' Each call wraps the three evaluation tables in new DataViews. Because the sort order is
        ' rebuilt identically on every sheet, Index_Zeile keeps pointing into the same order as
        ' long as the main form's grids are unchanged.
        SortView(1) = New DataView(Me.TableViewEvalExpFix)
        SortView(2) = New DataView(Me.TableViewEvalExpVar)

        'sortieren nach den selektierten Spalten der Tabelle(n)
        Try
            ' The views sort by the column the user sorted in the main form's grids, so the
            ' printout matches the screen order. If a grid has no sorted column, SortedColumn is
            ' Nothing and the NullReferenceException is swallowed. An exception on one line also
            ' skips the lines after it, leaving those views in table order.
            SortView(0).Sort = FormMain.dgvIncome.SortedColumn.Name
            SortView(1).Sort = FormMain.dgvExpFix.SortedColumn.Name
            SortView(2).Sort = FormMain.dgvExpVar.SortedColumn.Name
        Catch ex As Exception
            'Den Fehler Abfangen der auftritt wenn beim Sortieren einer Tabelle noch keine Zeilen vorhanden sind
            ' SortedColumn ist nicht definiert --> "System.NullReferenceException"
        End Try

        '*** Startpositionen definieren (GENERELL)
        'X-Achse - Start- und Zwischenpositionen
        Me.X_Start = Me.PrintFrame_TablePageX.Left + _
                     Me.PrintWidth * 0.02

        ' Sheet-spanning loop like the summary's: Index_Tab selects income, fixed or variable
        ' expenses, and Index_Zeile the next row of that view.
        Do

            'index_tab - Bedingung zum Durchlaufen der 'Sub-Tabellen'
            If Me.Index_Tab > 2 Then

                ' Finished: both counters return to 0 for the sections that follow.
                Fertig = True
                Me.Index_Zeile = 0

                'Sub-Tabelle zurücksetzen
                Me.Index_Tab = 0

                Exit Do

            End If

            'index_zeile - Tabellen-Name angeführt?
            If Me.Index_Zeile = 0 Then

                'abbilden den Tabellen-Namen..
                If Me.Index_Tab > 0 Then Me.Y_Start = Me.Y_Start + Me.PrintLineSpacingNormal_Bold
                ' Each later heading needs room for itself, its rule and gap, and one entry row.
                ' The header band is no longer counted once it is printed.
                Limit_Y = Me.PrintFrame_TablePageX.Bottom - _
                          (Graph.MeasureString("X", DruckFontMittel).Height + _
                           Me.PrintLineSpacingNormal_Bold * 0.25 + _
                           Me.PrintLineSpacingNormal_Bold + _
                           Graph.MeasureString("X", DruckFontMittel_Fett).Height + _
                           Me.PrintLineSpacingNormal_Bold * 0.5)

                ' Too low on the sheet for a new heading: defer it to the next sheet.
                If Me.Y_Start > Limit_Y Then

                    'aktuelle Daten wurden nicht ausgedruckt!
                    Fertig = False
                    ' The next sheet resumes with this same heading because Index_Zeile is still
                    ' 0.
                    Me.Y_Start = Me.PrintFrame_TablePageX.Top + _
                                 0.5 * Me.PrintLineSpacingNormal_Bold

                    Exit Do

                Else

                    ' Heading text chosen by Index_Tab in the UI language.
                    Select Case MainOptions.Language

                        Case "Deutsch"

                            Graph.DrawString(Me.TabName_Deutsch(Me.Index_Tab), _
                                             Me.DruckFontMittel_Fett, Brushes.Black, _
                                             Me.X_Start, Me.Y_Start)

                        Case "English"

                            Graph.DrawString(Me.TabName_English(Me.Index_Tab), _
                                             Me.DruckFontMittel_Fett, Brushes.Black, _
                                             Me.X_Start, Me.Y_Start)

                        Case "Espanol"

                            Graph.DrawString(Me.TabName_Espanol(Me.Index_Tab), _
                                             Me.DruckFontMittel_Fett, Brushes.Black, _
                                             Me.X_Start, Me.Y_Start)

                        Case Else

                            Graph.DrawString(Me.TabName_Deutsch(Me.Index_Tab), _
                                             Me.DruckFontMittel_Fett, Brushes.Black, _
                                             Me.X_Start, Me.Y_Start)

                    End Select

                End If

                ' Gray rule under the heading, then a quarter bold line before the first row.
                Me.Y_Start = Me.Y_Start + Me.PrintLineSpacingNormal_Bold

                Graph.DrawLine(Pens.Gray, _
                               Me.X_Start, Me.Y_Start, _
                               CSng(Me.PrintFrame_Overview.Right - Me.PrintWidth * 0.02), Me.Y_Start)

                Me.Y_Start = Me.Y_Start + Me.PrintLineSpacingNormal_Bold * 0.25

            End If

            '******************************************************************************
            'Ist in der Tabelle überhaupt ein Eintrag vorhanden (Anzahl Zeilen)?
            If SortView(Me.Index_Tab).Count > 0 Then

                ' Rows are read by position from the sorted view: item 0 first column, item 1
                ' second, item 2 a date, item 3 the amount and item 4 the currency text. A view
                ' with no rows gets only its heading, and the Else branch moves on to the next
                ' sub-table.
                Do

                    'Bedingung zum Durchlaufen des 'Sub-Tabellen'-Eintrag
                    If Me.Index_Zeile > SortView(Me.Index_Tab).Count - 1 Then

                        'Sub-Tabelle erhöhen - 1
                        Me.Index_Tab = Me.Index_Tab + 1

                        'Zeilen-Index zurücksetzen
                        Me.Index_Zeile = 0

                        ' End of this view: next sub-table, row 0, so the following heading gets
                        ' printed.
                        Exit Do

                    End If

                    '*** SPALTE 1
                    '------------------------------------------------------------------------------
                    Graph.DrawString(CStr(SortView(Me.Index_Tab)(Me.Index_Zeile)(0)), _
                                     Me.DruckFontMittel, _
                                     Brushes.Black, _
                                     Me.X_Start, Me.Y_Start)
                    '------------------------------------------------------------------------------


                    '*** SPALTE 2
                    '------------------------------------------------------------------------------
                    Graph.FillRectangle(Brushes.White, _
                                        Me.PrintFrame_TablePage1.Left + Me.PrintColumnWidth(0), Me.Y_Start, _
                                        Me.PrintColumnWidth(1), _
                                        Graph.MeasureString("X", DruckFontMittel).Height)

                    ' Column two starts PrintColumnWidth(0) right of the frame edge: 262.5 for a
                    ' 650-wide frame at 100. The white box drawn just before it erases any
                    ' overflow of column-one text.
                    Graph.DrawString(CStr(SortView(Me.Index_Tab)(Me.Index_Zeile)(1)), _
                                     Me.DruckFontMittel, Brushes.Black, _
                                     Me.PrintFrame_TablePage1.Left + Me.PrintColumnWidth(0), Me.Y_Start)
                    '------------------------------------------------------------------------------

                    '*** SPALTE 3 - Datum
                    'Datum abbilden
                    '------------------------------------------------------------------------------
                    Graph.FillRectangle(Brushes.White, _
                                        Me.PrintFrame_TablePage1.Left + Me.PrintColumnWidth(0) + Me.PrintColumnWidth(1), Me.Y_Start, _
                                        Me.PrintColumnWidth(2), _
                                        Graph.MeasureString("X", DruckFontMittel).Height)

                    ' The third column is converted with CDate, so item 2 must hold something
                    ' convertible to a date. CStr then prints it in the current culture's date
                    ' form.
                    Datum = CDate(SortView(Me.Index_Tab)(Me.Index_Zeile)(2))
                    Graph.DrawString(CStr(Datum), _
                                     Me.DruckFontMittel, Brushes.Black, _
                                     Me.PrintFrame_TablePage1.Left + Me.PrintColumnWidth(0) + Me.PrintColumnWidth(1), Me.Y_Start)
                    '------------------------------------------------------------------------------

                    '*** SPALTE - Betrag
                    'Betrag abbilden
                    '------------------------------------------------------------------------------
                    Graph.FillRectangle(Brushes.White, _
                                        Me.PrintFrame_TablePage1.Left + Me.PrintColumnWidth(0) + Me.PrintColumnWidth(1) + Me.PrintColumnWidth(2), Me.Y_Start, _
                                        Me.PrintColumnWidth(3), _
                                        Graph.MeasureString("X", DruckFontMittel).Height)

                    ' The amount is converted to Single and right-aligned at 80 % of the frame
                    ' width, the same edge as in the summary. Its white box covers column four
                    ' (455 to 552.5 in the example), and the currency text from item 4 starts at
                    ' 85 %.
                    Graph.DrawString(Format(CSng(SortView(Me.Index_Tab)(Me.Index_Zeile)(3)), _
                                            "0.00"), _
                                     Me.DruckFontMittel, Brushes.Black, _
                                     Me.PrintFrame_TablePage1.Left + 0.8 * Me.PrintFrame_TablePage1.Width - _
                                     Graph.MeasureString(Format(CSng(SortView(Me.Index_Tab)(Me.Index_Zeile)(3)), _
                                            "0.00"), Me.DruckFontMittel).Width, Me.Y_Start)
                    '------------------------------------------------------------------------------

                    '*** SPALTE - Währung
                    'Abbilden Währung
                    '------------------------------------------------------------------------------
                    Graph.DrawString(CStr(SortView(Me.Index_Tab)(Me.Index_Zeile)(4)), _
                                     Me.DruckFontMittel, Brushes.Black, _
                                     Me.PrintFrame_TablePage1.Left + 0.85 * Me.PrintFrame_TablePage1.Width, Me.Y_Start)
                    '------------------------------------------------------------------------------

                    Me.Y_Start = Me.Y_Start + Me.PrintLineSpacingNormal

                    '*** Warum eine Zeile nicht abbilden?
                    'Übergang auf die nächste Druck-Seite!
                    '------------------------------------------------------------------------------
                    If Me.Y_Start > _
                       Me.PrintFrame_TablePageX.Bottom - _
                       Graph.MeasureString("X", Me.DruckFontMittel).Height Then

                        ' The row is counted before deciding, so the next sheet continues with the
                        ' next row. Unlike the summary, this break test uses a strict
                        ' greater-than.
                        Me.Index_Zeile = Me.Index_Zeile + 1

                        'eine Zeile weniger abgebildet!
                        'Muss die Übergabe auf die nächste Reihe erfolgen?
                        'Dann: Übergabe durchführen!
                        '--------------------------------------------------------------------------
                        If Me.Index_Tab = 2 Then

                            'variable Ausgaben

                            'mindestens noch eine Zeile bei variabler Ausgabe
                            If Me.Index_Zeile <= SortView(Me.Index_Tab).Count - 1 Then

                                'aktuelle Daten wurden nicht ausgedruckt!
                                Fertig = False
                                ' Variable expenses with rows still left: continue on the next
                                ' sheet half a bold line below the frame top.
                                Me.Y_Start = Me.PrintFrame_TablePageX.Top + _
                                             0.5 * Me.PrintLineSpacingNormal_Bold

                            Else

                                ' The last row of the last view landed exactly at the break, so
                                ' the section reports completion instead of requesting another
                                ' sheet.
                                Fertig = True

                            End If

                        Else

                            'aktuelle Daten wurden nicht ausgedruckt!
                            Fertig = False
                            ' Income or fixed expenses: the next sheet resumes in this view, or
                            ' moves on from it if its rows are exhausted.
                            Me.Y_Start = Me.PrintFrame_TablePageX.Top + _
                                         0.5 * Me.PrintLineSpacingNormal_Bold

                        End If
                        '--------------------------------------------------------------------------

                        Exit Sub

                    Else

                        ' Room remains: advance to the next row of this view.
                        Me.Index_Zeile = Me.Index_Zeile + 1

                    End If
                    '------------------------------------------------------------------------------

                Loop

            Else

                'abbrechen!
                'kein Eintrag noch vorhanden für Kategorie in aktueller Tabelle
                Me.Index_Tab = Me.Index_Tab + 1

            End If
            '******************************************************************************

        Loop

    End Sub

#End Region

#Region "Druck-Routine - Drucke die Grafik - Übersicht"

    '*** 'Drucken_GraphUebers' - Routine, um die Übersicht der Verteilung zu drucken
    Private Sub Drucken_GraphUebers(ByRef Graph As Graphics, _
                                    ByRef Fertig As Boolean)

        '*********************************************************************
        '*** ALLGEMEINE VORBERECHNUNGEN...

        '*** Initialisierung der Variable(n)
        '------------------------------------------------------------------------------

        'Variable 1: Text-Array
        Dim TextString(4) As String

        'Variable 2: Säulen-Brush für Einnahmen
        Dim ColumnBrushInc As New SolidBrush(GraphicOptions.UebersSaeulenFarbe_1)

        'Variable 3: Säulen-Brush für fixe Ausgaben
        Dim ColumnBrushExpFix As New SolidBrush(GraphicOptions.UebersSaeulenFarbe_2)

        'Variable 4: Säulen-Brush für variable Ausgaben
        Dim ColumnBrushExpVar As New SolidBrush(GraphicOptions.UebersSaeulenFarbe_3)

        'Variable 5: Säulen-Brush für Überschuss/Fehlbetrag
        Dim ColumnBrushProfit_Loss As New SolidBrush(GraphicOptions.UebersSaeulenFarbe_4)

        'Variable 6 + 7: Aufrundungs-Variablen
        Dim RoundUpMax As Single, RoundUpMin As Single

        'Variable 8: Farbeinstellung
        Dim PenColor As New Pen(Color.Black)

        'Variable 9: Rechteck - Geometrie (für Einnahmen/Ausgaben-Bewertung)
        Dim tmpRectUebersGeometrie As Rectangle

        'Variablen 10 + 11: Spalten-Breite
        Dim Diagramm_Spalte_Width As Single, Diagramm_Spalte_Spacing As Single

        'Variable 12: Schatten-Anpassung - Spalte im Diagramm
        Dim Diagramm_Schatten As Single

        'Variable 13: Grenzwert - Y-Position
        Dim Limit_Y As Single

        '------------------------------------------------------------------------------

        'Bedingung - Überschrift der Tabelle 'Übersicht'... und 'Tabelle - Gesamt'?
        '------------------------------------------------------------------------------
        If Me.chkTabOverview.Checked = False And _
           Me.chkTabAll.Checked = False Then
            'Keine Angabe einer Zusammenfassung (Übersicht) bzw. Tabelle - Gesamt:
            '-> Bedingung: 'TabelleZusammenfassung' bzw. 'TabelleGesamt' deaktiviert
            '---------------------------------------------------------------------
            Me.Y_Start = Me.PrintFrame_TablePage1.Top
        Else
            ' Starts one bold line below wherever the table sections stopped on this sheet. With
            ' both table sections off, it begins at the page-1 frame top.
            Me.Y_Start = Me.Y_Start + Me.PrintLineSpacingNormal_Bold
        End If
        '------------------------------------------------------------------------------

        '------------------------------------------------------------------------------
        Limit_Y = Me.PrintFrame_TablePageX.Top + (Me.PrintFrame_TablePageX.Height / 2)

        'Reicht aus Platz - obere Hälfte des Formats...?
        '-----------------------------------------------------------------------------
        If Me.Y_Start > Limit_Y Then

            ' The chart frame is half the later-sheet frame height, so it fits only if Y_Start is
            ' at most the middle of that frame: top + H/2 + H/2 ends at the bottom. Otherwise it
            ' goes to the next sheet, where the next call adds one bold line before drawing.
            Me.Y_Start = Me.PrintFrame_TablePageX.Top
            Fertig = False

            Exit Sub

        End If
        '------------------------------------------------------------------------------

        '*** Texte definieren
        '------------------------------------------------------------------------------
        Select Case MainOptions.Language
            ' Column labels: income, fixed, variable, then deficit or surplus for the balance
            ' column.
            Case "Deutsch"

                TextString(0) = "Einnahmen"
                TextString(1) = "fixe Ausg."
                TextString(2) = "variable Ausg."
                TextString(3) = "Fehlbetrag"
                TextString(4) = "Überschuss"

            Case "English"

                TextString(0) = "Income"
                TextString(1) = "Fix Exp."
                TextString(2) = "Variable Exp."
                TextString(3) = "Loss"
                TextString(4) = "Profit"

            Case "Espanol"

                TextString(0) = "Ingresos"
                TextString(1) = "Gastos fijos"
                TextString(2) = "Gastos variables"
                TextString(3) = "Pérdidas"
                TextString(4) = "Ganancias"
            Case Else

                TextString(0) = "Einnahmen"
                TextString(1) = "fixe Ausg."
                TextString(2) = "variable Ausg."
                TextString(3) = "Fehlbetrag"
                TextString(4) = "Überschuss"

        End Select
        '------------------------------------------------------------------------------

        '*** Ziel: einen neuen Rahmen erstellen (in der oberen Hälfte des Formats)
        '    für die Zusammenfassung des Tabellen
        '------------------------------------------------------------------------------

        '*** Definition Rahmen für die Verteilung von...
        'Einnahmen
        'fixe Ausgaben
        'variable Ausgaben
        '------------------------------------------------------------------------------
        tmpRectUebersGeometrie = New Rectangle(Me.PrintFrame_TablePageX.Left, _
                                               CInt(Me.Y_Start), _
                                               Me.PrintFrame_TablePageX.Width, _
                                               CInt(CSng(Me.PrintFrame_TablePageX.Height / 2)))
        'Rahmen einzeichnen...
        Graph.DrawRectangle(PenColor, tmpRectUebersGeometrie)
        '------------------------------------------------------------------------------

        '*** Ab jetzt: Arbeit mit dem neuen, definierten Rahmen!
        'Einnahmen
        'fixe Ausgaben
        'variable Ausgaben
        '------------------------------------------------------------------------------

        '*** Sind Informationen im Speicher für aktuelle Tabelle vorhanden?
        'Einnahmen
        'fixe Ausgaben
        'variable Ausgaben
        '------------------------------------------------------------------------------
        If Me.EvalSumInc = 0 And _
           Me.EvalSumExpFix = 0 And _
           Me.EvalSumExpVar = 0 Then

            ' All three sums are zero: only the empty frame is printed and the section counts as
            ' finished. This exit also guarantees RoundUpMax is above zero in the non-negative
            ' scaling below, because at least one of the non-negative values is then positive.
            Fertig = True
            Exit Sub

        End If
        '------------------------------------------------------------------------------

        '*** Größten Wert ermitteln...
        '------------------------------------------------------------------------------
        RoundUpMax = Math.Max(Me.EvalSumInc, Me.EvalSumExpFix)
        ' RoundUpMax and RoundUpMin are the largest and smallest of income, fixed, variable and
        ' the balance income - (fixed + variable). A negative RoundUpMin means part of the chart
        ' must lie below the zero line.
        RoundUpMax = Math.Max(RoundUpMax, Me.EvalSumExpVar)
        'Fehlbetrag-Überschuss mit einbeziehen (eigentlich nur eventuell...)
        RoundUpMax = Math.Max(RoundUpMax, Me.EvalSumInc - (Me.EvalSumExpFix + Me.EvalSumExpVar))

        '*** Kleinsten Wert ermitteln...
        '------------------------------------------------------------------------------
        RoundUpMin = Math.Min(Me.EvalSumInc, Me.EvalSumExpFix)
        ' For income 1500, fixed 1200 and variable 500 the balance is -200, so RoundUpMax is 1500
        ' and RoundUpMin is -200.
        RoundUpMin = Math.Min(RoundUpMin, Me.EvalSumExpVar)
        'Fehlbetrag-Überschuss mit einbeziehen (eigentlich nur eventuell...)
        RoundUpMin = Math.Min(RoundUpMin, Me.EvalSumInc - (Me.EvalSumExpFix + Me.EvalSumExpVar))

        '*** Start-Koordinaten festlegen
        'X-Achse...
        '------------------------------------------------------------------------------
        Me.X_Start = tmpRectUebersGeometrie.Left + _
                     tmpRectUebersGeometrie.Width * 0.02
        '------------------------------------------------------------------------------

        '*** Abstände der Säulen zueinander festlegen
        'X-Achse...
        '------------------------------------------------------------------------------
        Diagramm_Spalte_Spacing = tmpRectUebersGeometrie.Width * 0.17
        '------------------------------------------------------------------------------

        '*** Breite Säule festlegen
        'X-Achse...
        '------------------------------------------------------------------------------
        Diagramm_Spalte_Width = tmpRectUebersGeometrie.Width * 0.12

        '*** Schatten-Effekt der Säule festlegen
        'X-Achse...
        '------------------------------------------------------------------------------
        Diagramm_Schatten = Diagramm_Spalte_Width * 0.08
        '------------------------------------------------------------------------------

        '*** Vorkehrungen vorgenommen...; Überprüfen:
        '***
        '***     Ist ein Fehlbetrag (negativer Wert) vorhanden?
        'Einnahmen
        'fixe Ausgaben
        'variable Ausgaben
        '------------------------------------------------------------------------------
        If RoundUpMin < 0 Then

            'Bestimmung - Start-Koordinate - X
            Me.X_Start = tmpRectUebersGeometrie.Left + _
                         Diagramm_Spalte_Spacing - _
                         Diagramm_Spalte_Width / 2

            'Bestimmung - Start-Koordinate - Y
            Me.Y_Start = tmpRectUebersGeometrie.Bottom - _
                         tmpRectUebersGeometrie.Height * 0.1 - _
                         (Me.EvalSumInc + Math.Abs(RoundUpMin)) / _
                         (RoundUpMax + Math.Abs(RoundUpMin)) * _
                         tmpRectUebersGeometrie.Height * 0.8

            'Schatten einsetzen (Option)
            If GraphicOptions.UebersSchatten = True Then
                ' Negative case: 80 % of the frame height spans max + |min|, and the zero line
                ' sits |min|/(max + |min|) of that above the 10 % bottom margin. With a frame 400
                ' high ending at 800 and the numbers above, the span covers 1700, the zero line is
                ' at 800 - 40 - 200/1700 × 320 = 722.4, and the income column top is at 760 - 320
                ' = 440.
                Graph.FillRectangle(Brushes.Gray, _
                                    Me.X_Start + Diagramm_Schatten, Me.Y_Start + Diagramm_Schatten, _
                                    Diagramm_Spalte_Width, _
                                    CSng(Me.EvalSumInc / (RoundUpMax + Math.Abs(RoundUpMin)) * _
                                    tmpRectUebersGeometrie.Height * 0.8 - Diagramm_Schatten))
            End If

            'Spalten einsetzen + aufrunden -> normieren auf einen 80%-igen Wert (-> 0.8)
            Graph.FillRectangle(ColumnBrushInc, _
                                Me.X_Start, Me.Y_Start, _
                                Diagramm_Spalte_Width, _
                                CSng(Me.EvalSumInc / (RoundUpMax + Math.Abs(RoundUpMin)) * _
                                tmpRectUebersGeometrie.Height * 0.8))
            ' Column height is value/(max + |min|) × 80 % of the frame height: 282.4 for income
            ' 1500 in the example. The column's bottom therefore lands exactly on the zero line at
            ' 722.4.
            Graph.DrawRectangle(PenColor, _
                                Me.X_Start, Me.Y_Start, _
                                Diagramm_Spalte_Width, _
                                CSng(Me.EvalSumInc / (RoundUpMax + Math.Abs(RoundUpMin)) * _
                                tmpRectUebersGeometrie.Height * 0.8))

            'Text - Einnahmen
            Me.Y_Start = 0.02 * tmpRectUebersGeometrie.Height + _
                         (tmpRectUebersGeometrie.Bottom - _
                          0.1 * tmpRectUebersGeometrie.Height - _
                          Math.Abs(RoundUpMin) / (Math.Abs(RoundUpMin) + RoundUpMax) * _
                          0.8 * tmpRectUebersGeometrie.Height)
            ' The label goes 2 % of the frame height below the zero line, left-aligned with its
            ' column.
            Graph.DrawString(TextString(0), Me.DruckFontMittel_Fett, Brushes.Black, _
                             Me.X_Start, Me.Y_Start)

            'Setzen der Start-Koordinaten (X-Achse)
            Me.X_Start = Me.X_Start + _
                         (tmpRectUebersGeometrie.Width - 2 * Diagramm_Spalte_Spacing) / 3

            'Bestimmung - Start-Koordinate - Y
            Me.Y_Start = tmpRectUebersGeometrie.Bottom - _
                         tmpRectUebersGeometrie.Height * 0.1 - _
                         (Me.EvalSumExpFix + Math.Abs(RoundUpMin)) / _
                         (RoundUpMax + Math.Abs(RoundUpMin)) * _
                         tmpRectUebersGeometrie.Height * 0.8

            'Schatten einsetzen (Option)
            If GraphicOptions.UebersSchatten = True Then
                ' Each shadow is drawn before its column, shifted right and down by 8 % of the
                ' column width and shortened by the same amount so it ends on the zero line. The
                ' coloured column drawn next covers most of it.
                Graph.FillRectangle(Brushes.Gray, _
                                    Me.X_Start + Diagramm_Schatten, Me.Y_Start + Diagramm_Schatten, _
                                    Diagramm_Spalte_Width, _
                                    CSng(Me.EvalSumExpFix / (RoundUpMax + Math.Abs(RoundUpMin)) * _
                                    tmpRectUebersGeometrie.Height * 0.8 - Diagramm_Schatten))
            End If

            'Spalten einsetzen + aufrunden -> normieren auf einen 80%-igen Wert (-> 0.8)
            Graph.FillRectangle(ColumnBrushExpFix, _
                                Me.X_Start, Me.Y_Start, _
                                Diagramm_Spalte_Width, _
                                CSng(Me.EvalSumExpFix / (RoundUpMax + Math.Abs(RoundUpMin)) * _
                                tmpRectUebersGeometrie.Height * 0.8))
            ' Columns step right by (width - 2 × spacing)/3 = 0.22 of the frame width. The first
            ' starts at 0.17 - 0.06 = 0.11, so the four columns start at 0.11, 0.33, 0.55 and 0.77
            ' of the width, and the last ends at 0.89.
            Graph.DrawRectangle(PenColor, _
                                Me.X_Start, Me.Y_Start, _
                                Diagramm_Spalte_Width, _
                                CSng(Me.EvalSumExpFix / (RoundUpMax + Math.Abs(RoundUpMin)) * _
                                tmpRectUebersGeometrie.Height * 0.8))

            'Text - fixe Ausgaben
            Me.Y_Start = 0.02 * tmpRectUebersGeometrie.Height + _
                         (tmpRectUebersGeometrie.Bottom - _
                          0.1 * tmpRectUebersGeometrie.Height - _
                          Math.Abs(RoundUpMin) / (Math.Abs(RoundUpMin) + RoundUpMax) * _
                          0.8 * tmpRectUebersGeometrie.Height)
            ' Fixed-expense label on the same line below the zero line.
            Graph.DrawString(TextString(1), Me.DruckFontMittel_Fett, Brushes.Black, _
                             Me.X_Start, Me.Y_Start)

            'Setzen der Start-Koordinaten (X-Achse)
            Me.X_Start = Me.X_Start + _
                         (tmpRectUebersGeometrie.Width - 2 * Diagramm_Spalte_Spacing) / 3

            'Bestimmung - Start-Koordinate - Y
            Me.Y_Start = tmpRectUebersGeometrie.Bottom - _
                         tmpRectUebersGeometrie.Height * 0.1 - _
                         (Me.EvalSumExpVar + Math.Abs(RoundUpMin)) / _
                         (RoundUpMax + Math.Abs(RoundUpMin)) * _
                         tmpRectUebersGeometrie.Height * 0.8

            'Schatten einsetzen (Option)
            If GraphicOptions.UebersSchatten = True Then
                Graph.FillRectangle(Brushes.Gray, _
                                    Me.X_Start + Diagramm_Schatten, Me.Y_Start + Diagramm_Schatten, _
                                    Diagramm_Spalte_Width, _
                                    CSng(Me.EvalSumExpVar / (RoundUpMax + Math.Abs(RoundUpMin)) * _
                                    tmpRectUebersGeometrie.Height * 0.8 - Diagramm_Schatten))
            End If

            'Spalten einsetzen + aufrunden -> normieren auf einen 80%-igen Wert (-> 0.8)
            Graph.FillRectangle(ColumnBrushExpVar, _
                                Me.X_Start, Me.Y_Start, _
                                Diagramm_Spalte_Width, _
                                CSng(Me.EvalSumExpVar / (RoundUpMax + Math.Abs(RoundUpMin)) * _
                                tmpRectUebersGeometrie.Height * 0.8))
            Graph.DrawRectangle(PenColor, _
                                Me.X_Start, Me.Y_Start, _
                                Diagramm_Spalte_Width, _
                                CSng(Me.EvalSumExpVar / (RoundUpMax + Math.Abs(RoundUpMin)) * _
                                tmpRectUebersGeometrie.Height * 0.8))

            'Text - variable Ausgaben
            Me.Y_Start = 0.02 * tmpRectUebersGeometrie.Height + _
                         (tmpRectUebersGeometrie.Bottom - _
                          0.1 * tmpRectUebersGeometrie.Height - _
                          Math.Abs(RoundUpMin) / (Math.Abs(RoundUpMin) + RoundUpMax) * _
                          0.8 * tmpRectUebersGeometrie.Height)
            ' Variable-expense label, likewise below the zero line.
            Graph.DrawString(TextString(2), Me.DruckFontMittel_Fett, Brushes.Black, Me.X_Start, Me.Y_Start)

            'Setzen der Start-Koordinaten (X-Achse)
            Me.X_Start = Me.X_Start + _
                         (tmpRectUebersGeometrie.Width - 2 * Diagramm_Spalte_Spacing) / 3

            'Bestimmung - Start-Koordinate - Y
            Me.Y_Start = tmpRectUebersGeometrie.Bottom - _
                         0.1 * tmpRectUebersGeometrie.Height - _
                         Math.Abs(RoundUpMin) / (Math.Abs(RoundUpMin) + RoundUpMax) * _
                         0.8 * tmpRectUebersGeometrie.Height

            'Schatten einsetzen (Option)
            If GraphicOptions.UebersSchatten = True Then
                ' Deficit column: it starts on the zero line and hangs downward by |min|/(max +
                ' |min|) × 80 % of the frame height (37.6 in the example), so it always ends
                ' exactly at 90 % of the frame height. Its shadow is shifted only sideways and
                ' lengthened by the shadow offset.
                Graph.FillRectangle(Brushes.Gray, _
                                    Me.X_Start + Diagramm_Schatten, Me.Y_Start, _
                                    Diagramm_Spalte_Width, _
                                    CSng(Math.Abs(RoundUpMin) / (RoundUpMax + Math.Abs(RoundUpMin)) * _
                                    tmpRectUebersGeometrie.Height * 0.8 + Diagramm_Schatten))
            End If

            'Spalten einsetzen + aufrunden -> normieren auf einen 80%-igen Wert (-> 0.8)
            Graph.FillRectangle(ColumnBrushProfit_Loss, _
                                Me.X_Start, Me.Y_Start, _
                                Diagramm_Spalte_Width, _
                                CSng(Math.Abs(RoundUpMin) / (RoundUpMax + Math.Abs(RoundUpMin)) * _
                                tmpRectUebersGeometrie.Height * 0.8))
            ' This black outline matches the other three columns.
            Graph.DrawRectangle(PenColor, _
                                Me.X_Start, Me.Y_Start, _
                                Diagramm_Spalte_Width, _
                                CSng(Math.Abs(RoundUpMin) / (RoundUpMax + Math.Abs(RoundUpMin)) * _
                                tmpRectUebersGeometrie.Height * 0.8))

            'Text - Fehlbetrag
            Me.Y_Start = tmpRectUebersGeometrie.Bottom - _
                         0.1 * tmpRectUebersGeometrie.Height - _
                         Math.Abs(RoundUpMin) / (Math.Abs(RoundUpMin) + RoundUpMax) * _
                         0.8 * tmpRectUebersGeometrie.Height - _
                         0.02 * tmpRectUebersGeometrie.Height - _
                         Graph.MeasureString("X", DruckFontMittel_Fett).Height
            ' Because this column hangs below the zero line, its label goes above that line, one
            ' text height plus 2 % of the frame height higher.
            Graph.DrawString(TextString(3), Me.DruckFontMittel_Fett, Brushes.Black, Me.X_Start, Me.Y_Start)

            'Setzen der Start-Koordinaten (X-Achse)
            Me.X_Start = tmpRectUebersGeometrie.Left + _
                         tmpRectUebersGeometrie.Width * 0.02

            'Bestimmung - End-Koordinate - Y
            Me.Y_Start = tmpRectUebersGeometrie.Bottom - _
                         0.1 * tmpRectUebersGeometrie.Height - _
                         Math.Abs(RoundUpMin) / (Math.Abs(RoundUpMin) + RoundUpMax) * _
                         0.8 * tmpRectUebersGeometrie.Height

            'Strich ziehen für den Fehlbetrag
            Graph.DrawLine(PenColor, _
                           CSng(Me.X_Start), CSng(Me.Y_Start), _
                           CSng(tmpRectUebersGeometrie.Right - 0.02 * tmpRectUebersGeometrie.Width), _
                           CSng(Me.Y_Start))

            'Werte abbilden (Optionsbox)
            If GraphicOptions.UebersWerteAnzeigen = True Then

                'Text - Einnahmen - Wert
                Me.X_Start = tmpRectUebersGeometrie.Left + _
                             Diagramm_Spalte_Spacing - _
                             Diagramm_Spalte_Width / 2

                ' Value texts sit one text height plus 2 % of the frame height above each column
                ' top. The zero line drawn just before spans from 2 % inside one frame side to 2 %
                ' inside the other.
                Me.Y_Start = tmpRectUebersGeometrie.Bottom - _
                             tmpRectUebersGeometrie.Height * 0.1 - _
                             (Me.EvalSumInc + Math.Abs(RoundUpMin)) / _
                             (RoundUpMax + Math.Abs(RoundUpMin)) * _
                             tmpRectUebersGeometrie.Height * 0.8 - _
                             tmpRectUebersGeometrie.Height * 0.02 - _
                             Graph.MeasureString("X", DruckFontMittel).Height

                ' Each value has two decimals followed by the default currency name.
                Graph.DrawString(Format(Me.EvalSumInc, "0.00") & " " & MainOptions.DefCurr.Name, Me.DruckFontMittel, _
                                 Brushes.Black, Me.X_Start, Me.Y_Start)

                'Text - fixe Ausgaben - Wert
                Me.X_Start = Me.X_Start + _
                             (tmpRectUebersGeometrie.Width - 2 * Diagramm_Spalte_Spacing) / 3

                Me.Y_Start = tmpRectUebersGeometrie.Bottom - _
                             tmpRectUebersGeometrie.Height * 0.1 - _
                             (Me.EvalSumExpFix + Math.Abs(RoundUpMin)) / _
                             (RoundUpMax + Math.Abs(RoundUpMin)) * _
                             tmpRectUebersGeometrie.Height * 0.8 - _
                             tmpRectUebersGeometrie.Height * 0.02 - _
                             Graph.MeasureString("X", DruckFontMittel).Height

                Graph.DrawString(Format(Me.EvalSumExpFix, "0.00") & " " & MainOptions.DefCurr.Name, Me.DruckFontMittel, _
                                 Brushes.Black, Me.X_Start, Me.Y_Start)

                'Text - variable Ausgaben - Wert
                Me.X_Start = Me.X_Start + _
                             (tmpRectUebersGeometrie.Width - 2 * Diagramm_Spalte_Spacing) / 3

                Me.Y_Start = tmpRectUebersGeometrie.Bottom - _
                             tmpRectUebersGeometrie.Height * 0.1 - _
                             (Me.EvalSumExpVar + Math.Abs(RoundUpMin)) / _
                             (RoundUpMax + Math.Abs(RoundUpMin)) * _
                             tmpRectUebersGeometrie.Height * 0.8 - _
                             tmpRectUebersGeometrie.Height * 0.02 - _
                             Graph.MeasureString("X", DruckFontMittel).Height

                Graph.DrawString(Format(Me.EvalSumExpVar, "0.00") & " " & MainOptions.DefCurr.Name, Me.DruckFontMittel, _
                                 Brushes.Black, Me.X_Start, Me.Y_Start)

                'Text - Fehlbetrag - Wert
                Me.X_Start = Me.X_Start + _
                             (tmpRectUebersGeometrie.Width - 2 * Diagramm_Spalte_Spacing) / 3

                ' The balance value goes at 92 % of the frame height, just under the end of the
                ' downward deficit column at 90 %.
                Me.Y_Start = tmpRectUebersGeometrie.Top + _
                             tmpRectUebersGeometrie.Height * 0.92

                ' The printed balance is income - (fixed + variable), which is negative in this
                ' branch.
                Graph.DrawString(Format(Me.EvalSumInc - (Me.EvalSumExpFix + Me.EvalSumExpVar), "0.00") & " " & MainOptions.DefCurr.Name, Me.DruckFontMittel, _
                                 Brushes.Black, Me.X_Start, Me.Y_Start)

            End If

        Else

            'Bestimmung - Start-Koordinate - X
            Me.X_Start = tmpRectUebersGeometrie.Left + _
                         Diagramm_Spalte_Spacing - _
                         Diagramm_Spalte_Width / 2

            'Bestimmung - Start-Koordinate - Y
            Me.Y_Start = tmpRectUebersGeometrie.Bottom - _
                         tmpRectUebersGeometrie.Height * 0.1 - _
                         Me.EvalSumInc / RoundUpMax * 0.8 * tmpRectUebersGeometrie.Height

            'Schatten einsetzen (Option)
            If GraphicOptions.UebersSchatten = True Then
                ' No negative values: the zero line is the 10 % bottom margin and each column is
                ' value/RoundUpMax × 80 % of the frame height. The largest value reaches 10 %
                ' below the frame top; income 2000 as the maximum in a frame 400 high gives a
                ' column 320 tall.
                Graph.FillRectangle(Brushes.Gray, _
                                    Me.X_Start + Diagramm_Schatten, Me.Y_Start + Diagramm_Schatten, _
                                    Diagramm_Spalte_Width, _
                                    CSng(Me.EvalSumInc / RoundUpMax * 0.8 * tmpRectUebersGeometrie.Height - _
                                    Diagramm_Schatten))
            End If

            'Spalten einsetzen + aufrunden -> normieren auf einen 80%-igen Wert (-> 0.8)
            Graph.FillRectangle(ColumnBrushInc, _
                                Me.X_Start, Me.Y_Start, _
                                Diagramm_Spalte_Width, _
                                CSng(Me.EvalSumInc / RoundUpMax * 0.8 * tmpRectUebersGeometrie.Height))
            ' Outline drawn over the filled income column.
            Graph.DrawRectangle(PenColor, _
                                Me.X_Start, Me.Y_Start, _
                                Diagramm_Spalte_Width, _
                                CSng(Me.EvalSumInc / RoundUpMax * 0.8 * tmpRectUebersGeometrie.Height))

            'Text - Einnahmen
            Me.Y_Start = tmpRectUebersGeometrie.Top + _
                         0.92 * tmpRectUebersGeometrie.Height
            ' In this branch all labels share one line at 92 % of the frame height, just under the
            ' baseline.
            Graph.DrawString(TextString(0), Me.DruckFontMittel_Fett, Brushes.Black, Me.X_Start, Me.Y_Start)

            'Setzen der Start-Koordinaten (X-Achse)
            Me.X_Start = Me.X_Start + _
                         (tmpRectUebersGeometrie.Width - 2 * Diagramm_Spalte_Spacing) / 3

            'Bestimmung - Start-Koordinate - Y
            Me.Y_Start = tmpRectUebersGeometrie.Bottom - _
                         tmpRectUebersGeometrie.Height * 0.1 - _
                         Me.EvalSumExpFix / RoundUpMax * 0.8 * tmpRectUebersGeometrie.Height

            'Schatten einsetzen (Option)
            If GraphicOptions.UebersSchatten = True Then
                Graph.FillRectangle(Brushes.Gray, _
                                    Me.X_Start + Diagramm_Schatten, Me.Y_Start + Diagramm_Schatten, _
                                    Diagramm_Spalte_Width, _
                                    CSng(Me.EvalSumExpFix / RoundUpMax * 0.8 * tmpRectUebersGeometrie.Height - _
                                    Diagramm_Schatten))
            End If

            'Spalten einsetzen + aufrunden -> normieren auf einen 80%-igen Wert (-> 0.8)
            Graph.FillRectangle(ColumnBrushExpFix, _
                                Me.X_Start, Me.Y_Start, _
                                Diagramm_Spalte_Width, _
                                CSng(Me.EvalSumExpFix / RoundUpMax * 0.8 * tmpRectUebersGeometrie.Height))
            Graph.DrawRectangle(PenColor, _
                                Me.X_Start, Me.Y_Start, _
                                Diagramm_Spalte_Width, _
                                CSng(Me.EvalSumExpFix / RoundUpMax * 0.8 * tmpRectUebersGeometrie.Height))

            'Text - fixe Ausgaben
            Me.Y_Start = tmpRectUebersGeometrie.Top + _
                         0.92 * tmpRectUebersGeometrie.Height
            Graph.DrawString(TextString(1), Me.DruckFontMittel_Fett, Brushes.Black, Me.X_Start, Me.Y_Start)

            'Setzen der Start-Koordinaten (X-Achse)
            Me.X_Start = Me.X_Start + _
                         (tmpRectUebersGeometrie.Width - 2 * Diagramm_Spalte_Spacing) / 3

            'Bestimmung - Start-Koordinate - Y
            Me.Y_Start = tmpRectUebersGeometrie.Bottom - _
                         tmpRectUebersGeometrie.Height * 0.1 - _
                         Me.EvalSumExpVar / RoundUpMax * 0.8 * tmpRectUebersGeometrie.Height

            'Schatten einsetzen (Option)
            If GraphicOptions.UebersSchatten = True Then
                Graph.FillRectangle(Brushes.Gray, _
                                    Me.X_Start + Diagramm_Schatten, Me.Y_Start + Diagramm_Schatten, _
                                    Diagramm_Spalte_Width, _
                                    CSng(Me.EvalSumExpVar / RoundUpMax * 0.8 * tmpRectUebersGeometrie.Height - _
                                    Diagramm_Schatten))
            End If

            'Spalten einsetzen + aufrunden -> normieren auf einen 80%-igen Wert (-> 0.8)
            Graph.FillRectangle(ColumnBrushExpVar, _
                                Me.X_Start, Me.Y_Start, _
                                Diagramm_Spalte_Width, _
                                CSng(Me.EvalSumExpVar / RoundUpMax * 0.8 * tmpRectUebersGeometrie.Height))
            Graph.DrawRectangle(PenColor, _
                                Me.X_Start, Me.Y_Start, _
                                Diagramm_Spalte_Width, _
                                CSng(Me.EvalSumExpVar / RoundUpMax * 0.8 * tmpRectUebersGeometrie.Height))

            'Text - variable Ausgaben
            Me.Y_Start = tmpRectUebersGeometrie.Top + _
                         0.92 * tmpRectUebersGeometrie.Height
            Graph.DrawString(TextString(2), Me.DruckFontMittel_Fett, Brushes.Black, Me.X_Start, Me.Y_Start)

            'Setzen der Start-Koordinaten (X-Achse)
            Me.X_Start = Me.X_Start + _
                         (tmpRectUebersGeometrie.Width - 2 * Diagramm_Spalte_Spacing) / 3

            'Bestimmung - Start-Koordinate - Y
            Me.Y_Start = tmpRectUebersGeometrie.Bottom - _
                         tmpRectUebersGeometrie.Height * 0.1 - _
                         (Me.EvalSumInc - Me.EvalSumExpVar - Me.EvalSumExpFix) / _
                         RoundUpMax * 0.8 * tmpRectUebersGeometrie.Height

            'Schatten einsetzen (Option)
            If GraphicOptions.UebersSchatten = True Then
                ' The fourth column is the surplus income - fixed - variable, scaled like the
                ' others. A surplus of zero gives a column of no height.
                Graph.FillRectangle(Brushes.Gray, _
                                    Me.X_Start + Diagramm_Schatten, Me.Y_Start + Diagramm_Schatten, _
                                    Diagramm_Spalte_Width, _
                                    CSng((Me.EvalSumInc - Me.EvalSumExpVar - Me.EvalSumExpFix) / _
                                    RoundUpMax * 0.8 * tmpRectUebersGeometrie.Height - _
                                    Diagramm_Schatten))
            End If

            'Spalten einsetzen + aufrunden -> normieren auf einen 80%-igen Wert (-> 0.8)
            Graph.FillRectangle(ColumnBrushProfit_Loss, _
                                Me.X_Start, Me.Y_Start, _
                                Diagramm_Spalte_Width, _
                                CSng((Me.EvalSumInc - Me.EvalSumExpVar - Me.EvalSumExpFix) / _
                                RoundUpMax * 0.8 * tmpRectUebersGeometrie.Height))
            Graph.DrawRectangle(PenColor, _
                                Me.X_Start, Me.Y_Start, _
                                Diagramm_Spalte_Width, _
                                CSng((Me.EvalSumInc - Me.EvalSumExpVar - Me.EvalSumExpFix) / _
                                RoundUpMax * 0.8 * tmpRectUebersGeometrie.Height))

            'Text - Überschuss
            Me.Y_Start = tmpRectUebersGeometrie.Top + _
                         0.92 * tmpRectUebersGeometrie.Height
            ' The label here is always the surplus text, since a negative balance would have made
            ' RoundUpMin negative and taken the other branch.
            Graph.DrawString(TextString(4), Me.DruckFontMittel_Fett, Brushes.Black, Me.X_Start, Me.Y_Start)

            'Setzen der Start-Koordinaten (X-Achse)
            Me.X_Start = tmpRectUebersGeometrie.Left + _
                         tmpRectUebersGeometrie.Width * 0.02

            'Bestimmung - Start-Koordinate - Y
            Me.Y_Start = tmpRectUebersGeometrie.Bottom - _
                         0.1 * tmpRectUebersGeometrie.Height

            'Strich ziehen für die Null-Linie
            Graph.DrawLine(PenColor, _
                           CSng(Me.X_Start), CSng(Me.Y_Start), _
                           CSng(tmpRectUebersGeometrie.Right - 0.02 * tmpRectUebersGeometrie.Width), _
                           CSng(Me.Y_Start))

            'Werte abbilden (Optionsbox)
            If GraphicOptions.UebersWerteAnzeigen = True Then

                'Text - Einnahmen - Wert
                Me.X_Start = tmpRectUebersGeometrie.Left + _
                             Diagramm_Spalte_Spacing - _
                             Diagramm_Spalte_Width / 2

                ' Value texts above the columns, measured from each column top as in the other
                ' branch.
                Me.Y_Start = tmpRectUebersGeometrie.Bottom - _
                             tmpRectUebersGeometrie.Height * 0.1 - _
                             Me.EvalSumInc / RoundUpMax * 0.8 * tmpRectUebersGeometrie.Height - _
                             tmpRectUebersGeometrie.Height * 0.02 - _
                             Graph.MeasureString("X", DruckFontMittel).Height

                Graph.DrawString(Format(Me.EvalSumInc, "0.00") & " " & MainOptions.DefCurr.Name, Me.DruckFontMittel, _
                                 Brushes.Black, Me.X_Start, Me.Y_Start)

                'Text - fixe Ausgaben - Wert
                Me.X_Start = Me.X_Start + _
                             (tmpRectUebersGeometrie.Width - 2 * Diagramm_Spalte_Spacing) / 3

                Me.Y_Start = tmpRectUebersGeometrie.Bottom - _
                             tmpRectUebersGeometrie.Height * 0.1 - _
                             Me.EvalSumExpFix / RoundUpMax * 0.8 * tmpRectUebersGeometrie.Height - _
                             tmpRectUebersGeometrie.Height * 0.02 - _
                             Graph.MeasureString("X", DruckFontMittel).Height

                Graph.DrawString(Format(Me.EvalSumExpFix, "0.00") & " " & MainOptions.DefCurr.Name, Me.DruckFontMittel, _
                                 Brushes.Black, Me.X_Start, Me.Y_Start)

                'Text - variable Ausgaben - Wert
                Me.X_Start = Me.X_Start + _
                             (tmpRectUebersGeometrie.Width - 2 * Diagramm_Spalte_Spacing) / 3

                Me.Y_Start = tmpRectUebersGeometrie.Bottom - _
                             tmpRectUebersGeometrie.Height * 0.1 - _
                             Me.EvalSumExpVar / RoundUpMax * 0.8 * tmpRectUebersGeometrie.Height - _
                             tmpRectUebersGeometrie.Height * 0.02 - _
                             Graph.MeasureString("X", DruckFontMittel).Height

                Graph.DrawString(Format(Me.EvalSumExpVar, "0.00") & " " & MainOptions.DefCurr.Name, Me.DruckFontMittel, _
                                 Brushes.Black, Me.X_Start, Me.Y_Start)

                'Text - Überschuss - Wert
                Me.X_Start = Me.X_Start + _
                             (tmpRectUebersGeometrie.Width - 2 * Diagramm_Spalte_Spacing) / 3

                Me.Y_Start = tmpRectUebersGeometrie.Bottom - _
                             tmpRectUebersGeometrie.Height * 0.1 - _
                             (Me.EvalSumInc - Me.EvalSumExpFix - Me.EvalSumExpVar) / _
                             RoundUpMax * 0.8 * tmpRectUebersGeometrie.Height - _
                             tmpRectUebersGeometrie.Height * 0.02 - _
                             Graph.MeasureString("X", DruckFontMittel).Height

                ' Balance value placed above the surplus column top.
                Graph.DrawString(Format(Me.EvalSumInc - (Me.EvalSumExpFix + Me.EvalSumExpVar), "0.00") & " " & MainOptions.DefCurr.Name, Me.DruckFontMittel, _
                                 Brushes.Black, Me.X_Start, Me.Y_Start)

            End If

        End If
        '------------------------------------------------------------------------------

        '*** Aktualisieren Y-Position...
        '------------------------------------------------------------------------------
        Me.Y_Start = tmpRectUebersGeometrie.Bottom

        ' Y_Start is left at the frame bottom so the next section continues below the chart.
        Fertig = True

    End Sub

#End Region

#Region "Formatierungs-Einstellungen"

    '*** 'Drucken_GraphAusgTorte' - Routine, um die Übersicht für Verteilung als Torte zu drucken
    Private Sub Drucken_GraphAusgTorte(ByRef Graph As Graphics, _
                                       ByRef Fertig As Boolean)

        '*** Teildrucke über mehrere Druck-Seiten merken
        Static FertigInc As Boolean
        ' These Static flags persist between PrintPage calls and record whether the income and
        ' fixed-expense pies are already printed, so a sheet break between pies does not repeat
        ' them. The variable-expense pie comes last, and its completion is reported through
        ' Fertig.
        Static FertigExpFix As Boolean

        '*********************************************************************
        '*** ALLGEMEINE VORBERECHNUNGEN...

        '*** Initialisierung der Variable(n)
        '------------------------------------------------------------------------------

        'Variable 1: Überschriften
        Dim InfoCaption(3) As String

        'Variable 2: Legenden-Texte
        Dim LegendText(2) As String

        'Variable 3: Torten-Brush
        Dim PieBrush As New SolidBrush(GraphicOptions.DistributionColors(0))

        'Variable 4: griffbereite, zyklische Variable I
        Dim i As Integer

        'Variable 5: griffbereite, zyklische Variable II
        Dim Index_Color As Integer

        'Variable 6: Meldungs-Variable
        Dim MsgVar As Boolean = False

        'Variable 7: Winkel-Variable
        Dim Angle_Start As Single, Angle_End As Single

        'Variable 8: Farbeinstellung
        Dim PenColor As New Pen(Color.Black)

        'Variable 9: Tortenabbildung - Abbildungs-Rechteck
        Dim Rect As Rectangle

        'Variable 10 + 11: Tortenabbildung - Vertikale Position (-Y)
        Dim Diagramm_Spacing_Y As Single, _
            Diagramm_Spacing_MaxBorder_Y As Single

        '------------------------------------------------------------------------------

        '*** Formatierung vornehmen
        Select Case MainOptions.Language
            ' Captions for the three pie blocks; InfoCaption(3) is the note printed once a legend
            ' runs out of room.
            Case "Deutsch"

                InfoCaption(0) = "Verteilung Einnahmen"
                InfoCaption(1) = "Verteilung fixe Ausgaben"
                InfoCaption(2) = "Verteilung variable Ausgaben"
                InfoCaption(3) = "...und weitere..."

            Case "English"

                InfoCaption(0) = "Distribution income"
                InfoCaption(1) = "Distribution fix expenses"
                InfoCaption(2) = "Distribution variable expenses"
                InfoCaption(3) = "...and more..."

            Case "Espanol"

                InfoCaption(0) = "Distribución ingresos"
                InfoCaption(1) = "Distribución gastos fijos"
                InfoCaption(2) = "Distribución gastos variables"
                InfoCaption(3) = "...y más..."

            Case Else

                InfoCaption(0) = "Verteilung Einnahmen"
                InfoCaption(1) = "Verteilung fixe Ausgaben"
                InfoCaption(2) = "Verteilung variable Ausgaben"
                InfoCaption(3) = "...und weitere..."

        End Select
        '------------------------------------------------------------------------------

        'Bedingung - Überschrift der Tabelle?
        '------------------------------------------------------------------------------
        If Me.chkTabOverview.Checked = False And _
           Me.chkTabAll.Checked = False And _
           Me.chkGraphOverview.Checked = False And _
           FertigInc = False Then

            'Bedingung: 'ChkTabelleUebersicht' bzw. 'ChkTabelleGesamt' bzw.
            '           'ChkGraphUebersicht' deaktiviert
            '-----------------------------------------------------
            Me.Y_Start = Me.PrintFrame_TablePage1.Top

        Else

            ' The first pie starts at the page-1 frame top only when no earlier section is
            ' enabled. Otherwise, and on every continuation, one bold line is added to the current
            ' Y_Start.
            Me.Y_Start = Me.Y_Start + Me.PrintLineSpacingNormal_Bold

        End If
        '------------------------------------------------------------------------------

        '*** Ermittlung des oberen Grenzwerts für die vertikale Positionierung
        '------------------------------------------------------------------------------
        Diagramm_Spacing_MaxBorder_Y = Me.PrintFrame_TablePageX.Top + _
                                       (Me.PrintFrame_TablePageX.Height / 2)

        'Reicht aus Platz - obere Hälfte des Formats...?
        '------------------------------------------------------------------------------
        If Me.Y_Start > Diagramm_Spacing_MaxBorder_Y Then

            ' Not enough room left in the upper half for a pie block: Y_Start is parked one bold
            ' line above the next frame top, and the next call adds that line back.
            Me.Y_Start = Me.PrintFrame_TablePageX.Top - _
                         Me.PrintLineSpacingNormal_Bold

            Fertig = False

            Exit Sub

        End If
        '------------------------------------------------------------------------------

        'Prüfung auf Vollständigkeit der Übergabe...
        '------------------------------------------------------------------------------
        If FertigInc = False Then

            '*******************************************************************************
            '*** Übergabe der Überschrift (Tabelle | Einnahmen)
            '------------------------------------------------------------------------------
            'abbilden Druck-Rahmen
            Graph.FillRectangle(Brushes.LightGray, _
                                Me.PrintBorderLeft, Me.Y_Start, _
                                Me.PrintFrame_Head.Width, _
                                Me.PrintLineSpacingNormal_Bold * Me.RelKopfHoehe)
            ' Each pie block is a gray caption band 1.5 bold lines tall, followed by an outlined
            ' frame.
            Graph.DrawRectangle(PenColor, _
                                Me.PrintBorderLeft, Me.Y_Start, _
                                Me.PrintFrame_Head.Width, _
                                Me.PrintLineSpacingNormal_Bold * Me.RelKopfHoehe)

            'darstellung der Überschrift-Index
            Me.Y_Start = Me.Y_Start + _
                         Me.PrintLineSpacingNormal_Bold * RelKopfHoehe / 2 - _
                         Graph.MeasureString("X", DruckFontMittel_Fett).Height / 2

            ' Caption text, vertically centred in the band.
            Graph.DrawString(InfoCaption(0), _
                             Me.DruckFontMittel_Fett, Brushes.Black, _
                             CSng(Me.PrintFrame_TablePage1.Left), Me.Y_Start)

            ' Undoes the centring offset and steps past the band, leaving Y_Start exactly 1.5 bold
            ' lines below where the band began.
            Me.Y_Start = Me.Y_Start - _
                         Me.PrintLineSpacingNormal_Bold * RelKopfHoehe / 2 + _
                         Graph.MeasureString("X", DruckFontMittel_Fett).Height / 2 + _
                         Me.PrintLineSpacingNormal_Bold * RelKopfHoehe
            '------------------------------------------------------------------------------
            '*** Rechteck - Geometrie erstellen...
            '------------------------------------------------------------------------------
            Rect = New Rectangle(Me.PrintFrame_TablePageX.Left, _
                                 CInt(Me.Y_Start), _
                                 Me.PrintFrame_TablePageX.Width, _
                                 CInt(CSng(Me.PrintFrame_TablePageX.Height / 2 - _
                                           Me.PrintLineSpacingNormal_Bold * Me.RelKopfHoehe - _
                                           Me.PrintLineSpacingNormal_Bold)))

            ' The frame is half the later-sheet frame height minus the band and one bold line, so
            ' band plus frame stay inside the half reserved by the space check. With a frame of
            ' 799 and a bold spacing of 16 this is 399.5 - 24 - 16 = 359.5, which CInt rounds to
            ' 360.
            Graph.DrawRectangle(PenColor, Rect)
            '------------------------------------------------------------------------------
            '*******************************************************************************

            'Darstellung beginnen erst ab einem Wert > 0
            If EvalSumInc > 0 And Not IsNothing(Me.Sum_NameInc) Then

                'Initialisierung Winkel-Variable
                Angle_Start = 0

                'Initialisierung start-punkt (variable vertikal)
                Diagramm_Spacing_Y = Rect.Top + _
                                     PrintLineSpacingNormal

                ' Drawn only when the income sum is positive and names exist. Slices accumulate
                ' from 0 degrees, which GDI+ measures clockwise from the positive x axis, each
                ' adding amount/sum × 360; amounts 300 and 100 of 400 give 0 to 270 and 270 to
                ' 360. Index_Color starts at 0 as a fresh local and wraps after the last
                ' configured colour.
                For i = 0 To UBound(Me.Sum_NameInc)

                    'zyklische Variable I...
                    If Index_Color > UBound(GraphicOptions.DistributionColors) Then _
                        Index_Color = 0

                    'Winkel-Variable erhöhen
                    Angle_End = Angle_Start + Me.Sum_AmountInc(i) / EvalSumInc * 360

                    '*** Abbildung der Tortenanteile...
                    PieBrush.Color = GraphicOptions.DistributionColors(Index_Color)
                    ' The pie is a square 0.65 times the frame height, placed 7 % of the frame
                    ' width from the left and 10 % of the frame height from the top. Each slice is
                    ' filled with its cycled colour and outlined in black.
                    Graph.FillPie(PieBrush, _
                                  CSng(Rect.Left + Rect.Width * 0.07), CSng(Rect.Top + Rect.Height * 0.1), _
                                  CSng(Rect.Height * 0.65), CSng(Rect.Height * 0.65), _
                                  Angle_Start, Angle_End - Angle_Start)
                    Graph.DrawPie(PenColor, _
                                  CSng(Rect.Left + Rect.Width * 0.07), CSng(Rect.Top + Rect.Height * 0.1), _
                                  CSng(Rect.Height * 0.65), CSng(Rect.Height * 0.65), _
                                  Angle_Start, Angle_End - Angle_Start)

                    'Aktualisieren der Winkel-Variable
                    Angle_Start = Angle_End

                    'Erstellung und Ausdruck Text mit Präzisierung (Format: 'voll' oder 'reduziert')
                    '------------------------------------------------------------------------------

                    'erst bis zu einer Grenze...
                    If Diagramm_Spacing_Y < Rect.Bottom - _
                                            2 * Rect.Height * 0.08 Then

                        'mit Rechteck
                        Graph.FillRectangle(PieBrush, _
                                            CSng(Rect.Left + Rect.Width * 0.07 + Rect.Height * 0.65 + Rect.Width * 0.05), Diagramm_Spacing_Y, _
                                            CSng(Rect.Width * 0.04), _
                                            CSng(Rect.Height * 0.03))
                        ' Legend rows start one normal line below the frame top and step 8 % of
                        ' the frame height. A row prints only while its Y stays above the frame
                        ' bottom minus 16 %, leaving room for the "more" note.
                        Graph.DrawRectangle(PenColor, _
                                            CSng(Rect.Left + Rect.Width * 0.07 + Rect.Height * 0.65 + Rect.Width * 0.05), Diagramm_Spacing_Y, _
                                            CSng(Rect.Width * 0.04), _
                                            CSng(Rect.Height * 0.03))

                        'Beschreibung einfügen
                        LegendText(0) = Me.Sum_NameInc(i) & ": "

                        'Werte sind AN- (Option)
                        If GraphicOptions.AusgWerteAnzeigen = True Then

                            'Summen-Teil...
                            LegendText(1) = Format(Me.Sum_AmountInc(i), "0.00") & " " & MainOptions.DefCurr.Name

                            'Prozent-Teil...
                            LegendText(2) = Format(Me.Sum_AmountInc(i) / Me.EvalSumInc * 100, "0.0") & "%"

                            ' With values on, a row shows the name, then the amount right-aligned
                            ' at 10 % inside the right edge, then the percentage in parentheses
                            ' after it. A white box first clears that area. Percentages have one
                            ' decimal, so 300 of 400 prints 75.0%.
                            Graph.DrawString(LegendText(0), _
                                             Me.DruckFontMittel, Brushes.Black, _
                                             CSng(Rect.Left + Rect.Width * 0.07 + Rect.Height * 0.65 + _
                                                  Rect.Width * 0.09 + Rect.Width * 0.03), Diagramm_Spacing_Y)

                            'Gegenfarbe für den Text bereitstellen (ConColor)
                            PieBrush.Color = Color.White

                            'Abbilden Hintergrund für den Wert (Summe)
                            Graph.FillRectangle(PieBrush, _
                                                CSng(Rect.Right - _
                                                     Rect.Width * 0.24), _
                                                Diagramm_Spacing_Y, _
                                                CSng(Rect.Width * 0.235), _
                                                Graph.MeasureString("X", DruckFontMittel).Height)

                            'Abbildung Wert 1: Summe
                            Graph.DrawString(LegendText(1), _
                                             Me.DruckFontMittel, Brushes.Black, _
                                             CSng(Rect.Right - _
                                                  Rect.Width * 0.1 - _
                                                  Graph.MeasureString(LegendText(1), _
                                                                      Me.DruckFontMittel).Width), _
                                             Diagramm_Spacing_Y)

                            'Abbildung Wert 2: Prozent
                            Graph.DrawString("(" & LegendText(2) & ")", _
                                             Me.DruckFontMittel, Brushes.Black, _
                                             CSng(Rect.Right - _
                                                  Rect.Width * 0.09), _
                                             Diagramm_Spacing_Y)

                            'Werte sind AUS (nicht optiert...)
                        Else

                            'Prozent-Teil...
                            LegendText(1) = Format(Me.Sum_AmountInc(i) / Me.EvalSumInc * 100, "0.0") & "%"

                            ' With values off, only the percentage is shown, at 15 % inside the
                            ' right edge over its own white box. The brush turns white for that
                            ' box, and the next slice sets its colour again before filling, so the
                            ' white never reaches a slice.
                            Graph.DrawString(LegendText(0), _
                                             Me.DruckFontMittel, Brushes.Black, _
                                             CSng(Rect.Left + Rect.Width * 0.07 + Rect.Height * 0.65 + _
                                                  Rect.Width * 0.09 + Rect.Width * 0.03), Diagramm_Spacing_Y)

                            'Hintergrund einsetzen für den Wert
                            '*** Gegenfarbe für den Text bereitstellen (ConColor)
                            PieBrush.Color = Color.White

                            'Abbilden Hintergrund für den Wert (Prozent) (nicht direkt am Ende der Tabelle...)
                            Graph.FillRectangle(PieBrush, _
                                                CSng(Rect.Right - _
                                                     Rect.Width * 0.15), _
                                                Diagramm_Spacing_Y, _
                                                CSng(Rect.Width * 0.145), _
                                                Graph.MeasureString("X", DruckFontMittel).Height)

                            'Abbildung Wert 1: Prozent
                            Graph.DrawString(LegendText(1), _
                                             Me.DruckFontMittel, Brushes.Black, _
                                             CSng(Rect.Right - _
                                                  Rect.Width * 0.15), _
                                             Diagramm_Spacing_Y)

                        End If
                        '------------------------------------------------------------------------------

                        Diagramm_Spacing_Y = Diagramm_Spacing_Y + _
                                             CSng(Rect.Height * 0.08)

                        '*** Abbildung des "...und weitere Einträge auch angegeben..."
                    Else

                        'Maximale Anzahl der verschiedenen Optionen erreicht...
                        If MsgVar = False Then

                            ' Once the legend is full the "more" note is printed once at the next
                            ' legend position. MsgVar stops it from repeating, while the remaining
                            ' slices are still drawn.
                            Graph.DrawString(InfoCaption(3), _
                                             Me.DruckFontMittel, Brushes.Black, _
                                             CSng(Rect.Left + Rect.Width * 0.07 + Rect.Height * 0.65 + _
                                                  Rect.Width * 0.09 + Rect.Width * 0.03), Diagramm_Spacing_Y)

                            MsgVar = True

                        End If

                    End If
                    '------------------------------------------------------------------------------

                    '******************************************************************************
                    'zyklische Variable II...
                    Index_Color = Index_Color + 1

                Next i

            End If
            '------------------------------------------------------------------------------

            FertigInc = True

            'falls neue Druck-Seite begonnen werden muss..
            'Y_Start neu setzen!
            '------------------------------------------------------------------------------
            Me.Y_Start = Rect.Bottom + Me.PrintLineSpacingNormal_Bold
            '------------------------------------------------------------------------------

        End If
        '------------------------------------------------------------------------------

        Diagramm_Spacing_MaxBorder_Y = Me.PrintFrame_TablePageX.Top + _
                                       (Me.PrintFrame_TablePageX.Height / 2)

        'Reicht aus Platz - obere Hälfte des Formats...?
        '------------------------------------------------------------------------------
        If Me.Y_Start > Diagramm_Spacing_MaxBorder_Y Then

            ' Same space check before the fixed-expense pie. A break here leaves FertigInc True,
            ' so the next sheet begins with the fixed-expense pie.
            Me.Y_Start = Me.PrintFrame_TablePageX.Top - _
                         Me.PrintLineSpacingNormal_Bold

            Fertig = False

            Exit Sub

        End If
        '------------------------------------------------------------------------------

        'Prüfung auf Vollständigkeit der Übergabe...
        '------------------------------------------------------------------------------
        If FertigInc = True And FertigExpFix = False Then

            '*******************************************************************************
            '*** Übergabe der Überschrift (Tabelle | fixe Ausgaben)
            '------------------------------------------------------------------------------
            'abbilden Druck-Rahmen
            Graph.FillRectangle(Brushes.LightGray, _
                                Me.PrintBorderLeft, Me.Y_Start, _
                                Me.PrintFrame_Head.Width, _
                                Me.PrintLineSpacingNormal_Bold * Me.RelKopfHoehe)
            Graph.DrawRectangle(PenColor, _
                                Me.PrintBorderLeft, Me.Y_Start, _
                                Me.PrintFrame_Head.Width, _
                                Me.PrintLineSpacingNormal_Bold * Me.RelKopfHoehe)

            'darstellung der Überschrift-Index
            Me.Y_Start = Me.Y_Start + _
                         Me.PrintLineSpacingNormal_Bold * RelKopfHoehe / 2 - _
                         Graph.MeasureString("X", DruckFontMittel_Fett).Height / 2

            ' Caption for the fixed-expense block.
            Graph.DrawString(InfoCaption(1), _
                             Me.DruckFontMittel_Fett, Brushes.Black, _
                             CSng(Me.PrintFrame_TablePage1.Left), Me.Y_Start)

            Me.Y_Start = Me.Y_Start - _
                         Me.PrintLineSpacingNormal_Bold * RelKopfHoehe / 2 + _
                         Graph.MeasureString("X", DruckFontMittel_Fett).Height / 2 + _
                         Me.PrintLineSpacingNormal_Bold * RelKopfHoehe
            '------------------------------------------------------------------------------
            '*** Rechteck - Geometrie erstellen...
            '------------------------------------------------------------------------------
            Rect = New Rectangle(Me.PrintFrame_TablePageX.Left, _
                                 CInt(Me.Y_Start), _
                                 Me.PrintFrame_TablePageX.Width, _
                                 CInt(CSng(Me.PrintFrame_TablePageX.Height / 2 - _
                                           Me.PrintLineSpacingNormal_Bold * Me.RelKopfHoehe - _
                                           Me.PrintLineSpacingNormal_Bold)))

            ' Outlined frame for the fixed-expense pie, sized like the income frame.
            Graph.DrawRectangle(PenColor, Rect)
            '------------------------------------------------------------------------------
            '*******************************************************************************

            'Darstellung beginnen erst ab einem Wert > 0
            If EvalSumExpFix > 0 And Not IsNothing(Me.Sum_NameExpFix) Then

                'Initialisierung Winkel-Variable
                Angle_Start = 0

                'Initialisierung zyklische Variable I
                Index_Color = 0

                'Initialisierung start-punkt (variable vertikal)
                Diagramm_Spacing_Y = Rect.Top + _
                                     PrintLineSpacingNormal

                ' Same slice logic against the fixed-expense sum. Index_Color was reset to 0
                ' above, so this pie's colours start again with the first configured colour.
                For i = 0 To UBound(Me.Sum_NameExpFix)

                    'zyklische Variable I...
                    If Index_Color > UBound(GraphicOptions.DistributionColors) Then _
                        Index_Color = 0

                    'Winkel-Variable erhöhen
                    Angle_End = Angle_Start + Me.Sum_AmountExpFix(i) / EvalSumExpFix * 360

                    '*** Abbildung der Tortenanteile...
                    PieBrush.Color = GraphicOptions.DistributionColors(Index_Color)
                    Graph.FillPie(PieBrush, _
                                  CSng(Rect.Left + Rect.Width * 0.07), CSng(Rect.Top + Rect.Height * 0.1), _
                                  CSng(Rect.Height * 0.65), CSng(Rect.Height * 0.65), _
                                  Angle_Start, Angle_End - Angle_Start)
                    Graph.DrawPie(PenColor, _
                                  CSng(Rect.Left + Rect.Width * 0.07), CSng(Rect.Top + Rect.Height * 0.1), _
                                  CSng(Rect.Height * 0.65), CSng(Rect.Height * 0.65), _
                                  Angle_Start, Angle_End - Angle_Start)

                    'Aktualisieren der Winkel-Variable
                    Angle_Start = Angle_End

                    'Erstellung und Ausdruck Text mit Präzisierung (Format: 'voll' oder 'reduziert')
                    '------------------------------------------------------------------------------

                    'erst bis zu einer Grenze...
                    If Diagramm_Spacing_Y < Rect.Bottom - _
                                            2 * Rect.Height * 0.08 Then

                        'mit Rechteck
                        Graph.FillRectangle(PieBrush, _
                                            CSng(Rect.Left + Rect.Width * 0.07 + Rect.Height * 0.65 + Rect.Width * 0.05), Diagramm_Spacing_Y, _
                                            CSng(Rect.Width * 0.04), _
                                            CSng(Rect.Height * 0.03))
                        Graph.DrawRectangle(PenColor, _
                                            CSng(Rect.Left + Rect.Width * 0.07 + Rect.Height * 0.65 + Rect.Width * 0.05), Diagramm_Spacing_Y, _
                                            CSng(Rect.Width * 0.04), _
                                            CSng(Rect.Height * 0.03))

                        'Beschreibung einfügen
                        LegendText(0) = Me.Sum_NameExpFix(i) & ": "

                        'Werte sind AN- (Option)
                        If GraphicOptions.AusgWerteAnzeigen = True Then

                            'Summen-Teil...
                            LegendText(1) = Format(Me.Sum_AmountExpFix(i), "0.00") & " " & MainOptions.DefCurr.Name

                            'Prozent-Teil...
                            LegendText(2) = Format(Me.Sum_AmountExpFix(i) / Me.EvalSumExpFix * 100, "0.0") & "%"

                            ' Legend row with amount and percentage, laid out exactly like the
                            ' income legend.
                            Graph.DrawString(LegendText(0), _
                                             Me.DruckFontMittel, Brushes.Black, _
                                             CSng(Rect.Left + Rect.Width * 0.07 + Rect.Height * 0.65 + _
                                                  Rect.Width * 0.09 + Rect.Width * 0.03), Diagramm_Spacing_Y)

                            'Gegenfarbe für den Text bereitstellen (ConColor)
                            PieBrush.Color = Color.White

                            'Abbilden Hintergrund für den Wert (Summe)
                            Graph.FillRectangle(PieBrush, _
                                                CSng(Rect.Right - _
                                                     Rect.Width * 0.24), _
                                                Diagramm_Spacing_Y, _
                                                CSng(Rect.Width * 0.235), _
                                                Graph.MeasureString("X", DruckFontMittel).Height)

                            'Abbildung Wert 1: Summe
                            Graph.DrawString(LegendText(1), _
                                             Me.DruckFontMittel, Brushes.Black, _
                                             CSng(Rect.Right - _
                                                  Rect.Width * 0.1 - _
                                                  Graph.MeasureString(LegendText(1), _
                                                                      Me.DruckFontMittel).Width), _
                                             Diagramm_Spacing_Y)

                            'Abbildung Wert 2: Prozent
                            Graph.DrawString("(" & LegendText(2) & ")", _
                                             Me.DruckFontMittel, Brushes.Black, _
                                             CSng(Rect.Right - _
                                                  Rect.Width * 0.09), _
                                             Diagramm_Spacing_Y)

                            'Werte sind AUS (nicht optiert...)
                        Else

                            'Prozent-Teil...
                            LegendText(1) = Format(Me.Sum_AmountExpFix(i) / Me.EvalSumExpFix * 100, "0.0") & "%"

                            ' Percentage-only legend row for the fixed-expense pie.
                            Graph.DrawString(LegendText(0), _
                                             Me.DruckFontMittel, Brushes.Black, _
                                             CSng(Rect.Left + Rect.Width * 0.07 + Rect.Height * 0.65 + _
                                                  Rect.Width * 0.09 + Rect.Width * 0.03), Diagramm_Spacing_Y)

                            'Hintergrund einsetzen für den Wert
                            '*** Gegenfarbe für den Text bereitstellen (ConColor)
                            PieBrush.Color = Color.White

                            'Abbilden Hintergrund für den Wert (Prozent) (nicht direkt am Ende der Tabelle...)
                            Graph.FillRectangle(PieBrush, _
                                                CSng(Rect.Right - _
                                                     Rect.Width * 0.15), _
                                                Diagramm_Spacing_Y, _
                                                CSng(Rect.Width * 0.145), _
                                                Graph.MeasureString("X", DruckFontMittel).Height)

                            'Abbildung Wert 1: Prozent
                            Graph.DrawString(LegendText(1), _
                                             Me.DruckFontMittel, Brushes.Black, _
                                             CSng(Rect.Right - _
                                                  Rect.Width * 0.15), _
                                             Diagramm_Spacing_Y)

                        End If
                        '------------------------------------------------------------------------------

                        Diagramm_Spacing_Y = Diagramm_Spacing_Y + _
                                             CSng(Rect.Height * 0.08)

                        '*** Abbildung des "...und weitere Einträge auch angegeben..."
                    Else

                        'Maximale Anzahl der verschiedenen Optionen erreicht...
                        If MsgVar = False Then

                            ' Fixed-expense pie's "more" note, guarded by the same MsgVar.
                            Graph.DrawString(InfoCaption(3), _
                                             Me.DruckFontMittel, Brushes.Black, _
                                             CSng(Rect.Left + Rect.Width * 0.07 + Rect.Height * 0.65 + _
                                                  Rect.Width * 0.09 + Rect.Width * 0.03), Diagramm_Spacing_Y)

                            MsgVar = True

                        End If

                    End If
                    '------------------------------------------------------------------------------

                    '******************************************************************************
                    'zyklische Variable II...
                    Index_Color = Index_Color + 1

                Next i

            End If
            '------------------------------------------------------------------------------

            FertigExpFix = True

            'falls neue Druck-Seite begonnen werden muss..
            'Y_Start neu setzen!
            '------------------------------------------------------------------------------
            Me.Y_Start = Rect.Bottom + Me.PrintLineSpacingNormal_Bold
            '------------------------------------------------------------------------------

        End If
        '------------------------------------------------------------------------------

        Diagramm_Spacing_MaxBorder_Y = Me.PrintFrame_TablePageX.Top + _
                                       (Me.PrintFrame_TablePageX.Height / 2)

        'Reicht aus Platz - obere Hälfte des Formats...?
        '------------------------------------------------------------------------------
        If Me.Y_Start > Diagramm_Spacing_MaxBorder_Y Then

            ' The third pie has its own space check. On a break both Static flags are already
            ' True, so the next sheet starts with the variable-expense pie.
            Me.Y_Start = Me.PrintFrame_TablePageX.Top - _
                         Me.PrintLineSpacingNormal_Bold

            Fertig = False

            Exit Sub

        End If
        '------------------------------------------------------------------------------

        'Prüfung auf Vollständigkeit der Übergabe...
        '------------------------------------------------------------------------------
        If FertigInc = True And FertigExpFix = True Then

            '*******************************************************************************
            '*** Übergabe der Überschrift (Tabelle | variable Ausgaben)
            '------------------------------------------------------------------------------
            'abbilden Druck-Rahmen
            Graph.FillRectangle(Brushes.LightGray, _
                                Me.PrintBorderLeft, Me.Y_Start, _
                                Me.PrintFrame_Head.Width, _
                                Me.PrintLineSpacingNormal_Bold * Me.RelKopfHoehe)
            Graph.DrawRectangle(PenColor, _
                                Me.PrintBorderLeft, Me.Y_Start, _
                                Me.PrintFrame_Head.Width, _
                                Me.PrintLineSpacingNormal_Bold * Me.RelKopfHoehe)

            'darstellung der Überschrift-Index
            Me.Y_Start = Me.Y_Start + _
                         Me.PrintLineSpacingNormal_Bold * RelKopfHoehe / 2 - _
                         Graph.MeasureString("X", DruckFontMittel_Fett).Height / 2

            ' Caption for the variable-expense block.
            Graph.DrawString(InfoCaption(2), _
                             Me.DruckFontMittel_Fett, Brushes.Black, _
                             CSng(Me.PrintFrame_TablePage1.Left), Me.Y_Start)

            Me.Y_Start = Me.Y_Start - _
                         Me.PrintLineSpacingNormal_Bold * RelKopfHoehe / 2 + _
                         Graph.MeasureString("X", DruckFontMittel_Fett).Height / 2 + _
                         Me.PrintLineSpacingNormal_Bold * RelKopfHoehe
            '------------------------------------------------------------------------------
            '*** Rechteck - Geometrie erstellen...
            '------------------------------------------------------------------------------
            Rect = New Rectangle(Me.PrintFrame_TablePageX.Left, _
                                 CInt(Me.Y_Start), _
                                 Me.PrintFrame_TablePageX.Width, _
                                 CInt(CSng(Me.PrintFrame_TablePageX.Height / 2 - _
                                           Me.PrintLineSpacingNormal_Bold * Me.RelKopfHoehe - _
                                           Me.PrintLineSpacingNormal_Bold)))

            Graph.DrawRectangle(PenColor, Rect)
            '------------------------------------------------------------------------------
            '*******************************************************************************

            'Darstellung beginnen erst ab einem Wert > 0
            If EvalSumExpVar > 0 And Not IsNothing(Me.Sum_NameExpVar) Then

                'Initialisierung Winkel-Variable
                Angle_Start = 0

                'Initialisierung zyklische Variable I
                Index_Color = 0

                'Initialisierung start-punkt (variable vertikal)
                Diagramm_Spacing_Y = Rect.Top + _
                                     PrintLineSpacingNormal

                ' Variable-expense slices against their own sum. After this loop Y_Start is set to
                ' the frame bottom without extra spacing and completion is reported, because this
                ' is the distribution section's last block.
                For i = 0 To UBound(Me.Sum_NameExpVar)

                    'zyklische Variable I...
                    If Index_Color > UBound(GraphicOptions.DistributionColors) Then _
                        Index_Color = 0

                    'Winkel-Variable erhöhen
                    Angle_End = Angle_Start + Me.Sum_AmountExpVar(i) / EvalSumExpVar * 360

                    '*** Abbildung der Tortenanteile...
                    PieBrush.Color = GraphicOptions.DistributionColors(Index_Color)
                    Graph.FillPie(PieBrush, _
                                  CSng(Rect.Left + Rect.Width * 0.07), CSng(Rect.Top + Rect.Height * 0.1), _
                                  CSng(Rect.Height * 0.65), CSng(Rect.Height * 0.65), _
                                  Angle_Start, Angle_End - Angle_Start)
                    Graph.DrawPie(PenColor, _
                                  CSng(Rect.Left + Rect.Width * 0.07), CSng(Rect.Top + Rect.Height * 0.1), _
                                  CSng(Rect.Height * 0.65), CSng(Rect.Height * 0.65), _
                                  Angle_Start, Angle_End - Angle_Start)

                    'Aktualisieren der Winkel-Variable
                    Angle_Start = Angle_End

                    'Erstellung und Ausdruck Text mit Präzisierung (Format: 'voll' oder 'reduziert')
                    '------------------------------------------------------------------------------

                    'erst bis zu einer Grenze...
                    If Diagramm_Spacing_Y < Rect.Bottom - _
                                            2 * Rect.Height * 0.08 Then

                        'mit Rechteck
                        Graph.FillRectangle(PieBrush, _
                                            CSng(Rect.Left + Rect.Width * 0.07 + Rect.Height * 0.65 + Rect.Width * 0.05), Diagramm_Spacing_Y, _
                                            CSng(Rect.Width * 0.04), _
                                            CSng(Rect.Height * 0.03))
                        Graph.DrawRectangle(PenColor, _
                                            CSng(Rect.Left + Rect.Width * 0.07 + Rect.Height * 0.65 + Rect.Width * 0.05), Diagramm_Spacing_Y, _
                                            CSng(Rect.Width * 0.04), _
                                            CSng(Rect.Height * 0.03))

                        'Beschreibung einfügen
                        LegendText(0) = Me.Sum_NameExpVar(i) & ": "

                        'Werte sind AN- (Option)
                        If GraphicOptions.AusgWerteAnzeigen = True Then

                            'Summen-Teil...
                            LegendText(1) = Format(Me.Sum_AmountExpVar(i), "0.00") & " " & MainOptions.DefCurr.Name

                            'Prozent-Teil...
                            LegendText(2) = Format(Me.Sum_AmountExpVar(i) / Me.EvalSumExpVar * 100, "0.0") & "%"

                            ' Legend row with values for variable expenses, same positions as the
                            ' other two pies.
                            Graph.DrawString(LegendText(0), _
                                             Me.DruckFontMittel, Brushes.Black, _
                                             CSng(Rect.Left + Rect.Width * 0.07 + Rect.Height * 0.65 + _
                                                  Rect.Width * 0.09 + Rect.Width * 0.03), Diagramm_Spacing_Y)

                            'Gegenfarbe für den Text bereitstellen (ConColor)
                            PieBrush.Color = Color.White

                            'Abbilden Hintergrund für den Wert (Summe)
                            Graph.FillRectangle(PieBrush, _
                                                CSng(Rect.Right - _
                                                     Rect.Width * 0.24), _
                                                Diagramm_Spacing_Y, _
                                                CSng(Rect.Width * 0.235), _
                                                Graph.MeasureString("X", DruckFontMittel).Height)

                            'Abbildung Wert 1: Summe
                            Graph.DrawString(LegendText(1), _
                                             Me.DruckFontMittel, Brushes.Black, _
                                             CSng(Rect.Right - _
                                                  Rect.Width * 0.1 - _
                                                  Graph.MeasureString(LegendText(1), _
                                                                      Me.DruckFontMittel).Width), _
                                             Diagramm_Spacing_Y)

                            'Abbildung Wert 2: Prozent
                            Graph.DrawString("(" & LegendText(2) & ")", _
                                             Me.DruckFontMittel, Brushes.Black, _
                                             CSng(Rect.Right - _
                                                  Rect.Width * 0.09), _
                                             Diagramm_Spacing_Y)

                            'Werte sind AUS (nicht optiert...)
                        Else

                            'Prozent-Teil...
                            LegendText(1) = Format(Me.Sum_AmountExpVar(i) / Me.EvalSumExpVar * 100, "0.0") & "%"

                            Graph.DrawString(LegendText(0), _
                                             Me.DruckFontMittel, Brushes.Black, _
                                             CSng(Rect.Left + Rect.Width * 0.07 + Rect.Height * 0.65 + _
                                                  Rect.Width * 0.09 + Rect.Width * 0.03), Diagramm_Spacing_Y)

                            'Hintergrund einsetzen für den Wert
                            '*** Gegenfarbe für den Text bereitstellen (ConColor)
                            PieBrush.Color = Color.White

                            'Abbilden Hintergrund für den Wert (Prozent) (nicht direkt am Ende der Tabelle...)
                            Graph.FillRectangle(PieBrush, _
                                                CSng(Rect.Right - _
                                                     Rect.Width * 0.15), _
                                                Diagramm_Spacing_Y, _
                                                CSng(Rect.Width * 0.145), _
                                                Graph.MeasureString("X", DruckFontMittel).Height)

                            'Abbildung Wert 1: Prozent
                            Graph.DrawString(LegendText(1), _
                                             Me.DruckFontMittel, Brushes.Black, _
                                             CSng(Rect.Right - _
                                                  Rect.Width * 0.15), _
                                             Diagramm_Spacing_Y)

                        End If
                        '------------------------------------------------------------------------------

                        Diagramm_Spacing_Y = Diagramm_Spacing_Y + _
                                             CSng(Rect.Height * 0.08)

                        '*** Abbildung des "...und weitere Einträge auch angegeben..."
                    Else

                        'Maximale Anzahl der verschiedenen Optionen erreicht...
                        If MsgVar = False Then

                            ' "More" note for the variable-expense legend.
                            Graph.DrawString(InfoCaption(3), _
                                             Me.DruckFontMittel, Brushes.Black, _
                                             CSng(Rect.Left + Rect.Width * 0.07 + Rect.Height * 0.65 + _
                                                  Rect.Width * 0.09 + Rect.Width * 0.03), Diagramm_Spacing_Y)

                            MsgVar = True

                        End If

                    End If
                    '------------------------------------------------------------------------------

                    '******************************************************************************
                    'zyklische Variable II...
                    Index_Color = Index_Color + 1

                Next i

            End If
            '------------------------------------------------------------------------------

            'Y_Start = Grenzwert - End-Koordinate...
            Me.Y_Start = Rect.Bottom

            'Darstellung komplett mit Verteilungsdiagramm...
            Fertig = True

        End If
        '------------------------------------------------------------------------------

    End Sub

#End Region

#Region "Formatierungs-Einstellungen"

    '*** 'Drucken_GraphAusgSaeule' - Routine, um die Übersicht für Verteilung als Säule zu drucken
    Private Sub Drucken_GraphAusgSaeule(ByRef Graph As Graphics, _
                                        ByRef Fertig As Boolean)

        '*** Teildrucke über mehrere Druck-Seiten merken
        Static FertigInc As Boolean
        ' Static flags with the same role as in the pie routine: they record finished income and
        ' fixed-expense charts across sheets.
        Static FertigExpFix As Boolean

        '*********************************************************************
        '*** ALLGEMEINE VORBERECHNUNGEN...

        '*** Initialisierung der Variable(n)
        '------------------------------------------------------------------------------

        'Variable 1: Überschriften
        Dim InfoCaption(3) As String

        'Variable 2: Legenden-Texte
        Dim LegendText(2) As String

        'Variable 3: Säulen-Brush
        Dim ColumnBrush As New SolidBrush(GraphicOptions.DistributionColors(0))

        'Variable 4: griffbereite, zyklische Variable I
        Dim i As Integer

        'Variable 5: griffbereite, zyklische Variable II
        Dim Index_Color As Integer

        'Variable 6: Meldungs-Variable
        Dim MsgVar As Boolean = False

        'Variable 7: Maximum der Ausgaben/Einnahmen
        Dim Max_Value As Single

        'Variable 8: Balkendiagramm - Säulen-Breite + Offset...
        Dim Diagramm_Balken_Width As Single, Diagramm_Balken_Offset As Single

        'Variable 9: Farbeinstellung
        Dim PenColor As New Pen(Color.Black)

        'Variable 10: Abbildungs-Rechteck
        Dim Rect As Rectangle

        'Variable 11: Legende - Vertikale Position (-Y)
        Dim Diagramm_Legend_Y As Single

        'Variable 12: Grenzwert - Y-Position
        Dim Limit_Y As Single

        '------------------------------------------------------------------------------

        '*** Formatierung vornehmen
        Select Case MainOptions.Language
            Case "Deutsch"

                InfoCaption(0) = "Verteilung Einnahmen"
                InfoCaption(1) = "Verteilung fixe Ausgaben"
                InfoCaption(2) = "Verteilung variable Ausgaben"
                InfoCaption(3) = "...und weitere..."

            Case "English"

                InfoCaption(0) = "Distribution income"
                InfoCaption(1) = "Distribution fix expenses"
                InfoCaption(2) = "Distribution variable expenses"
                InfoCaption(3) = "...and more..."

            Case "Espanol"

                InfoCaption(0) = "Distribución ingresos"
                InfoCaption(1) = "Distribución gastos fijos"
                InfoCaption(2) = "Distribución gastos variables"
                InfoCaption(3) = "...y más..."

            Case Else

                InfoCaption(0) = "Verteilung Einnahmen"
                InfoCaption(1) = "Verteilung fixe Ausgaben"
                InfoCaption(2) = "Verteilung variable Ausgaben"
                InfoCaption(3) = "...und weitere..."

        End Select
        '------------------------------------------------------------------------------

        'Bedingung - Überschrift der Tabelle?
        '------------------------------------------------------------------------------

        If Me.chkTabOverview.Checked = False And _
           Me.chkTabAll.Checked = False And _
           Me.chkGraphOverview.Checked = False And _
           FertigInc = False Then

            'Bedingung: 'ChkTabelleUebersicht' bzw. 'ChkTabelleGesamt' bzw.
            '           'ChkGraphUebersicht' deaktiviert
            '-----------------------------------------------------
            Me.Y_Start = Me.PrintFrame_TablePage1.Top

        Else

            ' Same start rule as the pie routine: page-1 frame top only when nothing precedes it,
            ' otherwise one bold line below the current position.
            Me.Y_Start = Me.Y_Start + Me.PrintLineSpacingNormal_Bold

        End If
        '------------------------------------------------------------------------------

        Limit_Y = Me.PrintFrame_TablePageX.Top + (Me.PrintFrame_TablePageX.Height / 2)

        'Reicht aus Platz - obere Hälfte des Formats...?
        '------------------------------------------------------------------------------
        If Me.Y_Start > Limit_Y Then

            ' No room in the upper half: park Y_Start one bold line above the next frame top and
            ' report not finished.
            Me.Y_Start = Me.PrintFrame_TablePageX.Top - Me.PrintLineSpacingNormal_Bold
            Fertig = False

            Exit Sub

        End If
        '------------------------------------------------------------------------------

        'Prüfung auf Vollständigkeit der Übergabe...
        '------------------------------------------------------------------------------
        If FertigInc = False Then

            '*******************************************************************************
            '*** Übergabe der Überschrift (Tabelle | Einnahmen)
            '------------------------------------------------------------------------------
            'abbilden Druck-Rahmen
            Graph.FillRectangle(Brushes.LightGray, _
                                Me.PrintBorderLeft, Me.Y_Start, _
                                Me.PrintFrame_Head.Width, _
                                Me.PrintLineSpacingNormal_Bold * Me.RelKopfHoehe)
            Graph.DrawRectangle(PenColor, _
                                Me.PrintBorderLeft, Me.Y_Start, _
                                Me.PrintFrame_Head.Width, _
                                Me.PrintLineSpacingNormal_Bold * Me.RelKopfHoehe)

            'darstellung der Überschrift-Index
            Me.Y_Start = Me.Y_Start + _
                         Me.PrintLineSpacingNormal_Bold * RelKopfHoehe / 2 - _
                         Graph.MeasureString("X", DruckFontMittel_Fett).Height / 2

            Graph.DrawString(InfoCaption(0), _
                             Me.DruckFontMittel_Fett, Brushes.Black, _
                             CSng(Me.PrintFrame_TablePage1.Left), Me.Y_Start)

            Me.Y_Start = Me.Y_Start - _
                         Me.PrintLineSpacingNormal_Bold * RelKopfHoehe / 2 + _
                         Graph.MeasureString("X", DruckFontMittel_Fett).Height / 2 + _
                         Me.PrintLineSpacingNormal_Bold * RelKopfHoehe
            '------------------------------------------------------------------------------
            '*** Rechteck - Geometrie erstellen...
            '------------------------------------------------------------------------------
            Rect = New Rectangle(Me.PrintFrame_TablePageX.Left, _
                                 CInt(Me.Y_Start), _
                                 Me.PrintFrame_TablePageX.Width, _
                                 CInt(CSng(Me.PrintFrame_TablePageX.Height / 2 - _
                                           Me.PrintLineSpacingNormal_Bold * Me.RelKopfHoehe - _
                                           Me.PrintLineSpacingNormal_Bold)))

            ' Outlined frame for the income column chart, sized like the pie frames.
            Graph.DrawRectangle(PenColor, Rect)
            '------------------------------------------------------------------------------
            '*******************************************************************************

            'Darstellung beginnen erst ab einem Wert > 0
            If EvalSumInc > 0 And Not IsNothing(Me.Sum_NameInc) Then

                'Säulen-Breite und Säulen-Abstände...
                Diagramm_Balken_Width = CSng(Me.PrintFrame_TablePageX.Width * 0.6 / _
                                             (UBound(Me.Sum_NameInc) * 1.5 + 2))

                'Diagramm - Offset
                Diagramm_Balken_Offset = Diagramm_Balken_Width * 0.2

                'Ermittle die Y-Achsen Start-Koordinate der Legende
                Diagramm_Legend_Y = Rect.Top + Me.PrintLineSpacingNormal

                'Ermittlung des Maximums des Gesamtdurchlaufs
                Max_Value = Me.Sum_AmountInc(0)
                ' Bar width is 60 % of the frame width divided by 1.5 × UBound + 2. Four
                ' categories (UBound 3) give 0.6/6.5 ≈ 0.092 of the width per bar. Bars start 5 %
                ' in plus half a bar and step 1.5 bars, so the last ends near 0.05 + 6 × 0.092 ≈
                ' 0.60, left of the axis end at 0.65.
                For i = 0 To UBound(Me.Sum_AmountInc)

                    ' Max_Value is the largest income amount, so the tallest bar reaches 75 % of
                    ' the frame height above the baseline at 90 %.
                    If Me.Sum_AmountInc(i) > Max_Value Then Max_Value = Me.Sum_AmountInc(i)

                Next

                'zyklische Variable II...
                Index_Color = 0

                ' Each category takes the next distribution colour, wrapping to the first after
                ' the last.
                For i = 0 To UBound(Me.Sum_NameInc)

                    'zyklische Variable I...
                    If Index_Color > UBound(GraphicOptions.DistributionColors) Then _
                        Index_Color = 0

                    'Säulen-Farbe festlegen
                    '------------------------------------------------------------------------------
                    ColumnBrush.Color = GraphicOptions.DistributionColors(Index_Color)
                    '------------------------------------------------------------------------------

                    '*** Startkoordinaten festlegen (X-Achse)
                    Me.X_Start = Rect.Left + _
                                 Rect.Width * 0.05 + _
                                 0.5 * Diagramm_Balken_Width + _
                                 CSng(i * 1.5 * Diagramm_Balken_Width)

                    'Start-Koordinate (Y-Achse)
                    'Säulen einzeichnen...
                    Me.Y_Start = Rect.Bottom - _
                                 Rect.Height * 0.1 - _
                                 Me.Sum_AmountInc(i) / Max_Value * _
                                 Rect.Height * 0.75

                    'Schatten einsetzen (Option)
                    '-----------------------------------------------------------------------
                    If GraphicOptions.AusgSchatten = True Then

                        ' The shadow is offset right and down by 20 % of the bar width and
                        ' shortened by the same amount, so it ends on the baseline.
                        Graph.FillRectangle(Brushes.Gray, _
                                            CSng(Me.X_Start + Diagramm_Balken_Offset), Me.Y_Start + Diagramm_Balken_Offset, _
                                            Diagramm_Balken_Width, _
                                            CSng(Me.Sum_AmountInc(i) / Max_Value * _
                                            Rect.Height * 0.75 - Diagramm_Balken_Offset))

                    End If
                    '------------------------------------------------------------------------------

                    'Balken zeichnen...
                    '------------------------------------------------------------------------------
                    Graph.FillRectangle(ColumnBrush, _
                                        Me.X_Start, Me.Y_Start, _
                                        Diagramm_Balken_Width, _
                                        CSng(Me.Sum_AmountInc(i) / Max_Value * Rect.Height * 0.75))
                    ' Bar height is amount/Max_Value × 75 % of the frame height. Amounts 400 and
                    ' 200 in a frame 360 high give 270 and 135.
                    Graph.DrawRectangle(PenColor, _
                                        Me.X_Start, Me.Y_Start, _
                                        Diagramm_Balken_Width, _
                                        CSng(Me.Sum_AmountInc(i) / Max_Value * Rect.Height * 0.75))
                    '------------------------------------------------------------------------------
                    '*** Werteinformation
                    '------------------------------------------------------------------------------
                    If GraphicOptions.AusgWerteAnzeigen = True Then

                        ' With values on, the amount, with two decimals and no currency, is
                        ' printed one text height above the bar top.
                        Graph.DrawString(Format(Me.Sum_AmountInc(i), "0.00"), Me.DruckFontMittel, Brushes.Black, _
                                         Me.X_Start, _
                                         Me.Y_Start - Graph.MeasureString("X", Me.DruckFontMittel).Height)

                    End If
                    '------------------------------------------------------------------------------

                    'Erstellung und Ausdruck Text mit Präzisierung
                    '------------------------------------------------------------------------------

                    'erst bis zu einer Grenze...
                    If Diagramm_Legend_Y < _
                       (Rect.Bottom - _
                       2 * Rect.Height * 0.08) Then

                        'mit Rechteck
                        Graph.FillRectangle(ColumnBrush, _
                                            CSng(Rect.Left + _
                                                 Rect.Width * 0.65 + _
                                                 Rect.Width * 0.01), Diagramm_Legend_Y, _
                                            CSng(Rect.Width * 0.04), _
                                            CSng(Rect.Height * 0.03))

                        ' The legend swatch sits at 66 % of the frame width, and rows step 8 % of
                        ' the frame height while they stay above the bottom minus 16 %.
                        Graph.DrawRectangle(PenColor, _
                                            CSng(Rect.Left + _
                                                 Rect.Width * 0.65 + _
                                                 Rect.Width * 0.01), Diagramm_Legend_Y, _
                                            CSng(Rect.Width * 0.04), _
                                            CSng(Rect.Height * 0.03))

                        'Beschreibung einfügen
                        LegendText(0) = Me.Sum_NameInc(i) & ": "
                        ' The legend percentage is the share of the income sum with one decimal.
                        LegendText(1) = Format(Me.Sum_AmountInc(i) / Me.EvalSumInc * 100, "0.0") & "%"

                        ' The category name starts at 73 % of the frame width. Afterwards the
                        ' brush turns white for the percentage background, and the next bar resets
                        ' its colour.
                        Graph.DrawString(LegendText(0), Me.DruckFontMittel, Brushes.Black, _
                                         CSng(Rect.Left + _
                                              Rect.Width * 0.65 + _
                                              Rect.Width * 0.05 + _
                                              Rect.Width * 0.03), Diagramm_Legend_Y)

                        'Gegenfarbe für den Text bereitstellen (ConColor)
                        ColumnBrush.Color = Color.White

                        'Abbilden Hintergrund für den Wert (Prozent) (nicht direkt am Ende der Tabelle...)
                        Graph.FillRectangle(ColumnBrush, _
                                            CSng(Rect.Right - _
                                                 Rect.Width * 0.08), Diagramm_Legend_Y, _
                                            CSng(Rect.Width * 0.075), _
                                            Graph.MeasureString("X", Me.DruckFontMittel).Height)

                        'Abbildung Wert 1: Prozent
                        Graph.DrawString(LegendText(1), Me.DruckFontMittel, Brushes.Black, _
                                         CSng(Rect.Right - _
                                              Rect.Width * 0.08), Diagramm_Legend_Y)


                        'Y-Achse neu anpassen (nach Abbildung der Bezeichnung + Datenwert)...
                        Diagramm_Legend_Y = Diagramm_Legend_Y + _
                                            CSng(Rect.Height * 0.08)

                        '*** Abbildung des "...und weitere Einträge auch angegeben..."
                    Else

                        'Maximale Anzahl der verschiedenen Optionen erreicht...
                        If MsgVar = False Then

                            ' Printed once when the legend has no more room; later bars are still
                            ' drawn.
                            Graph.DrawString(InfoCaption(3), Me.DruckFontMittel, Brushes.Black, _
                                             CSng(Rect.Left + _
                                                  Rect.Width * 0.65 + _
                                                  Rect.Width * 0.05 + _
                                                  Rect.Width * 0.03), Diagramm_Legend_Y)

                            MsgVar = True

                        End If

                    End If
                    '------------------------------------------------------------------------------

                    '******************************************************************************
                    'zyklische Variable II...
                    Index_Color = Index_Color + 1

                Next i

            End If

            ' The baseline from 5 % to 65 % of the frame width is drawn even when there is nothing
            ' to chart, marking the bars' zero level at 90 % of the frame height.
            Graph.DrawLine(PenColor, _
                           CSng(Rect.Left + Rect.Width * 0.05), CSng(Rect.Bottom - Rect.Height * 0.1), _
                           CSng(Rect.Left + Rect.Width * 0.65), CSng(Rect.Bottom - Rect.Height * 0.1))

            ' Income chart done. Y_Start moves one bold line below its frame for the space check
            ' that follows.
            FertigInc = True

            'falls neue Druck-Seite begonnen werden muss..
            'Y_Start neu setzen!
            '------------------------------------------------------------------------------
            Me.Y_Start = Rect.Bottom + Me.PrintLineSpacingNormal_Bold
            '------------------------------------------------------------------------------

        End If
        '------------------------------------------------------------------------------

        Limit_Y = Me.PrintFrame_TablePageX.Top + (Me.PrintFrame_TablePageX.Height / 2)

        'Reicht aus Platz - obere Hälfte des Formats...?
        '------------------------------------------------------------------------------
        If Me.Y_Start > Limit_Y Then

            ' A break before the fixed-expense chart keeps FertigInc True, so the next sheet
            ' starts with fixed expenses.
            Me.Y_Start = Me.PrintFrame_TablePageX.Top - Me.PrintLineSpacingNormal_Bold
            Fertig = False

            Exit Sub

        End If
        '------------------------------------------------------------------------------

        'Prüfung auf Vollständigkeit der Übergabe...
        'Darstellung unvollständig, die andere Tabelle wurde noch nicht vollständig ausgedruckt!
        '------------------------------------------------------------------------------
        If FertigInc = True And FertigExpFix = False Then

            '*******************************************************************************
            '*** Übergabe der Überschrift (Tabelle | fixe Ausgaben)
            '------------------------------------------------------------------------------
            'abbilden Druck-Rahmen
            Graph.FillRectangle(Brushes.LightGray, _
                                Me.PrintBorderLeft, Me.Y_Start, _
                                Me.PrintFrame_Head.Width, _
                                Me.PrintLineSpacingNormal_Bold * Me.RelKopfHoehe)
            Graph.DrawRectangle(PenColor, _
                                Me.PrintBorderLeft, Me.Y_Start, _
                                Me.PrintFrame_Head.Width, _
                                Me.PrintLineSpacingNormal_Bold * Me.RelKopfHoehe)

            'darstellung der Überschrift-Index
            Me.Y_Start = Me.Y_Start + _
                         Me.PrintLineSpacingNormal_Bold * RelKopfHoehe / 2 - _
                         Graph.MeasureString("X", DruckFontMittel_Fett).Height / 2

            ' Caption for the fixed-expense column chart.
            Graph.DrawString(InfoCaption(1), _
                             Me.DruckFontMittel_Fett, Brushes.Black, _
                             CSng(Me.PrintFrame_TablePage1.Left), Me.Y_Start)

            Me.Y_Start = Me.Y_Start - _
                         Me.PrintLineSpacingNormal_Bold * RelKopfHoehe / 2 + _
                         Graph.MeasureString("X", DruckFontMittel_Fett).Height / 2 + _
                         Me.PrintLineSpacingNormal_Bold * RelKopfHoehe
            '------------------------------------------------------------------------------
            '*** Rechteck - Geometrie erstellen...
            '------------------------------------------------------------------------------
            Rect = New Rectangle(Me.PrintFrame_TablePageX.Left, _
                                 CInt(Me.Y_Start), _
                                 Me.PrintFrame_TablePageX.Width, _
                                 CInt(CSng(Me.PrintFrame_TablePageX.Height / 2 - _
                                           Me.PrintLineSpacingNormal_Bold * Me.RelKopfHoehe - _
                                           Me.PrintLineSpacingNormal_Bold)))

            ' Outlined frame for the fixed-expense column chart.
            Graph.DrawRectangle(PenColor, Rect)
            '------------------------------------------------------------------------------
            '*******************************************************************************

            'Säulen-Breite und Säulen-Abstände...
            If Not IsNothing(Me.Sum_NameExpFix) Then _
                Diagramm_Balken_Width = CSng(Me.PrintFrame_TablePageX.Width * 0.6 / _
                                             (UBound(Me.Sum_NameExpFix) * 1.5 + 2))

            'Diagramm - Offset
            Diagramm_Balken_Offset = Diagramm_Balken_Width * 0.2

            'Darstellung beginnen erst ab einem Wert > 0
            If EvalSumExpFix > 0 Then

                'Ermittle die Y-Achsen Start-Koordinate der Legende
                Diagramm_Legend_Y = Rect.Top + Me.PrintLineSpacingNormal

                'Ermittlung des Maximums des Gesamtdurchlaufs
                Max_Value = Me.Sum_AmountExpFix(0)
                ' Here drawing depends only on the fixed-expense sum being positive. The bar width
                ' above is recalculated from the fixed-expense category count whenever names
                ' exist.
                For i = 0 To UBound(Me.Sum_AmountExpFix)

                    ' Max_Value is the largest fixed-expense amount, used to scale every bar of
                    ' this chart.
                    If Me.Sum_AmountExpFix(i) > Max_Value Then Max_Value = Me.Sum_AmountExpFix(i)

                Next

                'zyklische Variable II...
                Index_Color = 0

                ' Bars and legend use the same geometry as the income chart.
                For i = 0 To UBound(Me.Sum_NameExpFix)

                    'zyklische Variable I...
                    If Index_Color > UBound(GraphicOptions.DistributionColors) Then _
                        Index_Color = 0

                    'Säulen-Farbe festlegen
                    '------------------------------------------------------------------------------
                    ColumnBrush.Color = GraphicOptions.DistributionColors(Index_Color)
                    '------------------------------------------------------------------------------

                    '*** Startkoordinaten festlegen (X-Achse)
                    Me.X_Start = Rect.Left + _
                                 Rect.Width * 0.05 + _
                                 0.5 * Diagramm_Balken_Width + _
                                 CSng(i * 1.5 * Diagramm_Balken_Width)

                    'Start-Koordinate (Y-Achse)
                    'Säulen einzeichnen...
                    Me.Y_Start = Rect.Bottom - _
                                 Rect.Height * 0.1 - _
                                 Me.Sum_AmountExpFix(i) / Max_Value * _
                                 Rect.Height * 0.75

                    'Schatten einsetzen (Option)
                    '-----------------------------------------------------------------------
                    If GraphicOptions.AusgSchatten = True Then

                        ' Optional shadow with the same offset rule as the income bars.
                        Graph.FillRectangle(Brushes.Gray, _
                                            CSng(Me.X_Start + Diagramm_Balken_Offset), Me.Y_Start + Diagramm_Balken_Offset, _
                                            Diagramm_Balken_Width, _
                                            CSng(Me.Sum_AmountExpFix(i) / Max_Value * _
                                            Rect.Height * 0.75 - Diagramm_Balken_Offset))

                    End If
                    '------------------------------------------------------------------------------

                    'Balken zeichnen...
                    '------------------------------------------------------------------------------
                    Graph.FillRectangle(ColumnBrush, _
                                        Me.X_Start, Me.Y_Start, _
                                        Diagramm_Balken_Width, _
                                        CSng(Me.Sum_AmountExpFix(i) / Max_Value * Rect.Height * 0.75))
                    Graph.DrawRectangle(PenColor, _
                                        Me.X_Start, Me.Y_Start, _
                                        Diagramm_Balken_Width, _
                                        CSng(Me.Sum_AmountExpFix(i) / Max_Value * Rect.Height * 0.75))
                    '------------------------------------------------------------------------------
                    '*** Werteinformation
                    '------------------------------------------------------------------------------
                    If GraphicOptions.AusgWerteAnzeigen = True Then

                        ' Optional value text above each bar.
                        Graph.DrawString(Format(Me.Sum_AmountExpFix(i), "0.00"), Me.DruckFontMittel, Brushes.Black, _
                                         Me.X_Start, _
                                         Me.Y_Start - Graph.MeasureString("X", Me.DruckFontMittel).Height)

                    End If
                    '------------------------------------------------------------------------------

                    'Erstellung und Ausdruck Text mit Präzisierung
                    '------------------------------------------------------------------------------

                    'erst bis zu einer Grenze...
                    If Diagramm_Legend_Y < _
                       (Rect.Bottom - _
                       2 * Rect.Height * 0.08) Then

                        'mit Rechteck
                        Graph.FillRectangle(ColumnBrush, _
                                            CSng(Rect.Left + _
                                                 Rect.Width * 0.65 + _
                                                 Rect.Width * 0.01), Diagramm_Legend_Y, _
                                            CSng(Rect.Width * 0.04), _
                                            CSng(Rect.Height * 0.03))

                        Graph.DrawRectangle(PenColor, _
                                            CSng(Rect.Left + _
                                                 Rect.Width * 0.65 + _
                                                 Rect.Width * 0.01), Diagramm_Legend_Y, _
                                            CSng(Rect.Width * 0.04), _
                                            CSng(Rect.Height * 0.03))

                        'Beschreibung einfügen
                        LegendText(0) = Me.Sum_NameExpFix(i) & ": "
                        ' Share of the fixed-expense sum, one decimal.
                        LegendText(1) = Format(Me.Sum_AmountExpFix(i) / Me.EvalSumExpFix * 100, "0.0") & "%"

                        Graph.DrawString(LegendText(0), Me.DruckFontMittel, Brushes.Black, _
                                         CSng(Rect.Left + _
                                              Rect.Width * 0.65 + _
                                              Rect.Width * 0.05 + _
                                              Rect.Width * 0.03), Diagramm_Legend_Y)

                        'Gegenfarbe für den Text bereitstellen (ConColor)
                        ColumnBrush.Color = Color.White

                        'Abbilden Hintergrund für den Wert (Prozent) (nicht direkt am Ende der Tabelle...)
                        Graph.FillRectangle(ColumnBrush, _
                                            CSng(Rect.Right - _
                                                 Rect.Width * 0.08), Diagramm_Legend_Y, _
                                            CSng(Rect.Width * 0.075), _
                                            Graph.MeasureString("X", Me.DruckFontMittel).Height)

                        'Abbildung Wert 1: Prozent
                        Graph.DrawString(LegendText(1), Me.DruckFontMittel, Brushes.Black, _
                                         CSng(Rect.Right - _
                                              Rect.Width * 0.08), Diagramm_Legend_Y)


                        'Y-Achse neu anpassen (nach Abbildung der Bezeichnung + Datenwert)...
                        Diagramm_Legend_Y = Diagramm_Legend_Y + _
                                            CSng(Rect.Height * 0.08)

                        '*** Abbildung des "...und weitere Einträge auch angegeben..."
                    Else

                        'Maximale Anzahl der verschiedenen Optionen erreicht...
                        If MsgVar = False Then

                            ' One-time "more" note for this legend.
                            Graph.DrawString(InfoCaption(3), Me.DruckFontMittel, Brushes.Black, _
                                             CSng(Rect.Left + _
                                                  Rect.Width * 0.65 + _
                                                  Rect.Width * 0.05 + _
                                                  Rect.Width * 0.03), Diagramm_Legend_Y)

                            MsgVar = True

                        End If

                    End If
                    '------------------------------------------------------------------------------

                    '******************************************************************************
                    'zyklische Variable II...
                    Index_Color = Index_Color + 1

                Next i

            End If

            ' Baseline for the fixed-expense chart, drawn regardless of data.
            Graph.DrawLine(PenColor, _
                           CSng(Rect.Left + Rect.Width * 0.05), CSng(Rect.Bottom - Rect.Height * 0.1), _
                           CSng(Rect.Left + Rect.Width * 0.65), CSng(Rect.Bottom - Rect.Height * 0.1))

            ' Recorded so a sheet break before the last chart does not repeat this one.
            FertigExpFix = True

            'falls neue Druck-Seite begonnen werden muss..
            'Y_Start neu setzen!
            '------------------------------------------------------------------------------
            Me.Y_Start = Rect.Bottom + Me.PrintLineSpacingNormal_Bold
            '------------------------------------------------------------------------------

        End If
        '------------------------------------------------------------------------------

        Limit_Y = Me.PrintFrame_TablePageX.Top + (Me.PrintFrame_TablePageX.Height / 2)

        'Reicht aus Platz - obere Hälfte des Formats...?
        '------------------------------------------------------------------------------
        If Me.Y_Start > Limit_Y Then

            ' A break before the variable-expense chart: both Static flags are True, so the next
            ' sheet starts there.
            Me.Y_Start = Me.PrintFrame_TablePageX.Top - Me.PrintLineSpacingNormal_Bold
            Fertig = False

            Exit Sub

        End If
        '------------------------------------------------------------------------------

        'Prüfung auf Vollständigkeit der Übergabe...
        '------------------------------------------------------------------------------
        If FertigInc = True And FertigExpFix = True Then

            '*******************************************************************************
            '*** Übergabe der Überschrift (Tabelle | variable Ausgaben)
            '------------------------------------------------------------------------------
            'abbilden Druck-Rahmen
            Graph.FillRectangle(Brushes.LightGray, _
                                Me.PrintBorderLeft, Me.Y_Start, _
                                Me.PrintFrame_Head.Width, _
                                Me.PrintLineSpacingNormal_Bold * Me.RelKopfHoehe)
            Graph.DrawRectangle(PenColor, _
                                Me.PrintBorderLeft, Me.Y_Start, _
                                Me.PrintFrame_Head.Width, _
                                Me.PrintLineSpacingNormal_Bold * Me.RelKopfHoehe)

            'darstellung der Überschrift-Index
            Me.Y_Start = Me.Y_Start + _
                         Me.PrintLineSpacingNormal_Bold * RelKopfHoehe / 2 - _
                         Graph.MeasureString("X", DruckFontMittel_Fett).Height / 2

            ' Caption for the variable-expense column chart.
            Graph.DrawString(InfoCaption(2), _
                             Me.DruckFontMittel_Fett, Brushes.Black, _
                             CSng(Me.PrintFrame_TablePage1.Left), Me.Y_Start)

            Me.Y_Start = Me.Y_Start - _
                         Me.PrintLineSpacingNormal_Bold * RelKopfHoehe / 2 + _
                         Graph.MeasureString("X", DruckFontMittel_Fett).Height / 2 + _
                         Me.PrintLineSpacingNormal_Bold * RelKopfHoehe
            '------------------------------------------------------------------------------
            '*** Rechteck - Geometrie erstellen...
            '------------------------------------------------------------------------------
            Rect = New Rectangle(Me.PrintFrame_TablePageX.Left, _
                                 CInt(Me.Y_Start), _
                                 Me.PrintFrame_TablePageX.Width, _
                                 CInt(CSng(Me.PrintFrame_TablePageX.Height / 2 - _
                                           Me.PrintLineSpacingNormal_Bold * Me.RelKopfHoehe - _
                                           Me.PrintLineSpacingNormal_Bold)))

            ' Outlined frame for the variable-expense column chart.
            Graph.DrawRectangle(PenColor, Rect)
            '------------------------------------------------------------------------------
            '*******************************************************************************

            'Säulen-Breite und Säulen-Abstände...
            If Not IsNothing(Me.Sum_NameExpVar) Then _
                Diagramm_Balken_Width = CSng(Me.PrintFrame_TablePageX.Width * 0.6 / _
                                             (UBound(Me.Sum_NameExpVar) * 1.5 + 2))

            'Diagramm - Offset
            Diagramm_Balken_Offset = Diagramm_Balken_Width * 0.2

            'Darstellung beginnen erst ab einem Wert > 0
            If EvalSumExpVar > 0 Then

                'Ermittle die Y-Achsen Start-Koordinate der Legende
                Diagramm_Legend_Y = Rect.Top + Me.PrintLineSpacingNormal

                'Ermittlung des Maximums des Gesamtdurchlaufs
                Max_Value = Me.Sum_AmountExpVar(0)
                ' Max_Value is the largest variable-expense amount.
                For i = 0 To UBound(Me.Sum_AmountExpVar)

                    If Me.Sum_AmountExpVar(i) > Max_Value Then Max_Value = Me.Sum_AmountExpVar(i)

                Next

                'zyklische Variable II...
                Index_Color = 0

                ' Bars for variable expenses, placed and coloured like the other two charts.
                For i = 0 To UBound(Me.Sum_NameExpVar)

                    'zyklische Variable I...
                    If Index_Color > UBound(GraphicOptions.DistributionColors) Then _
                        Index_Color = 0

                    'Säulen-Farbe festlegen
                    '------------------------------------------------------------------------------
                    ColumnBrush.Color = GraphicOptions.DistributionColors(Index_Color)
                    '------------------------------------------------------------------------------

                    '*** Startkoordinaten festlegen (X-Achse)
                    Me.X_Start = Rect.Left + _
                                 Rect.Width * 0.05 + _
                                 0.5 * Diagramm_Balken_Width + _
                                 CSng(i * 1.5 * Diagramm_Balken_Width)

                    'Start-Koordinate (Y-Achse)
                    'Säulen einzeichnen...
                    Me.Y_Start = Rect.Bottom - _
                                 Rect.Height * 0.1 - _
                                 Me.Sum_AmountExpVar(i) / Max_Value * _
                                 Rect.Height * 0.75

                    'Schatten einsetzen (Option)
                    '-----------------------------------------------------------------------
                    If GraphicOptions.AusgSchatten = True Then

                        Graph.FillRectangle(Brushes.Gray, _
                                            CSng(Me.X_Start + Diagramm_Balken_Offset), Me.Y_Start + Diagramm_Balken_Offset, _
                                            Diagramm_Balken_Width, _
                                            CSng(Me.Sum_AmountExpVar(i) / Max_Value * _
                                            Rect.Height * 0.75 - Diagramm_Balken_Offset))

                    End If
                    '------------------------------------------------------------------------------

                    'Balken zeichnen...
                    '------------------------------------------------------------------------------
                    Graph.FillRectangle(ColumnBrush, _
                                        Me.X_Start, Me.Y_Start, _
                                        Diagramm_Balken_Width, _
                                        CSng(Me.Sum_AmountExpVar(i) / Max_Value * Rect.Height * 0.75))
                    Graph.DrawRectangle(PenColor, _
                                        Me.X_Start, Me.Y_Start, _
                                        Diagramm_Balken_Width, _
                                        CSng(Me.Sum_AmountExpVar(i) / Max_Value * Rect.Height * 0.75))
                    '------------------------------------------------------------------------------
                    '*** Werteinformation
                    '------------------------------------------------------------------------------
                    If GraphicOptions.AusgWerteAnzeigen = True Then

                        ' Optional value text above each variable-expense bar.
                        Graph.DrawString(Format(Me.Sum_AmountExpVar(i), "0.00"), Me.DruckFontMittel, Brushes.Black, _
                                         Me.X_Start, _
                                         Me.Y_Start - Graph.MeasureString("X", Me.DruckFontMittel).Height)

                    End If
                    '------------------------------------------------------------------------------

                    'Erstellung und Ausdruck Text mit Präzisierung
                    '------------------------------------------------------------------------------

                    'erst bis zu einer Grenze...
                    If Diagramm_Legend_Y < _
                       (Rect.Bottom - _
                       2 * Rect.Height * 0.08) Then

                        'mit Rechteck
                        Graph.FillRectangle(ColumnBrush, _
                                            CSng(Rect.Left + _
                                                 Rect.Width * 0.65 + _
                                                 Rect.Width * 0.01), Diagramm_Legend_Y, _
                                            CSng(Rect.Width * 0.04), _
                                            CSng(Rect.Height * 0.03))

                        Graph.DrawRectangle(PenColor, _
                                            CSng(Rect.Left + _
                                                 Rect.Width * 0.65 + _
                                                 Rect.Width * 0.01), Diagramm_Legend_Y, _
                                            CSng(Rect.Width * 0.04), _
                                            CSng(Rect.Height * 0.03))

                        'Beschreibung einfügen
                        LegendText(0) = Me.Sum_NameExpVar(i) & ": "
                        ' Share of the variable-expense sum, one decimal.
                        LegendText(1) = Format(Me.Sum_AmountExpVar(i) / Me.EvalSumExpVar * 100, "0.0") & "%"

                        Graph.DrawString(LegendText(0), Me.DruckFontMittel, Brushes.Black, _
                                         CSng(Rect.Left + _
                                              Rect.Width * 0.65 + _
                                              Rect.Width * 0.05 + _
                                              Rect.Width * 0.03), Diagramm_Legend_Y)

                        'Gegenfarbe für den Text bereitstellen (ConColor)
                        ColumnBrush.Color = Color.White

                        'Abbilden Hintergrund für den Wert (Prozent) (nicht direkt am Ende der Tabelle...)
                        Graph.FillRectangle(ColumnBrush, _
                                            CSng(Rect.Right - _
                                                 Rect.Width * 0.08), Diagramm_Legend_Y, _
                                            CSng(Rect.Width * 0.075), _
                                            Graph.MeasureString("X", Me.DruckFontMittel).Height)

                        'Abbildung Wert 1: Prozent
                        Graph.DrawString(LegendText(1), Me.DruckFontMittel, Brushes.Black, _
                                         CSng(Rect.Right - _
                                              Rect.Width * 0.08), Diagramm_Legend_Y)


                        'Y-Achse neu anpassen (nach Abbildung der Bezeichnung + Datenwert)...
                        Diagramm_Legend_Y = Diagramm_Legend_Y + _
                                            CSng(Rect.Height * 0.08)

                        '*** Abbildung des "...und weitere Einträge auch angegeben..."
                    Else

                        'Maximale Anzahl der verschiedenen Optionen erreicht...
                        If MsgVar = False Then

                            ' One-time "more" note for the variable-expense legend.
                            Graph.DrawString(InfoCaption(3), Me.DruckFontMittel, Brushes.Black, _
                                             CSng(Rect.Left + _
                                                  Rect.Width * 0.65 + _
                                                  Rect.Width * 0.05 + _
                                                  Rect.Width * 0.03), Diagramm_Legend_Y)

                            MsgVar = True

                        End If

                    End If
                    '------------------------------------------------------------------------------

                    '******************************************************************************
                    'zyklische Variable II...
                    Index_Color = Index_Color + 1

                Next i

            End If

            ' Baseline for the last chart.
            Graph.DrawLine(PenColor, _
                           CSng(Rect.Left + Rect.Width * 0.05), CSng(Rect.Bottom - Rect.Height * 0.1), _
                           CSng(Rect.Left + Rect.Width * 0.65), CSng(Rect.Bottom - Rect.Height * 0.1))

            ' Last chart: Y_Start stays at the frame bottom and the section reports completion.
            Me.Y_Start = Rect.Bottom
            Fertig = True

        End If
        '------------------------------------------------------------------------------

    End Sub

#End Region

#Region "Formatierungs-Einstellungen"

    '*** Sub 'Print_Development' - Routine, um das Entwicklungsdiagramm zu drucken
    Private Sub Print_Development(ByRef Graph As Graphics, _
                                  ByRef Done As Boolean)

        '*** Teildrucke über mehrere Druck-Seiten merken
        Static FertigIncDev As Boolean
        ' Static flags marking whether the income and fixed-expense development charts are
        ' printed. They persist across PrintPage calls, so each sheet resumes with the first chart
        ' not yet on paper.
        Static FertigExpFixDev As Boolean

        '*********************************************************************
        '*** ALLGEMEINE VORBERECHNUNGEN...

        '*** Initialisierung der Variable(n)
        '------------------------------------------------------------------------------

        'Variable 1: Farbeinstellung
        Dim PenColor As New Pen(Color.Black)

        'Variable 2: Text-String-Array - Kategorie
        Dim GraphName(2) As String

        'Variable 3: Grenzwert - Y-Position
        Dim Limit_Y As Single

        'Variable 4 - 6: Teilgrafik-Rahmen
        Dim tmpRectIncEntw As Rectangle
        Dim tmpRectExpFixEntw As Rectangle
        Dim tmpRectExpVarEntw As Rectangle

        '------------------------------------------------------------------------------

        'Formatierung vornehmen
        '------------------------------------------------------------------------------
        Select Case MainOptions.Language
            ' Captions for the three development blocks.
            Case "Deutsch"

                GraphName(0) = "Entwicklung Einnahmen"
                GraphName(1) = "Entwicklung fixe Ausgaben"
                GraphName(2) = "Entwicklung variable Ausgaben"

            Case "English"

                GraphName(0) = "Development income"
                GraphName(1) = "Development fix expenses"
                GraphName(2) = "Development variable expenses"

            Case "Espanol"

                GraphName(0) = "Desarrollo ingresos"
                GraphName(1) = "Desarrollo gastos fijos"
                GraphName(2) = "Desarrollo gastos variables"

            Case Else

                GraphName(0) = "Entwicklung Einnahmen"
                GraphName(1) = "Entwicklung fixe Ausgaben"
                GraphName(2) = "Entwicklung variable Ausgaben"

        End Select

        'Bedingung - Überschrift der Tabelle?
        If Me.chkTabOverview.Checked = False And _
           Me.chkTabAll.Checked = False And _
           Me.chkGraphOverview.Checked = False And _
           Me.chkGraphDistribution.Checked = False And _
           FertigIncDev = False Then
            'Bedingung: 'ChkTabelleUebersicht' bzw. 'ChkTabelleGesamt' bzw.
            '           'ChkGraphUebersicht' bzw. 'ChkGraphVerteilung' deaktiviert
            '---------------------------------------------------------------------
            Me.Y_Start = Me.PrintFrame_TablePage1.Top
        Else
            ' Starts at the page-1 frame top only when none of the four earlier sections is
            ' enabled and nothing of this section is printed yet; otherwise one bold line below
            ' the current position.
            Me.Y_Start = Me.Y_Start + Me.PrintLineSpacingNormal_Bold
        End If

        ' Limit_Y, the middle of the later-sheet frame, is computed once and reused for all three
        ' space checks, because each block is at most half that frame high.
        Limit_Y = Me.PrintFrame_TablePageX.Top + _
                  (Me.PrintFrame_TablePageX.Height / 2)

        'Reicht aus Platz - obere Hälfte des Formats...?
        '------------------------------------------------------------------------------
        If Me.Y_Start > Limit_Y Then

            'aktuelle Daten wurden nicht ausgedruckt!
            Me.Y_Start = Me.PrintFrame_TablePageX.Top - Me.PrintLineSpacingNormal_Bold
            ' The first chart does not fit: Y_Start is parked one bold line above the next frame
            ' top and the section reports not finished.
            Done = False

            Exit Sub

        End If
        '------------------------------------------------------------------------------

        '*** Navigationsstruktur schaffen (um durch die verschiedenen
        '***   Tabellen zu gelangen - Entwicklungsdiagramm)
        'Einnahmen
        '------------------------------------------------------------------------------
        If FertigIncDev = False Then

            'Übergabe Überschrift
            Graph.FillRectangle(Brushes.LightGray, _
                                Me.PrintBorderLeft, Me.Y_Start, _
                                Me.PrintFrame_Head.Width, _
                                Me.PrintLineSpacingNormal_Bold * Me.RelKopfHoehe)

            ' Gray caption band for the income chart, drawn at the current position.
            Graph.DrawRectangle(PenColor, _
                                Me.PrintBorderLeft, Me.Y_Start, _
                                Me.PrintFrame_Head.Width, _
                                Me.PrintLineSpacingNormal_Bold * Me.RelKopfHoehe)

            ' Moves to the band centre minus half a bold X height so the caption is vertically
            ' centred.
            Me.Y_Start = Me.Y_Start + _
                         Me.PrintLineSpacingNormal_Bold * RelKopfHoehe / 2 - _
                         Graph.MeasureString("X", DruckFontMittel_Fett).Height / 2

            Graph.DrawString(GraphName(0), _
                             Me.DruckFontMittel_Fett, Brushes.Black, _
                             CSng(Me.PrintFrame_TablePage1.Left), _
                             Me.Y_Start)

            ' Steps past the band, exactly 1.5 bold lines below where it began.
            Me.Y_Start = Me.Y_Start - _
                         Me.PrintLineSpacingNormal_Bold * RelKopfHoehe / 2 + _
                         Graph.MeasureString("X", DruckFontMittel_Fett).Height / 2 + _
                         Me.PrintLineSpacingNormal_Bold * RelKopfHoehe
            '--------------------------------------------------------------------------

            'Neudefinition der Rahmen-Geometrie
            tmpRectIncEntw = New Rectangle(Me.PrintFrame_TablePageX.Left, _
                                           CInt(Me.Y_Start), _
                                           Me.PrintFrame_TablePageX.Width, _
                                           CInt(CSng(Me.PrintFrame_TablePageX.Height / 2 - _
                                                     Me.PrintLineSpacingNormal_Bold * Me.RelKopfHoehe - _
                                                     Me.PrintLineSpacingNormal_Bold)))
            ' The frame is half the later-sheet frame minus the band and one bold line, like the
            ' distribution frames, so block and space check match.
            Graph.DrawRectangle(PenColor, tmpRectIncEntw)

            'Subroutine 'Print_DevelopmentChartMain' drucken
            Print_DevelopmentChartMain(Graph, _
                                       tmpRectIncEntw, _
                                       Me.Sum_NameInc, _
                                       Me.Sum_AmountInc, _
                                       Me.TableDevelopmentInc)


            ' Income chart recorded as done; Y_Start moves one bold line below its frame.
            FertigIncDev = True

            'Rahmen neu definieren
            Me.Y_Start = tmpRectIncEntw.Bottom + Me.PrintLineSpacingNormal_Bold

        End If
        '------------------------------------------------------------------------------

        '*** Navigationsstruktur schaffen (um durch die verschiedenen
        '***   Tabellen zu gelangen - Entwicklungsdiagramm)
        'fixe Ausgaben
        '------------------------------------------------------------------------------

        'Prüfung auf Vollständigkeit der Übergabe...
        'Darstellung unvollständig, die andere Tabelle wurde noch nicht vollständig ausgedruckt!
        '------------------------------------------------------------------------------
        If Me.Y_Start > Limit_Y Then

            'aktuelle Daten wurden nicht ausgedruckt!
            Me.Y_Start = Me.PrintFrame_TablePageX.Top - Me.PrintLineSpacingNormal_Bold
            ' A break before the fixed-expense chart: FertigIncDev stays True, so the next sheet
            ' begins there.
            Done = False

            Exit Sub

        End If
        '------------------------------------------------------------------------------

        If FertigIncDev = True And _
           FertigExpFixDev = False Then

            'Übergabe Überschrift
            Graph.FillRectangle(Brushes.LightGray, _
                                Me.PrintBorderLeft, Me.Y_Start, _
                                Me.PrintFrame_Head.Width, _
                                Me.PrintLineSpacingNormal_Bold * Me.RelKopfHoehe)

            Graph.DrawRectangle(PenColor, _
                                Me.PrintBorderLeft, Me.Y_Start, _
                                Me.PrintFrame_Head.Width, _
                                Me.PrintLineSpacingNormal_Bold * Me.RelKopfHoehe)

            Me.Y_Start = Me.Y_Start + _
                         Me.PrintLineSpacingNormal_Bold * RelKopfHoehe / 2 - _
                         Graph.MeasureString("X", DruckFontMittel_Fett).Height / 2

            ' Caption for the fixed-expense development chart.
            Graph.DrawString(GraphName(1), _
                             Me.DruckFontMittel_Fett, Brushes.Black, _
                             CSng(Me.PrintFrame_TablePage1.Left), _
                             Me.Y_Start)

            Me.Y_Start = Me.Y_Start - _
                         Me.PrintLineSpacingNormal_Bold * RelKopfHoehe / 2 + _
                         Graph.MeasureString("X", DruckFontMittel_Fett).Height / 2 + _
                         Me.PrintLineSpacingNormal_Bold * RelKopfHoehe
            '--------------------------------------------------------------------------

            'Neudefinition der Rahmen-Geometrie
            tmpRectExpFixEntw = New Rectangle(Me.PrintFrame_TablePageX.Left, _
                                              CInt(Me.Y_Start), _
                                              Me.PrintFrame_TablePageX.Width, _
                                              CInt(CSng(Me.PrintFrame_TablePageX.Height / 2 - _
                                                        Me.PrintLineSpacingNormal_Bold * Me.RelKopfHoehe - _
                                                        Me.PrintLineSpacingNormal_Bold)))
            ' Frame for the fixed-expense chart, sized like the income frame.
            Graph.DrawRectangle(PenColor, tmpRectExpFixEntw)

            'Subroutine 'Print_DevelopmentChartMain' drucken
            Print_DevelopmentChartMain(Graph, _
                                       tmpRectExpFixEntw, _
                                       Me.Sum_NameExpFix, _
                                       Me.Sum_AmountExpFix, _
                                       Me.TableDevelopmentExpFix)

            ' Recorded so the fixed-expense chart is not repeated after a break.
            FertigExpFixDev = True

            'Rahmen neu definieren
            Me.Y_Start = tmpRectExpFixEntw.Bottom + Me.PrintLineSpacingNormal_Bold

        End If
        '------------------------------------------------------------------------------

        '*** Navigationsstruktur schaffen (um durch die verschiedenen...)
        'variable Ausgaben
        '------------------------------------------------------------------------------

        'Prüfung auf Vollständigkeit der Übergabe...
        'Darstellung unvollständig, die andere Tabelle wurde noch nicht vollständig ausgedruckt!
        '------------------------------------------------------------------------------
        If Me.Y_Start > Limit_Y Then

            'aktuelle Daten wurden nicht ausgedruckt!
            Me.Y_Start = Me.PrintFrame_TablePageX.Top - Me.PrintLineSpacingNormal_Bold
            ' A break before the variable-expense chart: both flags are True, so the next sheet
            ' starts with it.
            Done = False

            Exit Sub

        End If
        '------------------------------------------------------------------------------

        If FertigIncDev = True And _
           FertigExpFixDev = True Then

            'Übergabe Überschrift
            Graph.FillRectangle(Brushes.LightGray, _
                                Me.PrintBorderLeft, Me.Y_Start, _
                                Me.PrintFrame_Head.Width, _
                                Me.PrintLineSpacingNormal_Bold * Me.RelKopfHoehe)

            Graph.DrawRectangle(PenColor, _
                                Me.PrintBorderLeft, Me.Y_Start, _
                                Me.PrintFrame_Head.Width, _
                                Me.PrintLineSpacingNormal_Bold * Me.RelKopfHoehe)

            Me.Y_Start = Me.Y_Start + _
                         Me.PrintLineSpacingNormal_Bold * RelKopfHoehe / 2 - _
                         Graph.MeasureString("X", DruckFontMittel_Fett).Height / 2

            ' Caption for the variable-expense development chart.
            Graph.DrawString(GraphName(2), _
                             Me.DruckFontMittel_Fett, Brushes.Black, _
                             CSng(Me.PrintFrame_TablePage1.Left), _
                             Me.Y_Start)

            Me.Y_Start = Me.Y_Start - _
                         Me.PrintLineSpacingNormal_Bold * RelKopfHoehe / 2 + _
                         Graph.MeasureString("X", DruckFontMittel_Fett).Height / 2 + _
                         Me.PrintLineSpacingNormal_Bold * RelKopfHoehe
            '--------------------------------------------------------------------------

            'Neudefinition der Rahmen-Geometrie
            tmpRectExpVarEntw = New Rectangle(Me.PrintFrame_TablePageX.Left, _
                                              CInt(Me.Y_Start), _
                                              Me.PrintFrame_TablePageX.Width, _
                                              CInt(CSng(Me.PrintFrame_TablePageX.Height / 2 - _
                                                        Me.PrintLineSpacingNormal_Bold * Me.RelKopfHoehe - _
                                                        Me.PrintLineSpacingNormal_Bold)))
            ' Frame for the last development chart.
            Graph.DrawRectangle(PenColor, tmpRectExpVarEntw)

            'Subroutine 'Print_DevelopmentChartMain' drucken
            Print_DevelopmentChartMain(Graph, _
                                       tmpRectExpVarEntw, _
                                       Me.Sum_NameExpVar, _
                                       Me.Sum_AmountExpVar, _
                                       Me.TableDevelopmentExpVar)

            ' Development is the last section, so reporting completion lets PrintPage end the
            ' document.
            Done = True

        End If

    End Sub

    '*** Sub 'Print_DevelopmentChartMain' - Routine, um die Entwicklungsdiagramm-Komponente zu drucken
    Private Sub Print_DevelopmentChartMain(ByRef Graphic As Graphics, _
                                           ByRef Frame As Rectangle, _
                                           ByVal SumExpName() As String, _
                                           ByVal SumExpAmount() As Single, _
                                           ByVal TableDevelopment() As DataTable)

        'Variable No. 1: Z-Index - Zyklische Variable 1
        Dim i As Integer

        'Variable No. 2: Z-Index - Zyklische Variable 2 (Zeilen bzw. Monate)
        Dim j As Integer

        'Variable No. 3: Farb-Index
        Dim Index_Color As Integer = 0

        'Variable No. 4: Hinweis-Text
        Dim Info As String = ""

        'Variable No. 5 - 6: Index-Arrays für die Beschriftung
        Dim MonthName(11) As String, DayName(6) As String

        'Variable No. 7 - 14: Skalierungs- und Berechnungs-Variablen
        Dim Diagramm_Scale_Y As Single = 0
        ' Diagramm_Scale_Y collects the largest data value. Diagramm_Scale_Top starts at 0 and is
        ' passed to Zeichne_YSkalaDiagramm with it. The curve formula divides by
        ' Diagramm_Scale_Top, so plotting needs that call to leave a value above zero there.
        Dim Diagramm_Scale_Top As Single = 0
        ' In the coordinate pairs, A is the point being drawn and B the previously plotted one.
        ' B_Y = -1 means no previous point.
        Dim Diagramm_Coordinate_A_Y As Single, Diagramm_Coordinate_B_Y As Single
        Dim Diagramm_Coordinate_A_X As Single, Diagramm_Coordinate_B_X As Single
        Dim Diagramm_Step_X As Single = 0
        ' Index_Day, Index_Week and Index_Month are filled by Determine_NumMonth_NumWeeks_NumDays
        ' for the period and decide how the x axis is labelled.
        Dim Index_Day As Integer = 0
        Dim Index_Week As Integer = 0
        Dim Index_Month As Integer = 0

        'Variable No. 15 - 16: Linien-Stifte
        Dim PenColorBlack As New Pen(Color.Black)
        Dim PenColorGray As New Pen(Color.Black)

        'Variable No. 17: Arbeits-Array...
        Dim EntwRowArray() As String = Nothing

        'Variable No. 18: Farb-Brush
        Dim SeriesColor As New SolidBrush(GraphicOptions.DevelopmentColors(0))

        'Variable No. 19: Farbeinstellung
        Dim PenColor As New Pen(GraphicOptions.DevelopmentColors(0))

        '------------------------------------------------------------------------------

        'Ist in der Tabelle überhaupt ein Eintrag vorhanden (Anzahl Zeilen)?
        If Not IsNothing(SumExpName) And Not IsNothing(TableDevelopment) Then

            '*** Hinweis-Text festlegen
            '------------------------------------------------------------------------------
            Select Case MainOptions.Language
                ' Text printed when the legend runs out of room.
                Case "Deutsch"

                    Info = "...und weitere"

                Case "English"

                    Info = "...and more"

                Case "Espanol"

                    Info = "...y más"

                Case Else

                    Info = "...und weitere"

            End Select
            '------------------------------------------------------------------------------

            '*** Anzahl der Monate, Wochen und Tage im Zeitraum ermitteln
            '------------------------------------------------------------------------------
            Call Determine_NumMonth_NumWeeks_NumDays(Me.StartDate, Me.EndDate, _
                                                     Index_Month, Index_Week, Index_Day)
            '------------------------------------------------------------------------------

            '*** Größten Wert ermitteln
            '------------------------------------------------------------------------------
            For i = 0 To UBound(SumExpName)

                ' The y scale covers every category of this chart: the largest value in column 1
                ' of each development table, rounded to a whole number by CLng. TableDevelopment
                ' must hold at least as many tables as SumExpName has names.
                For j = 0 To TableDevelopment(i).Rows.Count - 1

                    Diagramm_Scale_Y = Math.Max(Diagramm_Scale_Y, _
                                                CLng(TableDevelopment(i).Rows(j).Item(1)))

                Next

            Next
            '------------------------------------------------------------------------------

            '*** Initialisierung
            'Monochrom - Y-Balken
            'Monochrom - X-Balken
            'Monochrom - Gitternetz
            'Coloriert - Kurven
            '------------------------------------------------------------------------------
            PenColorBlack.Width = 0.1

            ' Axis and grid pens are 0.1 wide; the curve pen is 1 wide.
            PenColorGray.Width = 0.1

            PenColor.Width = 1

            ' The x axis runs at 85 % of the frame height from 10 % of the width to 28 % before
            ' the right edge, a plot width of 62 %. The space on the right holds the legend.
            Graphic.DrawLine(PenColorBlack, _
                             CSng(Frame.Left + Frame.Width * 0.1), CSng(Frame.Top + Frame.Height * 0.85), _
                             CSng(Frame.Right - Frame.Width * 0.28), CSng(Frame.Top + Frame.Height * 0.85))
            ' The y axis rises from the x axis to 5 % below the frame top.
            Graphic.DrawLine(PenColorBlack, _
                             CSng(Frame.Left + Frame.Width * 0.1), CSng(Frame.Top + Frame.Height * 0.85), _
                             CSng(Frame.Left + Frame.Width * 0.1), CSng(Frame.Top + Frame.Height * 0.05))

            If GraphicOptions.Gitternetz = True Then

                ' With the grid option, the scale routine gets the grid pen and the full plot
                ' width of 62 % as its last argument.
                Call Zeichne_YSkalaDiagramm(Graphic, Diagramm_Scale_Top, Diagramm_Scale_Y, _
                                            CSng(Frame.Top + Frame.Height * 0.85), _
                                            CSng(Frame.Top + Frame.Height * 0.05), _
                                            CSng(Frame.Left + Frame.Width * 0.1), _
                                            PenColorGray, _
                                            Me.DruckFontMittel, Brushes.Black, CSng(Frame.Width * 0.62))

            Else

                ' Without the grid, it gets the black pen and 1.25 % of the frame width as the
                ' last argument.
                Call Zeichne_YSkalaDiagramm(Graphic, Diagramm_Scale_Top, Diagramm_Scale_Y, _
                                            CSng(Frame.Top + Frame.Height * 0.85), _
                                            CSng(Frame.Top + Frame.Height * 0.05), _
                                            CSng(Frame.Left + Frame.Width * 0.1), _
                                            PenColorBlack, _
                                            Me.DruckFontMittel, Brushes.Black, CSng(Frame.Width * 0.0125))

            End If
            '------------------------------------------------------------------------------

            '*** AUSGABE Tage/Monate als Zahlen-Index - Initialisierung der Werte
            'X-Achsen-Anfangswert...
            '------------------------------------------------------------------------------
            Diagramm_Coordinate_A_X = Frame.Left + Frame.Width * 0.1
            '------------------------------------------------------------------------------

            '*** Beschriftung der X-Achse
            '------------------------------------------------------------------------------
            If Index_Day > 1 And Index_Day <= 36 Then

                ' Periods of 2 to 36 days get one point per day. The plot width is split into days
                ' - 1 steps, so the first point sits on the y axis and the last at the axis end;
                ' for 31 days each step is 0.62/30 of the frame width.
                Diagramm_Step_X = CSng(Frame.Width * 0.62) / (Index_Day - 1)

                'Bestimmung...
                Call Determine_DayIndicators(DayName, Index_Day)

                'Tage eintragen...
                If TableDevelopment(0).Rows.Count > 0 Then

                    ' Labels come from the first development table. Item 0 holds a day and a
                    ' weekday index joined by a hyphen: the first part is printed as the day, and
                    ' the second selects the name from DayName on a second line.
                    For i = 0 To TableDevelopment(0).Rows.Count - 1

                        'String in Array packen
                        'Index:  0 - Tag
                        'Index:  1 - Wochentag
                        EntwRowArray = Split(CStr(TableDevelopment(0).Rows(i).Item(0)), "-")

                        ' Each label is centred on its x position just under the axis.
                        Graphic.DrawString(EntwRowArray(0), Me.DruckFontKlein, Brushes.Black, _
                                           CSng(Diagramm_Coordinate_A_X - _
                                                Graphic.MeasureString(EntwRowArray(0), Me.DruckFontKlein).Width / 2), _
                                           CSng(Frame.Top + Frame.Height * 0.86))

                        Graphic.DrawString(DayName(CInt(EntwRowArray(1))), Me.DruckFontKlein, Brushes.Black, _
                                           CSng(Diagramm_Coordinate_A_X - _
                                                Graphic.MeasureString(DayName(CInt(EntwRowArray(1))), Me.DruckFontKlein).Width / 2), _
                                           CSng(Frame.Top + Frame.Height * 0.86 + _
                                                Graphic.MeasureString("X", Me.DruckFontKlein).Height))

                        If GraphicOptions.Gitternetz = True Then
                            ' With the grid option, a vertical line marks each day.
                            Graphic.DrawLine(PenColorGray, _
                                             Diagramm_Coordinate_A_X, CSng(Frame.Top + Frame.Height * 0.85), _
                                             Diagramm_Coordinate_A_X, CSng(Frame.Top + Frame.Height * 0.05))
                        End If

                        ' Advances by one step whether or not the row holds data.
                        Diagramm_Coordinate_A_X = Diagramm_Coordinate_A_X + Diagramm_Step_X

                    Next

                End If

            Else

                ' Longer periods of at most three months switch to one point per week, labelled
                ' with item 0 of each row as it stands.
                If Index_Day > 36 And Index_Month <= 3 Then

                    ' The plot width is split into weeks - 1 steps.
                    Diagramm_Step_X = CSng(Frame.Width * 0.62) / (Index_Week - 1)

                    'Wochen eintragen...
                    If TableDevelopment(0).Rows.Count > 0 Then

                        For i = 0 To TableDevelopment(0).Rows.Count - 1

                            Graphic.DrawString(CStr(TableDevelopment(0).Rows(i).Item(0)), Me.DruckFontKlein, Brushes.Black, _
                                               CSng(Diagramm_Coordinate_A_X - Graphic.MeasureString(CStr(TableDevelopment(0).Rows(i).Item(0)), Me.DruckFontKlein).Width / 2), _
                                               CSng(Frame.Top + Frame.Height * 0.86))

                            If GraphicOptions.Gitternetz = True Then
                                Graphic.DrawLine(PenColorGray, _
                                                 Diagramm_Coordinate_A_X, CSng(Frame.Top + Frame.Height * 0.85), _
                                                 Diagramm_Coordinate_A_X, CSng(Frame.Top + Frame.Height * 0.05))
                            End If

                            Diagramm_Coordinate_A_X = Diagramm_Coordinate_A_X + Diagramm_Step_X

                        Next

                    End If

                Else

                    ' Everything else is plotted per month, with the plot width split into months
                    ' - 1 steps.
                    Diagramm_Step_X = CSng(Frame.Width * 0.62) / (Index_Month - 1)

                    ' "Bestimmung"
                    Call Determine_MonthIndicators(MonthName, Index_Month)

                    ' Monate eintragen
                    If TableDevelopment(0).Rows.Count > 0 Then

                        ' Month labels start at the period's start month and wrap from 12 back to
                        ' 1. A period starting in month 11 and covering four months uses label
                        ' indices 10, 11, 0 and 1.
                        j = StartDate.Month

                        ' Month labels are skipped entirely when a step is not wider than one X in
                        ' the small font.
                        If Graphic.MeasureString("X", Me.DruckFontKlein).Width < Diagramm_Step_X Then

                            For i = 1 To Index_Month

                                Graphic.DrawString(MonthName(j - 1), Me.DruckFontKlein, Brushes.Black, _
                                                   CSng(Diagramm_Coordinate_A_X - Graphic.MeasureString(MonthName(j - 1), Me.DruckFontKlein).Width / 2), _
                                                   CSng(Frame.Top + Frame.Height * 0.86))

                                If GraphicOptions.Gitternetz = True Then
                                    ' Grid lines for months start slightly below the axis, at 86 %
                                    ' of the frame height.
                                    Graphic.DrawLine(PenColorGray, _
                                                     Diagramm_Coordinate_A_X, CSng(Frame.Top + Frame.Height * 0.86), _
                                                     Diagramm_Coordinate_A_X, CSng(Frame.Top + Frame.Height * 0.05))
                                End If

                                Diagramm_Coordinate_A_X = Diagramm_Coordinate_A_X + Diagramm_Step_X

                                j = j + 1
                                If j = 13 Then j = 1

                            Next

                        End If

                    End If

                End If

            End If
            '------------------------------------------------------------------------------

            '*** Kurven zeichnen
            '------------------------------------------------------------------------------
            For i = 0 To UBound(SumExpName)

                ' Each category takes the next development colour, wrapping to the first after the
                ' last. The legend below repeats this order.
                If Index_Color > UBound(GraphicOptions.DevelopmentColors) Then _
                    Index_Color = 0

                SeriesColor.Color = GraphicOptions.DevelopmentColors(Index_Color)
                PenColor.Color = GraphicOptions.DevelopmentColors(Index_Color)

                Index_Color = Index_Color + 1

                'vorhandener Eintrag?
                '------------------------------------------------------------------------------
                If TableDevelopment(i).Rows.Count > 0 Then

                    ' Every curve starts on the y axis, with no earlier point.
                    Diagramm_Coordinate_A_X = Frame.Left + Frame.Width * 0.1
                    Diagramm_Coordinate_B_Y = -1

                    For j = 0 To TableDevelopment(i).Rows.Count - 1

                        ' Values of -1 or below are not plotted, but the x position still
                        ' advances, so the next plotted point is joined back to the last valid one
                        ' across the gap. Values 100, -1 and 300 give dots at steps 0 and 2 joined
                        ' by one line.
                        If TableDevelopment(i).Rows(j).Item(1) > -1 Then

                            ' y is the axis line minus value/Diagramm_Scale_Top × 80 % of the
                            ' frame height. A value equal to the scale top reaches 5 % from the
                            ' frame top, where the y axis ends.
                            Diagramm_Coordinate_A_Y = Frame.Top + _
                                                      Frame.Height * 0.85 - _
                                                      TableDevelopment(i).Rows(j).Item(1) / _
                                                      Diagramm_Scale_Top * Frame.Height * 0.8

                            ' A dot with a radius of 1 % of the frame height marks each plotted
                            ' value.
                            Graphic.FillEllipse(SeriesColor, _
                                                CSng(Diagramm_Coordinate_A_X - Frame.Height * 0.01), _
                                                CSng(Diagramm_Coordinate_A_Y - Frame.Height * 0.01), _
                                                CSng(Frame.Height * 0.02), _
                                                CSng(Frame.Height * 0.02))

                            ' The first plotted point of a curve gets no line, because B_Y is
                            ' still -1.
                            If Diagramm_Coordinate_B_Y > -1 Then

                                ' The line runs from the last plotted point to this point.
                                Graphic.DrawLine(PenColor, _
                                                 CSng(Diagramm_Coordinate_B_X), CSng(Diagramm_Coordinate_B_Y), _
                                                 CSng(Diagramm_Coordinate_A_X), CSng(Diagramm_Coordinate_A_Y))
                            End If

                            ' Remembers this point as the start of the next segment.
                            Diagramm_Coordinate_B_Y = Diagramm_Coordinate_A_Y
                            Diagramm_Coordinate_B_X = Diagramm_Coordinate_A_X

                        End If

                        ' Each row, plotted or not, takes one x step, keeping every curve aligned
                        ' with the axis labels.
                        Diagramm_Coordinate_A_X = Diagramm_Coordinate_A_X + Diagramm_Step_X

                    Next

                End If
                '------------------------------------------------------------------------------

            Next i

            'Legende - auf Seite einsetzen (Hinweis auf weitere Einträge, die nicht dargestellt sind...)
            '------------------------------------------------------------------------------
            Index_Color = 0

            ' The legend column starts 27 % before the right edge, at 5 % from the frame top.
            ' Index_Color restarts at 0 so the swatches repeat the curve colours in the same
            ' order.
            Diagramm_Coordinate_A_X = Frame.Right - Frame.Width * 0.27
            Diagramm_Coordinate_A_Y = Frame.Top + Frame.Height * 0.05

            For i = 0 To UBound(SumExpName)

                ' When the next entry would start within two normal lines of the frame bottom, the
                ' "more" text is printed instead and the routine ends. The remaining names are
                ' left out of the legend, although their curves are drawn.
                If Diagramm_Coordinate_A_Y > Frame.Bottom - 2 * Me.PrintLineSpacingNormal Then

                    Graphic.DrawString(Info, Me.DruckFontMittel, Brushes.Black, _
                                       CSng(Diagramm_Coordinate_A_X + Frame.Width * 0.07), Diagramm_Coordinate_A_Y)
                    Exit Sub

                End If

                If Index_Color > UBound(GraphicOptions.DevelopmentColors) Then _
                    Index_Color = 0

                SeriesColor.Color = GraphicOptions.DevelopmentColors(Index_Color)

                ' Coloured swatch with a black outline, 4 % of the frame width by 3 % of its
                ' height.
                Graphic.FillRectangle(SeriesColor, _
                                      Diagramm_Coordinate_A_X, Diagramm_Coordinate_A_Y, _
                                      CSng(Frame.Width * 0.04), _
                                      CSng(Frame.Height * 0.03))
                Graphic.DrawRectangle(PenColorBlack, _
                                      Diagramm_Coordinate_A_X, Diagramm_Coordinate_A_Y, _
                                      CSng(Frame.Width * 0.04), _
                                      CSng(Frame.Height * 0.03))

                ' The category name is printed 7 % of the frame width right of the swatch.
                Graphic.DrawString(SumExpName(i), Me.DruckFontMittel, Brushes.Black, _
                                   CSng(Diagramm_Coordinate_A_X + Frame.Width * 0.07), Diagramm_Coordinate_A_Y)

                ' Legend entries step one normal line apart.
                Diagramm_Coordinate_A_Y = Diagramm_Coordinate_A_Y + Me.PrintLineSpacingNormal

                Index_Color = Index_Color + 1

            Next

            '------------------------------------------------------------------------------

        End If
        '------------------------------------------------------------------------------

    End Sub

#End Region

End Class
