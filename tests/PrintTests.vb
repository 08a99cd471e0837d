Imports System.Diagnostics
Imports System.Linq
Imports System.Reflection
Imports System.Threading

''' <summary>
''' Prints the four documents (main print, evaluation, sub-category evaluation, shopping list)
''' through the printer stand-in: the CUPS queue "PDF", which writes to /tmp/cups-pdf. The
''' buttons show modal dialogs, so a timer acts on the form the program opens, calls its
''' PrintDocument.Print() as the button does once the print dialog is accepted, and closes it.
''' </summary>
Public Class PrintTests

    Private Const PdfFolder As String = "/tmp/cups-pdf"
    Private Shared Failure As Exception

    ' Types an amount into one of the main window's amount boxes and presses Return there.
    Private Shared Sub EnterAmount(ByVal Box As TextBox, ByVal Amount As String)
        Box.Text = Amount
        GetType(Control).GetMethod("OnKeyPress", BindingFlags.NonPublic Or BindingFlags.Instance) _
            .Invoke(Box, {New KeyPressEventArgs(ChrW(13))})
    End Sub

    ' Starts the program and records an income, a fixed and two variable expenses for today.
    Private Shared Function StartWithEntries() As frmHaupt
        NewHome()
        Failure = Nothing
        Dim Main As frmHaupt = StartMain()
        Main.cmbIncCateg.Text = "Gehalt"
        EnterAmount(Main.txtIncAmount, "2000")
        Main.rdbFixExp.Checked = True
        Main.cmbExpCateg.Text = "Miete"
        EnterAmount(Main.txtExpAmount, "800")
        Main.rdbVarExp.Checked = True
        Main.cmbExpCateg.Text = "Lebensmittel"
        EnterAmount(Main.txtExpAmount, "150")
        Main.cmbExpCateg.Text = "Kleidung"
        EnterAmount(Main.txtExpAmount, "60")
        Return Main
    End Function

    ' Once a form of type T is shown (the timer also ticks inside ShowDialog), runs Act on it and
    ' closes it. Gives up after 60 s and closes the program's other windows, so no test hangs.
    Private Shared Sub WhenShown(Of T As Form)(ByVal Act As Action(Of T))
        Dim Poll As New System.Windows.Forms.Timer With {.Interval = 200}
        Dim Ticks As Integer = 0
        AddHandler Poll.Tick,
            Sub()
                Dim Shown As T = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(F) F.Visible)
                Ticks += 1
                If Shown Is Nothing AndAlso Ticks < 300 Then Return
                Poll.Stop()
                Try
                    If Shown Is Nothing Then Throw New TimeoutException(GetType(T).Name & " was not shown.")
                    Act(Shown)
                Catch ex As Exception
                    If Failure Is Nothing Then Failure = ex
                Finally
                    For Each OpenForm As Form In Application.OpenForms.Cast(Of Form)().ToList()
                        If OpenForm Is Shown OrElse (Shown Is Nothing AndAlso Not TypeOf OpenForm Is frmHaupt) Then OpenForm.Close()
                    Next
                End Try
            End Sub
        Poll.Start()
    End Sub

    Private Shared Function Run(ByVal Command As String, ByVal Arguments As String) As String
        Dim Info As New ProcessStartInfo(Command, Arguments) With {.UseShellExecute = False, .RedirectStandardOutput = True}
        Using Started As Process = Process.Start(Info)
            Dim Output As String = Started.StandardOutput.ReadToEnd()
            Started.WaitForExit()
            Return Output
        End Using
    End Function

    ' The PDFs there now, each with its time, so a later PDF can be told apart.
    Private Shared Function PdfFiles() As String()
        If Not Directory.Exists(PdfFolder) Then Return New String() {}
        Return Directory.GetFiles(PdfFolder, "*.pdf").Select(Function(F) F & "|" & File.GetLastWriteTimeUtc(F).Ticks).ToArray()
    End Function

    ' After the print, waits at most 60 s until the queue is empty and a PDF not in Before is
    ' there; one new PDF must hold Expected, a text drawn from the entries.
    Private Shared Sub AssertPrinted(ByVal Before As String(), ByVal Expected As String)
        If Failure IsNot Nothing Then Throw New Exception("Print failed", Failure)
        Dim Deadline As DateTime = DateTime.UtcNow.AddSeconds(60)
        Do Until DateTime.UtcNow > Deadline OrElse (Run("lpstat", "-o PDF").Trim() = "" AndAlso PdfFiles().Except(Before).Any())
            Thread.Sleep(250)
        Loop
        Assert.Contains(PdfFiles().Except(Before), Function(F) Run("pdftotext", """" & F.Split("|"c)(0) & """ -").Contains(Expected))
    End Sub

    <Fact>
    Public Sub MainPrint_PrintsAPage()
        Dim Main As frmHaupt = StartWithEntries()
        Dim Before As String() = PdfFiles()
        Try
            WhenShown(Of frmMainPrint)(Sub(Print) Print.prdMainPrint.Print())
            Main.tabMenu.SelectedTab = Main.tabHome
            Main.btnPrint.PerformClick()
            AssertPrinted(Before, "Gehalt")
        Finally
            CloseMain()
        End Try
    End Sub

    <Fact>
    Public Sub EvaluationPrint_PrintsAPage()
        Dim Main As frmHaupt = StartWithEntries()
        Dim Before As String() = PdfFiles()
        MainOptions.FullVersion = True
        Try
            WhenShown(Of frmEvaluationMain)(Sub(Eval) Eval.prdEvalMain.Print())
            Main.tabMenu.SelectedTab = Main.tabEvaluation
            Main.btnExpenses.PerformClick()
            AssertPrinted(Before, "Kleidung")
        Finally
            CloseMain()
        End Try
    End Sub

    <Fact>
    Public Sub SubCategoryPrint_PrintsAPage()
        Dim Main As frmHaupt = StartWithEntries()
        Dim Before As String() = PdfFiles()
        MainOptions.FullVersion = True
        Try
            ' In the evaluation window, a double click right of the legend's colour column opens
            ' the sub-category window for the selected category.
            WhenShown(Of frmEvaluationMain)(
                Sub(Eval)
                    WhenShown(Of frmEvaluationSubCateg)(Sub(SubCateg) SubCateg.prdEvalSubCateg.Print())
                    Eval.dgvLegend.Rows(0).Selected = True
                    GetType(Control).GetMethod("OnMouseDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance) _
                        .Invoke(Eval.dgvLegend, {New MouseEventArgs(MouseButtons.Left, 2, Eval.dgvLegend.Columns(0).Width + 5, 5, 0)})
                End Sub)
            Main.tabMenu.SelectedTab = Main.tabEvaluation
            Main.btnExpenses.PerformClick()
            AssertPrinted(Before, "Lebensmittel")
        Finally
            CloseMain()
        End Try
    End Sub

    <Fact>
    Public Sub ShoppingListPrint_PrintsAPage()
        Dim Main As frmHaupt = StartWithEntries()
        Dim Before As String() = PdfFiles()
        Try
            Main.tabMenu.SelectedTab = Main.tabTools
            Main.btnShoppingList.PerformClick()
            Dim List As frmShoppingList = Application.OpenForms.OfType(Of frmShoppingList)().Single()
            List.txtNeuerEintr.Text = "Milch"
            List.txtBemerkung.Text = "2 l"
            List.cmdHinzufuegen.PerformClick()
            List.txtNeuerEintr.Text = "Brot"
            List.cmdHinzufuegen.PerformClick()
            List.prtDocEinkListe.Print()
            AssertPrinted(Before, "Milch")
        Finally
            CloseMain()
        End Try
    End Sub

End Class
