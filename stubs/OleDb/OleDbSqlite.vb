' STAND-IN: replaces the members of System.Data.OleDb that clsConnectionOleDB and the program call,
' because Mono's System.Data.OleDb is not implemented. It is compiled into the program and binds
' before System.Data's types of the same names. It serves the Jet provider only and hands every
' statement on to SQLite through Mono.Data.Sqlite: the .mdb files are SQLite files here. Jet SQL
' that SQLite reads otherwise (SELECT TOP n, DELETE * FROM, #date#, True/False, @@IDENTITY,
' IDENTITY(n,m), DEFAULT NO) is rewritten outside quoted texts, an ALTER TABLE that adds several
' columns becomes one per column, and a foreign key added later becomes triggers for its
' cascades; everything else is passed on as it is.
Imports System.Data.Common
Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbException
        Inherits DbException

        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub
    End Class

    Public NotInheritable Class OleDbSchemaGuid
        Public Shared ReadOnly Tables As New Guid("c8b52229-5cf3-11ce-ade5-00aa0044773d")
    End Class

    Public Class OleDbConnection
        Private mDateiName As String
        Friend Sqlite As SqliteConnection

        ''' <summary>
        ''' Reads "Provider=...;Data Source=..." or "File Name = x.UDL", whose own connection
        ''' string is the first line after the [oledb] header and its comment.
        ''' </summary>
        Public Sub New(ByVal connectionString As String)
            Dim Teile As Dictionary(Of String, String) = Zerlegen(connectionString)
            If Teile.ContainsKey("file name") Then
                Dim Udl As String = Pfad(Teile("file name"))
                If Not File.Exists(Udl) Then Throw New OleDbException("Could not find file '" & Teile("file name") & "'.")
                For Each Zeile As String In File.ReadAllLines(Udl)
                    If Zeile.Trim <> "" And Not Zeile.StartsWith("[") And Not Zeile.StartsWith(";") Then
                        Teile = Zerlegen(Zeile)
                        Exit For
                    End If
                Next
            End If
            Dim Provider As String = ""
            If Teile.ContainsKey("provider") Then Provider = Teile("provider")
            If Not Provider.StartsWith("Microsoft.Jet.OLEDB", StringComparison.OrdinalIgnoreCase) Then
                Throw New OleDbException("The '" & Provider & "' provider is not registered on the local machine.")
            End If
            If Teile.ContainsKey("data source") Then mDateiName = Teile("data source")
        End Sub

        Private Shared Function Zerlegen(ByVal Text As String) As Dictionary(Of String, String)
            Dim Teile As New Dictionary(Of String, String)
            For Each Teil As String In Text.Split(";"c)
                Dim Pos As Integer = Teil.IndexOf("=")
                If Pos > 0 Then Teile(Teil.Substring(0, Pos).Trim.ToLowerInvariant) = Teil.Substring(Pos + 1).Trim
            Next
            Return Teile
        End Function

        Private Shared Function Pfad(ByVal Name As String) As String
            Return Name.Replace("\", "/")
        End Function

        Public Sub Open()
            If String.IsNullOrEmpty(mDateiName) OrElse Not File.Exists(Pfad(mDateiName)) Then
                Throw New OleDbException("Could not find file '" & mDateiName & "'.")
            End If
            Try
                Sqlite = New SqliteConnection("Data Source=" & Pfad(mDateiName) & ";Version=3;FailIfMissing=True")
                Sqlite.Open()
                ' Jet keeps the relations of the database, SQLite only when asked to
                Using Test As New SqliteCommand("SELECT COUNT(*) FROM sqlite_master; PRAGMA foreign_keys = ON;", Sqlite)
                    Test.ExecuteNonQuery()
                End Using
            Catch ex As SqliteException
                Throw New OleDbException("Unrecognized database format '" & mDateiName & "'.")
            End Try
        End Sub

        Public Sub Close()
            If Sqlite IsNot Nothing Then Sqlite.Close()
        End Sub

        ''' <summary>
        ''' Only the table list: TABLE_CATALOG, TABLE_SCHEMA, TABLE_NAME, TABLE_TYPE.
        ''' </summary>
        Public Function GetOleDbSchemaTable(ByVal schema As Guid, ByVal restrictions As Object()) As DataTable
            Dim dt As New DataTable("Tables")
            For Each Spalte As String In New String() {"TABLE_CATALOG", "TABLE_SCHEMA", "TABLE_NAME", "TABLE_TYPE"}
                dt.Columns.Add(Spalte, GetType(String))
            Next
            Using cmd As New SqliteCommand("SELECT name FROM sqlite_master WHERE type='table' AND name NOT LIKE 'sqlite%';", Sqlite)
                Using rdr As SqliteDataReader = cmd.ExecuteReader()
                    While rdr.Read()
                        dt.Rows.Add(Nothing, Nothing, rdr.GetString(0), "TABLE")
                    End While
                End Using
            End Using
            Return dt
        End Function
    End Class

    Public Class OleDbCommand
        Private mSql As String
        Private mCon As OleDbConnection

        Public Sub New(ByVal cmdText As String, ByVal connection As OleDbConnection)
            mSql = cmdText
            mCon = connection
        End Sub

        Friend Function SqliteBefehl() As SqliteCommand
            Return New SqliteCommand(JetNachSqlite(mSql), mCon.Sqlite)
        End Function

        Public Function ExecuteReader() As OleDbDataReader
            Return Ausfuehren(Function(Cmd) New OleDbDataReader(Cmd.ExecuteReader()))
        End Function

        Public Function ExecuteNonQuery() As Integer
            Return Ausfuehren(Function(Cmd) Cmd.ExecuteNonQuery())
        End Function

        Public Function ExecuteScalar() As Object
            Return Ausfuehren(Function(Cmd) Cmd.ExecuteScalar())
        End Function

        ''' <summary>
        ''' SQLite's errors come out as OleDbException, as Jet's do.
        ''' </summary>
        Private Function Ausfuehren(Of T)(ByVal Aufruf As Func(Of SqliteCommand, T)) As T
            Try
                Return Aufruf(SqliteBefehl())
            Catch ex As SqliteException
                Throw New OleDbException(ex.Message)
            End Try
        End Function

        ''' <summary>
        ''' Rewrites the Jet forms outside quoted texts; a TOP n of the outer SELECT becomes LIMIT n.
        ''' </summary>
        Friend Shared Function JetNachSqlite(ByVal Sql As String) As String
            Dim SB As New StringBuilder
            Dim Limit As String = ""
            Dim Teile As String() = Regex.Split(Sql, "('(?:[^']|'')*')")
            For Each Teil As String In Teile
                If Teil.StartsWith("'") Then
                    SB.Append(Teil)
                Else
                    Dim Top As Match = Regex.Match(Teil, "\bSELECT\s+TOP\s+(\d+)\s+", RegexOptions.IgnoreCase)
                    If Top.Success And Limit = "" Then
                        Limit = Top.Groups(1).Value
                        Teil = Teil.Remove(Top.Index, Top.Length).Insert(Top.Index, "SELECT ")
                    End If
                    Teil = Regex.Replace(Teil, "\bDELETE\s+\*\s+FROM\b", "DELETE FROM", RegexOptions.IgnoreCase)
                    Teil = Regex.Replace(Teil, "#([^#]+)#", "'$1'")
                    Teil = Regex.Replace(Teil, "\bTrue\b", "1", RegexOptions.IgnoreCase)
                    Teil = Regex.Replace(Teil, "\bFalse\b", "0", RegexOptions.IgnoreCase)
                    Teil = Teil.Replace("@@IDENTITY", "last_insert_rowid()")
                    ' "Integer IDENTITY(1,1) ... PRIMARY KEY" becomes SQLite's own counter
                    Teil = Regex.Replace(Teil, "\s*\bIDENTITY\s*\(\s*\d+\s*,\s*\d+\s*\)", "", RegexOptions.IgnoreCase)
                    Teil = Regex.Replace(Teil, "\bDEFAULT\s+NO\b", "DEFAULT 0", RegexOptions.IgnoreCase)
                    SB.Append(Teil)
                End If
            Next
            Dim Ergebnis As String = SB.ToString.TrimEnd()
            If Limit <> "" Then Ergebnis = Ergebnis.TrimEnd(";"c) & " LIMIT " & Limit & ";"
            Dim Alter As Match = Regex.Match(Ergebnis, "^\s*ALTER\s+TABLE\s+(\S+)\s+ADD\s+(?!CONSTRAINT\b)(.+?);?$", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            If Alter.Success Then
                Ergebnis = ""
                ' Commas inside brackets, as in DECIMAL(10,2), do not part columns
                For Each Spalte As String In Regex.Split(Alter.Groups(2).Value, ",(?![^(]*\))")
                    Ergebnis &= "ALTER TABLE " & Alter.Groups(1).Value & " ADD " & Spalte.Trim & "; "
                Next
            End If
            Dim Fk As Match = Regex.Match(Ergebnis, "^\s*ALTER\s+TABLE\s+(\w+)\s+ADD\s+CONSTRAINT\s+(\w+)\s+FOREIGN\s+KEY\s*\((\w+)\)\s*REFERENCES\s+(\w+)\s*\((\w+)\)(.*)$", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            If Fk.Success Then
                ' {0} the table, {1} the constraint, {2} its column, {3} and {4} what it refers to
                Dim G As GroupCollection = Fk.Groups
                Dim Werte As Object() = {G(1).Value, G(2).Value, G(3).Value, G(4).Value, G(5).Value}
                Dim Trigger As String = ""
                If Regex.IsMatch(G(6).Value, "ON\s+DELETE\s+CASCADE", RegexOptions.IgnoreCase) Then
                    Trigger &= String.Format("CREATE TRIGGER {1}_Delete AFTER DELETE ON {3} BEGIN DELETE FROM {0} WHERE {2} = OLD.{4}; END; ", Werte)
                End If
                If Regex.IsMatch(G(6).Value, "ON\s+UPDATE\s+CASCADE", RegexOptions.IgnoreCase) Then
                    Trigger &= String.Format("CREATE TRIGGER {1}_Update AFTER UPDATE OF {4} ON {3} BEGIN UPDATE {0} SET {2} = NEW.{4} WHERE {2} = OLD.{4}; END; ", Werte)
                End If
                If Trigger <> "" Then Ergebnis = Trigger
            End If
            Return Ergebnis
        End Function
    End Class

    Public Class OleDbDataReader
        Private mRdr As SqliteDataReader

        Friend Sub New(ByVal rdr As SqliteDataReader)
            mRdr = rdr
        End Sub

        Public Function Read() As Boolean
            Return mRdr.Read()
        End Function

        Public ReadOnly Property FieldCount() As Integer
            Get
                Return mRdr.FieldCount
            End Get
        End Property

        Public Function IsDBNull(ByVal ordinal As Integer) As Boolean
            Return mRdr.IsDBNull(ordinal)
        End Function

        Public Function GetValue(ByVal ordinal As Integer) As Object
            Return mRdr.GetValue(ordinal)
        End Function

        Public Function GetString(ByVal ordinal As Integer) As String
            Return mRdr.GetString(ordinal)
        End Function

        Public Sub Close()
            mRdr.Close()
        End Sub
    End Class

    Public Class OleDbDataAdapter
        Private mCmd As OleDbCommand

        Public Sub New(ByVal selectCommandText As String, ByVal selectConnection As OleDbConnection)
            mCmd = New OleDbCommand(selectCommandText, selectConnection)
        End Sub

        Public Function Fill(ByVal dataTable As DataTable) As Integer
            Using da As New SqliteDataAdapter(mCmd.SqliteBefehl())
                Return da.Fill(dataTable)
            End Using
        End Function

        Public Function FillSchema(ByVal dataTable As DataTable, ByVal schemaType As SchemaType) As DataTable
            Using da As New SqliteDataAdapter(mCmd.SqliteBefehl())
                Return da.FillSchema(dataTable, schemaType)
            End Using
        End Function
    End Class

End Namespace
