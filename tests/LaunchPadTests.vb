Imports System.IO
Imports System.Reflection
Imports OgaLandlord

Public Class LaunchPadTests
    Inherits FormTest

    <Fact>
    Public Sub StartShowsTheLoginPanelProductIdAndTrialDays()
        Dim LaunchPad As Frm_LaunchPad = Forms.Frm_LaunchPad
        LaunchPad.Show()
        Assert.True(LaunchPad.Pan_Login.Visible)
        Assert.False(LaunchPad.Pan_Menu.Visible)
        ' The ID shows as six groups of four word characters joined by hyphens, 24 characters in
        ' all.
        Assert.Matches("^\w{4}(-\w{4}){5}$", LaunchPad.Lbl_ProductID.Text)
        ' With its hyphens removed, the shown ID must equal the stored 'dip' value, so the label
        ' is that value split into groups of four.
        Assert.Equal(Replace(LaunchPad.Lbl_ProductID.Text, "-", ""), Db.Scalar("SELECT Parameter_Value FROM Parameters WHERE Parameter_Name = 'dip'"))
        ' With the store as each test begins, the trial shows all 30 days left.
        Assert.StartsWith("Trial ends in 30 days", LaunchPad.Lbl_ActivatedStatus.Text)
        Assert.Empty(UI.Messages)
    End Sub

    <Fact>
    Public Sub TrialCountsFromTheProductIdDateAndEndsAfter30Days()
        ' A product ID holds the time it was made. The days used are the whole days from then to the
        ' start of today: one made 10 days ago at 10:00 is kept and has used 9 (21 left), one made
        ' 40 days ago has ended the trial.
        Dim MadeDaysAgo As Func(Of Integer, String) = Function(n) String.Concat(Format(Date.Today.AddDays(-n).AddHours(10), "ddMMyyhhmmss").Select(Function(c) "A" & c))
        ' The made-up ID replaces the stored one before the launch pad is shown, so the form reads
        ' it when it starts.
        Db.Scalar("UPDATE Parameters SET Parameter_Value = '" & MadeDaysAgo(10) & "' WHERE Parameter_Name = 'dip'")
        Forms.Frm_LaunchPad.Show()
        Assert.StartsWith("Trial ends in 21 days", Forms.Frm_LaunchPad.Lbl_ActivatedStatus.Text)
        ' Showing the form leaves this stored ID exactly as written.
        Assert.Equal(MadeDaysAgo(10), Db.Scalar("SELECT Parameter_Value FROM Parameters WHERE Parameter_Name = 'dip'"))
        Assert.Empty(UI.Messages)

        ' Clearing the form makes the next use get a new launch pad. That pad reads the ID again
        ' instead of keeping the status worked out for the 10-day ID.
        Forms.Frm_LaunchPad = Nothing
        Db.Scalar("UPDATE Parameters SET Parameter_Value = '" & MadeDaysAgo(40) & "' WHERE Parameter_Name = 'dip'")
        Forms.Frm_LaunchPad.Show()
        ' 40 days is past the 30-day trial, so the status reads ended and one message tells the
        ' user the program is now read-only.
        Assert.Equal("Trial mode has ended!", Forms.Frm_LaunchPad.Lbl_ActivatedStatus.Text)
        Assert.Equal({"Oga LandLord - Trial Mode: Oga LandLord is now operating in read-only mode. To resume full operations kindly register your product. Registration is FREE!. To register select the Activate tab and click on Request Activation key."}, UI.Messages)
    End Sub

    <Fact>
    Public Sub LoginRefusesEmptyAndWrongPasswordsAndOpensTheMenuOnTheRightOne()
        Dim LaunchPad As Frm_LaunchPad = Forms.Frm_LaunchPad
        LaunchPad.Show()
        ' Clicking with the password box empty is refused before any check of the password itself.
        LaunchPad.BtnLogin.PerformClick()
        LaunchPad.TxtPassWord.Text = "wrong"
        LaunchPad.BtnLogin.PerformClick()
        ' Each refused attempt adds one message and leaves the menu hidden.
        Assert.Equal({"Logon Error: Please enter password!.", "Logon Error: Incorrect password. Please try again!."}, UI.Messages)
        Assert.False(LaunchPad.Pan_Menu.Visible)

        LaunchPad.TxtPassWord.Text = "admin"
        LaunchPad.BtnLogin.PerformClick()
        ' The right password opens the menu on the dashboard and adds no message, so the count
        ' stays at the two from the refused attempts.
        Assert.True(LaunchPad.Pan_Menu.Visible)
        Assert.True(LaunchPad.Pan_DashBoard.Visible)
        Assert.Equal("Issues Dashboard", LaunchPad.LblStatus.Text)
        Assert.Equal(2, UI.Messages.Count)
    End Sub

    ' A property with a vacant and two let apartments (one tenancy ended ten days ago, one runs
    ' 200 days more) and an outstanding and a completed job on the property and on an apartment.
    Private Shared Sub SeedIssues()
        ' Dates go into the SQL as text in year-month-day, 24-hour form, and n counts days from
        ' today (negative for the past). Flat B's tenancy runs from 375 to 10 days ago, a year in
        ' all, so it has ended. Flat C's tenancy runs from 165 days ago to 200 days ahead.
        Dim Day As Func(Of Integer, String) = Function(n) Date.Today.AddDays(n).ToString("yyyy-MM-dd HH:mm:ss")
        ' Maintenance rows point at their owner through Module and Module_ID: 'PROPERTY' with a
        ' Property_ID, or 'APARTMENT' with an Apartment_ID. So the plumbing job (Module_ID 2)
        ' belongs to Flat B and the electrical job (Module_ID 3) to Flat C.
        For Each Sql As String In {
            "INSERT INTO Property (Property_ID, Property_Name) VALUES (1, 'Palm Court')",
            "INSERT INTO Apartment (Apartment_ID, Property_ID, Apartment_Name, Apartment_Status) VALUES (1, 1, 'Flat A', 'Vacant'), (2, 1, 'Flat B', 'Occupied'), (3, 1, 'Flat C', 'Occupied')",
            "INSERT INTO Tenant (Tenant_ID, Tenant_LastName, Tenant_OtherNames, Apartment_ID) VALUES (1, 'Bello', 'Ade', 2), (2, 'Okafor', 'Chi', 3)",
            "INSERT INTO Rent (Tenant_ID, Apartment_ID, Tenancy_Start, Tenancy_End) VALUES (1, 2, '" & Day(-375) & "', '" & Day(-10) & "'), (2, 3, '" & Day(-165) & "', '" & Day(200) & "')",
            "INSERT INTO Maintenance (Maintenance_Type, Job_Summary, Job_Status, Module, Module_ID) VALUES ('Roofing', 'Fix the roof', 'Outstanding', 'PROPERTY', 1), ('Painting', 'Paint the gate', 'Completed', 'PROPERTY', 1), ('Plumbing', 'Fix the sink', 'Outstanding', 'APARTMENT', 2), ('Electrical', 'New sockets', 'Completed', 'APARTMENT', 3)"}
            Db.Scalar(Sql)
        Next
    End Sub

    Private Shared Function Dashboard(ByVal LaunchPad As Frm_LaunchPad) As String()
        ' Each grid row becomes its cell values joined by " | ", in grid order. A cell ending in a
        ' space shows as a double space before the bar, as in the expected "Expired Tenancy  |"
        ' rows.
        Return LaunchPad.DGV_Notification.Rows.Cast(Of DataGridViewRow)().Select(Function(r) String.Join(" | ", r.Cells.Cast(Of DataGridViewCell)().Select(Function(c) CStr(c.Value)))).ToArray()
    End Function

    Private Shared Sub ClickLink(ByVal Link As LinkLabel)
        ' LinkLabel has no PerformClick, so its protected OnLinkClicked is called through
        ' reflection with no link attached. This raises LinkClicked just as a user's click does.
        GetType(LinkLabel).GetMethod("OnLinkClicked", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Link, {New LinkLabelLinkClickedEventArgs(Nothing)})
    End Sub

    ''' <summary>Ends the program's forms as a restart would; the next LogIn starts a new launch pad.</summary>
    Private Shared Sub Restart()
        ' The admin form is dropped as well. After a restart the admin form is then a new one,
        ' showing settings read again rather than those left on the old instance.
        Forms.Frm_SystemAdmin = Nothing
        Forms.Frm_LaunchPad = Nothing
    End Sub

    ' Besides SeedIssues: Chi has paid again, for the year after (a running tenancy shows the
    ' latest end paid for), and Femi Ade, a former tenant (Yes/No) of Flat B, is left out.
    <Fact>
    Public Sub DashboardShowsApartmentsTenanciesAndMaintenance()
        SeedIssues()
        Dim Day As Func(Of Integer, String) = Function(n) Date.Today.AddDays(n).ToString("yyyy-MM-dd HH:mm:ss")
        ' The three inserts go in one call, separated by semicolons. Flat C now has two Rent rows,
        ' ending at day 200 and day 565. Flat B gains a former tenant whose tenancy ended 800 days
        ' ago.
        Db.Scalar("INSERT INTO Rent (Tenant_ID, Apartment_ID, Tenancy_Start, Tenancy_End) VALUES (2, 3, '" & Day(200) & "', '" & Day(565) & "');" &
                  "INSERT INTO Tenant (Tenant_ID, Tenant_LastName, Tenant_OtherNames, Apartment_ID, Former_Tenant) VALUES (3, 'Ade', 'Femi', 2, 1);" &
                  "INSERT INTO Rent (Tenant_ID, Apartment_ID, Tenancy_Start, Tenancy_End) VALUES (3, 2, '" & Day(-900) & "', '" & Day(-800) & "')")
        Dim LaunchPad As Frm_LaunchPad = LogIn()
        ' Rows come grouped as apartments, then tenancies, then jobs, with property jobs before
        ' apartment jobs. Flat C's latest end, 565 days ahead, lies far outside the default 30-day
        ' expiry window, so it is Running. Flat B's ended 10 days ago, so it is Expired. Flat B
        ' has one tenancy row, so the former tenant is left out.
        Assert.Equal({
            "Vacant | Flat A : Palm Court | Vacant Apartment",
            "Occupied | Flat B : Palm Court | Occupied Apartment",
            "Occupied | Flat C : Palm Court | Occupied Apartment",
            "Expired Tenancy  | Flat B : Palm Court | Ade Bello: Tenancy expired on (or would expire on) " & FormatDateTime(Date.Today.AddDays(-10), DateFormat.ShortDate),
            "Running Tenancy  | Flat C : Palm Court | Chi Okafor: Tenancy would expire on " & FormatDateTime(Date.Today.AddDays(565), DateFormat.ShortDate),
            "Roofing maintenance | Palm Court | Outstanding: Fix the roof",
            "Painting maintenance | Palm Court | Completed: Paint the gate",
            "Plumbing maintenance | Flat B : Palm Court | Outstanding: Fix the sink",
            "Electrical maintenance | Flat C : Palm Court | Completed: New sockets"}, Dashboard(LaunchPad))
        Assert.Empty(UI.Messages)
    End Sub

    <Fact>
    Public Sub CopyProductIdPutsItOnTheClipboard()
        Dim LaunchPad As Frm_LaunchPad = Forms.Frm_LaunchPad
        LaunchPad.Show()
        ' The copy button sits on the activation tab, so that tab is selected first, as a user
        ' would.
        LaunchPad.TabLogin.SelectedTab = LaunchPad.TabPage_Activation
        LaunchPad.Btn_CopyProdID.PerformClick()
        Assert.Equal({"Oga LandLord: Product ID copied and ready for pasting."}, UI.Messages)
        ' The clipboard gets the ID as shown, hyphens included.
        Assert.Equal(LaunchPad.Lbl_ProductID.Text, Clipboard.GetText())
    End Sub

    <Fact>
    Public Sub ActivateRefusesAnInvalidKeyAndStaysInTrial()
        Dim LaunchPad As Frm_LaunchPad = Forms.Frm_LaunchPad
        LaunchPad.Show()
        LaunchPad.TabLogin.SelectedTab = LaunchPad.TabPage_Activation
        LaunchPad.Txt_Key.Text = "AAAA-BBBB-CCCC"
        ' A malformed key is refused with one message. Neither activation parameter gets a value,
        ' the Process button stays enabled for another try, and the trial countdown is unchanged.
        LaunchPad.Btn_Process.PerformClick()
        Assert.Equal({"Oga LandLord Activation: Invalid Activation Key."}, UI.Messages)
        Assert.IsType(Of DBNull)(Db.Scalar("SELECT Parameter_Value FROM Parameters WHERE Parameter_Name = 'kta'"))
        Assert.IsType(Of DBNull)(Db.Scalar("SELECT Parameter_Value FROM Parameters WHERE Parameter_Name = 'atd'"))
        Assert.True(LaunchPad.Btn_Process.Enabled)
        Assert.StartsWith("Trial ends in 30 days", LaunchPad.Lbl_ActivatedStatus.Text)
    End Sub

    <Fact>
    Public Sub RequestKeyContactUsAndUserGuideGoToTheSystemOpener()
        Dim LaunchPad As Frm_LaunchPad = Forms.Frm_LaunchPad
        LaunchPad.Show()
        LaunchPad.TabLogin.SelectedTab = LaunchPad.TabPage_Activation
        ' The three actions are expected to go, in order, to the request-activation page, the
        ' contact page and the user guide file. The guide must also exist beside the test
        ' binaries, and none of the actions shows a message.
        LaunchPad.Btn_RequestActivationKey.PerformClick()
        Db.Opened(1)
        ClickLink(LaunchPad.LinkLabel_ContactUs)
        Db.Opened(2)
        ClickLink(LaunchPad.LinkLabel_UserGuide)
        Assert.Equal({"http://www.vendor.example/buy_oga_landlord.htm", "http://www.vendor.example", "UserGuide_OgaLandLord.pdf"}, Db.Opened(3))
        Assert.True(File.Exists(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "UserGuide_OgaLandLord.pdf")))
        Assert.Empty(UI.Messages)
    End Sub

    <Fact>
    Public Sub AboutBoxShowsProductIdAndActivationStatus()
        Dim LaunchPad As Frm_LaunchPad = LogIn()
        Dim Shown As String = Nothing
        ' The handler reads the about box's title, product-ID label and company label, then closes
        ' the box with OK. For a product that is not activated, the company label carries the
        ' activation status instead of a company.
        UI.When(Of Frm_AboutBox)(Sub(f)
                                     Shown = f.Text & "|" & f.LabelProductId.Text & "|" & f.LabelCompanyName.Text
                                     f.OKButton.PerformClick()
                                 End Sub)
        ClickLink(LaunchPad.LinkLabel_About)
        Assert.Equal("About OgaLandlord| Product ID: " & LaunchPad.Lbl_ProductID.Text & "|This product is not activated", Shown)
        ' OK hides the about box.
        Assert.False(Forms.Frm_AboutBox.Visible)
    End Sub

    ' Answered Yes, exit ends the process (VB's End), which a test can't survive: only No is run.
    <Fact>
    Public Sub ExitAsksAndNoKeepsTheProgram()
        Dim LaunchPad As Frm_LaunchPad = Forms.Frm_LaunchPad
        LaunchPad.Show()
        ' Exit is asked first from the login panel, before logging in, and again from the menu's
        ' exit picture after login. Both times the question is the same and the program stays
        ' open.
        LaunchPad.BtnExit.PerformClick()
        LaunchPad.TxtPassWord.Text = "admin"
        LaunchPad.BtnLogin.PerformClick()
        UI.Click(LaunchPad.PicExit)
        Assert.Equal({"Oga Landlord: Do you wish to quit Oga Landlord?", "Oga Landlord: Do you wish to quit Oga Landlord?"}, UI.Messages)
        Assert.True(LaunchPad.Visible)
        Assert.True(LaunchPad.Pan_Menu.Visible)
        ' After the click, the exit picture's background is expected to be light blue.
        Assert.Equal(Drawing.Color.LightBlue, LaunchPad.PicExit.BackColor)
    End Sub

    <Fact>
    Public Sub ChangePasswordThenLogInWithTheNewOne()
        Dim LaunchPad As Frm_LaunchPad = LogIn()
        UI.When(Of Frm_SystemAdmin)(Sub(f)
                                        f.Txt_CurrentPassword.Text = "admin"
                                        f.Txt_NewPassword.Text = "s3cret"
                                        f.Txt_ReconfirmNewPassword.Text = "s3cret"
                                        f.Btn_ChangePassword.PerformClick()
                                    End Sub)
        ' Opening admin from the menu runs the change. Afterwards the launch pad is still on the
        ' dashboard.
        UI.Click(LaunchPad.PicAdmin)
        Assert.Equal({"OgaLandlord: Password successfully changed."}, UI.Messages)
        Assert.Equal("Issues Dashboard", LaunchPad.LblStatus.Text)

        ' After a restart the old password is refused and the new one accepted, so the change was
        ' stored and not only held in the form.
        Restart()
        LaunchPad = Forms.Frm_LaunchPad
        LaunchPad.Show()
        LaunchPad.TxtPassWord.Text = "admin"
        LaunchPad.BtnLogin.PerformClick()
        Assert.False(LaunchPad.Pan_Menu.Visible)
        LaunchPad.TxtPassWord.Text = "s3cret"
        LaunchPad.BtnLogin.PerformClick()
        Assert.True(LaunchPad.Pan_Menu.Visible)
        Assert.Equal("Logon Error: Incorrect password. Please try again!.", UI.Messages.Last())
    End Sub

    <Fact>
    Public Sub ChangePasswordRefusesIncompleteMismatchedAndWrongEntries()
        Dim LaunchPad As Frm_LaunchPad = LogIn()
        UI.When(Of Frm_SystemAdmin)(Sub(f)
                                        ' Each entry trips one check, in the order of the expected
                                        ' messages: empty current, empty new, new equal to
                                        ' current, empty confirmation, confirmation not matching,
                                        ' wrong current. The last entry fills every field
                                        ' consistently, so only the current-password check can
                                        ' refuse it.
                                        For Each Entry As String() In {({"", "new1", "new1"}), ({"admin", "", ""}), ({"admin", "admin", "admin"}), ({"admin", "new1", ""}), ({"admin", "new1", "new2"}), ({"wrong", "new1", "new1"})}
                                            f.Txt_CurrentPassword.Text = Entry(0)
                                            f.Txt_NewPassword.Text = Entry(1)
                                            f.Txt_ReconfirmNewPassword.Text = Entry(2)
                                            f.Btn_ChangePassword.PerformClick()
                                        Next
                                        ' No refused entry closes the form; Back closes it
                                        ' instead.
                                        Assert.True(f.Visible)
                                        f.Btn_Back.PerformClick()
                                    End Sub)
        UI.Click(LaunchPad.PicAdmin)
        Assert.Equal({"OgaLandlord: Enter your current password!.", "OgaLandlord: Enter a new password!.", "OgaLandlord: New password must be different from current one!.",
                      "OgaLandlord: Re-enter the new password!.", "OgaLandlord: Please re-enter the new password!.", "OgaLandlord: Incorrect current password!"}, UI.Messages)
        ' The stored 'dwp' value is compared with a fixed expected value, showing that none of the
        ' six refused entries wrote to it.
        Assert.Equal("040A01081A", Db.Scalar("SELECT Parameter_Value FROM Parameters WHERE Parameter_Name = 'dwp'"))
    End Sub

    <Fact>
    Public Sub DashboardSettingsAreSavedReadBackAndApplied()
        SeedIssues()
        Dim LaunchPad As Frm_LaunchPad = LogIn()
        UI.When(Of Frm_SystemAdmin)(Sub(f)
                                        ' Before any change the form shows the defaults: these
                                        ' boxes ticked and a 30-day expiry window.
                                        Assert.True(f.Chk_VacantApartments.Checked AndAlso f.Chk_RunningTenancy.Checked AndAlso f.Chk_CompletedApartmentMaintenance.Checked)
                                        Assert.Equal("30", f.Cbo_DaysToExpiry.Text)
                                        f.TabControl_SystemAdmin.SelectedTab = f.TabPage_DashBoardSettings
                                        ' Unticks vacant apartments, running tenancies and both
                                        ' kinds of completed maintenance, then widens the window
                                        ' to 360 days.
                                        f.Chk_VacantApartments.Checked = False
                                        f.Chk_RunningTenancy.Checked = False
                                        f.Chk_CompletedPropertyMaintenance.Checked = False
                                        f.Chk_CompletedApartmentMaintenance.Checked = False
                                        f.Cbo_DaysToExpiry.SelectedItem = "360"
                                        f.Btn_Save.PerformClick()
                                    End Sub)
        UI.Click(LaunchPad.PicAdmin)
        Assert.Equal({"Oga LandLord: Settings updated successfully."}, UI.Messages)
        ' Chi's tenancy ends within 360 days, so it now counts as expiring.
        Dim Expected As String() = {
            "Occupied | Flat B : Palm Court | Occupied Apartment",
            "Occupied | Flat C : Palm Court | Occupied Apartment",
            "Expired Tenancy  | Flat B : Palm Court | Ade Bello: Tenancy expired on (or would expire on) " & FormatDateTime(Date.Today.AddDays(-10), DateFormat.ShortDate),
            "Expired Tenancy  | Flat C : Palm Court | Chi Okafor: Tenancy expired on (or would expire on) " & FormatDateTime(Date.Today.AddDays(200), DateFormat.ShortDate),
            "Roofing maintenance | Palm Court | Outstanding: Fix the roof",
            "Plumbing maintenance | Flat B : Palm Court | Outstanding: Fix the sink"}
        Assert.Equal(Expected, Dashboard(LaunchPad))

        ' After a restart the login reads the settings back for the dashboard, and the form shows them.
        Restart()
        LaunchPad = LogIn()
        Assert.Equal(Expected, Dashboard(LaunchPad))
        Dim Read As String = Nothing
        UI.When(Of Frm_SystemAdmin)(Sub(f)
                                        ' The boxes are read in this order: vacant, occupied,
                                        ' expired, running, outstanding and completed property
                                        ' jobs, then outstanding and completed apartment jobs.
                                        ' Each reads as True or False, followed by the window.
                                        Read = String.Join(",", {f.Chk_VacantApartments, f.Chk_OccupiedApartments, f.Chk_ExpiredTenancy, f.Chk_RunningTenancy, f.Chk_OutstandingPropertyMaintenance, f.Chk_CompletedPropertyMaintenance, f.Chk_OutstandingApartmentMaintenance, f.Chk_CompletedApartmentMaintenance}.Select(Function(c) c.Checked)) & "," & f.Cbo_DaysToExpiry.Text
                                        f.Btn_Back.PerformClick()
                                    End Sub)
        UI.Click(LaunchPad.PicAdmin)
        ' The four unticked boxes read False, the other four True, and the window reads 360.
        Assert.Equal("False,True,True,False,True,False,True,False,360", Read)
    End Sub
End Class
