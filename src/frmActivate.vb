''' <summary>
''' Lets the user either open a purchase help page or unlock the full version by typing an
''' activation code. All user-facing text is chosen by MainOptions.Language, and any unrecognised
''' language falls back to the German text. The Load handler localizes the title, labels and
''' buttons. The Buy button opens a language-specific HTML page through Open_With_Shell. The
''' Activate button compares the entered text against a fixed list of codes; on a match it sets the
''' shared MainOptions.FullVersion flag and closes the form.
''' </summary>
Public Class frmActivate

    ''' <summary>
    ''' The captions must be localized before the form is shown, because the designer texts are
    ''' replaced entirely by Set_Language_frmActivate.
    ''' </summary>
    Private Sub frmActivate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call Set_Language_frmActivate()
    End Sub

    Private Sub btnBuy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuy.Click
        ' The Deutsch branch and the Case Else branch open the same German page, so an unknown
        ' language still gets a valid relative path.
        Select Case MainOptions.Language
            Case "Deutsch"
                Open_With_Shell("Source\Help\vollvers.html")
            Case "English"
                Open_With_Shell("Source\Help\vollvers_eng.html")

            Case "Espanol"
                Open_With_Shell("Source\Help\vollvers_es.html")

            Case Else
                Open_With_Shell("Source\Help\vollvers.html")

        End Select

    End Sub

    Private Sub btnActivate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnActivate.Click
        ' VB array bounds are inclusive, so codes(4) holds five entries, indices 0 through 4,
        ' which UBound(codes) later reports as 4.
        Dim codes(4) As String
        Dim bPerm As Boolean = False
        Dim i As Integer

        codes(0) = "ACTIVATION_CODE_1"
        codes(1) = "ACTIVATION_CODE_2"
        codes(2) = "ACTIVATION_CODE_3"
        codes(3) = "ACTIVATION_CODE_4"
        codes(4) = "ACTIVATION_CODE_5"

        ' Nothing happens, not even a message, when the box is empty or the full version is
        ' already active. Because of this guard, a repeat click after a successful activation is
        ' silently ignored.
        If Not txtCode.Text = "" And MainOptions.FullVersion = False Then
            ' The comparison is exact and case-sensitive, so "activation_code_1" or a value with a
            ' trailing space does not match. Exit For stops at the first hit.
            For i = 0 To UBound(codes)
                If txtCode.Text = codes(i) Then
                    bPerm = True
                    Exit For
                End If
            Next i

            If bPerm = True Then
                ' The success text is shown before the flag is set and the form closes, so the
                ' message box blocks until the user confirms.
                Select Case MainOptions.Language
                    Case "Deutsch"
                        MsgBox("Anmeldung erfolgreich. Ihnen steht ab nun der volle Umfang des Programms als PREMIUM Version zur Verfügung!", vbOKOnly, MsgTitle)
                    Case "English"
                        MsgBox("Activation completed. From now on you can use all functions of this software via the PREMIUM edition!", vbOKOnly, MsgTitle)
                    Case "Espanol"
                        MsgBox("Activación completada. De ahora en adelante puede usar todas las funciones de éste software vía edición PREMIUM!", vbOKOnly, MsgTitle)
                    Case Else
                        MsgBox("Anmeldung erfolgreich. Ihnen steht ab nun der volle Umfang des Programms als PREMIUM Version zur Verfügung!", vbOKOnly, MsgTitle)
                End Select
                ' Setting this shared flag is what makes the guard above skip all later attempts.
                MainOptions.FullVersion = True
                Me.Close()
            Else
                ' On failure the form stays open, so the user can retry without reopening it.
                Select Case MainOptions.Language
                    Case "Deutsch"
                        MsgBox("Anmeldung fehlgeschlagen. Bitte überprüfen Sie den eingegebenen Code! Bei Fragen wenden Sie sich bitte an den Autor unter www.author-site.example!", vbOKOnly, MsgTitle)
                    Case "English"
                        MsgBox("Activation was not successfull. Please check the entered code for errors! For any questions, please contact the author at www.author-site.example!", vbOKOnly, MsgTitle)
                    Case "Espanol"
                        MsgBox("No se activó con éxito. Favor verifique el código introducido para errores!. Para cualquier pregunta, favor contactar al autor en www.author-site.example!", vbOKOnly, MsgTitle)
                    Case Else
                        MsgBox("Anmeldung fehlgeschlagen. Bitte überprüfen Sie den eingegebenen Code! Bei Fragen wenden Sie sich bitte an den Autor unter www.author-site.example!", vbOKOnly, MsgTitle)
                End Select
                ' Focusing the box and selecting its whole text, from 0 to Text.Length, lets the
                ' next keystroke replace the rejected code.
                txtCode.Focus()
                txtCode.SelectionStart = 0
                txtCode.SelectionLength = txtCode.Text.Length
            End If
        End If

    End Sub ' btnActivate_Click

    ''' <summary>
    ''' Each branch sets the same five captions. FullVersionPrice is concatenated into lblUpper just
    ''' before the euro sign, so its string form appears verbatim in the sentence.
    ''' </summary>
    Private Sub Set_Language_frmActivate()

        Select Case MainOptions.Language
            Case "Deutsch"
                Me.Text = "Vollversion anmelden / kaufen..."
                lblUpper.Text = "Um die Vollversion 'Haushaltsbuch 6.0 Premium' für nur " & FullVersionPrice & " € zu kaufen, klicken Sie bitte hier..."
                lblLower.Text = "Um eine bereits gekaufte Version anzumelden, geben Sie bitte hier Ihren Anmeldecode ein und klicken Sie auf 'Anmelden'..."
                btnBuy.Text = "Haushaltsbuch 6.0 PREMIUM  kaufen"
                btnActivate.Text = "Anmelden"
            Case "English"
                Me.Text = "Activate / buy full version..."
                lblUpper.Text = "To buy the full version 'Household Accounting Book 6.0 Premium' for only " & FullVersionPrice & " €, please click here..."
                lblLower.Text = "To activate an already obtained full version, enter your access code here and press 'Activate'..."
                btnBuy.Text = "Buy Household Accounting Book 6.0 PREMIUM"
                btnActivate.Text = "Activate"
            Case "Espanol"
                Me.Text = "Activar / comprar versión completa..."
                lblUpper.Text = "Para comprar la versión completa 'Household Accounting Book 6.0 Premium' por solo " & FullVersionPrice & " €, favor hacer click aquí..."
                lblLower.Text = "Para activar una versión completa ya adquirida, introduzca su código de acceso aquí y presione 'Activar'..."
                btnBuy.Text = "Compre Householding Accounting Book 6.0 PREMIUM"
                btnActivate.Text = "Activar"
            ' This branch repeats the Deutsch texts, so a language value not listed here still
            ' yields fully captioned controls.
            Case Else
                Me.Text = "Vollversion anmelden / kaufen..."
                lblUpper.Text = "Um die Vollversion 'Haushaltsbuch 6.0 Premium' für nur " & FullVersionPrice & " € zu kaufen, klicken Sie bitte hier..."
                lblLower.Text = "Um eine bereits gekaufte Version anzumelden, geben Sie bitte hier Ihren Anmeldecode ein und klicken Sie auf 'Anmelden'..."
                btnBuy.Text = "Haushaltsbuch 6.0 PREMIUM  kaufen"
                btnActivate.Text = "Anmelden"
        End Select

    End Sub

End Class
