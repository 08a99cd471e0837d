Namespace My

    ' Startup of the program: frmHaupt is the main window.
    Partial Friend Class MyApplication

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.Haushaltsbuch_60.frmHaupt
        End Sub

    End Class

End Namespace
