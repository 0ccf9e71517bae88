' Typed DataSet for the report form: the Rent table with the columns its SELECT fills.
Public Class DataSet_Tenant
    Inherits System.Data.DataSet

    Public ReadOnly Property Rent As DataTable = Tables.Add("Rent")

    Public Sub New()
        Rent.Columns.Add("Tenant_ID", GetType(Integer))
        Rent.Columns.Add("Apartment_Property", GetType(String))
        Rent.Columns.Add("Rent_Paid", GetType(Decimal))
        Rent.Columns.Add("Tenancy_Start", GetType(Date))
        Rent.Columns.Add("Tenancy_End", GetType(Date))
        Rent.Columns.Add("Rent_ID", GetType(Integer))
    End Sub
End Class

Namespace DataSet_TenantTableAdapters
    Public Class RentTableAdapter
        Inherits System.ComponentModel.Component
        Public Property ClearBeforeFill As Boolean
    End Class
End Namespace
