' Holds the program-wide mutable state and small helpers that the rest of the application reads
' and writes directly. GlobalVars carries connections, database paths, licence data and many
' feature switches, most of which start as False. General prepares a per-machine data folder by
' seeding it from the working directory, reads and writes settings under one fixed registry key,
' parses simple key=value strings and XML config files, and rounds numbers. Its last two routines
' run UPDATE statements that fill year-over-year increments in the perstw table through hpr5Conn,
' so that connection must be assigned first.
Option Strict On
Imports System.Data.OleDb
Imports System.Linq
Imports FastReport

Module GlobalVars
    ''' <summary>
    ''' Compile-time constant; any code that tests it is fixed at build time.
    ''' </summary>
    Friend Const ZV As Boolean = False
    Friend applicationPath As String = My.Application.Info.DirectoryPath
    Friend reportsDirName As String = "Reports"
    Friend tzvariante As Integer = 2 'Werden Überlebensbestaende über die Haemetriken UND feststellung Hinterbliebener mit RT 2018 abgebildet? Werte: 2 = Ja, 1 = Nein

    Friend isDemoLizenz As Boolean = False
    Friend stufe As String = "", licensString As String = "", noOfLicences As Integer = 0
    ''' <summary>
    ''' In VB one As clause types every name before it, so hpr5Conn and hprhnConn are both clsConn;
    ''' crx_lib alone is a String.
    ''' </summary>
    Friend crx_lib As String, hpr5Conn, hprhnConn As clsConn, hpr5db2Conn As clsConn
    Friend data_lib As String
    Friend privConn As clsConn
    Friend DATA_MDB As String, DATA_MDB_RTN As String, DATA_MDB_RT As String
    '---außertafel:
    Friend globRT2005G As Boolean, globRT2018G As Boolean, globRT98Tafel As Boolean


    Friend glob_beih As Boolean = False, glob_atz As Boolean = False
    Friend glob_Kostenaufteilung As Boolean = False
    ''' <summary>
    ''' Feature switches that default to False and are read by code across the program, so a change
    ''' here alters behaviour everywhere.
    ''' </summary>
    Friend glob_bestandsHochrechnung As Boolean = False, glob_haslandesabo As Boolean = False
    Friend glob_Jubilaeum As Boolean = False, glob_JubilaeumAb As Boolean = False
    Friend glob_KEINE_Besoldung As Boolean = False
    Friend glob_ErfassungsClient As Boolean = False
    Friend glob_NurAtz As Boolean = False
    Friend interimNurATZ As Boolean = False, glob_NurJubi As Boolean = False
    Friend glob_7jahreZins As Boolean = False, glob_Revision As Boolean = False
    Friend glob_prognose As Boolean = False
    Friend glob_Planungsbaustein As Boolean = False
    Friend glob_AltersVerschiebung As Boolean = False
    Friend glob_RTModify As Boolean = False
    Friend glob_SQLSERVER As Boolean = False
    Friend glob_zinsvektor As Boolean = False
    Friend glob_DAV2004R As Boolean = False
    Friend glob_ZeitRente As Boolean = False
    Friend glob_BV As Boolean
    Friend option_gutachten As Boolean, option_eakte As Boolean
    Friend glob_standard As Boolean, glob_beamt As Boolean
    Friend isDebugMode As Boolean = False 'um Debugmeldungen auszugeben
    ''' <summary>
    ''' glob_break is the only switch in this group that starts as True; isEntwUmgebung steers
    ''' getProgramData and debugMsgBox.
    ''' </summary>
    Friend modTWVEngbroks As Boolean,
        glob_break As Boolean = True,
        isEntwUmgebung As Boolean = False
    Friend glob_abogekuendigt As Boolean = False
End Module

Module General
    Friend noLic4Landesbesoldung As String = ""
    Friend is64Bit As Boolean = False

    ''' <summary>
    ''' Splits iniStr on ";" and returns the value of the first entry that begins with key, ignoring
    ''' case. The match is by prefix, so key "DB" also hits "DBName=x". Only the text between the
    ''' first and second "=" is returned. For "Server=a;DB=x" with key "db" the result is "x". An
    ''' entry without "=" is returned whole, and defaultStr is returned when nothing matches.
    ''' </summary>
    Friend Function getIniStrKey(iniStr As String, key As String, Optional defaultStr As String = "") As String
        Dim iniZeilen() As String = iniStr.Split(";"c)
        For i = 0 To iniZeilen.Length - 1
            If iniZeilen(i).StartsWith(key, StringComparison.CurrentCultureIgnoreCase) Then
                If iniZeilen(i).IndexOf("=") > -1 Then
                    Return iniZeilen(i).Split("="c)(1)
                Else
                    Return iniZeilen(i)
                End If
            End If
        Next i
        Return defaultStr
    End Function

    Friend Function getProgramData() As String
        ' In the development environment, the working directory is used as-is, with no folder
        ' creation and no seeding.
        If isEntwUmgebung Then
            Return My.Computer.FileSystem.CurrentDirectory
        End If
        Dim hprDir As System.IO.FileInfo, path, allUsers As String, version = "6.5"
        allUsers = My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData
        ' Goes two levels up from the all-users application data folder and appends a fixed folder
        ' name; FileInfo resolves the ".." parts into FullName.
        hprDir = New System.IO.FileInfo(allUsers & "/../../HPR Pensionsrückstellung")
        If Not My.Computer.FileSystem.DirectoryExists(hprDir.FullName) Then
            My.Computer.FileSystem.CreateDirectory(hprDir.FullName)
        End If
        path = hprDir.FullName & System.IO.Path.DirectorySeparatorChar & version
        If Not My.Computer.FileSystem.DirectoryExists(path) Then
            My.Computer.FileSystem.CreateDirectory(path)
        End If

        ' Attributes are cleared before the copy so read-only targets don't block it. They are
        ' cleared again afterwards so the freshly copied files are writable too.
        unlockFiles(path)
        copyIfNotExists("Daten", path)
        copyIfNotExists("ReportsPB", path)
        unlockFiles(path)

        Return path
    End Function

    ''' <summary>
    ''' Recursively sets every file under dir to Normal attributes. Any exception silently ends the
    ''' walk, which can leave later files untouched.
    ''' </summary>
    Private Sub unlockFiles(dir As String)
        Try
            If My.Computer.FileSystem.DirectoryExists(dir) Then
                For Each file In My.Computer.FileSystem.GetFiles(dir)
                    IO.File.SetAttributes(file, IO.FileAttributes.Normal)
                Next
                For Each subDir In My.Computer.FileSystem.GetDirectories(dir)
                    unlockFiles(subDir)
                Next
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' name is relative, so it resolves against the current working directory. The copy happens
    ''' only when the target folder is missing and the source exists, so files already in the data
    ''' folder are never overwritten.
    ''' </summary>
    Private Sub copyIfNotExists(name As String, path As String)
        unlockFiles(name)
        If My.Computer.FileSystem.DirectoryExists(path & "/" & name) = False AndAlso My.Computer.FileSystem.DirectoryExists(name) Then
            My.Computer.FileSystem.CreateDirectory(path & "/" & name)
            My.Computer.FileSystem.CopyDirectory(name, path & "/" & name, True)
        End If
    End Sub

    Friend Sub initHelp(helpProvider As HelpProvider)
        Try
            ' Any failure, including one from getProgramData, leaves HelpNamespace unchanged.
            helpProvider.HelpNamespace = getProgramData() & "/HPR 6.chm"
        Catch ex As Exception

        End Try
    End Sub

    Friend Function fld2str(wert As Object) As String
        ' Both DBNull and Nothing map to "", so callers can treat empty database fields as empty
        ' strings.
        If IsDBNull(wert) OrElse wert Is Nothing Then
            Return ""
        Else
            Return wert.ToString.Trim
        End If
    End Function

    ''' <summary>
    ''' CLng rounds halves to even. The tiny offset pushes exact halves upward, so runden(2.5, 0)
    ''' gives 3 instead of 2, and runden(1.5, 0) gives 2.
    ''' </summary>
    Friend Function runden(zahl As Single, dezimal As Integer) As Single
        Dim t As Long
        t = CLng((zahl + 0.0000000000001) * (10 ^ dezimal))
        runden = CSng(t / 10 ^ dezimal)
    End Function
    ''' <summary>
    ''' Maps Environment.OSVersion to a display name. Any platform or version pair not listed
    ''' returns "", for example major 6 with minor 3, or major 10.
    ''' </summary>
    Friend Function getOS() As String
        Dim os As OperatingSystem
        os = Environment.OSVersion
        getOS = ""

        Select Case os.Platform
            Case PlatformID.Win32Windows
                getOS = "Windows 9x"
            Case PlatformID.Win32NT
                Select Case os.Version.Major
                    Case 4 : getOS = "Windows NT 4.0"
                    Case 5 : Select Case os.Version.Minor
                            Case 0 : getOS = "Windows 2000"
                            Case 1 : Dim info As Microsoft.VisualBasic.Devices.ComputerInfo
                                info = My.Computer.Info
                                ' Version 5.1 covers both XP editions, so the full OS name is
                                ' checked for "Home" to tell them apart.
                                If info.OSFullName.Contains("Home") Then
                                    getOS = "Windows XP Home"
                                Else
                                    getOS = "Windows XP Professional"
                                End If
                            Case 2 : getOS = "Windows Server 2003"
                        End Select
                    Case 6
                        Select Case Environment.OSVersion.Version.Minor
                            Case 0 : getOS = "Windows Vista"
                            Case 1 : getOS = "Windows 7"
                            Case 2 : getOS = "Windows 8"
                        End Select
                End Select
            Case PlatformID.WinCE
                getOS = "Win CE"
        End Select

    End Function
    ''' <summary>
    ''' Returns a display width for field fName: 15 for numeric types and 10 for dates and booleans.
    ''' Any other type gets the schema ColumnSize. The schema table is fetched from mds by the
    ''' table's name and searched by primary key with Rows.Find. A null dt gives 0. Any exception,
    ''' including a field missing from the schema (schemaRow is Nothing), gives 200.
    ''' </summary>
    Friend Function GetFieldLengthFromSchema(dt As DataTable, mds As clsMultiDS, fName As String, leaveOpen As Boolean) As Integer
        Try
            If dt Is Nothing Then Return 0
            Dim tname As String = dt.TableName, schemaRow As DataRow = mds(tname, leaveOpen).Rows.Find(fName), tmp As Integer
            Select Case schemaRow("datatype").ToString
                Case "System.Double", "System.Single", "System.Int32", "System.Int64" : Return 15
                Case "System.DateTime" : Return 10
                Case "System.Boolean" : Return 10
                Case Else : tmp = CInt(schemaRow("ColumnSize").ToString)
            End Select
            Return tmp
        Catch ex As Exception
            Return 200
        End Try
    End Function

    Friend Property hpr6ApplicationPath As String
        Get
            ' On first use the value is empty, so the executable directory is stored and returned;
            ' every later read gets the stored path.
            Dim ergeb As String = getRegValue("Software\Qualelio Information GmbH\Pensionsrückstellung V.6.5\Application", "hpr6ApplicPath")
            If ergeb = "" Then
                ergeb = applicationPath
                setRegValue("Software\Qualelio Information GmbH\Pensionsrückstellung V.6.5\Application", "hpr6ApplicPath", applicationPath)
            End If
            Return ergeb
        End Get
        Set(value As String)
            setRegValue("Software\Qualelio Information GmbH\Pensionsrückstellung V.6.5\Application", "hpr6ApplicPath", value)
        End Set
    End Property

    ''' <summary>
    ''' Only the recognised subkey strings open a key, always in writable mode; any other subkey
    ''' returns "". A missing key also returns "". An exception shows a message box and returns
    ''' whatever x held.
    ''' </summary>
    Friend Function getRegValue(subKey As String, key As String) As String
        Dim x As String = "", reg As Microsoft.Win32.RegistryKey
        Try
            If subKey = "Software\Qualelio Information GmbH\Pensionsrückstellung V.6.5\Application" Then
                reg = My.Computer.Registry.CurrentUser.OpenSubKey(subKey, True)
            ElseIf subKey = ".DEFAULT\Software\Qualelio Information GmbH\Pensionsrückstellung V.6.5\Application" Then
                reg = My.Computer.Registry.Users.OpenSubKey(subKey, True)
            ElseIf subKey = "Software\Qualelio Information GmbH\Pensionsrückstellung V.6.5\Application" Then
                reg = My.Computer.Registry.LocalMachine.OpenSubKey(subKey, True)
            Else : Return ""
            End If
            If reg Is Nothing Then Return ""
            x = CStr(reg.GetValue(key))
            reg.Close()
        Catch ex As Exception
            MsgBox("Der Eintrag " & key & " kann nicht aus der Windows Registry gelesen werden", , "HPR Planungsbaustein")
        End Try
        Return x
    End Function

    ''' <summary>
    ''' Creates the key when it is missing and then writes value. Subkeys other than the two
    ''' recognised ones are ignored, and exceptions are swallowed, so a failed write goes unnoticed
    ''' by the caller.
    ''' </summary>
    Friend Sub setRegValue(subKey As String, key As String, value As String)
        Dim x As Object, reg As Microsoft.Win32.RegistryKey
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
            Else : Exit Sub
            End If
            x = reg.GetValue(key)
            reg.SetValue(key, value)
            reg.Close()
        Catch ex As Exception
        End Try
    End Sub

    Friend Property licenceStringPL As String
        Get
            Dim ergeb As String = getRegValue("Software\Qualelio Information GmbH\Pensionsrückstellung V.6.5\Application", "plLicence")
            ' Falls back to the .DEFAULT user hive when the current user has no entry.
            If ergeb Is Nothing OrElse ergeb = "" Then
                ergeb = getRegValue(".DEFAULT\Software\Qualelio Information GmbH\Pensionsrückstellung V.6.5\Application", "plLicence")
                If ergeb Is Nothing OrElse ergeb = "" Then
                    ergeb = getRegValue("Software\Qualelio Information GmbH\Pensionsrückstellung V.6.5\Application", "plLicence")
                End If
            End If
            Return ergeb
        End Get
        Set(value As String)
            setRegValue("Software\Qualelio Information GmbH\Pensionsrückstellung V.6.5\Application", "plLicence", value)
        End Set
    End Property
    Friend Property licenceString As String
        Get
            Dim ergeb As String = getRegValue("Software\Qualelio Information GmbH\Pensionsrückstellung V.6.5\Application", "Lizenz")
            If ergeb Is Nothing OrElse ergeb = "" Then
                ergeb = getRegValue(".DEFAULT\Software\Qualelio Information GmbH\Pensionsrückstellung V.6.5\Application", "Lizenz")
                If ergeb Is Nothing OrElse ergeb = "" Then
                    ergeb = getRegValue("Software\Qualelio Information GmbH\Pensionsrückstellung V.6.5\Application", "Lizenz")
                End If
            End If
            ' Normalises a missing value to "" so callers need not check for Nothing.
            If ergeb Is Nothing Then Return ""
            Return ergeb
        End Get
        Set(value As String)
            setRegValue("Software\Qualelio Information GmbH\Pensionsrückstellung V.6.5\Application", "Lizenz", value)
        End Set
    End Property

    Friend Function readConfigFile(file As String, key As String) As String
        Dim doc As New Xml.XmlDocument, nodeList As Xml.XmlNodeList, node As Xml.XmlNode, value As String
        ' Load sits outside the Try, so a missing or malformed file throws to the caller, while a
        ' bad XPath inside the Try yields "".
        doc.Load(file)

        Try
            ' "//" searches the whole document, and only the first matching element's InnerText is
            ' used.
            nodeList = doc.SelectNodes("//" & key)
            If nodeList.Count > 0 Then
                node = nodeList.Item(0)
                value = node.InnerText
            Else : value = ""
            End If
        Catch ex As Exception
            value = ""
        End Try

        Return value
    End Function
    Friend Sub debugMsgBox(text As String)
        If GlobalVars.isEntwUmgebung Then
            MsgBox(text, MsgBoxStyle.Exclamation, "DEBUG Meldung")
        End If
    End Sub

    Friend Sub persTwZufPrintPR()
        ' Sets zuftw and zufBw to each person's change from the previous age. Example: twg is 1000
        ' at age 45 and 1200 at age 46, so zuftw at 46 becomes 200. Non-Access servers use a
        ' correlated subquery, which writes NULL where no previous-age row exists. The Access
        ' branch uses a join update instead, which leaves such rows unchanged.
        If hpr5Conn.server <> HPRDB.serverTyp.ACCESS Then
            hpr5Conn.CallSQL("update perstw set zuftw = twg- (Select twg from perstw tw2 where tw2.persid=perstw.persid and tw2.AlterAmST=perstw.AlterAmST -1)", True, False)
            hpr5Conn.CallSQL("update perstw set zufBw = Bwg- (Select Bwg from perstw tw2 where tw2.persid=perstw.persid and tw2.AlterAmST=perstw.AlterAmST -1)", True, False)
        Else
            hpr5Conn.CallSQL("update perstw tw inner join perstw tw2 on tw.persid=tw2.persid and tw.AlterAmST=tw2.AlterAmST +1 set tw.zuftw=tw.twg-tw2.twg,tw.zufBw=tw.Bwg-tw2.Bwg", True, False)
        End If
    End Sub

    Friend Sub persTwZufPrintATZ()
        ' Same increment logic for atz. On Access the update runs only when glob_atz is set, while
        ' other servers always run it.
        If hpr5Conn.server <> HPRDB.serverTyp.ACCESS Then
            hpr5Conn.CallSQL("update perstw set zufATZ = atz- (Select atz from perstw tw2 where tw2.persid=perstw.persid and tw2.AlterAmST=perstw.AlterAmST -1)", True, False)
        Else
            If glob_atz Then hpr5Conn.CallSQL("update perstw tw inner join perstw tw2 on tw.persid=tw2.persid and tw.AlterAmST=tw2.AlterAmST +1 set tw.zufATZ=tw.atz-tw2.atz", True, False)
        End If
    End Sub
End Module
