' Shows, edits, saves and deletes one apartment record in an OleDb database, keyed by
' iSelectedModuleID. Delete refuses any apartment with rent history. Otherwise it removes the
' apartment row along with its documents, inventory and maintenance jobs. Edit only unlocks the
' controls. Save validates them, updates the Apartment row, replaces the apartment's Document,
' Inventory and Maintenance rows from the grids and the ApartmentMaintenance array, and logs the
' status. When Save or Delete finishes, it clears the form, sets NewMainenanceJobFlag and closes
' the form, and every handler shows any exception in a message box.
Option Explicit On
Partial Public Class Frm_ViewModifyApartment
    Inherits System.Windows.Forms.Form

    'Entensible array to hold all Records for Maintenance

    Private Sub Btn_Delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Delete.Click
        Try
            ' Nothing happens unless Yes is chosen; DefaultButton2 makes No the default, so
            ' pressing Enter cancels the delete.
            Select Case MsgBox("Do you wish to delete '" & Txt_ApartmentName.Text & "'?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2)
                Case MsgBoxResult.Yes

                    Btn_Edit.Enabled = False
                    Btn_Delete.Enabled = False
                    Btn_Save.Enabled = True
                    Cursor.Current = Cursors.WaitCursor

                    ' The grouped count returns one row when the apartment has at least one Rent
                    ' row and no row at all otherwise; for example, two rents on apartment 7 give
                    ' the single row (7, 2).
                    Dim strSQL As String = "SELECT Rent.Apartment_ID, Count(Rent.Rent_ID) AS CountOfRent_ID FROM Rent GROUP BY Rent.Apartment_ID " & _
                                            "HAVING (((Rent.Apartment_ID)=" & iSelectedModuleID & "));"

                    ' The shared connection may be left open or closed by other handlers, so it is
                    ' opened only when closed; the same check recurs before most commands below.
                    If DataBaseConnector.State = ConnectionState.Closed Then DataBaseConnector.Open()

                    Dim DBCommand As OleDb.OleDbCommand = New OleDb.OleDbCommand(strSQL, DataBaseConnector)
                    Dim DBCommandReader As OleDb.OleDbDataReader = DBCommand.ExecuteReader
                    ' The loop acts as an If: reading any row means rental history exists, so the
                    ' buttons and cursor are restored, the reader and connection are closed, and
                    ' the handler leaves before anything is deleted.
                    While DBCommandReader.Read = True
                        MsgBox("Sorry apartment '" & Trim(Me.Txt_ApartmentName.Text) & _
                               "' cannot be deleted due to it's rental history.", MsgBoxStyle.Information)
                        Btn_Edit.Enabled = True
                        Btn_Delete.Enabled = True
                        Btn_Save.Enabled = False
                        Cursor.Current = Cursors.Default
                        DBCommandReader.Close()
                        DataBaseConnector.Close()
                        Exit Sub
                    End While
                    ' The reader has to be closed before the same connection can run the DELETE
                    ' commands that follow.
                    DBCommandReader.Close()
                    'Delete Related Apartmant
                    strSQL = "DELETE * FROM [Apartment] WHERE ([Apartment.Apartment_ID] =" & iSelectedModuleID & ");"
                    If DataBaseConnector.State = ConnectionState.Closed Then DataBaseConnector.Open()
                    ' Removes the apartment row itself, and the statements that follow clear its
                    ' dependents; each runs as its own command, so an exception part way leaves
                    ' the earlier deletions in place and skips the form reset below.
                    DBCommand = New OleDb.OleDbCommand(strSQL, DataBaseConnector)
                    DBCommand.ExecuteNonQuery()

                    'Delete Related Documents on Apartment
                    strSQL = "DELETE * FROM [Document] WHERE (([MODULE]='APARTMENT') AND ([Document.Module_ID] =" & iSelectedModuleID & "));"
                    ' Documents and maintenance jobs sit in tables shared with other modules and
                    ' told apart by the MODULE column, so the 'APARTMENT' filter leaves rows of
                    ' other modules with the same ID untouched.
                    DBCommand = New OleDb.OleDbCommand(strSQL, DataBaseConnector)
                    DBCommand.ExecuteNonQuery()

                    'Delete Related Inventory
                    strSQL = "DELETE * FROM [Inventory] WHERE ([Apartment_ID] =" & iSelectedModuleID & ");"
                    DBCommand = New OleDb.OleDbCommand(strSQL, DataBaseConnector)
                    DBCommand.ExecuteNonQuery()


                    'Delete Related Maintenance
                    strSQL = "DELETE * FROM [Maintenance] WHERE (([MODULE]='APARTMENT') AND ([Module_ID] =" & iSelectedModuleID & "));"
                    If DataBaseConnector.State = ConnectionState.Closed Then DataBaseConnector.Open()
                    DBCommand = New OleDb.OleDbCommand(strSQL, DataBaseConnector)
                    DBCommand.ExecuteNonQuery()

                    DataBaseConnector.Close()


                    ' Reaching this message means all four deletes ran without raising an
                    ' exception.
                    MsgBox("'" & Trim(Txt_ApartmentName.Text) & "' and all related Document/Inventory have been deleted successfully.", MsgBoxStyle.Information)

                    ' The controls are emptied and the ID reset to 0 before the form closes, so
                    ' nothing of the deleted apartment stays on it.
                    Me.Txt_ApartmentName.Text = ""
                    Txt_DocumentDescription.Text = ""
                    Txt_DocumentLocation.Text = ""
                    Txt_Rent.Text = ""
                    Rtx_ApartmentDescription.Text = ""
                    Rtx_Notes.Text = ""
                    DGV_Inventory.Rows.Clear()
                    DGV_Document.Rows.Clear()
                    Btn_Edit.Enabled = True
                    Btn_Delete.Enabled = True
                    Btn_Save.Enabled = False
                    iSelectedModuleID = 0
                    ' The same flag is set by Btn_Save_Click after a successful save.
                    NewMainenanceJobFlag = True
                    Me.Close()
                Case MsgBoxResult.No

            End Select

        Catch ex As Exception
            ' The wait cursor set above would otherwise stay on after the error message, so it is
            ' reset first.
            Cursor.Current = Cursors.Default
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Only switches the form into edit mode; no data is read or written until Btn_Save_Click. Edit
    ''' and Delete stay disabled while Save is enabled.
    ''' </summary>
    Private Sub Btn_Edit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Edit.Click
        Try
            Cursor.Current = Cursors.WaitCursor
            Btn_Edit.Enabled = False
            Btn_Delete.Enabled = False
            Btn_Save.Enabled = True

            Btn_Add.Enabled = True
            Btn_FileLocation.Enabled = True
            Cbo_Property.Enabled = True
            Txt_ApartmentName.ReadOnly = False
            Rtx_ApartmentDescription.ReadOnly = False
            ' The rich text boxes take the text box's background colour so they look editable once
            ' read-only is turned off.
            Rtx_ApartmentDescription.BackColor = Me.Txt_ApartmentName.BackColor
            Rtx_Notes.ReadOnly = False
            Rtx_Notes.BackColor = Me.Txt_ApartmentName.BackColor
            Txt_Rent.ReadOnly = False
            Cbo_RentDuration.Enabled = True
            Cbo_Agent.Enabled = True


            DGV_Document.ReadOnly = False
            ' Row header selection lets a whole row be picked and deleted by the user while its
            ' cells stay editable.
            DGV_Document.SelectionMode = DataGridViewSelectionMode.RowHeaderSelect
            DGV_Document.AllowUserToDeleteRows = True


            DGV_Inventory.ReadOnly = False
            DGV_Inventory.SelectionMode = DataGridViewSelectionMode.RowHeaderSelect 'This Enabled DeleteRows
            DGV_Inventory.AllowUserToDeleteRows = True
            ' With AllowUserToAddRows on, the grid keeps an empty new row at its end, which
            ' Btn_Save_Click leaves out when it writes the inventory.
            DGV_Inventory.AllowUserToAddRows = True


            Txt_DocumentDescription.ReadOnly = False
            Txt_DocumentLocation.ReadOnly = False

            Cbo_ApartmentStatus.Enabled = True

            Txt_JobSummary.ReadOnly = False
            Rtx_JobDetails.ReadOnly = False
            Rtx_JobDetails.BackColor = Drawing.Color.White
            Txt_JobExecutor.ReadOnly = False
            Txt_JobExecutorPhone.ReadOnly = False
            Txt_JobCost.ReadOnly = False
            ' The jobs grid stays read-only, so its cells cannot be typed into, but full-row
            ' selection with row deletion still lets the user remove a whole job row.
            DGV_Jobs.ReadOnly = True
            DGV_Jobs.SelectionMode = DataGridViewSelectionMode.FullRowSelect
            DGV_Jobs.AllowUserToDeleteRows = True
            Cbo_MaintJobStatus.Enabled = True
            Cbo_MaintType.Enabled = True
            Btn_AddUpdateJob.Enabled = True
            Btn_Clear.Enabled = True
            DTP_JobStart.Enabled = True
            DTP_JobEnd.Enabled = True

            Cursor.Current = Cursors.Default
        Catch ex As Exception
            Cursor.Current = Cursors.Default
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Btn_OpenDocument_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_OpenDocument.Click
        Try

            ' Column 1 of the current document row holds the file path, which Process.Start opens
            ' with the program the shell associates with it; with no current row or a missing
            ' file, the exception is shown by the Catch.
            Diagnostics.Process.Start(Trim(CStr(DGV_Document.Rows(DGV_Document.CurrentRow.Index).Cells(1).Value)))
        Catch ex As Exception
            Cursor.Current = Cursors.Default
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Btn_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Save.Click
        Try
            ' The checks run in control order; the first failure restores the cursor, focuses the
            ' offending control and leaves without touching the database.
            Cursor.Current = Cursors.WaitCursor
            'Validation
            If Trim(Cbo_Property.Text) = "" Then
                Cursor.Current = Cursors.Default
                MsgBox("Select a property from the list!.", MsgBoxStyle.OkOnly, "Invalid Entry")
                Cbo_Property.Focus()
                Exit Sub
            End If
            If Trim(Txt_ApartmentName.Text) = "" Then
                Cursor.Current = Cursors.Default
                MsgBox("Enter apartment name!.", MsgBoxStyle.OkOnly, "Invalid Entry")
                Txt_ApartmentName.Focus()
                Exit Sub
            Else
                ' The name is later spliced between single quotes in the UPDATE, so each
                ' apostrophe becomes a space; for example, "O'Neil Flat" is saved as "O Neil
                ' Flat".
                Me.Txt_ApartmentName.Text = _
                                 Replace(Me.Txt_ApartmentName.Text, "'", " ")
            End If

            If Trim(Rtx_ApartmentDescription.Text) = "" Then
                Cursor.Current = Cursors.Default
                MsgBox("Enter a description for the apartment!.", MsgBoxStyle.OkOnly, "Invalid Entry")
                Rtx_ApartmentDescription.Focus()
                Exit Sub
            Else
                ' The RTF is passed through ReplaceApostrophesInRtf before it is read back below
                ' as the description parameter, and the notes get the same treatment only when
                ' they have text.
                Rtx_ApartmentDescription.Rtf = _
                                  ReplaceApostrophesInRtf(Rtx_ApartmentDescription.Rtf)
            End If

            If Trim(Rtx_Notes.Text) <> "" Then
                Rtx_Notes.Rtf = _
                    ReplaceApostrophesInRtf(Rtx_Notes.Rtf)
            End If

            ' Only text that IsNumeric accepts passes, yet the value is still written below as
            ' quoted text rather than converted to a number.
            If Txt_Rent.Text = "" Or IsNumeric(Txt_Rent.Text) = False Then
                Cursor.Current = Cursors.Default
                MsgBox("Enter current rent for the apartment!.", MsgBoxStyle.OkOnly, "Invalid Entry")
                Txt_Rent.Focus()
                Exit Sub
            End If
            If Trim(Cbo_RentDuration.Text) = "" Then
                Cursor.Current = Cursors.Default
                MsgBox("Select rent duration from list!.", MsgBoxStyle.OkOnly, "Invalid Entry")
                Cbo_RentDuration.Focus()
                Exit Sub
            End If
            If Trim(Cbo_Agent.Text) = "" Then
                Cursor.Current = Cursors.Default
                MsgBox("Select agent from list!.", MsgBoxStyle.OkOnly, "Invalid Entry")
                Cbo_Agent.Focus()
                Exit Sub
            End If
            If Trim(Cbo_ApartmentStatus.Text) = "" Then
                Cursor.Current = Cursors.Default
                MsgBox("Select current status of apartment from list!.", MsgBoxStyle.OkOnly, "Invalid Entry")
                Cbo_ApartmentStatus.Focus()
                Exit Sub
            End If

            Dim strSQL As String = "SELECT [Property_ID] FROM [Property] where [Property_Name]=?;"
            If DataBaseConnector.State = ConnectionState.Closed Then DataBaseConnector.Open()
            Dim DBCommand As OleDb.OleDbCommand = New OleDb.OleDbCommand(strSQL, DataBaseConnector)
            DBCommand.Parameters.AddWithValue("@Property_Name", Cbo_Property.Text)
            Dim DBCommandReader As OleDb.OleDbDataReader = DBCommand.ExecuteReader
            ' Read is called without checking its result, so a property name with no match leaves
            ' the reader before any row and the Item call throws into Catch before any write; with
            ' several matches, the first row's ID is used.
            DBCommandReader.Read()
            Dim iPropertyID As Integer = CInt(DBCommandReader.Item("Property_ID"))
            DBCommandReader.Close()

            ' The agent is looked up the same way by company name, with the same behaviour when
            ' nothing matches.
            strSQL = "SELECT [Agent_ID] FROM [Agent] where [Agent_CompanyName]=?;"
            If DataBaseConnector.State = ConnectionState.Closed Then DataBaseConnector.Open()
            DBCommand = New OleDb.OleDbCommand(strSQL, DataBaseConnector)
            DBCommand.Parameters.AddWithValue("@Agent_CompanyName", Cbo_Agent.Text)
            Dim DBCommandReader2 As OleDb.OleDbDataReader = DBCommand.ExecuteReader
            DBCommandReader2.Read()
            Dim iAgentID As Integer = CInt(DBCommandReader2.Item("Agent_ID"))
            DBCommandReader2.Close()
            ' OleDb binds the ? markers by position, not by parameter name, so the four values
            ' added below must follow the order description, notes, rent duration, status. The
            ' other values are spliced in as text, with Now() and the date picker value in the
            ' current culture's format.
            strSQL = "UPDATE [Apartment] SET [Property_ID] = " & iPropertyID & _
                     ",[Apartment_Name] = '" & _
                             Txt_ApartmentName.Text & _
                             "', [Apartment_Description] = ? , [Apartment_Notes] = ? ,  [Current_Rent] = '" & _
                             Txt_Rent.Text & _
                             "', [Rent_Duration] = ?" & _
                             ", [Agent_ID] = " & iAgentID & _
                             ",[Last_Updated] = '" & _
                             Now() & _
                             "',[Apartment_Status] = ?" & _
                             ", [Rentable] ='" & _
                             Me.DTP_Rentable.Value & _
                             "'"

            ' Without this WHERE clause, the update would rewrite every apartment row.
            strSQL = strSQL & " WHERE ([Apartment_ID]=" & iSelectedModuleID & ");"

            If DataBaseConnector.State = ConnectionState.Closed Then DataBaseConnector.Open()


            '------------------------------------------------------------------------------
            'NB: To store rich text format code in OLEDatabase, parameterisation is essential.
            '------------------------------------------------------------------------------
            Dim DBCommand1 As OleDb.OleDbCommand = New OleDb.OleDbCommand(strSQL, DataBaseConnector)

            ' Sized to the RTF's own length so the whole markup is sent as one long Unicode text
            ' value.
            Dim DescriptionParameter As New OleDb.OleDbParameter("@Apartment_Description", OleDb.OleDbType.LongVarWChar, Len(Rtx_ApartmentDescription.Rtf), ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), vbNullString, DataRowVersion.Current, Rtx_ApartmentDescription.Rtf)
            DBCommand1.Parameters.Add(DescriptionParameter)
            Dim NotesParameter As New OleDb.OleDbParameter("@Apartment_Notes", OleDb.OleDbType.LongVarWChar, Len(Rtx_Notes.Rtf), ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), vbNullString, DataRowVersion.Current, Rtx_Notes.Rtf)
            DBCommand1.Parameters.Add(NotesParameter)
            ' Added after the two RTF parameters to fill the third and fourth ? markers.
            DBCommand1.Parameters.AddWithValue("@Rent_Duration", Cbo_RentDuration.Text)
            DBCommand1.Parameters.AddWithValue("@Apartment_Status", Cbo_ApartmentStatus.Text)
            DBCommand1.ExecuteNonQuery()


            'Delete Related Documents on Apartment
            strSQL = "DELETE * FROM [Document] WHERE (([Module]='APARTMENT') AND ([Document.Module_ID] =" & iSelectedModuleID & "));"
            ' Documents are replaced rather than merged: all of the apartment's rows are removed
            ' and every grid row is inserted again, so edits and deletions made in the grid carry
            ' over.
            DBCommand = New OleDb.OleDbCommand(strSQL, DataBaseConnector)
            DBCommand.ExecuteNonQuery()

            Dim sFields As String
            Dim sValues As String

            'Recreate All Documents
            For counter As Integer = 0 To DGV_Document.RowCount - 1
                ' Every grid row up to RowCount - 1 is inserted, and Convert.ToString turns an
                ' empty cell into an empty string.
                sFields = "([Document_Description],[Document_Location], [Module], [Module_ID] ,[Last_Updated])"
                sValues = "(?,?,'APARTMENT'," & _
                          iSelectedModuleID & ",'" & _
                           Now() & _
                            "');"

                strSQL = "INSERT INTO [Document] " & _
                         sFields & _
                         " VALUES " & _
                          sValues
                If DataBaseConnector.State = ConnectionState.Closed Then DataBaseConnector.Open()
                DBCommand = New OleDb.OleDbCommand(strSQL, DataBaseConnector)
                DBCommand.Parameters.AddWithValue("@Document_Description", Convert.ToString(DGV_Document.Rows(counter).Cells(0).Value))
                DBCommand.Parameters.AddWithValue("@Document_Location", Convert.ToString(DGV_Document.Rows(counter).Cells(1).Value))
                DBCommand.ExecuteNonQuery()

            Next

            'Delete Related Inventory
            strSQL = "DELETE * FROM [Inventory] WHERE ([Apartment_ID] =" & iSelectedModuleID & ");"
            DBCommand = New OleDb.OleDbCommand(strSQL, DataBaseConnector)
            DBCommand.ExecuteNonQuery()


            'Recreate All Inventory
            For counter As Integer = 0 To DGV_Inventory.RowCount - 2
                ' The loop stops at RowCount - 2 to leave out the grid's new row; three items plus
                ' the new row give RowCount 4 and inserts for rows 0 to 2.
                sFields = "([Inventory_Category],[Inventory_Description],  [Apartment_ID] ,[Last_Updated],[Condition])"

                sValues = "(?,?," & _
                          iSelectedModuleID & ",'" & _
                          Now() & _
                          "',?);"

                strSQL = "INSERT INTO [Inventory] " & _
                         sFields & _
                         " VALUES " & _
                          sValues
                If DataBaseConnector.State = ConnectionState.Closed Then DataBaseConnector.Open()
                DBCommand = New OleDb.OleDbCommand(strSQL, DataBaseConnector)
                DBCommand.Parameters.AddWithValue("@Inventory_Category", Convert.ToString(DGV_Inventory.Rows(counter).Cells(0).Value))
                DBCommand.Parameters.AddWithValue("@Inventory_Description", Convert.ToString(DGV_Inventory.Rows(counter).Cells(1).Value))
                DBCommand.Parameters.AddWithValue("@Condition", Convert.ToString(DGV_Inventory.Rows(counter).Cells(2).Value))
                DBCommand.ExecuteNonQuery()
            Next

            ' A status history row is added on every save, whether or not the status changed.
            strSQL = "INSERT INTO [StatusTracker] ([StatusTracker_Apartment_Status],[Apartment_ID], [StatusTracker_Date_Changed] ) VALUES (?," & _
                                        iSelectedModuleID & _
                                        ",'" & _
                                         Now() & _
                                        "')"

            If DataBaseConnector.State = ConnectionState.Closed Then DataBaseConnector.Open()
            DBCommand = New OleDb.OleDbCommand(strSQL, DataBaseConnector)
            DBCommand.Parameters.AddWithValue("@StatusTracker_Apartment_Status", Cbo_ApartmentStatus.Text)
            DBCommand.ExecuteNonQuery()

            'Delete Related Maintenance
            strSQL = "DELETE * FROM [Maintenance] WHERE (([MODULE]='APARTMENT') AND ([Module_ID] =" & iSelectedModuleID & "));"
            If DataBaseConnector.State = ConnectionState.Closed Then DataBaseConnector.Open()
            ' Jobs are replaced the same way, but from ApartmentMaintenance rather than from the
            ' grid's cells.
            DBCommand = New OleDb.OleDbCommand(strSQL, DataBaseConnector)
            DBCommand.ExecuteNonQuery()

            ' Grid row N and ApartmentMaintenance(N) are taken to be the same job, so the array
            ' needs at least DGV_Jobs.RowCount entries in grid order; otherwise the index throws
            ' into Catch after the earlier tables are already written.
            For counter As Integer = 0 To DGV_Jobs.RowCount - 1

                ' Job cost, dates, module ID and last-updated come from the array entry itself, so
                ' each job keeps its own timestamp and Module_ID instead of Now() and
                ' iSelectedModuleID.
                sFields = "([Maintenance_Type],[Job_Summary], [Job_Details], [Job_Cost] ,[Job_Start],[Job_End],[Job_Executor],[Job_ExecutorPhone],[Job_Status],[Module],[Module_ID],[Last_Updated])"
                sValues = "(?,?,?," & _
                          CStr(ApartmentMaintenance(counter).Job_Cost) & _
                          ",'" & _
                          CStr(ApartmentMaintenance(counter).Job_Start) & _
                          "','" & _
                          CStr(ApartmentMaintenance(counter).Job_End) & _
                          "',?,?,?,?," & _
                          ApartmentMaintenance(counter).Module_ID & _
                          ",'" & _
                          CStr(ApartmentMaintenance(counter).Last_Updated) & _
                          "');"

                strSQL = "INSERT INTO [Maintenance] " & _
                         sFields & _
                         " VALUES " & _
                          sValues
                If DataBaseConnector.State = ConnectionState.Closed Then DataBaseConnector.Open()
                DBCommand = New OleDb.OleDbCommand(strSQL, DataBaseConnector)

                ' If(x, "") substitutes an empty string for a Nothing field so each text parameter
                ' has a value; the seven parameters follow the order of the ? markers: type,
                ' summary, details, executor, phone, status, module.
                DBCommand.Parameters.AddWithValue("@Maintenance_Type", If(ApartmentMaintenance(counter).Maintenance_Type, ""))
                DBCommand.Parameters.AddWithValue("@Job_Summary", If(ApartmentMaintenance(counter).Job_Summary, ""))
                ' Job details are bound as long text sized by Len, which gives 0 for Nothing.
                Dim JobDetailsParameter As New OleDb.OleDbParameter("@Job_Details", OleDb.OleDbType.LongVarWChar, Len(ApartmentMaintenance(counter).Job_Details), ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), vbNullString, DataRowVersion.Current, ApartmentMaintenance(counter).Job_Details)
                DBCommand.Parameters.Add(JobDetailsParameter)
                DBCommand.Parameters.AddWithValue("@Job_Executor", If(ApartmentMaintenance(counter).Job_Executor, ""))
                DBCommand.Parameters.AddWithValue("@Job_ExecutorPhone", If(ApartmentMaintenance(counter).Job_ExecutorPhone, ""))
                DBCommand.Parameters.AddWithValue("@Job_Status", If(ApartmentMaintenance(counter).Job_Status, ""))
                DBCommand.Parameters.AddWithValue("@Module", If(ApartmentMaintenance(counter).Modulee, ""))

                DBCommand.ExecuteNonQuery()
            Next
            ' The connection is closed here only after every statement has succeeded, and the form
            ' is reset after that.
            DBCommand.Dispose()
            DataBaseConnector.Close()

            Cursor.Current = Cursors.Default
            MsgBox("'" & Txt_ApartmentName.Text & ": " & Cbo_Property.Text & "' updated", MsgBoxStyle.OkOnly, "Oga LandLord")

            ' Clears the apartment fields and grids and resets the job date pickers to today
            ' before the form closes.
            Txt_ApartmentName.Text = ""
            Rtx_ApartmentDescription.Text = ""
            Rtx_Notes.Text = ""
            Txt_DocumentDescription.Text = ""
            Txt_DocumentLocation.Text = ""
            Txt_Rent.Text = ""

            DGV_Inventory.Rows.Clear()
            DGV_Document.Rows.Clear()

            DTP_JobStart.Value = Today
            DTP_JobEnd.Value = Today

            NewMainenanceJobFlag = True

            ' Updates the status label on the launch pad form to show the apartment listing.
            Frm_LaunchPad.LblStatus.Visible = True
            Frm_LaunchPad.LblStatus.Text = "Apartment Listing"

            Me.Close()

        Catch ex As Exception
            Cursor.Current = Cursors.Default
            If DataBaseConnector.State = ConnectionState.Open Then DataBaseConnector.Close()
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub Btn_FileLocation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_FileLocation.Click
        Try
            ' The dialog starts in the process's current directory; choosing a file only fills
            ' Txt_DocumentLocation, and no document row is added here.
            Dim DialogBox As OpenFileDialog = New OpenFileDialog()
            DialogBox.InitialDirectory = System.Environment.CurrentDirectory
            If (DialogBox.ShowDialog() = Windows.Forms.DialogResult.OK) And (DialogBox.FileName <> String.Empty) _
                         Then
                Txt_DocumentLocation.Text = DialogBox.FileName
            End If
            DialogBox.Dispose()
        Catch ex As Exception
            Cursor.Current = Cursors.Default
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Copies the clicked row's description and path into the two document text boxes, and leaves
    ''' when there is no current row.
    ''' </summary>
    Private Sub DGV_Document_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DGV_Document.Click

        Try

            If Me.DGV_Document.CurrentRow Is Nothing OrElse CBool(Me.DGV_Document.CurrentRow.Index < 0) Then Exit Sub
            Me.Txt_DocumentDescription.Text = CStr(Me.DGV_Document.Rows(Me.DGV_Document.CurrentRow.Index).Cells(0).Value)
            Me.Txt_DocumentLocation.Text = CStr(Me.DGV_Document.Rows(Me.DGV_Document.CurrentRow.Index).Cells(1).Value)

        Catch ex As Exception
            Cursor.Current = Cursors.Default
            MsgBox(ex.Message)
        End Try
    End Sub


End Class
