Imports System.Math
''' <summary>
''' Loads and saves the household book's settings and data sets under the user's
''' Documents\Haushaltsbuch folder, holding them in the public module-level variables that the forms
''' use. Options, chart settings, currencies, categories, carry-over items and the shopping-list
''' word lists are stored as length-prefixed strings or booleans through BinaryReader and
''' BinaryWriter. Income, expense and reward-point tables and the shopping list itself are
''' semicolon-separated text. Each writer emits fields in exactly the order its reader consumes
''' them, so each pair must be changed together. Create_Folders has to run before any reader or
''' writer, because they open files inside HomePfad and its subfolders without creating folders.
''' </summary>
Module mdlDataInOut


#Region "STRUKUTREN"

    ''' <summary>
    ''' One currency. Faktor is its stored conversion factor and Datum its date; Curr_Write saves
    ''' only the date part of Datum.
    ''' </summary>
    Public Structure Waehr
        Dim Name As String
        Dim Faktor As Single
        Dim Datum As Date
    End Structure

    ''' <summary>
    ''' Print selections. Each one is True whenever the options file cannot be read, and they are
    ''' stored in MainOptions.PrintOptions.
    ''' </summary>
    Public Structure DruckOpt
        Dim DruckTabUebers As Boolean
        Dim DruckTabGesamt As Boolean
        Dim DruckGrafikUebers As Boolean
        Dim DruckGrafikVerteilung As Boolean
        Dim DruckGrafikVertTorte As Boolean
        Dim DruckGrafikEntwicklung As Boolean
    End Structure

    ''' <summary>
    ''' Program options as held in MainOptions. The order of fields here has no effect on the file;
    ''' the order in MainOptions.hb is set only by MainOptions_ReadIn and MainOptions_Write. The
    ''' ColWidth fields appear in the file only when SaveColWidth is True.
    ''' </summary>
    Public Structure Opt
        Dim Language As String
        Dim DefCurr As Waehr 'StandardWährung
        Dim FullVersion As Boolean 'Vollversion?
        ''' <summary>
        ''' MainOptions_ReadIn resets both coordinates to 150 if either one lies outside the primary
        ''' screen.
        ''' </summary>
        Dim StartPosX, StartPosY As Single 'Start- resp Endposition des Fensters
        Dim SelExpFix As Boolean 'True = fixe Ausgabe
        Dim SaveColWidth As Boolean 'Soll die Spaltenbreite gespeichert weden?
        Dim ShowRewardPoints As Boolean 'Sollen Bonuspunkte angezeigt werden
        Dim ShoppingListItems As Boolean 'Sollen Einkaufslisten-Items gespeichert werden
        Dim ShoppingListOrder As Boolean 'Soll die Anordnung der Einkaufslistenpunkte gespeichert werden
        Dim SelectedTab As String
        Dim PasswordActive As Boolean 'aktivieren des Passwortschutzes
        Dim Password As String 'Passwort für den Zugriff
        ''' <summary>
        ''' Holds a column index and a DataGridView SortOrder value as written by MainOptions_Write;
        ''' 0 and 1 are stored when the grid has no sorted column.
        ''' </summary>
        Dim SortIncColumn As Integer 'TabContent Income, selected coloumn to sort
        Dim SortIncDirection As Integer 'TabContent Income, sort direction (sort-direction of Datagridview)
        Dim SortExpFixColumn As Integer 'TabContent Expenditure (fix, variable), selected coloumn to sort
        Dim SortExpFixDirection As Integer 'TabContent Expenditure (fix, variable), sort direction (sort-direction of Datagridview)
        Dim SortExpVarColumn As Integer 'TabContent Expenditure (fix, variable), selected coloumn to sort
        Dim SortExpVarDirection As Integer 'TabContent Expenditure (fix, variable), sort direction (sort-direction of Datagridview)
        Dim SortRewColumn As Integer 'TabContent RewardPoints, selected coloumn to sort
        Dim SortRewDirection As Integer 'TabContent RewardPoints, sort direction (sort-direction of Datagridview)
        ''' <summary>
        ''' Column widths. They fall back to the DefWidthCol values when SaveColWidth is False or
        ''' the options file is unreadable.
        ''' </summary>
        Dim ColWidthInc_Categ As Single
        Dim ColWidthInc_SubCateg As Single
        Dim ColWidthInc_Date As Single
        Dim ColWidthInc_Amount As Single
        Dim ColWidthInc_Curr As Single
        Dim ColWidthExpFix_Categ As Single
        Dim ColWidthExpFix_SubCateg As Single
        Dim ColWidthExpFix_Date As Single
        Dim ColWidthExpFix_Amount As Single
        Dim ColWidthExpFix_Curr As Single
        Dim ColWidthExpVar_Categ As Single
        Dim ColWidthExpVar_SubCateg As Single
        Dim ColWidthExpVar_Date As Single
        Dim ColWidthExpVar_Amount As Single
        Dim ColWidthExpVar_Curr As Single
        Dim ColWidthRewName As Single
        Dim ColWidthRewBalance As Single
        Dim ColWidthRewLink As Single
        Dim SaveDefaultIncExp As Boolean 'Sollen die Standartkategorien/Untergruppen abgespeichert werden?
        Dim CarryOverInc As Boolean 'Item of CarryOver Income
        Dim CarryOverExpFix As Boolean 'Item of CarryOver Fix Expenditure
        Dim PrintOptions As DruckOpt 'Drucken
    End Structure

    ''' <summary>
    ''' A category with parallel arrays in which SubCateg(i) and DefVal(i) belong together. After
    ''' Categ_ReadIn the last element is the "break" marker that ends the category in the file, so
    ''' loops over sub categories must take it into account.
    ''' </summary>
    Public Structure Categ
        Dim Name As String
        Dim SubCateg() As String
        Dim DefVal() As Single
    End Structure


    ''' <summary>
    ''' Chart settings persisted in GrfkStEinst.hb. Colors are stored as HTML color text.
    ''' GraphicOptions_ReadIn sizes the two color arrays to ten entries (0 to 9) before anything is
    ''' read.
    ''' </summary>
    Public Structure GrfkStEinst
        'Farbe Hintergrund der Übersichtsgrafik
        Dim UebersHintergrundFarbe As Color
        'Farbe die Säulen  der Übersichtsgrafik
        'Einnahmen
        Dim UebersSaeulenFarbe_1 As Color
        'Ausgaben
        Dim UebersSaeulenFarbe_2 As Color
        'Ersparnisse
        Dim UebersSaeulenFarbe_3 As Color
        'fehlender Betrag
        Dim UebersSaeulenFarbe_4 As Color
        'Setzen ob die Werte im Chart enthalten sein sollen
        Dim UebersWerteAnzeigen As Boolean
        'Setzen ob der Schatten enthalten bleiben soll
        Dim UebersSchatten As Boolean

        'Farbe Hintergrund Verteilungsdiagramm
        Dim AusgHintergrundfarbe As Color
        'Verteilungsdiagramm = true; Tortendiagramm = false
        Dim AusgDiagrammTyp As Boolean
        'Setzen ob die Werte im Chart enthalten sein sollen
        Dim AusgWerteAnzeigen As Boolean
        'Setzen ob der Schatten enthalten bleiben soll
        Dim AusgSchatten As Boolean
        'Farben für Ausgaben und Einnahmen im Verteilungs-/Tortendiagramm
        Dim DistributionColors() As Color

        'Farbe Hintergrund Entwicklungsdiagramm
        Dim EntwHintergrundfarbe As Color
        'Farben die Entwicklungslimien für eeinzelne Kategorien
        Dim DevelopmentColors() As Color
        'Abspeichern ob dauerhaft Gitternetz eingestellt ist
        Dim Gitternetz As Boolean
    End Structure

#End Region


#Region "VARIABLEN"
    ''' <summary>
    ''' Filled by MainOptions_ReadIn and saved by MainOptions_Write.
    ''' </summary>
    Public MainOptions As Opt 'HBOptions
    Public GraphicOptions As GrfkStEinst
    ''' <summary>
    ''' Filled by Categ_ReadIn; when the matching file does not exist, the array is left unchanged.
    ''' </summary>
    Public CategInc() As Categ 'Kategorien Einnahmen
    Public CategExpFix() As Categ 'Kategorien Ausgaben
    Public CategExpVar() As Categ 'Kategorien Ausgaben
    ''' <summary>
    ''' Raw tables loaded from and saved to CSV. Read_HBData and Read_HBRewPoints assign freshly
    ''' built tables to these variables, so references taken earlier still point to the old
    ''' instances.
    ''' </summary>
    Public TableIncome As New DataTable("Income") 'Datenransfer Einnahmen
    Public TableIncomeView As New DataTable("IncomeView") 'Tabelle für anzeige Einnahmen
    Public TableExpFix As New DataTable("ExpFix") 'Datenransfer Fixe Ausgaben
    Public TableExpFixView As New DataTable("ExpFixView") 'Tabelle für anzeige feste Ausgaben
    Public TableExpVar As New DataTable("ExpVar") 'Datenransfer Variable-Ausgaben
    Public TableExpVarView As New DataTable("ExpVarView") 'Tabelle für anzeige variable Ausgaben
    Public TableRewPoints As New DataTable("RewardPoints") 'Datenransfer Bonuspunkte
    Public TableRewPointsView As New DataTable("RewardPointsView") 'Tabelle für Bonuspunkte
    Public TableShoppingList As New DataTable("ShoppingList") 'Datenransfer Einkaufsliste
    Public TableShoppingListView As New DataTable("ShoppingListView") 'Tabelle für Einkaufsliste
    ''' <summary>
    ''' Shopping-list word lists read from Items.hb and Order.hb. They are Nothing until at least
    ''' one entry has been read.
    ''' </summary>
    Public ShoppingListItems() As String
    Public ShoppingListOrder() As String
    ''' <summary>
    ''' The TableName of the carry-over tables decides which file Read_EinAusgFixUebernahme and
    ''' Write_EinAusgFixUebernahme use.
    ''' </summary>
    Public TableCarryOverIncome As New DataTable("CarryOverIncome")
    Public TableCarryOverIncomeView As New DataTable("CarryOverIncomeView")
    Public TableCarryOverExpFix As New DataTable("CarryOverExpFix")
    Public TableCarryOverExpFixView As New DataTable("CarryOverExpFixView")
    Public TableCarryOverIncCurrent As New DataTable("CarryOverIncomeCurrent") 'Übernahme in AUktuellen Monat
    Public TableCarryOverExpFixCurrent As New DataTable("CarryOverExpFixCurrent") 'Übernahme in aktuellen Monat
    Public DefaultPrintLineSpacingFactor = 1.3 'Einstellung der Druckoptionen für die Zeilen
    Public MsgTitle As String = "Haushaltsbuch 6.0" 'Überschrift für Msgboxen
    ''' <summary>
    ''' Ends with a backslash, so file names are appended directly, as in HomePfad &amp;
    ''' "MainOptions.hb".
    ''' </summary>
    Public HomePfad As String = Environment.GetFolderPath(Environment.SpecialFolder.Personal) & "\Haushaltsbuch\" 'Pfad zum Ordner C:\User\...\Documents\Haushaltsbuch
    Public MasterPassword As String = "MASTER_PASSWORD_PLACEHOLDER" 'Passwort für den Zugriff auf Optionen
    Public DefaultPath As String = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
    ''' <summary>
    ''' Index 0 always holds the built-in EUR entry created by Curr_ReadIn; stored currencies start
    ''' at index 1.
    ''' </summary>
    Public Currencies() As Waehr 'Währungsspeicher
    ''' <summary>
    ''' MainOptions_Write reads the window position, the selected tab, the fixed-expenditure radio
    ''' button and the grid sort state from this form, so it must be assigned before options are
    ''' saved.
    ''' </summary>
    Public FormMain As frmHaupt
    Public FormEvaluation As frmEvaluationMain
    ''' <summary>
    ''' When this is "CD" or "ST", MainOptions_ReadIn sets FullVersion to True regardless of the
    ''' stored value.
    ''' </summary>
    Public SoftwareType As String = "DL" 'DL: downloadversion ; CD: cd-version, ST: Studentenversion
    Public FullVersionPrice As String = "3.99"

#Region "Breite der Spalten"
    ''' <summary>
    ''' Default grid column widths, used when widths are not saved or the options file cannot be
    ''' read.
    ''' </summary>
    Public DefWidthColCateg As Single = 115
    Public DefWidthColSubCateg As Single = 105
    Public DefWidthColDate As Single = 80
    Public DefWidthColAmount As Single = 70
    Public DefWidthColCurr As Single = 60
    Public DefWidthColRewName As Single = 140
    Public DefWidthColRewBalance As Single = 90
    Public DefWidthColRewLink As Single = 200
#End Region

#End Region

#Region "Create_Folders"
    ''' <summary>
    ''' Makes sure HomePfad and its HBDaten and ShoppingList subfolders exist. It must run before
    ''' the readers and writers, because FileStream with OpenOrCreate or Create does not create
    ''' missing folders and throws DirectoryNotFoundException instead.
    ''' </summary>
    Public Sub Create_Folders()
        If Not IO.Directory.Exists(HomePfad) Then
            IO.Directory.CreateDirectory(HomePfad)
            IO.Directory.CreateDirectory(HomePfad & "HBDaten")
            IO.Directory.CreateDirectory(HomePfad & "ShoppingList")
        Else
            If Not IO.Directory.Exists(HomePfad & "HBDaten") Then
                IO.Directory.CreateDirectory(HomePfad & "HBDaten")
            End If
            If Not IO.Directory.Exists(HomePfad & "ShoppingList") Then
                IO.Directory.CreateDirectory(HomePfad & "ShoppingList")
            End If
        End If
    End Sub
#End Region


#Region "PROGRAMMOPTIONEN"
    ''' <summary>
    ''' Reads MainOptions.hb field by field in the order MainOptions_Write wrote it. Every value is
    ''' stored as a string and converted implicitly to the field's type, for example "True" to
    ''' Boolean or "115" to Single. OpenOrCreate turns a missing file into an empty one; the first
    ''' ReadString then throws, and the Catch assigns defaults to every field.
    ''' </summary>
    Public Sub MainOptions_ReadIn()

        Dim IOFS_Options As IO.FileStream = Nothing
        Dim BinaryReader As IO.BinaryReader = Nothing
        Dim Fileinhalt As String = ""


        Fileinhalt = HomePfad & "MainOptions.hb"
        ' The stream is opened outside the Try, so an error while opening the file reaches the
        ' caller instead of producing defaults.
        IOFS_Options = New IO.FileStream(Fileinhalt, IO.FileMode.OpenOrCreate, IO.FileAccess.Read)
        BinaryReader = New IO.BinaryReader(IOFS_Options)

        Try
            MainOptions.Language = BinaryReader.ReadString
            MainOptions.DefCurr.Name = BinaryReader.ReadString
            MainOptions.DefCurr.Faktor = BinaryReader.ReadString
            MainOptions.DefCurr.Datum = BinaryReader.ReadString
            MainOptions.FullVersion = BinaryReader.ReadString
            MainOptions.StartPosX = BinaryReader.ReadString
            MainOptions.StartPosY = BinaryReader.ReadString
            MainOptions.SelExpFix = BinaryReader.ReadString
            MainOptions.SaveColWidth = BinaryReader.ReadString
            MainOptions.ShowRewardPoints = BinaryReader.ReadString
            MainOptions.ShoppingListItems = BinaryReader.ReadString
            MainOptions.ShoppingListOrder = BinaryReader.ReadString
            MainOptions.SelectedTab = BinaryReader.ReadString
            MainOptions.PasswordActive = BinaryReader.ReadString
            MainOptions.Password = BinaryReader.ReadString
            MainOptions.SortIncColumn = BinaryReader.ReadString
            MainOptions.SortIncDirection = BinaryReader.ReadString
            MainOptions.SortExpFixColumn = BinaryReader.ReadString
            MainOptions.SortExpFixDirection = BinaryReader.ReadString
            MainOptions.SortExpVarColumn = BinaryReader.ReadString
            MainOptions.SortExpVarDirection = BinaryReader.ReadString
            MainOptions.SortRewColumn = BinaryReader.ReadString
            MainOptions.SortRewDirection = BinaryReader.ReadString
            ' The widths are present only if SaveColWidth was True at save time. The flag read
            ' just before decides whether to consume them, which keeps the fields that follow
            ' aligned.
            If MainOptions.SaveColWidth = True Then
                MainOptions.ColWidthInc_Categ = BinaryReader.ReadString
                MainOptions.ColWidthInc_SubCateg = BinaryReader.ReadString
                MainOptions.ColWidthInc_Date = BinaryReader.ReadString
                MainOptions.ColWidthInc_Amount = BinaryReader.ReadString
                MainOptions.ColWidthInc_Curr = BinaryReader.ReadString
                MainOptions.ColWidthExpFix_Categ = BinaryReader.ReadString
                MainOptions.ColWidthExpFix_SubCateg = BinaryReader.ReadString
                MainOptions.ColWidthExpFix_Date = BinaryReader.ReadString
                MainOptions.ColWidthExpFix_Amount = BinaryReader.ReadString
                MainOptions.ColWidthExpFix_Curr = BinaryReader.ReadString
                MainOptions.ColWidthExpVar_Categ = BinaryReader.ReadString
                MainOptions.ColWidthExpVar_SubCateg = BinaryReader.ReadString
                MainOptions.ColWidthExpVar_Date = BinaryReader.ReadString
                MainOptions.ColWidthExpVar_Amount = BinaryReader.ReadString
                MainOptions.ColWidthExpVar_Curr = BinaryReader.ReadString
                MainOptions.ColWidthRewName = BinaryReader.ReadString
                MainOptions.ColWidthRewBalance = BinaryReader.ReadString
                MainOptions.ColWidthRewLink = BinaryReader.ReadString
            Else
                MainOptions.ColWidthInc_Categ = DefWidthColCateg
                MainOptions.ColWidthInc_SubCateg = DefWidthColSubCateg
                MainOptions.ColWidthInc_Date = DefWidthColDate
                MainOptions.ColWidthInc_Amount = DefWidthColAmount
                MainOptions.ColWidthInc_Curr = DefWidthColCurr

                MainOptions.ColWidthExpFix_Categ = DefWidthColCateg
                MainOptions.ColWidthExpFix_SubCateg = DefWidthColSubCateg
                MainOptions.ColWidthExpFix_Date = DefWidthColDate
                MainOptions.ColWidthExpFix_Amount = DefWidthColAmount
                MainOptions.ColWidthExpFix_Curr = DefWidthColCurr

                MainOptions.ColWidthExpVar_Categ = DefWidthColCateg
                MainOptions.ColWidthExpVar_SubCateg = DefWidthColSubCateg
                MainOptions.ColWidthExpVar_Date = DefWidthColDate
                MainOptions.ColWidthExpVar_Amount = DefWidthColAmount
                MainOptions.ColWidthExpVar_Curr = DefWidthColCurr

                MainOptions.ColWidthRewName = DefWidthColRewName
                MainOptions.ColWidthRewBalance = DefWidthColRewBalance
                MainOptions.ColWidthRewLink = DefWidthColRewLink

            End If
            MainOptions.SaveDefaultIncExp = BinaryReader.ReadString
            MainOptions.CarryOverInc = BinaryReader.ReadString
            MainOptions.CarryOverExpFix = BinaryReader.ReadString
            MainOptions.PrintOptions.DruckTabUebers = BinaryReader.ReadString
            MainOptions.PrintOptions.DruckTabGesamt = BinaryReader.ReadString
            MainOptions.PrintOptions.DruckGrafikUebers = BinaryReader.ReadString
            MainOptions.PrintOptions.DruckGrafikVerteilung = BinaryReader.ReadString
            MainOptions.PrintOptions.DruckGrafikVertTorte = BinaryReader.ReadString
            MainOptions.PrintOptions.DruckGrafikEntwicklung = BinaryReader.ReadString
        Catch ex As Exception
            MainOptions.Language = "Deutsch"
            MainOptions.DefCurr.Name = "EUR"
            MainOptions.DefCurr.Faktor = 1
            MainOptions.DefCurr.Datum = Date.Today
            MainOptions.FullVersion = False
            MainOptions.StartPosX = 150
            MainOptions.StartPosY = 150
            MainOptions.SelExpFix = True
            MainOptions.SaveColWidth = True
            MainOptions.ShowRewardPoints = True
            MainOptions.ShoppingListItems = True
            MainOptions.ShoppingListOrder = True
            MainOptions.SelectedTab = "tabInc"
            MainOptions.PasswordActive = False
            MainOptions.Password = ""
            MainOptions.SortIncColumn = 0
            MainOptions.SortIncDirection = 1
            MainOptions.SortExpFixColumn = 0
            MainOptions.SortExpFixDirection = 1
            MainOptions.SortExpVarColumn = 0
            MainOptions.SortExpVarDirection = 1
            MainOptions.SortRewColumn = 0
            MainOptions.SortRewDirection = 1

            MainOptions.ColWidthInc_Categ = DefWidthColCateg
            MainOptions.ColWidthInc_SubCateg = DefWidthColSubCateg
            MainOptions.ColWidthInc_Date = DefWidthColDate
            MainOptions.ColWidthInc_Amount = DefWidthColAmount
            MainOptions.ColWidthInc_Curr = DefWidthColCurr

            MainOptions.ColWidthExpFix_Categ = DefWidthColCateg
            MainOptions.ColWidthExpFix_SubCateg = DefWidthColSubCateg
            MainOptions.ColWidthExpFix_Date = DefWidthColDate
            MainOptions.ColWidthExpFix_Amount = DefWidthColAmount
            MainOptions.ColWidthExpFix_Curr = DefWidthColCurr

            MainOptions.ColWidthExpVar_Categ = DefWidthColCateg
            MainOptions.ColWidthExpVar_SubCateg = DefWidthColSubCateg
            MainOptions.ColWidthExpVar_Date = DefWidthColDate
            MainOptions.ColWidthExpVar_Amount = DefWidthColAmount
            MainOptions.ColWidthExpVar_Curr = DefWidthColCurr

            MainOptions.ColWidthRewName = DefWidthColRewName
            MainOptions.ColWidthRewBalance = DefWidthColRewBalance
            MainOptions.ColWidthRewLink = DefWidthColRewLink

            MainOptions.SaveDefaultIncExp = True 'Für Verzicht nur "False" eintragen
            MainOptions.CarryOverInc = False
            MainOptions.CarryOverExpFix = False
            MainOptions.PrintOptions.DruckTabUebers = True
            MainOptions.PrintOptions.DruckTabGesamt = True
            MainOptions.PrintOptions.DruckGrafikUebers = True
            MainOptions.PrintOptions.DruckGrafikVerteilung = True
            MainOptions.PrintOptions.DruckGrafikVertTorte = True
            MainOptions.PrintOptions.DruckGrafikEntwicklung = True

        Finally
            ' Closing the reader also closes the underlying file stream.
            BinaryReader.Close()
            ' This runs after both the normal path and the default path, so CD and ST builds are
            ' always full versions.
            If SoftwareType = "CD" Or SoftwareType = "ST" Then
                MainOptions.FullVersion = True
            End If
            ' Example: a stored X of 2500 on a primary screen 1920 pixels wide resets both
            ' coordinates to 150. Only the primary screen is checked, so a position on another
            ' monitor to its left or right is reset as well.
            If MainOptions.StartPosX < 0 Or MainOptions.StartPosY < 0 Or MainOptions.StartPosX > Screen.PrimaryScreen.Bounds.Size.Width Or MainOptions.StartPosY > Screen.PrimaryScreen.Bounds.Size.Height Then
                MainOptions.StartPosX = 150
                MainOptions.StartPosY = 150
            End If
        End Try
    End Sub


    ''' <summary>
    ''' Rewrites MainOptions.hb from scratch, because FileMode.Create truncates it. The window
    ''' position, the fixed-expenditure radio button and the selected tab come from FormMain rather
    ''' than from MainOptions. Values are written as strings in exactly the order MainOptions_ReadIn
    ''' expects, so a new field must be added at the same position in both.
    ''' </summary>
    Public Sub MainOptions_Write()

        Dim IOFS_Options As IO.FileStream = Nothing
        Dim BinaryWriter As IO.BinaryWriter = Nothing
        Dim Fileinhalt As String = ""

        Fileinhalt = HomePfad & "MainOptions.hb"
        IOFS_Options = New IO.FileStream(Fileinhalt, IO.FileMode.Create, IO.FileAccess.Write)
        BinaryWriter = New IO.BinaryWriter(IOFS_Options)

        BinaryWriter.Write(MainOptions.Language)
        BinaryWriter.Write(MainOptions.DefCurr.Name)
        BinaryWriter.Write(CStr(MainOptions.DefCurr.Faktor))
        BinaryWriter.Write(CStr(MainOptions.DefCurr.Datum))
        BinaryWriter.Write(CStr(MainOptions.FullVersion))
        BinaryWriter.Write(CStr(FormMain.Location.X))
        BinaryWriter.Write(CStr(FormMain.Location.Y))
        BinaryWriter.Write(CStr(FormMain.rdbFixExp.Checked))
        BinaryWriter.Write(CStr(MainOptions.SaveColWidth))
        BinaryWriter.Write(CStr(MainOptions.ShowRewardPoints))
        BinaryWriter.Write(CStr(MainOptions.ShoppingListItems))
        BinaryWriter.Write(CStr(MainOptions.ShoppingListOrder))
        BinaryWriter.Write(FormMain.tabContentTable.SelectedTab.Name)
        BinaryWriter.Write(CStr(MainOptions.PasswordActive))
        BinaryWriter.Write(MainOptions.Password)

        ' SortedColumn is Nothing when a grid is unsorted. The resulting exception writes column 0
        ' and direction 1, the same values the reader uses as defaults. Each grid has its own Try,
        ' so one unsorted grid does not affect the others.
        Try
            BinaryWriter.Write(CStr(FormMain.dgvIncome.SortedColumn.Index)) 'Allgemeines Einkommen Sortierspalte
            BinaryWriter.Write(CStr(FormMain.dgvIncome.SortOrder)) 'Allgemeines Einkommen Sortierreihenfolge
        Catch ex As Exception
            BinaryWriter.Write(CStr(0)) 'Allgemeines Einkommen Sortierspalte
            BinaryWriter.Write(CStr(1)) 'Allgemeines Einkommen Sortierreihenfolge
        End Try
        Try
            BinaryWriter.Write(CStr(FormMain.dgvExpFix.SortedColumn.Index)) 'Feste Ausgaben Sortierspalte
            BinaryWriter.Write(CStr(FormMain.dgvExpFix.SortOrder)) 'Feste Ausgaben Sortierreihenfolge
        Catch ex As Exception
            BinaryWriter.Write(CStr(0)) 'Feste Ausgaben Sortierspalte
            BinaryWriter.Write(CStr(1)) 'Feste Ausgaben Sortierreihenfolge
        End Try
        Try
            BinaryWriter.Write(CStr(FormMain.dgvExpVar.SortedColumn.Index)) 'Variable Ausgaben Sortierspalte
            BinaryWriter.Write(CStr(FormMain.dgvExpVar.SortOrder)) 'Variable Ausgaben Sortierreihenfolge
        Catch ex As Exception
            BinaryWriter.Write(CStr(0)) 'Variable Ausgaben Sortierspalte
            BinaryWriter.Write(CStr(1)) 'Variable Ausgaben Sortierreihenfolge
        End Try
        Try
            BinaryWriter.Write(CStr(FormMain.dgvRewardPoints.SortedColumn.Index)) 'Bonuspunkte Sortierspalte
            BinaryWriter.Write(CStr(FormMain.dgvRewardPoints.SortOrder)) 'Bonuspunkte Sortierreihenfolge
        Catch ex As Exception
            BinaryWriter.Write(CStr(0)) 'Bonuspunkte Sortierspalte
            BinaryWriter.Write(CStr(1)) 'Bonuspunkte Sortierreihenfolge
        End Try

        ' Mirrors the conditional read in MainOptions_ReadIn: the widths are written only when
        ' SaveColWidth is True.
        If MainOptions.SaveColWidth = True Then
            BinaryWriter.Write(CStr(MainOptions.ColWidthInc_Categ))
            BinaryWriter.Write(CStr(MainOptions.ColWidthInc_SubCateg))
            BinaryWriter.Write(CStr(MainOptions.ColWidthInc_Date))
            BinaryWriter.Write(CStr(MainOptions.ColWidthInc_Amount))
            BinaryWriter.Write(CStr(MainOptions.ColWidthInc_Curr))
            BinaryWriter.Write(CStr(MainOptions.ColWidthExpFix_Categ))
            BinaryWriter.Write(CStr(MainOptions.ColWidthExpFix_SubCateg))
            BinaryWriter.Write(CStr(MainOptions.ColWidthExpFix_Date))
            BinaryWriter.Write(CStr(MainOptions.ColWidthExpFix_Amount))
            BinaryWriter.Write(CStr(MainOptions.ColWidthExpFix_Curr))
            BinaryWriter.Write(CStr(MainOptions.ColWidthExpVar_Categ))
            BinaryWriter.Write(CStr(MainOptions.ColWidthExpVar_SubCateg))
            BinaryWriter.Write(CStr(MainOptions.ColWidthExpVar_Date))
            BinaryWriter.Write(CStr(MainOptions.ColWidthExpVar_Amount))
            BinaryWriter.Write(CStr(MainOptions.ColWidthExpVar_Curr))
            BinaryWriter.Write(CStr(MainOptions.ColWidthRewName))
            BinaryWriter.Write(CStr(MainOptions.ColWidthRewBalance))
            BinaryWriter.Write(CStr(MainOptions.ColWidthRewLink))
        End If
        ' These trailing fields come after the optional widths in both the reader and the writer.
        BinaryWriter.Write(CStr(MainOptions.SaveDefaultIncExp))
        BinaryWriter.Write(CStr(MainOptions.CarryOverInc))
        BinaryWriter.Write(CStr(MainOptions.CarryOverExpFix))
        BinaryWriter.Write(CStr(MainOptions.PrintOptions.DruckTabUebers))
        BinaryWriter.Write(CStr(MainOptions.PrintOptions.DruckTabGesamt))
        BinaryWriter.Write(CStr(MainOptions.PrintOptions.DruckGrafikUebers))
        BinaryWriter.Write(CStr(MainOptions.PrintOptions.DruckGrafikVerteilung))
        BinaryWriter.Write(CStr(MainOptions.PrintOptions.DruckGrafikVertTorte))
        BinaryWriter.Write(CStr(MainOptions.PrintOptions.DruckGrafikEntwicklung))

        BinaryWriter.Close()
    End Sub
#End Region


#Region "GRAFIK-Einstellungen"
    ''' <summary>
    ''' Loads chart settings from GrfkStEinst.hb. Colors are read as HTML text through
    ''' ColorTranslator.FromHtml and the display flags as binary booleans. Gitternetz is read as a
    ''' string and converted to Boolean, matching GraphicOptions_Write. Any read or parse failure
    ''' replaces all settings with the defaults in the Catch; this includes an empty file that was
    ''' just created.
    ''' </summary>
    Public Sub GraphicOptions_ReadIn()
        ' Both arrays get ten slots before reading, because the loops and the default assignments
        ' index 0 to 9.
        ReDim GraphicOptions.DistributionColors(9)
        ReDim GraphicOptions.DevelopmentColors(9)
        Dim IOFS_Options As IO.FileStream = Nothing
        Dim BinaryReader As IO.BinaryReader = Nothing
        Dim Fileinhalt As String = ""
        Dim x As Integer = -1
        Fileinhalt = HomePfad & "GrfkStEinst.hb"
        IOFS_Options = New IO.FileStream(Fileinhalt, IO.FileMode.OpenOrCreate, IO.FileAccess.Read)
        BinaryReader = New IO.BinaryReader(IOFS_Options)
        Try
            ' Text produced by ToHtml, either a color name or #RRGGBB, is parsed back into a Color
            ' here.
            GraphicOptions.UebersHintergrundFarbe = ColorTranslator.FromHtml(BinaryReader.ReadString)
            GraphicOptions.UebersSaeulenFarbe_1 = ColorTranslator.FromHtml(BinaryReader.ReadString)
            GraphicOptions.UebersSaeulenFarbe_2 = ColorTranslator.FromHtml(BinaryReader.ReadString)
            GraphicOptions.UebersSaeulenFarbe_3 = ColorTranslator.FromHtml(BinaryReader.ReadString)
            GraphicOptions.UebersSaeulenFarbe_4 = ColorTranslator.FromHtml(BinaryReader.ReadString)
            GraphicOptions.UebersWerteAnzeigen = BinaryReader.ReadBoolean
            GraphicOptions.UebersSchatten = BinaryReader.ReadBoolean
            GraphicOptions.AusgHintergrundfarbe = ColorTranslator.FromHtml(BinaryReader.ReadString)
            GraphicOptions.AusgDiagrammTyp = BinaryReader.ReadBoolean
            GraphicOptions.AusgWerteAnzeigen = BinaryReader.ReadBoolean
            GraphicOptions.AusgSchatten = BinaryReader.ReadBoolean
            ' Ten distribution colors follow the three Ausg flags in the file.
            For x = 0 To UBound(GraphicOptions.DistributionColors)
                GraphicOptions.DistributionColors(x) = ColorTranslator.FromHtml(BinaryReader.ReadString)
            Next
            GraphicOptions.EntwHintergrundfarbe = ColorTranslator.FromHtml(BinaryReader.ReadString)
            For x = 0 To UBound(GraphicOptions.DistributionColors)
                GraphicOptions.DevelopmentColors(x) = ColorTranslator.FromHtml(BinaryReader.ReadString)
            Next
            ' The writer stores this value with CStr, so it comes back as "True" or "False" and is
            ' converted implicitly.
            GraphicOptions.Gitternetz = BinaryReader.ReadString
        Catch ex As Exception
            GraphicOptions.UebersHintergrundFarbe = Color.White
            GraphicOptions.UebersSaeulenFarbe_1 = Color.Red
            GraphicOptions.UebersSaeulenFarbe_2 = Color.Blue
            GraphicOptions.UebersSaeulenFarbe_3 = Color.Green
            GraphicOptions.UebersSaeulenFarbe_4 = Color.Yellow
            GraphicOptions.UebersWerteAnzeigen = True
            GraphicOptions.UebersSchatten = True
            GraphicOptions.AusgHintergrundfarbe = Color.White
            GraphicOptions.AusgDiagrammTyp = True
            GraphicOptions.AusgWerteAnzeigen = True
            GraphicOptions.AusgSchatten = True
            GraphicOptions.DistributionColors(0) = Color.Red
            GraphicOptions.DistributionColors(1) = Color.Blue
            GraphicOptions.DistributionColors(2) = Color.Green
            GraphicOptions.DistributionColors(3) = Color.Yellow
            GraphicOptions.DistributionColors(4) = Color.Black
            GraphicOptions.DistributionColors(5) = Color.Orange
            GraphicOptions.DistributionColors(6) = Color.Violet
            GraphicOptions.DistributionColors(7) = Color.Chocolate
            GraphicOptions.DistributionColors(8) = Color.Cyan
            GraphicOptions.DistributionColors(9) = Color.Gray
            GraphicOptions.EntwHintergrundfarbe = Color.White
            GraphicOptions.DevelopmentColors(0) = Color.Red
            GraphicOptions.DevelopmentColors(1) = Color.Blue
            GraphicOptions.DevelopmentColors(2) = Color.Green
            GraphicOptions.DevelopmentColors(3) = Color.Yellow
            GraphicOptions.DevelopmentColors(4) = Color.Black
            GraphicOptions.DevelopmentColors(5) = Color.Orange
            GraphicOptions.DevelopmentColors(6) = Color.Violet
            GraphicOptions.DevelopmentColors(7) = Color.Chocolate
            GraphicOptions.DevelopmentColors(8) = Color.Cyan
            GraphicOptions.DevelopmentColors(9) = Color.Gray
            GraphicOptions.Gitternetz = True
        Finally
            BinaryReader.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Writes GrfkStEinst.hb in the same order GraphicOptions_ReadIn reads it. Both color arrays
    ''' must already be sized, which GraphicOptions_ReadIn does.
    ''' </summary>
    Public Sub GraphicOptions_Write()
        Dim IOFS_Options As IO.FileStream = Nothing
        Dim BinaryWriter As IO.BinaryWriter = Nothing
        Dim Fileinhalt As String = ""
        Dim y As Integer = -1
        Fileinhalt = HomePfad & "GrfkStEinst.hb"
        IOFS_Options = New IO.FileStream(Fileinhalt, IO.FileMode.Create, IO.FileAccess.Write)
        BinaryWriter = New IO.BinaryWriter(IOFS_Options)
        BinaryWriter.Write(ColorTranslator.ToHtml(GraphicOptions.UebersHintergrundFarbe))
        BinaryWriter.Write(ColorTranslator.ToHtml(GraphicOptions.UebersSaeulenFarbe_1))
        BinaryWriter.Write(ColorTranslator.ToHtml(GraphicOptions.UebersSaeulenFarbe_2))
        BinaryWriter.Write(ColorTranslator.ToHtml(GraphicOptions.UebersSaeulenFarbe_3))
        BinaryWriter.Write(ColorTranslator.ToHtml(GraphicOptions.UebersSaeulenFarbe_4))
        ' These booleans are written as single binary values and read back with ReadBoolean,
        ' unlike Gitternetz at the end.
        BinaryWriter.Write(GraphicOptions.UebersWerteAnzeigen)
        BinaryWriter.Write(GraphicOptions.UebersSchatten)
        BinaryWriter.Write(ColorTranslator.ToHtml(GraphicOptions.AusgHintergrundfarbe))
        BinaryWriter.Write(GraphicOptions.AusgDiagrammTyp)
        BinaryWriter.Write(GraphicOptions.AusgWerteAnzeigen)
        BinaryWriter.Write(GraphicOptions.AusgSchatten)
        For y = 0 To UBound(GraphicOptions.DistributionColors)
            BinaryWriter.Write(ColorTranslator.ToHtml(GraphicOptions.DistributionColors(y)))
        Next
        BinaryWriter.Write(ColorTranslator.ToHtml(GraphicOptions.EntwHintergrundfarbe))
        For y = 0 To UBound(GraphicOptions.DevelopmentColors)
            BinaryWriter.Write(ColorTranslator.ToHtml(GraphicOptions.DevelopmentColors(y)))
        Next
        BinaryWriter.Write(CStr(GraphicOptions.Gitternetz))
        BinaryWriter.Close()
    End Sub

#End Region


#Region "WÄHRUNGEN"

    ''' <summary>
    ''' Rebuilds Currencies with the fixed EUR entry at index 0 (factor 1, today's date). It then
    ''' appends one entry for each name/factor/date triple in Waehrung.hb, growing the array by one
    ''' per record. Example: a file with two records gives an array with upper bound 2.
    ''' </summary>
    Public Sub Curr_ReadIn()
        Dim IOFS_Options As IO.FileStream = Nothing
        Dim BinaryReader As IO.BinaryReader = Nothing
        Dim Fileinhalt, TextInput As String
        Dim x As Integer

        Fileinhalt = HomePfad & "Waehrung.hb"
        IOFS_Options = New IO.FileStream(Fileinhalt, IO.FileMode.OpenOrCreate, IO.FileAccess.Read)
        BinaryReader = New IO.BinaryReader(IOFS_Options)

        ReDim Currencies(0)

        Currencies(0).Name = "EUR"
        Currencies(0).Faktor = 1
        Currencies(0).Datum = Today

        Try
            x = 1
            ' PeekChar returns -1 at the end of the stream, so an empty or newly created file
            ' leaves only the EUR entry.
            Do Until BinaryReader.PeekChar = -1
                ' The array is grown before the record is read. A record cut off partway therefore
                ' leaves a partly filled last entry when EndOfStreamException ends the loop.
                ReDim Preserve Currencies(x)
                Currencies(x).Name = BinaryReader.ReadString
                Currencies(x).Faktor = BinaryReader.ReadString
                TextInput = BinaryReader.ReadString
                Currencies(x).Datum = TextInput
                x = x + 1
            Loop
        Catch ex As IO.EndOfStreamException

        Finally
            BinaryReader.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Rewrites Waehrung.hb with the entries from index 1 onward. The EUR entry at index 0 is never
    ''' saved, because Curr_ReadIn recreates it. The factor and date are stored as strings, the date
    ''' without its time part. Currencies must already be an array, as Curr_ReadIn leaves it,
    ''' because UBound needs one.
    ''' </summary>
    Public Sub Curr_Write()
        Dim IOFS_Options As IO.FileStream = Nothing
        Dim BinaryWriter As IO.BinaryWriter = Nothing
        Dim Fileinhalt As String
        Dim x As Integer

        Fileinhalt = HomePfad & "Waehrung.hb"
        IOFS_Options = New IO.FileStream(Fileinhalt, IO.FileMode.Create, IO.FileAccess.Write)
        BinaryWriter = New IO.BinaryWriter(IOFS_Options)

        If UBound(Currencies) > 0 Then
            For x = 1 To UBound(Currencies)
                BinaryWriter.Write(Currencies(x).Name)
                BinaryWriter.Write(CStr(Currencies(x).Faktor))
                BinaryWriter.Write(CStr(Currencies(x).Datum.Date))
            Next
        End If
        BinaryWriter.Close()
    End Sub
#End Region


#Region "KATEGORIEN"


    ''' <summary>
    ''' Fills Category from HomePfad &amp; Path. Each category is stored as its name followed by
    ''' value/sub-category string pairs and ends with a pair whose sub category is "break". That
    ''' terminating pair is kept as the last array element. Example: the strings Food, 0, Bread, 3,
    ''' break give Category(0).Name = Food, SubCateg = {Bread, break} and DefVal = {0, 3}.
    ''' </summary>
    Public Sub Categ_ReadIn(ByRef Category() As Categ, ByVal Path As String)
        Dim IOFS_Options As IO.FileStream = Nothing
        Dim BinaryReader As IO.BinaryReader = Nothing
        Dim Fileinhalt, ReadIn As String


        Fileinhalt = HomePfad & Path
        ' Without a file, the passed array is left exactly as it was.
        If IO.File.Exists(Fileinhalt) = False Then
            Exit Sub
        End If
        IOFS_Options = New IO.FileStream(Fileinhalt, IO.FileMode.Open, IO.FileAccess.Read)

        BinaryReader = New IO.BinaryReader(IOFS_Options)

        Dim x, y As Integer

        Try
            x = 0
            ' One outer pass per category; the loop stops when no bytes remain after a complete
            ' category.
            Do Until BinaryReader.PeekChar = -1
                ReadIn = BinaryReader.ReadString
                ' Each pass sets the upper bound to x, so an array passed in larger than the file
                ' ends up holding exactly the categories read.
                ReDim Preserve Category(x)
                Category(x).Name = ReadIn
                y = 0
                Do
                    ' The sub-category and value arrays grow in step, so SubCateg and DefVal
                    ' always have the same length.
                    ReDim Preserve Category(x).SubCateg(y)
                    ReDim Preserve Category(x).DefVal(y)
                    Category(x).DefVal(y) = BinaryReader.ReadString
                    ReadIn = BinaryReader.ReadString
                    Category(x).SubCateg(y) = ReadIn
                    ' The sentinel ends this category. If a file lacks it, reading runs into
                    ' EndOfStreamException, which the Catch absorbs, keeping what was read.
                    If ReadIn = "break" Then
                        Exit Do
                    Else
                        y = y + 1
                    End If
                Loop
                x = x + 1
            Loop
        Catch ex As IO.EndOfStreamException

        Finally
            BinaryReader.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Writes the format Categ_ReadIn expects: the name, then each DefVal/SubCateg pair in order.
    ''' No terminator is added, so each SubCateg array must already end with the "break" entry, as
    ''' arrays filled by Categ_ReadIn do. A Nothing array produces an empty file.
    ''' </summary>
    Public Sub Categ_Write(ByVal Category() As Categ, ByVal Path As String)
        Dim IOFS_Options As IO.FileStream = Nothing
        Dim BinaryWriter As IO.BinaryWriter = Nothing
        Dim Fileinhalt As String
        Fileinhalt = HomePfad & Path
        IOFS_Options = New IO.FileStream(Fileinhalt, IO.FileMode.Create, IO.FileAccess.Write)
        BinaryWriter = New IO.BinaryWriter(IOFS_Options)
        Dim x, y As Integer
        If IsNothing(Category) = False Then
            For x = 0 To UBound(Category)
                BinaryWriter.Write(Category(x).Name)
                For y = 0 To UBound(Category(x).SubCateg)
                    BinaryWriter.Write(CStr(Category(x).DefVal(y)))
                    BinaryWriter.Write(Category(x).SubCateg(y))
                Next
            Next
        End If
        BinaryWriter.Close()
    End Sub
#End Region


#Region "DATENEINLESEN (xy.CSV)"

    ''' <summary>
    ''' Assigns new five-column tables to the three raw table variables and loads each one from its
    ''' CSV file in HBDaten. The number of columns must match the header of each file, or
    ''' Read_CSV_DEF rejects that file.
    ''' </summary>
    Public Sub Read_HBData()
        TableIncome = New DataTable("Income")
        TableIncome.Columns.Add("Category")
        TableIncome.Columns.Add("Sub category")
        TableIncome.Columns.Add("Date")
        TableIncome.Columns.Add("Amount")
        TableIncome.Columns.Add("Currency")
        TableExpFix = New DataTable("ExpFix")
        TableExpFix.Columns.Add("Category")
        TableExpFix.Columns.Add("Sub category")
        TableExpFix.Columns.Add("Date")
        TableExpFix.Columns.Add("Amount")
        TableExpFix.Columns.Add("Currency")
        TableExpVar = New DataTable("ExpVar")
        TableExpVar.Columns.Add("Category")
        TableExpVar.Columns.Add("Sub category")
        TableExpVar.Columns.Add("Date")
        TableExpVar.Columns.Add("Amount")
        TableExpVar.Columns.Add("Currency")
        ' Types are set after the columns are added and before any row exists, because DataColumn
        ' rejects a type change once the column holds data. String fields assigned later are
        ' converted to DateTime and Single.
        TableIncome.Columns(2).DataType = GetType(DateTime)
        TableIncome.Columns(3).DataType = GetType(Single)
        TableExpFix.Columns(2).DataType = GetType(DateTime)
        TableExpFix.Columns(3).DataType = GetType(Single)
        TableExpVar.Columns(2).DataType = GetType(DateTime)
        TableExpVar.Columns(3).DataType = GetType(Single)
        Read_CSV_DEF(TableIncome, HomePfad & "HBDaten\DataIncome.csv")
        Read_CSV_DEF(TableExpFix, HomePfad & "HBDaten\DataExpFix.csv")
        Read_CSV_DEF(TableExpVar, HomePfad & "HBDaten\DataExpVar.csv")
    End Sub

    ''' <summary>
    ''' Same pattern for reward points: Date is DateTime and Balance is Single, and the other three
    ''' columns stay strings.
    ''' </summary>
    Public Sub Read_HBRewPoints()
        TableRewPoints = New DataTable("RewardPoints")
        TableRewPoints.Columns.Add("Name")
        TableRewPoints.Columns.Add("Date")
        TableRewPoints.Columns.Add("Balance")
        TableRewPoints.Columns.Add("Link")
        TableRewPoints.Columns.Add("Notes")
        TableRewPoints.Columns(1).DataType = GetType(DateTime)
        TableRewPoints.Columns(2).DataType = GetType(Single)
        Read_CSV_DEF(TableRewPoints, HomePfad & "HBDaten\RewardPoints.csv")
    End Sub

    ''' <summary>
    ''' Appends rows from a semicolon-separated file to ImportTable. The first line is the header
    ''' and serves only as a format check: its field count must equal the table's column count. Each
    ''' following line becomes one row, with fields assigned by position after &lt;br&gt; is turned
    ''' back into a line break and &lt;semicolon&gt; into ";".
    ''' </summary>
    Public Sub Read_CSV_DEF(ByRef ImportTable As DataTable, ByVal Path As String)
        Dim x As Integer = 0
        Dim datainput() As String
        Dim eoffile As String = ""
        Dim DataRow As DataRow
        Dim IOFS_Options As IO.FileStream = Nothing
        Dim StreamReader As IO.StreamReader = Nothing
        Dim Fileinhalt As String = ""
        Try
            ' If the file cannot be opened, for instance because it does not exist yet, the outer
            ' Catch swallows the error and the table gets no rows.
            IOFS_Options = New IO.FileStream(Path, IO.FileMode.Open, IO.FileAccess.Read)
            StreamReader = New IO.StreamReader(IOFS_Options)
            Try
                eoffile = StreamReader.ReadLine 'Zeile mit Kopfdaten überspringen

                datainput = Split(eoffile, ";")

                ' Example: the header Category;Sub category;Date;Amount;Currency splits into five
                ' fields with upper bound 4, which matches a five-column table.
                If UBound(datainput) = ImportTable.Columns.Count - 1 Then
                    'Korrekter Dateiinhalt
                    Do
                        eoffile = StreamReader.ReadLine
                        ' ReadLine returns Nothing at the end of the file, and VB compares Nothing
                        ' as equal to "". Both cases end the loop, so a blank line in the middle
                        ' also stops reading.
                        If eoffile = "" Then Exit Do 'Wenn EOF -> Ende
                        datainput = Nothing
                        datainput = Split(eoffile, ";")
                        If UBound(datainput) >= 0 Then
                            DataRow = ImportTable.NewRow
                            For x = 0 To UBound(datainput)
                                If datainput(x) <> "" Then 'Sonderzeichen <br> und <semicolon> zurückwandeln
                                    datainput(x) = Replace(Replace(datainput(x), "<br>", vbNewLine), "<semicolon>", ";")
                                End If
                                ' A line with fewer fields than columns leaves the remaining cells
                                ' DBNull. A value that does not convert to the DateTime or Single
                                ' column, or a line with extra fields, raises an exception. The
                                ' inner Catch shows that exception and keeps the rows already
                                ' added.
                                DataRow(x) = datainput(x)
                            Next
                            ImportTable.Rows.Add(DataRow)
                        End If
                    Loop
                Else


                    ' Unknown languages fall back to the German message.
                    Select Case MainOptions.Language
                        Case "Deutsch"
                            MsgBox("Datei enstpricht nicht dem definiertem Tabellenformat! Einlesen nicht möglich.", 0, MsgTitle)
                        Case "English"
                            MsgBox("File does not correspond to the defined table-format! Read-in not possible.", 0, MsgTitle)
                        Case "Espanol"
                            MsgBox("El archivo no corresponde con el formato de la tabla definida!", 0, MsgTitle)
                        Case Else
                            MsgBox("Datei enstpricht nicht dem definiertem Tabellenformat! Einlesen nicht möglich.", 0, MsgTitle)
                    End Select
                    Exit Sub
                End If
            Catch ex As Exception
                MsgBox(ex.Message)
            Finally
                ' Closes the reader, and with it the file, on every inner path, including the Exit
                ' Sub after the format message.
                StreamReader.Close()
            End Try
        Catch ex As Exception
        End Try
    End Sub
#End Region


#Region "DATENEXPORT"


    ''' <summary>
    ''' Writes ExportTable as UTF-8 text in the format Read_CSV_DEF reads: a header of column
    ''' captions, then one line per row with fields separated by ";". Line breaks inside a value
    ''' become &lt;br&gt; and semicolons become &lt;semicolon&gt;, so every row stays on one line
    ''' with the right number of fields. Errors are shown in a message box.
    ''' </summary>
    Public Sub Write_CSV(ByVal ExportTable As DataTable, ByVal Path As String)
        Dim x As Integer
        Dim y As Integer
        Dim data As String = ""
        Dim IOFS_Options As IO.FileStream = Nothing
        Dim StreamWriter As IO.StreamWriter = Nothing
        Dim Fileinhalt As String = ""
        Try
            IOFS_Options = New IO.FileStream(Path, IO.FileMode.Create, IO.FileAccess.Write)
            StreamWriter = New IO.StreamWriter(IOFS_Options, System.Text.Encoding.UTF8)
            If Not ExportTable Is Nothing Then
                ' The first Count-1 captions get a trailing separator, and the last caption is
                ' appended after the loop, so a one-column table yields just its caption.
                If ExportTable.Columns.Count > 1 Then
                    For x = 0 To ExportTable.Columns.Count - 2
                        data = data & ExportTable.Columns(x).Caption & ";" 'headline columns
                    Next
                End If
                data = data & ExportTable.Columns(ExportTable.Columns.Count - 1).Caption
                StreamWriter.WriteLine(data) 'headline write
                If ExportTable.Rows.Count > 0 Then
                    For x = 0 To ExportTable.Rows.Count - 1
                        data = ""

                        If ExportTable.Columns.Count > 1 Then
                            For y = 0 To ExportTable.Columns.Count - 2
                                ' Line breaks are replaced before semicolons, and Read_CSV_DEF
                                ' reverses both.
                                data = data & Replace(Replace(ExportTable.Rows(x)(y), vbNewLine, "<br>"), ";", "<semicolon>") & ";"
                            Next
                        End If
                        ' The last cell is concatenated with "" before the replacements, which
                        ' makes it text.
                        data = data & Replace(Replace(ExportTable.Rows(x)(ExportTable.Columns.Count - 1) & "", vbNewLine, "<br>"), ";", "<semicolon>")

                        StreamWriter.WriteLine(data) 'daten schreiben

                    Next
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, MsgTitle)
        Finally
            ' StreamWriter is Nothing when opening the file failed, so it is closed only if it was
            ' created.
            If Not StreamWriter Is Nothing Then StreamWriter.Close()
        End Try
    End Sub
#End Region


#Region "EINKAUFSLISTE"

    ''' <summary>
    ''' Assigns a new table with Item and Remarks columns to TableShoppingList and fills it from
    ''' ShoppingList.txt, one row per line in the form item ; remarks. Only lines that split into
    ''' exactly two fields are kept. Each field is trimmed, which removes the spaces EinkListe_Write
    ''' puts around the separator. Example: "Milk ; 2 bottles" gives Item "Milk" and Remarks "2
    ''' bottles".
    ''' </summary>
    Public Sub EinkListe_Read()
        Dim IOFS As IO.FileStream = Nothing
        Dim StreamReader As IO.StreamReader = Nothing
        Dim Fileinhalt As String = ""
        Dim x As Integer = 0
        Dim EinkListeRow() As String
        Dim FileRead As String

        Fileinhalt = HomePfad & "ShoppingList\ShoppingList.txt"
        TableShoppingList = New DataTable("ShoppingList")
        TableShoppingList.Columns.Add("Item")
        TableShoppingList.Columns.Add("Remarks")

        ' OpenOrCreate creates an empty file on first use, which leaves the table empty.
        IOFS = New IO.FileStream(Fileinhalt, IO.FileMode.OpenOrCreate, IO.FileAccess.Read)
        StreamReader = New IO.StreamReader(IOFS)

        Dim Row As DataRow

        Try
            Do
                FileRead = StreamReader.ReadLine()
                ' The end of the file (Nothing) and an empty line both end the loop.
                If FileRead = "" Then Exit Do
                EinkListeRow = Nothing
                EinkListeRow = Split(FileRead, ";")

                If UBound(EinkListeRow) = 1 Then
                    Row = TableShoppingList.NewRow
                    ' <semicolon> is turned back only after splitting, so escaped semicolons never
                    ' count as separators.
                    Row(0) = Trim(Replace(EinkListeRow(0), "<semicolon>", ";"))
                    Row(1) = Trim(Replace(EinkListeRow(1), "<semicolon>", ";"))
                    TableShoppingList.Rows.Add(Row)
                End If
            Loop
        Catch ex As Exception
        Finally
            StreamReader.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Overwrites ShoppingList.txt with one line per row. Item and remarks are joined with " ; "
    ''' after their semicolons are escaped as &lt;semicolon&gt;, which keeps each line at exactly
    ''' two fields for EinkListe_Read.
    ''' </summary>
    Public Sub EinkListe_Write()
        Dim IOFS_Options As IO.FileStream = Nothing
        Dim StreamWriter As IO.StreamWriter = Nothing
        Dim Fileinhalt As String = ""
        Dim x As Integer
        Dim TextLine As String
        Fileinhalt = HomePfad & "ShoppingList\ShoppingList.txt"
        IOFS_Options = New IO.FileStream(Fileinhalt, IO.FileMode.Create, IO.FileAccess.Write)
        StreamWriter = New IO.StreamWriter(IOFS_Options)
        If TableShoppingList.Rows.Count > 0 Then
            For x = 0 To TableShoppingList.Rows.Count - 1
                TextLine = Replace(TableShoppingList.Rows(x).Item(0), ";", "<semicolon>") & " ; " & Replace(TableShoppingList.Rows(x).Item(1), ";", "<semicolon>")
                StreamWriter.WriteLine(TextLine)
            Next
        End If
        StreamWriter.Close()
    End Sub

    ''' <summary>
    ''' Loads ShoppingListItems from Items.hb, one length-prefixed string per entry, until the end
    ''' of the file. The array is cleared first, so an empty file leaves it Nothing. A read error
    ''' keeps the entries read so far.
    ''' </summary>
    Public Sub EinkListeArtikel_Read()
        Dim IOFS_Options As IO.FileStream = Nothing
        Dim BinaryReader As IO.BinaryReader = Nothing
        Dim Fileinhalt As String
        Dim x As Integer

        Fileinhalt = HomePfad & "ShoppingList\Items.hb"
        ShoppingListItems = Nothing
        IOFS_Options = New IO.FileStream(Fileinhalt, IO.FileMode.OpenOrCreate, IO.FileAccess.Read)
        BinaryReader = New IO.BinaryReader(IOFS_Options)

        Try
            x = 0
            Do Until BinaryReader.PeekChar = -1
                ' The first ReDim, without Preserve, creates a fresh one-element array; each later
                ' entry grows it by one.
                If x = 0 Then
                    ReDim ShoppingListItems(0)
                Else
                    ReDim Preserve ShoppingListItems(x)
                End If
                ShoppingListItems(x) = BinaryReader.ReadString
                x = x + 1
            Loop
        Catch ex As Exception

        Finally
            BinaryReader.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Writes every entry of ShoppingListItems to Items.hb in order; a Nothing array leaves an
    ''' empty file.
    ''' </summary>
    Public Sub EinkListeArtikel_Write()
        Dim IOFS_Options As IO.FileStream = Nothing
        Dim BinaryWriter As IO.BinaryWriter = Nothing
        Dim Fileinhalt As String
        Dim x As Integer

        Fileinhalt = HomePfad & "ShoppingList\Items.hb"
        IOFS_Options = New IO.FileStream(Fileinhalt, IO.FileMode.Create, IO.FileAccess.Write)
        BinaryWriter = New IO.BinaryWriter(IOFS_Options)
        If IsNothing(ShoppingListItems) = False Then
            For x = 0 To UBound(ShoppingListItems)
                BinaryWriter.Write(ShoppingListItems(x))
            Next
        End If
        BinaryWriter.Close()
    End Sub

    ''' <summary>
    ''' Loads ShoppingListOrder from Order.hb the same way as the items, but the array is not
    ''' cleared beforehand. With an empty file it keeps its previous value; otherwise the ReDim for
    ''' the first entry discards the old contents.
    ''' </summary>
    Public Sub EinkListeReihenfolge_Read()
        Dim IOFS_Options As IO.FileStream = Nothing
        Dim BinaryReader As IO.BinaryReader = Nothing
        Dim Fileinhalt As String
        Dim x As Integer

        Fileinhalt = HomePfad & "ShoppingList\Order.hb"
        IOFS_Options = New IO.FileStream(Fileinhalt, IO.FileMode.OpenOrCreate, IO.FileAccess.Read)
        BinaryReader = New IO.BinaryReader(IOFS_Options)

        Try
            x = 0
            Do Until BinaryReader.PeekChar = -1
                If x = 0 Then
                    ReDim ShoppingListOrder(0)
                Else
                    ReDim Preserve ShoppingListOrder(x)
                End If
                ShoppingListOrder(x) = BinaryReader.ReadString
                x = x + 1
            Loop
        Catch ex As Exception

        Finally
            BinaryReader.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Writes ShoppingListOrder to Order.hb in array order; a Nothing array yields an empty file.
    ''' </summary>
    Public Sub EinkListeReihenfolge_Write()
        Dim IOFS_Options As IO.FileStream = Nothing
        Dim BinaryWriter As IO.BinaryWriter = Nothing
        Dim Fileinhalt As String
        Dim x As Integer

        Fileinhalt = HomePfad & "ShoppingList\Order.hb"
        IOFS_Options = New IO.FileStream(Fileinhalt, IO.FileMode.Create, IO.FileAccess.Write)
        BinaryWriter = New IO.BinaryWriter(IOFS_Options)
        If IsNothing(ShoppingListOrder) = False Then
            For x = 0 To UBound(ShoppingListOrder)
                BinaryWriter.Write(ShoppingListOrder(x))
            Next
        End If
        BinaryWriter.Close()
    End Sub
#End Region


#Region "Function Write and restore Carry-Over items"
    ''' <summary>
    ''' Replaces the passed table with a new one of the same name and six columns, the last being
    ''' Interval, then fills it from a binary file of six strings per row. The name picks the file:
    ''' "CarryOverIncome" reads CarryOverInc.hb, and any other name reads CarryOverExpFix.hb. Date
    ''' and amount go through CDate and CSng. Any failure ends reading and keeps the rows already
    ''' added.
    ''' </summary>
    Public Sub Read_EinAusgFixUebernahme(ByRef Tabelle As DataTable)
        Dim IOFS_Options As IO.FileStream = Nothing
        Dim BinaryReader As IO.BinaryReader = Nothing
        Dim Fileinhalt As String = ""
        Dim DataRow As DataRow = Nothing

        ' Tabelle is ByRef, so the caller's variable ends up pointing to this new table and the
        ' old one is left untouched.
        Tabelle = New DataTable(Tabelle.TableName)
        Tabelle.Columns.Add("Category")
        Tabelle.Columns.Add("Sub category")
        Tabelle.Columns.Add("Date")
        Tabelle.Columns.Add("Amount")
        Tabelle.Columns.Add("Currency")
        Tabelle.Columns.Add("Interval")
        Tabelle.Columns(2).DataType = GetType(DateTime)
        Tabelle.Columns(3).DataType = GetType(Single)

        If Tabelle.TableName = "CarryOverIncome" Then
            Fileinhalt = HomePfad & "CarryOverInc.hb"
        Else
            Fileinhalt = HomePfad & "CarryOverExpFix.hb"
        End If

        IOFS_Options = New IO.FileStream(Fileinhalt, IO.FileMode.OpenOrCreate, IO.FileAccess.Read)
        BinaryReader = New IO.BinaryReader(IOFS_Options)

        Try
            ' A newly created empty file ends the loop at once, giving an empty table.
            Do Until BinaryReader.PeekChar = -1
                DataRow = Tabelle.NewRow
                DataRow(0) = BinaryReader.ReadString
                DataRow(1) = BinaryReader.ReadString
                DataRow(2) = CDate(BinaryReader.ReadString)
                DataRow(3) = CSng(BinaryReader.ReadString)
                DataRow(4) = BinaryReader.ReadString
                DataRow(5) = BinaryReader.ReadString
                Tabelle.Rows.Add(DataRow)
            Loop
        Catch ex As Exception

        End Try
        BinaryReader.Close()
    End Sub


    ''' <summary>
    ''' Writes every row of Tabelle to the file chosen by its name, the same way the reader chooses
    ''' it, as six strings per row in column order. Date and amount are converted with CStr so that
    ''' CDate and CSng can parse them back. The file is truncated first, so an empty table leaves an
    ''' empty file.
    ''' </summary>
    Public Sub Write_EinAusgFixUebernahme(ByRef Tabelle As DataTable)
        Dim IOFS_Options As IO.FileStream = Nothing
        Dim BinaryWriter As IO.BinaryWriter = Nothing
        Dim Fileinhalt As String
        Dim x, y As Integer
        Dim DataRow As DataRow

        If Tabelle.TableName = "CarryOverIncome" Then
            Fileinhalt = HomePfad & "CarryOverInc.hb"
        Else
            Fileinhalt = HomePfad & "CarryOverExpFix.hb"
        End If
        IOFS_Options = New IO.FileStream(Fileinhalt, IO.FileMode.Create, IO.FileAccess.Write)
        BinaryWriter = New IO.BinaryWriter(IOFS_Options)
        If Tabelle.Rows.Count > 0 Then
            For x = 0 To Tabelle.Rows.Count - 1
                BinaryWriter.Write(Tabelle.Rows(x)(0))
                BinaryWriter.Write(Tabelle.Rows(x)(1))
                BinaryWriter.Write(CStr(Tabelle.Rows(x)(2)))
                BinaryWriter.Write(CStr(Tabelle.Rows(x)(3)))
                BinaryWriter.Write(Tabelle.Rows(x)(4))
                BinaryWriter.Write(Tabelle.Rows(x)(5))
            Next
        End If
        BinaryWriter.Close()
    End Sub
#End Region

End Module
