''' <summary>
''' Asks for a password and reports through CheckPassed whether the entry matched either the stored
''' options password or MasterPassword. Load translates the captions and resets CheckPassed to
''' False. OK sets it to True and closes only on a match. Cancel, or closing the window any other
''' way, leaves it False. Pressing Enter in the password box runs the same check as OK. The caller
''' reads CheckPassed after the dialog closes.
''' </summary>
Public Class frmPassword
	Private _CheckPassed As Boolean

	Public Property CheckPassed() As Boolean
		Get
			Return _CheckPassed
		End Get
		Set(value As Boolean)
			_CheckPassed = value
		End Set
	End Property

	Private Sub frmPassword_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
		Set_Language_frmPassword()
		' The reset on every load keeps a reused instance from carrying over an earlier True.
		CheckPassed = False
	End Sub

	Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
		CheckPassed = False
		Me.Close()
	End Sub

	Private Sub btnOK_Click(sender As System.Object, e As System.EventArgs) Handles btnOK.Click
		' Empty input gets its own prompt and is never compared against either password.
		If txtPW.Text <> "" Then
            ' Either password grants access; Or evaluates both comparisons, which has no side
            ' effects here.
            If txtPW.Text = MainOptions.Password Or txtPW.Text = MasterPassword Then
                CheckPassed = True
                Me.Close()
            Else
                Select Case MainOptions.Language
                    Case "Deutsch"
                        MsgBox("Das von Ihnen eingegebene Passwort ist nicht korrekt. Bitte geben geben Sie es erneut ein!", , MsgTitle)
                    Case "English"
                        MsgBox("The password you netered is not correct. Please enter the correct password!", , MsgTitle)
                    Case "Espanol"
                        MsgBox("The password you netered is not correct. Please enter the correct password!", , MsgTitle)
                    Case Else
                        MsgBox("Das von Ihnen eingegebene Passwort ist nicht korrekt. Bitte geben geben Sie es erneut ein!", , MsgTitle)
                End Select
                ' Selecting all the text lets the next keystrokes replace the rejected entry.
                txtPW.Focus()
                txtPW.SelectAll()
            End If
		Else
			Select Case MainOptions.Language
				Case "Deutsch"
					MsgBox("Bitte geben Sie Ihr Passwort ein oder klicken Sie 'Abbrechen'!", , MsgTitle)
				Case "English"
					MsgBox("Please enter your password or click 'Cancel'!", , MsgTitle)
				Case "Espanol"
					MsgBox("Please enter your password or click 'Cancel'!", , MsgTitle)
				Case Else
					MsgBox("Bitte geben Sie Ihr Passwort ein oder klicken Sie 'Abbrechen'!", , MsgTitle)
			End Select
			txtPW.Focus()
		End If
	End Sub

	Private Sub txtPW_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtPW.KeyPress
		' Enter calls the OK handler directly, passing the key event arguments through as its
		' EventArgs.
		If e.KeyChar = ChrW(13) Then btnOK_Click(sender, e)
	End Sub

	''' <summary>
	''' The title, prompt label and cancel button are translated, and any unlisted language falls
	''' back to German.
	''' </summary>
	Private Sub Set_Language_frmPassword()
		Select Case MainOptions.Language
			Case "Deutsch"
				Me.Text = "Passwort..."
				Me.lblPW.Text = "Bitte geben Sie Ihr Passwort ein:"
				Me.btnCancel.Text = "Abbrechen"
			Case "English"
				Me.Text = "Password..."
				Me.lblPW.Text = "Please enter your password:"
				Me.btnCancel.Text = "Cancel"
			Case "Espanol"
				Me.Text = "Contraseña..."
				Me.lblPW.Text = "Favor introduzca su contraseña:"
				Me.btnCancel.Text = "Cancelar"
			Case Else
				Me.Text = "Passwort..."
				Me.lblPW.Text = "Bitte geben Sie Ihr Passwort ein:"
				Me.btnCancel.Text = "Abbrechen"
		End Select
	End Sub

End Class
