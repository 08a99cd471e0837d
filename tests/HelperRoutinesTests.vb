Imports System.Globalization
Imports System.Threading
Imports System.Windows.Forms
Imports Haushaltsbuch_60
Imports Xunit

''' <summary>
''' Tests of the module routines Determine_StartEndDates, Kontr_TextBox_Zahl and
''' Kontr_TextBox_PreventChar (mdlMiscFunctions), called the way the forms call them.
''' </summary>
Public Class HelperRoutinesTests

    ' Period combo box with the four entries in the program's order: month, year, all data,
    ' user defined.
    Private Shared Function NewPeriodCombo(ByVal Index As Integer) As ComboBox
        Dim Combo As New ComboBox
        Combo.Items.AddRange(New Object() {"gewӓhlter Monat", "gewӓhltes Jahr", "alle Daten", "benutzerdefiniert"})
        Combo.SelectedIndex = Index
        Return Combo
    End Function

    Private Shared Function NewDataTable(ByVal ParamArray Dates() As Date) As DataTable
        Dim Table As New DataTable
        Table.Columns.Add("Category")
        Table.Columns.Add("Sub category")
        Table.Columns.Add("Date", GetType(DateTime))
        Table.Columns.Add("Amount", GetType(Single))
        Table.Columns.Add("Currency")
        For Each d As Date In Dates
            Table.Rows.Add("K", "U", d, 1.0F, "EUR")
        Next
        Return Table
    End Function

    ' From the main window: typed letters and ";" are dropped, and a period change redraws the
    ' income table for the new range.
    <Fact>
    Public Sub MainWindow_InputDropsBadCharacters_PeriodChangeRedrawsTable()
        NewHome()
        Dim Main As frmHaupt = StartMain()
        Try
            Main.tabMenu.SelectedTab = Main.tabHome
            For Each Day As Date In {Today, Today.AddYears(-1)}
                Main.dtpDate.Value = Day
                Main.cmbIncCateg.Text = "Ge;ha<lt"
                Main.txtIncAmount.Text = "12a"
                Assert.Equal("Gehalt", Main.cmbIncCateg.Text)
                Assert.Equal("12", Main.txtIncAmount.Text)
                EnterAmount(Main.txtIncAmount, Main.txtIncAmount.Text)
            Next
            Main.dtpDate.Value = Today
            Main.cmbEvalPeriod.SelectedIndex = 0
            Assert.Equal(1, Main.dgvIncome.Rows.Count)
            Main.cmbEvalPeriod.SelectedIndex = 2
            Assert.Equal(2, Main.dgvIncome.Rows.Count)
        Finally
            CloseMain()
        End Try
    End Sub

    <Fact>
    Public Sub StartEndDates_MonthYearAllData_FromMainDateAndTables_FalseAndUserDefinedKeepDates()
        Dim OldMain As frmHaupt = FormMain
        Dim OldInc As DataTable = TableIncome, OldFix As DataTable = TableExpFix, OldVar As DataTable = TableExpVar
        Dim StartDate As Date
        Dim EndDate As Date
        Try
            FormMain = New frmHaupt
            FormMain.dtpDate.Value = New Date(2024, 2, 15)
            TableIncome = NewDataTable(New Date(2021, 3, 5))
            TableExpFix = NewDataTable(New Date(2022, 7, 1), New Date(2020, 11, 30))
            TableExpVar = NewDataTable()

            Determine_StartEndDates(StartDate, EndDate, NewPeriodCombo(0), True)
            Assert.Equal(New Date(2024, 2, 1), StartDate)
            Assert.Equal(New Date(2024, 2, 29), EndDate)

            Determine_StartEndDates(StartDate, EndDate, NewPeriodCombo(1), True)
            Assert.Equal(New Date(2024, 1, 1), StartDate)
            Assert.Equal(New Date(2024, 12, 31), EndDate)

            Determine_StartEndDates(StartDate, EndDate, NewPeriodCombo(2), True)
            Assert.Equal(New Date(2020, 11, 30), StartDate)
            Assert.Equal(New Date(2022, 7, 1), EndDate)

            ' The range handed over stays with False (first call after NewStart) and for
            ' user defined.
            StartDate = New Date(2019, 5, 6) : EndDate = New Date(2019, 8, 9)
            Determine_StartEndDates(StartDate, EndDate, NewPeriodCombo(0), False)
            Determine_StartEndDates(StartDate, EndDate, NewPeriodCombo(3), True)
            Assert.Equal(New Date(2019, 5, 6), StartDate)
            Assert.Equal(New Date(2019, 8, 9), EndDate)
        Finally
            If FormMain IsNot OldMain Then FormMain.Dispose()
            FormMain = OldMain
            TableIncome = OldInc : TableExpFix = OldFix : TableExpVar = OldVar
        End Try
    End Sub

    <Fact>
    Public Sub Zahl_DropsLettersAndSecondSeparator_CaretMovesBack()
        Dim OldCulture As CultureInfo = Thread.CurrentThread.CurrentCulture
        Dim Text As String
        Dim Caret As Integer
        Try
            Thread.CurrentThread.CurrentCulture = New CultureInfo("de-DE")

            ' Letter and second "," before the caret are removed, the caret goes back by two.
            Text = "1x2,5,7" : Caret = 7
            Kontr_TextBox_Zahl(Text, Caret)
            Assert.Equal("12,57", Text)
            Assert.Equal(5, Caret)

            ' A removed character after the caret does not move it; "." is no separator in de-DE.
            Text = "3.5a" : Caret = 1
            Kontr_TextBox_Zahl(Text, Caret)
            Assert.Equal("35", Text)
            Assert.Equal(1, Caret)

            Thread.CurrentThread.CurrentCulture = New CultureInfo("en-US")
            Text = "3.5.-" : Caret = 5
            Kontr_TextBox_Zahl(Text, Caret)
            Assert.Equal("3.5", Text)
            Assert.Equal(3, Caret)
        Finally
            Thread.CurrentThread.CurrentCulture = OldCulture
        End Try
    End Sub

    <Fact>
    Public Sub PreventChar_RemovesGivenChars_CaretMovesBackOnlyForCharsBeforeIt()
        Dim Text As String = "a;b<c>d"
        Dim Caret As Integer = 5

        Kontr_TextBox_PreventChar(Text, Caret, ";", "<", ">")
        Assert.Equal("abcd", Text)
        Assert.Equal(3, Caret)

        ' Array form as used by frmOptions.
        Text = "<Link;>" : Caret = 7
        Kontr_TextBox_PreventChar(Text, Caret, New String() {";", "<", ">"})
        Assert.Equal("Link", Text)
        Assert.Equal(4, Caret)
    End Sub

End Class
