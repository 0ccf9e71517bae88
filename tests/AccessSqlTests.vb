Imports System.Globalization
Imports System.IO
Imports System.Threading
Imports OgaLandlord

' The Access behaviours of the OleDb replacement (stubs/OleDb) that no area test covers, run
' through the program's own forms: a date and an amount in the user's culture, and a missing
' database file. The others (Last, & and + joining text, text compared without case, [T.C]
' names, Sum, Yes/No) are caught by the area tests of the dashboard, tenant listing and
' apartment view, analysis and report.
Public Class AccessSqlTests
    Inherits FormTest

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
                                            n.Btn_Save.PerformClick()
                                        End Sub)
            UI.When(Of Frm_ViewModifyProperty)(Sub(v)
                                                   Shown = v.DTP_AcquisitionDate.Value.ToString("yyyy-MM-dd") & " | " & v.Txt_AcquisitionCost.Text
                                                   v.Btn_Close.PerformClick()
                                               End Sub)
            UI.When(Of Frm_PropertyListing)(Sub(f)
                                                f.Btn_New.PerformClick()
                                                f.DGV_Property.CurrentCell = f.DGV_Property.Rows(0).Cells(0)
                                                f.Btn_View.PerformClick()
                                                f.Btn_Back.PerformClick()
                                            End Sub)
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
