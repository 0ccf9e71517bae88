Imports System.IO
Imports OgaLandlord

' Tenant jobs, from the launch pad's Tenant menu. Each test first registers an agent, a property
' and an apartment ("Flat 1 : Palm Court", 1,200.00 yearly) through the program's own menus.
Public Class TenantTests
    Inherits FormTest

    ''' <summary>
    ''' The launch pad that LogIn returns. Every menu click in these tests goes through its
    ''' pictures, and ViewShowsTheTenantLocked reads its status label.
    ''' </summary>
    Private ReadOnly LaunchPad As Frm_LaunchPad

    ''' <summary>
    ''' Builds the records each test starts from, in the order they depend on each other. The agent
    ''' comes first because the apartment form picks "Prime Agents", then the property because it
    ''' picks "Palm Court", then the apartment. Each step sets up a handler for the listing before
    ''' clicking the launch pad picture that shows it. Inside that handler it sets up the New form's
    ''' handler before pressing New, then leaves with Back.
    ''' </summary>
    Public Sub New()
        LaunchPad = LogIn()
        UI.When(Of Frm_AgentListing)(Sub(l)
                                          UI.When(Of Frm_NewAgent)(Sub(f)
                                                                       f.Txt_AgentCompanyName.Text = "Prime Agents"
                                                                       f.Rtx_AgentCompanyAddress.Text = "2 Broad Street"
                                                                       f.Txt_AgentContactPerson.Text = "Ada Obi"
                                                                       f.Txt_AgentOfficePhone.Text = "0801"
                                                                       f.Btn_Save.PerformClick()
                                                                   End Sub)
                                          l.Btn_New.PerformClick()
                                          l.Btn_Back.PerformClick()
                                      End Sub)
        UI.Click(LaunchPad.PicAgent)
        UI.When(Of Frm_PropertyListing)(Sub(l)
                                             UI.When(Of Frm_NewProperty)(Sub(f)
                                                                             f.Txt_PropertyName.Text = "Palm Court"
                                                                             f.Rtx_PropertyAddress.Text = "1 Palm Road"
                                                                             f.Rtx_PropertyDescription.Text = "Flats"
                                                                             f.Txt_AcquisitionCost.Text = "100000"
                                                                             f.Btn_Save.PerformClick()
                                                                         End Sub)
                                             l.Btn_New.PerformClick()
                                             l.Btn_Back.PerformClick()
                                         End Sub)
        UI.Click(LaunchPad.PicProperty)
        UI.When(Of Frm_ApartmentListing)(Sub(l)
                                              UI.When(Of Frm_NewApartment)(Sub(f)
                                                                               ' SelectedItem has to match an item text exactly;
                                                                               ' the property and agent saved just before are what
                                                                               ' put these items in the lists.
                                                                               f.Cbo_Property.SelectedItem = "Palm Court"
                                                                               f.Txt_ApartmentName.Text = "Flat 1"
                                                                               f.Rtx_ApartmentDescription.Text = "Two bedrooms"
                                                                               f.Txt_Rent.Text = "1200"
                                                                               f.Cbo_RentDuration.SelectedItem = "Yearly"
                                                                               f.Cbo_Agent.SelectedItem = "Prime Agents"
                                                                               f.Btn_Save.PerformClick()
                                                                           End Sub)
                                              l.Btn_New.PerformClick()
                                              l.Btn_Back.PerformClick()
                                          End Sub)
        UI.Click(LaunchPad.PicApartment)
        ' A new apartment starts Vacant. The register tests depend on this, because the New Tenant
        ' form offers only this flat and it disappears once it is occupied.
        Assert.Equal("Vacant", Db.Scalar("SELECT Apartment_Status FROM Apartment WHERE Apartment_Name = 'Flat 1'"))
        ' Drops the messages raised by the setup saves, so each test's message assertions see only
        ' its own.
        UI.Messages.Clear()
    End Sub

    ''' <summary>Opens the tenant listing from the menu and runs Action on it (the listing is closed after).</summary>
    Private Sub OnListing(ByVal Action As Action(Of Frm_TenantListing))
        ' The handler is set up before the menu click. After Action returns, Back closes the
        ' listing, so the next call opens a new one that shows rows inserted straight into the
        ' database in the meantime.
        UI.When(Of Frm_TenantListing)(Sub(l)
                                           Action(l)
                                           l.Btn_Back.PerformClick()
                                       End Sub)
        UI.Click(LaunchPad.PicTenant)
    End Sub

    ''' <summary>Fills the New Tenant form: a married tenant, spouse, next of kin, guarantor, a payment of
    ''' 1,200.00 for a year from Start, and one document.</summary>
    Private Shared Sub Fill(ByVal f As Frm_NewTenant, ByVal Start As Date)
        f.Txt_TenantLastName.Text = "Okafor"
        f.Txt_TenantOtherNames.Text = "John"
        f.Cbo_TenantSex.SelectedItem = "Male"
        f.Txt_TenantAge.Text = "40"
        f.Txt_TenantPhone.Text = "0802"
        f.Txt_TenantEMail.Text = "john@example.com"
        f.Txt_TenantProfession.Text = "Engineer"
        f.Txt_TenantOfficeName.Text = "Acme"
        f.Rtx_TenantOfficeAddress.Text = "5 Marina"
        ' Married is chosen before the spouse names because the spouse fields are disabled for any
        ' other status.
        f.Cbo_TenantMaritalStatus.SelectedItem = "Married"
        f.Txt_SpouseLastName.Text = "Okafor"
        f.Txt_SpouseOtherNames.Text = "Mary"
        f.Txt_SpousePhone.Text = "0803"
        f.Rtx_SpouseAddress.Text = "6 Marina"
        ' Ticking this copies the spouse into the next of kin fields, so only the relationship is
        ' typed; the stored kin name becomes Okafor Mary.
        f.Chk_SpouseIsKin.Checked = True
        f.Txt_NextofKinRelationship.Text = "Wife"
        f.Txt_GuarantorLastName.Text = "Eze"
        f.Txt_GuarantorOtherNames.Text = "Paul"
        f.Txt_GuarantorPhone.Text = "0804"
        ' Rich text with a bold run and an apostrophe. The stored address keeps the RTF markup
        ' with the apostrophe turned into a space, as the "\b 7 O Hara\b0" check shows.
        f.Rtx_GuarantorAddress.Rtf = "{\rtf1\ansi {\b 7 O'Hara} Avenue}"
        f.Txt_GuarantorProfession.Text = "Banker"
        ' Start sets the tenancy start, and the end saved is one year on less a day; for example,
        ' a start on the 10th gives an end on the 9th of the same month a year later.
        f.DTP_TenancyStart.Value = Start
        ' The item text joins the apartment and property names, and it is offered only while Flat
        ' 1 is vacant.
        f.Cbo_ApartmentProperty.SelectedItem = "Flat 1 : Palm Court"
        ' The rent controls are on another tab, so that tab is selected before they are used.
        f.Tab_TenantData.SelectedTab = f.TabPage_Rent
        f.Txt_RentPaid.Text = "1200"
        f.Txt_AgentCommission.Text = "100"
        f.Txt_LegalFee.Text = "50"
        ' Adds the 1,200 payment as a row of DGV_Rent; Save later writes that row to Rent.
        f.Btn_ProcessPayment.PerformClick()
        f.Tab_TenantData.SelectedTab = f.TabPage_Document
        f.Txt_DocumentDescription.Text = "Lease"
        f.Txt_DocumentLocation.Text = "/docs/lease.pdf"
        ' Adds one document row, which is saved with Module TENANT and the new tenant's ID.
        f.Btn_Add.PerformClick()
    End Sub

    ''' <summary>Registers the tenant through Tenant menu, listing, New; Begins is the tenancy start.</summary>
    Private Sub Register(ByVal Begins As Date)
        OnListing(Sub(l)
                      UI.When(Of Frm_NewTenant)(Sub(f)
                                                    Fill(f, Begins)
                                                    f.Btn_Save.PerformClick()
                                                End Sub)
                      l.Btn_New.PerformClick()
                  End Sub)
        ' Clears the save notice and the follow-up question so callers start with an empty message
        ' list.
        UI.Messages.Clear()
    End Sub

    ''' <summary>Opens the first listed tenant through View and runs Action on it (closes it if still open);
    ''' returns the listing's rows once the view is closed.</summary>
    Private Function OnTenant(ByVal Action As Action(Of Frm_ViewModifyTenant)) As String()
        ' Stays Nothing if the listing handler never runs.
        Dim Listed As String() = Nothing
        OnListing(Sub(l)
                      UI.When(Of Frm_ViewModifyTenant)(Sub(v)
                                                           Action(v)
                                                           ' A successful edit save or delete closes the view
                                                           ' itself, so Close is pressed only while the view is
                                                           ' still shown.
                                                           If v.Visible Then v.Btn_Close.PerformClick()
                                                       End Sub)
                      ' View acts on the current row, so the first row is selected first; in the
                      ' tests that call this only one tenant is listed.
                      l.DGV_Tenant.CurrentCell = l.DGV_Tenant.Rows(0).Cells(0)
                      l.Btn_View.PerformClick()
                      ' This is read after View returns, which is after the view handler closed
                      ' the view, so the rows show any renewal or deletion made there.
                      Listed = Rows(l.DGV_Tenant)
                  End Sub)
        Return Listed
    End Function

    Private Shared Function Rows(ByVal Grid As DataGridView) As String()
        ' Skips the grid's placeholder new row and joins each row's displayed cell texts with " |
        ' ". Using formatted values makes dates and amounts read as the user sees them, e.g. "John
        ' Okafor | Flat 1 : Palm Court | <end date> | 1".
        Return Grid.Rows.Cast(Of DataGridViewRow)().Where(Function(r) Not r.IsNewRow).Select(Function(r) String.Join(" | ", r.Cells.Cast(Of DataGridViewCell)().Select(Function(c) Convert.ToString(c.FormattedValue)))).ToArray()
    End Function

    ''' <summary>
    ''' Starting one month back keeps the tenancy current, so the tenant is listed and the tenancy
    ''' has not yet ended.
    ''' </summary>
    Private Shared ReadOnly Start As Date = Today.AddMonths(-1)
    ''' <summary>
    ''' The last day of a one-year tenancy from Start, which matches the end the form stores for a
    ''' payment covering a year.
    ''' </summary>
    Private Shared ReadOnly Ends As Date = Start.AddYears(1).AddDays(-1)

    <Fact>
    Public Sub ListingShowsEachTenantWithApartmentAndTenancyEndExpiredInRed()
        ' With no tenant yet, the listing has no rows and View is disabled.
        Dim Listed As String() = Nothing
        OnListing(Sub(l)
                      Listed = Rows(l.DGV_Tenant)
                      Assert.False(l.Btn_View.Enabled)
                  End Sub)
        Assert.Empty(Listed)

        ' Besides John: Ngozi Obi in Flat 2, who paid twice (listed by her latest end, after John's),
        ' and Emeka Eze with no rent paid, who is not listed.
        Register(Today.AddYears(-2))
        ' Formats a day offset from today as the date text that Rent rows hold; Day(-400) is 400
        ' days back at midnight.
        Dim Day As Func(Of Integer, String) = Function(n) Today.AddDays(n).ToString("yyyy-MM-dd HH:mm:ss")
        ' Ngozi has payments ending 400 days ago and 200 days ahead, and only the later end should
        ' show. Emeka has no Rent row at all.
        Db.Scalar("INSERT INTO Apartment (Apartment_ID, Property_ID, Apartment_Name, Apartment_Status) VALUES (2, 1, 'Flat 2', 'Occupied');" &
                  "INSERT INTO Tenant (Tenant_ID, Tenant_LastName, Tenant_OtherNames, Apartment_ID) VALUES (2, 'Obi', 'Ngozi', 2), (3, 'Eze', 'Emeka', 2);" &
                  "INSERT INTO Rent (Tenant_ID, Apartment_ID, Tenancy_Start, Tenancy_End) VALUES (2, 2, '" & Day(-800) & "', '" & Day(-400) & "'), (2, 2, '" & Day(-400) & "', '" & Day(200) & "')")
        Dim Colours As Drawing.Color() = Nothing
        OnListing(Sub(l)
                      Listed = Rows(l.DGV_Tenant)
                      ' Reads each row's fore colour, which marks whether that tenancy end has
                      ' passed.
                      Colours = l.DGV_Tenant.Rows.Cast(Of DataGridViewRow)().Select(Function(r) r.DefaultCellStyle.ForeColor).ToArray()
                      Assert.True(l.Btn_View.Enabled)
                  End Sub)
        ' Rows are ordered by tenancy end, earliest first, and the last column is the tenant's ID.
        ' Emeka, who has no Rent row, is absent.
        Assert.Equal({"John Okafor | Flat 1 : Palm Court | " & FormatDateTime(Today.AddYears(-1).AddDays(-1), DateFormat.ShortDate) & " | 1",
                      "Ngozi Obi | Flat 2 : Palm Court | " & FormatDateTime(Today.AddDays(200), DateFormat.ShortDate) & " | 2"}, Listed)
        ' John's end is in the past, so his row is red; Ngozi's end is 200 days ahead, so hers is
        ' black.
        Assert.Equal({Drawing.Color.Red, Drawing.Color.Black}, Colours)
    End Sub

    <Fact>
    Public Sub RegisterSavesTenantSpouseKinGuarantorRentAndDocumentAndOccupiesTheApartment()
        Dim Listed As String() = Nothing
        Dim VacantAfter As Integer = -1
        OnListing(Sub(l)
                      UI.When(Of Frm_NewTenant)(Sub(f)
                                                    ' Only the vacant flat is offered.
                                                    Assert.Equal({"Flat 1 : Palm Court"}, f.Cbo_ApartmentProperty.Items.Cast(Of String)())
                                                    Fill(f, Start)
                                                    ' Current rent comes from the apartment's 1200 and
                                                    ' shows with a group separator and two decimals.
                                                    Assert.Equal("1,200.00", f.Txt_CurrentRent.Text)
                                                    Assert.Equal("Okafor", f.Txt_NextofKinLastName.Text)
                                                    ' Queues answers for the two boxes Save raises: OK
                                                    ' for the saved notice, then Yes to registering
                                                    ' another, after which the same form is read and
                                                    ' closed.
                                                    UI.Answer(DialogResult.OK, DialogResult.Yes)
                                                    f.Btn_Save.PerformClick()
                                                    ' The apartment list is refilled after the save, and
                                                    ' with Flat 1 now occupied it is empty.
                                                    VacantAfter = f.Cbo_ApartmentProperty.Items.Count
                                                    f.Btn_Close.PerformClick()
                                                End Sub)
                      l.Btn_New.PerformClick()
                      Listed = Rows(l.DGV_Tenant)
                  End Sub)
        ' The two messages carry different title spellings, and both are checked exactly.
        Assert.Equal({"Oga LandLord: New tenant 'John Okafor' Saved", "OgaLandlord: Do you wish to register another tenant?"}, UI.Messages)
        Assert.Equal(0, VacantAfter)
        Assert.Equal({"John Okafor | Flat 1 : Palm Court | " & FormatDateTime(Ends, DateFormat.ShortDate) & " | 1"}, Listed)
        ' Joins the fields in one SELECT so a single string compares them all; Apartment_ID 1
        ' comes last.
        Assert.Equal("Okafor|John|Male|40|Married|Mary|0803|Okafor|Mary|Wife|Eze|Paul|0804|Banker|1", Db.Scalar("SELECT Tenant_LastName||'|'||Tenant_OtherNames||'|'||Tenant_Sex||'|'||Tenant_Age||'|'||Tenant_MaritalStatus||'|'||Spouse_OtherNames||'|'||Spouse_Phone||'|'||NextofKin_LastName||'|'||NextofKin_OtherNames||'|'||NextofKin_Relationship||'|'||Guarantor_LastName||'|'||Guarantor_OtherNames||'|'||Guarantor_Phone||'|'||Guarantor_Profession||'|'||Apartment_ID FROM Tenant"))
        Assert.Contains("\b 7 O Hara\b0", CStr(Db.Scalar("SELECT Guarantor_Address FROM Tenant")))
        ' The Rent row holds tenant 1, the three amounts typed and both tenancy dates; substr
        ' keeps only the date part of each.
        Assert.Equal("1|1200|100|50|" & Start.ToString("yyyy-MM-dd") & "|" & Ends.ToString("yyyy-MM-dd") & "|Flat 1 : Palm Court|1", Db.Scalar("SELECT Tenant_ID||'|'||Rent_Paid||'|'||Agent_Commission||'|'||Legal_Fee||'|'||substr(Tenancy_Start,1,10)||'|'||substr(Tenancy_End,1,10)||'|'||Apartment_Property||'|'||Apartment_ID FROM Rent"))
        ' The document is tied to its owner by Module TENANT and Module_ID, the tenant's ID.
        Assert.Equal("Lease|/docs/lease.pdf|TENANT|1", Db.Scalar("SELECT Document_Description||'|'||Document_Location||'|'||Module||'|'||Module_ID FROM Document"))
        Assert.Equal("Occupied", Db.Scalar("SELECT Apartment_Status FROM Apartment"))
        ' The newest StatusTracker row for the flat records the change to Occupied.
        Assert.Equal("Occupied", Db.Scalar("SELECT StatusTracker_Apartment_Status FROM StatusTracker WHERE Apartment_ID = 1 ORDER BY rowid DESC LIMIT 1"))
    End Sub

    <Fact>
    Public Sub RegisterTiesRentAndDocumentToTheNewTenantWhenAnEarlierOneHasTheSameNames()
        Register(Start)
        ' That John Okafor has left; the flat is let again, to another John Okafor.
        Db.Scalar("UPDATE Apartment SET Apartment_Status = 'Vacant'")
        Register(Start)
        ' Each tenant's rent and document carry that tenant's own ID, 1 and then 2, not the ID of
        ' the earlier tenant with the same names.
        Assert.Equal("1,2|1,2", Db.Scalar("SELECT (SELECT group_concat(Tenant_ID) FROM Rent)||'|'||(SELECT group_concat(Module_ID) FROM Document)"))
    End Sub

    <Fact>
    Public Sub RegisterSavesNothingWhenAPaymentTypedInTheGridHasNoDateAndTheRetrySavesOneTenant()
        Dim AfterFailure As Object = Nothing
        OnListing(Sub(l)
                      UI.When(Of Frm_NewTenant)(Sub(f)
                                                    Fill(f, Start)
                                                    f.Tab_TenantData.SelectedTab = f.TabPage_Rent
                                                    ' Row 1 is a new grid row below Fill's payment in
                                                    ' row 0. Column 0 takes an amount and column 3 takes
                                                    ' a date text that cannot convert. Joining with And
                                                    ' makes both typings be asserted.
                                                    Assert.True(UI.TypeIn(f.DGV_Rent, 1, 0, "1300") And UI.TypeIn(f.DGV_Rent, 1, 3, "next week"))
                                                    f.Btn_Save.PerformClick()
                                                    ' Read while the form is still open, right after the
                                                    ' failed save.
                                                    AfterFailure = Db.Scalar("SELECT (SELECT count(*) FROM Tenant)||'|'||(SELECT count(*) FROM Rent)||'|'||(SELECT Apartment_Status FROM Apartment)")
                                                    ' Replaces the bad date with one that converts, then
                                                    ' saves again on the same form.
                                                    Assert.True(UI.TypeIn(f.DGV_Rent, 1, 3, Start.ToString()))
                                                    f.Btn_Save.PerformClick()
                                                End Sub)
                      l.Btn_New.PerformClick()
                  End Sub)
        Assert.Equal({"OgaLandlord: Conversion from string ""next week"" to type 'Date' is not valid.", "Oga LandLord: New tenant 'John Okafor' Saved", "OgaLandlord: Do you wish to register another tenant?"}, UI.Messages)
        ' The failed save left no tenant and no rent, and the flat is still Vacant.
        Assert.Equal("0|0|Vacant", AfterFailure)
        ' The retry saves one tenant, both grid payments under ID 1, and the one document.
        Assert.Equal("1|1,1|1|Occupied", Db.Scalar("SELECT (SELECT count(*) FROM Tenant)||'|'||(SELECT group_concat(Tenant_ID) FROM Rent)||'|'||(SELECT count(*) FROM Document)||'|'||(SELECT Apartment_Status FROM Apartment)"))
    End Sub

    <Fact>
    Public Sub ViewShowsTheTenantLocked()
        Register(Start)
        OnTenant(Sub(v)
                     ' Opening the view puts the tenant's name into the launch pad's status label.
                     Assert.Equal("View/Modify Tenant (John Okafor)", LaunchPad.LblStatus.Text)
                     Assert.Equal({"Okafor", "John", "Male", "40", "0802", "john@example.com", "Engineer", "Acme", "5 Marina", "Married"},
                                  {v.Txt_TenantLastName.Text, v.Txt_TenantOtherNames.Text, v.Cbo_TenantSex.Text, v.Txt_TenantAge.Text, v.Txt_TenantPhone.Text, v.Txt_TenantEMail.Text, v.Txt_TenantProfession.Text, v.Txt_TenantOfficeName.Text, v.Rtx_TenantOfficeAddress.Text.Trim(), v.Cbo_TenantMaritalStatus.Text})
                     Assert.Equal({"Mary", "6 Marina", "Okafor", "Wife", "6 Marina", "Eze", "7 O Hara Avenue", "Banker"},
                                  {v.Txt_SpouseOtherNames.Text, v.Rtx_SpouseAddress.Text.Trim(), v.Txt_NextofKinLastName.Text, v.Txt_NextofKinRelationship.Text, v.Rtx_NextofKinAddress.Text.Trim(), v.Txt_GuarantorLastName.Text, v.Rtx_GuarantorAddress.Text.Trim(), v.Txt_GuarantorProfession.Text})
                     Assert.Equal("Flat 1 : Palm Court", v.Cbo_ApartmentProperty.Text)
                     Assert.Equal("1,200.00", v.Txt_CurrentRent.Text)
                     Assert.Equal(1, v.DGV_Rent.Rows.Count)
                     ' Cell 0 of the rent grid holds the amount paid.
                     Assert.Equal(1200D, CDec(v.DGV_Rent.Rows(0).Cells(0).Value))
                     Assert.Equal({"Lease | /docs/lease.pdf | 1"}, Rows(v.DGV_Document))
                     ' The view opens locked: fields are read-only, Save is off, and Edit and
                     ' Delete are on.
                     Assert.True(v.Txt_TenantLastName.ReadOnly)
                     Assert.False(v.Btn_Save.Enabled)
                     Assert.True(v.Btn_Edit.Enabled And v.Btn_Delete.Enabled)
                 End Sub)
        Assert.Empty(UI.Messages)
    End Sub

    <Fact>
    Public Sub EditAndSaveUpdatesTheTenantAndKeepsRentAndDocuments()
        Register(Start)
        OnTenant(Sub(v)
                     ' Edit unlocks the fields, including the spouse fields, because the tenant is
                     ' married.
                     v.Btn_Edit.PerformClick()
                     Assert.False(v.Txt_TenantPhone.ReadOnly)
                     Assert.True(v.Txt_SpouseLastName.Enabled)
                     v.Txt_TenantPhone.Text = "0809"
                     v.Txt_TenantProfession.Text = "Architect"
                     v.Rtx_TenantOfficeAddress.Rtf = "{\rtf1\ansi {\b 9 O'Hara} Marina}"
                     ' The former tenant tick is stored as Former_Tenant 1.
                     v.Chk_FormerTenant.Checked = True
                     v.Btn_Save.PerformClick()
                     ' A successful save closes the view.
                     Assert.False(v.Visible)
                 End Sub)
        Assert.Equal({"Oga LandLord: Tenant 'John Okafor' updated"}, UI.Messages)
        Assert.Equal("0809|Architect|1|Okafor", Db.Scalar("SELECT Tenant_Phone||'|'||Tenant_Profession||'|'||Former_Tenant||'|'||Spouse_LastName FROM Tenant"))
        Assert.Contains("\b 9 O Hara\b0", CStr(Db.Scalar("SELECT Tenant_OfficeAddress FROM Tenant")))
        ' Rent still has one row with the same amount and end, so the edit left payments alone.
        Assert.Equal("1|1200|" & Ends.ToString("yyyy-MM-dd"), Db.Scalar("SELECT count(*)||'|'||sum(Rent_Paid)||'|'||substr(max(Tenancy_End),1,10) FROM Rent"))
        Assert.Equal(1L, Db.Scalar("SELECT count(*) FROM Document WHERE Module = 'TENANT'"))
    End Sub

    <Fact>
    Public Sub EditSaveThatFailsPartWayKeepsTheTenantRentAndDocumentsAsTheyWere()
        Register(Start)
        ' A payment stored without its paid-on date (as the listing test's are) fails to be written back.
        Db.Scalar("INSERT INTO Rent (Tenant_ID, Apartment_ID, Rent_Paid, Tenancy_Start, Tenancy_End) VALUES (1, 1, 1300, '" & Ends.AddDays(1).ToString("yyyy-MM-dd") & "', '" & Ends.AddYears(1).ToString("yyyy-MM-dd") & "')")
        OnTenant(Sub(v)
                     v.Btn_Edit.PerformClick()
                     v.Txt_TenantPhone.Text = "0809"
                     v.Btn_Save.PerformClick()
                     ' The failed save leaves the view open.
                     Assert.True(v.Visible)
                 End Sub)
        Assert.Equal({"OgaLandlord: Conversion from type 'DBNull' to type 'Date' is not valid."}, UI.Messages)
        ' The phone is still 0802, with 2 Rent rows and 1 document, so none of the save's changes
        ' stayed.
        Assert.Equal("0802|2|1", Db.Scalar("SELECT Tenant_Phone||'|'||(SELECT count(*) FROM Rent)||'|'||(SELECT count(*) FROM Document) FROM Tenant"))
    End Sub

    <Fact>
    Public Sub RentPaymentIsSavedAndRenewsTheTenancy()
        Register(Start)
        ' The renewal starts the day after the current end, so the two tenancies are back to back.
        Dim Renewal As Date = Ends.AddDays(1)
        Dim Listed As String() = OnTenant(Sub(v)
                                               v.Btn_Edit.PerformClick()
                                               v.TabControl_TenantData.SelectedTab = v.TabPage_Rent
                                               v.DTP_TenancyStart.Value = Renewal
                                               v.DTP_TenancyEnds.Value = Renewal.AddYears(1).AddDays(-1)
                                               ' Each box is focused before typing and then left.
                                               ' Leaving lets it reformat its value, which gives
                                               ' the "1,300.00" checked below.
                                               v.Txt_RentPaid.Focus() : v.Txt_RentPaid.Text = "1300"
                                               v.Txt_AgentCommission.Focus() : v.Txt_AgentCommission.Text = "0"
                                               v.Txt_LegalFee.Focus() : v.Txt_LegalFee.Text = "0"
                                               v.Btn_ProcessPayment.Focus()
                                               Assert.Equal("1,300.00|0.00|0.00", v.Txt_RentPaid.Text & "|" & v.Txt_AgentCommission.Text & "|" & v.Txt_LegalFee.Text)
                                               ' Adds the renewal to the rent grid beside the
                                               ' registered payment.
                                               v.Btn_ProcessPayment.PerformClick()
                                               Assert.Equal(2, v.DGV_Rent.Rows.Count)
                                               v.Btn_Save.PerformClick()
                                           End Sub)
        Assert.Equal({"Oga LandLord: Tenant 'John Okafor' updated"}, UI.Messages)
        ' 1200 + 1300 = 2500, across the two Rent rows for tenant 1.
        Assert.Equal("2|2500", Db.Scalar("SELECT count(*)||'|'||sum(Rent_Paid) FROM Rent WHERE Tenant_ID = 1"))
        ' The listing, read after the view closes, shows the renewal's end.
        Assert.Equal({"John Okafor | Flat 1 : Palm Court | " & FormatDateTime(Renewal.AddYears(1).AddDays(-1), DateFormat.ShortDate) & " | 1"}, Listed)
    End Sub

    <Fact>
    Public Sub DeleteIsRefusedWithRentHistoryAndRemovesTheTenantWithout()
        Register(Start)
        OnTenant(Sub(v)
                     ' No leaves the tenant in place. Yes then meets the refusal, because the
                     ' tenant has Rent rows.
                     UI.Answer(DialogResult.No)
                     v.Btn_Delete.PerformClick()
                     UI.Answer(DialogResult.Yes)
                     v.Btn_Delete.PerformClick()
                 End Sub)
        Assert.Equal({"OgaLandlord: Do you wish to delete tenant 'John Okafor'?", "OgaLandlord: Do you wish to delete tenant 'John Okafor'?",
                      "OgaLandlord: Sorry tenant 'John Okafor' has rental history and cannot be deleted."}, UI.Messages)
        ' One tenant remains after both attempts.
        Assert.Equal(1L, Db.Scalar("SELECT count(*) FROM Tenant"))

        ' No listed tenant lacks rent (the listing joins Rent), so the history goes while the view is open.
        UI.Messages.Clear()
        Dim Listed As String() = OnTenant(Sub(v)
                                               ' Rent is emptied while the view is open, so
                                               ' Delete's history check finds nothing.
                                               Db.Scalar("DELETE FROM Rent")
                                               UI.Answer(DialogResult.Yes)
                                               v.Btn_Delete.PerformClick()
                                               Assert.False(v.Visible)
                                           End Sub)
        ' With the tenant gone, the listing read afterwards has no rows.
        Assert.Empty(Listed)
        Assert.Equal({"OgaLandlord: Do you wish to delete tenant 'John Okafor'?", "OgaLandlord: Tenant 'John Okafor' and all related Document/Rent information have been deleted successfully."}, UI.Messages)
        ' Deleting the tenant also removed its document.
        Assert.Equal("0|0", Db.Scalar("SELECT (SELECT count(*) FROM Tenant)||'|'||(SELECT count(*) FROM Document)"))
    End Sub

    <Fact>
    Public Sub DocumentsOpenAndAddedOnesAreSaved()
        Register(Start)
        OnTenant(Sub(v)
                     v.TabControl_TenantData.SelectedTab = v.TabPage_Document
                     v.DGV_Document.CurrentCell = v.DGV_Document.Rows(0).Cells(0)
                     ' Clicking the grid with the first row current loads that document's location
                     ' into the text box.
                     UI.Click(v.DGV_Document)
                     Assert.Equal("/docs/lease.pdf", v.Txt_DocumentLocation.Text)
                     ' The path opened is recorded and checked below through Db.Opened.
                     v.Btn_OpenDocument.PerformClick()
                     v.Btn_Edit.PerformClick()
                     v.Txt_DocumentDescription.Text = "Signed lease"
                     ' An apostrophe in a document location is kept as typed, unlike in names and
                     ' addresses.
                     v.Txt_DocumentLocation.Text = "/docs/O'Brien lease.pdf"
                     v.Btn_Add.PerformClick()
                     v.Btn_Save.PerformClick()
                 End Sub)
        Assert.Equal({"/docs/lease.pdf"}, Db.Opened())
        ' Ordered by Document_ID, the first document is still there and the added one follows it.
        Assert.Equal("Lease|/docs/lease.pdf,Signed lease|/docs/O'Brien lease.pdf", Db.Scalar("SELECT group_concat(Document_Description||'|'||Document_Location) FROM (SELECT * FROM Document WHERE Module = 'TENANT' AND Module_ID = 1 ORDER BY Document_ID)"))
    End Sub

    <Fact>
    Public Sub AnalysisShowsRenewalHistoryAndTotalRentPaid()
        OnListing(Sub(l)
                      UI.When(Of Frm_NewTenant)(Sub(f)
                                                    ' The payment from Fill starts a year before Start,
                                                    ' so its year ends the day before Start.
                                                    Fill(f, Start.AddYears(-1))
                                                    f.Tab_TenantData.SelectedTab = f.TabPage_Rent
                                                    ' A second payment for Start to Ends, typed with a
                                                    ' separator and decimals, which the form accepts.
                                                    f.DTP_TenancyStart.Value = Start
                                                    f.DTP_TenancyEnds.Value = Ends
                                                    f.Txt_RentPaid.Text = "1,300.00"
                                                    f.Txt_AgentCommission.Text = "0"
                                                    f.Txt_LegalFee.Text = "0"
                                                    f.Btn_ProcessPayment.PerformClick()
                                                    f.Btn_Save.PerformClick()
                                                End Sub)
                      l.Btn_New.PerformClick()
                  End Sub)
        UI.Messages.Clear()
        OnTenant(Sub(v)
                     Assert.Equal({"Flat 1 : Palm Court | 1,300.00 | " & FormatDateTime(Start, DateFormat.ShortDate) & " | " & FormatDateTime(Ends, DateFormat.ShortDate),
                                   "Flat 1 : Palm Court | 1,200.00 | " & FormatDateTime(Start.AddYears(-1), DateFormat.ShortDate) & " | " & FormatDateTime(Start.AddDays(-1), DateFormat.ShortDate)}, Rows(v.DGV_RenewalHistory))
                     ' 1,200.00 + 1,300.00 = 2,500.00.
                     Assert.Equal("2,500.00", v.Txt_TotalRentPaid.Text)
                 End Sub)
        Assert.Empty(UI.Messages)
    End Sub

    <Fact>
    Public Sub SummaryReportShowsTheTenantAndRentRows()
        Register(Start)
        Dim Report As String = Nothing
        OnTenant(Sub(v)
                     ' Set up before Print; it captures the viewer's text and closes the report
                     ' form.
                     UI.When(Of Frm_Display_TenantSummaryReport)(Sub(r)
                                                                     Report = r.ReportViewer1.Text
                                                                     r.Close()
                                                                 End Sub)
                     v.TabControl_TenantData.SelectedTab = v.TabPage_Analysis
                     v.Btn_Print.PerformClick()
                 End Sub)
        ' Splits on either line ending and drops empty lines.
        Dim Lines As String() = Report.Split({vbCrLf, vbLf}, StringSplitOptions.RemoveEmptyEntries)
        Assert.Equal({"TenantName: John Okafor", "TenantSex: Male", "TenantAge: Age: 40", "TenantPhone: Phone: 0802", "TenantEmail: Email: john@example.com",
                      "TenantProfession: Profession: Engineer", "TenantOfficeName: Office Name: Acme"}, Lines.Take(7))
        ' Trimmed, because the office address comes from rich text.
        Assert.Equal("TenantOfficeAddress: Office Address: 5 Marina", Lines(7).Trim())
        Assert.Equal({"TenantMaritalStatus: Marital Status: Married", "TotalRentPaid: Total Rent Paid: 1,200.00", "[DataSetTenantSummary]"}, Lines.Skip(8).Take(3))
        ' One data row follows the dataset marker, with the amount unformatted and both dates in
        ' their full default text.
        Assert.Equal({"1 | Flat 1 : Palm Court | 1200 | " & Start.ToString() & " | " & Ends.ToString() & " | 1"}, Lines.Skip(11))
        Assert.Empty(UI.Messages)
    End Sub

    <Fact>
    Public Sub RegisterRefusesMissingOrWrongEntriesInTurnAndSavesNothing()
        Dim Cleaned As String = Nothing
        OnListing(Sub(l)
                      UI.When(Of Frm_NewTenant)(Sub(f)
                                                    ' Each press of Save after one more field is filled
                                                    ' adds exactly one message, so the list below
                                                    ' follows the form's order of checks.
                                                    f.Btn_Save.PerformClick()
                                                    f.Txt_TenantLastName.Text = "O'Brien" : f.Btn_Save.PerformClick()
                                                    f.Txt_TenantOtherNames.Text = "Kate" : f.Btn_Save.PerformClick()
                                                    ' A non-numeric age is refused; the blank age on the
                                                    ' next line passes and is turned into 0.
                                                    f.Cbo_TenantSex.SelectedItem = "Female" : f.Txt_TenantAge.Text = "forty" : f.Btn_Save.PerformClick()
                                                    f.Txt_TenantAge.Text = "" : f.Btn_Save.PerformClick()
                                                    f.Txt_TenantPhone.Text = "0805" : f.Btn_Save.PerformClick()
                                                    f.Txt_TenantProfession.Text = "Nurse" : f.Btn_Save.PerformClick()
                                                    f.Txt_TenantOfficeName.Text = "Clinic" : f.Btn_Save.PerformClick()
                                                    f.Rtx_TenantOfficeAddress.Text = "8 Ring Road" : f.Btn_Save.PerformClick()
                                                    ' The spouse fields stay disabled until Married is
                                                    ' chosen.
                                                    Assert.False(f.Txt_SpouseLastName.Enabled)
                                                    f.Cbo_TenantMaritalStatus.SelectedItem = "Married" : f.Btn_Save.PerformClick()
                                                    Assert.True(f.Txt_SpouseLastName.Enabled And f.Chk_SpouseIsKin.Enabled)
                                                    f.Txt_SpouseLastName.Text = "Bello" : f.Chk_SpouseIsKin.Checked = True
                                                    ' Ticking spouse-is-kin copies the spouse name, and
                                                    ' unticking clears it again.
                                                    Assert.Equal("Bello", f.Txt_NextofKinLastName.Text)
                                                    f.Chk_SpouseIsKin.Checked = False
                                                    Assert.Equal("", f.Txt_NextofKinLastName.Text)
                                                    ' Switching to Single disables the spouse fields, so
                                                    ' this save stops at the missing apartment.
                                                    f.Cbo_TenantMaritalStatus.SelectedItem = "Single" : f.Btn_Save.PerformClick()
                                                    Assert.False(f.Txt_SpouseLastName.Enabled)
                                                    ' Captures the cleaned values: O'Brien with the
                                                    ' apostrophe turned into a space, and the blank age
                                                    ' as 0.
                                                    Cleaned = f.Txt_TenantLastName.Text & "|" & f.Txt_TenantAge.Text
                                                    f.Tab_TenantData.SelectedTab = f.TabPage_Rent
                                                    ' A payment with no apartment chosen is refused
                                                    ' before its amounts are checked.
                                                    f.Txt_RentPaid.Text = "1200" : f.Btn_ProcessPayment.PerformClick()
                                                    f.Cbo_ApartmentProperty.SelectedItem = "Flat 1 : Palm Court"
                                                    ' The amounts are then checked in turn: rent that is
                                                    ' not a number, then an empty commission, then an
                                                    ' empty legal fee.
                                                    f.Txt_RentPaid.Text = "abc" : f.Btn_ProcessPayment.PerformClick()
                                                    f.Txt_RentPaid.Text = "1200" : f.Btn_ProcessPayment.PerformClick()
                                                    f.Txt_AgentCommission.Text = "0" : f.Btn_ProcessPayment.PerformClick()
                                                    ' None of the payment attempts added a row.
                                                    Assert.Equal(0, f.DGV_Rent.Rows.Cast(Of DataGridViewRow)().Count(Function(r) Not r.IsNewRow))
                                                    f.Tab_TenantData.SelectedTab = f.TabPage_Document
                                                    ' Add asks for a description first, then a location.
                                                    f.Btn_Add.PerformClick()
                                                    f.Txt_DocumentDescription.Text = "Lease" : f.Btn_Add.PerformClick()
                                                    Assert.Equal(0, f.DGV_Document.Rows.Cast(Of DataGridViewRow)().Count(Function(r) Not r.IsNewRow))
                                                    f.Btn_Close.PerformClick()
                                                End Sub)
                      l.Btn_New.PerformClick()
                  End Sub)
        Assert.Equal({"Enter tenant's last name!.", "Enter tenant's other names!.", "Select tenant sex from list!.", "Tenant's age must be a number!.",
                      "Enter tenant's phone number!.", "Enter tenant's current profession!.", "Enter tenant's office name!.", "Enter tenant's office address!.",
                      "Select tenant's marital status from list!.", "Enter spouse's last name!.", "Assign an apartment to tenant from the list!.",
                      "Select an apartment/property from the list!.", "Enter a numeruc value for rent paid!.", "Enter a numeruc value for agent's commission!.",
                      "Enter a numeruc value for legal fee!.", "Enter a description for the document!.", "Select or Enter document location!."}.Select(Function(m) "Invalid Entry: " & m), UI.Messages)
        Assert.Equal("O Brien|0", Cleaned)
        ' Nothing was saved, and the flat is still Vacant.
        Assert.Equal("0|Vacant", Db.Scalar("SELECT (SELECT count(*) FROM Tenant)||'|'||(SELECT Apartment_Status FROM Apartment)"))
    End Sub

    <Fact>
    Public Sub EditRefusesMissingOrWrongEntriesAndChangesNothing()
        Register(Start)
        OnTenant(Sub(v)
                     v.Btn_Edit.PerformClick()
                     ' Delete is off while editing.
                     Assert.False(v.Btn_Delete.Enabled)
                     v.Txt_TenantLastName.Text = "" : v.Btn_Save.PerformClick()
                     ' "4O" has a letter O, not a zero, so the age is refused.
                     v.Txt_TenantLastName.Text = "Okafor" : v.Txt_TenantAge.Text = "4O" : v.Btn_Save.PerformClick()
                     ' A phone made of one space counts as missing.
                     v.Txt_TenantAge.Text = "41" : v.Txt_SpousePhone.Text = " " : v.Btn_Save.PerformClick()
                     v.Txt_SpousePhone.Text = "0803" : v.Rtx_TenantOfficeAddress.Text = "" : v.Btn_Save.PerformClick()
                     v.TabControl_TenantData.SelectedTab = v.TabPage_Rent
                     v.Txt_RentPaid.Text = "" : v.Btn_ProcessPayment.PerformClick()
                     ' The refused payment added no row, and the registered payment stays.
                     Assert.Equal(1, v.DGV_Rent.Rows.Count)
                     Assert.True(v.Visible)
                 End Sub)
        Assert.Equal({"Invalid Entry: Enter tenant's last name!.", "Invalid Entry: Tenant's age must be a number!.", "Invalid Entry: Enter spouse's phone number!.",
                      "Invalid Entry: Enter tenant's office address!.", "Invalid Entry: Enter a numeruc value for rent paid!."}, UI.Messages)
        ' Age, phone and rent count are still as registered.
        Assert.Equal("40|0802|1", Db.Scalar("SELECT Tenant_Age||'|'||Tenant_Phone||'|'||(SELECT count(*) FROM Rent) FROM Tenant"))
    End Sub
End Class
