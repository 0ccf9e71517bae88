Imports System.IO
Imports OgaLandlord

' Agent jobs, each started from the launch pad's Agent menu as a user starts it.
Public Class AgentTests
    Inherits FormTest

    ' Registers an agent with one document through the program's New Agent form (answering No
    ' to "another?") and returns its Agent_ID.
    Private Shared Function RegisterAgent(ByVal Name As String) As Integer
        ' Uses the form's default instance and shows it directly, without a login or the agent
        ' listing, so no UI.When handler is needed before filling it in.
        Dim f As Frm_NewAgent = Forms.Frm_NewAgent
        f.Show()
        f.Txt_AgentCompanyName.Text = Name
        f.Rtx_AgentCompanyAddress.Text = "12 Marina Road, Lagos"
        f.Txt_AgentEmail.Text = "info@homes.ng"
        f.Txt_AgentContactPerson.Text = "Ada Obi"
        f.Txt_AgentContactPersonPosition.Text = "Manager"
        f.Txt_AgentOfficePhone.Text = "01-234"
        f.Txt_AgentMobilePhone.Text = "0803"
        f.Tab_TenantData.SelectedTab = f.TabPage_Document
        f.Txt_DocumentDescription.Text = "Licence"
        f.Txt_DocumentLocation.Text = "/docs/licence.pdf"
        ' Add moves the description and location into the document grid; Save then stores the
        ' agent with that grid row, which Documents later reads back as
        ' 'Licence=/docs/licence.pdf'.
        f.Btn_Add.PerformClick()
        f.Btn_Save.PerformClick()
        ' Save raises the 'Saved' and 'another agent?' messages; clearing them here means each
        ' test's message assertions cover only its own steps, as in the Assert.Empty checks.
        UI.Messages.Clear()
        ' With two agents of one name, Scalar returns just one of their IDs, so the duplicate-name
        ' test reads the newer ID with max(Agent_ID) instead of relying on this return.
        Return CInt(Db.Scalar("SELECT Agent_ID FROM Agent WHERE Agent_CompanyName = '" & Name & "'"))
    End Function

    ' An apartment of a new property "Main House", managed by the agent and let to a tenant whose
    ' rent paid the agent Commission. These rows go into the database directly.
    Private Shared Sub LetApartment(ByVal AgentID As Integer, ByVal Apartment As String, ByVal Commission As Integer)
        ' Each INSERT links to the row made just before it through last_insert_rowid(): the
        ' apartment to the property, the tenant to the apartment and the rent to the tenant, so
        ' the statements must stay in this order in one batch. Every call adds its own 'Main
        ' House' property. Apartment_Property holds the 'A1 : Main House' text that the agent view
        ' lists, and Agent_Commission is the amount the view totals, e.g. 7500 + 15000 shown as
        ' 22,500.00.
        Db.Scalar("INSERT INTO Property (Property_Name) VALUES ('Main House');" &
                  "INSERT INTO Apartment (Property_ID, Apartment_Name, Current_Rent, Rent_Duration, Agent_ID, Apartment_Status) VALUES (last_insert_rowid(), '" & Apartment & "', 150000, 'Yearly', " & AgentID & ", 'Occupied');" &
                  "INSERT INTO Tenant (Tenant_LastName, Apartment_ID) VALUES ('Eze', last_insert_rowid());" &
                  "INSERT INTO Rent (Tenant_ID, Rent_Paid, Rent_PaidOn, Tenancy_Start, Tenancy_End, Apartment_Property, Agent_Commission) " &
                  "VALUES (last_insert_rowid(), 150000, '2026-01-05 00:00:00', '2026-01-05 00:00:00', '2027-01-04 00:00:00', '" & Apartment & " : Main House', " & Commission & ")")
    End Sub

    ' Logs in, opens the agent listing from the launch pad menu and runs Handler on it; Back then
    ' closes the listing.
    Private Shared Sub OnListing(ByVal Handler As Action(Of Frm_AgentListing))
        ' The handler is registered before the click that opens the listing, so it runs once the
        ' listing is up; Back is pressed only if Handler has not already closed the listing, which
        ' returns the launch pad to its 'Issues Dashboard' status.
        UI.When(Of Frm_AgentListing)(Sub(l)
                                         Handler(l)
                                         If l.Visible Then l.Btn_Back.PerformClick()
                                     End Sub)
        ' LogIn, from FormTest, yields the logged-in launch pad; clicking its Agent picture opens
        ' the listing that the handler above waits for.
        UI.Click(LogIn().PicAgent)
    End Sub

    ' Opens the named agent from the listing and runs Handler on its View/Modify form; Close then
    ' closes the form if the handler left it open.
    Private Shared Sub OnAgent(ByVal Name As String, ByVal Handler As Action(Of Frm_ViewModifyAgent))
        OnListing(Sub(l)
                      ' Registered inside the listing handler and before Btn_View, so it catches
                      ' the View/Modify form that click opens; if the handler has already closed
                      ' the form, Close is skipped.
                      UI.When(Of Frm_ViewModifyAgent)(Sub(v)
                                                          Handler(v)
                                                          If v.Visible Then v.Btn_Close.PerformClick()
                                                      End Sub)
                      ' Selects the row whose first cell equals Name exactly; First throws if no
                      ' listed agent has that name, which fails the test at this step.
                      l.DGV_Agent.CurrentCell = l.DGV_Agent.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(0).Value) = Name).Cells(0)
                      l.Btn_View.PerformClick()
                  End Sub)
    End Sub

    Private Shared Function Texts(ByVal Grid As DataGridView, ByVal Format As Func(Of DataGridViewRow, String)) As String()
        ' Gives one string per grid row in the grid's display order, so assertions on it also
        ' check sorting.
        Return Grid.Rows.Cast(Of DataGridViewRow)().Select(Format).ToArray()
    End Function

    Private Shared Function Documents(ByVal AgentID As Integer) As Object
        ' group_concat joins the agent's 'description=location' pairs with commas into one value,
        ' or gives null when the agent has no documents; Module = 'AGENT' keeps out documents of
        ' other modules that share the same ID.
        Return Db.Scalar("SELECT group_concat(Document_Description || '=' || Document_Location) FROM Document WHERE Module = 'AGENT' AND Module_ID = " & AgentID)
    End Function

    <Fact>
    Public Sub ListingShowsAgentsByNameAndReturnsToTheDashboard()
        ' Zenith is registered first, so the expected 'Acme Realty', 'Zenith Homes' order shows
        ' that the listing sorts by name and not by entry order.
        RegisterAgent("Zenith Homes")
        RegisterAgent("Acme Realty")
        Dim Names() As String = Nothing
        Dim Status As String = ""
        OnListing(Sub(l)
                      Names = Texts(l.DGV_Agent, Function(r) CStr(r.Cells(0).Value))
                      ' Read inside the handler while the listing is open; after Back, the status
                      ' label returns to 'Issues Dashboard', which is checked below.
                      Status = Forms.Frm_LaunchPad.LblStatus.Text & "," & l.Btn_New.Enabled & "," & l.Btn_View.Enabled
                  End Sub)
        Assert.Equal({"Acme Realty", "Zenith Homes"}, Names)
        Assert.Equal("Agent Listing,True,True", Status)
        Assert.Equal("Issues Dashboard", Forms.Frm_LaunchPad.LblStatus.Text)
        Assert.Empty(UI.Messages)
    End Sub

    <Fact>
    Public Sub RegisterSavesTheAgentWithItsDocumentsAndListsIt()
        Dim Listed() As String = Nothing
        Dim ViewEnabled As Boolean = True
        OnListing(Sub(l)
                      ' Read before any agent exists: with an empty grid, View starts disabled,
                      ' while New stays enabled.
                      ViewEnabled = l.Btn_View.Enabled
                      UI.When(Of Frm_NewAgent)(Sub(n)
                                                   n.Txt_AgentCompanyName.Text = "Ade's Homes"
                                                   ' An RTF address with a bold run and an apostrophe
                                                   ' shows that the address is stored as RTF markup,
                                                   ' with the apostrophe turned into a space, just like
                                                   ' the one in the company name.
                                                   n.Rtx_AgentCompanyAddress.Rtf = "{\rtf1\ansi {\b 12 O'Hara} Road}"
                                                   n.Txt_AgentContactPerson.Text = "Ada Obi"
                                                   n.Txt_AgentOfficePhone.Text = "01-234"
                                                   n.Tab_TenantData.SelectedTab = n.TabPage_Document
                                                   n.Txt_DocumentDescription.Text = "Licence"
                                                   n.Txt_DocumentLocation.Text = "/docs/licence.pdf"
                                                   n.Btn_Add.PerformClick()
                                                   n.Txt_DocumentDescription.Text = "Agreement"
                                                   ' The apostrophe in this location is kept as typed,
                                                   ' unlike those in the name and address, as the
                                                   ' Documents check below shows.
                                                   n.Txt_DocumentLocation.Text = "/docs/O'Brien agreement.pdf"
                                                   n.Btn_Add.PerformClick()
                                                   n.Btn_Save.PerformClick()
                                               End Sub)
                      l.Btn_New.PerformClick()
                      Listed = Texts(l.DGV_Agent, Function(r) CStr(r.Cells(0).Value))
                  End Sub)
        Assert.False(ViewEnabled)
        ' 'Ade's Homes' comes back as 'Ade s Homes' in the message, the listing and the Agent row;
        ' the email left blank is stored as an empty string, which is why the lookup below matches
        ' Agent_EMail = ''.
        Assert.Equal({"Oga LandLord: New agent 'Ade s Homes' Saved", "OgaLandlord: Do you wish to register another agent?"}, UI.Messages)
        Assert.Equal({"Ade s Homes"}, Listed)
        Dim ID As Object = Db.Scalar("SELECT Agent_ID FROM Agent WHERE Agent_CompanyName = 'Ade s Homes' AND Agent_ContactPerson = 'Ada Obi' AND Agent_OfficePhone = '01-234' AND Agent_EMail = ''")
        Assert.StartsWith("{\rtf", CStr(Db.Scalar("SELECT Agent_CompanyAddress FROM Agent")))
        Assert.Contains("\b 12 O Hara\b0", CStr(Db.Scalar("SELECT Agent_CompanyAddress FROM Agent")))
        Assert.Equal("Licence=/docs/licence.pdf,Agreement=/docs/O'Brien agreement.pdf", Documents(CInt(ID)))
    End Sub

    <Fact>
    Public Sub RegisterLinksTheDocumentsToTheNewAgentWhenAnEarlierOneHasTheSameName()
        ' At this point only one 'Acme Realty' exists, so RegisterAgent's name lookup returns this
        ' agent's ID without ambiguity.
        Dim First As Integer = RegisterAgent("Acme Realty")
        RegisterAgent("Acme Realty")
        Dim Second As Integer = CInt(Db.Scalar("SELECT max(Agent_ID) FROM Agent"))
        Assert.NotEqual(First, Second)
        ' Each agent gets its own licence row, so the second registration must not attach its
        ' document to the earlier agent with the same name.
        Assert.Equal("Licence=/docs/licence.pdf", Documents(First))
        Assert.Equal("Licence=/docs/licence.pdf", Documents(Second))
    End Sub

    <Fact>
    Public Sub RegisterRefusesMissingEntriesAndYesLeavesABlankFormForAnother()
        Dim Left As String = ""
        OnListing(Sub(l)
                      UI.When(Of Frm_NewAgent)(Sub(n)
                                                   ' Each Save is clicked with exactly one required
                                                   ' entry still missing, so the messages below show
                                                   ' the order of the checks: name, address, contact
                                                   ' person, office phone. Email, position and mobile
                                                   ' phone are never filled, yet the save succeeds.
                                                   n.Btn_Save.PerformClick()
                                                   n.Txt_AgentCompanyName.Text = "Acme Realty"
                                                   n.Btn_Save.PerformClick()
                                                   n.Rtx_AgentCompanyAddress.Text = "12 Marina Road"
                                                   n.Btn_Save.PerformClick()
                                                   n.Txt_AgentContactPerson.Text = "Ada Obi"
                                                   n.Btn_Save.PerformClick()
                                                   n.Tab_TenantData.SelectedTab = n.TabPage_Document
                                                   ' Add is checked the same way, description before
                                                   ' location; the licence without a location is
                                                   ' refused, which is why no Document row is stored.
                                                   n.Btn_Add.PerformClick()
                                                   n.Txt_DocumentDescription.Text = "Licence"
                                                   n.Btn_Add.PerformClick()
                                                   n.Txt_AgentOfficePhone.Text = "01-234"
                                                   ' OK dismisses the Saved notice and Yes asks to
                                                   ' register another agent, so the form stays open
                                                   ' with its fields emptied, as the 'True||1' reading
                                                   ' shows.
                                                   UI.Answer(DialogResult.OK, DialogResult.Yes)
                                                   n.Btn_Save.PerformClick()
                                                   Left = n.Visible & "|" & n.Txt_AgentCompanyName.Text & n.Rtx_AgentCompanyAddress.Text & n.Txt_AgentOfficePhone.Text & "|" & n.DGV_Document.Rows.Count
                                                   n.Btn_Close.PerformClick()
                                               End Sub)
                      l.Btn_New.PerformClick()
                  End Sub)
        Assert.Equal({"Invalid Entry: Enter agency name!.", "Invalid Entry: Enter agency's office address!.", "Invalid Entry: Enter agency's contact person!.",
                      "Invalid Entry: Enter agent's office phone!.", "Invalid Entry: Enter a description for the document!.", "Invalid Entry: Select or Enter document location!.",
                      "Oga LandLord: New agent 'Acme Realty' Saved", "OgaLandlord: Do you wish to register another agent?"}, UI.Messages)
        Assert.Equal("True||1", Left)
        Assert.Equal(1L, Db.Scalar("SELECT count(*) FROM Agent"))
        Assert.Equal(0L, Db.Scalar("SELECT count(*) FROM Document"))
    End Sub

    <Fact>
    Public Sub ViewShowsTheAgentWithTheApartmentsItManagesAndItsCommission()
        Dim ID As Integer = RegisterAgent("Acme Realty")
        ' B2 is let before A1, yet the view lists A1 first, so the apartments grid is sorted by
        ' name; the commissions 7500 and 15000 add up to the 22,500.00 total.
        LetApartment(ID, "B2", 7500)
        LetApartment(ID, "A1", 15000)
        Dim Shown As New List(Of String)
        OnAgent("Acme Realty", Sub(v)
                                   Shown.Add(Forms.Frm_LaunchPad.LblStatus.Text)
                                   Shown.Add(v.Txt_AgentCompanyName.Text & "|" & v.Rtx_AgentCompanyAddress.Text.Trim() & "|" & v.Txt_AgentEmail.Text & "|" & v.Txt_AgentContactPerson.Text & "|" & v.Txt_AgentContactPersonPosition.Text & "|" & v.Txt_AgentOfficePhone.Text & "|" & v.Txt_AgentMobilePhone.Text)
                                   Shown.AddRange(Texts(v.DGV_Document, Function(r) r.Cells(0).Value & "=" & r.Cells(1).Value))
                                   Shown.AddRange(Texts(v.DGV_Apartments, Function(r) r.Cells(0).Value & "|" & r.Cells(1).Value & "|" & r.Cells(2).Value))
                                   Shown.Add(v.Txt_TotalCommissionReceived.Text)
                                   ' The form opens for viewing only: Edit and Delete are enabled,
                                   ' Save is disabled, and the text fields stay read-only until
                                   ' Edit is pressed.
                                   Shown.Add(v.Btn_Edit.Enabled & "," & v.Btn_Delete.Enabled & "," & v.Btn_Save.Enabled & "," & v.Txt_AgentCompanyName.ReadOnly & "," & v.Rtx_AgentCompanyAddress.ReadOnly)
                               End Sub)
        Assert.Equal({"View/Modify Agent (Acme Realty)", "Acme Realty|12 Marina Road, Lagos|info@homes.ng|Ada Obi|Manager|01-234|0803", "Licence=/docs/licence.pdf",
                      "A1 : Main House|Occupied|150,000.00 (Yearly)", "B2 : Main House|Occupied|150,000.00 (Yearly)", "22,500.00", "True,True,False,True,True"}, Shown)
        Assert.Empty(UI.Messages)
    End Sub

    <Fact>
    Public Sub EditAndSaveUpdatesTheAgentAndKeepsItsDocuments()
        Dim ID As Integer = RegisterAgent("Acme Realty")
        Dim Listed() As String = Nothing
        OnListing(Sub(l)
                      UI.When(Of Frm_ViewModifyAgent)(Sub(v)
                                                          v.Btn_Edit.PerformClick()
                                                          v.Txt_AgentCompanyName.Text = "Acme Realty Ltd"
                                                          ' Only the name, address and mobile phone change;
                                                          ' the contact person must survive the update, and
                                                          ' the apostrophe in the new RTF address is again
                                                          ' stored as a space.
                                                          v.Rtx_AgentCompanyAddress.Rtf = "{\rtf1\ansi {\b 3 Ade's} Close}"
                                                          v.Txt_AgentMobilePhone.Text = "0805"
                                                          v.Btn_Save.PerformClick()
                                                      End Sub)
                      l.DGV_Agent.CurrentCell = l.DGV_Agent.Rows(0).Cells(0)
                      l.Btn_View.PerformClick()
                      ' Read after View returns, so by then the listing has been refilled with the
                      ' new name.
                      Listed = Texts(l.DGV_Agent, Function(r) CStr(r.Cells(0).Value))
                  End Sub)
        Assert.Equal({"Oga LandLord: Agent 'Acme Realty Ltd' updated"}, UI.Messages)
        Assert.Equal({"Acme Realty Ltd"}, Listed)
        Assert.Equal("0805|Ada Obi", Db.Scalar("SELECT Agent_MobilePhone || '|' || Agent_ContactPerson FROM Agent WHERE Agent_CompanyName = 'Acme Realty Ltd' AND Agent_ID = " & ID))
        Assert.Contains("\b 3 Ade s\b0", CStr(Db.Scalar("SELECT Agent_CompanyAddress FROM Agent")))
        Assert.Equal("Licence=/docs/licence.pdf", Documents(ID))
    End Sub

    <Fact>
    Public Sub EditRefusesBlankRequiredEntriesAndChangesNothing()
        Dim ID As Integer = RegisterAgent("Acme Realty")
        Dim SaveStillEnabled As Boolean = False
        OnAgent("Acme Realty", Sub(v)
                                   v.Btn_Edit.PerformClick()
                                   ' A name made only of a space is refused just like an empty
                                   ' one.
                                   v.Txt_AgentCompanyName.Text = " "
                                   v.Btn_Save.PerformClick()
                                   v.Txt_AgentCompanyName.Text = "Acme Realty Ltd"
                                   v.Rtx_AgentCompanyAddress.Text = ""
                                   v.Btn_Save.PerformClick()
                                   v.Rtx_AgentCompanyAddress.Text = "3 Broad Street"
                                   v.Txt_AgentContactPerson.Text = ""
                                   v.Btn_Save.PerformClick()
                                   v.Txt_AgentContactPerson.Text = "Ada Obi"
                                   v.Txt_AgentOfficePhone.Text = ""
                                   v.Btn_Save.PerformClick()
                                   v.Tab_TenantData.SelectedTab = v.TabPage_Document
                                   v.Btn_Add.PerformClick()
                                   v.Txt_DocumentDescription.Text = "Agreement"
                                   v.Btn_Add.PerformClick()
                                   ' A visible form with Save still enabled shows that every
                                   ' refusal left the form in edit mode; since no save went
                                   ' through, the row and its licence stay as registered.
                                   SaveStillEnabled = v.Visible And v.Btn_Save.Enabled
                               End Sub)
        Assert.Equal({"Invalid Entry: Enter agency name!.", "Invalid Entry: Enter agency's office address!.", "Invalid Entry: Enter agency's contact person!.",
                      "Invalid Entry: Enter agent's office phone!.", "Invalid Entry: Enter a description for the document!.", "Invalid Entry: Select or Enter document location!."}, UI.Messages)
        Assert.True(SaveStillEnabled)
        Assert.Equal("Acme Realty|01-234", Db.Scalar("SELECT Agent_CompanyName || '|' || Agent_OfficePhone FROM Agent WHERE Agent_ID = " & ID))
        Assert.Equal("Licence=/docs/licence.pdf", Documents(ID))
    End Sub

    <Fact>
    Public Sub DeleteRemovesTheAgentAndItsDocuments()
        RegisterAgent("Acme Realty")
        Dim Listed As Integer = -1
        OnListing(Sub(l)
                      UI.When(Of Frm_ViewModifyAgent)(Sub(v)
                                                          ' The prepared Yes answers the delete question; the
                                                          ' agent and its documents are removed, and the
                                                          ' listing, read after View returns, shows no rows.
                                                          UI.Answer(DialogResult.Yes)
                                                          v.Btn_Delete.PerformClick()
                                                      End Sub)
                      l.DGV_Agent.CurrentCell = l.DGV_Agent.Rows(0).Cells(0)
                      l.Btn_View.PerformClick()
                      Listed = l.DGV_Agent.Rows.Count
                  End Sub)
        Assert.Equal({"OgaLandlord: Do you wish to delete agent 'Acme Realty'?", "OgaLandlord: Agent 'Acme Realty' and all related documents have been deleted successfully."}, UI.Messages)
        Assert.Equal(0, Listed)
        Assert.Equal(0L, Db.Scalar("SELECT count(*) FROM Agent"))
        Assert.Equal(0L, Db.Scalar("SELECT count(*) FROM Document"))
    End Sub

    <Fact>
    Public Sub DeleteIsRefusedWhileTheAgentHasRentalHistoryAndOnNo()
        Dim ID As Integer = RegisterAgent("Acme Realty")
        LetApartment(ID, "A1", 15000)
        OnAgent("Acme Realty", Sub(v)
                                   ' This first click has no Yes prepared, so it only asks the
                                   ' question and nothing is deleted; the second click, answered
                                   ' Yes, is refused because LetApartment gave the agent a Rent
                                   ' row.
                                   v.Btn_Delete.PerformClick()
                                   UI.Answer(DialogResult.Yes)
                                   v.Btn_Delete.PerformClick()
                               End Sub)
        Assert.Equal({"OgaLandlord: Do you wish to delete agent 'Acme Realty'?", "OgaLandlord: Do you wish to delete agent 'Acme Realty'?",
                      "OgaLandlord: Sorry agent 'Acme Realty' cannot be deleted due to existing rental history."}, UI.Messages)
        Assert.Equal(1L, Db.Scalar("SELECT count(*) FROM Agent"))
        ' A refused delete must also leave the agent's documents in place.
        Assert.Equal("Licence=/docs/licence.pdf", Documents(ID))
    End Sub

    <Fact>
    Public Sub DocumentsOpenAndAreAddedAndRemovedInEdit()
        Dim ID As Integer = RegisterAgent("Acme Realty")
        OnAgent("Acme Realty", Sub(v)
                                   v.Tab_TenantData.SelectedTab = v.TabPage_Document
                                   v.DGV_Document.CurrentCell = v.DGV_Document.Rows(0).Cells(0)
                                   ' Opens the selected row's location; Db.Opened lists the
                                   ' locations the program asked to open, here only the licence
                                   ' path.
                                   v.Btn_OpenDocument.PerformClick()
                                   v.Btn_Edit.PerformClick()
                                   v.Txt_DocumentDescription.Text = "Agreement"
                                   v.Txt_DocumentLocation.Text = "/docs/O'Brien agreement.pdf"
                                   v.Btn_Add.PerformClick()
                                   ' The user deletes the licence row (the grid allows it in edit mode).
                                   v.DGV_Document.Rows.RemoveAt(0)
                                   ' Save stores the grid as it now stands, so the removed licence
                                   ' row disappears from the Document table and only the added
                                   ' agreement remains.
                                   v.Btn_Save.PerformClick()
                               End Sub)
        Assert.Equal({"/docs/licence.pdf"}, Db.Opened())
        Assert.Equal({"Oga LandLord: Agent 'Acme Realty' updated"}, UI.Messages)
        Assert.Equal("Agreement=/docs/O'Brien agreement.pdf", Documents(ID))
    End Sub

    <Fact>
    Public Sub SummaryReportShowsTheAgentParametersAndItsApartments()
        Dim ID As Integer = RegisterAgent("Acme Realty")
        LetApartment(ID, "A1", 15000)
        Dim Report As String = ""
        OnAgent("Acme Realty", Sub(v)
                                   UI.When(Of Frm_Display_AgentSummaryReport)(Sub(r)
                                                                                  Report = r.ReportViewer1.Text
                                                                                  r.Close()
                                                                              End Sub)
                                   v.Tab_TenantData.SelectedTab = v.TabPage_Analysis
                                   v.Btn_Print.PerformClick()
                               End Sub)
        ' Several parameter values already carry their own label, hence 'Email: Email: ...'; the
        ' commission parameter arrives formatted as 15,000.00, while the Agent source row shows
        ' the raw rent 150000 and the duration.
        Assert.Equal({"CompanyName: Acme Realty", "CompanyAddress: 12 Marina Road, Lagos", "Email: Email: info@homes.ng", "ContactPerson: Contact Person: Ada Obi",
                      "Position: Contact Person's Position: Manager", "OfficePhone: Office Phone: 01-234", "MobilePhone: Mobile Phone: 0803",
                      "TotalCommissionReceived: Total Commission Received: 15,000.00", "[Agent]", "A1 : Main House | Occupied | 150000 | Yearly"},
                     Report.Split({vbCr, vbLf}, StringSplitOptions.RemoveEmptyEntries))
        Assert.Empty(UI.Messages)
    End Sub

    <Fact>
    Public Sub AfterTheTrialAgentsCanOnlyBeViewed()
        RegisterAgent("Acme Realty")
        ' Builds the 'dip' value as 40 days ago at 10:00, formatted ddMMyyhhmmss with each
        ' character preceded by 'A'; at 10 o'clock, the 12-hour hh gives the same digits as a
        ' 24-hour clock.
        Dim MadeDaysAgo As String = String.Concat(Format(Date.Today.AddDays(-40).AddHours(10), "ddMMyyhhmmss").Select(Function(c) "A" & c))
        Db.Scalar("UPDATE Parameters SET Parameter_Value = '" & MadeDaysAgo & "' WHERE Parameter_Name = 'dip'")
        Dim Buttons As String = ""
        OnListing(Sub(l)
                      Buttons = l.Btn_New.Enabled & "," & l.Btn_View.Enabled
                      UI.When(Of Frm_ViewModifyAgent)(Sub(v)
                                                          Buttons &= "|" & v.Txt_AgentCompanyName.Text & "," & v.Btn_Edit.Enabled & "," & v.Btn_Delete.Enabled & "," & v.Btn_Save.Enabled
                                                          v.Btn_Close.PerformClick()
                                                      End Sub)
                      l.DGV_Agent.CurrentCell = l.DGV_Agent.Rows(0).Cells(0)
                      l.Btn_View.PerformClick()
                  End Sub)
        ' Past the trial, the listing keeps View but disables New, and the View/Modify form opens
        ' with Edit, Delete and Save all disabled; a single Trial Mode notice is shown.
        Assert.Equal("False,True|Acme Realty,False,False,False", Buttons)
        Assert.Equal(1, UI.Messages.Count)
        Assert.StartsWith("Oga LandLord - Trial Mode: ", UI.Messages(0))
    End Sub
End Class
