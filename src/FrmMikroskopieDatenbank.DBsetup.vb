' Brings the Access-style database up to the current schema on demand and handles right-clicks on
' four picture boxes and their labels in the microscopy form. DBsetup adds the Link1–Link4
' columns, builds the LinkList table, copies existing links into it, and then adds camera and lens
' columns to Pictures. A right-click on PictureBoxN shows EXIF data for the path in lblPN.Tag. A
' right-click on lblPN opens FrmXY for the cBild stored in PictureBoxN.Tag and writes the edited
' X/Y back into the current object's images. The small classes here hold buffered link rows, sort
' ListView columns and describe one picture.
Imports System.Data.OleDb

Partial Public Class FrmMikroskopieDatenbank
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Current object shown in the form; EditXY does nothing while it is Nothing and searches its
    ''' Images for the edited picture.
    ''' </summary>
    Dim obj As clsObjekt
    Dim Pictures As List(Of cBild)
    Dim objCol As clsObjekte
    Dim LL As clsLinkListCol
    Dim ctexte As clsTexteCol
    Dim ctext As clsTexte
    Dim sucht As Boolean = False
    Dim f_ListeGeoeffnet As Boolean = False
    Dim FL_Liste_laden As Boolean = False

    ''' <summary>
    ''' The steps must stay in this order, because copying into LinkList reads the Link1–Link4
    ''' columns that the first step guarantees exist.
    ''' </summary>
    Private Sub DBsetup()
        'Datenbank prüfen und ggf. anpassen
        Dim SpaltenNamen As String
        Dim sColumn As DataColumn
        Dim sRow As DataRow
        Dim sCOLTable As DataTable
        Dim EXISTcol As Boolean
        Dim obTBL As Boolean
        Dim sSQL As String
        Dim dr As OleDbDataReader
        Dim Puffer As New List(Of Hilfsliste)
        Dim Link As String
        Dim Eintrag As Hilfsliste
        Dim sTbl As DataTable

        ' prüft ob die Spalten existieren ,  sonst einfügen
        SpaltenNamen = "Link1"
        ' If this read fails, EXISTcol keeps its default False, so the ALTER below is still
        ' attempted.
        Try
            sSQL = "SELECT TOP 1 * FROM Objekte;"
            sTbl = StartModul.pp.ConDB.TableRead("Objekte", sSQL, True)
            ' check
            EXISTcol = False
            For Each sColumn In sTbl.Columns
                If sColumn.ColumnName = SpaltenNamen Then
                    EXISTcol = True
                    Exit For
                End If
            Next
            sTbl.Dispose()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        ' check
        Try
            If EXISTcol = False Then
                ' Only Link1 is probed, so a table holding Link1 is treated as already having all
                ' four link columns.
                sSQL = "ALTER TABLE Objekte ADD Link1 varchar(255) NULL,Link2 varchar(255) NULL,Link3 varchar(255) NULL,Link4 varchar(255) NULL"
                StartModul.pp.ConDB.ExecuteNQ(sSQL)
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        ' prüft ob die Tabelle LinkList existiert ,  sonst anlegen
        EXISTcol = False
        ' The third field of each schema row is compared with the table name, and a missing
        ' LinkList marks the whole second upgrade step as pending.
        sCOLTable = StartModul.pp.ConDB.SchemaTable()

        For Each sRow In sCOLTable.Rows
            If sRow(2).ToString = "LinkList" Then
                EXISTcol = True
                Exit For
            End If
        Next
        ' check 
        obTBL = False
        If EXISTcol = False Then
            ' These two ALTER statements run outside any Try, so an error here is not caught in
            ' DBsetup.
            sSQL = "ALTER TABLE Objekte ADD SofortAnzeige YESNO DEFAULT NO"
            StartModul.pp.ConDB.ExecuteNQ(sSQL)

            sSQL = "ALTER TABLE Pictures ADD X Integer NULL DEFAULT 0,Y Integer NULL DEFAULT 0"
            StartModul.pp.ConDB.ExecuteNQ(sSQL)

            Try
                ' LinkID is an auto-numbered primary key, and the cascade constraint added below
                ' deletes or renumbers links together with their Objekte row.
                sSQL = "CREATE TABLE LinkList (LinkID Integer IDENTITY(1,1) NOT NULL CONSTRAINT PK_ID_no PRIMARY KEY, ObjektID Integer NULL DEFAULT 0,LinkBemerkung varchar(100) NULL, LinkGruppe varchar(50) NULL, LinkText varchar(255) NULL)"
                StartModul.pp.ConDB.ExecuteNQ(sSQL)

                sSQL = "CREATE INDEX LinkGruppe_IX ON LinkList (LinkGruppe)"
                StartModul.pp.ConDB.ExecuteNQ(sSQL)

                sSQL = "ALTER TABLE LinkList ADD CONSTRAINT ObjekteLinkList FOREIGN KEY (ObjektID) references Objekte (ID) ON UPDATE CASCADE ON DELETE CASCADE;"
                StartModul.pp.ConDB.ExecuteNQ(sSQL)
                ' obTBL becomes True only when all three statements succeed; otherwise no links
                ' are copied.
                obTBL = True
            Catch ex As Exception
                MessageBox.Show(ex.Message, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

            ' Wenn Sie Tabellen angelegt hätten
            ' Inhalte aus der Objekttabelle kopieren
            If obTBL = True Then
                ' Each non-empty link column becomes its own LinkList row, with its source column
                ' name stored as LinkBemerkung and an empty LinkGruppe. For example, object 7 with
                ' Link1 "a" and Link3 "b" yields rows (7, "Link1", "", "a") and (7, "Link3", "",
                ' "b").
                sSQL = "SELECT ID, Link1,Link2,Link3,Link4 FROM Objekte;"

                dr = StartModul.pp.ConDB.ReaderRead(sSQL)

                ' Every link is buffered in Puffer and the reader is closed before any insert, so no
                ' command runs while the reader is still open.
                Do While dr.Read
                    With StartModul.pp.ConDB
                        Link = .GetString(1, dr)
                        If Link <> "" Then
                            Eintrag = New Hilfsliste
                            Eintrag.ID = .GetInt(0, dr)
                            Eintrag.Text = Link
                            Eintrag.Bemerkung = "Link1"
                            Puffer.Add(Eintrag)
                        End If

                        Link = .GetString(2, dr)
                        If Link <> "" Then
                            Eintrag = New Hilfsliste
                            Eintrag.ID = .GetInt(0, dr)
                            Eintrag.Text = Link
                            Eintrag.Bemerkung = "Link2"
                            Puffer.Add(Eintrag)
                        End If

                        Link = .GetString(3, dr)
                        If Link <> "" Then
                            Eintrag = New Hilfsliste
                            Eintrag.ID = .GetInt(0, dr)
                            Eintrag.Text = Link
                            Eintrag.Bemerkung = "Link3"
                            Puffer.Add(Eintrag)
                        End If

                        Link = .GetString(4, dr)
                        If Link <> "" Then
                            Eintrag = New Hilfsliste
                            Eintrag.ID = .GetInt(0, dr)
                            Eintrag.Text = Link
                            Eintrag.Bemerkung = "Link4"
                            Puffer.Add(Eintrag)
                        End If
                    End With
                Loop
                StartModul.pp.ConDB.ReaderClos(dr)

                If Puffer.Count > 0 Then
                    For Each Eintrag In Puffer
                        ' ImplantSQL fills the placeholders in order with the object ID, source
                        ' column name, empty group and link text.
                        sSQL = "INSERT INTO LinkList (ObjektID,LinkBemerkung,LinkGruppe,LinkText) VALUES({#},{$},{$},{$});"
                        sSQL = StartModul.pp.ConDB.ImplantSQL(sSQL, Eintrag.ID, Eintrag.Bemerkung, "", Eintrag.Text)
                        StartModul.pp.ConDB.ExecuteNQ(sSQL)
                    Next
                End If
            End If
        End If

        ' Zweite Datenbanktabel Pictures
        ' prüft ob die Spalten existieren ,  sonst einfügen
        EXISTcol = False

        ' Only Objektiv is probed; when it is absent, Objektiv and Kamera are added together.
        sSQL = "SELECT TOP 1 * FROM Pictures;"
        sCOLTable = StartModul.pp.ConDB.TableRead("Objekte", sSQL, True)

        For Each sColumn In sCOLTable.Columns
            If sColumn.ColumnName = "Objektiv" Then
                EXISTcol = True
                Exit For
            End If
        Next
        sCOLTable.Dispose()

        If EXISTcol = False Then
            sSQL = "ALTER TABLE Pictures ADD Objektiv varchar(50) NULL,Kamera varchar(50) NULL"
            StartModul.pp.ConDB.ExecuteNQ(sSQL)
        End If

    End Sub

    ''' <summary>
    ''' The picture box shows EXIF data for the path held in the matching label's Tag, not in its
    ''' own Tag.
    ''' </summary>
    Private Sub PictureBox1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseUp
        'EXIF
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ZeigExif(lblP1)
        End If
    End Sub
    Private Sub PictureBox2_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox2.MouseUp
        'EXIF
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ZeigExif(lblP2)
        End If
    End Sub
    Private Sub PictureBox3_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox3.MouseUp
        'EXIF
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ZeigExif(lblP3)
        End If
    End Sub
    Private Sub PictureBox4_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox4.MouseUp

        'EXIF
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ZeigExif(lblP4)
        End If
    End Sub
    ''' <summary>
    ''' Works only in single-picture mode with an object loaded and a cBild in PB.Tag. FrmXY edits
    ''' that cBild in place, so its X, Y, Kamera and Objektiv change only when OK is pressed.
    ''' </summary>
    Private Sub EditXY(ByVal PB As PictureBox)
        Dim XYForm As FrmXY
        Dim Ret As Boolean
        Dim BildImg As clsImage

        If cbxEinzelbilder.Checked = True Then
            Ret = False
            If Not IsNothing(obj) Then
                If Not IsNothing(PB.Tag) Then
                    Dim Bild As cBild = CType(PB.Tag, cBild)
                    XYForm = New FrmXY
                    If XYForm.StartrXY(Me.Label1.Text & "  " & obj.ObjektNr.ToString, Bild) = True Then
                        Ret = True
                    End If
                    XYForm.Close()
                    ' Kopiert die Daten aus der Liste
                    For Each BildImg In obj.Images
                        If Bild.ImagesID = BildImg.id Then
                            BildImg.X = Bild.X
                            BildImg.Y = Bild.Y
                            Exit For
                        End If
                    Next

                    ' The pictures are redrawn only when the dialog was confirmed.
                    If Ret = True Then ZeigeBilder()

                End If
            End If
        End If
    End Sub


    ''' <summary>
    ''' L.Tag must hold the path as a string, because CStr converts it for the EXIF form; an empty
    ''' Tag shows nothing.
    ''' </summary>
    Private Sub ZeigExif(ByVal L As Label)
        Dim ExifForm As frmExif
        ' EXIF anzeigen
        If Not IsNothing(L.Tag) Then
            ExifForm = New frmExif
            ExifForm.StarteEXIF(CStr(L.Tag))
            ExifForm.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' The label's right-click edits the picture object of the picture box with the same number.
    ''' </summary>
    Private Sub lblP1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblP1.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Right Then
            EditXY(PictureBox1)
        End If
    End Sub

    Private Sub lblP2_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblP2.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Right Then
            EditXY(PictureBox2)
        End If
    End Sub

    Private Sub lblP3_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblP3.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Right Then
            EditXY(PictureBox3)
        End If
    End Sub

    Private Sub lblP4_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblP4.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Right Then
            EditXY(PictureBox4)
        End If
    End Sub
End Class

''' <summary>
''' One buffered link during the LinkList copy: the owning object's ID, the link text and the name
''' of the column it came from.
''' </summary>
Friend Class Hilfsliste
    Public ID As Integer = 0
    Public Text As String = ""
    Public Bemerkung As String = ""
End Class

' Sortierroutine
Friend Class CompareColumn
    Implements IComparer
    ''' <summary>
    ''' SortO decides the direction and SortC is the index of the ListView subitem to compare.
    ''' </summary>
    Private SortO As SortOrder
    Private SortC As Integer

    Public Sub New(ByVal s_order As SortOrder, ByVal s_column As Integer)
        ' Sinnvolle Werte sichern.
        SortO = s_order
        SortC = s_column
    End Sub

    ''' <summary>
    ''' Items are compared by the text of one subitem, so numbers sort as strings: ascending, "10"
    ''' comes before "9".
    ''' </summary>
    Public Function Compare(ByVal x As Object, ByVal y As Object) As Int32 Implements System.Collections.IComparer.Compare

        Dim x_column_text As String
        Dim y_column_text As String

        Try
            ' die Beschriftungen derzu sortierenden SpalteInnerhalb des vergleichbaren Objekts extrahieren 
            x_column_text = CType(x, ListViewItem).SubItems(SortC).Text
            y_column_text = CType(y, ListViewItem).SubItems(SortC).Text
            'Eine der Eintragungen vergleichen.
            'Ergebnis ermitteln.
            If SortO = SortOrder.Ascending Then
                Return String.Compare(x_column_text, y_column_text)
            Else
                ' Descending order is produced by swapping the arguments rather than negating the
                ' result.
                Return String.Compare(y_column_text, x_column_text)
            End If
        Catch ex As Exception
            ' A non-ListViewItem argument or a SortC beyond the item's subitems makes the two
            ' items compare as equal.
            Return 0
        End Try


    End Function
End Class

''' <summary>
''' One picture as held in a PictureBox's Tag. ImagesID links it to the clsImage with the same id in
''' the current object's Images.
''' </summary>
Public Class cBild
    Public ImagesID As Integer
    Public Name As String = ""
    Public FullName As String = ""
    Public Bild As Image = Nothing
    ''' <summary>
    ''' Offsets edited in FrmXY; they must lie within that dialog's NumericUpDown range or opening
    ''' it fails.
    ''' </summary>
    Public X As Integer = 0
    Public Y As Integer = 0
    Public Objektiv As String = ""
    Public Kamera As String = ""
End Class
