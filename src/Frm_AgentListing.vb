' Lists agents in a grid sorted by company name and opens the new-agent and view/modify dialogs
' from it. Each dialog is shown modally while this form is hidden. The list is then reloaded so
' changes appear, and the form is shown again even if the dialog throws. The shared
' DataBaseConnector is opened only for the query and closed afterwards, including on error.
' Viewing hands the chosen agent's ID to the dialog through the shared iSelectedModuleID.
Imports System.Data.OleDb
Public Class Frm_AgentListing

    Private Sub Btn_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Back.Click
        Try
            Me.Close()
        Catch myerror As Exception
            Cursor.Current = Cursors.Default
            MsgBox(myerror.Message)
        End Try
    End Sub

    Private Sub Btn_New_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_New.Click
        Try
            Frm_LaunchPad.LblStatus.Visible = True
            Frm_LaunchPad.LblStatus.Text = "New Agent Registration"
            Me.Visible = False
            Try
                With Frm_NewAgent
                    .ShowDialog(Me)
                    ' The reload runs only after ShowDialog returns, so the grid picks up whatever
                    ' the dialog saved.
                    Refresh_AgentList()
                End With
            Finally
                ' Finally restores visibility even when the dialog or the reload throws, so the
                ' form is never left hidden.
                Me.Visible = True
            End Try
        Catch myerror As Exception
            Cursor.Current = Cursors.Default
            MsgBox(myerror.Message)
        End Try
    End Sub

    Private Sub Frm_AgentListing_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Refresh_AgentList()

            'Check For Unregistered Users - Here
            If (bActivated = False And DateDiff(DateInterval.Day, GetDatefromProductID(Replace(Frm_LaunchPad.Lbl_ProductID.Text, "-", "")), Today) > 30) Then
                'Cant Add More Properties Since Its Unregistered And Trial Has Elapsed
                Btn_New.Enabled = False
                Exit Try
            Else
                ' New is enabled when activated, or when 30 days or fewer have passed since the
                ' date taken from the hyphen-stripped product ID. For example, 31 days unactivated
                ' disables it.
                Btn_New.Enabled = True
            End If
            'Check For Unregistered Users - Here

        Catch myerror As Exception
            Cursor.Current = Cursors.Default
            'Ensure DB Is Closed When Error is Encountered
            If DataBaseConnector.State = ConnectionState.Open Then DataBaseConnector.Close()
            MsgBox(myerror.Message)
        End Try
    End Sub

    Private Sub Refresh_AgentList()
        Dim SQLstring As String
        Dim SQLcommand As OleDbCommand
        Dim SQLdataReader As OleDbDataReader


        Try
            ' Clearing first stops repeated refreshes from duplicating rows.
            DGV_Agent.Rows.Clear()
            Cursor.Current = Cursors.WaitCursor
            SQLstring = "SELECT Agent.Agent_CompanyName, Agent.Agent_ID FROM (Agent) ORDER BY Agent.Agent_CompanyName;"
            ' Opens only when closed, because calling Open on an already open connection throws.
            If DataBaseConnector.State = ConnectionState.Closed Then DataBaseConnector.Open()
            SQLcommand = New OleDbCommand(SQLstring, DataBaseConnector)
            SQLdataReader = SQLcommand.ExecuteReader
            While SQLdataReader.Read = True
                ' Company name goes in column 0 and Agent_ID in column 1, which is the cell
                ' Btn_View_Click reads.
                DGV_Agent.Rows.Add(SQLdataReader("Agent_CompanyName"), SQLdataReader("Agent_ID"))
            End While
            SQLdataReader.Close()
            Cursor.Current = Cursors.Default
            SQLcommand.Dispose()
            ' An empty list disables View, since there would be no row for it to read.
            If DGV_Agent.Rows.Count = 0 Then
                Btn_View.Enabled = False
            Else
                Btn_View.Enabled = True
            End If

            'Ensure DB Is Closed
            If DataBaseConnector.State = ConnectionState.Open Then DataBaseConnector.Close()

        Catch myerror As Exception
            Cursor.Current = Cursors.Default
            'Ensure DB Is Closed When Error is Encountered
            If DataBaseConnector.State = ConnectionState.Open Then DataBaseConnector.Close()
            MsgBox(myerror.Message)
        End Try
    End Sub

    Private Sub Btn_View_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_View.Click
        Try
            ' Reads Agent_ID from the highlighted row. With no current row this throws, and the
            ' catch shows the message.
            iSelectedModuleID = DGV_Agent.Rows(DGV_Agent.CurrentRow.Index).Cells(1).Value
            ' Zero or negative IDs leave without opening the dialog.
            If iSelectedModuleID <= 0 Then Exit Try

            Frm_LaunchPad.LblStatus.Visible = True
            Frm_LaunchPad.LblStatus.Text = "View/Modify Agent"
            Me.Visible = False
            Try
                With Frm_ViewModifyAgent
                    .ShowDialog(Me)
                    'Reload The Agent List
                    Refresh_AgentList()
                    'Reload The Agent List
                End With
            Finally
                Me.Visible = True
            End Try
        Catch myerror As Exception
            Cursor.Current = Cursors.Default
            MsgBox(myerror.Message)
        End Try
    End Sub

    Private Sub DGV_Agent_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGV_Agent.CellContentClick
        ' Clicking cell content acts like pressing View on the current row.
        Btn_View.PerformClick()
    End Sub
End Class
