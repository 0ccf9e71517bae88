' Stand-in for System.Data.OleDb over SQLite (Mono has no OleDb): the Access side of it.
' Translates the program's Access SQL for SQLite, gives SQLite the Access functions the SQL
' calls (Now, CDate, DateDiff, Last; IIf and Trim are SQLite's own), converts values put into
' typed columns as Access does, and types the values read back.
' Dates are stored as sortable text, yyyy-MM-dd HH:mm:ss, so ORDER BY, Max, Last and < work.
' The schema's declared types say how a column is typed: DATETIME (Date/Time), CURRENCY,
' YESNO; text columns are COLLATE NOCASE, so text compares without regard to case.

Imports System.Globalization
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Friend Module AccessSql
        Private Const IsoFormat As String = "yyyy-MM-dd HH:mm:ss"
        Private Const IsoGlob As String = "[0-9][0-9][0-9][0-9]-[0-9][0-9]-[0-9][0-9] [0-9][0-9]:[0-9][0-9]:[0-9][0-9]"

        Friend Sub RegisterFunctions()
            For Each type As Type In {GetType(NowFunction), GetType(CDateFunction), GetType(DateDiffFunction), GetType(LastFunction), GetType(CCurFunction), GetType(CBoolFunction)}
                SqliteFunction.RegisterFunction(type)
            Next
        End Sub

        ' [T]![C] and [T.C] become "T"."C" (a [T.C] selected on its own is named "T.C", as
        ' Access names it); & and a + next to a string literal join text; DELETE * loses the *.
        Friend Function Translate(ByVal sql As String) As String
            Dim tokens As List(Of String) = Tokenize(sql)
            Dim result As New Text.StringBuilder
            Dim depth As Integer = 0
            Dim selectDepth As Integer = -1
            For i As Integer = 0 To tokens.Count - 1
                Dim token As String = tokens(i)
                Dim word As String = token.ToUpperInvariant()
                Dim before As String = Neighbour(tokens, i, -1)
                Dim after As String = Neighbour(tokens, i, 1)
                If token = "(" Then
                    depth += 1
                ElseIf token = ")" Then
                    depth -= 1
                ElseIf token = "!" Then
                    token = "."
                ElseIf token = "&" OrElse (token = "+" AndAlso (before.StartsWith("'") OrElse after.StartsWith("'"))) Then
                    token = "||"
                ElseIf token = "*" AndAlso before.ToUpperInvariant() = "DELETE" Then
                    token = ""
                ElseIf word = "SELECT" Then
                    selectDepth = depth
                ElseIf word = "FROM" AndAlso depth = selectDepth Then
                    selectDepth = -1
                ElseIf token.StartsWith("[") Then
                    Dim name As String = token.Substring(1, token.Length - 2)
                    token = """" & name.Replace(".", """.""") & """"
                    If name.Contains(".") AndAlso depth = selectDepth AndAlso (before = "," OrElse before.ToUpperInvariant() = "SELECT") AndAlso (after = "," OrElse after.ToUpperInvariant() = "FROM") Then
                        token &= " AS """ & name & """"
                    End If
                End If
                result.Append(token)
            Next
            Return result.ToString()
        End Function

        ' The table an INSERT or UPDATE writes, else Nothing.
        Friend Function WrittenTable(ByVal sql As String) As String
            Dim words As List(Of String) = Tokenize(sql).FindAll(Function(t) t.Trim() <> "")
            Dim index As Integer = -1
            If words(0).ToUpperInvariant() = "INSERT" Then index = 2
            If words(0).ToUpperInvariant() = "UPDATE" Then index = 1
            If index < 0 Then Return Nothing
            Return words(index).Trim("["c, "]"c)
        End Function

        ' Values put into typed columns as text are converted as Access converts them: culture
        ' date text to a date, '1,500.00' to a number, 'True', '1' or '0' to Yes/No.
        Friend Sub ConvertTypedColumns(ByVal connection As SqliteConnection, ByVal table As String)
            Dim updates As New List(Of String)
            Using info As New SqliteCommand("PRAGMA table_info(""" & table & """)", connection)
                Using reader As SqliteDataReader = info.ExecuteReader()
                    While reader.Read()
                        Dim column As String = """" & reader.GetString(1) & """"
                        Dim isText As String = " WHERE typeof(" & column & ") = 'text'"
                        Select Case reader.GetString(2).ToUpperInvariant()
                            Case "DATETIME" : updates.Add(column & " = CDATE(" & column & ")" & isText & " AND " & column & " NOT GLOB '" & IsoGlob & "'")
                            Case "CURRENCY" : updates.Add(column & " = CCUR(" & column & ")" & isText)
                            Case "YESNO" : updates.Add(column & " = CBOOL(" & column & ")" & isText)
                        End Select
                    End While
                End Using
            End Using
            For Each update As String In updates
                Using command As New SqliteCommand("UPDATE """ & table & """ SET " & update, connection)
                    command.ExecuteNonQuery()
                End Using
            Next
        End Sub

        ' Parameter values as the typed columns store them.
        Friend Function ParameterValue(ByVal value As Object) As Object
            If value Is Nothing Then Return DBNull.Value
            If TypeOf value Is Date Then Return CDate(value).ToString(IsoFormat, CultureInfo.InvariantCulture)
            If TypeOf value Is Decimal Then Return CDbl(value)
            If TypeOf value Is Boolean Then Return If(CBool(value), 1, 0)
            Return value
        End Function

        ' Mono.Data.Sqlite already reads DATETIME as Date, YESNO as Boolean and CURRENCY as
        ' Decimal. Long Integers come back as Integer, as from Access, and a date computed in
        ' the SQL (Max or Last of a date column, CDate) as Date.
        Friend Function ReadValue(ByVal declaredType As String, ByVal value As Object) As Object
            Dim d As Date
            If TypeOf value Is Long AndAlso CLng(value) >= Integer.MinValue AndAlso CLng(value) <= Integer.MaxValue Then Return CInt(value)
            If declaredType = "" AndAlso TypeOf value Is String AndAlso Date.TryParseExact(CStr(value), IsoFormat, CultureInfo.InvariantCulture, DateTimeStyles.None, d) Then Return d
            Return value
        End Function

        ' A date from stored (ISO) text or from culture date text.
        Private Function ParseDate(ByVal value As Object, ByRef result As Date) As Boolean
            If Not TypeOf value Is String Then Return False
            Return Date.TryParseExact(CStr(value), IsoFormat, CultureInfo.InvariantCulture, DateTimeStyles.None, result) OrElse Date.TryParse(CStr(value), CultureInfo.CurrentCulture, DateTimeStyles.None, result)
        End Function

        Private Function Tokenize(ByVal sql As String) As List(Of String)
            Dim tokens As New List(Of String)
            Dim i As Integer = 0
            While i < sql.Length
                Dim c As Char = sql(i)
                Dim j As Integer = i + 1
                If c = "'"c Then
                    Do
                        j = sql.IndexOf("'"c, j) + 1
                        If j = 0 Then j = sql.Length
                        If j >= sql.Length OrElse sql(j) <> "'"c Then Exit Do
                        j += 1
                    Loop
                ElseIf c = "["c Then
                    j = sql.IndexOf("]"c, i) + 1
                ElseIf Char.IsLetterOrDigit(c) OrElse c = "_"c Then
                    While j < sql.Length AndAlso (Char.IsLetterOrDigit(sql(j)) OrElse sql(j) = "_"c)
                        j += 1
                    End While
                ElseIf Char.IsWhiteSpace(c) Then
                    While j < sql.Length AndAlso Char.IsWhiteSpace(sql(j))
                        j += 1
                    End While
                End If
                tokens.Add(sql.Substring(i, j - i))
                i = j
            End While
            Return tokens
        End Function

        ' The nearest token before (step -1) or after (step 1) that is not white space.
        Private Function Neighbour(ByVal tokens As List(Of String), ByVal index As Integer, ByVal stepBy As Integer) As String
            Dim i As Integer = index + stepBy
            While i >= 0 AndAlso i < tokens.Count
                If tokens(i).Trim() <> "" Then Return tokens(i)
                i += stepBy
            End While
            Return ""
        End Function

        <SqliteFunction(Name:="NOW", Arguments:=0, FuncType:=FunctionType.Scalar)>
        Private Class NowFunction
            Inherits SqliteFunction
            Public Overrides Function Invoke(ByVal args() As Object) As Object
                Return Date.Now.ToString(IsoFormat, CultureInfo.InvariantCulture)
            End Function
        End Class

        ' Text that is not a date is left as it is.
        <SqliteFunction(Name:="CDATE", Arguments:=1, FuncType:=FunctionType.Scalar)>
        Private Class CDateFunction
            Inherits SqliteFunction
            Public Overrides Function Invoke(ByVal args() As Object) As Object
                Dim d As Date
                If ParseDate(args(0), d) Then Return d.ToString(IsoFormat, CultureInfo.InvariantCulture)
                Return args(0)
            End Function
        End Class

        ' DateDiff('d', a, b): the days from a to b, counted as Access counts them (midnights).
        <SqliteFunction(Name:="DATEDIFF", Arguments:=3, FuncType:=FunctionType.Scalar)>
        Private Class DateDiffFunction
            Inherits SqliteFunction
            Public Overrides Function Invoke(ByVal args() As Object) As Object
                Dim first, second As Date
                If Not ParseDate(args(1), first) OrElse Not ParseDate(args(2), second) Then Return DBNull.Value
                Return CLng((second.Date - first.Date).TotalDays)
            End Function
        End Class

        <SqliteFunction(Name:="LAST", Arguments:=1, FuncType:=FunctionType.Aggregate)>
        Private Class LastFunction
            Inherits SqliteFunction
            Public Overrides Sub [Step](ByVal args() As Object, ByVal stepNumber As Integer, ByRef contextData As Object)
                contextData = args(0)
            End Sub
            Public Overrides Function Final(ByVal contextData As Object) As Object
                Return contextData
            End Function
        End Class

        ' Currency text such as '1,500.00' (current culture) to a number; other text is left.
        <SqliteFunction(Name:="CCUR", Arguments:=1, FuncType:=FunctionType.Scalar)>
        Private Class CCurFunction
            Inherits SqliteFunction
            Public Overrides Function Invoke(ByVal args() As Object) As Object
                Dim amount As Decimal
                If Decimal.TryParse(CStr(args(0)), NumberStyles.Any, CultureInfo.CurrentCulture, amount) Then Return CDbl(amount)
                Return args(0)
            End Function
        End Class

        ' Yes/No text: 'True' or 'False', or a number (not 0 is Yes); other text is left.
        <SqliteFunction(Name:="CBOOL", Arguments:=1, FuncType:=FunctionType.Scalar)>
        Private Class CBoolFunction
            Inherits SqliteFunction
            Public Overrides Function Invoke(ByVal args() As Object) As Object
                Dim yes As Boolean
                Dim number As Double
                If Boolean.TryParse(CStr(args(0)), yes) Then Return If(yes, 1, 0)
                If Double.TryParse(CStr(args(0)), NumberStyles.Any, CultureInfo.InvariantCulture, number) Then Return If(number <> 0, 1, 0)
                Return args(0)
            End Function
        End Class
    End Module

End Namespace
