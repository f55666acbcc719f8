<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Answers the message boxes that the program's code shows while a test runs it: each box's text is
''' kept in Texts and the box is closed with the answer given (OK by default).
''' </summary>
Friend Class MsgAnswer
    Implements IDisposable
    Friend ReadOnly Texts As New List(Of String)
    Friend Answer As DialogResult
    Private ReadOnly timer As New Timer With {.Interval = 50}

    Friend Sub New(Optional answer As DialogResult = DialogResult.OK)
        Me.Answer = answer
        AddHandler timer.Tick, AddressOf closeBoxes
        timer.Start()
    End Sub

    Private Sub closeBoxes(sender As Object, e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If f.GetType().Name = "MessageBoxForm" AndAlso f.Visible AndAlso f.Tag IsNot "answered" Then
                f.Tag = "answered"
                Texts.Add(CStr(f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f)))
                f.DialogResult = Answer
            End If
        Next
    End Sub

    Friend ReadOnly Property AllText As String
        Get
            Return String.Join(vbLf, Texts)
        End Get
    End Property

    Public Sub Dispose() Implements IDisposable.Dispose
        timer.Dispose()
    End Sub
End Class

''' <summary>Answers the file dialogs (Open/Save) that the program shows: types the file name and accepts it.</summary>
Friend Class FileAnswer
    Implements IDisposable
    Private ReadOnly fileName As String
    Private ReadOnly timer As New Timer With {.Interval = 50}

    Friend Sub New(fileName As String)
        Me.fileName = fileName
        AddHandler timer.Tick, AddressOf accept
        timer.Start()
    End Sub

    Private Sub accept(sender As Object, e As EventArgs)
        Const flags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If f.GetType().Name = "DialogForm" AndAlso f.Visible AndAlso f.Tag IsNot "answered" Then
                f.Tag = "answered"
                Dim d As Object = f.GetType().GetField("owner", flags).GetValue(f)
                GetType(FileDialog).GetField("fileNameComboBox", flags).GetValue(d).Text = fileName
                GetType(FileDialog).GetField("openSaveButton", flags).GetValue(d).PerformClick()
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        timer.Dispose()
    End Sub
End Class

''' <summary>
''' The main window as the program leaves it behind the licence check: a test sets what a licence
''' would set, then frmBestand_Load's steps after doLizenzPruefung run on a fresh scenario database
''' and a copy of the sample Bestand in a folder of its own.
''' </summary>
Friend Module TestEnv
    Friend Sub licensed(beamt As Boolean)
        GlobalVars.glob_Planungsbaustein = True
        GlobalVars.glob_standard = False
        GlobalVars.glob_beamt = beamt
        GlobalVars.glob_haslandesabo = beamt
        GlobalVars.isDemoLizenz = False
    End Sub

    ''' <summary>A new folder holding a copy of the sample Bestand as bestand.mdb.</summary>
    Friend Function newFolder() As String
        Dim dir As String = Path.Combine(Path.GetTempPath(), "pb" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Bestand/bestand.mdb"), Path.Combine(dir, "bestand.mdb"))
        Return dir
    End Function

    Friend Function openWindow(Optional beamt As Boolean = True, Optional dir As String = Nothing, Optional keepSettings As Boolean = False) As frmBestand
        providerFactory.AdoNetProvider.register()
        licensed(beamt)
        ' the data folder (Daten, ReportsPB) is the test output, as in the development environment
        Directory.SetCurrentDirectory(AppDomain.CurrentDomain.BaseDirectory)
        GlobalVars.isEntwUmgebung = True
        If dir Is Nothing Then dir = newFolder()
        Global.Planungsbaustein.My.MySettings.Default.Reload() ' Mono gives empty values on a Reset before the first load
        If Not keepSettings Then ' a next start on the same folder keeps what the last one saved
            Global.Planungsbaustein.My.MySettings.Default.Reset()
            For Each p As Configuration.SettingsProperty In Global.Planungsbaustein.My.MySettings.Default.Properties ' Mono's Reset keeps saved values
                Global.Planungsbaustein.My.MySettings.Default(p.Name) = New Configuration.SettingsPropertyValue(p).PropertyValue
            Next
            Global.Planungsbaustein.My.MySettings.Default.SzenarienDB = Path.Combine(dir, "HPR5Planung.mdb")
            Global.Planungsbaustein.My.MySettings.Default.letzteDatenbank = Path.Combine(dir, "bestand.mdb")
        End If
        Dim f As New frmBestand
        planungAnlegen.globFrmBestand = f ' as Load sets it before the licence check
        ' Load runs the licence check, which the stand-in refuses: the test begins behind it
        Dim load = f.GetType().GetMethod("frmBestand_Load", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        GetType(Form).GetEvent("Load").RemoveEventHandler(f, [Delegate].CreateDelegate(GetType(EventHandler), f, load))
        For Each name In {"fillGridColumnMandant", "buildStartScreen"}
            run(f, name)
        Next
        PrConst.init()
        run(f, "start")
        Return f
    End Function

    ''' <summary>Calls a private method or handler of the object.</summary>
    Friend Function run(o As Object, name As String, ParamArray args() As Object) As Object
        Dim m = o.GetType().GetMethods(Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance).
            First(Function(x) x.Name = name AndAlso x.GetParameters().Length = args.Length)
        Try
            Return m.Invoke(o, args)
        Catch ex As Reflection.TargetInvocationException
            Throw ex.InnerException
        End Try
    End Function

    ''' <summary>A private field of the object, such as a control of the window.</summary>
    Friend Function field(o As Object, name As String) As Object
        Const flags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance
        Dim p = o.GetType().GetProperty(name, flags) ' a WithEvents control is a property
        If p IsNot Nothing Then Return p.GetValue(o)
        Return o.GetType().GetField(name, flags).GetValue(o)
    End Function

    ''' <summary>Clicks a handler with no sender.</summary>
    Friend Sub click(o As Object, handler As String)
        run(o, handler, Nothing, EventArgs.Empty)
    End Sub
End Module
