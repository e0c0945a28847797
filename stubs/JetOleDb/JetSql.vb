' Stands in for the Jet OleDb provider over SQLite: turns the Jet SQL the program writes into
' SQLite SQL, reads Jet dates, and gives a connection the Jet functions and the date collation.
Imports System.Globalization
Imports System.Text.RegularExpressions
Imports Microsoft.Data.Sqlite

Friend Module JetSql
    Private ReadOnly TokenRx As New Regex("'(?:[^']|'')*'|""(?:[^""]|"""")*""|#[^#]*#|\[[^\]]*\]|[A-Za-z_]\w*|\d+(?:\.\d+)?(?:E[-+]?\d+)?|@\w+|\s+|<>|<=|>=|.", RegexOptions.Singleline Or RegexOptions.IgnoreCase)

    ' Dates as the program writes them: m/d/yyyy (Jet reads / dates month first), dd-MM-yyyy,
    ' yyyy-mm-dd, each with an optional time such as 9:00 AM or 23:59:59, or a time alone.
    Private ReadOnly DateRx As New Regex("^(?:(\d{1,4})([/.-])(\d{1,2})\2(\d{1,4}))?\s*(?:(\d{1,2}):(\d{2})(?::(\d{2}))?(?:\.\d+)?\s*([AP]M)?)?$", RegexOptions.IgnoreCase)

    ' The SQL as tokens; positions count only the tokens that are not blanks.
    Private Class Toks
        Friend ReadOnly All As String()
        Private ReadOnly sig As Integer()

        Friend Sub New(sql As String)
            All = (From m As Match In TokenRx.Matches(sql) Select m.Value).ToArray()
            sig = Enumerable.Range(0, All.Length).Where(Function(i) All(i).Trim() <> "").ToArray()
        End Sub

        Friend ReadOnly Property Count As Integer
            Get
                Return sig.Length
            End Get
        End Property

        Default Friend Property T(p As Integer) As String
            Get
                Return If(p >= 0 AndAlso p < sig.Length, All(sig(p)), "")
            End Get
            Set(value As String)
                If p >= 0 AndAlso p < sig.Length Then All(sig(p)) = value
            End Set
        End Property

        Friend Function Up(p As Integer) As String
            Return T(p).ToUpperInvariant()
        End Function

        ' The parenthesis matching the one at p, looking forward (dir 1) or back (dir -1).
        Friend Function Match(p As Integer, dir As Integer) As Integer
            Dim depth = 0
            Do
                If T(p) = "(" Then depth += dir
                If T(p) = ")" Then depth -= dir
                If depth = 0 OrElse p < 0 OrElse p >= Count Then Return p
                p += dir
            Loop
        End Function

        ' The last position of the operand starting at p: a qualified name, a call or a group.
        Friend Function OperandEnd(p As Integer) As Integer
            If T(p) = "(" Then Return Match(p, 1)
            If IsName(T(p)) AndAlso T(p + 1) = "(" Then Return Match(p + 1, 1)
            While T(p + 1) = "."
                p += 2
            End While
            Return p
        End Function
    End Class

    Private Function IsName(s As String) As Boolean
        Return s <> "" AndAlso (Char.IsLetter(s(0)) OrElse "_[""".IndexOf(s(0)) >= 0)
    End Function

    ' Jet SQL to SQLite SQL. The parameters (? and @name) become @p1, @p2 ... in their order;
    ' count is how many there are.
    Friend Function Translate(sql As String, dateCols As HashSet(Of String), ByRef count As Integer) As String
        Dim t As New Toks(sql)
        If t.Up(0) = "DROP" Then Return sql
        If t.Up(0) = "CREATE" AndAlso t.Up(1) = "TABLE" Then Return CreateTable(t)

        ' Which clause each token is in, so that dates are compared only where Jet compares them.
        Dim clause(t.Count - 1) As String, outer As New Stack(Of String), cur = "", limit = ""
        For p = 0 To t.Count - 1
            Dim w = t.Up(p)
            Select Case w
                Case "SELECT" : cur = "select"
                Case "FROM", "JOIN" : cur = "from"
                Case "WHERE", "ON", "HAVING" : cur = "cond"
                Case "ORDER" : cur = "order"
                Case "GROUP" : cur = "group"
                Case "SET", "INTO", "VALUES" : cur = "set"
                Case "(" ' Max and Min of a date column compare dates
                    outer.Push(cur)
                    If t.Up(p - 1) = "MAX" OrElse t.Up(p - 1) = "MIN" Then cur = "order"
                Case ")" : If outer.Count > 0 Then cur = outer.Pop()
                Case "&" : t(p) = "||"
                Case "ISNULL" : If t(p + 1) = "(" Then t(p) = "jet_isnull"
                Case "*" : If t.Up(p - 1) = "DELETE" Then t(p) = ""
                Case "TOP"
                    If limit = "" AndAlso (t.Up(p - 1) = "SELECT" OrElse t.Up(p - 1) = "DISTINCT") Then
                        limit = t(p + 1)
                        t(p) = ""
                        t(p + 1) = ""
                    End If
            End Select
            If w = "?" OrElse w.StartsWith("@") Then
                count += 1
                t(p) = "@p" & count
            End If
            If w.StartsWith("#") Then t(p) = "'" & t(p).Trim("#"c, " "c) & "'"
            clause(p) = cur
        Next

        ' A chain a + b + ... with a string literal in it joins text: || (which, like Jet's +,
        ' gives Null for a Null part). Compared, the joined text ignores case as Jet does.
        Dim q = 0
        While q < t.Count
            If t(q) <> "+" Then
                q += 1
                Continue While
            End If
            Dim chain As New List(Of Integer), text = t(q - 1).StartsWith("'"), last = q
            Do
                chain.Add(q)
                If t(q + 1).StartsWith("'") Then text = True
                last = t.OperandEnd(q + 1)
                q = last + 1
            Loop While t(q) = "+"
            If text Then
                For Each c In chain
                    t(c) = "||"
                Next
                If clause(chain(0)) = "cond" Then t(last) &= " COLLATE NOCASE"
            End If
        End While

        ' Date and time columns compare as dates where they are compared or sorted.
        For p = 0 To t.Count - 1
            If (clause(p) = "cond" OrElse clause(p) = "order") AndAlso IsName(t(p)) AndAlso t(p + 1) <> "." AndAlso
               t(p + 1) <> "(" AndAlso dateCols.Contains(t(p).Trim("["c, "]"c, """"c)) Then t(p) &= " COLLATE JETDATE"
        Next

        ' Jet reads 5and as 5 and; SQLite needs the blank.
        For i = 0 To t.All.Length - 2
            If t.All(i) <> "" AndAlso Char.IsDigit(t.All(i)(0)) AndAlso IsName(t.All(i + 1)) Then t.All(i) &= " "
        Next
        Return String.Concat(t.All) & If(limit = "", "", " LIMIT " & limit)
    End Function

    ' CREATE TABLE with Jet types: Counter and Identity become the auto-numbered key, and text
    ' columns compare without case. The other type names keep their name, which the reader reads.
    Private Function CreateTable(t As Toks) As String
        Dim depth = 0, pos = 0, sized = False, auto = False
        For p = 0 To t.Count - 1
            Dim w = t.Up(p)
            If w = "(" Then
                depth += 1
                If depth = 1 Then pos = 0
            ElseIf w = ")" Then
                depth -= 1
                If depth = 1 AndAlso sized Then t(p) &= " COLLATE NOCASE"
                sized = False
            ElseIf depth = 1 AndAlso w = "," Then
                pos = 0
                auto = False
            ElseIf depth = 1 Then
                pos += 1
                If pos = 2 AndAlso (w = "COUNTER" OrElse w = "IDENTITY" OrElse w = "AUTOINCREMENT") Then
                    t(p) = "INTEGER PRIMARY KEY AUTOINCREMENT"
                    auto = True
                ElseIf pos = 2 AndAlso (w = "TEXT" OrElse w = "VARCHAR" OrElse w = "CHAR" OrElse w = "MEMO") Then
                    If t(p + 1) = "(" Then sized = True Else t(p) &= " COLLATE NOCASE"
                ElseIf auto AndAlso (w = "PRIMARY" OrElse w = "KEY") Then
                    t(p) = ""
                End If
            End If
        Next
        Return String.Concat(t.All)
    End Function

    ' How a declared column type reads: "Date", "Bool", "Text", "Int", "Dbl", or "" (as stored).
    Friend Function Kind(typeName As String) As String
        Dim u = If(typeName, "").ToUpperInvariant()
        If u.Contains("DATE") OrElse u.Contains("TIME") Then Return "Date"
        If u = "YESNO" OrElse u = "BIT" OrElse u = "BOOLEAN" OrElse u = "LOGICAL" Then Return "Bool"
        If u.Contains("CHAR") OrElse u.Contains("TEXT") OrElse u.Contains("MEMO") OrElse u.Contains("CLOB") Then Return "Text"
        If u.Contains("INT") OrElse u = "LONG" OrElse u = "COUNTER" OrElse u = "BYTE" OrElse u = "SHORT" Then Return "Int"
        If u.Contains("DOUB") OrElse u.Contains("REAL") OrElse u.Contains("FLOA") OrElse u = "CURRENCY" OrElse u = "SINGLE" OrElse
           u.Contains("NUMERIC") OrElse u.Contains("DECIMAL") Then Return "Dbl"
        Return ""
    End Function

    ' A stored value as Jet returns it for a column of the declared type.
    Friend Function FromSqlite(v As Object, typeName As String) As Object
        If v Is DBNull.Value Then Return v
        Dim n As Double, b As Boolean
        Select Case Kind(typeName)
            Case "Date"
                Dim d = AsDate(v)
                If d.HasValue Then Return d.Value
            Case "Bool"
                If TypeOf v Is String AndAlso Boolean.TryParse(CStr(v), b) Then Return b
                If IsNumber(v, n) Then Return n <> 0
            Case "Int"
                If TypeOf v Is Long AndAlso CLng(v) >= Integer.MinValue AndAlso CLng(v) <= Integer.MaxValue Then Return CInt(v)
            Case "Dbl"
                If TypeOf v Is Long Then Return CDbl(v)
            Case "Text"
                If TypeOf v Is Long OrElse TypeOf v Is Double Then Return Convert.ToString(v, CultureInfo.InvariantCulture)
        End Select
        Return v
    End Function

    ' A parameter value as it is stored: dates in one form that ParseDate reads.
    Friend Function ToSqlite(v As Object) As Object
        If v Is Nothing Then Return DBNull.Value
        If TypeOf v Is Date Then Return CDate(v).ToString("M/d/yyyy H:mm:ss", CultureInfo.InvariantCulture)
        Return v
    End Function

    Private Function IsNumber(v As Object, ByRef n As Double) As Boolean
        If TypeOf v Is Long OrElse TypeOf v Is Double Then n = Convert.ToDouble(v) : Return True
        Return TypeOf v Is String AndAlso Double.TryParse(CStr(v), NumberStyles.Float, CultureInfo.InvariantCulture, n)
    End Function

    ' A time alone falls on 12/30/1899, as in Jet.
    Friend Function ParseDate(text As String) As Date?
        Dim m = DateRx.Match(text.Trim())
        If m.Success AndAlso m.Length > 0 Then
            Dim g = Function(i As Integer) If(m.Groups(i).Success, CInt(m.Groups(i).Value), 0)
            Dim y = 1899, mo = 12, d = 30, h = g(5)
            If m.Groups(1).Success Then
                If m.Groups(1).Length = 4 Then
                    y = g(1) : mo = g(3) : d = g(4)
                ElseIf m.Groups(2).Value = "/" Then
                    mo = g(1) : d = g(3) : y = g(4)
                Else
                    d = g(1) : mo = g(3) : y = g(4)
                End If
                If mo > 12 Then ' as Jet, a month over 12 is taken as the day
                    Dim x = mo : mo = d : d = x
                End If
                If y < 100 Then y += If(y < 30, 2000, 1900)
            End If
            If m.Groups(8).Success Then h = h Mod 12 + If(m.Groups(8).Value.ToUpperInvariant() = "PM", 12, 0)
            Try
                Return New Date(y, mo, d, h, g(6), g(7))
            Catch ex As ArgumentOutOfRangeException
                Return Nothing
            End Try
        End If
        Dim r As Date
        If Date.TryParse(text, CultureInfo.CurrentCulture, DateTimeStyles.None, r) Then Return r
        Return Nothing
    End Function

    Private Function AsDate(v As Object) As Date?
        If TypeOf v Is String Then Return ParseDate(CStr(v))
        If TypeOf v Is Long OrElse TypeOf v Is Double Then Return Date.FromOADate(Convert.ToDouble(v))
        Return Nothing
    End Function

    ' Both sides as dates or times; text that is no date compares as text without case.
    Private Function CompareDates(a As String, b As String) As Integer
        Dim x = ParseDate(a), y = ParseDate(b)
        If x.HasValue AndAlso y.HasValue Then Return x.Value.CompareTo(y.Value)
        Return String.Compare(a, b, StringComparison.OrdinalIgnoreCase)
    End Function

    Private Function IsTrue(v As Object) As Boolean
        Dim n As Double
        Return IsNumber(v, n) AndAlso n <> 0
    End Function

    Private Function DatePart(v As Object, month As Boolean) As Object
        Dim d = AsDate(v)
        If Not d.HasValue Then Return DBNull.Value
        Return If(month, d.Value.Month, d.Value.Year)
    End Function

    ' The Jet functions the SQL uses that SQLite lacks, and the JETDATE collation.
    Friend Sub AddJetFunctions(c As SqliteConnection)
        c.CreateCollation("JETDATE", New Comparison(Of String)(AddressOf CompareDates))
        c.CreateFunction(Of Object, Object, Object, Object)("iif", Function(test, yes, no) If(IsTrue(test), yes, no))
        c.CreateFunction(Of Object, Boolean)("jet_isnull", Function(v) v Is Nothing OrElse v Is DBNull.Value)
        c.CreateFunction(Of Object, Object)("month", Function(v) DatePart(v, True))
        c.CreateFunction(Of Object, Object)("year", Function(v) DatePart(v, False))
    End Sub

    Friend Function Rows(c As SqliteConnection, sql As String) As List(Of Object())
        Dim list As New List(Of Object())
        Using cmd = c.CreateCommand()
            cmd.CommandText = sql
            Using r = cmd.ExecuteReader()
                While r.Read()
                    Dim row(r.FieldCount - 1) As Object
                    r.GetValues(row)
                    list.Add(row)
                End While
            End Using
        End Using
        Return list
    End Function

    ' The names of the date and time columns of every table and view.
    Friend Function DateColumns(c As SqliteConnection) As HashSet(Of String)
        Dim cols As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
        For Each o In Rows(c, "SELECT name FROM sqlite_master WHERE type IN ('table', 'view')")
            Try
                For Each col In Rows(c, "PRAGMA table_info(""" & CStr(o(0)).Replace("""", """""") & """)")
                    If Kind(Convert.ToString(col(2))) = "Date" Then cols.Add(CStr(col(1)))
                Next
            Catch ex As SqliteException ' a view over a missing table
            End Try
        Next
        Return cols
    End Function

    ' The views the database came with (its saved queries, made outside) get the same date
    ' comparisons as the SQL run here: each is made again from its translated text.
    Friend Sub UpgradeViews(c As SqliteConnection, dateCols As HashSet(Of String))
        For Each v In Rows(c, "SELECT name, sql FROM sqlite_master WHERE type = 'view' AND sql NOT LIKE '%JETDATE%'")
            Dim n = 0, sql = Translate(CStr(v(1)), dateCols, n)
            If sql = CStr(v(1)) Then Continue For
            Rows(c, "DROP VIEW """ & CStr(v(0)).Replace("""", """""") & """")
            Rows(c, sql)
        Next
    End Sub
End Module
