<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmOptions
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base form is still disposed, and its window handle
        ' released, even if disposing the components throws.
        Try
            ' Managed components are released only when disposing is True, because on the
            ' finalizer path they may already have been collected. components stays Nothing when
            ' the designer created no component that needs a container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents txtRewName As System.Windows.Forms.TextBox
    Friend WithEvents lblRewName As System.Windows.Forms.Label
    Friend WithEvents tabShoppingList As System.Windows.Forms.TabPage
    Friend WithEvents btnShoppingListItemsRes As System.Windows.Forms.Button
    Friend WithEvents chkShoppingListItems As System.Windows.Forms.CheckBox
    Friend WithEvents btnShoppingListSortRes As System.Windows.Forms.Button
    Friend WithEvents chkShoppingListSort As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents chkGenAutoExpFix As System.Windows.Forms.CheckBox
    Friend WithEvents chkGenAutoInc As System.Windows.Forms.CheckBox
    Friend WithEvents chkGenDefValues As System.Windows.Forms.CheckBox
    Friend WithEvents btnGenCarryOver As System.Windows.Forms.Button
    Friend WithEvents chkGenPWActive As System.Windows.Forms.CheckBox
    Friend WithEvents txtGenPW As System.Windows.Forms.TextBox
    Friend WithEvents lblGenPWConf As System.Windows.Forms.Label
    Friend WithEvents txtGenPWConf As System.Windows.Forms.TextBox

    ''' <summary> Speichert die temporäre Options-Datei, die während die Bearbeitungszeit verändert wird </summary>
    Private TempOptions As Opt


    ''' <summary>
    ''' The three category arrays are held separately, so IndexCateg decides which of them a change
    ''' is written back to.
    ''' </summary>
    Private TempCategInc() As Categ
    Private TempCategExpFix() As Categ
    Private TempCategExpVar() As Categ

    Private TempCurrencies() As Waehr


    Private TempTableRewPoints As DataTable
    Private TempTableRewPointsView As DataTable

    ''' <summary> Zeigt an, welche Kategorie gerade in Bearbeitung ist; wird beim Ändern von Kategorien benötigt, da hier die oben stehenden Variablen TempCategInc/ExpFix/ExpVar benötigt werden; Anhand des Indizes kann dann die richtige Kategorie geändert werden</summary>
    Private IndexCateg As Integer

    ''' <summary>Zeigt an, ob die Reihenfolge in der Einkaufsliste zurückgesetzt werden soll oder nicht</summary>
    Private ShoppingListOrderReset As Boolean = False
    ''' <summary>
    ''' Like the order flag, this starts as False, so the shopping-list items are kept unless a
    ''' reset is requested while this dialog is open.
    ''' </summary>
    Private ShoppingListItemReset As Boolean = False

    ''' <summary>
    ''' InitializeComponent must run first. Until it does, every WithEvents control field is Nothing
    ''' and none of its Handles clauses are wired up.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
