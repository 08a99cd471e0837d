''' <summary>
''' Checks that a first start in an empty home folder creates the data folders, that closing writes
''' the options and income files, and that a second start reads the options back.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub FirstStartCreatesFoldersAndOptionsAndSecondStartReadsThemBack()
        Dim Home As String = NewHome()
        Dim Main As frmHaupt = StartMain()
        Try
            Assert.Equal(Today, Main.dtpDate.Value.Date)
            Assert.True(Directory.Exists(Home & "HBDaten"))
            Assert.True(Directory.Exists(Home & "ShoppingList"))
            MainOptions.Language = "English"
        Finally
            CloseMain()
        End Try
        Assert.True(File.Exists(Home & "MainOptions.hb"))
        Assert.True(File.Exists(Home & "HBDaten/DataIncome.csv"))

        ' Overwritten in memory, so only reading the file can restore English.
        MainOptions.Language = "Deutsch"
        Main = StartMain()
        Try
            Assert.Equal("English", MainOptions.Language)
        Finally
            CloseMain()
        End Try
    End Sub

End Class
