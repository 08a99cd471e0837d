Imports System.Threading

''' <summary>
''' Prints the four documents (main print, evaluation, sub-category evaluation, shopping list)
''' through the printer stand-in: the CUPS queue "PDF", which writes to /tmp/cups-pdf. The
''' buttons show modal dialogs, so an answer (WhenShown) calls the opened form's
''' PrintDocument.Print() as the button does once the print dialog is accepted, and closes it.
''' </summary>
Public Class PrintTests

    Private Const PdfFolder As String = "/tmp/cups-pdf"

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
        ThrowAnswerFault()
        Dim Deadline As DateTime = DateTime.UtcNow.AddSeconds(60)
        Do Until DateTime.UtcNow > Deadline OrElse (Run("lpstat", "-o PDF").Trim() = "" AndAlso PdfFiles().Except(Before).Any())
            Thread.Sleep(250)
        Loop
        Assert.Contains(PdfFiles().Except(Before), Function(F) Run("pdftotext", """" & F.Split("|"c)(0) & """ -").Contains(Expected))
    End Sub

    <Fact>
    Public Sub MainPrint_PrintsAPage()
        NewHome()
        Dim Main As frmHaupt = StartMain()
        Dim Before As String() = PdfFiles()
        Try
            RecordEntries(Main)
            WhenShown(Of frmMainPrint)(Sub(Print)
                                           Print.prdMainPrint.Print()
                                           Print.Close()
                                       End Sub)
            Main.tabMenu.SelectedTab = Main.tabHome
            Main.btnPrint.PerformClick()
            AssertPrinted(Before, "Gehalt")
        Finally
            CloseMain()
        End Try
    End Sub

    ' A month whose sums are all 0 (here one imported income of 0.00) prints the overview chart
    ' as an empty frame; the print must end by itself. Past 20 pages the test cancels it, so a
    ' print without end fails here and does not hang.
    <Fact>
    Public Sub MainPrintOfEmptyMonth_Ends()
        Dim Csv As String = NewHome() & "zero.csv"
        Dim Main As frmHaupt = StartMain()
        Dim Before As String() = PdfFiles()
        Dim Pages As Integer = 0
        Try
            File.WriteAllText(Csv, "Kategorie;Unterkategorie;Datum;Betrag;Währung" & vbLf & "Gehalt;;" & Today.ToString() & ";0;EUR" & vbLf)
            Read_CSV_DEF(TableIncome, Csv)
            WhenShown(Of frmMainPrint)(Sub(Print)
                                           AddHandler Print.prdMainPrint.PrintPage, Sub(Sender, e)
                                                                                        Pages += 1
                                                                                        If Pages > 20 Then e.Cancel = True
                                                                                    End Sub
                                           Print.prdMainPrint.Print()
                                           Print.Close()
                                       End Sub)
            Main.tabMenu.SelectedTab = Main.tabHome
            Main.btnPrint.PerformClick()
            Assert.InRange(Pages, 1, 20)
            AssertPrinted(Before, "Gehalt")
        Finally
            CloseMain()
        End Try
    End Sub

    ' The column chart of the distribution, for a month with an income but no expenses: the two
    ' expense frames stay empty and the print goes on.
    <Fact>
    Public Sub MainPrintColumnChartOfIncomeOnly_Prints()
        NewHome()
        Dim Main As frmHaupt = StartMain()
        Dim Before As String() = PdfFiles()
        Try
            Main.cmbIncCateg.Text = "Gehalt"
            EnterAmount(Main.txtIncAmount, "2000")
            WhenShown(Of frmMainPrint)(Sub(Print)
                                           Print.chkGraphDistribution.Checked = True
                                           Print.rdbGraphDistrColumn.Checked = True
                                           Print.prdMainPrint.Print()
                                           Print.Close()
                                       End Sub)
            Main.tabMenu.SelectedTab = Main.tabHome
            Main.btnPrint.PerformClick()
            AssertPrinted(Before, "Gehalt")
        Finally
            CloseMain()
        End Try
    End Sub

    <Fact>
    Public Sub EvaluationPrint_PrintsAPage()
        NewHome()
        Dim Main As frmHaupt = StartMain()
        Dim Before As String() = PdfFiles()
        MainOptions.FullVersion = True
        Try
            RecordEntries(Main)
            WhenShown(Of frmEvaluationMain)(Sub(Eval)
                                                Eval.prdEvalMain.Print()
                                                Eval.Close()
                                            End Sub)
            Main.tabMenu.SelectedTab = Main.tabEvaluation
            Main.btnExpenses.PerformClick()
            AssertPrinted(Before, "Kleidung")
        Finally
            CloseMain()
        End Try
    End Sub

    <Fact>
    Public Sub SubCategoryPrint_PrintsAPage()
        NewHome()
        Dim Main As frmHaupt = StartMain()
        Dim Before As String() = PdfFiles()
        MainOptions.FullVersion = True
        Try
            RecordEntries(Main)
            ' In the evaluation window, a double click right of the legend's colour column opens
            ' the sub-category window for the selected category.
            WhenShown(Of frmEvaluationMain)(
                Sub(Eval)
                    WhenShown(Of frmEvaluationSubCateg)(Sub(SubCateg)
                                                            SubCateg.prdEvalSubCateg.Print()
                                                            SubCateg.Close()
                                                        End Sub)
                    DoubleClickLegend(Eval.dgvLegend, 0, Eval.dgvLegend.Columns(0).Width + 5)
                    Eval.Close()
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
        NewHome()
        Dim Main As frmHaupt = StartMain()
        Dim Before As String() = PdfFiles()
        Try
            RecordEntries(Main)
            Main.tabMenu.SelectedTab = Main.tabTools
            Main.btnShoppingList.PerformClick()
            Dim List As frmShoppingList = Application.OpenForms.OfType(Of frmShoppingList)().Single()
            List.txtNeuerEintr.Text = "Milch"
            List.txtBemerkung.Text = "2 l; fettarm"
            List.cmdHinzufuegen.PerformClick()
            List.txtNeuerEintr.Text = "Brot"
            List.cmdHinzufuegen.PerformClick()
            List.prtDocEinkListe.Print()
            AssertPrinted(Before, "Milch")
            ' Kept with OK and read back when the list opens again, the semicolon too.
            List.cmdOK.PerformClick()
            Main.btnShoppingList.PerformClick()
            Assert.Equal({"Brot|", "Milch|2 l; fettarm"}, TableShoppingList.Rows.Cast(Of DataRow)().Select(Function(Row) Row(0) & "|" & Row(1)).OrderBy(Function(Item) Item))
        Finally
            CloseMain()
        End Try
    End Sub

End Class
