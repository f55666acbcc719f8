''' <summary>
''' General helpers of the program: licensed components, messages, conversions between screen
''' text and numbers or database values, release and working path.
''' </summary>
Module PrAllg
    ''' <summary>The licensed components as lines "Name: Ja|Nein", set by readLicenceProperties.</summary>
    Friend lizenzierteKomponenten As String = ""

    ''' <summary>
    ''' Shows a message with the program's title. With immer False it is shown in debug mode only.
    ''' </summary>
    Friend Sub show_msg(ByVal text As String, Optional ByVal titel As String = Nothing, Optional ByVal immer As Boolean = True,
                        Optional ByVal style As MsgBoxStyle = MsgBoxStyle.Information)
        If immer OrElse GlobalVars.isDebugMode Then MsgBox(text, style, If(titel, "HPR Planungsbaustein"))
    End Sub

    ''' <summary>
    ''' The number in a screen text divided by teiler: 1 keeps it, 100 turns a percentage into a
    ''' rate ("2,5" gives 0.025). An empty or non-numeric text gives 0.
    ''' </summary>
    Friend Function texttonum(ByVal text As String, ByVal teiler As Integer) As Single
        If Not IsNumeric(text) Then Return 0
        Return CDbl(text) / teiler
    End Function

    ''' <summary>An empty screen value is stored as DBNull, any other as its text.</summary>
    Friend Function screenToDb(ByVal text As String) As Object
        If text Is Nothing OrElse text.Trim = "" Then Return DBNull.Value
        Return text
    End Function

    ''' <summary>The program's release, shown in the window title and the reports.</summary>
    Friend Function getRelease() As String
        Return My.Application.Info.Version.ToString
    End Function

    ''' <summary>The folder of the user's data (the program's data folder), ending with a separator.</summary>
    Friend Function getWorkingPath() As String
        Return General.getProgramData() & IO.Path.DirectorySeparatorChar
    End Function
End Module
