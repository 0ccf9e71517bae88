' Handles tenant form events that work on the current tenant, identified by iSelectedModuleID. It
' copies spouse details into next of kin, queues rent payments as grid rows, formats the rent
' amount, and deletes a tenant with their documents and rents once a rent-history check passes.
' When an "apartment : property" entry is picked, it looks up the apartment's rent and sets the
' tenancy end date from the rent duration. The database handlers share DataBaseConnector, which
' they open only when it is closed. Only the delete handler closes it; the lookup handler leaves
' it open. Every handler catches exceptions, resets the cursor and shows the message.
Imports System.Data.OleDb

Partial Public Class Frm_ViewModifyTenant
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Checking copies five spouse fields into next of kin. Unchecking blanks those same five, even
    ''' text typed there by hand. The relationship field is left alone either way.
    ''' </summary>
    Private Sub Chk_SpouseIsKin_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chk_SpouseIsKin.CheckedChanged
        Try
            If Chk_SpouseIsKin.Checked = True Then

                Me.Txt_NextofKinEMail.Text = Txt_SpouseEmail.Text
                Me.Rtx_NextofKinAddress.Text = Rtx_SpouseAddress.Text
                Me.Txt_NextofKinLastName.Text = Txt_SpouseLastName.Text
                Me.Txt_NextofKinOtherNames.Text = Txt_SpouseOtherNames.Text
                Me.Txt_NextofKinPhone.Text = Txt_SpousePhone.Text
            Else
                Me.Txt_NextofKinEMail.Text = ""
                Me.Rtx_NextofKinAddress.Text = ""
                Me.Txt_NextofKinLastName.Text = ""
                Me.Txt_NextofKinOtherNames.Text = ""
                Me.Txt_NextofKinPhone.Text = ""
            End If
        Catch ex As Exception
            Cursor.Current = Cursors.Default
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Checks run in a fixed order: apartment, rent paid, commission, then legal fee. The first
    ''' failure focuses that control and exits. Nothing is written to the database here; a valid
    ''' payment only becomes a row in DGV_Rent.
    ''' </summary>
    Private Sub Btn_ProcessPayment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_ProcessPayment.Click
        Try
            If Trim(Cbo_ApartmentProperty.Text) = "" Then
                Cursor.Current = Cursors.Default
                MsgBox("Select an apartment/property from the list!.", MsgBoxStyle.OkOnly, "Invalid Entry")
                Me.Cbo_ApartmentProperty.Focus()
                Exit Sub

            ElseIf Trim(Txt_RentPaid.Text) = "" Or Not IsNumeric(Txt_RentPaid.Text) Then
                Cursor.Current = Cursors.Default
                MsgBox("Enter a numeruc value for rent paid!.", MsgBoxStyle.OkOnly, "Invalid Entry")
                Me.Txt_RentPaid.Focus()
                Exit Sub

            ElseIf Trim(Txt_AgentCommission.Text) = "" Or Not IsNumeric(Txt_AgentCommission.Text) Then
                Cursor.Current = Cursors.Default
                MsgBox("Enter a numeruc value for agent's commission!.", MsgBoxStyle.OkOnly, "Invalid Entry")
                Me.Txt_AgentCommission.Focus()
                Exit Sub

            ElseIf Trim(Txt_LegalFee.Text) = "" Or Not IsNumeric(Txt_LegalFee.Text) Then
                Cursor.Current = Cursors.Default
                MsgBox("Enter a numeruc value for legal fee!.", MsgBoxStyle.OkOnly, "Invalid Entry")
                Me.Txt_LegalFee.Focus()
                Exit Sub

            Else
                Cursor.Current = Cursors.WaitCursor

                ' The columns are rent, commission, fee, the time of entry, start, end and the
                ' apartment/property text. The amounts go in as trimmed strings, so text formatted
                ' on lost focus such as "1,200.00" is stored as is.
                Me.DGV_Rent.Rows.Add(Trim(Txt_RentPaid.Text), Trim(Txt_AgentCommission.Text), Trim(Txt_LegalFee.Text), Now, Me.DTP_TenancyStart.Value, Me.DTP_TenancyEnds.Value, Me.Cbo_ApartmentProperty.Text)

                Cursor.Current = Cursors.Default
                'Delete control text
                Txt_RentPaid.Text = ""
                Txt_AgentCommission.Text = ""
                Txt_LegalFee.Text = ""
                DTP_TenancyEnds.Value = Now
                DTP_TenancyStart.Value = Now

            End If

        Catch ex As Exception
            Cursor.Current = Cursors.Default
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Txt_RentPaid_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Txt_RentPaid.LostFocus
        Try
            ' The "standard" format adds thousands separators and two decimals, so "1200" becomes
            ' "1,200.00" under a culture using commas and points. A value like this still passes
            ' IsNumeric in the payment handler.
            Me.Txt_RentPaid.Text = Format(Me.Txt_RentPaid.Text, "standard")
        Catch ex As Exception
            Cursor.Current = Cursors.Default
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Btn_Delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Delete.Click
        Try


            ' DefaultButton2 makes No the default, so pressing Enter does not delete.
            Select Case MsgBox("Do you wish to delete tenant '" & Trim(Txt_TenantOtherNames.Text) & " " & Trim(Txt_TenantLastName.Text) & "'?", MsgBoxStyle.DefaultButton2 Or MsgBoxStyle.YesNo)
                Case MsgBoxResult.Yes
                    'Enable the buttons
                    Btn_Edit.Enabled = False
                    Btn_Delete.Enabled = False
                    Btn_Save.Enabled = True

                    'Test whether current tenant has any previous rental history
                    Dim SQl As String = "SELECT Tenant.Tenant_ID, Count(Rent.Rent_ID) AS CountOfRent_ID FROM Tenant INNER JOIN Rent ON Tenant.Tenant_ID = Rent.Tenant_ID GROUP BY Tenant.Tenant_ID HAVING (((Tenant.Tenant_ID)=" & iSelectedModuleID & "));"
                    If DataBaseConnector.State = ConnectionState.Closed Then DataBaseConnector.Open()
                    Dim SQLCmd As OleDb.OleDbCommand = New OleDb.OleDbCommand(SQl, DataBaseConnector)
                    Dim SQLDareader As OleDb.OleDbDataReader = SQLCmd.ExecuteReader()
                    ' The first row read shows the refusal, restores the buttons, closes the
                    ' reader and connection, and leaves the handler before any delete runs.
                    While SQLDareader.Read
                        MsgBox("Sorry tenant '" & Trim(Txt_TenantOtherNames.Text) & " " & Trim(Txt_TenantLastName.Text) & "' has rental history and cannot be deleted.", MsgBoxStyle.Information)
                        Btn_Edit.Enabled = True
                        Btn_Delete.Enabled = True
                        Btn_Save.Enabled = False
                        Cursor.Current = Cursors.Default
                        SQLDareader.Close()
                        DataBaseConnector.Close()
                        Exit Sub
                    End While
                    SQLDareader.Close()

                    Cursor.Current = Cursors.WaitCursor

                    'Delete the selected tenant from the tenant table
                    SQl = "DELETE * FROM [Tenant] WHERE ([Tenant.Tenant_ID] =" & iSelectedModuleID & ");"
                    If DataBaseConnector.State = ConnectionState.Closed Then DataBaseConnector.Open()
                    SQLCmd = New OleDb.OleDbCommand(SQl, DataBaseConnector)
                    SQLCmd.ExecuteNonQuery()


                    'Delete Documents
                    SQl = "DELETE * FROM [Document] WHERE (([MODULE]='TENANT') AND ([Document.Module_ID] =" & iSelectedModuleID & "));"
                    SQLCmd = New OleDb.OleDbCommand(SQl, DataBaseConnector)
                    SQLCmd.ExecuteNonQuery()

                    'Delete Rents
                    SQl = "DELETE * FROM [Rent] WHERE ([Tenant_ID] =" & iSelectedModuleID & ");"
                    SQLCmd = New OleDb.OleDbCommand(SQl, DataBaseConnector)
                    SQLCmd.ExecuteNonQuery()

                    DataBaseConnector.Close()

                    MsgBox("Tenant '" & Trim(Txt_TenantOtherNames.Text) & " " & Trim(Txt_TenantLastName.Text) & "' and all related Document/Rent information have been deleted successfully.", MsgBoxStyle.Information)

                    'Delete control text
                    Txt_TenantLastName.Text = ""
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
                    DTP_TenancyEnds.Value = Now
                    Txt_RentPaid.Text = ""
                    DTP_TenancyStart.Value = Now
                    Chk_SpouseIsKin.Checked = False
                    DGV_Rent.Rows.Clear()
                    DGV_Document.Rows.Clear()
                    Cbo_ApartmentProperty.Items.Clear()
                    Txt_DocumentDescription.Text = ""
                    Txt_DocumentLocation.Text = ""
                    Txt_AgentCommission.Text = ""
                    Txt_LegalFee.Text = ""

                    'Group boxes
                    Txt_SpouseEmail.Enabled = False
                    Rtx_SpouseAddress.Enabled = False
                    Txt_SpouseLastName.Enabled = False
                    Txt_SpouseOtherNames.Enabled = False
                    Txt_SpousePhone.Enabled = False
                    Chk_SpouseIsKin.Enabled = False

                    'Disable the buttons
                    Btn_Edit.Enabled = True
                    Btn_Delete.Enabled = True
                    Btn_Save.Enabled = False

                    ' Resetting the ID to 0 leaves no deleted tenant selected for later use of the
                    ' shared ID.
                    iSelectedModuleID = 0
                    'Close the form
                    Me.Close()
                Case MsgBoxResult.No
                    Exit Sub
            End Select

        Catch ex As Exception
            Cursor.Current = Cursors.Default
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Picking an entry clears rent, commission and fee, then fills the current rent and end date
    ''' from the database.
    ''' </summary>
    Private Sub Cbo_ApartmentProperty_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cbo_ApartmentProperty.SelectedIndexChanged
        Try
            'Declare variables
            Dim SQLstring As String
            Dim strSearchApartmentname As String
            Dim strSearchPropertyname As String

            Me.Txt_CurrentRent.Text = ""
            Me.Txt_AgentCommission.Text = ""
            Me.Txt_LegalFee.Text = ""

            'Retrieve the apartment name from the cbo
            strSearchApartmentname = Trim(Strings.Left(Cbo_ApartmentProperty.Text, InStr(Cbo_ApartmentProperty.Text, ":") - 1))

            'Retrieve the property name from the cbo
            strSearchPropertyname = Trim(Mid(Cbo_ApartmentProperty.Text, InStr(Cbo_ApartmentProperty.Text, ":") + 1))

            SQLstring = "SELECT Property.Property_Name, Apartment.Apartment_Name, Apartment.Apartment_ID,  Apartment.Current_Rent, Apartment.Rent_Duration " & _
                        "FROM Property " & _
                        "INNER JOIN Apartment ON Property.Property_ID = Apartment.Property_ID " & _
                        "WHERE (((Property.Property_Name)=?) " & _
                        "AND ((Apartment.Apartment_Name)=?));"
            If DataBaseConnector.State = ConnectionState.Closed Then DataBaseConnector.Open()
            Dim SQLCmd As OleDb.OleDbCommand = New OleDb.OleDbCommand(SQLstring, DataBaseConnector)
            ' OleDb binds ? placeholders by position, not name. The property parameter must be
            ' added before the apartment one to match the WHERE order.
            SQLCmd.Parameters.AddWithValue("@PropertyName", strSearchPropertyname)
            SQLCmd.Parameters.AddWithValue("@ApartmentName", strSearchApartmentname)
            Dim SQLDareader As OleDb.OleDbDataReader = SQLCmd.ExecuteReader()
            ' If several rows match, the last one's values remain. If none match, the three fields
            ' stay blank and the end date is unchanged.
            While SQLDareader.Read
                Me.Txt_CurrentRent.Text = Format(SQLDareader.Item("Current_Rent"), "Standard")
                ' A duration other than the four listed leaves the end date as it was.
                Select Case SQLDareader.Item("Rent_Duration")
                    Case "Daily"
                        ' Daily and weekly ends are start plus 1 or 7 days, with no day taken off.
                        ' DateValue drops the time part of the start value.
                        DTP_TenancyEnds.Value = DateAdd(DateInterval.Day, 1, DateValue(DTP_TenancyStart.Value))
                    Case "Weekly"
                        DTP_TenancyEnds.Value = DateAdd(DateInterval.Day, 7, DateValue(DTP_TenancyStart.Value))
                    Case "Monthly"
                        ' Monthly adds a month and then takes away a day, so a start on the 15th
                        ' ends on the 14th of the next month. Yearly follows the same pattern with
                        ' one year.
                        DTP_TenancyEnds.Value = DateAdd(DateInterval.Month, 1, DateValue(DTP_TenancyStart.Value))
                        DTP_TenancyEnds.Value = DateAdd(DateInterval.Day, -1, DateValue(DTP_TenancyEnds.Value))
                    Case "Yearly"
                        DTP_TenancyEnds.Value = DateAdd(DateInterval.Year, 1, DateValue(DTP_TenancyStart.Value))
                        DTP_TenancyEnds.Value = DateAdd(DateInterval.Day, -1, DateValue(DTP_TenancyEnds.Value))
                End Select

            End While
            SQLDareader.Close()

            ' The cursor is reset here, but the connection stays open for the next handler.
            Cursor.Current = Cursors.Default
        Catch ex As Exception
            Cursor.Current = Cursors.Default
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
