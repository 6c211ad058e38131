' Keeps the cut, fixation, staining and mounting texts in sync with their database tables.
' clsTexte holds one row as an id and a text; Save inserts or updates it, and delete removes it.
' clsTexteCol reads every row of one table into a list when it is built, and AddNew hands out new,
' unsaved items. Both classes take the shared connection from pp when they are created, so pp must
' be set up first.
Imports System.Data
Imports System.Data.OleDb
Imports System
Imports System.Collections
Imports System.Windows.Forms


''' <summary>
''' Eigenschaften eines einzelnen Textes für Schnitt, Eindeckung, Fixierung, Färbung
''' </summary>

Public Class clsTexte
    Private mid As Integer = 0
    Private mText As String = ""
    ''' <summary>
    ''' The connection is read from pp when the object is created, not when a query runs.
    ''' </summary>
    Dim MyCon As clsConnectionOleDB = pp.ConDB
    Private rdr As OleDbDataReader
    Dim FeldString As String

    Dim iTabelle As String = ""

    Public Sub New(ByVal Tabelle As String)
        iTabelle = Tabelle
        ' The table name goes straight into the SQL text; only these four names set the column
        ' name.
        Select Case Tabelle
            Case "Schnitttext"
                FeldString = "Schnitttext"
            Case "Fixiertext"
                FeldString = "Fixiertext"
            Case "Färbetext"
                FeldString = "FärbeText"
            Case "Eindecktext"
                FeldString = "Eindecktext"
        End Select
    End Sub


    ''' <summary>
    ''' Autonummer
    ''' </summary>
    Public Property id() As Integer
        Get
            Return mid
        End Get
        Set(ByVal Value As Integer)
            mid = Value
        End Set
    End Property

    ''' <summary>
    ''' Der Text des Eindecktextes bzw. Fixiertextes bzw. Schnittextes bzw. Färbetextes, max. 255 Zeichen
    ''' </summary>
    Public Property Text() As String
        Get
            Return mText
        End Get
        Set(ByVal Value As String)
            mText = Fl.TeststringLen(Value, 255)
        End Set
    End Property
    Public Overrides Function ToString() As String
        ' CrLf is replaced first, so "a" CrLf "b" becomes "a b" with one space, not two.
        ToString = mText.Replace(vbCrLf, " ").Replace(vbLf, " ")
    End Function

    Public Sub Save()
        ' VB treats a nonzero id as True: an id of 0 means the row is not stored yet, so Insert
        ' runs. Insert then stores the new key, so a second Save updates that row.
        If mid Then
            Me.Update()
        Else
            Me.Insert()
        End If
    End Sub
    Public Sub delete()
        ' A row that was never saved (id 0) has nothing to delete.
        If mid Then
            Dim strSql As String
            strSql = MyCon.ImplantSQL("DELETE FROM " & iTabelle & " WHERE id={#};", mid)
            MyCon.ExecuteNQ(strSql)
        End If
    End Sub
    Private Sub Insert()
        Dim strSql As String

        strSql = "INSERT INTO " & iTabelle & "(" & FeldString & ") " & _
        "VALUES({$});"
        strSql = MyCon.ImplantSQL(strSql, mText)
        mid = MyCon.ExecuteQKey(strSql) 'letzte autonummer vergeben

    End Sub

    Private Sub Update()
        Dim strSql As String
        ' ImplantSQL fills {$} with the text and {#} with the id.
        strSql = "UPDATE " & iTabelle & " SET " & FeldString & "={$} WHERE id={#};"
        strSql = MyCon.ImplantSQL(strSql, mText, mid)
        MyCon.ExecuteNQ(strSql)
    End Sub

End Class

''' <summary>
''' Liste der Eindeckungstexte bzw. Fixiertexte bzw. Schnittexte bzw. Färbetexte
''' </summary>
Public Class clsTexteCol
    Inherits CollectionBase

    Dim MyCon As clsConnectionOleDB = pp.ConDB
    Private rdr As OleDbDataReader
    Dim FeldString As String

    Private cItem As clsTexte
    Dim iTabelle As String = ""
    Public Sub New(ByVal Tabelle As String)
        List.Clear()
        iTabelle = Tabelle
        Select Case Tabelle
            Case "Schnitttext"
                FeldString = "id,Schnitttext"
            Case "Fixiertext"
                FeldString = "id,Fixiertext"
            Case "Färbetext"
                FeldString = "id,FärbeText"
            Case "Eindecktext"
                FeldString = "id,Eindecktext"
        End Select
        LoadAll()
    End Sub
    ''' <summary>
    ''' Eindeckliste neu laden
    ''' </summary>
    Public Sub Refrech()
        List.Clear()
        LoadAll()
    End Sub

    ''' <summary>
    ''' neuen Eindecktext bereitstellen
    ''' </summary>
    Public Function AddNew() As clsTexte
        ' The new item has id 0 and is already in the list before it is saved.
        cItem = New clsTexte(iTabelle)
        List.Add(cItem)
        AddNew = cItem
    End Function

    Private Sub LoadAll()
        Dim strSql As String
        strSql = "SELECT * FROM " & iTabelle & ";"
        rdr = MyCon.ReaderRead(strSql)
        While rdr.Read()
            cItem = New clsTexte(iTabelle)
            With MyCon
                ' Column 0 must be the id and column 1 the text, because the query is SELECT *.
                cItem.id = .GetInt(0, rdr)
                cItem.Text = .GetString(1, rdr)
            End With
            List.Add(cItem)
        End While
        MyCon.ReaderClos(rdr)
    End Sub
End Class
