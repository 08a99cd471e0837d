''' <summary>
''' Drives the options dialog from the main window and checks what it leaves behind, either after a
''' restart or in the category arrays. Each test starts in a fresh home folder and registers its
''' dialog answers before the click that opens the dialog, since that modal dialog blocks the click.
''' </summary>
Public Class OptionsTests

    ' Options window, OK, close, start again: what was saved comes back in the same fields,
    ' whether the column widths are saved with them or not.
    <Theory>
    <InlineData(True)>
    <InlineData(False)>
    Public Sub SavedOptionsComeBackAfterRestart(ByVal SaveColWidth As Boolean)
        NewHome()
        Dim Main As frmHaupt = StartMain()
        Try
            InOptions(Main, Sub(Options)
                                Options.chkGenColWidth.Checked = SaveColWidth
                                Options.chkGenDefValues.Checked = False
                                Options.chkGenAutoInc.Checked = False
                                Options.chkGenAutoExpFix.Checked = False
                                ' Registered before OK, because OK is expected to open a modal
                                ' message box that must be answered while the click waits.
                                AnswerMessageBox(DialogResult.Yes)
                                Options.btnOK.PerformClick()
                            End Sub)
            ' Changed after the dialog closed, so the width can come back only through the save on
            ' close, and only when SaveColWidth was checked.
            Main.dgvIncome.Columns(0).Width = 150
        Finally
            CloseMain()
        End Try

        ' Set to True in memory before the restart, so the False checks below pass only if the
        ' start read the saved options back.
        MainOptions.SaveDefaultIncExp = True : MainOptions.CarryOverInc = True : MainOptions.CarryOverExpFix = True
        StartMain()
        Try
            Assert.Equal(SaveColWidth, MainOptions.SaveColWidth)
            Assert.False(MainOptions.SaveDefaultIncExp)
            Assert.False(MainOptions.CarryOverInc)
            Assert.False(MainOptions.CarryOverExpFix)
            Assert.True(MainOptions.PrintOptions.DruckGrafikEntwicklung)
            Assert.Equal(If(SaveColWidth, 150, DefWidthColCateg), MainOptions.ColWidthInc_Categ)
        Finally
            CloseMain()
        End Try
    End Sub

    ' A category's only sub-category can be moved up and down and renamed, also when an earlier
    ' category starts with the same sub-category.
    <Fact>
    Public Sub OnlySubCategoryCanBeMovedAndRenamed()
        NewHome()
        Dim Main As frmHaupt = StartMain()
        Try
            ' Replaces the categories after the start; each list ends with "break" and has one
            ' default value per entry: 3 for Haus, 2 for Gehalt.
            CategInc = {New Categ With {.Name = "Haus", .SubCateg = {"Miete", "Strom", "break"}, .DefVal = {0, 0, 0}},
                        New Categ With {.Name = "Gehalt", .SubCateg = {"Miete", "break"}, .DefVal = {0, 0}}}
            InOptions(Main, Sub(Options)
                                Options.rdbInc.Checked = True
                                Options.lstCateg.SelectedIndex = 1
                                Options.lstSubCateg.SelectedIndex = 0
                                ' Up and then down must end where they began, so only the rename
                                ' shows in the result.
                                Options.lstCateg.SelectedIndex = -1
                                Options.btnCategUp.PerformClick()
                                Options.btnCategDown.PerformClick()
                                ' Registered before the Change click, which opens the name dialog
                                ' modally.
                                WhenShown(Of frmMiscChangeName)(Sub(ChangeName)
                                                                    ChangeName.txtName.Text = "Prämie"
                                                                    ChangeName.btnOK.PerformClick()
                                                                End Sub)
                                Options.btnCategChange.PerformClick()
                                AnswerMessageBox(DialogResult.Yes)
                                Options.btnOK.PerformClick()
                            End Sub)
            Assert.Equal({"Prämie", "break"}, CategInc(1).SubCateg)
            ' Haus also starts with Miete and must keep it, so the rename touched only the Gehalt
            ' entry.
            Assert.Equal({"Miete", "Strom", "break"}, CategInc(0).SubCateg)
        Finally
            CloseMain()
        End Try
    End Sub

End Class
