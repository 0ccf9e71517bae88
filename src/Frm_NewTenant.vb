' Registers a new tenant. The form lists vacant apartments and collects tenant, spouse,
' next-of-kin and guarantor details. The user stages rent payments and document paths in two
' grids, and nothing is stored until Save. Picking an apartment fills in its rent and proposes a
' tenancy end date from its rent duration, and the marital status turns the spouse boxes on or
' off. Save validates the form, then in one transaction on the shared DataBaseConnector inserts
' the tenant, reads back its ID, writes the staged rows against that ID, marks the apartment
' occupied and logs the change. Each handler opens the connection only when it is closed and
' closes it when done.
Imports System.Data.OleDb
Public Class Frm_NewTenant

    ''' <summary>
    ''' Sets the launch pad's status label before closing, the same two steps Save takes when the
    ''' user declines another entry.
    ''' </summary>
    Private Sub Btn_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Close.Click
        Try
            Frm_LaunchPad.LblStatus.Visible = True
            Frm_LaunchPad.LblStatus.Text = "Tenant Listing"
            Me.Close()
        Catch ex As Exception
            ' Every handler in the form catches all exceptions the same way: it puts the default
            ' cursor back, then shows the exception message in a box.
            Cursor.Current = Cursors.Default
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Resets every input to blank or today, disables the spouse controls until "Married" is
    ''' chosen, and fills the apartment list. Save repeats this sequence after a successful commit
    ''' so the form is ready for the next tenant.
    ''' </summary>
    Private Sub Frm_NewTenant_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            'Clear all fields

            Txt_TenantLastName.Text = ""
            Txt_TenantOtherNames.Text = ""
            Cbo_TenantSex.Text = ""
            Txt_TenantAge.Text = ""
            Txt_TenantPhone.Text = ""
            Txt_TenantEMail.Text = ""
            Txt_TenantProfession.Text = ""
            Txt_TenantOfficeName.Text = ""
            ' RichTextBox fields are cleared through Rtf rather than Text, because Save reads and
            ' writes the Rtf of these boxes.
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
            DTP_TenancyEnds.Value = Today
            Txt_RentPaid.Text = ""
            DTP_TenancyStart.Value = Today
            Chk_SpouseIsKin.Checked = False

            ' Clearing the grids drops any staged payments and documents. Clearing the combo's
            ' items before the query refills it keeps entries from being listed twice.
            DGV_Rent.Rows.Clear()
            DGV_Document.Rows.Clear()
            Cbo_ApartmentProperty.Items.Clear()
            Txt_AgentCommission.Text = ""
            Txt_LegalFee.Text = ""

            ' Spouse controls start disabled, and only the marital status handler turns them back
            ' on.
            Txt_SpouseEmail.Enabled = False
            Rtx_SpouseAddress.Enabled = False
            Txt_SpouseLastName.Enabled = False
            Txt_SpouseOtherNames.Enabled = False
            Txt_SpousePhone.Enabled = False
            Chk_SpouseIsKin.Enabled = False

            Dim str As String
            ' Each list entry is "Apartment_Name : Property_Name". Save and the apartment handler
            ' split this text at the colon to look the apartment up again, so the separator must
            ' match in all three places. Only apartments with status 'Vacant' are listed, sorted
            ' by property and then by apartment.
            str = "SELECT [Apartment]![Apartment_Name] & ' : ' & [Property]![Property_Name] AS ApartmentProperty " & _
            "FROM Property INNER JOIN Apartment ON Property.Property_ID = Apartment.Property_ID WHERE(((Apartment.Apartment_Status) = 'Vacant')) ORDER BY Property.Property_Name, Apartment.Apartment_Name;"


            'test connection to database
            If DataBaseConnector.State = ConnectionState.Closed Then
                ' The connection is shared and may already be open, so it is opened only when
                ' closed, and closed again once the reader is finished.
                DataBaseConnector.Open()
            End If

            Dim DataBaseCommand As New OleDbCommand(str, DataBaseConnector)
            Dim Dr As OleDbDataReader = DataBaseCommand.ExecuteReader

            While Dr.Read

                ' Items are the joined name strings, not IDs; the apartment's ID is recovered
                ' later from the two names.
                Cbo_ApartmentProperty.Items.Add(Dr("ApartmentProperty"))

            End While
            Dr.Close()
            DataBaseCommand.Dispose()
            DataBaseConnector.Close()

        Catch ex As Exception
            Cursor.Current = Cursors.Default
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Validates in the order of the form and stops at the first problem, showing a message and
    ''' focusing that field. Only when everything passes does it touch the database. Tx stays
    ''' Nothing until the tenant insert is about to run, and the handler uses that to decide whether
    ''' anything needs rolling back.
    ''' </summary>
    Private Sub Btn_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Save.Click
        ' Declared outside the Try so the Catch block can reach it.
        Dim Tx As OleDbTransaction = Nothing
        Try
            ' Each validation failure below restores the default cursor before showing its
            ' message.
            Cursor.Current = Cursors.WaitCursor
            Dim str As String
            Dim strInsertFields As String
            Dim strInsertValues As String
            Dim SelectedApartmentId As Integer
            Dim SelectedTenantId As Integer


            Dim SelectedApartmentName As String
            Dim SelectedPropertyName As String
            Dim DataBaseCommand As OleDbCommand
            Dim Dr As OleDbDataReader
            Dim Index As Integer
            Dim response As MsgBoxResult

            ' Each required text is checked after trimming, so spaces alone count as empty.
            ' Accepted values have every apostrophe replaced by a space in the box itself; for
            ' example, O'Brien is stored as "O Brien".
            If Trim(Txt_TenantLastName.Text) = "" Then
                Cursor.Current = Cursors.Default
                MsgBox("Enter tenant's last name!.", , "Invalid Entry")
                Txt_TenantLastName.Focus()
                Exit Sub
            Else
                Txt_TenantLastName.Text = Replace((Txt_TenantLastName.Text), "'", " ")
            End If

            If Trim(Txt_TenantOtherNames.Text) = "" Then
                Cursor.Current = Cursors.Default
                MsgBox("Enter tenant's other names!.", , "Invalid Entry")
                Txt_TenantOtherNames.Focus()
                Exit Sub
            Else
                Txt_TenantOtherNames.Text = Replace((Txt_TenantOtherNames.Text), "'", " ")
            End If

            If Trim(Cbo_TenantSex.Text) = "" Then
                Cursor.Current = Cursors.Default
                MsgBox("Select tenant sex from list!.", , "Invalid Entry")
                Cbo_TenantSex.Focus()
                Exit Sub
            Else
                Cbo_TenantSex.Text = Replace((Cbo_TenantSex.Text), "'", " ")
            End If


            ' Age is optional. A blank age becomes "0", and anything else must pass IsNumeric. The
            ' value is still sent to the database as text.
            If Not Trim(Txt_TenantAge.Text) = "" Then

                If Not IsNumeric(Txt_TenantAge.Text) Then
                    Cursor.Current = Cursors.Default
                    MsgBox("Tenant's age must be a number!.", , "Invalid Entry")
                    Txt_TenantAge.Focus()
                    Exit Sub
                End If
            Else
                Txt_TenantAge.Text = "0"
            End If

            If Trim(Txt_TenantPhone.Text) = "" Then
                Cursor.Current = Cursors.Default
                MsgBox("Enter tenant's phone number!.", , "Invalid Entry")
                Txt_TenantPhone.Focus()
                Exit Sub
            Else
                Txt_TenantPhone.Text = Replace((Txt_TenantPhone.Text), "'", " ")
            End If

            ' Email is optional here, and likewise for spouse, next of kin and guarantor; only its
            ' apostrophes are replaced.
            If Not Trim(Txt_TenantEMail.Text) = "" Then
                Txt_TenantEMail.Text = Replace((Txt_TenantEMail.Text), "'", " ")
            End If

            If Trim(Txt_TenantProfession.Text) = "" Then
                Cursor.Current = Cursors.Default
                MsgBox("Enter tenant's current profession!.", , "Invalid Entry")
                Txt_TenantProfession.Focus()
                Exit Sub
            Else
                Txt_TenantProfession.Text = Replace((Txt_TenantProfession.Text), "'", " ")
            End If

            If Trim(Txt_TenantOfficeName.Text) = "" Then
                Cursor.Current = Cursors.Default
                MsgBox("Enter tenant's office name!.", , "Invalid Entry")
                Txt_TenantOfficeName.Focus()
                Exit Sub
            Else
                Txt_TenantOfficeName.Text = Replace((Txt_TenantOfficeName.Text), "'", " ")
            End If

            ' The RichTextBox is tested through its plain Text, because the Rtf of an empty box
            ' still holds header markup.
            If Trim(Rtx_TenantOfficeAddress.Text) = "" Then
                Cursor.Current = Cursors.Default
                MsgBox("Enter tenant's office address!.", , "Invalid Entry")
                Rtx_TenantOfficeAddress.Focus()
                Exit Sub
            Else
                ' Apostrophes are replaced inside the RTF markup through ReplaceApostrophesInRtf,
                ' and the result is written back into the box.
                Rtx_TenantOfficeAddress.Rtf = ReplaceApostrophesInRtf(Rtx_TenantOfficeAddress.Rtf)
            End If

            If Trim(Cbo_TenantMaritalStatus.Text) = "" Then
                Cursor.Current = Cursors.Default
                MsgBox("Select tenant's marital status from list!.", , "Invalid Entry")
                Cbo_TenantMaritalStatus.Focus()
                Exit Sub

            Else
                ' Spouse fields are required only when the status is exactly "Married", and the
                ' spouse email stays optional. For any other status the spouse boxes are not
                ' checked, but whatever they contain is still written by the insert below.
                If Cbo_TenantMaritalStatus.Text = "Married" Then
                    If Trim(Txt_SpouseLastName.Text) = "" Then
                        Cursor.Current = Cursors.Default
                        MsgBox("Enter spouse's last name!.", , "Invalid Entry")
                        Txt_SpouseLastName.Focus()
                        Exit Sub
                    Else
                        Txt_SpouseLastName.Text = Replace((Txt_SpouseLastName.Text), "'", " ")
                    End If

                    If Trim(Txt_SpouseOtherNames.Text) = "" Then
                        Cursor.Current = Cursors.Default
                        MsgBox("Enter spouse's other names!.", , "Invalid Entry")
                        Txt_SpouseOtherNames.Focus()
                        Exit Sub
                    Else
                        Txt_SpouseOtherNames.Text = Replace((Txt_SpouseOtherNames.Text), "'", " ")
                    End If

                    If Trim(Txt_SpousePhone.Text) = "" Then
                        Cursor.Current = Cursors.Default
                        MsgBox("Enter spouse's phone number!.", , "Invalid Entry")
                        Txt_SpousePhone.Focus()
                        Exit Sub
                    Else
                        Txt_SpousePhone.Text = Replace((Txt_SpousePhone.Text), "'", " ")
                    End If

                    If Not Trim(Txt_SpouseEmail.Text) = "" Then
                        Txt_SpouseEmail.Text = Replace((Txt_SpouseEmail.Text), "'", " ")
                    End If

                    If Trim(Rtx_SpouseAddress.Text) = "" Then
                        Cursor.Current = Cursors.Default
                        MsgBox("Enter spouse's office address!.", , "Invalid Entry")
                        Rtx_SpouseAddress.Focus()
                        Exit Sub
                    Else
                        Rtx_SpouseAddress.Rtf = ReplaceApostrophesInRtf(Rtx_SpouseAddress.Rtf)
                    End If
                End If
            End If

            ' Next-of-kin and guarantor fields are all optional; non-empty values only have their
            ' apostrophes replaced.
            If Not Trim(Txt_NextofKinLastName.Text) = "" Then
                Txt_NextofKinLastName.Text = Replace((Txt_NextofKinLastName.Text), "'", " ")
            End If

            If Not Trim(Txt_NextofKinOtherNames.Text) = "" Then
                Txt_NextofKinOtherNames.Text = Replace((Txt_NextofKinOtherNames.Text), "'", " ")
            End If

            If Not Trim(Txt_NextofKinRelationship.Text) = "" Then
                Txt_NextofKinRelationship.Text = Replace((Txt_NextofKinRelationship.Text), "'", " ")
            End If

            If Not Trim(Txt_NextofKinPhone.Text) = "" Then
                Txt_NextofKinPhone.Text = Replace((Txt_NextofKinPhone.Text), "'", " ")
            End If

            If Not Trim(Txt_NextofKinEMail.Text) = "" Then
                Txt_NextofKinEMail.Text = Replace((Txt_NextofKinEMail.Text), "'", " ")
            End If

            If Not Trim(Rtx_NextofKinAddress.Text) = "" Then
                Rtx_NextofKinAddress.Rtf = ReplaceApostrophesInRtf(Rtx_NextofKinAddress.Rtf)
            End If

            If Not Trim(Txt_GuarantorLastName.Text) = "" Then
                Txt_GuarantorLastName.Text = Replace((Txt_GuarantorLastName.Text), "'", " ")
            End If

            If Not Trim(Txt_GuarantorOtherNames.Text) = "" Then
                Txt_GuarantorOtherNames.Text = Replace((Txt_GuarantorOtherNames.Text), "'", " ")
            End If

            If Not Trim(Txt_GuarantorPhone.Text) = "" Then
                Txt_GuarantorPhone.Text = Replace((Txt_GuarantorPhone.Text), "'", " ")
            End If

            If Not Trim(Txt_GuarantorEMAil.Text) = "" Then
                Txt_GuarantorEMAil.Text = Replace((Txt_GuarantorEMAil.Text), "'", " ")
            End If

            If Not Trim(Rtx_GuarantorAddress.Text) = "" Then
                Rtx_GuarantorAddress.Rtf = ReplaceApostrophesInRtf(Rtx_GuarantorAddress.Rtf)
            End If

            If Not Trim(Txt_GuarantorProfession.Text) = "" Then
                Txt_GuarantorProfession.Text = Replace((Txt_GuarantorProfession.Text), "'", " ")
            End If

            ' The combo's text is used, not its selected index, so typed text that names no
            ' apartment gets past this check and fails at the lookup below.
            If Trim(Cbo_ApartmentProperty.Text) = "" Then
                Cursor.Current = Cursors.Default
                MsgBox("Assign an apartment to tenant from the list!.", , "Invalid Entry")
                Cbo_ApartmentProperty.Focus()
                Exit Sub

            Else
                ' Splits at the first colon. For "Flat 2 : Palm Court", InStr returns 8, Left
                ' takes 7 characters giving "Flat 2" after Trim, and Mid from position 9 gives
                ' "Palm Court". Text with no colon makes Left receive a length of -1, which throws
                ' and lands in the handler before any transaction exists.
                SelectedApartmentName = Trim(Microsoft.VisualBasic.Left(Cbo_ApartmentProperty.Text, (InStr(Cbo_ApartmentProperty.Text, ":") - 1)))
                SelectedPropertyName = Trim(Mid(Cbo_ApartmentProperty.Text, (InStr(Cbo_ApartmentProperty.Text, ":") + 1)))

                'Get apartment id
                str = "SELECT Property.Property_Name, Apartment.Apartment_Name, Apartment.Apartment_ID FROM Property INNER JOIN Apartment ON Property.Property_ID = Apartment.Property_ID " & _
                      "WHERE (((Property.Property_Name)=?) AND ((Apartment.Apartment_Name)=?));"

                'test connection to database
                If DataBaseConnector.State = ConnectionState.Closed Then
                    DataBaseConnector.Open()
                End If
                DataBaseCommand = New OleDbCommand(str, DataBaseConnector)
                DataBaseCommand.Parameters.AddWithValue("@Property_Name", SelectedPropertyName)
                DataBaseCommand.Parameters.AddWithValue("@Apartment_Name", SelectedApartmentName)
                Dr = DataBaseCommand.ExecuteReader
                ' Reads only the first matching row. If no apartment has these names, reading
                ' Apartment_ID throws and the handler shows the message. Tx is still Nothing at
                ' that point, so no rollback is attempted.
                Dr.Read()
                SelectedApartmentId = Dr("Apartment_ID")
                Dr.Close()

            End If


            'Save the record
            strInsertFields = "([Tenant_LastName], [Tenant_OtherNames], [Tenant_Sex], [Tenant_Age], [Tenant_Phone], [Tenant_EMail]," & _
                "[Tenant_Profession], [Tenant_CompanyName],[Tenant_OfficeAddress],[Tenant_MaritalStatus],[Spouse_LastName],[Spouse_OtherNames],[Spouse_Phone],[Spouse_EMail]," & _
                "[Spouse_Address],[NextofKin_LastName],[NextofKin_OtherNames],[NextofKin_Phone],[NextofKin_EMail],[NextofKin_Address],[NextofKin_Relationship]," & _
                "[Guarantor_LastName],[Guarantor_OtherNames],[Guarantor_Phone],[Guarantor_EMail],[Guarantor_Address]," & _
                "[Guarantor_Profession],[Apartment_ID],[Last_Updated])"

            ' OleDb fills ? placeholders by position, not by parameter name. The 27 question marks
            ' here must therefore line up with the column list above and with the order of the
            ' Parameters calls below. Apartment_ID and Last_Updated are not parameters: the ID is
            ' concatenated as a number, and Now as quoted text in the current culture's date
            ' format.
            strInsertValues = "(?,?,?,?,?,?," & _
            "?,?,?,?," & _
            "?,?,?,?,?," & _
            "?,?,?," & _
            "?,?,?," & _
            "?,?,?," & _
            "?,?,?," & SelectedApartmentId & _
            ",'" & Now & "');"

            str = "INSERT INTO [Tenant] " & strInsertFields & " VALUES " & strInsertValues

            'test connection to database
            If DataBaseConnector.State = ConnectionState.Closed Then
                DataBaseConnector.Open()
            End If
            ' The transaction starts only after validation and the apartment lookup have
            ' succeeded. While it is pending, every command on this connection must be created
            ' with Tx, or the OleDb provider refuses to execute it.
            Tx = DataBaseConnector.BeginTransaction()
            DataBaseCommand = New OleDbCommand(str, DataBaseConnector, Tx)


            ' These four parameters carry the Rtf property, not Text, so the address columns hold
            ' RTF markup. The earlier Replace calls work on the Rtf, so the formatting is kept.
            Dim OfficeAddress_Text As New OleDbParameter("@Tenant_OfficeAddress", OleDbType.LongVarWChar, Len(Rtx_TenantOfficeAddress.Rtf), ParameterDirection.Input, False, 0, 0, Nothing, DataRowVersion.Current, Rtx_TenantOfficeAddress.Rtf)
            Dim SpouseAddress_Text As New OleDbParameter("@Spouse_Address", OleDbType.LongVarWChar, Len(Rtx_SpouseAddress.Rtf), ParameterDirection.Input, False, 0, 0, Nothing, DataRowVersion.Current, Rtx_SpouseAddress.Rtf)
            Dim NextofKinAddress_Text As New OleDbParameter("@NextofKin_Address", OleDbType.LongVarWChar, Len(Rtx_NextofKinAddress.Rtf), ParameterDirection.Input, False, 0, 0, Nothing, DataRowVersion.Current, Rtx_NextofKinAddress.Rtf)
            Dim GuarantorAddress_Text As New OleDbParameter("@Guarantor_Address", OleDbType.LongVarWChar, Len(Rtx_GuarantorAddress.Rtf), ParameterDirection.Input, False, 0, 0, Nothing, DataRowVersion.Current, Rtx_GuarantorAddress.Rtf)

            ' Positions matter here. The prebuilt address parameters go in at positions 9, 15, 20
            ' and 26. NextofKin_Relationship follows NextofKin_Address because that is the column
            ' order, not the order the boxes are validated in.
            DataBaseCommand.Parameters.AddWithValue("@Tenant_LastName", Txt_TenantLastName.Text)
            DataBaseCommand.Parameters.AddWithValue("@Tenant_OtherNames", Txt_TenantOtherNames.Text)
            DataBaseCommand.Parameters.AddWithValue("@Tenant_Sex", Cbo_TenantSex.Text)
            DataBaseCommand.Parameters.AddWithValue("@Tenant_Age", Txt_TenantAge.Text)
            DataBaseCommand.Parameters.AddWithValue("@Tenant_Phone", Txt_TenantPhone.Text)
            DataBaseCommand.Parameters.AddWithValue("@Tenant_EMail", Txt_TenantEMail.Text)
            DataBaseCommand.Parameters.AddWithValue("@Tenant_Profession", Txt_TenantProfession.Text)
            DataBaseCommand.Parameters.AddWithValue("@Tenant_CompanyName", Txt_TenantOfficeName.Text)
            DataBaseCommand.Parameters.Add(OfficeAddress_Text)
            DataBaseCommand.Parameters.AddWithValue("@Tenant_MaritalStatus", Cbo_TenantMaritalStatus.Text)
            DataBaseCommand.Parameters.AddWithValue("@Spouse_LastName", Txt_SpouseLastName.Text)
            DataBaseCommand.Parameters.AddWithValue("@Spouse_OtherNames", Txt_SpouseOtherNames.Text)
            DataBaseCommand.Parameters.AddWithValue("@Spouse_Phone", Txt_SpousePhone.Text)
            DataBaseCommand.Parameters.AddWithValue("@Spouse_EMail", Txt_SpouseEmail.Text)
            DataBaseCommand.Parameters.Add(SpouseAddress_Text)
            DataBaseCommand.Parameters.AddWithValue("@NextofKin_LastName", Txt_NextofKinLastName.Text)
            DataBaseCommand.Parameters.AddWithValue("@NextofKin_OtherNames", Txt_NextofKinOtherNames.Text)
            DataBaseCommand.Parameters.AddWithValue("@NextofKin_Phone", Txt_NextofKinPhone.Text)
            DataBaseCommand.Parameters.AddWithValue("@NextofKin_EMail", Txt_NextofKinEMail.Text)
            DataBaseCommand.Parameters.Add(NextofKinAddress_Text)
            DataBaseCommand.Parameters.AddWithValue("@NextofKin_Relationship", Txt_NextofKinRelationship.Text)
            DataBaseCommand.Parameters.AddWithValue("@Guarantor_LastName", Txt_GuarantorLastName.Text)
            DataBaseCommand.Parameters.AddWithValue("@Guarantor_OtherNames", Txt_GuarantorOtherNames.Text)
            DataBaseCommand.Parameters.AddWithValue("@Guarantor_Phone", Txt_GuarantorPhone.Text)
            DataBaseCommand.Parameters.AddWithValue("@Guarantor_EMail", Txt_GuarantorEMAil.Text)
            DataBaseCommand.Parameters.Add(GuarantorAddress_Text)
            DataBaseCommand.Parameters.AddWithValue("@Guarantor_Profession", Txt_GuarantorProfession.Text)

            ' Every statement from here on runs in one transaction, committed at the end. If a later
            ' step throws, the handler rolls the tenant, rent and document rows back and shows the
            ' message.
            DataBaseCommand.ExecuteNonQuery()

            'get the tenant_id of new tenant

            str = "SELECT [Tenant_ID] FROM [Tenant] where (([Tenant_LastName]=?) AND ([Tenant_OtherNames]=?)) ORDER BY [Tenant_ID] DESC;"
            ''test connection to database
            If DataBaseConnector.State = ConnectionState.Closed Then
                DataBaseConnector.Open()
            End If
            ' The new tenant is found again by last and other names only. Newest first, so the ID
            ' read is that of the row just inserted even when an earlier tenant has the same names.
            DataBaseCommand = New OleDbCommand(str, DataBaseConnector, Tx)
            ' The boxes were overwritten with their apostrophe-free values during validation, so
            ' this lookup uses exactly the names that were just inserted.
            DataBaseCommand.Parameters.AddWithValue("@Tenant_LastName", Txt_TenantLastName.Text)
            DataBaseCommand.Parameters.AddWithValue("@Tenant_OtherNames", Txt_TenantOtherNames.Text)
            Dr = DataBaseCommand.ExecuteReader
            Dr.Read()
            ' Read inside the transaction, so the uncommitted tenant row is visible to this query.
            SelectedTenantId = Dr("Tenant_ID")
            Dr.Close()

            ''save rent
            For Index = 0 To DGV_Rent.RowCount - 2

                ' Rent grid cells, as filled by Btn_ProcessPayment, are: 0 rent paid, 1 agent
                ' commission, 2 legal fee, 3 paid-on time, 4 tenancy start, 5 tenancy end, 6
                ' apartment text. The loop stops at RowCount - 2, so the grid's last row is not
                ' written, and with fewer than two rows the body never runs.
                strInsertFields = "([Tenant_ID],[Rent_Paid], [Rent_PaidOn], [Tenancy_Start],[Tenancy_End],[Apartment_Property] ,[Last_Updated],[Agent_Commission],[Legal_Fee],[Apartment_ID])"
                ' The three dates are converted with CDate and concatenated as quoted text. The
                ' amounts and the apartment text go through the four placeholders in the order
                ' Rent_Paid, Apartment_Property, Agent_Commission, Legal_Fee. Each row gets the
                ' tenant ID just read and the apartment ID chosen on the form, not one derived
                ' from cell 6.
                strInsertValues = "(" & SelectedTenantId & ",?,'" & CDate(DGV_Rent.Rows(Index).Cells(3).Value) & "','" & CDate(DGV_Rent.Rows(Index).Cells(4).Value) & "','" & CDate(DGV_Rent.Rows(Index).Cells(5).Value) & "',?,'" & Now & "',?,?," & SelectedApartmentId & ");"

                'Compile the Sql statement
                Str = "INSERT INTO [Rent] " & strInsertFields & " VALUES " & strInsertValues

                'test connection to database
                If DataBaseConnector.State = ConnectionState.Closed Then
                    DataBaseConnector.Open()
                End If
                DataBaseCommand = New OleDbCommand(str, DataBaseConnector, Tx)
                ' Prefixing "" turns an empty cell into an empty string instead of passing Nothing
                ' as the value.
                DataBaseCommand.Parameters.AddWithValue("@Rent_Paid", "" & DGV_Rent.Rows(Index).Cells(0).Value)
                DataBaseCommand.Parameters.AddWithValue("@Apartment_Property", "" & DGV_Rent.Rows(Index).Cells(6).Value)
                DataBaseCommand.Parameters.AddWithValue("@Agent_Commission", "" & DGV_Rent.Rows(Index).Cells(1).Value)
                DataBaseCommand.Parameters.AddWithValue("@Legal_Fee", "" & DGV_Rent.Rows(Index).Cells(2).Value)
                DataBaseCommand.ExecuteNonQuery()
            Next

            ''save documents
            For Index = 0 To DGV_Document.RowCount - 2

                ' Documents are tied to the tenant through Module 'TENANT' and Module_ID, and the
                ' loop uses the same RowCount - 2 bound as the rent loop. Cell 0 is the
                ' description and cell 1 the path, as added by Btn_Add.
                strInsertFields = "([Document_Description],[Document_Location], [Module], [Module_ID] ,[Last_Updated])"
                strInsertValues = "(?,?,'TENANT'," & SelectedTenantId & ",'" & Now & "');"

                'Compile the Sql statement
                Str = "INSERT INTO [Document] " & strInsertFields & " VALUES " & strInsertValues

                'test connection to database
                If DataBaseConnector.State = ConnectionState.Closed Then
                    DataBaseConnector.Open()
                End If
                DataBaseCommand = New OleDbCommand(str, DataBaseConnector, Tx)
                DataBaseCommand.Parameters.AddWithValue("@Document_Description", "" & DGV_Document.Rows(Index).Cells(0).Value)
                DataBaseCommand.Parameters.AddWithValue("@Document_Location", "" & DGV_Document.Rows(Index).Cells(1).Value)
                DataBaseCommand.ExecuteNonQuery()
            Next

            ''update apartment status

            str = "UPDATE  [Apartment] SET [Apartment_Status]='Occupied', [Last_Updated]='" & Now & "' WHERE [Apartment_ID]=" & SelectedApartmentId & ";"

            'test connection to database
            If DataBaseConnector.State = ConnectionState.Closed Then
                ' Marking the apartment 'Occupied' inside the same transaction means it leaves the
                ' vacant list only if the tenant insert also commits.
                DataBaseConnector.Open()
            End If
            DataBaseCommand = New OleDbCommand(str, DataBaseConnector, Tx)
            DataBaseCommand.ExecuteNonQuery()


            ''populate status tracker
            str = "INSERT INTO [StatusTracker] ([StatusTracker_Apartment_Status],[Apartment_ID], [StatusTracker_Date_Changed] ) VALUES ('Occupied'," & SelectedApartmentId & ",'" & Now & "')"
            'test connection to database
            If DataBaseConnector.State = ConnectionState.Closed Then
                ' Each status change gets its own StatusTracker row carrying the apartment ID and
                ' the current time.
                DataBaseConnector.Open()
            End If
            DataBaseCommand = New OleDbCommand(str, DataBaseConnector, Tx)
            DataBaseCommand.ExecuteNonQuery()
            DataBaseCommand.Dispose()
            ' After Commit the transaction's Connection becomes Nothing. An exception in the
            ' clean-up or list reload below therefore skips the rollback in the handler.
            Tx.Commit()
            DataBaseConnector.Close()

            Cursor.Current = Cursors.Default
            MsgBox("New tenant '" & Txt_TenantOtherNames.Text & " " & Txt_TenantLastName.Text & "' Saved", , "Oga LandLord")

            ''clear fields for next entry
            Txt_TenantLastName.Text = ""
            ' This is the same reset as the Load handler, plus the two document entry boxes, which
            ' Load leaves alone.
            Txt_TenantOtherNames.Text = ""
            Cbo_TenantSex.Text = ""
            Txt_TenantAge.Text = ""
            Txt_TenantPhone.Text = ""
            Txt_TenantEMail.Text = ""
            Txt_TenantProfession.Text = ""
            Txt_TenantOfficeName.Text = ""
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
            DTP_TenancyEnds.Value = Today
            Txt_RentPaid.Text = ""
            DTP_TenancyStart.Value = Today
            Chk_SpouseIsKin.Checked = False

            DGV_Rent.Rows.Clear()
            DGV_Document.Rows.Clear()
            Cbo_ApartmentProperty.Items.Clear()
            Txt_AgentCommission.Text = ""
            Txt_LegalFee.Text = ""
            Txt_DocumentDescription.Text = ""
            Txt_DocumentLocation.Text = ""

            Txt_SpouseEmail.Enabled = False
            Rtx_SpouseAddress.Enabled = False
            Txt_SpouseLastName.Enabled = False
            Txt_SpouseOtherNames.Enabled = False
            Txt_SpousePhone.Enabled = False
            Chk_SpouseIsKin.Enabled = False


            ' Reloads the vacant list, which now leaves out the apartment just taken. The query
            ' runs without Tx because the transaction is already committed.
            str = "SELECT [Apartment]![Apartment_Name] & ' : ' & [Property]![Property_Name] AS ApartmentProperty " & _
            "FROM Property INNER JOIN Apartment ON Property.Property_ID = Apartment.Property_ID WHERE(((Apartment.Apartment_Status) = 'Vacant')) ORDER BY Property.Property_Name, Apartment.Apartment_Name;"

            'test connection to database
            If DataBaseConnector.State = ConnectionState.Closed Then
                DataBaseConnector.Open()
            End If

            DataBaseCommand = New OleDbCommand(str, DataBaseConnector)
            Dr = DataBaseCommand.ExecuteReader

            While Dr.Read

                Cbo_ApartmentProperty.Items.Add(Dr("ApartmentProperty"))

            End While
            Dr.Close()
            DataBaseConnector.Close()

            ' Yes keeps the cleared form open. No sets the launch pad label and closes the form,
            ' as Btn_Close does.
            response = MsgBox("Do you wish to register another tenant?", MsgBoxStyle.Question + MsgBoxStyle.YesNo)

            If response = MsgBoxResult.No Then
                Frm_LaunchPad.LblStatus.Visible = True
                Frm_LaunchPad.LblStatus.Text = "Tenant Listing"
                Me.Close()
            Else
                Exit Sub
            End If

        Catch ex As Exception
            ' Rolls back only when a transaction was begun and has not yet finished. The
            ' connection is closed whatever stage failed, so later handlers find it closed and
            ' reopen it.
            If Tx IsNot Nothing AndAlso Tx.Connection IsNot Nothing Then Tx.Rollback()
            If DataBaseConnector.State = ConnectionState.Open Then DataBaseConnector.Close()
            Cursor.Current = Cursors.Default
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' When ticked, copies the five spouse values into the matching next-of-kin boxes; when
    ''' unticked, blanks them, which also wipes next-of-kin details typed by hand. The relationship
    ''' box is left as it is. The address is copied through Text, so the spouse address's formatting
    ''' is not carried over.
    ''' </summary>
    Private Sub Chk_SpouseIsKin_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chk_SpouseIsKin.CheckedChanged
        Try

            If Chk_SpouseIsKin.Checked = True Then
                Txt_NextofKinEMail.Text = Txt_SpouseEmail.Text
                Rtx_NextofKinAddress.Text = Rtx_SpouseAddress.Text
                Txt_NextofKinLastName.Text = Txt_SpouseLastName.Text
                Txt_NextofKinOtherNames.Text = Txt_SpouseOtherNames.Text
                Txt_NextofKinPhone.Text = Txt_SpousePhone.Text

            Else
                Txt_NextofKinEMail.Text = ""
                Rtx_NextofKinAddress.Text = ""
                Txt_NextofKinLastName.Text = ""
                Txt_NextofKinOtherNames.Text = ""
                Txt_NextofKinPhone.Text = ""
            End If

        Catch ex As Exception
            Cursor.Current = Cursors.Default
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Only the exact text "Married" enables the spouse boxes and the spouse-is-kin tick. Any other
    ''' choice disables them without clearing what was typed, and Save still writes those values.
    ''' </summary>
    Private Sub Cbo_TenantMaritalStatus_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cbo_TenantMaritalStatus.SelectedIndexChanged
        Try
            Cursor.Current = Cursors.WaitCursor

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

            Cursor.Current = Cursors.Default

        Catch ex As Exception
            Cursor.Current = Cursors.Default
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Fills in the current rent and proposes a tenancy end date from the apartment's
    ''' Rent_Duration, counted from the start date already on the picker. The rent, commission and
    ''' legal fee boxes are cleared first, so values from a previous apartment never remain.
    ''' </summary>
    Private Sub Cbo_ApartmentProperty_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cbo_ApartmentProperty.SelectedIndexChanged
        Try
            Dim str As String
            Dim SelectedApartmentName As String
            Dim SelectedPropertyName As String

            Txt_CurrentRent.Text = ""
            Txt_AgentCommission.Text = ""
            Txt_LegalFee.Text = ""

            ' Uses the same split at the first colon as Save. Entries come from the load query, so
            ' a selected item always contains " : ".
            SelectedApartmentName = Trim(Microsoft.VisualBasic.Left(Cbo_ApartmentProperty.Text, (InStr(Cbo_ApartmentProperty.Text, ":") - 1)))
            SelectedPropertyName = Trim(Mid(Cbo_ApartmentProperty.Text, (InStr(Cbo_ApartmentProperty.Text, ":") + 1)))

            'Get apartment id
            str = "SELECT Property.Property_Name, Apartment.Apartment_Name, Apartment.Apartment_ID,  Apartment.Current_Rent, Apartment.Rent_Duration FROM Property INNER JOIN Apartment ON Property.Property_ID = Apartment.Property_ID " & _
                  "WHERE (((Property.Property_Name)=?) AND ((Apartment.Apartment_Name)=?));"

            'test connection to database
            If DataBaseConnector.State = ConnectionState.Closed Then
                DataBaseConnector.Open()
            End If
            Dim DataBaseCommand As New OleDbCommand(str, DataBaseConnector)
            DataBaseCommand.Parameters.AddWithValue("@Property_Name", SelectedPropertyName)
            DataBaseCommand.Parameters.AddWithValue("@Apartment_Name", SelectedApartmentName)
            Dim Dr As OleDbDataReader = DataBaseCommand.ExecuteReader
            Dim DrRentDuration As Object

            ' If several apartments match, the last row read wins. If none match, the boxes stay
            ' blank and the end date is unchanged.
            While Dr.Read
                ' "Standard" formatting gives two decimals with the culture's group separators;
                ' for example, 150000 becomes 150,000.00 under a culture that uses commas and
                ' points.
                Txt_CurrentRent.Text = Format(Dr("Current_Rent"), "Standard")

                DrRentDuration = Dr("Rent_Duration")

                ' DateValue drops the time part of the start date. Daily and Weekly add 1 and 7
                ' days. Monthly and Yearly add one month or one year and then step back a day, so
                ' a start on the 15th of a month ends on the 14th of the next. Any other duration
                ' leaves the end date as it was.
                If DrRentDuration = "Daily" Then
                    DTP_TenancyEnds.Value = DateAdd(DateInterval.Day, 1, DateValue(DTP_TenancyStart.Value))

                ElseIf DrRentDuration = "Weekly" Then
                    DTP_TenancyEnds.Value = DateAdd(DateInterval.Day, 7, DateValue(DTP_TenancyStart.Value))

                ElseIf DrRentDuration = "Monthly" Then
                    DTP_TenancyEnds.Value = DateAdd(DateInterval.Month, 1, DateValue(DTP_TenancyStart.Value))
                    DTP_TenancyEnds.Value = DateAdd(DateInterval.Day, -1, DateValue(DTP_TenancyEnds.Value))

                ElseIf DrRentDuration = "Yearly" Then

                    DTP_TenancyEnds.Value = DateAdd(DateInterval.Year, 1, DateValue(DTP_TenancyStart.Value))
                    DTP_TenancyEnds.Value = DateAdd(DateInterval.Day, -1, DateValue(DTP_TenancyEnds.Value))
                End If

            End While
            Dr.Close()
            DataBaseCommand.Dispose()
            DataBaseConnector.Close()

            Cursor.Current = Cursors.Default

        Catch ex As Exception
            Cursor.Current = Cursors.Default
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Adds a document to the grid only; nothing is stored until Save. Both fields are required.
    ''' Apostrophes in the description become spaces; the path is kept as given.
    ''' </summary>
    Private Sub Btn_Add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Add.Click
        Try

            If Trim(Txt_DocumentDescription.Text) = "" Then
                Cursor.Current = Cursors.Default
                MsgBox("Enter a description for the document!.", , "Invalid Entry")
                Txt_DocumentDescription.Focus()
                Exit Sub
            Else
                Txt_DocumentDescription.Text = Replace((Txt_DocumentDescription.Text), "'", " ")
            End If

            If Trim(Txt_DocumentLocation.Text) = "" Then
                Cursor.Current = Cursors.Default
                MsgBox("Select or Enter document location!.", , "Invalid Entry")
                Txt_DocumentLocation.Focus()
                Exit Sub
            End If

            Cursor.Current = Cursors.WaitCursor
            ' Both values are trimmed before entering the grid; column 0 holds the description and
            ' column 1 the path, which Save's document loop reads by index.
            DGV_Document.Rows.Add(Trim(Txt_DocumentDescription.Text), Trim(Txt_DocumentLocation.Text))

            Cursor.Current = Cursors.Default

            Txt_DocumentDescription.Text = ""
            Txt_DocumentLocation.Text = ""

        Catch ex As Exception
            Cursor.Current = Cursors.Default
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Lets the user browse for a file and puts the chosen full path into the location box.
    ''' Cancelling the dialog leaves the box unchanged.
    ''' </summary>
    Private Sub Btn_FileLocation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_FileLocation.Click
        Try
            Dim Oopen As OpenFileDialog
            Oopen = New OpenFileDialog

            ' The dialog opens in the process's current directory.
            Oopen.InitialDirectory = Environment.CurrentDirectory

            If Oopen.ShowDialog = DialogResult.OK And Oopen.FileName <> String.Empty Then
                Txt_DocumentLocation.Text = Oopen.FileName
            End If

            Oopen.Dispose()

        Catch ex As Exception
            Cursor.Current = Cursors.Default
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Stages one rent payment in the grid; nothing is stored until Save. It requires an apartment,
    ''' then numeric rent, commission and fee, checked in that order.
    ''' </summary>
    Private Sub Btn_ProcessPayment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_ProcessPayment.Click
        Try

            If Trim(Cbo_ApartmentProperty.Text) = "" Then
                Cursor.Current = Cursors.Default
                MsgBox("Select an apartment/property from the list!.", , "Invalid Entry")
                Cbo_ApartmentProperty.Focus()
                Exit Sub
            End If


            If Trim(Txt_RentPaid.Text) = "" Or IsNumeric(Txt_RentPaid.Text) = False Then
                Cursor.Current = Cursors.Default
                MsgBox("Enter a numeruc value for rent paid!.", , "Invalid Entry")
                Txt_RentPaid.Focus()
                Exit Sub
            End If

            If Trim(Txt_AgentCommission.Text) = "" Or IsNumeric(Txt_AgentCommission.Text) = False Then
                Cursor.Current = Cursors.Default
                MsgBox("Enter a numeruc value for agent's commission!.", , "Invalid Entry")
                Txt_AgentCommission.Focus()
                Exit Sub
            End If

            If Trim(Txt_LegalFee.Text) = "" Or IsNumeric(Txt_LegalFee.Text) = False Then
                Cursor.Current = Cursors.Default
                MsgBox("Enter a numeruc value for legal fee!.", , "Invalid Entry")
                Txt_LegalFee.Focus()
                Exit Sub
            End If

            Cursor.Current = Cursors.WaitCursor
            ' The order of values here fixes the cell indexes Save reads. The amounts go as
            ' trimmed text in cells 0 to 2, Now as the paid-on time in cell 3, the start and end
            ' dates in cells 4 and 5, and the apartment text in cell 6.
            DGV_Rent.Rows.Add(Trim(Txt_RentPaid.Text), Trim(Txt_AgentCommission.Text), Trim(Txt_LegalFee.Text), Now, DTP_TenancyStart.Value, DTP_TenancyEnds.Value, Cbo_ApartmentProperty.Text)

            Cursor.Current = Cursors.Default

            Txt_RentPaid.Text = ""
            Txt_AgentCommission.Text = ""
            Txt_LegalFee.Text = ""
            ' The end date is reset to today while the start date is kept, so a second payment
            ' needs its end date set again.
            DTP_TenancyEnds.Value = Today

        Catch ex As Exception
            Cursor.Current = Cursors.Default
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Reformats the entry with the "standard" style when the box loses focus; the commission and
    ''' legal fee handlers below do the same. The box still holds text, which Btn_ProcessPayment
    ''' checks with IsNumeric.
    ''' </summary>
    Private Sub Txt_RentPaid_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txt_RentPaid.LostFocus
        Try
            Txt_RentPaid.Text = Format(Txt_RentPaid.Text, "standard")
        Catch ex As Exception
            Cursor.Current = Cursors.Default
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Txt_AgentCommission_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txt_AgentCommission.LostFocus
        Try
            Txt_AgentCommission.Text = Format(Txt_AgentCommission.Text, "standard")
        Catch ex As Exception
            Cursor.Current = Cursors.Default
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Txt_LegalFee_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txt_LegalFee.LostFocus
        Try
            Txt_LegalFee.Text = Format(Txt_LegalFee.Text, "standard")
        Catch ex As Exception
            Cursor.Current = Cursors.Default
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
