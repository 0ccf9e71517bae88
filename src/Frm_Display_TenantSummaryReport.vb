' When the form loads, it fills the Rent table of the form's tenant dataset with every rent record
' for the tenant whose ID is in iSelectedModuleID, newest Rent_ID first. It then passes ten text
' parameters, read from the controls of Frm_ViewModifyTenant, to the local report and refreshes
' the viewer. The report's header text therefore comes from whatever that form currently shows,
' not from the database. Any error resets the cursor and shows its message in a message box.
Imports Microsoft.Reporting.WinForms
Imports System.Data.OleDb

Public Class Frm_Display_TenantSummaryReport
    Private Sub Frm_Display_TenantSummaryReport_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Try
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
            Dim SQL As String = "SELECT Tenant.Tenant_ID, Rent.Apartment_Property, Rent.Rent_Paid, Rent.Tenancy_Start, Rent.Tenancy_End, Rent.Rent_ID"
            SQL = SQL & " FROM Tenant INNER JOIN Rent ON Tenant.Tenant_ID = Rent.Tenant_ID"
            ' OleDb binds the single "?" placeholder by position, not by name, so the one
            ' parameter added below fills it.
            SQL = SQL & " WHERE(((Tenant.Tenant_ID) = ?))"
            SQL = SQL & " ORDER BY Rent.Rent_ID DESC;"
            Dim cmd As New OleDbCommand(SQL, DataBaseConnector)
            cmd.Parameters.AddWithValue("?", iSelectedModuleID)
            ' The shared connection is opened only when it is closed, and it is not closed again
            ' here.
            If DataBaseConnector.State = ConnectionState.Closed Then
                DataBaseConnector.Open()
            End If
            Dim da = New OleDbDataAdapter(cmd)
            ' Clearing first stops rows from an earlier load of another tenant mixing with this
            ' tenant's rows.
            Me.DataSet_Tenant.Rent.Clear()
            da.Fill(Me.DataSet_Tenant.Rent)
            ' Report parameters, named as specified in the RDLC file.
            Dim RPTParameters(9) As ReportParameter
            RPTParameters(0) = New ReportParameter("TenantName", Frm_ViewModifyTenant.Txt_TenantOtherNames.Text & " " & Frm_ViewModifyTenant.Txt_TenantLastName.Text, True)
            RPTParameters(1) = New ReportParameter("TenantSex", Frm_ViewModifyTenant.Cbo_TenantSex.Text, True)
            RPTParameters(2) = New ReportParameter("TenantAge", "Age: " & Frm_ViewModifyTenant.Txt_TenantAge.Text, True)
            RPTParameters(3) = New ReportParameter("TenantPhone", "Phone: " & Frm_ViewModifyTenant.Txt_TenantPhone.Text, True)
            RPTParameters(4) = New ReportParameter("TenantEmail", "Email: " & Frm_ViewModifyTenant.Txt_TenantEMail.Text, True)
            RPTParameters(5) = New ReportParameter("TenantProfession", "Profession: " & Frm_ViewModifyTenant.Txt_TenantProfession.Text, True)
            RPTParameters(6) = New ReportParameter("TenantOfficeName", "Office Name: " & Frm_ViewModifyTenant.Txt_TenantOfficeName.Text, True)
            RPTParameters(7) = New ReportParameter("TenantOfficeAddress", "Office Address: " & Frm_ViewModifyTenant.Rtx_TenantOfficeAddress.Text, True)
            RPTParameters(8) = New ReportParameter("TenantMaritalStatus", "Marital Status: " & Frm_ViewModifyTenant.Cbo_TenantMaritalStatus.Text, True)
            RPTParameters(9) = New ReportParameter("TotalRentPaid", "Total Rent Paid: " & Frm_ViewModifyTenant.Txt_TotalRentPaid.Text, True)
            Me.ReportViewer1.LocalReport.SetParameters(RPTParameters)
            Me.ReportViewer1.RefreshReport()
            System.Windows.Forms.Cursor.Current = Cursors.Default
        Catch ex As Exception
            System.Windows.Forms.Cursor.Current = Cursors.Default
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
