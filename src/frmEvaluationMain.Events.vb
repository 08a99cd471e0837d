' Partial form class that drives the evaluation window. Load reads the EvalName and TableName
' properties, which callers set before showing the form, to pick the first view and the legend
' table. The radio buttons then switch TableName, rebuild the dgvLegend legend from the matching
' Sum_ arrays and redraw through Draw_Chart. Legend clicks and the options dialog follow the same
' save, refill and redraw steps. Changes to the three value labels recompute the profit through
' Update_Profit.
Partial Public Class frmEvaluationMain
    Inherits System.Windows.Forms.Form

#Region "Public Variables"
    Public Property StartDate() As DateTime
        Get
            Return _StartDate
        End Get
        Set(ByVal value As DateTime)
            _StartDate = value
        End Set
    End Property
    Public Property EndDate() As DateTime
        Get
            Return _EndDate
        End Get
        Set(ByVal value As DateTime)
            _EndDate = value
        End Set
    End Property

    ''' <summary>
    ''' Load compares this with "Overview", "Expenses" and "Development" to pick the view to open;
    ''' any other value opens none of them.
    ''' </summary>
    Public Property EvalName() As String
        Get
            Return _EvalName
        End Get
        Set(ByVal value As String)
            _EvalName = value
        End Set
    End Property
    ''' <summary>
    ''' Holds the legend table. Load tests the spellings "tabInc", "tabExpFix" and "tabExpVar",
    ''' while the radio handlers store and picEval_DoubleClick tests "TabInc", "TabExpFix" and
    ''' "TabExpVar".
    ''' </summary>
    Public Property TableName() As String
        Get
            Return _TableName
        End Get
        Set(ByVal value As String)
            _TableName = value
        End Set
    End Property
    Public Property NewStart() As Boolean
        Get
            Return _NewStart
        End Get
        Set(ByVal value As Boolean)
            _NewStart = value
        End Set
    End Property


#End Region

#Region "Haupt-Form Events"
    Private Sub frmEvaluationMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Cursor = Cursors.WaitCursor
        ' The form instance is stored in FormEvaluation before the language and version routines
        ' run.
        FormEvaluation = Me

        'Prozeduren für Sprache ändern aufrufen
        Call Set_Language_frmEvaluationMain()
        Call Set_VersionEvalMain()

        'Control-Variablen vorbelegen
        tabMenu.SelectedTab = tabView
        ' Copies the evaluation period chosen on the main form by index, so both combo boxes need
        ' the same item order.
        cmbEvalPeriod.SelectedIndex = My.Forms.frmHaupt.cmbEvalPeriod.SelectedIndex
        ' Calls the button handler directly, as if the user had clicked it, so the view is built
        ' the same way.
        If EvalName = "Overview" Then
            btnOverview_Click(sender, e)
        ElseIf EvalName = "Expenses" Then
            btnExpenses_Click(sender, e)
        ElseIf EvalName = "Development" Then
            btnDevelop_Click(sender, e)
        End If

        'In Labels die Einheiten eintragen
        lblIncCurr.Text = mdlDataInOut.MainOptions.DefCurr.Name
        lblExpFixCurr.Text = mdlDataInOut.MainOptions.DefCurr.Name
        lblExpVarCurr.Text = mdlDataInOut.MainOptions.DefCurr.Name
        lblProfitCurr.Text = mdlDataInOut.MainOptions.DefCurr.Name

        ' The radio button is set after the view is chosen, so its CheckedChanged handler redraws
        ' the chart for that view when the check state changes.
        rdbOverviewTotal.Checked = True

        'Was wird sichtbar fest legen

        If TableName = "tabInc" Then
            rdbIncome.Checked = True
        ElseIf TableName = "tabExpFix" Then
            rdbExpFix.Checked = True
        ElseIf TableName = "tabExpVar" Then
            rdbExpVar.Checked = True
        Else
            ' An unknown or empty TableName falls back to the income table.
            TableName = "tabInc"
            rdbIncome.Checked = True
        End If

        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Each of the three value labels recalculates the profit whenever its text changes, so the
    ''' profit follows any of them.
    ''' </summary>
    Private Sub lblIncValue_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblIncValue.TextChanged
        Call Update_Profit()
    End Sub

    Private Sub lblExpFixValue_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblExpFixValue.TextChanged
        Call Update_Profit()
    End Sub

    Private Sub lblExpVarValue_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblExpVarValue.TextChanged
        Call Update_Profit()
    End Sub

    Private Sub rdbOverviewTotal_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbOverviewTotal.CheckedChanged
        Call Draw_Chart()
    End Sub

    Private Sub picEval_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picEval.DoubleClick
        Dim frm As New frmEvaluationOptions

        ' Opens the options dialog on the tab matching the current view; for any other EvalName
        ' the dialog keeps its default tab.
        If EvalName = "Overview" Then
            frm.tabGrafikOpt.SelectedTab = frm.tabGrafikOpt.TabPages("tabGesUebers")
        ElseIf EvalName = "Expenses" Then
            frm.tabGrafikOpt.SelectedTab = frm.tabGrafikOpt.TabPages("tabAusgaben")
        ElseIf EvalName = "Development" Then
            frm.tabGrafikOpt.SelectedTab = frm.tabGrafikOpt.TabPages("tabEntwicklung")
        End If

        ' ShowDialog is modal, so the legend refill and redraw below run only after the dialog
        ' closes.
        frm.ShowDialog()

        'Legend füllen
        If TableName = "TabInc" Then
            Call Show_LegendExp(Sum_NameInc, Sum_AmountInc, Sum_ShowInc, dgvLegend, False)
        ElseIf TableName = "TabExpFix" Then
            Call Show_LegendExp(Sum_NameExpFix, Sum_AmountExpFix, Sum_ShowExpFix, dgvLegend, False)
        ElseIf TableName = "TabExpVar" Then
            Call Show_LegendExp(Sum_NameExpVar, Sum_AmountExpVar, Sum_ShowExpVar, dgvLegend, False)
        End If

        Call Draw_Chart()

    End Sub


#End Region


#Region "Radio Buttons  & Labels Development"
    Private Sub rdbIncome_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbIncome.CheckedChanged
        ' Runs before TableName changes, so it still works on the table and legend that were shown
        ' before the switch. The handler does not test Checked, so it also runs when the button is
        ' unchecked.
        Call Save_DevelopmentShowItems()

        TableName = "TabInc"
        Call Show_LegendExp(Sum_NameInc, Sum_AmountInc, Sum_ShowInc, dgvLegend, False)
        Call Draw_Chart()
    End Sub

    Private Sub rdbExpFix_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbExpFix.CheckedChanged
        Call Save_DevelopmentShowItems()

        TableName = "TabExpFix"
        Call Show_LegendExp(Sum_NameExpFix, Sum_AmountExpFix, Sum_ShowExpFix, dgvLegend, False)
        Call Draw_Chart()
    End Sub

    Private Sub rdbExpVar_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbExpVar.CheckedChanged
        Call Save_DevelopmentShowItems()

        TableName = "TabExpVar"
        Call Show_LegendExp(Sum_NameExpVar, Sum_AmountExpVar, Sum_ShowExpVar, dgvLegend, False)
        Call Draw_Chart()
    End Sub

    ''' <summary>
    ''' Moves the current cell away from the clicked row and back again. For row 0 the neighbour is
    ''' row 1; otherwise it is the row above, so a click on row 3 moves through row 2 and back to 3.
    ''' The Rows.Count &gt; 1 test makes sure a neighbouring row exists.
    ''' </summary>
    Private Sub dgvLegend_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgvLegend.MouseUp
        Dim actRow As Integer = 0
        'wenn Daten vorhanden
        If Me.dgvLegend.Rows.Count > 1 Then
            actRow = Me.dgvLegend.CurrentCell.RowIndex
            If actRow = 0 Then                                                      'wenn erste Zeile
                Me.dgvLegend.CurrentCell = Me.dgvLegend(0, actRow + 1)              'auf nächste Zeile (Griff für Bild)
                Me.dgvLegend.CurrentCell = Me.dgvLegend(0, actRow)                  'und zurück auf gewählte
            Else                                                                    'sonst (nur nötig, falls obere Zeile "angeklickt" wird)
                Me.dgvLegend.CurrentCell = Me.dgvLegend(0, actRow - 1)              'auf obere Zeile (Griff für Bild liegt darunter)
                Me.dgvLegend.CurrentCell = Me.dgvLegend(0, actRow)                  'und zurück auf gewählte
            End If
        End If

        ' The save and redraw run after every mouse release, even when the grid has only one row
        ' or none.
        Call Save_DevelopmentShowItems()
        Draw_Chart()
    End Sub
#End Region


End Class
