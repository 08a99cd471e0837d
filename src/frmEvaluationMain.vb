' Declares the designer-generated half of a Windows Forms window: its child controls, dialogs and
' print document, the disposal override that releases them, and a region of private state. That
' state is a pair of dates, two names, three groups of DataTables, name, amount and show-flag
' arrays for three categories, three running sums, and page measures, fonts and rectangles for
' printing. Only the two fonts are initialised here, so each array and table is Nothing and each
' number zero until code assigns it.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmEvaluationMain
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes sure the base Form still releases its window handle even if disposing
        ' the component container throws.
        Try
            ' Managed components are released only on an explicit Dispose call; when the finalizer
            ' calls with disposing False, other managed objects may already be collected, so the
            ' container is left alone. The Nothing check covers a form whose container was never
            ' created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods bind to these controls' events through Handles clauses, and Friend
    ''' exposes each control to any code in the same assembly.
    ''' </summary>
    Friend WithEvents tabMenu As System.Windows.Forms.TabControl
    Friend WithEvents tabHome As System.Windows.Forms.TabPage
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents tabView As System.Windows.Forms.TabPage
    Friend WithEvents btnDevelop As System.Windows.Forms.Button
    Friend WithEvents btnExpenses As System.Windows.Forms.Button
    Friend WithEvents btnOverview As System.Windows.Forms.Button
    Friend WithEvents tabTools As System.Windows.Forms.TabPage
    Friend WithEvents btnOptions As System.Windows.Forms.Button
    Friend WithEvents tabInfo As System.Windows.Forms.TabPage
    Friend WithEvents btnContact As System.Windows.Forms.Button
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents lblEvalPeriod As System.Windows.Forms.Label
    Friend WithEvents cmbEvalPeriod As System.Windows.Forms.ComboBox
    Friend WithEvents picEval As System.Windows.Forms.PictureBox
    Friend WithEvents grpEval As System.Windows.Forms.GroupBox
    Friend WithEvents lblExpFixCurr As System.Windows.Forms.Label
    Friend WithEvents lblExpFixValue As System.Windows.Forms.Label
    Friend WithEvents lblExpFix As System.Windows.Forms.Label
    Friend WithEvents lblIncCurr As System.Windows.Forms.Label
    Friend WithEvents lblIncValue As System.Windows.Forms.Label
    Friend WithEvents lblInc As System.Windows.Forms.Label
    Friend WithEvents lblExpVarCurr As System.Windows.Forms.Label
    Friend WithEvents lblExpVarValue As System.Windows.Forms.Label
    Friend WithEvents lblExpVar As System.Windows.Forms.Label
    Friend WithEvents lblProfitCurr As System.Windows.Forms.Label
    Friend WithEvents lblProfitValue As System.Windows.Forms.Label
    Friend WithEvents lblProfit As System.Windows.Forms.Label
    Friend WithEvents rdbOverviewMonthly As System.Windows.Forms.RadioButton
    Friend WithEvents rdbOverviewTotal As System.Windows.Forms.RadioButton
    Friend WithEvents grpExp As System.Windows.Forms.GroupBox
    Friend WithEvents rdbIncome As System.Windows.Forms.RadioButton
    Friend WithEvents rdbExpFix As System.Windows.Forms.RadioButton
    Friend WithEvents dgvLegend As System.Windows.Forms.DataGridView
    Friend WithEvents rdbExpVar As System.Windows.Forms.RadioButton
    Friend WithEvents lblLegend As System.Windows.Forms.Label
    ''' <summary>
    ''' prdEvalMain raises PrintPage for each page once Print is called, and pdlEvalMain can be
    ''' linked to it through its Document property.
    ''' </summary>
    Friend WithEvents cdlEvalMain As System.Windows.Forms.ColorDialog
    Friend WithEvents btnSelect As System.Windows.Forms.Button
    Friend WithEvents pdlEvalMain As System.Windows.Forms.PrintDialog
    Friend WithEvents prdEvalMain As System.Drawing.Printing.PrintDocument
    Friend WithEvents spcDevelopment As System.Windows.Forms.SplitContainer
    Friend WithEvents spcExpenses As System.Windows.Forms.SplitContainer
    Friend WithEvents spcPrint As System.Windows.Forms.SplitContainer

#Region ") Internal Variables"

    ''' <summary>
    ''' Date is a value type, so both fields hold Date.MinValue until assigned.
    ''' </summary>
    Private _StartDate As Date
    Private _EndDate As Date

    Private _EvalName As String
    Private _TableName As String

    Private _NewStart As Boolean

    ''' <summary>
    ''' Declared without bounds, this array stays Nothing until ReDim or assignment, so indexing it
    ''' earlier throws NullReferenceException.
    ''' </summary>
    Private ttpButtons() As ToolTip

    ''' <summary>
    ''' Unlike the other fields, these three are Public, so code outside the form can read or
    ''' replace them.
    ''' </summary>
    Public TableViewEvalInc As DataTable
    Public TableViewEvalExpFix As DataTable
    Public TableViewEvalExpVar As DataTable
    Private TableDevelopmentInc() As DataTable
    Private TableDevelopmentExpFix() As DataTable
    Private TableDevelopmentExpVar() As DataTable

    Private Sum_NameInc() As String
    Private Sum_NameExpFix() As String
    Private Sum_NameExpVar() As String
    ''' <summary>
    ''' Single keeps about seven significant digits, so larger amounts lose cents: 123456.78 is
    ''' stored as 123456.78125.
    ''' </summary>
    Private Sum_AmountInc() As Single
    Private Sum_AmountExpFix() As Single
    Private Sum_AmountExpVar() As Single
    Private Sum_ShowInc() As Boolean
    Private Sum_ShowExpFix() As Boolean
    Private Sum_ShowExpVar() As Boolean

    Private EvalSumInc As Single
    Private EvalSumExpFix As Single
    Private EvalSumExpVar As Single

    Private PrintWidth As Single
    Private PrintHeight As Single
    Private PrintBorderLeft As Single
    Private PrintBorderRight As Single
    Private PrintBorderTop As Single
    Private PrintBorderBottom As Single

    ''' <summary>
    ''' Both fonts are built when the form object is constructed, before any print run, at 8 points.
    ''' </summary>
    Private PrintFontNormal As New Font("Microsoft Sans Serif", 8)
    Private PrintFontNormal_Bold As New Font("Microsoft Sans Serif", 8, FontStyle.Bold)
    Private PrintLineSpacingNormal As Single
    Private PrintLineSpacingNormal_Bold As Single

    ''' <summary>
    ''' Rectangle stores Integer coordinates, so any Single page measure placed in these frames must
    ''' be converted and loses its fraction.
    ''' </summary>
    Private PrintFrame_Head As Rectangle
    Private PrintFrame_Overview As Rectangle
    Private PrintFrame_Chart As Rectangle
    Private PrintFrame_Legend As Rectangle

#End Region
End Class
