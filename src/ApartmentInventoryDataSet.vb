' Typed DataSet for the report form: the Inventory table with the columns its SELECT fills.
Public Class ApartmentInventoryDataSet
    Inherits System.Data.DataSet

    ''' <summary>
    ''' As in the other typed sets, the table exists before the constructor adds its columns.
    ''' </summary>
    Public ReadOnly Property Inventory As DataTable = Tables.Add("Inventory")

    Public Sub New()
        ' Apart from Inventory_ID, these are the fields the save loop writes for each inventory
        ' grid row.
        Inventory.Columns.Add("Inventory_ID", GetType(Integer))
        Inventory.Columns.Add("Inventory_Category", GetType(String))
        Inventory.Columns.Add("Inventory_Description", GetType(String))
        Inventory.Columns.Add("Apartment_ID", GetType(Integer))
        Inventory.Columns.Add("Last_Updated", GetType(Date))
        Inventory.Columns.Add("Condition", GetType(String))
    End Sub
End Class

Namespace ApartmentInventoryDataSetTableAdapters
    Public Class InventoryTableAdapter
        Inherits System.ComponentModel.Component
        ''' <summary>
        ''' The flag is only stored; nothing here reads it.
        ''' </summary>
        Public Property ClearBeforeFill As Boolean
    End Class
End Namespace
