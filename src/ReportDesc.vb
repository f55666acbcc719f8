' Keeps an in-memory list of Crystal Reports descriptions (file name, title, level, active and
' visible flags, headline, subject) and caches it as one delimited string in
' My.Settings.ReportsDesc. readReportDesc builds the list on first use from the cached string. It
' drops entries whose .rpt file is gone and sets visibility from fixed per-file rules and the
' global option flags. It then loads every uncached report file to read its summary info and
' writes the merged list back. getReports turns the list into sorted display strings for one
' level, getReportFileFromTitle and getHeadline map such a string or a file name back to a path or
' headline, and setColReports replaces the list and saves it at once.
Option Strict Off
Option Explicit On

Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Module ReportDesc
    Friend repName As String
    ''' <summary>
    ''' Nothing means not loaded yet; getReports, getReportFileFromTitle, getColReports and
    ''' getHeadline check this and load on demand. After any readReportDesc call the field holds a
    ''' Collection, possibly empty, so no further load happens until reloadReports is called.
    ''' </summary>
    Friend colReports As Collection = Nothing

    ''' <summary>
    ''' Replaces the whole list and rewrites the settings cache immediately; the collection must
    ''' hold only reportsDesc items, since saveReportDesc casts each one.
    ''' </summary>
    Friend Sub setColReports(ByVal newColReports As Collection)
        colReports = newColReports
        saveReportDesc()
    End Sub

    ''' <summary>
    ''' Returns display strings "prefix |title" for the level ebene, sorted by title through
    ''' addColSorted, where prefix is the file name without "HPR" and extension, cut at the first
    ''' space. Each item's key equals its text, and getReportFileFromTitle accepts such a string
    ''' because it looks for a title contained in it.
    ''' </summary>
    Friend Function getReports(ebene As String) As Collection
        Dim titles As New Collection
        Dim prefix As String

        ' Loads with an empty path, so reports are read from the folder crx_lib itself, unlike the
        ' other readers, which pass reportsDirName.
        If colReports Is Nothing Then
            readReportDesc("")
        End If
        ' The person variants share the Person reports, and an empty level means the Bestand
        ' level.
        If ebene = "DirtyPerson" Or ebene = "NewPerson" Then ebene = "Person"
        If ebene = "" Then ebene = "Bestand"

        ' On a database server other than Access, levels match exactly, except that Bestand and
        ' Mandant show every active visible report of any level, Server-level ones included; this
        ' branch returns its own result.
        If hpr5Conn IsNot Nothing AndAlso hpr5Conn.server <> HPRDB.serverTyp.ACCESS Then
            For i = 1 To colReports.Count
                Dim r As reportsDesc = colReports(i)
                ' Reports starting with "RALDATOR-" are shown only when the customer is BELVETEC.
                If Not r.fileName.ToUpper.StartsWith("RALDATOR-") OrElse PrConst.customer.ToUpper = "BELVETEC" Then
                    If r.aktiv Then
                        Select Case ebene
                            Case "Bestand", "Mandant"
                                If Not titles.Contains(r.Beschreibung) Then
                                    If r.visible Then
                                        ' Example: "HPR503.rpt" gives "503", and "HPR5K02
                                        ' Liste.RPT" gives "5K02" after the cut at the space.
                                        prefix = r.fileName.Replace("HPR", "").Replace(".rpt", "").Replace(".RPT", "")
                                        If prefix.IndexOf(" ") > -1 Then
                                            prefix = prefix.Substring(0, prefix.IndexOf(" "))
                                        End If
                                        ' A second report with the same prefix and title gets the
                                        ' key with an extra space, "503 | Title"; a third one
                                        ' would repeat that key, so Collection.Add throws and the
                                        ' empty Catch drops it.
                                        If titles.Contains(prefix & " |" & r.Beschreibung) Then
                                            Try
                                                addColSorted(titles, prefix & " | " & r.Beschreibung)
                                            Catch ex As Exception
                                            End Try
                                        Else
                                            addColSorted(titles, prefix & " |" & r.Beschreibung)
                                        End If
                                    End If
                                End If
                            ' Any other level lists only reports whose ebene equals the normalized
                            ' level exactly.
                            Case Else
                                If r.ebene = ebene Then
                                    If Not titles.Contains(r.Beschreibung) Then
                                        If r.visible Then
                                            prefix = r.fileName.Replace("HPR", "").Replace(".rpt", "").Replace(".RPT", "")
                                            If prefix.IndexOf(" ") > -1 Then
                                                prefix = prefix.Substring(0, prefix.IndexOf(" "))
                                            End If
                                            If titles.Contains(prefix & " |" & r.Beschreibung) Then
                                                Try
                                                    addColSorted(titles, prefix & " | " & r.Beschreibung)
                                                Catch ex As Exception
                                                End Try
                                            Else
                                                addColSorted(titles, prefix & " |" & r.Beschreibung)
                                            End If
                                        End If
                                    End If
                                End If
                        End Select
                    End If
                End If
            Next
            Return titles
        End If
        ' Without a connection, or on Access, Server-level reports are left out and the level is
        ' matched by string order instead of equality.
        For i = 1 To colReports.Count
            Dim r As reportsDesc = colReports(i)
            If Not r.fileName.ToUpper.StartsWith("RALDATOR-") OrElse PrConst.customer.ToUpper = "BELVETEC" Then
                If r.aktiv Then
                    If r.ebene <> "Server" Then
                        ' Keeps reports whose level sorts at or after the requested one. For
                        ' "Bestand", entries at "Mandant" and "Person" pass, since 'M' and 'P'
                        ' sort after 'B'; for "Person", entries at "Bestand" and "Mandant" are
                        ' dropped.
                        If r.ebene >= ebene Then
                            If Not titles.Contains(r.Beschreibung) Then
                                If r.visible Then
                                    prefix = r.fileName.Replace("HPR", "").Replace(".rpt", "").Replace(".RPT", "")
                                    If prefix.IndexOf(" ") > -1 Then
                                        prefix = prefix.Substring(0, prefix.IndexOf(" "))
                                    End If
                                    If titles.Contains(prefix & " |" & r.Beschreibung) Then
                                        Try
                                            addColSorted(titles, prefix & " | " & r.Beschreibung)
                                        Catch ex As Exception
                                        End Try
                                    Else
                                        addColSorted(titles, prefix & " |" & r.Beschreibung)
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        Next

        Return titles
    End Function

    ''' <summary>
    ''' Inserts text so the collection stays ordered by the part after the first "|", ignoring the
    ''' prefix. The text is also the key, so a duplicate throws ArgumentException to the caller.
    ''' </summary>
    Private Sub addColSorted(ByVal col As Collection, ByVal text As String)
        If col.Count = 0 Then
            col.Add(text, text)
        Else
            Dim i As Integer
            For i = 1 To col.Count
                ' Stops at the first item whose title part compares greater or equal
                ' (culture-sensitive String.CompareTo). Example: with "502 |Alpha" and "501
                ' |Gamma", inserting "510 |Beta" passes Alpha and stops at i = 2, since "Gamma"
                ' sorts after "Beta", giving Alpha, Beta, Gamma.
                If col.Item(i).ToString.Substring(col.Item(i).ToString.IndexOf("|") + 1).CompareTo(text.Substring(text.IndexOf("|") + 1)) > -1 Then
                    Exit For
                End If
            Next

            ' When the loop runs through without Exit For, i ends at Count + 1, meaning every
            ' listed title is smaller, so the text is appended.
            If i > col.Count Then
                col.Add(text, text)
            Else
                ' col(i) is the item's text, which equals its key, so Before receives a key.
                col.Add(text, text, col(i))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Writes a text inventory of report files, one line per file: the file name, then, for reports
    ''' with a title, the title, the keywords and the parameter field names separated by ";". Any
    ''' exception ends the run silently and leaves a partial file.
    ''' </summary>
    Private Sub readReportDesc4Doku()
        Dim reportFile As String
        Dim param As ParameterField
        Dim crp As New ReportDocument
        Dim myReportsDesc As reportsDesc

        Try
            ' The file is removed first, so the StreamWriter, opened in append mode, starts empty.
            If Dir("C:\HPRReportsInventar.txt") <> "" Then
                Kill("C:\HPRReportsInventar.txt")
            End If
            Using s As New IO.StreamWriter("C:\HPRReportsInventar.txt", True, System.Text.Encoding.Default)
                ' Dir with a pattern starts the enumeration, and Dir() without an argument at the
                ' end of the loop returns the next match, or "" when none are left; another Dir
                ' call with a pattern inside the loop would restart it.
                reportFile = Dir(crx_lib & "\reports\*.rpt")
                While reportFile <> ""
                    s.Write(reportFile & ": ")
                    crp.Load(My.Application.Info.DirectoryPath & "\reports\" & reportFile)
                    s.Write(vbTab)
                    With crp.SummaryInfo
                        If .ReportTitle IsNot Nothing AndAlso .ReportTitle.Length > 0 Then
                            myReportsDesc = New reportsDesc()
                            Dim index As Integer = reportFile.LastIndexOf("\")
                            If index > -1 Then
                                myReportsDesc.fileName = reportFile.Substring(index + 1)
                            Else
                                myReportsDesc.fileName = reportFile
                            End If
                            myReportsDesc.aktiv = True
                            myReportsDesc.ebene = .KeywordsInReport
                            myReportsDesc.Beschreibung = .ReportTitle
                            s.Write(myReportsDesc.Beschreibung & " - ")
                            s.Write(myReportsDesc.ebene & " - ")
                            s.Write(vbTab)
                            If crp.ParameterFields.Count > 0 Then
                                For Each param In crp.ParameterFields
                                    s.Write(param.ParameterFieldName & ";")
                                Next
                            End If
                        End If
                    End With
                    s.WriteLine("")
                    reportFile = Dir()
                End While
                s.Close()
            End Using
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' With the cache string cleared, readReportDesc finds no cached records, so every report file
    ''' in reportsDirName is loaded again through Crystal Reports and the cache is rebuilt from
    ''' scratch.
    ''' </summary>
    Friend Sub reloadReports()
        My.Settings.ReportsDesc = ""
        readReportDesc(reportsDirName)
    End Sub

    ''' <summary>
    ''' Rebuilds colReports in two passes. The first reads the cached records from
    ''' My.Settings.ReportsDesc and keeps only those whose file still exists in reportsDir. The
    ''' second reads every report file not yet listed, whose summary info supplies title, level and
    ''' subject. Saving the result means known files are not opened again on the next load.
    ''' </summary>
    Private Sub readReportDesc(Optional ByVal path As String = "reports")
        Dim gefunden As Boolean
        Dim myReportsDesc As reportsDesc
        Dim crp As New ReportDocument

        Dim reportFiles As String()
        Dim cacheEntries As String()

        ' Collapses the double backslash that appears when path is empty. For example, crx_lib &
        ' "\" & "" & "\" ends up as crx_lib & "\". The first character stays, so a share path
        ' "\\server\..." keeps its leading backslashes.
        Dim reportsDir As String = Left(crx_lib, 1) & (Mid(crx_lib, 2) & "\" & path & "\").Replace("\\", "\")
        Dim i As Integer
        Dim _hpr603 As Boolean = False

        Dim reportPath As String
        Dim visible As Boolean
        Dim reportFile As String
        Dim excludedFiles As String = "hpr503.rpt;gutatext0.rpt;gutatext1.rpt;"
        ' Created before the directory check, so even a missing folder leaves an empty list rather
        ' than Nothing, and callers do not retry the load.
        colReports = New Collection

        If Not IO.Directory.Exists(reportsDir) Then
            Exit Sub
        End If
        If planungAnlegen.globFrmBestand IsNot Nothing Then planungAnlegen.globFrmBestand.StatusStripInfo.Text = "Lade Drucklisten..."
        reportFiles = IO.Directory.GetFiles(reportsDir, "*.rpt")
        ' reportsDir ends in "\", so cutting this many characters from a full path returned by
        ' GetFiles leaves the bare file name.
        Dim indexLen = reportsDir.Length
        Try
            ' Records are separated by ";" and fields by "|", in the order written by
            ' saveReportDesc: file, title, active, level, headline, visible, subject.
            cacheEntries = My.Settings.ReportsDesc.Split(";")
            For i = 0 To cacheEntries.Length - 1
                Application.DoEvents()
                myReportsDesc = New reportsDesc()
                ' Skips the empty piece after the trailing ";" and other short pieces. A longer
                ' record with fewer than four fields throws; the outer handler then ends the load
                ' with only the records read so far and no save.
                If cacheEntries(i).Length > 5 Then
                    Dim fields() As String = cacheEntries(i).Split("|")
                    If fields(0).ToLower = "hpr603.rpt" Then _hpr603 = True
                    ' Records titled "Ergebnis reduziert" are not taken from the cache;
                    ' getReportFileFromTitle reaches that report through its fixed title mapping
                    ' instead.
                    If fields(1).Equals("ergebnis reduziert", StringComparison.CurrentCultureIgnoreCase) Then
                        Continue For
                    End If
                    myReportsDesc.fileName = fields(0)
                    'Prüfen, ob der Report im Verzeichnis noch steht.
                    gefunden = False
                    ' The comparison ignores case, so a cached "hpr501.rpt" matches a file
                    ' "HPR501.RPT". A record whose file is missing is dropped here and disappears
                    ' from the cache at the save below.
                    For Each reportPath In reportFiles
                        'Schaue nach, ob der Report noch da ist.
                        If String.Compare(reportsDir & myReportsDesc.fileName, reportPath, True) = 0 Then
                            gefunden = True
                            Exit For
                        End If
                    Next
                    'Wenn der Report gefunden wurde, wird vorbereitet, um ihn anzuzeigen.
                    If gefunden Then
                        myReportsDesc.Beschreibung = fields(1)
                        ' With Option Strict Off, the stored "True"/"False" text is converted to
                        ' Boolean here, and the same happens for the visible field below.
                        myReportsDesc.aktiv = fields(2)
                        myReportsDesc.ebene = fields(3)
                        If fields.Length > 4 Then
                            Try
                                myReportsDesc.headLine = fields(4)
                            Catch ex As Exception
                            End Try
                        End If

                        ' Visibility of known file names is recomputed on every load from the
                        ' current global flags, overriding any stored visible value; the B
                        ' variants and several others are always hidden.
                        Select Case myReportsDesc.fileName.ToUpper
                            Case "HPR503BW2.RPT" : myReportsDesc.visible = False
                            Case "HPR501.RPT" : myReportsDesc.visible = True
                            Case "HPR502.RPT" : myReportsDesc.visible = Not (glob_NurAtz Or glob_NurJubi)
                            Case "HPR502E.RPT" : myReportsDesc.visible = Not (glob_NurAtz Or glob_NurJubi)
                            Case "HPR503.RPT" : myReportsDesc.visible = Not (glob_NurAtz Or glob_NurJubi)
                            Case "HPR504.RPT" : myReportsDesc.visible = Not (glob_NurAtz Or glob_NurJubi)
                            Case "HPR505.RPT" : myReportsDesc.visible = Not (glob_NurAtz Or glob_NurJubi)
                            Case "HPR506.RPT" : myReportsDesc.visible = Not (glob_NurAtz Or glob_NurJubi)
                            Case "HPR508.RPT" : myReportsDesc.visible = Not (glob_NurAtz Or glob_NurJubi)
                            Case "HPR509.RPT" : myReportsDesc.visible = False
                            Case "HPR510.RPT" : myReportsDesc.visible = Not (glob_NurAtz Or glob_NurJubi)
                            Case "HPR511.RPT" : myReportsDesc.visible = glob_beih
                            Case "HPR512.RPT" : myReportsDesc.visible = glob_atz
                            Case "HPR513.RPT" : myReportsDesc.visible = Not (glob_NurAtz Or glob_NurJubi)
                            Case "HPR514.RPT" : myReportsDesc.visible = option_gutachten
                            Case "HPR515.RPT" : myReportsDesc.visible = glob_beih
                            Case "HPR516.RPT" : myReportsDesc.visible = glob_atz
                            Case "HPR517.RPT" : myReportsDesc.visible = Not (glob_NurAtz Or glob_NurJubi)
                            Case "HPR518.RPT" : myReportsDesc.visible = False
                            Case "HPR519.RPT" : myReportsDesc.visible = glob_beih
                            Case "HPR520.RPT" : myReportsDesc.visible = glob_Jubilaeum
                            Case "HPR521.RPT" : myReportsDesc.visible = glob_Jubilaeum
                            Case "HPR5K02.RPT" : myReportsDesc.visible = False
                            Case "HPR5K03.RPT" : myReportsDesc.visible = False
                            Case "HPR502B.RPT" : myReportsDesc.visible = False
                            Case "HPR502EB.RPT" : myReportsDesc.visible = False
                            Case "HPR503B.RPT" : myReportsDesc.visible = False
                            Case "HPR504B.RPT" : myReportsDesc.visible = False
                            Case "HPR505B.RPT" : myReportsDesc.visible = False
                            Case "HPR506B.RPT" : myReportsDesc.visible = False
                            Case "HPR508B.RPT" : myReportsDesc.visible = False
                            Case "HPR509B.RPT" : myReportsDesc.visible = False
                            Case "HPR510B.RPT" : myReportsDesc.visible = False
                            Case "HPR511B.RPT" : myReportsDesc.visible = False
                            Case "HPR512B.RPT" : myReportsDesc.visible = False
                            Case "HPR513B.RPT" : myReportsDesc.visible = False
                            Case "HPR514B.RPT" : myReportsDesc.visible = False
                            Case "HPR515B.RPT" : myReportsDesc.visible = False
                            Case "HPR516B.RPT" : myReportsDesc.visible = False
                            Case "HPR517B.RPT" : myReportsDesc.visible = False
                            Case "HPR518B.RPT" : myReportsDesc.visible = False
                            Case "HPR519B.RPT" : myReportsDesc.visible = False
                            Case "HPR520B.RPT" : myReportsDesc.visible = False
                            Case "HPR521B.RPT" : myReportsDesc.visible = False
                            Case "HPR5K02B.RPT" : myReportsDesc.visible = False
                            Case "HPR5K03B.RPT" : myReportsDesc.visible = False

                            Case "HPR522.RPT" : myReportsDesc.visible = glob_prognose
                            Case "HPR523.RPT" : myReportsDesc.visible = glob_prognose
                            Case "HPR526.RPT", "HPR527.RPT" : myReportsDesc.visible = False

                            ' Shown under the Gutachten option only when HPR514.rpt is absent from
                            ' the folder; with that file present it stays hidden.
                            Case "HPR5K11.RPT"
                                If Dir(reportsDir & "\HPR514.rpt") = "" Then
                                    myReportsDesc.visible = option_gutachten
                                Else
                                    myReportsDesc.visible = False
                                End If
                            Case "HPR525.RPT"
                                myReportsDesc.visible = False
                            Case "TORLALIN1.RPT", "TORLALIN2.RPT", "TORLALIN3.RPT"
                                myReportsDesc.visible = PrConst.TORLALINVersion Or isEntwUmgebung
                                myReportsDesc.Beschreibung = myReportsDesc.Beschreibung.Replace("DHIK", "TORLALIN")

                            Case "HPR534.RPT", "HPR536.RPT"
                                myReportsDesc.visible = False

                            Case "HPR539.RPT"
                                If Not glob_beih Then
                                    myReportsDesc.Beschreibung = "Übersicht mit Zinsanteil PR"
                                Else
                                    myReportsDesc.Beschreibung = "Übersicht mit Zinsanteil PR/Beihilfe"
                                End If
                                myReportsDesc.visible = True

                            ' Uses the stored visible flag when the record has one, otherwise the
                            ' glob_beamt setting.
                            Case "HPR548.RPT"
                                If fields.Length > 5 Then
                                    myReportsDesc.visible = fields(5)
                                Else
                                    myReportsDesc.visible = glob_beamt
                                End If

                            ' Unlisted file names keep their stored visible flag, and records
                            ' without that field default to visible.
                            Case Else
                                If fields.Length > 5 Then
                                    myReportsDesc.visible = fields(5)
                                Else
                                    myReportsDesc.visible = True
                                End If
                        End Select
                        colReports.Add(myReportsDesc)
                    End If
                End If
            Next i

            ' The second pass picks up report files without a usable cached record, such as new
            ' files or those skipped in the first pass.
            For Each reportPath In reportFiles

                reportFile = reportPath.Substring(indexLen)
                gefunden = False
                Application.DoEvents()
                For Each myReportsDesc In colReports
                    ' Matches by the end of the name, ignoring case.
                    If reportFile.ToLower.EndsWith(myReportsDesc.fileName.ToLower) Then
                        gefunden = True
                        Exit For
                    End If
                Next
                If Not gefunden Then
                    ' Skips any file whose name ends in "b.rpt", the HPRSUB files and the names in
                    ' excludedFiles, so hpr503.rpt is never loaded here.
                    If reportFile.ToLower.EndsWith("b.rpt") Then
                        Continue For
                    End If
                    Application.DoEvents()
                    If reportFile.ToUpper.IndexOf("HPRSUB") > -1 Then Continue For
                    If excludedFiles.IndexOf(reportFile.ToLower & ";") > -1 Then Continue For
                    Try
                        If planungAnlegen.globFrmBestand IsNot Nothing Then planungAnlegen.globFrmBestand.StatusStripInfo.Text = "Prüfe " & reportFile
                        ' A file that fails to load is skipped by the inner Catch, and the scan
                        ' goes on with the next file.
                        crp.Load(reportsDir & reportFile)
                        With crp.SummaryInfo
                            ' Reports with no title in their summary info are not listed; since
                            ' they are not cached either, they are opened again on every load.
                            If .ReportTitle IsNot Nothing AndAlso .ReportTitle.Length > 0 Then
                                visible = True
                                ' The report subject decides visibility: Produktaufteilung is
                                ' always hidden, the other named subjects follow their option
                                ' flags, and every remaining subject is hidden when glob_NurAtz or
                                ' glob_NurJubi is set.
                                Select Case .ReportSubject
                                    Case "Produktaufteilung" : visible = False
                                    Case "Gutachten" : If Not option_gutachten Then visible = False
                                    Case "ATZ" : If Not glob_atz Then visible = False
                                    Case "Jubi" : If Not glob_Jubilaeum Then visible = False
                                    Case "Beihilfe" : If Not glob_beih Then visible = False

                                    Case Else
                                        If glob_NurAtz Or glob_NurJubi Then
                                            visible = False
                                        End If
                                End Select
                                myReportsDesc = New reportsDesc()
                                Dim index As Integer = reportFile.LastIndexOf("\")
                                If index > -1 Then
                                    myReportsDesc.fileName = reportFile.Substring(index + 1)
                                Else
                                    myReportsDesc.fileName = reportFile
                                End If
                                myReportsDesc.aktiv = True
                                ' The level comes from the report's keywords field, which
                                ' getReports compares against the requested level.
                                myReportsDesc.ebene = .KeywordsInReport
                                myReportsDesc.Beschreibung = .ReportTitle
                                myReportsDesc.visible = visible
                                myReportsDesc.subject = .ReportSubject
                                colReports.Add(myReportsDesc)
                            End If
                        End With
                        crp.Close()
                    Catch ex As Exception
                    End Try
                End If
            Next

            ' Saved only when both passes finish; an exception outside the inner per-file handler
            ' skips the save.
            saveReportDesc()
        Catch ex As Exception
            ' Without the main form, the error is dropped without a message.
            If planungAnlegen.globFrmBestand Is Nothing Then Exit Sub
            'Kann schon mal passieren, z.B. wenn Drucken schon ohne angemeldeten Bestand möglich ist.
            MsgBox("Fehler in Zeile 401: " & ex.Message, MsgBoxStyle.Information, "HPR Planungsbaustein")
        End Try
        If planungAnlegen.globFrmBestand IsNot Nothing Then planungAnlegen.globFrmBestand.StatusStripInfo.Text = ""

    End Sub

    ''' <summary>
    ''' Maps a display string from getReports, or a plain title, to crx_lib &amp; "\" &amp; file
    ''' name, and returns "" when nothing matches.
    ''' </summary>
    Friend Function getReportFileFromTitle(ByVal title As String) As String
        Dim vsReportDesc As reportsDesc
        Dim i As Integer
        If colReports Is Nothing Then
            readReportDesc(reportsDirName)
        End If
        ' For "gutachten" in any case, HPR514.rpt wins if it is listed, even when hidden;
        ' otherwise the first report with that exact title, ignoring case, is used.
        If title.ToLower = "gutachten" Then
            For i = 1 To colReports.Count
                vsReportDesc = colReports(i)
                If vsReportDesc.fileName.ToLower = "hpr514.rpt" Then
                    Return crx_lib & "\" & vsReportDesc.fileName
                End If
            Next

            For i = 1 To colReports.Count
                vsReportDesc = colReports(i)
                If vsReportDesc.Beschreibung.ToLower = title.ToLower Then
                    Return crx_lib & "\" & vsReportDesc.fileName
                End If
            Next
        Else
            Dim vsIt As IEnumerator = colReports.GetEnumerator()
            While vsIt.MoveNext
                vsReportDesc = vsIt.Current
                ' Takes the first visible report whose title occurs inside the given string, so
                ' "503 |Ergebnis" finds the report titled "Ergebnis"; when one title is contained
                ' in another, collection order decides.
                If vsReportDesc.visible AndAlso title.Contains(vsReportDesc.Beschreibung) Then
                    Return crx_lib & "\" & vsReportDesc.fileName
                End If
            End While
        End If
        ' Fixed fallbacks for titles that no visible entry matched; these compare exactly and are
        ' case-sensitive.
        Select Case title
            Case "Ergebnis reduziert"
                Return crx_lib & "\HPR503.rpt"
            Case "Erweiterte Übersicht"
                Return crx_lib & "\HPR502E.RPT"
            Case "Teilwertentwicklung je Mandant getrennt"
                Return crx_lib & "\HPR508.RPT"
            Case "Teilwertentwicklung getrennt"
                Return crx_lib & "\HPR509.RPT"
        End Select
        Return ""
    End Function

    ''' <summary>
    ''' Serializes the list into one string. Titles and headlines must not contain "|" or ";", or
    ''' the fields shift when readReportDesc splits them again.
    ''' </summary>
    Private Sub saveReportDesc()
        Dim strReportsDesc As New System.Text.StringBuilder
        For i As Integer = 1 To colReports.Count
            Dim vsReportDesc As reportsDesc = colReports(i)
            ' Booleans are written as "True"/"False", which readReportDesc converts back; a
            ' Nothing headline or subject appends nothing.
            strReportsDesc.Append(vsReportDesc.fileName).Append("|").Append(vsReportDesc.Beschreibung).Append("|").Append(vsReportDesc.aktiv).Append("|").Append(vsReportDesc.ebene).Append("|").Append(vsReportDesc.headLine).Append("|").Append(vsReportDesc.visible).Append("|").Append(vsReportDesc.subject).Append(";")
        Next
        My.Settings.ReportsDesc = strReportsDesc.ToString
    End Sub

    ''' <summary>
    ''' Loads on demand from reportsDirName and returns the shared list itself, so a caller's
    ''' changes affect every other reader but reach the settings only when saveReportDesc runs, for
    ''' instance through setColReports.
    ''' </summary>
    Friend Function getColReports() As Collection
        If colReports Is Nothing Then
            readReportDesc(reportsDirName)
        End If
        Return colReports
    End Function

    ''' <summary>
    ''' Finds the first report whose file name equals reportName or occurs inside it, ignoring case,
    ''' so a full path such as "C:\x\HPR503.rpt" matches the entry "HPR503.rpt".
    ''' </summary>
    Friend Function getHeadline(ByVal reportName As String) As String
        If colReports Is Nothing Then
            readReportDesc(reportsDirName)
        End If
        For i As Integer = 1 To colReports.Count
            With CType(colReports.Item(i), reportsDesc)
                If String.Compare(.fileName, reportName, True) = 0 Or reportName.IndexOf(.fileName, StringComparison.CurrentCultureIgnoreCase) > -1 Then
                    ' Prefixing "" turns a Nothing headline into "" before Trim.
                    Return ("" & .headLine).Trim
                End If
            End With
        Next
        Return ""
    End Function

    ''' <summary>
    ''' One report entry: fileName is the bare file name without a folder, Beschreibung the display
    ''' title, and ebene the level string from the report keywords; headLine starts as "" for
    ''' reports read from file.
    ''' </summary>
    <System.Runtime.InteropServices.ComVisible(False)> Friend Class reportsDesc
        Friend fileName As String
        Friend Beschreibung As String
        Friend aktiv As Boolean
        Friend ebene As String
        Friend headLine As String = ""
        Friend visible As Boolean
        Friend subject As String
    End Class

End Module
