' Stands in for the Jet OleDb provider over SQLite: the OleDb types with the members the program
' calls. The .mdb named by the connection string is an SQLite file.
Imports Microsoft.Data.Sqlite

Public Class OleDbConnection
    Private db As SqliteConnection
    Private dates As HashSet(Of String)

    Shared Sub New()
        SQLitePCL.Batteries_V2.Init()
    End Sub

    Public Property ConnectionString As String = ""

    Public ReadOnly Property State As ConnectionState
        Get
            Return If(db Is Nothing, ConnectionState.Closed, ConnectionState.Open)
        End Get
    End Property

    ' Data Source names the database file; the other keys (Provider, password...) are Jet's own.
    Public Sub Open()
        If db IsNot Nothing Then Throw New InvalidOperationException("The connection is already open.")
        Dim file = ""
        For Each part In ConnectionString.Split(";"c)
            Dim kv = part.Split({"="c}, 2)
            If kv.Length = 2 AndAlso kv(0).Trim().Equals("Data Source", StringComparison.OrdinalIgnoreCase) Then
                file = kv(1).Trim().Trim(""""c).Replace("\", "/")
            End If
        Next
        Dim c As New SqliteConnection(New SqliteConnectionStringBuilder With {
            .DataSource = file, .Mode = SqliteOpenMode.ReadWrite, .Pooling = False}.ToString())
        c.Open()
        JetSql.AddJetFunctions(c)
        db = c
        dates = JetSql.DateColumns(c)
        JetSql.UpgradeViews(c, dates)
    End Sub

    Public Sub Close()
        If db Is Nothing Then Return
        db.Dispose()
        db = Nothing
    End Sub

    Friend ReadOnly Property Sqlite As SqliteConnection
        Get
            Return db
        End Get
    End Property

    ' Found once, and again after a CREATE or DROP.
    Friend Function DateColumns() As HashSet(Of String)
        If dates Is Nothing Then dates = JetSql.DateColumns(db)
        Return dates
    End Function

    Friend Sub SchemaChanged()
        dates = Nothing
    End Sub
End Class

Public Class OleDbParameterCollection
    Friend ReadOnly Values As New List(Of Object)

    ' As in Jet, parameters bind by position: the name is not looked for in the SQL.
    Public Sub AddWithValue(parameterName As String, value As Object)
        Values.Add(value)
    End Sub

    Public Sub Clear()
        Values.Clear()
    End Sub
End Class

Public Class OleDbCommand
    Public Property CommandText As String = ""
    Public Property Connection As OleDbConnection
    Public Property CommandType As CommandType = CommandType.Text
    Public ReadOnly Property Parameters As New OleDbParameterCollection()

    Public Function ExecuteNonQuery() As Integer
        Using c = Prepare()
            Dim n = c.ExecuteNonQuery()
            Done()
            Return n
        End Using
    End Function

    ' The first column of the first row; Nothing when there is no row.
    Public Function ExecuteScalar() As Object
        Dim r = ExecuteReader()
        If r.Names.Length > 0 AndAlso r.Read() Then Return r(0)
        Return Nothing
    End Function

    ' The rows are read at once, so any number of readers may be open on the shared connection
    ' while other commands run.
    Public Function ExecuteReader() As OleDbDataReader
        Using c = Prepare(), r = c.ExecuteReader()
            Dim names(r.FieldCount - 1) As String, types(r.FieldCount - 1) As String
            For i = 0 To names.Length - 1
                names(i) = r.GetName(i)
                Try
                    types(i) = r.GetDataTypeName(i)
                Catch ex As InvalidOperationException
                    types(i) = ""
                End Try
            Next
            Dim rows As New List(Of Object())
            While r.Read()
                Dim row(names.Length - 1) As Object
                For i = 0 To row.Length - 1
                    row(i) = JetSql.FromSqlite(r.GetValue(i), r.GetDataTypeName(i))
                Next
                rows.Add(row)
            End While
            Done()
            Return New OleDbDataReader(names, types, rows)
        End Using
    End Function

    Private Function Prepare() As SqliteCommand
        If Connection Is Nothing OrElse Connection.State <> ConnectionState.Open Then
            Throw New InvalidOperationException("The command needs an open connection.")
        End If
        Dim count = 0
        Dim sql = JetSql.Translate(CommandText, Connection.DateColumns(), count)
        If Parameters.Values.Count < count Then Throw New InvalidOperationException("No value given for one or more required parameters.")
        Dim c = Connection.Sqlite.CreateCommand()
        c.CommandText = sql
        For i = 1 To count
            c.Parameters.AddWithValue("@p" & i, JetSql.ToSqlite(Parameters.Values(i - 1)))
        Next
        Return c
    End Function

    ' A CREATE or DROP changes which columns hold dates.
    Private Sub Done()
        Dim w = New String(CommandText.TrimStart().TakeWhile(AddressOf Char.IsLetter).ToArray()).ToUpperInvariant()
        If w = "CREATE" OrElse w = "DROP" OrElse w = "ALTER" Then Connection.SchemaChanged()
    End Sub
End Class

Public Class OleDbDataReader
    Friend ReadOnly Names As String(), Types As String(), Rows As List(Of Object())
    Private current As Integer = -1, closed As Boolean

    ' A reader that was never opened: closed.
    Public Sub New()
        Me.New(New String() {}, New String() {}, New List(Of Object()))
        closed = True
    End Sub

    Friend Sub New(names As String(), types As String(), rows As List(Of Object()))
        Me.Names = names
        Me.Types = types
        Me.Rows = rows
    End Sub

    Public ReadOnly Property IsClosed As Boolean
        Get
            Return closed
        End Get
    End Property

    Public ReadOnly Property HasRows As Boolean
        Get
            NotClosed("HasRows")
            Return Rows.Count > 0
        End Get
    End Property

    Public Function Read() As Boolean
        NotClosed("Read")
        If current < Rows.Count Then current += 1
        Return current < Rows.Count
    End Function

    Public Sub Close()
        closed = True
    End Sub

    Default Public ReadOnly Property Item(index As Integer) As Object
        Get
            NotClosed("Item")
            If current < 0 OrElse current >= Rows.Count Then Throw New InvalidOperationException("No data exists for the row/column.")
            Return Rows(current)(index)
        End Get
    End Property

    ' Column names match without case, the first of equal names wins.
    Default Public ReadOnly Property Item(name As String) As Object
        Get
            Dim i = Array.FindIndex(Names, Function(n) String.Equals(n, name, StringComparison.OrdinalIgnoreCase))
            If i < 0 Then Throw New IndexOutOfRangeException(name)
            Return Item(i)
        End Get
    End Property

    ' The type a DataTable column gets: that of the values (Double for mixed numbers, String for
    ' other mixes), or when all are Null what the declared type reads as.
    Friend Function ColumnType(i As Integer) As Type
        Dim found As Type = Nothing
        For Each row In Rows
            If row(i) Is DBNull.Value Then Continue For
            Dim t = row(i).GetType()
            If found Is Nothing OrElse found Is t Then
                found = t
            ElseIf IsNumeric(found) AndAlso IsNumeric(t) Then
                found = GetType(Double)
            Else
                found = GetType(String)
            End If
        Next
        If found IsNot Nothing Then Return found
        Select Case JetSql.Kind(Types(i))
            Case "Date" : Return GetType(Date)
            Case "Bool" : Return GetType(Boolean)
            Case "Int" : Return GetType(Integer)
            Case "Dbl" : Return GetType(Double)
        End Select
        Return GetType(String)
    End Function

    Private Shared Function IsNumeric(t As Type) As Boolean
        Return t Is GetType(Integer) OrElse t Is GetType(Long) OrElse t Is GetType(Double)
    End Function

    Private Sub NotClosed(member As String)
        If closed Then Throw New InvalidOperationException("Invalid attempt to call " & member & " when reader is closed.")
    End Sub
End Class

Public Class OleDbDataAdapter
    Public Property SelectCommand As OleDbCommand

    ' Adds the rows of SelectCommand to table srcTable of dataSet, made when missing; opens the
    ' connection for the time of the query when it is closed.
    Public Function Fill(dataSet As DataSet, srcTable As String) As Integer
        Dim cn = SelectCommand.Connection
        Dim wasClosed = cn IsNot Nothing AndAlso cn.State = ConnectionState.Closed
        If wasClosed Then cn.Open()
        Dim r As OleDbDataReader
        Try
            r = SelectCommand.ExecuteReader()
        Finally
            If wasClosed Then cn.Close()
        End Try
        Dim table = If(dataSet.Tables.Contains(srcTable), dataSet.Tables(srcTable), dataSet.Tables.Add(srcTable))
        Dim cols(r.Names.Length - 1) As DataColumn, used As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
        For i = 0 To cols.Length - 1
            Dim name = If(r.Names(i) = "", "Column", r.Names(i)), unique = name, k = 0
            While Not used.Add(unique) ' a second Photo_dt becomes Photo_dt1
                k += 1
                unique = name & k
            End While
            cols(i) = If(table.Columns.Contains(unique), table.Columns(unique), table.Columns.Add(unique, r.ColumnType(i)))
        Next
        For Each values In r.Rows
            Dim row = table.NewRow()
            For i = 0 To cols.Length - 1
                Try
                    row(cols(i)) = values(i)
                Catch ex As ArgumentException ' a value the column's type cannot hold
                    row(cols(i)) = DBNull.Value
                End Try
            Next
            table.Rows.Add(row)
        Next
        Return r.Rows.Count
    End Function
End Class
