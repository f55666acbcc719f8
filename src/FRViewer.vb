Namespace Global.FastReportViewer

    ''' <summary>
    ''' The program's report viewer (tab CRX): loads a report file, takes its parameters and the
    ''' evaluation's dsPlanung, and shows the prepared report.
    ''' </summary>
    Public Class FRViewer
        Inherits UserControl

        Private report As New FastReport.Report
        Private ReadOnly anzeige As New TextBox With {.Multiline = True, .ReadOnly = True, .ScrollBars = ScrollBars.Both,
                                                      .WordWrap = False, .Dock = DockStyle.Fill, .Font = New Font(FontFamily.GenericMonospace, 9)}

        Public Sub New()
            Controls.Add(anzeige)
        End Sub

        Public Sub loadReport(file As String)
            report = New FastReport.Report
            report.Load(file)
        End Sub

        ''' <summary>The names of the loaded report's parameters.</summary>
        Public Function getParams() As List(Of String)
            Return report.Parameters.Select(Function(p) p.Name).ToList
        End Function

        Public Sub setParam(name As String, value As Object)
            report.SetParameterValue(name, value)
        End Sub

        Public Sub changeConnection(ds As DataSet)
            report.RegisterData(ds)
        End Sub

        Public Sub showReport()
            report.Preview = anzeige
            report.Show()
        End Sub
    End Class

End Namespace
