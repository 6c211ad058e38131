Imports System.Data.OleDb
Imports System.Globalization
Imports System.Text

''' <summary>
'''  Verbindung zu einer Datenbank über OLE DB mit den Lese- und Schreibfunktionen des Programms
''' </summary>
Public Class clsConnectionOleDB

    ''' <summary>
    ''' The single connection that every command, reader and adapter below is bound to, so
    ''' OpenConnection has to run before any read or write.
    ''' </summary>
    Private mCon As OleDbConnection

    Friend Sub New(ByVal ConString As String)
        mCon = New OleDbConnection(ConString)
    End Sub

    Friend Sub OpenConnection()
        mCon.Open()
    End Sub

    Friend Sub CloseConnection()
        mCon.Close()
    End Sub

#Region "Lesen"
    Friend Function ReaderRead(ByVal SQL As String) As OleDbDataReader
        Dim cmd As New OleDbCommand(SQL, mCon)
        ' The reader is returned open; the caller closes it with ReaderClos after its last Read,
        ' as clsTexteCol.LoadAll does.
        Return cmd.ExecuteReader()
    End Function

    Friend Sub ReaderClos(ByVal rdr As OleDbDataReader)
        If Not IsNothing(rdr) Then rdr.Close()
    End Sub

    ''' <summary>
    '''  Die Get-Funktionen geben für NULL "", 0, False oder ein leeres Datum zurück
    ''' </summary>
    Friend Function GetString(ByVal Spalte As Integer, ByVal rdr As OleDbDataReader) As String
        If rdr.IsDBNull(Spalte) Then Return ""
        Return CStr(rdr.GetValue(Spalte))
    End Function

    Friend Function GetInt(ByVal Spalte As Integer, ByVal rdr As OleDbDataReader) As Integer
        If rdr.IsDBNull(Spalte) Then Return 0
        Return CInt(rdr.GetValue(Spalte))
    End Function

    Friend Function GetDate(ByVal Spalte As Integer, ByVal rdr As OleDbDataReader) As Date
        ' Nothing for a Date is its minimum value, 1 January of year 1, so that is what a NULL
        ' column reads as.
        If rdr.IsDBNull(Spalte) Then Return Nothing
        Return CDate(rdr.GetValue(Spalte))
    End Function

    Friend Function GetBool(ByVal Spalte As Integer, ByVal rdr As OleDbDataReader) As Boolean
        If rdr.IsDBNull(Spalte) Then Return False
        Return CBool(rdr.GetValue(Spalte))
    End Function

    Friend Function GetValue(ByVal Spalte As Integer, ByVal rdr As OleDbDataReader) As Object
        ' Unlike the typed getters, NULL gives the String "" here, while other values keep their
        ' column's type.
        If rdr.IsDBNull(Spalte) Then Return ""
        Return rdr.GetValue(Spalte)
    End Function

    ''' <summary>
    '''  Ergebnis einer Abfrage als Tabelle mit dem Namen TabellenName, mit Schema auch ohne Zeilen
    ''' </summary>
    Friend Function TableRead(ByVal TabellenName As String, ByVal SQL As String, ByVal MitSchema As Boolean) As DataTable
        Dim dt As New DataTable(TabellenName)
        Dim da As New OleDbDataAdapter(SQL, mCon)
        ' FillSchema takes the columns and primary key from the source before Fill, so the table
        ' has its key and its columns even when the query returns no rows.
        If MitSchema Then da.FillSchema(dt, SchemaType.Source)
        da.Fill(dt)
        Return dt
    End Function

    ''' <summary>
    '''  Liste der Tabellen, die dritte Spalte ist der Tabellenname
    ''' </summary>
    Friend Function SchemaTable() As DataTable
        ' The restrictions filter catalog, schema, name and type in that order; with only the type
        ' set, every user table is listed and views and system tables are not.
        Return mCon.GetOleDbSchemaTable(OleDbSchemaGuid.Tables, New Object() {Nothing, Nothing, Nothing, "TABLE"})
    End Function
#End Region

#Region "Schreiben"
    Friend Function ExecuteNQ(ByVal SQL As String) As Integer
        Dim cmd As New OleDbCommand(SQL, mCon)
        Return cmd.ExecuteNonQuery()
    End Function

    ''' <summary>
    '''  INSERT ausführen und die vergebene Autonummer zurückgeben
    ''' </summary>
    Friend Function ExecuteQKey(ByVal SQL As String) As Integer
        ' The insert and SELECT @@IDENTITY must run in this order on the same connection, since
        ' @@IDENTITY reports the last autonumber that connection produced; the insert's row count
        ' is dropped.
        ExecuteNQ(SQL)
        Return ExecuteSCInt("SELECT @@IDENTITY;")
    End Function

    Friend Function ExecuteSCInt(ByVal SQL As String) As Integer
        Dim cmd As New OleDbCommand(SQL, mCon)
        Dim Wert As Object = cmd.ExecuteScalar()
        ' ExecuteScalar yields Nothing for no row and DBNull for a NULL first column, so SELECT
        ' MAX(id) on an empty table returns 0.
        If IsNothing(Wert) OrElse IsDBNull(Wert) Then Return 0
        Return CInt(Wert)
    End Function

    Friend Function ExecuteSCString(ByVal SQL As String) As String
        Dim cmd As New OleDbCommand(SQL, mCon)
        Dim Wert As Object = cmd.ExecuteScalar()
        If IsNothing(Wert) OrElse IsDBNull(Wert) Then Return ""
        Return CStr(Wert)
    End Function

    ''' <summary>
    '''  Setzt die Werte der Reihe nach für die Platzhalter ein: {$} Text in Hochkommas,
    '''  {#} Zahl, {@} Jet-Datum, {!} Jet-Wahrheitswert. Eingesetzte Werte werden nicht mehr durchsucht.
    ''' </summary>
    Friend Function ImplantSQL(ByVal SQL As String, ByVal ParamArray Werte() As Object) As String
        Dim SB As New StringBuilder
        Dim Pos As Integer = 0
        Dim Index As Integer = 0
        Dim Treffer As Integer
        Do
            Treffer = SQL.IndexOf("{", Pos)
            ' The loop stops when no brace is left, when the brace is too close to the end for a
            ' three-character placeholder, or when all values are used; with no values
            ' GetUpperBound is -1, so SQL comes back unchanged.
            If Treffer < 0 Or Treffer + 2 >= SQL.Length Or Index > Werte.GetUpperBound(0) Then Exit Do
            If SQL.Chars(Treffer + 2) = "}" And "$#@!".IndexOf(SQL.Chars(Treffer + 1)) >= 0 Then
                SB.Append(SQL, Pos, Treffer - Pos)
                Select Case SQL.Chars(Treffer + 1)
                    Case "$"c
                        ' Doubling each quote keeps the text one SQL literal: O'Brien becomes
                        ' 'O''Brien'.
                        SB.Append("'" & CStr(Werte(Index)).Replace("'", "''") & "'")
                    Case "#"c
                        ' The invariant culture writes 2.5 with a point, never as 2,5.
                        SB.Append(Convert.ToString(Werte(Index), CultureInfo.InvariantCulture))
                    Case "@"c
                        SB.Append("#" & CDate(Werte(Index)).ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture) & "#")
                    Case "!"c
                        SB.Append(IIf(CBool(Werte(Index)), "True", "False"))
                End Select
                Index += 1
                ' For "id={#};" with 5, Treffer is 3, "id=" is copied, 5 is appended and copying
                ' resumes at 6, giving "id=5;".
                Pos = Treffer + 3
            Else
                ' A brace that opens no placeholder is copied and the search resumes right after
                ' it, so in "{{#}" the second brace still starts a placeholder.
                SB.Append(SQL, Pos, Treffer + 1 - Pos)
                Pos = Treffer + 1
            End If
        Loop
        SB.Append(SQL, Pos, SQL.Length - Pos)
        Return SB.ToString
    End Function
#End Region

End Class
