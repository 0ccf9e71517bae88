' Typed DataSet for the report form: the Apartment2 table with the columns its SELECT fills.
Public Class PropertyAnalysisDataSet
    Inherits System.Data.DataSet

    Public ReadOnly Property Apartment2 As DataTable = Tables.Add("Apartment2")

    Public Sub New()
        Apartment2.Columns.Add("Apartment_Name", GetType(String))
        Apartment2.Columns.Add("Apartment_Status", GetType(String))
        Apartment2.Columns.Add("Current_Rent", GetType(Decimal))
        Apartment2.Columns.Add("Rent_Duration", GetType(String))
    End Sub
End Class

Namespace PropertyAnalysisDataSetTableAdapters
    Public Class Apartment2TableAdapter
        Inherits System.ComponentModel.Component
        Public Property ClearBeforeFill As Boolean
    End Class
End Namespace
