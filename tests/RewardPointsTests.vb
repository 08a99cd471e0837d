Public Class RewardPointsTests

    ' A balance with decimals is written with Enter, found again when its row is selected, and
    ' saved for the next start.
    <Fact>
    Public Sub DecimalBalanceIsSetSelectedAndSaved()
        Dim Home As String = NewHome()
        Directory.CreateDirectory(Home & "HBDaten")
        File.WriteAllText(Home & "HBDaten/RewardPoints.csv", "Name;Date;Balance;Link;Notes" & vbCrLf & "Meilen;2026-01-01;250;;Flug" & vbCrLf)
        Dim Main As frmHaupt = StartMain()
        Try
            Main.tabContentTable.SelectedTab = Main.tabReward
            Main.dgvRewardPoints.Rows(0).Selected = True
            EnterAmount(Main.txtRewardPointsValue, CStr(12.3F))
            Assert.Equal(12.3F, TableRewPoints.Rows(0).Item(2))
            EnterAmount(Main.txtRewardPointsValue, CStr(77.7F))
            Assert.Equal(77.7F, TableRewPoints.Rows(0).Item(2))
            Main.dgvRewardPoints.ClearSelection()
            Main.dgvRewardPoints.Rows(0).Selected = True
            Assert.Equal(CStr(77.7F), Main.txtRewardPointsValue.Text)
            Assert.EndsWith("(Flug)", Main.lblRewardRem.Text)
        Finally
            CloseMain()
        End Try

        Main = StartMain()
        Try
            Assert.Equal(77.7F, TableRewPoints.Rows(0).Item(2))
        Finally
            CloseMain()
        End Try
    End Sub

    ' A note changed in the options to hold a semicolon is saved in its own field and read back at
    ' the next start, with the account after it.
    <Fact>
    Public Sub NoteWithSemicolonComesBackWithTheNextAccount()
        Dim Home As String = NewHome()
        Directory.CreateDirectory(Home & "HBDaten")
        File.WriteAllText(Home & "HBDaten/RewardPoints.csv", "Name;Date;Balance;Link;Notes" & vbCrLf & "Meilen;2026-01-01;250;;Flug" & vbCrLf & "Bahn;2026-01-01;10;;" & vbCrLf)
        Dim Main As frmHaupt = StartMain()
        Try
            InOptions(Main, Sub(Options)
                                Options.tabOptions.SelectedTab = Options.tabRewardPoints
                                Options.dgvRewardPoints.Rows(0).Selected = True
                                WhenShown(Of frmOptionsChangeRewPointAcc)(Sub(Change)
                                                                              Change.txtNotes.Text = "Flug; Hotel"
                                                                              Change.btnOK.PerformClick()
                                                                          End Sub)
                                Options.btnRewChange.PerformClick()
                                AnswerMessageBox(DialogResult.Yes)
                                Options.btnOK.PerformClick()
                            End Sub)
        Finally
            CloseMain()
        End Try
        ' Checked before the start, as a line with a field too many stops that start at a message.
        Assert.All(File.ReadAllLines(Home & "HBDaten/RewardPoints.csv"), Sub(Line) Assert.Equal(5, Line.Split(";"c).Length))

        Main = StartMain()
        Try
            Assert.Equal({"Meilen", "Bahn"}, TableRewPoints.Rows.Cast(Of DataRow)().Select(Function(Row) CStr(Row.Item(0))))
            Assert.Equal("Flug; Hotel", TableRewPoints.Rows(0).Item(4))
        Finally
            CloseMain()
        End Try
    End Sub

End Class
