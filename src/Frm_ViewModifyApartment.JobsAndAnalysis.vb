' Manages an apartment's maintenance jobs and shows its rental analysis. Jobs are held in the
' ApartmentMaintenance array, which runs in parallel with the rows of DGV_Jobs, so that grid row N
' is array entry N. The selection handlers copy one entry into the edit controls and set
' iSelectedRow and NewMainenanceJobFlag. Add/Update then reads those two values to either append a
' job or replace the selected one, and RowsRemoved shifts the array to follow the grid.
' EventByPassFlag stops RowsRemoved from running while Add/Update rebuilds the grid.
' AnalyzeApartment runs five queries in turn on the shared DataBaseConnector to fill the rent
' totals, maintenance cost, occupancy and rental history.
Imports System.Data.OleDb

Partial Public Class Frm_ViewModifyApartment
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Handles row selection from data grid view
    ''' </summary>
    Private Sub DGV_Jobs_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGV_Jobs.CellClick

        ' The grid row index is used directly as the array index, so the grid and the array must
        ' keep the same order and length.
        Try

            ' On an empty grid CurrentRow is Nothing, so the next Add/Update adds a new job.
            If DGV_Jobs.CurrentRow IsNot Nothing AndAlso DGV_Jobs.CurrentRow.Index >= 0 Then
                ' iSelectedRow is set before any field is read, so it already points at this row
                ' if the array lookup below throws. Add/Update writes back to this index when
                ' NewMainenanceJobFlag is False.
                iSelectedRow = DGV_Jobs.CurrentRow.Index
                Cbo_MaintType.Text = ApartmentMaintenance(DGV_Jobs.CurrentRow.Index).Maintenance_Type
                Txt_JobSummary.Text = ApartmentMaintenance(DGV_Jobs.CurrentRow.Index).Job_Summary
                ' Job_Details holds RTF markup, so it goes into the Rtf property, which keeps its
                ' formatting.
                Rtx_JobDetails.Rtf = ApartmentMaintenance(DGV_Jobs.CurrentRow.Index).Job_Details
                ' The "standard" format adds thousands separators and two decimals, so 1234.5 is
                ' shown as 1,234.50.
                Txt_JobCost.Text = Format(ApartmentMaintenance(DGV_Jobs.CurrentRow.Index).Job_Cost, "standard")
                DTP_JobStart.Value = ApartmentMaintenance(DGV_Jobs.CurrentRow.Index).Job_Start
                DTP_JobEnd.Value = ApartmentMaintenance(DGV_Jobs.CurrentRow.Index).Job_End
                Txt_JobExecutor.Text = ApartmentMaintenance(DGV_Jobs.CurrentRow.Index).Job_Executor
                Txt_JobExecutorPhone.Text = ApartmentMaintenance(DGV_Jobs.CurrentRow.Index).Job_ExecutorPhone
                Cbo_MaintJobStatus.Text = ApartmentMaintenance(DGV_Jobs.CurrentRow.Index).Job_Status
                ' With the flag cleared, the next Add/Update replaces the entry at iSelectedRow
                ' instead of appending a new job.
                NewMainenanceJobFlag = False
            Else
                NewMainenanceJobFlag = True
            End If

        Catch ex As Exception
            Cursor.Current = Cursors.Default
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Handles row selection from data grid view
    ''' </summary>
    Private Sub DGV_Jobs_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DGV_Jobs.Click

        ' This is the same load as CellClick, hooked to the grid's general Click event, so any
        ' change to the load must be made in all three handlers to keep them in step.
        Try

            If DGV_Jobs.CurrentRow IsNot Nothing AndAlso DGV_Jobs.CurrentRow.Index >= 0 Then
                iSelectedRow = DGV_Jobs.CurrentRow.Index
                Cbo_MaintType.Text = ApartmentMaintenance(DGV_Jobs.CurrentRow.Index).Maintenance_Type
                Txt_JobSummary.Text = ApartmentMaintenance(DGV_Jobs.CurrentRow.Index).Job_Summary
                Rtx_JobDetails.Rtf = ApartmentMaintenance(DGV_Jobs.CurrentRow.Index).Job_Details
                Txt_JobCost.Text = Format(ApartmentMaintenance(DGV_Jobs.CurrentRow.Index).Job_Cost, "standard")
                DTP_JobStart.Value = ApartmentMaintenance(DGV_Jobs.CurrentRow.Index).Job_Start
                DTP_JobEnd.Value = ApartmentMaintenance(DGV_Jobs.CurrentRow.Index).Job_End
                Txt_JobExecutor.Text = ApartmentMaintenance(DGV_Jobs.CurrentRow.Index).Job_Executor
                Txt_JobExecutorPhone.Text = ApartmentMaintenance(DGV_Jobs.CurrentRow.Index).Job_ExecutorPhone
                Cbo_MaintJobStatus.Text = ApartmentMaintenance(DGV_Jobs.CurrentRow.Index).Job_Status
                NewMainenanceJobFlag = False
            Else
                NewMainenanceJobFlag = True
            End If

        Catch ex As Exception
            Cursor.Current = Cursors.Default
            MsgBox(ex.Message)
        End Try

    End Sub


    ''' <summary>
    ''' Handles row selection from data grid view
    ''' </summary>
    Private Sub DGV_Jobs_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles DGV_Jobs.KeyPress

        ' Runs the same load on each key press, using whichever row is current at that moment.
        Try

            If DGV_Jobs.CurrentRow IsNot Nothing AndAlso DGV_Jobs.CurrentRow.Index >= 0 Then
                iSelectedRow = DGV_Jobs.CurrentRow.Index
                Cbo_MaintType.Text = ApartmentMaintenance(DGV_Jobs.CurrentRow.Index).Maintenance_Type
                Txt_JobSummary.Text = ApartmentMaintenance(DGV_Jobs.CurrentRow.Index).Job_Summary
                Rtx_JobDetails.Rtf = ApartmentMaintenance(DGV_Jobs.CurrentRow.Index).Job_Details
                Txt_JobCost.Text = Format(ApartmentMaintenance(DGV_Jobs.CurrentRow.Index).Job_Cost, "standard")
                DTP_JobStart.Value = ApartmentMaintenance(DGV_Jobs.CurrentRow.Index).Job_Start
                DTP_JobEnd.Value = ApartmentMaintenance(DGV_Jobs.CurrentRow.Index).Job_End
                Txt_JobExecutor.Text = ApartmentMaintenance(DGV_Jobs.CurrentRow.Index).Job_Executor
                Txt_JobExecutorPhone.Text = ApartmentMaintenance(DGV_Jobs.CurrentRow.Index).Job_ExecutorPhone
                Cbo_MaintJobStatus.Text = ApartmentMaintenance(DGV_Jobs.CurrentRow.Index).Job_Status
                NewMainenanceJobFlag = False
            Else
                NewMainenanceJobFlag = True
            End If

        Catch ex As Exception
            Cursor.Current = Cursors.Default
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Handles deletion of a maintenance job
    ''' </summary>
    Private Sub DGV_Jobs_RowsRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles DGV_Jobs.RowsRemoved

        ' count is declared outside the loop because its value after the loop sets the new array
        ' size.
        Dim count As Integer

        Try

            ' Add/Update sets this flag while it clears and refills the grid. Without this check,
            ' each row cleared would shift entries out of the array that was just updated.
            If EventByPassFlag = True Then Exit Sub

            ' This uses e.RowIndex, the row removed, whether it was clicked or reached with the
            ' arrow keys. The later entries move down one place. For example, removing index 1 of
            ' four jobs moves entries 2 and 3 to 1 and 2.
            For count = e.RowIndex + 1 To UBound(ApartmentMaintenance)
                ApartmentMaintenance(count - 1) = ApartmentMaintenance(count)
            Next

            ' When a For loop ends, count is UBound + 1, whether or not the body ran, so count - 2
            ' is one below the old upper bound. With four jobs (UBound 3), count ends at 4 and the
            ' array shrinks to upper bound 2. With one job, it shrinks to upper bound -1, an empty
            ' array.
            ReDim Preserve ApartmentMaintenance(count - 2)

            ' After a removal, the next Add/Update appends rather than writing through the old
            ' iSelectedRow.
            NewMainenanceJobFlag = True

        Catch ex As Exception
            Cursor.Current = Cursors.Default
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Clears items in the text boxes 
    ''' </summary>
    Private Sub Btn_Clear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Clear.Click

        Try
            Cursor.Current = Cursors.WaitCursor

            Txt_JobSummary.Text = ""
            Rtx_JobDetails.Text = ""
            Txt_JobExecutor.Text = ""
            Txt_JobExecutorPhone.Text = ""
            Txt_JobCost.Text = ""
            ' Unlike the reset at the end of Add/Update, the two combo boxes are cleared here as
            ' well.
            Cbo_MaintType.Text = ""
            Cbo_MaintJobStatus.Text = ""
            DTP_JobStart.Value = Today
            DTP_JobEnd.Value = Today
            ' A value of -1 means no job is selected; Add/Update appends.
            iSelectedRow = -1
            NewMainenanceJobFlag = True
            Cursor.Current = Cursors.Default
        Catch ex As Exception
            Cursor.Current = Cursors.Default
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Adds a new maintenance job to the job collection or updates the selected one
    ''' </summary>
    Private Sub Btn_AddJob_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_AddUpdateJob.Click

        Dim Count As Integer
        Dim MaxCount As Integer

        Try

            ' The checks run in order and stop at the first empty required field, which is
            ' focused. Nothing is stored until every check passes.
            If Trim(Cbo_MaintType.Text) = "" Then
                Cursor.Current = Cursors.Default
                MsgBox("Select maintenance type from the list!.", MsgBoxStyle.OkOnly, "Invalid Entry")
                Cbo_MaintType.Focus()
                Exit Sub
            End If

            If Trim(Cbo_MaintJobStatus.Text) = "" Then
                Cursor.Current = Cursors.Default
                MsgBox("Select current status of job from the list!.", MsgBoxStyle.OkOnly, "Invalid Entry")
                Cbo_MaintJobStatus.Focus()
                Exit Sub
            End If

            If Trim(Txt_JobSummary.Text) = "" Then
                Cursor.Current = Cursors.Default
                MsgBox("Enter job summary!.", MsgBoxStyle.OkOnly, "Invalid Entry")
                Txt_JobSummary.Focus()
                Exit Sub
            Else
                ' Apostrophes are turned into spaces in the text fields, so "O'Neil" becomes "O
                ' Neil". The cleaned text is written back into the control before it is copied
                ' into the job.
                Txt_JobSummary.Text = Replace(Txt_JobSummary.Text, "'", " ")
            End If

            If Trim(Rtx_JobDetails.Text) = "" Then
                Cursor.Current = Cursors.Default
                MsgBox("Enter job details!.", MsgBoxStyle.OkOnly, "Invalid Entry")
                Rtx_JobDetails.Focus()
                Exit Sub
            Else
                ' Details are held as RTF, so the apostrophe replacement is done on the markup by
                ' ReplaceApostrophesInRtf instead of by Replace on plain text.
                Rtx_JobDetails.Rtf = ReplaceApostrophesInRtf(Rtx_JobDetails.Rtf)
            End If

            If Trim(Txt_JobExecutor.Text) = "" Then
                Cursor.Current = Cursors.Default
                MsgBox("Enter job executor's name!.", MsgBoxStyle.OkOnly, "Invalid Entry")
                Txt_JobExecutor.Focus()
                Exit Sub
            Else
                Txt_JobExecutor.Text = Replace(Txt_JobExecutor.Text, "'", " ")
            End If

            ' The phone number is optional: it is cleaned only when present, and an empty one is
            ' stored as it is.
            If Trim(Txt_JobExecutorPhone.Text) <> "" Then
                Txt_JobExecutorPhone.Text = Replace(Txt_JobExecutorPhone.Text, "'", " ")
            End If

            If Trim(Txt_JobCost.Text) = "" Then
                Cursor.Current = Cursors.Default
                MsgBox("Enter job cost!.", MsgBoxStyle.OkOnly, "Invalid Entry")
                Txt_JobCost.Focus()
                Exit Sub
            Else
                Txt_JobCost.Text = Replace(Txt_JobCost.Text, "'", " ")
            End If

            Cursor.Current = Cursors.WaitCursor

            If NewMainenanceJobFlag = True Then
                ' The grid row is added first, and the new row count then sizes the array, so the
                ' new entry lands at the same index as its row. With three jobs, the grid has four
                ' rows after the add and the array grows to upper bound 3.
                DGV_Jobs.Rows.Add(Trim(Cbo_MaintJobStatus.Text), Trim(Txt_JobSummary.Text))
                MaxCount = DGV_Jobs.Rows.Count
                ReDim Preserve ApartmentMaintenance(MaxCount - 1)
                ApartmentMaintenance(MaxCount - 1) = New Job_Class
                ApartmentMaintenance(MaxCount - 1).Maintenance_Type = Cbo_MaintType.Text
                ApartmentMaintenance(MaxCount - 1).Job_Summary = Txt_JobSummary.Text
                ApartmentMaintenance(MaxCount - 1).Job_Details = Rtx_JobDetails.Rtf
                ApartmentMaintenance(MaxCount - 1).Job_Cost = Txt_JobCost.Text
                ApartmentMaintenance(MaxCount - 1).Job_Start = DTP_JobStart.Value
                ApartmentMaintenance(MaxCount - 1).Job_End = DTP_JobEnd.Value
                ApartmentMaintenance(MaxCount - 1).Job_Executor = Txt_JobExecutor.Text
                ApartmentMaintenance(MaxCount - 1).Job_ExecutorPhone = Txt_JobExecutorPhone.Text
                ApartmentMaintenance(MaxCount - 1).Job_Status = Cbo_MaintJobStatus.Text
                ' Module "APARTMENT" plus Module_ID are the same pair that the maintenance cost
                ' query in AnalyzeApartment filters on.
                ApartmentMaintenance(MaxCount - 1).Modulee = "APARTMENT"
                ApartmentMaintenance(MaxCount - 1).Module_ID = iSelectedModuleID
                ApartmentMaintenance(MaxCount - 1).Last_Updated = Now
            Else
                'Updating Line item details
                ApartmentMaintenance(iSelectedRow) = New Job_Class
                ' The entry is replaced by a fresh Job_Class object rather than edited, so it
                ' carries only the fields assigned here.
                ApartmentMaintenance(iSelectedRow).Maintenance_Type = Cbo_MaintType.Text
                ApartmentMaintenance(iSelectedRow).Job_Summary = Txt_JobSummary.Text
                ApartmentMaintenance(iSelectedRow).Job_Details = Rtx_JobDetails.Rtf
                ApartmentMaintenance(iSelectedRow).Job_Cost = Txt_JobCost.Text
                ApartmentMaintenance(iSelectedRow).Job_Start = DTP_JobStart.Value
                ApartmentMaintenance(iSelectedRow).Job_End = DTP_JobEnd.Value
                ApartmentMaintenance(iSelectedRow).Job_Executor = Txt_JobExecutor.Text
                ApartmentMaintenance(iSelectedRow).Job_ExecutorPhone = Txt_JobExecutorPhone.Text
                ApartmentMaintenance(iSelectedRow).Job_Status = Cbo_MaintJobStatus.Text
                ApartmentMaintenance(iSelectedRow).Modulee = "APARTMENT"
                ApartmentMaintenance(iSelectedRow).Module_ID = iSelectedModuleID
                ApartmentMaintenance(iSelectedRow).Last_Updated = Now
                ' The flag makes RowsRemoved return at once while the grid is emptied, so clearing
                ' the grid removes no array entries.
                EventByPassFlag = True
                DGV_Jobs.Rows.Clear()
                EventByPassFlag = False

                ' The grid is rebuilt from the whole array so that the edited row shows its new
                ' status and summary. Rebuilt rows also get Maintenance_ID as a third value, while
                ' newly added rows get only status and summary.
                For Count = 0 To UBound(ApartmentMaintenance)
                    DGV_Jobs.Rows.Add(ApartmentMaintenance(Count).Job_Status, ApartmentMaintenance(Count).Job_Summary, ApartmentMaintenance(Count).Maintenance_ID)
                Next
            End If

            Cursor.Current = Cursors.Default
            ' Resetting iSelectedRow and the flag makes the next Add/Update append. The combo
            ' boxes keep their text so similar jobs can be entered quickly.
            Txt_JobSummary.Text = ""
            Rtx_JobDetails.Text = ""
            Txt_JobExecutor.Text = ""
            Txt_JobExecutorPhone.Text = ""
            Txt_JobCost.Text = ""
            DTP_JobStart.Value = Today
            DTP_JobEnd.Value = Today
            iSelectedRow = -1
            NewMainenanceJobFlag = True
        Catch ex As Exception
            Cursor.Current = Cursors.Default
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Putting a format on the Job Cost field
    ''' </summary>
    Private Sub Txt_JobCost_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txt_JobCost.LostFocus
        Try
            ' The typed cost is reformatted when focus leaves, and Add/Update stores this
            ' reformatted text as Job_Cost. A format error is only shown in a message box.
            Txt_JobCost.Text = Format(Txt_JobCost.Text, "standard")
        Catch ex As Exception
            Cursor.Current = Cursors.Default
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Putting a format on the Rent field
    ''' </summary>
    Private Sub Txt_Rent_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txt_Rent.LostFocus
        Try
            ' The formatted rent text is what AnalyzeApartment shows as current rent when the
            ' apartment has no rent records.
            Txt_Rent.Text = Format(Txt_Rent.Text, "standard")
        Catch ex As Exception
            Cursor.Current = Cursors.Default
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the analysis boxes and rental history for the apartment whose ID is iSelectedModuleID.
    ''' It opens DataBaseConnector if closed and closes each reader before running the next command.
    ''' On an error the message is shown, and the boxes already filled keep their values.
    ''' </summary>
    Private Sub AnalyzeApartment()
        Try
            Dim DBCommand As OleDbCommand
            Dim DBReader As OleDbDataReader
            Dim DBReader2 As OleDbDataReader
            Dim DBReader3 As OleDbDataReader
            Dim DBReader4 As OleDbDataReader
            Dim DBReader5 As OleDbDataReader
            Dim DBQuery As String
            Dim AvailableDays As Integer
            Dim RentedDays As Integer
            ' The boxes are emptied first so that a failing query does not leave the previous
            ' apartment's figures on screen.
            Txt_TotalRentReceived.Text = ""
            Txt_TotalAgentCommission.Text = ""
            Txt_TotalLegalFee.Text = ""

            Txt_TotalRentReceived.Text = ""
            Txt_TotalAgentCommission.Text = ""
            Txt_TotalLegalFee.Text = ""
            Txt_Occupancy.Text = ""
            Txt_CurrentRent.Text = ""

            DGV_RentalHistory.Rows.Clear()

            ' Yearly rent scales Current_Rent by Rent_Duration: Daily ×365, Weekly ×52, Monthly
            ' ×12, and any other value unchanged, so a weekly rent of 200 gives 10,400. The inner
            ' join with Rent means an apartment with no rent records returns no row.
            DBQuery = "SELECT Apartment.Apartment_ID, " &
                      "IIf([Apartment]![Rent_Duration]='Daily',[Apartment]![Current_Rent]*365,IIf([Apartment]![Rent_Duration]='Weekly',[Apartment]![Current_Rent]*52,IIf([Apartment]![Rent_Duration]='Monthly',[Apartment]![Current_Rent]*12,[Apartment]![Current_Rent]))) AS YearlyRent, " &
                      "Sum(Rent.Rent_Paid) AS TotalRentPaid, Sum(Rent.Agent_Commission) AS TotalAgentCommission, Sum(Rent.Legal_Fee) AS TotalLegalFee" &
                      " FROM Apartment INNER JOIN Rent ON Apartment.Apartment_ID = Rent.Apartment_ID" &
                      " GROUP BY Apartment.Apartment_ID, IIf([Apartment]![Rent_Duration]='Daily',[Apartment]![Current_Rent]*365,IIf([Apartment]![Rent_Duration]='Weekly',[Apartment]![Current_Rent]*52,IIf([Apartment]![Rent_Duration]='Monthly',[Apartment]![Current_Rent]*12,[Apartment]![Current_Rent])))" &
                      " HAVING (((Apartment.Apartment_ID)=" & iSelectedModuleID & "));"

            If DataBaseConnector.State = ConnectionState.Closed Then DataBaseConnector.Open()
            DBCommand = New OleDbCommand(DBQuery, DataBaseConnector)
            DBReader = DBCommand.ExecuteReader

            If DBReader.Read() = True Then
                Txt_CurrentRent.Text = Format(DBReader("YearlyRent"), "standard")
                Txt_TotalRentReceived.Text = Format(DBReader("TotalRentPaid"), "standard")
                Txt_TotalAgentCommission.Text = Format(DBReader("TotalAgentCommission"), "standard")
                Txt_TotalLegalFee.Text = Format(DBReader("TotalLegalFee"), "standard")
            Else
                ' With no rent rows, current rent falls back to the Txt_Rent text without any
                ' yearly scaling, and all totals show 0.00.
                Txt_CurrentRent.Text = Txt_Rent.Text
                Txt_TotalRentReceived.Text = Format(0, "standard")
                Txt_TotalAgentCommission.Text = Format(0, "standard")
                Txt_TotalLegalFee.Text = Format(0, "standard")
            End If

            DBReader.Close()


            ' Sums Job_Cost over maintenance rows whose Module_ID is this apartment and whose
            ' Module is 'APARTMENT'. Because of the inner join through Property, an apartment
            ' without a matching Property row gets 0.00.
            DBQuery = "SELECT [Apartment].[Apartment_ID], [Maintenance].[Module], Sum([Maintenance].[Job_Cost]) AS ApartmentMaintenanceCost" &
                        " FROM ([Property] INNER JOIN [Apartment] ON [Property].[Property_ID] = [Apartment].[Property_ID]) INNER JOIN [Maintenance] ON [Apartment].[Apartment_ID] = [Maintenance].[Module_ID]" &
                        " GROUP BY [Apartment].[Apartment_ID], [Maintenance].[Module]" &
                        " HAVING ((([Apartment].[Apartment_ID])=" & iSelectedModuleID & ") AND (([Maintenance].[Module])='APARTMENT'));"


            DBCommand = New OleDbCommand(DBQuery, DataBaseConnector)
            DBReader2 = DBCommand.ExecuteReader

            If DBReader2.Read() = True Then
                Txt_ApartmentMaintenanceCost.Text = Format(DBReader2("ApartmentMaintenanceCost"), "standard")
            Else
                Txt_ApartmentMaintenanceCost.Text = Format(0, "standard")
            End If

            DBReader2.Close()

            ' AvailableDays counts the days from the Rentable date to now, so a Rentable date 100
            ' days ago gives 100. It stays 0 if the apartment row is not found.
            DBQuery = "SELECT Apartment.Apartment_ID, DateDiff('d',[Apartment]![Rentable],Now()) AS AvailableDays FROM(Apartment) WHERE (((Apartment.Apartment_ID)=" & iSelectedModuleID & "));"

            DBCommand = New OleDbCommand(DBQuery, DataBaseConnector)
            DBReader3 = DBCommand.ExecuteReader
            AvailableDays = 0

            If DBReader3.Read() = True Then
                AvailableDays = DBReader3("AvailableDays")
            End If

            DBReader3.Close()

            ' A tenancy that has ended counts its days from start to end, and one still running
            ' counts from start to now; the results are summed. A finished 30-day tenancy plus one
            ' running for 20 days gives 50.
            DBQuery = "SELECT Apartment.Apartment_ID, Sum(IIf(CDate([Rent]![Tenancy_End])<CDate(Now()),DateDiff('d',[Rent]![Tenancy_Start],[Rent]![Tenancy_End]),DateDiff('d',[Rent]![Tenancy_Start],Now()))) AS RentedDays" &
                      " FROM Apartment INNER JOIN Rent ON Apartment.Apartment_ID = Rent.Apartment_ID" &
                      " GROUP BY Apartment.Apartment_ID HAVING(((Apartment.Apartment_ID) = " & iSelectedModuleID & ")) ORDER BY Apartment.Apartment_ID;"


            DBCommand = New OleDbCommand(DBQuery, DataBaseConnector)
            DBReader4 = DBCommand.ExecuteReader
            RentedDays = 0

            If DBReader4.Read() = True Then
                RentedDays = DBReader4("RentedDays")
            End If

            DBReader4.Close()

            ' Occupancy is rented days over available days, so 50 / 100 is shown as 50.00%. The
            ' zero check avoids dividing by zero, but a Rentable date in the future gives a
            ' negative percentage.
            If AvailableDays <> 0 Then
                Txt_Occupancy.Text = Format((RentedDays / AvailableDays), "Percent")
            Else
                Txt_Occupancy.Text = ""
            End If

            ' Rental history lists every tenancy of this apartment, newest Rent_ID first, with the
            ' tenant's other names and last name joined by a space.
            DBQuery = "SELECT Apartment.Apartment_ID, [Tenant]![Tenant_OtherNames] & ' ' & [Tenant]![Tenant_LastName] AS TenantName, Rent.Rent_Paid, Rent.Tenancy_Start, Rent.Tenancy_End, Rent.Rent_ID" &
                      " FROM Apartment INNER JOIN (Rent INNER JOIN Tenant ON Rent.Tenant_ID = Tenant.Tenant_ID) ON Apartment.Apartment_ID = Rent.Apartment_ID" &
                      " WHERE(((Apartment.Apartment_ID) = " & iSelectedModuleID & ")) ORDER BY Rent.Rent_ID DESC;"


            DBCommand = New OleDbCommand(DBQuery, DataBaseConnector)
            DBReader5 = DBCommand.ExecuteReader

            While DBReader5.Read() = True
                DGV_RentalHistory.Rows.Add(DBReader5("TenantName"), FormatDateTime(DBReader5("Tenancy_Start"), DateFormat.ShortDate), FormatDateTime(DBReader5("Tenancy_End"), DateFormat.ShortDate), Format(DBReader5("Rent_Paid"), "standard"))
            End While

            DBReader5.Close()
            DBCommand.Dispose()
            ' The connection is closed only after all five readers are closed, since they share
            ' it.
            DataBaseConnector.Close()
            Cursor.Current = Cursors.Default

        Catch ex As Exception
            Cursor.Current = Cursors.Default
            MsgBox(ex.Message)
        End Try

    End Sub


    ''' <summary>
    ''' Print apartment overview report
    ''' </summary>
    Private Sub Btn_Print_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Print.Click
        Try
            ' ShowDialog blocks this form until the overview report window is closed.
            Frm_Display_ApartmentOverviewReport.ShowDialog()
        Catch ex As Exception
            Cursor.Current = Cursors.Default
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Print apartment inventory report
    ''' </summary>
    Private Sub Btn_Print_Inventory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Print_Inventory.Click
        Try
            ' Opened modally like the overview report, so this form waits until the inventory
            ' report is closed.
            Frm_Display_ApartmentInventoryReport.ShowDialog()
        Catch ex As Exception
            Cursor.Current = Cursors.Default
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
