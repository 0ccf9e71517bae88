' Records a new property and its supporting documents from this form into an OLE DB database. The
' Add button collects document rows into the grid, and the browse button fills in the location
' box. Save then checks the property fields and inserts one Property row. It reads back that row's
' Property_ID by name and inserts one Document row for each grid row it walks, linked to that ID.
' All database work goes through the shared DataBaseConnector, which is opened on demand and
' closed at the end or on error. Closing the form, or declining to register another property,
' resets the launch pad status label to "Property Listing".
Imports System.Data.OleDb

Public Class Frm_NewProperty

    ''' <summary>
    ''' Sets the launch pad status label back before closing, so the calling screen shows the
    ''' listing status again.
    ''' </summary>
    Private Sub Btn_Close_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Close.Click
        Try
            Frm_LaunchPad.LblStatus.Visible = True
            Frm_LaunchPad.LblStatus.Text = "Property Listing"

            Me.Close()
        Catch ex As Exception
            Cursor.Current = Cursors.Default
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The steps run in a fixed order because the Document rows need the Property_ID, which exists
    ''' only after the Property insert.
    ''' </summary>
    Private Sub Btn_Save_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Save.Click
        Try
            Cursor.Current = Cursors.WaitCursor

            '--- Validate the entries and remove characters which may cause runtime error.--- 

            If Txt_PropertyName.Text = "" Then
                Cursor.Current = Cursors.Default
                MsgBox("Enter property name!.", vbOKOnly, "Invalid Entry")
                Txt_PropertyName.Focus()
                Exit Sub
            Else
                ' Apostrophes become spaces, so "O'Neil Court" is saved as "O Neil Court". The
                ' later lookup by name uses this same altered text, so it still finds the new row.
                Txt_PropertyName.Text = Replace(Txt_PropertyName.Text, "'", " ")
            End If

            If Rtx_PropertyAddress.Text = "" Then
                Cursor.Current = Cursors.Default
                MsgBox("Enter property address!.", vbOKOnly, "Invalid Entry")
                Rtx_PropertyAddress.Focus()
                Exit Sub
            Else
                ' The RTF markup is rewritten and stored rather than the plain Text, so the
                ' formatting is kept in the database.
                Rtx_PropertyAddress.Rtf = ReplaceApostrophesInRtf(Rtx_PropertyAddress.Rtf)
            End If

            If Rtx_PropertyDescription.Text = "" Then
                Cursor.Current = Cursors.Default
                MsgBox("Enter property description!.", vbOKOnly, "Invalid Entry")
                Rtx_PropertyDescription.Focus()
                Exit Sub
            Else
                Rtx_PropertyDescription.Rtf = ReplaceApostrophesInRtf(Rtx_PropertyDescription.Rtf)
            End If

            If Not IsDate(DTP_AcquisitionDate.Value) Then
                Cursor.Current = Cursors.Default
                MsgBox("Enter acquisition date using the format 02-November-2010!.", vbOKOnly, "Invalid Entry")
                DTP_AcquisitionDate.Focus()
                Exit Sub
            End If

            ' An empty or non-numeric cost stops the save before any database work is done.
            If Txt_AcquisitionCost.Text = "" Or Not IsNumeric(Txt_AcquisitionCost.Text) Then
                Cursor.Current = Cursors.Default
                MsgBox("Enter acquisition cost!.", vbOKOnly, "Invalid Entry")
                Txt_AcquisitionCost.Focus()
                Exit Sub
            End If

            'create  the Sql statement.
            Dim Sql_Column As String
            Dim Sql_Values As String
            Dim SqlStmt As String
            Dim PropertyID As Integer

            Sql_Column = "([Property_Name], [Property_Address], [Property_Description], [Acquisition_Date], [Acquisition_Cost], [Last_Updated])"
            ' The acquisition date and the update time are placed into the SQL text through CStr,
            ' so their form follows the current culture's date format. The four ? markers are
            ' filled from the parameters added below.
            Sql_Values = "(?,?,?,'" & CStr(DTP_AcquisitionDate.Value) & "',?,'" & CStr(Now) & "');"

            ' Create INSERT query for 'Property' table
            SqlStmt = "INSERT INTO [Property] " + Sql_Column + " VALUES " + Sql_Values

            If DataBaseConnector.State = ConnectionState.Closed Then
                DataBaseConnector.Open()
            End If

            ' OleDb binds ? markers by position, not by the parameter names. The parameters must
            ' therefore be added in the marker order: name, address, description, cost.
            Dim SqlCommand As New OleDbCommand(SqlStmt, DataBaseConnector)
            'Create Oledb parameters and add them to command
            SqlCommand.Parameters.AddWithValue("@Property_Name", Txt_PropertyName.Text)
            ' The address goes in as LongVarWChar, with its size set to the RTF length in
            ' characters, so long RTF content is sent whole.
            Dim paraRtfTxt1 As New OleDb.OleDbParameter("@Property_Address", OleDbType.LongVarWChar, Len(Rtx_PropertyAddress.Rtf), ParameterDirection.Input, False, 0, 0, Nothing, DataRowVersion.Current, Rtx_PropertyAddress.Rtf)
            SqlCommand.Parameters.Add(paraRtfTxt1)
            Dim paraRtfTxt2 As New OleDb.OleDbParameter("@Property_Description", OleDbType.LongVarWChar, Len(Rtx_PropertyDescription.Rtf), ParameterDirection.Input, False, 0, 0, Nothing, DataRowVersion.Current, Rtx_PropertyDescription.Rtf)
            SqlCommand.Parameters.Add(paraRtfTxt2)
            SqlCommand.Parameters.AddWithValue("@Acquisition_Cost", Txt_AcquisitionCost.Text)
            SqlCommand.ExecuteNonQuery()

            'Get the Property_ID
            SqlStmt = "SELECT [Property_ID] FROM [Property] where [Property_Name]=? ORDER BY [Property_ID] DESC;"
            ' Each command checks the connection state on its own before it runs, so it can still
            ' run if the connection has been closed in between.
            If DataBaseConnector.State = ConnectionState.Closed Then
                DataBaseConnector.Open()
            End If

            SqlCommand = New OleDbCommand(SqlStmt, DataBaseConnector)
            SqlCommand.Parameters.AddWithValue("@Property_Name", Txt_PropertyName.Text)
            Dim reader As OleDbDataReader
            reader = SqlCommand.ExecuteReader
            ' The result of Read is not checked. If no row comes back, the Item access throws and
            ' the outer Catch closes the connection and shows the message.
            reader.Read()
            ' The new ID is looked up by name, newest first, so where several properties share a
            ' name the first row read is the one just inserted.
            PropertyID = reader.Item("Property_ID")
            reader.Close()

            'Save the Document.
            For i = 0 To Me.DGV_Document.RowCount - 2

                Sql_Column = "([Document_Description],[Document_Location], [Module], [Module_ID] ,[Last_Updated])"
                ' The fixed module tag 'PROPERTY' and the Property_ID just read tie each document
                ' row to this property.
                Sql_Values = "(?,?,'PROPERTY'," & PropertyID & ",'" & CStr(Now) & "');"

                SqlStmt = "INSERT INTO [Document] " + Sql_Column + " VALUES " + Sql_Values

                If DataBaseConnector.State = ConnectionState.Closed Then
                    DataBaseConnector.Open()
                End If

                SqlCommand = New OleDbCommand(SqlStmt, DataBaseConnector)
                ' Cells 0 and 1 hold the description and the location in the order Btn_Add_Click
                ' adds them. Convert.ToString turns an empty cell into an empty string.
                SqlCommand.Parameters.AddWithValue("@Document_Description", Convert.ToString(Me.DGV_Document.Rows(i).Cells(0).Value))
                SqlCommand.Parameters.AddWithValue("@Document_Location", Convert.ToString(Me.DGV_Document.Rows(i).Cells(1).Value))
                SqlCommand.ExecuteNonQuery()
            Next

            SqlCommand.Dispose()
            ' The connection is closed only after every document insert has finished.
            DataBaseConnector.Close()

            Cursor.Current = Cursors.Default
            MsgBox("'" & Txt_PropertyName.Text & "' Saved", vbOKOnly, "Oga LandLord")

            ' The form is cleared only after a successful save, so a failed save keeps the user's
            ' entries.
            Txt_PropertyName.Text = ""
            Rtx_PropertyAddress.Text = ""
            Rtx_PropertyDescription.Text = ""
            DTP_AcquisitionDate.Value = Today
            Txt_AcquisitionCost.Text = ""
            Me.DGV_Document.Rows.Clear()

            ' Yes leaves the cleared form open for the next entry. No resets the launch pad label
            ' and closes the form, the same as the Close button.
            Select Case MsgBox("Do you wish to register another property?", vbQuestion + vbYesNo)
                Case vbYes
                    Exit Sub
                Case vbNo
                    Frm_LaunchPad.LblStatus.Visible = True
                    Frm_LaunchPad.LblStatus.Text = "Property Listing"

                    Me.Close()
            End Select

        Catch ex As Exception
            Cursor.Current = Cursors.Default
            ' Rows inserted before the error stay in the database, because the statements run
            ' without a transaction. The connection is closed so the next attempt starts fresh.
            If DataBaseConnector.State = ConnectionState.Open Then DataBaseConnector.Close()
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Btn_FileLocation_Click(sender As System.Object, e As System.EventArgs) Handles Btn_FileLocation.Click
        Try
            Dim file As New OpenFileDialog()

            ' Browsing starts in the process's current directory.
            file.InitialDirectory = System.Environment.CurrentDirectory
            ' The location box changes only when the dialog returns OK with a file name. Cancel
            ' leaves it as it was.
            If file.ShowDialog() = DialogResult.OK And file.FileName <> String.Empty Then
                Txt_DocumentLocation.Text = file.FileName
            End If
            file.Dispose()

        Catch ex As Exception
            Cursor.Current = Cursors.Default
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Btn_Add_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Add.Click
        Try
            '--- Trim the entries, if String remove characters which may cause runtime error, and then validate.--- 

            If Trim(txt_DocumentDescription.Text) = "" Then
                Cursor.Current = Cursors.Default
                MsgBox("Enter a description for the document!.", vbOKOnly, "Invalid Entry")
                Txt_DocumentDescription.Focus()
                Exit Sub
            Else
                ' Apostrophes are replaced here just as they are for the property name.
                txt_DocumentDescription.Text = Replace(txt_DocumentDescription.Text, "'", " ")
            End If

            If Trim(txt_DocumentLocation.Text) = "" Then
                Cursor.Current = Cursors.Default
                MsgBox("Select or Enter document location!.", vbOKOnly, "Invalid Entry")
                Txt_DocumentLocation.Focus()
                Exit Sub
            End If

            Cursor.Current = Cursors.WaitCursor
            ' Both values are trimmed when added, and their order fixes the cell indexes that the
            ' save loop reads.
            Me.DGV_Document.Rows.Add(Trim(txt_DocumentDescription.Text), Trim(Txt_DocumentLocation.Text))
            Cursor.Current = Cursors.Default
            Txt_DocumentDescription.Text = ""
            Txt_DocumentLocation.Text = ""

        Catch ex As Exception
            Cursor.Current = Cursors.Default
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Txt_AcquisitionCost_LostFocus(sender As System.Object, e As System.EventArgs) Handles Txt_AcquisitionCost.LostFocus
        Try
            ' Runs whenever the cost box loses focus and rewrites the cost using the "standard"
            ' named format. Any error is shown as a message, and the form stays open.
            Txt_AcquisitionCost.Text = Format(Txt_AcquisitionCost.Text, "standard")

        Catch ex As Exception
            Cursor.Current = Cursors.Default
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
