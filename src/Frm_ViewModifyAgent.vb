' Shows the agent whose key is in iSelectedModuleID, with its documents, managed apartments and
' total commission, and lets the user edit, save or delete that agent. Load fills the fields from
' the Agent and Document tables and calls AnalyzeAgent for the apartment grid and commission
' total. It then leaves every input read-only until Btn_Edit unlocks them, and Btn_Save writes
' them back. Document rows live only in DGV_Document until Save deletes all of the agent's
' Document rows and inserts one per grid row. Database handlers open DataBaseConnector when they
' find it closed and close it afterwards, and every method shows any exception's message in a box.
Imports System.Data.OleDb

Public Class Frm_ViewModifyAgent

    ''' <summary>
    ''' Lets the user browse for a file, starting in the process's current directory, and puts the
    ''' chosen full path in Txt_DocumentLocation; cancelling leaves the box unchanged.
    ''' </summary>
    Private Sub Btn_FileLocation_Click(sender As System.Object, e As System.EventArgs) Handles Btn_FileLocation.Click
        Try
            Dim fd As OpenFileDialog = New OpenFileDialog()

            fd.InitialDirectory = Environment.CurrentDirectory
            ' Both conditions are evaluated because And does not short-circuit; a path is copied
            ' only when the dialog returns OK with a non-empty file name.
            If fd.ShowDialog() = Windows.Forms.DialogResult.OK And fd.FileName <> String.Empty Then
                Txt_DocumentLocation.Text = fd.FileName
            End If

            fd.Dispose()

            Exit Sub
        Catch ex As Exception
            Cursor.Current = Cursors.Default
            MsgBox(ex.Message)
            Exit Sub
        End Try
    End Sub


    ''' <summary>
    ''' Checks the description and location boxes and appends them as a new grid row; the row exists
    ''' only in DGV_Document until Btn_Save rewrites the agent's Document rows from the grid.
    ''' </summary>
    Private Sub Btn_Add_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Add.Click
        Try
            If Trim(Txt_DocumentDescription.Text) = "" Then
                Cursor.Current = Cursors.Default
                MsgBox("Enter a description for the document!.", MsgBoxStyle.OkOnly, "Invalid Entry")
                Txt_DocumentDescription.Focus()
                Exit Sub
            End If

            ' Apostrophes in the description become spaces, so "owner's lease" is kept as "owner s
            ' lease".
            Txt_DocumentDescription.Text = Replace(Txt_DocumentDescription.Text, "'", " ")

            If Trim(Txt_DocumentLocation.Text) = "" Then
                Cursor.Current = Cursors.Default
                MsgBox("Select or Enter document location!.", MsgBoxStyle.OkOnly, "Invalid Entry")
                Txt_DocumentLocation.Focus()
                Exit Sub
            End If

            Cursor.Current = Cursors.WaitCursor

            ' Column 0 holds the description and column 1 the location; Btn_OpenDocument and
            ' Btn_Save read the cells by these indexes, so the column order must stay as it is.
            DGV_Document.Rows.Add(Trim(Txt_DocumentDescription.Text), Trim(Txt_DocumentLocation.Text))

            Cursor.Current = Cursors.Default

            ' The boxes are cleared only after a successful add, ready for the next document.
            Txt_DocumentDescription.Text = ""
            Txt_DocumentLocation.Text = ""

            Exit Sub
        Catch ex As Exception
            Cursor.Current = Cursors.Default
            MsgBox(ex.Message)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Hands the location from column 1 of the current row to Process.Start, which opens the file
    ''' with the program the shell associates with it; when no row is current, CurrentRow is Nothing
    ''' and the resulting exception is shown by the Catch.
    ''' </summary>
    Private Sub Btn_OpenDocument_Click(sender As System.Object, e As System.EventArgs) Handles Btn_OpenDocument.Click
        Try

            Process.Start(Trim(DGV_Document.Rows(DGV_Document.CurrentRow.Index).Cells(1).Value))

            Exit Sub
        Catch ex As Exception
            Cursor.Current = Cursors.Default
            MsgBox(ex.Message)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Puts the launch pad status label back to the listing caption before this form closes.
    ''' </summary>
    Private Sub Btn_Close_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Close.Click

        Try
            Frm_LaunchPad.LblStatus.Visible = True
            Frm_LaunchPad.LblStatus.Text = "Agent Listing"

            Me.Close()

            Exit Sub
        Catch ex As Exception
            Cursor.Current = Cursors.Default
            MsgBox(ex.Message)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Loads the agent named by iSelectedModuleID, then its documents, then apartments and
    ''' commission through AnalyzeAgent, and ends in view mode with every input read-only.
    ''' </summary>
    Private Sub Frm_ViewModifyAgent_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Try
            Dim Sql As String
            Dim DocumentsDBCommand As OleDbCommand
            Dim DocumentsDBReader As OleDbDataReader

            Cursor.Current = Cursors.WaitCursor

            'Reset
            Txt_AgentCompanyName.Text = ""
            Rtx_AgentCompanyAddress.Text = ""
            Txt_AgentEmail.Text = ""
            Txt_AgentContactPerson.Text = ""
            Txt_AgentContactPersonPosition.Text = ""
            Txt_AgentOfficePhone.Text = ""
            Txt_AgentMobilePhone.Text = ""
            Txt_DocumentDescription.Text = ""
            Txt_DocumentLocation.Text = ""
            DGV_Document.Rows.Clear()

            ' The key is concatenated into the SQL as a number; the columns come back in this
            ' order, so ordinal 2 used below is Agent_CompanyAddress.
            Sql = "SELECT Agent.Agent_ID, Agent.Agent_CompanyName, Agent.Agent_CompanyAddress, Agent.Agent_EMail, " & _
                       "Agent.Agent_ContactPerson, Agent.Agent_ContactPersonPosition, Agent.Agent_OfficePhone, Agent.Agent_MobilePhone " & _
                       "FROM(Agent) WHERE (((Agent.Agent_ID)=" & iSelectedModuleID & "));"

            If DataBaseConnector.State = ConnectionState.Closed Then DataBaseConnector.Open()
            DocumentsDBCommand = New OleDbCommand(Sql, DataBaseConnector)
            DocumentsDBReader = DocumentsDBCommand.ExecuteReader

            ' The result of Read is not checked; when no agent has this ID, the first Item access
            ' throws and the Catch shows the message.
            DocumentsDBReader.Read()

            Txt_AgentCompanyName.Text = DocumentsDBReader.Item("Agent_CompanyName")
            Frm_LaunchPad.LblStatus.Text = "View/Modify Agent (" & Trim(DocumentsDBReader.Item("Agent_CompanyName")) & ")"

            ' The address is stored as RTF markup, the same text Btn_Save writes from
            ' Rtx_AgentCompanyAddress.Rtf; the value's late-bound length sizes a char buffer,
            ' GetChars copies the whole of ordinal 2 into it, and the string is assigned to Rtf so
            ' the formatting is restored rather than shown as raw markup.
            Dim count As Integer = 2
            Dim length As Integer = DocumentsDBReader.Item(count).length
            ' VB array bounds are upper indexes, so length - 1 gives exactly length elements; a
            ' 10-character value gives indexes 0 to 9.
            Dim array(length - 1) As Char
            Dim startIndex As Integer = 0
            Dim size As Integer = DocumentsDBReader.GetChars(count, startIndex, array, 0, array.Length)
            Rtx_AgentCompanyAddress.Rtf = New String(array)

            Txt_AgentEmail.Text = DocumentsDBReader.Item("Agent_EMail")
            Txt_AgentContactPerson.Text = DocumentsDBReader.Item("Agent_ContactPerson")
            Txt_AgentContactPersonPosition.Text = DocumentsDBReader.Item("Agent_ContactPersonPosition")
            Txt_AgentOfficePhone.Text = DocumentsDBReader.Item("Agent_OfficePhone")
            Txt_AgentMobilePhone.Text = DocumentsDBReader.Item("Agent_MobilePhone")
            DocumentsDBReader.Close()

            'Documents
            Sql = "SELECT [Document_ID], [Document_Description],[Document_Location], " & _
                    "[Module], [Module_ID] ,[Last_Updated] FROM [Document] WHERE (([Module]='AGENT') " & _
                    "AND ([Module_ID] =" & iSelectedModuleID & "));"

            If DataBaseConnector.State = ConnectionState.Closed Then DataBaseConnector.Open()
            DocumentsDBCommand = New OleDbCommand(Sql, DataBaseConnector)
            DocumentsDBReader = DocumentsDBCommand.ExecuteReader

            ' Only rows with Module 'AGENT' and this agent's ID are listed, each added in the same
            ' description/location column order Btn_Add uses.
            While DocumentsDBReader.Read
                DGV_Document.Rows.Add(DocumentsDBReader.Item("Document_Description"), DocumentsDBReader.Item("Document_Location"))
            End While

            DocumentsDBReader.Close()

            Cursor.Current = Cursors.Default
            ' The connection is closed before AnalyzeAgent, which reopens it when it finds it
            ' closed and closes it again.
            If DataBaseConnector.State = ConnectionState.Open Then DataBaseConnector.Close()

            AnalyzeAgent()

            'User is just viewing, no modifications
            Btn_Edit.Enabled = True
            Btn_Delete.Enabled = True
            ' View mode: Save, Add and file browsing are off and every input, grid included, is
            ' read-only until Btn_Edit reverses these settings.
            Btn_Save.Enabled = False
            Btn_Add.Enabled = False
            Btn_FileLocation.Enabled = False
            Txt_AgentCompanyName.ReadOnly = True
            Rtx_AgentCompanyAddress.ReadOnly = True
            ' The read-only rich text box takes the text box's back colour so both kinds of field
            ' look alike.
            Rtx_AgentCompanyAddress.BackColor = Txt_AgentCompanyName.BackColor
            Txt_AgentEmail.ReadOnly = True
            Txt_AgentContactPerson.ReadOnly = True
            Txt_AgentContactPersonPosition.ReadOnly = True
            Txt_AgentOfficePhone.ReadOnly = True
            Txt_AgentMobilePhone.ReadOnly = True
            Txt_DocumentDescription.ReadOnly = True
            Txt_DocumentLocation.ReadOnly = True

            DGV_Document.ReadOnly = True
            ' Full-row selection keeps a whole document row current for Btn_OpenDocument.
            DGV_Document.SelectionMode = DataGridViewSelectionMode.FullRowSelect
            DGV_Document.AllowUserToDeleteRows = False

            Txt_DocumentDescription.ReadOnly = True
            Txt_DocumentLocation.ReadOnly = True

            ' When bActivated is False and more than 30 days lie between the date
            ' GetDatefromProductID returns for the launch pad product ID (dashes removed) and
            ' today, Edit and Delete are disabled; otherwise both are enabled, overriding the
            ' settings above either way. A date 31 days back disables them, one 30 days back
            ' leaves them on.
            If bActivated = False And (DateDiff(DateInterval.Day, GetDatefromProductID(Replace(Frm_LaunchPad.Lbl_ProductID.Text, "-", "")), Today)) > 30 Then
                Btn_Delete.Enabled = False
                Btn_Edit.Enabled = False
            Else
                Btn_Delete.Enabled = True
                Btn_Edit.Enabled = True
            End If

            ' Disposes the document command and closes the connection again; Close on an already
            ' closed OleDbConnection does nothing.
            DocumentsDBCommand.Dispose()
            DataBaseConnector.Close()

            Exit Sub
        Catch ex As Exception
            Cursor.Current = Cursors.Default

            ' Closing on failure lets the next handler find the connection closed and open it
            ' afresh.
            If DataBaseConnector.State = ConnectionState.Open Then DataBaseConnector.Close()

            MsgBox(ex.Message)

            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Switches to edit mode, the reverse of the view-mode settings at the end of Load: Save, Add
    ''' and file browsing on, Edit and Delete off, every input writable.
    ''' </summary>
    Private Sub Btn_Edit_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Edit.Click
        Try
            Cursor.Current = Cursors.WaitCursor

            Btn_Edit.Enabled = False
            Btn_Delete.Enabled = False
            Btn_Save.Enabled = True
            Btn_Add.Enabled = True
            Btn_FileLocation.Enabled = True
            Txt_AgentCompanyName.ReadOnly = False
            Rtx_AgentCompanyAddress.ReadOnly = False
            Rtx_AgentCompanyAddress.BackColor = Txt_AgentCompanyName.BackColor
            Txt_AgentEmail.ReadOnly = False
            Txt_AgentContactPerson.ReadOnly = False
            Txt_AgentContactPersonPosition.ReadOnly = False
            Txt_AgentOfficePhone.ReadOnly = False
            Txt_AgentMobilePhone.ReadOnly = False
            Txt_DocumentDescription.ReadOnly = False
            Txt_DocumentLocation.ReadOnly = False

            DGV_Document.ReadOnly = False
            ' Row-header selection with AllowUserToDeleteRows lets the user remove a document row
            ' by selecting its header and pressing Delete; the removal reaches the database only
            ' on Save.
            DGV_Document.SelectionMode = DataGridViewSelectionMode.RowHeaderSelect
            DGV_Document.AllowUserToDeleteRows = True

            Txt_DocumentDescription.ReadOnly = False
            Txt_DocumentLocation.ReadOnly = False

            Cursor.Current = Cursors.Default

            Exit Sub
        Catch ex As Exception
            Cursor.Current = Cursors.Default
            MsgBox(ex.Message)
            Exit Sub
        End Try
    End Sub

    Private Sub Btn_Delete_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Delete.Click
        Try
            ' DefaultButton2 makes No the default, so pressing Enter does not delete.
            Select Case MsgBox("Do you wish to delete agent '" & Trim(Txt_AgentCompanyName.Text) & "'?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2)
                Case MsgBoxResult.Yes
                    Dim Sql As String
                    Dim DBCommand As OleDbCommand
                    Dim DBReader As OleDbDataReader

                    Cursor.Current = Cursors.WaitCursor

                    ' Buttons are disabled while the delete runs and restored if the agent turns
                    ' out to have rent history.
                    Btn_Edit.Enabled = False
                    Btn_Delete.Enabled = False
                    Btn_Save.Enabled = True

                    'Ensure there are no lease agreements created using this agent
                    Sql = "SELECT Agent.Agent_ID, Count(Rent.Rent_ID) AS CountRents " & _
                            "FROM (Agent INNER JOIN Apartment ON Agent.Agent_ID = Apartment.Agent_ID) INNER JOIN (Rent INNER JOIN Tenant ON Rent.Tenant_ID = Tenant.Tenant_ID) " & _
                            "ON Apartment.Apartment_ID = Tenant.Apartment_ID GROUP BY Agent.Agent_ID HAVING (((Agent.Agent_ID)=" & iSelectedModuleID & "));"

                    ' The join runs Agent to Apartment to Tenant to Rent and HAVING keeps only
                    ' this agent's group, so a row comes back only when at least one Rent row
                    ' links to the agent's apartments; no row lets the delete proceed.
                    If DataBaseConnector.State = ConnectionState.Closed Then DataBaseConnector.Open()
                    DBCommand = New OleDbCommand(Sql, DataBaseConnector)
                    DBReader = DBCommand.ExecuteReader

                    ' The loop acts as an If: the first row shows the refusal, restores view-mode
                    ' buttons, closes reader and connection, and leaves without deleting anything.
                    While DBReader.Read
                        MsgBox("Sorry agent '" & Trim(Txt_AgentCompanyName.Text) & "' cannot be deleted due to existing rental history.", MsgBoxStyle.Information)
                        DBReader.Close()
                        Btn_Edit.Enabled = True
                        Btn_Delete.Enabled = True
                        Btn_Save.Enabled = False
                        Cursor.Current = Cursors.Default
                        DataBaseConnector.Close()
                        Exit Sub
                    End While
                    DBReader.Close()

                    ' The agent row is deleted first, then the Document rows tagged 'AGENT' with
                    ' the same ID, both on the open connection.
                    Sql = "DELETE * FROM [Agent] WHERE ([Agent.Agent_ID] =" & iSelectedModuleID & ");"

                    If DataBaseConnector.State = ConnectionState.Closed Then DataBaseConnector.Open()
                    DBCommand = New OleDbCommand(Sql, DataBaseConnector)
                    DBCommand.ExecuteNonQuery()

                    'Delete Agent's Documents
                    Sql = "DELETE * FROM [Document] WHERE (([MODULE]='AGENT') AND ([Document.Module_ID] =" & iSelectedModuleID & "));"
                    DBCommand = New OleDbCommand(Sql, DataBaseConnector)
                    DBCommand.ExecuteNonQuery()
                    DataBaseConnector.Close()

                    MsgBox("Agent '" & Trim(Txt_AgentCompanyName.Text) & "' and all related documents have been deleted successfully.", MsgBoxStyle.Information)

                    Txt_AgentCompanyName.Text = ""
                    Rtx_AgentCompanyAddress.Text = ""
                    Txt_AgentEmail.Text = ""
                    Txt_AgentContactPerson.Text = ""
                    Txt_AgentContactPersonPosition.Text = ""
                    Txt_AgentOfficePhone.Text = ""
                    Txt_AgentMobilePhone.Text = ""
                    Txt_DocumentDescription.Text = ""
                    Txt_DocumentLocation.Text = ""
                    DGV_Document.Rows.Clear()

                    Btn_Edit.Enabled = True
                    Btn_Delete.Enabled = True
                    Btn_Save.Enabled = False

                    ' The selected agent key is reset to 0 once its record is gone, and the form
                    ' closes.
                    iSelectedModuleID = 0

                    Me.Close()
                    Exit Sub
                Case MsgBoxResult.No
                    Exit Sub
            End Select

            Exit Sub
        Catch ex As Exception
            Cursor.Current = Cursors.Default
            If DataBaseConnector.State = ConnectionState.Open Then DataBaseConnector.Close()
            MsgBox(ex.Message)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Validates the fields, updates the Agent row, replaces all of the agent's documents with the
    ''' grid's rows, then clears and closes the form.
    ''' </summary>
    Private Sub Btn_Save_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Save.Click
        Try
            Dim UpdateDBCommand As OleDbCommand
            Dim UpdateSql As String
            Dim UpdateParam1 As OleDbParameter

            Cursor.Current = Cursors.WaitCursor

            ' Company name, address, contact person and office phone are required; each failure
            ' restores the cursor, focuses the box and leaves before any database work, while
            ' e-mail, position and mobile phone may be blank.
            If Trim(Txt_AgentCompanyName.Text) = "" Then
                Cursor.Current = Cursors.Default
                MsgBox("Enter agency name!.", MsgBoxStyle.OkOnly, "Invalid Entry")
                Txt_AgentCompanyName.Focus()
                Exit Sub
            End If

            ' Apostrophes in each text field become spaces, e.g. "agent's office" is saved as
            ' "agent s office".
            Txt_AgentCompanyName.Text = Replace(Txt_AgentCompanyName.Text, "'", " ")

            If Trim(Rtx_AgentCompanyAddress.Text) = "" Then
                Cursor.Current = Cursors.Default
                MsgBox("Enter agency's office address!.", MsgBoxStyle.OkOnly, "Invalid Entry")
                Rtx_AgentCompanyAddress.Focus()
                Exit Sub
            End If

            ' The address is edited as RTF, so its apostrophes are handled by
            ' ReplaceApostrophesInRtf on the markup rather than by Replace on plain text.
            Rtx_AgentCompanyAddress.Rtf = ReplaceApostrophesInRtf(Rtx_AgentCompanyAddress.Rtf)

            If Trim(Txt_AgentEmail.Text) <> "" Then
                Txt_AgentEmail.Text = Replace(Txt_AgentEmail.Text, "'", " ")
            End If

            If Trim(Txt_AgentContactPerson.Text) = "" Then
                Cursor.Current = Cursors.Default
                MsgBox("Enter agency's contact person!.", MsgBoxStyle.OkOnly, "Invalid Entry")
                Txt_AgentContactPerson.Focus()
                Exit Sub
            End If

            Txt_AgentContactPerson.Text = Replace(Txt_AgentContactPerson.Text, "'", " ")

            If Trim(Txt_AgentContactPersonPosition.Text) <> "" Then
                Txt_AgentContactPersonPosition.Text = Replace(Txt_AgentContactPersonPosition.Text, "'", " ")
            End If

            If Trim(Txt_AgentOfficePhone.Text) = "" Then
                Cursor.Current = Cursors.Default
                MsgBox("Enter agent's office phone!.", MsgBoxStyle.OkOnly, "Invalid Entry")
                Txt_AgentOfficePhone.Focus()
                Exit Sub
            End If

            Txt_AgentOfficePhone.Text = Replace(Txt_AgentOfficePhone.Text, "'", " ")

            If Trim(Txt_AgentMobilePhone.Text) <> "" Then Txt_AgentMobilePhone.Text = Replace(Txt_AgentMobilePhone.Text, "'", " ")

            ' OleDb binds ? placeholders by position, not by name, so the parameters added below
            ' must keep this column order: name, address, e-mail, contact, position, office phone,
            ' mobile.
            UpdateSql = "UPDATE [Agent] SET [Agent_CompanyName] = ?, " & _
                    "[Agent_CompanyAddress]= ?, [Agent_EMail] = ?, [Agent_ContactPerson] = ?, [Agent_ContactPersonPosition] = ?" & _
                    ", [Agent_OfficePhone] = ?,[Agent_MobilePhone]= ?" & _
                    ",[Last_Updated]='" & Now() & "'"

            ' Last_Updated and the agent key are written into the SQL text; Now() is turned into
            ' text in the current culture's date format.
            UpdateSql = UpdateSql & " WHERE ([Agent_ID]=" & iSelectedModuleID & ");"

            If DataBaseConnector.State = ConnectionState.Closed Then DataBaseConnector.Open()

            UpdateDBCommand = New OleDbCommand(UpdateSql, DataBaseConnector)

            UpdateDBCommand.Parameters.AddWithValue("@Agent_CompanyName", Txt_AgentCompanyName.Text)

            ' The address is typed as a long Unicode text parameter whose size equals the RTF
            ' string length, so the whole markup is sent.
            UpdateParam1 = New OleDbParameter("@Agent_CompanyAddress", OleDbType.LongVarWChar, Len(Rtx_AgentCompanyAddress.Rtf), ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), Nothing, DataRowVersion.Current, Rtx_AgentCompanyAddress.Rtf)
            UpdateDBCommand.Parameters.Add(UpdateParam1)

            UpdateDBCommand.Parameters.AddWithValue("@Agent_EMail", Txt_AgentEmail.Text)
            UpdateDBCommand.Parameters.AddWithValue("@Agent_ContactPerson", Txt_AgentContactPerson.Text)
            UpdateDBCommand.Parameters.AddWithValue("@Agent_ContactPersonPosition", Txt_AgentContactPersonPosition.Text)
            UpdateDBCommand.Parameters.AddWithValue("@Agent_OfficePhone", Txt_AgentOfficePhone.Text)
            UpdateDBCommand.Parameters.AddWithValue("@Agent_MobilePhone", Txt_AgentMobilePhone.Text)

            UpdateDBCommand.ExecuteNonQuery()

            'Delete Agent's Documents
            UpdateSql = "DELETE * FROM [Document] WHERE (([MODULE]='AGENT') AND ([Document.Module_ID] =" & iSelectedModuleID & "));"
            ' Documents are saved by replacement: every Document row for this agent is deleted and
            ' the grid's rows are inserted afresh, so rows removed from the grid disappear and an
            ' empty grid leaves the agent with no documents.
            UpdateDBCommand = New OleDbCommand(UpdateSql, DataBaseConnector)
            UpdateDBCommand.ExecuteNonQuery()

            'Update Document
            Dim ColumnsCount As String = "([Document_Description],[Document_Location], [Module], [Module_ID] ,[Last_Updated])"
            Dim ValuesCount As String

            ' For a grid of 3 rows, i runs 0 to 2 and three INSERTs run, each stamped with its own
            ' Now().
            For i = 0 To DGV_Document.RowCount - 1
                'Insert new Values into document
                ValuesCount = "(?, ?, 'AGENT'," & iSelectedModuleID & ",'" & Now() & "');"
                UpdateSql = "INSERT INTO [Document] " & ColumnsCount & " VALUES " & ValuesCount

                If DataBaseConnector.State = ConnectionState.Closed Then DataBaseConnector.Open()
                UpdateDBCommand = New OleDbCommand(UpdateSql, DataBaseConnector)
                ' Convert.ToString turns an empty cell (Nothing) into an empty string instead of
                ' failing.
                UpdateDBCommand.Parameters.AddWithValue("@Document_Description", Convert.ToString(DGV_Document.Rows(i).Cells(0).Value))
                UpdateDBCommand.Parameters.AddWithValue("@Document_Location", Convert.ToString(DGV_Document.Rows(i).Cells(1).Value))
                UpdateDBCommand.ExecuteNonQuery()

            Next

            ' Only the last command created is disposed here.
            UpdateDBCommand.Dispose()
            DataBaseConnector.Close()
            Cursor.Current = Cursors.Default
            MsgBox("Agent '" & Txt_AgentCompanyName.Text & "' updated", MsgBoxStyle.OkOnly, "Oga LandLord")

            Txt_AgentCompanyName.Text = ""
            Rtx_AgentCompanyAddress.Text = ""
            Txt_AgentEmail.Text = ""
            Txt_AgentContactPerson.Text = ""
            Txt_AgentContactPersonPosition.Text = ""
            Txt_AgentOfficePhone.Text = ""
            Txt_AgentMobilePhone.Text = ""
            Txt_DocumentDescription.Text = ""
            Txt_DocumentLocation.Text = ""
            DGV_Document.Rows.Clear()

            ' The status label goes back to the listing caption, as in Btn_Close.
            Frm_LaunchPad.LblStatus.Visible = True
            Frm_LaunchPad.LblStatus.Text = "Agent Listing"

            Me.Close()

            Exit Sub
        Catch ex As Exception
            Cursor.Current = Cursors.Default
            MsgBox(ex.Message)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Fills DGV_Apartments with the agent's apartments and Txt_TotalCommissionReceived with the
    ''' summed commission from rent records; Load calls it after the agent fields are set.
    ''' </summary>
    Private Sub AnalyzeAgent()
        Try

            Dim Sql As String
            Dim DBCommand As OleDbCommand
            Dim DBReader As OleDbDataReader

            Dim Total_Commission As Double

            'Reset
            Txt_TotalCommissionReceived.Text = ""
            DGV_Apartments.Rows.Clear()

            'Apartments Managed
            Sql = "SELECT Agent.Agent_ID, [Apartment]![Apartment_Name] & ' : ' & [Property]![Property_Name] AS ApartmentProperty, " & _
                "Apartment.Apartment_Status, Apartment.Current_Rent, Apartment.Rent_Duration, Property.Property_Name, Apartment.Apartment_Name"
            ' The inner joins return only apartments linked to this agent and to a property,
            ' sorted by property then apartment name; ApartmentProperty joins the two names with "
            ' : ".
            Sql = Sql & " FROM (Agent INNER JOIN Apartment ON Agent.Agent_ID = Apartment.Agent_ID) INNER JOIN Property ON Apartment.Property_ID = Property.Property_ID " & _
                "WHERE(((Agent.Agent_ID) =" & iSelectedModuleID & ")) ORDER BY Property.Property_Name, Apartment.Apartment_Name;"

            If DataBaseConnector.State = ConnectionState.Closed Then DataBaseConnector.Open()
            DBCommand = New OleDbCommand(Sql, DataBaseConnector)
            DBReader = DBCommand.ExecuteReader

            While DBReader.Read
                ' Rent is shown in the "standard" format plus the duration in brackets, e.g. 1500
                ' with "Monthly" becomes "1,500.00 (Monthly)" under an en-US culture.
                DGV_Apartments.Rows.Add(DBReader.Item("ApartmentProperty"), DBReader.Item("Apartment_Status"), Format((DBReader.Item("Current_Rent")), "standard") & " (" & DBReader.Item("Rent_Duration") & ")")
            End While

            DBReader.Close()

            'Commission Received
            Sql = "SELECT Agent.Agent_ID, Sum(Rent.Agent_Commission) AS SumOfAgent_Commission " & _
                  "FROM (Agent INNER JOIN Apartment ON Agent.Agent_ID = Apartment.Agent_ID) INNER JOIN (Rent INNER JOIN Tenant ON Rent.Tenant_ID = Tenant.Tenant_ID) " & _
                  "ON Apartment.Apartment_ID = Tenant.Apartment_ID GROUP BY Agent.Agent_ID HAVING (((Agent.Agent_ID)=" & iSelectedModuleID & "));"

            ' Sum is grouped per agent and filtered by HAVING, so at most one row returns; with no
            ' rent history the loop never runs and the total stays 0, shown as "0.00".
            If DataBaseConnector.State = ConnectionState.Closed Then DataBaseConnector.Open()
            DBCommand = New OleDbCommand(Sql, DataBaseConnector)

            ' Zeroing before the read means the loop only ever adds this agent's sum.
            Total_Commission = 0
            DBReader = DBCommand.ExecuteReader

            While DBReader.Read
                Total_Commission = Total_Commission + DBReader.Item("SumOfAgent_Commission")
            End While

            DBReader.Close()

            Txt_TotalCommissionReceived.Text = Format(Total_Commission, "standard")

            DBCommand.Dispose()
            DataBaseConnector.Close()
            Cursor.Current = Cursors.Default

            Exit Sub
        Catch ex As Exception
            Cursor.Current = Cursors.Default
            MsgBox(ex.Message)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Opens the agent summary report form modally, so this form waits until it is closed.
    ''' </summary>
    Private Sub Btn_Print_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Print.Click
        Try

            Frm_Display_AgentSummaryReport.ShowDialog()

            Exit Sub
        Catch ex As Exception
            Cursor.Current = Cursors.Default
            MsgBox(ex.Message)
            Exit Sub
        End Try
    End Sub
End Class
