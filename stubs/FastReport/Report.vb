' Stand-in for FastReport's report engine (FastReport.Report; FastReport is not to be had from a
' registry here). It reads a report file (.frx, FastReport's XML format): the title
' (ReportInfo.Name), the parameters (<Dictionary><Parameter Name=...>), the table data sources with
' their columns (<TableDataSource Name=...><Column Name=...>) and the tables the data bands list
' (<DataBand DataSource=...>). It takes parameter values and the data (a DataSet) and shows the
' prepared report as plain text in a control: title, parameters with values, rows of each listed
' table. No layout engine: bands, text objects and page settings are not drawn.
Imports System.ComponentModel
Imports System.Data
Imports System.Text
Imports System.Windows.Forms
Imports System.Xml

Namespace FastReport

    Public Class ReportInfo
        Public Property Name As String = ""
        Public Property Description As String = ""
    End Class

    Public Class Parameter
        Public Property Name As String
        Public Property Value As Object
    End Class

    Public Class Report
        Inherits Component
        Implements ISupportInitialize

        Private ReadOnly tables As New List(Of KeyValuePair(Of String, List(Of String)))
        Private data As DataSet

        Public Property NeedRefresh As Boolean
        Public Property ReportResourceString As String
        Public Property Tag As Object
        Public Property ReportInfo As New ReportInfo
        Public ReadOnly Property Parameters As New List(Of Parameter)
        ''' <summary>Control that Show writes the prepared report into (its Text).</summary>
        Public Property Preview As Control

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Public Sub Load(fileName As String)
            Dim doc As New XmlDocument
            doc.Load(fileName)
            Dim root As XmlElement = doc.DocumentElement
            ReportInfo = New ReportInfo With {.Name = root.GetAttribute("ReportInfo.Name"), .Description = root.GetAttribute("ReportInfo.Description")}
            Parameters.Clear()
            For Each p As XmlElement In root.SelectNodes("Dictionary/Parameter")
                Parameters.Add(New Parameter With {.Name = p.GetAttribute("Name")})
            Next
            ' The tables in the order the data bands list them, each with the columns of its data source.
            tables.Clear()
            For Each band As XmlElement In root.SelectNodes("//DataBand[@DataSource]")
                Dim name As String = band.GetAttribute("DataSource")
                Dim cols As New List(Of String)
                For Each c As XmlElement In root.SelectNodes("Dictionary/TableDataSource[@Name='" & name & "']/Column")
                    cols.Add(c.GetAttribute("Name"))
                Next
                tables.Add(New KeyValuePair(Of String, List(Of String))(name, cols))
            Next
        End Sub

        Public Sub SetParameterValue(name As String, value As Object)
            Dim p As Parameter = Parameters.Find(Function(x) String.Equals(x.Name, name, StringComparison.OrdinalIgnoreCase))
            If p Is Nothing Then Throw New ArgumentException("Parameter '" & name & "' nicht im Bericht")
            p.Value = value
        End Sub

        Public Sub RegisterData(ds As DataSet)
            data = ds
        End Sub

        ''' <summary>Prepares the report as plain text and writes it into Preview.</summary>
        Public Sub Show()
            Dim sb As New StringBuilder
            sb.AppendLine(ReportInfo.Name)
            If ReportInfo.Description <> "" Then sb.AppendLine(ReportInfo.Description)
            sb.AppendLine()
            For Each p As Parameter In Parameters
                sb.AppendLine(p.Name & ": " & fmt(p.Value))
            Next
            For Each t In tables
                sb.AppendLine()
                sb.AppendLine("[" & t.Key & "]")
                Dim dt As DataTable = If(data Is Nothing OrElse Not data.Tables.Contains(t.Key), Nothing, data.Tables(t.Key))
                If dt Is Nothing Then Continue For
                Dim cols As List(Of String) = t.Value
                If cols.Count = 0 Then cols = (From c As DataColumn In dt.Columns Select c.ColumnName).ToList
                sb.AppendLine(String.Join(vbTab, cols))
                ' DefaultView keeps the order the data was given (planung: sorted by Jahr).
                For Each r As DataRowView In dt.DefaultView
                    sb.AppendLine(String.Join(vbTab, From c In cols Select If(dt.Columns.Contains(c), fmt(r(c)), "")))
                Next
            Next
            If Preview IsNot Nothing Then Preview.Text = sb.ToString.Replace(vbCrLf, vbLf).Replace(vbLf, vbCrLf)
        End Sub

        Private Shared Function fmt(v As Object) As String
            If v Is Nothing OrElse v Is DBNull.Value Then Return ""
            If TypeOf v Is Decimal OrElse TypeOf v Is Double OrElse TypeOf v Is Single Then Return CDec(v).ToString("N2")
            If TypeOf v Is Date AndAlso CDate(v).TimeOfDay = TimeSpan.Zero Then Return CDate(v).ToShortDateString
            Return Convert.ToString(v)
        End Function
    End Class

End Namespace
