' Handles two buttons on a tenant form. Closing resets the launch pad's status label to show
' "Tenant Listing" and closes the form. Browsing opens a file dialog in the current directory and
' copies the chosen path into the document location box. Each handler shows any exception's
' message in a message box.
Partial Public Class Frm_ViewModifyTenant
    Inherits System.Windows.Forms.Form

    Private Sub Btn_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Close.Click
        Try

            Frm_LaunchPad.LblStatus.Visible = True
            Frm_LaunchPad.LblStatus.Text = "Tenant Listing"
            Me.Close()

        Catch ex As Exception
            Windows.Forms.Cursor.Current = Cursors.Default
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Btn_FileLocation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_FileLocation.Click
        Try
            Dim file_location As New OpenFileDialog
            file_location.InitialDirectory = Environment.CurrentDirectory
            ' The path is copied only when the dialog returns OK and a file name was chosen, so a
            ' cancelled dialog leaves the text box unchanged.
            If (file_location.ShowDialog = Windows.Forms.DialogResult.OK) And file_location.FileName <> String.Empty Then
                Txt_DocumentLocation.Text = file_location.FileName
            End If
            file_location.Dispose()


        Catch ex As Exception
            Windows.Forms.Cursor.Current = Cursors.Default
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
