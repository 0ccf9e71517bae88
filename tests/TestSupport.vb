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
        Dim Failure As Exception = UI.Stop()
        For Each Open As Form In Application.OpenForms.Cast(Of Form)().ToList()
            Open.Dispose()
        Next
        For Each FormProperty As PropertyInfo In GetType(Global.OgaLandlord.My.MyProject.MyForms).GetProperties()
            FormProperty.SetValue(Forms, Nothing)
        Next
        If DataBaseConnector.State = ConnectionState.Open Then DataBaseConnector.Close()
        If Failure IsNot Nothing Then Throw New Exception("A form handler failed", Failure)
    End Sub
End Class

Public NotInheritable Class Db
    ' tests/run points XDG_CONFIG_HOME, Mono's ApplicationData, at a folder of the test run's own.
    Public Shared ReadOnly Folder As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)
    Private Shared ReadOnly Template As String = Path.Combine(Folder, "seeded.db")

    Shared Sub New()
        Directory.CreateDirectory(Folder)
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
        File.Delete(Path.Combine(Folder, "opened.txt"))
    End Sub

    ''' <summary>Waits for the opener (a child process) to have recorded Count names, and returns them.</summary>
    Public Shared Function Opened(Optional ByVal Count As Integer = 1) As String()
        Dim Record As String = Path.Combine(Folder, "opened.txt")
        Dim Deadline As Date = Date.Now.AddSeconds(10)
        Do While Date.Now < Deadline AndAlso (Not File.Exists(Record) OrElse File.ReadAllLines(Record).Length < Count)
            Threading.Thread.Sleep(50)
        Loop
        Return If(File.Exists(Record), File.ReadAllLines(Record), New String() {})
    End Function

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
    Private Shared Started As Date
    Private Shared Failure As Exception

    Public Shared Sub Start()
        Messages.Clear() : Answers.Clear() : Handlers.Clear() : Answered.Clear()
        Failure = Nothing
        Started = Date.Now
        Ticker.Start()
    End Sub

    ''' <summary>Stops the driver and returns what failed in a form handler, if anything.</summary>
    Public Shared Function [Stop]() As Exception
        Ticker.Stop()
        Return Failure
    End Function

    ''' <summary>Answers the next message boxes in turn; a box with no answer queued gets OK, else No.</summary>
    Public Shared Sub Answer(ByVal ParamArray Results() As DialogResult)
        For Each Result As DialogResult In Results
            Answers.Enqueue(Result)
        Next
    End Sub

    ''' <summary>Runs Handler once, the first time a form of type T is shown (modal forms included).
    ''' A handler that throws fails the test and closes its form.</summary>
    Public Shared Sub [When](Of T As Form)(ByVal Handler As Action(Of T))
        Handlers.Add(New KeyValuePair(Of Type, Action(Of Form))(GetType(T), Sub(f) Handler(CType(f, T))))
    End Sub

    ''' <summary>Clicks a control as a user does: buttons through PerformClick, others through OnClick.</summary>
    Public Shared Sub Click(ByVal Target As Control)
        If TypeOf Target Is Button Then
            CType(Target, Button).PerformClick()
        Else
            GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Target, {EventArgs.Empty})
        End If
    End Sub

    ''' <summary>Types Value into a grid cell as a user does; returns False when the cell won't enter edit mode.</summary>
    Public Shared Function TypeIn(ByVal Grid As DataGridView, ByVal Row As Integer, ByVal Column As Integer, ByVal Value As String) As Boolean
        Grid.Focus()
        Grid.CurrentCell = Grid.Rows(Row).Cells(Column)
        If Not Grid.BeginEdit(True) Then Return False
        If TypeOf Grid.EditingControl Is ComboBox Then CType(Grid.EditingControl, ComboBox).SelectedItem = Value Else Grid.EditingControl.Text = Value
        Grid.NotifyCurrentCellDirty(True)
        Return Grid.EndEdit()
    End Function

    Private Shared Function Named(ByVal Button As Button, ByVal Name As String) As Boolean
        Return Button.Text.Replace("&", "") = Name
    End Function

    Private Shared Sub Ticker_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Ticker.Tick
        If (Date.Now - Started).TotalSeconds > 60 Then
            ' A test left hanging on a form that no handler closes: close every form and fail it.
            If Failure Is Nothing Then Failure = New TimeoutException("Forms still open after 60 s: " & String.Join(", ", Application.OpenForms.Cast(Of Form)().Select(Function(f) f.Name)))
            For Each Open As Form In Application.OpenForms.Cast(Of Form)().ToList()
                Open.Close()
            Next
            Return
        End If
        For Each Open As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If Not Open.Visible OrElse Answered.Contains(Open) Then Continue For
            If Open.GetType().Name = "MessageBoxForm" Then
                Answered.Add(Open)
                Messages.Add(Open.Text & ": " & CStr(Open.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Open)))
                Dim Buttons = CType(Open.GetType().GetField("buttons", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Open), Button()).Where(Function(b) b IsNot Nothing).ToList()
                Dim Wanted As String = If(Answers.Count > 0, Answers.Dequeue(), If(Buttons.Any(Function(b) Named(b, "OK")), DialogResult.OK, DialogResult.No)).ToString()
                Buttons.First(Function(b) Named(b, Wanted)).PerformClick()
            Else
                Dim Handler = Handlers.FirstOrDefault(Function(h) h.Key Is Open.GetType())
                If Handler.Key Is Nothing Then Continue For
                Handlers.Remove(Handler)
                ' Run the handler from the message loop, not inside this tick: Mono fires no tick
                ' while one runs, so a dialog that the handler opens would never be driven.
                Dim Target As Form = Open
                Target.BeginInvoke(New MethodInvoker(Sub()
                                                         Try
                                                             Handler.Value.Invoke(Target)
                                                         Catch ex As Exception
                                                             If Failure Is Nothing Then Failure = ex
                                                             Target.Close()
                                                         End Try
                                                     End Sub))
            End If
        Next
    End Sub
End Class
