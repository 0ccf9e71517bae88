Imports System.Drawing
Imports System.Globalization
Imports System.IO
Imports System.Threading
Imports OgaLandlord

' The Access behaviours of the OleDb replacement (stubs/OleDb) that the jobs rest on, run
' through the program's own SQL and forms. Rows that other areas' forms would write are put
' straight into the test database, stored as the replacement stores them (dates as ISO text).
Public Class AccessSqlTests
    Inherits FormTest

    Private Shared Function Iso(ByVal Days As Integer) As String
        Return "'" & Date.Today.AddDays(Days).ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture) & "'"
    End Function

    Private Shared Function ShortDate(ByVal Days As Integer) As String
        Return FormatDateTime(Date.Today.AddDays(Days), DateFormat.ShortDate)
    End Function

    Private Const Rtf As String = "'{\rtf1\ansi Two rooms\par}'"

    ' Palm Court with three flats; Ada Okafor (Flat 1) paid twice, her last tenancy ending in
    ' 10 days; Musa Bello, a former tenant of Flat 1; Chidi Eze (Flat 3) until 200 days ahead;
    ' Ngozi Obi with no rent paid.
    Private Shared Sub SeedTenancies()
        For Each Sql As String In {
            "INSERT INTO Property (Property_Name, Acquisition_Date, Acquisition_Cost) VALUES ('Palm Court', " & Iso(-2000) & ", 5000000)",
            "INSERT INTO Agent (Agent_CompanyName) VALUES ('Homes Ltd')",
            "INSERT INTO Apartment (Property_ID, Apartment_Name, Apartment_Description, Apartment_Notes, Current_Rent, Rent_Duration, Agent_ID, Apartment_Status, Rentable) VALUES (1, 'Flat 1', " & Rtf & ", " & Rtf & ", 1000, 'Monthly', 1, 'Occupied', " & Iso(-1000) & ")",
            "INSERT INTO Apartment (Property_ID, Apartment_Name, Apartment_Description, Apartment_Notes, Current_Rent, Rent_Duration, Agent_ID, Apartment_Status, Rentable) VALUES (1, 'Flat 2', " & Rtf & ", " & Rtf & ", 500, 'Weekly', 1, 'Vacant', " & Iso(-1000) & ")",
            "INSERT INTO Apartment (Property_ID, Apartment_Name, Apartment_Description, Apartment_Notes, Current_Rent, Rent_Duration, Agent_ID, Apartment_Status, Rentable) VALUES (1, 'Flat 3', " & Rtf & ", " & Rtf & ", 90000, 'Yearly', 1, 'Occupied', " & Iso(-1000) & ")",
            "INSERT INTO Tenant (Tenant_LastName, Tenant_OtherNames, Apartment_ID, Former_Tenant) VALUES ('Okafor', 'Ada ', 1, 0)",
            "INSERT INTO Tenant (Tenant_LastName, Tenant_OtherNames, Apartment_ID, Former_Tenant) VALUES ('Bello', 'Musa', 1, 1)",
            "INSERT INTO Tenant (Tenant_LastName, Tenant_OtherNames, Apartment_ID, Former_Tenant) VALUES ('Eze', 'Chidi', 3, 0)",
            "INSERT INTO Tenant (Tenant_LastName, Tenant_OtherNames, Apartment_ID, Former_Tenant) VALUES ('Obi', 'Ngozi', 2, 0)",
            "INSERT INTO Rent (Tenant_ID, Rent_Paid, Tenancy_Start, Tenancy_End, Agent_Commission, Legal_Fee, Apartment_ID) VALUES (1, 12000, " & Iso(-400) & ", " & Iso(-35) & ", 1200, 500, 1)",
            "INSERT INTO Rent (Tenant_ID, Rent_Paid, Tenancy_Start, Tenancy_End, Agent_Commission, Legal_Fee, Apartment_ID) VALUES (1, 12000.5, " & Iso(-35) & ", " & Iso(10) & ", 1200, 0, 1)",
            "INSERT INTO Rent (Tenant_ID, Rent_Paid, Tenancy_Start, Tenancy_End, Agent_Commission, Legal_Fee, Apartment_ID) VALUES (2, 6000, " & Iso(-1000) & ", " & Iso(-900) & ", 0, 0, 1)",
            "INSERT INTO Rent (Tenant_ID, Rent_Paid, Tenancy_Start, Tenancy_End, Agent_Commission, Legal_Fee, Apartment_ID) VALUES (3, 90000, " & Iso(-10) & ", " & Iso(200) & ", 0, 0, 3)"}
            Db.Scalar(Sql)
        Next
    End Sub

    Private Shared Function Rows(ByVal Grid As DataGridView) As List(Of String)
        Return Grid.Rows.Cast(Of DataGridViewRow)().Where(Function(r) Not r.IsNewRow).Select(Function(r) String.Join(" | ", r.Cells.Cast(Of DataGridViewCell)().Select(Function(c) CStr(c.Value)))).ToList()
    End Function

    ' [T]![C] names, & joining, Trim, Max and Last of dates read as dates, Former_Tenant read as
    ' Yes/No (Musa Bello is left out).
    <Fact>
    Public Sub DashboardListsApartmentsAndTheTenanciesExpiringAndRunning()
        SeedTenancies()
        Dim LaunchPad As Frm_LaunchPad = LogIn()
        Assert.True(UI.Messages.Count = 0, String.Join(vbLf, UI.Messages))
        Assert.Equal({
            "Vacant | Flat 2 : Palm Court | Vacant Apartment",
            "Occupied | Flat 1 : Palm Court | Occupied Apartment",
            "Occupied | Flat 3 : Palm Court | Occupied Apartment",
            "Expired Tenancy  | Flat 1 : Palm Court | Ada Okafor: Tenancy expired on (or would expire on) " & ShortDate(10),
            "Running Tenancy  | Flat 1 : Palm Court | Ada Okafor: Tenancy would expire on " & ShortDate(10),
            "Running Tenancy  | Flat 3 : Palm Court | Chidi Eze: Tenancy would expire on " & ShortDate(200)}, Rows(LaunchPad.DGV_Notification))
    End Sub

    ' Ordered by Max(Tenancy_End), shown as short dates, red when ended; no rent, no row.
    <Fact>
    Public Sub TenantListingShowsEachTenantWithRentByLatestTenancyEnd()
        SeedTenancies()
        Dim LaunchPad As Frm_LaunchPad = LogIn()
        Dim Listed As List(Of String) = Nothing
        Dim Colours As List(Of Color) = Nothing
        Dim ViewEnabled As Boolean
        UI.When(Of Frm_TenantListing)(Sub(f)
                                          Listed = Rows(f.DGV_Tenant)
                                          Colours = f.DGV_Tenant.Rows.Cast(Of DataGridViewRow)().Select(Function(r) r.DefaultCellStyle.ForeColor).ToList()
                                          ViewEnabled = f.Btn_View.Enabled
                                          f.Btn_Back.PerformClick()
                                      End Sub)
        UI.Click(LaunchPad.PicTenant)
        Assert.True(UI.Messages.Count = 0, String.Join(vbLf, UI.Messages))
        Assert.Equal({"Musa Bello | Flat 1 : Palm Court | " & ShortDate(-900) & " | 2",
                      "Ada Okafor | Flat 1 : Palm Court | " & ShortDate(10) & " | 1",
                      "Chidi Eze | Flat 3 : Palm Court | " & ShortDate(200) & " | 3"}, Listed)
        Assert.Equal({Color.Red, Color.Black, Color.Black}, Colours)
        Assert.True(ViewEnabled)
    End Sub

    ' Runs Action once the form handler has returned: Mono's Timer does not tick again while its
    ' Tick runs, so a form opened modally from inside a handler would meet no handler.
    Private Shared Sub Later(ByVal Owner As Form, ByVal Action As Action)
        Owner.BeginInvoke(Action)
    End Sub

    ' Opens Flat 1 from the apartment listing and hands the view form to Handler.
    Private Shared Sub ViewFlat1(ByVal Handler As Action(Of Frm_ViewModifyApartment))
        Dim LaunchPad As Frm_LaunchPad = LogIn()
        UI.When(Of Frm_ApartmentListing)(Sub(f)
                                             UI.When(Of Frm_ViewModifyApartment)(Sub(v) Later(v, Sub()
                                                                                                         Handler(v)
                                                                                                         v.Btn_Close.PerformClick()
                                                                                                     End Sub))
                                             f.DGV_Apartment.CurrentCell = f.DGV_Apartment.Rows(1).Cells(0)
                                             Later(f, Sub()
                                                          f.Btn_View.PerformClick()
                                                          f.Btn_Back.PerformClick()
                                                      End Sub)
                                         End Sub)
        UI.Click(LaunchPad.PicApartment)
    End Sub

    ' Documents are saved with Module 'APARTMENT' and read where [Module]='Apartment'; jobs are
    ' selected as [Maintenance.X] and read back by the names "Maintenance.X"; memo text by GetChars.
    <Fact>
    Public Sub ApartmentViewFindsItsDocumentsAndJobsWrittenInCapitals()
        SeedTenancies()
        For Each Sql As String In {
            "INSERT INTO Document (Document_Description, Document_Location, Module, Module_ID, Last_Updated) VALUES ('Lease', '/docs/lease.pdf', 'APARTMENT', 1, " & Iso(-3) & ")",
            "INSERT INTO Document (Document_Description, Document_Location, Module, Module_ID, Last_Updated) VALUES ('Deed', '/docs/deed.pdf', 'PROPERTY', 1, " & Iso(-3) & ")",
            "INSERT INTO Maintenance (Maintenance_Type, Job_Summary, Job_Cost, Job_Start, Job_End, Job_Status, Module, Module_ID, Last_Updated) VALUES ('Plumbing', 'Fix sink', 250, " & Iso(-20) & ", " & Iso(-19) & ", 'Completed', 'APARTMENT', 1, " & Iso(-19) & ")",
            "INSERT INTO Maintenance (Maintenance_Type, Job_Summary, Job_Cost, Job_Start, Job_End, Job_Status, Module, Module_ID, Last_Updated) VALUES ('Electrical', 'New socket', 100.5, " & Iso(-2) & ", " & Iso(5) & ", 'Open', 'APARTMENT', 1, " & Iso(-2) & ")",
            "INSERT INTO Maintenance (Maintenance_Type, Job_Summary, Job_Cost, Job_Start, Job_End, Job_Status, Module, Module_ID, Last_Updated) VALUES ('Roofing', 'Roof', 999, " & Iso(-2) & ", " & Iso(5) & ", 'Open', 'PROPERTY', 1, " & Iso(-1) & ")"}
            Db.Scalar(Sql)
        Next
        Dim Documents As List(Of String) = Nothing, Jobs As List(Of String) = Nothing
        Dim Description As String = Nothing
        ViewFlat1(Sub(v)
                      Documents = Rows(v.DGV_Document)
                      Jobs = Rows(v.DGV_Jobs)
                      Description = v.Rtx_ApartmentDescription.Text
                  End Sub)
        Assert.True(UI.Messages.Count = 0, String.Join(vbLf, UI.Messages))
        Assert.Equal({"Lease | /docs/lease.pdf"}, Documents)
        Assert.Equal({"Open | New socket | 2", "Completed | Fix sink | 1"}, Jobs)
        Assert.Equal("Two rooms", Description.Trim())
    End Sub

    ' Sum over Currency, IIf, DateDiff('d', ...) with CDate and Now; the report's DataAdapter.Fill
    ' with a ? parameter and names joined by +.
    <Fact>
    Public Sub ApartmentAnalysisAndOverviewReportSumTheAmountsPaid()
        SeedTenancies()
        Db.Scalar("INSERT INTO Maintenance (Maintenance_Type, Job_Summary, Job_Cost, Job_Start, Job_End, Job_Status, Module, Module_ID, Last_Updated) VALUES ('Plumbing', 'Fix sink', 250.25, " & Iso(-20) & ", " & Iso(-19) & ", 'Completed', 'APARTMENT', 1, " & Iso(-19) & ")")
        Dim Figures As String = Nothing
        Dim History As List(Of String) = Nothing
        Dim Report As String = Nothing
        ViewFlat1(Sub(v)
                      Figures = String.Join(" | ", v.Txt_CurrentRent.Text, v.Txt_TotalRentReceived.Text, v.Txt_TotalAgentCommission.Text, v.Txt_TotalLegalFee.Text, v.Txt_ApartmentMaintenanceCost.Text, v.Txt_Occupancy.Text)
                      History = Rows(v.DGV_RentalHistory)
                      UI.When(Of Frm_Display_ApartmentOverviewReport)(Sub(r)
                                                                          Report = r.ReportViewer1.Text
                                                                          r.Close()
                                                                      End Sub)
                      v.TabControl1.SelectedTab = v.TabPage_Analysis
                      v.Btn_Print.PerformClick()
                  End Sub)
        Assert.True(UI.Messages.Count = 0, String.Join(vbLf, UI.Messages))
        ' Yearly rent 1,000 Monthly; days rented 365 + 35 + 100 of the 1000 since Flat 1 was rentable.
        Assert.Equal("12,000.00 | 30,000.50 | 2,400.00 | 500.00 | 250.25 | " & Format(0.5, "Percent"), Figures)
        Assert.Equal({"Musa Bello | " & ShortDate(-1000) & " | " & ShortDate(-900) & " | 6,000.00",
                      "Ada  Okafor | " & ShortDate(-35) & " | " & ShortDate(10) & " | 12,000.50",
                      "Ada  Okafor | " & ShortDate(-400) & " | " & ShortDate(-35) & " | 12,000.00"}, History)
        Assert.Contains("TotalRentReceived: Total Rent Received: 30,000.50", Report)
        Assert.Contains("1 | Ada  Okafor | 12000.5 | " & Date.Today.AddDays(-35).ToString() & " | " & Date.Today.AddDays(10).ToString() & " | 2", Report)
    End Sub

    ' New Property writes the date as culture text ('03/04/2021' is 3 April in en-GB) and the cost
    ' as the text typed, '1,500.00'; the view reads them back as a Date and a Currency.
    <Fact>
    Public Sub PropertyDateAndCostInTheUsersCultureAreStoredAndReadBack()
        Dim Culture As CultureInfo = Thread.CurrentThread.CurrentCulture
        Thread.CurrentThread.CurrentCulture = New CultureInfo("en-GB")
        Try
            Dim LaunchPad As Frm_LaunchPad = LogIn()
            Dim Shown As String = Nothing
            UI.When(Of Frm_NewProperty)(Sub(n)
                                            n.Txt_PropertyName.Text = "Palm Court"
                                            n.Rtx_PropertyAddress.Text = "1 Palm Road"
                                            n.Rtx_PropertyDescription.Text = "Six flats"
                                            n.DTP_AcquisitionDate.Value = New Date(2021, 4, 3)
                                            n.Txt_AcquisitionCost.Text = "1,500.00"
                                            UI.Answer(DialogResult.OK, DialogResult.No)
                                            Later(n, AddressOf n.Btn_Save.PerformClick)
                                        End Sub)
            UI.When(Of Frm_ViewModifyProperty)(Sub(v)
                                                   Shown = v.DTP_AcquisitionDate.Value.ToString("yyyy-MM-dd") & " | " & v.Txt_AcquisitionCost.Text
                                                   v.Btn_Close.PerformClick()
                                               End Sub)
            UI.When(Of Frm_PropertyListing)(Sub(f) Later(f, Sub()
                                                                f.Btn_New.PerformClick()
                                                                f.DGV_Property.CurrentCell = f.DGV_Property.Rows(0).Cells(0)
                                                                f.Btn_View.PerformClick()
                                                                f.Btn_Back.PerformClick()
                                                            End Sub))
            UI.Click(LaunchPad.PicProperty)
            Assert.Equal({"Oga LandLord: 'Palm Court' Saved", "OgaLandlord: Do you wish to register another property?"}, UI.Messages)
            Assert.Equal("2021-04-03 00:00:00 | 1500 | " & Date.Today.ToString("yyyy-MM-dd"), Db.Scalar("SELECT Acquisition_Date || ' | ' || Acquisition_Cost || ' | ' || substr(Last_Updated, 1, 10) FROM Property"))
            Assert.Equal("2021-04-03 | 1,500.00", Shown)
        Finally
            Thread.CurrentThread.CurrentCulture = Culture
        End Try
    End Sub

    ' Like ACE, the connection fails when the file is missing and makes none.
    <Fact>
    Public Sub MissingDatabaseFileIsReportedAndNotCreated()
        Dim DbFile As String = Path.Combine(Db.Folder, "OgaLandLord.accdb")
        File.Delete(DbFile)
        Dim LaunchPad As Frm_LaunchPad = Forms.Frm_LaunchPad
        LaunchPad.Show()
        LaunchPad.TxtPassWord.Text = "admin"
        LaunchPad.BtnLogin.PerformClick()
        Assert.Equal(2, UI.Messages.Count)
        Assert.All(UI.Messages, Sub(m) Assert.Matches("^OgaLandlord: Could not find file '.*OgaLandLord\.accdb'\.$", m))
        Assert.False(LaunchPad.Pan_Menu.Visible)
        Assert.False(File.Exists(DbFile))
    End Sub
End Class
