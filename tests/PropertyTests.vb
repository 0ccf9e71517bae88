Imports System.IO
Imports System.Reflection
Imports OgaLandlord

' Property jobs, each started from the launch pad's Property menu as a user starts it.
Public Class PropertyTests
    Inherits FormTest

    ' Opens a launch pad menu and runs Handler on the listing it shows; Back then closes the listing.
    Private Shared Sub OnMenu(Of T As Form)(ByVal Menu As Func(Of Frm_LaunchPad, Control), ByVal Handler As Action(Of T))
        ' Reuses the launch pad if it is already showing, so helpers can run one after another in
        ' a test; otherwise it logs in first.
        Dim LaunchPad As Frm_LaunchPad = If(Forms.Frm_LaunchPad.Visible, Forms.Frm_LaunchPad, LogIn())
        ' The handler is set up before the menu is clicked, since that click opens the listing.
        ' After Handler, Btn_Back is looked up by name among the listing's own controls, so every
        ' listing used here needs a direct child of that name.
        UI.When(Of T)(Sub(l)
            Handler(l)
            UI.Click(CType(l.Controls("Btn_Back"), Button))
        End Sub)
        ' Menu picks the launch pad control to click, such as the Property picture.
        UI.Click(Menu(LaunchPad))
    End Sub

    Private Shared Sub OnListing(ByVal Handler As Action(Of Frm_PropertyListing))
        OnMenu(Of Frm_PropertyListing)(Function(p) p.PicProperty, Handler)
    End Sub

    ' Fills the New Property form (documents as description/location pairs) and saves it.
    Private Shared Sub Fill(ByVal f As Frm_NewProperty, ByVal Name As String, ByVal ParamArray Docs() As String)
        ' The cost goes in without separators; the view form later shows it as 5,000,000.00.
        f.Txt_PropertyName.Text = Name
        f.Rtx_PropertyAddress.Text = "1 Marina Road"
        f.Rtx_PropertyDescription.Text = "Block of flats"
        ' Thirty months before today, which the analysis tab reports as a property age of 2.5
        ' years.
        f.DTP_AcquisitionDate.Value = Today.AddMonths(-30)
        f.Txt_AcquisitionCost.Text = "5000000"
        f.TabControl1.SelectedTab = f.TabPage_Document
        ' Docs is read in pairs, description then location, and each pair is added to the grid
        ' before the single Save. An odd count makes the last Docs(i + 1) run past the end and
        ' throw.
        For i As Integer = 0 To Docs.Length - 1 Step 2
            f.Txt_DocumentDescription.Text = Docs(i)
            f.Txt_DocumentLocation.Text = Docs(i + 1)
            f.Btn_Add.PerformClick()
        Next
        f.Btn_Save.PerformClick()
    End Sub

    ' Registers one property through Property menu -> New, answering No to "another?".
    Private Shared Sub Register(ByVal Name As String, ByVal ParamArray Docs() As String)
        OnListing(Sub(l)
            UI.When(Of Frm_NewProperty)(Sub(f) Fill(f, Name, Docs))
            ' The two answers match the two questions Save raises: OK for the saved notice, then
            ' No to registering another, which closes the New Property form.
            UI.Answer(DialogResult.OK, DialogResult.No)
            l.Btn_New.PerformClick()
        End Sub)
    End Sub

    ' Opens the named property from the listing; Handler must close its View/Modify form.
    Private Shared Sub View(ByVal Name As String, ByVal Handler As Action(Of Frm_ViewModifyProperty))
        OnListing(Sub(l)
            ' First throws if no row's first cell equals Name. With two properties of the same
            ' name, the top row is taken.
            l.DGV_Property.CurrentCell = l.DGV_Property.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(0).Value) = Name).Cells(0)
            UI.When(Of Frm_ViewModifyProperty)(Handler)
            l.Btn_View.PerformClick()
        End Sub)
    End Sub

    ' Clicks a grid row as a user does: makes it current and raises Click and CellClick.
    Private Shared Sub ClickRow(ByVal Grid As DataGridView, ByVal Row As Integer)
        ' Column 1 is used both for the current cell and for the event. Click and CellClick are
        ' both raised, as a real click raises both, so handlers on either are reached.
        Grid.CurrentCell = Grid.Rows(Row).Cells(1)
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Grid, {EventArgs.Empty})
        GetType(DataGridView).GetMethod("OnCellClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Grid, {New DataGridViewCellEventArgs(1, Row)})
    End Sub

    Private Shared Function Texts(ByVal Grid As DataGridView, ByVal Column As Integer) As IEnumerable(Of String)
        ' The result is lazy and reads the grid each time it is enumerated, so a ToList taken
        ' after a change sees the new rows.
        Return Grid.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(Column).Value))
    End Function

    Private Shared Sub AddJob(ByVal v As Frm_ViewModifyProperty, ByVal Type As String, ByVal Status As String, ByVal Summary As String, ByVal Cost As String)
        v.TabControl1.SelectedTab = v.TabPage_Maintenance
        v.Cbo_MaintType.Text = Type
        v.Cbo_MaintJobStatus.Text = Status
        v.Txt_JobSummary.Text = Summary
        ' Details go in as RTF with the summary in bold, so saved details can be checked for the
        ' bold markup.
        v.Rtx_JobDetails.Rtf = "{\rtf1\ansi {\b " & Summary & "} in the owner's flat}"
        v.Txt_JobExecutor.Text = "Bayo Works"
        v.Txt_JobExecutorPhone.Text = "0803"
        v.Txt_JobCost.Text = Cost
        ' Add/Update puts the job into the jobs grid; each test then saves the property to store
        ' it.
        v.Btn_AddUpdateJob.PerformClick()
    End Sub

    ' Through the Agent, Apartment and Tenant menus: an agent; in Zeta Court "Flat 1" (50,000
    ' Monthly) and "Flat 2" (1,000,000 Yearly); a tenant in Flat 1 whose first payment is rent
    ' 600,000, commission 60,000 and legal fee 30,000.
    Private Shared Sub LetFlats()
        ' Messages are cleared at both ends, so the caller's assertions see only what comes after
        ' the letting. In between, the four save notices are checked.
        UI.Messages.Clear()
        OnMenu(Of Frm_AgentListing)(Function(p) p.PicAgent, Sub(l)
            UI.When(Of Frm_NewAgent)(Sub(a)
                a.Txt_AgentCompanyName.Text = "Ace Agents"
                a.Rtx_AgentCompanyAddress.Text = "2 Allen Avenue"
                a.Txt_AgentContactPerson.Text = "Ade"
                a.Txt_AgentOfficePhone.Text = "0701"
                a.Btn_Save.PerformClick()
            End Sub)
            ' OK for the saved notice, then No to adding another agent.
            UI.Answer(DialogResult.OK, DialogResult.No)
            l.Btn_New.PerformClick()
        End Sub)
        OnMenu(Of Frm_ApartmentListing)(Function(p) p.PicApartment, Sub(l)
            UI.When(Of Frm_NewApartment)(Sub(a)
                ' One New Apartment form takes both flats. Answering Yes after Flat 1 keeps it
                ' open for Flat 2, and No after Flat 2 closes it.
                For Each Flat As String() In {({"Flat 1", "50000", "Monthly"}), ({"Flat 2", "1000000", "Yearly"})}
                    a.Cbo_Property.SelectedItem = "Zeta Court"
                    a.Txt_ApartmentName.Text = Flat(0)
                    a.Rtx_ApartmentDescription.Text = "Two bedrooms"
                    a.Txt_Rent.Text = Flat(1)
                    a.Cbo_RentDuration.SelectedItem = Flat(2)
                    a.Cbo_Agent.SelectedItem = "Ace Agents"
                    UI.Answer(DialogResult.OK, If(Flat(0) = "Flat 1", DialogResult.Yes, DialogResult.No))
                    a.Btn_Save.PerformClick()
                Next
            End Sub)
            l.Btn_New.PerformClick()
        End Sub)
        OnMenu(Of Frm_TenantListing)(Function(p) p.PicTenant, Sub(l)
            UI.When(Of Frm_NewTenant)(Sub(t)
                t.Txt_TenantLastName.Text = "Okafor"
                t.Txt_TenantOtherNames.Text = "Chidi"
                t.Cbo_TenantSex.SelectedItem = "Male"
                t.Txt_TenantPhone.Text = "0802"
                t.Txt_TenantProfession.Text = "Engineer"
                t.Txt_TenantOfficeName.Text = "Works Ltd"
                t.Rtx_TenantOfficeAddress.Text = "3 Ring Road"
                t.Cbo_TenantMaritalStatus.SelectedItem = "Single"
                t.Tab_TenantData.SelectedTab = t.TabPage_Rent
                ' The tenant goes into Flat 1, so Flat 2 stays vacant.
                t.Cbo_ApartmentProperty.SelectedItem = "Flat 1 : Zeta Court"
                t.Txt_RentPaid.Text = "600000"
                t.Txt_AgentCommission.Text = "60000"
                t.Txt_LegalFee.Text = "30000"
                ' The payment is processed before Save. These three amounts are what the analysis
                ' later reports as rent received, agent commission and legal fee.
                t.Btn_ProcessPayment.PerformClick()
                UI.Answer(DialogResult.OK, DialogResult.No)
                t.Btn_Save.PerformClick()
            End Sub)
            l.Btn_New.PerformClick()
        End Sub)
        ' Only messages ending in "Saved" are compared, so other prompts raised along the way do
        ' not affect this check.
        Assert.Equal(New String() {"Oga LandLord: New agent 'Ace Agents' Saved", "Oga LandLord: 'Flat 1: Zeta Court' Saved", "Oga LandLord: 'Flat 2: Zeta Court' Saved", "Oga LandLord: New tenant 'Chidi Okafor' Saved"},
                     UI.Messages.Where(Function(m) m.EndsWith("Saved")))
        UI.Messages.Clear()
    End Sub

    Private Shared Function Count(ByVal Table As String, Optional ByVal Where As String = "1") As Long
        ' Table and condition go into the SQL as text. The default condition 1 is always true, so
        ' the whole table is counted.
        Return CLng(Db.Scalar("SELECT Count(*) FROM " & Table & " WHERE " & Where))
    End Function

    <Fact>
    Public Sub ListingShowsPropertiesByNameAndRegistersAnother()
        OnListing(Sub(l)
            ' The listing starts empty with View disabled, as there is no row to view.
            Assert.Equal(0, l.DGV_Property.Rows.Count)
            Assert.False(l.Btn_View.Enabled)
            Assert.Equal("Property Listing", Forms.Frm_LaunchPad.LblStatus.Text)
            UI.When(Of Frm_NewProperty)(Sub(f)
                Fill(f, "Zeta Court")
                Assert.True(f.Visible)
                Assert.Equal("", f.Txt_PropertyName.Text)
                Fill(f, "Alpha House")
            End Sub)
            ' Answers in order: OK and Yes for Zeta Court, which keeps the form open and cleared
            ' for another property, then OK and No for Alpha House, which closes it.
            UI.Answer(DialogResult.OK, DialogResult.Yes, DialogResult.OK, DialogResult.No)
            l.Btn_New.PerformClick()
            Assert.True(l.Visible)
            ' The listing is refreshed on return and sorted by name, so Alpha House comes first
            ' though it was saved second.
            Assert.Equal({"Alpha House", "Zeta Court"}, Texts(l.DGV_Property, 0))
            Assert.True(l.Btn_View.Enabled)
        End Sub)
        ' Leaving the listing puts the launch pad status back on the dashboard.
        Assert.Equal("Issues Dashboard", Forms.Frm_LaunchPad.LblStatus.Text)
        Assert.Equal(2L, Count("Property"))
    End Sub

    <Fact>
    Public Sub RegisterSavesThePropertyAndItsDocuments()
        Register("Zeta Court", "Deed", "/docs/deed.pdf", "Survey", "/docs/survey.pdf")
        Assert.Equal({"Oga LandLord: 'Zeta Court' Saved", "OgaLandlord: Do you wish to register another property?"}, UI.Messages)
        ' The cost text 5000000 is stored as a number.
        Assert.Equal(5000000D, CDec(Db.Scalar("SELECT Acquisition_Cost FROM Property WHERE Property_Name = 'Zeta Court'")))
        Assert.Equal(Today.AddMonths(-30), CDate(Db.Scalar("SELECT Acquisition_Date FROM Property")).Date)
        Assert.Contains("1 Marina Road", CStr(Db.Scalar("SELECT Property_Address FROM Property")))
        ' Documents are tied to the property through Module 'PROPERTY' and its Property_ID, and
        ' are expected in the order they were added.
        Assert.Equal("Deed|/docs/deed.pdf;Survey|/docs/survey.pdf", Db.Scalar("SELECT group_concat(Document_Description || '|' || Document_Location, ';') FROM Document WHERE Module = 'PROPERTY' AND Module_ID = (SELECT Property_ID FROM Property)"))
        ' a second property of the same name gets its own document, its path as chosen
        Register("Zeta Court", "Lease", "/docs/O'Brien lease.pdf")
        ' Max(Property_ID) picks the second registration, so a duplicate name is allowed and gets
        ' its own ID. The apostrophe in the path is kept as typed.
        Assert.Equal("Lease|/docs/O'Brien lease.pdf", Db.Scalar("SELECT group_concat(Document_Description || '|' || Document_Location, ';') FROM Document WHERE Module_ID = (SELECT Max(Property_ID) FROM Property)"))
    End Sub

    <Fact>
    Public Sub FormattedAddressAndDescriptionAreSavedWithTheirFormatting()
        OnListing(Sub(l)
            UI.When(Of Frm_NewProperty)(Sub(f)
                f.Txt_PropertyName.Text = "Zeta Court"
                f.Rtx_PropertyAddress.Text = "1 Marina Road"
                f.Rtx_PropertyDescription.Rtf = "{\rtf1\ansi {\b O'Hara} block}"
                f.Txt_AcquisitionCost.Text = "5000000"
                f.Btn_Save.PerformClick()
            End Sub)
            UI.Answer(DialogResult.OK, DialogResult.No)
            l.Btn_New.PerformClick()
        End Sub)
        ' The description is stored as RTF with its bold markup, and its apostrophe comes back as
        ' a space.
        Assert.Contains("\b O Hara\b0", CStr(Db.Scalar("SELECT Property_Description FROM Property")))
        View("Zeta Court", Sub(v)
            v.Btn_Edit.PerformClick()
            v.Rtx_PropertyAddress.Rtf = "{\rtf1\ansi {\b 9 O'Hara} Street}"
            v.Btn_Save.PerformClick()
        End Sub)
        ' The edited address is stored the same way, as RTF with its apostrophe turned into a
        ' space.
        Assert.Contains("\b 9 O Hara\b0", CStr(Db.Scalar("SELECT Property_Address FROM Property")))
    End Sub

    <Fact>
    Public Sub RegisterRefusesMissingEntries()
        OnListing(Sub(l)
            UI.When(Of Frm_NewProperty)(Sub(f)
                ' Each Save stops at the first empty field, in the order name, address,
                ' description, cost, so filling one field per click gives one message each. A cost
                ' that is not a number counts as missing.
                f.Btn_Save.PerformClick()
                f.Txt_PropertyName.Text = "O'Hara Court"
                f.Btn_Save.PerformClick()
                f.Rtx_PropertyAddress.Text = "1 Marina Road"
                f.Btn_Save.PerformClick()
                f.Rtx_PropertyDescription.Text = "Flats"
                f.Txt_AcquisitionCost.Text = "a lot"
                f.Btn_Save.PerformClick()
                ' The refused saves have already replaced the apostrophe in the name with a space.
                Assert.Equal("O Hara Court", f.Txt_PropertyName.Text)
                f.TabControl1.SelectedTab = f.TabPage_Document
                ' Add checks the description before the location.
                f.Btn_Add.PerformClick()
                f.Txt_DocumentDescription.Text = "Deed"
                f.Btn_Add.PerformClick()
                Assert.Equal(1, f.DGV_Document.Rows.Count)
                ' Close leaves without saving, so no property row is created.
                f.Btn_Close.PerformClick()
            End Sub)
            l.Btn_New.PerformClick()
        End Sub)
        Assert.Equal({"Enter property name!.", "Enter property address!.", "Enter property description!.", "Enter acquisition cost!.",
                      "Enter a description for the document!.", "Select or Enter document location!."}.Select(Function(m) "Invalid Entry: " & m), UI.Messages)
        Assert.Equal(0L, Count("Property"))
    End Sub

    <Fact>
    Public Sub ViewShowsThePropertyLocked()
        Register("Zeta Court", "Deed", "/docs/deed.pdf")
        View("Zeta Court", Sub(v)
            Assert.Equal("View/Modify Property (Zeta Court)", Forms.Frm_LaunchPad.LblStatus.Text)
            Assert.Equal("Zeta Court", v.Txt_PropertyName.Text)
            Assert.Equal("1 Marina Road", v.Rtx_PropertyAddress.Text.Trim())
            Assert.Equal("Block of flats", v.Rtx_PropertyDescription.Text.Trim())
            Assert.Equal(Today.AddMonths(-30), v.DTP_AcquisitionDate.Value.Date)
            ' The cost shows with thousands separators and two decimals.
            Assert.Equal("5,000,000.00", v.Txt_AcquisitionCost.Text)
            Assert.Equal({"Deed"}, Texts(v.DGV_Document, 0))
            Assert.Equal({"/docs/deed.pdf"}, Texts(v.DGV_Document, 1))
            ' The form opens read-only: fields locked, Save off, Edit and Delete on.
            Assert.True(v.Txt_PropertyName.ReadOnly AndAlso v.Rtx_PropertyAddress.ReadOnly AndAlso v.Txt_AcquisitionCost.ReadOnly AndAlso Not v.DTP_AcquisitionDate.Enabled)
            Assert.False(v.Btn_Save.Enabled)
            Assert.True(v.Btn_Edit.Enabled AndAlso v.Btn_Delete.Enabled)
            v.Btn_Close.PerformClick()
        End Sub)
        ' Skip(2) passes over the two messages from registering; viewing adds none.
        Assert.Empty(UI.Messages.Skip(2))
    End Sub

    <Fact>
    Public Sub EditAndSaveUpdatesTheProperty()
        Register("Zeta Court", "Deed", "/docs/deed.pdf")
        View("Zeta Court", Sub(v)
            v.Btn_Edit.PerformClick()
            Assert.False(v.Txt_PropertyName.ReadOnly)
            v.Txt_PropertyName.Text = "Zeta Towers"
            v.Rtx_PropertyAddress.Text = "9 Broad Street"
            ' A cost typed with separators and decimals is accepted and stored as 6500000.
            v.Txt_AcquisitionCost.Text = "6,500,000.00"
            v.DTP_AcquisitionDate.Value = New Date(2019, 5, 4)
            v.Btn_Save.PerformClick()
        End Sub)
        Assert.Equal({"Oga LandLord: 'Zeta Towers' updated"}, UI.Messages.Skip(2))
        Assert.Equal("Zeta Towers", Db.Scalar("SELECT Property_Name FROM Property"))
        Assert.Equal(6500000D, CDec(Db.Scalar("SELECT Acquisition_Cost FROM Property")))
        Assert.Equal(New Date(2019, 5, 4), CDate(Db.Scalar("SELECT Acquisition_Date FROM Property")).Date)
        ' Saving keeps a single row for the existing document rather than adding it again.
        Assert.Equal(1L, Count("Document", "Module = 'PROPERTY' AND Document_Location = '/docs/deed.pdf'"))
        View("Zeta Towers", Sub(v)
            Assert.Equal("9 Broad Street", v.Rtx_PropertyAddress.Text.Trim())
            Assert.Equal("6,500,000.00", v.Txt_AcquisitionCost.Text)
            Assert.Equal(1, v.DGV_Document.Rows.Count)
            v.Btn_Close.PerformClick()
        End Sub)
    End Sub

    <Fact>
    Public Sub DeleteAsksThenRemovesThePropertyWithItsDocumentsAndJobs()
        Register("Zeta Court", "Deed", "/docs/deed.pdf")
        View("Zeta Court", Sub(v)
            v.Btn_Edit.PerformClick()
            ' One property job is added and saved, so the delete has both a document and a job to
            ' remove.
            AddJob(v, "Preventive", "Not Started", "Paint hall", "100000")
            v.Btn_Save.PerformClick()
        End Sub)
        UI.Messages.Clear()
        OnListing(Sub(l)
            UI.When(Of Frm_ViewModifyProperty)(Sub(v)
                ' Answering No leaves the property in place; Yes then deletes it.
                UI.Answer(DialogResult.No)
                v.Btn_Delete.PerformClick()
                Assert.Equal(1L, Count("Property"))
                UI.Answer(DialogResult.Yes)
                v.Btn_Delete.PerformClick()
            End Sub)
            l.Btn_View.PerformClick()
            ' Back on the listing, the grid is empty and View is disabled again.
            Assert.Equal(0, l.DGV_Property.Rows.Count)
            Assert.False(l.Btn_View.Enabled)
        End Sub)
        Assert.Equal({"OgaLandlord: Do you wish to delete 'Zeta Court'?", "OgaLandlord: Do you wish to delete 'Zeta Court'?",
                      "OgaLandlord: 'Zeta Court' and all related documents/jobs have been deleted successfully."}, UI.Messages)
        ' The property, its document and its job are all gone.
        Assert.Equal(0L, Count("Property") + Count("Document") + Count("Maintenance"))
    End Sub

    <Fact>
    Public Sub DeleteIsRefusedWhileApartmentsAreLinked()
        Register("Zeta Court")
        LetFlats()
        View("Zeta Court", Sub(v)
            ' Yes is given, but the delete is refused because Flat 1 and Flat 2 refer to this
            ' property, and the form stays open for Close.
            UI.Answer(DialogResult.Yes)
            v.Btn_Delete.PerformClick()
            v.Btn_Close.PerformClick()
        End Sub)
        Assert.Equal({"OgaLandlord: Do you wish to delete 'Zeta Court'?", "OgaLandlord: Sorry property 'Zeta Court' cannot be deleted as it is linked to apartments."}, UI.Messages)
        Assert.Equal(1L, Count("Property"))
    End Sub

    <Fact>
    Public Sub MaintenanceJobsAreAddedUpdatedRemovedThenSaved()
        Register("Zeta Court")
        View("Zeta Court", Sub(v)
            v.Btn_Edit.PerformClick()
            AddJob(v, "Preventive", "Not Started", "Paint hall", "100000")
            AddJob(v, "Breakdown", "On Going", "Fix roof", "250000")
            AddJob(v, "Breakdown", "On Going", "Mend gate", "40000")
            Assert.Equal(3, v.DGV_Jobs.Rows.Count)
            v.Btn_Save.PerformClick()
        End Sub)
        Assert.Equal(3L, Count("Maintenance", "Module = 'PROPERTY'"))
        View("Zeta Court", Sub(v)
            ' RowOf looks the summary up in column 1 each time it is called, so it still finds the
            ' right row after the grid changes.
            Dim RowOf As Func(Of String, Integer) = Function(Summary) Texts(v.DGV_Jobs, 1).ToList().IndexOf(Summary)
            v.Btn_Edit.PerformClick()
            v.TabControl1.SelectedTab = v.TabPage_Maintenance
            ' Clicking a job loads its fields into the editors. The apostrophe in the stored
            ' details has become a space, and the cost is formatted.
            ClickRow(v.DGV_Jobs, RowOf("Paint hall"))
            Assert.Equal("Preventive", v.Cbo_MaintType.Text)
            Assert.Equal("Paint hall in the owner s flat", v.Rtx_JobDetails.Text.Trim())
            Assert.Equal("100,000.00", v.Txt_JobCost.Text)
            v.Cbo_MaintJobStatus.Text = "Completed"
            v.Txt_JobCost.Text = "120000"
            ' With a row selected, Add/Update changes that job in place, so its status cell now
            ' reads Completed.
            v.Btn_AddUpdateJob.PerformClick()
            Assert.Equal("Completed", v.DGV_Jobs.Rows(RowOf("Paint hall")).Cells(0).Value)
            ' the user removes a job with the Delete key
            ClickRow(v.DGV_Jobs, RowOf("Fix roof"))
            ' ProcessDeleteKey is DataGridView's protected handler for the Delete key, called
            ' through reflection as a key press would call it.
            GetType(DataGridView).GetMethod("ProcessDeleteKey", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(v.DGV_Jobs, {Keys.Delete})
            Assert.Equal(2, v.DGV_Jobs.Rows.Count)
            v.Btn_Save.PerformClick()
        End Sub)
        ' Sorted by summary descending, Paint hall comes before Mend gate. Fix roof is gone, and
        ' the paint job carries its new status and its cost of 120000.
        Assert.Equal("Completed|Paint hall|120000|Bayo Works;On Going|Mend gate|40000|Bayo Works", Db.Scalar("SELECT group_concat(Job_Status || '|' || Job_Summary || '|' || Job_Cost || '|' || Job_Executor, ';') FROM (SELECT * FROM Maintenance WHERE Module = 'PROPERTY' ORDER BY Job_Summary DESC)"))
        Assert.Contains("\b Mend gate\b0", CStr(Db.Scalar("SELECT Job_Details FROM Maintenance WHERE Job_Summary = 'Mend gate'")))
        View("Zeta Court", Sub(v)
            Assert.Equal(2, v.DGV_Jobs.Rows.Count)
            ' The maintenance cost is the sum of the remaining jobs: 120,000 + 40,000 =
            ' 160,000.00.
            Assert.Equal("160,000.00", v.Txt_PropertyMaintenanceCost.Text)
            v.Btn_Close.PerformClick()
        End Sub)
        ' One update message per Save; the first two messages, from registering, are skipped.
        Assert.Equal({"Oga LandLord: 'Zeta Court' updated", "Oga LandLord: 'Zeta Court' updated"}, UI.Messages.Skip(2))
    End Sub

    <Fact>
    Public Sub JobRowsDeletedByKeyboardAfterAnAddOrTwoAtOnceTakeTheirOwnJobs()
        Register("Zeta Court")
        View("Zeta Court", Sub(v)
            Dim Press As Action(Of String, Keys) = Sub(Method, Key) GetType(DataGridView).GetMethod(Method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(v.DGV_Jobs, {Key})
            v.Btn_Edit.PerformClick()
            ' Rows after the adds: 0 Paint hall, 1 Fix roof, 2 Mend gate, 3 Clean tank, 4 Cut
            ' grass.
            For Each Summary As String In {"Paint hall", "Fix roof", "Mend gate", "Clean tank", "Cut grass"}
                AddJob(v, "Preventive", "Not Started", Summary, "1000")
            Next
            ' right after the adds the user arrows from the first row to "Fix roof" and deletes it
            v.DGV_Jobs.CurrentCell = v.DGV_Jobs.Rows(0).Cells(1)
            Press("ProcessDownKey", Keys.Down)
            Press("ProcessDeleteKey", Keys.Delete)
            ' then clicks "Clean tank", takes "Cut grass" in with Shift+Down and deletes both
            ClickRow(v.DGV_Jobs, 2)
            ' With Fix roof gone, Clean tank is row 2. Shift+Down extends the selection to Cut
            ' grass, and Delete removes both selected rows.
            Press("ProcessDownKey", Keys.Shift Or Keys.Down)
            Press("ProcessDeleteKey", Keys.Delete)
            Assert.Equal({"Paint hall", "Mend gate"}, Texts(v.DGV_Jobs, 1))
            v.Btn_Save.PerformClick()
        End Sub)
        ' Only the two kept jobs are stored.
        Assert.Equal("Mend gate;Paint hall", Db.Scalar("SELECT group_concat(Job_Summary, ';') FROM (SELECT Job_Summary FROM Maintenance ORDER BY Job_Summary)"))
    End Sub

    <Fact>
    Public Sub AJobLookedAtOnOnePropertyStaysWithThatProperty()
        Register("Alpha House")
        Register("Zeta Court")
        View("Alpha House", Sub(v)
            v.Btn_Edit.PerformClick()
            AddJob(v, "Preventive", "Completed", "Paint hall", "100000")
            AddJob(v, "Preventive", "Completed", "Mend gate", "40000")
            v.Btn_Save.PerformClick()
        End Sub)
        View("Alpha House", Sub(v)
            v.TabControl1.SelectedTab = v.TabPage_Maintenance
            ' A job row of Alpha House is selected, and the form is closed without saving.
            ClickRow(v.DGV_Jobs, 0)
            v.Btn_Close.PerformClick()
        End Sub)
        View("Zeta Court", Sub(v)
            v.Btn_Edit.PerformClick()
            AddJob(v, "Breakdown", "On Going", "Fix roof", "250000")
            ' Zeta Court's grid holds only its new job. The save below stores that job under Zeta
            ' Court and leaves Alpha House's two jobs as they were.
            Assert.Equal({"Fix roof"}, Texts(v.DGV_Jobs, 1))
            v.Btn_Save.PerformClick()
        End Sub)
        ' The join matches Module_ID to Property_ID; every job here is a property job.
        Assert.Equal("Alpha House|Mend gate;Alpha House|Paint hall;Zeta Court|Fix roof", Db.Scalar("SELECT group_concat(n, ';') FROM (SELECT Property_Name || '|' || Job_Summary AS n FROM Maintenance INNER JOIN Property ON Property_ID = Module_ID ORDER BY n)"))
    End Sub

    <Fact>
    Public Sub JobDocumentAndSaveEntriesAreChecked()
        Register("Zeta Court")
        UI.Messages.Clear()
        View("Zeta Court", Sub(v)
            v.Btn_Edit.PerformClick()
            v.TabControl1.SelectedTab = v.TabPage_Maintenance
            ' Each Add/Update click stops at the first missing field, in the order type, status,
            ' summary, details, executor, cost. The cost is never filled, so no job is added.
            v.Btn_AddUpdateJob.PerformClick()
            v.Cbo_MaintType.Text = "Breakdown"
            v.Btn_AddUpdateJob.PerformClick()
            v.Cbo_MaintJobStatus.Text = "On Going"
            v.Btn_AddUpdateJob.PerformClick()
            v.Txt_JobSummary.Text = "Fix roof"
            v.Btn_AddUpdateJob.PerformClick()
            v.Rtx_JobDetails.Text = "Leaks"
            v.Btn_AddUpdateJob.PerformClick()
            v.Txt_JobExecutor.Text = "Bayo Works"
            v.Btn_AddUpdateJob.PerformClick()
            Assert.Equal(0, v.DGV_Jobs.Rows.Count)
            v.TabControl1.SelectedTab = v.TabPage_Document
            ' The document tab checks the description, then the location; neither Add succeeds.
            v.Btn_Add.PerformClick()
            v.Txt_DocumentDescription.Text = "Deed"
            v.Btn_Add.PerformClick()
            Assert.Equal(0, v.DGV_Document.Rows.Count)
            v.TabControl1.SelectedTab = v.TabPage_BasicData
            v.Txt_PropertyName.Text = ""
            ' Save checks the name first. With the name restored, the non-numeric cost is refused.
            v.Btn_Save.PerformClick()
            v.Txt_PropertyName.Text = "Zeta Court"
            v.Txt_AcquisitionCost.Text = "a lot"
            v.Btn_Save.PerformClick()
            v.Btn_Close.PerformClick()
        End Sub)
        Assert.Equal({"Select maintenance type from the list!.", "Select current status of job from the list!.", "Enter job summary!.", "Enter job details!.",
                      "Enter job executor's name!.", "Enter job cost!.", "Enter a description for the document!.", "Select or Enter document location!.",
                      "Enter property name!.", "Enter acquisition cost!."}.Select(Function(m) "Invalid Entry: " & m), UI.Messages)
        ' Closing after the refused saves stores nothing, so the cost is still the registered one.
        Assert.Equal(5000000D, CDec(Db.Scalar("SELECT Acquisition_Cost FROM Property")))
    End Sub

    <Fact>
    Public Sub DocumentsAreAddedCorrectedInTheGridAndOpened()
        Register("Zeta Court", "Deed", "/docs/deed.pdf")
        View("Zeta Court", Sub(v)
            v.TabControl1.SelectedTab = v.TabPage_Document
            ' Typing into the document grid is expected to fail before Edit and succeed after it,
            ' so the grid can be changed only in edit mode.
            Assert.False(UI.TypeIn(v.DGV_Document, 0, 0, "Title deed"))
            v.Btn_Edit.PerformClick()
            Assert.True(UI.TypeIn(v.DGV_Document, 0, 0, "Title deed"))
            v.Txt_DocumentDescription.Text = "Survey"
            v.Txt_DocumentLocation.Text = "/docs/survey plan.pdf"
            v.Btn_Add.PerformClick()
            v.Txt_DocumentDescription.Text = "Lease"
            v.Txt_DocumentLocation.Text = "/docs/O'Brien lease.pdf"
            v.Btn_Add.PerformClick()
            Assert.Equal(3, v.DGV_Document.Rows.Count)
            v.Btn_Save.PerformClick()
        End Sub)
        ' The corrected description, both new documents and the apostrophe in the path are all
        ' stored.
        Assert.Equal("Title deed|/docs/deed.pdf;Survey|/docs/survey plan.pdf;Lease|/docs/O'Brien lease.pdf", Db.Scalar("SELECT group_concat(Document_Description || '|' || Document_Location, ';') FROM Document WHERE Module = 'PROPERTY'"))
        View("Zeta Court", Sub(v)
            v.TabControl1.SelectedTab = v.TabPage_Document
            ' Clicking the second row loads its description into the editor.
            ClickRow(v.DGV_Document, 1)
            Assert.Equal("Survey", v.Txt_DocumentDescription.Text)
            v.Btn_OpenDocument.PerformClick()
            v.Btn_Close.PerformClick()
        End Sub)
        ' Only the chosen row's path is expected to be opened.
        Assert.Equal({"/docs/survey plan.pdf"}, Db.Opened())
        ' Three messages: two from registering and one update.
        Assert.Equal(3, UI.Messages.Count)
    End Sub

    <Fact>
    Public Sub AnalysisShowsRentCostsOccupancyYieldAndBreakeven()
        Register("Zeta Court")
        LetFlats()
        View("Zeta Court", Sub(v)
            v.Btn_Edit.PerformClick()
            AddJob(v, "Preventive", "Completed", "Paint hall", "100000")
            v.Btn_Save.PerformClick()
        End Sub)
        ' an apartment job, through Apartment menu -> View -> Edit
        OnMenu(Of Frm_ApartmentListing)(Function(p) p.PicApartment, Sub(l)
            ' Flat 2 is found by name in column 1 of the apartment grid.
            l.DGV_Apartment.CurrentCell = l.DGV_Apartment.Rows(Texts(l.DGV_Apartment, 1).ToList().IndexOf("Flat 2")).Cells(1)
            UI.When(Of Frm_ViewModifyApartment)(Sub(a)
                a.Btn_Edit.PerformClick()
                a.TabControl1.SelectedTab = a.TabPage_Maintenance
                a.Cbo_MaintType.Text = "Breakdown"
                a.Cbo_MaintJobStatus.Text = "Completed"
                a.Txt_JobSummary.Text = "New sink"
                a.Rtx_JobDetails.Text = "Kitchen sink"
                a.Txt_JobExecutor.Text = "Bayo Works"
                a.Txt_JobCost.Text = "25000"
                a.Btn_AddUpdateJob.PerformClick()
                a.Btn_Save.PerformClick()
            End Sub)
            l.Btn_View.PerformClick()
        End Sub)
        View("Zeta Court", Sub(v)
            v.TabControl1.SelectedTab = v.TabPage_Analysis
            Assert.Equal("5,000,000.00", v.Txt_PropertyAquisitionCost.Text)
            Assert.Equal("600,000.00", v.Txt_TotalRentReceived.Text)
            Assert.Equal("60,000.00", v.Txt_TotalAgentCommission.Text)
            Assert.Equal("30,000.00", v.Txt_TotalLegalFee.Text)
            Assert.Equal("100,000.00", v.Txt_PropertyMaintenanceCost.Text)
            ' The apartment's job is counted apart from the property's own job.
            Assert.Equal("25,000.00", v.Txt_ApartmentsMaintenanceCost.Text)
            ' Worked from the data: 30 months is 2.5 years; 1 of 2 flats let is 50%; yearly rent
            ' is 50,000 × 12 + 1,000,000 = 1,600,000; yield is 1,600,000 / 5,000,000 = 32%.
            Assert.Equal("2.5", v.Txt_PropertyAge.Text)
            Assert.Equal("50.00%", v.Txt_Occupancy.Text)
            Assert.Equal("1,600,000.00", v.Txt_CummulativeCurrentRent.Text)
            Assert.Equal("32.00%", v.Txt_Yield.Text)
            ' (5,000,000 - 600,000) / 1,600,000 + CLng(2.5) years
            Assert.Equal("4.75", v.Txt_Breakeven.Text)
            ' Flat 2 has no tenant, so it shows as Vacant. Rent shows formatted, followed by its
            ' period.
            Assert.Equal({"Flat 1|Occupied|50,000.00 (Monthly)", "Flat 2|Vacant|1,000,000.00 (Yearly)"},
                         v.DGV_Apartments.Rows.Cast(Of DataGridViewRow)().Select(Function(r) String.Join("|", r.Cells.Cast(Of DataGridViewCell)().Select(Function(c) c.Value))))
            v.Btn_Close.PerformClick()
        End Sub)
        ' LetFlats cleared the earlier messages, so only the two saves are left.
        Assert.Equal({"Oga LandLord: 'Zeta Court' updated", "Oga LandLord: 'Flat 2: Zeta Court' updated"}, UI.Messages)
    End Sub

    <Fact>
    Public Sub ReportShowsTheAnalysisAndTheApartments()
        Register("Zeta Court")
        LetFlats()
        Dim Report As String = Nothing
        View("Zeta Court", Sub(v)
            UI.When(Of Frm_Display_PropertyReport)(Sub(r)
                ' The report viewer's text is captured before the report is closed.
                Report = r.ReportViewer1.Text
                r.Close()
            End Sub)
            v.TabControl1.SelectedTab = v.TabPage_Analysis
            v.Btn_Print.PerformClick()
            v.Btn_Close.PerformClick()
        End Sub)
        ' Lines are split on CRLF or LF, blank lines are dropped and trailing spaces trimmed.
        ' Maintenance costs are 0.00 since no jobs were added. The apartment rows show rent
        ' unformatted, unlike the analysis grid.
        Assert.Equal({"PropertyName: Zeta Court", "PropertyAddress: 1 Marina Road", "PropertyDescription: Block of flats",
                      "PropertyAcquisitionDate: Acquisition Date: " & CStr(Today.AddMonths(-30)),
                      "PropertyAcquisitionCost: Acquisition Cost: 5,000,000.00",
                      "PropertyAnnualRentReceiveable: Annual Rent Receiveable: 1,600,000.00",
                      "PropertyTotalRentReceived: Total Rent Received: 600,000.00",
                      "PropertyTotalAgentCommissionPaid: Total Agent Commission: 60,000.00",
                      "PropertyTotalLegalFeePaid: Total Legal Fee: 30,000.00",
                      "PropertyTotalPropertyMaintenanceCost: Property Maintenance Cost: 0.00",
                      "PropertyTotalApartmentMaintenanceCost: Apartments Maintenance Cost: 0.00",
                      "PropertyAge: Property Age (Years): 2.5",
                      "PropertyCurrentOccupancy: Property Occupancy Rate: 50.00%",
                      "PropertyYield: Property Yield: 32.00%",
                      "PropertyBreakeven: Breakeven (Years): 4.75",
                      "[PropertyAnalysis]", "Flat 1 | Occupied | 50000 | Monthly", "Flat 2 | Vacant | 1000000 | Yearly"},
                     Report.Split({vbCrLf, vbLf}, StringSplitOptions.RemoveEmptyEntries).Select(Function(x) x.TrimEnd()))
        ' Printing shows no message, and LetFlats cleared the earlier ones.
        Assert.Empty(UI.Messages)
    End Sub
End Class
