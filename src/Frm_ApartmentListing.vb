' Shows every apartment with its property in a grid, reading them through the shared OleDb
' connection and colouring vacant ones red. On load the grid is filled, and the New button is
' switched off while bActivated is False and more than 30 days have passed since the date taken
' from the product ID. New and View both hide this form, show another form as a modal dialog,
' refill the grid when it closes, and show this form again. View first puts the selected
' apartment's ID into the shared iSelectedModuleID.
#Region "ImportNameSpace"
Imports System.Data.OleDb
Imports System.Data
#End Region

Public Class Frm_ApartmentListing

#Region "Form LOAD Event"
    ''' <summary>
    ''' The grid is reloaded after the dialog closes so that a newly added apartment appears, and
    ''' Finally shows this form again even if the dialog or the reload throws.
    ''' </summary>
    Private Sub Btn_New_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_New.Click
        Try
            'Hide all screen elements
            Frm_LaunchPad.LblStatus.Visible = True
            Frm_LaunchPad.LblStatus.Text = "New Apartment Registration"
            Me.Visible = False
            'Loading another screen
            Try
                With Frm_NewApartment
                    .ShowDialog(Me)
                    Refresh_ApartmentListing()
                End With
            Finally
                Me.Visible = True
            End Try

        Catch ex As Exception
            Cursor.Current = Cursors.Default
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Btn_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Back.Click
        Try
            Me.Close()
        Catch ex As Exception
            Cursor.Current = Cursors.Default
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Frm_ApartmentListing_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Call Refresh_ApartmentListing()

            'Check if Registration is not validated & DateDifference is more than 30 days
            If bActivated = False And DateDiff(DateInterval.Day, GetDatefromProductID(Replace(Frm_LaunchPad.Lbl_ProductID.Text, "-", "")), Today) > 30 Then
                Btn_New.Enabled = False
            Else
                Btn_New.Enabled = True
            End If
        Catch ex As Exception
            Cursor.Current = Cursors.Default
            If DataBaseConnector.State = ConnectionState.Open Then DataBaseConnector.Close()
            MsgBox(ex.Message)
        End Try
    End Sub
#End Region

#Region "Code Definitions"
    ''' <summary>
    ''' Columns are filled as status, name, property, then ID, so Btn_View finds the ID in cell
    ''' index 3; ordering by status descending keeps each status together, sorted by property and
    ''' then by apartment name.
    ''' </summary>
    Private Sub Refresh_ApartmentListing()

        Dim DataReader As OleDbDataReader
        Dim CommandDB As OleDbCommand
        Dim iRowCount As Integer
        Dim sTemp As String

        Try
            DGV_Apartment.Rows.Clear()
            Cursor.Current = Cursors.WaitCursor

            sTemp = " SELECT Apartment.Apartment_ID, Apartment.Apartment_Name, Apartment.Apartment_Status, Property.Property_Name " &
                    "FROM Apartment INNER JOIN Property ON Apartment.Property_ID = Property.Property_ID " &
                    "ORDER BY Apartment.Apartment_Status DESC , Property.Property_Name, Apartment.Apartment_Name;"

            ' Opens the shared connection only if it is closed; it is closed again after reading,
            ' and also in Catch, so a failed query does not leave it open.
            If DataBaseConnector.State = ConnectionState.Closed Then DataBaseConnector.Open()
            CommandDB = New OleDbCommand(sTemp, DataBaseConnector)
            DataReader = CommandDB.ExecuteReader
            iRowCount = 0

            While DataReader.Read = True
                DGV_Apartment.Rows.Add(DataReader("Apartment_Status"),
                                       DataReader("Apartment_Name"),
                                       DataReader("Property_Name"),
                                       DataReader("Apartment_ID"))

                ' iRowCount follows the Rows.Add order because the grid was cleared first; for
                ' example, the third record read gets row index 2.
                If DataReader("Apartment_Status") = "Vacant" Then
                    DGV_Apartment.Rows(iRowCount).DefaultCellStyle.ForeColor = Color.Red
                Else
                    DGV_Apartment.Rows(iRowCount).DefaultCellStyle.ForeColor = Color.Black
                End If
                iRowCount = iRowCount + 1
            End While

            DataReader.Close()
            Cursor.Current = Cursors.Default
            ' View is disabled when nothing is listed, so it cannot be clicked while the grid has
            ' no current row.
            If DGV_Apartment.Rows.Count = 0 Then
                Btn_View.Enabled = False
            Else
                Btn_View.Enabled = True
            End If

            If DataBaseConnector.State = ConnectionState.Open Then DataBaseConnector.Close()
        Catch ex As Exception
            Cursor.Current = Cursors.Default
            If DataBaseConnector.State = ConnectionState.Open Then DataBaseConnector.Close()
            MsgBox(ex.Message)
        End Try
    End Sub
#End Region

    Private Sub Btn_View_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_View.Click
        Try
            ' Takes the ID from the fourth cell of the current row; an ID of 0 or less opens
            ' nothing.
            iSelectedModuleID = DGV_Apartment.Rows(DGV_Apartment.CurrentRow.Index).Cells(3).Value
            If iSelectedModuleID > 0 Then
                Frm_LaunchPad.LblStatus.Visible = True
                Frm_LaunchPad.LblStatus.Text = "View/Modify Apartment"
                Me.Visible = False

                Try
                    With Frm_ViewModifyApartment
                        .ShowDialog(Me)
                        Refresh_ApartmentListing()
                    End With
                Finally
                    Me.Visible = True
                End Try
            End If

        Catch ex As Exception
            Cursor.Current = Cursors.Default
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Clicking the content of any cell works like View and opens that row's apartment.
    ''' </summary>
    Private Sub DGV_Apartment_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGV_Apartment.CellContentClick
        Call Btn_View.PerformClick()
    End Sub
End Class
