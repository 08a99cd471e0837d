Option Explicit On

''' <summary>
''' Totals in the default currency, period lengths and category grouping. In the tables and grids
''' used here, column 3 holds the amount and column 4 the currency name.
''' </summary>
Module mdlCalculation

    ' ===============================================
    ' Gesamte Einnahmen/Ausgaben oder auch Zwischensummen
    ' werden berechnet.
    ' ===============================================
    Public Sub GesamtSumme(ByVal Tabelle As DataTable, ByRef Ergebnis As Single)
        Dim I As Integer
        Dim J As Integer
        Dim sngWert As Single

        ' A missing or empty table gives 0. A result of -1 means a row could not be converted, and
        ' it replaces any partial sum.
        sngWert = 0
        Ergebnis = 0

        If Not IsNothing(Tabelle) Then
            If Tabelle.Rows.Count > 0 Then
                For I = 0 To Tabelle.Rows.Count - 1
                    ' Berechnen der Einnahmen/Ausgaben
                    sngWert = 0
                    If Not IsNothing(Currencies) Then
                        For J = 0 To UBound(Currencies)
                            'Prüfen ob Currency-Name aus Tabelle mit Currency-Name aus Array übereinstimmt
                            If Currencies(J).Name = Tabelle.Rows(I).Item(4) Then
                                ' wird der Faktor der Currency mit verrechnet
                                sngWert = Currencies(J).Faktor / MainOptions.DefCurr.Faktor
                                Exit For
                            End If
                        Next
                    End If

                    ' A currency not found in Currencies, or one with factor 0, ends the sum with
                    ' -1.
                    If sngWert = 0 Then
                        'Funktion beenden
                        Ergebnis = -1
                        Exit Sub
                    Else
                        Ergebnis = Ergebnis + Tabelle.Rows(I).Item(3) * sngWert
                    End If
                Next I
            End If
        End If
    End Sub

    ''' <summary>
    ''' Like GesamtSumme, but totals only the selected grid rows, with the same -1 result for an
    ''' unknown currency.
    ''' </summary>
    Public Sub ZwischenSumme(ByVal Grid As DataGridView, ByRef Ergebnis As Single)
        Dim I As Integer
        Dim J As Integer
        Dim sngWert As Single

        sngWert = 0
        Ergebnis = 0

        If Grid.RowCount > 0 Then
            For I = 0 To Grid.Rows.Count - 1
                ' Berechnen der Einnahmen/Ausgaben
                If Grid.Rows(I).Selected = True Then
                    sngWert = 0
                    If Not IsNothing(Currencies) Then
                        For J = 0 To UBound(Currencies)
                            'Prüfen ob Currency-Name aus Tabelle mit Currency-Name aus Array übereinstimmt
                            If Currencies(J).Name = CType(Grid.Item(4, I).Value, String) Then
                                ' wird der Faktor der Currency mit verrechnet
                                sngWert = Currencies(J).Faktor / MainOptions.DefCurr.Faktor
                                Exit For
                            End If
                        Next
                    End If

                    If sngWert = 0 Then
                        'Funktion beenden
                        Ergebnis = -1
                        Exit Sub
                    Else
                        Ergebnis = Ergebnis + CType(Grid.Item(3, I).Value, Single) * sngWert
                    End If
                End If
            Next I
        End If
    End Sub

    ' ===============================================
    ' Ermittlung der Werte NumMonth, NumWeeks und NumDay
    ' ===============================================
    Public Sub Determine_NumMonth_NumWeeks_NumDays(ByVal StartDate As System.DateTime, ByVal EndDate As System.DateTime, ByRef NumMonth As Integer, ByRef NumWeeks As Integer, ByRef NumDays As Integer)
        Dim myDateTime As New System.Globalization.GregorianCalendar

        Dim Tempdate1 As System.DateTime
        Dim I As Integer

        ' All three counts include both StartDate and EndDate and assume StartDate is not later
        ' than EndDate.
        If StartDate.Year = EndDate.Year Then  'Auswertung innerhalb eines Jahres

            ' Month 3 to month 5 of the same year gives 3 months.
            NumMonth = CInt(EndDate.Month - StartDate.Month) + 1 ' Anzahl Monate
            ' GetWeekOfYear = Berechnung nach ISO 8601, unabhängig vom Bundesland. Nach ISO 8601 beginnt die Woche mit einem Montag
            ' Die erste Woche des Jahres ist die Woche, die mindesten 4 Tage im neuen Jahr hat (also KW1 = 4.Tag des neuen Jahres)
            ' Sonntag als 31.Dez ist kalendarisch 52. Woche alles andere ist nach ISO 8601 die 01.KW
            NumWeeks = CInt(Kalenderwoche(EndDate) - Kalenderwoche(StartDate)) + 1
            ' Anzahl Tage
            NumDays = CInt(myDateTime.GetDayOfYear(EndDate) - myDateTime.GetDayOfYear(StartDate)) + 1

        Else 'Auswertung Über die Jahre hinweg

            ' Remaining months of the start year, twelve for each full year between, then the
            ' months of the end year. Start month 11 and end month 2 with one full year between
            ' give 2 + 12 + 2 = 16.
            NumMonth = CInt(12 - StartDate.Month + 1) + CInt((EndDate.Year - StartDate.Year - 1)) * 12 + CInt(EndDate.Month) ' Anzahl Monate

            Tempdate1 = New System.DateTime(StartDate.Year, 12, 31)
            NumWeeks = CInt(myDateTime.GetWeekOfYear(Tempdate1, System.Globalization.CalendarWeekRule.FirstFourDayWeek, DayOfWeek.Monday) - Kalenderwoche(StartDate)) + 1

            ' Adds the week count of every later year up to and including the end year. Afterwards
            ' Tempdate1 holds the last day of the end year, which the next step subtracts again
            ' before adding the week of EndDate.
            For I = StartDate.Year + 1 To EndDate.Year
                ' Alle Tage zwischen Jahren durchlaufen und Wochenzahl berechnen
                Tempdate1 = New System.DateTime(I, 12, 31)
                NumWeeks = NumWeeks + myDateTime.GetWeekOfYear(Tempdate1, System.Globalization.CalendarWeekRule.FirstFourDayWeek, DayOfWeek.Monday)
            Next I
            ' Tage im letzten Jahr hinzuaddieren
            NumWeeks = NumWeeks - myDateTime.GetWeekOfYear(Tempdate1, System.Globalization.CalendarWeekRule.FirstFourDayWeek, DayOfWeek.Monday) _
                                + Kalenderwoche(EndDate)

            ' Anzahl Tage
            NumDays = (myDateTime.GetDaysInYear(StartDate.Year) - myDateTime.GetDayOfYear(StartDate) + 1)
            ' Day 365 of a 365-day year to day 2 of the next 365-day year gives 1 + 365 - (365 -
            ' 2) = 3 days.
            For I = StartDate.Year + 1 To EndDate.Year
                ' Alle Tage der Jahre dazwischen hinzuaddieren
                NumDays = NumDays + myDateTime.GetDaysInYear(I)
            Next I
            ' Tage, die bis zum letzten Tasg des letzten Jahres fehlen abziehen
            NumDays = NumDays - (myDateTime.GetDaysInYear(EndDate.Year) - myDateTime.GetDayOfYear(EndDate))

        End If


    End Sub

    ' ===============================================
    ' Prozente der Kategorien werden gruppiert
    ' ===============================================

    Public Sub Gruppiere_Kategorien_Prozent(ByVal Tabelle As DataTable, ByRef Summe_Name() As String, ByRef Summe_Betrag() As Single, ByVal StartDate As System.DateTime, ByVal EndDate As System.DateTime, ByVal UnterKateg As Boolean)
        ' Groups rows dated within StartDate..EndDate (both inclusive) by main category (column 0)
        ' or subcategory (column 1), summing column 3 in the default currency. The result is
        ' sorted by amount, largest first.
        Dim I As Integer
        Dim J As Integer
        Dim LastIndex As Integer
        Dim ExchangeString As String
        Dim ExchangeSingle As Single
        Dim sngWert As Single
        Dim strName As String
        Dim Eintrag As Boolean
        Dim Neu As Boolean


        ' Both arrays must already hold at least one element, and a first slot with amount 0
        ' counts as the empty starting entry. Currencies must not be Nothing, since UBound is
        ' taken here without a check.
        If Not IsNothing(Tabelle) Then

            For I = 0 To Tabelle.Rows.Count - 1

                If Tabelle.Rows(I).Item(2) >= StartDate And Tabelle.Rows(I).Item(2) <= EndDate Then

                    If UnterKateg = False Then
                        strName = Tabelle.Rows(I).Item(0) 'Nur Hauptkategorien auswerten
                    Else
                        strName = Tabelle.Rows(I).Item(1) 'Unterkategorien auswerten
                    End If

                    ' Berechnen der Einnahmen/Ausgaben
                    sngWert = 0
                    For J = 0 To UBound(Currencies)
                        'Prüfen ob Currency-Name aus Tabelle mit Currency-Name aus Array übereinstimmt
                        If Currencies(J).Name = Tabelle.Rows(I).Item(4) Then
                            ' wird der Faktor der Currency mit verrechnet
                            sngWert = Currencies(J).Faktor / MainOptions.DefCurr.Faktor
                            Exit For
                        End If
                    Next

                    'Eintrag in Array setzen und addieren
                    For J = 0 To UBound(Summe_Name)
                        If strName = Summe_Name(J) Then

                            If sngWert = 0 Then
                                Summe_Betrag(J) = -1
                            Else
                                ' Once a group holds -1 it stays -1, so a single unconvertible row
                                ' marks the whole group.
                                If Summe_Betrag(J) > -1 Then
                                    Summe_Betrag(J) = Summe_Betrag(J) + Tabelle.Rows(I).Item(3) * sngWert
                                Else
                                    Summe_Betrag(J) = -1
                                End If
                            End If

                            Eintrag = False
                            Exit For

                        Else
                            ' Eintrag ends as True only if no existing name matched. A match sets
                            ' it to False and stops the search.
                            Eintrag = True 'Neuen Eintrag hinzufügen in neue Array-Reihe
                        End If
                    Next

                    If Eintrag = True Then
                        ' ReDim without Preserve drops the starting entry, so the new group lands
                        ' at index 0.
                        If Summe_Betrag(0) = 0 And Not Neu Then ' Nur erster Eintrag -> ersetzen
                            ReDim Summe_Name(0)
                            ReDim Summe_Betrag(0)
                        Else ' neue Reihe hizufügen
                            ReDim Preserve Summe_Name(UBound(Summe_Name) + 1)
                            ReDim Preserve Summe_Betrag(UBound(Summe_Betrag) + 1)
                        End If
                        Neu = True

                        If sngWert = 0 Then
                            Summe_Name(UBound(Summe_Name)) = strName
                            Summe_Betrag(UBound(Summe_Betrag)) = -1
                        Else
                            Summe_Name(UBound(Summe_Name)) = strName
                            Summe_Betrag(UBound(Summe_Betrag)) = Tabelle.Rows(I).Item(3) * sngWert
                        End If

                    End If
                End If
            Next I

            ' ================================================
            ' Sortierung der Eintraege
            For J = 0 To UBound(Summe_Name)
                ' Exchange sort in descending order. Names are swapped together with their amounts
                ' so each pair stays aligned, and -1 groups end up below every non-negative sum.
                For LastIndex = J To UBound(Summe_Name)
                    If Summe_Betrag(J) < Summe_Betrag(LastIndex) Then
                        ExchangeString = Summe_Name(J)
                        ExchangeSingle = Summe_Betrag(J)
                        Summe_Name(J) = Summe_Name(LastIndex)
                        Summe_Betrag(J) = Summe_Betrag(LastIndex)
                        Summe_Name(LastIndex) = ExchangeString
                        Summe_Betrag(LastIndex) = ExchangeSingle
                    End If
                Next LastIndex
            Next J
        End If

    End Sub

    ' Kalenderwoche eines Datums; Tage Anfang Januar, die noch zur letzten Woche des Vorjahres gehören, zählen als Woche 0
    Private Function Kalenderwoche(ByVal Datum As System.DateTime) As Integer
        Dim myDateTime As New System.Globalization.GregorianCalendar
        Dim Woche As Integer = myDateTime.GetWeekOfYear(Datum, System.Globalization.CalendarWeekRule.FirstFourDayWeek, DayOfWeek.Monday)
        If Datum.Month = 1 AndAlso Woche > 50 Then Woche = 0
        Return Woche
    End Function


End Module
