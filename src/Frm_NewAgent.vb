' Collects a new agent's details and a list of document descriptions with file paths, then writes
' them to the Agent and Document tables over the shared DataBaseConnector. Btn_FileLocation_Click
' fills the location box. Btn_Add_Click moves a description and location into the DGV_Document
' grid. Btn_Save_Click validates the agent fields, inserts the agent, looks up its new Agent_ID
' and inserts one Document row per saved grid row, tagged with module 'AGENT'. After a save the
' fields and grid are cleared, and the user chooses whether to enter another agent.
Imports System.Data.OleDb

Public Class Frm_NewAgent

    ''' <summary>
    ''' Sets the launch pad status label before closing. The same two steps run when the user
    ''' declines to register another agent after a save.
    ''' </summary>
    Private Sub Btn_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Close.Click
        Try
            Frm_LaunchPad.LblStatus.Visible = True
            Frm_LaunchPad.LblStatus.Text = "Agent Listing"
            Me.Close()
        Catch Ex As Exception
            Windows.Forms.Cursor.Current = Cursors.Default
            MsgBox(Ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Runs three phases on one shared connection: validation that stops at the first empty
    ''' required field, the agent insert, then the ID lookup and the document inserts. An exception
    ''' in any phase goes to the Catch, which reports it and closes the connection if it is open.
    ''' </summary>
    Private Sub Btn_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Save.Click
        Try
            Windows.Forms.Cursor.Current = Cursors.WaitCursor
            'Validate input
            If Trim(Txt_AgentCompanyName.Text) = "" Then
                Windows.Forms.Cursor.Current = Cursors.Default
                MsgBox("Enter agency name!.", MsgBoxStyle.OkOnly, "Invalid Entry")
                Txt_AgentCompanyName.Focus()
                Exit Sub
            Else
                ' Apostrophes become spaces in the box itself, so the user sees the altered text,
                ' and that same text is saved and later used for the ID lookup.
                Txt_AgentCompanyName.Text = Replace(Txt_AgentCompanyName.Text, "'", " ")
            End If
            If Trim(Rtx_AgentCompanyAddress.Text) = "" Then
                Windows.Forms.Cursor.Current = Cursors.Default
                MsgBox("Enter agency's office address!.", MsgBoxStyle.OkOnly, "Invalid Entry")
                Rtx_AgentCompanyAddress.Focus()
                Exit Sub
            Else
                ' The address is handled through its Rtf markup rather than its plain Text, and
                ' that markup is what gets stored, so the formatting reaches the database.
                Rtx_AgentCompanyAddress.Rtf = ReplaceApostrophesInRtf(Rtx_AgentCompanyAddress.Rtf)
            End If
            ' Email, position and mobile phone are optional: they are only cleaned when filled,
            ' and an empty one is saved as an empty string.
            If Trim(Txt_AgentEmail.Text) <> "" Then
                Txt_AgentEmail.Text = Replace(Txt_AgentEmail.Text, "'", " ")
            End If
            If Trim(Txt_AgentContactPerson.Text) = "" Then
                Windows.Forms.Cursor.Current = Cursors.Default
                MsgBox("Enter agency's contact person!.", MsgBoxStyle.OkOnly, "Invalid Entry")
                Txt_AgentContactPerson.Focus()
                Exit Sub
            Else
                Txt_AgentContactPerson.Text = Replace(Txt_AgentContactPerson.Text, "'", " ")
            End If
            If Trim(Txt_AgentContactPersonPosition.Text) <> "" Then
                Txt_AgentContactPersonPosition.Text = Replace(Txt_AgentContactPersonPosition.Text, "'", " ")
            End If
            If Trim(Txt_AgentOfficePhone.Text) = "" Then
                Windows.Forms.Cursor.Current = Cursors.Default
                MsgBox("Enter agent's office phone!.", MsgBoxStyle.OkOnly, "Invalid Entry")
                Txt_AgentOfficePhone.Focus()
                Exit Sub
            Else
                Txt_AgentOfficePhone.Text = Replace(Txt_AgentOfficePhone.Text, "'", " ")
            End If
            If Trim(Txt_AgentMobilePhone.Text) <> "" Then
                Txt_AgentMobilePhone.Text = Replace(Txt_AgentMobilePhone.Text, "'", " ")
            End If

            'Save Agent
            Dim SQLQuery As String
            Dim OleDBCommand As OleDbCommand
            Dim CompanyAddressParameter As OleDbParameter
            Dim OleDbReader As OleDbDataReader

            Dim FieldString As String
            Dim ValueString As String
            FieldString = "([Agent_CompanyName]" & _
                          ", [Agent_CompanyAddress]" & _
                          ", [Agent_EMail]" & _
                          ", [Agent_ContactPerson]" & _
                          ", [Agent_ContactPersonPosition]" & _
                          ", [Agent_OfficePhone]" & _
                          ",[Agent_MobilePhone]" & _
                          ",[Last_Updated])"
            ' The seven ? placeholders are positional in OleDb, so the parameters below must be
            ' added in the same order as the column list; names like @Agent_EMail play no part in
            ' matching. Last_Updated is spliced in as a quoted literal from Now, so its text
            ' follows the current culture's date format.
            ValueString = "(?,?,?,?,?,?,?,'" & _
                           Now & "');"
            SQLQuery = "INSERT INTO [Agent] " & FieldString & " VALUES " & ValueString
            ' The connection is opened only when it is closed, so it stays open across the insert,
            ' the lookup and the document loop until the Close after the loop.
            If DataBaseConnector.State = ConnectionState.Closed Then DataBaseConnector.Open()
            OleDBCommand = New OleDbCommand(SQLQuery, DataBaseConnector)
            OleDBCommand.Parameters.AddWithValue("@Agent_CompanyName", Txt_AgentCompanyName.Text)
            ' The address is added as an explicit LongVarWChar parameter sized to the RTF length.
            ' This sends long formatted text as a long text value instead of leaving the type to
            ' AddWithValue.
            CompanyAddressParameter = New OleDbParameter("@Agent_CompanyAddress", OleDb.OleDbType.LongVarWChar, Len(Rtx_AgentCompanyAddress.Rtf), ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), Nothing, DataRowVersion.Current, Rtx_AgentCompanyAddress.Rtf)
            OleDBCommand.Parameters.Add(CompanyAddressParameter)
            OleDBCommand.Parameters.AddWithValue("@Agent_EMail", Txt_AgentEmail.Text)
            OleDBCommand.Parameters.AddWithValue("@Agent_ContactPerson", Txt_AgentContactPerson.Text)
            OleDBCommand.Parameters.AddWithValue("@Agent_ContactPersonPosition", Txt_AgentContactPersonPosition.Text)
            OleDBCommand.Parameters.AddWithValue("@Agent_OfficePhone", Txt_AgentOfficePhone.Text)
            OleDBCommand.Parameters.AddWithValue("@Agent_MobilePhone", Txt_AgentMobilePhone.Text)
            OleDBCommand.ExecuteNonQuery()

            'Get Newly Saved Agent's ID
            SQLQuery = "SELECT [Agent_ID] FROM [Agent] where ([Agent_CompanyName]=?) ORDER BY [Agent_ID] DESC;"
            If DataBaseConnector.State = ConnectionState.Closed Then DataBaseConnector.Open()
            OleDBCommand = New OleDbCommand(SQLQuery, DataBaseConnector)
            OleDBCommand.Parameters.AddWithValue("@Agent_CompanyName", Txt_AgentCompanyName.Text)
            OleDbReader = OleDBCommand.ExecuteReader
            OleDbReader.Read()
            ' The newest row with this company name is taken as the new agent: if IDs 4 and 9
            ' share the name, DESC order makes Read land on 9. If no row matches, Read returns
            ' False and reading the field throws, which the Catch reports after the agent row has
            ' already been inserted.
            Dim AgentNewlySavedID As Integer = OleDbReader("Agent_ID")
            OleDbReader.Close()

            'Document
            Dim ctr As Integer
            ' The upper bound skips the grid's last row. With RowCount 3, rows 0 and 1 are
            ' inserted; with RowCount 0 or 1, none are.
            For ctr = 0 To DGV_Document.RowCount - 2
                'Document
                FieldString = "([Document_Description]" & _
                              ",[Document_Location]" & _
                              ", [Module]" & _
                              ", [Module_ID] " & _
                              ",[Last_Updated])"
                ' Each document row is linked to the agent by the literal module 'AGENT' plus the
                ' new ID written straight into the SQL. The description and location go through
                ' the two positional parameters.
                ValueString = "(?,?,'AGENT'," & _
                              AgentNewlySavedID & ",'" & _
                              Now & "');"
                SQLQuery = "INSERT INTO [Document] " & FieldString & " VALUES " & ValueString
                If DataBaseConnector.State = ConnectionState.Closed Then DataBaseConnector.Open()
                OleDBCommand = New OleDbCommand(SQLQuery, DataBaseConnector)
                ' Concatenating with an empty string turns a Nothing cell value into an empty
                ' string, so the parameter gets text.
                OleDBCommand.Parameters.AddWithValue("@Document_Description", "" & DGV_Document.Rows(ctr).Cells(0).Value)
                OleDBCommand.Parameters.AddWithValue("@Document_Location", "" & DGV_Document.Rows(ctr).Cells(1).Value)
                OleDBCommand.ExecuteNonQuery()
            Next

            OleDBCommand.Dispose()
            DataBaseConnector.Close()

            'Confirmation message to user
            Windows.Forms.Cursor.Current = Cursors.Default
            MsgBox("New agent '" & Trim(Txt_AgentCompanyName.Text) & "' Saved", MsgBoxStyle.OkOnly, "Oga LandLord")
            ' Fields and grid are cleared before the question, so a Yes answer leaves an empty
            ' form ready for the next agent.
            Txt_AgentCompanyName.Text = ""
            Rtx_AgentCompanyAddress.Text = ""
            Txt_AgentEmail.Text = ""
            Txt_AgentContactPerson.Text = ""
            Txt_AgentContactPersonPosition.Text = ""
            Txt_AgentOfficePhone.Text = ""
            Txt_AgentMobilePhone.Text = ""
            DGV_Document.Rows.Clear()
            Select Case MsgBox("Do you wish to register another agent?", MsgBoxStyle.YesNo + MsgBoxStyle.Question)
                ' Yes does nothing further, and the form stays open.
                Case Is = MsgBoxResult.Yes
                Case Is = MsgBoxResult.No
                    Frm_LaunchPad.LblStatus.Visible = True
                    Frm_LaunchPad.LblStatus.Text = "Agent Listing"
                    Me.Close()
            End Select
        Catch Ex As Exception
            Windows.Forms.Cursor.Current = Cursors.Default
            MsgBox(Ex.Message)
            ' Resetting the cursor here matters because the wait cursor set at the start of the
            ' save would otherwise remain after a failure.
            If DataBaseConnector.State = ConnectionState.Open Then DataBaseConnector.Close()
        End Try
    End Sub

    Private Sub Btn_FileLocation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_FileLocation.Click
        Try
            'Open file
            Dim OpenFileDialog As New OpenFileDialog
            ' The dialog starts in the process's current directory. Only the chosen path is
            ' copied; the file itself is not read.
            OpenFileDialog.InitialDirectory = Environment.CurrentDirectory
            ' And evaluates both sides. A cancelled dialog fails the first test, and an empty
            ' FileName fails the second, so the box keeps its old text.
            If (OpenFileDialog.ShowDialog() = Windows.Forms.DialogResult.OK) And (OpenFileDialog.FileName <> String.Empty) Then
                Txt_DocumentLocation.Text = OpenFileDialog.FileName
            End If
            OpenFileDialog.Dispose()
        Catch Ex As Exception
            Windows.Forms.Cursor.Current = Cursors.Default
            MsgBox(Ex.Message)
        End Try
    End Sub

    Private Sub Btn_Add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Add.Click
        Try
            'Validate input
            If Trim(Txt_DocumentDescription.Text) = "" Then
                Windows.Forms.Cursor.Current = Cursors.Default
                MsgBox("Enter a description for the document!.", MsgBoxStyle.OkOnly, "Invalid Entry")
                Txt_DocumentDescription.Focus()
                Exit Sub
            Else
                ' Only the description has apostrophes replaced. The location is trimmed but
                ' otherwise kept as typed or chosen.
                Txt_DocumentDescription.Text = Replace(Txt_DocumentDescription.Text, "'", " ")
            End If
            If Trim(Txt_DocumentLocation.Text) = "" Then
                Windows.Forms.Cursor.Current = Cursors.Default
                MsgBox("Select or Enter document location!.", MsgBoxStyle.OkOnly, "Invalid Entry")
                Txt_DocumentLocation.Focus()
                Exit Sub
            End If

            Windows.Forms.Cursor.Current = Cursors.WaitCursor
            ' Cell 0 holds the description and cell 1 the location, which is the order
            ' Btn_Save_Click reads them back in.
            DGV_Document.Rows.Add(Trim(Txt_DocumentDescription.Text), Trim(Txt_DocumentLocation.Text))
            Windows.Forms.Cursor.Current = Cursors.Default

            ' Clearing the inputs lets the next document be entered. Grid entries reach the
            ' database only when the agent is saved.
            Txt_DocumentDescription.Text = ""
            Txt_DocumentLocation.Text = ""

        Catch Ex As Exception
            Windows.Forms.Cursor.Current = Cursors.Default
            MsgBox(Ex.Message)
        End Try
    End Sub

End Class
