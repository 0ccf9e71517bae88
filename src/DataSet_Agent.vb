' Typed DataSet for the report form: the Apartment table with the columns its SELECT fills.
Public Class DataSet_Agent
    Inherits System.Data.DataSet

    Public ReadOnly Property Apartment As DataTable = Tables.Add("Apartment")

    Public Sub New()
        Apartment.Columns.Add("ApartmentProperty", GetType(String))
        Apartment.Columns.Add("Apartment_Status", GetType(String))
        Apartment.Columns.Add("Current_Rent", GetType(Decimal))
        Apartment.Columns.Add("Rent_Duration", GetType(String))
    End Sub
End Class

Namespace DataSet_AgentTableAdapters
    Public Class ApartmentTableAdapter
        Inherits System.ComponentModel.Component
        Public Property ClearBeforeFill As Boolean
    End Class
End Namespace
