' On load, fetches the inventory rows of one apartment, ordered by category, into
' ApartmentInventoryDataSet.Inventory. The apartment key comes from the shared iSelectedModuleID,
' and the query runs over the shared DataBaseConnector. The report header values are read from the
' controls on Frm_ViewModifyApartment, so that form must already show the same apartment. Errors
' reset the cursor and appear in a message box.
Imports System.Data.OleDb

Public Class Frm_Display_ApartmentInventoryReport

    Private Sub Form_Display_ApartmentInventoryReport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Cursor.Current = Cursors.WaitCursor
            Dim SQLString As String
            Dim SQLCommand As OleDbCommand
            Dim Adp_Inventory As OleDbDataAdapter

            SQLString = "SELECT [Inventory_ID], [Inventory_Category],[Inventory_Description], [Apartment_ID], [Last_Updated], [Condition]"
            SQLString = SQLString & " FROM [Inventory]"
            SQLString = SQLString & " WHERE ((([Apartment_ID])= ?))"
            SQLString = SQLString & " ORDER BY Inventory.[Inventory_Category];"

            SQLCommand = New OleDbCommand(SQLString, DataBaseConnector)
            ' The agent report reads this same iSelectedModuleID as an Agent_ID, but here it is an
            ' Apartment_ID. Callers must set it for the right record before opening each form.
            SQLCommand.Parameters.AddWithValue("?", iSelectedModuleID)
            If DataBaseConnector.State = ConnectionState.Closed Then DataBaseConnector.Open()
            Adp_Inventory = New OleDbDataAdapter(SQLCommand)

            ' Clearing first stops repeated loads from accumulating rows.
            Me.ApartmentInventoryDataSet.Inventory.Clear()
            Adp_Inventory.Fill(Me.ApartmentInventoryDataSet.Inventory)

            'Print Parameters (Contact E-mail and Report heading)
            Dim Report_Params(8) As Microsoft.Reporting.WinForms.ReportParameter
            ' Report_Params(8) gives nine slots, 0 to 8, and every one must be filled before
            ' SetParameters.
            Report_Params(0) = New Microsoft.Reporting.WinForms.ReportParameter("PropertyName", Frm_ViewModifyApartment.Cbo_Property.Text, True)
            Report_Params(1) = New Microsoft.Reporting.WinForms.ReportParameter("ApartmentName", Frm_ViewModifyApartment.Txt_ApartmentName.Text, True)
            Report_Params(2) = New Microsoft.Reporting.WinForms.ReportParameter("ApartmentDescription", Frm_ViewModifyApartment.Rtx_ApartmentDescription.Text, True)
            Report_Params(3) = New Microsoft.Reporting.WinForms.ReportParameter("ApartmentNotes", Frm_ViewModifyApartment.Rtx_Notes.Text, True)
            ' For a rent of 500 with duration Monthly, this gives "Current Rent: 500 (Monthly)".
            Report_Params(4) = New Microsoft.Reporting.WinForms.ReportParameter("Rent", "Current Rent: " & Frm_ViewModifyApartment.Txt_CurrentRent.Text & " (" & Frm_ViewModifyApartment.Cbo_RentDuration.Text & ")", True)
            Report_Params(5) = New Microsoft.Reporting.WinForms.ReportParameter("ManagingAgent", "Agent: " & Frm_ViewModifyApartment.Cbo_Agent.Text, True)
            Report_Params(6) = New Microsoft.Reporting.WinForms.ReportParameter("ApartmentStatus", Frm_ViewModifyApartment.Cbo_ApartmentStatus.Text, True)
            ' Joining the Date value to a string formats it with the current culture's date and
            ' time format.
            Report_Params(7) = New Microsoft.Reporting.WinForms.ReportParameter("DateRentable", "Rentable: " & Frm_ViewModifyApartment.DTP_Rentable.Value, True)
            ' The separator is ": ", while the agent report uses " : ". This gives "Flat 2: Oak
            ' House".
            Report_Params(8) = New Microsoft.Reporting.WinForms.ReportParameter("ApartmentFullName", Frm_ViewModifyApartment.Txt_ApartmentName.Text & ": " & Frm_ViewModifyApartment.Cbo_Property.Text, True)
            Me.ReportViewer1.LocalReport.SetParameters(Report_Params)

            Me.ReportViewer1.RefreshReport()
            Me.ReportViewer1.RefreshReport()

            Cursor.Current = Cursors.Default
        Catch ex As Exception
            ' The cursor is reset on the failure path as well, so it is not left as a wait cursor.
            Cursor.Current = Cursors.Default
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
