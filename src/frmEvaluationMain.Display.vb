' Drives what the evaluation form shows: its texts in the chosen language, the highlighted toolbar
' button, the profit figure and the chart. Set_Language_frmEvaluationMain and Update_Profit both
' branch on MainOptions.Language, and Update_Profit reads back the value labels, so it only gives
' a useful result after those labels are filled. Draw_Chart reads EvalName and the radio buttons
' to pick a drawing routine and hands it the form's accumulated sums and name lists. It also sets
' up a 160 by 100 logical drawing space that Zeichne_UebersichtKurz relies on for all its
' coordinates.
Partial Public Class frmEvaluationMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Localizes every caption, tooltip and period choice on the form; any language value other
    ''' than the three handled gets the German texts.
    ''' </summary>
    Private Sub Set_Language_frmEvaluationMain()

        'Form-Controls referenzieren, welchen eine spezielle Sprache zugewiesen wird
        Dim liCount As Integer

        ' Each call builds a fresh set of balloon tooltips, one per toolbar button, indexed in the
        ' order the Select Case branches assign them.
        ReDim ttpButtons(8)

        For liCount = 0 To UBound(ttpButtons)

            ttpButtons(liCount) = New System.Windows.Forms.ToolTip
            ttpButtons(liCount).IsBalloon = True

        Next

        ' Each branch sets the same controls in the same order, so a control added to one language
        ' must be added to all four branches, Case Else included.
        Select Case MainOptions.Language

            Case "Deutsch"

                Text = "Auswertung"

                ttpButtons(0).SetToolTip(btnPrint, "Drucken")
                ttpButtons(1).SetToolTip(btnOverview, "Übersicht")
                ttpButtons(2).SetToolTip(btnExpenses, "Verteilung")
                ttpButtons(3).SetToolTip(btnDevelop, "Entwicklung")
                ttpButtons(4).SetToolTip(btnHelp, "Hilfe")
                ttpButtons(5).SetToolTip(btnContact, "Kontaktieren Sie Talmera Software...")
                ttpButtons(6).SetToolTip(btnOptions, "Optionen")
                ttpButtons(7).SetToolTip(btnExit, "Schließen")

                tabView.Text = "Ansicht"
                tabTools.Text = "Extras"
                lblEvalPeriod.Text = "Zeitraum:"

                ' The list is emptied before filling so that calling this method again, for
                ' example after a language change, does not append a second set of entries.
                cmbEvalPeriod.Items.Clear()

                ' Every language adds the four periods in the same order (month, year, all data,
                ' user defined), so a given SelectedIndex names the same period whatever the
                ' language.
                cmbEvalPeriod.Items.Add("gewӓhlter Monat")
                cmbEvalPeriod.Items.Add("gewӓhltes Jahr")
                cmbEvalPeriod.Items.Add("alle Daten")
                cmbEvalPeriod.Items.Add("benutzerdefiniert")

                lblInc.Text = "Einnahmen"
                lblExpFix.Text = "Fixe Ausgaben"
                lblExpVar.Text = "Variable Ausgaben"
                lblProfit.Text = "Überschuss / Fehlbetrag"

                rdbOverviewTotal.Text = "Gesamtsummenübersicht"
                rdbOverviewMonthly.Text = "Monatliche Aufteilung"

                rdbIncome.Text = "Einnahmen"
                rdbExpFix.Text = "Fixe Ausgaben"
                rdbExpVar.Text = "Variable Ausgaben"

                lblLegend.Text = "Legende"
                btnSelect.Text = "Alle abwӓhlen"

            Case "English"

                Text = "Evaluation"

                ttpButtons(0).SetToolTip(btnPrint, "Print")
                ttpButtons(1).SetToolTip(btnOverview, "Overview")
                ttpButtons(2).SetToolTip(btnExpenses, "Distribution")
                ttpButtons(3).SetToolTip(btnDevelop, "Development")
                ttpButtons(4).SetToolTip(btnHelp, "Help")
                ttpButtons(5).SetToolTip(btnContact, "Contact Talmera Software...")
                ttpButtons(6).SetToolTip(btnOptions, "Options")
                ttpButtons(7).SetToolTip(btnExit, "Exit")

                tabView.Text = "View"
                tabTools.Text = "Tools"
                lblEvalPeriod.Text = "Period:"

                cmbEvalPeriod.Items.Clear()

                cmbEvalPeriod.Items.Add("selected month")
                cmbEvalPeriod.Items.Add("selected year")
                cmbEvalPeriod.Items.Add("all data")
                cmbEvalPeriod.Items.Add("user defined")

                lblInc.Text = "Income"
                lblExpFix.Text = "Fix expenses"
                lblExpVar.Text = "Variable expenses"
                lblProfit.Text = "Profit / loss"

                rdbOverviewTotal.Text = "Total overview"
                rdbOverviewMonthly.Text = "Monthly distribution"

                rdbIncome.Text = "Income"
                rdbExpFix.Text = "Fix expenses"
                rdbExpVar.Text = "Variable expenses"

                lblLegend.Text = "Legend"
                btnSelect.Text = "De-select all"

            Case "Espanol"

                Text = "Evaluación"

                ttpButtons(0).SetToolTip(btnPrint, "Imprimir")
                ttpButtons(1).SetToolTip(btnOverview, "Vista general")
                ttpButtons(2).SetToolTip(btnExpenses, "Distribución")
                ttpButtons(3).SetToolTip(btnDevelop, "Desarrollo")
                ttpButtons(4).SetToolTip(btnHelp, "Ayuda")
                ttpButtons(5).SetToolTip(btnContact, "Contacto Talmera Software...")
                ttpButtons(6).SetToolTip(btnOptions, "Opciones")
                ttpButtons(7).SetToolTip(btnExit, "Salir")

                tabView.Text = "Vista"
                tabTools.Text = "Herramientas"
                lblEvalPeriod.Text = "Período:"

                cmbEvalPeriod.Items.Clear()

                cmbEvalPeriod.Items.Add("Mes seleccionado")
                cmbEvalPeriod.Items.Add("Año seleccionado")
                cmbEvalPeriod.Items.Add("Todos los datos")
                cmbEvalPeriod.Items.Add("Definido por el usuario")

                lblInc.Text = "Ingresos"
                lblExpFix.Text = "Gastos fijos"
                lblExpVar.Text = "Gastos variables"
                lblProfit.Text = "Ganancias / pérdidas"

                rdbOverviewTotal.Text = "Total vista"
                rdbOverviewMonthly.Text = "Distribución mensual"

                rdbIncome.Text = "Ingresos"
                rdbExpFix.Text = "Gastos fijos"
                rdbExpVar.Text = "Gastos variables"

                lblLegend.Text = "Leyenda"
                btnSelect.Text = "Deseleccionar todo"

            ' Unknown or empty language settings fall back to the German texts, duplicated from
            ' the Deutsch branch.
            Case Else

                Text = "Auswertung"

                ttpButtons(0).SetToolTip(btnPrint, "Drucken")
                ttpButtons(1).SetToolTip(btnOverview, "Übersicht")
                ttpButtons(2).SetToolTip(btnExpenses, "Verteilung")
                ttpButtons(3).SetToolTip(btnDevelop, "Entwicklung")
                ttpButtons(4).SetToolTip(btnHelp, "Hilfe")
                ttpButtons(5).SetToolTip(btnContact, "Kontaktieren Sie Talmera Software...")
                ttpButtons(6).SetToolTip(btnOptions, "Optionen")
                ttpButtons(7).SetToolTip(btnExit, "Schließen")

                tabView.Text = "Ansicht"
                tabTools.Text = "Extras"
                lblEvalPeriod.Text = "Zeitraum:"

                cmbEvalPeriod.Items.Clear()

                cmbEvalPeriod.Items.Add("gewӓhlter Monat")
                cmbEvalPeriod.Items.Add("gewӓhltes Jahr")
                cmbEvalPeriod.Items.Add("alle Daten")
                cmbEvalPeriod.Items.Add("benutzerdefiniert")

                lblInc.Text = "Einnahmen"
                lblExpFix.Text = "Fixe Ausgaben"
                lblExpVar.Text = "Variable Ausgaben"
                lblProfit.Text = "Überschuss / Fehlbetrag"

                rdbOverviewTotal.Text = "Gesamtsummenübersicht"
                rdbOverviewMonthly.Text = "Monatliche Aufteilung"

                rdbIncome.Text = "Einnahmen"
                rdbExpFix.Text = "Fixe Ausgaben"
                rdbExpVar.Text = "Variable Ausgaben"

                lblLegend.Text = "Legende"
                btnSelect.Text = "Alle abwӓhlen"

        End Select

    End Sub

    ''' <summary>
    ''' Marks ButtonSel as active by growing it from 30 to 34 pixels and shrinks every button in
    ''' ButtonDeSel back to 30, then puts Title in the form caption.
    ''' </summary>
    Private Sub Select_Button(ByRef ButtonSel As Button, ByRef ButtonDeSel() As Button, ByVal Title As String)

        Dim liCount As Integer = 0

        ' The width check keeps the enlargement from repeating: a button that is already 34 wide
        ' is left alone. Shifting Top and Left by 2 while adding 4 to each side keeps the button
        ' centred on the same spot.
        If ButtonSel.Width = 30 Then

            ButtonSel.Top = ButtonSel.Top - 2
            ButtonSel.Left = ButtonSel.Left - 2
            ButtonSel.Width = 34
            ButtonSel.Height = 34

        End If

        ' Gives the chosen button the keyboard focus as well as the larger size.
        ButtonSel.Select()

        ' ButtonDeSel may be Nothing when there is nothing to shrink; the loop is skipped in that
        ' case.
        If Not IsNothing(ButtonDeSel) Then

            For liCount = 0 To UBound(ButtonDeSel)

                ' Only buttons that are currently enlarged are shrunk, and they are moved back by
                ' 2 pixels, so an already small button keeps its place.
                If ButtonDeSel(liCount).Width = 34 Then

                    ButtonDeSel(liCount).Top = ButtonDeSel(liCount).Top + 2
                    ButtonDeSel(liCount).Left = ButtonDeSel(liCount).Left + 2
                    ButtonDeSel(liCount).Width = 30
                    ButtonDeSel(liCount).Height = 30

                End If

            Next

        End If

        Text = Title

    End Sub

    ''' <summary>
    ''' Derives the profit label from the income, fixed expense and variable expense labels instead
    ''' of from the underlying sums, so it must run after those three labels are filled.
    ''' </summary>
    Private Sub Update_Profit()

        ' The error text is checked in both German and English because the value labels may hold
        ' either word, depending on the language that wrote them.
        If lblIncValue.Text <> "Error" And lblIncValue.Text <> "Fehler" _
        And lblExpFixValue.Text <> "Error" And lblExpFixValue.Text <> "Fehler" _
        And lblExpVarValue.Text <> "Error" And lblExpVarValue.Text <> "Fehler" Then

            ' If any of the three labels is still empty, the profit shows 0.00 rather than trying
            ' to convert an empty string.
            If lblIncValue.Text <> "" And lblExpFixValue.Text <> "" And lblExpVarValue.Text <> "" Then

                ' CSng parses the label texts with the current culture. Example: income 1000,
                ' fixed 400, variable 700 gives -100, shown as -100.00 and coloured red by the
                ' next check.
                lblProfitValue.Text = Format(CSng(lblIncValue.Text) - CSng(lblExpFixValue.Text) - CSng(lblExpVarValue.Text), "0.00")

                ' The difference is computed a second time here only to choose the colour: red for
                ' a negative result, black for zero or above.
                If (CSng(lblIncValue.Text) - CSng(lblExpFixValue.Text) - CSng(lblExpVarValue.Text)) < 0 Then

                    lblProfitValue.ForeColor = Color.Red

                Else

                    lblProfitValue.ForeColor = Color.Black

                End If

            Else

                lblProfitValue.Text = "0.00"

            End If

        Else

            ' If any input label shows an error, the profit shows the error word in the current
            ' language. Spanish uses the English word, and unknown languages use German.
            Select Case MainOptions.Language

                Case "Deutsch"

                    lblProfitValue.Text = "Fehler"

                Case "English"

                    lblProfitValue.Text = "Error"

                Case "Espanol"

                    lblProfitValue.Text = "Error"

                Case Else

                    lblProfitValue.Text = "Fehler"

            End Select

        End If

    End Sub

    ''' <summary>
    ''' Switches the three feature buttons between two image sets kept as background images of split
    ''' container panels: Panel2 holds the images for the full version and Panel1 those for the
    ''' other version.
    ''' </summary>
    Private Sub Set_VersionEvalMain()

        If MainOptions.FullVersion = True Then

            btnExpenses.BackgroundImage = spcExpenses.Panel2.BackgroundImage
            btnDevelop.BackgroundImage = spcDevelopment.Panel2.BackgroundImage
            btnPrint.BackgroundImage = spcPrint.Panel2.BackgroundImage

        Else

            btnExpenses.BackgroundImage = spcExpenses.Panel1.BackgroundImage
            btnDevelop.BackgroundImage = spcDevelopment.Panel1.BackgroundImage
            btnPrint.BackgroundImage = spcPrint.Panel1.BackgroundImage

        End If

    End Sub

    ''' <summary>
    ''' Draws the chart for the current EvalName straight onto picEval. Any other value of EvalName
    ''' draws nothing, and the font is still disposed before leaving.
    ''' </summary>
    Private Sub Draw_Chart()

        Dim Grafik As Graphics = Nothing
        ' The font size is in logical units of the scaled drawing space, so the text grows and
        ' shrinks with the picture box.
        Dim FontNormal As New Font("Microsoft Sans Serif", 2.5)

        If EvalName = "Overview" Then

            picEval.BackColor = GraphicOptions.UebersHintergrundFarbe
            ' Refresh repaints picEval with the new background colour first, erasing the previous
            ' chart before drawing starts on the new Graphics.
            picEval.Refresh()

            Grafik = picEval.CreateGraphics
            ' Maps a fixed 160 by 100 logical area onto the whole picture box, so the drawing
            ' routines can use constant coordinates. For example, a 320 by 200 box scales both
            ' axes by 2.
            Grafik.ScaleTransform(picEval.Width / 160, picEval.Height / 100)

            ' Monthly breakdown goes to Draw_OverviewLong; otherwise the three totals are drawn as
            ' bars by Zeichne_UebersichtKurz.
            If rdbOverviewMonthly.Checked = True Then

                Draw_OverviewLong(Grafik, FontNormal, GraphicOptions.UebersSchatten)

            Else

                Zeichne_UebersichtKurz(Grafik, _
                                       FontNormal, _
                                       EvalSumInc, _
                                       EvalSumExpFix, _
                                       EvalSumExpVar, _
                                       GraphicOptions.UebersSchatten)

            End If

        ElseIf EvalName = "Expenses" Then

            picEval.BackColor = GraphicOptions.AusgHintergrundfarbe
            picEval.Refresh()

            Grafik = picEval.CreateGraphics
            Grafik.ScaleTransform(picEval.Width / 160, picEval.Height / 100)

            ' The checked radio button picks which category's name and amount lists are charted;
            ' anything other than income or fixed expenses falls through to variable expenses.
            If rdbIncome.Checked Then

                ' AusgDiagrammTyp = True selects a pie chart, False a column chart, for the same
                ' data.
                If GraphicOptions.AusgDiagrammTyp = True Then

                    Draw_PieChart(Grafik, _
                                  Sum_NameInc, _
                                  Sum_AmountInc, _
                                  GraphicOptions.AusgSchatten)

                Else

                    Draw_ColumnChart(Grafik, _
                                     Sum_NameInc, _
                                     Sum_AmountInc, _
                                     FontNormal, _
                                     GraphicOptions.AusgSchatten)

                End If

            ElseIf rdbExpFix.Checked Then

                If GraphicOptions.AusgDiagrammTyp = True Then

                    Draw_PieChart(Grafik, _
                                  Sum_NameExpFix, _
                                  Sum_AmountExpFix, _
                                  GraphicOptions.AusgSchatten)

                Else

                    Draw_ColumnChart(Grafik, _
                                     Sum_NameExpFix, _
                                     Sum_AmountExpFix, _
                                     FontNormal, _
                                     GraphicOptions.AusgSchatten)

                End If

            Else

                If GraphicOptions.AusgDiagrammTyp = True Then

                    Draw_PieChart(Grafik, _
                                  Sum_NameExpVar, _
                                  Sum_AmountExpVar, _
                                  GraphicOptions.AusgSchatten)

                Else

                    Draw_ColumnChart(Grafik, _
                                     Sum_NameExpVar, _
                                     Sum_AmountExpVar, _
                                     FontNormal, _
                                     GraphicOptions.AusgSchatten)

                End If

            End If

        ElseIf EvalName = "Development" Then

            picEval.BackColor = GraphicOptions.EntwHintergrundfarbe
            picEval.Refresh()

            Grafik = picEval.CreateGraphics
            Grafik.ScaleTransform(picEval.Width / 160, picEval.Height / 100)

            ' Development charts take the category's development table together with its names and
            ' its show list.
            If rdbIncome.Checked Then

                Draw_DevelopmentChart(Grafik, _
                                      TableDevelopmentInc, _
                                      Sum_NameInc, _
                                      Sum_ShowInc, _
                                      FontNormal)

            ElseIf rdbExpFix.Checked Then

                Draw_DevelopmentChart(Grafik, _
                                      TableDevelopmentExpFix, _
                                      Sum_NameExpFix, _
                                      Sum_ShowExpFix, _
                                      FontNormal)

            Else

                Draw_DevelopmentChart(Grafik, _
                                      TableDevelopmentExpVar, _
                                      Sum_NameExpVar, _
                                      Sum_ShowExpVar, _
                                      FontNormal)

            End If

        Else

            FontNormal.Dispose()
            Exit Sub

        End If

        FontNormal.Dispose()

    End Sub

    ''' <summary>
    ''' Draws four bars for income, fixed expenses, variable expenses and their difference on a
    ''' baseline at y = 90, scaling the tallest value to 80 units. The Finally block disposes
    ''' Grafik, so the Graphics passed in belongs to this method once called.
    ''' </summary>
    Private Sub Zeichne_UebersichtKurz(ByRef Grafik As Graphics, _
                                   ByRef FontNormal As Font, _
                                   ByVal GrafSummeEin As Single, _
                                   ByVal GrafSummeAusFix As Single, _
                                   ByVal GrafSummeAusVar As Single, _
                                   ByVal Shadow As Boolean)

        ' Offset in logical units of the grey shadow to the right of and below each bar.
        Const SchattenBreite As Single = 2

        Dim Diagramm_Shadow As New SolidBrush(Color.Gray)
        Dim Diagramm_Einnahme As New SolidBrush(GraphicOptions.UebersSaeulenFarbe_1)
        Dim Diagramm_AusgabeFix As New SolidBrush(GraphicOptions.UebersSaeulenFarbe_2)
        Dim Diagramm_AusgabeVar As New SolidBrush(GraphicOptions.UebersSaeulenFarbe_3)
        Dim Diagramm_AusgabeRest As New SolidBrush(GraphicOptions.UebersSaeulenFarbe_4)
        Dim Diagramm_Font As New SolidBrush(Color.Black)

        Dim DMaxSum As Single = 0
        Dim DMinSum As Single = 0

        Dim Stift As New Pen(Color.Black)
        ' Five labels: indexes 0 to 2 name the three bars, 3 is used for a loss and 4 for a
        ' profit.
        Dim SpaltenText(4) As String

        Stift.Width = 0.1

        Select Case MainOptions.Language

            Case "Deutsch"

                SpaltenText(0) = "Einnahmen"
                SpaltenText(1) = "fixe Ausg."
                SpaltenText(2) = "variable Ausg."
                SpaltenText(3) = "Fehlbetrag"
                SpaltenText(4) = "Überschuss"

            Case "English"

                SpaltenText(0) = "Income"
                SpaltenText(1) = "fix Exp."
                SpaltenText(2) = "variable Exp."
                SpaltenText(3) = "Loss"
                SpaltenText(4) = "Profit"

            Case "Espanol"

                SpaltenText(0) = "Ingresos"
                SpaltenText(1) = "Gast. fijos"
                SpaltenText(2) = "Gast. var."
                SpaltenText(3) = "Pérdidas"
                SpaltenText(4) = "Ganancias "

            Case Else

                SpaltenText(0) = "Einnahmen"
                SpaltenText(1) = "fixe Ausg."
                SpaltenText(2) = "variable Ausg."
                SpaltenText(3) = "Fehlbetrag"
                SpaltenText(4) = "Überschuss"

        End Select

        Try
        ' When any sum is -1 the first branch runs, which draws nothing. All zero sums leave
        ' through Exit Sub, and because that sits inside the Try, the Finally block still disposes
        ' every drawing object.
        If GrafSummeEin = -1 Or GrafSummeAusFix = -1 Or GrafSummeAusVar = -1 Then

        ElseIf GrafSummeEin = 0 And GrafSummeAusFix = 0 And GrafSummeAusVar = 0 Then

            Exit Sub

        Else

            ' DMaxSum is the largest of the three sums and the difference between them. It maps to
            ' the full bar height of 80.
            DMaxSum = Math.Max(GrafSummeEin, GrafSummeAusFix)
            DMaxSum = Math.Max(DMaxSum, GrafSummeAusVar)
            DMaxSum = Math.Max(DMaxSum, GrafSummeEin - (GrafSummeAusFix + GrafSummeAusVar))

            ' DMinSum is the smallest of the same four values. Only a negative minimum needs a
            ' zero line raised above the bottom.
            DMinSum = Math.Min(GrafSummeEin, GrafSummeAusFix)
            DMinSum = Math.Min(DMinSum, GrafSummeAusVar)
            DMinSum = Math.Min(DMinSum, GrafSummeEin - (GrafSummeAusFix + GrafSummeAusVar))

            ' Negative case. The value range becomes DMaxSum + |DMinSum|, and the zero line moves
            ' up by |DMinSum| of it. Example: income 500, fixed 400, variable 300 gives a
            ' difference of -200 and a range of 700. The zero line is at 90 - 200/700*80 ≈ 67.1,
            ' and the income bar runs from y = 10 down to 67.1.
            If DMinSum < 0 Then

                If Shadow Then
                    ' The shadow starts 2 units lower and is 2 units shorter than its bar, so both
                    ' end on the same line and the shadow shows only to the right and below.
                    Grafik.FillRectangle(Diagramm_Shadow, _
                                         15 + SchattenBreite, _
                                         90 + SchattenBreite - (GrafSummeEin + Math.Abs(DMinSum)) / (DMaxSum + Math.Abs(DMinSum)) * 80, _
                                         25, _
                                         (GrafSummeEin / (DMaxSum + Math.Abs(DMinSum))) * 80 - SchattenBreite)

                End If
                ' The bar's top is at 90 - (value + |DMinSum|)/range*80 and its height is
                ' value/range*80, so its bottom rests on the raised zero line instead of at 90.
                Grafik.FillRectangle(Diagramm_Einnahme, 15, 90 - (GrafSummeEin + Math.Abs(DMinSum)) / (DMaxSum + Math.Abs(DMinSum)) * 80, 25, (GrafSummeEin / (DMaxSum + Math.Abs(DMinSum))) * 80)
                Grafik.DrawRectangle(Stift, 15, 90 - (GrafSummeEin + Math.Abs(DMinSum)) / (DMaxSum + Math.Abs(DMinSum)) * 80, 25, (GrafSummeEin / (DMaxSum + Math.Abs(DMinSum))) * 80)
                ' Column captions go 2 units under the zero line rather than under the chart's
                ' bottom edge.
                Grafik.DrawString(SpaltenText(0), FontNormal, Diagramm_Font, 15, 92 - Math.Abs(DMinSum) / (DMaxSum + Math.Abs(DMinSum)) * 80)

                If Shadow Then
                    Grafik.FillRectangle(Diagramm_Shadow, _
                                         50 + SchattenBreite, _
                                         90 + SchattenBreite - (GrafSummeAusFix + Math.Abs(DMinSum)) / (DMaxSum + Math.Abs(DMinSum)) * 80, _
                                         25, _
                                         (GrafSummeAusFix / (DMaxSum + Math.Abs(DMinSum))) * 80 - SchattenBreite)

                End If
                Grafik.FillRectangle(Diagramm_AusgabeFix, 50, 90 - (GrafSummeAusFix + Math.Abs(DMinSum)) / (DMaxSum + Math.Abs(DMinSum)) * 80, 25, (GrafSummeAusFix / (DMaxSum + Math.Abs(DMinSum))) * 80)
                Grafik.DrawRectangle(Stift, 50, 90 - (GrafSummeAusFix + Math.Abs(DMinSum)) / (DMaxSum + Math.Abs(DMinSum)) * 80, 25, (GrafSummeAusFix / (DMaxSum + Math.Abs(DMinSum))) * 80)
                Grafik.DrawString(SpaltenText(1), FontNormal, Diagramm_Font, 50, 92 - Math.Abs(DMinSum) / (DMaxSum + Math.Abs(DMinSum)) * 80)

                If Shadow Then
                    Grafik.FillRectangle(Diagramm_Shadow, _
                                         85 + SchattenBreite, _
                                         90 + SchattenBreite - (GrafSummeAusVar + Math.Abs(DMinSum)) / (DMaxSum + Math.Abs(DMinSum)) * 80, _
                                         25, _
                                         (GrafSummeAusVar / (DMaxSum + Math.Abs(DMinSum))) * 80 - SchattenBreite)

                End If
                Grafik.FillRectangle(Diagramm_AusgabeVar, 85, 90 - (GrafSummeAusVar + Math.Abs(DMinSum)) / (DMaxSum + Math.Abs(DMinSum)) * 80, 25, (GrafSummeAusVar / (DMaxSum + Math.Abs(DMinSum))) * 80)
                Grafik.DrawRectangle(Stift, 85, 90 - (GrafSummeAusVar + Math.Abs(DMinSum)) / (DMaxSum + Math.Abs(DMinSum)) * 80, 25, (GrafSummeAusVar / (DMaxSum + Math.Abs(DMinSum))) * 80)
                Grafik.DrawString(SpaltenText(2), FontNormal, Diagramm_Font, 85, 92 - Math.Abs(DMinSum) / (DMaxSum + Math.Abs(DMinSum)) * 80)

                If Shadow Then
                    ' The shadow of the fourth bar is 2 units longer than the bar, unlike the
                    ' other shadows.
                    Grafik.FillRectangle(Diagramm_Shadow, _
                                         120 + SchattenBreite, _
                                         90 - Math.Abs(DMinSum) / (DMaxSum + Math.Abs(DMinSum)) * 80, _
                                         25, _
                                         Math.Abs(DMinSum) / (DMaxSum + Math.Abs(DMinSum)) * 80 + SchattenBreite)

                End If
                ' The fourth bar hangs down from the zero line to y = 90 with the height of
                ' |DMinSum|. In the example that is 22.9 units, representing the 200 shortfall.
                Grafik.FillRectangle(Diagramm_AusgabeRest, 120, 90 - Math.Abs(DMinSum) / (DMaxSum + Math.Abs(DMinSum)) * 80, 25, Math.Abs(DMinSum) / (DMaxSum + Math.Abs(DMinSum)) * 80)
                Grafik.DrawRectangle(Stift, 120, 90 - Math.Abs(DMinSum) / (DMaxSum + Math.Abs(DMinSum)) * 80, 25, Math.Abs(DMinSum) / (DMaxSum + Math.Abs(DMinSum)) * 80)
                ' The loss caption sits 7 units above the zero line, because the space under it is
                ' taken by the bar.
                Grafik.DrawString(SpaltenText(3), FontNormal, Diagramm_Font, 120, 83 - Math.Abs(DMinSum) / (DMaxSum + Math.Abs(DMinSum)) * 80)

                ' Zero line across the chart from x = 8 to 152, at the raised height.
                Grafik.DrawLine(Stift, 8, 90 - Math.Abs(DMinSum) / (DMaxSum + Math.Abs(DMinSum)) * 80, 152, 90 - Math.Abs(DMinSum) / (DMaxSum + Math.Abs(DMinSum)) * 80)

                If GraphicOptions.UebersWerteAnzeigen = True Then

                    ' Amount labels go 7 units above each bar's top, followed by the default
                    ' currency name. The difference is written at a fixed spot under the chart.
                    Grafik.DrawString(Format(GrafSummeEin, "0.00") & " " & MainOptions.DefCurr.Name, FontNormal, Diagramm_Font, 15, 83 - ((GrafSummeEin + Math.Abs(DMinSum)) / (DMaxSum + Math.Abs(DMinSum)) * 80))
                    Grafik.DrawString(Format(GrafSummeAusFix, "0.00") & " " & MainOptions.DefCurr.Name, FontNormal, Diagramm_Font, 50, 83 - ((GrafSummeAusFix + Math.Abs(DMinSum)) / (DMaxSum + Math.Abs(DMinSum)) * 80))
                    Grafik.DrawString(Format(GrafSummeAusVar, "0.00") & " " & MainOptions.DefCurr.Name, FontNormal, Diagramm_Font, 85, 83 - ((GrafSummeAusVar + Math.Abs(DMinSum)) / (DMaxSum + Math.Abs(DMinSum)) * 80))
                    Grafik.DrawString(Format(GrafSummeEin - (GrafSummeAusFix + GrafSummeAusVar), "0.00") & " " & MainOptions.DefCurr.Name, FontNormal, Diagramm_Font, 120, 93)

                End If

            Else

                ' Non-negative case: heights are value/DMaxSum*80 from the baseline at 90.
                ' Example: income 1000, fixed 400, variable 200. The income bar is 80 high with
                ' its top at 10, fixed is 32 high, variable is 16 high, and the surplus of 400 is
                ' 32 high.
                If Shadow Then
                    Grafik.FillRectangle(Diagramm_Shadow, _
                                         15 + SchattenBreite, _
                                         90 + SchattenBreite - GrafSummeEin / DMaxSum * 80, _
                                         25, _
                                         GrafSummeEin / DMaxSum * 80 - SchattenBreite)

                End If
                ' The same bar is filled first and then outlined with the 0.1-unit pen, so the
                ' outline stays visible on top of the fill.
                Grafik.FillRectangle(Diagramm_Einnahme, 15, 90 - GrafSummeEin / DMaxSum * 80, 25, GrafSummeEin / DMaxSum * 80)
                Grafik.DrawRectangle(Stift, 15, 90 - GrafSummeEin / DMaxSum * 80, 25, GrafSummeEin / DMaxSum * 80)
                Grafik.DrawString(SpaltenText(0), FontNormal, Diagramm_Font, 15, 92)

                If Shadow Then
                    Grafik.FillRectangle(Diagramm_Shadow, _
                                         50 + SchattenBreite, _
                                         90 + SchattenBreite - GrafSummeAusFix / DMaxSum * 80, _
                                         25, _
                                         GrafSummeAusFix / DMaxSum * 80 - SchattenBreite)

                End If
                Grafik.FillRectangle(Diagramm_AusgabeFix, 50, 90 - GrafSummeAusFix / DMaxSum * 80, 25, GrafSummeAusFix / DMaxSum * 80)
                Grafik.DrawRectangle(Stift, 50, 90 - GrafSummeAusFix / DMaxSum * 80, 25, GrafSummeAusFix / DMaxSum * 80)
                Grafik.DrawString(SpaltenText(1), FontNormal, Diagramm_Font, 50, 92)

                If Shadow Then
                    Grafik.FillRectangle(Diagramm_Shadow, _
                                         85 + SchattenBreite, _
                                         90 + SchattenBreite - GrafSummeAusVar / DMaxSum * 80, _
                                         25, _
                                         GrafSummeAusVar / DMaxSum * 80 - SchattenBreite)

                End If
                Grafik.FillRectangle(Diagramm_AusgabeVar, 85, 90 - GrafSummeAusVar / DMaxSum * 80, 25, GrafSummeAusVar / DMaxSum * 80)
                Grafik.DrawRectangle(Stift, 85, 90 - GrafSummeAusVar / DMaxSum * 80, 25, GrafSummeAusVar / DMaxSum * 80)
                Grafik.DrawString(SpaltenText(2), FontNormal, Diagramm_Font, 85, 92)

                If Shadow Then
                    ' The fourth bar shows the surplus, income minus both expense sums, which is
                    ' not negative in this branch.
                    Grafik.FillRectangle(Diagramm_Shadow, _
                                         120 + SchattenBreite, _
                                         90 + SchattenBreite - ((GrafSummeEin - (GrafSummeAusFix + GrafSummeAusVar)) / DMaxSum * 80), _
                                         25, _
                                         (GrafSummeEin - (GrafSummeAusFix + GrafSummeAusVar)) / DMaxSum * 80 - SchattenBreite)

                End If
                ' Captioned with index 4, the profit text, unlike the loss text used in the
                ' negative branch.
                Grafik.FillRectangle(Diagramm_AusgabeRest, 120, 90 - ((GrafSummeEin - (GrafSummeAusFix + GrafSummeAusVar)) / DMaxSum * 80), 25, (GrafSummeEin - (GrafSummeAusFix + GrafSummeAusVar)) / DMaxSum * 80)
                Grafik.DrawRectangle(Stift, 120, 90 - ((GrafSummeEin - (GrafSummeAusFix + GrafSummeAusVar)) / DMaxSum * 80), 25, (GrafSummeEin - (GrafSummeAusFix + GrafSummeAusVar)) / DMaxSum * 80)
                Grafik.DrawString(SpaltenText(4), FontNormal, Diagramm_Font, 120, 92)

                ' Baseline at y = 90, which is also the zero line here.
                Grafik.DrawLine(Stift, 8, 90, 152, 90)

                If GraphicOptions.UebersWerteAnzeigen = True Then

                    ' Each amount sits 7 units above its bar's top; in the example the income
                    ' label is at y = 3.
                    Grafik.DrawString(Format(GrafSummeEin, "0.00") & " " & MainOptions.DefCurr.Name, FontNormal, Diagramm_Font, 15, 83 - GrafSummeEin / DMaxSum * 80)
                    Grafik.DrawString(Format(GrafSummeAusFix, "0.00") & " " & MainOptions.DefCurr.Name, FontNormal, Diagramm_Font, 50, 83 - GrafSummeAusFix / DMaxSum * 80)
                    Grafik.DrawString(Format(GrafSummeAusVar, "0.00") & " " & MainOptions.DefCurr.Name, FontNormal, Diagramm_Font, 85, 83 - GrafSummeAusVar / DMaxSum * 80)
                    Grafik.DrawString(Format(GrafSummeEin - (GrafSummeAusFix + GrafSummeAusVar), "0.00") & " " & MainOptions.DefCurr.Name, FontNormal, Diagramm_Font, 120, 83 - (GrafSummeEin - (GrafSummeAusFix + GrafSummeAusVar)) / DMaxSum * 80)

                End If

            End If

        End If

        Finally

            ' Disposes the Graphics created in Draw_Chart together with the pen and all brushes,
            ' on normal completion, on the early exit and after an exception alike.
            Grafik.Dispose()
            Stift.Dispose()
            Diagramm_Font.Dispose()
            Diagramm_Shadow.Dispose()
            Diagramm_Einnahme.Dispose()
            Diagramm_AusgabeFix.Dispose()
            Diagramm_AusgabeVar.Dispose()
            Diagramm_AusgabeRest.Dispose()

        End Try

    End Sub

End Class
