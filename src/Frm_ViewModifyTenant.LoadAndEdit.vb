' Loads one tenant, chosen by the shared iSelectedModuleID, from the OLE DB database into a
' view-or-edit form, and switches the form between a locked view state and an editable state. The
' load handler resets every control, fills the apartment list, and reads the tenant row, its rent
' history and its documents through the shared DataBaseConnector. It then locks all inputs and
' calls AnalyzeTenant. Btn_Edit reverses the locks, and the marital status handler and the Edit
' handler apply the same rule, which enables the spouse fields only for "Married". Documents added
' with Btn_Add go only into the grid, and Btn_OpenDocument opens the location held in a grid row.
Partial Public Class Frm_ViewModifyTenant
    Inherits System.Windows.Forms.Form

#Region "Loading & Initialization"
    ''' <summary>
    ''' Builds the whole view in a fixed order: reset the controls, load the vacant apartments, the
    ''' tenant row, the rent rows and the document rows, close the connection, call AnalyzeTenant,
    ''' lock the form, then apply the activation limit. Any exception jumps to the Catch, which
    ''' restores the cursor, closes the connection and shows the message, so the form may stay
    ''' partly filled.
    ''' </summary>
    Private Sub Frm_ViewModifyTenant_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' The wait cursor is put back to default near the end of the Try or in the Catch.
            Windows.Forms.Cursor.Current = Cursors.WaitCursor
            ''Reset the form controls
            With Me
                ' Clears every field first so nothing from an earlier tenant stays visible if a
                ' later read fails.
                .Txt_TenantLastName.Text = vbNullString
                .Txt_TenantOtherNames.Text = vbNullString
                .Cbo_TenantSex.Text = vbNullString
                .Txt_TenantAge.Text = vbNullString
                .Txt_TenantPhone.Text = vbNullString
                .Txt_TenantEMail.Text = vbNullString
                .Txt_TenantProfession.Text = vbNullString
                .Txt_TenantOfficeName.Text = vbNullString
                .Rtx_TenantOfficeAddress.Rtf = ""
                .Cbo_TenantMaritalStatus.Text = vbNullString
                .Txt_SpouseLastName.Text = vbNullString
                .Txt_SpouseOtherNames.Text = vbNullString
                .Txt_SpousePhone.Text = vbNullString
                .Txt_SpouseEmail.Text = vbNullString
                .Rtx_SpouseAddress.Rtf = ""
                .Txt_NextofKinLastName.Text = vbNullString
                .Txt_NextofKinOtherNames.Text = vbNullString
                .Txt_NextofKinRelationship.Text = vbNullString
                .Txt_NextofKinPhone.Text = vbNullString
                .Txt_NextofKinEMail.Text = vbNullString
                .Txt_NextofKinEMail.Text = vbNullString
                .Rtx_NextofKinAddress.Rtf = ""
                .Txt_GuarantorLastName.Text = vbNullString
                .Txt_GuarantorOtherNames.Text = vbNullString
                .Txt_GuarantorPhone.Text = vbNullString
                .Txt_GuarantorEMAil.Text = vbNullString
                .Rtx_GuarantorAddress.Rtf = ""
                .Txt_GuarantorProfession.Text = vbNullString

                .Txt_CurrentRent.Text = vbNullString
                ' Both tenancy pickers start at the current date and time, because the load never
                ' sets them from the rent rows.
                .DTP_TenancyEnds.Value = Now
                .Txt_RentPaid.Text = vbNullString
                .DTP_TenancyStart.Value = Now
                .Chk_SpouseIsKin.Checked = False

                .DGV_Rent.Rows.Clear()
                .DGV_Document.Rows.Clear()
                ' Emptied before it is refilled below; otherwise each load would add the apartment
                ' list again.
                .Cbo_ApartmentProperty.Items.Clear()
                .Txt_DocumentDescription.Text = vbNullString
                .Txt_DocumentLocation.Text = vbNullString
                .Txt_AgentCommission.Text = vbNullString
                .Txt_LegalFee.Text = vbNullString

                ' Spouse inputs start disabled; only the Edit handler or the marital status
                ' handler turns them back on, and only for "Married".
                .Txt_SpouseEmail.Enabled = False
                .Rtx_SpouseAddress.Enabled = False
                .Txt_SpouseLastName.Enabled = False
                .Txt_SpouseOtherNames.Enabled = False
                .Txt_SpousePhone.Enabled = False
                .Chk_SpouseIsKin.Enabled = False
            End With
            Dim sSqlString As String

            ' Lists only apartments whose status is 'Vacant', each shown as "Apartment : Property"
            ' and sorted by property name and then apartment name.
            sSqlString = "SELECT [Apartment]![Apartment_Name] & ' : ' & [Property]![Property_Name] AS ApartmentProperty " & _
                "FROM Property INNER JOIN Apartment ON Property.Property_ID = Apartment.Property_ID " & _
                "WHERE(((Apartment.Apartment_Status) = 'Vacant')) " & _
                        "ORDER BY Property.Property_Name, Apartment.Apartment_Name;"
            ' Reuses the shared connection and opens it only when it is closed; the same check
            ' comes before each later command.
            If DataBaseConnector.State = ConnectionState.Closed Then DataBaseConnector.Open()
            Dim AptProperty As New OleDb.OleDbCommand(sSqlString, DataBaseConnector)

            Dim drAptProp As OleDb.OleDbDataReader = AptProperty.ExecuteReader
            Do While drAptProp.Read
                Cbo_ApartmentProperty.Items.Add(drAptProp.Item("ApartmentProperty"))
            Loop
            ' Each reader is closed before the next command runs, because an OLE DB connection
            ' supports one open reader at a time.
            drAptProp.Close()

            ' Joins the tenant to its apartment and property. The address fields below are read by
            ' ordinal, so this column order must not change without updating those ordinals.
            sSqlString = "SELECT Tenant.Tenant_ID, Tenant.Tenant_LastName, Tenant.Tenant_OtherNames, Tenant.Tenant_Sex, Tenant.Tenant_Age, Tenant.Tenant_Phone, Tenant.Tenant_EMail, " & _
                "Tenant.Tenant_Profession, Tenant.Tenant_CompanyName, Tenant.Tenant_OfficeAddress, Tenant.Tenant_MaritalStatus, " & _
                "Tenant.Spouse_LastName, Tenant.Spouse_OtherNames, Tenant.Spouse_Phone, Tenant.Spouse_EMail, Tenant.Spouse_Address, " & _
                "Tenant.NextofKin_LastName, Tenant.NextofKin_OtherNames, Tenant.NextofKin_Phone, Tenant.NextofKin_EMail, Tenant.NextofKin_Address, " & _
                "Tenant.NextofKin_Relationship, Tenant.Guarantor_LastName, Tenant.Guarantor_OtherNames, Tenant.Guarantor_Phone, Tenant.Guarantor_EMail, " & _
                "Tenant.Guarantor_Address, Tenant.Guarantor_Profession, Tenant.Apartment_ID, Tenant.Last_Updated, Trim([Apartment]![Apartment_Name]) & ' : ' & Trim([Property]![Property_Name]) AS ApartmentProperty, " & _
                "Apartment.Current_Rent, Apartment.Rent_Duration, Tenant.Former_Tenant " & _
                "FROM (Tenant INNER JOIN Apartment ON Tenant.Apartment_ID = Apartment.Apartment_ID) INNER JOIN Property ON Apartment.Property_ID = Property.Property_ID " & _
                "WHERE (((Tenant.Tenant_ID)=?));"

            If DataBaseConnector.State = ConnectionState.Closed Then DataBaseConnector.Open()
            Dim TenantProperty As New OleDb.OleDbCommand(sSqlString, DataBaseConnector)
            ' OLE DB binds "?" placeholders by position, so the name "@TenantID" is only a label;
            ' the value is the tenant ID held in iSelectedModuleID.
            TenantProperty.Parameters.AddWithValue("@TenantID", iSelectedModuleID)

            Dim drTProp As OleDb.OleDbDataReader = TenantProperty.ExecuteReader
            ' Only the first matching row is read; the query selects a single tenant by its ID.
            drTProp.Read()

            Txt_TenantLastName.Text = drTProp.Item("Tenant_LastName")

            Txt_TenantOtherNames.Text = drTProp.Item("Tenant_OtherNames")

            ' Shows the tenant on the launch pad status label, for example "View/Modify Tenant
            ' (Jane Doe)" when the other names are "Jane " and the last name is "Doe".
            Frm_LaunchPad.LblStatus.Text = "View/Modify Tenant (" & Trim(drTProp.Item("Tenant_OtherNames")) & " " & drTProp.Item("Tenant_LastName") & ")"

            Cbo_TenantSex.Text = drTProp.Item("Tenant_Sex")
            Txt_TenantAge.Text = drTProp.Item("Tenant_Age")
            Txt_TenantPhone.Text = drTProp.Item("Tenant_Phone")

            Txt_TenantEMail.Text = drTProp.Item("Tenant_EMail")
            Txt_TenantProfession.Text = drTProp.Item("Tenant_Profession")
            Txt_TenantOfficeName.Text = drTProp.Item("Tenant_CompanyName")

            ' The Former_Tenant value is assigned straight to the check box.
            Chk_FormerTenant.Checked = drTProp.Item("Former_Tenant")

            ' Ordinal 9 is Tenant_OfficeAddress in the SELECT list. The field is sized and copied
            ' into a Char array, then loaded as RTF; for example, a 120-character value gives an
            ' array indexed 0 to 119, and GetChars copies up to 120 characters into it.
            Dim FieldNumber As Integer = 9
            Dim FieldLength As Integer = drTProp(FieldNumber).length
            Dim FieldContent(0 To FieldLength - 1) As Char
            Dim StartPos As Integer = 0
            Dim CharsAvailable As Integer = drTProp.GetChars(FieldNumber, StartPos, FieldContent, 0, FieldContent.Length)
            'CharsAvailable will contain the actual number of characters copied from the field
            '' this can be different than values.length if an error occurs while reading    the data
            Rtx_TenantOfficeAddress.Rtf = New String(FieldContent)

            Cbo_TenantMaritalStatus.Text = drTProp.Item("Tenant_MaritalStatus")

            Txt_SpouseLastName.Text = drTProp.Item("Spouse_LastName")
            Txt_SpouseOtherNames.Text = drTProp.Item("Spouse_OtherNames")
            Txt_SpousePhone.Text = drTProp.Item("Spouse_Phone")
            Txt_SpouseEmail.Text = drTProp.Item("Spouse_EMail")

            ' Ordinal 15 is Spouse_Address, read the same way as the office address.
            FieldNumber = 15
            FieldLength = drTProp(FieldNumber).length
            ' ReDim without Preserve makes a new array sized to this field, so no characters from
            ' the previous address carry over.
            ReDim FieldContent(0 To FieldLength - 1)
            StartPos = 0
            CharsAvailable = 0
            CharsAvailable = drTProp.GetChars(FieldNumber, StartPos, FieldContent, 0, FieldContent.Length)
            'CharsAvailable will contain the actual number of characters copied from the field
            '' this can be different than values.length if an error occurs while reading    the data
            Rtx_SpouseAddress.Rtf = New String(FieldContent)
            Txt_NextofKinLastName.Text = drTProp.Item("NextofKin_LastName")
            Txt_NextofKinOtherNames.Text = drTProp.Item("NextofKin_OtherNames")
            Txt_NextofKinPhone.Text = drTProp.Item("NextofKin_Phone")
            Txt_NextofKinEMail.Text = drTProp.Item("NextofKin_EMail")

            ' Ordinal 20 is NextofKin_Address in the SELECT list.
            FieldNumber = 20
            FieldLength = drTProp(FieldNumber).length
            ReDim FieldContent(0 To FieldLength - 1)
            StartPos = 0
            CharsAvailable = 0
            CharsAvailable = drTProp.GetChars(FieldNumber, StartPos, FieldContent, 0, FieldContent.Length)
            'CharsAvailable will contain the actual number of characters copied from the field
            '' this can be different than values.length if an error occurs while reading    the data
            Rtx_NextofKinAddress.Rtf = New String(FieldContent)
            Txt_NextofKinRelationship.Text = drTProp.Item("NextofKin_Relationship")

            Txt_GuarantorLastName.Text = drTProp.Item("Guarantor_LastName")
            Txt_GuarantorOtherNames.Text = drTProp.Item("Guarantor_OtherNames")
            Txt_GuarantorPhone.Text = drTProp.Item("Guarantor_Phone")
            Txt_GuarantorEMAil.Text = drTProp.Item("Guarantor_EMail")


            ' Ordinal 26 is Guarantor_Address in the SELECT list.
            FieldNumber = 26
            FieldLength = drTProp(FieldNumber).length
            ReDim FieldContent(0 To FieldLength - 1)
            StartPos = 0
            CharsAvailable = 0
            CharsAvailable = drTProp.GetChars(FieldNumber, StartPos, FieldContent, 0, FieldContent.Length)
            'CharsAvailable will contain the actual number of characters copied from the field
            '' this can be different than values.length if an error occurs while reading    the data
            Rtx_GuarantorAddress.Rtf = New String(FieldContent)

            Txt_GuarantorProfession.Text = drTProp.Item("Guarantor_Profession")
            ' The tenant's own apartment is occupied, so the vacant list above leaves it out; it
            ' is added here so the combo can show it as the current choice.
            Cbo_ApartmentProperty.Items.Add(drTProp.Item("ApartmentProperty"))
            Cbo_ApartmentProperty.Text = drTProp.Item("ApartmentProperty")
            ' The "Standard" format adds thousands separators and two decimals, so 1500 is shown
            ' as "1,500.00" under common culture settings.
            Txt_CurrentRent.Text = Format$(drTProp.Item("Current_Rent"), "Standard")
            drTProp.Close()

            ' Loads the tenant's rent history newest first, ordering by Rent_ID descending.
            sSqlString = "SELECT Rent.Rent_ID,Rent.Tenant_ID, Rent.Rent_Paid, Rent.Rent_PaidOn, Rent.Tenancy_Start, Rent.Tenancy_End, Rent.Apartment_Property, " & _
            "Rent.Agent_Commission, Rent.Legal_Fee FROM (Rent) WHERE (((Rent.Tenant_ID)=?)) ORDER BY Rent.Rent_ID DESC;"
            If DataBaseConnector.State = ConnectionState.Closed Then DataBaseConnector.Open()
            Dim LoadRent As New OleDb.OleDbCommand(sSqlString, DataBaseConnector)
            LoadRent.Parameters.AddWithValue("@TenantID", iSelectedModuleID)
            Dim drRent As OleDb.OleDbDataReader = LoadRent.ExecuteReader


            Do While drRent.Read
                With DGV_Rent
                    ' Each value goes in grid column order: paid, commission, legal fee, paid on,
                    ' start, end, apartment, and Rent_ID last.
                    .Rows.Add(drRent.Item("Rent_Paid"), drRent.Item("Agent_Commission"), drRent.Item("Legal_Fee"), drRent.Item("Rent_PaidOn"), drRent.Item("Tenancy_Start"), drRent.Item("Tenancy_End"), drRent.Item("Apartment_Property"), drRent.Item("Rent_ID"))
                End With
            Loop
            drRent.Close()

            ' Documents are shared by several modules, so rows are limited to Module 'TENANT' and
            ' this tenant's ID.
            sSqlString = "SELECT [Document_ID], [Document_Description],[Document_Location], [Module], [Module_ID] ,[Last_Updated] FROM [Document] WHERE (([Module]='TENANT') AND ([Module_ID] =?));"

            If DataBaseConnector.State = ConnectionState.Closed Then DataBaseConnector.Open()
            Dim LoadDocument As New OleDb.OleDbCommand(sSqlString, DataBaseConnector)
            LoadDocument.Parameters.AddWithValue("@ModuleID", iSelectedModuleID)
            Dim drDocument As OleDb.OleDbDataReader = LoadDocument.ExecuteReader

            Do While drDocument.Read
                With DGV_Document
                    ' Cell 0 is the description, cell 1 the location (which Btn_OpenDocument
                    ' uses), and cell 2 the Document_ID.
                    .Rows.Add(drDocument.Item("Document_Description"), drDocument.Item("Document_Location"), drDocument.Item("Document_ID"))
                End With
            Loop
            drDocument.Close()


            Windows.Forms.Cursor.Current = Cursors.Default
            ' The connection is closed before AnalyzeTenant runs, and after all readers have been
            ' consumed.
            If DataBaseConnector.State = ConnectionState.Open Then DataBaseConnector.Close()
            ' Called only after the rent and document grids have been filled.
            AnalyzeTenant()

            ''Lock the form
            Btn_Edit.Enabled = True
            ' Locked view state: Edit and Delete are on, and Save, Add and file location browsing
            ' are off until Btn_Edit is clicked.
            Btn_Delete.Enabled = True
            Btn_Save.Enabled = False
            Btn_Add.Enabled = False

            Btn_FileLocation.Enabled = False

            Txt_TenantLastName.ReadOnly = True
            Txt_TenantOtherNames.ReadOnly = True
            Cbo_TenantSex.Enabled = False
            Txt_TenantAge.ReadOnly = True
            Txt_TenantPhone.ReadOnly = True
            Txt_TenantEMail.ReadOnly = True
            Txt_TenantProfession.ReadOnly = True
            Txt_TenantOfficeName.ReadOnly = True
            Rtx_TenantOfficeAddress.ReadOnly = True
            ' Each rich text box takes the current back color of a nearby text box so that the two
            ' kinds of input look alike in both states.
            Rtx_TenantOfficeAddress.BackColor = Txt_TenantOfficeName.BackColor
            Cbo_TenantMaritalStatus.Enabled = False
            Txt_SpouseLastName.ReadOnly = True
            Txt_SpouseOtherNames.ReadOnly = True
            Txt_SpousePhone.ReadOnly = True
            Txt_SpouseEmail.ReadOnly = True
            Rtx_SpouseAddress.ReadOnly = True
            Rtx_SpouseAddress.BackColor = Txt_TenantOfficeName.BackColor
            Txt_NextofKinLastName.ReadOnly = True
            Txt_NextofKinOtherNames.ReadOnly = True
            Txt_NextofKinPhone.ReadOnly = True
            Txt_NextofKinEMail.ReadOnly = True
            Rtx_NextofKinAddress.ReadOnly = True
            Rtx_NextofKinAddress.BackColor = Txt_TenantLastName.BackColor
            Txt_NextofKinRelationship.ReadOnly = True
            Txt_GuarantorLastName.ReadOnly = True
            Txt_GuarantorOtherNames.ReadOnly = True
            Txt_GuarantorPhone.ReadOnly = True
            Txt_GuarantorEMAil.ReadOnly = True
            Rtx_GuarantorAddress.ReadOnly = True
            Rtx_GuarantorAddress.BackColor = Txt_TenantLastName.BackColor
            Txt_GuarantorProfession.ReadOnly = True
            Cbo_ApartmentProperty.Enabled = False
            Txt_DocumentDescription.ReadOnly = True
            Txt_AgentCommission.ReadOnly = True
            Txt_LegalFee.ReadOnly = True
            Txt_RentPaid.ReadOnly = True
            DTP_TenancyEnds.Enabled = False
            DTP_TenancyStart.Enabled = False
            Btn_ProcessPayment.Enabled = False
            Chk_FormerTenant.Enabled = False

            ' Grids become read-only with full-row selection and no row deletion; Btn_Edit
            ' switches these settings back.
            DGV_Document.ReadOnly = True
            DGV_Document.SelectionMode = DataGridViewSelectionMode.FullRowSelect
            DGV_Document.AllowUserToDeleteRows = False
            DGV_Rent.ReadOnly = True
            DGV_Rent.SelectionMode = DataGridViewSelectionMode.FullRowSelect
            DGV_Rent.AllowUserToDeleteRows = False
            Txt_DocumentDescription.ReadOnly = True
            Txt_DocumentLocation.ReadOnly = True

            LoadDocument.Dispose()
            DataBaseConnector.Close()

            ''If product is not activated do not allow edit or delete of records after 30 days of purchase

            If bActivated = False And (DateDiff(DateInterval.Day, GetDatefromProductID(Replace(Frm_LaunchPad.Lbl_ProductID.Text, "-", "")), Today()) > 30) Then
                ' Applies when bActivated is False and more than 30 days have passed since the
                ' date that GetDatefromProductID returns for the launch pad product ID with its
                ' dashes removed. For example, 31 days turns Edit and Delete off, while 30 days
                ' leaves them on.
                Btn_Delete.Enabled = False
                Btn_Edit.Enabled = False
            Else
                ' Otherwise Edit and Delete are explicitly turned back on, confirming the state
                ' set just above.
                Btn_Delete.Enabled = True
                Btn_Edit.Enabled = True
            End If
        Catch ex As Exception
            ' Restores the cursor and closes the connection only if it is still open, then shows
            ' the error text.
            Windows.Forms.Cursor.Current = Cursors.Default
            If DataBaseConnector.State = ConnectionState.Open Then DataBaseConnector.Close()

            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Opens the file or path in cell 1 (location) of the current document row with its associated
    ''' program through Process.Start.
    ''' </summary>
    Private Sub Btn_OpenDocument_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_OpenDocument.Click
        Try
            ' If there is no current row or the path cannot be opened, the exception is caught and
            ' its message is shown.
            System.Diagnostics.Process.Start(Trim(DGV_Document.Rows(DGV_Document.CurrentRow.Index).Cells(1).Value))
        Catch ex As Exception
            Windows.Forms.Cursor.Current = Cursors.Default
            MsgBox(ex.Message)
        End Try


    End Sub
    ''' <summary>
    ''' Validates the description and location, then appends them to the document grid; nothing is
    ''' written to the database here.
    ''' </summary>
    Private Sub Btn_Add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Add.Click
        Try

            ' A blank or whitespace-only description stops the add, shows a message and returns
            ' focus to that box.
            If Trim(Txt_DocumentDescription.Text) = vbNullString Then
                Windows.Forms.Cursor.Current = Cursors.Default
                MsgBox("Enter a description for the document!.", MsgBoxStyle.OkOnly, "Invalid Entry")
                Txt_DocumentDescription.Focus()
                Exit Sub
            End If
            ' Every apostrophe becomes a space, so "Owner's lease" is stored as "Owner s lease".
            Txt_DocumentDescription.Text = Replace(Txt_DocumentDescription.Text, "'", " ")
            If Trim(Txt_DocumentLocation.Text) = vbNullString Then
                Windows.Forms.Cursor.Current = Cursors.Default
                MsgBox("Select or Enter document location!.", MsgBoxStyle.OkOnly, "Invalid Entry")
                Txt_DocumentLocation.Focus()
                Exit Sub
            End If
            Windows.Forms.Cursor.Current = Cursors.WaitCursor
            ' The new row fills only description and location, leaving the third cell, which
            ' loaded rows fill with Document_ID, empty.
            DGV_Document.Rows.Add(Trim(Txt_DocumentDescription.Text), Trim(Txt_DocumentLocation.Text))

            Windows.Forms.Cursor.Current = Cursors.Default
            ' Inputs are cleared after a successful add so the next document can be typed.
            Txt_DocumentDescription.Text = vbNullString
            Txt_DocumentLocation.Text = vbNullString
        Catch ex As Exception
            Windows.Forms.Cursor.Current = Cursors.Default
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Unlocks the form for editing, reversing each lock applied at the end of the load handler,
    ''' and enables Save, Add and file location browsing.
    ''' </summary>
    Private Sub Btn_Edit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Edit.Click
        Try
            'Unlock the fields for edit

            Windows.Forms.Cursor.Current = Cursors.WaitCursor
            ' The buttons mirror the locked state: Edit and Delete go off while Save and Add come
            ' on.
            Btn_Edit.Enabled = False
            Btn_Delete.Enabled = False
            Btn_Save.Enabled = True
            Btn_Add.Enabled = True
            Btn_FileLocation.Enabled = True


            Txt_TenantLastName.ReadOnly = False
            Txt_TenantOtherNames.ReadOnly = False
            Cbo_TenantSex.Enabled = True

            Txt_TenantAge.ReadOnly = False
            Txt_TenantPhone.ReadOnly = False
            Txt_TenantEMail.ReadOnly = False
            Txt_TenantProfession.ReadOnly = False
            Txt_TenantOfficeName.ReadOnly = False
            Rtx_TenantOfficeAddress.ReadOnly = False
            Rtx_TenantOfficeAddress.BackColor = Txt_TenantOfficeName.BackColor
            Cbo_TenantMaritalStatus.Enabled = True

            Txt_SpouseLastName.ReadOnly = False
            Txt_SpouseOtherNames.ReadOnly = False
            Txt_SpousePhone.ReadOnly = False
            Txt_SpouseEmail.ReadOnly = False
            Rtx_SpouseAddress.ReadOnly = False
            Rtx_SpouseAddress.BackColor = Txt_TenantOfficeName.BackColor

            Txt_NextofKinLastName.ReadOnly = False
            Txt_NextofKinOtherNames.ReadOnly = False
            Txt_NextofKinPhone.ReadOnly = False
            Txt_NextofKinEMail.ReadOnly = False
            Rtx_NextofKinAddress.ReadOnly = False
            Rtx_NextofKinAddress.BackColor = Txt_TenantLastName.BackColor
            Txt_NextofKinRelationship.ReadOnly = False

            Txt_GuarantorLastName.ReadOnly = False
            Txt_GuarantorOtherNames.ReadOnly = False

            Txt_GuarantorPhone.ReadOnly = False
            Txt_GuarantorEMAil.ReadOnly = False
            Rtx_GuarantorAddress.ReadOnly = False
            Rtx_GuarantorAddress.BackColor = Txt_TenantLastName.BackColor
            Txt_GuarantorProfession.ReadOnly = False

            ' Re-enables the apartment choice, which lists the vacant apartments plus the tenant's
            ' current one.
            Cbo_ApartmentProperty.Enabled = True
            Txt_DocumentDescription.ReadOnly = False

            Txt_RentPaid.ReadOnly = False
            Txt_AgentCommission.ReadOnly = False
            Txt_LegalFee.ReadOnly = False
            Txt_RentPaid.ReadOnly = False
            DTP_TenancyEnds.Enabled = True
            DTP_TenancyStart.Enabled = True
            Btn_ProcessPayment.Enabled = True
            Chk_FormerTenant.Enabled = True
            ' Grids become editable with row header selection, and users may delete rows.
            DGV_Document.ReadOnly = False

            DGV_Document.SelectionMode = DataGridViewSelectionMode.RowHeaderSelect
            DGV_Document.AllowUserToDeleteRows = True
            DGV_Rent.ReadOnly = False
            DGV_Rent.SelectionMode = DataGridViewSelectionMode.RowHeaderSelect
            DGV_Rent.AllowUserToDeleteRows = True
            Txt_DocumentDescription.ReadOnly = False
            Txt_DocumentLocation.ReadOnly = False

            ' Re-applies the spouse rule for the status loaded into the form, since the load left
            ' the spouse fields disabled.
            If Cbo_TenantMaritalStatus.Text = "Married" Then
                Txt_SpouseEmail.Enabled = True
                Rtx_SpouseAddress.Enabled = True
                Txt_SpouseLastName.Enabled = True
                Txt_SpouseOtherNames.Enabled = True
                Txt_SpousePhone.Enabled = True
                Chk_SpouseIsKin.Enabled = True
            Else
                Txt_SpouseEmail.Enabled = False
                Rtx_SpouseAddress.Enabled = False
                Txt_SpouseLastName.Enabled = False
                Txt_SpouseOtherNames.Enabled = False
                Txt_SpousePhone.Enabled = False
                Chk_SpouseIsKin.Enabled = False
            End If
            Windows.Forms.Cursor.Current = Cursors.Default
        Catch ex As Exception
            Windows.Forms.Cursor.Current = Cursors.Default
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Keeps the spouse inputs in step with the marital status whenever the selection changes.
    ''' </summary>
    Private Sub Cbo_TenantMaritalStatus_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cbo_TenantMaritalStatus.SelectedIndexChanged
        Try

            Windows.Forms.Cursor.Current = Cursors.WaitCursor
            ' Only the exact text "Married" enables the spouse fields and the spouse-is-kin check
            ' box; any other status disables them.
            If Cbo_TenantMaritalStatus.Text = "Married" Then

                Txt_SpouseEmail.Enabled = True
                Rtx_SpouseAddress.Enabled = True
                Txt_SpouseLastName.Enabled = True
                Txt_SpouseOtherNames.Enabled = True
                Txt_SpousePhone.Enabled = True
                Chk_SpouseIsKin.Enabled = True
            Else
                Txt_SpouseEmail.Enabled = False
                Rtx_SpouseAddress.Enabled = False
                Txt_SpouseLastName.Enabled = False
                Txt_SpouseOtherNames.Enabled = False
                Txt_SpousePhone.Enabled = False
                Chk_SpouseIsKin.Enabled = False
            End If
            Windows.Forms.Cursor.Current = Cursors.Default
        Catch ex As Exception
            Windows.Forms.Cursor.Current = Cursors.Default
            MsgBox(ex.Message)
        End Try
    End Sub
#End Region


End Class
