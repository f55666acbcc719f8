''' <summary>A report file of the report folder: its title (Name) and file name (FileName).</summary>
Public Class ReportElement
    Public Property Name As String
    Public Property FileName As String
End Class

Public Class ReportVerwaltung

    ''' <summary>
    ''' Lists the report files (*.frx) of the folder whose file names begin with prefix ("H": HPRP01..).
    ''' mitTitel True: Name is the report's title (ReportInfo.Name), else the file name without extension.
    ''' A missing folder gives an empty list.
    ''' </summary>
    Public Shared Function getReports(folder As String, prefix As String, mitTitel As Boolean) As List(Of ReportElement)
        Dim liste As New List(Of ReportElement)
        If Not IO.Directory.Exists(folder) Then Return liste
        For Each f As String In IO.Directory.GetFiles(folder, prefix & "*.frx").OrderBy(Function(x) x)
            Dim r As New ReportElement With {.FileName = IO.Path.GetFileName(f), .Name = IO.Path.GetFileNameWithoutExtension(f)}
            If mitTitel Then
                Dim rep As New FastReport.Report
                rep.Load(f)
                r.Name = rep.ReportInfo.Name
            End If
            liste.Add(r)
        Next
        Return liste
    End Function

End Class
