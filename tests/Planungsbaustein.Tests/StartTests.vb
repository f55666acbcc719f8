Public Class StartTests
    <Fact>
    Public Sub J1_start_copies_the_template_and_fills_the_window()
        Dim dir = newFolder()
        Using m As New MsgAnswer, f = openWindow(True, dir)
            Assert.Equal("", m.AllText)
            Assert.True(File.Exists(Path.Combine(dir, "HPR5Planung.mdb")))
            Assert.Equal("Best Case", field(f, "txtSzenario1Name").Text)
            Assert.True(field(f, "cmbReports").Items.Count = 3, m.AllText)
        End Using
    End Sub
End Class
