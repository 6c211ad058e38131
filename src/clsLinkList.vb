''' <summary>
'''  Klasse zum Manipulieren von Datensätzen
''' </summary>
Public Class clsLinkList
    ''' <summary>
    ''' Zero marks a record not yet stored. Save inserts while it is 0, and Insert replaces it with
    ''' the key returned by ExecuteQKey, so later saves update that row.
    ''' </summary>
    Private mLinkID As Integer = 0
    Private mObjektID As Integer = 0
    Private mLinkBemerkung As String = ""
    Private mLinkGruppe As String = ""
    Private mLinkText As String = ""

    Private MyCon As clsConnectionOleDB = pp.ConDB
    Private rdr As OleDb.OleDbDataReader
    Private FeldString As String = "ObjektID,LinkBemerkung,LinkGruppe,LinkText"

    Public Sub New()

    End Sub
    Public Property LinkID() As Integer
        Get
            Return mLinkID
        End Get
        Set(ByVal Value As Integer)
            mLinkID = Value
        End Set
    End Property
    Public Property ObjektID() As Integer
        Get
            Return mObjektID
        End Get
        Set(ByVal Value As Integer)
            mObjektID = Value
        End Set
    End Property
    Public Property LinkBemerkung() As String
        Get
            Return mLinkBemerkung
        End Get
        Set(ByVal Value As String)
            ' Every string setter passes the value to Fl.TeststringLen with a fixed limit: 100
            ' here, 50 for LinkGruppe and 255 for LinkText. LoadAll also goes through these
            ' setters, so loaded text passes the same calls.
            mLinkBemerkung = Fl.TeststringLen(Value, 100)
        End Set
    End Property
    Public Property LinkGruppe() As String
        Get
            Return mLinkGruppe
        End Get
        Set(ByVal Value As String)
            mLinkGruppe = Fl.TeststringLen(Value, 50)
        End Set
    End Property
    Public Property LinkText() As String
        Get
            Return mLinkText
        End Get
        Set(ByVal Value As String)
            mLinkText = Fl.TeststringLen(Value, 255)
        End Set
    End Property

#Region "Methods"
    ''' <summary>
    '''  Inhalt des Objektes speichern  
    ''' </summary>
    ''' <remarks>
    '''  Insert- oder UpDate-Part entscheiden
    ''' </remarks>
    Public Sub Save()
        If mLinkID = 0 Then
            Me.Insert()
        Else
            Me.Update()
        End If
    End Sub
    Private Sub Insert()
        Dim insStr As String
        insStr = "INSERT INTO LinkList (" & _
                        "ObjektID,LinkBemerkung,LinkGruppe,LinkText) " & _
              "VALUES({#},{$},{$},{$});"

        ' ImplantSQL fills the placeholders in argument order, so the four values must keep the
        ' order of the column list above.
        insStr = MyCon.ImplantSQL(insStr, _
                                  mObjektID, _
                                  mLinkBemerkung, _
                                  mLinkGruppe, _
                                  mLinkText)
        ' Storing the returned key is what turns the next Save into an Update instead of a second
        ' insert.
        mLinkID = MyCon.ExecuteQKey(insStr)
    End Sub
    Private Sub Update()
        Dim upstr As String
        upstr = "UPDATE LinkList SET " & _
                    "ObjektID={#}," & _
                    "LinkBemerkung={$}," & _
                    "LinkGruppe={$}," & _
                    "LinkText={$}" & _
                " WHERE LinkID={#};"
        ' The four SET values come first and mLinkID comes last, matching the placeholder order in
        ' which the WHERE value is the final one.
        upstr = MyCon.ImplantSQL(upstr, _
                                 mObjektID, _
                                 mLinkBemerkung, _
                                 mLinkGruppe, _
                                 mLinkText, _
                                  mLinkID)
        MyCon.ExecuteNQ(upstr)
    End Sub
    Public Sub Delete()
        ' An unsaved link (LinkID 0) has no row, so the method returns without sending a
        ' statement.
        If mLinkID = 0 Then Exit Sub
        Dim upstr As String
        upstr = "DELETE * FROM LinkList WHERE LinkID={#};"
        upstr = MyCon.ImplantSQL(upstr, mLinkID)
        MyCon.ExecuteNQ(upstr)
    End Sub
#End Region

End Class


''' <summary>
'''  Elemente der Klasse sammeln = Collection
''' </summary>
Public Class clsLinkListCol
    Inherits CollectionBase

    Private MyCon As clsConnectionOleDB = pp.ConDB
    Private rdr As OleDb.OleDbDataReader
    Private FeldString As String = "LinkID,ObjektID,LinkBemerkung,LinkGruppe,LinkText"

    Private cItem As clsLinkList
    Private mLinkID As Integer = 0
    ''' <summary>
    '''  keine Elemente in die Collection übernehmen 
    ''' </summary>
    Sub New()
        MyBase.New()
        Me.List.Clear()
    End Sub
    ''' <summary>
    '''  nur die Links zu LinkID in die Collection übernehmen 
    ''' </summary>
    Sub New(ByVal LinkID As Integer)
        MyBase.New()
        ' Despite the parameter name, LoadAll compares this value with the ObjektID column, so the
        ' collection gets every link of one object; 0 loads nothing.
        mLinkID = LinkID
        Me.List.Clear()
        Me.LoadAll()
    End Sub
    ''' <summary>
    '''  Cade in die Liste eintragen 
    ''' </summary>
    Sub Add(ByVal Item As clsLinkList)
        Me.List.Add(Item)
    End Sub
    ''' <summary>
    '''  anhängen eines einzelnen Objektes
    ''' </summary>
    Function AddNew() As clsLinkList
        ' The new item starts with LinkID 0, so its Save inserts it; the caller fills its
        ' properties through the returned reference.
        cItem = New clsLinkList
        Me.List.Add(cItem)
        Return cItem
    End Function
    Default ReadOnly Property Item(ByVal Index As Integer) As clsLinkList
        Get
            ' The index is passed to the underlying list, so an index outside 0 to Count-1 throws
            ' instead of returning Nothing.
            Return CType(Me.List.Item(Index), clsLinkList)
        End Get
    End Property


#Region "allgemeine Functions "
    ''' <summary>
    '''  Füllt die Collection von zusammengestellten SQL's entweder alle oder 
    '''  Suche konkretes Objekt
    ''' </summary>
    Private Sub LoadAll()
        If Not mLinkID = 0 Then
            Dim strSQL As String
            ' Rows come sorted by LinkGruppe; FeldString starts with LinkID, so the reader indices
            ' 0 to 4 below follow that column order.
            strSQL = MyCon.ImplantSQL("SELECT " & FeldString & " FROM LinkList WHERE ObjektID ={#} ORDER BY LinkGruppe;", mLinkID)
            rdr = MyCon.ReaderRead(strSQL)
            While rdr.Read
                cItem = New clsLinkList
                With MyCon
                    cItem.LinkID = .GetInt(0, rdr)
                    cItem.ObjektID = .GetInt(1, rdr)
                    cItem.LinkBemerkung = .GetString(2, rdr)
                    cItem.LinkGruppe = .GetString(3, rdr)
                    cItem.LinkText = .GetString(4, rdr)
                End With
                Me.List.Add(cItem)
            End While
            ' The reader is closed only after every row has been copied into new items.
            MyCon.ReaderClos(rdr)
        End If
    End Sub

#End Region

End Class
