' Defines the main window of a Windows Forms application as a designer-managed partial class. A
' top tab strip holds home, tools, evaluation and info pages. A second tab control holds income,
' fixed-expense, variable-expense and reward-point pages, each with a grid, sum labels and
' change/delete buttons. WithEvents on every control lets handler methods attach through Handles
' clauses. The constructor must build the controls through InitializeComponent before any of them
' are used, and Dispose releases the component container before the base form.
Option Explicit On
Option Strict On

Imports System.Data.OleDb
Imports System.Math
Imports System.Drawing.Printing

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmHaupt
    Inherits System.Windows.Forms.Form

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Top-level tab strip; its four pages below divide the window into separate working areas.
    ''' </summary>
    Friend WithEvents tabMenu As System.Windows.Forms.TabControl
    Friend WithEvents tabHome As System.Windows.Forms.TabPage
    Friend WithEvents tabTools As System.Windows.Forms.TabPage
    Friend WithEvents tabEvaluation As System.Windows.Forms.TabPage
    Friend WithEvents tabInfo As System.Windows.Forms.TabPage

    ''' <summary>
    ''' Nested tab control whose pages each show one table of entries, separate from the top-level
    ''' menu tabs.
    ''' </summary>
    Friend WithEvents tabContentTable As System.Windows.Forms.TabControl
    Friend WithEvents tabInc As System.Windows.Forms.TabPage
    Friend WithEvents tabExpFix As System.Windows.Forms.TabPage
    Friend WithEvents tabExpVar As System.Windows.Forms.TabPage
    Friend WithEvents tabReward As System.Windows.Forms.TabPage

    Friend WithEvents pnlLogo As System.Windows.Forms.Panel
    Friend WithEvents dtpDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents grpOverview As System.Windows.Forms.GroupBox
    Friend WithEvents lblValOvervProfit As System.Windows.Forms.Label
    Friend WithEvents lblOvervProfit As System.Windows.Forms.Label
    Friend WithEvents lblValOvervExp As System.Windows.Forms.Label
    Friend WithEvents lblValOvervInc As System.Windows.Forms.Label
    Friend WithEvents lblOvervExp As System.Windows.Forms.Label
    Friend WithEvents lblOvervInc As System.Windows.Forms.Label
    Friend WithEvents grpExpenses As System.Windows.Forms.GroupBox
    Friend WithEvents grpIncome As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' The two radio buttons carry the fixed/variable choice for an expense entry, matching the
    ''' separate fixed and variable grids further down.
    ''' </summary>
    Friend WithEvents rdbVarExp As System.Windows.Forms.RadioButton
    Friend WithEvents rdbFixExp As System.Windows.Forms.RadioButton
    Friend WithEvents cmbIncSubCateg As System.Windows.Forms.ComboBox
    Friend WithEvents cmbIncCateg As System.Windows.Forms.ComboBox
    Friend WithEvents cmbExpSubCateg As System.Windows.Forms.ComboBox
    Friend WithEvents cmbExpCateg As System.Windows.Forms.ComboBox
    Friend WithEvents txtExpAmount As System.Windows.Forms.TextBox
    Friend WithEvents txtIncAmount As System.Windows.Forms.TextBox
    Friend WithEvents lblOvervProfitWaehr As System.Windows.Forms.Label
    Friend WithEvents lblOvervExpWaehr As System.Windows.Forms.Label
    Friend WithEvents lblOvervIncWaehr As System.Windows.Forms.Label
    Friend WithEvents lblExpWaehr As System.Windows.Forms.Label
    Friend WithEvents lblIncWaehr As System.Windows.Forms.Label

    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents btnExport As System.Windows.Forms.Button
    Friend WithEvents btnImport As System.Windows.Forms.Button

    Friend WithEvents btnOverview As System.Windows.Forms.Button
    Friend WithEvents btnExpenses As System.Windows.Forms.Button
    Friend WithEvents btnDevelop As System.Windows.Forms.Button
    Friend WithEvents lblEvalPeriod As System.Windows.Forms.Label
    Friend WithEvents cmbEvalPeriod As System.Windows.Forms.ComboBox
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents btnAbout As System.Windows.Forms.Button
    Friend WithEvents btnContact As System.Windows.Forms.Button
    Friend WithEvents btnOptions As System.Windows.Forms.Button
    ''' <summary>
    ''' Each of the three entry grids comes with its own Change and Delete buttons and a sum label,
    ''' so any change to one grid's layout usually has to be mirrored in the other two.
    ''' </summary>
    Friend WithEvents dgvIncome As System.Windows.Forms.DataGridView
    Friend WithEvents lblIncRem As System.Windows.Forms.Label
    Friend WithEvents btnIncDelete As System.Windows.Forms.Button
    Friend WithEvents btnIncChange As System.Windows.Forms.Button
    Friend WithEvents lblIncSumVal As System.Windows.Forms.Label
    Friend WithEvents lblIncSumWaehr As System.Windows.Forms.Label
    Friend WithEvents lblIncSum As System.Windows.Forms.Label
    Friend WithEvents lblExpFixSumWaehr As System.Windows.Forms.Label
    Friend WithEvents lblExpFixSum As System.Windows.Forms.Label
    Friend WithEvents lblExpFixSumVal As System.Windows.Forms.Label
    Friend WithEvents btnExpFixDelete As System.Windows.Forms.Button
    Friend WithEvents btnExpFixChange As System.Windows.Forms.Button
    Friend WithEvents lblExpFixRem As System.Windows.Forms.Label
    Friend WithEvents dgvExpFix As System.Windows.Forms.DataGridView
    Friend WithEvents lblExpVarSumWaehr As System.Windows.Forms.Label
    Friend WithEvents lblExpVarSum As System.Windows.Forms.Label
    Friend WithEvents lblExpVarSumVal As System.Windows.Forms.Label
    Friend WithEvents btnExpVarDelete As System.Windows.Forms.Button
    Friend WithEvents btnExpVarChange As System.Windows.Forms.Button
    Friend WithEvents lblExpVarRem As System.Windows.Forms.Label
    Friend WithEvents dgvExpVar As System.Windows.Forms.DataGridView
    Friend WithEvents btnRegister As System.Windows.Forms.Button
    Friend WithEvents btnCalc As System.Windows.Forms.Button
    ''' <summary>
    ''' Header context menu; its single item is meant to restore grid column widths.
    ''' </summary>
    Friend WithEvents cmnContextHeader As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmnResetColWidth As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnCurrCalc As System.Windows.Forms.Button
    Friend WithEvents dgvRewardPoints As System.Windows.Forms.DataGridView
    Friend WithEvents btnRewardMangage As System.Windows.Forms.Button
    Friend WithEvents lblRewardPoints As System.Windows.Forms.Label
    Friend WithEvents lblRewardRem As System.Windows.Forms.Label
    Friend WithEvents txtRewardPointsValue As System.Windows.Forms.TextBox
    Friend WithEvents btnShoppingList As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    ''' <summary>
    ''' Context menu offering recurrence intervals (weekly through yearly, user defined) plus a
    ''' remove item, for income and fixed-expense rows.
    ''' </summary>
    Friend WithEvents cmnContextIncExpFix As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmnWeekly As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnBiWeekly As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnMonthly As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnQuarterly As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnYearly As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnUserDefined As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnRemove As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents imlMain As System.Windows.Forms.ImageList
    Friend WithEvents pnlLogoEn As System.Windows.Forms.Panel
    Friend WithEvents btnFullVersion As System.Windows.Forms.Button
    Friend WithEvents spcExpenses As System.Windows.Forms.SplitContainer
    Friend WithEvents spcDevelopment As System.Windows.Forms.SplitContainer

    ''' <summary>
    ''' Declared without a size, so the array is Nothing until it is dimensioned or assigned;
    ''' indexing it earlier throws a NullReferenceException.
    ''' </summary>
    Dim ttpButtons() As ToolTip

    ''' <summary>
    ''' Form-wide period bounds; both hold Date's minimum value until code assigns them, so a
    ''' comparison against them before assignment matches nearly every date.
    ''' </summary>
    Dim StartDate As Date
    Dim EndDate As Date

    ''' <summary>
    ''' Marks the constructor as non-user code so the debugger steps over it by default.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally guarantees the base form is disposed even if disposing the component
        ' container throws.
        Try
            ' When disposing is False the call comes from finalization, where other managed
            ' objects must not be touched; components stays Nothing if no non-control components
            ' were ever added.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Runs last, after the container's components are released, so the form's own handle
            ' and child controls are torn down by the base class.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
