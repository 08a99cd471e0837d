''' <summary>
''' Edits the name, link and notes of a reward points account in a dialog. The caller sets the three
''' properties before showing the form, Load copies them into the text boxes after translating the
''' captions, and OK writes the edited text back only when the name is filled in. Cancel closes
''' without touching the properties, so they keep the values the caller supplied. Pressing Enter in
''' the name or link box moves focus to the next box instead of submitting.
''' </summary>
Public Class frmOptionsChangeRewPointAcc
	Private _ItemName As String
	Private _ItemLink As String
	Private _ItemNotes As String

	Public Property ItemName() As String
		Get
			Return _ItemName
		End Get
		Set(value As String)
			_ItemName = value
		End Set
	End Property

	Public Property ItemLink() As String
		Get
			Return _ItemLink
		End Get
		Set(value As String)
			_ItemLink = value
		End Set
	End Property

	Public Property ItemNotes() As String
		Get
			Return _ItemNotes
		End Get
		Set(value As String)
			_ItemNotes = value
		End Set
	End Property

	''' <summary>
	''' Load reads the properties only once, so the caller must set them before showing the form;
	''' captions are translated first.
	''' </summary>
	Private Sub frmOptionsChangeRewPointAcc_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
		Set_Language_frmOptionsChangeRewPointAcc()
		txtName.Text = ItemName
		txtLink.Text = ItemLink
		txtNotes.Text = ItemNotes
	End Sub

	Private Sub txtName_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtName.KeyPress
		' Character 13 is Enter; it moves focus forward, and the notes box has no such handler.
		If e.KeyChar = ChrW(13) Then txtLink.Focus()
	End Sub

	Private Sub txtLink_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtLink.KeyPress
		If e.KeyChar = ChrW(13) Then txtNotes.Focus()
	End Sub

	Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
		Me.Close()
	End Sub

	Private Sub btnOK_Click(sender As System.Object, e As System.EventArgs) Handles btnOK.Click
		' Only the name is required; an empty link or empty notes are accepted as they are.
		If txtName.Text <> "" Then
			ItemName = txtName.Text
			ItemLink = txtLink.Text
			ItemNotes = txtNotes.Text
			Me.Close()
		Else
			' Any language other than the three listed falls back to the German message.
			Select Case MainOptions.Language
				Case "Deutsch"
					MsgBox("Bitte geben Sie einen Namen für das Punktekonto ein!", , MsgTitle)
				Case "English"
					MsgBox("Please enter a name for the reward points account!", , MsgTitle)
				Case "Espanol"
					MsgBox("Favor introducir un nombre para la cuenta de puntos por premio!", , MsgTitle)
				Case Else
					MsgBox("Bitte geben Sie einen Namen für das Punktekonto ein!", , MsgTitle)
			End Select
			txtName.Focus()
		End If
	End Sub

	''' <summary>
	''' Only the title, notes label and cancel button are translated; other controls keep their
	''' designer text, and unknown languages get German.
	''' </summary>
	Private Sub Set_Language_frmOptionsChangeRewPointAcc()
		Select Case MainOptions.Language
			Case "Deutsch"
				Me.Text = "Punktekonto ӓndern..."
				Me.lblNotes.Text = "Bemerkungen"
				Me.btnCancel.Text = "Abbrechen"
			Case "English"
				Me.Text = "Change reward points account..."
				Me.lblNotes.Text = "Notes"
				Me.btnCancel.Text = "Cancel"
			Case "Espanol"
				Me.Text = "Cuenta de cambio de puntos por premio..."
				Me.lblNotes.Text = "Notas"
				Me.btnCancel.Text = "Cancelar"
			Case Else
				Me.Text = "Punktekonto ӓndern..."
				Me.lblNotes.Text = "Bemerkungen"
				Me.btnCancel.Text = "Abbrechen"
		End Select
	End Sub


End Class
