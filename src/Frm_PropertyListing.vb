' Lists every record of the Property table, sorted by name, in a grid and opens the new-property
' or view/modify dialogs from it. Refresh_PropertyListing opens the shared DataBaseConnector,
' fills the grid and closes the connection again, and it runs on load and after each dialog
' closes. Btn_View stores the selected row's ID in iSelectedModuleID before showing its dialog. On
' load, the New button also depends on bActivated and a date worked out from the launch pad's
' product ID.
Imports System.Data.OleDb

Public Class Frm_PropertyListing

    Private Sub Btn_Close_Click(ByVal sender As System.Object, _
                                      ByVal e As System.EventArgs) Handles Btn_Back.Click
        Try
            Me.Close()

        Catch ex As Exception
            Cursor.Current = Cursors.Default
            MsgBox(ex.Message)
            Exit Sub
        End Try
    End Sub

    Private Sub Btn_New_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_New.Click
        Try

            'configure status bar at the bottom of launchpad
            Frm_LaunchPad.LblStatus.Visible = True
            Frm_LaunchPad.LblStatus.Text = "New Property Registration"

            ' The listing is hidden while the modal dialog is open, and the Finally block shows it
            ' again even if the dialog or the refresh throws.
            Me.Visible = False
            Try
                With Frm_NewProperty
                    .ShowDialog(Me)

                    'refresh form
                    Refresh_PropertyListing()
                End With
            Finally
                Me.Visible = True
            End Try

        Catch ex As Exception
            Cursor.Current = Cursors.Default
            MsgBox(ex.Message)
            Exit Sub
        End Try

    End Sub
    Private Sub Frm_PropertyListing_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try

            Refresh_PropertyListing()

            ' New is disabled only when bActivated is False and more than 30 days have passed
            ' since the date worked out from the product ID with its dashes removed. For example,
            ' 31 days unactivated disables it, while exactly 30 keeps it enabled. And does not
            ' short-circuit, so GetDatefromProductID runs even when activated.
            If bActivated = False And DateDiff(DateInterval.Day, GetDatefromProductID(Replace(Frm_LaunchPad.Lbl_ProductID.Text, "-", "")), Today) > 30 Then
                Btn_New.Enabled = False
            Else
                Btn_New.Enabled = True
            End If


        Catch ex As Exception
            Cursor.Current = Cursors.Default
            If DataBaseConnector.State = ConnectionState.Open Then DataBaseConnector.Close()
            MsgBox(ex.Message)
            Exit Sub
        End Try
    End Sub
    Private Sub Refresh_PropertyListing()
        Try
            'clear grid
            DGV_Property.Rows.Clear()

            'Set Wait Cursor
            Cursor.Current = Cursors.WaitCursor

            'Populate the Grid  
            Dim RdrPropertyListing As OleDbDataReader
            Dim CmdPropertyListing As OleDbCommand
            Dim SQLstate As String = "SELECT [Property_ID],[Property_Name] FROM [Property] ORDER BY [Property_Name];"

            ' The connection is opened only if it is closed, and it is closed again at the end or
            ' in Catch, so it never stays open between refreshes.
            If DataBaseConnector.State = ConnectionState.Closed Then DataBaseConnector.Open()
            CmdPropertyListing = New OleDbCommand(SQLstate, DataBaseConnector)
            RdrPropertyListing = CmdPropertyListing.ExecuteReader
            While RdrPropertyListing.Read
                ' Name goes in column 0 and ID in column 1, and Btn_View_Click reads the ID from
                ' Cells(1), so this order must be kept.
                DGV_Property.Rows.Add(RdrPropertyListing("Property_Name"), _
                                      RdrPropertyListing("Property_ID"))
            End While
            RdrPropertyListing.Close()
            Cursor.Current = Cursors.Default

            'disable view button if the grid is empty
            If DGV_Property.Rows.Count = 0 Then
                Btn_View.Enabled = False
            Else
                Btn_View.Enabled = True
            End If

            'close database connection
            If DataBaseConnector.State = ConnectionState.Open Then DataBaseConnector.Close()

        Catch ex As Exception
            Cursor.Current = Cursors.Default
            If DataBaseConnector.State = ConnectionState.Open Then DataBaseConnector.Close()
            MsgBox(ex.Message)
            Exit Sub
        End Try
    End Sub

    Private Sub Btn_View_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_View.Click
        Try

            'determing the module id
            iSelectedModuleID = DGV_Property.Rows(DGV_Property.CurrentRow.Index).Cells(1).Value
            ' A non-positive ID returns without opening the dialog. If no row is current, the
            ' lookup above throws and the Catch shows the message.
            If iSelectedModuleID <= 0 Then
                Exit Sub
            End If

            'configure status bar at the bottom of launchpad
            Frm_LaunchPad.LblStatus.Visible = True
            Frm_LaunchPad.LblStatus.Text = "View/Modify Property"

            Me.Visible = False

            Try
                With Frm_ViewModifyProperty
                    .ShowDialog(Me)

                    'refresh form
                    Refresh_PropertyListing()
                End With
            Finally
                Me.Visible = True
            End Try


        Catch ex As Exception
            Cursor.Current = Cursors.Default
            MsgBox(ex.Message)
            Exit Sub
        End Try
    End Sub

    Private Sub DGV_Property_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGV_Property.CellContentClick
        ' Routing through the button reuses its checks, and PerformClick has no effect while
        ' Btn_View is disabled on an empty grid.
        Btn_View.PerformClick()
    End Sub

End Class
