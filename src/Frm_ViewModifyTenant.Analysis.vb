Imports System.Data.OleDb

Partial Public Class Frm_ViewModifyTenant
    Inherits System.Windows.Forms.Form

 ''' <summary>
 ''' Copies the current row's description (column 0) and location (column 1) back into the input
 ''' boxes, and does nothing when there is no current row.
 ''' </summary>
 Private Sub DGV_Document_Click(sender As System.Object, e As System.EventArgs) Handles DGV_Document.Click
  Try
   If DGV_Document.CurrentRow IsNot Nothing AndAlso DGV_Document.CurrentRow.Index >= 0 Then
    Txt_DocumentDescription.Text = DGV_Document.Rows(DGV_Document.CurrentRow.Index).Cells.Item(0).Value
    Txt_DocumentLocation.Text = DGV_Document.Rows(DGV_Document.CurrentRow.Index).Cells.Item(1).Value
   End If
  Catch excep As Exception
   Cursor.Current = Cursors.Default
   MsgBox(excep.Message)
  End Try
 End Sub

 Private Sub Txt_AgentCommission_LostFocus(sender As System.Object, e As System.EventArgs) Handles Txt_AgentCommission.LostFocus
  Try
   Txt_AgentCommission.Text = Format(Txt_AgentCommission.Text, "standard")
  Catch excep As Exception
   Cursor.Current = Cursors.Default
   MsgBox(excep.Message)
  End Try
 End Sub
 Private Sub Txt_LegalFee_LostFocus(sender As System.Object, e As System.EventArgs) Handles Txt_LegalFee.LostFocus
  Try
   Txt_LegalFee.Text = Format(Txt_LegalFee.Text, "standard")
  Catch excep As Exception
   Cursor.Current = Cursors.Default
   MsgBox(excep.Message)
  End Try
 End Sub
 ''' <summary>
 ''' Rebuilds the renewal history grid and the total from scratch on each call. Each Rent row of the
 ''' selected tenant adds one grid row and its Rent_Paid to the total, so rows of 100000 and 50000
 ''' give 150,000.00, and no rows give 0.00.
 ''' </summary>
 Private Sub AnalyzeTenant()
  Try
   Txt_TotalRentPaid.Text = ""
   DGV_RenewalHistory.Rows.Clear()
   Dim CMD As OleDbCommand
   Dim DR3 As OleDbDataReader
   Dim SqlString3 As String
  SqlString3 = "SELECT Tenant.Tenant_ID, Rent.Apartment_Property, Rent.Rent_Paid, Rent.Tenancy_Start, Rent.Tenancy_End, Rent.Rent_ID"
  ' The inner join and the ORDER BY list only this tenant's rent records, newest Rent_ID first.
  SqlString3 = SqlString3 & " FROM Tenant INNER JOIN Rent ON Tenant.Tenant_ID = Rent.Tenant_ID" & _
 " WHERE(((Tenant.Tenant_ID) = ?)) ORDER BY Rent.Rent_ID DESC;"

   With DataBaseConnector
    If .State = ConnectionState.Closed Then
     .Open()
    End If
   End With
   ' The connection is opened only if closed, so the call also works when the caller left it open.
   CMD = New OleDbCommand(SqlString3, DataBaseConnector)
   ' The single ? placeholder is bound by position to the selected tenant's ID.
   CMD.Parameters.AddWithValue("@Tenant_ID", iSelectedModuleID)
   Dim dTotal As Double = 0
   DR3 = CMD.ExecuteReader
   With DR3
    While (.Read)

     DGV_RenewalHistory.Rows.Add(New Object() {DR3.Item("Apartment_Property"), Format(DR3.Item("Rent_Paid"), "standard"), FormatDateTime(DR3.Item("Tenancy_Start"), DateFormat.ShortDate), FormatDateTime(DR3.Item("Tenancy_End"), DateFormat.ShortDate)})
     dTotal = dTotal + DR3.Item("Rent_Paid")
    End While
   End With
   DR3.Close()
      Txt_TotalRentPaid.Text = Format(dTotal, "standard")

   CMD.Dispose()
   ' The shared connection is closed on success, so the next loader must reopen it.
   DataBaseConnector.Close()
   Cursor.Current = Cursors.Default
  Catch excep As Exception
   ' On failure the connection is closed too, so the shared connection is not left open.
   If DataBaseConnector.State = ConnectionState.Open Then DataBaseConnector.Close()
   Cursor.Current = Cursors.Default
   MsgBox(excep.Message)
  End Try
 End Sub

 Private Sub Btn_Print_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Print.Click
  'Print out the tenant summary report
  Try
   'Prepare the report
   Frm_Display_TenantSummaryReport.ShowDialog()

  Catch excep As Exception
   Cursor.Current = Cursors.Default
   MsgBox(excep.Message)
  End Try
 End Sub
End Class
