''' <summary>
''' Converts an amount between two currencies taken from the shared Currencies array, and shows the
''' result and a rate date in the chosen language. Load fills both currency lists and disables the
''' main form's calculator button until Closed enables it again. Every edit of the amount and every
''' change of either currency calls Umrechnen, which looks up both factors and recomputes.
''' </summary>
Public Class frmWaehrRechner

    Private Sub frmWaehrRechner_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim I As Integer

        FormMain.btnCurrCalc.Enabled = False

        Select Case MainOptions.Language
            Case "Deutsch"
                Me.Text = "Währungsrechner"
            Case "English"
                Me.Text = "Currency Calculator"
            Case "Espanol"
                Me.Text = "Calculadora de divisas"
            Case Else
                Me.Text = "Währungsrechner"
        End Select

        ' Both lists get the same names in array order. Setting SelectedIndex to 0 raises
        ' SelectedIndexChanged only once per list, when the first item is added, so Umrechnen
        ' already runs while the lists are being filled.
        For I = 0 To UBound(Currencies)
            Me.cmbWaehrEin.Items.Add(Currencies(I).Name)
            Me.cmbWaehrEin.SelectedIndex = 0
            Me.cmbWaehrAus.Items.Add(Currencies(I).Name)
            Me.cmbWaehrAus.SelectedIndex = 0
        Next I
    End Sub

    Private Sub frmWaehrRechner_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        FormMain.btnCurrCalc.Enabled = True
    End Sub

    Private Sub txtEingabe_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEingabe.TextChanged
        ' The caret position is saved and passed in with the text, so the cursor stays where it
        ' was after the checked text is written back.
        Dim intPos As Integer = txtEingabe.SelectionStart
        Dim strEing As String = txtEingabe.Text
        Kontr_TextBox_Zahl(strEing, intPos)
        txtEingabe.Text = strEing
        txtEingabe.SelectionStart = intPos

        Umrechnen()
    End Sub

    Private Sub cmbWaehrEin_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbWaehrEin.SelectedIndexChanged
        Umrechnen()
    End Sub

    Private Sub cmbWaehrAus_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbWaehrAus.SelectedIndexChanged
        Umrechnen()
    End Sub

    Private Sub Umrechnen()
        Dim sngWert As Single
        Dim sngAusg As Single
        Dim I As Integer
        Dim objAus As Waehr
        Dim objEin As Waehr
        Dim strSprache As String

        ' An empty box counts as 0, so clearing the input shows 0.00.
        If Not txtEingabe.Text = "" Then
            sngWert = CSng(txtEingabe.Text)
        Else
            sngWert = CSng(0)
        End If


        For I = 0 To UBound(Currencies)

            ' The combo text is matched against each currency name. If no name matches, that side
            ' keeps its default, empty values.
            If cmbWaehrEin.Text = Currencies(I).Name Then
                objEin.Name = cmbWaehrEin.Text
                objEin.Faktor = Currencies(I).Faktor
                objEin.Datum = Currencies(I).Datum
            End If

            If cmbWaehrAus.Text = Currencies(I).Name Then
                objAus.Name = cmbWaehrAus.Text
                objAus.Faktor = Currencies(I).Faktor
                objAus.Datum = Currencies(I).Datum
            End If

        Next I

        ' The amount is first turned into the common base with the source factor, then divided by
        ' the target factor. For example, with source factor 1.0, target factor 2.0 and amount 10,
        ' the result is 10 * 1 / 2 = 5.00.
        sngAusg = sngWert * objEin.Faktor / objAus.Faktor

        Me.lblAusgabe.Text = Format(sngAusg, "0.00")

        strSprache = MainOptions.Language
        ' Each branch shows the earlier of the two rate dates. Any unknown language falls back to
        ' German, as in Load.
        If strSprache = "Deutsch" Then
            If objEin.Datum <= objAus.Datum Then
                Me.lblInfo.Text = "Umrechnungskurs vom " & objEin.Datum
            Else
                Me.lblInfo.Text = "Umrechnungskurs vom " & objAus.Datum
            End If

        ElseIf strSprache = "English" Then
            If objEin.Datum <= objAus.Datum Then
                Me.lblInfo.Text = "Exchange rate from " & objEin.Datum
            Else
                Me.lblInfo.Text = "Exchange rate from " & objAus.Datum
            End If

        ElseIf strSprache = "Espanol" Then
            If objEin.Datum <= objAus.Datum Then
                Me.lblInfo.Text = "Tasa de cambio desde " & objEin.Datum
            Else
                Me.lblInfo.Text = "Tasa de cambio desde " & objAus.Datum
            End If

        Else
            If objEin.Datum <= objAus.Datum Then
                Me.lblInfo.Text = "Umrechnungskurs vom " & objEin.Datum
            Else
                Me.lblInfo.Text = "Umrechnungskurs vom " & objAus.Datum
            End If

        End If

    End Sub

End Class
