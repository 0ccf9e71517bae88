Imports OgaLandlord

Public Class LaunchPadTests
    Inherits FormTest

    <Fact>
    Public Sub StartShowsTheLoginPanelProductIdAndTrialDays()
        Dim LaunchPad As Frm_LaunchPad = Forms.Frm_LaunchPad
        LaunchPad.Show()
        Assert.True(LaunchPad.Pan_Login.Visible)
        Assert.False(LaunchPad.Pan_Menu.Visible)
        Assert.Matches("^\w{4}(-\w{4}){5}$", LaunchPad.Lbl_ProductID.Text)
        Assert.Equal(Replace(LaunchPad.Lbl_ProductID.Text, "-", ""), Db.Scalar("SELECT Parameter_Value FROM Parameters WHERE Parameter_Name = 'dip'"))
        Assert.StartsWith("Trial ends in 30 days", LaunchPad.Lbl_ActivatedStatus.Text)
        Assert.Empty(UI.Messages)
    End Sub

    <Fact>
    Public Sub LoginRefusesEmptyAndWrongPasswordsAndOpensTheMenuOnTheRightOne()
        Dim LaunchPad As Frm_LaunchPad = Forms.Frm_LaunchPad
        LaunchPad.Show()
        LaunchPad.BtnLogin.PerformClick()
        LaunchPad.TxtPassWord.Text = "wrong"
        LaunchPad.BtnLogin.PerformClick()
        Assert.Equal({"Logon Error: Please enter password!.", "Logon Error: Incorrect password. Please try again!."}, UI.Messages)
        Assert.False(LaunchPad.Pan_Menu.Visible)

        LaunchPad.TxtPassWord.Text = "admin"
        LaunchPad.BtnLogin.PerformClick()
        Assert.True(LaunchPad.Pan_Menu.Visible)
        Assert.True(LaunchPad.Pan_DashBoard.Visible)
        Assert.Equal("Issues Dashboard", LaunchPad.LblStatus.Text)
        Assert.Equal(2, UI.Messages.Count)
    End Sub
End Class
