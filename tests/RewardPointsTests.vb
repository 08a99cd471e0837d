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

End Class
