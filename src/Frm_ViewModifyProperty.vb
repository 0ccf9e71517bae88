' Shows one property record, picked by the shared iSelectedModuleID, with its documents,
' maintenance jobs and a profitability summary, and lets the user edit or delete it. Load reads
' the property, document and maintenance rows through the shared DataBaseConnector, fills the
' grids, locks the inputs and then calls AnalyzeProperty, which reads the acquisition cost and
' date boxes and so must run after they are filled. Edit unlocks the inputs. Document and job
' changes then stay in memory until Save rewrites the property row and replaces all of its
' document and job rows. Those changes live in DGV_Document and in the PropertyMaintenance array,
' which is kept index for index with DGV_Jobs. Delete refuses while apartments reference the
' property; otherwise it removes the property with its documents and jobs and closes the form.
Imports System.Data.OleDb
Public Class Frm_ViewModifyProperty
    ''' <summary>
    ''' Index of the job row whose details are loaded into the job editor, or -1 when none is. The
    ''' grid click and key handlers set it. The add/update handler overwrites PropertyMaintenance at
    ''' this index when NewMainenanceJobFlag is False.
    ''' </summary>
    Dim iSelectedRow As Integer = -1
    ''' <summary>
    ''' In-memory copy of the property's maintenance jobs, kept so that element N describes row N of
    ''' DGV_Jobs. Load sizes it to the rows read, the add handler grows it, RowsRemoved shrinks it,
    ''' and Save inserts one Maintenance row per grid row from it. The grid shows only status,
    ''' summary and ID, so every other job field lives only here until saved.
    ''' </summary>
    Dim PropertyMaintenance(9) As Job_Class
    ''' <summary>
    ''' Set True only around DGV_Jobs.Rows.Clear so that DGV_Jobs_RowsRemoved returns at once.
    ''' Clearing the grid must not shift or shrink PropertyMaintenance, because the array is either
    ''' refilled afterwards or is the source the grid is redrawn from.
    ''' </summary>
    Dim EventByPassFlag As Boolean = False
    ''' <summary>
    ''' True means the next add/update click appends a new job. False, set when a job row is
    ''' selected, means the click replaces the job at iSelectedRow.
    ''' </summary>
    Dim NewMainenanceJobFlag As Boolean = True
#Region "Close Property"
    ''' <summary>
    ''' Puts the listing caption back on the launch pad status label before closing, since Load
    ''' replaced it with this property's name.
    ''' </summary>
    Private Sub Btn_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Close.Click
        Try
            Frm_LaunchPad.LblStatus.Visible = True
            Frm_LaunchPad.LblStatus.Text = "Property Listing"
            Me.Close()
        Catch Ex As Exception
            Windows.Forms.Cursor.Current = Cursors.Default
            MsgBox(Ex.Message)
        End Try
    End Sub
#End Region
    ''' <summary>
    ''' Rebuilds the whole form from the database for the property whose ID is in iSelectedModuleID.
    ''' It resets every input, reads the Property row, its Document rows and its Maintenance rows
    ''' newest first, and puts the form in view-only state. It then runs AnalyzeProperty and applies
    ''' the activation check. Any failure resets the cursor, closes the connection and shows the
    ''' message instead of raising it.
    ''' </summary>
    Private Sub Frm_ViewModifyProperty_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim SQL As String
            Dim Cmd As OleDbCommand
            Dim DataRead As OleDbDataReader
            Dim DocumentDataRead As OleDbDataReader
            Dim MaintenanceDataReader As OleDbDataReader
            Dim Lenth As Integer
            Dim MyCharArray As Char()

            ' Every field is blanked before the reads, so a read that fails part way leaves empty
            ' boxes rather than values from a property shown earlier.
            Txt_PropertyName.Text = ""
            Rtx_PropertyAddress.Text = ""
            Rtx_PropertyDescription.Text = ""

            DTP_AcquisitionDate.Value = Today
            Txt_AcquisitionCost.Text = ""

            DGV_Document.Rows.Clear()
            Txt_DocumentDescription.Text = ""
            Txt_DocumentLocation.Text = ""

            Txt_JobSummary.Text = ""
            Rtx_JobDetails.Text = ""
            Txt_JobExecutor.Text = ""
            Txt_JobExecutorPhone.Text = ""
            Txt_JobCost.Text = ""
            ' Clearing the job grid raises RowsRemoved. With the flag set, that handler leaves
            ' PropertyMaintenance alone, since the maintenance loop below refills the array from
            ' index 0.
            EventByPassFlag = True
            DGV_Jobs.Rows.Clear()
            EventByPassFlag = False
            ' Start with no job selected, so the first add/update click appends a job rather than
            ' overwriting one.
            iSelectedRow = -1
            NewMainenanceJobFlag = True

            Cursor.Current = Cursors.WaitCursor

            ' The ID is joined into the SQL text as a bare number, so iSelectedModuleID must hold
            ' the numeric Property_ID of an existing row. The result of Read is not checked; if no
            ' row matches, the first Item access throws and the Catch reports it.
            SQL = "SELECT [Property_ID],[Property_Name], [Property_Address],[Property_Description],[Acquisition_Date],[Acquisition_Cost],[Last_Updated] FROM [Property] WHERE [Property_ID] =" & iSelectedModuleID & ";"
            ' Opens the shared connection only if it is closed. The same object serves every query
            ' in this form and is closed again once the reads finish.
            If DataBaseConnector.State = ConnectionState.Closed Then DataBaseConnector.Open()
            Cmd = New OleDbCommand(SQL, DataBaseConnector)
            DataRead = Cmd.ExecuteReader
            DataRead.Read()

            Txt_PropertyName.Text = DataRead.Item("Property_Name")
            ' Puts the trimmed property name into the launch pad status label. Btn_Close and
            ' Btn_Save restore the listing caption.
            Frm_LaunchPad.LblStatus.Text = "View/Modify Property (" & Trim(DataRead.Item("Property_Name")) & ")"

            ' Address and description are stored as RTF markup. The field's character length sizes
            ' the buffer, and GetChars copies that many characters of column 2, from offset 0,
            ' into it. The RichTextBox therefore receives the full markup, not plain text. For a
            ' 1,200-character field the buffer runs from index 0 to 1199.
            Lenth = DataRead.Item(2).length
            ReDim MyCharArray(Lenth - 1)
            Dim StartIndex As Integer = 0
            Dim RecievedCharacterLenth As Integer

            RecievedCharacterLenth = DataRead.GetChars(2, StartIndex, MyCharArray, 0, MyCharArray.Length)
            Rtx_PropertyAddress.Rtf = New String(MyCharArray)

            ' Same read for column 3, the description. The buffer is redimensioned because the two
            ' fields usually differ in length.
            Lenth = DataRead.Item(3).length
            ReDim MyCharArray(Lenth - 1)
            StartIndex = 0

            RecievedCharacterLenth = DataRead.GetChars(3, StartIndex, MyCharArray, 0, MyCharArray.Length)
            Rtx_PropertyDescription.Rtf = New String(MyCharArray)
            DTP_AcquisitionDate.Value = DataRead.Item("Acquisition_Date")
            ' The Standard named format adds thousands separators and two decimals, so 2500000
            ' shows as 2,500,000.00. Save and AnalyzeProperty later turn this text back into a
            ' number.
            Txt_AcquisitionCost.Text = Format(DataRead.Item("Acquisition_Cost"), "Standard")

            ' Each reader is closed before the next ExecuteReader, because an OleDb connection
            ' allows only one open data reader at a time.
            DataRead.Close()

            'display associated documents
            SQL = "SELECT [Document_ID], [Document_Description],[Document_Location], [Module], [Module_ID] ,[Last_Updated] FROM [Document] WHERE (([Module]='PROPERTY') AND [Module_ID] =" & iSelectedModuleID & ");"
            If DataBaseConnector.State = ConnectionState.Closed Then DataBaseConnector.Open()
            Cmd = New OleDbCommand(SQL, DataBaseConnector)
            DocumentDataRead = Cmd.ExecuteReader

            ' The grid columns are description, location and Document_ID, in that order.
            ' Btn_OpenDocument and DGV_Document_Click read cells 0 and 1, and Save writes back
            ' only those two.
            While DocumentDataRead.Read()
                'load records into grid
                'the index corresponds to the index of the column in the database
                DGV_Document.Rows.Add(DocumentDataRead.Item("Document_Description"), DocumentDataRead.Item("Document_Location"), DocumentDataRead.Item("Document_ID"))
            End While

            DocumentDataRead.Close()

            'load maintenance
            SQL = "SELECT [Maintenance.Maintenance_ID], [Maintenance.Maintenance_Type], [Maintenance.Job_Summary], [Maintenance.Job_Details], [Maintenance.Job_Cost], [Maintenance.Job_Start], [Maintenance.Job_End], [Maintenance.Job_Executor], [Maintenance.Job_ExecutorPhone], [Maintenance.Job_Status], [Maintenance.Module], [Maintenance.Module_ID], [Maintenance.Last_Updated] FROM([Maintenance]) WHERE ((([Maintenance.Module])='PROPERTY') AND (([Maintenance.Module_ID])=" & iSelectedModuleID & ")) ORDER BY [Maintenance.Last_Updated] DESC;"

            ' Rows arrive newest first by Last_Updated, and that order becomes both the grid order
            ' and the PropertyMaintenance order.
            If DataBaseConnector.State = ConnectionState.Closed Then DataBaseConnector.Open()
            Cmd = New OleDbCommand(SQL, DataBaseConnector)
            MaintenanceDataReader = Cmd.ExecuteReader

            Dim Counter As Integer = 0
            While MaintenanceDataReader.Read()
                ' Grows the array one slot beyond the row being filled. Traced for two rows: the
                ' first pass sizes it to 0..1, fills 0, Counter becomes 1, and the ReDim after the
                ' increment keeps 0..1. The second pass sizes it to 0..2, fills 1, and Counter
                ' becomes 2. The trim after the loop then cuts it to 0..1, exactly two jobs.
                ReDim Preserve PropertyMaintenance(Counter + 1)
                PropertyMaintenance(Counter) = New Job_Class

                'load records into grid
                'the index corresponds to the index of the column in the datagrid
                DGV_Jobs.Rows.Add(MaintenanceDataReader.Item("Maintenance.Job_Status"), MaintenanceDataReader.Item("Maintenance.Job_Summary"), MaintenanceDataReader.Item("Maintenance.Maintenance_ID"))

                ' Every column is copied into the job object so the editor can show fields the
                ' grid does not, and so Save can rewrite the row without reading it again.
                ' Maintenance_ID is shown in the grid but Save does not insert it.
                PropertyMaintenance(Counter).Maintenance_ID = MaintenanceDataReader("Maintenance.Maintenance_ID")
                PropertyMaintenance(Counter).Maintenance_Type = MaintenanceDataReader("Maintenance.Maintenance_Type")
                PropertyMaintenance(Counter).Job_Summary = MaintenanceDataReader("Maintenance.Job_Summary")
                PropertyMaintenance(Counter).Job_Details = MaintenanceDataReader("Maintenance.Job_Details")
                PropertyMaintenance(Counter).Job_Cost = MaintenanceDataReader("Maintenance.Job_Cost")
                PropertyMaintenance(Counter).Job_Start = MaintenanceDataReader("Maintenance.Job_Start")
                PropertyMaintenance(Counter).Job_End = MaintenanceDataReader("Maintenance.Job_End")
                PropertyMaintenance(Counter).Job_Executor = MaintenanceDataReader("Maintenance.Job_Executor")
                PropertyMaintenance(Counter).Job_ExecutorPhone = MaintenanceDataReader("Maintenance.Job_ExecutorPhone")
                PropertyMaintenance(Counter).Job_Status = MaintenanceDataReader("Maintenance.Job_Status")
                PropertyMaintenance(Counter).Modulee = MaintenanceDataReader("Maintenance.Module")
                PropertyMaintenance(Counter).Module_ID = MaintenanceDataReader("Maintenance.Module_ID")
                PropertyMaintenance(Counter).Last_Updated = MaintenanceDataReader("Maintenance.Last_Updated")
                Counter = Counter + 1

                ReDim Preserve PropertyMaintenance(Counter)
            End While

            ' With no rows the loop never runs and the array keeps its current size. Otherwise
            ' this drops the spare slot added on the last pass.
            If Counter <> 0 Then ReDim Preserve PropertyMaintenance(Counter - 1)
            MaintenanceDataReader.Close()

            Cursor.Current = Cursors.Default
            ' Closed here even though AnalyzeProperty reopens it, so the connection is not left
            ' open between user actions.
            If DataBaseConnector.State = ConnectionState.Open Then DataBaseConnector.Close()
            ' View-only state: only Edit and Delete can act. Save, Add and the file chooser stay
            ' off until Btn_Edit_Click enables them.
            Btn_Edit.Enabled = True
            Btn_Delete.Enabled = True
            Btn_Save.Enabled = False
            Btn_Add.Enabled = False
            Btn_FileLocation.Enabled = False

            Txt_PropertyName.ReadOnly = True
            Rtx_PropertyAddress.ReadOnly = True
            ' The read-only RichTextBoxes take the read-only text box's background so all the
            ' fields look alike. Btn_Edit_Click sets them back to white.
            Rtx_PropertyAddress.BackColor = Txt_PropertyName.BackColor
            Rtx_PropertyDescription.ReadOnly = True
            Rtx_PropertyDescription.BackColor = Txt_PropertyName.BackColor
            DTP_AcquisitionDate.Enabled = False
            Txt_AcquisitionCost.ReadOnly = True

            DGV_Document.ReadOnly = True
            DGV_Document.SelectionMode = DataGridViewSelectionMode.FullRowSelect
            DGV_Document.AllowUserToDeleteRows = False

            Txt_DocumentDescription.ReadOnly = True
            Txt_DocumentLocation.ReadOnly = True

            Txt_JobSummary.ReadOnly = True
            Rtx_JobDetails.ReadOnly = True
            Rtx_JobDetails.BackColor = Txt_PropertyName.BackColor
            Txt_JobExecutor.ReadOnly = True
            Txt_JobExecutorPhone.ReadOnly = True
            Txt_JobCost.ReadOnly = True
            ' Job grid cells are not edited in place in either mode. Jobs change only through the
            ' editor fields and Btn_AddUpdateJob.
            DGV_Jobs.ReadOnly = True

            DGV_Jobs.AllowUserToDeleteRows = False

            Cbo_MaintJobStatus.Enabled = False
            Cbo_MaintType.Enabled = False
            Btn_AddUpdateJob.Enabled = False
            Btn_Clear.Enabled = False
            DTP_JobStart.Enabled = False
            DTP_JobEnd.Enabled = False

            'analyze property
            AnalyzeProperty()

            'check activation status
            If bActivated = False And DateDiff(DateInterval.Day, GetDatefromProductID(Replace(Frm_LaunchPad.Lbl_ProductID.Text, "-", "")),
                                               Today) > 30 Then
                ' If bActivated is False and more than 30 days have passed, Edit and Delete stay
                ' disabled and the form is view-only. The date is what GetDatefromProductID
                ' returns for the launch pad's product ID with its dashes removed. At 31 days the
                ' buttons are off; at exactly 30 they are on, as they are whenever bActivated is
                ' True.
                Btn_Delete.Enabled = False
                Btn_Edit.Enabled = False
            Else
                Btn_Delete.Enabled = True
                Btn_Edit.Enabled = True
            End If

        Catch Ex As Exception
            ' The error path mirrors the normal exit: default cursor, connection closed if open,
            ' message shown. The form stays open with whatever was filled before the failure.
            Cursor.Current = Cursors.Default
            If DataBaseConnector.State = ConnectionState.Open Then DataBaseConnector.Close()
            MsgBox(Ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the path in the current document row's location cell through the shell, which picks
    ''' the program associated with that file. With no current row, the CurrentRow access throws and
    ''' the message is shown.
    ''' </summary>
    Private Sub Btn_OpenDocument_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_OpenDocument.Click
        Try
            System.Diagnostics.Process.Start(Trim(DGV_Document.Rows(DGV_Document.CurrentRow.Index).Cells(1).Value))
        Catch Ex As Exception
            Cursor.Current = Cursors.Default
            MsgBox(Ex.Message)
        End Try
    End Sub
#Region "Delete Property"
    ''' <summary>
    ''' Asks for confirmation with No as the default button, then deletes the property only if no
    ''' apartment references it. The Property, Document and Maintenance rows are removed by three
    ''' separate commands on one open connection, outside any transaction. Afterwards the shared ID
    ''' is cleared and the form closes.
    ''' </summary>
    Private Sub Btn_Delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Delete.Click
        Try
            Dim SQL As String
            Dim Cmd As OleDbCommand
            Dim BDataReader As OleDbDataReader

            Select Case MsgBox("Do you wish to delete '" & Txt_PropertyName.Text & "'?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2)

                Case MsgBoxResult.Yes

                    Btn_Edit.Enabled = False
                    Btn_Delete.Enabled = False
                    Btn_Save.Enabled = True

                    'check property is not linked to apartments
                    SQL = "SELECT Property.Property_ID, Count(Apartment.Apartment_ID) AS CountOfApartment_ID FROM " & _
                        "Property INNER JOIN Apartment ON Property.Property_ID = Apartment.Property_ID " & _
                        "GROUP BY Property.Property_ID HAVING (((Property.Property_ID)=" & iSelectedModuleID & "));"
                    If DataBaseConnector.State = ConnectionState.Closed Then DataBaseConnector.Open()
                    Cmd = New OleDbCommand(SQL, DataBaseConnector)
                    BDataReader = Cmd.ExecuteReader

                    ' The inner join with GROUP BY returns a row only when at least one apartment
                    ' carries this Property_ID, so reading any row means the delete is refused.
                    ' The loop behaves as an If because it exits on its first pass, restoring the
                    ' buttons and closing the reader and connection first.
                    While BDataReader.Read
                        MsgBox("Sorry property '" & Trim(Txt_PropertyName.Text) & "' cannot be deleted as it is linked to apartments.",
                               MsgBoxStyle.Information)
                        Btn_Edit.Enabled = True
                        Btn_Delete.Enabled = True
                        Btn_Save.Enabled = False
                        Cursor.Current = Cursors.Default
                        BDataReader.Close()
                        DataBaseConnector.Close()
                        Exit Sub
                    End While
                    BDataReader.Close()

                    Cursor.Current = Cursors.WaitCursor

                    ' DELETE * is Access SQL syntax. The document and job deletes also filter on
                    ' Module='PROPERTY', because those tables hold rows for other modules too
                    ' (AnalyzeProperty reads APARTMENT jobs), and those rows can share the same
                    ' Module_ID numbers.
                    SQL = "DELETE * FROM [Property] WHERE ([Property.Property_ID] =" & iSelectedModuleID & ");"
                    If DataBaseConnector.State = ConnectionState.Closed Then DataBaseConnector.Open()
                    Cmd = New OleDbCommand(SQL, DataBaseConnector)
                    Cmd.ExecuteNonQuery()

                    'delete property related documents
                    SQL = "DELETE * FROM [Document] WHERE (([MODULE]='PROPERTY') AND ([Document.Module_ID] =" & iSelectedModuleID & "));"

                    ' The connection opened before the property delete is still open, so no state
                    ' check is made before this command.
                    Cmd = New OleDbCommand(SQL, DataBaseConnector)
                    Cmd.ExecuteNonQuery()
                    'delete property related jobs
                    SQL = "DELETE * FROM [Maintenance] WHERE (([MODULE]='PROPERTY') AND ([Module_ID] =" & iSelectedModuleID & "));"

                    If DataBaseConnector.State = ConnectionState.Closed Then DataBaseConnector.Open()
                    Cmd = New OleDbCommand(SQL, DataBaseConnector)
                    Cmd.ExecuteNonQuery()

                    DataBaseConnector.Close()
                    MsgBox("'" & Trim(Txt_PropertyName.Text) & "' and all related documents/jobs have been deleted successfully.",
                           MsgBoxStyle.Information)

                    Txt_PropertyName.Text = ""
                    Rtx_PropertyAddress.Text = ""
                    Rtx_PropertyDescription.Text = ""
                    DTP_AcquisitionDate.Value = Today
                    Txt_AcquisitionCost.Text = ""
                    DGV_Document.Rows.Clear()

                    Btn_Edit.Enabled = True
                    Btn_Delete.Enabled = True
                    Btn_Save.Enabled = False

                    ' Clears the shared selection, since the property it named no longer exists.
                    iSelectedModuleID = Nothing

                    NewMainenanceJobFlag = True
                    Me.Close()

                Case MsgBoxResult.No

            End Select

        Catch Ex As Exception
            Cursor.Current = Cursors.Default
            MsgBox(Ex.Message)
        End Try
    End Sub
#End Region
#Region "Edit Property Details"
    ''' <summary>
    ''' Switches the form from view to edit mode without touching any data. The document grid moves
    ''' to RowHeaderSelect and allows row deletion, so documents can be removed before Save. The job
    ''' grid stays read-only but also allows row deletion; each deletion raises
    ''' DGV_Jobs_RowsRemoved, which removes the matching jobs from PropertyMaintenance.
    ''' </summary>
    Private Sub Btn_Edit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Edit.Click
        Try
            Cursor.Current = Cursors.WaitCursor

            Btn_Edit.Enabled = False
            Btn_Delete.Enabled = False
            Btn_Save.Enabled = True
            Btn_Add.Enabled = True
            Btn_FileLocation.Enabled = True

            Txt_PropertyName.ReadOnly = False
            Rtx_PropertyAddress.ReadOnly = False
            Rtx_PropertyAddress.BackColor = Color.White
            Rtx_PropertyDescription.ReadOnly = False
            Rtx_PropertyDescription.BackColor = Color.White
            DTP_AcquisitionDate.Enabled = True
            Txt_AcquisitionCost.ReadOnly = False

            DGV_Document.ReadOnly = False
            DGV_Document.SelectionMode = DataGridViewSelectionMode.RowHeaderSelect
            DGV_Document.AllowUserToDeleteRows = True

            Txt_DocumentDescription.ReadOnly = False
            Txt_DocumentLocation.ReadOnly = False

            Txt_JobSummary.ReadOnly = False
            Rtx_JobDetails.ReadOnly = False
            Rtx_JobDetails.BackColor = Color.White
            Txt_JobExecutor.ReadOnly = False
            Txt_JobExecutorPhone.ReadOnly = False
            Txt_JobCost.ReadOnly = False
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

        Catch Ex As Exception
            Cursor.Current = Cursors.Default
            MsgBox(Ex.Message)
        End Try
    End Sub
#End Region
#Region "File Choose"
    ''' <summary>
    ''' Only fills the location box. A document reaches the grid through Btn_Add and the database
    ''' through Btn_Save. The dialog opens in the process's current directory and is disposed after
    ''' use, whatever the result.
    ''' </summary>
    Private Sub Btn_FileLocation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_FileLocation.Click
        Try
            Dim DocOpenFileDialog As New OpenFileDialog()
            DocOpenFileDialog.InitialDirectory = Environment.CurrentDirectory
            ' The chosen path is copied only when the user confirms and a file name is present.
            ' Cancelling leaves the box as it was.
            If DocOpenFileDialog.ShowDialog = Windows.Forms.DialogResult.OK And DocOpenFileDialog.FileName <> String.Empty Then Txt_DocumentLocation.Text = DocOpenFileDialog.FileName
            DocOpenFileDialog.Dispose()

        Catch Ex As Exception
            Cursor.Current = Cursors.Default
            MsgBox(Ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Adds a document to the grid only; its third cell, the ID, stays empty because Save does not
    ''' use it. Apostrophes in the description become spaces, so "Owner's deed" is added as "Owner s
    ''' deed". The location keeps its apostrophes, and both values are trimmed. The entry boxes are
    ''' then cleared for the next document.
    ''' </summary>
    Private Sub Btn_Add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Add.Click
        Try
            If Trim(Txt_DocumentDescription.Text) = "" Then
                Cursor.Current = Cursors.Default
                MsgBox("Enter a description for the document!.", MsgBoxStyle.OkOnly, "Invalid Entry")
                Txt_DocumentDescription.Focus()
                Exit Sub
            Else
                Txt_DocumentDescription.Text = Replace(Txt_DocumentDescription.Text, "'", " ")
            End If

            If Trim(Txt_DocumentLocation.Text) = "" Then
                Cursor.Current = Cursors.Default
                MsgBox("Select or Enter document location!.", MsgBoxStyle.OkOnly, "Invalid Entry")
                Txt_DocumentLocation.Focus()
                Exit Sub
            End If

            Cursor.Current = Cursors.WaitCursor
            DGV_Document.Rows.Add(Trim(Txt_DocumentDescription.Text), Trim(Txt_DocumentLocation.Text))
            Cursor.Current = Cursors.Default

            Txt_DocumentDescription.Text = ""
            Txt_DocumentLocation.Text = ""

        Catch Ex As Exception
            Cursor.Current = Cursors.Default
            MsgBox(Ex.Message)
        End Try
    End Sub
#End Region
#Region "Save Property Details"
    ''' <summary>
    ''' Writes the edited property back, then replaces its documents and jobs rather than updating
    ''' them. All Document and Maintenance rows for this property are deleted, and one row is
    ''' inserted per grid row. The steps run as separate commands with no transaction. Each
    ''' validation failure resets the cursor, focuses the field and stops before any write.
    ''' </summary>
    Private Sub Btn_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Save.Click
        Try
            Dim SQL As String
            Dim Cmd As OleDbCommand
            Dim I As Integer
            Dim Address As OleDbParameter
            Dim Description As OleDbParameter
            Dim SQLColumnNames As String
            Dim SQLColumnValues As String

            Cursor.Current = Cursors.WaitCursor

            'validate textboxes for correct data entry
            If Txt_PropertyName.Text = "" Then
                Cursor.Current = Cursors.Default
                MsgBox("Enter property name!.", MsgBoxStyle.OkOnly, "Invalid Entry")
                Txt_PropertyName.Focus()
                Exit Sub
            Else
                ' Apostrophes in the name become spaces before the update. The address and
                ' description markup is instead passed through ReplaceApostrophesInRtf and
                ' assigned back, so the saved text is whatever that function returns.
                Txt_PropertyName.Text = Replace(Txt_PropertyName.Text, "'", " ")
            End If

            If Rtx_PropertyAddress.Text = "" Then
                Cursor.Current = Cursors.Default
                MsgBox("Enter property address!.", MsgBoxStyle.OkOnly, "Invalid Entry")
                Rtx_PropertyAddress.Focus()
                Exit Sub
            Else
                Rtx_PropertyAddress.Rtf = ReplaceApostrophesInRtf(Rtx_PropertyAddress.Rtf)
            End If

            If Rtx_PropertyDescription.Text = "" Then
                Cursor.Current = Cursors.Default
                MsgBox("Enter property description!.", MsgBoxStyle.OkOnly, "Invalid Entry")
                Rtx_PropertyDescription.Focus()
                Exit Sub
            Else
                Rtx_PropertyDescription.Rtf = ReplaceApostrophesInRtf(Rtx_PropertyDescription.Rtf)
            End If

            If Not IsDate(DTP_AcquisitionDate.Value) Then
                Cursor.Current = Cursors.Default
                MsgBox("Enter acquisition date using the format 02-November-2010!.", MsgBoxStyle.OkOnly, "Invalid Entry")
                DTP_AcquisitionDate.Focus()
                Exit Sub
            End If

            ' The cost must be non-empty and pass IsNumeric. Text already formatted by the
            ' LostFocus handler, such as 1,250,000.00, still passes, because IsNumeric accepts the
            ' current culture's group separators.
            If Txt_AcquisitionCost.Text = "" Or Not IsNumeric(Txt_AcquisitionCost.Text) Then
                Cursor.Current = Cursors.Default
                MsgBox("Enter acquisition cost!.", MsgBoxStyle.OkOnly, "Invalid Entry")
                Txt_AcquisitionCost.Focus()
                Exit Sub
            End If

            ' OleDb ignores parameter names and binds by position, so the three Add calls below
            ' must stay in the order of the three ? marks: name, address, description. Date, cost
            ' and update time go into the SQL text as strings in the current culture's format.
            SQL = "UPDATE [Property] SET [Property_Name] = ?, [Property_Address] = ? , [Property_Description] = ? ," & _
                "  [Acquisition_Date] = '" & DTP_AcquisitionDate.Value & "', [Acquisition_Cost] = '" & Txt_AcquisitionCost.Text & "'," & _
                " [Last_Updated] = '" & Now & "'"
            SQL &= " WHERE ([Property_ID]=" & iSelectedModuleID & ");"

            If DataBaseConnector.State = ConnectionState.Closed Then DataBaseConnector.Open()
            Cmd = New OleDbCommand(SQL, DataBaseConnector)
            Cmd.Parameters.AddWithValue("@Property_Name", Txt_PropertyName.Text)

            'longtexts(ole object) are more reliably saved when parameterised compared to textboxing them
            Address = New OleDbParameter("@Property_Address", OleDbType.LongVarWChar, Len(Rtx_PropertyAddress.Rtf), ParameterDirection.Input, False, 0, 0, Nothing, DataRowVersion.Current, Rtx_PropertyAddress.Rtf)
            Cmd.Parameters.Add(Address)

            Description = New OleDbParameter("@Property_Description", OleDbType.LongVarWChar, Len(Rtx_PropertyDescription.Rtf), ParameterDirection.Input, False, 0, 0, Nothing, DataRowVersion.Current, Rtx_PropertyDescription.Rtf)
            Cmd.Parameters.Add(Description)

            Cmd.ExecuteNonQuery()

            'delete documents
            SQL = "DELETE * FROM [Document] WHERE (([MODULE]='PROPERTY') AND ([Document.Module_ID] =" & iSelectedModuleID & "));"

            ' Every stored document for the property is removed here, and the grid is the only
            ' source for the rows inserted next. A document deleted from the grid in edit mode
            ' therefore disappears, and an unchanged one is inserted again as a new row.
            If DataBaseConnector.State = ConnectionState.Closed Then DataBaseConnector.Open()
            Cmd = New OleDbCommand(SQL, DataBaseConnector)
            Cmd.ExecuteNonQuery()

            'insert documents
            For I = 0 To DGV_Document.RowCount - 1
                ' Each insert binds description and location as positional parameters. Module is
                ' fixed to PROPERTY and Module_ID is the current property, so the rows link back
                ' exactly the way Load reads them.
                SQLColumnNames = "([Document_Description],[Document_Location], [Module], [Module_ID] ,[Last_Updated])"
                SQLColumnValues = "(?,?,'PROPERTY'," & iSelectedModuleID & ",'" & Now & "');"
                SQL = "INSERT INTO [Document] " & SQLColumnNames & " VALUES " & SQLColumnValues

                If DataBaseConnector.State = ConnectionState.Closed Then DataBaseConnector.Open()
                Cmd = New OleDbCommand(SQL, DataBaseConnector)
                ' Appending "" turns a cell value of Nothing into an empty string, so each
                ' parameter always carries a string value.
                Cmd.Parameters.AddWithValue("@Document_Description", DGV_Document.Rows(I).Cells(0).Value & "")
                Cmd.Parameters.AddWithValue("@Document_Location", DGV_Document.Rows(I).Cells(1).Value & "")
                Cmd.ExecuteNonQuery()
            Next

            'delete property related jobs
            SQL = "DELETE * FROM [Maintenance] WHERE (([MODULE]='PROPERTY') AND ([Module_ID] =" & iSelectedModuleID & "));"

            If DataBaseConnector.State = ConnectionState.Closed Then DataBaseConnector.Open()
            Cmd = New OleDbCommand(SQL, DataBaseConnector)
            Cmd.ExecuteNonQuery()

            ' Job cost, start and end go into the SQL text, with the dates quoted. The seven ?
            ' marks take, in order, type, summary, details, executor, phone, status and module,
            ' matching the Add calls below. Module_ID comes from the job object, not from
            ' iSelectedModuleID.
            For I = 0 To DGV_Jobs.RowCount - 1
                SQLColumnNames = "([Maintenance_Type],[Job_Summary], [Job_Details], [Job_Cost] ,[Job_Start],[Job_End],[Job_Executor],[Job_ExecutorPhone],[Job_Status],[Module],[Module_ID],[Last_Updated])"
                SQLColumnValues = "(?,?,?," & PropertyMaintenance(I).Job_Cost & ",'" & PropertyMaintenance(I).Job_Start & "','" & PropertyMaintenance(I).Job_End & "',?,?,?,?," & PropertyMaintenance(I).Module_ID & ",'" & Now & "');"
                SQL = "INSERT INTO [Maintenance] " & SQLColumnNames & " VALUES " & SQLColumnValues

                If DataBaseConnector.State = ConnectionState.Closed Then DataBaseConnector.Open()
                Cmd = New OleDbCommand(SQL, DataBaseConnector)
                Cmd.Parameters.AddWithValue("@Maintenance_Type", PropertyMaintenance(I).Maintenance_Type)
                Cmd.Parameters.AddWithValue("@Job_Summary", PropertyMaintenance(I).Job_Summary)
                Dim MaintenanceDetails As OleDbParameter
                MaintenanceDetails = New OleDbParameter("@Job_Details", OleDbType.LongVarWChar, Len(PropertyMaintenance(I).Job_Details), ParameterDirection.Input, False, 0, 0, Nothing, DataRowVersion.Current, PropertyMaintenance(I).Job_Details)
                Cmd.Parameters.Add(MaintenanceDetails)
                Cmd.Parameters.AddWithValue("@Job_Executor", PropertyMaintenance(I).Job_Executor)
                Cmd.Parameters.AddWithValue("@Job_ExecutorPhone", PropertyMaintenance(I).Job_ExecutorPhone)
                Cmd.Parameters.AddWithValue("@Job_Status", PropertyMaintenance(I).Job_Status)
                Cmd.Parameters.AddWithValue("@Module", PropertyMaintenance(I).Modulee)
                Cmd.ExecuteNonQuery()

            Next

            'close connection
            DataBaseConnector.Close()

            Cursor.Current = Cursors.Default
            MsgBox("'" & Txt_PropertyName.Text & "' updated", MsgBoxStyle.OkOnly, "Oga LandLord")
            Txt_PropertyName.Text = ""
            Rtx_PropertyAddress.Text = ""
            Rtx_PropertyDescription.Text = ""
            DTP_AcquisitionDate.Value = Today
            Txt_AcquisitionCost.Text = ""
            DGV_Document.Rows.Clear()
            ' The reset and the launch pad caption mirror Btn_Close, so the listing view looks the
            ' same however this form was left.
            NewMainenanceJobFlag = True

            Frm_LaunchPad.LblStatus.Visible = True
            Frm_LaunchPad.LblStatus.Text = "Property Listing"
            Me.Close()

        Catch Ex As Exception
            Cursor.Current = Cursors.Default
            MsgBox(Ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Copies the clicked document's description and location into the entry boxes. The grid row
    ''' itself is not changed, so editing the boxes and pressing Add creates a second row instead of
    ''' altering this one.
    ''' </summary>
    Private Sub DGV_Document_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DGV_Document.Click
        Try

            If DGV_Document.CurrentRow IsNot Nothing AndAlso DGV_Document.CurrentRow.Index >= 0 Then
                Txt_DocumentDescription.Text = DGV_Document.Rows(DGV_Document.CurrentRow.Index).Cells(0).Value
                Txt_DocumentLocation.Text = DGV_Document.Rows(DGV_Document.CurrentRow.Index).Cells(1).Value
            End If
        Catch Ex As Exception
            Cursor.Current = Cursors.Default
            MsgBox(Ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Validates the job editor and, depending on NewMainenanceJobFlag, either appends a new job or
    ''' replaces the selected one. Type, status, summary, details, executor and cost are required;
    ''' the phone is optional. Apostrophes in the text fields become spaces. Nothing is written to
    ''' the database here; Save does that. On success the text fields are cleared and the editor
    ''' returns to new-job mode, while type, status and dates keep their values.
    ''' </summary>
    Private Sub Btn_AddJob_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_AddUpdateJob.Click
        Try
            Dim RowsCount As Integer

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
                Txt_JobSummary.Text = Replace(Txt_JobSummary.Text, "'", " ")
            End If

            If Trim(Rtx_JobDetails.Text) = "" Then
                Cursor.Current = Cursors.Default
                MsgBox("Enter job details!.", MsgBoxStyle.OkOnly, "Invalid Entry")
                Rtx_JobDetails.Focus()
                Exit Sub
            Else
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

            'optional number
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
                'new job
                DGV_Jobs.Rows.Add(Trim(Cbo_MaintJobStatus.Text), Trim(Txt_JobSummary.Text))

                ' RowsCount is read after the add, so the new job goes to index RowsCount - 1.
                ' With three jobs already listed, the grid now has four rows and the array is
                ' resized to 0..3 with the new job at 3. This keeps the pairing only if the array
                ' and grid had the same length before the add.
                RowsCount = DGV_Jobs.Rows.Count 'value obtained after the row is added

                ReDim Preserve PropertyMaintenance(RowsCount - 1)

                PropertyMaintenance(RowsCount - 1) = New Job_Class
                PropertyMaintenance(RowsCount - 1).Maintenance_Type = Cbo_MaintType.Text
                PropertyMaintenance(RowsCount - 1).Job_Summary = Txt_JobSummary.Text
                ' Details are stored as RTF rather than plain text, so selecting the row again
                ' restores its formatting in the editor.
                PropertyMaintenance(RowsCount - 1).Job_Details = Rtx_JobDetails.Rtf
                PropertyMaintenance(RowsCount - 1).Job_Cost = Txt_JobCost.Text
                PropertyMaintenance(RowsCount - 1).Job_Start = DTP_JobStart.Value
                PropertyMaintenance(RowsCount - 1).Job_End = DTP_JobEnd.Value
                PropertyMaintenance(RowsCount - 1).Job_Executor = Txt_JobExecutor.Text
                PropertyMaintenance(RowsCount - 1).Job_ExecutorPhone = Txt_JobExecutorPhone.Text
                PropertyMaintenance(RowsCount - 1).Job_Status = Cbo_MaintJobStatus.Text
                PropertyMaintenance(RowsCount - 1).Modulee = "PROPERTY"
                ' Module and Module_ID tie the new job to this property; Save writes both back
                ' into the inserted row.
                PropertyMaintenance(RowsCount - 1).Module_ID = iSelectedModuleID
                PropertyMaintenance(RowsCount - 1).Last_Updated = Now

            Else
                'update existing job
                PropertyMaintenance(iSelectedRow) = New Job_Class
                ' The selected slot gets a new job object built from the editor fields. Anything
                ' not set here, such as Maintenance_ID, is not carried over from the object it
                ' replaces.
                PropertyMaintenance(iSelectedRow).Maintenance_Type = Cbo_MaintType.Text
                PropertyMaintenance(iSelectedRow).Job_Summary = Txt_JobSummary.Text

                PropertyMaintenance(iSelectedRow).Job_Details = Rtx_JobDetails.Rtf

                PropertyMaintenance(iSelectedRow).Job_Cost = Txt_JobCost.Text
                PropertyMaintenance(iSelectedRow).Job_Start = DTP_JobStart.Value
                PropertyMaintenance(iSelectedRow).Job_End = DTP_JobEnd.Value
                PropertyMaintenance(iSelectedRow).Job_Executor = Txt_JobExecutor.Text
                PropertyMaintenance(iSelectedRow).Job_ExecutorPhone = Txt_JobExecutorPhone.Text
                PropertyMaintenance(iSelectedRow).Job_Status = Cbo_MaintJobStatus.Text
                PropertyMaintenance(iSelectedRow).Modulee = "PROPERTY"
                PropertyMaintenance(iSelectedRow).Module_ID = iSelectedModuleID
                PropertyMaintenance(iSelectedRow).Last_Updated = Now

                ' The grid is redrawn from the array so the edited status and summary appear. The
                ' flag stops Clear from triggering the shift in DGV_Jobs_RowsRemoved, which would
                ' otherwise remove jobs from the very array being redrawn.
                EventByPassFlag = True
                DGV_Jobs.Rows.Clear()
                EventByPassFlag = False

                ' Rows are added again in array order, so grid row N still matches element N.
                For Index = 0 To UBound(PropertyMaintenance)
                    DGV_Jobs.Rows.Add(PropertyMaintenance(Index).Job_Status, PropertyMaintenance(Index).Job_Summary, PropertyMaintenance(Index).Maintenance_ID)
                Next

            End If

            Cursor.Current = Cursors.Default
            'clear text boxes
            Txt_JobSummary.Text = ""
            Rtx_JobDetails.Text = ""
            Txt_JobExecutor.Text = ""
            Txt_JobExecutorPhone.Text = ""
            Txt_JobCost.Text = ""
            iSelectedRow = -1
            NewMainenanceJobFlag = True

        Catch Ex As Exception
            Cursor.Current = Cursors.Default
            MsgBox(Ex.Message)
        End Try
    End Sub

#End Region
#Region "On Lost Focus Events"
    ''' <summary>
    ''' Applies the Standard named format to the typed cost when focus leaves the box. The job
    ''' selection handlers format a stored cost the same way when they show it.
    ''' </summary>
    Private Sub Txt_JobCost_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txt_JobCost.LostFocus
        Try
            Txt_JobCost.Text = Format(Txt_JobCost.Text, "standard")
        Catch Ex As Exception
            Cursor.Current = Cursors.Default
            MsgBox(Ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same formatting for the acquisition cost. AnalyzeProperty and the yield and break-even sums
    ''' turn this text back into a number.
    ''' </summary>
    Private Sub Txt_AcquisitionCost_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txt_AcquisitionCost.LostFocus
        Try
            Txt_AcquisitionCost.Text = Format(Txt_AcquisitionCost.Text, "standard")
        Catch Ex As Exception
            Cursor.Current = Cursors.Default
            MsgBox(Ex.Message)
        End Try
    End Sub
#End Region
#Region "Datagrid Events"
    ''' <summary>
    ''' Loads the job at the grid's current row index from PropertyMaintenance into the editor,
    ''' stores that index in iSelectedRow and switches to update mode. With no current row the
    ''' editor stays in new-job mode. The lookup depends on grid and array order matching.
    ''' </summary>
    Private Sub DGV_Jobs_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGV_Jobs.CellClick
        Try

            If DGV_Jobs.CurrentRow IsNot Nothing AndAlso DGV_Jobs.CurrentRow.Index >= 0 Then
                'display selected job
                iSelectedRow = DGV_Jobs.CurrentRow.Index

                Cbo_MaintType.Text = PropertyMaintenance(DGV_Jobs.CurrentRow.Index).Maintenance_Type
                Txt_JobSummary.Text = PropertyMaintenance((DGV_Jobs.CurrentRow.Index)).Job_Summary
                Rtx_JobDetails.Rtf = PropertyMaintenance((DGV_Jobs.CurrentRow.Index)).Job_Details
                Txt_JobCost.Text = Format(PropertyMaintenance((DGV_Jobs.CurrentRow.Index)).Job_Cost, "standard")
                DTP_JobStart.Value = PropertyMaintenance((DGV_Jobs.CurrentRow.Index)).Job_Start
                DTP_JobEnd.Value = PropertyMaintenance((DGV_Jobs.CurrentRow.Index)).Job_End
                Txt_JobExecutor.Text = PropertyMaintenance((DGV_Jobs.CurrentRow.Index)).Job_Executor
                Txt_JobExecutorPhone.Text = PropertyMaintenance((DGV_Jobs.CurrentRow.Index)).Job_ExecutorPhone
                Cbo_MaintJobStatus.Text = PropertyMaintenance((DGV_Jobs.CurrentRow.Index)).Job_Status
                NewMainenanceJobFlag = False

            Else
                NewMainenanceJobFlag = True
            End If

        Catch Ex As Exception
            Cursor.Current = Cursors.Default
            MsgBox(Ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same loading as the CellClick handler, run for any click on the grid, so a click outside a
    ''' cell still shows the current row's job.
    ''' </summary>
    Private Sub DGV_Jobs_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DGV_Jobs.Click
        Try

            If DGV_Jobs.CurrentRow IsNot Nothing AndAlso DGV_Jobs.CurrentRow.Index >= 0 Then
                'display selected job
                iSelectedRow = DGV_Jobs.CurrentRow.Index

                Cbo_MaintType.Text = PropertyMaintenance(DGV_Jobs.CurrentRow.Index).Maintenance_Type
                Txt_JobSummary.Text = PropertyMaintenance((DGV_Jobs.CurrentRow.Index)).Job_Summary
                Rtx_JobDetails.Rtf = PropertyMaintenance((DGV_Jobs.CurrentRow.Index)).Job_Details
                Txt_JobCost.Text = Format(PropertyMaintenance((DGV_Jobs.CurrentRow.Index)).Job_Cost, "standard")
                DTP_JobStart.Value = PropertyMaintenance((DGV_Jobs.CurrentRow.Index)).Job_Start
                DTP_JobEnd.Value = PropertyMaintenance((DGV_Jobs.CurrentRow.Index)).Job_End
                Txt_JobExecutor.Text = PropertyMaintenance((DGV_Jobs.CurrentRow.Index)).Job_Executor
                Txt_JobExecutorPhone.Text = PropertyMaintenance((DGV_Jobs.CurrentRow.Index)).Job_ExecutorPhone
                Cbo_MaintJobStatus.Text = PropertyMaintenance((DGV_Jobs.CurrentRow.Index)).Job_Status

                NewMainenanceJobFlag = False

            Else
                NewMainenanceJobFlag = True
            End If

        Catch Ex As Exception
            Cursor.Current = Cursors.Default
            MsgBox(Ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same loading again, run when a key press reaches the grid, so the editor follows the current
    ''' row after keyboard use.
    ''' </summary>
    Private Sub DGV_Jobs_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles DGV_Jobs.KeyPress
        Try

            If DGV_Jobs.CurrentRow IsNot Nothing AndAlso DGV_Jobs.CurrentRow.Index >= 0 Then
                'display selected job
                iSelectedRow = DGV_Jobs.CurrentRow.Index

                Cbo_MaintType.Text = PropertyMaintenance(DGV_Jobs.CurrentRow.Index).Maintenance_Type
                Txt_JobSummary.Text = PropertyMaintenance((DGV_Jobs.CurrentRow.Index)).Job_Summary
                Rtx_JobDetails.Rtf = PropertyMaintenance((DGV_Jobs.CurrentRow.Index)).Job_Details
                Txt_JobCost.Text = Format(PropertyMaintenance((DGV_Jobs.CurrentRow.Index)).Job_Cost, "standard")
                DTP_JobStart.Value = PropertyMaintenance((DGV_Jobs.CurrentRow.Index)).Job_Start
                DTP_JobEnd.Value = PropertyMaintenance((DGV_Jobs.CurrentRow.Index)).Job_End
                Txt_JobExecutor.Text = PropertyMaintenance((DGV_Jobs.CurrentRow.Index)).Job_Executor
                Txt_JobExecutorPhone.Text = PropertyMaintenance((DGV_Jobs.CurrentRow.Index)).Job_ExecutorPhone
                Cbo_MaintJobStatus.Text = PropertyMaintenance((DGV_Jobs.CurrentRow.Index)).Job_Status

                NewMainenanceJobFlag = False

            Else
                NewMainenanceJobFlag = True
            End If

        Catch Ex As Exception
            Cursor.Current = Cursors.Default
            MsgBox(Ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Keeps PropertyMaintenance in step when rows leave DGV_Jobs, for example when the user
    ''' deletes rows in edit mode. It is skipped while EventByPassFlag is set, because those clears
    ''' are followed by a refill. The removed block starts at e.RowIndex and is e.RowCount rows
    ''' long; later elements move down over it and the tail is cut off.
    ''' </summary>
    Private Sub DGV_Jobs_RowsRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles DGV_Jobs.RowsRemoved
        Try
            Dim I As Integer
            'update job object
            If EventByPassFlag = True Then Exit Sub

            ' The removed rows themselves are taken out, so the array follows the grid however the
            ' rows were selected.
            For I = e.RowIndex + e.RowCount To UBound(PropertyMaintenance)
                PropertyMaintenance(I - e.RowCount) = PropertyMaintenance(I)
            Next

            ReDim Preserve PropertyMaintenance(I - 1 - e.RowCount)

            NewMainenanceJobFlag = True
        Catch Ex As Exception
            Windows.Forms.Cursor.Current = Cursors.Default
            MsgBox(Ex.Message)
        End Try
    End Sub
#End Region
#Region "Clear Job Details"
    ''' <summary>
    ''' Empties the job editor, including type, status and both dates (set to today), and returns to
    ''' new-job mode. The next add then appends rather than overwriting the previously selected job.
    ''' The grid and the array are not touched.
    ''' </summary>
    Private Sub Btn_Clear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Clear.Click
        Try
            Cursor.Current = Cursors.WaitCursor
            'clear text boxes
            Txt_JobSummary.Text = ""
            Rtx_JobDetails.Text = ""
            Txt_JobExecutor.Text = ""
            Txt_JobExecutorPhone.Text = ""
            Txt_JobCost.Text = ""
            Cbo_MaintType.Text = ""
            Cbo_MaintJobStatus.Text = ""
            DTP_JobStart.Value = Today
            DTP_JobEnd.Value = Today
            iSelectedRow = -1
            NewMainenanceJobFlag = True
            Cursor.Current = Cursors.Default

        Catch Ex As Exception
            Cursor.Current = Cursors.Default
            MsgBox(Ex.Message)
        End Try
    End Sub
#End Region
#Region "Analyse Property Profitability"
    ''' <summary>
    ''' Fills the profitability panel for iSelectedModuleID from a series of aggregate queries on
    ''' one connection, closing each reader before the next opens. It reads the acquisition cost and
    ''' date from the detail controls, so it must run after Load fills them. The connection is
    ''' closed at the end, or on error.
    ''' </summary>
    Private Sub AnalyzeProperty()
        Try
            'clear all textboxes
            Txt_PropertyAquisitionCost.Text = ""
            Txt_TotalRentReceived.Text = ""
            Txt_TotalAgentCommission.Text = ""
            Txt_TotalLegalFee.Text = ""
            Txt_PropertyAge.Text = ""

            Txt_TotalRentReceived.Text = ""
            Txt_TotalAgentCommission.Text = ""
            Txt_TotalLegalFee.Text = ""
            Txt_PropertyAge.Text = ""
            Txt_Occupancy.Text = ""
            Txt_CummulativeCurrentRent.Text = ""
            Txt_Yield.Text = ""
            Txt_Breakeven.Text = ""
            DGV_Apartments.Rows.Clear()

            'analyse property income to cost
            Dim SQL As String = "SELECT Property.Property_ID, Property.Acquisition_Cost, Sum(Rent.Rent_Paid) AS TotalRentPaid, Sum(Rent.Agent_Commission) AS TotalAgentCommission, Sum(Rent.Legal_Fee) AS TotalLegalFee " & _
                "FROM (Property INNER JOIN Apartment ON Property.Property_ID = Apartment.Property_ID) INNER JOIN Rent ON Apartment.Apartment_ID = Rent.Apartment_ID " & _
                "GROUP BY Property.Property_ID, Property.Acquisition_Cost HAVING (((Property.Property_ID)=" & iSelectedModuleID & "));"

            ' The only open check. Every later command in this method reuses the connection opened
            ' here.
            If DataBaseConnector.State = ConnectionState.Closed Then DataBaseConnector.Open()
            Dim Cmd As New OleDbCommand(SQL, DataBaseConnector)
            Dim DataRead As OleDbDataReader = Cmd.ExecuteReader
            ' Acquisition cost is taken from the detail box rather than the query, so the panel
            ' matches what Load displayed.
            Txt_PropertyAquisitionCost.Text = Format(Txt_AcquisitionCost.Text, "standard")

            ' Because of the inner joins, a row exists only when some apartment of this property
            ' has rent records. Otherwise the totals show zero and the age shows 0.
            If DataRead.Read Then
                Txt_TotalRentReceived.Text = Format(DataRead.Item("TotalRentPaid"), "standard")
                Txt_TotalAgentCommission.Text = Format(DataRead.Item("TotalAgentCommission"), "standard")
                Txt_TotalLegalFee.Text = Format(DataRead.Item("TotalLegalFee"), "standard")
                ' DateDiff counts month boundaries crossed, and dividing by 12 gives years shown
                ' to one decimal. 30 months gives "2.5" and 25 months gives "2.1". The break-even
                ' sum later turns this text back into a whole number.
                Txt_PropertyAge.Text = Format(DateDiff(DateInterval.Month, DTP_AcquisitionDate.Value, Now) / 12, "##0.#")
            Else
                Txt_TotalRentReceived.Text = Format(0, "standard")
                Txt_TotalAgentCommission.Text = Format(0, "standard")
                Txt_TotalLegalFee.Text = Format(0, "standard")
                Txt_PropertyAge.Text = "0"
            End If

            DataRead.Close()

            'analyse maintenance

            'get total cost of jobs carried out on property grouped per property
            SQL = "SELECT [Property].[Property_ID], [Maintenance].[Module], Sum([Maintenance].[Job_Cost]) AS PropertyMaintenanceCost " &
                "FROM [Property] INNER JOIN [Maintenance] ON [Property].[Property_ID] = [Maintenance].[Module_ID] " &
                "GROUP BY [Property].[Property_ID], [Maintenance].[Module] HAVING ((([Property].[Property_ID])=" & iSelectedModuleID & ") " &
                "AND (([Maintenance].[Module])='PROPERTY'));"

            Cmd = New OleDbCommand(SQL, DataBaseConnector)
            Dim PropertyMaintenanceReader As OleDbDataReader = Cmd.ExecuteReader

            If PropertyMaintenanceReader.Read Then
                Txt_PropertyMaintenanceCost.Text = Format(PropertyMaintenanceReader.Item("PropertyMaintenanceCost"), "standard")
            Else
                Txt_PropertyMaintenanceCost.Text = Format(0, "standard")
            End If

            PropertyMaintenanceReader.Close()

            'get total cost of jobs carried out on apartments grouped per property
            SQL = "SELECT [Property].[Property_ID], [Maintenance].[Module], Sum([Maintenance].[Job_Cost]) AS ApartmentMaintenanceCost " &
                "FROM ([Property] INNER JOIN [Apartment] ON [Property].[Property_ID] = [Apartment].[Property_ID]) " &
                "INNER JOIN [Maintenance] ON [Apartment].[Apartment_ID] = [Maintenance].[Module_ID] " &
                "GROUP BY [Property].[Property_ID], [Maintenance].[Module] HAVING ((([Property].[Property_ID])=" & iSelectedModuleID & ") AND (([Maintenance].[Module])='APARTMENT'));"


            Cmd = New OleDbCommand(SQL, DataBaseConnector)
            Dim ApartmentMaintenanceReader As OleDbDataReader = Cmd.ExecuteReader

            If ApartmentMaintenanceReader.Read Then
                Txt_ApartmentsMaintenanceCost.Text = Format(ApartmentMaintenanceReader.Item("ApartmentMaintenanceCost"), "standard")
            Else
                Txt_ApartmentsMaintenanceCost.Text = Format(0, "standard")
            End If

            ApartmentMaintenanceReader.Close()

            'calc num of apartments available vacant/occcupied
            SQL = "SELECT Count(Apartment.Apartment_Name) AS UnitsAvailable " &
                "FROM Property INNER JOIN Apartment ON Property.Property_ID = Apartment.Property_ID " &
                "WHERE (((Property.Property_ID)=" & iSelectedModuleID & "));"

            Cmd = New OleDbCommand(SQL, DataBaseConnector)
            Dim UnitsAvailableReader As OleDbDataReader = Cmd.ExecuteReader
            Dim UnitsAvailableCounter As Integer = 0
            If UnitsAvailableReader.Read Then UnitsAvailableCounter = UnitsAvailableReader.Item("UnitsAvailable")

            UnitsAvailableReader.Close()

            'calc units occupied
            SQL = "SELECT Count(Apartment.Apartment_Name) AS UnitsOccupied " &
                "FROM Property INNER JOIN Apartment ON Property.Property_ID = Apartment.Property_ID " &
                "WHERE (((Property.Property_ID)=" & iSelectedModuleID & ") AND ((Apartment.Apartment_Status)='Occupied'));"


            Cmd = New OleDbCommand(SQL, DataBaseConnector)
            Dim UnitsOccupiedReader As OleDbDataReader = Cmd.ExecuteReader
            Dim UnitsOccupiedCounter As Integer = 0
            If UnitsOccupiedReader.Read Then UnitsOccupiedCounter = UnitsOccupiedReader.Item("UnitsOccupied")

            UnitsOccupiedReader.Close()

            ' For example, 3 occupied units out of 4 give 0.75, shown by the Percent named format
            ' as 75.00%. With no apartments the box is left blank instead of dividing by zero.
            If UnitsAvailableCounter <> 0 Then
                Txt_Occupancy.Text = Format(UnitsOccupiedCounter / UnitsAvailableCounter, "Percent")
            Else
                Txt_Occupancy.Text = ""
            End If

            'calc yield
            SQL = "SELECT Property.Property_ID, Property.Property_Name, Apartment.Apartment_Name, Apartment.Current_Rent, Apartment.Rent_Duration, IIf([Apartment]![Rent_Duration]='Daily',[Apartment]![Current_Rent]*365,IIf([Apartment]![Rent_Duration]='Weekly',[Apartment]![Current_Rent]*52,IIf([Apartment]![Rent_Duration]='Monthly',[Apartment]![Current_Rent]*12,[Apartment]![Current_Rent]))) AS YearlyRent" &
                " FROM Property INNER JOIN Apartment ON Property.Property_ID = Apartment.Property_ID WHERE (((Property.Property_ID)=" & iSelectedModuleID & ")) ORDER BY Property.Property_ID;"


            Cmd = New OleDbCommand(SQL, DataBaseConnector)
            Dim YieldReader As OleDbDataReader = Cmd.ExecuteReader
            Dim Yield As Double = 0

            ' Adds the yearly rent of every unit whatever its status, so vacant units count toward
            ' the total and the yield.
            While YieldReader.Read
                Yield += YieldReader.Item("YearlyRent")
            End While

            YieldReader.Close()

            Txt_CummulativeCurrentRent.Text = Format(Yield, "standard")
            ' Yield is total yearly rent over acquisition cost. 600,000 over 5,000,000 is 0.12,
            ' shown as 12.00%. The cost text is converted to a number implicitly.
            Txt_Yield.Text = Format((Yield / Txt_AcquisitionCost.Text), "percent")
            ' Break-even in years is the cost not yet recovered divided by yearly rent, plus the
            ' property age. For example, a cost of 5,000,000, rent received of 1,400,000 and
            ' yearly rent of 600,000 give 6, plus the age. CLng rounds half to even, so an age of
            ' "2.5" adds 2 and "3.5" adds 4. With no yearly rent it is left blank, as occupancy is.
            If Yield <> 0 Then Txt_Breakeven.Text = Format(((Txt_AcquisitionCost.Text - Txt_TotalRentReceived.Text) / Yield) + CLng(Txt_PropertyAge.Text), "standard")

            'apartments and their rent
            SQL = "SELECT Property.Property_ID, Apartment.Apartment_Name, Apartment.Current_Rent, Apartment.Rent_Duration, Apartment.Apartment_Status"
            SQL &= " FROM Property INNER JOIN Apartment ON Property.Property_ID = Apartment.Property_ID" &
                " WHERE (((Property.Property_ID)=" & iSelectedModuleID & "))" &
                " ORDER BY Apartment.Apartment_Name;"


            Cmd = New OleDbCommand(SQL, DataBaseConnector)
            Dim ApartmentReader As OleDbDataReader = Cmd.ExecuteReader

            While ApartmentReader.Read
                'load records into grid
                'the index corresponds to the index of the column in the database
                DGV_Apartments.Rows.Add(ApartmentReader.Item("Apartment_Name"), ApartmentReader.Item("Apartment_Status"), Format(ApartmentReader.Item("Current_Rent"), "standard") & " (" & ApartmentReader.Item("Rent_Duration") & ")")
            End While

            ApartmentReader.Close()

            Cmd.Dispose()

            DataBaseConnector.Close()
            Cursor.Current = Cursors.Default

        Catch Ex As Exception
            Cursor.Current = Cursors.Default
            If DataBaseConnector.State = ConnectionState.Open Then DataBaseConnector.Close()
            MsgBox(Ex.Message)
        End Try
    End Sub
#End Region
#Region "Print Property Report"
    ''' <summary>
    ''' Opens the report form's default instance modally, so this form waits until the report is
    ''' closed.
    ''' </summary>
    Private Sub Btn_Print_Click(sender As Object, e As EventArgs) Handles Btn_Print.Click
        Try
            Frm_Display_PropertyReport.ShowDialog()
        Catch Ex As Exception
            Cursor.Current = Cursors.Default
            MsgBox(Ex.Message)
        End Try
    End Sub
#End Region
End Class
