''' <summary>
''' About box: shows the program's name and version as the program names itself (MsgTitle).
''' </summary>
Public Class frmInfo

    Private Sub frmInfo_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Set_Language_frmInfo()
        lblProgram.Text = MsgTitle
    End Sub

    Private Sub btnClose_Click(sender As System.Object, e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Only the window caption and the close button are translated, so the program label keeps
    ''' MsgTitle whatever the language.
    ''' </summary>
    Private Sub Set_Language_frmInfo()
        Select Case MainOptions.Language
            Case "Deutsch"
                Me.Text = "Info..."
                Me.btnClose.Text = "Schließen"
            Case "English"
                Me.Text = "About..."
                Me.btnClose.Text = "Close"
            Case "Espanol"
                Me.Text = "Acerca de..."
                Me.btnClose.Text = "Cerrar"
            ' Any language value other than the three listed falls back to the German captions,
            ' the same as the "Deutsch" case.
            Case Else
                Me.Text = "Info..."
                Me.btnClose.Text = "Schließen"
        End Select
    End Sub

End Class
