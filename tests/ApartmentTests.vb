Imports OgaLandlord

''' <summary>
''' Drives the apartment screens end to end through their real forms. Each test seeds rows with
''' Db.Scalar, opens the listing from the launch pad, and registers handlers with UI.When for the
''' forms that the following click opens. It then queues dialog answers with UI.Answer, presses
''' buttons, and checks UI.Messages and the database. FromApartmentMenu and ViewApartment nest these
''' steps, so a view-form handler runs inside the listing handler, and the listing is left with Back
''' once its handler returns. SeedApartment and RegisterTenantWithRentHistory build the shared rows,
''' which the assertions address by ID, so seeding comes before any form is opened.
''' </summary>
Public Class ApartmentTests
    Inherits FormTest

    ' A property and an agent to pick (their own forms are other jobs' tests).
    Private Shared Sub SeedPropertyAndAgent()
        ' SeedApartment refers to these rows as Property_ID 1 and Agent_ID 1, so this must run on
        ' empty tables before it. The names are the texts the tests later pick in the forms' combo
        ' boxes.
        Db.Scalar("INSERT INTO Property (Property_Name) VALUES ('Main House'); INSERT INTO Agent (Agent_CompanyName) VALUES ('Acme Agents');")
    End Sub

    ''' <summary>
    ''' Produces the RTF that a RichTextBox holds for Text and doubles every single quote, so the
    ''' result can sit inside a quoted SQL literal. Seeded descriptions, notes and job details are
    ''' stored as RTF, like the ones the forms save.
    ''' </summary>
    Private Shared Function Rtf(ByVal Text As String) As String
        Using Box As New RichTextBox With {.Text = Text}
            Return Box.Rtf.Replace("'", "''")
        End Using
    End Function

    ' Puts Text in the box in bold, as a user formats it.
    Private Shared Sub TypeBold(ByVal Box As RichTextBox, ByVal Text As String)
        Box.Text = Text
        Box.SelectAll()
        ' Applying the bold font to the whole selection is what puts the \b control word into the
        ' saved RTF. The later Assert.Matches patterns look for that \b.
        Box.SelectionFont = New Drawing.Font(Box.Font, Drawing.FontStyle.Bold)
    End Sub

    Private Shared Function Day(ByVal Offset As Integer) As String
        ' Today is midnight, so the result always carries a zero time. For example, Day(-200) is
        ' the date 200 days before today in the fixed yyyy-MM-dd HH:mm:ss pattern used for the
        ' seeded date columns.
        Return Today.AddDays(Offset).ToString("yyyy-MM-dd HH:mm:ss")
    End Function

    ' Apartment 1 'Flat 1' of 'Main House', rentable 200 days ago, with an inventory item, a
    ' document and a maintenance job.
    Private Shared Sub SeedApartment()
        ' Must come first so that Property_ID 1 and Agent_ID 1 below exist.
        SeedPropertyAndAgent()
        ' The apartment is the first row, so the inventory item, the document (Module 'APARTMENT',
        ' Module_ID 1) and the job all point at ID 1. The job's cost of 300 is the maintenance
        ' figure the analysis assertions expect, and Rentable at Day(-200) is the start the
        ' rentable date picker shows.
        Db.Scalar("INSERT INTO Apartment (Property_ID, Apartment_Name, Apartment_Description, Apartment_Notes, Current_Rent, Rent_Duration, Agent_ID, Last_Updated, Apartment_Status, Rentable) VALUES " &
                  "(1, 'Flat 1', '" & Rtf("Two bedrooms") & "', '" & Rtf("Top floor") & "', 1000, 'Monthly', 1, '" & Day(0) & "', 'Vacant', '" & Day(-200) & "');" &
                  "INSERT INTO Inventory (Inventory_Category, Inventory_Description, Apartment_ID, Condition) VALUES ('Furniture', 'Bed', 1, 'Good');" &
                  "INSERT INTO Document (Document_Description, Document_Location, Module, Module_ID) VALUES ('Lease', '/docs/lease.pdf', 'APARTMENT', 1);" &
                  "INSERT INTO Maintenance (Maintenance_Type, Job_Summary, Job_Details, Job_Cost, Job_Start, Job_End, Job_Executor, Job_ExecutorPhone, Job_Status, Module, Module_ID, Last_Updated) VALUES " &
                  "('Breakdown', 'Roof leak', '" & Rtf("Patch the roof") & "', 300, '" & Day(-10) & "', '" & Day(-9) & "', 'Bob', '555', 'Completed', 'APARTMENT', 1, '" & Day(-9) & "');")
    End Sub

    ''' <summary>Opens the listing from the launch pad's Apartment menu and runs Handler on it.</summary>
    Private Shared Sub FromApartmentMenu(ByVal Handler As Action(Of Frm_ApartmentListing))
        ' Reuses the launch pad when its menu panel is already showing, as it is when a test has
        ' logged in earlier; otherwise it logs in to get one.
        Dim LaunchPad As Frm_LaunchPad = If(Forms.Frm_LaunchPad.Pan_Menu.Visible, Forms.Frm_LaunchPad, LogIn())
        ' The handler is registered before the menu click that opens the listing. Clicking Back
        ' after Handler returns leaves the listing, so each call of this helper opens and closes
        ' it once.
        UI.When(Of Frm_ApartmentListing)(Sub(l)
                                             Handler(l)
                                             l.Btn_Back.PerformClick()
                                         End Sub)
        ' This click opens the listing, and the handler registered above then runs on it.
        UI.Click(LaunchPad.PicApartment)
    End Sub

    ''' <summary>Opens the apartment in listing row Row (apartment 1 by default) with the listing's View button and runs Handler on the form.</summary>
    Private Shared Sub ViewApartment(ByVal Handler As Action(Of Frm_ViewModifyApartment), Optional ByVal Row As Integer = 0)
        ' Set only inside the view handler, so the assertion at the end fails if the View click
        ' never opened the form.
        Dim Shown As Boolean = False
        FromApartmentMenu(Sub(l)
                              UI.When(Of Frm_ViewModifyApartment)(Sub(v)
                                                                      Shown = True
                                                                      Handler(v)
                                                                      ' Handlers that save or delete close the form
                                                                      ' themselves, so Close is pressed only when the form
                                                                      ' is still up.
                                                                      If v.Visible Then v.Btn_Close.PerformClick()
                                                                  End Sub)
                              ' View acts on the current row. Pointing CurrentCell at a visible
                              ' cell in row Row selects that apartment; row 0 is apartment 1 while
                              ' it is listed first.
                              l.DGV_Apartment.CurrentCell = l.DGV_Apartment.Rows(Row).Cells(1)
                              l.Btn_View.PerformClick()
                          End Sub)
        Assert.True(Shown)
    End Sub

    ' The visible cells of each row, joined with "|".
    Private Shared Function Cells(ByVal Grid As DataGridView) As String()
        ' The blank new-row placeholder and hidden columns are dropped, and CStr turns an empty
        ' cell into "". For example, the listing row for the seeded apartment becomes "Vacant|Flat
        ' 1|Main House".
        Return Grid.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).Select(Function(r) String.Join("|", r.Cells.Cast(Of DataGridViewCell).Where(Function(c) c.Visible).Select(Function(c) CStr(c.Value)))).ToArray()
    End Function

    <Fact>
    Public Sub RegisterSavesTheApartmentWithInventoryAndDocumentsAndListsIt()
        ' Only the property and the agent exist, so the listing starts empty and the new form has
        ' them to pick.
        SeedPropertyAndAgent()
        Dim Listed As String() = Nothing
        FromApartmentMenu(Sub(l)
                              UI.When(Of Frm_NewApartment)(Sub(n)
                                                               ' Each combo box is set by the exact item text that
                                                               ' SeedPropertyAndAgent inserted.
                                                               n.Cbo_Property.SelectedItem = "Main House"
                                                               n.Txt_ApartmentName.Text = "Flat 1"
                                                               TypeBold(n.Rtx_ApartmentDescription, "Two bedrooms, owner's store")
                                                               n.Rtx_Notes.Text = "Top floor"
                                                               ' The rent is entered with a thousands separator and
                                                               ' decimals; the assertion on Current_Rent below
                                                               ' shows it stored as the number 1500.
                                                               n.Txt_Rent.Text = "1,500.00"
                                                               n.Cbo_RentDuration.SelectedItem = "Monthly"
                                                               n.Cbo_Agent.SelectedItem = "Acme Agents"
                                                               n.DGV_Inventory.Rows.Add("Furniture", "Bed", "Good")
                                                               n.TabControl1.SelectedTab = n.TabPage_Document
                                                               n.Txt_DocumentDescription.Text = "Lease"
                                                               ' The apostrophe in the location checks that the
                                                               ' value reaches the Document table unchanged.
                                                               n.Txt_DocumentLocation.Text = "/docs/O'Brien lease.pdf"
                                                               n.Btn_Add.PerformClick()
                                                               ' The two answers are queued before Save, in the
                                                               ' order the dialogs come: OK to the saved message,
                                                               ' then Yes to registering another apartment.
                                                               UI.Answer(DialogResult.OK, DialogResult.Yes)
                                                               n.Btn_Save.PerformClick()
                                                               ' Yes to another apartment keeps the form open, cleared.
                                                               Assert.True(n.Visible)
                                                               ' After the Yes, the name and rent are blanked while
                                                               ' the property choice is kept.
                                                               Assert.Equal({"", "", "Main House"}, {n.Txt_ApartmentName.Text, n.Txt_Rent.Text, n.Cbo_Property.Text})
                                                               ' The document grid is emptied too, so the next
                                                               ' apartment starts without the saved lease.
                                                               Assert.Equal(0, n.DGV_Document.Rows.Cast(Of DataGridViewRow).Count(Function(r) Not r.IsNewRow))
                                                               n.Btn_Close.PerformClick()
                                                           End Sub)
                              ' View stays disabled while the listing has no rows; the New click
                              ' below returns only after the new form closes.
                              Assert.False(l.Btn_View.Enabled)
                              l.Btn_New.PerformClick()
                              ' Coming back from the new form refreshes the listing, which now has
                              ' a row to view.
                              Assert.True(l.Btn_View.Enabled)
                              Listed = Cells(l.DGV_Apartment)
                          End Sub)
        ' Messages are recorded as caption and text joined by ": ", in the order the dialogs
        ' appeared.
        Assert.Equal({"Oga LandLord: 'Flat 1: Main House' Saved", "OgaLandlord: Do you wish to register another apartment?"}, UI.Messages)
        Assert.Equal({"Vacant|Flat 1|Main House"}, Listed)
        ' Confirms that "1,500.00" was parsed to 1500.
        Assert.Equal(1500D, CDec(Db.Scalar("SELECT Current_Rent FROM Apartment WHERE Apartment_Name = 'Flat 1'")))
        ' The description keeps its bold; the apostrophe becomes a space.
        Assert.Matches("\\b Two bedrooms, owner s store", CStr(Db.Scalar("SELECT Apartment_Description FROM Apartment")))
        ' The inventory row typed in the grid is tied to the apartment just saved, ID 1.
        Assert.Equal("Furniture|Bed|Good|1", Db.Scalar("SELECT Inventory_Category || '|' || Inventory_Description || '|' || Condition || '|' || Apartment_ID FROM Inventory"))
        ' The location keeps its apostrophe, and the document is filed under module APARTMENT with
        ' the new apartment's ID.
        Assert.Equal("Lease|/docs/O'Brien lease.pdf|APARTMENT|1", Db.Scalar("SELECT Document_Description || '|' || Document_Location || '|' || Module || '|' || Module_ID FROM Document"))
        ' A StatusTracker row is written with the status Vacant even though the form never set
        ' one.
        Assert.Equal("Vacant", Db.Scalar("SELECT StatusTracker_Apartment_Status FROM StatusTracker WHERE Apartment_ID = 1"))
    End Sub

    <Fact>
    Public Sub RegisterAttachesItsItemsToTheNewApartmentWhenAnOlderOneHasTheSameName()
        ' Apartment 1 named 'Flat 1' already exists, so the new apartment shares its name and is
        ' told apart only by its property.
        SeedApartment()
        ' 'Side House' becomes property 2, giving the new 'Flat 1' a different property from the
        ' seeded one.
        Db.Scalar("INSERT INTO Property (Property_Name) VALUES ('Side House');")
        FromApartmentMenu(Sub(l)
                              UI.When(Of Frm_NewApartment)(Sub(n)
                                                               n.Cbo_Property.SelectedItem = "Side House"
                                                               n.Txt_ApartmentName.Text = "Flat 1"
                                                               n.Rtx_ApartmentDescription.Text = "Studio"
                                                               n.Txt_Rent.Text = "900"
                                                               n.Cbo_RentDuration.SelectedItem = "Monthly"
                                                               n.Cbo_Agent.SelectedItem = "Acme Agents"
                                                               n.DGV_Inventory.Rows.Add("Kitchen", "Cooker", "Good")
                                                               n.TabControl1.SelectedTab = n.TabPage_Document
                                                               n.Txt_DocumentDescription.Text = "Inspection"
                                                               n.Txt_DocumentLocation.Text = "/docs/inspection.pdf"
                                                               n.Btn_Add.PerformClick()
                                                               ' OK to the saved message and No to another
                                                               ' apartment, so the form closes after the save.
                                                               UI.Answer(DialogResult.OK, DialogResult.No)
                                                               n.Btn_Save.PerformClick()
                                                           End Sub)
                              l.Btn_New.PerformClick()
                          End Sub)
        ' The item, the document and the status row go to the new apartment 2, not to apartment 1.
        Assert.Equal("2|2|2", Db.Scalar("SELECT (SELECT Apartment_ID FROM Inventory WHERE Inventory_Description = 'Cooker') || '|' || (SELECT Module_ID FROM Document WHERE Document_Description = 'Inspection') || '|' || (SELECT group_concat(Apartment_ID) FROM StatusTracker)"))
    End Sub

    <Fact>
    Public Sub ViewShowsTheApartmentReadOnly()
        SeedApartment()
        ViewApartment(Sub(v)
                          ' The stored rent of 1000 comes back formatted as "1,000.00". The RTF
                          ' description and notes are trimmed so that surrounding whitespace from
                          ' loading the RTF does not matter.
                          Assert.Equal({"Main House", "Flat 1", "Two bedrooms", "Top floor", "1,000.00", "Monthly", "Acme Agents", "Vacant"},
                                       {v.Cbo_Property.Text, v.Txt_ApartmentName.Text, v.Rtx_ApartmentDescription.Text.Trim(), v.Rtx_Notes.Text.Trim(), v.Txt_Rent.Text, v.Cbo_RentDuration.Text, v.Cbo_Agent.Text, v.Cbo_ApartmentStatus.Text})
                          ' The rentable date picker shows the Rentable value seeded at Day(-200);
                          ' only its date part is compared.
                          Assert.Equal(Today.AddDays(-200), v.DTP_Rentable.Value.Date)
                          Assert.Equal({"Furniture|Bed|Good"}, Cells(v.DGV_Inventory))
                          Assert.Equal({"Lease|/docs/lease.pdf"}, Cells(v.DGV_Document))
                          ' The jobs grid shows the job's status and summary as its visible cells.
                          Assert.Equal({"Completed|Roof leak"}, Cells(v.DGV_Jobs))
                          ' Opening the form puts its title, with apartment and property names, in
                          ' the launch pad's status label.
                          Assert.Equal("View/Modify Apartment (Flat 1 : Main House)", Forms.Frm_LaunchPad.LblStatus.Text)
                          ' A viewed apartment opens read-only, with Save off until Edit is
                          ' pressed.
                          Assert.True(v.Txt_ApartmentName.ReadOnly)
                          Assert.False(v.Btn_Save.Enabled)
                          Assert.True(v.Btn_Edit.Enabled And v.Btn_Delete.Enabled)
                          ' Without rent history the analysis shows the rent as entered and no income.
                          Assert.Equal({"1,000.00", "0.00", "0.00", "0.00", "300.00", "0.00%"},
                                       {v.Txt_CurrentRent.Text, v.Txt_TotalRentReceived.Text, v.Txt_TotalAgentCommission.Text, v.Txt_TotalLegalFee.Text, v.Txt_ApartmentMaintenanceCost.Text, v.Txt_Occupancy.Text})
                      End Sub)
        ' Viewing alone raises no dialog.
        Assert.Empty(UI.Messages)
    End Sub

    <Fact>
    Public Sub EditAndSaveUpdatesTheApartmentAndRecordsItsStatus()
        SeedApartment()
        ViewApartment(Sub(v)
                          ' Edit unlocks the fields, as the ReadOnly check on the next line
                          ' confirms.
                          v.Btn_Edit.PerformClick()
                          Assert.False(v.Txt_ApartmentName.ReadOnly)
                          v.Txt_ApartmentName.Text = "Flat 1A"
                          ' The apostrophe in the bold text is what the description assertion
                          ' below sees turned into a space.
                          TypeBold(v.Rtx_ApartmentDescription, "Three bedrooms, maid's room")
                          v.Txt_Rent.Text = "1,200.00"
                          v.Cbo_RentDuration.SelectedItem = "Yearly"
                          v.Cbo_ApartmentStatus.SelectedItem = "Occupied"
                          v.Btn_Save.PerformClick()
                          ' A successful save closes the form, so ViewApartment skips its own
                          ' Close.
                          Assert.False(v.Visible)
                      End Sub)
        Assert.Equal({"Oga LandLord: 'Flat 1A: Main House' updated"}, UI.Messages)
        ' The rent is stored as the number 1200, and the new duration and status are written with
        ' the name.
        Assert.Equal("Flat 1A|1200|Yearly|Occupied", Db.Scalar("SELECT Apartment_Name || '|' || Current_Rent || '|' || Rent_Duration || '|' || Apartment_Status FROM Apartment"))
        Assert.Matches("\\b Three bedrooms, maid s room", CStr(Db.Scalar("SELECT Apartment_Description FROM Apartment")))
        ' The status change is tracked in StatusTracker as well as on the apartment row.
        Assert.Equal("Occupied", Db.Scalar("SELECT StatusTracker_Apartment_Status FROM StatusTracker WHERE Apartment_ID = 1"))
        ' The apartment's inventory, document and job are written back as they were.
        Assert.Equal("1|1|1", Db.Scalar("SELECT (SELECT Count(*) FROM Inventory) || '|' || (SELECT Count(*) FROM Document) || '|' || (SELECT Count(*) FROM Maintenance WHERE Job_Summary = 'Roof leak' AND Job_Cost = 300)"))
    End Sub

    <Fact>
    Public Sub DeleteRemovesTheApartmentWithItsInventoryDocumentsAndJobs()
        SeedApartment()
        Dim Listed As String() = Nothing
        FromApartmentMenu(Sub(l)
                              UI.When(Of Frm_ViewModifyApartment)(Sub(v)
                                                                      ' Yes to the confirmation is queued before the
                                                                      ' Delete click that asks it.
                                                                      UI.Answer(DialogResult.Yes)
                                                                      v.Btn_Delete.PerformClick()
                                                                  End Sub)
                              ' Selects the only apartment row before View opens it, and the
                              ' handler above then deletes it.
                              l.DGV_Apartment.CurrentCell = l.DGV_Apartment.Rows(0).Cells(1)
                              l.Btn_View.PerformClick()
                              ' Read after the view form has closed, to check that the listing no
                              ' longer shows the deleted apartment.
                              Listed = Cells(l.DGV_Apartment)
                          End Sub)
        ' The confirmation comes first, then the report that the apartment and its documents and
        ' inventory are gone.
        Assert.Equal({"OgaLandlord: Do you wish to delete 'Flat 1'?", "OgaLandlord: 'Flat 1' and all related Document/Inventory have been deleted successfully."}, UI.Messages)
        Assert.Empty(Listed)
        ' The four counts are summed, so 0 means every table is empty, including the maintenance
        ' job. The count comes back as a 64-bit integer, hence 0L.
        Assert.Equal(0L, Db.Scalar("SELECT (SELECT Count(*) FROM Apartment) + (SELECT Count(*) FROM Inventory) + (SELECT Count(*) FROM Document) + (SELECT Count(*) FROM Maintenance)"))
    End Sub

    <Fact>
    Public Sub InventoryAndDocumentsTypedInTheGridsAfterEditAreSaved()
        SeedApartment()
        ViewApartment(Sub(v)
                          v.TabControl1.SelectedTab = v.TabPage_Inventory
                          ' TypeIn reports False while the form is still read-only, so nothing is
                          ' changed before Edit.
                          Assert.False(UI.TypeIn(v.DGV_Inventory, 0, 1, "Double bed"))
                          v.Btn_Edit.PerformClick()
                          ' Columns 0, 1 and 2 are category, description and condition, the order
                          ' Cells shows them in.
                          Assert.True(UI.TypeIn(v.DGV_Inventory, 0, 1, "Double bed"))
                          Assert.True(UI.TypeIn(v.DGV_Inventory, 0, 2, "Bad"))
                          ' Typing on the blank new line adds an item.
                          Assert.True(UI.TypeIn(v.DGV_Inventory, 1, 0, "Kitchen"))
                          Assert.True(UI.TypeIn(v.DGV_Inventory, 1, 1, "Cooker"))
                          Assert.True(UI.TypeIn(v.DGV_Inventory, 1, 2, "Good"))
                          v.TabControl1.SelectedTab = v.TabPage_Document
                          ' Column 0 of the document grid is the description; the location is left
                          ' as it was.
                          Assert.True(UI.TypeIn(v.DGV_Document, 0, 0, "Tenancy lease"))
                          ' Save takes the grid contents as they stand after the typing.
                          v.Btn_Save.PerformClick()
                      End Sub)
        ' Ordered by Inventory_ID, so the edited Bed row (still Furniture) comes before the added
        ' Kitchen row.
        Assert.Equal("Furniture|Double bed|Bad;Kitchen|Cooker|Good", Db.Scalar("SELECT group_concat(Inventory_Category || '|' || Inventory_Description || '|' || Condition, ';') FROM (SELECT * FROM Inventory WHERE Apartment_ID = 1 ORDER BY Inventory_ID)"))
        ' Only the description changed; the location is kept.
        Assert.Equal("Tenancy lease|/docs/lease.pdf", Db.Scalar("SELECT Document_Description || '|' || Document_Location FROM Document"))
    End Sub

    <Fact>
    Public Sub MaintenanceJobsAddedUpdatedAndRemovedAreSavedAsTheyStand()
        SeedApartment()
        ViewApartment(Sub(v)
                          v.Btn_Edit.PerformClick()
                          v.TabControl1.SelectedTab = v.TabPage_Maintenance
                          ' Both jobs get the same fields apart from summary and details, and each
                          ' Add/Update appends a row after the seeded job.
                          For Each Job As String In {"Paint walls", "Fix tap"}
                              v.Cbo_MaintType.SelectedItem = "Preventive"
                              v.Cbo_MaintJobStatus.SelectedItem = "Not Started"
                              v.Txt_JobSummary.Text = Job
                              v.Rtx_JobDetails.Text = Job & " in the flat"
                              v.Txt_JobExecutor.Text = "Tunde"
                              v.Txt_JobCost.Text = "100"
                              v.Btn_AddUpdateJob.PerformClick()
                          Next
                          Assert.Equal({"Completed|Roof leak", "Not Started|Paint walls", "Not Started|Fix tap"}, Cells(v.DGV_Jobs))
                          ' Update "Fix tap": the user clicks its row, changes it and presses Add/Update.
                          v.DGV_Jobs.CurrentCell = v.DGV_Jobs.Rows(2).Cells(1)
                          ' The click loads the current row's job into the entry fields, as the
                          ' next assertion shows; Add/Update then changes that job.
                          UI.Click(v.DGV_Jobs)
                          Assert.Equal("Fix tap", v.Txt_JobSummary.Text)
                          v.Cbo_MaintJobStatus.SelectedItem = "Completed"
                          v.Txt_JobCost.Text = "250"
                          ' The update replaces "Fix tap" in place rather than adding a fourth
                          ' row.
                          v.Btn_AddUpdateJob.PerformClick()
                          Assert.Equal({"Completed|Roof leak", "Not Started|Paint walls", "Completed|Fix tap"}, Cells(v.DGV_Jobs))
                          ' Remove "Roof leak": the user selects its row and deletes it.
                          v.DGV_Jobs.CurrentCell = v.DGV_Jobs.Rows(0).Cells(1)
                          UI.Click(v.DGV_Jobs)
                          ' The row is taken out of the grid directly, the way a user's delete key
                          ' removes it.
                          v.DGV_Jobs.Rows.RemoveAt(0)
                          ' A later update rebuilds the grid from the job list: the removed job stays out.
                          v.DGV_Jobs.CurrentCell = v.DGV_Jobs.Rows(0).Cells(1)
                          ' Row 0 is now "Paint walls", since "Roof leak" was removed.
                          UI.Click(v.DGV_Jobs)
                          v.Cbo_MaintJobStatus.SelectedItem = "On Going"
                          v.Btn_AddUpdateJob.PerformClick()
                          ' Three jobs were shown before the removal; now only the two kept ones
                          ' appear, with their latest statuses.
                          Assert.Equal({"On Going|Paint walls", "Completed|Fix tap"}, Cells(v.DGV_Jobs))
                          v.Btn_Save.PerformClick()
                      End Sub)
        Assert.Equal({"Oga LandLord: 'Flat 1: Main House' updated"}, UI.Messages)
        ' Rows are ordered by summary, so "Fix tap" comes first. The deleted "Roof leak" is gone,
        ' and both kept jobs carry module APARTMENT and ID 1 with their last status and cost.
        Assert.Equal("Fix tap|Completed|250|Tunde|APARTMENT|1;Paint walls|On Going|100|Tunde|APARTMENT|1",
                     Db.Scalar("SELECT group_concat(Job_Summary || '|' || Job_Status || '|' || Job_Cost || '|' || Job_Executor || '|' || Module || '|' || Module_ID, ';') FROM (SELECT * FROM Maintenance ORDER BY Job_Summary)"))
    End Sub

    <Fact>
    Public Sub AJobRemovedAfterAnAddOrReachedWithTheArrowKeysIsTheOneLeftOut()
        SeedApartment()
        ViewApartment(Sub(v)
                          v.Btn_Edit.PerformClick()
                          v.TabControl1.SelectedTab = v.TabPage_Maintenance
                          For Each Job As String In {"Paint walls", "Fix tap"}
                              v.Cbo_MaintType.SelectedItem = "Preventive"
                              v.Cbo_MaintJobStatus.SelectedItem = "Not Started"
                              v.Txt_JobSummary.Text = Job
                              TypeBold(v.Rtx_JobDetails, Job & " in the tenant's flat")
                              v.Txt_JobExecutor.Text = "Tunde"
                              v.Txt_JobCost.Text = "100"
                              v.Btn_AddUpdateJob.PerformClick()
                          Next
                          ' Right after the add, the user moves to "Paint walls" with the arrow keys (no click) and deletes it.
                          v.DGV_Jobs.CurrentCell = v.DGV_Jobs.Rows(1).Cells(1)
                          ' Row 1 is "Paint walls", leaving "Roof leak" and "Fix tap".
                          v.DGV_Jobs.Rows.RemoveAt(1)
                          ' Then clicks "Fix tap", moves up to "Roof leak" with the arrow keys and deletes it.
                          v.DGV_Jobs.CurrentCell = v.DGV_Jobs.Rows(1).Cells(1)
                          UI.Click(v.DGV_Jobs)
                          v.DGV_Jobs.CurrentCell = v.DGV_Jobs.Rows(0).Cells(1)
                          ' Removes "Roof leak", the row reached by the arrow move, not "Fix tap",
                          ' the last one clicked.
                          v.DGV_Jobs.Rows.RemoveAt(0)
                          Assert.Equal({"Not Started|Fix tap"}, Cells(v.DGV_Jobs))
                          v.Btn_Save.PerformClick()
                      End Sub)
        Assert.Equal({"Oga LandLord: 'Flat 1: Main House' updated"}, UI.Messages)
        ' Only the job still in the grid is saved.
        Assert.Equal("Fix tap", Db.Scalar("SELECT group_concat(Job_Summary) FROM Maintenance"))
        ' The details keep their bold.
        Assert.Matches("\\b Fix tap in the tenant s flat", CStr(Db.Scalar("SELECT Job_Details FROM Maintenance")))
    End Sub

    <Fact>
    Public Sub AJobLookedAtOnOneApartmentStaysWithThatApartment()
        SeedApartment()
        ' 'Flat 2' becomes apartment 2 at the same property, with its own job filed under
        ' Module_ID 2.
        Db.Scalar("INSERT INTO Apartment (Property_ID, Apartment_Name, Apartment_Description, Apartment_Notes, Current_Rent, Rent_Duration, Agent_ID, Last_Updated, Apartment_Status, Rentable) VALUES " &
                  "(1, 'Flat 2', '" & Rtf("One bedroom") & "', '" & Rtf("Ground floor") & "', 800, 'Monthly', 1, '" & Day(0) & "', 'Vacant', '" & Day(-200) & "');" &
                  "INSERT INTO Maintenance (Maintenance_Type, Job_Summary, Job_Details, Job_Cost, Job_Start, Job_End, Job_Executor, Job_ExecutorPhone, Job_Status, Module, Module_ID, Last_Updated) VALUES " &
                  "('Breakdown', 'Blocked drain', '" & Rtf("Clear the drain") & "', 50, '" & Day(-5) & "', '" & Day(-4) & "', 'Bob', '555', 'Completed', 'APARTMENT', 2, '" & Day(-4) & "');")
        ' Row 0 is Flat 1. Clicking its "Roof leak" job and closing without saving sets up the
        ' case where a job seen on one apartment could follow into the next form.
        ViewApartment(Sub(v)
                          v.TabControl1.SelectedTab = v.TabPage_Maintenance
                          v.DGV_Jobs.CurrentCell = v.DGV_Jobs.Rows(0).Cells(1)
                          UI.Click(v.DGV_Jobs)
                          v.Btn_Close.PerformClick()
                      End Sub)
        ' Row 1 opens Flat 2 in a new form, and the job added here goes with it.
        ViewApartment(Sub(v)
                          v.Btn_Edit.PerformClick()
                          v.TabControl1.SelectedTab = v.TabPage_Maintenance
                          v.Cbo_MaintType.SelectedItem = "Preventive"
                          v.Cbo_MaintJobStatus.SelectedItem = "Not Started"
                          v.Txt_JobSummary.Text = "Fix tap"
                          v.Rtx_JobDetails.Text = "Kitchen tap"
                          v.Txt_JobExecutor.Text = "Tunde"
                          v.Txt_JobCost.Text = "100"
                          v.Btn_AddUpdateJob.PerformClick()
                          ' Flat 2's grid holds only its own job plus the new one; Flat 1's job is
                          ' not carried over.
                          Assert.Equal({"Completed|Blocked drain", "Not Started|Fix tap"}, Cells(v.DGV_Jobs))
                          v.Btn_Save.PerformClick()
                      End Sub, 1)
        ' Joining jobs to apartments by Module_ID shows that "Roof leak" still belongs to Flat 1
        ' and both other jobs to Flat 2.
        Assert.Equal("Flat 1|Roof leak;Flat 2|Blocked drain;Flat 2|Fix tap", Db.Scalar("SELECT group_concat(n, ';') FROM (SELECT Apartment_Name || '|' || Job_Summary AS n FROM Maintenance INNER JOIN Apartment ON Apartment_ID = Module_ID ORDER BY n)"))
    End Sub

    <Fact>
    Public Sub DocumentsAreAddedShownAndOpened()
        SeedApartment()
        ViewApartment(Sub(v)
                          v.TabControl1.SelectedTab = v.TabPage_Document
                          ' Clicking the lease row loads its description and location into the
                          ' entry fields.
                          v.DGV_Document.CurrentCell = v.DGV_Document.Rows(0).Cells(0)
                          UI.Click(v.DGV_Document)
                          Assert.Equal({"Lease", "/docs/lease.pdf"}, {v.Txt_DocumentDescription.Text, v.Txt_DocumentLocation.Text})
                          ' Opening works in read-only mode; Db.Opened later reports the location
                          ' that was opened.
                          v.Btn_OpenDocument.PerformClick()
                          v.Btn_Edit.PerformClick()
                          v.Txt_DocumentDescription.Text = "Inspection"
                          v.Txt_DocumentLocation.Text = "/docs/O'Brien inspection.pdf"
                          ' Add appends a second row to the document grid; Save writes both.
                          v.Btn_Add.PerformClick()
                          Assert.Equal({"Lease|/docs/lease.pdf", "Inspection|/docs/O'Brien inspection.pdf"}, Cells(v.DGV_Document))
                          v.Btn_Save.PerformClick()
                      End Sub)
        ' Ordered by Document_ID, the seeded lease is first and the added document keeps its
        ' apostrophe.
        Assert.Equal("Lease|/docs/lease.pdf;Inspection|/docs/O'Brien inspection.pdf", Db.Scalar("SELECT group_concat(Document_Description || '|' || Document_Location, ';') FROM (SELECT * FROM Document WHERE Module = 'APARTMENT' AND Module_ID = 1 ORDER BY Document_ID)"))
        ' Only the lease was opened, once.
        Assert.Equal({"/docs/lease.pdf"}, Db.Opened())
    End Sub

    ' Rent history of apartment 1: tenant Ada Obi registered through the Tenant menu with a first
    ' rent for days -200 to -100 (ended), and a renewal of 3,000.50 running since day -50, put
    ' straight into the database (rent payment is the tenant form's job).
    Private Shared Sub RegisterTenantWithRentHistory()
        ' Signs in and uses the launch pad that the login returns.
        Dim LaunchPad As Frm_LaunchPad = LogIn()
        UI.When(Of Frm_TenantListing)(Sub(l)
                                          UI.When(Of Frm_NewTenant)(Sub(n)
                                                                        n.Txt_TenantLastName.Text = "Obi"
                                                                        n.Txt_TenantOtherNames.Text = "Ada"
                                                                        n.Cbo_TenantSex.SelectedItem = "Female"
                                                                        n.Txt_TenantPhone.Text = "0803"
                                                                        n.Txt_TenantProfession.Text = "Nurse"
                                                                        n.Txt_TenantOfficeName.Text = "Clinic"
                                                                        n.Rtx_TenantOfficeAddress.Text = "1 Road"
                                                                        n.Cbo_TenantMaritalStatus.SelectedItem = "Single"
                                                                        n.Tab_TenantData.SelectedTab = n.TabPage_Rent
                                                                        ' The apartment is picked by its "name : property"
                                                                        ' text, which ties the tenancy to apartment 1.
                                                                        n.Cbo_ApartmentProperty.SelectedItem = "Flat 1 : Main House"
                                                                        n.DTP_TenancyStart.Value = Today.AddDays(-200)
                                                                        n.DTP_TenancyEnds.Value = Today.AddDays(-100)
                                                                        n.Txt_RentPaid.Text = "6000"
                                                                        n.Txt_AgentCommission.Text = "600"
                                                                        n.Txt_LegalFee.Text = "300"
                                                                        n.Btn_ProcessPayment.PerformClick()
                                                                        ' OK to the saved message and No to another tenant,
                                                                        ' so the new-tenant form closes after Save.
                                                                        UI.Answer(DialogResult.OK, DialogResult.No)
                                                                        n.Btn_Save.PerformClick()
                                                                    End Sub)
                                          ' New returns once the tenant form is done, and Back
                                          ' then leaves the tenant listing.
                                          l.Btn_New.PerformClick()
                                          l.Btn_Back.PerformClick()
                                      End Sub)
        UI.Click(LaunchPad.PicTenant)
        Assert.Equal({"Oga LandLord: New tenant 'Ada Obi' Saved", "OgaLandlord: Do you wish to register another tenant?"}, UI.Messages)
        ' Cleared so that the apartment tests check only their own messages.
        UI.Messages.Clear()
        ' The first rent row holds the entered payment, commission and legal fee with the chosen
        ' dates, tied to apartment 1.
        Assert.Equal("6000|600|300|" & Day(-200) & "|" & Day(-100) & "|1", Db.Scalar("SELECT Rent_Paid || '|' || Agent_Commission || '|' || Legal_Fee || '|' || Tenancy_Start || '|' || Tenancy_End || '|' || Apartment_ID FROM Rent"))
        ' The second rent row is inserted directly, since paying rent belongs to the tenant form.
        ' It runs from 50 days ago to 130 days ahead.
        Db.Scalar("INSERT INTO Rent (Tenant_ID, Rent_Paid, Agent_Commission, Legal_Fee, Tenancy_Start, Tenancy_End, Apartment_ID) VALUES (1, 3000.5, 300, 150, '" & Day(-50) & "', '" & Day(130) & "', 1);")
    End Sub

    <Fact>
    Public Sub AnalysisShowsRentFiguresMaintenanceCostOccupancyAndRentalHistory()
        SeedApartment()
        RegisterTenantWithRentHistory()
        ViewApartment(Sub(v)
                          ' The totals add up from the two rent rows: 6000 + 3000.50 = 9000.50
                          ' received, 600 + 300 = 900 commission and 300 + 150 = 450 legal fees.
                          ' Maintenance is the seeded 300. The 75% fits 150 tenanted days (100 in
                          ' the first tenancy and 50 of the renewal up to today) out of the 200
                          ' since the apartment became rentable.
                          Assert.Equal({"12,000.00", "9,000.50", "900.00", "450.00", "300.00", "75.00%"},
                                       {v.Txt_CurrentRent.Text, v.Txt_TotalRentReceived.Text, v.Txt_TotalAgentCommission.Text, v.Txt_TotalLegalFee.Text, v.Txt_ApartmentMaintenanceCost.Text, v.Txt_Occupancy.Text})
                          ' The rental history lists the newest tenancy first, with short dates
                          ' and the rent paid.
                          Assert.Equal({"Ada Obi|" & Today.AddDays(-50).ToShortDateString() & "|" & Today.AddDays(130).ToShortDateString() & "|3,000.50",
                                        "Ada Obi|" & Today.AddDays(-200).ToShortDateString() & "|" & Today.AddDays(-100).ToShortDateString() & "|6,000.00"}, Cells(v.DGV_RentalHistory))
                      End Sub)
        Assert.Empty(UI.Messages)
    End Sub

    <Fact>
    Public Sub OverviewReportShowsTheAnalysisFiguresAndTenancies()
        SeedApartment()
        RegisterTenantWithRentHistory()
        Dim Report As String = Nothing
        ViewApartment(Sub(v)
                          ' Takes the report text and closes the report form; Print is then
                          ' pressed from the Analysis tab.
                          UI.When(Of Frm_Display_ApartmentOverviewReport)(Sub(r)
                                                                              Report = r.ReportViewer1.Text
                                                                              r.Close()
                                                                          End Sub)
                          v.TabControl1.SelectedTab = v.TabPage_Analysis
                          v.Btn_Print.PerformClick()
                      End Sub)
        ' Each expected report line is a field name and value ending in a newline. The status
        ' reads Occupied after the tenancy, although the apartment was seeded Vacant.
        For Each Line As String In {"PropertyName: Main House", "ApartmentName: Flat 1", "Rent: Current Rent: 12,000.00 (Monthly)", "ManagingAgent: Agent: Acme Agents", "ApartmentStatus: Occupied",
                                    "TotalRentReceived: Total Rent Received: 9,000.50", "TotalAgentCommission: Total Agent Commission Paid: 900.00", "TotalLegalFee: Total Legal Fees Paid: 450.00",
                                    "TotalMaintenanceCost: Total Maintenance Cost: 300.00", "OccupancyRate: Apartment Occupancy Rate: 75.00%", "ApartmentFullName: Flat 1: Main House", "[ApartmentAnal]"}
            Assert.Contains(Line & Environment.NewLine, Report)
        Next
        ' The two tenancies appear newest first, the renewal before the first rent. The amounts
        ' may carry trailing zeros, and the date fields are matched loosely.
        Assert.Matches("\n1 \| Ada Obi \| 3000\.50* \| [^|]+ \| [^|]+ \| 2\r?\n1 \| Ada Obi \| 6000[.0]* \| [^|]+ \| [^|]+ \| 1", Report)
        Assert.Empty(UI.Messages)
    End Sub

    <Fact>
    Public Sub InventoryReportListsTheItemsUnderTheApartmentHeading()
        SeedApartment()
        ' A second item, Inventory 2, is added so the report's order of items can be checked.
        Db.Scalar("INSERT INTO Inventory (Inventory_Category, Inventory_Description, Apartment_ID, Condition) VALUES ('Appliance', 'Fridge', 1, 'Bad');")
        Dim Report As String = Nothing
        ViewApartment(Sub(v)
                          UI.When(Of Frm_Display_ApartmentInventoryReport)(Sub(r)
                                                                               Report = r.ReportViewer1.Text
                                                                               r.Close()
                                                                           End Sub)
                          v.TabControl1.SelectedTab = v.TabPage_Inventory
                          v.Btn_Print_Inventory.PerformClick()
                      End Sub)
        For Each Line As String In {"PropertyName: Main House", "ApartmentName: Flat 1", "ApartmentNotes: Top floor", "ManagingAgent: Agent: Acme Agents", "ApartmentStatus: Vacant",
                                    "ApartmentFullName: Flat 1: Main House", "[ApartmentInventory]"}
            ' The heading fields ahead of the item list must each stand on their own line.
            Assert.Contains(Line & Environment.NewLine, Report)
        Next
        ' The Fridge (ID 2) is listed before the Bed (ID 1), and both carry apartment ID 1.
        Assert.Matches("\n2 \| Appliance \| Fridge \| 1 \| [^|]* \| Bad\r?\n1 \| Furniture \| Bed \| 1 \| [^|]* \| Good", Report)
        Assert.Empty(UI.Messages)
    End Sub

    <Fact>
    Public Sub RegisterRefusesEachMissingEntryInTurnAndSavesNothing()
        SeedPropertyAndAgent()
        FromApartmentMenu(Sub(l)
                              UI.When(Of Frm_NewApartment)(Sub(n)
                                                               ' Each step supplies one more entry. Save is pressed
                                                               ' once before the steps and once after each, so each
                                                               ' press reports the next missing entry. The rent is
                                                               ' first given as "a lot", which is refused with the
                                                               ' same message as an empty rent.
                                                               Dim Steps As Action() = {
                                                                   Sub() n.Cbo_Property.SelectedItem = "Main House",
                                                                   Sub() n.Txt_ApartmentName.Text = "Flat 1",
                                                                   Sub() n.Rtx_ApartmentDescription.Text = "Two bedrooms",
                                                                   Sub() n.Txt_Rent.Text = "a lot",
                                                                   Sub() n.Txt_Rent.Text = "1500",
                                                                   Sub() n.Cbo_RentDuration.SelectedItem = "Monthly"}
                                                               ' The first press, with nothing filled in, reports
                                                               ' the missing property.
                                                               n.Btn_Save.PerformClick()
                                                               For Each [Step] As Action In Steps
                                                                   [Step]()
                                                                   n.Btn_Save.PerformClick()
                                                               Next
                                                               ' Add is pressed with nothing typed, then with only
                                                               ' a description, giving one refusal for each missing
                                                               ' document field.
                                                               n.TabControl1.SelectedTab = n.TabPage_Document
                                                               n.Btn_Add.PerformClick()
                                                               n.Txt_DocumentDescription.Text = "Lease"
                                                               n.Btn_Add.PerformClick()
                                                               ' Neither refused Add put a row in the grid.
                                                               Assert.Equal(0, n.DGV_Document.Rows.Cast(Of DataGridViewRow).Count(Function(r) Not r.IsNewRow))
                                                               n.Btn_Close.PerformClick()
                                                           End Sub)
                              l.Btn_New.PerformClick()
                          End Sub)
        ' There are seven Save refusals, the last for the agent that no step sets, then two Add
        ' refusals.
        Assert.Equal({"Select a property from the list!.", "Enter apartment name!.", "Enter a description for the apartment!.", "Enter current rent for the apartment!.", "Enter current rent for the apartment!.",
                      "Select rent duration from list!.", "Select agent from list!.", "Enter a description for the document!.", "Select or Enter document location!."}.Select(Function(m) "Invalid Entry: " & m), UI.Messages)
        ' No press got through, so nothing was saved.
        Assert.Equal(0L, Db.Scalar("SELECT Count(*) FROM Apartment"))
    End Sub

    <Fact>
    Public Sub DeleteAsksFirstAndIsRefusedForAnApartmentWithRentHistory()
        SeedApartment()
        RegisterTenantWithRentHistory()
        ViewApartment(Sub(v)
                          ' No to the first confirmation cancels the delete; Yes to the second
                          ' lets it reach the rent history check.
                          UI.Answer(DialogResult.No)
                          v.Btn_Delete.PerformClick()
                          UI.Answer(DialogResult.Yes)
                          v.Btn_Delete.PerformClick()
                      End Sub)
        ' The confirmation is asked both times, and the second Delete is refused because rent rows
        ' exist.
        Assert.Equal({"OgaLandlord: Do you wish to delete 'Flat 1'?", "OgaLandlord: Do you wish to delete 'Flat 1'?", "OgaLandlord: Sorry apartment 'Flat 1' cannot be deleted due to it's rental history."}, UI.Messages)
        ' Every row of the apartment survives the refused delete.
        Assert.Equal("1|1|1|1", Db.Scalar("SELECT (SELECT Count(*) FROM Apartment) || '|' || (SELECT Count(*) FROM Inventory) || '|' || (SELECT Count(*) FROM Document) || '|' || (SELECT Count(*) FROM Maintenance)"))
    End Sub

    <Fact>
    Public Sub EditRefusesAnIncompleteApartmentOrJob()
        SeedApartment()
        ViewApartment(Sub(v)
                          v.Btn_Edit.PerformClick()
                          ' Each field is broken in turn and restored before the next Save, so
                          ' each press reports one fault.
                          v.Txt_ApartmentName.Text = ""
                          v.Btn_Save.PerformClick()
                          v.Txt_ApartmentName.Text = "Flat 1"
                          ' A description of only a space is refused like an empty one.
                          v.Rtx_ApartmentDescription.Text = " "
                          v.Btn_Save.PerformClick()
                          v.Rtx_ApartmentDescription.Text = "Two bedrooms"
                          v.Txt_Rent.Text = ""
                          v.Btn_Save.PerformClick()
                          v.TabControl1.SelectedTab = v.TabPage_Maintenance
                          ' As in the registration test, Add/Update is pressed before the steps
                          ' and after each. The sixth press finds the job cost, which no step
                          ' sets.
                          Dim Steps As Action() = {
                              Sub() v.Cbo_MaintType.SelectedItem = "Breakdown",
                              Sub() v.Cbo_MaintJobStatus.SelectedItem = "On Going",
                              Sub() v.Txt_JobSummary.Text = "Fix door",
                              Sub() v.Rtx_JobDetails.Text = "Hinge",
                              Sub() v.Txt_JobExecutor.Text = "Tunde"}
                          v.Btn_AddUpdateJob.PerformClick()
                          For Each [Step] As Action In Steps
                              [Step]()
                              v.Btn_AddUpdateJob.PerformClick()
                          Next
                          ' No refused Add/Update changed the grid; only the seeded job is listed.
                          Assert.Equal({"Completed|Roof leak"}, Cells(v.DGV_Jobs))
                      End Sub)
        Assert.Equal({"Enter apartment name!.", "Enter a description for the apartment!.", "Enter current rent for the apartment!.",
                      "Select maintenance type from the list!.", "Select current status of job from the list!.", "Enter job summary!.", "Enter job details!.", "Enter job executor's name!.", "Enter job cost!."}.Select(Function(m) "Invalid Entry: " & m), UI.Messages)
        ' The name and the single job in the database are unchanged, since no Save got through.
        Assert.Equal("Flat 1|1", Db.Scalar("SELECT Apartment_Name || '|' || (SELECT Count(*) FROM Maintenance) FROM Apartment"))
    End Sub
End Class
