' Lets the user edit the chart settings for overviews, the income/expense distribution chart and
' the development chart, working on a private copy so that all edits can be kept or dropped
' together. On load the captions are set for the current language, the shared GraphicOptions are
' copied into TempGraphicOptions, the controls are enabled for the version, and the controls are
' filled from the copy. After that, each checkbox, radio button and color button writes only into
' the copy, and the colored labels serve as previews. OK copies the copy back into GraphicOptions,
' while Cancel just closes. Category and trace colors are edited in a separate dialog that does
' not use this copy.
Imports Haushaltsbuch_60.mdlDataInOut

Public Class frmEvaluationOptions
    'Optionsbildschirm fuer Auswertungen und Entwicklungsberechnungen
    'Alle Statements, die keine Farbauswahl betreffen, werden beim Ereignis "load" ausgefuehrt,
    'um eine Speicherung der Einstellungen zu ermoeglichen
    'Nach Klick auf Cancel sind Aenderungen auch an der Farbauswahl rueckgaengig zu machen => alles speichern
    'Damit sind keine weiteren Reaktionen auf Ereignisse notwendig; Speicherung durch "swap_GraphicOptions"

    Dim TempGraphicOptions As GrfkStEinst
    ''' <summary>
    ''' The order matters because the fill-in below reads only from TempGraphicOptions, so the copy
    ''' from GraphicOptions has to come before any control is set.
    ''' </summary>
    Private Sub frmEvaluationOptions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim localColor As Color
        Set_Language_frmEvaluationOptions()
        ' Copies the thirteen settings handled by Swap_GrfkStEinst from the live options into the
        ' working copy that every handler of this form then edits.
        Swap_GrfkStEinst(GraphicOptions, TempGraphicOptions)
        ' Runs before the values are shown, so in the limited version the locked controls still
        ' show the loaded values but cannot be changed.
        Set_VersionEvalOptions()
        'Der "swap" darf erst danach erfolgen, weil zuerst die Farben der gerade geladenen Grafikoptionen
        'dargestellt werden muessen, bevor sie vom User ggf. veraendert werden (und Uebergabe wieder
        'in die "eigentlichen" Grafikoptionen erfolgen soll). 
        ' Uebersichten
        With TempGraphicOptions
            ' Each label's BackColor is the only on-screen preview of its color, and the matching
            ' color button updates it again after a change.
            lblUebersHintergrund.BackColor = .UebersHintergrundFarbe
            lblUebersSaeule1.BackColor = .UebersSaeulenFarbe_1
            lblUebersSaeule2.BackColor = .UebersSaeulenFarbe_2
            lblUebersSaeule3.BackColor = .UebersSaeulenFarbe_3
            lblUebersSaeule4.BackColor = .UebersSaeulenFarbe_4
            ' Setting Checked here raises the CheckedChanged handlers, which write the same value
            ' back into TempGraphicOptions, so loading leaves the copy unchanged.
            chkUebersWerte.Checked = .UebersWerteAnzeigen
            chkUebersSchatten.Checked = .UebersSchatten
        End With
        ' True in AusgDiagrammTyp means pie chart and False means column chart; checking one radio
        ' button in the group unchecks the other.
        If TempGraphicOptions.AusgDiagrammTyp = True Then
            rdbAusgTorte.Checked = True
        Else : rdbAusgSaeule.Checked = True
        End If
        chkAusgWerte.Checked = TempGraphicOptions.AusgWerteAnzeigen
        chkAusgSchatten.Checked = TempGraphicOptions.AusgSchatten
        lblAusgHintergr.BackColor = TempGraphicOptions.AusgHintergrundfarbe
        '  cmdAusgFarbenMon => Selbst erledigt
        lblEntwHintergr.BackColor = TempGraphicOptions.EntwHintergrundfarbe
        '  cmdEntwVerl => Selbst erledigt
        chkShowGrid.Checked = TempGraphicOptions.Gitternetz
    End Sub

    ''' <summary>
    ''' Closes without copying back, so all edits held in TempGraphicOptions are dropped and
    ''' GraphicOptions keeps the values it had when the form opened.
    ''' </summary>
    Private Sub btnAbbrechen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAbbrechen.Click
        Close()
    End Sub

    ''' <summary>
    ''' Commits the working copy to the shared GraphicOptions before closing; this is the only place
    ''' this form writes to them.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Source and target are reversed compared with the load, so the thirteen edited settings
        ' flow from TempGraphicOptions into GraphicOptions.
        Swap_GrfkStEinst(TempGraphicOptions, GraphicOptions)
        Close()
    End Sub
    ''' <summary>
    ''' Every color button follows the same pattern: open the shared color dialog on the current
    ''' value and, only on OK, store the choice in the copy and in the preview label.
    ''' </summary>
    Private Sub cmdUebersHintergrund_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUebersHintergrund.Click
        Dim localColor As Color
        ' Presetting the dialog with the current color makes it open on that color, so pressing OK
        ' unchanged stores the same value again.
        cdlGraphicOptions.Color = TempGraphicOptions.UebersHintergrundFarbe
        ' Any result other than OK, such as closing the dialog, leaves both the copy and the
        ' preview unchanged.
        If cdlGraphicOptions.ShowDialog() = Windows.Forms.DialogResult.OK Then
            TempGraphicOptions.UebersHintergrundFarbe = cdlGraphicOptions.Color
            lblUebersHintergrund.BackColor = cdlGraphicOptions.Color
        End If
    End Sub

    ''' <summary>
    ''' Overview column color 1; the same pattern as the background button, and likewise for columns
    ''' 2 to 4 below.
    ''' </summary>
    Private Sub cmdUebersSaeule1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUebersSaeule1.Click
        Dim localColor As Color
        cdlGraphicOptions.Color = TempGraphicOptions.UebersSaeulenFarbe_1
        If cdlGraphicOptions.ShowDialog() = Windows.Forms.DialogResult.OK Then
            TempGraphicOptions.UebersSaeulenFarbe_1 = cdlGraphicOptions.Color
            lblUebersSaeule1.BackColor = cdlGraphicOptions.Color
        End If
    End Sub
    Private Sub cmdUebersSaeule2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUebersSaeule2.Click
        Dim localColor As Color
        cdlGraphicOptions.Color = TempGraphicOptions.UebersSaeulenFarbe_2
        If cdlGraphicOptions.ShowDialog() = Windows.Forms.DialogResult.OK Then
            TempGraphicOptions.UebersSaeulenFarbe_2 = cdlGraphicOptions.Color
            lblUebersSaeule2.BackColor = cdlGraphicOptions.Color
        End If
    End Sub

    Private Sub cmdUebersSaeule3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUebersSaeule3.Click
        Dim localColor As Color
        cdlGraphicOptions.Color = TempGraphicOptions.UebersSaeulenFarbe_3
        If cdlGraphicOptions.ShowDialog() = Windows.Forms.DialogResult.OK Then
            TempGraphicOptions.UebersSaeulenFarbe_3 = cdlGraphicOptions.Color
            lblUebersSaeule3.BackColor = cdlGraphicOptions.Color
        End If
    End Sub
    Private Sub cmdUebersSaeule4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUebersSaeule4.Click
        Dim localColor As Color
        cdlGraphicOptions.Color = TempGraphicOptions.UebersSaeulenFarbe_4
        If cdlGraphicOptions.ShowDialog() = Windows.Forms.DialogResult.OK Then
            TempGraphicOptions.UebersSaeulenFarbe_4 = cdlGraphicOptions.Color
            lblUebersSaeule4.BackColor = cdlGraphicOptions.Color
        End If
    End Sub
    ''' <summary>
    ''' Each checkbox handler mirrors its Checked state into the matching field of the copy straight
    ''' away, so OK needs no further reading of the controls.
    ''' </summary>
    Private Sub chkUebersWerte_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkUebersWerte.CheckedChanged
        TempGraphicOptions.UebersWerteAnzeigen = chkUebersWerte.Checked
    End Sub
    Private Sub chkUebersSchatten_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkUebersSchatten.CheckedChanged
        TempGraphicOptions.UebersSchatten = chkUebersSchatten.Checked
    End Sub
    ''' <summary>
    ''' This handler and the column-chart handler both store rdbAusgTorte.Checked, so whichever of
    ''' the two fires, the field follows the pie button: choosing column unchecks pie and stores
    ''' False.
    ''' </summary>
    Private Sub rdbAusgTorte_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbAusgTorte.CheckedChanged
        TempGraphicOptions.AusgDiagrammTyp = rdbAusgTorte.Checked
    End Sub
    ''' <summary>
    ''' Reads rdbAusgTorte on purpose, not its own button, so both handlers keep one meaning: True
    ''' means pie chart.
    ''' </summary>
    Private Sub rdbAusgSaeule_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbAusgSaeule.CheckedChanged
        TempGraphicOptions.AusgDiagrammTyp = rdbAusgTorte.Checked
    End Sub
    Private Sub chkAusgWerte_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAusgWerte.CheckedChanged
        TempGraphicOptions.AusgWerteAnzeigen = chkAusgWerte.Checked
    End Sub
    Private Sub chkAusgSchatten_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAusgSchatten.CheckedChanged
        TempGraphicOptions.AusgSchatten = chkAusgSchatten.Checked
    End Sub
    Private Sub cmdAusgHintergr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAusgHintergr.Click
        Dim localColor As Color
        cdlGraphicOptions.Color = TempGraphicOptions.AusgHintergrundfarbe
        If cdlGraphicOptions.ShowDialog() = Windows.Forms.DialogResult.OK Then
            TempGraphicOptions.AusgHintergrundfarbe = cdlGraphicOptions.Color
            lblAusgHintergr.BackColor = cdlGraphicOptions.Color
        End If
    End Sub
    ''' <summary>
    ''' Opens the category color dialog for the distribution chart modally; these colors are not
    ''' part of TempGraphicOptions, so Cancel on this form does nothing to undo what is changed
    ''' there.
    ''' </summary>
    Private Sub cmdAusgFarbenMon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAusgFarbenMon.Click
        Dim StFarbenMon As New frmEvaluationOptionsColors
        ' EvalName is the only value passed to the dialog and tells it which chart's colors to
        ' edit; the development button passes "Development" instead.
        StFarbenMon.EvalName = "Distribution"
        StFarbenMon.ShowDialog()
        ' A form shown with ShowDialog is not disposed when it closes, so it is released here once
        ' it returns.
        StFarbenMon.Dispose()
    End Sub
    Private Sub cmdEntwHintergr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEntwHintergr.Click
        Dim localColor As Color
        cdlGraphicOptions.Color = TempGraphicOptions.EntwHintergrundfarbe
        If cdlGraphicOptions.ShowDialog() = Windows.Forms.DialogResult.OK Then
            TempGraphicOptions.EntwHintergrundfarbe = cdlGraphicOptions.Color
            lblEntwHintergr.BackColor = cdlGraphicOptions.Color
        End If
    End Sub
    ''' <summary>
    ''' Same dialog as for the categories, opened for the development chart's trace colors and
    ''' likewise not covered by OK or Cancel on this form.
    ''' </summary>
    Private Sub cmdEntwVerl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEntwVerl.Click
        Dim StFarbenMon As New frmEvaluationOptionsColors
        StFarbenMon.EvalName = "Development"
        StFarbenMon.ShowDialog()
        StFarbenMon.Dispose()
    End Sub
    ''' <summary>
    ''' Grid lines are the only setting on the development tab stored in the copy; its colors
    ''' besides the background are handled by the separate dialog.
    ''' </summary>
    Private Sub chkShowGrid_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShowGrid.CheckedChanged
        TempGraphicOptions.Gitternetz = chkShowGrid.Checked
    End Sub

    ''' <summary>
    ''' Sets all visible captions from MainOptions.Language; the tab pages are addressed by
    ''' position, so index 0 must stay the overviews tab, 1 income/expenses and 2 development.
    ''' </summary>
    Private Sub Set_Language_frmEvaluationOptions()
        Select Case MainOptions.Language
            Case "Deutsch"
                Me.Text = "Optionen"
                btnAbbrechen.Text = "Abbrechen"
                tabGrafikOpt.TabPages(0).Text = "Übersichten"
                lblBezUebersHintergr.Text = "Hintergrundfarbe"
                lblBezUebersSaeulen.Text = "Säulenfarben"
                lblUebersEin.Text = "(Einnahmen)"
                lblUebersAusFix.Text = "(Fixe Ausgaben)"
                lblUebersAusVar.Text = "(Var. Ausgaben)"
                lblUebersUebersch.Text = "(Übersch. / Fehlbetr.)"
                chkUebersWerte.Text = "Werte anzeigen"
                chkUebersSchatten.Text = "Schatten"
                tabGrafikOpt.TabPages(1).Text = "Einnahmen/Ausgaben"
                grpAusgDiagrTyp.Text = "Diagrammtyp"
                rdbAusgTorte.Text = "Tortendiagramm"
                rdbAusgSaeule.Text = "Säulendiagramm"
                chkAusgWerte.Text = "Werte anzeigen"
                chkAusgSchatten.Text = "Schatten"
                lblBezAusgHintergr.Text = "Hintergrundfarbe"
                lblBezAusgFarbenMon.Text = "Farben für Kategorien"
                tabGrafikOpt.TabPages(2).Text = "Entwicklung"
                lblBezEntwHintergr.Text = "Hintergrundfarbe"
                lblBezEntwVerl.Text = "Verlaufsfarben"
                chkShowGrid.Text = "Gitternetzlinien anzeigen"
            Case "English"
                Me.Text = "Options"
                btnAbbrechen.Text = "Cancel"
                tabGrafikOpt.TabPages(0).Text = "Overviews"
                lblBezUebersHintergr.Text = "Background color"
                lblBezUebersSaeulen.Text = "Column colors"
                lblUebersEin.Text = "(Income)"
                lblUebersAusFix.Text = "(Fix expenses)"
                lblUebersAusVar.Text = "(Var. expenses)"
                lblUebersUebersch.Text = "(Profit / loss)"
                chkUebersWerte.Text = "Show values"
                chkUebersSchatten.Text = "Shadow"
                tabGrafikOpt.TabPages(1).Text = "Income/Expenses"
                grpAusgDiagrTyp.Text = "Chart type"
                rdbAusgTorte.Text = "Pie chart"
                rdbAusgSaeule.Text = "Column chart"
                chkAusgWerte.Text = "Show values"
                chkAusgSchatten.Text = "Shadow"
                lblBezAusgHintergr.Text = "Background color"
                lblBezAusgFarbenMon.Text = "Colors for categories"
                tabGrafikOpt.TabPages(2).Text = "Development"
                lblBezEntwHintergr.Text = "Background color"
                lblBezEntwVerl.Text = "Trace colors"
                chkShowGrid.Text = "Show grid"
            Case "Espanol"
                Me.Text = "Opciones"
                btnAbbrechen.Text = "Cancelar"
                tabGrafikOpt.TabPages(0).Text = "Vistas generales"
                lblBezUebersHintergr.Text = "Color de fondo"
                lblBezUebersSaeulen.Text = "Colores de columna"
                lblUebersEin.Text = "(Ingresos)"
                lblUebersAusFix.Text = "(Gastos fijos)"
                lblUebersAusVar.Text = "(Gastos var.)"
                lblUebersUebersch.Text = "(Gananc. / pérdid.)"
                chkUebersWerte.Text = "Mostrar valores"
                chkUebersSchatten.Text = "Sombra"
                tabGrafikOpt.TabPages(1).Text = "Ingresos/Gastos"
                grpAusgDiagrTyp.Text = "Tipo de gráfico"
                rdbAusgTorte.Text = "Gráfico de torta"
                rdbAusgSaeule.Text = "Gráfico de columna"
                chkAusgWerte.Text = "Mostrar valores"
                chkAusgSchatten.Text = "Sombra"
                lblBezAusgHintergr.Text = "Color de fondo"
                lblBezAusgFarbenMon.Text = "Colores para categorías"
                tabGrafikOpt.TabPages(2).Text = "Desarrollo"
                lblBezEntwHintergr.Text = "Color de fondo"
                lblBezEntwVerl.Text = "Colores de traza"
                chkShowGrid.Text = "Mostrar rejilla"
            ' Any language value other than the three listed, including an empty one, falls back
            ' to the German captions, which repeat the "Deutsch" case exactly.
            Case Else
                Me.Text = "Optionen"
                btnAbbrechen.Text = "Abbrechen"
                tabGrafikOpt.TabPages(0).Text = "Übersichten"
                lblBezUebersHintergr.Text = "Hintergrundfarbe"
                lblBezUebersSaeulen.Text = "Säulenfarben"
                lblUebersEin.Text = "(Einnahmen)"
                lblUebersAusFix.Text = "(Fixe Ausgaben)"
                lblUebersAusVar.Text = "(Var. Ausgaben)"
                lblUebersUebersch.Text = "(Übersch. / Fehlbetr.)"
                chkUebersWerte.Text = "Werte anzeigen"
                chkUebersSchatten.Text = "Schatten"
                tabGrafikOpt.TabPages(1).Text = "Einnahmen/Ausgaben"
                grpAusgDiagrTyp.Text = "Diagrammtyp"
                rdbAusgTorte.Text = "Tortendiagramm"
                rdbAusgSaeule.Text = "Säulendiagramm"
                chkAusgWerte.Text = "Werte anzeigen"
                chkAusgSchatten.Text = "Schatten"
                lblBezAusgHintergr.Text = "Hintergrundfarbe"
                lblBezAusgFarbenMon.Text = "Farben für Kategorien"
                tabGrafikOpt.TabPages(2).Text = "Entwicklung"
                lblBezEntwHintergr.Text = "Hintergrundfarbe"
                lblBezEntwVerl.Text = "Verlaufsfarben"
                chkShowGrid.Text = "Gitternetzlinien anzeigen"
        End Select
    End Sub
    ''' <summary>
    ''' Assigns the thirteen chart settings one by one from the first argument to the second; a
    ''' field added to GrfkStEinst is neither loaded nor saved by this form unless it is added here.
    ''' </summary>
    Private Sub Swap_GrfkStEinst( _
        ByVal StEinst_1 As GrfkStEinst, _
        ByRef StEinst_2 As GrfkStEinst)
        'Uebersichten
        StEinst_2.UebersHintergrundFarbe = StEinst_1.UebersHintergrundFarbe
        StEinst_2.UebersSaeulenFarbe_1 = StEinst_1.UebersSaeulenFarbe_1
        StEinst_2.UebersSaeulenFarbe_2 = StEinst_1.UebersSaeulenFarbe_2
        StEinst_2.UebersSaeulenFarbe_3 = StEinst_1.UebersSaeulenFarbe_3
        StEinst_2.UebersSaeulenFarbe_4 = StEinst_1.UebersSaeulenFarbe_4
        StEinst_2.UebersWerteAnzeigen = StEinst_1.UebersWerteAnzeigen
        StEinst_2.UebersSchatten = StEinst_1.UebersSchatten
        'Ausgaben
        StEinst_2.AusgHintergrundfarbe = StEinst_1.AusgHintergrundfarbe
        StEinst_2.AusgDiagrammTyp = StEinst_1.AusgDiagrammTyp
        StEinst_2.AusgWerteAnzeigen = StEinst_1.AusgWerteAnzeigen
        StEinst_2.AusgSchatten = StEinst_1.AusgSchatten
        'Entwicklung
        StEinst_2.EntwHintergrundfarbe = StEinst_1.EntwHintergrundfarbe
        StEinst_2.Gitternetz = StEinst_1.Gitternetz
    End Sub
    ''' <summary>
    ''' FullVersion decides whether the distribution chart type, both background colors, both color
    ''' dialogs and the grid option are enabled; the overview controls and the distribution values
    ''' and shadow checkboxes are not set here.
    ''' </summary>
    Private Sub Set_VersionEvalOptions()
        'Alle Optionen nach Vollversion freischalten
        If MainOptions.FullVersion = True Then
            grpAusgDiagrTyp.Enabled = True
            lblBezAusgHintergr.Enabled = True
            lblAusgHintergr.Enabled = True
            cmdAusgHintergr.Enabled = True
            lblBezAusgFarbenMon.Enabled = True
            cmdAusgFarbenMon.Enabled = True
            lblBezEntwHintergr.Enabled = True
            lblEntwHintergr.Enabled = True
            cmdEntwHintergr.Enabled = True
            lblBezEntwVerl.Enabled = True
            cmdEntwVerl.Enabled = True
            chkShowGrid.Enabled = True
        Else
            grpAusgDiagrTyp.Enabled = False
            lblBezAusgHintergr.Enabled = False
            lblAusgHintergr.Enabled = False
            cmdAusgHintergr.Enabled = False
            lblBezAusgFarbenMon.Enabled = False
            cmdAusgFarbenMon.Enabled = False
            lblBezEntwHintergr.Enabled = False
            lblEntwHintergr.Enabled = False
            cmdEntwHintergr.Enabled = False
            lblBezEntwVerl.Enabled = False
            cmdEntwVerl.Enabled = False
            chkShowGrid.Enabled = False
        End If
    End Sub

End Class
