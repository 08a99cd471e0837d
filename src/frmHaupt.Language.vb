' Localizes the main form and keeps its category, sub-category, currency and edition displays in
' step with the program-wide MainOptions. Set_Language_frmHaupt rebuilds the button tool tips and
' rewrites every caption for the chosen language, falling back to German for any value it does not
' recognise. Set_Categories fills the category combos from the CategInc, CategExpFix and
' CategExpVar arrays in array order. Set_SubCategories relies on that order to map a combo's
' selected index straight back into the same array. Set_Currency copies the default currency name
' to the amount labels, and Set_VersionMain adjusts the title, purchase button and two button
' images by edition; since the language routine overwrites the title, Set_VersionMain must run
' after it to keep the PREMIUM suffix.
Partial Public Class frmHaupt
    Inherits System.Windows.Forms.Form


#Region "Set language"

    ''' <summary>
    ''' Can be called more than once, for example after the language option changes: it first gets
    ''' rid of the old tool tips, then creates a fresh set and rewrites all captions from
    ''' MainOptions.Language. The recognised values are the strings "Deutsch", "English" and
    ''' "Espanol"; any other value ends in Case Else.
    ''' </summary>
    Private Sub Set_Language_frmHaupt()

        Dim i As Integer

        ' The old tool tips are removed and disposed before the ReDim, so a language switch does
        ' not leave earlier ToolTip components still bound to the buttons. Nothing entries are
        ' skipped, which covers the first call, when the array has not been created yet.
        If Not IsNothing(ttpButtons) Then
            For i = 0 To UBound(ttpButtons)
                If Not IsNothing(ttpButtons(i)) Then
                    ttpButtons(i).RemoveAll()
                    ttpButtons(i).Dispose()
                End If
            Next
        End If

        ' ReDim without Preserve drops the old references and gives sixteen slots, indexes 0 to
        ' 15. The SetToolTip calls below use exactly that range, so adding a button also means
        ' raising this bound.
        ReDim ttpButtons(15)

        For i = 0 To UBound(ttpButtons) ' create as many tool tips as there are buttons

            ttpButtons(i) = New ToolTip
            ' Balloon style is set on each new instance, because a ToolTip starts out with the
            ' rectangular style.
            ttpButtons(i).IsBalloon = True

        Next

        Select Case MainOptions.Language

            Case Is = "Deutsch"

                ' This is the base window title. Set_VersionMain may replace it with a PREMIUM
                ' variant, so the order in which the two routines run decides which title remains.
                Text = "Haushaltsbuch 6.0"
                ' Only one of the two logo panels is visible at a time: the German texts show
                ' pnlLogo, while English and Spanish show pnlLogoEn.
                pnlLogo.Visible = True
                pnlLogoEn.Visible = False

                ' header - toolstrip
                ttpButtons(0).SetToolTip(btnPrint, "Drucken")
                ttpButtons(1).SetToolTip(btnExport, "Export (*.csv Format)")
                ttpButtons(2).SetToolTip(btnImport, "Import (*.csv Format)")
                ttpButtons(3).SetToolTip(btnOverview, "Übersicht")
                ttpButtons(4).SetToolTip(btnExpenses, "Verteilung")
                ttpButtons(5).SetToolTip(btnDevelop, "Entwicklung")
                ttpButtons(6).SetToolTip(btnHelp, "Hilfe")
                ttpButtons(7).SetToolTip(btnContact, "Kontaktieren Sie Talmera Software...")
                ttpButtons(8).SetToolTip(btnOptions, "Optionen")

                ' The delete buttons on the income, fixed-expense and variable-expense tabs share
                ' one caption per language.
                ttpButtons(9).SetToolTip(btnIncDelete, "Entfernen")
                ttpButtons(10).SetToolTip(btnExpFixDelete, "Entfernen")
                ttpButtons(11).SetToolTip(btnExpVarDelete, "Entfernen")

                ttpButtons(11).SetToolTip(btnRegister, "Online registrieren...")

                ttpButtons(12).SetToolTip(btnCalc, "Taschenrechner")
                ttpButtons(13).SetToolTip(btnCurrCalc, "Wӓhrungsrechner")
                ttpButtons(14).SetToolTip(btnShoppingList, "Einkaufsliste")

                ttpButtons(15).SetToolTip(btnExit, "Schließen")

                ' Only the first item of the header context menu is relabelled, and that item must
                ' exist for this line to succeed.
                cmnContextHeader.Items(0).Text = "Spaltenbreite zurücksetzen..."

                ' The price is joined to the text through its string conversion, and the euro sign
                ' is added in every language branch.
                btnFullVersion.Text = "Vollversion anmelden / kaufen für " & FullVersionPrice & " €"

                ' tabs
                tabEvaluation.Text = "Auswertung"
                tabTools.Text = "Extras"

                ' tab evaluation
                lblEvalPeriod.Text = "Zeitraum:"
                ' Clearing and refilling the period combo drops its current selection. The four
                ' entries keep the same order in every language (month, year, all data, user
                ' defined), so code that reads SelectedIndex gets the same meaning whatever the
                ' language.
                cmbEvalPeriod.Items.Clear()
                cmbEvalPeriod.Items.Add("gewӓhlter Monat")
                cmbEvalPeriod.Items.Add("gewӓhltes Jahr")
                cmbEvalPeriod.Items.Add("alle Daten")
                cmbEvalPeriod.Items.Add("benutzerdefiniert")
                grpIncome.Text = "Einnahmen"
                grpExpenses.Text = "Ausgaben"
                lblOvervInc.Text = "Summe Einnahmen:"
                lblOvervExp.Text = "Summe Ausgaben:"
                lblOvervProfit.Text = "Überschuss / Fehlbetrag:"

                ' Beyond their captions, the Checked state of these two radio buttons decides
                ' whether Set_Categories and Set_SubCategories read the fixed or the variable
                ' expense array.
                rdbFixExp.Text = "fix"
                rdbVarExp.Text = "variabel"


                ' tabOverview
                tabInc.Text = "Einnahmen"
                tabExpFix.Text = "Fixe Ausgaben"
                tabExpVar.Text = "Variable Ausgaben"
                tabReward.Text = "Punktekonten"

                btnIncChange.Text = "Ӓndern"
                btnExpFixChange.Text = "Ӓndern"
                btnExpVarChange.Text = "Ӓndern"
                btnRewardMangage.Text = "Verwalten"

                lblIncSum.Text = "Summe:"
                lblExpFixSum.Text = "Summe:"
                lblExpVarSum.Text = "Summe:"
                lblRewardPoints.Text = "Punktestand:"


                ' contextmenu carryover inc
                cmnContextIncExpFix.Items(0).Text = "wӧchentlich"
                ' The carry-over menu is addressed by position, items 0 to 6, from weekly through
                ' to no automatic carry-over. Every language branch writes the same positions, so
                ' the menu needs at least seven items in this order.
                cmnContextIncExpFix.Items(1).Text = "zwei-wӧchentlich"
                cmnContextIncExpFix.Items(2).Text = "monatlich"
                cmnContextIncExpFix.Items(3).Text = "vierteljӓhrlich"
                cmnContextIncExpFix.Items(4).Text = "jӓhrlich"
                cmnContextIncExpFix.Items(5).Text = "benutzerdefiniert"
                cmnContextIncExpFix.Items(6).Text = "NICHT automatisch übernehmen..."

            Case Is = "English"

                Text = "Household Accounting Book 6.0"
                pnlLogo.Visible = False
                pnlLogoEn.Visible = True

                ' header - toolstrip
                ttpButtons(0).SetToolTip(btnPrint, "Print")
                ttpButtons(1).SetToolTip(btnExport, "Export (*.csv format)")
                ttpButtons(2).SetToolTip(btnImport, "Import (*.csv format)")
                ttpButtons(3).SetToolTip(btnOverview, "Overview")
                ttpButtons(4).SetToolTip(btnExpenses, "Distribution")
                ttpButtons(5).SetToolTip(btnDevelop, "Development")
                ttpButtons(6).SetToolTip(btnHelp, "Help")
                ttpButtons(7).SetToolTip(btnContact, "Contact Talmera Software...")
                ttpButtons(8).SetToolTip(btnOptions, "Options")

                ttpButtons(9).SetToolTip(btnIncDelete, "Delete")
                ttpButtons(10).SetToolTip(btnExpFixDelete, "Delete")
                ttpButtons(11).SetToolTip(btnExpVarDelete, "Delete")

                ttpButtons(11).SetToolTip(btnRegister, "Register online...")

                ttpButtons(12).SetToolTip(btnCalc, "Calculator")
                ttpButtons(13).SetToolTip(btnCurrCalc, "Currency converter")
                ttpButtons(14).SetToolTip(btnShoppingList, "Shopping list")



                ttpButtons(15).SetToolTip(btnExit, "Exit")

                cmnContextHeader.Items(0).Text = "Reset column width..."

                btnFullVersion.Text = "Activate / buy full version for " & FullVersionPrice & " €"

                ' tabs
                tabEvaluation.Text = "Evaluation"
                tabTools.Text = "Tools"

                ' tab evaluation
                lblEvalPeriod.Text = "Period:"
                cmbEvalPeriod.Items.Clear()
                cmbEvalPeriod.Items.Add("selected month")
                cmbEvalPeriod.Items.Add("selected year")
                cmbEvalPeriod.Items.Add("all data")
                cmbEvalPeriod.Items.Add("user defined")
                grpIncome.Text = "Income"
                grpExpenses.Text = "Expenses"
                lblOvervInc.Text = "Total income:"
                lblOvervExp.Text = "Total expenses:"
                lblOvervProfit.Text = "Profit / loss:"

                rdbFixExp.Text = "fix"
                rdbVarExp.Text = "variabel"

                ' tabOverview
                tabInc.Text = "Income"
                tabExpFix.Text = "Fix expenses"
                tabExpVar.Text = "Variable expenses"
                tabReward.Text = "Reward points"

                btnIncChange.Text = "Change"
                btnExpFixChange.Text = "Change"
                btnExpVarChange.Text = "Change"
                btnRewardMangage.Text = "Manage"

                lblIncSum.Text = "Total:"
                lblExpFixSum.Text = "Total:"
                lblExpVarSum.Text = "Total:"
                lblRewardPoints.Text = "Point balance:"

                ' contextmenu carryover inc
                cmnContextIncExpFix.Items(0).Text = "weekly"
                cmnContextIncExpFix.Items(1).Text = "bi-weekly"
                cmnContextIncExpFix.Items(2).Text = "monthly"
                cmnContextIncExpFix.Items(3).Text = "quarterly"
                cmnContextIncExpFix.Items(4).Text = "annual"
                cmnContextIncExpFix.Items(5).Text = "user defined"
                cmnContextIncExpFix.Items(6).Text = "do NOT carry over automatically..."


            ' The Spanish branch translates the captions but keeps the English window title and
            ' the English logo panel.
            Case Is = "Espanol"

                Text = "Household Accounting Book 6.0"
                pnlLogo.Visible = False
                pnlLogoEn.Visible = True

                ' header - toolstrip
                ttpButtons(0).SetToolTip(btnPrint, "Imprimir")
                ttpButtons(1).SetToolTip(btnExport, "Exportar (formato *.csv)")
                ttpButtons(2).SetToolTip(btnImport, "Importar (formato *.csv)")
                ttpButtons(3).SetToolTip(btnOverview, "Vista general")
                ttpButtons(4).SetToolTip(btnExpenses, "Distribución")
                ttpButtons(5).SetToolTip(btnDevelop, "Desarrollo")
                ttpButtons(6).SetToolTip(btnHelp, "Ayuda")
                ttpButtons(7).SetToolTip(btnContact, "Contacto Talmera Software...")
                ttpButtons(8).SetToolTip(btnOptions, "Opciones")

                ttpButtons(9).SetToolTip(btnIncDelete, "Borrar")
                ttpButtons(10).SetToolTip(btnExpFixDelete, "Borrar")
                ttpButtons(11).SetToolTip(btnExpVarDelete, "Borrar")

                ttpButtons(11).SetToolTip(btnRegister, "Registro en línea...")

                ttpButtons(12).SetToolTip(btnCalc, "Calculadora")
                ttpButtons(13).SetToolTip(btnCurrCalc, "Calculadora de divisas")
                ttpButtons(14).SetToolTip(btnShoppingList, "Lista de compras")

                ttpButtons(15).SetToolTip(btnExit, "Cerrar")

                cmnContextHeader.Items(0).Text = "Reajustar ancho de columna..."

                btnFullVersion.Text = "Comprar / activar versión completa por " & FullVersionPrice & " €"

                ' tabs
                tabEvaluation.Text = "Evaluación"
                tabTools.Text = "Herramientas"

                ' tab evaluation
                lblEvalPeriod.Text = "Período:"
                cmbEvalPeriod.Items.Clear()
                cmbEvalPeriod.Items.Add("Mes seleccionado")
                cmbEvalPeriod.Items.Add("Año seleccionado")
                cmbEvalPeriod.Items.Add("Todos los datos")
                cmbEvalPeriod.Items.Add("Definido por el usuario")
                grpIncome.Text = "Ingresos"
                grpExpenses.Text = "Gastos"
                lblOvervInc.Text = "Total ingresos:"
                lblOvervExp.Text = "Total gastos:"
                lblOvervProfit.Text = "Ganancias / Pérdidas:"

                rdbFixExp.Text = "fijos"
                rdbVarExp.Text = "variables"

                tabInc.Text = "Ingresos"
                tabExpFix.Text = "Gastos Fijos"
                tabExpVar.Text = "Gastos Variables"
                tabReward.Text = "Puntos de premio"

                btnIncChange.Text = "Cambio"
                btnExpFixChange.Text = "Cambio"
                btnExpVarChange.Text = "Cambio"
                btnRewardMangage.Text = "Gestionar"

                lblIncSum.Text = "Total:"
                lblExpFixSum.Text = "Total:"
                lblExpVarSum.Text = "Total:"
                lblRewardPoints.Text = "Puntaje:"

                ' contextmenu carryover inc
                cmnContextIncExpFix.Items(0).Text = "semanal"
                cmnContextIncExpFix.Items(1).Text = "cada dos semanas"
                cmnContextIncExpFix.Items(2).Text = "mensual"
                cmnContextIncExpFix.Items(3).Text = "trimestral"
                cmnContextIncExpFix.Items(4).Text = "anual"
                cmnContextIncExpFix.Items(5).Text = "definido por el usuario"
                cmnContextIncExpFix.Items(6).Text = "NO arrastrar automaticamente..."


            ' Any language value other than the three above gets the German texts. This branch
            ' repeats the Deutsch branch line for line, so a change to the German wording has to
            ' be made in both places.
            Case Else

                Text = "Haushaltsbuch 6.0"
                pnlLogo.Visible = True
                pnlLogoEn.Visible = False

                ' header - toolstrip
                ttpButtons(0).SetToolTip(btnPrint, "Drucken")
                ttpButtons(1).SetToolTip(btnExport, "Export (*.csv Format)")
                ttpButtons(2).SetToolTip(btnImport, "Import (*.csv Format)")
                ttpButtons(3).SetToolTip(btnOverview, "Übersicht")
                ttpButtons(4).SetToolTip(btnExpenses, "Verteilung")
                ttpButtons(5).SetToolTip(btnDevelop, "Entwicklung")
                ttpButtons(6).SetToolTip(btnHelp, "Hilfe")
                ttpButtons(7).SetToolTip(btnContact, "Kontaktieren Sie Talmera Software...")
                ttpButtons(8).SetToolTip(btnOptions, "Optionen")

                ttpButtons(9).SetToolTip(btnIncDelete, "Entfernen")
                ttpButtons(10).SetToolTip(btnExpFixDelete, "Entfernen")
                ttpButtons(11).SetToolTip(btnExpVarDelete, "Entfernen")

                ttpButtons(11).SetToolTip(btnRegister, "Online registrieren...")

                ttpButtons(12).SetToolTip(btnCalc, "Taschenrechner")
                ttpButtons(13).SetToolTip(btnCurrCalc, "Wӓhrungsrechner")
                ttpButtons(14).SetToolTip(btnShoppingList, "Einkaufsliste")

                ttpButtons(15).SetToolTip(btnExit, "Schließen")

                cmnContextHeader.Items(0).Text = "Spaltenbreite zurücksetzen..."

                btnFullVersion.Text = "Vollversion anmelden / kaufen für " & FullVersionPrice & " €"

                ' tabs
                tabEvaluation.Text = "Auswertung"
                tabTools.Text = "Extras"

                ' tab evaluation
                lblEvalPeriod.Text = "Zeitraum:"
                cmbEvalPeriod.Items.Clear()
                cmbEvalPeriod.Items.Add("gewӓhlter Monat")
                cmbEvalPeriod.Items.Add("gewӓhltes Jahr")
                cmbEvalPeriod.Items.Add("alle Daten")
                cmbEvalPeriod.Items.Add("benutzerdefiniert")
                grpIncome.Text = "Einnahmen"
                grpExpenses.Text = "Ausgaben"
                lblOvervInc.Text = "Summe Einnahmen:"
                lblOvervExp.Text = "Summe Ausgaben:"
                lblOvervProfit.Text = "Überschuss / Fehlbetrag:"

                rdbFixExp.Text = "fix"
                rdbVarExp.Text = "variabel"

                ' tabOverview
                tabInc.Text = "Einnahmen"
                tabExpFix.Text = "Fixe Ausgaben"
                tabExpVar.Text = "Variable Ausgaben"
                tabReward.Text = "Punktekonten"

                btnIncChange.Text = "Ӓndern"
                btnExpFixChange.Text = "Ӓndern"
                btnExpVarChange.Text = "Ӓndern"
                btnRewardMangage.Text = "Verwalten"

                lblIncSum.Text = "Summe:"
                lblExpFixSum.Text = "Summe:"
                lblExpVarSum.Text = "Summe:"
                lblRewardPoints.Text = "Punktestand:"

                ' contextmenu carryover inc
                cmnContextIncExpFix.Items(0).Text = "wӧchentlich"
                cmnContextIncExpFix.Items(1).Text = "zwei-wӧchentlich"
                cmnContextIncExpFix.Items(2).Text = "monatlich"
                cmnContextIncExpFix.Items(3).Text = "vierteljӓhrlich"
                cmnContextIncExpFix.Items(4).Text = "jӓhrlich"
                cmnContextIncExpFix.Items(5).Text = "benutzerdefiniert"
                cmnContextIncExpFix.Items(6).Text = "NICHT automatisch übernehmen..."

        End Select


    End Sub

#End Region


#Region "Set Categories and Currencies"

    ' fill combo with categories
    Private Sub Set_Categories()

        ' Rebuilds both category combos from scratch. Names are added in array order, so a combo's
        ' SelectedIndex equals the array index that Set_SubCategories later reads.
        Dim i As Integer = 0

        ' Both combos are cleared first, so a category array that is Nothing leaves its combo
        ' empty instead of showing stale names.
        cmbIncCateg.Items.Clear()
        cmbExpCateg.Items.Clear()

        ' fill inc category list
        If Not IsNothing(CategInc) Then

            For i = 0 To UBound(CategInc)
                cmbIncCateg.Items.Add(CategInc(i).Name)
            Next

        End If

        ' fill exp category list
        If rdbFixExp.Checked And Not IsNothing(CategExpFix) Then ' FIXED
            ' Only one expense array is listed, chosen by whichever radio button is checked. If
            ' neither is checked, or the chosen array is Nothing, the expense category combo stays
            ' empty.
            For i = 0 To UBound(CategExpFix)
                cmbExpCateg.Items.Add(CategExpFix(i).Name)
            Next

        ElseIf rdbVarExp.Checked And Not IsNothing(CategExpVar) Then ' VARIABLE
            For i = 0 To UBound(CategExpVar)
                cmbExpCateg.Items.Add(CategExpVar(i).Name)
            Next
        End If

        ' These prompt texts are not list items; with the items just cleared and nothing selected,
        ' the category combos show the prompt until the user picks an entry. Unknown languages
        ' fall back to German, as in the other routines.
        Select Case MainOptions.Language
            Case Is = "Deutsch"
                cmbIncCateg.Text = "Kategorie..."
                cmbExpCateg.Text = "Kategorie..."
                cmbIncSubCateg.Text = "Unterkategorie..."
                cmbExpSubCateg.Text = "Unterkategorie..."
            Case Is = "English"
                cmbIncCateg.Text = "Category..."
                cmbExpCateg.Text = "Category..."
                cmbIncSubCateg.Text = "Sub category..."
                cmbExpSubCateg.Text = "Sub category..."
            Case Is = "Espanol"
                cmbIncCateg.Text = "Categoría..."
                cmbExpCateg.Text = "Categoría..."
                cmbIncSubCateg.Text = "Sub categoría..."
                cmbExpSubCateg.Text = "Sub categoría..."
            Case Else
                cmbIncCateg.Text = "Kategorie..."
                cmbExpCateg.Text = "Kategorie..."
                cmbIncSubCateg.Text = "Unterkategorie..."
                cmbExpSubCateg.Text = "Unterkategorie..."
        End Select


        ' Gray marks the prompt state. Set_SubCategories turns a sub-category combo black once it
        ' shows a real entry.
        cmbIncCateg.ForeColor = Color.Gray
        cmbIncSubCateg.ForeColor = Color.Gray
        cmbExpCateg.ForeColor = Color.Gray
        cmbExpSubCateg.ForeColor = Color.Gray

    End Sub

    ' fill combo with sub categories
    Private Sub Set_SubCategories()

        ' The result depends on SelectedIndex of the category combos and on the fixed/variable
        ' radio state, so this routine must run again whenever either of them changes, and after
        ' Set_Categories.
        Dim i As Integer
        Dim idxCateg As Integer = 0
        Dim item As String = ""

        ' inc Sub Categories
        cmbIncSubCateg.Items.Clear()
        ' SelectedIndex is -1 while nothing is selected, in which case the income sub-category
        ' combo stays empty.
        If Not IsNothing(CategInc) And cmbIncCateg.SelectedIndex > -1 Then

            idxCateg = cmbIncCateg.SelectedIndex

            ' The upper-bound test keeps the index inside CategInc even when the combo and the
            ' array differ in length.
            If idxCateg > -1 And idxCateg <= UBound(CategInc) Then

                ' fill combo
                item = CategInc(idxCateg).SubCateg(0)
                ' Each SubCateg list ends with the string "break" as a marker, and entries are
                ' copied until the marker is reached. Example: SubCateg = {"Rent", "Power",
                ' "break"} adds two items and stops at i = 2. A list whose first entry is "break"
                ' adds nothing, and a list without the marker would be read past its end.
                i = 0
                While Not item = "break"

                    cmbIncSubCateg.Items.Add(item)

                    i = i + 1
                    item = CategInc(idxCateg).SubCateg(i)

                End While

                ' select first item
                If cmbIncSubCateg.Items.Count > 0 Then
                    ' When there is at least one entry, the first one is shown and the text colour
                    ' changes from the gray prompt colour to black.
                    cmbIncSubCateg.ForeColor = Color.Black
                    cmbIncSubCateg.Text = CStr(cmbIncSubCateg.Items(0))
                Else

                    ' When the list is empty, the gray prompt in the current language comes back.
                    Select Case MainOptions.Language
                        Case Is = "Deutsch"
                            cmbIncSubCateg.Text = "Unterkategorie..."
                        Case Is = "English"
                            cmbIncSubCateg.Text = "Sub category..."
                        Case Is = "Espanol"
                            cmbIncSubCateg.Text = "Sub categoría..."
                        Case Else
                            cmbIncSubCateg.Text = "Unterkategorie..."
                    End Select

                    cmbIncSubCateg.ForeColor = Color.Gray

                End If

            End If


        End If


        ' The expense side mirrors the income side, but the array is chosen by the fixed/variable
        ' radio buttons. There is no separate SelectedIndex > -1 precheck; the range test below
        ' also rejects -1.
        cmbExpSubCateg.Items.Clear()

        If rdbFixExp.Checked And Not IsNothing(CategExpFix) Then

            idxCateg = cmbExpCateg.SelectedIndex

            If idxCateg > -1 And idxCateg <= UBound(CategExpFix) Then

                ' fill combo
                item = CategExpFix(idxCateg).SubCateg(0)
                i = 0
                ' This is the same "break"-terminated walk as for income, here over CategExpFix.
                While Not item = "break"

                    cmbExpSubCateg.Items.Add(item)
                    i = i + 1
                    item = CategExpFix(idxCateg).SubCateg(i)

                End While

                ' select first item
                If cmbExpSubCateg.Items.Count > 0 Then
                    cmbExpSubCateg.ForeColor = Color.Black
                    cmbExpSubCateg.Text = CStr(cmbExpSubCateg.Items(0))
                Else
                    Select Case MainOptions.Language
                        Case Is = "Deutsch"
                            cmbExpSubCateg.Text = "Unterkategorie..."
                        Case Is = "English"
                            cmbExpSubCateg.Text = "Sub category..."
                        Case Is = "Espanol"
                            cmbExpSubCateg.Text = "Sub categoría..."
                        Case Else
                            cmbExpSubCateg.Text = "Unterkategorie..."
                    End Select

                    cmbExpSubCateg.ForeColor = Color.Gray

                End If
            End If
        ElseIf rdbVarExp.Checked And Not IsNothing(CategExpVar) Then

            ' Variable expenses use identical logic on CategExpVar. If neither radio button is
            ' checked, the expense sub-category combo stays cleared.
            idxCateg = cmbExpCateg.SelectedIndex

            If idxCateg > -1 And idxCateg <= UBound(CategExpVar) Then

                ' fill combo
                item = CategExpVar(idxCateg).SubCateg(0)
                i = 0
                While Not item = "break"

                    cmbExpSubCateg.Items.Add(item)
                    i = i + 1
                    item = CategExpVar(idxCateg).SubCateg(i)

                End While

                ' select first item
                If cmbExpSubCateg.Items.Count > 0 Then
                    cmbExpSubCateg.ForeColor = Color.Black
                    cmbExpSubCateg.Text = CStr(cmbExpSubCateg.Items(0))
                Else

                    Select Case MainOptions.Language
                        Case Is = "Deutsch"
                            cmbExpSubCateg.Text = "Unterkategorie..."
                        Case Is = "English"
                            cmbExpSubCateg.Text = "Sub category..."
                        Case Is = "Espanol"
                            cmbExpSubCateg.Text = "Sub categoría..."
                        Case Else
                            cmbExpSubCateg.Text = "Unterkategorie..."
                    End Select

                    cmbExpSubCateg.ForeColor = Color.Gray

                End If
            End If


        End If

    End Sub

    ' set currencies of labels
    Private Sub Set_Currency()

        ' The labels get a plain copy of the default currency name, so a later change to
        ' MainOptions.DefCurr shows only after this routine runs again.
        lblIncWaehr.Text = MainOptions.DefCurr.Name
        lblExpWaehr.Text = MainOptions.DefCurr.Name

        ' These are the sum labels of the three list tabs.
        lblIncSumWaehr.Text = MainOptions.DefCurr.Name
        lblExpFixSumWaehr.Text = MainOptions.DefCurr.Name
        lblExpVarSumWaehr.Text = MainOptions.DefCurr.Name

        ' These are the income, expense and profit totals on the evaluation tab.
        lblOvervIncWaehr.Text = MainOptions.DefCurr.Name
        lblOvervExpWaehr.Text = MainOptions.DefCurr.Name
        lblOvervProfitWaehr.Text = MainOptions.DefCurr.Name

    End Sub

#End Region

    ''' <summary>
    ''' Applies the edition from MainOptions.FullVersion. The title is set only in the full-version
    ''' branch; otherwise it keeps whatever Set_Language_frmHaupt last wrote. Calling the language
    ''' routine after this one also drops the PREMIUM suffix.
    ''' </summary>
    Private Sub Set_VersionMain()

        If MainOptions.FullVersion Then

            ' The purchase button is hidden for the full version and shown again otherwise, so
            ' this routine can switch in both directions.
            btnFullVersion.Visible = False

            ' Spanish uses the English title here too, matching the language routine.
            Select Case MainOptions.Language
                Case Is = "Deutsch"
                    Text = "Haushaltsbuch 6.0...PREMIUM"
                Case Is = "English"
                    Text = "Household Accounting Book 6.0...PREMIUM"
                Case Is = "Espanol"
                    Text = "Household Accounting Book 6.0...PREMIUM"
                Case Else
                    Text = "Haushaltsbuch 6.0...PREMIUM"
            End Select


            ' The split containers hold the button pictures: Panel2 has the image used for the
            ' full version and Panel1 the one used otherwise, for both the distribution and the
            ' development button.
            btnExpenses.BackgroundImage = spcExpenses.Panel2.BackgroundImage
            btnDevelop.BackgroundImage = spcDevelopment.Panel2.BackgroundImage

        Else

            btnFullVersion.Visible = True

            ' This is the other edition: these buttons take their images from Panel1.
            btnExpenses.BackgroundImage = spcExpenses.Panel1.BackgroundImage
            btnDevelop.BackgroundImage = spcDevelopment.Panel1.BackgroundImage

        End If

    End Sub

End Class
