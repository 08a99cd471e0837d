Imports System.Globalization
Imports System.Threading

''' <summary>
''' The dialogs frmMiscChangeName, frmMiscChangeValue, frmChangeCarryOverIncExpFix, frmTaschenrechner
''' and frmInfo, reached from the main window the way the user reaches them; then the rules of the
''' dialogs that those paths do not reach.
''' </summary>
Public Class MiscFormsTests

    ' Enters an income of Amount for today in category Gehalt, with "carry over income" switched on,
    ' so it is also entered in the carry-over list (monthly) and the grid gets the carry-over menu.
    Private Shared Sub EnterCarriedOverIncome(ByVal Main As frmHaupt, ByVal Amount As String)
        MainOptions.CarryOverInc = True
        Main.cmbIncCateg.Text = "Gehalt"
        EnterAmount(Main.txtIncAmount, Amount)
    End Sub

    ''' <summary>
    ''' Presses each button in the order given, so a calculator sum can be typed as a row of keys,
    ''' e.g. 1, 2, +, 3, =.
    ''' </summary>
    Private Shared Sub Press(ByVal ParamArray Buttons() As Button)
        For Each B As Button In Buttons
            B.PerformClick()
        Next
    End Sub

    ' ------------------------------------------------------------------ through the main window

    <Fact>
    Public Sub Options_RenameCategory_CancelKeepsName_OKRenames()
        NewHome()
        Dim Main As frmHaupt = StartMain()
        Try
            ' Results are copied out of the handler into these locals and checked after the
            ' options window has closed.
            Dim AfterCancel As String = "", AfterOK As String = ""
            InOptions(Main,
                Sub(Opt)
                    Opt.tabOptions.SelectedTab = Opt.tabCategories
                    Opt.rdbInc.Checked = True
                    Opt.txtCateg.Text = "Gehalt"
                    Opt.btnCategAdd.PerformClick()                ' added and selected
                    ' The index is kept so that both attempts, Cancel and OK, read the same list
                    ' entry.
                    Dim Idx As Integer = Opt.lstCateg.SelectedIndex
                    ' Registered before the change button is pressed, since that press shows the
                    ' dialog; the same holds for the second dialog below.
                    WhenShown(Of frmMiscChangeName)(Sub(Dialog)
                                                        Dialog.txtName.Text = "Lohn"
                                                        Dialog.btnCancel.PerformClick()
                                                    End Sub)
                    Opt.btnCategChange.PerformClick()
                    ' After Cancel the list has to hold the old name still.
                    AfterCancel = CStr(Opt.lstCateg.Items(Idx))
                    WhenShown(Of frmMiscChangeName)(Sub(Dialog)
                                                        Dialog.txtName.Text = "Lohn"
                                                        Dialog.btnOK.PerformClick()
                                                    End Sub)
                    Opt.btnCategChange.PerformClick()
                    AfterOK = CStr(Opt.lstCateg.Items(Idx))
                    ' The answer is queued before OK is pressed, because OK asks this question and
                    ' the answer has to be waiting.
                    AnswerMessageBox(DialogResult.Yes)            ' "Save the changes?"
                    Opt.btnOK.PerformClick()
                End Sub)

            Assert.Equal("Gehalt", AfterCancel)
            Assert.Equal("Lohn", AfterOK)
            ' The new category is the last one in CategInc. Once the options are saved, the main
            ' window's income combo box lists the new name.
            Assert.Equal("Lohn", CategInc(UBound(CategInc)).Name)
            Assert.Contains("Lohn", Main.cmbIncCateg.Items.Cast(Of Object)().Select(Function(Item) CStr(Item)))
        Finally
            CloseMain()
        End Try
    End Sub

    <Fact>
    Public Sub Options_ChangeExchangeRate_CancelKeepsFactor_OKStoresIt()
        NewHome()
        Dim Main As frmHaupt = StartMain()
        Try
            Dim Title As String = "", ShownAfterCancel As String = ""
            InOptions(Main,
                Sub(Opt)
                    ' A currency USD with factor 2 is added. It lands at list index 1 and at
                    ' Currencies(1), after the currency at index 0.
                    Opt.tabOptions.SelectedTab = Opt.tabCurr
                    Opt.txtCurrName.Text = "USD"
                    Opt.txtCurrFact.Text = "2"
                    Opt.btnCurrAdd.PerformClick()
                    ' Selecting index 1 makes the change dialog open on USD, whose name ends the
                    ' dialog's title.
                    Opt.lstCurr.SelectedIndex = 1
                    WhenShown(Of frmMiscChangeValue)(Sub(Dialog)
                                                         Title = Dialog.Text
                                                         Dialog.txtValue.Text = "3"
                                                         Dialog.btnCancel.PerformClick()
                                                     End Sub)
                    Opt.btnCurrChange.PerformClick()
                    WhenShown(Of frmMiscChangeValue)(Sub(Dialog)
                                                         ' The second opening still shows "2", because the
                                                         ' "3" typed before Cancel was not stored.
                                                         ShownAfterCancel = Dialog.txtValue.Text
                                                         Dialog.txtValue.Text = "3"
                                                         Dialog.btnOK.PerformClick()
                                                     End Sub)
                    Opt.btnCurrChange.PerformClick()
                    AnswerMessageBox(DialogResult.Yes)
                    Opt.btnOK.PerformClick()
                End Sub)

            Assert.EndsWith("USD", Title)
            Assert.Equal("2", ShownAfterCancel)
            Assert.Equal("USD", Currencies(1).Name)
            ' The factor is stored as a Single: the typed 3 gives 3.0F.
            Assert.Equal(3.0F, Currencies(1).Faktor)
        Finally
            CloseMain()
        End Try
    End Sub

    <Fact>
    Public Sub CarryOverList_Change_StoresTwoWeeks()
        NewHome()
        Dim Main As frmHaupt = StartMain()
        Try
            EnterCarriedOverIncome(Main, "2000")
            Dim Shown As String = "", ListShows As String = ""
            InOptions(Main,
                Sub(Opt)
                    ' The handlers are nested. The options handler registers the list's handler
                    ' before pressing the button that opens the list, and the list's handler
                    ' registers the change dialog's handler before pressing its change button.
                    WhenShown(Of frmCarryOverIncExpFix)(
                        Sub(List)
                            WhenShown(Of frmChangeCarryOverIncExpFix)(Sub(Dialog)
                                                                          ' These are the count and unit index the dialog
                                                                          ' opens with. Units are indexed 0 days, 1 weeks, 2
                                                                          ' months.
                                                                          Shown = Dialog.lblNameValue.Text & " " & Dialog.nudCount.Value & " " & Dialog.cmbUnit.SelectedIndex
                                                                          Dialog.nudCount.Value = 2
                                                                          Dialog.cmbUnit.SelectedIndex = 1    ' weeks
                                                                          Dialog.btnOK.PerformClick()
                                                                      End Sub)
                            ' Row 0 is the only carry-over, the one made by
                            ' EnterCarriedOverIncome.
                            List.dgvIncome.Rows(0).Selected = True
                            List.btnIncChange.PerformClick()
                            ' Column 5 holds the interval. The list shows it translated, while the
                            ' table keeps the code: count and unit letter joined by "_", so 2
                            ' weeks is "2_w".
                            ListShows = CStr(List.dgvIncome.Rows(0).Cells(5).Value)
                            List.btnClose.PerformClick()
                        End Sub)
                    Opt.tabOptions.SelectedTab = Opt.tabGeneral
                    Opt.btnGenCarryOver.PerformClick()
                    ' Cancel leaves the options, yet the carry-over change is already in the
                    ' table, as the assertions below show.
                    Opt.btnCancel.PerformClick()
                End Sub)

            Assert.Equal("Gehalt 1 2", Shown)                     ' monthly, as entered
            Assert.Equal("2_w", TableCarryOverIncome.Rows(0)(5))
            Assert.Equal(TranslateIntervalCarryOver("2_w"), ListShows)
            ' A change of interval leaves the amount at 2000.
            Assert.Equal(2000.0F, TableCarryOverIncome.Rows(0)(3))
        Finally
            CloseMain()
        End Try
    End Sub

    ' Two carry-overs that differ only in their interval: the selected one is changed.
    <Fact>
    Public Sub CarryOverList_ChangeOfTheSecondOfTwins_ChangesThatOne()
        NewHome()
        Dim Main As frmHaupt = StartMain()
        Try
            EnterCarriedOverIncome(Main, "2000")
            ' The twin takes all fields of row 0 and differs only in column 5, which holds 3_m
            ' instead of 1_m.
            Dim Twin As DataRow = TableCarryOverIncome.NewRow()
            Twin.ItemArray = TableCarryOverIncome.Rows(0).ItemArray
            Twin(5) = "3_m"
            TableCarryOverIncome.Rows.Add(Twin)
            InOptions(Main,
                Sub(Opt)
                    WhenShown(Of frmCarryOverIncExpFix)(
                        Sub(List)
                            WhenShown(Of frmChangeCarryOverIncExpFix)(Sub(Dialog)
                                                                          ' Only the unit is changed. The count 3 stays as the
                                                                          ' dialog shows it, so the second row becomes "3_w".
                                                                          Dialog.cmbUnit.SelectedIndex = 1    ' weeks
                                                                          Dialog.btnOK.PerformClick()
                                                                      End Sub)
                            ' ClearSelection comes first, so row 1 is the only row selected when
                            ' change is pressed.
                            List.dgvIncome.ClearSelection()
                            List.dgvIncome.Rows(1).Selected = True
                            List.btnIncChange.PerformClick()
                            List.btnClose.PerformClick()
                        End Sub)
                    Opt.tabOptions.SelectedTab = Opt.tabGeneral
                    Opt.btnGenCarryOver.PerformClick()
                    Opt.btnCancel.PerformClick()
                End Sub)

            ' Row 0 keeps "1_m", and only row 1 changes, from "3_m" to "3_w".
            Assert.Equal({"1_m", "3_w"}, {TableCarryOverIncome.Rows(0)(5), TableCarryOverIncome.Rows(1)(5)})
        Finally
            CloseMain()
        End Try
    End Sub

    <Fact>
    Public Sub GridMenu_UserDefined_ChangesOrAddsCarryOver()
        NewHome()
        Dim Main As frmHaupt = StartMain()
        Try
            EnterCarriedOverIncome(Main, "2000")                   ' the new row stays selected
            ' Because the entry is carried over, the income grid has the carry-over context menu.
            Assert.Same(Main.cmnContextIncExpFix, Main.dgvIncome.ContextMenuStrip)
            ' Quarterly sets the interval to 3 months, which the user defined dialog then shows as
            ' count 3 and unit index 2.
            Main.cmnQuarterly.PerformClick()
            Dim Shown As String = ""
            WhenShown(Of frmChangeCarryOverIncExpFix)(Sub(Dialog)
                                                          Shown = Dialog.nudCount.Value & " " & Dialog.cmbUnit.SelectedIndex
                                                          Dialog.nudCount.Value = 2
                                                          Dialog.cmbUnit.SelectedIndex = 1
                                                          Dialog.btnOK.PerformClick()
                                                      End Sub)
            ' The handler above was registered before this click shows the dialog.
            Main.cmnUserDefined.PerformClick()
            ' As in Evaluate, a failure inside the dialog handler is thrown here, after the click
            ' has returned.
            ThrowAnswerFault()
            Assert.Equal("3 2", Shown)                             ' 3 months
            Assert.Equal("2_w", TableCarryOverIncome.Rows(0)(5))

            ' An entry that is not carried over is added with the interval chosen in the dialog.
            Main.cmnRemove.PerformClick()
            Assert.Equal(0, TableCarryOverIncome.Rows.Count)
            WhenShown(Of frmChangeCarryOverIncExpFix)(Sub(Dialog)
                                                          Dialog.nudCount.Value = 10
                                                          Dialog.cmbUnit.SelectedIndex = 0    ' days
                                                          Dialog.btnOK.PerformClick()
                                                      End Sub)
            ' On an entry with no carry-over, User defined adds one with the dialog's interval: 10
            ' days gives "10_d".
            Main.cmnUserDefined.PerformClick()
            ThrowAnswerFault()
            Assert.Equal(1, TableCarryOverIncome.Rows.Count)
            Assert.Equal("10_d", TableCarryOverIncome.Rows(0)(5))
        Finally
            CloseMain()
        End Try
    End Sub

    <Fact>
    Public Sub CalcButton_OpensCalculator_12Plus3Is15()
        NewHome()
        Dim Main As frmHaupt = StartMain()
        Try
            Main.tabMenu.SelectedTab = Main.tabTools
            Main.btnCalc.PerformClick()
            ' The calculator is found among the open forms once the click has returned, and Single
            ' requires exactly one of them.
            Dim Calc As frmTaschenrechner = Application.OpenForms.OfType(Of frmTaschenrechner)().Single()
            ' 1 then 2 build 12, and + followed by 3 and = gives 15.
            Press(Calc.btn1, Calc.btn2, Calc.btnAdd, Calc.btn3, Calc.btnEquals)
            Assert.Equal("15", Calc.txtDisplay.Text)
        Finally
            CloseMain()
        End Try
    End Sub

    <Fact>
    Public Sub AboutButton_ShowsProgramName()
        NewHome()
        Dim Main As frmHaupt = StartMain()
        Try
            Dim Shown As String = ""
            ' Registered before the About button is pressed. The label's text is copied out, and
            ' the window is closed with its own button.
            WhenShown(Of frmInfo)(Sub(About)
                                      Shown = About.lblProgram.Text
                                      About.btnClose.PerformClick()
                                  End Sub)
            Main.tabMenu.SelectedTab = Main.tabInfo
            Main.btnAbout.PerformClick()
            ThrowAnswerFault()
            ' The About window's program label has to show the same text as MsgTitle.
            Assert.Equal(MsgTitle, Shown)
        Finally
            CloseMain()
        End Try
    End Sub

    ' ------------------------------------------------------------------------ the dialogs' rules

    <Theory>
    <InlineData("userdef")>
    <InlineData("2_x")>
    <InlineData("0_w")>
    <InlineData("1000_d")>
    Public Sub CarryOverDialog_UnreadableIntervalShowsMonthly(ByVal Interval As String)
        ' These are intervals the dialog cannot read: no count, an unknown unit letter, a zero
        ' count and a count of 1000 days. The interval and currency are set before Show.
        Dim Dialog As New frmChangeCarryOverIncExpFix With {.ItemInterval = Interval, .ItemCurr = "EUR"}
        Dialog.Show()
        Try
            ' Each one falls back to 1 month: count 1 and unit index 2.
            Assert.Equal(1D, Dialog.nudCount.Value)
            Assert.Equal(2, Dialog.cmbUnit.SelectedIndex)
        Finally
            Dialog.Close()
        End Try
    End Sub

    <Fact>
    Public Sub ChangeDialogs_RefuseEmptyOrZero_UnchangedTextKeepsExactValue()
        ' All three dialogs get their values before Show, and the carry-over dialog's amount box
        ' is enabled so that an amount can be typed.
        Dim CarryOver As New frmChangeCarryOverIncExpFix With {.ItemAmount = 1.23456791F, .ItemAmountEnabled = True, .ItemInterval = "1_m", .ItemCurr = "EUR"}
        Dim Name As New frmMiscChangeName With {.DefaultItemName = "Gehalt"}
        Dim Value As New frmMiscChangeValue With {.DefaultItemValue = 1.23456791F}
        Try
            CarryOver.Show() : Name.Show() : Value.Show()
            ' A zero amount, a name of only spaces and a zero value are entered, and OK has to
            ' refuse each of them.
            CarryOver.txtAmount.Text = "0"
            Name.txtName.Text = "  "
            Value.txtValue.Text = "0"
            Press(CarryOver.btnOK, Name.btnOK, Value.btnOK)
            ' A shown form that is closed is disposed, so none being disposed here means OK left
            ' all three open.
            Assert.False(CarryOver.IsDisposed Or Name.IsDisposed Or Value.IsDisposed)
            Assert.Equal(1.23456791F, CarryOver.ItemAmount)
            Assert.Equal("Gehalt", Name.ItemName)
            Assert.Equal(1.23456791F, Value.ItemValue)

            ' The boxes show fewer digits; OK on the text as shown hands back the value as handed in.
            CarryOver.Close() : Value.Close()
            ' New dialogs are made because a closed form is disposed and cannot be shown again;
            ' the name dialog stays open from the first part.
            CarryOver = New frmChangeCarryOverIncExpFix With {.ItemAmount = 1.23456791F, .ItemAmountEnabled = True, .ItemInterval = "1_m", .ItemCurr = "EUR"}
            Value = New frmMiscChangeValue With {.DefaultItemValue = 1.23456791F}
            CarryOver.Show() : Value.Show()
            ' OK is pressed without any typing, on the text the boxes show.
            Press(CarryOver.btnOK, Value.btnOK)
            Assert.True(CarryOver.IsDisposed And Value.IsDisposed)
            Assert.Equal(1.23456791F, CarryOver.ItemAmount)
            Assert.Equal(1.23456791F, Value.ItemValue)
        Finally
            ' Closes whatever is still open: at least the name dialog, and any dialog left open by
            ' a failed assertion.
            For Each Dialog As Form In {CarryOver, Name, Value}
                If Not Dialog.IsDisposed Then Dialog.Close()
            Next
        End Try
    End Sub

    <Fact>
    Public Sub Calculator_ChainsWithGermanDecimalComma()
        Dim OldCulture As CultureInfo = Thread.CurrentThread.CurrentCulture
        ' The culture is set before the calculator is created and shown, and it is restored in
        ' Finally after the calculator is closed.
        Thread.CurrentThread.CurrentCulture = New CultureInfo("de-DE")
        Dim Calc As New frmTaschenrechner
        Try
            Calc.Show()
            ' Under de-DE the decimal key shows ",".
            Assert.Equal(",", Calc.btnDecimal.Text)
            ' 7 ÷ 2 is worked out when + is pressed, so the display shows 3,5 while the sum goes
            ' on.
            Press(Calc.btn7, Calc.btnDivide, Calc.btn2, Calc.btnAdd)
            Assert.Equal("3,5", Calc.txtDisplay.Text)                ' the chain shows 7 ÷ 2 so far
            ' The second decimal press adds nothing, so the entry is 0,5, and = gives 3,5 + 0,5 =
            ' 4.
            Press(Calc.btnDecimal, Calc.btnDecimal, Calc.btn5, Calc.btnEquals)
            Assert.Equal("4", Calc.txtDisplay.Text)
            ' After =, the 9 starts a new number. With + in force the result is 9 + 1 = 10; with
            ' the − it would have been 8.
            Press(Calc.btn9, Calc.btnSubtract, Calc.btnAdd, Calc.btn1, Calc.btnEquals)
            Assert.Equal("10", Calc.txtDisplay.Text)                 ' a second operator replaces the first
        Finally
            Calc.Close()
            Thread.CurrentThread.CurrentCulture = OldCulture
        End Try
    End Sub

    <Fact>
    Public Sub Calculator_DivisionByZeroShowsError_NextDigitStartsOver()
        ' The calculator runs under whatever culture and language the thread has, so either error
        ' text is accepted below.
        Dim Calc As New frmTaschenrechner
        Try
            Calc.Show()
            ' 5 ÷ 0 with = is the division by zero.
            Press(Calc.btn5, Calc.btnDivide, Calc.btn0, Calc.btnEquals)
            Assert.Contains(Calc.txtDisplay.Text, {"Fehler", "Error"})
            ' The digit after the error starts a new entry: the display is "8", with nothing left
            ' of the error text or the 5.
            Press(Calc.btn8)
            Assert.Equal("8", Calc.txtDisplay.Text)
        Finally
            Calc.Close()
        End Try
    End Sub

End Class
