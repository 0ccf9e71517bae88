' Plain stand-in for Microsoft.Reporting.WinForms (the ReportViewer renderer is not available
' on Mono/Linux). No .rdlc is rendered: RefreshReport writes, as plain text in the viewer,
' each parameter set (name and value) and the rows of each data source.

Namespace Global.Microsoft.Reporting.WinForms

    Public Class ReportParameter
        Public Property Name As String
        Public Property Value As String

        ''' <summary>
        ''' The visible argument is dropped in this stub, while the library's ReportParameter keeps
        ''' it in its Visible property and holds its values in a Values collection rather than a
        ''' single Value.
        ''' </summary>
        Public Sub New(ByVal name As String, ByVal value As String, ByVal visible As Boolean)
            Me.Name = name
            Me.Value = value
        End Sub
    End Class

    Public Class ReportDataSource
        Public Property Name As String
        Public Property Value As Object
    End Class

    Public Class LocalReport
        Public Property ReportEmbeddedResource As String
        Public ReadOnly Property DataSources As New System.Collections.Generic.List(Of ReportDataSource)
        Public ReadOnly Property Parameters As New System.Collections.Generic.List(Of ReportParameter)

        Public Sub SetParameters(ByVal parameters As System.Collections.Generic.IEnumerable(Of ReportParameter))
            For Each Parameter As ReportParameter In parameters
                ' Any name is accepted here, while the library's SetParameters checks each name
                ' against the report definition and throws for a parameter the report does not
                ' declare.
                Me.Parameters.RemoveAll(Function(p) p.Name = Parameter.Name)
                Me.Parameters.Add(Parameter)
            Next
        End Sub
    End Class

    Public Class ReportViewer
        Inherits System.Windows.Forms.TextBox

        Public ReadOnly Property LocalReport As New LocalReport

        Public Sub New()
            Multiline = True
            [ReadOnly] = True
            ScrollBars = System.Windows.Forms.ScrollBars.Both
            WordWrap = False
        End Sub

        Public Sub RefreshReport()
            Dim Report As New System.Text.StringBuilder
            For Each Parameter As ReportParameter In LocalReport.Parameters
                Report.AppendLine(Parameter.Name & ": " & Parameter.Value)
            Next
            For Each Source As ReportDataSource In LocalReport.DataSources
                Report.AppendLine()
                Report.AppendLine("[" & Source.Name & "]")
                ' Each item of a source must be a DataRowView, so only a DataView or a list of
                ' DataRowViews prints here; the library's ReportDataSource also takes a DataTable
                ' or a list of plain objects.
                For Each Row As System.Data.DataRowView In CType(Source.Value, System.Collections.IEnumerable)
                    Report.AppendLine(String.Join(" | ", Row.Row.ItemArray))
                Next
            Next
            Text = Report.ToString()
        End Sub
    End Class
End Namespace
