''' <summary>
''' Keeps the planning settings: user and company names in the Windows registry, and name/value
''' parameters in the Syspar table, where Code is the key and Wert holds the value.
''' getRechengrundlagenSZDB loads Syspar and RGVorlagen into module fields, so it must run before
''' getAktVorlage(Boolean), which reads those fields. The active calculation template comes from the
''' aktVorlage60 row, then from the RGVorlage row, and otherwise is a default name. The parameter
''' collection is built from general values, with the basis values of the template laid over them.
''' The setSysPar overloads and setSysParFromRG write values back, cutting each to a maximum length,
''' trimming it and adding rows for codes not yet stored.
''' </summary>
Module SettingsPlanung

    ''' <summary>
    ''' Syspar code of the row that names the active template; both getAktVorlage overloads look for
    ''' it before falling back to the RGVorlage code.
    ''' </summary>
    Friend Const codeAktVorlage = "aktVorlage60"
    Friend pgversion As String
    Friend berechtigungSpeichern As Boolean = True
    Friend glob_BilMoG As Boolean = False
    ''' <summary>
    ''' Filled by getRechengrundlagenSZDB; template rows are selected from it by their Vorlage
    ''' column.
    ''' </summary>
    Private dtRgVorlagen As DataTable
    ''' <summary>
    ''' Whole Syspar table loaded by getRechengrundlagenSZDB; getAktVorlage(Boolean) filters its
    ''' shared default view.
    ''' </summary>
    Private dtSysPar As DataTable
    ''' <summary>
    ''' The getter reads PLBenutzer from the application key in the current user's hive; callers get
    ''' Nothing or an empty string when it is not set. The setter writes the same value, and
    ''' setRegValue creates the key if it is missing.
    ''' </summary>
    Friend Property registrierterBenutzerName As String
        Get
            Dim key As String
            key = getRegValue("Software\Qualelio Information GmbH\Pensionsrückstellung V.6.5\Application", "PLBenutzer")
            If key Is Nothing OrElse key = "" Then
                key = getRegValue("Software\Qualelio Information GmbH\Pensionsrückstellung V.6.5\Application", "PLBenutzer")
            End If
            Return key
        End Get

        Set(ByVal Value As String)
            setRegValue("Software\Qualelio Information GmbH\Pensionsrückstellung V.6.5\Application", "PLBenutzer", Value)
        End Set
    End Property

    ''' <summary>
    ''' The getter reads PLFirma from the current user's hive and, when that is missing or empty,
    ''' from the .DEFAULT user under HKEY_USERS. The setter writes only to the current user's hive.
    ''' </summary>
    Friend Property firma As String
        Get
            Dim key As String
            key = getRegValue("Software\Qualelio Information GmbH\Pensionsrückstellung V.6.5\Application", "PLFirma")
            If key Is Nothing OrElse key = "" Then
                key = getRegValue(".DEFAULT\Software\Qualelio Information GmbH\Pensionsrückstellung V.6.5\Application", "PLFirma")
            End If
            Return key
        End Get
        Set(ByVal Value As String)
            setRegValue("Software\Qualelio Information GmbH\Pensionsrückstellung V.6.5\Application", "PLFirma", Value)
        End Set
    End Property
    ''' <summary>
    ''' Reads the module-level dtSysPar, so getRechengrundlagenSZDB must have loaded it first. A
    ''' found value goes through Hpr5Kompatibel.RGVorlage2Show, but the default vorlageESTGSAVE name
    ''' is returned without that conversion.
    ''' </summary>
    Friend Function getAktVorlage(cached As Boolean) As String
        Dim dr As DataRow = Nothing
        Dim dv As DataView = Nothing
        Dim codeRGVorlage As String = "RGVorlage"
        Try
            dv = dtSysPar.DefaultView
            dv.RowFilter = "Code='" & codeAktVorlage & "'"
            If dv.Count = 0 Then
                dv.RowFilter = "Code='" & codeRGVorlage & "'"
                If dv.Count = 0 Then
                    Return vorlageESTGSAVE
                End If
            End If

            dr = dv.Item(0).Row
        Catch ex As Exception
        Finally
            ' The default view is shared with every other reader of dtSysPar, so the filter is
            ' cleared here; otherwise later code would see only the one filtered row.
            dv.RowFilter = ""
        End Try

        ' Appending "" turns a DBNull Wert into an empty string before CStr.
        Return Hpr5Kompatibel.RGVorlage2Show(CStr(dr("Wert") & ""))
    End Function
    ''' <summary>
    ''' Reloads Syspar and RGVorlagen into the module fields and finds the active template. It
    ''' starts from the items returned by Hpr5Kompatibel.getSysParAllItems(-1, cn) and overwrites
    ''' the entries whose code is listed in colRGinVorlagen.
    ''' </summary>
    Friend Function getRechengrundlagenSZDB(cn As clsConn) As Collection
        Dim dsSysParCopy As clsMultiDS
        Dim tbSysParCopy As DataTable
        Dim dr As DataRow
        Dim drs() As DataRow
        Dim i As Integer

        Dim ds As New clsMultiDS("Select * from Syspar", "Syspar", cn)
        dtSysPar = ds.DataTable("Syspar")

        Dim dsRgVorlagen As New clsMultiDS("select * from RGVorlagen", "RGVorlagen", cn)
        dtRgVorlagen = dsRgVorlagen.DataTable("RGVorlagen")

        ' Reads the dtSysPar that was loaded just above, so these loads must come first.
        Dim aktVorlage As String = getAktVorlage(False)
        Dim resCol = Hpr5Kompatibel.getSysParAllItems(-1, cn)
        Try
            ' colRGinVorlagen is filled on first use. It decides which codes count as basis
            ' values, both in the branches below and in setSysParFromRG.
            If Hpr5Kompatibel.colRGinVorlagen Is Nothing Then
                Hpr5Kompatibel.initcolRGinVorlagen()
            End If
            ' The match ignores case. The four standard templates take their basis values from
            ' RGVorlagen rows for that template. The check below is case-sensitive, so only the
            ' exact spelling "HGB Anwartschaftsbarwertverfahren" is replaced by
            ' vorlageHGBBilmogSAVE. A spelling such as "hgb anwartschaftsbarwertverfahren" is
            ' looked up under its own name.
            Select Case aktVorlage.ToLower
                Case "HGB Anwartschaftsbarwertverfahren".ToLower,
                        vorlageESTGSAVE.ToLower,
                        vorlageHGBTeilWertVerfahrenSAVE.ToLower,
                        "HGB modifiziertes Teilwertverfahren nach Engbroks".ToLower
                    If aktVorlage = "HGB Anwartschaftsbarwertverfahren" Then
                        aktVorlage = vorlageHGBBilmogSAVE
                    End If
                    drs = dtRgVorlagen.Select("Vorlage='" & aktVorlage & "'")
                    GoTo FillCol

                ' Any other template takes its basis values from a fresh copy of Syspar rather
                ' than from RGVorlagen.
                Case Else
                    'hole das aktuelle Schema und füge es oben drauf:
                    'dies geschieht nur für die Rechengrundlagen
                    dsSysParCopy = New clsMultiDS("Select * from Syspar", "Syspar", cn)
                    tbSysParCopy = dsSysParCopy.DataTable("Syspar")
                    For Each dr In tbSysParCopy.Rows
                        If colRGinVorlagen.Contains(CStr(dr("code"))) Then
                            ' Collection.Add throws on a key that already exists, so the old entry
                            ' for the code is removed before the value is added.
                            If resCol.Contains(CStr(dr("code"))) Then resCol.Remove(dr("code"))
                            resCol.Add(dr("Wert"), CStr(dr("Code")))
                        End If
                    Next
                    GoTo weiter
            End Select
FillCol:
            ' Reached only from the standard-template branch, which is where drs is set.
            For i = 0 To drs.Length - 1
                dr = drs(i)
                If colRGinVorlagen.Contains(CStr(dr("code"))) Then
                    If resCol.Contains(CStr(dr("code"))) Then resCol.Remove(dr("code"))
                    resCol.Add(dr("Wert"), CStr(dr("Code")))
                End If
            Next
            GoTo weiter

        Catch ex As Exception
            MsgBox("Fehler in Zeile 87: " & ex.Message, MsgBoxStyle.Exclamation, "HPR Planungsbaustein")
        Finally
        End Try
weiter:
        Return resCol
    End Function


    ''' <summary>
    ''' Opens only the two known application paths; any other subKey, or a key that does not exist,
    ''' gives an empty string. A value missing from an existing key comes back through CStr, which
    ''' is why callers test for both Nothing and empty.
    ''' </summary>
    Private Function getRegValue(ByVal subKey As String, ByVal key As String) As String
        Dim keyValue As String = ""
        Dim reg As Microsoft.Win32.RegistryKey
        Try
            If subKey = "Software\Qualelio Information GmbH\Pensionsrückstellung V.6.5\Application" Then
                reg = My.Computer.Registry.CurrentUser.OpenSubKey(subKey, True)
            ElseIf subKey = ".DEFAULT\Software\Qualelio Information GmbH\Pensionsrückstellung V.6.5\Application" Then
                reg = My.Computer.Registry.Users.OpenSubKey(subKey, True)
            Else
                Return ""
            End If

            If reg Is Nothing Then
                Return ""
            End If

            keyValue = CStr(reg.GetValue(key))
            reg.Close()
        Catch ex As Exception
            MsgBox("Der Eintrag " & key & " kann nicht aus der Windows Registry gelesen werden", MsgBoxStyle.OkOnly, "HPR Planungsbaustein")
        End Try
        Return keyValue
    End Function

    ''' <summary>
    ''' When the key is missing it is created, and the returned handle is closed at once; then the
    ''' key is opened again for writing. Paths other than the two known ones are ignored without a
    ''' message.
    ''' </summary>
    Private Sub setRegValue(ByVal subKey As String, ByVal key As String, ByVal value As String)
        Dim reg As Microsoft.Win32.RegistryKey

        Try
            If subKey = "Software\Qualelio Information GmbH\Pensionsrückstellung V.6.5\Application" Then
                reg = My.Computer.Registry.CurrentUser.OpenSubKey(subKey, True)
                If reg Is Nothing Then
                    My.Computer.Registry.CurrentUser.CreateSubKey(subKey).Close()
                    reg = My.Computer.Registry.CurrentUser.OpenSubKey(subKey, True)
                End If
            ElseIf subKey = ".DEFAULT\Software\Qualelio Information GmbH\Pensionsrückstellung V.6.5\Application" Then
                reg = My.Computer.Registry.Users.OpenSubKey(subKey, True)
                If reg Is Nothing Then
                    My.Computer.Registry.Users.CreateSubKey(subKey).Close()
                    reg = My.Computer.Registry.Users.OpenSubKey(subKey, True)
                End If
            Else
                Exit Sub
            End If

            reg.SetValue(key, value)
            reg.Close()

        Catch ex As Exception
            MsgBox("Der Eintrag " & key & " kann nicht in die Windows Registry geschrieben werden", MsgBoxStyle.OkOnly, "HPR Planungsbaustein")
        End Try
    End Sub

    ''' <summary>
    ''' Returns "" rather than defaultWert when privConn is Nothing. It returns defaultWert when no
    ''' row matches or on any error. Single quotes in the name are doubled so that a name like O'X
    ''' stays one SQL string literal.
    ''' </summary>
    Friend Function getSysPar(ByVal name As String, Optional ByVal defaultWert As String = "") As String
        Dim dr As DataRow
        Dim wasOpen As Boolean

        If privConn Is Nothing Then Return ""
        wasOpen = Not privConn.isClosed
        Try
            Dim ds As New clsMultiDS("Select * from Syspar where Code='" & Replace(name, "'", "''") & "'", "Syspar", privConn, False, , wasOpen)
            Dim dt As DataTable = ds.DataTable("Syspar")
            If dt.Rows.Count = 0 Then
                Return defaultWert
            End If
            dr = dt.Rows(0)
            Return CStr(dr("Wert"))
        Catch ex As Exception
        End Try

        Return defaultWert

    End Function


    ''' <summary>
    ''' Cuts the value to 50 characters before trimming, so a 60-character value keeps its first 50
    ''' characters and may be shorter after Trim. A missing code gets a new row. The connection is
    ''' closed afterwards only if it was closed on entry.
    ''' </summary>
    Friend Sub setSysPar(ByVal name As String, ByVal param As String)
        Dim dr As DataRow
        Dim wasOpen As Boolean
        wasOpen = Not privConn.isClosed
        Try
            Dim ds As New clsMultiDS("Select * from Syspar where Code='" & Replace(name, "'", "''") & "'", "Syspar", privConn, False, , True)
            If param.Length > 50 Then
                param = param.Substring(0, 50)
            End If
            Dim dt As DataTable = ds.DataTable("Syspar")
            If dt.Rows.Count > 0 Then
                dr = dt.Rows(0)
                dr("Wert") = param.Trim
            Else
                dr = dt.NewRow
                dr("Wert") = param.Trim
                dr("Code") = name.Trim
                dt.Rows.Add(dr)
            End If
            ds.Update("Syspar")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "HPR Planungsbaustein")
        End Try
        If Not wasOpen Then
            If privConn.isClosed = False Then
                privConn.CloseConn()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Looks up each value in params by its name. Empty names are skipped, and values are cut to
    ''' 100 characters. The whole Syspar table is loaded once and written back in a single Update.
    ''' </summary>
    Friend Sub setSysPar(names As Collection, params As Collection)
        Try
            Dim dsSysParCopy As New clsMultiDS("Select * from Syspar", "Syspar", privConn, False, , True)
            Dim tbSysParCopy As DataTable = dsSysParCopy.DataTable("syspar")
            Dim dvCopy As DataView = tbSysParCopy.DefaultView
            Dim drSysParCopy As DataRow
            Dim itx As Integer
            Dim nameX As String
            Dim paramX As String
            For itx = 1 To names.Count
                nameX = CStr(names(itx))
                If nameX = "" Then Continue For
                paramX = CStr(params(nameX))
                If paramX.Length > 100 Then
                    paramX = paramX.Substring(0, 100)
                End If
                ' Finds the row for this code in the loaded copy; no match means a new row is
                ' added.
                dvCopy.RowFilter = "Code='" & nameX & "'"
                If dvCopy.Count = 0 Then
                    drSysParCopy = tbSysParCopy.NewRow
                    drSysParCopy("Wert") = paramX.Trim
                    drSysParCopy("Code") = nameX.Trim
                    tbSysParCopy.Rows.Add(drSysParCopy)
                Else
                    drSysParCopy = dvCopy(0).Row
                    drSysParCopy("Wert") = paramX.Trim
                End If
            Next
            ' The filter is cleared before Update so that the whole table copy is written back.
            dvCopy.RowFilter = ""
            dsSysParCopy.Update("syspar")
        Catch ex As Exception
            MsgBox("Fehler in Zeile 0: " & ex.Message, MsgBoxStyle.Information, "HPR Planungsbaustein")
        End Try
    End Sub

    ''' <summary>
    ''' Reads the two template rows straight from the given connection and does not depend on the
    ''' module fields. It returns Wert as stored, without the RGVorlage2Show conversion used by the
    ''' other overload.
    ''' </summary>
    Friend Function getAktVorlage(ByVal cn As clsConn) As String
        Dim dr As DataRow = Nothing
        Dim ds As clsMultiDS
        Dim dv As DataView = Nothing
        Dim codeRGVorlage As String = "RGVorlage"

        ' aktVorlage60 and RGVorlage rows are loaded; without either the result is the default name.
        ds = New clsMultiDS("Select * from Syspar where Code='aktVorlage60' or Code='RGVorlage'", "Syspar", cn)
        Try
            Dim dt As DataTable = ds.DataTable("Syspar")
            dv = dt.DefaultView
            dv.RowFilter = "Code='" & codeAktVorlage & "'"
            If dv.Count = 0 Then
                dv.RowFilter = "Code='" & codeRGVorlage & "'"
                If dv.Count = 0 Then
                    Return vorlageESTGSAVE
                End If
            End If

            dr = dv.Item(0).Row
        Catch ex As Exception
        Finally
            dv.RowFilter = ""
        End Try

        Return CStr(dr("Wert") & "")
    End Function

    ''' <summary>
    ''' When col is Nothing, the value is read from the database. Otherwise only the collection is
    ''' used, and defaultWert is returned for a code it does not hold. Appending "" turns DBNull
    ''' into an empty string.
    ''' </summary>
    Friend Function getSysPar(ByVal name As String, col As Collection, Optional ByVal defaultWert As String = "") As String
        If col Is Nothing Then
            Return getSysPar(name, defaultWert)
        End If
        If col.Contains(name) Then
            Return CStr(col(name) & "")
        End If
        Return defaultWert
    End Function

    ''' <summary>
    ''' Writes through hpr5Conn and skips every code listed in colRGinVorlagen, so template basis
    ''' values are not stored in Syspar. colRGinVorlagen must already be filled, as
    ''' getRechengrundlagenSZDB does. Values are cut to 100 characters and trimmed.
    ''' </summary>
    Friend Sub setSysParFromRG(names As Collection, params As Collection)
        Try
            Dim dsSysParCopy As New clsMultiDS("Select * from Syspar", "Syspar", hpr5Conn)
            Dim tbSysParCopy As DataTable = dsSysParCopy.DataTable("Syspar")
            Dim dvCopy As DataView = tbSysParCopy.DefaultView
            Dim drSysParCopy As DataRow

            Dim itx As Integer
            Dim nameX As String
            Dim paramX As String
            For itx = 1 To names.Count
                nameX = CStr(names(itx))
                If colRGinVorlagen.Contains(nameX) Then Continue For
                paramX = CStr(params(nameX))
                If paramX.Length > 100 Then
                    paramX = paramX.Substring(0, 100)
                End If
                dvCopy.RowFilter = "Code='" & nameX & "'"

                If dvCopy.Count = 0 Then
                    drSysParCopy = tbSysParCopy.NewRow
                    drSysParCopy("Wert") = paramX.Trim
                    drSysParCopy("Code") = nameX.Trim
                    tbSysParCopy.Rows.Add(drSysParCopy)
                Else
                    drSysParCopy = dvCopy(0).Row
                    drSysParCopy("Wert") = paramX.Trim
                End If
            Next
            dvCopy.RowFilter = ""
            dsSysParCopy.Update("syspar")
        Catch ex As Exception
            MsgBox("Fehler in Zeile 440: " & ex.Message, MsgBoxStyle.Information, "HPR Planungsbaustein")
        End Try
    End Sub


End Module
