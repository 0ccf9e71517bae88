Imports System.Data.OleDb

Public Class Frm_SystemAdmin

    Private TDES As New TripleDES

    ''' <summary>
    ''' Handles Btn_Back.Click. Clears the launch pad's status label and makes it visible before
    ''' closing, so the launch pad shows an empty status when this form goes away. Any error is
    ''' shown in a message box instead of propagating.
    ''' </summary>
    Private Sub Btn_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Back.Click
        Try
            Frm_LaunchPad.LblStatus.Visible = True
            Frm_LaunchPad.LblStatus.Text = ""
            Me.Close()
        Catch ex As Exception
            Cursor.Current = Cursors.Default
            MsgBox(ex.Message, MsgBoxStyle.OkOnly)
        End Try
    End Sub

    ''' <summary>
    ''' The checks run in a fixed order: current password filled, new password filled, new differs
    ''' from current, reconfirmation filled, reconfirmation matches. The first failure shows a
    ''' message, focuses the offending box and exits before the database is touched. Only after all
    ''' of them pass is the stored 'dwp' value read, decrypted and compared with the current
    ''' password, and then overwritten.
    ''' </summary>
    Private Sub Btn_ChangePassword_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_ChangePassword.Click
        Try
            Cursor.Current = Cursors.WaitCursor

            If Txt_CurrentPassword.Text = "" Then
                MsgBox("Enter your current password!.", MsgBoxStyle.OkOnly)
                Txt_CurrentPassword.Focus()
                Exit Sub
            End If

            If Txt_NewPassword.Text = "" Then
                MsgBox("Enter a new password!.", MsgBoxStyle.OkOnly)
                Txt_NewPassword.Focus()
                Exit Sub
            End If

            ' For example, current "abc" and new "abc" is rejected here, before the reconfirmation
            ' box is even looked at.
            If Txt_NewPassword.Text = Txt_CurrentPassword.Text Then
                MsgBox("New password must be different from current one!.", MsgBoxStyle.OkOnly)
                Txt_NewPassword.Focus()
                Exit Sub
            End If

            If Txt_ReconfirmNewPassword.Text = "" Then
                MsgBox("Re-enter the new password!.", MsgBoxStyle.OkOnly)
                Txt_ReconfirmNewPassword.Focus()
                Exit Sub
            End If

            If Txt_NewPassword.Text <> Txt_ReconfirmNewPassword.Text Then
                MsgBox("Please re-enter the new password!.", MsgBoxStyle.OkOnly)
                Txt_ReconfirmNewPassword.Focus()
                Exit Sub
            End If

            'check if current password is correct
            Dim Criteria As String = "Select Parameter_Value FROM [Parameters] where  Parameter_Name = 'dwp'"

            ' The connection is opened only when it is closed, so an already open
            ' DataBaseConnector is reused rather than opened twice.
            If DataBaseConnector.State = ConnectionState.Closed Then DataBaseConnector.Open()
            Dim OgaLandLordCommand As OleDbCommand
            OgaLandLordCommand = New OleDbCommand(Criteria, DataBaseConnector)
            Dim OgaLandLordDataReader As OleDbDataReader = OgaLandLordCommand.ExecuteReader()
            ' The result of Read() is not checked. If no 'dwp' row exists, the Item access below
            ' throws and the Catch block reports the message.
            OgaLandLordDataReader.Read()
            Dim decryptedString As String

            ' Uses the same key string that XOREncryption receives when the password is saved, so
            ' the stored value decrypts back to the plain password typed in Txt_CurrentPassword.
            decryptedString = XORDecryption("renlatix", OgaLandLordDataReader.Item("Parameter_Value"))

            DataBaseConnector.Close()

            ' On a mismatch the reader and connection are closed and the method exits, so nothing
            ' is written.
            If decryptedString <> Txt_CurrentPassword.Text Then
                Cursor.Current = Cursors.Default
                MsgBox("Incorrect current password!", MsgBoxStyle.Critical)
                Cursor.Current = Cursors.Default
                OgaLandLordDataReader.Close()
                DataBaseConnector.Close()
                Exit Sub
            End If

            OgaLandLordDataReader.Close()

            ' OleDb binds '?' placeholders by position, not by name, so the "@Parameter_Value"
            ' name added below only labels the single value.
            Criteria = "UPDATE [Parameters] SET [Parameter_Value]=? WHERE Parameter_Name='dwp';"

            If DataBaseConnector.State = ConnectionState.Closed Then DataBaseConnector.Open()
            OgaLandLordCommand = New OleDbCommand(Criteria, DataBaseConnector)
            ' Encrypted with the same key used for decryption above, so the next password change
            ' can verify this new value.
            OgaLandLordCommand.Parameters.AddWithValue("@Parameter_Value", XOREncryption("renlatix", Txt_NewPassword.Text))
            OgaLandLordCommand.ExecuteNonQuery()

            Cursor.Current = Cursors.Default
            MsgBox("Password successfully changed.")

            DataBaseConnector.Close()
            ' The form closes only after the update has run. On an exception it stays open, and
            ' the Catch block closes the connection if it is still open.
            Me.Close()
        Catch ex As Exception
            Cursor.Current = Cursors.Default
            MsgBox(ex.Message, MsgBoxStyle.OkOnly)

            If DataBaseConnector.State = ConnectionState.Open Then DataBaseConnector.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Load first sets Chk_VacantApartments from bDisplayVacantApartments, then reads every row of
    ''' [Parameters]. A "dva" row overwrites that initial state, so the table value wins whenever
    ''' the row exists. The other check boxes take their state only from the table.
    ''' </summary>
    Private Sub Frm_SystemAdmin_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            Cursor.Current = Cursors.WaitCursor
            If bDisplayVacantApartments Then
                Chk_VacantApartments.Checked = True
            Else
                Chk_VacantApartments.Checked = False
            End If

            Dim Criteria As String = "SELECT [Parameters].[Parameter_ID], [Parameters].[Parameter_Name], [Parameters].[Parameter_Value] FROM [Parameters] ;"

            ' connect to the database
            If DataBaseConnector.State = ConnectionState.Closed Then DataBaseConnector.Open()

            Dim OgaLandLordCommand As OleDbCommand = New OleDbCommand(Criteria, DataBaseConnector)
            Dim OgaLandLordDataReader As OleDbDataReader = OgaLandLordCommand.ExecuteReader()

            ' Each row's Parameter_Name chooses which control it sets, and rows with unlisted
            ' names are ignored. A check box is ticked only when the stored value equals "TRUE".
            ' Any other stored string leaves it unticked, whether "FALSE" or something else.
            While OgaLandLordDataReader.Read()

                Select Case OgaLandLordDataReader.Item("Parameter_Name")
                    Case "dva"
                        If OgaLandLordDataReader.Item("Parameter_value") = "TRUE" Then
                            Chk_VacantApartments.Checked = True
                        Else
                            Chk_VacantApartments.Checked = False
                        End If

                    Case "doa"
                        If OgaLandLordDataReader.Item("Parameter_value") = "TRUE" Then
                            Chk_OccupiedApartments.Checked = True
                        Else
                            Chk_OccupiedApartments.Checked = False
                        End If
                    Case "det"
                        If OgaLandLordDataReader.Item("Parameter_value") = "TRUE" Then
                            Chk_ExpiredTenancy.Checked = True
                        Else
                            Chk_ExpiredTenancy.Checked = False
                        End If
                    Case "drt"
                        If OgaLandLordDataReader.Item("Parameter_value") = "TRUE" Then
                            Chk_RunningTenancy.Checked = True
                        Else
                            Chk_RunningTenancy.Checked = False
                        End If
                    Case "dop"
                        If OgaLandLordDataReader.Item("Parameter_value") = "TRUE" Then
                            Chk_OutstandingPropertyMaintenance.Checked = True
                        Else
                            Chk_OutstandingPropertyMaintenance.Checked = False
                        End If
                    Case "dcp"
                        If OgaLandLordDataReader.Item("Parameter_value") = "TRUE" Then
                            Chk_CompletedPropertyMaintenance.Checked = True
                        Else
                            Chk_CompletedPropertyMaintenance.Checked = False
                        End If
                    Case "dom"
                        If OgaLandLordDataReader.Item("Parameter_value") = "TRUE" Then
                            Chk_OutstandingApartmentMaintenance.Checked = True
                        Else
                            Chk_OutstandingApartmentMaintenance.Checked = False
                        End If
                    Case "dcm"
                        If OgaLandLordDataReader.Item("Parameter_value") = "TRUE" Then
                            Chk_CompletedApartmentMaintenance.Checked = True
                        Else
                            Chk_CompletedApartmentMaintenance.Checked = False
                        End If

                    Case "det2"
                        ' The stored "det2" text goes into the combo box as is, with no conversion
                        ' or range check.
                        Cbo_DaysToExpiry.Text = OgaLandLordDataReader.Item("Parameter_value")

                    Case Else
                        ' do nothing
                End Select
            End While

            ' The reader is closed and the command disposed here, but the shared connection is
            ' left open for the next caller.
            OgaLandLordDataReader.Close()
            OgaLandLordCommand.Dispose()

            Cursor.Current = Cursors.Default
        Catch ex As Exception
            Cursor.Current = Cursors.Default
            MsgBox(ex.Message, MsgBoxStyle.OkOnly)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the nine settings one UPDATE at a time through UpdateParametersTable. The eight check
    ''' boxes are stored as the strings "TRUE" or "FALSE", which are exactly the strings the Load
    ''' handler tests for. The method then re-reads the table into the program-wide flags and
    ''' iDaysToExpiry, so the rest of the program sees the new settings without reopening this form.
    ''' </summary>
    Private Sub Btn_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Save.Click
        Try
            Cursor.Current = Cursors.WaitCursor

            If Chk_VacantApartments.Checked Then
                UpdateParametersTable("dva", "TRUE")
            Else
                UpdateParametersTable("dva", "FALSE")
            End If

            If Chk_OccupiedApartments.Checked Then
                UpdateParametersTable("doa", "TRUE")
            Else
                UpdateParametersTable("doa", "FALSE")
            End If

            If Chk_ExpiredTenancy.Checked Then
                UpdateParametersTable("det", "TRUE")
            Else
                UpdateParametersTable("det", "FALSE")
            End If

            If Chk_RunningTenancy.Checked Then
                UpdateParametersTable("drt", "TRUE")
            Else
                UpdateParametersTable("drt", "FALSE")
            End If

            If Chk_OutstandingPropertyMaintenance.Checked Then
                UpdateParametersTable("dop", "TRUE")
            Else
                UpdateParametersTable("dop", "FALSE")
            End If

            If Chk_CompletedPropertyMaintenance.Checked Then
                UpdateParametersTable("dcp", "TRUE")
            Else
                UpdateParametersTable("dcp", "FALSE")
            End If

            If Chk_OutstandingApartmentMaintenance.Checked Then
                UpdateParametersTable("dom", "TRUE")
            Else
                UpdateParametersTable("dom", "FALSE")
            End If

            If Chk_CompletedApartmentMaintenance.Checked Then
                UpdateParametersTable("dcm", "TRUE")
            Else
                UpdateParametersTable("dcm", "FALSE")
            End If

            ' The combo box text is saved exactly as entered. It comes back below as the "det2"
            ' value assigned to iDaysToExpiry.
            UpdateParametersTable("det2", Cbo_DaysToExpiry.Text)

            Cursor.Current = Cursors.Default
            MsgBox("Settings updated successfully.", MsgBoxStyle.OkOnly, "Oga LandLord")

            Cursor.Current = Cursors.Default

            ' The re-read happens after all updates, so the globals reflect what the table
            ' actually holds rather than the check box states. A name with no matching row is
            ' never updated, and its global is left unchanged.
            Dim Criteria As String = "SELECT [Parameters].[Parameter_ID], [Parameters].[Parameter_Name], [Parameters].[Parameter_Value] FROM [Parameters] ;"

            ' connect to the database
            If DataBaseConnector.State = ConnectionState.Closed Then DataBaseConnector.Open()

            Dim OgaLandLordCommand As OleDbCommand = New OleDbCommand(Criteria, DataBaseConnector)
            Dim OgaLandLordDataReader As OleDbDataReader = OgaLandLordCommand.ExecuteReader()

            While OgaLandLordDataReader.Read()

                ' Uses the same name-to-setting mapping as the Load handler, but the targets are
                ' the program-wide variables instead of the controls.
                Select Case OgaLandLordDataReader.Item("Parameter_Name")
                    Case "dva"
                        If OgaLandLordDataReader.Item("Parameter_value") = "TRUE" Then
                            bDisplayVacantApartments = True
                        Else
                            bDisplayVacantApartments = False
                        End If

                    Case "doa"
                        If OgaLandLordDataReader.Item("Parameter_value") = "TRUE" Then
                            bDisplayOccupiedApartments = True
                        Else
                            bDisplayOccupiedApartments = False
                        End If
                    Case "det"
                        If OgaLandLordDataReader.Item("Parameter_value") = "TRUE" Then
                            bDisplayExpiredTenancy = True
                        Else
                            bDisplayExpiredTenancy = False
                        End If
                    Case "drt"
                        If OgaLandLordDataReader.Item("Parameter_value") = "TRUE" Then
                            bDisplayRunningTenancy = True
                        Else
                            bDisplayRunningTenancy = False
                        End If
                    Case "dop"
                        If OgaLandLordDataReader.Item("Parameter_value") = "TRUE" Then
                            bDisplayOutstandingPropertyMaintenance = True
                        Else
                            bDisplayOutstandingPropertyMaintenance = False
                        End If
                    Case "dcp"
                        If OgaLandLordDataReader.Item("Parameter_value") = "TRUE" Then
                            bDisplayCompletedPropertyMaintenance = True
                        Else
                            bDisplayCompletedPropertyMaintenance = False
                        End If
                    Case "dom"
                        If OgaLandLordDataReader.Item("Parameter_value") = "TRUE" Then
                            bDisplayOutstandingApartmentMaintenance = True
                        Else
                            bDisplayOutstandingApartmentMaintenance = False
                        End If
                    Case "dcm"
                        If OgaLandLordDataReader.Item("Parameter_value") = "TRUE" Then
                            bDisplayCompletedApartmentMaintenance = True
                        Else
                            bDisplayCompletedApartmentMaintenance = False
                        End If

                    Case "det2"
                        iDaysToExpiry = OgaLandLordDataReader.Item("Parameter_value")

                    Case Else
                        ' do nothing
                End Select
            End While

            OgaLandLordDataReader.Close()
            OgaLandLordCommand.Dispose()
            ' Reached only when every update and the refresh succeed. If an update throws, the
            ' Catch block shows the error and the form stays open. Updates that already ran stay
            ' in the table because each one executes on its own.
            Me.Close()
        Catch ex As Exception
            Cursor.Current = Cursors.Default
            MsgBox(ex.Message, MsgBoxStyle.OkOnly)
        End Try
    End Sub

    ''' <summary>
    ''' Updates one [Parameters] row by name. If no row has that name, ExecuteNonQuery changes zero
    ''' rows, raises no error and adds no row. Its return value is not checked, so the caller is not
    ''' told.
    ''' </summary>
    Private Sub UpdateParametersTable(ByVal P_Name As String, ByVal P_Value As String)
        Try
            Cursor.Current = Cursors.WaitCursor
            Dim Criteria As String = "UPDATE [Parameters] SET [Parameter_Value]=? WHERE [Parameter_Name]=?"

            ' connect to the database
            If DataBaseConnector.State = ConnectionState.Closed Then DataBaseConnector.Open()
            Dim OgaLandLordCommand As OleDbCommand = New OleDbCommand(Criteria, DataBaseConnector)
            ' The parameters must be added in this order, value first and name second, because
            ' OleDb matches them to the '?' marks by position. Swapping these two lines would
            ' write the name into Parameter_Value and search for the value as the name.
            OgaLandLordCommand.Parameters.AddWithValue("@Parameter_Value", P_Value)
            OgaLandLordCommand.Parameters.AddWithValue("@Parameter_Name", P_Name)
            OgaLandLordCommand.ExecuteNonQuery()

            OgaLandLordCommand.Dispose()
            Cursor.Current = Cursors.Default
        Catch ex As Exception
            ' Resets the cursor before rethrowing, so the wait cursor does not stay on while
            ' Btn_Save_Click shows the error.
            Cursor.Current = Cursors.Default
            ' Passed on so Save reports the failure instead of its success message.
            Throw
        End Try
    End Sub

End Class
