Imports System.Reflection
Imports OgaLandlord

Public Class ApartmentTests
    Inherits FormTest

    ' A property and an agent to pick (their own forms are other jobs' tests).
    Private Shared Sub SeedPropertyAndAgent()
        Db.Scalar("INSERT INTO Property (Property_Name) VALUES ('Main House'); INSERT INTO Agent (Agent_CompanyName) VALUES ('Acme Agents');")
    End Sub

    Private Shared Function Rtf(ByVal Text As String) As String
        Using Box As New RichTextBox With {.Text = Text}
            Return Box.Rtf.Replace("'", "''")
        End Using
    End Function

    Private Shared Function Day(ByVal Offset As Integer) As String
        Return Today.AddDays(Offset).ToString("yyyy-MM-dd HH:mm:ss")
    End Function

    ' Apartment 1 'Flat 1' of 'Main House', rentable 200 days ago, with an inventory item, a
    ' document and a maintenance job.
    Private Shared Sub SeedApartment()
        SeedPropertyAndAgent()
        Db.Scalar("INSERT INTO Apartment (Property_ID, Apartment_Name, Apartment_Description, Apartment_Notes, Current_Rent, Rent_Duration, Agent_ID, Last_Updated, Apartment_Status, Rentable) VALUES " &
                  "(1, 'Flat 1', '" & Rtf("Two bedrooms") & "', '" & Rtf("Top floor") & "', 1000, 'Monthly', 1, '" & Day(0) & "', 'Vacant', '" & Day(-200) & "');" &
                  "INSERT INTO Inventory (Inventory_Category, Inventory_Description, Apartment_ID, Condition) VALUES ('Furniture', 'Bed', 1, 'Good');" &
                  "INSERT INTO Document (Document_Description, Document_Location, Module, Module_ID) VALUES ('Lease', '/docs/lease.pdf', 'APARTMENT', 1);" &
                  "INSERT INTO Maintenance (Maintenance_Type, Job_Summary, Job_Details, Job_Cost, Job_Start, Job_End, Job_Executor, Job_ExecutorPhone, Job_Status, Module, Module_ID, Last_Updated) VALUES " &
                  "('Breakdown', 'Roof leak', '" & Rtf("Patch the roof") & "', 300, '" & Day(-10) & "', '" & Day(-9) & "', 'Bob', '555', 'Completed', 'APARTMENT', 1, '" & Day(-9) & "');")
    End Sub

    ''' <summary>Opens the listing from the launch pad's Apartment menu and runs Handler on it.</summary>
    Private Shared Sub FromApartmentMenu(ByVal Handler As Action(Of Frm_ApartmentListing))
        Dim LaunchPad As Frm_LaunchPad = LogIn()
        UI.When(Of Frm_ApartmentListing)(Sub(l)
                                             Handler(l)
                                             l.Btn_Back.PerformClick()
                                         End Sub)
        UI.Click(LaunchPad.PicApartment)
    End Sub

    ''' <summary>Opens apartment 1 with the listing's View button and runs Handler on the form.</summary>
    Private Shared Sub ViewApartment(ByVal Handler As Action(Of Frm_ViewModifyApartment))
        FromApartmentMenu(Sub(l)
                              UI.When(Of Frm_ViewModifyApartment)(Sub(v)
                                                                      Handler(v)
                                                                      If v.Visible Then v.Btn_Close.PerformClick()
                                                                  End Sub)
                              l.DGV_Apartment.CurrentCell = l.DGV_Apartment.Rows(0).Cells(1)
                              l.Btn_View.PerformClick()
                          End Sub)
    End Sub

    ' The visible cells of each row, joined with "|".
    Private Shared Function Cells(ByVal Grid As DataGridView) As String()
        Return Grid.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).Select(Function(r) String.Join("|", r.Cells.Cast(Of DataGridViewCell).Where(Function(c) c.Visible).Select(Function(c) CStr(c.Value)))).ToArray()
    End Function

    <Fact>
    Public Sub RegisterSavesTheApartmentWithInventoryAndDocumentsAndListsIt()
        SeedPropertyAndAgent()
        Dim Listed As String() = Nothing
        FromApartmentMenu(Sub(l)
                              UI.When(Of Frm_NewApartment)(Sub(n)
                                                               n.Cbo_Property.SelectedItem = "Main House"
                                                               n.Txt_ApartmentName.Text = "Flat 1"
                                                               n.Rtx_ApartmentDescription.Text = "Two bedrooms"
                                                               n.Rtx_Notes.Text = "Top floor"
                                                               n.Txt_Rent.Text = "1,500.00"
                                                               n.Cbo_RentDuration.SelectedItem = "Monthly"
                                                               n.Cbo_Agent.SelectedItem = "Acme Agents"
                                                               n.DGV_Inventory.Rows.Add("Furniture", "Bed", "Good")
                                                               n.TabControl1.SelectedTab = n.TabPage_Document
                                                               n.Txt_DocumentDescription.Text = "Lease"
                                                               n.Txt_DocumentLocation.Text = "/docs/lease.pdf"
                                                               n.Btn_Add.PerformClick()
                                                               UI.Answer(DialogResult.OK, DialogResult.No)
                                                               n.Btn_Save.PerformClick()
                                                           End Sub)
                              l.Btn_New.PerformClick()
                              Listed = Cells(l.DGV_Apartment)
                          End Sub)
        Assert.Equal({"Oga LandLord: 'Flat 1: Main House' Saved", "OgaLandlord: Do you wish to register another apartment?"}, UI.Messages)
        Assert.Equal({"Vacant|Flat 1|Main House"}, Listed)
        Assert.Equal(1500D, CDec(Db.Scalar("SELECT Current_Rent FROM Apartment WHERE Apartment_Name = 'Flat 1'")))
        Assert.Equal("Furniture|Bed|Good|1", Db.Scalar("SELECT Inventory_Category || '|' || Inventory_Description || '|' || Condition || '|' || Apartment_ID FROM Inventory"))
        Assert.Equal("Lease|/docs/lease.pdf|APARTMENT|1", Db.Scalar("SELECT Document_Description || '|' || Document_Location || '|' || Module || '|' || Module_ID FROM Document"))
        Assert.Equal("Vacant", Db.Scalar("SELECT StatusTracker_Apartment_Status FROM StatusTracker WHERE Apartment_ID = 1"))
    End Sub

    <Fact>
    Public Sub ViewShowsTheApartmentReadOnly()
        SeedApartment()
        ViewApartment(Sub(v)
                          Assert.Equal({"Main House", "Flat 1", "Two bedrooms", "Top floor", "1,000.00", "Monthly", "Acme Agents", "Vacant"},
                                       {v.Cbo_Property.Text, v.Txt_ApartmentName.Text, v.Rtx_ApartmentDescription.Text.Trim(), v.Rtx_Notes.Text.Trim(), v.Txt_Rent.Text, v.Cbo_RentDuration.Text, v.Cbo_Agent.Text, v.Cbo_ApartmentStatus.Text})
                          Assert.Equal(Today.AddDays(-200), v.DTP_Rentable.Value.Date)
                          Assert.Equal({"Furniture|Bed|Good"}, Cells(v.DGV_Inventory))
                          Assert.Equal({"Lease|/docs/lease.pdf"}, Cells(v.DGV_Document))
                          Assert.Equal({"Completed|Roof leak"}, Cells(v.DGV_Jobs))
                          Assert.Equal("View/Modify Apartment (Flat 1 : Main House)", Forms.Frm_LaunchPad.LblStatus.Text)
                          Assert.True(v.Txt_ApartmentName.ReadOnly)
                          Assert.False(v.Btn_Save.Enabled)
                          Assert.True(v.Btn_Edit.Enabled And v.Btn_Delete.Enabled)
                      End Sub)
        Assert.Empty(UI.Messages)
    End Sub
End Class
