' Builds per-year value vectors as 117-row string tables, where row i belongs to year gebJahr+i
' and holds a date string, a percentage of the start value and the resulting amount.
' doComputeBasisVektor parses the text inputs and maps the dynamic type to a fixed yearly step, a
' growth rate or a target value. It then applies any count or maximum-amount limit and hands off
' to one of four builders. Each builder first fills every row the same way, then overwrites the
' rows from the start year onward. Three of them then zero the rows inside the claim waiting
' period. For the m/n-tel types, a replaced start date flows back to the caller through a ByRef
' argument.
Imports System.Data.OleDb
Imports planungsbaustein.PrAllg
Imports planungsbaustein.planungAnlegen

Module vektorBerechnung

    ''' <summary>
    ''' Column indexes into the second dimension of every vector: the row's date string, the
    ''' percentage of the start value, and the amount.
    ''' </summary>
    Friend Const cjahr As Integer = 0
    Friend Const cprozent As Integer = 1
    Friend Const cbetrag As Integer = 2
    Friend Const cbilmog As Integer = 3
    Friend Const captionRow0 As String = "Jahr"
    Friend Const captionRow1 As String = "Vektor (%)"
    Friend Const captionRow2 As String = "Betrag (EUR)"


    ''' <summary>
    ''' Builds a pro-rata vector. From the start year to the target year, each row's percentage is
    ''' the share of days elapsed between the start date and that row's date. Rows from the target
    ''' year on are 100%. Example: start 01.01.2000 and target 01.01.2010 are 3653 days apart, so
    ''' the 2005 row (1827 days) gets about 50.01%, which is 500.1 for a start value of 1000.
    ''' </summary>
    Friend Function compute_vektorMNTEL(eintrittDatum As Date, zusageDatum As Date, startWert As Single, startDatum As Date, zielDatum As String, gebJahr As Integer, anspruchWarteZeit As Integer, dynamikWarteZeit As Integer _
     , cmbDynArt As String, dat65 As Date, steigerung As Single) As String(,)
        Dim vektor(116, 3) As String
        Dim diff As Integer
        Dim i As Integer
        Dim bisZiel65 As Date

        For i = 0 To 116
            ' Row i gets the first six characters of startDatum's string form plus the year
            ' gebJahr+i. With a day.month prefix such as 29.02., a non-leap year gives an invalid
            ' date, and the row falls back to 28.02.
            vektor(i, cjahr) = startDatum.ToString.Substring(0, 6) & Format(gebJahr + i, "0000")
            If Not IsDate(vektor(i, cjahr)) Then
                vektor(i, cjahr) = "28.02." & Format(gebJahr + i, "0000")
            End If
            vektor(i, cprozent) = "0"
            vektor(i, cbetrag) = "0"
        Next

        Select Case cmbDynArt
            Case "m/n-tel bis 65 + Steigerung %"
                ' bisZiel65 keeps the uncapped target so the increase loop below can run from the
                ' capped target year up to it. When the target lies after dat65, the pro-rata part
                ' ends at dat65.
                bisZiel65 = CDate(zielDatum)
                If CDate(zielDatum) > dat65 Then
                    zielDatum = dat65.ToString
                End If

            Case "m/n-tel ab Startdatum"
            Case "m/n-tel ab Eintritt"
                ' Only the local start date changes here; doComputeBasisVektor makes the same
                ' substitution itself and writes it back to its caller.
                startDatum = eintrittDatum
            Case "m/n-tel ab Zusage"
                startDatum = zusageDatum
        End Select
        diff = DateDiff(DateInterval.Day, startDatum, CDate(zielDatum))

        Dim startIndex As Integer = Year(startDatum) - gebJahr
        Dim endIndex As Integer = Year(CDate(zielDatum)) - gebJahr

        For i = startIndex To endIndex
            vektor(i, cprozent) = DateDiff(DateInterval.Day, startDatum, CDate(vektor(i, cjahr))) / diff * 100
            vektor(i, cbetrag) = startWert * CDbl(vektor(i, cprozent)) / 100
        Next
        ' Starts at the target year itself, so the last row of the pro-rata loop is overwritten
        ' with 100%.
        For i = Year(CDate(zielDatum)) - gebJahr To 116
            vektor(i, cprozent) = "100"
            vektor(i, cbetrag) = startWert
        Next
        Select Case cmbDynArt
            Case "m/n-tel bis 65 + Steigerung %"
                ' Each year after the capped target adds steigerung*100 percentage points
                ' linearly; for example, 0.02 gives 102, then 104. From the year after the
                ' uncapped target on, the last percentage is held.
                If steigerung > 0 Then
                    For i = Year(CDate(zielDatum)) - gebJahr + 1 To Year(bisZiel65) - gebJahr
                        vektor(i, cprozent) = CDbl(vektor(i - 1, cprozent)) + steigerung * 100
                        vektor(i, cbetrag) = startWert * CDbl(vektor(i, cprozent)) / 100
                    Next

                    For i = Year(bisZiel65) - gebJahr + 1 To 116
                        vektor(i, cprozent) = vektor(i - 1, cprozent)
                        vektor(i, cbetrag) = startWert * CDbl(vektor(i, cprozent)) / 100
                    Next
                End If


        End Select

        Return vektor
    End Function

    ''' <summary>
    ''' Salary-linked vector. The running percentage starts at 100 and grows linearly by
    ''' steigerungProz * 100 per year, subject to the dynamic waiting period, the count limit and
    ''' the cap. Amounts are written only in the start row and from the second year past the target
    ''' onward.
    ''' </summary>
    Friend Function compute_vektorGehalt(eintrittDatum As Date, zusageDatum As Date, startWert As Single, startDatum As Date, zielDatum As String _
        , steigerungProz As Single, gebJahr As Integer, anspruchWarteZeit As Integer, dynamikWarteZeit As Integer _
        , maxAnzahlSteigerungen As Integer, maxBetrag As Single, privRenteAb As Single, privGebDat As Date) As String(,)
        Dim vektor(116, 3) As String
        Dim thisDate As Date
        Dim first As Boolean = True
        Dim Index As Integer
        Dim wartejahre As Integer
        Dim rentenEintrittsDatum As Date = getRentenEintrittsDatum(privRenteAb, privGebDat)


        For Index = 0 To 116
            vektor(Index, cjahr) = startDatum.ToString.Substring(0, 6) & Format(gebJahr + Index, "0000")
            If Not IsDate(vektor(Index, cjahr)) Then
                vektor(Index, cjahr) = "28.02." & Format(gebJahr + Index, "0000")
            End If
            vektor(Index, cprozent) = "0"
            vektor(Index, cbetrag) = "0"
        Next

        ' gehaltProzent carries the running percentage from row to row. It only grows in rows
        ' where the dynamic waiting period has passed and the count limit still allows an
        ' increase.
        Dim gehaltProzent As Single = 100
        Index = Year(startDatum) - gebJahr
        ' A start year before the birth year or past the last row has no row to hold it, so no
        ' vector is returned.
        If Index < 0 OrElse Index > 116 Then Return Nothing
        vektor(Index, cprozent) = gehaltProzent
        vektor(Index, cbetrag) = startWert
        wartejahre = 0
        ' wartejahre counts years since the start row. With dynamikWarteZeit 2 and a rate of 0.03,
        ' the first following row stays at 100 and the second reaches 103. A count limit of -1
        ' never blocks; a positive count runs down and stops growth once it reaches 0.
        For Index = Year(startDatum) - gebJahr + 1 To 115
            wartejahre += 1
            thisDate = vektor(Index, cjahr)
            If thisDate <= zielDatum Then
                If wartejahre >= dynamikWarteZeit Then                  'aber erst bei Zielwert(maximal Betrag) aufhören
                    If maxAnzahlSteigerungen <> 0 Then gehaltProzent += steigerungProz * 100
                    If maxAnzahlSteigerungen > 0 Then maxAnzahlSteigerungen -= 1
                    If maxBetrag > -1 Then
                        ' maxBetrag is an amount, so it is turned into a percentage cap: a start
                        ' value of 1000 and a cap of 1200 stop growth at 120.
                        If gehaltProzent > maxBetrag / startWert * 100 Then gehaltProzent = maxBetrag / startWert * 100
                    End If
                End If
                vektor(Index, cprozent) = gehaltProzent
            Else
                ' The first row past the target still gets one last increase; every later row only
                ' repeats the final percentage.
                If first Then
                    If wartejahre >= dynamikWarteZeit Then                  'aber erst bei Zielwert(maximal Betrag) aufhören
                        If maxAnzahlSteigerungen <> 0 Then gehaltProzent += steigerungProz * 100
                        If maxAnzahlSteigerungen > 0 Then maxAnzahlSteigerungen -= 1
                        If maxBetrag > -1 Then
                            If gehaltProzent > maxBetrag / startWert * 100 Then gehaltProzent = maxBetrag / startWert * 100
                        End If
                    End If
                    vektor(Index, cprozent) = gehaltProzent
                    first = False
                Else
                    vektor(Index, cprozent) = gehaltProzent
                    vektor(Index, cbetrag) = startWert * gehaltProzent / 100
                End If
            End If
        Next

        wartejahre = 0
        ' Zeroes the start row and the rows after it until anspruchWarteZeit rows are cleared.
        ' With 0, the first pass exits and nothing is zeroed; with 3, the start row and the next
        ' two are cleared.
        For Index = Year(startDatum) - gebJahr To 115
            wartejahre += 1
            If wartejahre > anspruchWarteZeit Then Exit For
            vektor(Index, cprozent) = "0"
            vektor(Index, cbetrag) = "0"
        Next
        Return vektor
    End Function

    ''' <summary>
    ''' Builds a vector without growth: every row starts at 100% with amount 0, and the claim
    ''' waiting period then sets the first rows from the start year to 0%.
    ''' </summary>
    Friend Function computeKeinVektor(startDatum As Date, gebJahr As Integer, anspruchWarteZeit As Integer, dynamikWarteZeit As Integer) As String(,)
        Dim vektor(116, 3) As String
        Dim index As Integer

        For index = 0 To 116
            vektor(index, cjahr) = startDatum.ToString.Substring(0, 6) & Format(gebJahr + index, "0000")
            If Not IsDate(vektor(index, cjahr)) Then
                vektor(index, cjahr) = "28.02." & Format(gebJahr + index, "0000")
            End If
            vektor(index, cprozent) = "100"                                   'um  den prozentwert nachher noch zum berechnen der Vorjahresbeitrag zu verwenden
            vektor(index, cbetrag) = "0"
        Next

        Dim wartejahre As Integer = 0
        For index = Year(startDatum) - gebJahr To 115                       'kpl aufs 67.lj  weils nichts zu berechnen gibt

            wartejahre += 1
            If wartejahre > anspruchWarteZeit Then Exit For

            vektor(index, cprozent) = "0"                                   'um  den prozentwert nachher noch zum berechnen der Vorjahresbeitrag zu verwenden
            vektor(index, cbetrag) = "0"
        Next
        Return vektor
    End Function


    ''' <summary>
    ''' Turns the form's text inputs into numbers and picks a builder by dynamic type. Each growth
    ''' type sets one driver: betrag for a fixed yearly step, gehalt for a rate, or prozent for a
    ''' target value. A type not listed keeps all drivers at 0 and falls into compute_vektor, which
    ''' then yields a flat 100% from the start year.
    ''' </summary>
    Friend Function doComputeBasisVektor(txtSockelbetrag As String, ByRef txtStartDatum As Date, privGebDat As Date, txtWartezeit As String, txtDynWartezeit As String, cmbDynArt As String _
            , txtDynBetrag As String, eintrittDatum As Date, zusageDatum As Date, cmbBegrArt As String, txtBegrWert As String, RentenEintrittDatum As Date _
            , privRenteAb As Single, dat65 As Date) As String(,)

        Dim sockelbetrag As Single = texttonum(txtSockelbetrag, 1)        '"wert 1 oder 100 rückgabe
        Dim startDatum As Date = txtStartDatum

        Dim gebJahr As Integer = privGebDat.Year()

        Dim anspruchWarteZeit As Integer
        ' An empty waiting-period text leaves 0, which means no claim waiting period and growth
        ' from the first year after the start.
        If txtWartezeit.Length > 0 Then anspruchWarteZeit = texttonum(txtWartezeit, 1)
        Dim dynamikWarteZeit As Integer
        If txtDynWartezeit.Length > 0 Then dynamikWarteZeit = texttonum(txtDynWartezeit, 1)
        Dim gehalt As Single
        Dim betrag As Single
        Dim prozent As Single

        Select Case cmbDynArt
            Case "Keine"
                gehalt = 0
                betrag = 0
                prozent = 0
            Case "Steigerung (Betrag)"
                betrag = texttonum(txtDynBetrag, 1)
                gehalt = 0
                prozent = 0
            Case "Steigerung (Prozent)", "Gehaltsabhängig (Steigerung %)"
                gehalt = texttonum(txtDynBetrag, 100)
                betrag = 0
                prozent = 0
            Case "Zielwert"
                prozent = texttonum(txtDynBetrag, 1)
                gehalt = 0
                betrag = 0
            Case "m/n-tel ab Startdatum"
                prozent = texttonum(txtDynBetrag, 1)
                gehalt = 0
                betrag = 0
            Case "m/n-tel bis 65 + Steigerung %"
                prozent = texttonum(txtDynBetrag, 1)
                ' Both values are parsed from the same text, prozent with argument 1 and gehalt
                ' with 100. Only gehalt reaches the builder, where it serves as the yearly
                ' increase.
                gehalt = texttonum(txtDynBetrag, 100)
                betrag = 0

            Case "m/n-tel ab Eintritt"
                prozent = texttonum(txtDynBetrag, 1)
                gehalt = 0
                betrag = 0
                startDatum = eintrittDatum
            Case "m/n-tel ab Zusage"
                prozent = texttonum(txtDynBetrag, 1)
                gehalt = 0
                betrag = 0
                startDatum = zusageDatum
        End Select
        ' -1 marks "no limit" in the builders: a count of -1 never stops growth, and a maximum of
        ' -1 skips the cap. The Zielwert type keeps both at -1.
        Dim anzahlSteigerungen As Integer = -1
        Dim maxBetrag As Single = -1
        If cmbDynArt <> "Zielwert" Then
            Select Case cmbBegrArt
                Case "Keine Begrenzung"

                Case "(maximale) Anzahl Steigerungen"
                    ' The limit text is converted implicitly to a count; an empty text keeps -1.
                    If txtBegrWert.Length > 0 Then anzahlSteigerungen = txtBegrWert
                    maxBetrag = -1
                Case "Begrenzung auf Höchstbetrag"
                    ' An empty text leaves -1, no cap; "500" becomes "0500", i.e. 500.
                    If txtBegrWert.Length > 0 Then maxBetrag = "0" & txtBegrWert
                    anzahlSteigerungen = -1
            End Select
        End If
        Dim vektor(116, 3) As String
        Select Case cmbDynArt
            Case "m/n-tel ab Startdatum", "m/n-tel ab Eintritt", "m/n-tel ab Zusage", "m/n-tel bis 65 + Steigerung %"
                ' RentenEintrittDatum becomes the target date string. gehalt is passed as the
                ' yearly increase, which only the to-65 type uses.
                vektor = compute_vektorMNTEL(eintrittDatum, zusageDatum, sockelbetrag, startDatum, RentenEintrittDatum, gebJahr, anspruchWarteZeit, dynamikWarteZeit, cmbDynArt, dat65, gehalt)
                txtStartDatum = startDatum


            Case "Gehaltsabhängig (Steigerung %)"
                vektor = compute_vektorGehalt(eintrittDatum, zusageDatum, sockelbetrag, startDatum, RentenEintrittDatum, gehalt, gebJahr, anspruchWarteZeit, dynamikWarteZeit _
                                              , anzahlSteigerungen, maxBetrag, privRenteAb, privGebDat)

            Case "Keine"
                vektor = computeKeinVektor(startDatum, gebJahr, anspruchWarteZeit, dynamikWarteZeit)
            Case Else
                ' Step-amount, rate and target-value types all end up here. zielWert receives
                ' prozent, so a non-zero target makes compute_vektor derive its own yearly step.
                vektor = compute_vektor(eintrittDatum, zusageDatum, sockelbetrag, prozent, startDatum, RentenEintrittDatum, gehalt, betrag, gebJahr, anspruchWarteZeit, dynamikWarteZeit _
                             , anzahlSteigerungen, maxBetrag, RentenEintrittDatum)

        End Select

        Return vektor
    End Function


    ''' <summary>
    ''' Builds the vector in one of three modes: a target value converted into a yearly step, a
    ''' fixed yearly step added linearly, or a rate compounded each year. Afterwards it zeroes the
    ''' claim waiting period. When that period is 0, it also fills the rows before the start year
    ''' backwards from the start row.
    ''' </summary>
    Private Function compute_vektor(eintrittDatum As Date, zusageDatum As Date, startWert As Single, zielWert As Single, startDatum As Date, zielDatum As String _
             , steigerungProz As Single, steigerungBetrag As Single, gebJahr As Integer, anspruchWarteZeit As Integer, dynamikWarteZeit As Integer _
             , maxAnzahlSteigerungen As Integer, maxBetrag As Single, rentenEintrittsdatum As Date) As String(,)
        Dim vektor(116, 3) As String
        Dim maxProzent As Single = -1
        Dim zusatzJahre As Single
        Dim thisDate As Date
        Dim first As Boolean = True
        Dim Index As Integer
        Dim wartejahre As Integer
        Dim rentenBeginn As Date = rentenEintrittsdatum

        For Index = 0 To 116
            vektor(Index, cjahr) = startDatum.ToString.Substring(0, 6) & Format(gebJahr + Index, "0000")
            If Not IsDate(vektor(Index, cjahr)) Then
                vektor(Index, cjahr) = "28.02." & Format(gebJahr + Index, "0000")
            End If
            vektor(Index, cprozent) = "0"
            vektor(Index, cbetrag) = "0"
        Next
        If zielWert <> 0 Then
            Dim gesamtBetrag As Single
            Dim ersteDatumAddYear As Integer
            Dim ersteDatum As Date
            Dim zweiteDiff As Long
            gesamtBetrag = zielWert - startWert
            ' DateDiff by year counts calendar-year boundaries, so ersteDatum can land after the
            ' target, and the Else branch then steps back one year. Example: start 01.07.2000 and
            ' target 01.01.2010 give 10, but 01.07.2010 lies after the target, so 9 years plus 184
            ' days give hilfsjahre of about 9.504.
            ersteDatumAddYear = DateDiff("yyyy", startDatum, CDate(zielDatum))
            ersteDatum = DateAdd("yyyy", ersteDatumAddYear, startDatum)
            zweiteDiff = DateDiff("d", ersteDatum, CDate(zielDatum)) - 1
            Dim hilfsjahre As Single

            If zweiteDiff > 0 Then
                hilfsjahre = ersteDatumAddYear + zweiteDiff / 365
            Else
                ersteDatumAddYear -= 1
                ersteDatum = DateAdd("yyyy", ersteDatumAddYear, startDatum)
                zweiteDiff = DateDiff("d", ersteDatum, CDate(zielDatum))
                hilfsjahre = ersteDatumAddYear + zweiteDiff / 365
            End If
            ' Years inside the dynamic waiting period bring no increase, so dynamikWarteZeit-1
            ' years are removed. With a target of 2000, a start value of 1000 and no waiting
            ' period, the step is 1000/9.504, about 105.2.
            If dynamikWarteZeit > 0 Then
                hilfsjahre = hilfsjahre - dynamikWarteZeit + 1
            End If


            steigerungBetrag = gesamtBetrag / hilfsjahre
        End If

        ' The cap arrives as an amount, but the rate mode compares percentages, so it is converted
        ' once here.
        If maxBetrag > -1 Then maxProzent = maxBetrag / startWert * 100
        Dim tempBetrag As Single
        If steigerungBetrag <> 0 Then
            tempBetrag = startWert
            Index = Year(startDatum) - gebJahr
            ' A negative step starts the row at 0, and the rows after it are mirrored once the
            ' loop ends.
            If steigerungBetrag > 0 Then
                vektor(Index, cprozent) = "100"
                vektor(Index, cbetrag) = startWert
            Else
                vektor(Index, cprozent) = "0"
                vektor(Index, cbetrag) = "0"
            End If

            wartejahre = 0
            For Index = Year(startDatum) - gebJahr + 1 To 115
                wartejahre += 1
                thisDate = vektor(Index, cjahr)
                ' Up to the target, each row adds one full step once the dynamic waiting period
                ' has passed. The running amount is capped at maxBetrag, and a count limit of -1
                ' never stops it.
                If thisDate <= zielDatum Then
                    If wartejahre >= dynamikWarteZeit Then                  'aber erst bei Zielwert(maximal Betrag) aufhören
                        If maxAnzahlSteigerungen <> 0 Then tempBetrag += steigerungBetrag
                        If maxAnzahlSteigerungen > 0 Then maxAnzahlSteigerungen -= 1
                        If maxBetrag > -1 Then
                            If tempBetrag > maxBetrag Then tempBetrag = maxBetrag
                        End If
                    End If
                    vektor(Index, cbetrag) = tempBetrag
                    vektor(Index, cprozent) = tempBetrag / startWert * 100
                Else
                    If first Then
                        ' The first row past the target gets only the share of a step for the part
                        ' of the year before the target. Example: target 01.07.2010 and row date
                        ' 01.01.2011 are 184 days apart, so (365-184-1)/365, about 0.49 of a step.
                        zusatzJahre = (365 - DateDiff("d", CDate(zielDatum), CDate(vektor(Index, cjahr))) - 1) / 365         'negativ wenn txtzieldatum nach reneeintritt liegt

                        If wartejahre >= dynamikWarteZeit Then                  'aber erst bei Zielwert(maximal Betrag) aufhören
                            If maxAnzahlSteigerungen <> 0 Then tempBetrag += steigerungBetrag * zusatzJahre
                            If maxAnzahlSteigerungen > 0 Then maxAnzahlSteigerungen -= 1
                            If maxBetrag > -1 Then
                                If tempBetrag > maxBetrag Then tempBetrag = maxBetrag
                            End If
                        End If
                        vektor(Index, cprozent) = tempBetrag / startWert * 100
                        vektor(Index, cbetrag) = tempBetrag
                        first = False
                    Else
                        vektor(Index, cprozent) = tempBetrag / startWert * 100
                        vektor(Index, cbetrag) = tempBetrag
                    End If
                End If
            Next
            ' Turns a falling amount into a rising one: with a start value of 1000 and a step of
            ' -100, the first row's 900 becomes 100, or 10%.
            If steigerungBetrag < 0 Then
                For Index = Year(startDatum) - gebJahr + 1 To 115
                    vektor(Index, cprozent) = 100 - vektor(Index, cprozent)
                    vektor(Index, cbetrag) = startWert - vektor(Index, cbetrag)
                Next
            End If
        Else
            Dim tempProzent As Single = 100
            Index = Year(startDatum) - gebJahr
            If Index < 0 OrElse Index > 116 Then Return Nothing
            vektor(Index, cprozent) = tempProzent
            vektor(Index, cbetrag) = startWert

            wartejahre = 0
            For Index = Year(startDatum) - gebJahr + 1 To 115
                wartejahre += 1
                thisDate = vektor(Index, cjahr)
                If thisDate <= zielDatum Then
                    If wartejahre >= dynamikWarteZeit Then                  'aber erst bei Zielwert(maximal Betrag) aufhören
                        ' Rate mode compounds the percentage: a rate of 0.02 gives 102, then
                        ' 104.04. The result is then checked against the percentage cap.
                        If maxAnzahlSteigerungen <> 0 Then tempProzent *= (1 + steigerungProz)
                        If maxAnzahlSteigerungen > 0 Then maxAnzahlSteigerungen -= 1
                        If maxProzent > -1 Then
                            If tempProzent > maxProzent Then
                                tempProzent = maxProzent
                            End If
                        End If
                    End If
                    vektor(Index, cprozent) = tempProzent
                    vektor(Index, cbetrag) = startWert * tempProzent / 100
                Else
                    If first Then
                        ' Unlike the step mode, this partial year is measured from rentenBeginn
                        ' and without the extra day. doComputeBasisVektor passes the same date
                        ' both as target and as rentenBeginn.
                        zusatzJahre = (365 - DateDiff("d", rentenBeginn, CDate(vektor(Index, cjahr)))) / 365         'negativ wenn txtzieldatum nach reneeintritt liegt

                        If wartejahre >= dynamikWarteZeit Then                  'aber erst bei Zielwert(maximal Betrag) aufhören
                            If maxAnzahlSteigerungen <> 0 Then tempProzent *= (1 + steigerungProz * zusatzJahre)
                            If maxAnzahlSteigerungen > 0 Then maxAnzahlSteigerungen -= 1
                            If maxProzent > -1 Then
                                If tempProzent > maxProzent Then
                                    tempProzent = maxProzent
                                End If
                            End If
                        End If
                        vektor(Index, cprozent) = tempProzent
                        vektor(Index, cbetrag) = startWert * tempProzent / 100
                        first = False
                    Else
                        vektor(Index, cprozent) = tempProzent
                        vektor(Index, cbetrag) = startWert * tempProzent / 100
                    End If
                End If
            Next
        End If
        wartejahre = 0
        ' Clears the start row and the rows after it, up to anspruchWarteZeit rows. The backfill
        ' below runs only when that count is 0.
        For Index = Year(startDatum) - gebJahr To 115
            wartejahre += 1
            If wartejahre > anspruchWarteZeit Then Exit For
            vektor(Index, cprozent) = "0"
            vektor(Index, cbetrag) = "0"
        Next
        ' Any runtime error in the backfill jumps to fehlerRueckfuellung and returns the array as
        ' filled so far.
        On Error GoTo fehlerRueckfuellung
        If anspruchWarteZeit = 0 Then

            ' Walks back from the row before the start year, deriving each row from the one above
            ' it, and rows dated before entry get 0. Example: start value 1000, step 100, and only
            ' two rows below the start on or after entry give 900 (90%), then 800 (80%), then 0.
            For Index = Year(startDatum) - gebJahr - 1 To 0 Step -1
                If Not vektor(Index, cjahr) < eintrittDatum Then
                    ' With a dynamic waiting period, every earlier row on or after entry is held
                    ' at the full start value instead.
                    If dynamikWarteZeit = 0 Then
                        If steigerungBetrag <> 0 Then
                            ' With a positive step, once a row drops to 0 or below it is zeroed,
                            ' and every lower row stays zeroed because subtracting the step keeps
                            ' it non-positive.
                            vektor(Index, cbetrag) = CDbl(vektor(Index + 1, cbetrag)) - steigerungBetrag
                            If vektor(Index, cbetrag) > 0 Then
                                vektor(Index, cprozent) = CDbl(vektor(Index, cbetrag)) / startWert * 100
                            Else
                                vektor(Index, cprozent) = "0"
                                vektor(Index, cbetrag) = "0"
                            End If
                        ElseIf steigerungProz <> 0 Then
                            ' Undoes one year of compounding: with a rate of 0.02, a row of 1020
                            ' yields 1000 in the row below it.
                            vektor(Index, cbetrag) = CDbl(vektor(Index + 1, cbetrag)) * 1 / (1 + steigerungProz)
                            If vektor(Index, cbetrag) > 0 Then
                                vektor(Index, cprozent) = CDbl(vektor(Index, cbetrag)) / startWert * 100
                            Else
                                vektor(Index, cprozent) = "0"
                                vektor(Index, cbetrag) = "0"
                            End If
                        Else
                            vektor(Index, cprozent) = "100"
                            vektor(Index, cbetrag) = startWert
                        End If
                    Else
                        vektor(Index, cprozent) = "100"
                        vektor(Index, cbetrag) = startWert
                    End If
                Else
                    vektor(Index, cprozent) = "0"
                    vektor(Index, cbetrag) = "0"
                End If
            Next
        End If
fehlerRueckfuellung:
        Return vektor
    End Function
End Module
