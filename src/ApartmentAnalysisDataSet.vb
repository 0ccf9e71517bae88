' Typed DataSet for the report form: the ApartmentAnalysis table with the columns its SELECT fills.
Public Class ApartmentAnalysisDataSet
    Inherits System.Data.DataSet

    ''' <summary>
    ''' Tables.Add creates and registers the table while the property initializer runs, before the
    ''' constructor body, so the column adds below always have a table.
    ''' </summary>
    Public ReadOnly Property ApartmentAnalysis As DataTable = Tables.Add("ApartmentAnalysis")

    Public Sub New()
        ' These six names and types match the columns the rental history query in AnalyzeApartment
        ' selects, TenantName included.
        ApartmentAnalysis.Columns.Add("Apartment_ID", GetType(Integer))
        ApartmentAnalysis.Columns.Add("TenantName", GetType(String))
        ApartmentAnalysis.Columns.Add("Rent_Paid", GetType(Decimal))
        ApartmentAnalysis.Columns.Add("Tenancy_Start", GetType(Date))
        ApartmentAnalysis.Columns.Add("Tenancy_End", GetType(Date))
        ApartmentAnalysis.Columns.Add("Rent_ID", GetType(Integer))
    End Sub
End Class

Namespace ApartmentAnalysisDataSetTableAdapters
    Public Class ApartmentAnalysisTableAdapter
        Inherits System.ComponentModel.Component
        Public Property ClearBeforeFill As Boolean
    End Class
End Namespace
