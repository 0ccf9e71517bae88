Imports System.Data.OleDb
Partial Public Class Frm_ViewModifyTenant
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Validates every entry first and returns at the first failure, before anything is written. It
    ''' then runs the tenant UPDATE, rebuilds the rent and document rows, and marks the apartment
    ''' occupied unless the tenant is a former one. The writes run in one transaction, so when a
    ''' later step throws, the Catch rolls the earlier writes back and shows the message.
    ''' </summary>
    Private Sub Btn_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Save.Click
        Dim Tx As OleDbTransaction = Nothing
        Try
            'Declarations
            Dim CmdToExecute As OleDbCommand
            Dim SQLString As String
            Dim Rowcount As Integer
            Dim TenantApartment_ID As Integer
            Dim SourceTable As String
            Dim FieldValues As String
            Dim Property_Name As String
            Dim Apartment_Name As String
            Dim Myreader As OleDbDataReader

            'Set cursor as hourglass
            Cursor.Current = Cursors.WaitCursor
            'Validate Entries
            'Ensure last_name has been entered
            If Trim(Txt_TenantLastName.Text) = "" Then
                ' Each check resets the cursor, names the field, moves focus to it and leaves.
                ' Apostrophes in accepted entries are replaced with spaces in the control itself,
                ' so "O'Neil" is saved and shown as "O Neil".
                Cursor.Current = Cursors.Default
                MsgBox("Enter tenant's last name!.", MsgBoxStyle.OkOnly, "Invalid Entry")
                Txt_TenantLastName.Focus()
                Exit Sub
            Else
                'Make Entry SQL Injection Safe
                Txt_TenantLastName.Text = Replace(Txt_TenantLastName.Text, "'", " ")
            End If
            'Ensure other_names has been entered
            If Trim(Txt_TenantOtherNames.Text) = "" Then
                Cursor.Current = Cursors.Default
                MsgBox("Enter tenant's other names!.", MsgBoxStyle.OkOnly, "Invalid Entry")
                Txt_TenantOtherNames.Focus()
                Exit Sub
            Else
                'Make Entry SQL Injection Safe
                Txt_TenantOtherNames.Text = Replace(Txt_TenantOtherNames.Text, "'", " ")
            End If
            'Ensure tenant sex is selected
            If Trim(Cbo_TenantSex.Text) = "" Then
                Cursor.Current = Cursors.Default
                MsgBox("Select tenant sex from list!.", MsgBoxStyle.OkOnly, "Invalid Entry")
                Cbo_TenantSex.Focus()
                Exit Sub
            Else
                'Make Entry SQL Injection Safe
                Cbo_TenantSex.Text = Replace(Cbo_TenantSex.Text, "'", " ")
            End If
            'Ensure tenant's age is numeric if it has been entered
            If Trim(Txt_TenantAge.Text) <> "" Then
                If IsNumeric(Txt_TenantAge.Text) = False Then
                    Cursor.Current = Cursors.Default
                    MsgBox("Tenant's age must be a number!.", MsgBoxStyle.OkOnly, "Invalid Entry")
                    Txt_TenantAge.Focus()
                    Exit Sub
                End If
            Else
                ' A blank age is saved as 0, so the Tenant_Age parameter always carries a number.
                ' The 0 also appears in the box.
                Txt_TenantAge.Text = "0"
            End If
            'Ensure tenant's phone number has been entered
            If Trim(Txt_TenantPhone.Text) = "" Then
                Cursor.Current = Cursors.Default
                MsgBox("Enter tenant's phone number!.", MsgBoxStyle.OkOnly, "Invalid Entry")
                Txt_TenantPhone.Focus()
                Exit Sub
            Else
                'Make Entry SQL Injection Safe
                Txt_TenantPhone.Text = Replace(Txt_TenantPhone.Text, "'", " ")
            End If
            'tenant's email address is optional
            If Trim(Txt_TenantEMail.Text) <> "" Then
                'Make Entry SQL Injection Safe
                Txt_TenantEMail.Text = Replace(Txt_TenantEMail.Text, "'", " ")
            End If
            'Ensure tenant's profession has been entered
            If Trim(Txt_TenantProfession.Text) = "" Then
                Cursor.Current = Cursors.Default
                MsgBox("Enter tenant's current profession!.", MsgBoxStyle.OkOnly, "Invalid Entry")
                Txt_TenantProfession.Focus()
                Exit Sub
            Else
                'Make Entry SQL Injection Safe
                Txt_TenantProfession.Text = Replace(Txt_TenantProfession.Text, "'", " ")
            End If
            'Ensure tenant's office name has been entered
            If Trim(Txt_TenantOfficeName.Text) = "" Then
                Cursor.Current = Cursors.Default
                MsgBox("Enter tenant's office name!.", MsgBoxStyle.OkOnly, "Invalid Entry")
                Txt_TenantOfficeName.Focus()
                Exit Sub
            Else
                'Make Entry SQL Injection Safe
                Txt_TenantOfficeName.Text = Replace(Txt_TenantOfficeName.Text, "'", " ")
            End If
            'Ensure tenant's office address has been entered
            If Trim(Rtx_TenantOfficeAddress.Text) = "" Then
                Cursor.Current = Cursors.Default
                MsgBox("Enter tenant's office address!.", MsgBoxStyle.OkOnly, "Invalid Entry")
                Rtx_TenantOfficeAddress.Focus()
                Exit Sub
            Else
                'Make Entry SQL Injection Safe
                Rtx_TenantOfficeAddress.Rtf = ReplaceApostrophesInRtf(Rtx_TenantOfficeAddress.Rtf)
            End If
            'Ensure tenant's marital status has been selected
            If Trim(Cbo_TenantMaritalStatus.Text) = "" Then
                Cursor.Current = Cursors.Default
                MsgBox("Select tenant's marital status from list!.", MsgBoxStyle.OkOnly, "Invalid Entry")
                Cbo_TenantMaritalStatus.Focus()
                Exit Sub
                'Spouse Details Must be provided if tenant is married
            ElseIf Cbo_TenantMaritalStatus.Text = "Married" Then
                'Ensure spouse last name is available
                If Trim(Txt_SpouseLastName.Text) = "" Then
                    ' Spouse fields are required only when the status text is exactly "Married".
                    ' For any other status they are not checked, yet they are still written by the
                    ' UPDATE as they stand.
                    Cursor.Current = Cursors.Default
                    MsgBox("Enter spouse's last name!.", MsgBoxStyle.OkOnly, "Invalid Entry")
                    Txt_SpouseLastName.Focus()
                    Exit Sub
                Else
                    'Make Entry SQL Injection Safe
                    Txt_SpouseLastName.Text = Replace(Txt_SpouseLastName.Text, "'", " ")
                End If
                'Ensure spouse other names has been entered
                If Trim(Txt_SpouseOtherNames.Text) = "" Then
                    Cursor.Current = Cursors.Default
                    MsgBox("Enter spouse's other names!.", MsgBoxStyle.OkOnly, "Invalid Entry")
                    Txt_SpouseOtherNames.Focus()
                    Exit Sub
                Else
                    'Make Entry SQL Injection Safe
                    Txt_SpouseOtherNames.Text = Replace(Txt_SpouseOtherNames.Text, "'", " ")
                End If
                'Ensure spouse phone number has been entered
                If Trim(Txt_SpousePhone.Text) = "" Then
                    Cursor.Current = Cursors.Default
                    MsgBox("Enter spouse's phone number!.", MsgBoxStyle.OkOnly, "Invalid Entry")
                    Txt_SpousePhone.Focus()
                    Exit Sub
                Else
                    'Make Entry SQL Injection Safe
                    Txt_SpousePhone.Text = Replace(Txt_SpousePhone.Text, "'", " ")
                End If
                'spouse's email address is optional
                If Trim(Txt_SpouseEmail.Text) <> "" Then
                    'Make Entry SQL Injection Safe
                    Txt_SpouseEmail.Text = Replace(Txt_SpouseEmail.Text, "'", " ")
                End If
                'Ensure spouse current address has been entered
                If Trim(Rtx_SpouseAddress.Text) = "" Then
                    Cursor.Current = Cursors.Default
                    MsgBox("Enter spouse's office address!.", MsgBoxStyle.OkOnly, "Invalid Entry")
                    Rtx_SpouseAddress.Focus()
                    Exit Sub
                Else
                    'Make Entry SQL Injection Safe
                    Rtx_SpouseAddress.Rtf = ReplaceApostrophesInRtf(Rtx_SpouseAddress.Rtf)
                End If

            End If
            'next of kin's last name is optional
            If Trim(Txt_NextofKinLastName.Text) <> "" Then
                'Make Entry SQL Injection Safe
                Txt_NextofKinLastName.Text = Replace(Txt_NextofKinLastName.Text, "'", " ")
            End If
            'next of kin's other names are optional
            If Trim(Txt_NextofKinOtherNames.Text) <> "" Then
                'Make Entry SQL Injection Safe
                Txt_NextofKinOtherNames.Text = Replace(Txt_NextofKinOtherNames.Text, "'", " ")
            End If
            'next of kin's relationship is optional
            If Trim(Txt_NextofKinRelationship.Text) <> "" Then
                'Make Entry SQL Injection Safe
                Txt_NextofKinRelationship.Text = Replace(Txt_NextofKinRelationship.Text, "'", " ")
            End If
            'next of kin's phone number is optional
            If Trim(Txt_NextofKinPhone.Text) <> "" Then
                'Make Entry SQL Injection Safe
                Txt_NextofKinPhone.Text = Replace(Txt_NextofKinPhone.Text, "'", " ")
            End If
            'next of kin's email address is optional
            If Trim(Txt_NextofKinEMail.Text) <> "" Then
                'Make Entry SQL Injection Safe
                Txt_NextofKinEMail.Text = Replace(Txt_NextofKinEMail.Text, "'", " ")
            End If
            'next of kin's current address is optional
            If Trim(Rtx_NextofKinAddress.Text) <> "" Then
                'Make Entry SQL Injection Safe
                Rtx_NextofKinAddress.Rtf = ReplaceApostrophesInRtf(Rtx_NextofKinAddress.Rtf)
            End If
            'Guarantor's last name is optional
            If Trim(Txt_GuarantorLastName.Text) <> "" Then
                'Make Entry SQL Injection Safe
                Txt_GuarantorLastName.Text = Replace(Txt_GuarantorLastName.Text, "'", " ")
            End If
            'Guarantor's other names are optional
            If Trim(Txt_GuarantorOtherNames.Text) <> "" Then
                'Make Entry SQL Injection Safe
                Txt_GuarantorOtherNames.Text = Replace(Txt_GuarantorOtherNames.Text, "'", " ")
            End If
            'Guarantor's phone number is optional
            If Trim(Txt_GuarantorPhone.Text) <> "" Then
                'Make Entry SQL Injection Safe
                Txt_GuarantorPhone.Text = Replace(Txt_GuarantorPhone.Text, "'", " ")
            End If
            'Guarantor's email address is optional
            If Trim(Txt_GuarantorEMAil.Text) <> "" Then
                'Make Entry SQL Injection Safe
                Txt_GuarantorEMAil.Text = Replace(Txt_GuarantorEMAil.Text, "'", " ")
            End If
            'Guarantor's address is optional
            If Trim(Rtx_GuarantorAddress.Text) <> "" Then
                'Make Entry SQL Injection Safe
                Rtx_GuarantorAddress.Rtf = ReplaceApostrophesInRtf(Rtx_GuarantorAddress.Rtf)
            End If
            'Guarantor's profession is optional
            If Trim(Txt_GuarantorProfession.Text) <> "" Then
                'Make Entry SQL Injection Safe
                Txt_GuarantorProfession.Text = Replace(Txt_GuarantorProfession.Text, "'", " ")
            End If
            'Ensure an apartment has been assigned to tenant
            If Trim(Cbo_ApartmentProperty.Text) = "" Then
                Cursor.Current = Cursors.Default
                MsgBox("Assign an apartment to tenant from the list!.", MsgBoxStyle.OkOnly, "Invalid Entry")
                Cbo_ApartmentProperty.Focus()
                Exit Sub
            Else
                'Extract APartment NAme And PRoperty nAme Of Selected ENtry From COmbo Box
                Apartment_Name = Trim(Microsoft.VisualBasic.Left(Cbo_ApartmentProperty.Text, InStr(Cbo_ApartmentProperty.Text, ":") - 1))
                Property_Name = Trim(Microsoft.VisualBasic.Mid(Cbo_ApartmentProperty.Text, InStr(Cbo_ApartmentProperty.Text, ":") + 1))
                'Obtain AppartmentID based on extracted PArticulars
                SQLString = "SELECT Property.Property_Name, Apartment.Apartment_Name, Apartment.Apartment_ID " & _
              "FROM Property INNER JOIN Apartment ON Property.Property_ID = Apartment.Property_ID " & _
              "WHERE (((Property.Property_Name)=?) AND ((Apartment.Apartment_Name)=?));"

                ' The connection is shared and may already be open, so it is opened only when it
                ' is Closed. Every later step repeats this check.
                If DataBaseConnector.State = ConnectionState.Closed Then DataBaseConnector.Open()
                CmdToExecute = New OleDbCommand(SQLString, DataBaseConnector)
                ' OLE DB matches parameters by position, not by name, so Property_Name must be
                ' added before Apartment_Name to follow the order of the ? marks in the WHERE
                ' clause.
                CmdToExecute.Parameters.AddWithValue("@Property_Name", Property_Name)
                CmdToExecute.Parameters.AddWithValue("@Apartment_Name", Apartment_Name)
                Myreader = CmdToExecute.ExecuteReader()
                ' When no apartment matches the pair, Read returns False and reading Apartment_ID
                ' throws, so nothing is saved.
                Myreader.Read()
                TenantApartment_ID = Myreader("Apartment_ID")
                ' The reader is closed here so that the shared connection is free for the commands
                ' that follow.
                Myreader.Close()
            End If

            'Save Tenant details
            SQLString = " UPDATE [Tenant] SET [Tenant_LastName] = ?" & _
                  ", [Tenant_OtherNames] = ?" & _
                  ", [Tenant_Sex] = ?" & _
                  ", [Tenant_Age] = ?" & _
                  ", [Tenant_Phone] = ?" & _
                  ", [Tenant_EMail] = ?" & _
                  ",[Tenant_Profession] = ?" & _
                  ", [Tenant_CompanyName] = ?" & _
                  ", [Tenant_OfficeAddress] = ?, [Tenant_MaritalStatus] = ?" & _
                  ", [Spouse_LastName] = ?" & _
                  ",[Spouse_OtherNames] = ?" & _
                  ",[Spouse_Phone] = ?" & _
                  ", [Spouse_EMail] = ?" & _
                  ",[Spouse_Address]=?" & _
                  ",[NextofKin_LastName] = ?" & _
                  ",[NextofKin_OtherNames] = ?" & _
                  ",[NextofKin_Phone] = ?" & _
                  ",[NextofKin_EMail] = ?" & _
                  ",[NextofKin_Address] = ?" & _
                  ",[NextofKin_Relationship] = ? " & _
                  ",[Guarantor_LastName] = ?" & _
                  ",[Guarantor_OtherNames] = ? " & _
                  ",[Guarantor_Phone] = ? " & _
                  ",[Guarantor_EMail] = ?" & _
                  ",[Guarantor_Address]= ?" & _
                  ",[Guarantor_Profession] = ?" & _
                  ",[Apartment_ID]= " & TenantApartment_ID & _
                  ",[Last_Updated]='" & Now() & _
                  "',[Former_Tenant]= '" & Chk_FormerTenant.CheckState & "'"

            'Finish SQL Statement
            SQLString = SQLString & " WHERE ([Tenant_ID]=" & iSelectedModuleID & ");"

            ' The tenant ID is taken from iSelectedModuleID, which is set outside this method. If
            ' it matches no tenant, the UPDATE changes zero rows and raises no error.
            If DataBaseConnector.State = ConnectionState.Closed Then DataBaseConnector.Open()
            Tx = DataBaseConnector.BeginTransaction()
            CmdToExecute = New OleDbCommand(SQLString, DataBaseConnector, Tx)
            ' These parameters fill the ? marks strictly in order, so this list must follow the
            ' column order of the UPDATE exactly. Apartment_ID, Last_Updated, Former_Tenant and
            ' Tenant_ID are written into the SQL text and take no parameter.
            CmdToExecute.Parameters.AddWithValue("@Tenant_LastName", Txt_TenantLastName.Text)
            CmdToExecute.Parameters.AddWithValue("@Tenant_OtherNames", Txt_TenantOtherNames.Text)
            CmdToExecute.Parameters.AddWithValue("@Tenant_Sex", Cbo_TenantSex.Text)
            CmdToExecute.Parameters.AddWithValue("@Tenant_Age", Txt_TenantAge.Text)
            CmdToExecute.Parameters.AddWithValue("@Tenant_Phone", Txt_TenantPhone.Text)
            CmdToExecute.Parameters.AddWithValue("@Tenant_EMail", Txt_TenantEMail.Text)
            CmdToExecute.Parameters.AddWithValue("@Tenant_Profession", Txt_TenantProfession.Text)
            CmdToExecute.Parameters.AddWithValue("@Tenant_CompanyName", Txt_TenantOfficeName.Text)
            ' The address is saved as the RichTextBox's RTF markup, not its plain Text, and the
            ' size is the length of that markup. Whatever shows these fields again has to load
            ' them through Rtf.
            Dim Param9 As OleDbParameter = New OleDbParameter("@Tenant_OfficeAddress", OleDbType.LongVarWChar, Len(Rtx_TenantOfficeAddress.Rtf), ParameterDirection.Input, False, Nothing, Nothing, Nothing, DataRowVersion.Current, Rtx_TenantOfficeAddress.Rtf)
            CmdToExecute.Parameters.Add(Param9)
            CmdToExecute.Parameters.AddWithValue("@Tenant_MaritalStatus", Cbo_TenantMaritalStatus.Text)
            CmdToExecute.Parameters.AddWithValue("@Spouse_LastName", Txt_SpouseLastName.Text)
            CmdToExecute.Parameters.AddWithValue("@Spouse_OtherNames", Txt_SpouseOtherNames.Text)
            CmdToExecute.Parameters.AddWithValue("@Spouse_Phone", Txt_SpousePhone.Text)
            CmdToExecute.Parameters.AddWithValue("@Spouse_EMail", Txt_SpouseEmail.Text)
            Dim Param10 As OleDbParameter = New OleDbParameter("@Spouse_Address", OleDbType.LongVarWChar, Len(Rtx_SpouseAddress.Rtf), ParameterDirection.Input, False, Nothing, Nothing, Nothing, DataRowVersion.Current, Rtx_SpouseAddress.Rtf)
            CmdToExecute.Parameters.Add(Param10)
            CmdToExecute.Parameters.AddWithValue("@NextofKin_LastName", Txt_NextofKinLastName.Text)
            CmdToExecute.Parameters.AddWithValue("@NextofKin_OtherNames", Txt_NextofKinOtherNames.Text)
            CmdToExecute.Parameters.AddWithValue("@NextofKin_Phone", Txt_NextofKinPhone.Text)
            CmdToExecute.Parameters.AddWithValue("@NextofKin_EMail", Txt_NextofKinEMail.Text)
            Dim Param11 As OleDbParameter = New OleDbParameter("@NextofKin_Address", OleDbType.LongVarWChar, Len(Rtx_NextofKinAddress.Rtf), ParameterDirection.Input, False, Nothing, Nothing, Nothing, DataRowVersion.Current, Rtx_NextofKinAddress.Rtf)
            CmdToExecute.Parameters.Add(Param11)
            CmdToExecute.Parameters.AddWithValue("@NextofKin_Relationship", Txt_NextofKinRelationship.Text)
            CmdToExecute.Parameters.AddWithValue("@Guarantor_LastName", Txt_GuarantorLastName.Text)
            CmdToExecute.Parameters.AddWithValue("@Guarantor_OtherNames", Txt_GuarantorOtherNames.Text)
            CmdToExecute.Parameters.AddWithValue("@Guarantor_Phone", Txt_GuarantorPhone.Text)
            CmdToExecute.Parameters.AddWithValue("@Guarantor_EMail", Txt_GuarantorEMAil.Text)
            Dim Param12 As OleDbParameter = New OleDbParameter("@Guarantor_Address", OleDbType.LongVarWChar, Len(Rtx_GuarantorAddress.Rtf), ParameterDirection.Input, False, Nothing, Nothing, Nothing, DataRowVersion.Current, Rtx_GuarantorAddress.Rtf)
            CmdToExecute.Parameters.Add(Param12)
            CmdToExecute.Parameters.AddWithValue("@Guarantor_Profession", Txt_GuarantorProfession.Text)
            CmdToExecute.ExecuteNonQuery()
            'Delete Old Documents
            SQLString = "DELETE * FROM [Document] WHERE (([MODULE]='TENANT') AND ([Document.Module_ID] =" & iSelectedModuleID & "));"
            CmdToExecute = New OleDbCommand(SQLString, DataBaseConnector, Tx)
            CmdToExecute.ExecuteNonQuery()
            'Delete Old Rent Records
            SQLString = "DELETE * FROM [Rent] WHERE ([Tenant_ID] =" & iSelectedModuleID & ");"
            CmdToExecute = New OleDbCommand(SQLString, DataBaseConnector, Tx)
            CmdToExecute.ExecuteNonQuery()
            'Add New Rent Records
            For Rowcount = 0 To DGV_Rent.RowCount - 1 Step 1
                'Compose SQL Statement
                SourceTable = "([Tenant_ID],[Rent_Paid], [Rent_PaidOn], [Tenancy_Start],[Tenancy_End],[Apartment_Property] ,[Last_Updated],[Agent_Commission],[Legal_Fee],[Apartment_ID])"
                ' Cell layout of the rent grid: 0 rent paid, 1 agent commission, 2 legal fee, 3
                ' paid on, 4 tenancy start, 5 tenancy end, 6 apartment and property. The dates and
                ' Now() go into the SQL as text in the current Windows date format, which the
                ' database has to be able to parse.
                FieldValues = "(" & iSelectedModuleID & ",?,'" & _
                CDate(DGV_Rent.Rows(Rowcount).Cells(3).Value) & "','" & _
                CDate(DGV_Rent.Rows(Rowcount).Cells(4).Value) & "','" & _
                CDate(DGV_Rent.Rows(Rowcount).Cells(5).Value) & "',?,'" & _
                Now() & "',?,?," & _
                TenantApartment_ID & ");"
                SQLString = "INSERT INTO [Rent] " & SourceTable & " VALUES " & FieldValues
                'Execute Query
                If DataBaseConnector.State = ConnectionState.Closed Then DataBaseConnector.Open()
                CmdToExecute = New OleDbCommand(SQLString, DataBaseConnector, Tx)
                ' These are added in the order of the ? marks: rent paid, apartment and property,
                ' commission, legal fee. That is why cell 6 comes before cells 1 and 2. Prefixing
                ' "" turns an empty cell into an empty string.
                CmdToExecute.Parameters.AddWithValue("@Rent_Paid", "" & DGV_Rent.Rows(Rowcount).Cells(0).Value)
                CmdToExecute.Parameters.AddWithValue("@Apartment_Property", "" & DGV_Rent.Rows(Rowcount).Cells(6).Value)
                CmdToExecute.Parameters.AddWithValue("@Agent_Commission", "" & DGV_Rent.Rows(Rowcount).Cells(1).Value)
                CmdToExecute.Parameters.AddWithValue("@Legal_Fee", "" & DGV_Rent.Rows(Rowcount).Cells(2).Value)
                CmdToExecute.ExecuteNonQuery()
            Next
            'Add New Documents
            For Rowcount = 0 To DGV_Document.RowCount - 1 Step 1
                'Compose SQL Statement
                SourceTable = "([Document_Description],[Document_Location], [Module], [Module_ID] ,[Last_Updated])"
                ' 'TENANT' and the tenant ID must match the filter of the document DELETE above,
                ' or the next save would not remove these rows.
                FieldValues = "(?,?,'TENANT'," & iSelectedModuleID & ",'" & Now() & "');"
                SQLString = "INSERT INTO [Document] " & SourceTable & " VALUES " & FieldValues
                'Execute Query
                If DataBaseConnector.State = ConnectionState.Closed Then DataBaseConnector.Open()
                CmdToExecute = New OleDbCommand(SQLString, DataBaseConnector, Tx)
                CmdToExecute.Parameters.AddWithValue("@Document_Description", "" & DGV_Document.Rows(Rowcount).Cells(0).Value)
                CmdToExecute.Parameters.AddWithValue("@Document_Location", "" & DGV_Document.Rows(Rowcount).Cells(1).Value)
                CmdToExecute.ExecuteNonQuery()
            Next
            'Record status as Occupied in STatus And SAtus Tracker Table, unless the tenant has left
            If Chk_FormerTenant.Checked = False Then
                SQLString = "UPDATE  [Apartment] SET [Apartment_Status]='Occupied', [Last_Updated]='" & Now() & "' WHERE [Apartment_ID]=" & TenantApartment_ID & ";"
                If DataBaseConnector.State = ConnectionState.Closed Then DataBaseConnector.Open()
                CmdToExecute = New OleDbCommand(SQLString, DataBaseConnector, Tx)
                CmdToExecute.ExecuteNonQuery()
                SQLString = "INSERT INTO [StatusTracker] ([StatusTracker_Apartment_Status],[Apartment_ID], [StatusTracker_Date_Changed] ) VALUES ('Occupied'," & TenantApartment_ID & ",'" & Now() & "')"
                If DataBaseConnector.State = ConnectionState.Closed Then DataBaseConnector.Open()
                CmdToExecute = New OleDbCommand(SQLString, DataBaseConnector, Tx)
                CmdToExecute.ExecuteNonQuery()
            End If

            'Close Connection
            CmdToExecute.Dispose()
            ' The transaction is committed and the connection closed on this success path. The
            ' Catch rolls back and closes it on failure.
            Tx.Commit()
            DataBaseConnector.Close()

            'Reset Cursor to default
            Cursor.Current = Cursors.Default

            'Notify User Changes Have Been Saved Sucessfully And Clear Controls
            MsgBox("Tenant '" & Txt_TenantOtherNames.Text & " " & Txt_TenantLastName.Text & "' updated", MsgBoxStyle.OkOnly, "Oga LandLord")
            Txt_TenantLastName.Text = ""
            Txt_TenantOtherNames.Text = ""
            Cbo_TenantSex.Text = ""
            Txt_TenantAge.Text = ""
            Txt_TenantPhone.Text = ""
            Txt_TenantEMail.Text = ""
            Txt_TenantProfession.Text = ""
            Txt_TenantOfficeName.Text = ""
            ' The address boxes are cleared through Rtf, the same property that supplied the saved
            ' value.
            Rtx_TenantOfficeAddress.Rtf = ""
            Cbo_TenantMaritalStatus.Text = ""
            Txt_SpouseLastName.Text = ""
            Txt_SpouseOtherNames.Text = ""
            Txt_SpousePhone.Text = ""
            Txt_SpouseEmail.Text = ""
            Rtx_SpouseAddress.Rtf = ""
            Txt_NextofKinLastName.Text = ""
            Txt_NextofKinOtherNames.Text = ""
            Txt_NextofKinRelationship.Text = ""
            Txt_NextofKinPhone.Text = ""
            Txt_NextofKinEMail.Text = ""
            Txt_NextofKinEMail.Text = ""
            Rtx_NextofKinAddress.Rtf = ""
            Txt_GuarantorLastName.Text = ""
            Txt_GuarantorOtherNames.Text = ""
            Txt_GuarantorPhone.Text = ""
            Txt_GuarantorEMAil.Text = ""
            Rtx_GuarantorAddress.Rtf = ""
            Txt_GuarantorProfession.Text = ""
            Txt_CurrentRent.Text = ""
            DTP_TenancyEnds.Value = Now()
            Txt_RentPaid.Text = ""
            DTP_TenancyStart.Value = Now()
            Chk_SpouseIsKin.Checked = False
            DGV_Rent.Rows.Clear()
            DGV_Document.Rows.Clear()
            ' Removing the combo items means a reopened form has to fill the apartment list again.
            Cbo_ApartmentProperty.Items.Clear()
            Txt_AgentCommission.Text = ""
            Txt_LegalFee.Text = ""
            Chk_FormerTenant.Checked = False
            Txt_SpouseEmail.Enabled = False
            Rtx_SpouseAddress.Enabled = False
            Txt_SpouseLastName.Enabled = False
            Txt_SpouseOtherNames.Enabled = False
            Txt_SpousePhone.Enabled = False
            Chk_SpouseIsKin.Enabled = False
            'Close form
            Frm_LaunchPad.LblStatus.Visible = True
            Frm_LaunchPad.LblStatus.Text = "Tenant Listing"
            Me.Close()

        Catch ex As Exception
            If Tx IsNot Nothing AndAlso Tx.Connection IsNot Nothing Then Tx.Rollback()
            If DataBaseConnector.State = ConnectionState.Open Then DataBaseConnector.Close()
            Cursor.Current = Cursors.Default
            ' Any failure, including one in a query part-way through, ends up here with the
            ' exception text shown. Writes already made are rolled back.
            MsgBox(ex.Message)

        End Try

    End Sub
End Class
