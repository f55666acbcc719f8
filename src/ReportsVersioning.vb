''' <summary>
''' Checks that each Crystal report carries the expected version, which is kept as text in the
''' report's summary author field. saveReportVersioning loads every relevant .rpt in a folder and
''' writes a VB source file that declares the module version with reportsVersionen as one string,
''' for example "LISTE.RPT,2.1;". At run time checkVersion reads a loaded report's author field and,
''' on first use, has fillColReportsVersioning parse that string into a Collection keyed by file
''' name. A mismatch is shown to the user in a message box and in the status strip; reports without
''' an entry are not checked.
''' </summary>
Friend Module ReportsVersioning
    Dim colReportsVersioning As Collection = Nothing
    ''' <summary>
    ''' ''' überprüfen der versionen der Crystal Berichte
    ''' ''' die versionsnummer wird in die Summary Info Author des
    ''' ''' Berichtes eingetragen und bei jedem Programmstart mit der
    ''' ''' versionsnummer wie Sie beim Compielen des Programms festgelegt
    ''' ''' wurde verglichen....
    ''' </summary>
    Friend Sub checkVersion(ByVal repName As String, ByVal reportDocument As CrystalDecisions.CrystalReports.Engine.ReportDocument, ByVal msgText As String)
        Try
            Dim strVersion As String, meldung As String
            strVersion = getReportVersion(reportDocument)
            ' An empty author field, or a failure reading it, means the report is unversioned and
            ' is not compared.
            If strVersion = "" Then
                Exit Sub
            End If
            If colReportsVersioning Is Nothing Then fillColReportsVersioning()
            ' Keys are the upper-cased file names written by saveReportVersioning, so repName has
            ' to match that form, extension included.
            If colReportsVersioning.Contains(repName.ToUpper) Then
                If strVersion <> colReportsVersioning(repName.ToUpper) Then
                    meldung = msgText & vbNewLine & vbNewLine & "Die Aktualisierung ist ggf. nicht vollständig durchgeführt worden!"
                    meldung &= vbNewLine & vbNewLine & "Gefunden Version " & strVersion & "  Erwartete Version " & colReportsVersioning(repName.ToUpper)
                    MsgBox(meldung, MsgBoxStyle.Information, "NORRERIO Planungsbaustein")
                    globFrmBestand.StatusStripInfo.Text = msgText & " Die Aktualisierung ist ggf. nicht vollständig durchgeführt worden!"
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub fillColReportsVersioning()
        Dim parts() As String
        Dim reportsVersions() As String
        Dim i As Integer
        colReportsVersioning = New Collection
        reportsVersions = version.reportsVersionen.Split(";"c)
        For i = 0 To reportsVersions.Length - 1
            ' Only entries with a comma at index 2 or later are used; the empty element after the
            ' trailing ";" has no comma and is dropped.
            If reportsVersions(i).IndexOf(",") > 1 Then
                parts = reportsVersions(i).Split(","c)
                ' "LISTE.RPT,2.1" becomes key "LISTE.RPT" with value "2.1"; a name of four
                ' characters or fewer is ignored.
                If parts(1).Length > 0 And parts(0).Length > 4 Then
                    colReportsVersioning.Add(parts(1).Trim(), parts(0).Trim())
                End If
            End If
        Next
    End Sub
    Friend Function getReportVersion(ByVal reportDocument As CrystalDecisions.CrystalReports.Engine.ReportDocument) As String
        Try
            ' Any exception, for example from a missing SummaryInfo, falls through to the empty
            ' result.
            Return reportDocument.SummaryInfo.ReportAuthor.Trim
        Catch ex As Exception
        End Try
        Return ""
    End Function

    ''' <summary>
    ''' Eintrag der reportVerionierung in die File version.vb
    ''' </summary>
    Friend Sub saveReportVersioning(ByVal reportFilesPath As String)

        Dim fileName As String
        Dim idx As Integer
        Dim deltaDir As Integer
        Using reportDocument As New CrystalDecisions.CrystalReports.Engine.ReportDocument

            globFrmBestand.StatusStripInfo.Text = "Lade Drucklisten..."
            ' The trailing separator makes deltaDir point just past it: "C:\rep\" has length 7, so
            ' "C:\rep\LISTE.rpt".Substring(7) gives "LISTE.rpt".
            If Not (reportFilesPath.EndsWith("\") Or reportFilesPath.EndsWith("/")) Then reportFilesPath &= "\"

            Dim filesRpt() As String = IO.Directory.GetFiles(reportFilesPath, "*.rpt")
            deltaDir = reportFilesPath.Length
            Dim reportVersion As String
            ' The path is relative to the current working directory, and the file is overwritten
            ' each time.
            Using versionWriter As New IO.StreamWriter("../../version.vb", False, System.Text.Encoding.Default)
                With versionWriter

                    .WriteLine("Module version")
                    .Write("    Friend reportsVersionen As String = " & Chr(34))

                    For idx = 0 To filesRpt.Length - 1
                        fileName = filesRpt(idx).Substring(deltaDir)
                        Application.DoEvents()
                        ' Files ending in "b.rpt" and names containing HPRSUB are left out of the
                        ' list.
                        If Not fileName.ToLower.EndsWith("b.rpt") Then
                            Application.DoEvents()
                            If fileName.ToUpper.IndexOf("HPRSUB") > -1 Then

                            Else
                                globFrmBestand.StatusStripInfo.Text = "Versioniere " & fileName
                                reportDocument.Load(reportFilesPath & fileName)
                                Try
                                    reportVersion = getReportVersion(reportDocument)
                                    If reportVersion <> "" Then
                                        ' Entries are written one after another inside the quoted
                                        ' literal and are closed by the quote on the WriteLine
                                        ' below.
                                        .Write(fileName.ToUpper & "," & reportVersion & ";")
                                    End If
                                Catch ex As Exception
                                End Try

                                ' The single ReportDocument is reused for every file, so it is
                                ' closed before the next Load.
                                reportDocument.Close()
                            End If
                        End If
                    Next

                    .WriteLine(Chr(34))
                    .WriteLine("End Module")
                    globFrmBestand.StatusStripInfo.Text = "FERTIG"
                End With
            End Using
        End Using
    End Sub

End Module
