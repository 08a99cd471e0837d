Imports System.Reflection

' Test helper: starts the program's main window the way My.MyApplication does (My.Forms.frmHaupt),
' with its data folder in a fresh, empty folder that stands in for the user's documents folder;
' types into it as the user does and answers the dialogs it shows.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Module ProgramStart

    Private Const Protect As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance
    ' How long a dialog may take to show, and to close once shown, before the test gives up on it.
    Private Const DialogSeconds As Integer = 30
    Private AnswerFault As Exception
    ' One per WhenShown since the last CloseMain: stops its timers, keeps a fault if its form never showed.
    Private ReadOnly Answers As New List(Of Action)

    Public Function NewHome() As String
        Dim Folder As String = Path.Combine(Path.GetTempPath(), "hb-test-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Folder)
        HomePfad = Folder & "\Haushaltsbuch\"
        ' A new process starts without categories; their reader keeps the old ones when no file exists.
        CategInc = Nothing : CategExpFix = Nothing : CategExpVar = Nothing
        ShoppingListItems = Nothing : ShoppingListOrder = Nothing
        Return Folder & "/Haushaltsbuch/"
    End Function

    Public Function StartMain() As frmHaupt
        Dim Main As frmHaupt = Global.Haushaltsbuch_60.My.MyProject.Forms.frmHaupt
        Main.Show()
        Application.DoEvents()
        Return Main
    End Function

    ' Closes every window, stops the answers still waiting (one whose form never showed is a fault,
    ' and a stale one cannot answer a later test's dialog) and throws the first fault of an answer.
    Public Sub CloseMain()
        For Each OpenForm As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If Not TypeOf OpenForm Is frmHaupt Then OpenForm.Close()
        Next
        Global.Haushaltsbuch_60.My.MyProject.Forms.frmHaupt.Close()
        Application.DoEvents()
        For Each StopAnswer As Action In Answers
            StopAnswer()
        Next
        Answers.Clear()
        Dim Fault As Exception = AnswerFault
        AnswerFault = Nothing
        If Fault IsNot Nothing Then Throw New Exception("A dialog's answer failed", Fault)
    End Sub

    ' Throws the first fault kept by an answer, e.g. right after the click. CloseMain throws it again
    ' (and forgets it), so a later fault cannot hide it.
    Public Sub ThrowAnswerFault()
        If AnswerFault IsNot Nothing Then Throw New Exception("A dialog's answer failed", AnswerFault)
    End Sub

    Private Sub KeepFault(ByVal Fault As Exception)
        If AnswerFault Is Nothing Then AnswerFault = Fault
    End Sub

    ' Runs Answer on the first visible form of type T (and type name TypeName) as soon as it shows,
    ' e.g. to fill in and close a modal dialog that the program opens with ShowDialog. A fault in
    ' Answer is kept and closes the form. A form that has not shown, or is still open, DialogSeconds
    ' after it was awaited or showed is a fault, and every window but the main one is closed.
    Public Sub WhenShown(Of T As Form)(ByVal Answer As Action(Of T), Optional ByVal TypeName As String = Nothing)
        Dim Name As String = If(TypeName, GetType(T).Name)
        Dim Shown As T = Nothing
        Dim Poll As New Timer With {.Interval = 50}
        Dim Watch As New Timer With {.Interval = DialogSeconds * 1000}
        AddHandler Poll.Tick, Sub()
                                  Shown = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(f) f.Visible AndAlso (TypeName Is Nothing OrElse f.GetType().Name = TypeName))
                                  If Shown Is Nothing Then Return
                                  Poll.Stop()
                                  Watch.Stop() : Watch.Start()
                                  Try
                                      Answer(Shown)
                                  Catch Ex As Exception
                                      ' Closing the dialog lets the program go on.
                                      KeepFault(Ex)
                                      Shown.Close()
                                  End Try
                              End Sub
        AddHandler Watch.Tick, Sub()
                                   Watch.Stop() : Poll.Stop()
                                   If Shown IsNot Nothing AndAlso Not Shown.Visible Then Return
                                   KeepFault(New TimeoutException(Name & If(Shown Is Nothing, " was not shown within ", " was still open after ") & DialogSeconds & " s."))
                                   For Each OpenForm As Form In Application.OpenForms.Cast(Of Form)().Reverse().ToList()
                                       If Not TypeOf OpenForm Is frmHaupt Then OpenForm.Close()
                                   Next
                               End Sub
        Answers.Add(Sub()
                        Poll.Stop() : Watch.Stop()
                        If Shown Is Nothing Then KeepFault(New Exception(Name & " was not shown."))
                    End Sub)
        Poll.Start()
        Watch.Start()
    End Sub

    ' Answers the next message box (MsgBox) with Result.
    Public Sub AnswerMessageBox(ByVal Result As DialogResult)
        WhenShown(Of Form)(Sub(Box) Box.DialogResult = Result, "MessageBoxForm")
    End Sub

    ' The main window's Options button (tab "Tools"), with Answer for the options dialog.
    Public Sub InOptions(ByVal Main As frmHaupt, ByVal Answer As Action(Of frmOptions))
        WhenShown(Of frmOptions)(Answer)
        Main.tabMenu.SelectedTab = Main.tabTools
        Main.btnOptions.PerformClick()
        ThrowAnswerFault()
    End Sub

    ' Types Amount into Box and presses Return there, as the user enters an amount.
    Public Sub EnterAmount(ByVal Box As TextBox, ByVal Amount As String)
        Box.Text = Amount
        GetType(Control).GetMethod("OnKeyPress", Protect).Invoke(Box, {New KeyPressEventArgs(ChrW(Keys.Enter))})
    End Sub

    ' Records, through the main window, income Gehalt 2000, fixed Miete 800 and this month's variable
    ' expenses Lebensmittel (Brot 150, Obst 40) and Kleidung 60, plus Kleidung 100 in another month
    ' of this year. Leaves today's date and the variable expenses tab selected.
    Public Sub RecordEntries(ByVal Main As frmHaupt)
        Main.dtpDate.Value = If(Today.Month = 1, Today.AddMonths(1), Today.AddMonths(-1))
        Main.rdbVarExp.Checked = True
        Main.cmbExpCateg.Text = "Kleidung"
        EnterAmount(Main.txtExpAmount, "100")
        Main.dtpDate.Value = Today
        Main.cmbIncCateg.Text = "Gehalt"
        EnterAmount(Main.txtIncAmount, "2000")
        Main.rdbFixExp.Checked = True
        Main.cmbExpCateg.Text = "Miete"
        EnterAmount(Main.txtExpAmount, "800")
        Main.rdbVarExp.Checked = True
        For Each Entry In {({"Lebensmittel", "Brot", "150"}), ({"Lebensmittel", "Obst", "40"}), ({"Kleidung", "", "60"})}
            Main.cmbExpCateg.Text = Entry(0)
            Main.cmbExpSubCateg.Text = Entry(1)
            EnterAmount(Main.txtExpAmount, Entry(2))
        Next
    End Sub

    ' Selects row Index of an evaluation legend and double-clicks it X pixels from the grid's left edge.
    Public Sub DoubleClickLegend(ByVal Grid As DataGridView, ByVal Index As Integer, ByVal X As Integer)
        Grid.CurrentCell = Grid(1, Index)
        GetType(Control).GetMethod("OnDoubleClick", Protect).Invoke(Grid, {New MouseEventArgs(MouseButtons.Left, 2, X, 5, 0)})
    End Sub

End Module
