''' <summary>
''' The data layer: system parameters of the scenario database
''' (SettingsPlanung) and the check of a Bestand (HPRDB.isHPR6ValidDB), on copies of the files that the
''' build makes from Daten/*.sql and stubs/Bestand/bestand.sql.
''' </summary>
Public Class DataLayerTests
    ''' <summary>
    ''' xUnit creates a new instance of the class for each test, so the ADO.NET provider is
    ''' registered before every test opens its first connection.
    ''' </summary>
    Public Sub New()
        providerFactory.AdoNetProvider.register()
    End Sub

    Private Shared Function copyOf(file As String) As String
        ' A GUID-named file in the temp folder gives each call its own copy. Tests never write
        ' into the database files of the build output, and no two tests share one.
        Dim target As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".mdb")
        IO.File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, file), target)
        Return target
    End Function

    <Fact>
    Public Sub setSysPar_cuts_at_50_before_trim_and_getSysPar_gives_default_for_missing_code()
        ' SettingsPlanung reads and writes through privConn, which the test points at the copy
        ' directly.
        privConn = HPRDB.getAccessConn(copyOf("Daten/hpr5Planung.mdb"))
        SettingsPlanung.setSysPar("szName1", "erst")
        ' 2 spaces plus 60 x make 62 characters. Cutting to 50 leaves 2 spaces and 48 x, and
        ' trimming then leaves the 48 x expected below. The second call replaces the first value
        ' rather than adding a row.
        SettingsPlanung.setSysPar("szName1", "  " & New String("x"c, 60))
        Assert.Equal(New String("x"c, 48), SettingsPlanung.getSysPar("szName1", "d"))
        Assert.Equal(1L, privConn.CallSQL("SELECT Count(*) FROM syspar WHERE code='szName1'"))
        Assert.Equal("d", SettingsPlanung.getSysPar("fehlt", "d"))
        ' The accessors close privConn once they are done, so no connection stays open between
        ' calls.
        Assert.True(privConn.isClosed)
    End Sub

    <Fact>
    Public Sub setSysPar_writes_new_and_changed_codes_in_one_update()
        privConn = HPRDB.getAccessConn(copyOf("Daten/hpr5Planung.mdb"))
        Dim names As New Collection, params As New Collection
        names.Add("zinsVerss1") : params.Add(" 1,9 ", "zinsVerss1")
        names.Add("Release") : params.Add("651", "Release")
        names.Add("") ' an empty name is skipped
        ' The collection form cuts at 100 characters, not 50: the 120 y come back as 100.
        names.Add("szName2") : params.Add(New String("y"c, 120), "szName2")
        SettingsPlanung.setSysPar(names, params)
        Assert.Equal("1,9", SettingsPlanung.getSysPar("zinsVerss1"))
        Assert.Equal("651", SettingsPlanung.getSysPar("Release"))
        Assert.Equal(New String("y"c, 100), SettingsPlanung.getSysPar("szName2"))
        ' Three rows for four names: the empty name adds none, and the template's syspar
        ' contributes no other rows.
        Assert.Equal(3L, privConn.CallSQL("SELECT Count(*) FROM syspar"))
    End Sub

    <Fact>
    Public Sub isHPR6ValidDB_accepts_a_Bestand_and_refuses_the_scenario_template()
        ' ret 0 with an empty message means the file is accepted. The scenario template is refused
        ' with ret 2 and its own message.
        Dim res As Collection = HPRDB.isHPR6ValidDB(copyOf("Bestand/bestand.mdb"))
        Assert.Equal(0, res("ret"))
        Assert.Equal("", res("message"))
        res = HPRDB.isHPR6ValidDB(copyOf("Daten/hpr5Planung.mdb"))
        Assert.Equal(2, res("ret"))
        Assert.Equal("Es handelt sich ggf. um eine HPR5Auswertung.mdb", res("message"))
    End Sub
End Class
