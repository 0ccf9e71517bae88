Imports System.IO
Imports System.Reflection
Imports OgaLandlord

' Test support: each test gets a fresh copy of the seeded database and new default form
' instances; a WinForms timer answers the program's message boxes and drives the forms that it
' opens with ShowDialog while they are modal.
Public MustInherit Class FormTest
    Implements IDisposable

    Friend Shared ReadOnly Forms As Global.OgaLandlord.My.MyProject.MyForms = Global.OgaLandlord.My.MyProject.Forms

    Protected Sub New()
        Db.Reset()
        UI.Start()
    End Sub

    ''' <summary>Starts the launch pad as the program does and logs in with the default password.</summary>
    Friend Shared Function LogIn() As Frm_LaunchPad
        Dim LaunchPad As Frm_LaunchPad = Forms.Frm_LaunchPad
        LaunchPad.Show()
        LaunchPad.TxtPassWord.Text = "admin"
        LaunchPad.BtnLogin.PerformClick()
        Return LaunchPad
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        UI.Stop()
        For Each Open As Form In Application.OpenForms.Cast(Of Form)().ToList()
            Open.Dispose()
        Next
        For Each FormProperty As PropertyInfo In GetType(Global.OgaLandlord.My.MyProject.MyForms).GetProperties()
            FormProperty.SetValue(Forms, Nothing)
        Next
        If DataBaseConnector.State = ConnectionState.Open Then DataBaseConnector.Close()
    End Sub
End Class

Public NotInheritable Class Db
    Public Shared ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "ogalandlord-tests-" & Process.GetCurrentProcess().Id)
    Private Shared ReadOnly Template As String = Path.Combine(Folder, "seeded.db")

    Shared Sub New()
        Directory.CreateDirectory(Folder)
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", Folder)
        Using Connection As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & Template)
            Connection.Open()
            Using Command As New Mono.Data.Sqlite.SqliteCommand(File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "OgaLandLord.sql")), Connection)
                Command.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    Public Shared Sub Reset()
        If DataBaseConnector.State = ConnectionState.Open Then DataBaseConnector.Close()
        File.Copy(Template, Path.Combine(Folder, "OgaLandLord.accdb"), True)
    End Sub

    ''' <summary>The first column of the first row of a query, read straight from the database file.</summary>
    Public Shared Function Scalar(ByVal Sql As String) As Object
        Using Connection As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & Path.Combine(Folder, "OgaLandLord.accdb"))
            Connection.Open()
            Using Command As New Mono.Data.Sqlite.SqliteCommand(Sql, Connection)
                Return Command.ExecuteScalar()
            End Using
        End Using
    End Function
End Class

Public NotInheritable Class UI
    ''' <summary>Each message box shown, as "title: text".</summary>
    Public Shared ReadOnly Messages As New List(Of String)
    Private Shared ReadOnly Answers As New Queue(Of DialogResult)
    Private Shared ReadOnly Handlers As New List(Of KeyValuePair(Of Type, Action(Of Form)))
    Private Shared ReadOnly Answered As New HashSet(Of Form)
    Private Shared WithEvents Ticker As New Timer With {.Interval = 40}

    Public Shared Sub Start()
        Messages.Clear() : Answers.Clear() : Handlers.Clear() : Answered.Clear()
        Ticker.Start()
    End Sub

    Public Shared Sub [Stop]()
        Ticker.Stop()
    End Sub

    ''' <summary>Answers the next message boxes in turn; a box with no answer queued gets OK, else No.</summary>
    Public Shared Sub Answer(ByVal ParamArray Results() As DialogResult)
        For Each Result As DialogResult In Results
            Answers.Enqueue(Result)
        Next
    End Sub

    ''' <summary>Runs Handler once, the first time a form of type T is shown (modal forms included).</summary>
    Public Shared Sub [When](Of T As Form)(ByVal Handler As Action(Of T))
        Handlers.Add(New KeyValuePair(Of Type, Action(Of Form))(GetType(T), Sub(f) Handler(CType(f, T))))
    End Sub

    Private Shared Sub Ticker_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Ticker.Tick
        For Each Open As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If Not Open.Visible OrElse Answered.Contains(Open) Then Continue For
            If Open.GetType().Name = "MessageBoxForm" Then
                Answered.Add(Open)
                Messages.Add(Open.Text & ": " & CStr(Open.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Open)))
                Dim Buttons = Open.Controls.OfType(Of Button)().ToList()
                Dim Wanted As DialogResult = If(Answers.Count > 0, Answers.Dequeue(), If(Buttons.Any(Function(b) b.DialogResult = DialogResult.OK), DialogResult.OK, DialogResult.No))
                Buttons.First(Function(b) b.DialogResult = Wanted).PerformClick()
            Else
                Dim Handler = Handlers.FirstOrDefault(Function(h) h.Key Is Open.GetType())
                If Handler.Key Is Nothing Then Continue For
                Handlers.Remove(Handler)
                Handler.Value.Invoke(Open)
            End If
        Next
    End Sub
End Class
