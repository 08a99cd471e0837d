''' <summary>
''' Window for the shopping list held in mdlDataInOut.TableShoppingList, with the item name in
''' column 0 and the remark or amount in column 1. It also keeps the stored item names used for
''' suggestions and the learned order.
''' </summary>
Public Class frmShoppingList

    'Das ist das Formular für die Einkaufsliste.

    Private BemZeigenAbbr As Boolean = False

    ''' <summary>
    ''' The stored list is read before the grid is built, because Anzeige_Tabelle_EinkListe copies
    ''' from TableShoppingList. The main window's button is disabled so this window is not opened a
    ''' second time from there.
    ''' </summary>
    Private Sub frmShoppingList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Die gespeicherte Einkaufsliste einlesen...
        EinkListe_Read()
        ' ...die Artikel einlesen.
        EinkListeArtikel_Read()
        ' Die Sortierungs-Reihenfolge einlesen.
        EinkListeReihenfolge_Read()

        'Fenster-Sprache anpassen...
        Sprache_Einstellen_EinkListe()

        ' Den Shopping-List-Button im Hauptfenster deaktivieren...
        mdlDataInOut.FormMain.btnShoppingList.Enabled = False

        ' Die Tabelle formatieren...
        Anzeige_Tabelle_EinkListe()

    End Sub

    Private Sub frmShoppingList_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Den Shopping-List-Button im Hauptfenster wieder aktivieren...
        mdlDataInOut.FormMain.btnShoppingList.Enabled = True
    End Sub

    Private Sub txtNeuerEintr_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNeuerEintr.KeyPress
        ' Tasten-Abfrage BACKSPACE gedrückt?
        If e.KeyChar = Chr(8) Then
            ' The flag stops Artikel_Vorschlagen from refilling the text right after the user
            ' deletes a suggested tail. It is cleared only when an entry is added.
            BemZeigenAbbr = True
        Else
            ' Tasten-Abfrage ENTER gedrückt?
            If e.KeyChar = Chr(13) Then
                ' Enter adds the entry. Both fields are then empty, so the KeyUp that follows
                ' makes no suggestion.
                cmdHinzufuegen_Click(sender, e)
            End If
        End If
    End Sub

    Private Sub txtNeuerEintr_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNeuerEintr.KeyUp
            ' Wenn Text eingegeben wurde und gespeicherte Artikel verwendet werden...
            ' ...einen passenden Artikelnamen vorschlagen.
            If txtNeuerEintr.Text <> "" And mdlDataInOut.MainOptions.ShoppingListItems = True Then
                ' This runs on key release, so the text already holds the new character.
                Artikel_Vorschlagen(txtNeuerEintr)
            End If
    End Sub

    Private Sub txtBemerkung_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBemerkung.KeyPress
        ' Enter gedrückt?
        If e.KeyChar = Chr(13) Then
            ' Enter in the remark field adds the entry as well.
            cmdHinzufuegen_Click(sender, e)
        End If
    End Sub

    Private Sub cmdRauf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRauf.Click
        Dim graph_tmp As Integer = -1
        Dim i As Integer
        Dim NeueZeile As DataRow
        Dim LoeschZeile As DataRow

        ' Gibt es mehr als eine Zeile?
        If mdlDataInOut.TableShoppingList.Rows.Count > 1 Then
            ' Eintrag markiert?
            For i = 0 To mdlDataInOut.TableShoppingList.Rows.Count - 1
                ' Grid row i is taken as table row i. This holds because the grid is rebuilt from
                ' TableShoppingList after every change and its sorting is off. Only the first
                ' selected row is moved.
                If grdEinkListe.Rows(i).Selected Then
                    graph_tmp = i
                    Exit For
                End If
            Next

            ' Eintrag nach oben verschieben
            ' (in Tabellen Zeil´ nicht tauschen,
            ' sondern zw. gewählte und höhere Zeile einfügen...)
            If graph_tmp > 0 Then
                ' Neue Zeile vor Original-Zeile einfügen...
                NeueZeile = mdlDataInOut.TableShoppingList.NewRow
                ' Only columns 0 and 1 are copied to the new row, so any further column would be
                ' lost on a move.
                NeueZeile.Item(0) = mdlDataInOut.TableShoppingList.Rows(graph_tmp).Item(0)
                NeueZeile.Item(1) = mdlDataInOut.TableShoppingList.Rows(graph_tmp).Item(1)
                ' Original-Zeile Löschen...
                LoeschZeile = mdlDataInOut.TableShoppingList.Rows(graph_tmp)
                mdlDataInOut.TableShoppingList.Rows.Remove(LoeschZeile)
                ' Neue Zeile in der Tabelle einfügen...
                mdlDataInOut.TableShoppingList.Rows.InsertAt(NeueZeile, graph_tmp - 1)

                ' The grid is rebuilt so its rows again match the table before the moved row is
                ' selected.
                Anzeige_Tabelle_EinkListe() ' bzw. neuer Aufbau der TableView --> s. ganz unten

                ' In der Tabellenansicht die  eine Zeile nach oben gerückte Zeile markieren...
                grdEinkListe.Rows(0).Selected = False       ' Sonst bleibt die Selektion von Zeile 0 immer einfach bestehen
                ' graph_tmp is above 0 here, so graph_tmp - 1 is a valid row.
                grdEinkListe.Rows(graph_tmp - 1).Selected = True
            End If
        End If
    End Sub

    Private Sub cmdRunter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRunter.Click
        Dim graph_tmp As Integer = -1
        Dim NeueZeile As DataRow
        Dim LoeschZeile As DataRow
        Dim i As Integer

        ' Gibt es mehr als eine Zeile?
        If mdlDataInOut.TableShoppingList.Rows.Count > 1 Then
            ' Eintrag markiert?
            For i = 0 To mdlDataInOut.TableShoppingList.Rows.Count - 1
                ' As when moving up, grid index equals table index, and only the topmost selected
                ' row moves.
                If grdEinkListe.Rows(i).Selected Then
                    graph_tmp = i
                    Exit For
                End If
            Next

            ' Eintrag nach unten verschieben
            ' (in Tabellen Zeil´ nicht tauschen,
            ' sondern Zeilen nach oben "hochrutschen" lassen...)
            If graph_tmp > -1 And graph_tmp < mdlDataInOut.TableShoppingList.Rows.Count - 1 Then
                ' Neue Zeile mit den Werten der Original-Zeile anlegen...
                NeueZeile = mdlDataInOut.TableShoppingList.NewRow
                NeueZeile.Item(0) = mdlDataInOut.TableShoppingList.Rows(graph_tmp).Item(0)
                NeueZeile.Item(1) = mdlDataInOut.TableShoppingList.Rows(graph_tmp).Item(1)
                ' Original-Zeile Löschen...
                LoeschZeile = mdlDataInOut.TableShoppingList.Rows(graph_tmp)
                mdlDataInOut.TableShoppingList.Rows.Remove(LoeschZeile)
                ' Neue Zeile in der Tabelle einfügen...
                mdlDataInOut.TableShoppingList.Rows.InsertAt(NeueZeile, graph_tmp + 1)

                Anzeige_Tabelle_EinkListe() ' bzw. neuer Aufbau der TableView --> s. ganz unten

                ' In der Tabellenansicht die  eine Zeile nach unten gerückte Zeile markieren...
                grdEinkListe.Rows(0).Selected = False       ' Sonst bleibt die Selektion von Zeile 0 immer einfach bestehen
                ' The guard above leaves the last row in place, so graph_tmp + 1 is always an
                ' existing row.
                grdEinkListe.Rows(graph_tmp + 1).Selected = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Deletes every selected row. The selected values are copied first. Then, for each copy, the
    ''' first table row with the same item and remark is removed, so indexes shifting during removal
    ''' do not matter.
    ''' </summary>
    Private Sub cmdLoeschen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLoeschen.Click
        Dim LoeschZeilen As DataRow() = Nothing
        Dim AnzahlMarkierteZeilen As Integer
        Dim i, k As Integer
        Dim j As Integer

        If mdlDataInOut.TableShoppingList.Rows.Count > 0 Then
            ' Zu löschende Einträge suchen
            AnzahlMarkierteZeilen = 0
            Dim loeschzeil As DataRow

            For i = 0 To mdlDataInOut.TableShoppingList.Rows.Count - 1
                If grdEinkListe.Rows(i).Selected Then
                    If AnzahlMarkierteZeilen = 0 Then
                        ReDim LoeschZeilen(0)
                    Else
                        ReDim Preserve LoeschZeilen(AnzahlMarkierteZeilen)
                    End If
                    ' Copies are used instead of references, because rows are looked up again by
                    ' content after earlier removals.
                    LoeschZeilen(UBound(LoeschZeilen)) = mdlDataInOut.TableShoppingList.NewRow
                    LoeschZeilen(UBound(LoeschZeilen)).Item(0) = mdlDataInOut.TableShoppingList.Rows(i).Item(0)
                    LoeschZeilen(UBound(LoeschZeilen)).Item(1) = mdlDataInOut.TableShoppingList.Rows(i).Item(1)
                    AnzahlMarkierteZeilen = AnzahlMarkierteZeilen + 1

                End If
            Next

            ' Zeilen, die gelöscht werden sollen,
            If Not IsNothing(LoeschZeilen) Then
                For j = 0 To UBound(LoeschZeilen)
                    ' Suchen...
                    If mdlDataInOut.TableShoppingList.Rows.Count > 0 Then
                        For k = 0 To mdlDataInOut.TableShoppingList.Rows.Count - 1
                            If mdlDataInOut.TableShoppingList.Rows(k).Item(0) = LoeschZeilen(j).Item(0) And mdlDataInOut.TableShoppingList.Rows(k).Item(1) = LoeschZeilen(j).Item(1) Then
                                ' ... und löschen!
                                loeschzeil = mdlDataInOut.TableShoppingList.Rows(k)
                                mdlDataInOut.TableShoppingList.Rows.Remove(loeschzeil)
                                ' Only one row is removed per copy. Of several equal rows, as many
                                ' go as were selected.
                                Exit For
                            End If
                        Next
                    End If
                Next
            End If

            ' Tabelle neu anzeigen
            Anzeige_Tabelle_EinkListe()
        End If
    End Sub

    ''' <summary>
    ''' An empty item name does nothing; the remark may be empty.
    ''' </summary>
    Private Sub cmdHinzufuegen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHinzufuegen.Click
        Dim Einfgindex As Integer
        Dim NeueZeile As DataRow

        ' Artikelname eingegeben?
        If txtNeuerEintr.Text <> "" Then
            ' Wir bestimmen den Index, an dem der neue Eintrag
            ' in die Liste eingefügt werden soll.
            ' (-1, oder der Index an dem der neue Eintrag eingefügt werden soll...)
            Einfgindex = IndexArtikelEinfg(txtNeuerEintr.Text)

            ' Der Index wird nur ausgewertet,
            ' wenn die gespeicherte Reihenfolge eine Position für den Eintrag ergibt.
            ' In diesem Fall fügen wir den neuen Eintrag an der vom Index bestimmten Stelle ein:
            If Einfgindex > -1 Then
                ' Neue Zeile...
                NeueZeile = mdlDataInOut.TableShoppingList.NewRow
                NeueZeile.Item(0) = txtNeuerEintr.Text
                NeueZeile.Item(1) = txtBemerkung.Text
                ' Neue Zeile nach Einfgindex-Wert an der entsprechenden Stelle einfügen, falls schon Zeilen existieren
                If mdlDataInOut.TableShoppingList.Rows.Count > 0 Then
                    ' Einfgindex is 0 or more only when the list already has rows, so the new row
                    ' goes in front of the row found.
                    mdlDataInOut.TableShoppingList.Rows.InsertAt(NeueZeile, Einfgindex)
                Else
                    ' Ansonsten normal im Anschluss der Liste einfügen (ist die erste Zeile)
                    mdlDataInOut.TableShoppingList.Rows.Add(NeueZeile)
                End If

            Else
                ' Ansonsten fügen wir den neuen Eintrag am Ende an.
                ' Neue Zeile hinzufügen...
                NeueZeile = mdlDataInOut.TableShoppingList.NewRow
                NeueZeile.Item(0) = txtNeuerEintr.Text
                NeueZeile.Item(1) = txtBemerkung.Text
                ' Neue Zeile ans Ende der Tabelle einfügen...
                mdlDataInOut.TableShoppingList.Rows.Add(NeueZeile)
            End If

            ' Artikelnamen speichern
            If mdlDataInOut.MainOptions.ShoppingListItems Then
                ' Names are stored exactly as typed.
                Speichern_ArtikelNamen(txtNeuerEintr.Text)
            End If

            ' Tabellendarstellung refreshen
            Anzeige_Tabelle_EinkListe()
            txtNeuerEintr.Text = ""
            txtBemerkung.Text = ""
            txtNeuerEintr.Focus()
            ' Clears the Backspace flag, so suggestions start again for the next entry.
            BemZeigenAbbr = False
        End If

    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        ' The order is learned from the list as shown before it is written, so moves made with the
        ' arrow buttons change where items are placed later.
        If mdlDataInOut.MainOptions.ShoppingListOrder = True Then
            ReihenfolgeSpeichern_EinkListe()
            mdlDataInOut.EinkListeReihenfolge_Write()
        End If

        If mdlDataInOut.MainOptions.ShoppingListItems = True Then
            EinkListeArtikel_Write()
        End If

        ' The list itself is written regardless of the options.
        EinkListe_Write()

        ' Closing raises FormClosed, which enables the main window's button again.
        Me.Close()
    End Sub

    Private Sub cmdDrucken_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDrucken.Click
        ' An empty list shows a message instead of the print dialog.
        If mdlDataInOut.TableShoppingList.Rows.Count > 0 Then
            ' Dokumentnamen in Abhängigkeit zu aktueller Sprache
            Select Case mdlDataInOut.MainOptions.Language
                Case "Deutsch"
                    prtDocEinkListe.DocumentName = "Einkaufsliste"
                Case "English"
                    prtDocEinkListe.DocumentName = "ShoppingList"
                Case "Espanol"
                    prtDocEinkListe.DocumentName = "ListaDeCompras "
                ' Unknown languages fall back to German, as everywhere in this window.
                Case Else
                    prtDocEinkListe.DocumentName = "Einkaufsliste"
            End Select

            ' Printer Dialog aufrufen...
            dlgPrintEinkListe.Document = prtDocEinkListe

            ' Wenn "Drucken" geklickt wurde...
            If dlgPrintEinkListe.ShowDialog = DialogResult.OK Then
                ' Ausdruck starten
                prtDocEinkListe.Print()
            End If

        Else
            ' Meldung ausgeben, wenn keine Datensätze vorhanden sind.
            Select Case mdlDataInOut.MainOptions.Language
                Case "Deutsch"
                    MsgBox("Keine Daten zum drucken vorhanden.", , mdlDataInOut.MsgTitle)
                Case "English"
                    MsgBox("No data available for printing.", , mdlDataInOut.MsgTitle)
                Case "Espanol"
                    MsgBox("No hay datos disponibles para imprimir.", , mdlDataInOut.MsgTitle)
                Case Else
                    MsgBox("Keine Daten zum drucken vorhanden.", , mdlDataInOut.MsgTitle)
            End Select
        End If
    End Sub

    Private Sub Sprache_Einstellen_EinkListe()
        Select Case mdlDataInOut.MainOptions.Language
            Case "Deutsch"
                ' Formular Titel
                Me.Text = "Einkaufsliste"

                ' Buttons
                cmdHinzufuegen.Text = "Hinzufügen"

                ' Groupboxen
                grpEintrag.Text = "Neuer Eintrag"

                ' Labels
                lblBemerkung.Text = "Bemerkung / Menge:"

                ' Tooltips
                ttpHelp.SetToolTip(pnlHilfe, "Diese Einkaufsliste merkt sich die von Ihnen eingegebene " & vbLf _
                & "Reihenfolge der Artikel und ordnet die Einträge zu späteren " & vbLf _
                & "Zeitpunkten dann automatisch...")

            Case "English"
                ' Formular Titel
                Me.Text = "Shopping list"

                ' Buttons
                cmdHinzufuegen.Text = "Add"

                ' Groupboxen
                grpEintrag.Text = "New entry"

                ' Labels
                lblBemerkung.Text = "Remark / Amount:"

                ' Tooltips
                ttpHelp.SetToolTip(pnlHilfe, "This shopping list saves the sequence of " & vbLf _
                & "items you enter and arranges the list " & vbLf _
                & "accordingly at a later point in time...")

            Case "Espanol"
                ' Formular Titel
                Me.Text = "Lista de compras"

                ' Buttons
                cmdHinzufuegen.Text = "Agregar"

                ' Groupboxen
                grpEintrag.Text = "Nueva entrada"

                ' Labels
                lblBemerkung.Text = "Observación / cantidad:"

                ' Tooltips
                ttpHelp.SetToolTip(pnlHilfe, "Esta lista de compras guarda la secuencia de " & vbLf _
                & "elementos ingresados y arregla la lista de acuerdo a un punto de tiempo anterior...")

            ' Any other language value gets the German texts.
            Case Else
                ' Formular Titel
                Me.Text = "Einkaufsliste"

                ' Buttons
                cmdHinzufuegen.Text = "Hinzufügen"

                ' Groupboxen
                grpEintrag.Text = "Neuer Eintrag"

                ' Labels
                lblBemerkung.Text = "Bemerkung / Menge:"

                ' Tooltips
                ttpHelp.SetToolTip(pnlHilfe, "Diese Einkaufsliste merkt sich die von Ihnen eingegebene " & vbLf _
                & "Reihenfolge der Artikel und ordnet die Einträge zu späteren " & vbLf _
                & "Zeitpunkten dann automatisch...")
        End Select
    End Sub

    ''' <summary>
    ''' Rebuilds the display table on every call, with headers in the current language. The grid is
    ''' bound to this copy, never to TableShoppingList, and the row order matches it.
    ''' </summary>
    Private Sub Anzeige_Tabelle_EinkListe()
        Dim i As Integer

        '  Tabelle in Grid einfügen...
        mdlDataInOut.TableShoppingListView = New System.Data.DataTable("ShoppingListView")

        ' Tabellenkopfeinträge abhängig zu aktueller Sprache
        Select Case mdlDataInOut.MainOptions.Language
            Case "Deutsch"
                mdlDataInOut.TableShoppingListView.Columns.Add("Artikel")
                mdlDataInOut.TableShoppingListView.Columns.Add("Bemerk./Menge")
            Case "English"
                mdlDataInOut.TableShoppingListView.Columns.Add("Item")
                mdlDataInOut.TableShoppingListView.Columns.Add("Rem./Amount")
            Case "Espanol"
                mdlDataInOut.TableShoppingListView.Columns.Add("Elemento")
                mdlDataInOut.TableShoppingListView.Columns.Add("Observ./cantidad")
            Case Else
                mdlDataInOut.TableShoppingListView.Columns.Add("Artikel")
                mdlDataInOut.TableShoppingListView.Columns.Add("Bemerk./Menge")
        End Select

        ' Tabellen-Datensätze einfügen
        If Not IsNothing(mdlDataInOut.TableShoppingList) Then
            If mdlDataInOut.TableShoppingList.Rows.Count > 0 Then
                Dim NewRow As DataRow

                For i = 0 To mdlDataInOut.TableShoppingList.Rows.Count - 1
                    ' Neuen Datensatz in die Anzeige-Tabelle einfügen
                    NewRow = mdlDataInOut.TableShoppingListView.NewRow
                    NewRow.Item(0) = mdlDataInOut.TableShoppingList.Rows(i).Item(0)
                    NewRow.Item(1) = mdlDataInOut.TableShoppingList.Rows(i).Item(1)
                    mdlDataInOut.TableShoppingListView.Rows.Add(NewRow)
                Next
            End If
        End If


        ' Columns exist only after binding, so widths and sort modes are set afterwards.
        grdEinkListe.DataSource = mdlDataInOut.TableShoppingListView

        ' Spaltenbreite ändern
        grdEinkListe.Columns(0).Width = 185
        ' 185 + 110 fit within the 323-wide grid.
        grdEinkListe.Columns(1).Width = 110

        ' Sortieren der Spalten abschalten...
        grdEinkListe.Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable
        ' With sorting off, grid row i stays table row i, which the move and delete buttons rely
        ' on.
        grdEinkListe.Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
    End Sub

    ''' <summary>
    ''' Returns the list index to insert Artikel before, or -1 to append. It looks up Artikel in the
    ''' stored order, then walks the names after it until one is found in the current list. Example:
    ''' order Brot,Milch,Käse,Obst and list Brot,Obst. Adding Milch, Käse is absent and Obst is at
    ''' index 1, so 1 is returned and Milch lands between Brot and Obst. The result is -1 when the
    ''' list is empty, no order exists, Artikel is not stored, Artikel is the last stored name, or
    ''' no later name is in the list.
    ''' </summary>
    Private Function IndexArtikelEinfg(ByRef Artikel As String) As Integer
        Dim IdxGefundenOrd As Integer = -1
        Dim IdxEinfg As Integer = -1
        Dim j, k As Integer

        ' Wenn die Liste vorhanden ist...
        If Not IsNothing(mdlDataInOut.TableShoppingList) Then
            ' Nur wenn eine Reihenfolge gespeichert ist und die Liste bereits Einträge enthält...
            If Not IsNothing(mdlDataInOut.ShoppingListOrder) And mdlDataInOut.TableShoppingList.Rows.Count > 0 Then
                ' Zu suchende Zeile in der Reihenfolge-Array finden
                ' (Ausstieg, wenn gefunden...)
                For j = 0 To UBound(mdlDataInOut.ShoppingListOrder)
                    If Artikel = mdlDataInOut.ShoppingListOrder(j) Then
                        IdxGefundenOrd = j
                        Exit For
                    End If
                Next

                ' Die in der Reihenfolge nachfolgenden Artikel in der aktuellen Liste suchen.
                ' (Ausstieg, wenn gefunden...)
                If IdxGefundenOrd > -1 And IdxGefundenOrd < UBound(mdlDataInOut.ShoppingListOrder) Then
                    For j = IdxGefundenOrd + 1 To UBound(mdlDataInOut.ShoppingListOrder)
                        For k = 0 To mdlDataInOut.TableShoppingList.Rows.Count - 1
                            If mdlDataInOut.TableShoppingList.Rows(k).Item(0) = mdlDataInOut.ShoppingListOrder(j) Then
                                ' Der Index des gefundenen Eintrags ist der Einfg-Index:
                                ' der neue Eintrag wird vor diesem Eintrag eingefügt...
                                IdxEinfg = k
                                Exit For
                            End If
                        Next
                        ' Stops at the nearest successor in the stored order, not at the one
                        ' nearest the top of the list.
                        If IdxEinfg > -1 Then
                            Exit For
                        End If
                    Next
                End If
            End If
        End If

        Return IdxEinfg
    End Function

    ''' <summary>
    ''' Learns the order from the list as it now stands. For each row, LstIdx is its place in the
    ''' stored order and OrdIdx is the smallest stored place of any row below it. The row is moved
    ''' in front of OrdIdx when it stands behind it. Example: with order A,B,C and list C,A, C (2)
    ''' moves before A (0), giving C,A,B. A then has no rows below, so it goes to the end, giving
    ''' C,B,A.
    ''' </summary>
    Private Sub ReihenfolgeSpeichern_EinkListe()
        Dim LstIdx As Integer
        Dim i, j, k, OrdIdx As Integer

        If mdlDataInOut.TableShoppingList.Rows.Count > 0 Then
            If IsNothing(mdlDataInOut.ShoppingListOrder) Then
                ' Wenn noch keine Reihenfolg besteht...
                ' ... bereits vorhandene Einträge in der Reihnfolge speichern
                For i = 0 To mdlDataInOut.TableShoppingList.Rows.Count - 1
                    ' On the first save the order is simply the list names from top to bottom,
                    ' duplicates included.
                    If i = 0 Then
                        ReDim mdlDataInOut.ShoppingListOrder(0)
                    Else
                        ReDim Preserve mdlDataInOut.ShoppingListOrder(UBound(mdlDataInOut.ShoppingListOrder) + 1)
                    End If
                    mdlDataInOut.ShoppingListOrder(UBound(mdlDataInOut.ShoppingListOrder)) = mdlDataInOut.TableShoppingList.Rows(i).Item(0)
                Next

            Else
                ' Wenn schon Einträge in der Reihnfolge gespeichert sind...
                ' ... Reihnfolge entsprechend der tatsächlichen darstellung anpassen.
                For i = 0 To mdlDataInOut.TableShoppingList.Rows.Count - 1
                    ' Reihnfolge aktualisieren für jeden Eintrag, der noch nicht in der Reihenfolge-Liste richtig steht...
                    LstIdx = -1
                    OrdIdx = -1

                    For j = 0 To UBound(mdlDataInOut.ShoppingListOrder)
                        ' Index des zu suchenden Eintrags in der Reihenfolge-Liste...
                        If mdlDataInOut.TableShoppingList.Rows(i).Item(0) = mdlDataInOut.ShoppingListOrder(j) Then
                            LstIdx = j
                            Exit For
                        End If
                    Next

                    ' Für alle Einträge, die in der Liste unterhalb des aktuellen Eintrags stehen,
                    ' den kleinsten Index in der Reihenfolge-Liste suchen.
                    ' (falls kein solcher Eintrag gefunden wird, bleibt OrdIdx = -1)
                    If i < mdlDataInOut.TableShoppingList.Rows.Count - 1 Then
                        ' Rows are matched by name only, and the first match in the order is
                        ' taken, so a name stored twice counts at its first place.
                        For j = i + 1 To mdlDataInOut.TableShoppingList.Rows.Count - 1
                            For k = 0 To UBound(mdlDataInOut.ShoppingListOrder)
                                If mdlDataInOut.TableShoppingList.Rows(j).Item(0) = mdlDataInOut.ShoppingListOrder(k) Then
                                    ' Der zu suchende Eintrag wird gefunden...
                                    If OrdIdx = -1 Or k < OrdIdx Then
                                        OrdIdx = k
                                    End If
                                    Exit For
                                End If
                            Next
                        Next
                    End If

                    ' Einen Eintrag nur Ändern, wenn Ordnungs-Unterschiede zu bestehenden Einträgen bestehen
                    If LstIdx > -1 Then
                        ' OrdIdx stays -1 when no row below is in the stored order. Then LstIdx >
                        ' OrdIdx always holds, so such a row is moved to the end of the order.
                        If LstIdx > OrdIdx And mdlDataInOut.TableShoppingList.Rows.Count > 1 Then
                            ' " LstIdx > OrdIdx " bedeutet: Der Eintrag steht in der Reihenfolge-Liste hinter einem nachfolgenden Eintrag...
                            ' "TableShoppingList.Rows.Count > 1" --> Bewegung nur möglich, wenn Anzahl > 1...
                            Reihenfolge_Umsortieren(LstIdx, OrdIdx, mdlDataInOut.TableShoppingList.Rows(i).Item(0))
                        End If
                    Else
                        ' oder ist LstIdx = -1 --> Eintrag einfügen (wenn der gesuchte Eintrag noch nicht gefunden wurde...
                        Reihenfolge_Umsortieren(-1, OrdIdx, mdlDataInOut.TableShoppingList.Rows(i).Item(0))
                    End If
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Removes the entry at IdxErsetzen when it is above -1, then puts EintragName in front of
    ''' position IdxEinf, or at the end when IdxEinf is -1. Callers pass either IdxErsetzen = -1 or
    ''' IdxErsetzen &gt; IdxEinf, so removing the old slot never shifts the insert position.
    ''' Example: order A,B,C,D with IdxErsetzen 2, IdxEinf 1 and name C gives A,C,B,D.
    ''' </summary>
    Private Sub Reihenfolge_Umsortieren(ByVal IdxErsetzen As Integer, ByVal IdxEinf As Integer, ByVal EintragName As String)
        Dim LstToMove(0) As String
        Dim j As Integer

        '
        ' 1. Schritt:
        '
        ' Die Reihnfolge-Liste muss umsortiert werden...
        ' Zu diesem Zweck werden die Einträge in die
        ' String-Array (=LstToMove) Zeile für Zeile kopiert,umsortiert und wieder ins Orriginal-Array
        ' zurückkopiert. Löschen geht damit automatisch (der Eintrag der gelöscht werden soll wird einfach
        ' nicht kopiert.
        '
        ' Wenn IdxErsetzen > -1, dann den Eintrag bei IdxErsetzen weglassen....
        If IdxErsetzen > -1 Then
            For j = 0 To UBound(mdlDataInOut.ShoppingListOrder)
                ' Den zu ersetzenden Wert einfach weglassen (=löschen)...
                If IdxErsetzen <> j Then
                    If j = 0 Or (j = 1 And IdxErsetzen = 0) Then
                        ReDim LstToMove(0)
                    Else
                        ReDim Preserve LstToMove(UBound(LstToMove) + 1)
                    End If
                    LstToMove(UBound(LstToMove)) = mdlDataInOut.ShoppingListOrder(j)
                End If
            Next

            ' Und die verbliebenen Einträge zeilenweise
            ' in das ursprüngliche Reihenfolge-Array kopieren...
            For j = 0 To UBound(LstToMove)
                If j = 0 Then
                    ReDim mdlDataInOut.ShoppingListOrder(0)
                Else
                    ReDim Preserve mdlDataInOut.ShoppingListOrder(j)
                End If
                mdlDataInOut.ShoppingListOrder(j) = LstToMove(j)
            Next
        Else
            ' Wenn nur eingefügt (kein löschen) werden soll...
            ' in die LstToMove Zeile kopieren...
            For j = 0 To UBound(mdlDataInOut.ShoppingListOrder)
                If j = 0 Then
                    ReDim LstToMove(0)
                Else
                    ReDim Preserve LstToMove(UBound(LstToMove) + 1)
                End If
                LstToMove(UBound(LstToMove)) = mdlDataInOut.ShoppingListOrder(j)
            Next
        End If

        '
        ' 2. Schritt:
        '
        ' In der ursprünglichen Reihenfolge-Liste jetzt den gewünschten
        ' Eintrag einfügen, und die anderen Einträge, welche unterhalb des
        ' einzufügenden Eintrags noch folgen, mit anfügen...
        '
        If IdxEinf > -1 Then
            If IdxEinf > 0 Then
                ' Slots 0 to IdxEinf-1 still match LstToMove here, because anything removed lay
                ' behind IdxEinf. Only the tail from IdxEinf on is rebuilt from LstToMove.
                ReDim Preserve mdlDataInOut.ShoppingListOrder(IdxEinf)
                mdlDataInOut.ShoppingListOrder(IdxEinf) = EintragName

                ' Each pass grows the array by one. With LstToMove A,B,D and IdxEinf 1, this
                ' writes B at 2 and D at 3.
                For j = IdxEinf To UBound(LstToMove)
                    ReDim Preserve mdlDataInOut.ShoppingListOrder(j + 1)
                    mdlDataInOut.ShoppingListOrder(j + 1) = LstToMove(j)
                Next
            Else
                ' Wenn an erster Stelle, zuerst ans Array anfügen, dann Rest, wie bisher...
                ReDim mdlDataInOut.ShoppingListOrder(0)
                mdlDataInOut.ShoppingListOrder(0) = EintragName

                For j = 0 To UBound(LstToMove)
                    ReDim Preserve mdlDataInOut.ShoppingListOrder(j + 1)
                    mdlDataInOut.ShoppingListOrder(UBound(mdlDataInOut.ShoppingListOrder)) = LstToMove(j)
                Next
            End If
        Else
            ' Ansonsten gewünschten Eintrag ans Ende einfügen
            ReDim Preserve mdlDataInOut.ShoppingListOrder(UBound(mdlDataInOut.ShoppingListOrder) + 1)
            ' With IdxEinf = -1 the entry goes last. If step 1 removed it, this moves it to the
            ' end.
            mdlDataInOut.ShoppingListOrder(UBound(mdlDataInOut.ShoppingListOrder)) = EintragName
        End If
    End Sub

    Private Sub Speichern_ArtikelNamen(ByVal ArtikelName As String)
        Dim Gef As Boolean
        Dim i As Integer

        Gef = False

        If Not IsNothing(mdlDataInOut.ShoppingListItems) Then
            ' Array vorhanden; Existiert der neue Artikelname schon? Wenn nein...
            ' ... am Ende anfügen.
            For i = 0 To UBound(mdlDataInOut.ShoppingListItems)
                ' Only an exact match counts, so an existing name is not added twice.
                If mdlDataInOut.ShoppingListItems(i) = ArtikelName Then Gef = True : Exit For
            Next

            If Not Gef Then
                ReDim Preserve mdlDataInOut.ShoppingListItems(UBound(mdlDataInOut.ShoppingListItems) + 1)
                ' New names go to the end, so earlier names keep priority for suggestions.
                mdlDataInOut.ShoppingListItems(UBound(mdlDataInOut.ShoppingListItems)) = ArtikelName
            End If

        Else
            ' Neues Array (Erster Name) einfügen
            ReDim mdlDataInOut.ShoppingListItems(0)
            mdlDataInOut.ShoppingListItems(0) = ArtikelName
        End If

    End Sub

    Private Sub Artikel_Vorschlagen(ByRef txtText As TextBox)
        Dim i As Integer
        Dim tmpText As String

        tmpText = txtText.Text

        ' Nur vorschlagen, wenn nicht mit BACKSPACE gelöscht wurde...
        If BemZeigenAbbr = False Then
            ' ...und gespeicherte Artikelnamen vorhanden sind.
            If Not IsNothing(mdlDataInOut.ShoppingListItems) Then
                For i = 0 To UBound(mdlDataInOut.ShoppingListItems)
                    ' The first stored name that starts with the typed text and is longer wins.
                    ' Stored order decides between several matches.
                    If txtText.Text = Mid(mdlDataInOut.ShoppingListItems(i), 1, Len(txtText.Text)) And txtText.Text <> mdlDataInOut.ShoppingListItems(i) Then
                        txtText.Text = mdlDataInOut.ShoppingListItems(i)
                        ' Selects the completed tail so the next keystroke replaces it. Example:
                        ' typing "Mi" with "Milch" stored shows "Milch" with "lch" selected (start
                        ' 2, length 3).
                        txtText.SelectionStart = Len(tmpText)
                        txtText.SelectionLength = Len(txtText.Text) - txtText.SelectionStart
                        Exit For
                    End If
                Next
            End If
        End If
    End Sub

    ' Druckfunktionen 

    Private Sub prtDocEinkListe_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles prtDocEinkListe.PrintPage

        ' Deklaration der Variablen
        Dim recTitle As New Rectangle(1, 1, 1, 1) ' Rechteck für den Titelbereich
        Dim recGrid As New Rectangle(1, 1, 1, 1) ' Rechteck der eigentlichen Tabelle
        Dim fntTabKopf, fntData As Font ' Die beiden verwendeten Schriftartarten (für den Kopf- bzw. Datenbereich der Tabelle)
        Dim BrushSchwarz, BrushGrau, BrushWeiss As SolidBrush
        Dim pnSchwarz As Pen ' pnSchwarz gibt die Farbe einer Begrenzungslinie an
        Dim pageX, pageY, marginLeft, marginRight, marginTop, marginBottom As Integer ' Beschreibung des zur Verfügung stehenden Druckbereichs
        Dim sglColLeft, sglRowY As Single
        Dim aSng As Single ' Zwischenspeicher beim Tauschen von Breite und Höhe
        Dim iLuk As Single ' Breite der ersten Tabellenspalte
        Dim aTxt As String
        Dim i As Integer
        ' Static keeps j across PrintPage calls, so each page continues at the first unprinted
        ' row. It is set back to 0 only after the last row, ready for the next print job.
        Static j As Integer ' Nächster zu druckender Datensatz (bleibt über mehrere Seiten erhalten)

        ' erzeugen der Schriftarten (für den Kopf- bzw. den Datenbereich der Tabelle)
        fntData = New Font("Arial", 10, FontStyle.Regular)
        fntTabKopf = New Font("Arial", 10, FontStyle.Bold)

        ' Initialisierung der zu verwendenden Farben und Pinsel
        BrushSchwarz = New SolidBrush(Color.Black)
        BrushGrau = New SolidBrush(Color.Gray)
        BrushWeiss = New SolidBrush(Color.White)
        pnSchwarz = New Pen(Color.Black)

        ' Hole die Papiergröße aus den Eigenschaften des Dokuments
        pageX = Me.prtDocEinkListe.DefaultPageSettings.PaperSize.Width
        pageY = Me.prtDocEinkListe.DefaultPageSettings.PaperSize.Height

        ' Bei Querdruck werden die Werte für Breite und Höhe miteinander getauscht
        If Me.prtDocEinkListe.DefaultPageSettings.Landscape Then
            ' The swap comes before recTitle and recGrid are set, so they and the title centring
            ' below all use the swapped size.
            aSng = pageX
            pageX = pageY
            pageY = CInt(aSng)
        End If

        ' Hole die Dimensionen der Seitenränder
        marginLeft = Me.prtDocEinkListe.DefaultPageSettings.Margins.Left
        marginRight = Me.prtDocEinkListe.DefaultPageSettings.Margins.Right
        marginTop = Me.prtDocEinkListe.DefaultPageSettings.Margins.Top
        marginBottom = Me.prtDocEinkListe.DefaultPageSettings.Margins.Bottom

        ' Definiere den Rahmen, in dem der Titel ausgegeben wird
        recTitle.X = marginLeft
        recTitle.Y = marginTop
        recTitle.Width = pageX - marginLeft - marginRight
        ' The title band is 1.3 times the height of one bold line.
        recTitle.Height = CInt(e.Graphics.MeasureString("X", fntTabKopf).Height * 1.3) ' einzeilige Ausgabe

        ' Definiere den Rahmen, in dem die Tabelle ausgegebenen wird
        recGrid.X = marginLeft ' Ausgabebeginn = linker Rand
        ' Example: with a page 1100 high, marginTop 100 and a 20-high title, the grid starts at
        ' 120 + 11 = 131. With marginBottom 100 it is 1100 - 100 - 120 - 11 = 869 high.
        recGrid.Y = CInt(recTitle.Bottom + pageY * 0.01) ' Ausgabebeginn = unteres Ende des Titel-Rechtecks + 1%
        recGrid.Width = recTitle.Width ' Ausgabebreite = Breite des Papiers - Breite des linken und rechten Randes
        recGrid.Height = CInt(pageY - marginBottom - recTitle.Bottom - pageY * 0.01) ' Ausgabehöhe = Höhe des Papiers - Titel und unterer Rand

        ' Das Titelrechteck grau füllen und schwarz umranden
        e.Graphics.FillRectangle(BrushGrau, recTitle)
        e.Graphics.DrawRectangle(pnSchwarz, recTitle)

        ' Titel für das Formular wird nach Sprache gesetzt...
        Select Case mdlDataInOut.MainOptions.Language
            Case "Deutsch"
                ' Joining the date with & shows it in the current culture's format.
                aTxt = "Einkaufsliste (" & Today.Date & ")"
            Case "English"
                aTxt = "Shopping list (" & Today.Date & ")"
            Case "Espanol"
                aTxt = "Lista de compras (" & Today.Date & ")"
            Case Else
                aTxt = "Einkaufsliste (" & Today.Date & ")"
        End Select

        ' im Titelrechteck wird der Titel zentriert
        e.Graphics.DrawString(aTxt, fntTabKopf, BrushSchwarz, CSng(pageX / 2 - e.Graphics.MeasureString(aTxt, fntTabKopf).Width / 2), CSng(recTitle.Top + recTitle.Height / 2 - e.Graphics.MeasureString("X", fntTabKopf).Height / 2))

        '################################# Anfang der Druckerroutine für die Tabelle ###################################'
        ' iLuk enthält die Breite der ersten Spalte (längster Artikelname)
        iLuk = 0.0F
        ' The widest item name over the whole list fixes the second column's left edge, so that
        ' edge is the same on every page.
        For i = 0 To mdlDataInOut.TableShoppingList.Rows.Count - 1
            If e.Graphics.MeasureString(CStr(mdlDataInOut.TableShoppingList.Rows(i).Item(0)), fntData).Width > iLuk Then
                iLuk = e.Graphics.MeasureString(CStr(mdlDataInOut.TableShoppingList.Rows(i).Item(0)), fntData).Width
            End If
        Next
        ' Adds the width of "XXX" as a gap. An item 120 wide with a gap of 30 puts the remark at
        ' 150.
        iLuk = iLuk + e.Graphics.MeasureString("X" & "XX", fntData).Width

        ' sglColLeft = linke Ecke jeder Zeile, sglRowY = obere Kante der ersten Zeile im Druckbereich
        sglColLeft = marginLeft
        sglRowY = recGrid.Top
        Do
            ' Alle Einträge der Einkaufsliste werden durchgegangen.
            ' Muss eine neue Druckseite begonnen werden, wird die Variable HasMorePages auf true gesetzt
            If j > mdlDataInOut.TableShoppingList.Rows.Count - 1 Then
                ' Alle Daten wurden abgearbeitet. Die Abarbeitung wird beendet
                e.HasMorePages = False
                j = 0
                Exit Do
            End If
            ' Checked before drawing, so j still points at the row that did not fit and the next
            ' page begins with it.
            If sglRowY > recGrid.Bottom Then
                ' Die Seite ist voll: j merkt sich den ersten Datensatz der nächsten Seite
                e.HasMorePages = True
                Exit Do
            End If

            ' Es folgt die eigentliche Druckroutine
            ' zuerst kommt jeweils der Text, der gedruckt werden soll, dann die Schriftart, die dafür verwendet wird und danach die Farbe
            e.Graphics.DrawString(CStr(mdlDataInOut.TableShoppingList.Rows(j).Item(0)), fntData, BrushSchwarz, sglColLeft, sglRowY) ' Ausgabe der einzelnen Spalten einer Zeile
            e.Graphics.DrawString(CStr(mdlDataInOut.TableShoppingList.Rows(j).Item(1)), fntData, BrushSchwarz, sglColLeft + iLuk, sglRowY) ' Ausgabe der einzelnen Spalten einer Zeile

            ' Bestimmung der oberen Kante der nächsten Zeile
            sglRowY = sglRowY + e.Graphics.MeasureString("X", fntData).Height * 1.5

            ' Zum nächsten Eintrag springen
            j = j + 1
        Loop

        fntData.Dispose()
        fntTabKopf.Dispose()
        BrushSchwarz.Dispose()
        BrushGrau.Dispose()
        BrushWeiss.Dispose()
        pnSchwarz.Dispose()

        '######## ende der Druckerroutine ########'
    End Sub
End Class
