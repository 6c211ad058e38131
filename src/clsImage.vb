''' <summary>
'''   Klasse für einen Datensatz zum zugehörigen Bild
''' </summary>
Public Class clsImage
    Private mid As Integer = 0
    Private mObjektID As Integer = 0
    Private mPicture As String = ""
    Private mX, mY As Integer
    ''' <summary>
    '''  Kamera-Type 
    ''' </summary>
    ''' <remarks>
    '''  Dokumentationshalber, drin lassen ;-)
    ''' </remarks>
    Private mKamera As String = ""
    ''' <summary>
    '''  Objektiv-Type 
    ''' </summary>
    ''' <remarks>
    ''' Dokumentationshalber, drin lassen ;-)
    ''' </remarks>
    Private mObjektiv As String = ""

    Public Property Objektiv() As String
        Get
            Return mObjektiv
        End Get
        Set(ByVal Value As String)
            mObjektiv = Fl.TeststringLen(Value, 50)
        End Set
    End Property
    Public Property Kamera() As String
        Get
            Return mKamera
        End Get
        Set(ByVal Value As String)
            mKamera = Fl.TeststringLen(Value, 50)
        End Set
    End Property
    Public Property X() As Integer
        Get
            Return mX
        End Get
        Set(ByVal Value As Integer)
            mX = Value
        End Set
    End Property
    Public Property Y() As Integer
        Get
            Return mY
        End Get
        Set(ByVal Value As Integer)
            mY = Value
        End Set
    End Property
    Public Property id() As Integer
        Get
            Return mid
        End Get
        Set(ByVal Value As Integer)
            mid = Value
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
    Public Property Picture() As String
        Get
            Return mPicture
        End Get
        Set(ByVal Value As String)
            mPicture = Fl.TeststringLen(Value, 255)
        End Set
    End Property

End Class

''' <summary>
'''  Elemente der Klasse sammeln = Collection
''' </summary>
Public Class clsImages
    Inherits CollectionBase

    Private MyCon As clsConnectionOleDB = pp.ConDB
    Private rdr As OleDb.OleDbDataReader
    Private FeldString As String = "id,ObjektID,Picture,X,Y,Objektiv,Kamera"

    Private cItem As clsImage
    Private iObjektID As Integer = 0
    ''' <summary>
    '''  keine Elemente in die Collection übernehmen 
    ''' </summary>
    Sub New()
        MyBase.New()
        Me.List.Clear()
    End Sub
    ''' <summary>
    '''  nur die Bilder zu ObjektID in die Collection übernehmen 
    ''' </summary>
    Sub New(ByVal ObjektID As Integer)
        MyBase.New()
        Me.List.Clear()
        iObjektID = ObjektID
        Me.LoadAllPictures()
    End Sub
    ''' <summary>
    '''  anhängen eines einzelnen Bildes
    ''' </summary>
    Function AddNew() As clsImage
        cItem = New clsImage
        Me.List.Add(cItem)
        Return cItem
    End Function


#Region "spezielle Functions "
    ''' <summary>
    '''  Füllt die Collection von zusammengestellten SQL's entweder alle oder 
    '''  für interessante Aussnahmen 
    ''' </summary>
    Private Sub LoadAllPictures()
        Dim strSQL As String
        strSQL = MyCon.ImplantSQL("SELECT " & FeldString & " FROM Pictures WHERE ObjektID = {#};", iObjektID)
        rdr = MyCon.ReaderRead(strSQL)
        While rdr.Read
            cItem = New clsImage
            With MyCon
                cItem.id = .GetInt(0, rdr)
                cItem.ObjektID = .GetInt(1, rdr)
                cItem.Picture = .GetString(2, rdr)
                cItem.X = .GetInt(3, rdr)
                cItem.Y = .GetInt(4, rdr)
                cItem.Objektiv = .GetString(5, rdr)
                cItem.Kamera = .GetString(6, rdr)
            End With
            Me.List.Add(cItem)
        End While
        MyCon.ReaderClos(rdr)
    End Sub
    ''' <summary>
    '''  Speichern für Objektid alle eingetragenen Bilder
    ''' </summary>
    ''' <remarks>
    '''  Es wird erst alles Vorhandenes gelöscht dann gespeichert
    '''  da das nur beim Objekt selbst aufrufbar und speicherbar ist
    '''  kann nur im Kollaps enden
    ''' </remarks>
    Public Sub SaveAllPictures(ByVal ObjektID As Integer)
        iObjektID = ObjektID
        If iObjektID = 0 Then Exit Sub
        Dim strSQL As String
        strSQL = MyCon.ImplantSQL("DELETE FROM Pictures WHERE ObjektID = {#};", iObjektID)
        MyCon.ExecuteNQ(strSQL)
        Dim Bild As clsImage
        For Each Bild In Me.List
            strSQL = "INSERT INTO Pictures (ObjektID,Picture,X,Y,Objektiv,Kamera) VALUES({#},{$},{#},{#},{$},{$});"
            strSQL = MyCon.ImplantSQL(strSQL, iObjektID, Bild.Picture, Bild.X, Bild.Y, Bild.Objektiv, Bild.Kamera)
            Bild.id = MyCon.ExecuteQKey(strSQL)
        Next
        ' Reloaded in place of the saved items, so each picture is listed once
        Me.List.Clear()
        Me.LoadAllPictures()
    End Sub

#End Region
End Class
