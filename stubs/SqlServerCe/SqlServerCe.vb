' Stand-in for SQL Server Compact (System.Data.SqlServerCe): only the members the program calls.
' The .sdf file named by "Data Source=" is a SQLite database, opened through Mono.Data.Sqlite.
' The SQL is turned into SQLite's dialect where SQL Server Compact differs: TOP n becomes LIMIT n,
' ALTER TABLE ... ALTER COLUMN does nothing, and a DATETIME column keeps the text written to it but
' compares by its date.
Imports System.Data
Imports System.Data.Common
Imports System.Globalization
Imports System.IO
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace System.Data.SqlServerCe

    Public Class SqlCeConnection
        Implements IDisposable
        Friend ReadOnly Inner As SqliteConnection

        Shared Sub New()
            SqliteFunction.RegisterFunction(GetType(DateCollation))
        End Sub

        Public Sub New(ByVal connectionString As String)
            Dim b As New DbConnectionStringBuilder()
            b.ConnectionString = connectionString
            Dim file As String = CStr(b("Data Source"))
            If Path.DirectorySeparatorChar = "/"c Then file = file.Replace("\"c, "/"c)
            ' Connections are used from several threads: in WAL mode readers do not block the writer,
            ' and a busy file is waited for (Default Timeout, seconds) instead of failing.
            Inner = New SqliteConnection("Data Source=" & file & ";Version=3;Journal Mode=WAL;Default Timeout=30")
        End Sub

        Public ReadOnly Property State As ConnectionState
            Get
                Return Inner.State
            End Get
        End Property

        Public Sub Open()
            Inner.Open()
        End Sub

        Public Sub Close()
            Inner.Close()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Inner.Dispose()
        End Sub
    End Class

    Public Class SqlCeCommand
        Implements IDisposable
        Private ReadOnly sql As String
        Private ReadOnly conn As SqlCeConnection
        Public ReadOnly Parameters As New SqlCeParameterCollection()

        Private Shared ReadOnly topRx As New Regex("^\s*SELECT\s+(DISTINCT\s+)?TOP\s*\(?\s*(\d+)\s*\)?\s", RegexOptions.IgnoreCase)
        Private Shared ReadOnly alterColumnRx As New Regex("^\s*ALTER\s+TABLE\s+\S+\s+ALTER\s+COLUMN\s", RegexOptions.IgnoreCase)
        Private Shared ReadOnly createTableRx As New Regex("^\s*CREATE\s+TABLE\s", RegexOptions.IgnoreCase)
        Private Shared ReadOnly datetimeRx As New Regex("\bDATETIME\b", RegexOptions.IgnoreCase)

        Public Sub New(ByVal commandText As String, ByVal connection As SqlCeConnection)
            sql = commandText
            conn = connection
        End Sub

        ' A new SQLite command for every execution, so one command may have several open readers.
        Friend Function Build() As SqliteCommand
            Dim text As String = sql.Trim().TrimEnd(";"c)
            Dim m As Match = topRx.Match(text)
            If m.Success Then text = "SELECT " & m.Groups(1).Value & text.Substring(m.Length) & " LIMIT " & m.Groups(2).Value
            If createTableRx.IsMatch(text) Then text = datetimeRx.Replace(text, "TEXT COLLATE DATETIME")
            Dim c As New SqliteCommand(text, conn.Inner)
            For Each p As KeyValuePair(Of String, Object) In Parameters.Items
                c.Parameters.AddWithValue(p.Key, If(p.Value, DBNull.Value))
            Next
            Return c
        End Function

        Public Function ExecuteNonQuery() As Integer
            ' SQLite has no ALTER COLUMN and does not enforce declared column sizes.
            If alterColumnRx.IsMatch(sql) Then Return 0
            Using c As SqliteCommand = Build()
                Return c.ExecuteNonQuery()
            End Using
        End Function

        Public Function ExecuteReader() As SqlCeDataReader
            Return New SqlCeDataReader(Build().ExecuteReader())
        End Function

        ' Each execution's SQLite command is its own; nothing is held between them.
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class SqlCeParameterCollection
        Friend ReadOnly Items As New List(Of KeyValuePair(Of String, Object))

        Public Sub AddWithValue(ByVal parameterName As String, ByVal value As Object)
            Items.Add(New KeyValuePair(Of String, Object)(parameterName, value))
        End Sub
    End Class

    Public Class SqlCeDataReader
        Implements IDisposable
        Private ReadOnly r As SqliteDataReader

        Friend Sub New(ByVal reader As SqliteDataReader)
            r = reader
        End Sub

        Public Function Read() As Boolean
            Return r.Read()
        End Function

        Public Sub Close()
            r.Close()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub

        Default Public ReadOnly Property Item(ByVal ordinal As Integer) As Object
            Get
                Return r.GetValue(ordinal)
            End Get
        End Property

        ' Throws on NULL, as SQL Server Compact does.
        Public Function GetString(ByVal ordinal As Integer) As String
            Return CStr(Item(ordinal))
        End Function

        ' SQLite gives COUNT as a 64-bit number; SQL Server Compact gives an int.
        Public Function GetInt32(ByVal ordinal As Integer) As Integer
            Return CInt(Item(ordinal))
        End Function
    End Class

    Public Class SqlCeDataAdapter
        Private ReadOnly cmd As SqlCeCommand

        Public Sub New(ByVal selectCommand As SqlCeCommand)
            cmd = selectCommand
        End Sub

        Public Function Fill(ByVal dataSet As DataSet, ByVal srcTable As String) As Integer
            Using c As SqliteCommand = cmd.Build(), a As New SqliteDataAdapter(c)
                Return a.Fill(dataSet, srcTable)
            End Using
        End Function
    End Class

    ''' <summary>
    ''' How a DATETIME column compares (=, &lt;, BETWEEN, ORDER BY): two texts that are dates (the
    ''' program writes MM-dd-yyyy) by their dates, anything else as text.
    ''' </summary>
    <SqliteFunction(Name:="DATETIME", FuncType:=FunctionType.Collation)>
    Friend Class DateCollation
        Inherits SqliteFunction

        Public Overrides Function Compare(ByVal param1 As String, ByVal param2 As String) As Integer
            Dim d1, d2 As Date
            If Date.TryParse(param1, CultureInfo.InvariantCulture, DateTimeStyles.None, d1) AndAlso
               Date.TryParse(param2, CultureInfo.InvariantCulture, DateTimeStyles.None, d2) Then Return d1.CompareTo(d2)
            Return String.CompareOrdinal(param1, param2)
        End Function
    End Class

End Namespace
