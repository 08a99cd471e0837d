''' <summary>
''' Small pocket calculator, opened non-modally from the main window. It computes with Double and
''' shows numbers with the decimal separator of the current culture.
''' </summary>
Public Class frmTaschenrechner

    Private Accumulator As Double = 0      ' result so far
    Private PendingOperator As String = "" ' "+", "-", "*", "/" or "" (none)
    Private NewEntry As Boolean = True     ' the next digit starts a new number
    Private HasError As Boolean = False    ' the display shows the error text

    Private Sub frmTaschenrechner_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Set_Language_frmTaschenrechner()
        btnDecimal.Text = System.Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator
        Clear_Calculator()
    End Sub

    Private Sub btnDigit_Click(sender As System.Object, e As System.EventArgs) Handles btn0.Click, btn1.Click, btn2.Click, btn3.Click, btn4.Click, btn5.Click, btn6.Click, btn7.Click, btn8.Click, btn9.Click
        If HasError Then Clear_Calculator()
        If NewEntry Or txtDisplay.Text = "0" Then
            txtDisplay.Text = CType(sender, Button).Text
            NewEntry = False
        ElseIf Len(txtDisplay.Text) < 15 Then
            txtDisplay.Text = txtDisplay.Text & CType(sender, Button).Text
        End If
    End Sub

    Private Sub btnDecimal_Click(sender As System.Object, e As System.EventArgs) Handles btnDecimal.Click
        If HasError Then Clear_Calculator()
        If NewEntry Then
            txtDisplay.Text = "0" & btnDecimal.Text
            NewEntry = False
        ElseIf InStr(txtDisplay.Text, btnDecimal.Text) = 0 Then
            txtDisplay.Text = txtDisplay.Text & btnDecimal.Text
        End If
    End Sub

    Private Sub btnOperator_Click(sender As System.Object, e As System.EventArgs) Handles btnAdd.Click, btnSubtract.Click, btnMultiply.Click, btnDivide.Click
        If HasError Then Exit Sub
        ' A chain such as 1 + 2 + shows the intermediate result 3. Pressing another operator
        ' straight after one only replaces it.
        If PendingOperator = "" Then
            Accumulator = CDbl(txtDisplay.Text)
        ElseIf Not NewEntry Then
            Calculate()
            If HasError Then Exit Sub
        End If
        PendingOperator = CStr(CType(sender, Button).Tag)
        NewEntry = True
    End Sub

    Private Sub btnEquals_Click(sender As System.Object, e As System.EventArgs) Handles btnEquals.Click
        If HasError Or PendingOperator = "" Then Exit Sub
        Calculate()
        PendingOperator = ""
        NewEntry = True
    End Sub

    Private Sub btnClear_Click(sender As System.Object, e As System.EventArgs) Handles btnClear.Click
        Clear_Calculator()
    End Sub

    ' Applies the pending operator to the result so far and the number in the display.
    Private Sub Calculate()
        Dim Operand As Double = CDbl(txtDisplay.Text)

        Select Case PendingOperator
            Case "+"
                Accumulator = Accumulator + Operand
            Case "-"
                Accumulator = Accumulator - Operand
            Case "*"
                Accumulator = Accumulator * Operand
            Case "/"
                If Operand = 0 Then
                    Show_Error()
                    Exit Sub
                End If
                Accumulator = Accumulator / Operand
        End Select

        ' 15 significant digits hide binary rounding, so 0.1 + 0.2 shows 0.3.
        txtDisplay.Text = Accumulator.ToString("G15")
    End Sub

    Private Sub Clear_Calculator()
        Accumulator = 0
        PendingOperator = ""
        NewEntry = True
        HasError = False
        txtDisplay.Text = "0"
    End Sub

    Private Sub Show_Error()
        HasError = True
        PendingOperator = ""
        NewEntry = True
        Select Case MainOptions.Language
            Case "Deutsch"
                txtDisplay.Text = "Fehler"
            Case "English"
                txtDisplay.Text = "Error"
            Case "Espanol"
                txtDisplay.Text = "Error"
            Case Else
                txtDisplay.Text = "Fehler"
        End Select
    End Sub

    Private Sub Set_Language_frmTaschenrechner()
        Select Case MainOptions.Language
            Case "Deutsch"
                Me.Text = "Taschenrechner"
            Case "English"
                Me.Text = "Calculator"
            Case "Espanol"
                Me.Text = "Calculadora"
            Case Else
                Me.Text = "Taschenrechner"
        End Select
    End Sub

End Class
