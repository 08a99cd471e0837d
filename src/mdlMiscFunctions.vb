' Helper routines for entries kept in DataTables laid out as category, subcategory, date, amount
' and currency. They copy tables, list the occurrences of recurring entries up to today that are
' not yet recorded, and filter a date range. The filtered view is summed per month and per
' category in the default currency and bucketed per day, week or month for a development chart.
' Most routines read the shared MainOptions.Language to pick German, English or Spanish text, with
' German as the fallback, and the amount routines convert with the shared Currencies array and
' MainOptions.DefCurr. Further helpers pick a rounded Y axis, fill month and weekday labels,
' derive a date range from a period selector, filter typed text while keeping the caret, and open
' a file or address with the desktop's opener.
Imports System
Imports System.Globalization
Imports System.Data
Imports System.Windows.Forms
Imports System.Drawing

''' <summary>
''' Members of a Module are shared, so the callers use these routines without qualifying them and no
''' instance state exists; shared data comes only from outside globals such as MainOptions and
''' Currencies.
''' </summary>
Module mdlMiscFunctions

    ''' <summary>
    ''' Rebuilds Table2 as a copy of Table1 renamed to TableName and hands it back through the ByRef
    ''' parameter; Table1 must not be Nothing, since its Columns are read at once.
    ''' </summary>
    Public Sub Swap_Table(ByVal Table1 As System.Data.DataTable, _
                          ByRef Table2 As System.Data.DataTable, _
                          ByVal TableName As String)


        'Table1: available Table
        'Table2: in Function created Table, that replaces the other table TableDetails

        'Vars                                                     
        Dim Index_Row As Integer = 0
        Dim Index_Col As Integer = 0

        Dim NewRow As System.Data.DataRow = Nothing

        'End of Variables


        If Table1.Columns.Count > 0 Then


            Table2 = Nothing
            Table2 = New DataTable(TableName)
            ' Only this Clone result survives the three assignments: it carries Table1's columns
            ' and constraints but none of its rows, so the rows are copied by hand below.
            Table2 = Table1.Clone
            ' Clone keeps Table1's name, so the requested name is set afterwards.
            Table2.TableName = TableName

            If Table1.Rows.Count > 0 Then

                ' Values are copied by column position into new rows, so Table2 holds its own
                ' DataRow objects, each added with row state Added, and changing a row in one
                ' table leaves the other alone.
                For Index_Row = 0 To Table1.Rows.Count - 1
                    NewRow = Table2.NewRow
                    For Index_Col = 0 To Table1.Columns.Count - 1
                        NewRow.Item(Index_Col) = Table1.Rows(Index_Row).Item(Index_Col)
                    Next

                    Table2.Rows.Add(NewRow)
                Next

            End If

        Else
            ' A source without columns gives the caller Nothing, not an empty table, so callers
            ' must check for Nothing before using Table2.
            Table2 = Nothing

        End If


    End Sub
    'End of Sub&Function

    'Function determines file name out of file path by searching "\" (counting letters backwards)
    Public Function GetFileNameFromPath(ByVal FilePath As String) As String

        'Declaration of Variables
        Dim Index As Integer = 0
        ' Starts at 1 because the loop below begins one character before the end, so the last
        ' character is already counted; the final value is the length of the text after the last
        ' backslash.
        Dim IndexDefDirectory As Integer = 1  'counts last position of slash   

        ' Stays Nothing for an empty path, which is also what the function returns then.
        Dim FileName As String = Nothing

        'End of Variables

        'Declaration of Default Directory
        If FilePath <> "" Then
            'concluding file path out of file name

            If InStr(FilePath, "\") = 0 Then
                ' A plain name without any backslash is returned unchanged; forward slashes are
                ' not treated as separators.
                FileName = FilePath
            Else
                ' Walks backwards until a backslash: for "C:\a\file.txt" (13 characters) it counts
                ' positions 12 down to 6, raising the counter from 1 to 8, stops at the backslash
                ' at 5 and Right then returns "file.txt". A path ending in a backslash, such as
                ' "C:\dir\", yields "dir\".
                For Index = Len(FilePath) - 1 To 1 Step -1
                    If Not Mid(FilePath, Index, 1) = "\" Then
                        IndexDefDirectory = IndexDefDirectory + 1
                    Else
                        Exit For
                    End If
                Next Index

                If IndexDefDirectory > 0 Then
                    ' Right counts from the end, so IndexDefDirectory characters form the name;
                    ' the counter is at least 1, so this branch is always taken.
                    FileName = Microsoft.VisualBasic.Right(FilePath, IndexDefDirectory)
                End If

            End If

           
        End If

        Return FileName

    End Function

    'Function returns "Intervall" in words,
    Public Function TranslateIntervalCarryOver(ByVal Interval As String) As String

        'Declaration of Variables

        Dim Zeilenteile() As String = Nothing

        ' An input that matches none of the cases below, or that does not split into exactly two
        ' parts, returns this empty string.
        TranslateIntervalCarryOver = ""

        'Decomposition of line and acquisition of values
        Zeilenteile = Split(Interval, "_")


        If Not IsNothing(Zeilenteile) Then

            ' The interval is expected as count and unit joined by "_", e.g. "3_m"; "3", "3_m_x"
            ' or an empty text give no parts pair and fall through to the empty result.
            If UBound(Zeilenteile) = 1 Then

                ' Select Case True runs the first case whose condition holds, so the named
                ' intervals must stay above the generic unit cases: "7_d" gives weekly and never
                ' "every 7 days".
                Select Case True
                    Case Zeilenteile(0) = "1" And Zeilenteile(1) = "d"
                        ' Every language switch here falls back to the German text for any value
                        ' other than the three known language names.
                        Select Case MainOptions.Language
                            Case "Deutsch"
                                TranslateIntervalCarryOver = "tӓglich"
                            Case "English"
                                TranslateIntervalCarryOver = "daily"
                            Case "Espanol"
                                TranslateIntervalCarryOver = "diario"
                            Case Else
                                TranslateIntervalCarryOver = "tӓglich"

                        End Select
                    ' And binds tighter than Or in Visual Basic, so this reads as ("1" and "w") or
                    ' ("7" and "d") and both spellings of a week map to the same word.
                    Case Zeilenteile(0) = "1" And Zeilenteile(1) = "w" Or _
                        Zeilenteile(0) = "7" And Zeilenteile(1) = "d"
                        Select Case MainOptions.Language
                            Case "Deutsch"
                                TranslateIntervalCarryOver = "wӧchentlich"
                            Case "English"
                                TranslateIntervalCarryOver = "weekly"
                            Case "Espanol"
                                TranslateIntervalCarryOver = "semanal"
                            Case Else
                                TranslateIntervalCarryOver = "wӧchentlich"

                        End Select
                    ' Both "2_w" and "14_d" are shown as two-weekly.
                    Case Zeilenteile(0) = "2" And Zeilenteile(1) = "w" Or _
                        Zeilenteile(0) = "14" And Zeilenteile(1) = "d"
                        Select Case MainOptions.Language
                            Case "Deutsch"
                                TranslateIntervalCarryOver = "zwei-wӧchentlich"
                            Case "English"
                                TranslateIntervalCarryOver = "bi-weekly"
                            Case "Espanol"
                                TranslateIntervalCarryOver = "cada dos semanas"
                            Case Else
                                TranslateIntervalCarryOver = "zwei-wӧchentlich"

                        End Select

                    Case Zeilenteile(0) = "1" And Zeilenteile(1) = "m"
                        Select Case MainOptions.Language
                            Case "Deutsch"
                                TranslateIntervalCarryOver = "monatlich"
                            Case "English"
                                TranslateIntervalCarryOver = "monthly"
                            Case "Espanol"
                                TranslateIntervalCarryOver = "mensual"
                            Case Else
                                TranslateIntervalCarryOver = "monatlich"

                        End Select
                    Case Zeilenteile(0) = "3" And Zeilenteile(1) = "m"
                        Select Case MainOptions.Language
                            Case "Deutsch"
                                TranslateIntervalCarryOver = "vierteljӓhrlich"
                            Case "English"
                                TranslateIntervalCarryOver = "quarterly"
                            Case "Espanol"
                                TranslateIntervalCarryOver = "trimestral"
                            Case Else
                                TranslateIntervalCarryOver = "vierteljӓhrlich"

                        End Select
                    Case Zeilenteile(0) = "1" And Zeilenteile(1) = "y"
                        Select Case MainOptions.Language
                            Case "Deutsch"
                                TranslateIntervalCarryOver = "jӓhrlich"
                            Case "English"
                                TranslateIntervalCarryOver = "annual"
                            Case "Espanol"
                                TranslateIntervalCarryOver = "anual"
                            Case Else
                                TranslateIntervalCarryOver = "jӓhrlich"

                        End Select
                    ' Any other count with unit "d" is spelled out with the count as written, e.g.
                    ' "10_d" gives "every 10 days" in English; the count is not checked to be a
                    ' number.
                    Case Zeilenteile(1) = "d"
                        Select Case MainOptions.Language
                            Case "Deutsch"
                                TranslateIntervalCarryOver = "alle " & Zeilenteile(0) & " Tage"
                            Case "English"
                                TranslateIntervalCarryOver = "every " & Zeilenteile(0) & " days"
                            Case "Espanol"
                                TranslateIntervalCarryOver = "cada  " & Zeilenteile(0) & " dias"
                            Case Else
                                TranslateIntervalCarryOver = "alle " & Zeilenteile(0) & " Tage"

                        End Select
                    Case Zeilenteile(1) = "w"
                        Select Case MainOptions.Language
                            Case "Deutsch"
                                TranslateIntervalCarryOver = "alle " & Zeilenteile(0) & " Wochen"
                            Case "English"
                                TranslateIntervalCarryOver = "every " & Zeilenteile(0) & " weeks"
                            Case "Espanol"
                                TranslateIntervalCarryOver = "cada " & Zeilenteile(0) & " semanas"
                            Case Else
                                TranslateIntervalCarryOver = "alle " & Zeilenteile(0) & " Wochen"

                        End Select
                    Case Zeilenteile(1) = "m"
                        Select Case MainOptions.Language
                            Case "Deutsch"
                                TranslateIntervalCarryOver = "alle " & Zeilenteile(0) & " Monate"
                            Case "English"
                                TranslateIntervalCarryOver = "every " & Zeilenteile(0) & " months"
                            Case "Espanol"
                                TranslateIntervalCarryOver = "cada " & Zeilenteile(0) & " meses"
                            Case Else
                                TranslateIntervalCarryOver = "alle " & Zeilenteile(0) & " Monate"

                        End Select
                    Case Zeilenteile(1) = "y"
                        Select Case MainOptions.Language
                            Case "Deutsch"
                                TranslateIntervalCarryOver = "alle " & Zeilenteile(0) & " Jahre"
                            Case "English"
                                TranslateIntervalCarryOver = "every " & Zeilenteile(0) & " years"
                            Case "Espanol"
                                TranslateIntervalCarryOver = "cada " & Zeilenteile(0) & " años"
                            Case Else
                                TranslateIntervalCarryOver = "alle " & Zeilenteile(0) & " Jahre"

                        End Select
                End Select

            End If
        End If

    End Function

    ''' <summary>
    ''' Builds TableCarryOverItemsCurr with each due occurrence of the recurring items in
    ''' TableCarryOverItems, from each item's start date up to today, that has no matching row in
    ''' Table. Items carry category, subcategory, start date, amount and currency in columns 0 to 4
    ''' and the interval ("count_unit") in column 5.
    ''' </summary>
    Public Sub Determine_CarryOver(ByRef TableCarryOverItemsCurr As System.Data.DataTable, _
                                    ByVal TableCarryOverItems As System.Data.DataTable, _
                                    ByVal Table As System.Data.DataTable)

        ' The calendar's Add methods step the occurrence date by the interval unit below.
        Dim GregCalendar As GregorianCalendar = New GregorianCalendar

        Dim Index_Row As Integer

        Dim IntervalParts() As String = Nothing

        Dim Found As Boolean = False
        Dim Index_Row_To_Found As Integer

        Dim NewRow As System.Data.DataRow = Nothing
        Dim NewDate As Date = Nothing


        ' A new table is created on every call, so the caller always gets a fresh result. Columns
        ' added by name only are of type String, so the date and amount stored below are kept as
        ' text.
        TableCarryOverItemsCurr = New DataTable

        Select Case MainOptions.Language
            Case "Deutsch"
                TableCarryOverItemsCurr.Columns.Add("Kategorie")
                TableCarryOverItemsCurr.Columns.Add("Unterkategorie")
                TableCarryOverItemsCurr.Columns.Add("Datum")
                TableCarryOverItemsCurr.Columns.Add("Betrag")
                TableCarryOverItemsCurr.Columns.Add("Wӓhrung")

            Case "English"
                TableCarryOverItemsCurr.Columns.Add("Category")
                TableCarryOverItemsCurr.Columns.Add("Sub category")
                TableCarryOverItemsCurr.Columns.Add("Date")
                TableCarryOverItemsCurr.Columns.Add("Amount")
                TableCarryOverItemsCurr.Columns.Add("Currency")

            Case "Espanol"
                TableCarryOverItemsCurr.Columns.Add("Categoría")
                TableCarryOverItemsCurr.Columns.Add("Sub categoría")
                TableCarryOverItemsCurr.Columns.Add("Fecha")
                TableCarryOverItemsCurr.Columns.Add("Cantidad")
                TableCarryOverItemsCurr.Columns.Add("Divisa")
            Case Else
                TableCarryOverItemsCurr.Columns.Add("Kategorie")
                TableCarryOverItemsCurr.Columns.Add("Unterkategorie")
                TableCarryOverItemsCurr.Columns.Add("Datum")
                TableCarryOverItemsCurr.Columns.Add("Betrag")
                TableCarryOverItemsCurr.Columns.Add("Wӓhrung")
        End Select

        ' With either input table missing the result keeps its headers and has no rows.
        If Not IsNothing(TableCarryOverItems) And Not IsNothing(Table) Then

            If TableCarryOverItems.Rows.Count > 0 Then

                For Index_Row = 0 To TableCarryOverItems.Rows.Count - 1
                    ' The interval is split into count and unit as in TranslateIntervalCarryOver;
                    ' items whose interval does not give exactly two parts are skipped.
                    IntervalParts = Split(TableCarryOverItems.Rows(Index_Row).Item(5), "_")

                    If Not IsNothing(IntervalParts) Then

                        If UBound(IntervalParts) = 1 Then

                            ' The first occurrence is the item's own start date in column 2.
                            NewDate = TableCarryOverItems.Rows(Index_Row).Item(2)

                            ' Today carries midnight, so an occurrence on today's date counts only
                            ' if its time part is midnight. With "3_d" and a start ten days ago
                            ' the loop visits days -10, -7, -4 and -1, giving up to four rows.
                            While NewDate <= Today
                                Found = False
                                ' An occurrence counts as already recorded only if a row of Table
                                ' agrees on category, subcategory, exact date, amount and
                                ' currency; a changed amount or currency makes it due again.
                                For Index_Row_To_Found = 0 To Table.Rows.Count - 1
                                    If Table.Rows(Index_Row_To_Found).Item(0) = TableCarryOverItems.Rows(Index_Row).Item(0) And _
                                        Table.Rows(Index_Row_To_Found).Item(1) = TableCarryOverItems.Rows(Index_Row).Item(1) And _
                                        Table.Rows(Index_Row_To_Found).Item(2) = NewDate And _
                                        Table.Rows(Index_Row_To_Found).Item(3) = TableCarryOverItems.Rows(Index_Row).Item(3) And _
                                        Table.Rows(Index_Row_To_Found).Item(4) = TableCarryOverItems.Rows(Index_Row).Item(4) Then

                                        Found = True
                                        Exit For
                                    End If
                                Next Index_Row_To_Found

                                ' Unrecorded occurrences are copied with the stepped date in place
                                ' of the start date.
                                If Not Found Then
                                    NewRow = TableCarryOverItemsCurr.NewRow

                                    NewRow.Item(0) = TableCarryOverItems.Rows(Index_Row).Item(0)
                                    NewRow.Item(1) = TableCarryOverItems.Rows(Index_Row).Item(1)
                                    NewRow.Item(2) = NewDate
                                    NewRow.Item(3) = TableCarryOverItems.Rows(Index_Row).Item(3)
                                    NewRow.Item(4) = TableCarryOverItems.Rows(Index_Row).Item(4)
                                    TableCarryOverItemsCurr.Rows.Add(NewRow)

                                End If

                                ' The count is converted implicitly from text to an integer for
                                ' the Add calls.
                                If IntervalParts(1) = "d" Then
                                    NewDate = GregCalendar.AddDays(NewDate, IntervalParts(0))
                                Else
                                    If IntervalParts(1) = "w" Then
                                        NewDate = GregCalendar.AddWeeks(NewDate, IntervalParts(0))
                                    Else
                                        If IntervalParts(1) = "m" Then
                                            ' AddMonths keeps the day but clamps it to the month's
                                            ' length, and the next step starts from the clamped
                                            ' date: an item on the 31st moves to the 30th in a
                                            ' 30-day month and stays on the 30th after that.
                                            NewDate = GregCalendar.AddMonths(NewDate, IntervalParts(0))
                                        Else
                                            If IntervalParts(1) = "y" Then
                                                NewDate = GregCalendar.AddYears(NewDate, IntervalParts(0))
                                            Else
                                                ' An unknown unit ends the whole procedure after the
                                                ' current occurrence has been handled, so items
                                                ' after this one are not processed and the rows
                                                ' gathered so far are what the caller gets.
                                                Exit Sub
                                            End If

                                        End If

                                    End If

                                End If

                            End While

                        End If

                    End If

                Next Index_Row

            End If

        End If

    End Sub

    'Determines Max Y-Sklae and draws Y-Scale
    Public Sub Zeichne_YSkalaDiagramm(ByRef Grafik As Graphics, _
                                      ByRef SkalMax As Single, _
                                      ByVal Maximum As Single, _
                                      ByVal Y_0 As Single, _
                                      ByVal Y_Max As Single, _
                                      ByVal RandLinks As Single, _
                                      ByVal ScalPen As Pen, _
                                      ByVal ScalFont As Font, _
                                      ByVal ScalBrush As Brush, _
                                      ByVal WidthMarks As Single)

        'Vars
        Dim lengthY As Single = Y_0 - Y_Max

        Dim index As Integer = 0

        ' Screen Y grows downwards, so Y_0 is the baseline and Y_Max the top; a value v is drawn
        ' at Y_0 - lengthY * v / SkalMax, and values plotted against this axis must use the same
        ' SkalMax.
        Dim y As Single

        'End of Variables

        If Maximum > 0 And Maximum <= 1 Then
            ' Each band picks the smallest rounded axis maximum at or above Maximum and draws its
            ' ticks from the first step up to the maximum; no tick is drawn at the baseline.
            SkalMax = 1

            For index = 1 To 4   'four subdivisions in each "step"

                ' Dividing by 1 keeps the common form lengthY / SkalMax * value; the ticks for
                ' 0.25, 0.5, 0.75 and 1 sit at a quarter, half, three quarters and the full
                ' height.
                Y = Y_0 - lengthY / 1 * index * 0.25
                Grafik.DrawLine(ScalPen, RandLinks, Y, RandLinks + WidthMarks, Y)
                ' Labels stand left of the axis: their left edge sits one placeholder width before
                ' RandLinks, with "X.XX" matching the widest label, and they are centered on the
                ' tick by half a character height.
                Grafik.DrawString((index * 0.25), ScalFont, ScalBrush, RandLinks - Grafik.MeasureString("X.XX", ScalFont).Width, Y - (Grafik.MeasureString("X", ScalFont).Height / 2))

            Next index

        ElseIf Maximum > 1 And Maximum <= 2 Then
            SkalMax = 2

            For index = 1 To 4   'four subdivisions in each "step"

                ' lengthY / 2 * index * 0.5 equals lengthY * index / 4, so the labels 0.5, 1, 1.5
                ' and 2 fall on quarter heights.
                Y = CSng(Y_0 - lengthY / 2 * index * 0.5)
                Grafik.DrawLine(ScalPen, RandLinks, Y, RandLinks + WidthMarks, Y)
                Grafik.DrawString((index * 0.5), ScalFont, ScalBrush, RandLinks - Grafik.MeasureString("X.X", ScalFont).Width, Y - (Grafik.MeasureString("X", ScalFont).Height / 2))

            Next index

        ElseIf Maximum > 2 And Maximum <= 3 Then
            SkalMax = 3

            For index = 1 To 3   'three subdivisions in each "step"

                ' With an axis maximum of 3 each whole number gets its own tick at a third of the
                ' height.
                Y = CSng(Y_0 - lengthY / 3 * index)
                Grafik.DrawLine(ScalPen, RandLinks, Y, RandLinks + WidthMarks, Y)
                Grafik.DrawString((index), ScalFont, ScalBrush, RandLinks - Grafik.MeasureString("X", ScalFont).Width, Y - (Grafik.MeasureString("X", ScalFont).Height / 2))

            Next index

        ElseIf Maximum > 2 And Maximum <= 5 Then
            ' Values from 2 to 3 are already taken by the branch above, so only values above 3 up
            ' to 5 reach this band, labeled 1 to 5.
            SkalMax = 5

            For index = 1 To 5   'five subdivisions in each "step"

                Y = CSng(Y_0 - lengthY / 5 * index)
                Grafik.DrawLine(ScalPen, RandLinks, Y, RandLinks + WidthMarks, Y)
                Grafik.DrawString((index), ScalFont, ScalBrush, RandLinks - Grafik.MeasureString("X", ScalFont).Width, Y - (Grafik.MeasureString("X", ScalFont).Height / 2))

            Next index

        ElseIf Maximum > 5 And Maximum <= 10 Then
            SkalMax = 10

            For index = 1 To 4   'four subdivisions in each "step"

                ' Ticks every 2.5 units: index 2 gives Y_0 - lengthY / 10 * 5, which is half the
                ' height, labeled 5.
                Y = CSng(Y_0 - lengthY / 10 * (index * 2.5))
                Grafik.DrawLine(ScalPen, RandLinks, Y, RandLinks + WidthMarks, Y)
                Grafik.DrawString((index * 2.5), ScalFont, ScalBrush, RandLinks - Grafik.MeasureString("X.X", ScalFont).Width, Y - (Grafik.MeasureString("X", ScalFont).Height / 2))

            Next index

        ElseIf Maximum > 10 And Maximum <= 15 Then
            SkalMax = 15

            For index = 1 To 3   'three subdivisions in each "step"

                Y = CSng(Y_0 - lengthY / 15 * (index * 5))
                Grafik.DrawLine(ScalPen, RandLinks, Y, RandLinks + WidthMarks, Y)
                Grafik.DrawString((index * 5), ScalFont, ScalBrush, RandLinks - Grafik.MeasureString("XX", ScalFont).Width, Y - (Grafik.MeasureString("X", ScalFont).Height / 2))

            Next index

        ElseIf Maximum > 15 And Maximum <= 20 Then
            SkalMax = 20

            For index = 1 To 4   'four subdivisions in each "step"

                Y = CSng(Y_0 - lengthY / 20 * (index * 5))
                Grafik.DrawLine(ScalPen, RandLinks, Y, RandLinks + WidthMarks, Y)
                Grafik.DrawString((index * 5), ScalFont, ScalBrush, RandLinks - Grafik.MeasureString("XX", ScalFont).Width, Y - (Grafik.MeasureString("X", ScalFont).Height / 2))

            Next index

        ElseIf Maximum > 20 And Maximum <= 50 Then
            SkalMax = 50

            For index = 1 To 5   'five subdivisions in each "step"

                ' lengthY / 5 * index matches the labels index * 10 out of 50: a Maximum of 37
                ' gives the axis 50 with ticks at 10, 20, 30, 40 and 50.
                Y = CSng(Y_0 - lengthY / 5 * index)
                Grafik.DrawLine(ScalPen, RandLinks, Y, RandLinks + WidthMarks, Y)
                Grafik.DrawString((index * 10), ScalFont, ScalBrush, RandLinks - Grafik.MeasureString("XX", ScalFont).Width, Y - (Grafik.MeasureString("X", ScalFont).Height / 2))

            Next index

        ElseIf Maximum > 50 And Maximum <= 100 Then
            SkalMax = 100

            For index = 1 To 4   'four subdivisions in each "step"

                Y = CSng(Y_0 - lengthY / 100 * (index * 25))
                Grafik.DrawLine(ScalPen, RandLinks, Y, RandLinks + WidthMarks, Y)
                Grafik.DrawString((index * 25), ScalFont, ScalBrush, RandLinks - Grafik.MeasureString("XXX", ScalFont).Width, Y - (Grafik.MeasureString("X", ScalFont).Height / 2))

            Next index

        ElseIf Maximum > 100 And Maximum <= 250 Then
            SkalMax = 250

            For index = 1 To 5   'five subdivisions in each "step"

                Y = CSng(Y_0 - lengthY / 250 * (index * 50))
                Grafik.DrawLine(ScalPen, RandLinks, Y, RandLinks + WidthMarks, Y)
                Grafik.DrawString((index * 50), ScalFont, ScalBrush, RandLinks - Grafik.MeasureString("XXX", ScalFont).Width, Y - (Grafik.MeasureString("X", ScalFont).Height / 2))

            Next index

        ElseIf Maximum > 250 And Maximum <= 500 Then
            SkalMax = 500

            For index = 1 To 5   'five subdivisions in each "step"

                Y = CSng(Y_0 - lengthY / 500 * (index * 100))
                Grafik.DrawLine(ScalPen, RandLinks, Y, RandLinks + WidthMarks, Y)
                Grafik.DrawString((index * 100), ScalFont, ScalBrush, RandLinks - Grafik.MeasureString("XXXX", ScalFont).Width, Y - (Grafik.MeasureString("X", ScalFont).Height / 2))

            Next index

        ElseIf Maximum > 500 And Maximum <= 1000 Then
            SkalMax = 1000

            For index = 1 To 4   'four subdivisions in each "step"

                Y = CSng(Y_0 - lengthY / 1000 * (index * 250))
                Grafik.DrawLine(ScalPen, RandLinks, Y, RandLinks + WidthMarks, Y)
                Grafik.DrawString((index * 250), ScalFont, ScalBrush, RandLinks - Grafik.MeasureString("XXXX", ScalFont).Width, Y - (Grafik.MeasureString("X", ScalFont).Height / 2))

            Next index

        ElseIf Maximum > 1000 And Maximum <= 1500 Then
            SkalMax = 1500

            For index = 1 To 3   'three subdivisions in each "step"

                Y = CSng(Y_0 - lengthY / 1500 * (index * 500))
                Grafik.DrawLine(ScalPen, RandLinks, Y, RandLinks + WidthMarks, Y)
                Grafik.DrawString((index * 500), ScalFont, ScalBrush, RandLinks - Grafik.MeasureString("XXXX", ScalFont).Width, Y - (Grafik.MeasureString("X", ScalFont).Height / 2))

            Next index

        ElseIf Maximum > 1500 And Maximum <= 2000 Then
            SkalMax = 2000

            For index = 1 To 4   'four subdivisions in each "step"

                Y = CSng(Y_0 - lengthY / 2000 * (index * 500))
                Grafik.DrawLine(ScalPen, RandLinks, Y, RandLinks + WidthMarks, Y)
                Grafik.DrawString((index * 500), ScalFont, ScalBrush, RandLinks - Grafik.MeasureString("XXXX", ScalFont).Width, Y - (Grafik.MeasureString("X", ScalFont).Height / 2))

            Next index
        ElseIf Maximum > 2000 And Maximum <= 3000 Then
            SkalMax = 3000

            For index = 1 To 6   'six subdivisions in each "step"

                Y = CSng(Y_0 - lengthY / 3000 * (index * 500))
                Grafik.DrawLine(ScalPen, RandLinks, Y, RandLinks + WidthMarks, Y)
                Grafik.DrawString((index * 500), ScalFont, ScalBrush, RandLinks - Grafik.MeasureString("XXXX", ScalFont).Width, Y - (Grafik.MeasureString("X", ScalFont).Height / 2))

            Next index
        ElseIf Maximum > 3000 And Maximum <= 5000 Then
            SkalMax = 5000

            For index = 1 To 5   'five subdivisions in each "step"

                Y = CSng(Y_0 - lengthY / 5000 * (index * 1000))
                Grafik.DrawLine(ScalPen, RandLinks, Y, RandLinks + WidthMarks, Y)
                Grafik.DrawString((index * 1000), ScalFont, ScalBrush, RandLinks - Grafik.MeasureString("XXXX", ScalFont).Width, Y - (Grafik.MeasureString("X", ScalFont).Height / 2))

            Next index

        ElseIf Maximum > 5000 And Maximum <= 7500 Then
            SkalMax = 7500

            For index = 1 To 3   'three subdivisions in each "step"

                Y = CSng(Y_0 - lengthY / 7500 * (index * 2500))
                Grafik.DrawLine(ScalPen, RandLinks, Y, RandLinks + WidthMarks, Y)
                Grafik.DrawString((index * 2500), ScalFont, ScalBrush, RandLinks - Grafik.MeasureString("XXXX", ScalFont).Width, Y - (Grafik.MeasureString("X", ScalFont).Height / 2))

            Next index
        ElseIf Maximum > 7500 And Maximum <= 10000 Then
            SkalMax = 10000

            For index = 1 To 4   'four subdivisions in each "step"

                Y = CSng(Y_0 - lengthY / 10000 * (index * 2500))
                Grafik.DrawLine(ScalPen, RandLinks, Y, RandLinks + WidthMarks, Y)
                Grafik.DrawString((index * 2500), ScalFont, ScalBrush, RandLinks - Grafik.MeasureString("XXXX", ScalFont).Width, Y - (Grafik.MeasureString("X", ScalFont).Height / 2))

            Next index
        Else
            ' A Maximum of zero or below, or above 10000, keeps its own value as the axis maximum
            ' and draws no ticks or labels.
            SkalMax = Maximum
        End If

    End Sub

    'Update data concerning Evaluation and shows data in Label
    Public Sub Update_Evaluation_Data(ByRef Table As System.Data.DataTable, _
                                      ByRef TableView As System.Data.DataTable, _
                                      ByRef TableMonthlyDistr As System.Data.DataTable, _
                                      ByRef TableDevelopment() As System.Data.DataTable, _
                                      ByRef EvalSum As Single, _
                                      ByRef LabelSum As System.Windows.Forms.Label, _
                                      ByRef SumCategName() As String, _
                                      ByRef SumCategAmount() As Single, _
                                      ByRef SumCategShow() As Boolean, _
                                      ByVal StartDate As Date, _
                                      ByVal EndDate As Date)


        'Variables
        Dim NewRow As System.Data.DataRow = Nothing
        Dim Index As Integer = 0
        Dim Index_Row As Integer
        Dim Index_Row_MonthlyDistr As Integer = 0
        ' -1 marks that no monthly row for the entry's month and year has been found yet.
        Dim Index_Row_Curr As Integer = -1
        Dim Index_Categ As Integer
        ' Stays 0 when the entry's currency is not in Currencies, which is how an unknown currency
        ' is detected below.
        Dim Faktor As Single = 0.0F
        Dim BtrgDefCurrency As Single = 0.0F
        'End of Variables

        'Define empty Table
        TableView = New System.Data.DataTable

        ' The view is rebuilt on every call with column headers in the current language; column
        ' positions, not names, are what the code below relies on.
        Select Case MainOptions.Language
            Case "Deutsch"

                TableView.Columns.Add("Kategorie")
                TableView.Columns.Add("Unterkategorie")
                TableView.Columns.Add("Datum")
                TableView.Columns.Add("Betrag")
                TableView.Columns.Add("Wӓhrung")
            Case "English"

                TableView.Columns.Add("Category")
                TableView.Columns.Add("Sub category")
                TableView.Columns.Add("Date")
                TableView.Columns.Add("Amount")
                TableView.Columns.Add("Currency")
            Case "Espanol"

                TableView.Columns.Add("Categoría")
                TableView.Columns.Add("Sub categoría")
                TableView.Columns.Add("Fecha")
                TableView.Columns.Add("Cantidad")
                TableView.Columns.Add("Divisa")
            Case Else

                TableView.Columns.Add("Kategorie")
                TableView.Columns.Add("Unterkategorie")
                TableView.Columns.Add("Datum")
                TableView.Columns.Add("Betrag")
                TableView.Columns.Add("Wӓhrung")
        End Select

        ' Giving date and amount real types lets the view sort and compare them as values; the
        ' other columns stay text.
        TableView.Columns(2).DataType = GetType(System.DateTime)    'date
        TableView.Columns(3).DataType = GetType(System.Single)      'costs


        ' filters non relevant entries at given time
        If Not IsNothing(Table) Then

            If Table.Rows.Count > 0 Then

                Try

                    For Index_Row = 0 To Table.Rows.Count - 1

                        ' Both ends are inclusive and the comparison includes the time part, so an
                        ' entry later than midnight on EndDate's day is left out when EndDate
                        ' itself is at midnight.
                        If Table.Rows(Index_Row).Item(2) >= StartDate And Table.Rows(Index_Row).Item(2) <= EndDate Then

                            NewRow = TableView.NewRow
                            NewRow.Item(0) = Table.Rows(Index_Row).Item(0)
                            NewRow.Item(1) = Table.Rows(Index_Row).Item(1)
                            NewRow.Item(2) = Table.Rows(Index_Row).Item(2)
                            NewRow.Item(3) = Table.Rows(Index_Row).Item(3)
                            NewRow.Item(4) = Table.Rows(Index_Row).Item(4)
                            TableView.Rows.Add(NewRow)

                        End If

                    Next Index_Row

                Catch ex As Exception

                    ' A row that cannot be compared or copied ends the copying; the message is
                    ' shown and the view keeps the rows copied before it.
                    MsgBox(ex.Message, MsgBoxStyle.OkOnly, MsgTitle)

                End Try

            End If

        End If

        'Declare monthly distribution Table
        TableMonthlyDistr = New System.Data.DataTable

        ' One row per month and year that occurs in the view, holding that month's sum in the
        ' default currency.
        TableMonthlyDistr.Columns.Add("Month")
        TableMonthlyDistr.Columns.Add("Year")
        TableMonthlyDistr.Columns.Add("Sum")

        TableMonthlyDistr.Columns(0).DataType = GetType(System.Int32)
        TableMonthlyDistr.Columns(1).DataType = GetType(System.Int32)
        TableMonthlyDistr.Columns(2).DataType = GetType(System.Single)

        'conversion to default currency and accumulation of monthly total sum
        If TableView.Rows.Count > 0 Then

            For Index_Row = 0 To TableView.Rows.Count - 1

                'Conversion to default currency
                Faktor = 0.0F
                ' The factor divides the entry currency's factor by the default currency's: with
                ' factors 2 and 4 it is 0.5, so an amount of 10 counts as 5 in the default
                ' currency. The first currency with a matching name wins.
                If Not IsNothing(Currencies) Then
                    For Index = 0 To UBound(Currencies)

                        If Currencies(Index).Name = TableView.Rows(Index_Row).Item(4) Then
                            ' Factor that converts personal currency type to the default currency 
                            Faktor = Currencies(Index).Faktor / MainOptions.DefCurr.Faktor

                            Exit For
                        End If

                    Next Index
                End If

                ' -1 is used as a marker for an amount that could not be converted.
                If Faktor = 0 Then
                    'no currency was found in Currencies() table
                    BtrgDefCurrency = -1
                Else
                    'conversion of costs into default currency
                    BtrgDefCurrency = TableView.Rows(Index_Row).Item(3) * Faktor
                End If

                'accumulates costs to monthly sum
                'Determines, if monthly total is already existent and adds value
                If TableMonthlyDistr.Rows.Count > 0 Then

                    ' Month and year are compared together, so the same month in two years gives
                    ' two rows.
                    Index_Row_Curr = -1

                    For Index_Row_MonthlyDistr = 0 To TableMonthlyDistr.Rows.Count - 1

                        If TableMonthlyDistr.Rows(Index_Row_MonthlyDistr).Item(0) = CType(TableView.Rows(Index_Row).Item(2), Date).Month And _
                           TableMonthlyDistr.Rows(Index_Row_MonthlyDistr).Item(1) = CType(TableView.Rows(Index_Row).Item(2), Date).Year Then

                            Index_Row_Curr = Index_Row_MonthlyDistr
                            Exit For
                        End If
                        
                    Next Index_Row_MonthlyDistr


                    If Index_Row_Curr > -1 Then

                        ' An unconvertible amount replaces the month's sum with the -1 marker.
                        If BtrgDefCurrency = -1 Then
                            TableMonthlyDistr.Rows(Index_Row_Curr).Item(2) = -1
                        Else
                            TableMonthlyDistr.Rows(Index_Row_Curr).Item(2) = TableMonthlyDistr.Rows(Index_Row_Curr).Item(2) + BtrgDefCurrency
                        End If
                        

                    Else
                        ' The first entry of a month and year not yet in the table starts its row
                        ' with this entry's amount.
                        NewRow = TableMonthlyDistr.NewRow
                        NewRow.Item(0) = CType(TableView.Rows(Index_Row).Item(2), Date).Month
                        NewRow.Item(1) = CType(TableView.Rows(Index_Row).Item(2), Date).Year
                        NewRow.Item(2) = BtrgDefCurrency

                        TableMonthlyDistr.Rows.Add(NewRow)

                    End If

                Else
                    ' The very first entry always starts the table, as there is nothing to search
                    ' yet.
                    NewRow = TableMonthlyDistr.NewRow

                    NewRow.Item(0) = CType(TableView.Rows(Index_Row).Item(2), Date).Month
                    NewRow.Item(1) = CType(TableView.Rows(Index_Row).Item(2), Date).Year

                    NewRow.Item(2) = BtrgDefCurrency
                    TableMonthlyDistr.Rows.Add(NewRow)

                End If

            Next Index_Row
        End If

        ' clear array before Redim
        SumCategName = Nothing
        ' Clearing first means an empty view hands back Nothing for all three arrays, not the
        ' previous period's values.
        SumCategAmount = Nothing
        SumCategShow = Nothing

        'Determines category costs sum and fullfill it
        If TableView.Rows.Count > 0 Then

            ' The arrays start with one element each before Gruppiere_Kategorien_Prozent gets
            ' TableView, the date range and the name and amount arrays.
            Redim SumCategName(0)
            Redim SumCategAmount(0)
            Redim SumCategShow(0)


            Gruppiere_Kategorien_Prozent(TableView, SumCategName, SumCategAmount, CType(StartDate, Date), CType(EndDate, Date), False)


            'fullfill with "true" to "show"
            If Not IsNothing(SumCategName) Then

                ' SumCategShow is grown to the same length as SumCategName and every category
                ' starts visible; it is left Nothing if SumCategName comes back Nothing.
                For Index_Categ = 0 To UBound(SumCategName)
                    Redim Preserve SumCategShow(Index_Categ)
                    SumCategShow(Index_Categ) = True
                Next Index_Categ

            End If

        End If

        'Summierung und Ausgabe
        GesamtSumme(TableView, EvalSum)

        ' GesamtSumme leaves the total in EvalSum; a value of -1 or below is shown as an error
        ' text in the current language instead of a number, and valid totals get two decimals with
        ' the current culture's separator.
        If EvalSum > -1 Then

            LabelSum.Text = Format(EvalSum, "0.00")

        Else

            Select Case MainOptions.Language
                Case "Deutsch"
                    LabelSum.Text = "Fehler"
                Case "English"
                    LabelSum.Text = "Error"
                Case "Espanol"
                    LabelSum.Text = "Error"
                Case Else
                    LabelSum.Text = "Fehler"

            End Select

        End If

    End Sub

    ''' <summary>
    ''' Fills TableDevelopment with one table per name in SumExpName, each holding a label and an
    ''' amount per day, week or month between StartDate and EndDate, summed from the TableView rows
    ''' of that category. TableView must have the five-column layout Update_Evaluation_Data builds;
    ''' with SumExpName Nothing, TableDevelopment is left as it was.
    ''' </summary>
    Public Sub Update_Development_Data(ByVal TableView As System.Data.DataTable, _
                                       ByRef TableDevelopment() As System.Data.DataTable, _
                                       ByVal SumExpName() As String, _
                                       ByVal StartDate As Date, _
                                       ByVal EndDate As Date)

        'Variables

        Dim GregCalendar As GregorianCalendar = New GregorianCalendar

        Dim Index_Categ As Integer

        Dim NumMonths As Integer = 0
        Dim NumWeeks As Integer = 0
        Dim NumDays As Integer = 0

        Dim Index_Row_Rep As Integer

        Dim Index_Row_Table As Integer = 0

        Dim NewDate_1 As Date
        Dim NewDate_2 As Date

        Dim BtrgDefCurrency As Single = 0.0F
        Dim Faktor As Single = 0.0F

        ' Despite its name this holds the new chart row built for each interval.
        Dim CancelUpdate As System.Data.DataRow = Nothing

        'End of Variables

        If Not IsNothing(SumExpName) Then
            ' Dropped so that the ReDim Preserve below rebuilds the array from scratch, one table
            ' per category.
            TableDevelopment = Nothing

            ' The day and month counts of the range choose the interval size below.
            Determine_NumMonth_NumWeeks_NumDays(StartDate, EndDate, NumMonths, NumWeeks, NumDays)

            For Index_Categ = 0 To UBound(SumExpName)
                'Redim of table with development chart data
                Redim Preserve TableDevelopment(Index_Categ)
                ' Each category gets a table even when TableView is empty; it then has its two
                ' columns and no rows.
                TableDevelopment(Index_Categ) = New DataTable
                TableDevelopment(Index_Categ).Columns.Add("Date")
                TableDevelopment(Index_Categ).Columns.Add("Amount")

                'searching for entries, that fit to category and "beginning" and "end" of interval
                If Not IsNothing(TableView) Then
                    If TableView.Rows.Count > 0 Then

                        ' NewDate_2 is the first day of the current interval and NewDate_1 its
                        ' last day, both inclusive.
                        NewDate_2 = StartDate
                        NewDate_1 = StartDate

                        Select Case True
                            ' From 2 to 36 days every interval is a single day.
                            Case NumDays > 1 And NumDays <= 36
                                NewDate_1 = NewDate_2
                            Case NumDays > 36 And NumMonths <= 3
                                ' From 37 days up to three months the first interval runs to the
                                ' next Sunday (day of week 0): a Wednesday (3) start gets 7 - 3 =
                                ' 4 days added; a Sunday start leaves a one-day interval.
                                If GregCalendar.GetDayOfWeek(NewDate_2) > 0 Then
                                    NewDate_1 = GregCalendar.AddDays(NewDate_2, 7 - GregCalendar.GetDayOfWeek(NewDate_2))
                                End If
                            Case Else
                                ' Otherwise, which includes a range whose NumDays is 1 or less,
                                ' the intervals are calendar months and the first one ends on the
                                ' last day of StartDate's month.
                                NewDate_1 = New Date(NewDate_2.Year, NewDate_2.Month, GregCalendar.GetDaysInMonth(NewDate_2.Year, NewDate_2.Month))
                        End Select

                        ' Each pass adds one row for the current interval, including intervals
                        ' without entries, which get 0.
                        Do
                            BtrgDefCurrency = 0.0F

                            For Index_Row_Table = 0 To TableView.Rows.Count - 1
                                ' Only entries of the current category whose date falls inside the
                                ' interval are summed; dates are compared with their time part.
                                If TableView.Rows(Index_Row_Table).Item(0) = SumExpName(Index_Categ) And CDate(TableView.Rows(Index_Row_Table).Item(2)) >= NewDate_2 And _
                                     CDate(TableView.Rows(Index_Row_Table).Item(2)) <= NewDate_1 Then

                                    'Conversion to default currency
                                    Faktor = 0.0F

                                    If Not IsNothing(Currencies) Then

                                        For Index_Row_Rep = 0 To UBound(Currencies)
                                            If Currencies(Index_Row_Rep).Name = TableView.Rows(Index_Row_Table).Item(4) Then
                                                ' Factor that converts personal currency type to the default currency 
                                                Faktor = Currencies(Index_Row_Rep).Faktor / MainOptions.DefCurr.Faktor
                                                Exit For
                                            End If
                                        Next Index_Row_Rep

                                    End If

                                    ' An entry in an unknown currency sets the interval's amount
                                    ' to -1 and stops summing, so later entries in the same
                                    ' interval are not added.
                                    If Faktor = 0 Then
                                        'no currency was found in Currencies() table
                                        BtrgDefCurrency = -1
                                        Exit For
                                    Else
                                        BtrgDefCurrency = BtrgDefCurrency + (TableView.Rows(Index_Row_Table).Item(3) * Faktor)
                                    End If

                                End If
                            Next Index_Row_Table

                            ' The label depends on the interval size chosen above, using the same
                            ' three cases.
                            CancelUpdate = TableDevelopment(Index_Categ).NewRow

                            Select Case True
                                Case NumDays > 1 And NumDays <= 36
                                    ' Daily labels join the day of the month and the weekday with
                                    ' a dash.
                                    CancelUpdate.Item(0) = NewDate_2.Day & "-" & NewDate_2.DayOfWeek
                                Case NumDays > 36 And NumMonths <= 3
                                    ' Weekly labels use the week number counted from Monday, with
                                    ' the first week of the year being the first one that has at
                                    ' least four days in that year.
                                    CancelUpdate.Item(0) = "W " & GregCalendar.GetWeekOfYear(NewDate_2, CalendarWeekRule.FirstFourDayWeek, DayOfWeek.Monday)
                                Case Else
                                    ' Monthly labels are the month number 1 to 12, so ranges
                                    ' longer than a year repeat labels.
                                    CancelUpdate.Item(0) = NewDate_2.Month
                            End Select

                            CancelUpdate.Item(1) = BtrgDefCurrency
                            TableDevelopment(Index_Categ).Rows.Add(CancelUpdate)

                            ' The interval that reaches or passes EndDate is the last one.
                            If NewDate_1 >= EndDate Then
                                Exit Do
                            End If

                            ' Each following interval starts on the day after the previous end.
                            NewDate_2 = GregCalendar.AddDays(NewDate_1, 1)

                            Select Case True
                                Case NumDays > 1 And NumDays <= 36
                                    NewDate_1 = NewDate_2
                                Case NumDays > 36 And NumMonths <= 3
                                    ' After the first week every interval covers seven days,
                                    ' Monday through Sunday.
                                    NewDate_1 = GregCalendar.AddDays(NewDate_2, 6)
                                Case Else
                                    NewDate_1 = New Date(NewDate_2.Year, NewDate_2.Month, GregCalendar.GetDaysInMonth(NewDate_2.Year, NewDate_2.Month))
                            End Select

                            'qualifier in case of exceeding time interval
                            If NewDate_1 >= EndDate Then
                                ' The last interval is cut at EndDate, so it can be shorter than a
                                ' full day span, week or month.
                                NewDate_1 = EndDate
                            End If

                        Loop

                    End If
                End If
            Next Index_Categ
        End If

    End Sub

    'fills the month labels for the chart
    Public Sub Determine_MonthIndicators(ByRef IndicatorMonth() As String, _
                                         ByRef NumMonths As Integer)

        'Declaration for Display-Label
        'Language according to selection (Dependence beginning by German, later Language pattern)
        Select Case MainOptions.Language

            ' IndicatorMonth must already have room for indexes 0 to 11, index 0 being January;
            ' NumMonths is only read here.
            Case "Deutsch"

                ' More than 16 months on the chart get single letters, leaving less text per
                ' month; fewer get short names.
                If NumMonths > 16 Then
                    IndicatorMonth(0) = "J"
                    IndicatorMonth(1) = "F"
                    IndicatorMonth(2) = "M"
                    IndicatorMonth(3) = "A"
                    IndicatorMonth(4) = "M"
                    IndicatorMonth(5) = "J"
                    IndicatorMonth(6) = "J"
                    IndicatorMonth(7) = "A"
                    IndicatorMonth(8) = "S"
                    IndicatorMonth(9) = "O"
                    IndicatorMonth(10) = "N"
                    IndicatorMonth(11) = "D"
                Else
                    IndicatorMonth(0) = "Jan"
                    IndicatorMonth(1) = "Feb"
                    IndicatorMonth(2) = "März"
                    IndicatorMonth(3) = "Apr"
                    IndicatorMonth(4) = "Mai"
                    IndicatorMonth(5) = "Jun"
                    IndicatorMonth(6) = "Jul"
                    IndicatorMonth(7) = "Aug"
                    IndicatorMonth(8) = "Sept"
                    IndicatorMonth(9) = "Okt"
                    IndicatorMonth(10) = "Nov"
                    IndicatorMonth(11) = "Dez"
                End If

            Case "English"

                If NumMonths > 16 Then
                    IndicatorMonth(0) = "J"
                    IndicatorMonth(1) = "F"
                    IndicatorMonth(2) = "M"
                    IndicatorMonth(3) = "A"
                    IndicatorMonth(4) = "M"
                    IndicatorMonth(5) = "J"
                    IndicatorMonth(6) = "J"
                    IndicatorMonth(7) = "A"
                    IndicatorMonth(8) = "S"
                    IndicatorMonth(9) = "O"
                    IndicatorMonth(10) = "N"
                    IndicatorMonth(11) = "D"
                Else
                    IndicatorMonth(0) = "Jan"
                    IndicatorMonth(1) = "Feb"
                    IndicatorMonth(2) = "Mar"
                    IndicatorMonth(3) = "Apr"
                    IndicatorMonth(4) = "May"
                    IndicatorMonth(5) = "Jun"
                    IndicatorMonth(6) = "Jul"
                    IndicatorMonth(7) = "Aug"
                    IndicatorMonth(8) = "Sept"
                    IndicatorMonth(9) = "Oct"
                    IndicatorMonth(10) = "Nov"
                    IndicatorMonth(11) = "Dec"
                End If

            Case "Espanol"
                If NumMonths > 16 Then
                    IndicatorMonth(0) = "E"
                    IndicatorMonth(1) = "F"
                    IndicatorMonth(2) = "M"
                    IndicatorMonth(3) = "A"
                    IndicatorMonth(4) = "M"
                    IndicatorMonth(5) = "J"
                    IndicatorMonth(6) = "J"
                    IndicatorMonth(7) = "A"
                    IndicatorMonth(8) = "S"
                    IndicatorMonth(9) = "O"
                    IndicatorMonth(10) = "N"
                    IndicatorMonth(11) = "D"
                Else
                    IndicatorMonth(0) = "En"
                    IndicatorMonth(1) = "Feb"
                    IndicatorMonth(2) = "Mar"
                    IndicatorMonth(3) = "Abr"
                    IndicatorMonth(4) = "May"
                    IndicatorMonth(5) = "Jun"
                    IndicatorMonth(6) = "Jul"
                    IndicatorMonth(7) = "Ago"
                    IndicatorMonth(8) = "Sept"
                    IndicatorMonth(9) = "Oct"
                    IndicatorMonth(10) = "Nov"
                    IndicatorMonth(11) = "Dic"
                End If
            Case Else
                If NumMonths > 16 Then
                    IndicatorMonth(0) = "J"
                    IndicatorMonth(1) = "F"
                    IndicatorMonth(2) = "M"
                    IndicatorMonth(3) = "A"
                    IndicatorMonth(4) = "M"
                    IndicatorMonth(5) = "J"
                    IndicatorMonth(6) = "J"
                    IndicatorMonth(7) = "A"
                    IndicatorMonth(8) = "S"
                    IndicatorMonth(9) = "O"
                    IndicatorMonth(10) = "N"
                    IndicatorMonth(11) = "D"
                Else
                    IndicatorMonth(0) = "Jan"
                    IndicatorMonth(1) = "Feb"
                    IndicatorMonth(2) = "März"
                    IndicatorMonth(3) = "Apr"
                    IndicatorMonth(4) = "Mai"
                    IndicatorMonth(5) = "Jun"
                    IndicatorMonth(6) = "Jul"
                    IndicatorMonth(7) = "Aug"
                    IndicatorMonth(8) = "Sept"
                    IndicatorMonth(9) = "Okt"
                    IndicatorMonth(10) = "Nov"
                    IndicatorMonth(11) = "Dez"
                End If

        End Select

    End Sub

    ''' <summary>
    ''' Fills indexes 0 to 6 of IndicatorDay, which must already be that long, in the order of the
    ''' DayOfWeek enumeration, index 0 being Sunday; NumDays is only read, and above 16 days single
    ''' letters replace the two-letter names.
    ''' </summary>
    Public Sub Determine_DayIndicators(ByRef IndicatorDay() As String, _
                                       ByRef NumDays As Integer)


        'Declaration for Display-Label
        'Language according to selection (Dependence beginning by German, later Language pattern)
        Select Case MainOptions.Language

            Case "Deutsch"

                If NumDays > 16 Then
                    IndicatorDay(0) = "S"
                    IndicatorDay(1) = "M"
                    IndicatorDay(2) = "D"
                    IndicatorDay(3) = "M"
                    IndicatorDay(4) = "D"
                    IndicatorDay(5) = "F"
                    IndicatorDay(6) = "S"
                Else
                    IndicatorDay(0) = "So"
                    IndicatorDay(1) = "Mo"
                    IndicatorDay(2) = "Di"
                    IndicatorDay(3) = "Mi"
                    IndicatorDay(4) = "Do"
                    IndicatorDay(5) = "Fr"
                    IndicatorDay(6) = "Sa"
                End If

            Case "English"

                If NumDays > 16 Then
                    IndicatorDay(0) = "S"
                    IndicatorDay(1) = "M"
                    IndicatorDay(2) = "T"
                    IndicatorDay(3) = "W"
                    IndicatorDay(4) = "T"
                    IndicatorDay(5) = "F"
                    IndicatorDay(6) = "S"
                Else
                    IndicatorDay(0) = "Su"
                    IndicatorDay(1) = "Mo"
                    IndicatorDay(2) = "Tu"
                    IndicatorDay(3) = "We"
                    IndicatorDay(4) = "Th"
                    IndicatorDay(5) = "Fr"
                    IndicatorDay(6) = "Sa"
                End If

            Case "Espanol"
                If NumDays > 16 Then
                    IndicatorDay(0) = "D"
                    IndicatorDay(1) = "L"
                    IndicatorDay(2) = "M"
                    IndicatorDay(3) = "M"
                    IndicatorDay(4) = "J"
                    IndicatorDay(5) = "V"
                    IndicatorDay(6) = "S"
                Else
                    IndicatorDay(0) = "Do"
                    IndicatorDay(1) = "Lu"
                    IndicatorDay(2) = "Ma"
                    IndicatorDay(3) = "Mi"
                    IndicatorDay(4) = "Ju"
                    IndicatorDay(5) = "Vi"
                    IndicatorDay(6) = "Sa"
                End If

            Case Else
                If NumDays > 16 Then
                    IndicatorDay(0) = "S"
                    IndicatorDay(1) = "M"
                    IndicatorDay(2) = "D"
                    IndicatorDay(3) = "M"
                    IndicatorDay(4) = "D"
                    IndicatorDay(5) = "F"
                    IndicatorDay(6) = "S"
                Else
                    IndicatorDay(0) = "So"
                    IndicatorDay(1) = "Mo"
                    IndicatorDay(2) = "Di"
                    IndicatorDay(3) = "Mi"
                    IndicatorDay(4) = "Do"
                    IndicatorDay(5) = "Fr"
                    IndicatorDay(6) = "Sa"
                End If

        End Select

    End Sub

    ''' <summary>
    ''' Sets StartDate and EndDate (both inclusive, EndDate is the last day itself) from the period
    ''' chosen in Period: 0 the month of the date on the main window's dtpDate, 1 its year, 2 all
    ''' data (earliest to latest date in TableIncome, TableExpFix and TableExpVar), 3 user defined.
    ''' With NewDetermination False the dates handed in are kept, e.g. the range the main window
    ''' handed over to a window that has just been opened.
    ''' </summary>
    Public Sub Determine_StartEndDates(ByRef StartDate As Date, _
                                       ByRef EndDate As Date, _
                                       ByVal Period As ComboBox, _
                                       ByVal NewDetermination As Boolean)

        'Variables
        Dim SelDate As Date
        ' Table and Row serve the all-data case, which walks the rows of three tables in turn.
        Dim Table As DataTable
        Dim Row As DataRow
        Dim FirstDate As Date
        Dim LastDate As Date
        Dim DateFound As Boolean = False

        'End of Variables

        'Übergebene Daten (z.B. Zeitraum des Hauptfensters) beibehalten
        If Not NewDetermination Then Exit Sub

        'Gewähltes Datum im Hauptfenster
        SelDate = FormMain.dtpDate.Value.Date

        ' Any index other than 0, 1 or 2, including -1 when nothing is selected, leaves the dates
        ' handed in unchanged.
        Select Case Period.SelectedIndex

            Case 0  'gewählter Monat: erster bis letzter Tag des Monats
                ' The time part is dropped, as both ends are built from year, month and day only.
                StartDate = New Date(SelDate.Year, SelDate.Month, 1)
                ' Date.DaysInMonth handles month lengths and leap years, so February's end is the
                ' 28th or 29th.
                EndDate = New Date(SelDate.Year, SelDate.Month, Date.DaysInMonth(SelDate.Year, SelDate.Month))

            Case 1  'gewähltes Jahr: 1. Januar bis 31. Dezember
                StartDate = New Date(SelDate.Year, 1, 1)
                EndDate = New Date(SelDate.Year, 12, 31)

            Case 2  'alle Daten: frühestes bis spätestes Datum (Spalte 2) der drei Tabellen
                ' The three tables are treated as one list of rows; the date is read from column 2
                ' of each.
                For Each Table In New DataTable() {TableIncome, TableExpFix, TableExpVar}
                    For Each Row In Table.Rows
                        ' The first row found anywhere seeds both bounds, so no artificial start
                        ' value can end up as a bound.
                        If Not DateFound Then
                            FirstDate = Row(2)
                            LastDate = Row(2)
                            DateFound = True
                        End If
                        ' Later rows only widen the range, giving the earliest and latest date
                        ' over all three tables.
                        If Row(2) < FirstDate Then FirstDate = Row(2)
                        If Row(2) > LastDate Then LastDate = Row(2)
                    Next
                Next
                ' Without any entry the dates handed in stay.
                If DateFound Then
                    StartDate = FirstDate
                    EndDate = LastDate
                End If

                'Case 3 benutzerdefiniert: die übergebenen Daten bleiben erhalten
        End Select

    End Sub
    'End of Sub&Function

    ''' <summary>
    ''' Keeps Text a valid amount: only digits and one decimal separator of the current culture
    ''' (the one CSng and Format use) stay, every other character and every later separator is
    ''' removed. CaretPosition moves back by one for each removed character before it.
    ''' </summary>
    Public Sub Kontr_TextBox_Zahl(ByRef Text As String, ByRef CaretPosition As Integer)

        'Variables
        Dim DecSeparator As String = CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator
        Dim NewText As String = ""
        ' NewPosition is only decreased, once for each character dropped before the caret.
        Dim NewPosition As Integer = CaretPosition
        Dim SeparatorFound As Boolean = False
        Dim Index As Integer
        Dim Zeichen As String

        'End of Variables

        For Index = 0 To Len(Text) - 1
            ' Example for a culture with "," as separator: "1a2,3,4" with the caret at 7 drops "a"
            ' at index 1 and the second "," at index 5, giving "12,34" with the caret at 5.
            Zeichen = Text.Substring(Index, 1)
            ' A minus sign is not a digit, so it is removed as well and only non-negative amounts
            ' can remain.
            If Zeichen >= "0" And Zeichen <= "9" Then
                NewText = NewText & Zeichen
            ElseIf Zeichen = DecSeparator And Not SeparatorFound Then
                NewText = NewText & Zeichen
                SeparatorFound = True
            Else
                'Zeichen entfernen, Cursor zurücksetzen falls es vor dem Cursor stand
                If Index < CaretPosition Then NewPosition = NewPosition - 1
            End If
        Next

        ' Both ByRef values are written back together, so the caller can set the text and then the
        ' caret without the caret landing past the shortened text.
        Text = NewText
        CaretPosition = NewPosition

    End Sub
    'End of Sub&Function

    ''' <summary>
    ''' Removes every character given in PreventChars from Text. CaretPosition moves back by one
    ''' for each removed character before it.
    ''' </summary>
    Public Sub Kontr_TextBox_PreventChar(ByRef Text As String, _
                                         ByRef CaretPosition As Integer, _
                                         ByVal ParamArray PreventChars() As String)

        'Variables
        Dim NewText As String = ""
        ' NewPosition drops by one for each character removed before the caret, so the caret stays
        ' behind the same kept character.
        Dim NewPosition As Integer = CaretPosition
        Dim Index As Integer
        Dim Zeichen As String

        'End of Variables

        For Index = 0 To Len(Text) - 1
            Zeichen = Text.Substring(Index, 1)
            ' Each character is looked up as a one-character string with exact, case-sensitive
            ' matching, so an entry of PreventChars longer than one character never matches. With
            ' ";" prevented, "a;b;c" and the caret at 4 gives "abc" with the caret at 2.
            If Array.IndexOf(PreventChars, Zeichen) > -1 Then
                'Zeichen entfernen, Cursor zurücksetzen falls es vor dem Cursor stand
                If Index < CaretPosition Then NewPosition = NewPosition - 1
            Else
                NewText = NewText & Zeichen
            End If
        Next

        ' Characters not in PreventChars keep their order, so the text is only shortened, never
        ' rearranged.
        Text = NewText
        CaretPosition = NewPosition

    End Sub
    'End of Sub&Function

    ''' <summary>
    ''' Hands a page (path relative to the working folder) or a web address on to the desktop's
    ''' opener. Under Mono, Process.Start of a document fails, so xdg-open is started directly there.
    ''' </summary>
    Public Sub Open_With_Shell(ByVal Target As String)
        ' Outside Unix platforms the target is handed to Process.Start unchanged.
        If Environment.OSVersion.Platform <> PlatformID.Unix Then
            Process.Start(Target)
            Exit Sub
        End If
        ' Anything without "://" is treated as a file: backslashes become slashes and the path is
        ' made absolute against the current working folder. In the quoting below backslashes are
        ' escaped before quotes, so the backslashes added for the quotes are not doubled again:
        ' a"b.html is passed as "a\"b.html".
        If Not Target.Contains("://") Then Target = IO.Path.GetFullPath(Target.Replace("\", "/"))
        ' Mono splits the arguments like a shell: the target is quoted, its \ and " escaped.
        Process.Start(New ProcessStartInfo("xdg-open", """" & Target.Replace("\", "\\").Replace("""", "\""") & """") With {.UseShellExecute = False})
    End Sub
    'End of Sub&Function

End Module
