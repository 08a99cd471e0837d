''' <summary>
''' Dialog that asks for a new name. The caller sets Titel and DefaultItemName, shows the dialog and
''' renames only when ItemName differs from DefaultItemName afterwards. ItemName starts as
''' DefaultItemName and only btnOK_Click changes it, so Cancel or closing the window hands the
''' default back.
''' </summary>
Public Class frmMiscChangeName
    Private _Titel As String
    Private _DefaultItemName As String
    Private _ItemName As String

    Public Property Titel() As String
        Get
            Return _Titel
        End Get
        Set(value As String)
            _Titel = value
        End Set
    End Property

    Public Property DefaultItemName() As String
        Get
            Return _DefaultItemName
        End Get
        Set(value As String)
            _DefaultItemName = value
            _ItemName = value
        End Set
    End Property

    Public Property ItemName() As String
        Get
            Return _ItemName
        End Get
        Set(value As String)
            _ItemName = value
        End Set
    End Property

    Private Sub frmMiscChangeName_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Set_Language_frmMiscChangeName()
        If Titel <> "" Then Me.Text = Titel
        txtName.Text = DefaultItemName
        txtName.SelectAll()
    End Sub

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnOK_Click(sender As System.Object, e As System.EventArgs) Handles btnOK.Click
        ' An empty name is refused and the dialog stays open.
        If Trim(txtName.Text) <> "" Then
            ItemName = txtName.Text
            Me.Close()
        Else
            txtName.Focus()
        End If
    End Sub

    Private Sub Set_Language_frmMiscChangeName()
        Select Case MainOptions.Language
            Case "Deutsch"
                Me.Text = "Name ändern..."
                Me.lblName.Text = "Neuer Name:"
                Me.btnCancel.Text = "Abbrechen"
            Case "English"
                Me.Text = "Change name..."
                Me.lblName.Text = "New name:"
                Me.btnCancel.Text = "Cancel"
            Case "Espanol"
                Me.Text = "Cambiar nombre..."
                Me.lblName.Text = "Nuevo nombre:"
                Me.btnCancel.Text = "Cancelar"
            Case Else
                Me.Text = "Name ändern..."
                Me.lblName.Text = "Neuer Name:"
                Me.btnCancel.Text = "Abbrechen"
        End Select
    End Sub

End Class
