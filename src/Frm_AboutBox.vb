''' <summary>
''' About box whose Load handler fills its title, product name, version, activation status and
''' product ID from application info and other forms' state; OK closes it.
''' </summary>
Public NotInheritable Class Frm_AboutBox

    Private Sub AboutBox1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Set the title of the form.
        Dim ApplicationTitle As String
        ' When the assembly has no Title set, the assembly name without extension is used instead,
        ' so the caption never reads just "About ".
        If My.Application.Info.Title <> "" Then
            ApplicationTitle = My.Application.Info.Title
        Else
            ApplicationTitle = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
        End If
        Me.Text = String.Format("About {0}", ApplicationTitle)
        ' Initialize all of the text displayed on the About Box.

        Me.LabelProductName.Text = My.Application.Info.ProductName
        Me.LabelVersion.Text = String.Format("Version {0}", My.Application.Info.Version.ToString)
        LabelCopyright.Text = "(C) Contoso Studio 2011-2012 All rights reserved."
        ' The activation wording depends only on the shared Common_Routines.bActivated flag as it
        ' stands when the box loads.
        If Common_Routines.bActivated = True Then
            LabelCompanyName.Text = "Product Activated"
        Else
            LabelCompanyName.Text = "This product is not activated"
        End If
        Me.TextBoxDescription.Text = "Warning: This computer program is protected by copyright laws and international treaties. Unauthorised modifications including reverse engineering, may result in severe civil and criminal penalties, and will be prosecuted to the maximum extent possible under the law."

        ' The ID is copied from Frm_LaunchPad's label text at load time, so later changes to that
        ' label are not reflected.
        Me.LabelProductId.Text = " Product ID: " + Frm_LaunchPad.Lbl_ProductID.Text
    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        Me.Close()
    End Sub

End Class
