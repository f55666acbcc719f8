''' <summary>
''' Translates between the display names of calculation-basis templates and the short keys stored in
''' the database, and reads or writes template parameters. getSysParAllItems loads Syspar code/value
''' pairs into a Collection. getSysParRGAllItems and getSysParRGAllItems60 start from it and overlay
''' values from RGVorlagen, the Rechengrundlagen tables or another connection's Syspar, and each
''' later write replaces the earlier one. saveRGVorlagen stores only the parameters named in
''' colRGinVorlagen, which is filled lazily, so its readers check for Nothing first.
''' </summary>
Friend Module Hpr5Kompatibel
    ''' <summary>
    ''' These are the keys stored in the vorlage column of RGVorlagen. AktVorlageText2Save maps
    ''' display names to them, and RGVorlage2Show maps them back.
    ''' </summary>
    Friend Const vorlageHGBTeilWertVerfahrenSAVE As String = "HGB Teilwertverfahren"
    Friend Const vorlageESTGSAVE As String = "EStG Teilwertverfahren"
    Friend Const vorlageHGBBilmogSAVE As String = "BilMoG"
    Friend Const vorlageMODTwvSAVE As String = "modifiziertes Teilwertverfahren"
    Friend Const vorlagePUCSAVE As String = "PUC"
    Friend Const vorlageIFRSSAVE As String = "IFRS"

#Region "Code von HPR 5 kompatibel"
    ''' <summary>
    ''' Maps a stored key or an already-shown name to its display name, e.g. "BilMoG" to "HGB
    ''' Anwartschaftsbarwertverfahren" and "IFRS" to "IFRS (IAS 19) Anwartschaftsbarwertverfahren".
    ''' An empty string stays empty, and any other unknown text falls back to the EStG name.
    ''' </summary>
    Friend Function RGVorlage2Show(ByVal vorlagerg As String) As String
        Dim sret As String

        sret = vorlagerg
        Select Case sret

            Case "HGB Anwartschaftsbarwertverfahren", vorlageHGBBilmogSAVE
                sret = "HGB Anwartschaftsbarwertverfahren"
            Case vorlageESTGSAVE
                sret = vorlageESTGSAVE
            Case vorlageHGBTeilWertVerfahrenSAVE
                sret = vorlageHGBTeilWertVerfahrenSAVE
            Case "HGB modifiziertes Teilwertverfahren nach Engbroks", vorlageMODTwvSAVE

                sret = "HGB modifiziertes Teilwertverfahren nach Engbroks"
            Case "HGB Anwartschaftsbarwertverfahren (PUC)", vorlagePUCSAVE
                sret = "HGB Anwartschaftsbarwertverfahren (PUC)"
            Case vorlageIFRSSAVE
                sret = "IFRS (IAS 19) Anwartschaftsbarwertverfahren"
            Case ""
                sret = ""
            Case Else
                sret = vorlageESTGSAVE
        End Select
        Return sret
    End Function
    ''' <summary>
    ''' Used as a set of parameter codes that belong to a template, so only the keys matter and the
    ''' values are Nothing. Collection keys compare without regard to case.
    ''' </summary>
    Friend colRGinVorlagen As Collection = Nothing
    Friend Sub initcolRGinVorlagen()
        colRGinVorlagen = New Collection


        colRGinVorlagen.Add(Nothing, "ATZVariante")
        colRGinVorlagen.Add(Nothing, "VarianteJubi")
        colRGinVorlagen.Add(Nothing, "ZinsGrundlage")
        colRGinVorlagen.Add(Nothing, "RechnungsZinsVers")
        colRGinVorlagen.Add(Nothing, "RechnungsZins2")
        colRGinVorlagen.Add(Nothing, "RechnungsZinsBH")
        colRGinVorlagen.Add(Nothing, "RechnungsZinsATZ")
        colRGinVorlagen.Add(Nothing, "FBegGrundlage")
        colRGinVorlagen.Add(Nothing, "FBeginn")
        colRGinVorlagen.Add(Nothing, "Beih-Tarif")
        colRGinVorlagen.Add(Nothing, "JubiRatierlich")
        colRGinVorlagen.Add(Nothing, "RechnungsZinsJubi")
        colRGinVorlagen.Add(Nothing, "Rententrent")
        colRGinVorlagen.Add(Nothing, "Gehaltstrent")
        colRGinVorlagen.Add(Nothing, "degressivesmntel")
        colRGinVorlagen.Add(Nothing, "bilmogRatierlich")

    End Sub


    ''' <summary>
    ''' Single quotes in the name are doubled so the value stays one SQL string literal. The call
    ''' returns all template rows with that key.
    ''' </summary>
    Friend Function getDtVorlagen(ByVal vorlage As String, ByVal cn As clsConn) As DataTable
        Dim MD As New clsMultiDS("Select * from RGVorlagen where vorlage='" & Replace(vorlage, "'", "''") & "'", "RGVorlagen", cn, False, Nothing, False)
        Return MD.get_DataTable("RGVorlagen")
    End Function
    ''' <summary>
    ''' Starts from all Syspar items and overlays template values. For one of the six display names
    ''' it reads RGVorlagen under the stored key; any other name reads Syspar from
    ''' GlobalVars.hpr5Conn instead and returns early. Only codes in colRGinVorlagen overwrite.
    ''' Remove-then-add is needed because Collection.Add throws on an existing key. On error a
    ''' message box appears and the items gathered so far are returned.
    ''' </summary>
    Friend Function getSysParRGAllItems(ByVal vorlagerg As String, ByVal cn As clsConn, ByVal sqlBestand As Integer) As Collection
        Dim coll As Collection = getSysParAllItems(sqlBestand, cn)
        Dim dr As DataRow
        Dim dt As DataTable
        If colRGinVorlagen Is Nothing Then initcolRGinVorlagen()
        Try
            Select Case vorlagerg.ToLower
                Case "HGB Anwartschaftsbarwertverfahren".ToLower, vorlageESTGSAVE.ToLower, vorlageHGBTeilWertVerfahrenSAVE.ToLower, "HGB modifiziertes Teilwertverfahren nach Engbroks".ToLower, "HGB Anwartschaftsbarwertverfahren (PUC)".ToLower, "IFRS (IAS 19) Anwartschaftsbarwertverfahren".ToLower
                    Dim svorlage As String = AktVorlageText2Save(vorlagerg)
                    dt = getDtVorlagen(svorlage, cn)
                Case Else
                    Dim MD As New clsMultiDS("Select * from Syspar", "Syspar", GlobalVars.hpr5Conn, False, Nothing, False)
                    Dim sysPar As DataTable = MD.get_DataTable("Syspar")
                    For Each dr In sysPar.Rows
                        If colRGinVorlagen.Contains(dr("code") & "") Then
                            If coll.Contains(dr("code") & "") Then coll.Remove(dr("code"))

                            coll.Add(dr("Wert"), dr("Code"))
                        End If
                    Next
                    Return coll
            End Select


            ' Old spellings are renamed before the value is added. For example, a row coded
            ' "Rententrent" with Wert 2 ends up as "Rententrend" = 2, replacing any Syspar entry
            ' of that name.
            For Each dr In dt.Rows
                Select Case dr("code")
                    Case "Rententrent"
                        dr("code") = "Rententrend"
                    Case "Gehaltstrent"
                        dr("code") = "Gehaltstrend"
                    Case "45Dienstjahre"
                        dr("code") = "rente45Dj"

                End Select
                ' The set holds the stored spellings, so the code is checked as it was loaded.
                If colRGinVorlagen.Contains(dr("code", DataRowVersion.Original)) Then
                    If coll.Contains(dr("code") & "") Then coll.Remove(dr("code"))

                    coll.Add(dr("Wert"), dr("Code"))
                End If
            Next
        Catch ex As Exception
            MsgBox("Fehler in Zeile 87: " & ex.Message, MsgBoxStyle.Exclamation + MsgBoxStyle.ApplicationModal, "HPR Planungsbaustein")
        Finally
        End Try
        Return coll
    End Function
    ''' <summary>
    ''' Reads the template's row of Rechengrundlagen, then the row of RechengrundlagenAllgemein, and
    ''' writes every column over the Syspar items by caption. General values therefore win over
    ''' template values, and both win over Syspar. A sqlBestand below 0 drops the SQLBestand filter.
    ''' Only the first row of each table is used; an empty table throws at Rows(0), and the partial
    ''' collection is returned after the message box.
    ''' </summary>
    Friend Function getSysParRGAllItems60(ByVal vorlagerg As String, ByVal cn As clsConn, ByVal sqlBestand As Integer) As Collection
        Dim coll As Collection = getSysParAllItems(sqlBestand, cn)
        Dim dr As DataRow
        Dim dt As DataTable
        Try
            Dim mDs As clsMultiDS

            Dim sqlcommand As String

            If sqlBestand > -1 Then
                sqlcommand = "SELECT * FROM Rechengrundlagen WHERE SQLBestand=" & sqlBestand & " AND Bewertungsverfahren='" & Replace(vorlagerg, "'", "''") & "'"
            Else
                sqlcommand = "SELECT * FROM Rechengrundlagen WHERE Bewertungsverfahren='" & Replace(vorlagerg, "'", "''") & "'"
            End If

            mDs = New clsMultiDS(sqlcommand, "Rechengrundlagen", cn, False, Nothing, True)
            dt = mDs.get_DataTable("Rechengrundlagen")
            dr = dt.Rows(0)
            For Each clm As DataColumn In dt.Columns
                If coll.Contains(clm.Caption) Then coll.Remove(clm.Caption)

                coll.Add(dr(clm.Caption), clm.Caption)
            Next
            If sqlBestand > -1 Then
                sqlcommand = "SELECT * FROM RechengrundlagenAllgemein WHERE SQLBestand=" & sqlBestand
            Else
                sqlcommand = "SELECT * FROM RechengrundlagenAllgemein"
            End If

            mDs = New clsMultiDS(sqlcommand, "RechengrundlagenAllgemein", cn, False, Nothing, True)
            dt = mDs.get_DataTable("RechengrundlagenAllgemein")
            dr = dt.Rows(0)
            For Each clm As DataColumn In dt.Columns
                If coll.Contains(clm.Caption) Then coll.Remove(clm.Caption)

                coll.Add(dr(clm.Caption), clm.Caption)
            Next
        Catch ex As Exception
            MsgBox("Fehler in Zeile 87: " & ex.Message, MsgBoxStyle.Exclamation + MsgBoxStyle.ApplicationModal, "HPR Planungsbaustein")
        Finally
        End Try
        Return coll
    End Function
    ''' <summary>
    ''' Works as the inverse of RGVorlage2Show, compared in lower case: both "HGB
    ''' Anwartschaftsbarwertverfahren" and "bilmog" give "BilMoG". Any unmatched text, the empty
    ''' string included, gives the EStG key, so every input maps to a stored key.
    ''' </summary>
    Friend Function AktVorlageText2Save(ByVal vorlagetext As String) As String
        Select Case vorlagetext.ToLower
            Case vorlageHGBBilmogSAVE.ToLower, "HGB Anwartschaftsbarwertverfahren".ToLower

                Return vorlageHGBBilmogSAVE
            Case vorlageESTGSAVE.ToLower
                Return vorlageESTGSAVE
            Case "HGB modifiziertes Teilwertverfahren nach Engbroks".ToLower, vorlageMODTwvSAVE.ToLower

                Return vorlageMODTwvSAVE
            Case vorlageHGBTeilWertVerfahrenSAVE.ToLower
                Return vorlageHGBTeilWertVerfahrenSAVE
            Case "HGB Anwartschaftsbarwertverfahren (PUC)".ToLower
                Return vorlagePUCSAVE

            Case "IFRS (IAS 19) Anwartschaftsbarwertverfahren".ToLower
                Return vorlageIFRSSAVE
            Case Else
                Return vorlageESTGSAVE
        End Select
    End Function
    ''' <summary>
    ''' Builds a code-to-Wert Collection from SYSPAR, filtered by SQLBestand when it is 0 or above.
    ''' The code 45Dienstjahre is renamed to rente45Dj in the row before it becomes a key. A
    ''' duplicate code makes Add throw; the message box is shown and the items added before it are
    ''' returned.
    ''' </summary>
    Friend Function getSysParAllItems(ByVal sqlBestand As Integer, ByVal cn As clsConn) As Collection


        Dim coll As New Collection
        Try

            Dim mDs As clsMultiDS
            Dim dr As DataRow
            Dim dt As DataTable

            Dim sqlcommand As String
            If sqlBestand > -1 Then
                sqlcommand = "SELECT * FROM SYSPAR WHERE SQLBestand=" & sqlBestand
            Else
                sqlcommand = "SELECT * FROM SYSPAR"
            End If

            mDs = New clsMultiDS(sqlcommand, "SYSPAR", cn, False, Nothing, True)
            dt = mDs.get_DataTable("SYSPAR")
            For Each dr In dt.Rows
                Select Case dr("code")
                    Case "45Dienstjahre"
                        dr("code") = "rente45Dj"

                End Select
                coll.Add(dr("Wert"), dr("Code"))
            Next
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation + MsgBoxStyle.ApplicationModal, "HPR Planungsbaustein")
        Finally
        End Try

        Return coll
    End Function
    ''' <summary>
    ''' Writes each name in names that is a template parameter into the RGVorlagen rows of the
    ''' normalized template key. It then hands all names and values to
    ''' SettingsPlanung.setSysParFromRG. Values are cut to 100 characters before trimming.
    ''' </summary>
    Friend Sub saveRGVorlagen(ByVal names As Collection, ByVal params As Collection, ByVal vorlage As String, ByVal cn As clsConn)
        vorlage = AktVorlageText2Save(vorlage)
        If colRGinVorlagen Is Nothing Then initcolRGinVorlagen()
        Try
            Dim dt As DataTable = getDtVorlagen(vorlage, cn)
            Dim dr As DataRow
            Dim dv As DataView = dt.DefaultView
            Dim i As Integer
            Dim pname As String
            Dim wert As String
            For i = 1 To names.Count
                pname = names(i)
                If colRGinVorlagen.Contains(pname) Then
                    wert = params(pname)

                    If wert.Length > 100 Then wert = wert.Substring(0, 100)
                    ' The filter matches both code and template, so duplicates of one code under
                    ' one template are found. A newly added row enters the view only once its
                    ' vorlage is set below.
                    dv.RowFilter = "Code='" & pname & "' AND vorlage='" & vorlage & "'"
                    If dv.Count = 0 Then
                        dr = dt.NewRow
                        dr("Wert") = wert.Trim
                        dr("Code") = pname.Trim
                        dt.Rows.Add(dr)
                    Else
                        dr = dv(0).Row
                        dr("Wert") = wert.Trim
                    End If
                    dr("vorlage") = vorlage
                    ' Keeps the first matching row and deletes the rest. Deleted rows leave the
                    ' view, whose default row-state filter shows current rows only, so Count drops
                    ' on each pass.
                    Do While dv.Count > 1
                        Try
                            dr = dv(1).Row
                            dr.Delete()
                        Catch ex As Exception

                        End Try
                    Loop
                End If
            Next
            dv.RowFilter = ""
            SettingsPlanung.setSysParFromRG(names, params)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation + MsgBoxStyle.ApplicationModal, "HPR Planungsbaustein")
        End Try
    End Sub
#End Region
End Module
