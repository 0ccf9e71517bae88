' Shows one apartment record, chosen by iSelectedModuleID, in a locked form and lets document rows
' be staged in a grid. Loading clears every input and fills the property and agent lists. It then
' reads the apartment row, its inventory, its documents and its maintenance jobs through six
' queries on the shared DataBaseConnector, closing each reader before the next command runs.
' Maintenance jobs go both into DGV_Jobs and into the ApartmentMaintenance array, in the same
' order. Closing hands the status text back to Frm_LaunchPad's label, and adding a document
' changes only the grid, not the database.
Imports System.Data.OleDb
Partial Public Class Frm_ViewModifyApartment
    Inherits System.Windows.Forms.Form

    Private Sub Btn_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Close.Click
        Try
            ' Resets the launch pad's status label before closing, replacing the apartment and
            ' property names that Load wrote there.
            Frm_LaunchPad.LblStatus.Visible = True
            Frm_LaunchPad.LblStatus.Text = "Apartment Listing"
            Me.Close()
        Catch ex As Exception
            Windows.Forms.Cursor.Current = Cursors.Default
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Btn_Add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Add.Click
        ' Checks the two document boxes in order and stops at the first blank one, moving focus
        ' there. A row is appended to DGV_Document only when both boxes hold non-blank text, and
        ' nothing is written to the database here.
        Try


            If Trim(Txt_DocumentDescription.Text) = "" Then
                Windows.Forms.Cursor.Current = Cursors.Default
                MsgBox("Enter a description for the document!.", MsgBoxStyle.OkOnly, "Invalid Entry")
                Txt_DocumentDescription.Focus()
                Exit Sub
            Else
                ' Apostrophes become spaces, so "Owner's lease" becomes "Owner s lease". This runs
                ' before the location check, so the box keeps the changed text even if that check
                ' then fails. The location text is never altered.
                Txt_DocumentDescription.Text = Replace(Txt_DocumentDescription.Text, "'", " ")
            End If

            If Trim(Txt_DocumentLocation.Text) = "" Then
                Windows.Forms.Cursor.Current = Cursors.Default
                MsgBox("Select or Enter document location!.", MsgBoxStyle.OkOnly, "Invalid Entry")
                Txt_DocumentLocation.Focus()
                Exit Sub
            End If

            Windows.Forms.Cursor.Current = Cursors.WaitCursor
            ' Both values are trimmed as they enter the grid, in description-then-location order,
            ' the same column order Load uses for rows read from the Document table.
            DGV_Document.Rows.Add(Trim(Txt_DocumentDescription.Text), Trim(Txt_DocumentLocation.Text))

            Windows.Forms.Cursor.Current = Cursors.Default
            ' Both boxes are emptied only after a row was added, ready for the next document.
            Txt_DocumentDescription.Text = ""
            Txt_DocumentLocation.Text = ""
        Catch ex As Exception
            Windows.Forms.Cursor.Current = Cursors.Default
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Frm_ViewModifyApartment_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Every failure in this method falls to the single Catch block at the end, including a
        ' missing apartment row.
        Try
            Windows.Forms.Cursor.Current = Cursors.WaitCursor
            Txt_ApartmentName.Text = ""
            Txt_DocumentDescription.Text = ""
            Txt_DocumentLocation.Text = ""
            Txt_Rent.Text = ""
            Rtx_ApartmentDescription.Text = ""
            Rtx_Notes.Text = ""
            Txt_JobSummary.Text = ""
            Rtx_JobDetails.Text = ""
            Txt_JobExecutor.Text = ""
            Txt_JobExecutorPhone.Text = ""
            Txt_JobCost.Text = ""

            ' EventByPassFlag is true only while DGV_Jobs is cleared and is reset straight away.
            ' iSelectedRow and NewMainenanceJobFlag restart at -1 and True on every load.
            EventByPassFlag = True
            DGV_Jobs.Rows.Clear()
            EventByPassFlag = False
            iSelectedRow = -1
            NewMainenanceJobFlag = True
            Cbo_Property.Items.Clear()
            Dim SQLstring As String

            ' Only the names go into Cbo_Property, and the IDs are read but dropped. The
            ' apartment's property is later picked by setting the combo's Text to the name.
            SQLstring = "SELECT [Property_ID],[Property_Name] FROM [Property];"

            ' The connection is opened only when it is closed, so repeating this check before
            ' every command does no harm when it is already open.
            If DataBaseConnector.State = ConnectionState.Closed Then
                DataBaseConnector.Open()
            End If
            Dim DisplayCommand As OleDbCommand = New OleDbCommand(SQLstring, DataBaseConnector)
            Dim DisplayCommandReader As OleDbDataReader = DisplayCommand.ExecuteReader()

            While DisplayCommandReader.Read

                Cbo_Property.Items.Add(DisplayCommandReader("Property_Name"))

            End While
            ' Each reader is closed before the same connection runs its next command.
            DisplayCommandReader.Close()

            Cbo_Agent.Items.Clear()
            SQLstring = "SELECT [Agent_ID],[Agent_CompanyName] FROM [Agent];"
            If DataBaseConnector.State = ConnectionState.Closed Then
                DataBaseConnector.Open()
            End If
            Dim DisplayCommand2 As OleDbCommand = New OleDbCommand(SQLstring, DataBaseConnector)
            Dim DisplayCommandReader2 As OleDbDataReader = DisplayCommand2.ExecuteReader()

            While DisplayCommandReader2.Read

                Cbo_Agent.Items.Add(DisplayCommandReader2("Agent_CompanyName"))

            End While
            DisplayCommandReader2.Close()

            Dim Theindex As Integer
            Dim Value() As Char
            Dim RecordsRead As Integer
            Dim startIndex As Integer
            Dim bufferSize As Integer
            ' The apartment ID is concatenated into the SQL text. Because of the two inner joins,
            ' a row comes back only when its Property_ID and Agent_ID both match existing rows.
            SQLstring = "SELECT Apartment.Apartment_ID, Property.Property_Name, Apartment.Apartment_Name, Apartment.Apartment_Description, Apartment.Apartment_Notes, Apartment.Current_Rent, Apartment.Rent_Duration, Apartment.Agent_ID, Apartment.Last_Updated, " & _
                        "Agent.Agent_CompanyName, Apartment.Apartment_Status, Apartment.Rentable FROM " & _
                        "(Apartment INNER JOIN Property ON Apartment.Property_ID = Property.Property_ID) " & _
                        "INNER JOIN Agent ON Apartment.Agent_ID = Agent.Agent_ID WHERE (((Apartment.Apartment_ID)=" & iSelectedModuleID & "));"

            If DataBaseConnector.State = ConnectionState.Closed Then
                DataBaseConnector.Open()
            End If
            Dim DisplayCommand3 As OleDbCommand = New OleDbCommand(SQLstring, DataBaseConnector)
            DisplayCommandReader = DisplayCommand3.ExecuteReader()

            ' The result of Read is not checked. With no matching row, the column reads below
            ' throw and the Catch block shows the message.
            DisplayCommandReader.Read()

            Cbo_Property.Text = DisplayCommandReader("Property_Name")
            Txt_ApartmentName.Text = DisplayCommandReader("Apartment_Name")
            Frm_LaunchPad.LblStatus.Text = "View/Modify Apartment (" & Trim(DisplayCommandReader("Apartment_Name")) & " : " & DisplayCommandReader("Property_Name") & ")"


            Theindex = 3 'Column to get from SQL Datareader
            ' Column 3 is Apartment_Description, and its length sizes the buffer. A 120-character
            ' value gives ReDim Value(119), which is 120 slots, and GetChars copies all 120
            ' characters from offset 0. The text is assigned to .Rtf, so it must hold RTF markup.
            ' A DBNull value has no Length and falls into Catch.
            bufferSize = DisplayCommandReader(Theindex).length
            ReDim Value(bufferSize - 1)
            startIndex = 0
            RecordsRead = DisplayCommandReader.GetChars(Theindex, startIndex, Value, 0, Value.Length)
            Rtx_ApartmentDescription.Rtf = New String(Value)

            Theindex = 4 'Column to get from SQL Datareader
            ' Column 4, Apartment_Notes, goes through the same sizing and copy steps.
            bufferSize = DisplayCommandReader(Theindex).length
            ReDim Value(bufferSize - 1)
            startIndex = 0
            RecordsRead = DisplayCommandReader.GetChars(Theindex, startIndex, Value, 0, Value.Length)
            Rtx_Notes.Rtf = New String(Value)

            ' The Standard format adds thousands separators and two decimals, so 1250 shows as
            ' 1,250.00.
            Txt_Rent.Text = Format(DisplayCommandReader("Current_Rent"), "Standard")
            Cbo_RentDuration.Text = DisplayCommandReader("Rent_Duration")
            Cbo_Agent.Text = DisplayCommandReader("Agent_CompanyName")

            Cbo_ApartmentStatus.Text = DisplayCommandReader("Apartment_Status")
            ' Rentable is assigned straight to a DateTimePicker value, so the column must hold a
            ' date.
            DTP_Rentable.Value = DisplayCommandReader("Rentable")

            DisplayCommandReader.Close()

            DGV_Inventory.Rows.Clear()
            ' Inventory rows come sorted by category, and only category, description and condition
            ' reach the grid.
            SQLstring = "SELECT [Inventory_ID], [Inventory_Category],[Inventory_Description], [Apartment_ID], [Last_Updated], [Condition] FROM [Inventory] WHERE [Apartment_ID] =" & iSelectedModuleID & " ORDER BY Inventory.[Inventory_Category];"

            If DataBaseConnector.State = ConnectionState.Closed Then
                DataBaseConnector.Open()
            End If
            Dim DisplayCommand4 As OleDbCommand = New OleDbCommand(SQLstring, DataBaseConnector)
            DisplayCommandReader = DisplayCommand4.ExecuteReader()
            While DisplayCommandReader.Read
                DGV_Inventory.Rows.Add(DisplayCommandReader("Inventory_Category"), DisplayCommandReader("Inventory_Description"), DisplayCommandReader("Condition"))
            End While
            DisplayCommandReader.Close()



            DGV_Document.Rows.Clear()
            ' Documents are matched on Module_ID together with the Module text, so rows with the
            ' same ID under another module are left out.
            SQLstring = "SELECT [Document_ID], [Document_Description],[Document_Location], [Module], [Module_ID] ,[Last_Updated] FROM [Document] WHERE (([Module_ID] =" & iSelectedModuleID & ") AND ([Module]='Apartment'));"
            If DataBaseConnector.State = ConnectionState.Closed Then
                DataBaseConnector.Open()
            End If
            Dim DisplayCommand5 As OleDbCommand = New OleDbCommand(SQLstring, DataBaseConnector)
            DisplayCommandReader = DisplayCommand5.ExecuteReader()
            While DisplayCommandReader.Read
                DGV_Document.Rows.Add(DisplayCommandReader("Document_Description"), DisplayCommandReader("Document_Location"))
            End While
            DisplayCommandReader.Close()

            '*** Extract out job 
            SQLstring = "SELECT [Maintenance.Maintenance_ID], [Maintenance.Maintenance_Type], [Maintenance.Job_Summary], [Maintenance.Job_Details], [Maintenance.Job_Cost], " & _
    "[Maintenance.Job_Start], [Maintenance.Job_End], [Maintenance.Job_Executor], [Maintenance.Job_ExecutorPhone], [Maintenance.Job_Status], " & _
    "[Maintenance.Module], [Maintenance.Module_ID], [Maintenance.Last_Updated] FROM([Maintenance]) WHERE ((([Maintenance.Module])='APARTMENT') AND (([Maintenance.Module_ID])=" & iSelectedModuleID & ")) ORDER BY [Maintenance.Last_Updated] DESC;"

            If DataBaseConnector.State = ConnectionState.Closed Then
                DataBaseConnector.Open()
            End If

            Dim DisplayCommand6 As OleDbCommand = New OleDbCommand(SQLstring, DataBaseConnector)
            DisplayCommandReader = DisplayCommand6.ExecuteReader()
            ' The DESC order on Last_Updated puts the newest job first, so DGV_Jobs row 0 and
            ' ApartmentMaintenance(0) both hold the latest job.
            Dim ApartmentMaintenanceCount As Integer = 0

            While DisplayCommandReader.Read
                ' The array always keeps one spare slot while rows are read: before a row is
                ' stored the upper bound is count + 1, and after the count is bumped it is trimmed
                ' back to count. Each job is added to DGV_Jobs and to the array in the same pass,
                ' so grid row i and ApartmentMaintenance(i) describe the same job only while both
                ' are filled together in this loop.
                ReDim Preserve ApartmentMaintenance(ApartmentMaintenanceCount + 1)
                ApartmentMaintenance(ApartmentMaintenanceCount) = New Job_Class()
                ' The grid keeps Maintenance_ID in its third column, which links each grid row
                ' back to its database record.
                DGV_Jobs.Rows.Add(DisplayCommandReader("Maintenance.Job_Status"), DisplayCommandReader("Maintenance.Job_Summary"), DisplayCommandReader("Maintenance.Maintenance_ID"))
                'Add content to the new index.
                ApartmentMaintenance(ApartmentMaintenanceCount).Maintenance_ID = DisplayCommandReader("Maintenance.Maintenance_ID")
                ApartmentMaintenance(ApartmentMaintenanceCount).Maintenance_Type = DisplayCommandReader("Maintenance.Maintenance_Type")
                ApartmentMaintenance(ApartmentMaintenanceCount).Job_Summary = DisplayCommandReader("Maintenance.Job_Summary")
                ApartmentMaintenance(ApartmentMaintenanceCount).Job_Details = DisplayCommandReader("Maintenance.Job_Details")
                ApartmentMaintenance(ApartmentMaintenanceCount).Job_Cost = DisplayCommandReader("Maintenance.Job_Cost")
                ApartmentMaintenance(ApartmentMaintenanceCount).Job_Start = DisplayCommandReader("Maintenance.Job_Start")
                ApartmentMaintenance(ApartmentMaintenanceCount).Job_End = DisplayCommandReader("Maintenance.Job_End")
                ApartmentMaintenance(ApartmentMaintenanceCount).Job_Executor = DisplayCommandReader("Maintenance.Job_Executor")
                ApartmentMaintenance(ApartmentMaintenanceCount).Job_ExecutorPhone = DisplayCommandReader("Maintenance.Job_ExecutorPhone")
                ApartmentMaintenance(ApartmentMaintenanceCount).Job_Status = DisplayCommandReader("Maintenance.Job_Status")
                ApartmentMaintenance(ApartmentMaintenanceCount).Modulee = DisplayCommandReader("Maintenance.Module")
                ApartmentMaintenance(ApartmentMaintenanceCount).Module_ID = DisplayCommandReader("Maintenance.Module_ID")
                ApartmentMaintenance(ApartmentMaintenanceCount).Last_Updated = DisplayCommandReader("Maintenance.Last_Updated")
                ' The count is bumped only after every field of the row has been stored.
                ApartmentMaintenanceCount += 1
                ReDim Preserve ApartmentMaintenance(ApartmentMaintenanceCount)
            End While
            'ReDim Final Array for non-empty indexes 
            If ApartmentMaintenanceCount <> 0 Then
                ' With two jobs, the loop ends with upper bound 2 (three slots), and this trims it
                ' to upper bound 1, two slots. With no jobs the loop never runs, and
                ' ApartmentMaintenance keeps whatever it held before this load.
                ReDim Preserve ApartmentMaintenance(ApartmentMaintenanceCount - 1)
            End If
            'End of Extract out job history.

            DisplayCommandReader.Close()
            ' AnalyzeApartment runs after every reader is closed and before the connection is
            ' closed.
            AnalyzeApartment()
            Windows.Forms.Cursor.Current = Cursors.Default

            ' The connection is closed once loading ends, and the Catch block closes it the same
            ' way on failure.
            If DataBaseConnector.State = ConnectionState.Open Then
                DataBaseConnector.Close()
            End If

            ' Edit and Delete are turned on here, but the check at the end of the method makes the
            ' final choice for them.
            Btn_Edit.Enabled = True
            Btn_Delete.Enabled = True
            Btn_Save.Enabled = False
            Btn_Add.Enabled = False
            Btn_FileLocation.Enabled = False
            Cbo_Property.Enabled = False

            Txt_ApartmentName.ReadOnly = True
            Rtx_ApartmentDescription.ReadOnly = True
            ' The read-only rich text boxes take the text box's back colour so they match the
            ' other locked fields.
            Rtx_ApartmentDescription.BackColor = Txt_ApartmentName.BackColor

            Rtx_Notes.ReadOnly = True
            Rtx_Notes.BackColor = Txt_ApartmentName.BackColor

            Txt_Rent.ReadOnly = True

            Cbo_RentDuration.Enabled = False
            Cbo_Agent.Enabled = False
            ' All three grids become full-row-select and read-only, and row deletion is blocked.
            ' Only DGV_Inventory also blocks adding rows.
            DGV_Document.ReadOnly = True
            DGV_Document.SelectionMode = DataGridViewSelectionMode.FullRowSelect
            DGV_Document.AllowUserToDeleteRows = False
            DGV_Inventory.ReadOnly = True
            DGV_Inventory.SelectionMode = DataGridViewSelectionMode.FullRowSelect
            DGV_Inventory.AllowUserToDeleteRows = False
            DGV_Inventory.AllowUserToAddRows = False

            Cbo_ApartmentStatus.Enabled = False

            Txt_DocumentDescription.ReadOnly = True
            Txt_DocumentLocation.ReadOnly = True
            Txt_JobSummary.ReadOnly = True
            Rtx_JobDetails.ReadOnly = True
            Rtx_JobDetails.BackColor = Txt_ApartmentName.BackColor
            Txt_JobExecutor.ReadOnly = True
            Txt_JobExecutorPhone.ReadOnly = True
            Txt_JobCost.ReadOnly = True
            DGV_Jobs.ReadOnly = True
            DGV_Jobs.SelectionMode = DataGridViewSelectionMode.FullRowSelect
            DGV_Jobs.AllowUserToDeleteRows = False

            Cbo_MaintJobStatus.Enabled = False
            Cbo_MaintType.Enabled = False
            Btn_AddUpdateJob.Enabled = False
            Btn_Clear.Enabled = False
            DTP_JobStart.Enabled = False
            DTP_JobEnd.Enabled = False
            ' When bActivated is False and more than 30 days lie between the date
            ' GetDatefromProductID returns for the launch pad's product ID (with dashes removed)
            ' and today, Edit and Delete stay disabled. In every other case both are enabled.
            If bActivated = False And DateDiff(DateInterval.Day, GetDatefromProductID(Replace(Frm_LaunchPad.Lbl_ProductID.Text, "-", "")), Today) > 30 Then
                Btn_Delete.Enabled = False
                Btn_Edit.Enabled = False
            Else
                Btn_Delete.Enabled = True
                Btn_Edit.Enabled = True
            End If

        Catch ex As Exception
            ' The cursor is reset and the connection closed before the message shows, so a failed
            ' load leaves neither the wait cursor nor an open connection behind.
            Windows.Forms.Cursor.Current = Cursors.Default
            If DataBaseConnector.State = ConnectionState.Open Then
                DataBaseConnector.Close()
            End If
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
