' Test helper: starts the program's main window the way My.MyApplication does (My.Forms.frmHaupt),
' with its data folder in a fresh, empty folder that stands in for the user's documents folder.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Module ProgramStart

    Private AnswerFault As Exception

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

    Public Sub CloseMain()
        For Each OpenForm As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If Not TypeOf OpenForm Is frmHaupt Then OpenForm.Close()
        Next
        Global.Haushaltsbuch_60.My.MyProject.Forms.frmHaupt.Close()
        Application.DoEvents()
        If AnswerFault IsNot Nothing Then
            Dim Fault As Exception = AnswerFault
            AnswerFault = Nothing
            Throw New Exception("A dialog's answer failed", Fault)
        End If
    End Sub

    ' Runs Answer on the first open form of type T as soon as it shows, e.g. to fill in and close a
    ' modal dialog that the program opens with ShowDialog.
    Public Sub WhenShown(Of T As Form)(ByVal Answer As Action(Of T), Optional ByVal TypeName As String = Nothing)
        Dim Poll As New Timer With {.Interval = 50}
        AddHandler Poll.Tick, Sub()
                                  Dim Shown As T = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(f) TypeName Is Nothing OrElse f.GetType().Name = TypeName)
                                  If Shown IsNot Nothing AndAlso Shown.Visible Then
                                      Poll.Stop()
                                      Try
                                          Answer(Shown)
                                      Catch Ex As Exception
                                          ' Closing the dialog lets the program go on; CloseMain reports the fault.
                                          AnswerFault = Ex
                                          Shown.Close()
                                      End Try
                                  End If
                              End Sub
        Poll.Start()
    End Sub

    ' Answers the next message box (MsgBox) with Result.
    Public Sub AnswerMessageBox(ByVal Result As DialogResult)
        WhenShown(Of Form)(Sub(Box) Box.DialogResult = Result, "MessageBoxForm")
    End Sub

End Module
