''' <summary>
''' From the main window: the evaluation of the scenario copies shown in the viewer with the chosen
''' report and the parameters putReportParams sets.
''' </summary>
Public Class ReportTests

    Private Shared Function shown(f As frmBestand) As String
        ' The viewer's anzeige control holds the rendered report as text, one line per parameter
        ' or data row.
        Return field(f.viewer, "anzeige").Text
    End Function

    ''' <summary>The report chosen and the four options (Stichtag year, BW, by Mandant, by group).</summary>
    Private Shared Sub choose(f As frmBestand, title As String, ParamArray options() As Boolean)
        For i = 0 To 3
            ' The option at index i sets the checkbox at the same index of this array.
            field(f, {"chkShowStichtag", "chkUseBw", "chkMandanten", "chkPersonenGruppen"}(i)).Checked = options(i)
        Next
        Dim cmb As ComboBox = field(f, "cmbReports")
        ' Resetting to -1 first makes the selection change even when the title was already
        ' selected.
        cmb.SelectedIndex = -1
        cmb.SelectedItem = title
    End Sub

    <Fact>
    Public Sub cmdPrint_zeigt_die_drei_Szenarien_mit_Parametern_und_Zurueck()
        Dim dir = newFolder()
        Using m As New MsgAnswer, f = openWindow(True, dir)
            AuswertungTests.scenarios(dir, "s1", "s2", "s3")
            For i = 1 To 3 ' the Stichtag typed, as in the Bestand
                ' Each scenario's syspar code is "stichtags" followed by its number 1 to 3.
                SettingsPlanung.setSysPar("stichtags" & i, "31.12.2024")
            Next
            choose(f, "Planung: Personen und Rückstellungen", True, False, False, False)
            click(f, "cmdPrint_Click")
            Assert.Equal("", m.AllText)
            ' Printing switches to the viewer tab, and cancelling returns to the personal data
            ' tab.
            Assert.Same(field(f, "tabCRX"), field(f, "tabControl1").SelectedTab)
            Dim t = shown(f)
            Assert.StartsWith("Planung: Personen und Rückstellungen", t)
            For Each p In {"JAHR: 2024", "SZENARIO1NAME: " & field(f, "txtSzenario1Name").Text, "SZENARIO3NAME: " & field(f, "txtSzenario3Name").Text,
                           "STICHTAG: 31.12.2024", "ISDEMO: False", "USEBW: False", "GLOB_BEAMT: True", "VERSION: " & getRelease()}
                ' Wrapping each parameter in vbCrLf matches a whole line, so "JAHR: 2024" cannot
                ' match as part of a longer value.
                Assert.Contains(vbCrLf & p & vbCrLf, t)
            Next
            ' the Stichtag year, 2025 to 2039 (the program asks for 21 years), the same heads and
            ' Teilwerte in all three scenarios
            Assert.Contains(vbCrLf & "2025" & vbTab & vbTab & vbTab & "2" & vbTab & "1" & vbTab & "2" & vbTab & "1" & vbTab & "2" & vbTab & "1" & vbTab &
                            "654.360,00" & vbTab & "654.360,00" & vbTab & "654.360,00" & vbCrLf, t)
            Assert.Contains(vbCrLf & "2039" & vbTab, t)
            ' The 2024 row appears because the first option, showing the Stichtag year, is set for
            ' this report.
            Assert.Contains(vbCrLf & "2024" & vbTab & vbTab & vbTab & "2" & vbTab & "1" & vbTab & "2" & vbTab & "1" & vbTab & "2" & vbTab & "1" & vbTab, t)
            click(f, "cmdCRXCancel_Click")
            Assert.Same(field(f, "tabPersonenDaten"), field(f, "tabControl1").SelectedTab)
        End Using
    End Sub

    <Fact>
    Public Sub Menue_zur_Auswertung_mit_den_vier_Optionen()
        Dim dir = newFolder()
        Using m As New MsgAnswer, f = openWindow(True, dir)
            AuswertungTests.scenarios(dir, "s1", "s2", "s3")
            choose(f, "Planung: Zuführungen je Jahr", False, True, True, True)
            click(f, "mnuZurAuswertung_Click")
            Assert.Equal("", m.AllText)
            Dim t = shown(f)
            Assert.Contains(vbCrLf & "USEBW: True" & vbCrLf, t)
            ' no Stichtag year; Barwert increase of Mandant 1's actives (240000 * 0.08), per Mandant and group
            Assert.DoesNotContain(vbCrLf & "2024" & vbTab, t)
            ' 240000 * 0.08 = 19200, written in German format as 19.200,00 in each of the three
            ' scenario columns.
            Assert.Contains(vbCrLf & "2025" & vbTab & "1:Stadt Musterstadt" & vbTab & "Aktive(r)" & vbTab & "19.200,00" & vbTab & "19.200,00" & vbTab & "19.200,00" & vbTab, t)
        End Using
    End Sub

    <Fact>
    Public Sub STICHTAG_ist_der_frueheste_gesetzte_sonst_heute()
        Using m As New MsgAnswer, f = openWindow(True)
            choose(f, "Planung: Zuführungen je Jahr", False, False, False, False)
            ' Each case holds three Stichtage and the expected one. Empty entries are passed over,
            ' and with none set, today is used. 31.12.2024 and 30.06.2024 give 30.06.2024.
            ' 31.12.2024, 30.09.2024 and 30.06.2025 give 30.09.2024.
            For Each c In {({"", "", "", Today.ToShortDateString}), ({"", "", "31.03.2025", "31.03.2025"}),
                           ({"31.12.2024", "", "30.06.2024", "30.06.2024"}), ({"31.12.2024", "30.09.2024", "30.06.2025", "30.09.2024"})}
                For i = 0 To 2
                    SettingsPlanung.setSysPar("stichtags" & (i + 1), c(i))
                Next
                ' fillPnlCRX renders the report again, so each case is checked without printing.
                run(f, "fillPnlCRX")
                Assert.Contains(vbCrLf & "STICHTAG: " & c(3), shown(f))
            Next
            Assert.Equal("", m.AllText)
        End Using
    End Sub

    <Fact>
    Public Sub fehlender_Bericht_und_fehlender_Bestand_melden_sich()
        Dim dir = newFolder()
        Using m As New MsgAnswer, f = openWindow(True, dir)
            ' The saved title names a report that is not in the list, so printing gives a message
            ' and the viewer stays empty.
            Global.Planungsbaustein.My.MySettings.Default.letzterReport = "Planung: entfernter Bericht"
            click(f, "cmdPrint_Click")
            Assert.Equal("Bericht  nicht vorhanden", m.AllText)
            Assert.Equal("", shown(f))
            m.Texts.Clear()
            ' With the Bestand file gone, printing reports the missing Bestand instead.
            File.Delete(Path.Combine(dir, "bestand.mdb"))
            click(f, "cmdPrint_Click")
            Assert.Equal("Bestandsdaten nicht vorhanden", m.AllText)
        End Using
    End Sub
End Class
