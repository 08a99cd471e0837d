''' <summary>
''' Dialog that changes the interval (and, when ItemAmountEnabled, the amount) of one carry-over
''' entry. The caller sets the Item properties, shows the dialog and reads ItemInterval and
''' ItemAmount back. Only btnOK_Click writes values back, so Cancel or closing the window leaves
''' the properties as they were handed in.
''' </summary>
Public Class frmChangeCarryOverIncExpFix

    ' Interval units in the order of the entries of cmbUnit, as stored in the interval text
    ' "<count>_<unit>" read by TranslateIntervalCarryOver and Determine_CarryOver.
    Private ReadOnly IntervalUnits() As String = {"d", "w", "m", "y"}

    Private _ItemName As String
    Private _ItemDate As Date
    Private _ItemAmount As Single
    Private _ItemAmountEnabled As Boolean
    Private _ItemCurr As String
    Private _ItemInterval As String
    ' The amount text as shown after loading; OK reads the amount only when this text changed.
    Private ShownAmount As String = ""

    Public Property ItemName() As String
        Get
            Return _ItemName
        End Get
        Set(value As String)
            _ItemName = value
        End Set
    End Property

    Public Property ItemDate() As Date
        Get
            Return _ItemDate
        End Get
        Set(value As Date)
            _ItemDate = value
        End Set
    End Property

    Public Property ItemAmount() As Single
        Get
            Return _ItemAmount
        End Get
        Set(value As Single)
            _ItemAmount = value
        End Set
    End Property

    Public Property ItemAmountEnabled() As Boolean
        Get
            Return _ItemAmountEnabled
        End Get
        Set(value As Boolean)
            _ItemAmountEnabled = value
        End Set
    End Property

    Public Property ItemCurr() As String
        Get
            Return _ItemCurr
        End Get
        Set(value As String)
            _ItemCurr = value
        End Set
    End Property

    Public Property ItemInterval() As String
        Get
            Return _ItemInterval
        End Get
        Set(value As String)
            _ItemInterval = value
        End Set
    End Property

    Private Sub frmChangeCarryOverIncExpFix_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        Dim IntervalParts() As String = Nothing
        Dim Count As Integer = 0

        Set_Language_frmChangeCarryOverIncExpFix()

        lblNameValue.Text = ItemName
        lblDateValue.Text = FormatDateTime(ItemDate, DateFormat.ShortDate)
        txtAmount.Text = Format(ItemAmount, "0.00")
        ShownAmount = txtAmount.Text
        txtAmount.Enabled = ItemAmountEnabled
        lblCurrValue.Text = ItemCurr

        ' An interval that is not "<count>_<unit>" with a count of at least 1 and a unit d, w, m
        ' or y is shown as the monthly default.
        nudCount.Value = 1
        cmbUnit.SelectedIndex = 2
        IntervalParts = Split(ItemInterval, "_")
        If UBound(IntervalParts) = 1 Then
            If Integer.TryParse(IntervalParts(0), Count) And Array.IndexOf(IntervalUnits, IntervalParts(1)) > -1 Then
                If Count >= nudCount.Minimum And Count <= nudCount.Maximum Then
                    nudCount.Value = Count
                    cmbUnit.SelectedIndex = Array.IndexOf(IntervalUnits, IntervalParts(1))
                End If
            End If
        End If

    End Sub

    Private Sub txtAmount_TextChanged(sender As Object, e As System.EventArgs) Handles txtAmount.TextChanged
        ' Same number rule as the amount box of frmItemChange; the caret is put back afterwards.
        Dim Position As Integer = txtAmount.SelectionStart
        Dim Amount As String = txtAmount.Text

        Kontr_TextBox_Zahl(Amount, Position)

        If Amount <> txtAmount.Text Then txtAmount.Text = Amount
        txtAmount.SelectionStart = Position
    End Sub

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnOK_Click(sender As System.Object, e As System.EventArgs) Handles btnOK.Click

        Dim Amount As Single = ItemAmount

        ' The amount is read only when it can be edited and its text was changed, so an unchanged
        ' amount keeps its exact value (the caller compares it with the stored one). As in
        ' frmItemChange, an empty amount or one that is not a number other than zero is refused.
        If ItemAmountEnabled And txtAmount.Text <> ShownAmount Then
            If Not Single.TryParse(txtAmount.Text, Amount) Then Amount = 0
            If Amount = 0 Then
                txtAmount.Text = ""
                txtAmount.Focus()
                Exit Sub
            End If
        End If

        ItemAmount = Amount
        ItemInterval = CStr(CInt(nudCount.Value)) & "_" & IntervalUnits(cmbUnit.SelectedIndex)
        Me.Close()

    End Sub

    Private Sub Set_Language_frmChangeCarryOverIncExpFix()

        cmbUnit.Items.Clear()

        Select Case MainOptions.Language
            Case "Deutsch"
                Me.Text = "Übernahme ändern..."
                Me.lblName.Text = "Kategorie"
                Me.lblDate.Text = "Startdatum"
                Me.lblAmount.Text = "Betrag"
                Me.lblCurr.Text = "Währung"
                Me.lblInterval.Text = "Intervall: alle"
                Me.cmbUnit.Items.AddRange(New String() {"Tage", "Wochen", "Monate", "Jahre"})
                Me.btnCancel.Text = "Abbrechen"
            Case "English"
                Me.Text = "Change carry over..."
                Me.lblName.Text = "Category"
                Me.lblDate.Text = "Start date"
                Me.lblAmount.Text = "Amount"
                Me.lblCurr.Text = "Currency"
                Me.lblInterval.Text = "Interval: every"
                Me.cmbUnit.Items.AddRange(New String() {"days", "weeks", "months", "years"})
                Me.btnCancel.Text = "Cancel"
            Case "Espanol"
                Me.Text = "Cambiar transferencia..."
                Me.lblName.Text = "Categoría"
                Me.lblDate.Text = "Fecha de comienzo"
                Me.lblAmount.Text = "Cantidad"
                Me.lblCurr.Text = "Divisa"
                Me.lblInterval.Text = "Intervalo: cada"
                Me.cmbUnit.Items.AddRange(New String() {"días", "semanas", "meses", "años"})
                Me.btnCancel.Text = "Cancelar"
            Case Else
                Me.Text = "Übernahme ändern..."
                Me.lblName.Text = "Kategorie"
                Me.lblDate.Text = "Startdatum"
                Me.lblAmount.Text = "Betrag"
                Me.lblCurr.Text = "Währung"
                Me.lblInterval.Text = "Intervall: alle"
                Me.cmbUnit.Items.AddRange(New String() {"Tage", "Wochen", "Monate", "Jahre"})
                Me.btnCancel.Text = "Abbrechen"
        End Select

    End Sub

End Class
