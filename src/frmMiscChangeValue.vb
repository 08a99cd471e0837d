''' <summary>
''' Dialog that asks for a new number. The caller sets Titel and DefaultItemValue, shows the dialog
''' and stores ItemValue when it differs from the stored value. ItemValue starts as
''' DefaultItemValue and only btnOK_Click changes it, so Cancel or closing the window hands the
''' default back.
''' </summary>
Public Class frmMiscChangeValue
    Private _Titel As String
    Private _DefaultItemValue As Single
    Private _ItemValue As Single
    ' The value text as shown after loading; OK reads the value only when this text changed, so
    ' an unchanged value is handed back exactly.
    Private ShownValue As String = ""

    Public Property Titel() As String
        Get
            Return _Titel
        End Get
        Set(value As String)
            _Titel = value
        End Set
    End Property

    Public Property DefaultItemValue() As Single
        Get
            Return _DefaultItemValue
        End Get
        Set(value As Single)
            _DefaultItemValue = value
            _ItemValue = value
        End Set
    End Property

    Public Property ItemValue() As Single
        Get
            Return _ItemValue
        End Get
        Set(value As Single)
            _ItemValue = value
        End Set
    End Property

    Private Sub frmMiscChangeValue_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Set_Language_frmMiscChangeValue()
        If Titel <> "" Then Me.Text = Titel
        txtValue.Text = CStr(DefaultItemValue)
        ShownValue = txtValue.Text
        txtValue.SelectAll()
    End Sub

    Private Sub txtValue_TextChanged(sender As Object, e As System.EventArgs) Handles txtValue.TextChanged
        ' Same number rule as the amount box of frmItemChange; the caret is put back afterwards.
        Dim Position As Integer = txtValue.SelectionStart
        Dim Value As String = txtValue.Text

        Kontr_TextBox_Zahl(Value, Position)

        If Value <> txtValue.Text Then txtValue.Text = Value
        txtValue.SelectionStart = Position
    End Sub

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnOK_Click(sender As System.Object, e As System.EventArgs) Handles btnOK.Click
        Dim Value As Single = DefaultItemValue

        ' An empty value or one that is not a number above zero is refused: the box is emptied and
        ' the dialog stays open.
        If txtValue.Text <> ShownValue Then
            If Not Single.TryParse(txtValue.Text, Value) Then Value = 0
            If Value <= 0 Then
                txtValue.Text = ""
                txtValue.Focus()
                Exit Sub
            End If
        End If

        ItemValue = Value
        Me.Close()
    End Sub

    Private Sub Set_Language_frmMiscChangeValue()
        Select Case MainOptions.Language
            Case "Deutsch"
                Me.Text = "Wert ändern..."
                Me.lblValue.Text = "Neuer Wert:"
                Me.btnCancel.Text = "Abbrechen"
            Case "English"
                Me.Text = "Change value..."
                Me.lblValue.Text = "New value:"
                Me.btnCancel.Text = "Cancel"
            Case "Espanol"
                Me.Text = "Cambiar valor..."
                Me.lblValue.Text = "Nuevo valor:"
                Me.btnCancel.Text = "Cancelar"
            Case Else
                Me.Text = "Wert ändern..."
                Me.lblValue.Text = "Neuer Wert:"
                Me.btnCancel.Text = "Abbrechen"
        End Select
    End Sub

End Class
