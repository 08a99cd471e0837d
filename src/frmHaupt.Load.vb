Imports Haushaltsbuch_60.mdlCalculation
Imports Haushaltsbuch_60.mdlTranslations
Imports Haushaltsbuch_60.mdlDataInOut

Partial Public Class frmHaupt
    Inherits System.Windows.Forms.Form



#Region "MainFormEvent"

    Private Sub frmHaupt_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

        Dim frmPass As New frmPassword


        FormMain = Me
        '“FormMain” muss einmal zugeordnett werden, um z.B. “Me.show” irgendwo weiter oben zu verwenden.
        ' Auch notwendig um mehrere Fenster übereinanderliegen zu lassen (mehr “FormMain.show” …

        dtpDate.Value = Today


        'Einlesen der Optionen
        Create_Folders()
        ' Options are read first because everything below depends on MainOptions: the tool choice,
        ' start position, reward tab, selected tab, password and carry-over flags.
        MainOptions_ReadIn()
        GraphicOptions_ReadIn()

        'Einlesen der Options-Tabellen
        Curr_ReadIn()
        Categ_ReadIn(CategInc, "KategEin.hb")
        Categ_ReadIn(CategExpFix, "KategAusFix.hb")
        Categ_ReadIn(CategExpVar, "KategAusVar.hb")

        'Einlesen der Berechnungs-Tabellen
        Read_HBData()
        Read_HBRewPoints()

        'Einlesen der Tabelle für Übertragungen
        Read_EinAusgFixUebernahme(TableCarryOverIncome)
        ' These carry-over tables are only read here; they are compared against the current period
        ' in frmHaupt_Shown.
        Read_EinAusgFixUebernahme(TableCarryOverExpFix)


        'Set Title and Headlines to selected language
        Set_Language_frmHaupt()

        'Show Table ExpFix + ExpVar
        'cmbEvalPeriod = ComboBox for default selection of presented evaluation time period
        cmbEvalPeriod.SelectedIndex = 0
        ' SelectedIndex is set first so that Determine_StartEndDates has a period to derive
        ' StartDate and EndDate from before any table is shown.
        Determine_StartEndDates(StartDate, EndDate, cmbEvalPeriod, True)
        Show_Table(TableIncome, TableIncomeView, dgvIncome) 'DataTable needs to be inserted "ByRef"
        Show_Table(TableExpFix, TableExpFixView, dgvExpFix)
        Show_Table(TableExpVar, TableExpVarView, dgvExpVar)
        Show_Table_RewardPoints()
        Set_Currency() 'Set Table Cell(0,0) - "Amount in "


        'TabPage
        tabMenu.SelectedTab = tabEvaluation


        'Tool-Auswahl
        rdbFixExp.Checked = MainOptions.SelExpFix
        ' Both radio buttons come from the single SelExpFix flag, so exactly one of them is
        ' checked.
        rdbVarExp.Checked = Not MainOptions.SelExpFix


        ' CInt rounds a fractional stored position to the nearest whole pixel, with halves going
        ' to the even value (100.5 becomes 100).
        Me.Location = New Point(CInt(MainOptions.StartPosX), CInt(MainOptions.StartPosY))

        'Reward-Punkte soll angezeigt werden?
        If Not MainOptions.ShowRewardPoints Then
            tabContentTable.TabPages.Remove(tabReward)
        End If


        'Show choosen version in lblVersionMain
        Set_VersionMain()

        '--------------------------------------------------------------------------------
        'Set Categories CheckedList
        Set_Categories()
        Set_SubCategories()

        Try
            ' This runs after the reward tab may have been removed, so the stored tab is looked up
            ' among the remaining pages. Any exception falls back to the income tab.
            tabContentTable.SelectedTab = tabContentTable.TabPages(MainOptions.SelectedTab)
        Catch Ex As Exception
            tabContentTable.SelectedTab = tabContentTable.TabPages("tabInc")
        End Try


        'Aufrufen von frmPassword
        If MainOptions.PasswordActive Then
            frmPass.ShowDialog()
            ' The password is checked only after all data has been read in. If CheckPassed is
            ' False, the main window is closed.
            If Not frmPass.CheckPassed Then Me.Close()
        End If

    End Sub


    ''' <summary>
    ''' Shown is raised only the first time the form is displayed, so the carry-over offer comes
    ''' once, after loading and the password check.
    ''' </summary>
    Private Sub frmHaupt_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        Dim FrmCarryOver As New frmConfirmCarryOverIncExpFix

        'Check if "Übertrag"
        If MainOptions.CarryOverInc Or MainOptions.CarryOverExpFix Then

            'Determine_CarryOver
            If MainOptions.CarryOverInc Then _
                Determine_CarryOver(TableCarryOverIncCurrent, _
                                    TableCarryOverIncome, _
                                    TableIncome) '15.11.2012: + weekly check
            If MainOptions.CarryOverExpFix Then _
                Determine_CarryOver(TableCarryOverExpFixCurrent, _
                                    TableCarryOverExpFix, _
                                    TableExpFix) '15.11.2012: + weekly check

            'Check if "Übertrag" possible
            If Not IsNothing(TableCarryOverIncCurrent) Or Not IsNothing(TableCarryOverExpFixCurrent) Then

                ' The confirmation dialog and the redraw happen only if at least one carry-over
                ' table has rows.
                If (TableCarryOverIncCurrent.Rows.Count > 0) Or _
                    (TableCarryOverExpFixCurrent.Rows.Count > 0) Then

                    'Call form to confirm CarryOver 
                    FrmCarryOver.ShowDialog()

                    'Show 1x Table with carried over entries
                    Show_Table(TableIncome, TableIncomeView, dgvIncome)
                    ' Only income and fixed expenses are redrawn, because only those tables are
                    ' passed to Determine_CarryOver.
                    Show_Table(TableExpFix, TableExpFixView, dgvExpFix)
                End If

            End If

        End If



    End Sub


#End Region


End Class
