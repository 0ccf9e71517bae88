''' <summary>
''' Lists tenants in a grid and opens the new-tenant and view/modify dialogs from it. Each row shows
''' a tenant's name, apartment and property, and the latest tenancy end date from the rent records.
''' Refresh_TenantList builds the grid on load and rebuilds it after each dialog closes, so changes
''' show at once. Both dialog handlers hide this form, show the dialog modally, then make the form
''' visible again in a Finally block. The fourth grid column holds the tenant ID, which the View
''' handler copies into iSelectedModuleID.
''' </summary>
Public Class Frm_TenantListing


    Private Sub Btn_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Back.Click
        Try
            Me.Close()
        Catch excep As Exception
            System.Windows.Forms.Cursor.Current = Cursors.Default
            MsgBox(excep.Message)
        End Try
    End Sub

    Private Sub Btn_New_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_New.Click
        Try
            Frm_LaunchPad.LblStatus.Visible = True
            Frm_LaunchPad.LblStatus.Text = "New Tenant Registration"

            ' The list stays hidden while the modal dialog is open. Finally restores it even if
            ' the dialog or the refresh throws.
            Me.Visible = False
            Try
                With Frm_NewTenant
                    .ShowDialog(Me)
                    Refresh_TenantList()
                End With
            Finally
                Me.Visible = True
            End Try
        Catch excep As Exception
            System.Windows.Forms.Cursor.Current = Cursors.Default
            MsgBox(excep.Message)
        End Try
    End Sub

    Private Sub Frm_TenantListing_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Fills the grid first, then sets Btn_New. Adding stays enabled unless the product is
            ' not activated and more than 30 days have passed since the date GetDatefromProductID
            ' returns for the dash-stripped product ID. For example, 31 days disables it.
            Refresh_TenantList()

            ' control the appearance of the new button based on restriction of trial period
            If (bActivated = False) And DateDiff(DateInterval.Day, GetDatefromProductID(Replace(Frm_LaunchPad.Lbl_ProductID.Text, "-", "")), Today) > 30 Then
                'trial period exceeded. So do not allow adds to database
                Btn_New.Enabled = False
            Else
                Btn_New.Enabled = True
            End If

        Catch excep As Exception
            System.Windows.Forms.Cursor.Current = Cursors.Default
            ' Closes the shared connection if the error left it open.
            If DataBaseConnector.State = ConnectionState.Open Then DataBaseConnector.Close()
            MsgBox(excep.Message)
        End Try
    End Sub
    Private Sub Refresh_TenantList()
        Dim MyCommand As System.Data.OleDb.OleDbCommand
        Dim MyReader As System.Data.OleDb.OleDbDataReader
        Dim nos As Integer
        Dim s As String

        Try
            ' Clears the grid so each refresh replaces the rows instead of appending to them.
            DGV_Tenant.Rows.Clear()
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

            ' Because of the inner joins, a tenant appears only with an apartment, a property and
            ' at least one Rent row. Grouping reduces several rent rows to one row per tenant,
            ' keeping the latest Tenancy_End. Rows are sorted by that date, earliest first.
            s = "SELECT Tenant.[Tenant_ID], (Trim([Tenant]![Tenant_OtherNames]) & ' ' & Trim([Tenant]![Tenant_LastName])) AS TenantName, Trim(([Apartment]![Apartment_Name]) & ' : ' & Trim([Property]![Property_Name])) AS ApartmentProperty,  Max(Rent.Tenancy_End) AS TenEnds FROM ((Apartment INNER JOIN Tenant ON Apartment.Apartment_ID = Tenant.Apartment_ID) INNER JOIN Property ON Apartment.Property_ID = Property.Property_ID) INNER JOIN Rent ON Tenant.Tenant_ID = Rent.Tenant_ID GROUP BY Tenant.[Tenant_ID], (Trim([Tenant]![Tenant_OtherNames]) & ' ' & Trim([Tenant]![Tenant_LastName])), Trim(([Apartment]![Apartment_Name]) & ' : ' & Trim([Property]![Property_Name])) ORDER BY max(Rent.Tenancy_End);"
            ' The connection is shared, so it is opened only when closed and is closed again after
            ' reading.
            If DataBaseConnector.State = ConnectionState.Closed Then DataBaseConnector.Open()


            MyCommand = New System.Data.OleDb.OleDbCommand(s, DataBaseConnector)
            MyReader = MyCommand.ExecuteReader
            nos = 0
            Do While MyReader.Read
                ' Values are added in grid column order: name, apartment and property, short date,
                ' and tenant ID in cell 3.
                DGV_Tenant.Rows.Add(MyReader.Item("TenantName"), MyReader.Item("ApartmentProperty"), FormatDateTime(MyReader.Item("TenEnds"), DateFormat.ShortDate), MyReader.Item("Tenant_ID"))
                ' Since the grid was cleared, nos is the index of the row just added. Tenancies
                ' that ended before now are shown in red, and the rest in black.
                If MyReader.Item("TenEnds") < Now Then DGV_Tenant.Rows(nos).DefaultCellStyle.ForeColor = Color.Red Else DGV_Tenant.Rows(nos).DefaultCellStyle.ForeColor = Color.Black
                nos = nos + 1
            Loop
            MyReader.Close()


            Cursor.Current = Cursors.Default
            ' When the query returns no rows, there is nothing to view, so View is disabled.
            If DGV_Tenant.Rows.Count = 0 Then
                ' No tenant record: disable the View button
                Btn_View.Enabled = False
            Else
                ' Records exist, allow mod
                Btn_View.Enabled = True
            End If
            If DataBaseConnector.State = ConnectionState.Open Then DataBaseConnector.Close()
        Catch excep As Exception
            Cursor.Current = Cursors.Default
            If DataBaseConnector.State = ConnectionState.Open Then DataBaseConnector.Close()
            MsgBox(excep.Message)
        End Try
    End Sub

    Private Sub Btn_View_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_View.Click
        Try
            ' Takes the tenant ID from cell 3 of the current row and stores it in
            ' iSelectedModuleID before the dialog opens. Only a positive ID opens the dialog.
            iSelectedModuleID = DGV_Tenant.Rows(DGV_Tenant.CurrentRow.Index).Cells(3).Value
            If iSelectedModuleID > 0 Then

                Frm_LaunchPad.LblStatus.Visible = True
                Frm_LaunchPad.LblStatus.Text = "View/Modify Tenant"

                Me.Visible = False
                Try
                    With Frm_ViewModifyTenant
                        .ShowDialog(Me)
                        Refresh_TenantList()
                    End With
                Finally
                    Me.Visible = True
                End Try
            End If

        Catch excep As Exception
            System.Windows.Forms.Cursor.Current = Cursors.Default
            MsgBox(excep.Message)
        End Try
    End Sub

    Private Sub DGV_Tenant_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGV_Tenant.CellContentClick
        ' Clicking a cell's content works like the View button for the current row.
        Btn_View.PerformClick()
    End Sub
End Class
