''' <summary>
''' Form dient der Werbung für die Vollversion
''' </summary>
Public Class frmAdvertiseFullVersion

    ''' <summary>
    ''' Read only when the captions are built on Load, so it must be set before the form is shown.
    ''' "Expenses" and "Development" select their own feature names, and any other value, including
    ''' Nothing, gets the print-charts wording.
    ''' </summary>
    Public Property FunctionName As String


    Private Sub frmAdvertiseFullVersion_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' All captions and the message are set once here, so changing FunctionName or the language
        ' after Load does not update the visible text.
        Call Set_Language_frmAdvertiseFullVersion()

    End Sub

    Private Sub btnFullVersion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFullVersion.Click
        ' Each known language opens its own help page by relative path, and any other language
        ' value falls back to the German page, matching the German fallback in the caption texts.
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

    Private Sub lklInfos_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lklInfos.LinkClicked
        ' The link shares the button's behaviour. Passing the LinkLabel event args is valid
        ' because LinkLabelLinkClickedEventArgs derives from EventArgs, and the button handler
        ' never reads them.
        Call btnFullVersion_Click(sender, e)
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' Closing needs no cleanup, because the form holds no state beyond its captions.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Methode legt die jeweiligen Sprachen fest.
    ''' </summary>
    Private Sub Set_Language_frmAdvertiseFullVersion()

        ' Every language branch assigns this in all three of its If paths, so the empty start
        ' value never reaches the label.
        Dim strFunction As String = ""

        ' Four cases cover German, English, Spanish and a fallback. Adding a language means adding
        ' a branch here and a matching help page in btnFullVersion_Click.
        Select Case MainOptions.Language

            Case "Deutsch"

                Me.Text = "Vollversion erforderlich..."
                lklInfos.Text = "weitere Infos zu dieser Funktion..."
                btnFullVersion.Text = "Vollversion kaufen für " & FullVersionPrice & " € "
                btnClose.Text = "Schließen"
                'Falls Verteilungsgrafik
                If FunctionName = "Expenses" Then
                    strFunction = "Graphische Verteilung"
                ElseIf FunctionName = "Development" Then
                    strFunction = "Graphische Entwicklung"
                Else
                    strFunction = "Grafik drucken"
                End If
                ' The feature name is wrapped in single quotes. For example, FunctionName
                ' "Development" with German gives "Für die Zusatzfunktion 'Graphische Entwicklung'
                ' ist die Vollversion…".
                lblText.Text = "Für die Zusatzfunktion '" & strFunction & "' ist die Vollversion des Programms erforderlich. Diese kӧnnen Sie für " & FullVersionPrice & " € kaufen."

            Case "English"

                Me.Text = "Full version required..."
                lklInfos.Text = "more infos to this feature..."
                btnFullVersion.Text = "Buy full version for " & FullVersionPrice & " € "
                btnClose.Text = "Close"
                'If graphic distribution
                If FunctionName = "Expenses" Then
                    strFunction = "graphical distribution"
                ElseIf FunctionName = "Development" Then
                    strFunction = "graphical development"
                Else
                    strFunction = "print charts"
                End If
                ' With FunctionName "Expenses" this reads "The supplementary function 'graphical
                ' distribution' requires the full version of this software…".
                lblText.Text = "The supplementary function '" & strFunction & "' requires the full version of this software. You can buy this full version for " & FullVersionPrice & " €."

            Case "Espanol"

                Me.Text = "Se requiere la versión completa..."
                lklInfos.Text = "Más informaciones para ésta característica..."
                btnFullVersion.Text = "Compre la versión completa por " & FullVersionPrice & " € "
                btnClose.Text = "Cerrar"
                'If graphic distribution
                If FunctionName = "Expenses" Then
                    strFunction = "distribución gráfica"
                ElseIf FunctionName = "Development" Then
                    strFunction = "desarrollo gráfico"
                Else
                    strFunction = "imprimir gráficos"
                End If
                lblText.Text = "La función suplementaria '" & strFunction & "' requiere de la versión completa de éste software. Puede comprar la versión completa por " & FullVersionPrice & " €."

            Case Else

                ' Any unrecognised Language value, including Nothing, gets the same German texts
                ' as the "Deutsch" branch, so both branches must be kept in step when texts
                ' change.
                Me.Text = "Vollversion erforderlich..."
                lklInfos.Text = "weitere Infos zu dieser Funktion..."
                btnFullVersion.Text = "Vollversion kaufen für " & FullVersionPrice & " € "
                btnClose.Text = "Schließen"
                'Wenn Default kommt immer der deutsche Text zum Vorschein
                If FunctionName = "Expenses" Then
                    strFunction = "Graphische Verteilung"
                ElseIf FunctionName = "Development" Then
                    strFunction = "Graphische Entwicklung"
                Else
                    strFunction = "Grafik drucken"
                End If
                lblText.Text = "Für die Zusatzfunktion '" & strFunction & "' ist die Vollversion des Programms erforderlich. Diese kӧnnen Sie für " & FullVersionPrice & " € kaufen."

        End Select

    End Sub


End Class
