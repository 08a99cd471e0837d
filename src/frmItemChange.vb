''' <summary>
''' Dialog that edits one entry of the household book. The caller sets TableName and the Item
''' properties before showing it and reads them back after it closes. Only btnOK_Click writes values
''' back, so closing the window any other way leaves the properties as they were passed in.
''' </summary>
Public Class frmItemChange
    ' Klasse:
    ' -----------------------------------------------------------------------------------------------------------------------------
    '
    ' Zweck:
    ' -----------------------------------------------------------------------------------------------------------------------------
    ' In dieser Klasse werden die Einträge des Haushaltsbuchs geändert.
    '
    '
    '      
    ' Prozedur:            Public Property TableName ..........Name der Tabelle des zu ändernden Eintrags
    '                      Public Property ItemCategory .......Eigenschaft Kategorie eines Eintrags
    '                      Public Property ItemSubCategory ....Eigenschaft Unterkategorie eines Eintrags
    '                      Public Property ItemDate ...........Eigenschaft Datum eines Eintrags
    '                      Public Property ItemAmount .........Eigenschaft Betrag eines Eintrags
    '                      Public Property ItemCurrency .......Eigenschaft Währung eines Eintrags
    '                      Private Sub frmItemChange_Load .....Load-Routine zur Steuerung der Formular-Anzeige
    '                      Private Sub cmbCateg_KeyPress ......Prozedur, die beim Drücken der Enter-Taste des Benutzers ausgelöst wird
    '                      Private Sub cmbCateg_SelectedIndexChanged 
    '                            ......................Die Prozedur wird bei Anwahl der cmbCateg-Combobox durch den Benutzer ausgelöst
    '                      Private Sub cmbSubCateg_KeyPress
    '                            ......................Prozedur, die beim Drücken der Enter-Taste des Benutzers ausgelöst wird
    '                      Private Sub dtpDate_KeyPress
    '                            ......................Prozedur, die beim Drücken der Enter-Taste des Benutzers ausgelöst wird
    '                      Private Sub txtAmount_KeyPress
    '                            ......................Prozedur, die beim Drücken der Enter-Taste des Benutzers ausgelöst wird
    '                      Private Sub txtAmount_TextChanged
    '                            ......................Prozedur, die beim Ändern einer Textbox ausgelöst wird
    '                      Private Sub btnOK_Click
    '                            ......................Die Prozedur wird bei Anwahl des Buttons btnOK durch den Benutzer ausgelöst
    '                      Private Sub Set_Language_frmItemChange
    '                            .....................Steuern der sprachabhängigen Bezeichnungen
    '                      Private Sub Set_Categ_frmItemChange
    '                            ......................Die Prozedur legt die Kategorien fest
    '                      Private Sub Set_SubCateg_frmItemChange 
    '                            ......................Die Prozedur legt die Unterkategorien fest 

    ' -----------------------------------------------------------------------------------------------------------------------------
    Public Property TableName() As String       ' Name der Tabelle
        Set(ByVal Value As String)
            ' Only "Income", "ExpFix" and "ExpVar" fill the lists. The same value also picks the
            ' subcategory source each time the category changes.
            _TableName = Value
        End Set
        Get
            TableName = _TableName
        End Get
    End Property
    Public Property ItemCategory() As String    ' Eigenschaft "Kategorie"
        Set(ByVal Value As String)
            _ItemCategory = Value
        End Set
        Get
            ItemCategory = _ItemCategory
        End Get
    End Property
    Public Property ItemSubCategory() As String    ' Eigenschaft "Unterkategorie"
        Set(ByVal Value As String)
            _ItemSubCategory = Value
        End Set
        Get
            ItemSubCategory = _ItemSubCategory
        End Get
    End Property
    ''' <summary>
    ''' ItemDate must be set before the form loads. Load copies it into dtpDate, and a date below
    ''' the picker's MinDate, such as the default of an unset Date, throws
    ''' ArgumentOutOfRangeException.
    ''' </summary>
    Public Property ItemDate() As Date       ' Eigenschaft "Eintragsdatum"
        Set(ByVal Value As Date)
            _ItemDate = Value
        End Set
        Get
            ItemDate = _ItemDate
        End Get
    End Property
    ''' <summary>
    ''' Load shows the amount with two decimals in the current culture; for example, 12.5 becomes
    ''' "12.50" or "12,50". The value read back after OK is whatever CSng makes of the edited text.
    ''' </summary>
    Public Property ItemAmount() As Single   ' Eigenschaft "Betrag"
        Set(ByVal Value As Single)
            _ItemAmount = Value
        End Set
        Get
            ItemAmount = _ItemAmount
        End Get
    End Property
    Public Property ItemCurrency() As String   ' Eigenschaft "Währung"
        Set(ByVal Value As String)
            _ItemCurrency = Value
        End Set
        Get
            ItemCurrency = _ItemCurrency
        End Get
    End Property
    '
    ' -----------------------------------------------------------------------------------------------------------------------------
    Dim _TableName As String
    Dim _ItemCategory As String         ' Eigenschaft Kategorie
    Dim _ItemSubCategory As String      ' Eigenschaft Unterkategorie
    Dim _ItemDate As Date               ' Eigenschaft Datum
    Dim _ItemAmount As Single           ' Eigenschaft Betrag
    Dim _ItemCurrency As String         ' Eigenschaft Währung
    '
    ' -----------------------------------------------------------------------------------------------------------------------------
    Private Sub frmItemChange_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Prozedur:          frmItemChange_Load
        ' -----------------------------------------------------------------------------------------------------------------------------
        ' Zweck:             Load Routine zur Steuerung der Formular-Anzeige
        ' Ziel:              kein Rückgabewert (Sub-Prozedur)
        ' Parameter:         sender As System.Object e As System.EventArgs (Parameter by val)
        ' Aufruf:            wird beim Laden des Formulars ausgelöst
        '      
        '      
        ' -----------------------------------------------------------------------------------------------------------------------------
        '
        ' Sprache einstellen
        ' -----------------------------------------------------------------------------------------------------------------------------
        Call Set_Language_frmItemChange()
        '
        ' -----------------------------------------------------------------------------------------------------------------------------
        ' Kategorien einstellen
        ' -----------------------------------------------------------------------------------------------------------------------------
        If TableName = "Income" Then
            ' The category list has to be filled before the subcategory call, because that call
            ' reads cmbCateg.SelectedIndex. Right after filling, nothing is selected, so the
            ' subcategory call only empties cmbSubCateg here. For any other TableName both lists
            ' stay empty.
            Call Set_Categ_frmItemChange(CategInc)
            Call Set_SubCateg_frmItemChange(CategInc)
        ElseIf TableName = "ExpFix" Then
            Call Set_Categ_frmItemChange(CategExpFix)
            Call Set_SubCateg_frmItemChange(CategExpFix)
        ElseIf TableName = "ExpVar" Then
            Call Set_Categ_frmItemChange(CategExpVar)
            Call Set_SubCateg_frmItemChange(CategExpVar)
        End If
        '
        ' -----------------------------------------------------------------------------------------------------------------------------
        ' Kategorie einsetzen
        ' (wurde sie nicht übergeben, wird "..." eingesetzt)
        ' -----------------------------------------------------------------------------------------------------------------------------
        If ItemCategory <> "" Then
            ' Setting Text to a name that is in the list selects that entry. That raises
            ' SelectedIndexChanged, which refills the subcategory list and preselects its first
            ' entry. This is why the subcategory is written only afterwards; swapping the two
            ' steps would lose the passed-in subcategory.
            cmbCateg.Text = ItemCategory
        Else
            ' "..." is the placeholder for no category. btnOK_Click turns it back into an empty
            ' string, so a category actually named "..." would also come back empty.
            cmbCateg.Text = "..."
        End If
        '
        ' -----------------------------------------------------------------------------------------------------------------------------
        ' Unterkategorie einsetzen
        ' (wurde sie nicht übergeben, wird "..." eingesetzt)
        ' -----------------------------------------------------------------------------------------------------------------------------
        If ItemSubCategory <> "" Then
            cmbSubCateg.Text = ItemSubCategory
        Else
            ' Same placeholder rule as for the category; btnOK_Click maps "..." back to an empty
            ' subcategory.
            cmbSubCateg.Text = "..."
        End If
        '
        ' -----------------------------------------------------------------------------------------------------------------------------
        ' Eintragsdatum einsetzen
        ' -----------------------------------------------------------------------------------------------------------------------------
        dtpDate.Value = ItemDate
        '
        ' -----------------------------------------------------------------------------------------------------------------------------
        ' Betrag einsetzen
        ' -----------------------------------------------------------------------------------------------------------------------------
        txtAmount.Text = Format(ItemAmount, "0.00")
        '
        ' -----------------------------------------------------------------------------------------------------------------------------
        ' Wäherung einsetzen
        ' -----------------------------------------------------------------------------------------------------------------------------
        lblWaehr.Text = ItemCurrency

    End Sub
    '
    ' -----------------------------------------------------------------------------------------------------------------------------
    Private Sub cmbCateg_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbCateg.KeyPress
        ' Prozedur:          cmbCateg_KeyPress
        ' -----------------------------------------------------------------------------------------------------------------------------
        ' Zweck:             Prozedur, die beim Drücken der Enter-Taste des Benutzers ausgelöst wird
        ' Ziel:              kein Rückgabewert (Sub-Prozedur)
        ' Parameter:         sender As Object e As System.Windows.Forms.KeyPressEventArgs (Parameter by val)
        ' Aufruf:            wird durch Drücken einer Taste des Benutzers ausgelöst
        '      
        '      
        ' -----------------------------------------------------------------------------------------------------------------------------
        '
        If e.KeyChar = Microsoft.VisualBasic.ChrW(13) Then      ' Enter-Taste ausgelöst durch den Benutzer
            ' Enter walks the fields in the order category, subcategory, date, amount, and Enter
            ' in the amount field then confirms. This order is kept by the four KeyPress handlers,
            ' not by TabIndex.
            cmbSubCateg.Focus()                                 ' Fokus auf nächstes Feld
        End If
        '
    End Sub
    '
    ' -----------------------------------------------------------------------------------------------------------------------------
    Private Sub cmbCateg_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbCateg.SelectedIndexChanged
        ' Prozedur:          cmbCateg_SelectedIndexChanged
        ' -----------------------------------------------------------------------------------------------------------------------------
        ' Zweck:             Die Prozedur wird bei Anwahl der cmbCateg-Combobox durch den Benutzer ausgelöst
        ' Ziel:              kein Rückgabewert (Sub-Prozedur)
        ' Parameter:         sender As System.Object e As System.EventArgs (Parameter by val)
        ' Aufruf:            wird durch Anwahl der cmbCateg-Combobox durch den Benutzer ausgelöst
        '      
        '      
        ' -----------------------------------------------------------------------------------------------------------------------------
        '
        If TableName = "Income" Then
            '
            ' ----------------------------------------------------------------------------------------------------------
            ' Unterkategorien einander zuordnen
            ' ----------------------------------------------------------------------------------------------------------
            Call Set_SubCateg_frmItemChange(CategInc)
            '
        ElseIf TableName = "ExpFix" Then
            '
            ' ----------------------------------------------------------------------------------------------------------
            ' Unterkategorien einander zuordnen
            ' ----------------------------------------------------------------------------------------------------------
            Call Set_SubCateg_frmItemChange(CategExpFix)
            '
        ElseIf TableName = "ExpVar" Then
            '
            ' ----------------------------------------------------------------------------------------------------------
            ' Unterkategorien einander zuordnen
            ' ----------------------------------------------------------------------------------------------------------
            Call Set_SubCateg_frmItemChange(CategExpVar)
            '
        End If
        '
    End Sub
    '
    ' -----------------------------------------------------------------------------------------------------------------------------
    Private Sub cmbSubCateg_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbSubCateg.KeyPress
        ' Prozedur:          cmbSubCateg_KeyPress
        ' -----------------------------------------------------------------------------------------------------------------------------
        ' Zweck:             Prozedur, die beim Drücken der Enter-Taste des Benutzers ausgelöst wird
        ' Ziel:              kein Rückgabewert (Sub-Prozedur)
        ' Parameter:         sender As Object e As System.Windows.Forms.KeyPressEventArgs (Parameter by val)
        ' Aufruf:            wird durch Drücken einer Taste des Benutzers ausgelöst
        '      
        '      
        ' -----------------------------------------------------------------------------------------------------------------------------
        '
        If e.KeyChar = Microsoft.VisualBasic.ChrW(13) Then              ' Enter-Taste ausgelöst durch den Benutzer
            dtpDate.Focus()                                             ' Fokus auf nächstes Feld
        End If
        '
    End Sub
    '
    ' -----------------------------------------------------------------------------------------------------------------------------
    Private Sub dtpDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtpDate.KeyPress
        ' Prozedur:          dtpDate_KeyPress
        ' -----------------------------------------------------------------------------------------------------------------------------
        ' Zweck:             Prozedur, die beim Drücken der Enter-Taste des Benutzers ausgelöst wird
        ' Ziel:              kein Rückgabewert (Sub-Prozedur)
        ' Parameter:         sender As Object e As System.Windows.Forms.KeyPressEventArgs (Parameter by val)
        ' Aufruf:            wird durch Drücken einer Taste des Benutzers ausgelöst
        '      
        '      
        ' -----------------------------------------------------------------------------------------------------------------------------
        '
        If e.KeyChar = Microsoft.VisualBasic.ChrW(13) Then          ' Enter-Taste ausgelöst durch den Benutzer
            txtAmount.Focus()                                       ' Fokus auf nächstes Feld
        End If
        '
    End Sub
    '
    ' -----------------------------------------------------------------------------------------------------------------------------
    Private Sub txtAmount_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAmount.KeyPress
        ' Prozedur:          txtAmount_KeyPress
        ' -----------------------------------------------------------------------------------------------------------------------------
        ' Zweck:             Prozedur, die beim Drücken der Enter-Taste des Benutzers ausgelöst wird
        ' Ziel:              kein Rückgabewert (Sub-Prozedur)
        ' Parameter:         sender As Object e As System.Windows.Forms.KeyPressEventArgs (Parameter by val)
        ' Aufruf:            wird durch Drücken einer Taste des Benutzers ausgelöst
        '      
        '      
        ' -----------------------------------------------------------------------------------------------------------------------------
        '
        If e.KeyChar = Microsoft.VisualBasic.ChrW(13) Then          ' Enter-Taste ausgelöst durch den Benutzer
            ' Enter in the amount field confirms the dialog just like the OK button. btnOK_Click
            ' reads neither sender nor e, so the key event arguments can be passed through.
            Call btnOK_Click(sender, e)                             ' Prozedur btnOK_Click
        End If
        '
    End Sub
    '
    ' -----------------------------------------------------------------------------------------------------------------------------
    Private Sub txtAmount_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAmount.TextChanged
        ' Prozedur:          txtAmount_TextChanged
        ' -----------------------------------------------------------------------------------------------------------------------------
        ' Zweck:             Prozedur, die beim Ändern einer Textbox ausgelöst wird
        ' Ziel:              kein Rückgabewert (Sub-Prozedur)
        ' Parameter:         sender As Object e As System.EventArgs (Parameter by val)
        ' Aufruf:            wird durch Drücken ändern einer Textbox ausgelöst
        '      
        '      
        ' -----------------------------------------------------------------------------------------------------------------------------
        '
        ' -----------------------------------------------------------------------------------------------------------------------------
        ' Routine zur Kontrolle der Benutzereingaben   (Routine in Modul mdlCheckFunctions hinterlegt)
        ' -----------------------------------------------------------------------------------------------------------------------------
        Dim position As Integer = txtAmount.SelectionStart
        ' The check receives the caret position in position, and the caret is set to that value
        ' afterwards. The value left in position after the call therefore decides where typing
        ' continues.
        Call Kontr_TextBox_Zahl(txtAmount.Text, position)
        txtAmount.SelectionStart = position
        '
    End Sub
    '
    ' -----------------------------------------------------------------------------------------------------------------------------
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Prozedur:          btnOK_Click
        ' -----------------------------------------------------------------------------------------------------------------------------
        ' Zweck:             Die Prozedur wird bei Anwahl des Buttons btnOK durch den Benutzer ausgelöst
        ' Ziel:              kein Rückgabewert (Sub-Prozedur)
        ' Parameter:         sender As System.Object e As System.EventArgs (Parameter by val)
        ' Aufruf:            wird durch Anwahl des Buttons btnOK ausgelöst
        '      
        '      
        ' -----------------------------------------------------------------------------------------------------------------------------
        '
        ' -----------------------------------------------------------------------------------------------------------------------------
        ' Kategorie auswerten
        ' -----------------------------------------------------------------------------------------------------------------------------
        If cmbCateg.Text <> "..." Then
            '
            ItemCategory = cmbCateg.Text
            '
        Else
            '
            ItemCategory = ""
            '
        End If
        '
        ' -----------------------------------------------------------------------------------------------------------------------------
        ' Unterkategorie auswerten
        ' -----------------------------------------------------------------------------------------------------------------------------
        If cmbSubCateg.Text <> "..." Then
            '
            ItemSubCategory = cmbSubCateg.Text
            '
        Else
            '
            ItemSubCategory = ""
            '
        End If
        '
        ' -----------------------------------------------------------------------------------------------------------------------------
        ' Eintragsdatum auswerten
        ' -----------------------------------------------------------------------------------------------------------------------------
        ItemDate = dtpDate.Value
        '
        ' -----------------------------------------------------------------------------------------------------------------------------
        ' Betrag auswerten
        ' -----------------------------------------------------------------------------------------------------------------------------
        If txtAmount.Text <> "" Then
            '
            If CSng(txtAmount.Text) <> 0 Then
                ' Category, subcategory and date have already been written back at this point,
                ' even when the amount is then refused and the dialog stays open. CSng parses with
                ' the current culture and throws InvalidCastException on text that is not a
                ' number; nothing in this procedure catches it. Single keeps only about seven
                ' significant digits, so 12345678.9 is stored as 12345679.
                ItemAmount = CSng(txtAmount.Text)
                '
            Else
                ' Any text that parses to zero is refused: the field is emptied and the dialog
                ' stays open for a new amount. Negative amounts pass. Emptying the field raises
                ' TextChanged, so the input check also runs on the empty text.
                txtAmount.Text = ""                             ' Inhalt von txtAmount löschen
                txtAmount.Focus()                               ' Fokus auf txtAmount
                '
                Exit Sub                                        ' Prozedur verlassen
                '
            End If
            '
        Else
            ' An empty amount is refused in the same way. Only a nonzero amount lets the dialog
            ' close.
            txtAmount.Text = ""                             ' Inhalt von txtAmount löschen
            txtAmount.Focus()                               ' Fokus auf txtAmount
            '
            Exit Sub                                        ' Prozedur verlassen
            '
        End If
        '
        ' -----------------------------------------------------------------------------------------------------------------------------
        ' Formular schließen
        ' -----------------------------------------------------------------------------------------------------------------------------
        Call Me.Close()
        '
    End Sub
    '
    ' -----------------------------------------------------------------------------------------------------------------------------
    Private Sub Set_Language_frmItemChange()
        ' Prozedur:          Set_Language_frmItemChange
        ' -----------------------------------------------------------------------------------------------------------------------------
        ' Zweck:             Die Prozedur steuert die sprachabhängigen Bezeichnungen
        ' Ziel:              kein Rückgabewert (Sub-Prozedur)
        ' Parameter:         keine
        ' Aufruf:            wird beim Laden des Formulars aufgerufen
        '      
        '      
        ' -----------------------------------------------------------------------------------------------------------------------------
        '
        Select Case MainOptions.Language
            '
            Case "Deutsch"
                '
                Me.Text = "Eintrag ӓndern..."
                lblCateg.Text = "Kategorie:"
                lblSubCateg.Text = "Unterkategorie:"
                lblDate.Text = "Datum:"
                lblAmount.Text = "Betrag:"
                '
            Case "English"
                '
                Me.Text = "Change item..."
                lblCateg.Text = "Category:"
                lblSubCateg.Text = "Sub category:"
                lblDate.Text = "Date:"
                lblAmount.Text = "Amount:"
                '
            Case "Espanol"
                '
                Me.Text = "Cambio de elemento..."
                lblCateg.Text = "Categoría:"
                lblSubCateg.Text = "Sub categoría:"
                lblDate.Text = "Fecha:"
                lblAmount.Text = "Cantidad:"
                '
            Case Else
                '
                Me.Text = "Eintrag ӓndern..."
                ' Any language value other than the three cases gets the German texts. The names
                ' must match exactly, including "Espanol" written without a tilde.
                lblCateg.Text = "Kategorie:"
                lblSubCateg.Text = "Unterkategorie:"
                lblDate.Text = "Datum:"
                lblAmount.Text = "Betrag:"
                '
        End Select
        '
    End Sub
    '
    ' -----------------------------------------------------------------------------------------------------------------------------
    Private Sub Set_Categ_frmItemChange(ByVal Category As Categ())
        '
        ' ----------------------------------------------------------------------------------------------------------------------------
        ' Die Prozedur legt die Kategorien fest
        '
        ' Prozedur:          Set_Categ_frmItemChange
        ' -----------------------------------------------------------------------------------------------------------------------------
        ' Zweck:             Die Prozedur legt die Kategorien fest
        ' Ziel:              kein Rückgabewert (Sub-Prozedur)
        ' Parameter:         Category (Parameter by val)
        ' Aufruf:            wird beim Laden des Formulars ausgelöst
        '      
        '      
        ' -----------------------------------------------------------------------------------------------------------------------------
        '
        ' -----------------------------------------------------------------------------------------------------------------------------
        ' Combobox initialisieren
        ' -----------------------------------------------------------------------------------------------------------------------------
        Dim en_Categ As Integer = 0             ' Zählerabschnitt für Kategorien
        ' Clearing the items also resets SelectedIndex to -1. With no array, or an empty one whose
        ' UBound is -1, the list stays empty.
        cmbCateg.Items.Clear()                      ' Combobox löschen
        '
        If Not IsNothing(Category) Then
            '
            For en_Categ = 0 To UBound(Category)
                '
                cmbCateg.Items.Add(Category(en_Categ).Name)
                '
            Next
            '
        End If
        '
    End Sub
    '
    ' -----------------------------------------------------------------------------------------------------------------------------
    Private Sub Set_SubCateg_frmItemChange(ByVal Category As Categ())
        '
        ' ----------------------------------------------------------------------------------------------------------------------------
        ' Die Prozedur legt die Unterkategorien fest
        '
        ' Prozedur:          Set_SubCateg_frmItemChange
        ' -----------------------------------------------------------------------------------------------------------------------------
        ' Zweck:             Die Prozedur legt die Unterkategorien fest
        ' Ziel:              kein Rückgabewert (Sub-Prozedur)
        ' Parameter:         Category (Parameter by val)
        ' Aufruf:            wird bei Auswahl der Kategorie ausgelöst
        '      
        '      
        ' -----------------------------------------------------------------------------------------------------------------------------
        ' Deklarationsteil
        ' -----------------------------------------------------------------------------------------------------------------------------
        Dim en_Categ As Integer = 0             ' Zählerabschnitt für Kategorien
        ' The position in cmbCateg is used directly as the index into Category. This holds only
        ' while cmbCateg was filled from the same array in the same order, as
        ' Set_Categ_frmItemChange does.
        Dim index As Integer = 0                ' Index der gewählten Kategorie
        Dim SubCateg As String = ""             ' String für eine Unterkategorie jedes Eintrags
        '
        ' -----------------------------------------------------------------------------------------------------------------------------
        ' Combobox initialisieren
        ' -----------------------------------------------------------------------------------------------------------------------------
        cmbSubCateg.Items.Clear()               ' Combobox löschen
        '
        If Not IsNothing(Category) And cmbCateg.SelectedIndex > -1 Then
            '
            ' Index (Nr. der Kategorie) festlegen
            index = cmbCateg.SelectedIndex
            '
            If index > -1 And index <= UBound(Category) Then
                '
                ' ----------------------------------------------------------------------------------------------------------------
                ' Unterkategorien festlegen
                ' ----------------------------------------------------------------------------------------------------------------
                SubCateg = Category(index).SubCateg(0)      ' Unterkategorie eintragen
                ' Each subcategory array ends with an entry "break", and reading stops there. An
                ' array without that entry is read past its end, and the indexing then throws
                ' IndexOutOfRangeException. If the first entry is "break", the list stays empty
                ' and the box shows the "..." placeholder.
                en_Categ = 0                                ' erstes Feld im Bereich 0 ... x
                '
                Do Until SubCateg = "break"                 ' bis Ende des Unterkat.-Bereichs
                    '
                    cmbSubCateg.Items.Add(SubCateg)         ' Unterkategorie eintragen
                    en_Categ = en_Categ + 1
                    ' Here en_Categ counts subcategories, not categories. It is both the next read
                    ' position and the number of entries added so far.
                    SubCateg = Category(index).SubCateg(en_Categ)
                    '
                Loop
                '
                If cmbSubCateg.Items.Count > 0 Then
                    ' Every change of category replaces whatever the subcategory box showed,
                    ' including text the user typed, with the first subcategory of the new
                    ' category.
                    cmbSubCateg.Text = CStr(cmbSubCateg.Items(0))
                Else
                    cmbSubCateg.Text = "..."
                End If
                '
            End If
            '
        End If
        '
    End Sub
    '
End Class
