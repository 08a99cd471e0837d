' Lets the user edit the color palette of either the distribution or the development evaluation
' chart, working on a private copy until OK is pressed. On load the palette chosen by EvalName is
' copied into TempColors. Show_Categories then fills the grid with the income, fixed-expense and
' variable-expense categories of the evaluation period, tinting each row's first cell with that
' row's palette color. Changing a color edits TempColors and rebuilds the grid; OK copies
' TempColors back to GraphicOptions, while Cancel discards it.
#Region "Imports"

Imports System.Math

#End Region

Public Class frmEvaluationOptionsColors
#Region "Declaration"

    ''' <summary>
    ''' Selects which GraphicOptions palette is edited; only the exact string "Distribution" picks
    ''' the distribution colors, and any other value, including none, picks the development colors.
    ''' </summary>
    Private _EvalName As String

    Public Property EvalName() As String
        Get
            Return _EvalName
        End Get
        Set(ByVal value As String)
            _EvalName = value
        End Set
    End Property

    ''' <summary>
    ''' Rebuilt from scratch on every Show_Categories call and bound as the grid's data source.
    ''' </summary>
    Dim TempTableCategories As DataTable
    ''' <summary>
    ''' Working copy of the palette, held in its own array, so edits reach GraphicOptions only
    ''' through btnOK_Click.
    ''' </summary>
    Dim TempColors() As Color
#End Region

    Private Sub frmEvaluationOptionsColors_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        'Sprache einstellen
        Set_Language_frmEvaluationOptionsColors()
        'EVentuell die Farben toauschen
        If EvalName = "Distribution" Then
            Swap_Colors(TempColors, GraphicOptions.DistributionColors)
        Else
            Swap_Colors(TempColors, GraphicOptions.DevelopmentColors)
        End If
        'Displays
        Show_Categories()
    End Sub

    ''' <summary>
    ''' Edits the color of the first selected row only, then returns. Rows map to colors with the
    ''' same wraparound as Show_Categories, so with three colors rows 0 to 5 use colors 0, 1, 2, 0,
    ''' 1, 2. Both loops must keep the same rule, or the edited entry would differ from the tinted
    ''' cell.
    ''' </summary>
    Private Sub btnChange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChange.Click
        Dim z As Integer = 0
        Dim actRow As Integer = -1

        If dgvEvalColors.RowCount > 0 Then
            For actRow = 0 To dgvEvalColors.RowCount - 1
                'Irgendeine Zeile ist ausgewählt
                If dgvEvalColors.Rows(actRow).Selected = True Then
                    'Definieren
                    cdlEvalOptionsColor.Color = TempColors(z)
                    cdlEvalOptionsColor.ShowDialog()
                    ' Show_Categories rebuilds the whole table, so the new tint appears on every
                    ' row that shares this color index.
                    TempColors(z) = cdlEvalOptionsColor.Color
                    'Displayu
                    Show_Categories()
                    Return
                End If
                'Index inkrementieren
                If z >= UBound(TempColors) Then z = 0 Else z += 1
            Next actRow
        End If
    End Sub

    ''' <summary>
    ''' Closes without copying TempColors back, so all edits made in this form are discarded.
    ''' </summary>
    Private Sub btnAbbrechen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAbbrechen.Click
        Me.Close()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        'Eventuell die Farben toauschen
        If EvalName = "Distribution" Then
            ' Swap_Colors builds a new array here, so the stored palette does not share its array
            ' with TempColors.
            Swap_Colors(GraphicOptions.DistributionColors, TempColors)
        Else
            Swap_Colors(GraphicOptions.DevelopmentColors, TempColors)
        End If

        Me.Close()
    End Sub

    ''' <summary>
    ''' A double-click on the grid runs the same edit as the Change button.
    ''' </summary>
    Private Sub dgvEvalColors_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvEvalColors.DoubleClick
        btnChange_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Any language other than German, English or Spanish falls back to the German captions.
    ''' </summary>
    Private Sub Set_Language_frmEvaluationOptionsColors()
        Select Case MainOptions.Language
            Case "Deutsch"
                Me.Text = "Farben..."
                btnAbbrechen.Text = "Abbrechen"
                btnChange.Text = "Ӓndern..."
            Case "English"
                Me.Text = "Colors..."
                btnAbbrechen.Text = "Cancel"
                btnChange.Text = "Change..."
            Case "Espanol"
                Me.Text = "Colores ..."
                btnAbbrechen.Text = "Cancelar"
                btnChange.Text = "Cambio..."
            Case Else
                Me.Text = "Farben..."
                btnAbbrechen.Text = "Abbrechen"
                btnChange.Text = "Ӓndern..."
        End Select
    End Sub

    Private Sub Show_Categories()
        Dim Max_Index As Integer = -1 '-1 Wenn keine Kategorie
        Dim Gruppen_Einnahmen() As String = {""}
        Dim Gruppen_FA() As String = {""}
        Dim Gruppen_VA() As String = {""}

        Dim Anteil_Einnahmen() As Single = {0}
        Dim Anteil_Fixausgaben() As Single = {0}
        Dim Anteil_Varausgaben() As Single = {0}
        Dim actRowCategories As DataRow = Nothing
        'Tabelle erzeugen
        TempTableCategories = New DataTable

        Select Case MainOptions.Language
            Case "Deutsch"
                Call TempTableCategories.Columns.Add("Farbe")
                Call TempTableCategories.Columns.Add("Einnahmen")
                Call TempTableCategories.Columns.Add("Fixe Ausgaben")
                Call TempTableCategories.Columns.Add("Variable Ausgaben")
            Case "English"
                Call TempTableCategories.Columns.Add("Color")
                Call TempTableCategories.Columns.Add("Income")
                Call TempTableCategories.Columns.Add("Fix expenses")
                Call TempTableCategories.Columns.Add("Variable expenses")
            Case "Espanol"
                Call TempTableCategories.Columns.Add("Color")
                Call TempTableCategories.Columns.Add("Ingresos")
                Call TempTableCategories.Columns.Add("Gastos fijos")
                Call TempTableCategories.Columns.Add("Gastos variables")
            Case Else
                Call TempTableCategories.Columns.Add("Farbe")
                Call TempTableCategories.Columns.Add("Einnahmen")
                Call TempTableCategories.Columns.Add("Fixe Ausgaben")
                Call TempTableCategories.Columns.Add("Variable Ausgaben")
        End Select

        ' Each call fills the group names and shares of one table for the evaluation form's date
        ' range; only the names are shown here.
        Call Gruppiere_Kategorien_Prozent(TableIncome, Gruppen_Einnahmen, Anteil_Einnahmen, FormEvaluation.StartDate, FormEvaluation.EndDate, False)
        Call Gruppiere_Kategorien_Prozent(TableExpFix, Gruppen_FA, Anteil_Fixausgaben, FormEvaluation.StartDate, FormEvaluation.EndDate, False)
        Call Gruppiere_Kategorien_Prozent(TableExpVar, Gruppen_VA, Anteil_Varausgaben, FormEvaluation.StartDate, FormEvaluation.EndDate, False)

        'Die Farben gleich lassen
        Max_Index = Max(UBound(Gruppen_Einnahmen), UBound(Gruppen_FA))
        Max_Index = Max(Max_Index, UBound(Gruppen_VA))

        If Not IsNothing(TempTableCategories) And Max_Index > -1 Then
            'Mit den Farben
            For z = 0 To Max_Index
                actRowCategories = TempTableCategories.NewRow
                ' The color column holds no text; it shows its color only through the cell
                ' background set below.
                actRowCategories.Item(0) = ""
                If z <= UBound(Gruppen_Einnahmen) Then
                    actRowCategories.Item(1) = Gruppen_Einnahmen(z)
                Else
                    actRowCategories.Item(1) = ""
                End If
                If z <= UBound(Gruppen_FA) Then
                    actRowCategories.Item(2) = Gruppen_FA(z)
                Else
                    actRowCategories.Item(2) = ""
                End If
                If z <= UBound(Gruppen_VA) Then
                    actRowCategories.Item(3) = Gruppen_VA(z)
                Else
                    actRowCategories.Item(3) = ""
                End If
                Call TempTableCategories.Rows.Add(actRowCategories)
            Next z

            If TempTableCategories.Columns.Count > 0 Then
                dgvEvalColors.DataSource = TempTableCategories
                dgvEvalColors.Columns(0).Width = 60
                'FarbIndex
                Dim iColor As Integer = 0
                ' Tints are applied after binding, because the grid's cells exist only once the
                ' data source is set.
                For xRow As Integer = 0 To dgvEvalColors.RowCount - 1 Step 1
                    dgvEvalColors.Item(0, xRow).Style.BackColor = TempColors(iColor)
                    If iColor >= UBound(TempColors) Then iColor = 0 Else iColor += 1
                Next xRow
            End If
        End If

    End Sub

    ''' <summary>
    ''' Replaces Target_Color with a new array holding copies of Source_Color's elements; because
    ''' the parameter is ByRef, the caller's variable is reassigned. A Nothing source leaves the
    ''' target Nothing.
    ''' </summary>
    Private Sub Swap_Colors(ByRef Target_Color() As Color, ByVal Source_Color() As Color)
        Dim z As Integer = -1

        ' Dropping the old reference first makes ReDim Preserve grow from an empty array, so a
        ' longer old target never keeps extra trailing entries.
        Target_Color = Nothing

        If Not IsNothing(Source_Color) Then
            For z = 0 To UBound(Source_Color)
                ReDim Preserve Target_Color(z)
                Target_Color(z) = Source_Color(z)
            Next z
        End If
    End Sub

End Class
