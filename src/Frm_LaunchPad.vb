''' <summary>
''' Main window that gates entry behind a password and then acts as the menu hub and issues
''' dashboard. On load it reads the 'dip' parameter from the Parameters table, creating and storing
''' it if it is still null, and sets the shared bActivated flag from the stored 'kta' value or from
''' the trial-day count. A successful login copies the display flags and iDaysToExpiry from
''' Parameters into shared variables and calls UpdateDashBoard, which fills DGV_Notification from
''' eight queries filtered by those flags. Each menu picture handler highlights itself, opens a
''' listing form modally and, once that form closes, rebuilds the dashboard and restores the menu
''' look. All database work shares DataBaseConnector and opens it only when its State is Closed.
''' </summary>
Public Class Frm_LaunchPad
    Dim TDES As New TripleDES

    ''' <summary>
    ''' Opens the property listing as a modal child. Highlight colour, status text, hidden dashboard
    ''' and disabled link labels all stay in place until the dialog returns, and each is reverted
    ''' afterwards in the same order.
    ''' </summary>
    Private Sub PicProperty_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicProperty.Click
        Try
            'Highlight the selected menu picture
            PicProperty.BorderStyle = Windows.Forms.BorderStyle.FixedSingle
            ' DeepSkyBlue marks the selected menu item. LightBlue is the resting colour restored
            ' after the dialog and in the catch block.
            PicProperty.BackColor = Color.DeepSkyBlue
            ' The caption label takes its background from the picture so that both parts of the
            ' menu item change colour together.
            Lbl_Property.BackColor = PicProperty.BackColor
            PicApartment.BorderStyle = Windows.Forms.BorderStyle.None
            PicTenant.BorderStyle = Windows.Forms.BorderStyle.None
            PicExit.BorderStyle = Windows.Forms.BorderStyle.None
            PicAdmin.BorderStyle = Windows.Forms.BorderStyle.None
            PicAgent.BorderStyle = Windows.Forms.BorderStyle.None

            ' LblStatus names the section that is open. It goes back to "Issues Dashboard" once
            ' the dialog closes, and the dialog's position is worked out from this label's bounds.
            LblStatus.Visible = True
            LblStatus.Text = "Property Listing"
            Pan_DashBoard.Visible = False
            'Disable about button
            LinkLabel_About.Enabled = False
            ' The About, Contact Us and User Guide links stay disabled while the listing form is
            ' up and are enabled again only after a normal return.
            LinkLabel_ContactUs.Enabled = False
            LinkLabel_UserGuide.Enabled = False
            ' Bring up the Property listing form
            With Frm_PropertyListing
                ' PointToScreen converts the form-client point into screen coordinates, so the
                ' dialog's top-left corner lands 5 pixels left of the status label and directly
                ' under its bottom edge. For example, a label at Left 100, Top 20, Height 15 gives
                ' client point (95, 35).
                .Location = Me.PointToScreen(New Point((LblStatus.Left - 5), (LblStatus.Top + LblStatus.Height)))
                ' ShowDialog blocks until the listing form closes. The next step calls
                ' UpdateDashBoard so that any edits made in that form appear in the grid straight
                ' away.
                .ShowDialog(Me)
            End With
            ' Return from Frm Form - update and Update and Display Issues Dashboard
            UpdateDashBoard()
            Pan_DashBoard.Visible = True
            ' Remove the menu picture highlights
            PicProperty.BorderStyle = Windows.Forms.BorderStyle.None
            ' The menu item returns to its resting state only after the dashboard has been rebuilt
            ' and shown again.
            LblStatus.Text = "Issues Dashboard"
            LblStatus.Visible = True
            ' Reset color
            PicProperty.BackColor = Color.LightBlue
            Lbl_Property.BackColor = PicProperty.BackColor
            'Enable about button
            LinkLabel_About.Enabled = True
            LinkLabel_ContactUs.Enabled = True
            LinkLabel_UserGuide.Enabled = True
        Catch ex As Exception
            ' If an exception escapes, the catch puts the colours back and shows the message. The
            ' border and the link-label states are left as they were when the error happened.
            PicProperty.BackColor = Color.LightBlue
            Lbl_Property.BackColor = PicProperty.BackColor
            Windows.Forms.Cursor.Current = Cursors.Default
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Asks for confirmation and, on Yes, runs End. End stops the process at once without raising
    ''' form-closing events or running any other code.
    ''' </summary>
    Private Sub BtnExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        Try
            ' DefaultButton2 makes No the default button, so pressing Enter cancels the quit.
            Select Case MsgBox("Do you wish to quit Oga Landlord?", _
                             MsgBoxStyle.Information + _
                             MsgBoxStyle.YesNo + _
                             MsgBoxStyle.DefaultButton2, _
                             "Oga Landlord")

                Case MsgBoxResult.Yes
                    End

                ' No does nothing and leaves the window as it was.
                Case MsgBoxResult.No
                    Exit Sub
            End Select

        Catch ex As Exception
            Windows.Forms.Cursor.Current = Cursors.Default
            MsgBox(ex.Message)

        End Try
    End Sub


   
    ''' <summary>
    ''' Sets up the login view and works out activation state before any user input. It runs before
    ''' BtnLogin_Click, which depends on the 'dip' row it may create.
    ''' </summary>
    Private Sub Frm_LaunchPad_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try
             'Hide unwanted menu exept the log in screen for a neat resizing
            Pan_Menu.Visible = False
            ' Only the login panel stays visible. The menu and dashboard panels appear after a
            ' successful login, when the form also grows from 500 to 577 pixels high.
            Pan_DashBoard.Visible = False
            'Resize  form for a cleaner and neat logon screen
            Me.Width = 782
            Me.Height = 500
            ' The wait cursor shows during the database reads below and is reset only in the catch
            ' block.
            Windows.Forms.Cursor.Current = Cursors.WaitCursor
            'One time Creation Of ProductID - ONLY IF NOT YET DONE BY THE SetUp PROGRAM
            Dim CommandText As String = "Select Parameter_Value FROM [Parameters] where  Parameter_Name = " & "'" & "dip" & "'"
            ' The connection is opened only if it is currently closed, so other handlers can leave
            ' it open and reuse it.
            If DataBaseConnector.State = ConnectionState.Closed Then DataBaseConnector.Open()
            Dim Command As New OleDb.OleDbCommand(CommandText, DataBaseConnector)
            ' The query expects exactly one 'dip' row. If none exists, reading the column after
            ' Read finds no data and throws, and the catch shows the message.
            Dim Reader As OleDb.OleDbDataReader = Command.ExecuteReader
            Reader.Read()
            ' The value is kept as Object so that a database null can be detected before
            ' converting it to a string.
            Dim vProductID As Object = Reader("Parameter_Value")
            Reader.Close()
            ' A null value means the ID has never been created. CreateProductID generates it here
            ' once, and every later launch reads the stored value instead.
            If IsDBNull(vProductID) Then
                ' Create ProductID and write to database
                vProductID = CreateProductID()
                ' OleDb binds '?' placeholders by position, not by name, so the name given to
                ' AddWithValue has no effect and only the order of the added parameters matters.
                CommandText = "UPDATE [Parameters] SET Parameter_Value = ? WHERE Parameter_Name = 'dip'"
                If DataBaseConnector.State = ConnectionState.Closed Then DataBaseConnector.Open()
                Command = New OleDb.OleDbCommand(CommandText, DataBaseConnector)
                Command.Parameters.AddWithValue("@Parameter_Value", CStr(vProductID))

                ' After this write the stored ID is used for the display label, the key comparison
                ' and the trial-date calculation.
                Command.ExecuteNonQuery()
            End If
            'Display DIP- product ID on Log in form
            Me.Lbl_ProductID.Text = CStr(Strings.Left(vProductID, 4) & "-" & Mid(vProductID, 5, 4) & "-" & Mid(vProductID, 9, 4) & "-" & Mid(vProductID, 13, 4) & "-" & Mid(vProductID, 17, 4) & "-" & Mid(vProductID, 21, 4))

            'Check activation status
            'Read key to activate (kta - parameter) and compare with encrypted key to activate
            CommandText = "Select Parameter_Value FROM [Parameters] where  Parameter_Name = " & "'" & "kta" & "'"
            ' The connection may still be open from the 'dip' steps, and the open-if-closed check
            ' handles both cases.
            If DataBaseConnector.State = ConnectionState.Closed Then DataBaseConnector.Open()
            Command = New OleDb.OleDbCommand(CommandText, DataBaseConnector)
            Reader = Command.ExecuteReader
            Reader.Read()
            ' A non-null 'kta' means a key has been stored. It is then checked against the key
            ' expected for this ID, and no trial-day count happens in that branch.
            If Not IsDBNull(Reader("Parameter_Value")) Then
                Dim vKeyToActivate As String = CStr(Reader("Parameter_Value"))
                Reader.Close()
                ' GetKey derives the expected key from the hyphen-free ID. A stored key passes
                ' only if it equals that result exactly, so a key made for a different ID fails.
                If vKeyToActivate = GetKey(Replace(Lbl_ProductID.Text, "-", "")) Then
                    'System is activated
                    Me.Lbl_ActivatedStatus.Text = ""
                    ' The activation controls are disabled just as Btn_Process_Click does after a
                    ' successful activation, so the login panel looks the same either way.
                    Me.Txt_Key.Enabled = False
                    Me.Btn_CopyProdID.Enabled = False
                    Me.Btn_Process.Enabled = False
                    Btn_RequestActivationKey.Enabled = False
                    ' bActivated is the shared flag that other parts of the program read to tell
                    ' full operation from trial or read-only mode.
                    bActivated = True
                Else
                    ' Evaluation period
                    bActivated = False
                End If
            Else

                ' Not yet activated so calculate days remaining in the trial
                If DateDiff(DateInterval.Day, GetDatefromProductID(Replace(Lbl_ProductID.Text, "-", "")), Today) > 30 Then
                    ' Reached when a null 'kta' meets a DateDiff of more than 30 whole days
                    ' between the date GetDatefromProductID extracts from the ID and today. Day 31
                    ' onward gives this message and bActivated stays False.
                    Lbl_ActivatedStatus.Text = "Trial mode has ended!"
                    bActivated = False
                    MsgBox("Oga LandLord is now operating in read-only mode. To resume full operations kindly register your product. Registration is FREE!. To register select the Activate tab and click on Request Activation key.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Oga LandLord - Trial Mode")
                Else
                    ' Remaining days are 30 minus the elapsed days. For example, 10 elapsed days
                    ' shows "Trial ends in 20 days", and exactly 30 elapsed shows 0 because only
                    ' values above 30 count as ended.
                    Lbl_ActivatedStatus.Text = "Trial ends in " & CStr(30 - DateDiff(DateInterval.Day, GetDatefromProductID(Replace(Lbl_ProductID.Text, "-", "")), Today)) & " days!. Registration is currently Free!."
                    bActivated = False
                End If
            End If
            ' The connection is closed here. BtnLogin_Click reopens it on demand when it needs it.
            DataBaseConnector.Close()

        Catch ex As Exception
            Windows.Forms.Cursor.Current = Cursors.Default
            MsgBox(ex.Message)

        End Try
    End Sub

    ''' <summary>
    ''' Runs in two stages. First the password is checked inside its own Try, and any failure there
    ''' exits before anything else happens. Then every row of Parameters is loaded into shared
    ''' variables, the menu layout is shown and the dashboard is built.
    ''' </summary>
    Private Sub BtnLogin_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnLogin.Click
        Try
            Dim command As OleDb.OleDbCommand
            Dim reader As OleDb.OleDbDataReader
            Dim commandText As String
            'Read Password
            Try
                ' The wait cursor covers the password lookup. Every early exit path sets it back
                ' to Default before showing a message.
                Windows.Forms.Cursor.Current = Cursors.WaitCursor
                ' Input made only of spaces counts as empty. The comparison further down uses the
                ' untrimmed text, so spaces around a real password cause a mismatch.
                If Trim(Me.TxtPassWord.Text) = "" Then
                    Windows.Forms.Cursor.Current = Cursors.Default
                    MsgBox("Please enter password!.", MsgBoxStyle.OkOnly, "Logon Error")
                    Me.TxtPassWord.Focus()
                    Exit Sub
                Else
                    Dim commandT As String
                    Dim cmd As OleDb.OleDbCommand
                    Dim rd As OleDb.OleDbDataReader
                    ' The 'dwp' row holds the password in encoded form. It is decoded with
                    ' XORDecryption using the fixed key string below, and the decoded text is
                    ' compared with the typed text.
                    commandT = "Select Parameter_Value FROM [Parameters] where  Parameter_Name = " & "'" & "dwp" & "'"
                    If DataBaseConnector.State = ConnectionState.Closed Then DataBaseConnector.Open()
                    cmd = New OleDb.OleDbCommand(commandT, DataBaseConnector)
                    rd = cmd.ExecuteReader
                    rd.Read()
                    ' CStr of a null column value throws, and the inner catch turns that into a
                    ' message and an exit.
                    Dim TrueWord As String = XORDecryption("renlatix", CStr(rd("Parameter_Value")))
                    DataBaseConnector.Close()
                    ' Do check for password
                    If TrueWord <> Me.TxtPassWord.Text Then
                        ' The comparison is an exact string match. On a mismatch the login panel
                        ' stays and focus returns to the password box for another try.
                        Windows.Forms.Cursor.Current = Cursors.Default
                        MsgBox("Incorrect password. Please try again!.", MsgBoxStyle.OkOnly, "Logon Error")
                        Me.TxtPassWord.Focus()
                        Exit Sub

                    End If
                End If
            Catch ex As Exception
                ' Any error during the password check closes the connection and exits, so the
                ' parameter load and the dashboard never run without a verified password.
                Windows.Forms.Cursor.Current = Cursors.Default
                MsgBox(ex.Message)
                If DataBaseConnector.State = ConnectionState.Open Then DataBaseConnector.Close()
                Exit Sub
            End Try

            'Read Parameters
            commandText = "SELECT [Parameters].[Parameter_ID], [Parameters].[Parameter_Name], [Parameters].[Parameter_Value] FROM [Parameters] ;"
            ' Every row of Parameters is read in one pass. Names not listed in the Select Case are
            ' ignored.
            If DataBaseConnector.State = ConnectionState.Closed Then DataBaseConnector.Open()
            command = New OleDb.OleDbCommand(commandText, DataBaseConnector)
            reader = command.ExecuteReader

            With reader
                While (.Read())
                    ' Each recognised name sets one shared variable. The display flags become True
                    ' only when the value equals the string "TRUE", and any other value sets them
                    ' to False.
                    Select Case reader("Parameter_Name")
                        Case "dip" : sProductID = CStr(reader("Parameter_value"))
                        Case "dva" : If reader("Parameter_value") = "TRUE" Then bDisplayVacantApartments = True Else bDisplayVacantApartments = False
                        Case "doa" : If reader("Parameter_value") = "TRUE" Then bDisplayOccupiedApartments = True Else bDisplayOccupiedApartments = False
                        Case "det" : If reader("Parameter_value") = "TRUE" Then bDisplayExpiredTenancy = True Else bDisplayExpiredTenancy = False
                        Case "drt" : If reader("Parameter_value") = "TRUE" Then bDisplayRunningTenancy = True Else bDisplayRunningTenancy = False
                        Case "dop" : If reader("Parameter_value") = "TRUE" Then bDisplayOutstandingPropertyMaintenance = True Else bDisplayOutstandingPropertyMaintenance = False
                        Case "dcp" : If reader("Parameter_value") = "TRUE" Then bDisplayCompletedPropertyMaintenance = True Else bDisplayCompletedPropertyMaintenance = False
                        Case "dom" : If reader("Parameter_value") = "TRUE" Then bDisplayOutstandingApartmentMaintenance = True Else bDisplayOutstandingApartmentMaintenance = False
                        Case "dcm" : If reader("Parameter_value") = "TRUE" Then bDisplayCompletedApartmentMaintenance = True Else bDisplayCompletedApartmentMaintenance = False
                        ' CInt needs a numeric value. A non-numeric 'det2' throws, the outer catch
                        ' shows the message, and the login panel stays on screen.
                        Case "det2" : iDaysToExpiry = CInt(reader("Parameter_value"))
                    End Select
                End While
                reader.Close()
            End With
            ' Only the command is disposed here. The connection stays open, and UpdateDashBoard
            ' reuses it through its open-if-closed checks.
            command.Dispose()

            'Resize  form to Normal
            Me.Width = 782
            ' The form returns to full height so that the menu and dashboard panels fit. The login
            ' panel is hidden, so its controls cannot be used again in this session.
            Me.Height = 577
            Pan_Menu.Visible = True
            Pan_Login.Visible = False


            'Display This Week's Schedule On Dashboard
            UpdateDashBoard()
            ' UpdateDashBoard has already read the flags loaded above, so the grid matches the
            ' stored display settings.
            Pan_DashBoard.Visible = True
            LblStatus.Text = "Issues Dashboard"
            LblStatus.Visible = True
            Me.Text = "Oga LandLord"

        Catch ex As Exception
            Windows.Forms.Cursor.Current = Cursors.Default
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Follows the same open-dialog, refresh, restore pattern as the property handler. The dialog
    ''' and refresh steps sit in an inner Try, so errors there are shown but skip the outer colour
    ''' reset.
    ''' </summary>
    Private Sub PicAgent_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicAgent.Click
        Try
            'Remove the  menu picture highlights
            PicProperty.BorderStyle = Windows.Forms.BorderStyle.None
            PicApartment.BorderStyle = Windows.Forms.BorderStyle.None
            PicTenant.BorderStyle = Windows.Forms.BorderStyle.None
            PicExit.BorderStyle = Windows.Forms.BorderStyle.None
            PicAdmin.BorderStyle = Windows.Forms.BorderStyle.None
            'Highlight the selected menu picture
            PicAgent.BorderStyle = Windows.Forms.BorderStyle.FixedSingle
            PicAgent.BackColor = Color.DeepSkyBlue
            Lbl_Agent.BackColor = PicAgent.BackColor
            ' The status label is hidden and then shown again at once, and it ends up visible with
            ' the new text.
            LblStatus.Visible = False
            Try
                LblStatus.Visible = True
                LblStatus.Text = "Agent Listing"
                'Hide Dashboard
                Pan_DashBoard.Visible = False
                'Disable about button
                LinkLabel_About.Enabled = False
                LinkLabel_ContactUs.Enabled = False
                LinkLabel_UserGuide.Enabled = False
                'Bring up the Agent listing form
                With Frm_AgentListing
                    .Location = Me.PointToScreen(New Point((LblStatus.Left - 5), (LblStatus.Top + LblStatus.Height)))
                    .ShowDialog(Me)
                End With
                ' Return from Forl Form - update and Update and Display Issues Dashboard
                UpdateDashBoard()
                Pan_DashBoard.Visible = True
                ' Remove the menu picture highlights
                PicAgent.BorderStyle = Windows.Forms.BorderStyle.None
                LblStatus.Text = "Issues Dashboard"
                LblStatus.Visible = True
                ' Reset color
                PicAgent.BackColor = Color.LightBlue
                Lbl_Agent.BackColor = PicAgent.BackColor
                'Enable about button
                LinkLabel_About.Enabled = True
                LinkLabel_ContactUs.Enabled = True
                LinkLabel_UserGuide.Enabled = True
            Catch ex As Exception
                ' Errors from the agent form or the dashboard refresh land here. The highlight
                ' colour and the disabled links stay as they were when the error happened.
                Windows.Forms.Cursor.Current = Cursors.Default
                MsgBox(ex.Message)
            End Try
        Catch ex As Exception
            ' Only errors raised while the menu pictures are being highlighted reach this outer
            ' catch.
            PicAgent.BackColor = Color.LightBlue
            Lbl_Agent.BackColor = PicAgent.BackColor
            Windows.Forms.Cursor.Current = Cursors.Default
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the apartment listing modally and refreshes the dashboard on return, following the
    ''' same steps as the property handler.
    ''' </summary>
    Private Sub PicApartment_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicApartment.Click
        Try
            'Remove the  menu picture highlights
            PicProperty.BorderStyle = Windows.Forms.BorderStyle.None
            'Highlight the selected menu picture
            PicApartment.BorderStyle = Windows.Forms.BorderStyle.FixedSingle
            ' The highlight is set in between the border resets. Order does not matter here
            ' because each line sets a different property.
            PicApartment.BackColor = Color.DeepSkyBlue
            Lbl_Apartment.BackColor = PicApartment.BackColor
            PicTenant.BorderStyle = Windows.Forms.BorderStyle.None
            PicExit.BorderStyle = Windows.Forms.BorderStyle.None
            PicAdmin.BorderStyle = Windows.Forms.BorderStyle.None
            PicAgent.BorderStyle = Windows.Forms.BorderStyle.None

            ' The status text doubles as the anchor that places the dialog on screen.
            LblStatus.Visible = True
            LblStatus.Text = "Apartment Listing"
            ' Hide dashboard
            Pan_DashBoard.Visible = False
            'Disable about button
            LinkLabel_About.Enabled = False
            LinkLabel_ContactUs.Enabled = False
            LinkLabel_UserGuide.Enabled = False
            ' Bring up the Apartment listing form
            With Frm_ApartmentListing
                .Location = Me.PointToScreen(New Point((LblStatus.Left - 5), (LblStatus.Top + LblStatus.Height)))
                .ShowDialog(Me)
            End With
            ' Return from Frm Form - update and Update and Display Issues Dashboard
            UpdateDashBoard()
            Pan_DashBoard.Visible = True
            ' Remove the menu picture highlights
            PicApartment.BorderStyle = Windows.Forms.BorderStyle.None
            LblStatus.Text = "Issues Dashboard"
            LblStatus.Visible = True
            ' Reset color
            PicApartment.BackColor = Color.LightBlue
            Lbl_Apartment.BackColor = PicApartment.BackColor
            'Enable about button
            LinkLabel_About.Enabled = True
            LinkLabel_ContactUs.Enabled = True
            LinkLabel_UserGuide.Enabled = True
        Catch ex As Exception
            PicApartment.BackColor = Color.LightBlue
            Lbl_Apartment.BackColor = PicApartment.BackColor
            Windows.Forms.Cursor.Current = Cursors.Default
            MsgBox(ex.Message)
        End Try
    End Sub

   

    ''' <summary>
    ''' Opens the tenant listing modally. On return the dashboard is rebuilt, so tenancy rows
    ''' reflect any changes made there.
    ''' </summary>
    Private Sub PicTenant_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicTenant.Click
        Try
            'Remove the  menu picture highlights
            PicProperty.BorderStyle = Windows.Forms.BorderStyle.None
            PicApartment.BorderStyle = Windows.Forms.BorderStyle.None
            'Highlight the selected menu picture
            PicTenant.BorderStyle = Windows.Forms.BorderStyle.FixedSingle
            PicTenant.BackColor = Color.DeepSkyBlue
            Lbl_Tenant.BackColor = PicTenant.BackColor
            PicExit.BorderStyle = Windows.Forms.BorderStyle.None
            PicAdmin.BorderStyle = Windows.Forms.BorderStyle.None
            PicAgent.BorderStyle = Windows.Forms.BorderStyle.None
            ' Setting Visible to False and then True in a row leaves the label visible.
            LblStatus.Visible = False
            LblStatus.Visible = True
            LblStatus.Text = "Tenant Listing"
            'Hide Dashboard
            Pan_DashBoard.Visible = False
            'Disable about button
            LinkLabel_About.Enabled = False
            LinkLabel_ContactUs.Enabled = False
            LinkLabel_UserGuide.Enabled = False
            'Bring up the Tenant managemt form
            With Frm_TenantListing
                .Location = Me.PointToScreen(New Point((LblStatus.Left - 5), (LblStatus.Top + LblStatus.Height)))
                .ShowDialog(Me)
            End With
            ' Return from Forl Form - update and Update and Display Issues Dashboard
            UpdateDashBoard()
            Pan_DashBoard.Visible = True
            ' Remove the menu picture highlights
            PicTenant.BorderStyle = Windows.Forms.BorderStyle.None
            LblStatus.Text = "Issues Dashboard"
            LblStatus.Visible = True
            ' Reset color
            PicTenant.BackColor = Color.LightBlue
            Lbl_Tenant.BackColor = PicTenant.BackColor
            'Enable about button
            LinkLabel_About.Enabled = True
            LinkLabel_ContactUs.Enabled = True
            LinkLabel_UserGuide.Enabled = True
        Catch ex As Exception
            PicTenant.BackColor = Color.LightBlue
            Lbl_Tenant.BackColor = PicTenant.BackColor
            Windows.Forms.Cursor.Current = Cursors.Default
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Copies the hyphenated ID as it is shown, ready to paste when requesting an activation key.
    ''' </summary>
    Private Sub CmdCopyProdID_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_CopyProdID.Click
        Try
            ' SetDataObject puts the text on the system clipboard. A clipboard failure is shown
            ' through the catch.
            Clipboard.SetDataObject(Me.Lbl_ProductID.Text)
            MsgBox("Product ID copied and ready for pasting.", MsgBoxStyle.OkOnly, "Oga LandLord")
        Catch ex As Exception
            Windows.Forms.Cursor.Current = Cursors.Default
            MsgBox(ex.Message)

        End Try
    End Sub

    ''' <summary>
    ''' Checks the typed key against GetKey for this ID. On a match it stores the key under 'kta'
    ''' and the current time under 'atd', then locks the activation controls. On the next launch,
    ''' Frm_LaunchPad_Load sees the stored 'kta' and treats the system as activated.
    ''' </summary>
    Private Sub Btn_Process_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_Process.Click
        ' The expected key is worked out from the label text with the hyphens removed, the same
        ' way the load handler does it.
        Dim vActivationKey As String = GetKey(Replace(Lbl_ProductID.Text, "-", ""))
        ' Only the typed text is trimmed, so surrounding spaces are ignored but case and inner
        ' characters must match exactly.
        If Trim(Me.Txt_Key.Text) = vActivationKey Then
            'Activation key is correct. update the system
            Try
                ' Nothing is written to the database unless the key has already matched.
                Windows.Forms.Cursor.Current = Cursors.WaitCursor
                ' A parameterized update stores the trimmed key, which is the same value the load
                ' check will compare later.
                Dim commandText As String = "UPDATE [Parameters] SET Parameter_Value = ? WHERE Parameter_Name = 'kta'"

                If DataBaseConnector.State = ConnectionState.Closed Then DataBaseConnector.Open()
                Dim command As New OleDb.OleDbCommand(commandText, DataBaseConnector)
                command.Parameters.AddWithValue("@Parameter_Value", Trim(Me.Txt_Key.Text))
                command.ExecuteNonQuery()

                'Also set date activated (atd) to current date for audit reasons
                commandText = "UPDATE [Parameters] SET Parameter_Value = ? WHERE Parameter_Name = 'atd'"
                ' The second update runs on the same connection. Both writes happen before the
                ' controls are locked.
                If DataBaseConnector.State = ConnectionState.Closed Then DataBaseConnector.Open()
                command = New OleDb.OleDbCommand(commandText, DataBaseConnector)
                ' CStr(Now()) stores the date and time as text in the current culture's format.
                command.Parameters.AddWithValue("@Parameter_Value", CStr(Now()))
                command.ExecuteNonQuery()

                Windows.Forms.Cursor.Current = Cursors.Default
                MsgBox("Congrats. Oga LandLord is now activated!!.", MsgBoxStyle.OkOnly, "Oga LandLord Activation")
                Me.Lbl_ActivatedStatus.Text = ""

                Me.Txt_Key.Enabled = False
                Me.Btn_CopyProdID.Enabled = False
                Me.Btn_Process.Enabled = False
                Btn_RequestActivationKey.Enabled = False
                ' Setting bActivated here takes effect at once for the rest of the session,
                ' without needing a restart.
                bActivated = True

            Catch ex As Exception
                ' If a write fails, the controls stay enabled so the user can try again, and the
                ' connection is closed.
                Windows.Forms.Cursor.Current = Cursors.Default
                MsgBox(ex.Message)
                If DataBaseConnector.State = ConnectionState.Open Then DataBaseConnector.Close()
                Exit Sub

            End Try
        Else
            ' A wrong key changes no stored values, and the controls stay enabled.
            Windows.Forms.Cursor.Current = Cursors.Default
            MsgBox("Invalid Activation Key.", MsgBoxStyle.Exclamation, "Oga LandLord Activation")
            If DataBaseConnector.State = ConnectionState.Open Then DataBaseConnector.Close()
            Exit Sub

        End If
    End Sub

    ''' <summary>
    ''' Opens the vendor home page through the shell, which hands the address to the default
    ''' browser.
    ''' </summary>
    Private Sub LinkLabel_ContactUs_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel_ContactUs.LinkClicked
        Try
            'Open Homw Page
            Windows.Forms.Cursor.Current = Cursors.WaitCursor
            System.Diagnostics.Process.Start("http://www.vendor.example")

        Catch ex As Exception
            Windows.Forms.Cursor.Current = Cursors.Default
            MsgBox(ex.Message)
            If DataBaseConnector.State = ConnectionState.Open Then DataBaseConnector.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Opens the administration form modally. Settings changed there can reach the dashboard on the
    ''' next login, since BtnLogin_Click is what loads the display flags.
    ''' </summary>
    Private Sub PicAdmin_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicAdmin.Click
        Try
            'Remove the  menu picture highlights
            PicProperty.BorderStyle = Windows.Forms.BorderStyle.None
            PicApartment.BorderStyle = Windows.Forms.BorderStyle.None
            PicTenant.BorderStyle = Windows.Forms.BorderStyle.None
            PicExit.BorderStyle = Windows.Forms.BorderStyle.None
            'Highlight the selected menu picture
            PicAdmin.BorderStyle = Windows.Forms.BorderStyle.FixedSingle
            PicAdmin.BackColor = Color.DeepSkyBlue
            Lbl_Admin.BackColor = PicAdmin.BackColor
            PicAgent.BorderStyle = Windows.Forms.BorderStyle.None
            LblStatus.Visible = True
            LblStatus.Text = "System Administration"
            'Hide Dashboard
            Pan_DashBoard.Visible = False
            'Disable about button
            LinkLabel_About.Enabled = False
            LinkLabel_ContactUs.Enabled = False
            LinkLabel_UserGuide.Enabled = False
            'Bring up the System Administration form
            With Frm_SystemAdmin
                ' The dialog is placed under the status label, as with the other menu forms.
                .Location = Me.PointToScreen(New Point((LblStatus.Left - 5), (LblStatus.Top + LblStatus.Height)))
                .ShowDialog(Me)
            End With
            ' Return from Forl Form - update and Update and Display Issues Dashboard
            UpdateDashBoard()
            Pan_DashBoard.Visible = True
            ' Remove the menu picture highlights
            PicAdmin.BorderStyle = Windows.Forms.BorderStyle.None
            LblStatus.Text = "Issues Dashboard"
            LblStatus.Visible = True
            ' Reset color
            PicAdmin.BackColor = Color.LightBlue
            Lbl_Admin.BackColor = PicAdmin.BackColor
            'Enable about button
            LinkLabel_About.Enabled = True
            LinkLabel_ContactUs.Enabled = True
            LinkLabel_UserGuide.Enabled = True

        Catch ex As Exception
            ' Unlike the other menu catches, this one also clears the border, fully restoring the
            ' resting look.
            PicAdmin.BorderStyle = Windows.Forms.BorderStyle.None
            PicAdmin.BackColor = Color.LightBlue
            Lbl_Admin.BackColor = PicAdmin.BackColor
            Windows.Forms.Cursor.Current = Cursors.Default
            MsgBox(ex.Message)

        End Try

    End Sub
    ''' <summary>
    ''' This handler has no Handles clause, so it runs only if it is attached elsewhere with
    ''' AddHandler.
    ''' </summary>
    Private Sub Btn_Exit_OgaLandLord_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ' Asks the same question as the other exit paths, with No as the default button.
            Select Case MsgBox("Do you wish to quit Oga Landlord?", _
                            MsgBoxStyle.Information + _
                            MsgBoxStyle.YesNo + _
                            MsgBoxStyle.DefaultButton2, _
                            "Oga Landlord")

                Case MsgBoxResult.Yes
                    ' Close raises the form's closing events, and End then stops the process.
                    Me.Close()
                    End
                Case MsgBoxResult.No
                    Exit Sub
            End Select

        Catch ex As Exception
            Windows.Forms.Cursor.Current = Cursors.Default
            MsgBox(ex.Message)

        End Try
    End Sub

    ''' <summary>
    ''' Shows the About box modally, owned by this form.
    ''' </summary>
    Private Sub LinkLabel_About_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel_About.LinkClicked
        Try
            Windows.Forms.Cursor.Current = Cursors.WaitCursor
            ' The wait cursor set just before this is not reset on a normal return.
            With Frm_AboutBox
                .ShowDialog(Me)
            End With
        Catch ex As Exception
            Windows.Forms.Cursor.Current = Cursors.Default
            MsgBox(ex.Message)
            If DataBaseConnector.State = ConnectionState.Open Then DataBaseConnector.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds the dashboard grid. Eight queries run in a fixed order: vacant, occupied, expiring
    ''' tenancies, running tenancies, open and completed property maintenance, then open and
    ''' completed apartment maintenance. Each adds rows only when its shared display flag is set.
    ''' Every query runs even when its flag is off, but the reader is then closed without being
    ''' read.
    ''' </summary>
    Public Sub UpdateDashBoard()
        Try
            'Initial Clear our Data Grid View

            DGV_Notification.Rows.Clear()
            ' Each row holds three cells: a category or status, a location, and a description.
            Windows.Forms.Cursor.Current = Cursors.WaitCursor
            Dim command As OleDb.OleDbCommand
            Dim readerApartment As OleDb.OleDbDataReader
            Dim commandText As String
            ' Display Vacant Apartments Dashboard
            commandText = " SELECT Apartment.Apartment_ID, Apartment.Apartment_Name, Apartment.Apartment_Status, Property.Property_Name FROM Apartment INNER JOIN Property ON Apartment.Property_ID = Property.Property_ID ORDER BY Apartment.Apartment_Status DESC , Property.Property_Name, Apartment.Apartment_Name;"
            ' Rows.Clear above makes the grid start empty, which the row-index counter below
            ' depends on.
            If DataBaseConnector.State = ConnectionState.Closed Then DataBaseConnector.Open()
            command = New OleDb.OleDbCommand(commandText, DataBaseConnector)
            readerApartment = command.ExecuteReader
            ' iIssueCount is always the index of the row just added, because the grid starts empty
            ' and every Add is followed by one increment. For example, 2 vacant and 3 occupied
            ' rows colour indices 0-1 dark red and 2-4 dark green, and the next row lands at index
            ' 5.
            Dim iIssueCount As Integer = 0
            With readerApartment
                ' The flag is checked outside the loop, so when it is off no rows from this reader
                ' are read at all.
                If bDisplayVacantApartments = True Then
                    While (.Read())
                        ' Rows are picked by the exact status text "Vacant". The same query runs
                        ' again below for "Occupied", and any other status value shows in neither
                        ' list.
                        If readerApartment("Apartment_Status") = "Vacant" Then
                            DGV_Notification.Rows.Add(New Object() {readerApartment("Apartment_Status"), (readerApartment("Apartment_Name") & " : " & readerApartment("Property_Name")), "Vacant Apartment"})
                            ' Dark red marks items that need attention: vacancies, expiring
                            ' tenancies and open maintenance. Dark green marks the rest.
                            DGV_Notification.Rows(iIssueCount).DefaultCellStyle.ForeColor = Color.DarkRed
                            iIssueCount = iIssueCount + 1
                        End If

                    End While
                End If
                readerApartment.Close()
            End With

            'Display Occupied Apartments Dashboard
            commandText = " SELECT Apartment.Apartment_ID, Apartment.Apartment_Name, Apartment.Apartment_Status, Property.Property_Name FROM Apartment INNER JOIN Property ON Apartment.Property_ID = Property.Property_ID ORDER BY Apartment.Apartment_Status DESC , Property.Property_Name, Apartment.Apartment_Name;"
            ' The same apartment query is run again, this time filtered for "Occupied".
            If DataBaseConnector.State = ConnectionState.Closed Then DataBaseConnector.Open()
            command = New OleDb.OleDbCommand(commandText, DataBaseConnector)
            readerApartment = command.ExecuteReader
            With readerApartment
                If bDisplayOccupiedApartments = True Then
                    While (.Read())
                        ' The row layout matches the vacant rows, but the category text and the
                        ' colour are different.
                        If readerApartment("Apartment_Status") = "Occupied" Then
                            DGV_Notification.Rows.Add(New Object() {readerApartment("Apartment_Status"), (readerApartment("Apartment_Name") & " : " & readerApartment("Property_Name")), "Occupied Apartment"})
                            DGV_Notification.Rows(iIssueCount).DefaultCellStyle.ForeColor = Color.DarkGreen
                            iIssueCount = iIssueCount + 1
                        End If

                    End While
                End If
                readerApartment.Close()
            End With

            'Display  Expired Tenancy
            Dim readerExpiredTenancy As OleDb.OleDbDataReader
            ' Groups rent records by tenant and takes Max(Tenancy_End) as the tenancy end date.
            ' Because of the inner joins, a tenant with no Rent rows does not appear.
            commandText = "SELECT Tenant.[Tenant_ID], (Trim([Tenant]![Tenant_OtherNames]) & " & "' ' & Trim([Tenant]![Tenant_LastName])) AS TenantName, Trim(([Apartment]![Apartment_Name]) & " & "' : ' & Trim([Property]![Property_Name])) AS ApartmentProperty, Tenant.[Former_Tenant],  Max(Rent.Tenancy_End) AS TenEnds FROM ((Apartment INNER JOIN Tenant ON Apartment.Apartment_ID = Tenant.Apartment_ID) INNER JOIN Property ON Apartment.Property_ID = Property.Property_ID) INNER JOIN Rent ON Tenant.Tenant_ID = Rent.Tenant_ID GROUP BY Tenant.[Tenant_ID], Tenant.[Former_Tenant], (Trim([Tenant]![Tenant_OtherNames]) & " & "' ' & Trim([Tenant]![Tenant_LastName])), Trim(([Apartment]![Apartment_Name]) & " & "' : ' & Trim([Property]![Property_Name])) ORDER BY Last(Rent.Tenancy_End);"
            If DataBaseConnector.State = ConnectionState.Closed Then DataBaseConnector.Open()
            command = New OleDb.OleDbCommand(commandText, DataBaseConnector)
            readerExpiredTenancy = command.ExecuteReader

            With readerExpiredTenancy
                If bDisplayExpiredTenancy = True Then
                   
                    While (.Read())
                        ' A tenant is listed when the latest end date falls before now plus
                        ' iDaysToExpiry days and Former_Tenant is False. For example, with 14
                        ' days, an end date 9 days ahead is listed, while one 20 days ahead is
                        ' not.
                        If readerExpiredTenancy.Item("TenEnds") < DateAdd(DateInterval.Day, iDaysToExpiry, Date.Now) And readerExpiredTenancy.Item("Former_Tenant") = False Then
                            ' FormatDateTime with ShortDate shows the end date in the current
                            ' culture's short format.
                            DGV_Notification.Rows.Add(New Object() {"Expired Tenancy ", readerExpiredTenancy("ApartmentProperty"), readerExpiredTenancy("TenantName") & ": Tenancy expired on (or would expire on) " & FormatDateTime(CDate(readerExpiredTenancy.Item("TenEnds")), DateFormat.ShortDate)})
                            DGV_Notification.Rows(iIssueCount).DefaultCellStyle.ForeColor = Color.DarkRed
                            iIssueCount = iIssueCount + 1
                        End If
                    End While
                End If
                readerExpiredTenancy.Close()
            End With

            'Display  Running Tenancy
            Dim readerRunningTenancy As OleDb.OleDbDataReader
            ' Same grouping as the expiring query. The extra Max(Rent_ID) column is read back by
            ' nothing in this method.
            commandText = "SELECT Tenant.[Tenant_ID], (Trim([Tenant]![Tenant_OtherNames]) & " & "' ' & Trim([Tenant]![Tenant_LastName])) AS TenantName, Trim(([Apartment]![Apartment_Name]) & " & "' : ' & Trim([Property]![Property_Name])) AS ApartmentProperty, Tenant.[Former_Tenant], Max(Rent.Rent_ID) AS MaxOfRent_ID, Max(Rent.Tenancy_End) AS TenEnds FROM ((Apartment INNER JOIN Tenant ON Apartment.Apartment_ID = Tenant.Apartment_ID) INNER JOIN Property ON Apartment.Property_ID = Property.Property_ID) INNER JOIN Rent ON Tenant.Tenant_ID = Rent.Tenant_ID GROUP BY Tenant.[Tenant_ID], Tenant.[Former_Tenant], (Trim([Tenant]![Tenant_OtherNames]) & " & "' ' & Trim([Tenant]![Tenant_LastName])), Trim(([Apartment]![Apartment_Name]) & " & "' : ' & Trim([Property]![Property_Name])) ORDER BY Last(Rent.Tenancy_End);"
            If DataBaseConnector.State = ConnectionState.Closed Then DataBaseConnector.Open()
            command = New OleDb.OleDbCommand(commandText, DataBaseConnector)
            readerRunningTenancy = command.ExecuteReader

            With readerRunningTenancy
                If bDisplayRunningTenancy Then
                    
                    While (.Read())
                        ' Lists current tenants whose latest end date is now or later. A date
                        ' inside the iDaysToExpiry window also meets the expiring test, so it
                        ' appears in both lists when both flags are on.
                        If readerRunningTenancy.Item("TenEnds") >= Date.Now And readerRunningTenancy.Item("Former_Tenant") = False Then
                            DGV_Notification.Rows.Add(New Object() {"Running Tenancy ", readerRunningTenancy("ApartmentProperty"), readerRunningTenancy("TenantName") & ": Tenancy would expire on " & FormatDateTime(CDate(readerRunningTenancy.Item("TenEnds")), DateFormat.ShortDate)})
                            DGV_Notification.Rows(iIssueCount).DefaultCellStyle.ForeColor = Color.DarkGreen
                            iIssueCount = iIssueCount + 1
                        End If
                    End While
                End If
                readerRunningTenancy.Close()

            End With

            'Display Open Property related Tasks 
            Dim readerPropertyMaintenace As OleDb.OleDbDataReader
            ' Property maintenance jobs link to a property through Module_ID when Module is
            ' 'PROPERTY'. A job whose Job_Status is null makes the NOT test unknown, so it is left
            ' out of this open-job list.
            commandText = "SELECT [Maintenance].[Maintenance_Type], [Property].[Property_Name], [Maintenance].[Job_Summary], [Maintenance].[Job_Status] FROM [Maintenance] INNER JOIN [Property] ON [Maintenance].[Module_ID] = [Property].[Property_ID] WHERE ((([Maintenance].[Module])='PROPERTY') AND (Not ([Maintenance].[Job_Status])='Completed'));"
            If DataBaseConnector.State = ConnectionState.Closed Then DataBaseConnector.Open()
            command = New OleDb.OleDbCommand(commandText, DataBaseConnector)
            readerPropertyMaintenace = command.ExecuteReader

            With readerPropertyMaintenace
                If bDisplayOutstandingPropertyMaintenance = True Then
                    While (.Read())
                        ' The row shows the maintenance type, the property name, and the status
                        ' followed by the job summary. Filtering happens entirely in SQL.
                        DGV_Notification.Rows.Add(New Object() {readerPropertyMaintenace("Maintenance_Type") & " maintenance", readerPropertyMaintenace("Property_Name"), readerPropertyMaintenace("Job_Status") & ": " & readerPropertyMaintenace("Job_Summary")})
                        DGV_Notification.Rows(iIssueCount).DefaultCellStyle.ForeColor = Color.DarkRed
                        iIssueCount = iIssueCount + 1
                    End While
                End If
                readerPropertyMaintenace.Close()
            End With

            'Display Completed Property related Tasks 
            commandText = "SELECT [Maintenance].[Maintenance_Type], [Property].[Property_Name], [Maintenance].[Job_Summary], [Maintenance].[Job_Status] FROM [Maintenance] INNER JOIN [Property] ON [Maintenance].[Module_ID] = [Property].[Property_ID] WHERE ((([Maintenance].[Module])='PROPERTY') AND ( ([Maintenance].[Job_Status])='Completed'));"
            ' The completed list uses the exact status text 'Completed', so between this query and
            ' the one above every non-null status is covered once.
            If DataBaseConnector.State = ConnectionState.Closed Then DataBaseConnector.Open()
            command = New OleDb.OleDbCommand(commandText, DataBaseConnector)
            readerPropertyMaintenace = command.ExecuteReader

            With readerPropertyMaintenace
                If bDisplayCompletedPropertyMaintenance = True Then
                    While (.Read())
                        DGV_Notification.Rows.Add(New Object() {readerPropertyMaintenace("Maintenance_Type") & " maintenance", readerPropertyMaintenace("Property_Name"), readerPropertyMaintenace("Job_Status") & ": " & readerPropertyMaintenace("Job_Summary")})
                        DGV_Notification.Rows(iIssueCount).DefaultCellStyle.ForeColor = Color.DarkGreen
                        iIssueCount = iIssueCount + 1
                    End While
                End If
                readerPropertyMaintenace.Close()
            End With


            'Display Open Apartment related Tasks 
            Dim readerApartmentMaintenace As OleDb.OleDbDataReader
            ' Apartment maintenance jobs link to an apartment through Module_ID when Module is
            ' 'APARTMENT', and the apartment is joined to its property to get the property name.
            commandText = "SELECT [Maintenance].[Maintenance_Type], [Property].[Property_Name], [Maintenance].[Job_Summary], [Maintenance].[Job_Status], [Apartment].[Apartment_Name] FROM [Maintenance] INNER JOIN ([Property] INNER JOIN [Apartment] ON [Property].[Property_ID] = [Apartment].[Property_ID]) ON [Maintenance].[Module_ID] = [Apartment].[Apartment_ID] WHERE ((([Maintenance].[Job_Status])<>'Completed') AND (([Maintenance].[Module])='APARTMENT'));"
            If DataBaseConnector.State = ConnectionState.Closed Then DataBaseConnector.Open()
            command = New OleDb.OleDbCommand(commandText, DataBaseConnector)
            readerApartmentMaintenace = command.ExecuteReader

            With readerApartmentMaintenace
                If bDisplayOutstandingApartmentMaintenance = True Then
                    While (.Read())
                        ' The location is shown as "apartment : property", matching the apartment
                        ' rows near the top of the grid.
                        DGV_Notification.Rows.Add(New Object() {readerApartmentMaintenace("Maintenance_Type") & " maintenance", readerApartmentMaintenace("Apartment_Name") & " : " & readerApartmentMaintenace("Property_Name"), readerApartmentMaintenace("Job_Status") & ": " & readerApartmentMaintenace("Job_Summary")})
                        DGV_Notification.Rows(iIssueCount).DefaultCellStyle.ForeColor = Color.DarkRed
                        iIssueCount = iIssueCount + 1
                    End While
                End If
                readerApartmentMaintenace.Close()
            End With

            'Display Completed Apartment related Tasks 
            commandText = "SELECT [Maintenance].[Maintenance_Type], [Property].[Property_Name], [Maintenance].[Job_Summary], [Maintenance].[Job_Status], [Apartment].[Apartment_Name] FROM [Maintenance] INNER JOIN ([Property] INNER JOIN [Apartment] ON [Property].[Property_ID] = [Apartment].[Property_ID]) ON [Maintenance].[Module_ID] = [Apartment].[Apartment_ID] WHERE ((([Maintenance].[Job_Status])='Completed') AND (([Maintenance].[Module])='APARTMENT'));"
            ' Completed apartment jobs come last, in dark green.
            If DataBaseConnector.State = ConnectionState.Closed Then DataBaseConnector.Open()
            command = New OleDb.OleDbCommand(commandText, DataBaseConnector)
            readerApartmentMaintenace = command.ExecuteReader

            With readerApartmentMaintenace
                If bDisplayCompletedApartmentMaintenance = True Then
                    While (.Read())
                        DGV_Notification.Rows.Add(New Object() {readerApartmentMaintenace("Maintenance_Type") & " maintenance", readerApartmentMaintenace("Apartment_Name") & " : " & readerApartmentMaintenace("Property_Name"), readerApartmentMaintenace("Job_Status") & ": " & readerApartmentMaintenace("Job_Summary")})
                        DGV_Notification.Rows(iIssueCount).DefaultCellStyle.ForeColor = Color.DarkGreen
                        iIssueCount = iIssueCount + 1
                    End While
                End If
                readerApartmentMaintenace.Close()
            End With
            ' Only the last command is disposed here. The connection stays open, and later callers
            ' reuse it through their open-if-closed checks.
            command.Dispose()
            Windows.Forms.Cursor.Current = Cursors.Default
        Catch ex As Exception
            ' Rows added before the failure stay in the grid, so an error leaves a partly filled
            ' dashboard.
            Windows.Forms.Cursor.Current = Cursors.Default
            ' The connection is closed after a failure, so the next caller opens a fresh one.
            If DataBaseConnector.State = ConnectionState.Open Then DataBaseConnector.Close()
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Highlights the exit item before asking for confirmation. On No, the item goes back to its
    ''' resting look and the window stays open.
    ''' </summary>
    Private Sub PicExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicExit.Click
        Try
            'Remove the  menu picture highlights
            PicProperty.BorderStyle = Windows.Forms.BorderStyle.None
            PicApartment.BorderStyle = Windows.Forms.BorderStyle.None
            PicTenant.BorderStyle = Windows.Forms.BorderStyle.None
            'Highlight the selected menu picture
            PicExit.BorderStyle = Windows.Forms.BorderStyle.FixedSingle
            PicAdmin.BorderStyle = Windows.Forms.BorderStyle.None
            PicExit.BackColor = Color.DeepSkyBlue
            Lbl_Exit.BackColor = PicExit.BackColor
            PicAgent.BorderStyle = Windows.Forms.BorderStyle.None
            ' No is the default button, so pressing Enter keeps the window open.
            Select Case MsgBox("Do you wish to quit Oga Landlord?", _
                            MsgBoxStyle.Information + _
                            MsgBoxStyle.YesNo + _
                            MsgBoxStyle.DefaultButton2, _
                            "Oga Landlord")

                Case MsgBoxResult.Yes
                    Me.Close()
                    End
                Case MsgBoxResult.No
                    ' On No the border, picture colour and label colour are all reset together.
                    PicExit.BorderStyle = Windows.Forms.BorderStyle.None
                    PicExit.BackColor = Color.LightBlue
                    Lbl_Exit.BackColor = PicExit.BackColor
                    Exit Sub
            End Select

        Catch ex As Exception
            PicExit.BorderStyle = Windows.Forms.BorderStyle.None
            PicExit.BackColor = Color.LightBlue
            Lbl_Exit.BackColor = PicExit.BackColor
            Windows.Forms.Cursor.Current = Cursors.Default
            MsgBox(ex.Message)

        End Try
    End Sub

    ''' <summary>
    ''' Opens the user guide through its associated program. The file name is relative, so it is
    ''' resolved against the process's current working directory.
    ''' </summary>
    Private Sub LinkLabel_UserGuide_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel_UserGuide.LinkClicked
        Try
            'Open User Guide
            Windows.Forms.Cursor.Current = Cursors.WaitCursor
            ' If the file or its associated program is missing, the resulting exception is shown
            ' by the catch.
            System.Diagnostics.Process.Start("UserGuide_OgaLandLord.pdf")

        Catch ex As Exception
            Windows.Forms.Cursor.Current = Cursors.Default
            MsgBox(ex.Message)
            If DataBaseConnector.State = ConnectionState.Open Then DataBaseConnector.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Opens the key request page in the default browser, where a key for the copied product ID can
    ''' be requested.
    ''' </summary>
    Private Sub Btn_RequestActivationKey_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_RequestActivationKey.Click
        Try
            'Open activation key request page
            Windows.Forms.Cursor.Current = Cursors.WaitCursor
            ' The wait cursor set above is reset only if the shell call throws.
            System.Diagnostics.Process.Start("http://www.vendor.example/buy_oga_landlord.htm")

        Catch ex As Exception
            Windows.Forms.Cursor.Current = Cursors.Default
            MsgBox(ex.Message)
            If DataBaseConnector.State = ConnectionState.Open Then DataBaseConnector.Close()
        End Try
    End Sub

    Private Sub Pan_Login_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Pan_Login.Paint

    End Sub

    Private Sub Lbl_ActivatedStatus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Lbl_ActivatedStatus.Click

    End Sub
End Class
