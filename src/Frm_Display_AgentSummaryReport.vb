' On load, fetches every apartment managed by one agent, together with its property, status and
' rent, into DataSet_Agent.Apartment. The agent key comes from the shared iSelectedModuleID, and
' the query runs over the shared DataBaseConnector. The report header values are read from the
' controls on Frm_ViewModifyAgent, so that form must already hold the same agent's details. Any
' failure resets the cursor and is shown in a message box.
Imports System.Data.OleDb

Public Class Frm_Display_AgentSummaryReport

    Private Sub Frm_Display_AgentSummaryReport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Cursor.Current = Cursors.WaitCursor

            Dim SQLString As String
            Dim SQLCommand As OleDbCommand

            Dim Adp_Agents As OleDbDataAdapter

            ' Access's & operator joins the two names, so apartment "Flat 2" in property "Oak
            ' House" shows as "Flat 2 : Oak House".
            SQLString = "SELECT [Apartment]![Apartment_Name] & ' : ' & [Property]![Property_Name] AS ApartmentProperty, Apartment.Apartment_Status, Apartment.Current_Rent, Apartment.Rent_Duration"
            SQLString = SQLString & " FROM (Agent INNER JOIN Apartment ON Agent.Agent_ID = Apartment.Agent_ID) INNER JOIN Property ON Apartment.Property_ID = Property.Property_ID"
            ' OleDb binds ? by position, not by name, so this one placeholder takes the single
            ' parameter added below. The inner joins drop any apartment whose agent or property
            ' row is missing.
            SQLString = SQLString & " WHERE(((Agent.Agent_ID) = ?))"
            SQLString = SQLString & " ORDER BY Property.Property_Name, Apartment.Apartment_Name;"

            SQLCommand = New OleDbCommand(SQLString, DataBaseConnector)
            SQLCommand.Parameters.AddWithValue("?", iSelectedModuleID)
            ' Because the connection is opened here, Fill leaves it open afterwards instead of
            ' closing it.
            If DataBaseConnector.State = ConnectionState.Closed Then DataBaseConnector.Open()
            Adp_Agents = New OleDbDataAdapter(SQLCommand)

            ' Without this Clear, rows from an earlier load would be kept alongside the new ones.
            Me.DataSet_Agent.Apartment.Clear()
            Adp_Agents.Fill(Me.DataSet_Agent.Apartment)

            'Print Parameters (Contact E-mail and Report heading)
            Dim Params_Report(7) As Microsoft.Reporting.WinForms.ReportParameter
            ' Params_Report(7) gives eight slots, 0 to 7. Each name must match a parameter in the
            ' report definition, or SetParameters throws and the Catch below handles it.
            Params_Report(0) = New Microsoft.Reporting.WinForms.ReportParameter("CompanyName", Frm_ViewModifyAgent.Txt_AgentCompanyName.Text, True)
            Params_Report(1) = New Microsoft.Reporting.WinForms.ReportParameter("CompanyAddress", Frm_ViewModifyAgent.Rtx_AgentCompanyAddress.Text, True)
            Params_Report(2) = New Microsoft.Reporting.WinForms.ReportParameter("Email", "Email: " & Frm_ViewModifyAgent.Txt_AgentEmail.Text, True)
            Params_Report(3) = New Microsoft.Reporting.WinForms.ReportParameter("ContactPerson", "Contact Person: " & Frm_ViewModifyAgent.Txt_AgentContactPerson.Text, True)
            Params_Report(4) = New Microsoft.Reporting.WinForms.ReportParameter("Position", "Contact Person's Position: " & Frm_ViewModifyAgent.Txt_AgentContactPersonPosition.Text, True)
            Params_Report(5) = New Microsoft.Reporting.WinForms.ReportParameter("OfficePhone", "Office Phone: " & Frm_ViewModifyAgent.Txt_AgentOfficePhone.Text, True)
            Params_Report(6) = New Microsoft.Reporting.WinForms.ReportParameter("MobilePhone", "Mobile Phone: " & Frm_ViewModifyAgent.Txt_AgentMobilePhone.Text, True)
            Params_Report(7) = New Microsoft.Reporting.WinForms.ReportParameter("TotalCommissionReceived", "Total Commission Received: " & Frm_ViewModifyAgent.Txt_TotalCommissionReceived.Text, True)

            ' Parameters are set before RefreshReport so the render uses them.
            Me.ReportViewer1.LocalReport.SetParameters(Params_Report)

            Me.ReportViewer1.RefreshReport()

            Cursor.Current = Cursors.Default
        Catch ex As Exception
            Cursor.Current = Cursors.Default
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
