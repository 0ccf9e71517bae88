' Registers a new apartment. On load it fills the property and agent pickers from the database,
' and a document grid is built up through the Add button. On save it checks the inputs, then
' writes the apartment, its inventory rows, its document rows and a first 'Vacant' status record.
' The pickers hold only names, so saving looks up each ID again by name before any insert. Every
' handler works on the shared DataBaseConnector and opens it whenever it finds it closed. All
' writes after the ID lookups share one transaction.
Imports System.Data.OleDb

Public Class Frm_NewApartment

    ''' <summary>
    ''' Sets the launch pad's status label before closing, the same steps the save handler takes
    ''' when the user declines another entry.
    ''' </summary>
    Private Sub Btn_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Close.Click
        Try
            Frm_LaunchPad.LblStatus.Visible = True
            Frm_LaunchPad.LblStatus.Text = "Apartment Listing"
            Me.Close()
        Catch ex As Exception
            Cursor.Current = Cursors.Default
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The combo boxes keep names only and no IDs, so the save handler has to map each chosen name
    ''' back to its ID with a query of its own.
    ''' </summary>
    Private Sub Frm_NewApartment_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Cbo_Property.Items.Clear()
            Dim _SQL As String = "SELECT [Property_ID],[Property_Name] FROM [Property];"
            If DataBaseConnector.State = ConnectionState.Closed Then DataBaseConnector.Open()
            Dim _Command As New OleDbCommand(_SQL, DataBaseConnector)
            Dim _Reader As OleDbDataReader = _Command.ExecuteReader
            While _Reader.Read
                Cbo_Property.Items.Add(_Reader("Property_Name"))
            End While
            ' The property reader is closed before the agent query runs, because an
            ' OleDbConnection serves only one open data reader at a time.
            _Reader.Close()
            Cbo_Agent.Items.Clear()
            _SQL = "SELECT [Agent_ID],[Agent_CompanyName] FROM [Agent];"
            If DataBaseConnector.State = ConnectionState.Closed Then DataBaseConnector.Open()
            _Command = New OleDbCommand(_SQL, DataBaseConnector)
            Dim _Reader_Agent As OleDbDataReader = _Command.ExecuteReader
            While _Reader_Agent.Read
                Cbo_Agent.Items.Add(_Reader_Agent("Agent_CompanyName"))
            End While
            _Reader_Agent.Close()
            _Command.Dispose()
        Catch ex As Exception
            Cursor.Current = Cursors.Default
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The checks run in form order: property, name, description, rent, duration, agent. The first
    ''' empty or invalid field gets focus and the handler exits before any database work. When all
    ''' checks pass, each ID is looked up and every insert runs inside one transaction.
    ''' </summary>
    Private Sub Btn_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Save.Click
        Dim Tx As OleDbTransaction = Nothing
        Try
            Cursor.Current = Cursors.WaitCursor
            If Trim(Cbo_Property.Text) = "" Then
                Cursor.Current = Cursors.Default
                MsgBox("Select a property from the list!.", MsgBoxStyle.OkOnly, "Invalid Entry")
                Cbo_Property.Focus()
                Exit Sub
            ElseIf Trim(Txt_ApartmentName.Text) = "" Then
                Cursor.Current = Cursors.Default
                MsgBox("Enter apartment name!.", MsgBoxStyle.OkOnly, "Invalid Entry")
                Txt_ApartmentName.Focus()
                Exit Sub
            Else
                ' Start 1 makes Replace scan the whole text, so every apostrophe becomes a space,
                ' e.g. "O'Neil Flat" becomes "O Neil Flat". The result is written back to the box,
                ' so the user sees exactly what will be saved.
                Txt_ApartmentName.Text = Replace(Txt_ApartmentName.Text, "'", " ", 1)
                If Trim(Rtx_ApartmentDescription.Text) = "" Then
                    Cursor.Current = Cursors.Default
                    MsgBox("Enter a description for the apartment!.", MsgBoxStyle.OkOnly, "Invalid Entry")
                    Rtx_ApartmentDescription.Focus()
                    Exit Sub
                Else
                    ' The RTF markup itself is rewritten and stored, not the plain text, so the
                    ' saved description keeps its formatting.
                    Rtx_ApartmentDescription.Rtf = ReplaceApostrophesInRtf(Rtx_ApartmentDescription.Rtf)
                    If Trim(Rtx_Notes.Text) <> "" Then Rtx_Notes.Rtf = ReplaceApostrophesInRtf(Rtx_Notes.Rtf)
                    ' The rent must be non-empty and IsNumeric, but it is passed to the insert as
                    ' the box's text.
                    If Txt_Rent.Text = "" Or IsNumeric(Txt_Rent.Text) = False Then
                        Cursor.Current = Cursors.Default
                        MsgBox("Enter current rent for the apartment!.", MsgBoxStyle.OkOnly, "Invalid Entry")
                        Txt_Rent.Focus()
                        Exit Sub
                    ElseIf Trim(Cbo_RentDuration.Text) = "" Then
                        Cursor.Current = Cursors.Default
                        MsgBox("Select rent duration from list!.", MsgBoxStyle.OkOnly, "Invalid Entry")
                        Cbo_RentDuration.Focus()
                        Exit Sub
                    ElseIf Trim(Cbo_Agent.Text) = "" Then
                        Cursor.Current = Cursors.Default
                        MsgBox("Select agent from list!.", MsgBoxStyle.OkOnly, "Invalid Entry")
                        Cbo_Agent.Focus()
                        Exit Sub
                    Else
                        '~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~
                        'FETCH PROPERTY ID
                        '~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~
                        Dim _SQL As String = "SELECT [Property_ID] FROM [Property] where [Property_Name]=?;"
                        ' Runs before the transaction starts. If no property has this name, Read
                        ' returns False and reading the field throws. Tx is still Nothing at that
                        ' point, so the catch block shows the message and has nothing to roll
                        ' back. With duplicate names, the first row returned is used.
                        If DataBaseConnector.State = ConnectionState.Closed Then DataBaseConnector.Open()
                        Dim _Command As New OleDbCommand(_SQL, DataBaseConnector)
                        _Command.Parameters.AddWithValue("@Property_Name", Cbo_Property.Text)
                        Dim _Reader As OleDbDataReader = _Command.ExecuteReader
                        _Reader.Read()
                        Dim _PropertyID As Integer = _Reader("Property_ID")
                        _Reader.Close()
                        '~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~
                        'FETCH AGENT ID
                        '~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~
                        _SQL = "SELECT [Agent_ID] FROM [Agent] where [Agent_CompanyName]=?;"
                        ' Same lookup pattern as for the property, with the same outcome when no
                        ' agent has the chosen company name.
                        If DataBaseConnector.State = ConnectionState.Closed Then DataBaseConnector.Open()
                        _Command = New OleDbCommand(_SQL, DataBaseConnector)
                        _Command.Parameters.AddWithValue("@Agent_CompanyName", Cbo_Agent.Text)
                        Dim _PropertyReader As OleDbDataReader = _Command.ExecuteReader
                        _PropertyReader.Read()
                        Dim _AgentID As Integer = _PropertyReader("Agent_ID")
                        _PropertyReader.Close()
                        '~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~
                        'SAVE APARTMENT
                        '~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~
                        Dim _Fields As String = "([Property_ID], [Apartment_Name], [Apartment_Description], [Apartment_Notes], [Current_Rent], [Rent_Duration],[Agent_ID], [Last_Updated],[Apartment_Status],[Rentable])"
                        ' The two IDs, the current time, the status 'Vacant' and the rentable date
                        ' are joined into the SQL as literals. Only the five question marks are
                        ' bound to parameters. The dates become text through default string
                        ' conversion.
                        Dim Values As String = "(" & _PropertyID & ",?,?,?,?,?," & _AgentID & ",'" & Now & "','Vacant','" & DTP_Rentable.Value & "');"
                        _SQL = "INSERT INTO [Apartment] " & _Fields & " VALUES " & Values
                        ' The inserts below run in one transaction, so a failed step saves none of them.
                        Tx = DataBaseConnector.BeginTransaction()
                        ' OleDb binds parameters by position, not by name. The five parameters
                        ' must therefore be added in the order of the question marks: name,
                        ' description, notes, rent, duration.
                        _Command = New OleDbCommand(_SQL, DataBaseConnector, Tx)
                        _Command.Parameters.AddWithValue("@Apartment_Name", Txt_ApartmentName.Text)
                        'HANDLE NORMAL INSERTION EXCEPT (rtf)
                        Dim _ValueDescription As New OleDbParameter("@Apartment_Description", OleDbType.LongVarWChar, Len(Rtx_ApartmentDescription.Rtf), ParameterDirection.Input, False, Nothing, Nothing, Nothing, DataRowVersion.Current, Rtx_ApartmentDescription.Rtf)
                        _Command.Parameters.Add(_ValueDescription)
                        Dim _ValueNotes As New OleDbParameter("@Apartment_Notes", OleDbType.LongVarWChar, Len(Rtx_Notes.Rtf), ParameterDirection.Input, False, Nothing, Nothing, Nothing, DataRowVersion.Current, Rtx_Notes.Rtf)
                        _Command.Parameters.Add(_ValueNotes)
                        _Command.Parameters.AddWithValue("@Current_Rent", Txt_Rent.Text)
                        _Command.Parameters.AddWithValue("@Rent_Duration", Cbo_RentDuration.Text)
                        _Command.ExecuteNonQuery()
                        '~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~
                        'FETCH APARTMENT ID
                        '~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~
                        ' Newest first, so an older apartment of the same name is not taken.
                        _SQL = "SELECT [Apartment_ID] FROM [Apartment] where [Apartment_Name]=? ORDER BY [Apartment_ID] DESC;"
                        If DataBaseConnector.State = ConnectionState.Closed Then DataBaseConnector.Open()
                        ' The command is enlisted in Tx, like every later command. OleDb refuses
                        ' to run a command on a connection with a pending transaction unless the
                        ' command carries that transaction. Running inside Tx also lets this query
                        ' see the row just inserted, which is not yet committed.
                        _Command = New OleDbCommand(_SQL, DataBaseConnector, Tx)
                        _Command.Parameters.AddWithValue("@Apartment_Name", Txt_ApartmentName.Text)
                        Dim _RecentAppartment As OleDbDataReader = _Command.ExecuteReader
                        _RecentAppartment.Read()
                        ' If no row came back, this read throws and the catch block rolls back the
                        ' apartment insert.
                        Dim _ApartmentID As Integer = _RecentAppartment("Apartment_ID")
                        _RecentAppartment.Close()
                        '~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~
                        'SAVE APARTMENT INVENTORY ITEMS
                        '~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~
                        Dim R As Integer
                        ' The loop stops one short of the last grid row, so that row is never
                        ' saved. For example, RowCount 4 gives R = 0 to 2, which is three inserts.
                        ' A RowCount of 0 or 1 runs no insert at all.
                        For R = 0 To DGV_Inventory.RowCount - 2
                            _Fields = "([Inventory_Category],[Inventory_Description],  [Apartment_ID] ,[Last_Updated],[Condition])"
                            Values = "(?,?," & _ApartmentID & ",'" & Now & "',?);"
                            _SQL = "INSERT INTO [Inventory] " & _Fields & " VALUES " & Values
                            If DataBaseConnector.State = ConnectionState.Closed Then DataBaseConnector.Open()
                            _Command = New OleDbCommand(_SQL, DataBaseConnector, Tx)
                            ' Convert.ToString turns an empty cell (Nothing) into an empty string,
                            ' so blank cells are stored as empty text and do not throw.
                            _Command.Parameters.AddWithValue("@Inventory_Category", Convert.ToString(DGV_Inventory.Rows(R).Cells(0).Value))
                            _Command.Parameters.AddWithValue("@Inventory_Description", Convert.ToString(DGV_Inventory.Rows(R).Cells(1).Value))
                            _Command.Parameters.AddWithValue("@Condition", Convert.ToString(DGV_Inventory.Rows(R).Cells(2).Value))
                            _Command.ExecuteNonQuery()
                        Next
                        '~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~
                        'SAVE APARTMENT DOCUMENT ITEMS
                        '~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~
                        For R = 0 To DGV_Document.RowCount - 2
                            _Fields = "([Document_Description],[Document_Location], [Module], [Module_ID] ,[Last_Updated])"
                            ' 'APARTMENT' together with the new ID ties each document to this
                            ' apartment through the generic Module and Module_ID columns.
                            Values = "(?,?,'APARTMENT'," & _ApartmentID & ",'" & Now & "');"
                            _SQL = "INSERT INTO [Document] " & _Fields & " VALUES " & Values
                            If DataBaseConnector.State = ConnectionState.Closed Then DataBaseConnector.Open()
                            _Command = New OleDbCommand(_SQL, DataBaseConnector, Tx)
                            _Command.Parameters.AddWithValue("@Document_Description", Convert.ToString(DGV_Document.Rows(R).Cells(0).Value))
                            _Command.Parameters.AddWithValue("@Document_Location", Convert.ToString(DGV_Document.Rows(R).Cells(1).Value))
                            _Command.ExecuteNonQuery()
                        Next
                        '~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~
                        'TRACK STATUS CHANGE
                        '~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~
                        _SQL = "INSERT INTO [StatusTracker] ([StatusTracker_Apartment_Status],[Apartment_ID], [StatusTracker_Date_Changed] ) VALUES ('Vacant'," & _ApartmentID & ",'" & Now & "')"
                        If DataBaseConnector.State = ConnectionState.Closed Then DataBaseConnector.Open()
                        _Command = New OleDbCommand(_SQL, DataBaseConnector, Tx)
                        _Command.ExecuteNonQuery()
                        _Command.Dispose()
                        ' Nothing is kept until this commit. After it, the connection is closed,
                        ' and later handlers reopen it through their State checks.
                        Tx.Commit()
                        DataBaseConnector.Close()
                        Cursor.Current = Cursors.Default
                        MsgBox("'" & Txt_ApartmentName.Text & ": " & Cbo_Property.Text & "' Saved", MsgBoxStyle.OkOnly, "Oga LandLord")
                        ' Only the per-apartment fields and grids are cleared. Property, agent,
                        ' rent duration and rentable date stay set for the next entry.
                        Txt_ApartmentName.Text = ""
                        Rtx_ApartmentDescription.Text = ""
                        Rtx_Notes.Text = ""
                        Txt_DocumentDescription.Text = ""
                        Txt_DocumentLocation.Text = ""
                        Txt_Rent.Text = ""
                        DGV_Inventory.Rows.Clear()
                        DGV_Document.Rows.Clear()
                        Select Case MsgBox("Do you wish to register another apartment?", MsgBoxStyle.YesNo + MsgBoxStyle.Question)
                            ' Yes does nothing, leaving the form open and cleared for another
                            ' apartment.
                            Case MsgBoxResult.Yes
                            Case MsgBoxResult.No
                                Frm_LaunchPad.LblStatus.Visible = True
                                Frm_LaunchPad.LblStatus.Text = "Apartment Listing"
                                Me.Close()
                        End Select
                    End If
                End If
            End If
        Catch ex As Exception
            ' Tx.Connection is Nothing once the transaction has been committed or rolled back.
            ' This stops a second rollback, for example when an error comes after Commit. Tx is
            ' Nothing when the failure happens before BeginTransaction.
            If Tx IsNot Nothing AndAlso Tx.Connection IsNot Nothing Then Tx.Rollback()
            Cursor.Current = Cursors.Default
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Validates one document entry and moves it into the grid as a description and location pair.
    ''' Both boxes are cleared afterwards, ready for the next document.
    ''' </summary>
    Private Sub Btn_Add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Add.Click
        Try
            If Trim(Txt_DocumentDescription.Text) = "" Then
                Cursor.Current = Cursors.Default
                MsgBox("Enter a description for the document!.", MsgBoxStyle.OkOnly, "Invalid Entry")
                Txt_DocumentDescription.Focus()
                Exit Sub
            Else
                ' As with the apartment name, every apostrophe from the start of the text becomes
                ' a space.
                Txt_DocumentDescription.Text = Replace(Txt_DocumentDescription.Text, "'", " ", 1)
                If Trim(Txt_DocumentLocation.Text) = "" Then
                    Cursor.Current = Cursors.Default
                    MsgBox("Select or Enter document location!.", MsgBoxStyle.OkOnly, "Invalid Entry")
                    Txt_DocumentLocation.Focus()
                    Exit Sub
                Else
                    Cursor.Current = Cursors.WaitCursor
                    ' Both values are trimmed before going into the grid, so the saved document
                    ' rows carry no surrounding spaces.
                    DGV_Document.Rows.Add(New Object() {Trim(Txt_DocumentDescription.Text), Trim(Txt_DocumentLocation.Text)})
                    Cursor.Current = Cursors.Default
                    Txt_DocumentDescription.Text = "" : Txt_DocumentLocation.Text = ""
                End If
            End If
        Catch ex As Exception
            Cursor.Current = Cursors.Default
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Only a confirmed dialog with a non-empty file name changes the location box. Cancel leaves
    ''' any typed location as it was.
    ''' </summary>
    Private Sub Btn_FileLocation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_FileLocation.Click
        Try
            Dim OFD As New OpenFileDialog
            OFD.InitialDirectory = Environment.CurrentDirectory
            If OFD.ShowDialog = Windows.Forms.DialogResult.OK And OFD.FileName <> String.Empty Then
                Txt_DocumentLocation.Text = OFD.FileName
            End If
            OFD.Dispose()
        Catch ex As Exception
            Cursor.Current = Cursors.Default
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Reformats the rent with the "standard" named format whenever the box loses focus. Any error
    ''' from Format is shown in a message box, and the text is left unchanged.
    ''' </summary>
    Private Sub Txt_Rent_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txt_Rent.LostFocus
        Try
            Txt_Rent.Text = Format(Txt_Rent.Text, "standard")
        Catch ex As Exception
            Cursor.Current = Cursors.Default
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
