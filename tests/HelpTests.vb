Imports System.Reflection

''' <summary>
''' Help, full-version and web-address buttons hand a page or address to the desktop's opener
''' (xdg-open). A recording xdg-open at the front of PATH stands in for it: it appends each argument
''' it gets as a line to a file, so no browser opens and nothing goes to the network.
''' </summary>
Public Class HelpTests

    ' The folder the program was loaded from (CodeBase: the test runner may shadow-copy it).
    Private Shared ReadOnly ProgramFolder As String = Path.GetDirectoryName(New Uri(GetType(frmHaupt).Assembly.CodeBase).LocalPath)

    ' Runs one click in the given language, with the recording opener on PATH and the program
    ' folder as working folder, and returns the one argument the opener got.
    Private Shared Function Opened(ByVal Language As String, ByVal Click As Action) As String
        Dim Folder As String = Path.Combine(Path.GetTempPath(), "hb-opener-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Folder)
        Dim Record As String = Path.Combine(Folder, "opened.txt")
        Dim Opener As String = Path.Combine(Folder, "xdg-open")
        File.WriteAllText(Opener, "#!/bin/sh" & vbLf & "printf '%s\n' ""$@"" >> '" & Record & "'" & vbLf)
        Process.Start(New ProcessStartInfo("chmod", "+x """ & Opener & """") With {.UseShellExecute = False}).WaitForExit()

        Dim OldPath As String = Environment.GetEnvironmentVariable("PATH")
        Dim OldFolder As String = Environment.CurrentDirectory
        Environment.SetEnvironmentVariable("PATH", Folder & ":" & OldPath)
        Environment.CurrentDirectory = ProgramFolder
        MainOptions.Language = Language
        Try
            Click.Invoke()
        Finally
            Environment.SetEnvironmentVariable("PATH", OldPath)
            Environment.CurrentDirectory = OldFolder
        End Try
        ' The opener runs beside the program; wait until it has written its line.
        For i As Integer = 1 To 100
            If File.Exists(Record) AndAlso File.ReadAllText(Record).EndsWith(vbLf) Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Assert.True(File.Exists(Record), "The opener was not run.")
        Return Assert.Single(File.ReadAllLines(Record))
    End Function

    ' The opener must get the page by a name it can open from the program folder.
    Private Shared Sub AssertPage(ByVal Page As String, ByVal Handed As String)
        Assert.DoesNotContain("\", Handed)
        Assert.EndsWith("Source/Help/" & Page, Handed)
        Assert.True(File.Exists(Path.Combine(ProgramFolder, Handed)), Handed)
    End Sub

    <Fact>
    Public Sub MainHelpOpensTheIndexPageOfTheLanguage()
        NewHome()
        Dim Main As frmHaupt = StartMain()
        Try
            Main.tabMenu.SelectedTab = Main.tabInfo
            AssertPage("index.html", Opened("Deutsch", AddressOf Main.btnHelp.PerformClick))
            AssertPage("index_eng.html", Opened("English", AddressOf Main.btnHelp.PerformClick))
            AssertPage("index_es.html", Opened("Espanol", AddressOf Main.btnHelp.PerformClick))
        Finally
            CloseMain()
        End Try
    End Sub

    <Fact>
    Public Sub EvaluationHelpOpensTheEvaluationPage()
        NewHome()
        Dim Main As frmHaupt = StartMain()
        Try
            ' Set up as frmHaupt's Overview button does.
            Dim Evaluation As New frmEvaluationMain
            Evaluation.StartDate = New Date(Today.Year, Today.Month, 1)
            Evaluation.EndDate = Evaluation.StartDate.AddMonths(1).AddDays(-1)
            Evaluation.TableName = Main.tabContentTable.SelectedTab.Name
            Evaluation.NewStart = True
            Evaluation.EvalName = "Overview"
            Evaluation.Show()
            Evaluation.tabMenu.SelectedTab = Evaluation.tabInfo
            AssertPage("ausw_01_eng.html", Opened("English", AddressOf Evaluation.btnHelp.PerformClick))
        Finally
            CloseMain()
        End Try
    End Sub

    <Fact>
    Public Sub FullVersionButtonsAndLinkOpenTheFullVersionPage()
        Dim Activate As New frmActivate
        Dim Advertise As New frmAdvertiseFullVersion With {.FunctionName = "Expenses"}
        Activate.Show()
        Advertise.Show()
        Try
            AssertPage("vollvers_eng.html", Opened("English", AddressOf Activate.btnBuy.PerformClick))
            AssertPage("vollvers_es.html", Opened("Espanol", AddressOf Advertise.btnFullVersion.PerformClick))
            ' A LinkLabel has no PerformClick; raise its LinkClicked as a click on the link does.
            Dim Link As LinkLabel = Advertise.lklInfos
            AssertPage("vollvers.html", Opened("Deutsch", Sub() GetType(LinkLabel).GetMethod("OnLinkClicked", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Link, {New LinkLabelLinkClickedEventArgs(Link.Links(0))})))
        Finally
            Activate.Close()
            Advertise.Close()
        End Try
    End Sub

    <Fact>
    Public Sub ContactButtonOpensTheContactAddress()
        NewHome()
        Dim Main As frmHaupt = StartMain()
        Try
            Main.tabMenu.SelectedTab = Main.tabInfo
            Assert.Equal("http://www.vendor-site.example/contact.php", Opened("English", AddressOf Main.btnContact.PerformClick))
        Finally
            CloseMain()
        End Try
    End Sub

End Class
