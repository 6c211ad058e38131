''' <summary>
'''   Objektklasse für einen Datensatzes wegen Updates der Kopfdaten; Funktion ist hier nur eingeschränkt
''' gedacht. 
'''  Im Hauptprogramm wird direkt zu Datenbank hin manipuliert und nicht mit eigenen Daten. Das ist zwar
'''  Konzeptmässig nicht ganz korrekt, hält aber den Programmieraufwand klein.
''' </summary>
Public Class clsObjekt
    ''' <summary>
    ''' ID 0 marks an object not loaded or stored. Save inserts it unless its number already exists,
    ''' Update refuses it and Delete skips it.
    ''' </summary>
    Private mID As Integer = 0
    Private mObjektNr As String = ""
    Private mObjektBezeichnung As String = ""
    Private mDatum As Date
    Private mSchnitt As String = ""
    Private mFixierung As String = ""
    Private mBearbeitung As String = ""
    Private mFärbung As String = ""
    Private mEideckung As String = ""
    Private mBemerkung As String = ""
    Private mPicturePfad As String = ""
    Private mBewertung As Integer = 0
    Private mBox As Integer = 0
    Private mVonNr As Integer = 0
    Private mBisNr As Integer = 0
    Private mLatein As String = ""
    Private mEinzelBilder As Boolean = False
    Private mSofortAnzeige As Boolean = False

    ''' <summary>
    ''' Created empty by the constructor, replaced by LeseDatensatz with the images of the loaded
    ''' ID, and saved under the record's ID after each Insert or Update.
    ''' </summary>
    Private mImages As clsImages
    Private MyCon As clsConnectionOleDB = pp.ConDB
    Private rdr As OleDb.OleDbDataReader
    ''' <summary>
    ''' ID is not part of this list; the Select statements put it in front, so in LeseDatensatz ID
    ''' is column 0 and the listed fields follow at 1 to 17.
    ''' </summary>
    Private FeldString As String = "ObjektNr,ObjektBezeichnung,Datum,Schnitt,Fixierung,Bearbeitung,Färbung,Eideckung,Bemerkung,PicturePfad,Bewertung,Box,VonNr,BisNr,Latein,EinzelBilder,SofortAnzeige"

    Public Sub New()
        MyBase.New()
        Me.mImages = New clsImages

    End Sub

    Public Property SofortAnzeige() As Boolean
        Get
            Return mSofortAnzeige
        End Get
        Set(ByVal Value As Boolean)
            mSofortAnzeige = Value
        End Set
    End Property
    Public Property ID() As Integer
        Get
            Return mID
        End Get
        Set(ByVal Value As Integer)
            mID = Value
        End Set
    End Property
    Public Property ObjektNr() As String
        Get
            Return mObjektNr
        End Get
        Set(ByVal Value As String)
            ' As with every string setter here, the value goes to Fl.TeststringLen with a limit:
            ' 20 for the number, 100 for Latein and 255 otherwise. LeseDatensatz assigns the
            ' fields directly and does not pass through these setters.
            mObjektNr = Fl.TeststringLen(Value, 20)
        End Set
    End Property
    Public Property ObjektBezeichnung() As String
        Get
            Return mObjektBezeichnung
        End Get
        Set(ByVal Value As String)
            mObjektBezeichnung = Fl.TeststringLen(Value, 255)
        End Set
    End Property

    Public Property Datum() As Date
        Get
            Return mDatum
        End Get
        Set(ByVal Value As Date)
            mDatum = Value
        End Set
    End Property
    Public Property Schnitt() As String
        Get
            Return mSchnitt
        End Get
        Set(ByVal Value As String)
            mSchnitt = Fl.TeststringLen(Value, 255)
        End Set
    End Property
    Public Property Fixierung() As String
        Get
            Return mFixierung
        End Get
        Set(ByVal Value As String)
            mFixierung = Fl.TeststringLen(Value, 255)
        End Set
    End Property
    Public Property Bearbeitung() As String
        Get
            Return mBearbeitung
        End Get
        Set(ByVal Value As String)
            mBearbeitung = Fl.TeststringLen(Value, 255)
        End Set
    End Property
    Public Property Färbung() As String
        Get
            Return mFärbung
        End Get
        Set(ByVal Value As String)
            mFärbung = Fl.TeststringLen(Value, 255)
        End Set
    End Property
    Public Property Eideckung() As String
        Get
            Return mEideckung
        End Get
        Set(ByVal Value As String)
            mEideckung = Fl.TeststringLen(Value, 255)
        End Set
    End Property
    Public Property Bemerkung() As String
        Get
            Return mBemerkung
        End Get
        Set(ByVal Value As String)
            mBemerkung = Fl.TeststringLen(Value, 255)
        End Set
    End Property
    Public Property PicturePfad() As String
        Get
            Return mPicturePfad
        End Get
        Set(ByVal Value As String)
            mPicturePfad = Fl.TeststringLen(Value, 255)
        End Set
    End Property
    Public Property Bewertung() As Integer
        Get
            Return mBewertung
        End Get
        Set(ByVal Value As Integer)
            mBewertung = Value
        End Set
    End Property
    Public Property Box() As Integer
        Get
            Return mBox
        End Get
        Set(ByVal Value As Integer)
            mBox = Value
        End Set
    End Property
    Public Property VonNr() As Integer
        Get
            Return mVonNr
        End Get
        Set(ByVal Value As Integer)
            mVonNr = Value
        End Set
    End Property
    Public Property BisNr() As Integer
        Get
            Return mBisNr
        End Get
        Set(ByVal Value As Integer)
            mBisNr = Value
        End Set
    End Property
    Public Property Latein() As String
        Get
            Return mLatein
        End Get
        Set(ByVal Value As String)
            mLatein = Fl.TeststringLen(Value, 100)
        End Set
    End Property
    Public Property EinzelBilder() As Boolean
        Get
            Return mEinzelBilder
        End Get
        Set(ByVal Value As Boolean)
            mEinzelBilder = Value
        End Set
    End Property
    Public Property Images() As clsImages
        Get
            Return mImages
        End Get
        Set(ByVal Value As clsImages)
            mImages = Value
        End Set
    End Property

#Region "Methoden"
    ''' <summary>
    '''  ich denke mal der Name sagt das schon
    ''' </summary>
    ''' <remarks>
    '''  mImages zuvor löschen. mImages clasich Klasse die nicht über die 
    '''  Liste der Collection selbst zu kontrollieren ist
    ''' </remarks>
    Public Sub Delete()
        ' Zero and negative IDs have no stored row, so nothing is sent. Only the Objekte row is
        ' removed, and the fields, ID included, stay as they were.
        If mID <= 0 Then Exit Sub
        Dim delstring As String
        delstring = MyCon.ImplantSQL("DELETE FROM Objekte WHERE ID={#} ;", mID)
        MyCon.ExecuteNQ(delstring)
    End Sub
    ''' <summary>
    '''  Daten aus Datenbank laden: Wenn die Auswahl nur auf ein Objekt 
    '''  erfolgen soll, dann kann das hier geschehen.
    ''' </summary>
    Public Sub GetDataItem(ByVal Test As String)
        Dim SelStr As String
        ' The number is compared for equality, so the result is the row with exactly this
        ' ObjektNr; if none matches, LeseDatensatz leaves the fields unchanged.
        SelStr = MyCon.ImplantSQL("SELECT ID," & FeldString & " FROM Objekte WHERE ObjektNr={$} ;", Test)
        Me.LeseDatensatz(SelStr)
    End Sub
    Public Sub GetMin()
        Dim sqlstr As String
        ' The subquery finds the smallest ObjektNr, and TOP 1 keeps a single row should several
        ' rows share it; GetMax does the same with MAX.
        sqlstr = "SELECT TOP 1 ID," & FeldString & " From Objekte WHERE Objekte.ObjektNr IN (SELECT MIN(Objekte.ObjektNr) AS X FROM Objekte);"
        Me.LeseDatensatz(sqlstr)
    End Sub
    Public Sub GetMax()
        Dim sqlstr As String
        sqlstr = "SELECT TOP 1 ID," & FeldString & " From Objekte WHERE Objekte.ObjektNr IN (SELECT MAX(Objekte.ObjektNr) AS X FROM Objekte);"
        Me.LeseDatensatz(sqlstr)
    End Sub

    Public Sub GetLast()
        Dim sqlstr As String
        ' Steps to the neighbour of the current number by sorting strictly smaller numbers in
        ' descending order, so TOP 1 is the nearest one below. With none below, the object stays
        ' on its current record.
        sqlstr = MyCon.ImplantSQL("SELECT TOP 1 ID," & FeldString & " From Objekte WHERE Objekte.ObjektNr <{$} ORDER BY Objekte.ObjektNr DESC;", mObjektNr)
        Me.LeseDatensatz(sqlstr)
    End Sub
    Public Sub GetNext()
        Dim sqlstr As String
        ' Mirror of GetLast: strictly greater numbers in ascending order, so TOP 1 is the nearest
        ' one above.
        sqlstr = MyCon.ImplantSQL("SELECT TOP 1 ID," & FeldString & " From Objekte WHERE Objekte.ObjektNr >{$} ORDER BY Objekte.ObjektNr;", mObjektNr)
        Me.LeseDatensatz(sqlstr)
    End Sub
    ''' <summary>
    '''  Inhalt des Objektes speichern  
    ''' </summary>
    ''' <remarks>
    '''  optischer Prüfung auf Nummernkreis 
    '''  Insert- oder UpDate-Part entscheiden
    ''' </remarks>
    Public Sub Save()
        ' With an empty number, a Nummernkreis below Kreis_Prüfen gets a generated number, while
        ' Kreis_Prüfen itself ends the save with nothing written. Any other value keeps the empty
        ' number and the save goes on.
        If mObjektNr = "" And pp.Nummernkreis < nummernkreise.Kreis_Prüfen Then
            mObjektNr = Me.CreateNewNummer
        ElseIf mObjektNr = "" And pp.Nummernkreis = nummernkreise.Kreis_Prüfen Then
            Exit Sub
        End If
        ' A loaded record is updated under its ID, even with a changed number. A new one whose
        ' number exists overwrites the stored record of that number.
        If mID = 0 And Me.IsNummerVorhandem(mObjektNr) Then
            ' The ID found for that number becomes mID, so the Update below writes into that row
            ' through its WHERE ID clause.
            mID = MyCon.ExecuteSCInt(MyCon.ImplantSQL("SELECT ID FROM Objekte WHERE ObjektNr={$};", mObjektNr))
        End If
        ' Only a positive ID is updated; 0 or a negative ID leads to an insert, which assigns a
        ' fresh ID.
        If mID > 0 Then
            Me.Update()
        Else
            Me.Insert()
        End If
    End Sub
    ''' <summary>
    '''  neue Objektnummer für Insert ermitteln
    ''' </summary>
    ''' <remarks>Dieses konzentriert auf alle Fälle 
    ''' in einer Routine, da das global, nicht nur für Objekte erfolgen kann
    ''' </remarks>
    Private Function CreateNewNummer() As String
        Dim NeueNummer As Integer
        ' Case 1 builds a number from the last two digits of the year, the two-digit month and a
        ' four-digit counter. Case 0 simply counts up. Any other value matches no case, and the
        ' result is "0".
        Select Case pp.Nummernkreis
            Case 1 'Jahre
                Dim sqlstr As String
                sqlstr = "SELECT MAX(ObjektNr) AS X FROM Objekte;"
                ' The highest ObjektNr in the table is the base for the next counter in both
                ' cases.
                Dim tstr As String = MyCon.ExecuteSCString(sqlstr)
                If IsNumeric(tstr) Then
                    Dim tmp As Integer = CInt(tstr)
                    If tmp > 0 Then
                        ' A number longer than four digits loses its first four characters, the
                        ' year-month prefix, before counting up. From 12345678 the rest 5678 gives
                        ' 5679, and the result is YYMM5679 with the current year and month, so the
                        ' counter carries on across months.
                        If tmp.ToString.Length > 4 Then
                            tmp = CInt(tmp.ToString.Substring(4)) + 1
                        Else
                            ' A number of up to four digits is counted up as it is, so 41 gives
                            ' the counter 0042.
                            tmp = tmp + 1
                        End If
                    Else
                        ' A numeric maximum of 0 or below restarts the counter at 1.
                        tmp = 1
                    End If
                    Dim tstrp As String = Now.Year.ToString.Substring(2) & Now.Month.ToString.PadLeft(2, "0"c) & tmp.ToString.PadLeft(4, "0"c)
                    NeueNummer = CInt(tstrp)
                ElseIf tstr = "" Then
                    Dim n As Integer = 1
                    Dim tstrp As String = Now.Year.ToString.Substring(2) & Now.Month.ToString.PadLeft(2, "0"c) & n.ToString.PadLeft(4, "0"c)
                    NeueNummer = CInt(tstrp)
                ElseIf tstr <> "" Then
                    'Nicht numerischer Wert im Feld
                    'letzte Zahlenangaben darauf prüfen
                    Dim n As Integer
                    If tstr.Length > 0 Then
                        ' A non-numeric maximum goes through Fl.ClearNumericStringToAbs. If the
                        ' result is numeric, it is counted up as a whole without removing four
                        ' leading characters; otherwise n keeps its default 0, giving the counter
                        ' 0000.
                        tstr = Fl.ClearNumericStringToAbs(tstr)
                        If IsNumeric(tstr) Then
                            n = CInt(tstr) + 1
                        End If
                    Else
                        n = 1
                    End If

                    Dim tstrp As String = Now.Year.ToString.Substring(2) & Now.Month.ToString.PadLeft(2, "0"c) & n.ToString.PadLeft(4, "0"c)
                    NeueNummer = CInt(tstrp)
                End If
            Case 0 'global
                Dim sqlstr As String
                sqlstr = "SELECT MAX(ObjektNr) AS X FROM Objekte;"
                Dim tstr As String = MyCon.ExecuteSCString(sqlstr)
                Dim n As Integer
                If IsNumeric(tstr) Then
                    ' In the global case the maximum plus one is the number itself, so 41 becomes
                    ' 42; an empty result gives 1.
                    n = CInt(tstr) + 1
                ElseIf tstr.Length > 0 Then
                    'nicht numerischer Wert im Feld
                    'letzte Zahlenangaben darauf prüfen
                    tstr = Fl.ClearNumericStringToAbs(tstr)
                    ' If the cleaned value is still not numeric, n stays 0 and the new number is
                    ' "0".
                    If IsNumeric(tstr) Then
                        n = CInt(tstr) + 1
                    End If
                Else
                    n = 1
                End If
                NeueNummer = n
        End Select
        Return NeueNummer.ToString
    End Function
    ''' <summary>
    '''  Test, ob schon vorhanden 
    ''' </summary>
    Public Function IsNummerVorhandem(ByVal Test As String) As Boolean
        Dim sqlstr As String
        Dim ret As Boolean = False
        sqlstr = MyCon.ImplantSQL("SELECT ObjektNr FROM Objekte WHERE ObjektNr ={$};", Test)
        ' The scalar query returns the stored number when a row matches; only an exact match with
        ' Test counts as present.
        If MyCon.ExecuteSCString(sqlstr) = Test Then
            ret = True
        End If
        Return ret
    End Function

    Private Sub Insert()
        'Sofortmeldungsstatus ist unabhängig von Objekt
        Dim insStr As String
        insStr = "INSERT INTO Objekte (" & _
                        "ObjektNr,ObjektBezeichnung,Datum,Schnitt,Fixierung," & _
                        "Bearbeitung,Färbung,Eideckung,Bemerkung,PicturePfad," & _
                        "Bewertung,Box,VonNr,BisNr,Latein,EinzelBilder,SofortAnzeige) " & _
              "VALUES({$},{$},{@},{$},{$},{$},{$},{$},{$},{$},{#},{#},{#},{#},{$},{!},{!});"

        ' ImplantSQL fills the 17 placeholders in argument order, so these values must keep the
        ' column order above. The strings go to {$}, the date to {@}, the integers to {#} and the
        ' booleans to {!}.
        insStr = MyCon.ImplantSQL(insStr, _
                                  mObjektNr, _
                                  mObjektBezeichnung, _
                                  mDatum, _
                                  mSchnitt, _
                                  mFixierung, _
                                  mBearbeitung, _
                                  mFärbung, _
                                  mEideckung, _
                                  mBemerkung, _
                                  mPicturePfad, _
                                  mBewertung, _
                                  mBox, _
                                  mVonNr, _
                                  mBisNr, _
                                  mLatein, _
                                  mEinzelBilder, _
                                  mSofortAnzeige)
        ' The key returned for the new row is stored before the pictures are saved, because
        ' SaveAllPictures receives it as its ID argument.
        mID = MyCon.ExecuteQKey(insStr)
        mImages.SaveAllPictures(mID)
    End Sub
    Private Sub Update()
        ' Without an ID there is no row to address, so nothing is written, not even the pictures.
        If ID = 0 Then Exit Sub
        'Sofortmeldungsstatus ist unabhängig von Objekt
        Dim upstr As String
        upstr = "UPDATE Objekte SET " & _
                    "ObjektNr={$}," & _
                    "ObjektBezeichnung={$}," & _
                    "Datum={@}," & _
                    "Schnitt={$}," & _
                    "Fixierung={$}," & _
                    "Bearbeitung={$}," & _
                    "Färbung={$}," & _
                    "Eideckung={$}," & _
                    "Bemerkung={$}," & _
                    "PicturePfad={$}," & _
                    "Bewertung={#}," & _
                    "Box={#}," & _
                    "VonNr={#}," & _
                    "BisNr={#}," & _
                    "Latein={$}," & _
                    "EinzelBilder={!}," & _
                    "SofortAnzeige={!}" & _
                " WHERE ID={#};"
        ' Same order as in Insert, with mID appended last for the WHERE clause.
        upstr = MyCon.ImplantSQL(upstr, _
                                 mObjektNr, _
                                 mObjektBezeichnung, _
                                 mDatum, _
                                 mSchnitt, _
                                 mFixierung, _
                                 mBearbeitung, _
                                 mFärbung, _
                                 mEideckung, _
                                 mBemerkung, _
                                 mPicturePfad, _
                                 mBewertung, _
                                 mBox, _
                                 mVonNr, _
                                 mBisNr, _
                                 mLatein, _
                                 mEinzelBilder, _
                                 mSofortAnzeige, _
                                 mID)
        MyCon.ExecuteNQ(upstr)
        ' Pictures are saved after the row on every update, under the same ID.
        mImages.SaveAllPictures(mID)
    End Sub
    ''' <summary>
    ''' All Get methods end here: the first row of the query fills the fields, with column indices
    ''' shifted by one because ID is selected first.
    ''' </summary>
    Private Sub LeseDatensatz(ByVal sql As String)
        rdr = MyCon.ReaderRead(sql)
        ' Only the first row is read. With no row at all the fields keep their values, so a failed
        ' navigation leaves the object on its current record.
        If rdr.Read Then
            With MyCon
                mID = .GetInt(0, rdr)
                mObjektNr = .GetString(1, rdr)
                mObjektBezeichnung = .GetString(2, rdr)
                mDatum = .GetDate(3, rdr)
                mSchnitt = .GetString(4, rdr)
                mFixierung = .GetString(5, rdr)
                mBearbeitung = .GetString(6, rdr)
                mFärbung = .GetString(7, rdr)
                mEideckung = .GetString(8, rdr)
                mBemerkung = .GetString(9, rdr)
                mPicturePfad = .GetString(10, rdr)
                mBewertung = .GetInt(11, rdr)
                mBox = .GetInt(12, rdr)
                mVonNr = .GetInt(13, rdr)
                mBisNr = .GetInt(14, rdr)
                mLatein = .GetString(15, rdr)
                mEinzelBilder = .GetBool(16, rdr)
                mSofortAnzeige = .GetBool(17, rdr)
            End With
        End If
        MyCon.ReaderClos(rdr)
        ' The images object is rebuilt for mID after every read, even when no row matched; in that
        ' case it is built for the ID the object already had.
        mImages = New clsImages(mID)
    End Sub

#End Region

End Class
''' <summary>
'''  Elemente der Klasse sammeln = Collection
''' </summary>
Public Class clsObjekte
    Inherits CollectionBase

    Private MyCon As clsConnectionOleDB = pp.ConDB
    Private rdr As OleDb.OleDbDataReader
    Private FeldString As String = "ID,ObjektNr,ObjektBezeichnung,Datum,Schnitt,Fixierung,Bearbeitung,Färbung,Eideckung,Bemerkung,PicturePfad,Bewertung,Box,VonNr,BisNr,Latein,EinzelBilder,SofortAnzeige"

    Private cItem As clsObjekt
    ''' <summary>
    ''' Start date for LoadAll and for the {@} placeholder in Suche; the parameterless constructor
    ''' uses MinDatum plus one day.
    ''' </summary>
    Private iAbdatum As Date = MinDatum.AddDays(1)
    ''' <summary>
    '''  ab heute von gestern alte Daten interessieren nicht 
    ''' </summary>
    Sub New()
        MyBase.New()
        Me.List.Clear()
        Me.LoadAll()
    End Sub
    ''' <summary>
    '''  bitte ALLE Daten nach angegebenen Datum sammeln 
    ''' </summary>
    Sub New(ByVal abDatum As Date)
        MyBase.New()
        Me.List.Clear()
        Me.iAbdatum = abDatum
        Me.LoadAll()
    End Sub
    Private Sub LoadAll()
        'Predefined Select
        Dim strSQL As String
        ' Loads every object dated on or after iAbdatum, newest first; the reader indices follow
        ' FeldString, which here begins with ID.
        strSQL = MyCon.ImplantSQL("SELECT " & FeldString & " FROM Objekte WHERE Datum >= {@} Order BY Datum DESC;", iAbdatum)
        rdr = MyCon.ReaderRead(strSQL)
        While rdr.Read
            cItem = New clsObjekt
            With MyCon
                ' Items are filled through the property setters, so strings pass Fl.TeststringLen
                ' again. Each item keeps the empty images object from its constructor, since only
                ' LeseDatensatz loads images.
                cItem.ID = .GetInt(0, rdr)
                cItem.ObjektNr = .GetString(1, rdr)
                cItem.ObjektBezeichnung = .GetString(2, rdr)
                cItem.Datum = .GetDate(3, rdr)
                cItem.Schnitt = .GetString(4, rdr)
                cItem.Fixierung = .GetString(5, rdr)
                cItem.Bearbeitung = .GetString(6, rdr)
                cItem.Färbung = .GetString(7, rdr)
                cItem.Eideckung = .GetString(8, rdr)
                cItem.Bemerkung = .GetString(9, rdr)
                cItem.PicturePfad = .GetString(10, rdr)
                cItem.Bewertung = .GetInt(11, rdr)
                cItem.Box = .GetInt(12, rdr)
                cItem.VonNr = .GetInt(13, rdr)
                cItem.BisNr = .GetInt(14, rdr)
                cItem.Latein = .GetString(15, rdr)
                cItem.EinzelBilder = .GetBool(16, rdr)
                cItem.SofortAnzeige = .GetBool(17, rdr)
            End With
            Me.List.Add(cItem)
        End While
        MyCon.ReaderClos(rdr)
    End Sub


#Region "spezielle Functions für verschiedet Einsatzgebiete "
    ''' <summary>
    '''  Such-Methode für Objekte
    ''' </summary>
    ''' <param name="W">Where-Clause</param>
    ''' <remarks>
    ''' Bitte immer mit Leerzeichen an den Rändern übergeben
    ''' </remarks>
    Public Sub Suche(ByVal W As String)
        ' The list is emptied first, so search results replace whatever the constructor loaded.
        Me.List.Clear()
        Dim strSQL As String
        ' W is inserted verbatim between the table name and ORDER BY. The only value handed to
        ' ImplantSQL is iAbdatum, so the start date filters only when W uses a {@} placeholder.
        strSQL = MyCon.ImplantSQL("SELECT " & FeldString & " FROM Objekte " & W & " Order BY Datum DESC;", iAbdatum)
        rdr = MyCon.ReaderRead(strSQL)
        While rdr.Read
            cItem = New clsObjekt
            With MyCon
                cItem.ID = .GetInt(0, rdr)
                cItem.ObjektNr = .GetString(1, rdr)
                cItem.ObjektBezeichnung = .GetString(2, rdr)
                cItem.Datum = .GetDate(3, rdr)
                cItem.Schnitt = .GetString(4, rdr)
                cItem.Fixierung = .GetString(5, rdr)
                cItem.Bearbeitung = .GetString(6, rdr)
                cItem.Färbung = .GetString(7, rdr)
                cItem.Eideckung = .GetString(8, rdr)
                cItem.Bemerkung = .GetString(9, rdr)
                cItem.PicturePfad = .GetString(10, rdr)
                cItem.Bewertung = .GetInt(11, rdr)
                cItem.Box = .GetInt(12, rdr)
                cItem.VonNr = .GetInt(13, rdr)
                cItem.BisNr = .GetInt(14, rdr)
                cItem.Latein = .GetString(15, rdr)
                cItem.EinzelBilder = .GetBool(16, rdr)
                cItem.SofortAnzeige = .GetBool(17, rdr)
            End With
            Me.List.Add(cItem)
        End While
        ' The reader is closed after all matching rows are copied; the items are read in the same
        ' column order as in LoadAll.
        MyCon.ReaderClos(rdr)
    End Sub


#End Region
End Class
