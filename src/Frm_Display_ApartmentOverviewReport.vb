' Loads one apartment's rental history into a typed dataset table and shows it in a local report,
' along with header values copied from the open Frm_ViewModifyApartment form. The apartment key
' comes from the shared iSelectedModuleID, and the query runs on the shared DataBaseConnector;
' neither is declared in this class. The Load handler does all the work in order: query and fill,
' then report parameters, then a refresh so the viewer renders with both in place.
Imports Microsoft
Imports Microsoft.Reporting.WinForms

Public Class Frm_Display_ApartmentOverviewReport
    Private Sub Frm_Display_ApartmentOverviewReport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' The wait cursor is restored both after a successful load and in the Catch branch, so
            ' a failure does not leave the busy cursor showing.
            Cursor.Current = Cursors.WaitCursor
            ' The inner joins mean an apartment with no Rent row, or a rent whose tenant row is
            ' missing, yields no rows. Sorting by Rent_ID descending lists rent IDs 3 and 7 as 7
            ' first.
            Dim strSelectQuery As String = "SELECT Apartment.Apartment_ID, Tenant.Tenant_OtherNames + ' ' + Tenant.Tenant_LastName AS TenantName, Rent.Rent_Paid, Rent.Tenancy_Start,Rent.Tenancy_End,Rent.Rent_ID" _
                & " FROM ((Apartment INNER JOIN Rent ON Apartment.Apartment_ID = Rent.Apartment_ID) INNER JOIN Tenant ON Rent.Tenant_ID = Tenant.Tenant_ID)" _
                & " WHERE (((Apartment.Apartment_ID)=?))" _
                & " ORDER BY Rent.Rent_ID DESC;"
            Dim dbCommand As OleDb.OleDbCommand = New OleDb.OleDbCommand(strSelectQuery, DataBaseConnector)
            ' OleDb binds parameters by position, not by name, so this value fills the single ?
            ' placeholder, and any new placeholder needs its own AddWithValue in matching order.
            dbCommand.Parameters.AddWithValue("?", iSelectedModuleID)
            If DataBaseConnector.State = ConnectionState.Closed Then DataBaseConnector.Open()
            Dim DataAdapter As OleDb.OleDbDataAdapter = New OleDb.OleDbDataAdapter(dbCommand)
            ' Fill adds to rows already present, so clearing first keeps rows from an earlier load
            ' out of the report.
            Me.ApartmentAnalysisDataSet.ApartmentAnalysis.Clear()
            DataAdapter.Fill(Me.ApartmentAnalysisDataSet.ApartmentAnalysis)

            'Populate the Report Parameters
            Dim ReportParameters(13) As ReportParameter
            'Name
            ReportParameters(0) = New ReportParameter("PropertyName", Frm_ViewModifyApartment.Cbo_Property.Text, True)
            'Apartment
            ReportParameters(1) = New ReportParameter("ApartmentName", Frm_ViewModifyApartment.Txt_ApartmentName.Text, True)
            'Description
            ReportParameters(2) = New ReportParameter("ApartmentDescription", Frm_ViewModifyApartment.Rtx_ApartmentDescription.Text, True)
            'Notes
            ReportParameters(3) = New ReportParameter("ApartmentNotes", Frm_ViewModifyApartment.Rtx_Notes.Text, True)
            'Current Rent
            ReportParameters(4) = New ReportParameter("Rent", "Current Rent: " & Frm_ViewModifyApartment.Txt_CurrentRent.Text & " (" & Frm_ViewModifyApartment.Cbo_RentDuration.Text & ")", True)
            'Agent
            ReportParameters(5) = New ReportParameter("ManagingAgent", "Agent: " & Frm_ViewModifyApartment.Cbo_Agent.Text, True)
            'Apartment Status
            ReportParameters(6) = New ReportParameter("ApartmentStatus", Frm_ViewModifyApartment.Cbo_ApartmentStatus.Text, True)
            'Apartment Rentable Date
            ReportParameters(7) = New ReportParameter("DateRentable", "Rentable: " & Frm_ViewModifyApartment.DTP_Rentable.Value, True)
            'Apartment Total Rent Received
            ReportParameters(8) = New ReportParameter("TotalRentReceived", "Total Rent Received: " & Frm_ViewModifyApartment.Txt_TotalRentReceived.Text, True)
            'Apartment Total Agent Commission
            ReportParameters(9) = New ReportParameter("TotalAgentCommission", "Total Agent Commission Paid: " & Frm_ViewModifyApartment.Txt_TotalAgentCommission.Text, True)
            'Apartment Total Legal Fee
            ReportParameters(10) = New ReportParameter("TotalLegalFee", "Total Legal Fees Paid: " & Frm_ViewModifyApartment.Txt_TotalLegalFee.Text, True)
            'Apartment Maintenance Expenses
            ReportParameters(11) = New ReportParameter("TotalMaintenanceCost", "Total Maintenance Cost: " & Frm_ViewModifyApartment.Txt_ApartmentMaintenanceCost.Text, True)
            'Apartment Occupancy
            ReportParameters(12) = New ReportParameter("OccupancyRate", "Apartment Occupancy Rate: " & Frm_ViewModifyApartment.Txt_Occupancy.Text, True)
            'Apartment Full Name
            ReportParameters(13) = New ReportParameter("ApartmentFullName", Frm_ViewModifyApartment.Txt_ApartmentName.Text & ": " & Frm_ViewModifyApartment.Cbo_Property.Text, True)
            ' An upper bound of 13 gives 14 slots, 0 to 13, all filled above. Each name must match
            ' a parameter defined in the report, or SetParameters throws and the Catch shows the
            ' message.
            ReportViewer1.LocalReport.SetParameters(ReportParameters)

            'Finally, refresh the report viewer
            ReportViewer1.RefreshReport()
            ReportViewer1.RefreshReport()
            Cursor.Current = Cursors.Default
        Catch ex As Exception
            Cursor.Current = Cursors.Default
            ' Any failure while querying, filling or setting parameters lands here, and only the
            ' exception text is shown to the user.
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
