' Builds a report for one property: its apartments fill a typed dataset table, and fifteen
' labelled figures copied from the open Frm_ViewModifyProperty form become report parameters. The
' property key is the shared iSelectedModuleID, and the connection is the shared
' DataBaseConnector; neither is declared here. The Load handler queries, sets parameters and
' refreshes, in that order, so the viewer renders only once both data and parameters are set.
Imports Microsoft
Imports Microsoft.Reporting.WinForms

Public Class Frm_Display_PropertyReport
    Private Sub Frm_Display_PropertyReport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Cursor.Current = Cursors.WaitCursor
            ' Only apartment columns are returned, and a property with no apartments gives an
            ' empty table.
            Dim strSelectQuery As String = "SELECT Apartment.Apartment_Name, Apartment.Apartment_Status, Apartment.Current_Rent, Apartment.Rent_Duration"
            ' Apartment_Name is sorted as text, so "Flat 10" comes before "Flat 2".
            strSelectQuery &= " FROM Property INNER JOIN Apartment ON Property.Property_ID = Apartment.Property_ID WHERE (((Property.Property_ID)=?)) ORDER BY Apartment.Apartment_Name;"
            Dim dbCommand As OleDb.OleDbCommand = New OleDb.OleDbCommand(strSelectQuery, DataBaseConnector)
            ' OleDb ignores the "?" name and binds by position, so this value must stay aligned
            ' with the single placeholder in the WHERE clause.
            dbCommand.Parameters.AddWithValue("?", iSelectedModuleID)
            ' The connection is opened only when it is closed, so an already open shared
            ' connection is reused as is.
            If DataBaseConnector.State = ConnectionState.Closed Then DataBaseConnector.Open()
            Dim DataAdapter As OleDb.OleDbDataAdapter = New OleDb.OleDbDataAdapter(dbCommand)
            ' Without this Clear, reopening the report would add a second copy of each apartment
            ' row, because Fill appends to the existing table.
            Me.PropertyAnalysisDataSet.Apartment2.Clear()
            DataAdapter.Fill(Me.PropertyAnalysisDataSet.Apartment2)

            'Populate the Report Parameters
            Dim ReportParameters(14) As ReportParameter
            'Name
            ReportParameters(0) = New ReportParameter("PropertyName", Frm_ViewModifyProperty.Txt_PropertyName.Text, True)
            'Address
            ReportParameters(1) = New ReportParameter("PropertyAddress", Frm_ViewModifyProperty.Rtx_PropertyAddress.Text, True)
            'Description
            ReportParameters(2) = New ReportParameter("PropertyDescription", Frm_ViewModifyProperty.Rtx_PropertyDescription.Text, True)
            'Acquisition date
            ReportParameters(3) = New ReportParameter("PropertyAcquisitionDate", "Acquisition Date: " & Frm_ViewModifyProperty.DTP_AcquisitionDate.Value, True)
            'Acquisition Cost
            ReportParameters(4) = New ReportParameter("PropertyAcquisitionCost", "Acquisition Cost: " & Frm_ViewModifyProperty.Txt_PropertyAquisitionCost.Text, True)
            'Annual Rent
            ReportParameters(5) = New ReportParameter("PropertyAnnualRentReceiveable", "Annual Rent Receiveable: " & Frm_ViewModifyProperty.Txt_CummulativeCurrentRent.Text, True)
            'Total Rent Received
            ReportParameters(6) = New ReportParameter("PropertyTotalRentReceived", "Total Rent Received: " & Frm_ViewModifyProperty.Txt_TotalRentReceived.Text, True)
            'Total Agent Commission
            ReportParameters(7) = New ReportParameter("PropertyTotalAgentCommissionPaid", "Total Agent Commission: " & Frm_ViewModifyProperty.Txt_TotalAgentCommission.Text, True)
            'Total Legal Fees
            ReportParameters(8) = New ReportParameter("PropertyTotalLegalFeePaid", "Total Legal Fee: " & Frm_ViewModifyProperty.Txt_TotalLegalFee.Text, True)
            'Total Property Maintenance Cost
            ReportParameters(9) = New ReportParameter("PropertyTotalPropertyMaintenanceCost", "Property Maintenance Cost: " & Frm_ViewModifyProperty.Txt_PropertyMaintenanceCost.Text, True)
            'Total Apartments Maintenance Cost
            ReportParameters(10) = New ReportParameter("PropertyTotalApartmentMaintenanceCost", "Apartments Maintenance Cost: " & Frm_ViewModifyProperty.Txt_ApartmentsMaintenanceCost.Text, True)
            'Property Age
            ReportParameters(11) = New ReportParameter("PropertyAge", "Property Age (Years): " & Frm_ViewModifyProperty.Txt_PropertyAge.Text, True)
            'Occupancy
            ReportParameters(12) = New ReportParameter("PropertyCurrentOccupancy", "Property Occupancy Rate: " & Frm_ViewModifyProperty.Txt_Occupancy.Text, True)
            'Yield
            ReportParameters(13) = New ReportParameter("PropertyYield", "Property Yield: " & Frm_ViewModifyProperty.Txt_Yield.Text, True)
            'Breakeven
            ReportParameters(14) = New ReportParameter("PropertyBreakeven", "Breakeven (Years): " & Frm_ViewModifyProperty.Txt_Breakeven.Text, True)

            ' An upper bound of 14 gives 15 slots, 0 to 14, each filled above. Most values carry a
            ' caption such as "Property Yield: " inside the text passed in, and the acquisition
            ' date is turned into text using the current culture's date format. Names must match
            ' the report's defined parameters, or SetParameters throws.
            ReportViewer1.LocalReport.SetParameters(ReportParameters)

            'Finally, refresh the report viewer
            ReportViewer1.RefreshReport()
            ' The cursor is reset here and again in the Catch branch, so the busy cursor set at
            ' the start does not stay on either path.
            Cursor.Current = Cursors.Default
        Catch ex As Exception
            Cursor.Current = Cursors.Default
            ' Errors are not rethrown, so the form still opens after the message box, with
            ' whatever the viewer held before the failure.
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
