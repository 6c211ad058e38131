''' <summary>Ein kurzer Test je Aufgabe des Programms, durch das Fenster wie der Benutzer.</summary>
<Collection("Programm")>
Public Class JobTests

    ''' <summary>
    ''' Object 7 opens although 9 is the higher number, because the settings name 7 as the last
    ''' object; position, size, tab and column width come from the same settings.
    ''' </summary>
    <Fact>
    Public Sub StartOeffnetLetztenDatensatzUndFensterlage()
        Dim F = Fenster("[Setings]|Lastobjekt=7|[Window]|Top=10|Left=20|Height=600|Width=900|[Tab]|SelectedIndex=4|[ListViewColumn]|Datum=77", Objekt("7", "Lunge"), Objekt("9", "Leber"), "INSERT INTO Schnitttext (Schnitttext) VALUES ('Quer');")
        Assert.Equal("Lunge", F.tbxBezeichnung.Text)
        Assert.Equal(900, F.Width)
        ' Left=20 and Top=10 give the location (20, 10), as a Point takes x first.
        Assert.Equal(New Point(20, 10), F.Location)
        Assert.Equal(4, F.TabControl1.SelectedIndex)
        Assert.Equal(77, F.ListView1.Columns(1).Width)
        ' The stored cut text sits at index 1, after a leading entry of the combo box.
        Assert.Equal("Quer", F.cbSchnitt.Items(1))
        Assert.Equal(10, F.cbFelder.Items.Count)
        ' Starting leaves a PICTURES folder below the program folder.
        Assert.True(Directory.Exists(Ordner & "PICTURES"))
        F.Close()
        ' ohne Lastobjekt die höchste Nummer
        File.Delete(IniDatei)
        F = Oeffne()
        Assert.Equal("9", F.tbxObjektNr.Text)
        F.Close()
        ' eine ältere Datenbank: ohne LinkList, SofortAnzeige und die Bildspalten X bis Kamera
        F = Fenster(Nothing, Objekt("3", "Niere"), "UPDATE Objekte SET Link2 = 'https://example.org/niere';", "DROP TABLE LinkList;", "ALTER TABLE Objekte DROP COLUMN SofortAnzeige;",
                    "ALTER TABLE Pictures DROP COLUMN X;", "ALTER TABLE Pictures DROP COLUMN Y;", "ALTER TABLE Pictures DROP COLUMN Objektiv;", "ALTER TABLE Pictures DROP COLUMN Kamera;")
        ' Opening the older database updates it: the object's Link2 text turns up in a recreated
        ' LinkList with LinkBemerkung 'Link2', and the dropped picture columns are there again.
        Assert.Equal("Niere", F.tbxBezeichnung.Text)
        Assert.Equal("https://example.org/niere", Abfrage("SELECT LinkText FROM LinkList WHERE LinkBemerkung = 'Link2';"))
        Assert.Equal("4", Abfrage("SELECT COUNT(*) FROM pragma_table_info('Pictures') WHERE name IN ('X', 'Y', 'Objektiv', 'Kamera');"))
        F.Close()
    End Sub

    ''' <summary>
    ''' Starts the built program twice as separate processes to check that only one copy stays
    ''' running.
    ''' </summary>
    <Fact>
    Public Sub ZweiteKopieStartetNicht()
        Neu("[Setings]|Lastobjekt=7", Objekt("7", "Lunge"))
        Dim Start As New ProcessStartInfo(Ordner & "MikroskopieDatenbank", "MikroskopieDatenbank.exe") With {.WorkingDirectory = Ordner, .UseShellExecute = False}
        Dim Erste As Process = Process.Start(Start)
        Dim Zweite As Process = Nothing
        Try
            ' The pause gives the first copy time to start before the second is launched.
            Threading.Thread.Sleep(6000)
            Zweite = Process.Start(Start)
            Assert.True(Zweite.WaitForExit(30000))
            ' The second copy has to end on its own within 30 seconds with exit code 0, while the
            ' first keeps running and the stored last object stays 7.
            Assert.Equal(0, Zweite.ExitCode)
            Assert.Equal("7", StartModul.Fl.INIGetValue(IniDatei, "Setings", "Lastobjekt"))
            Assert.False(Erste.HasExited)
        Finally
            ' Runs also after a failed assertion, so no copy outlives the test; Zweite is Nothing
            ' when its start never happened.
            For Each P As Process In New Process() {Erste, Zweite}
                If P IsNot Nothing AndAlso Not P.HasExited Then P.Kill()
            Next
        End Try
    End Sub

    ''' <summary>
    ''' Starts the window without its database file and expects an error message and a closed form.
    ''' </summary>
    <Fact>
    Public Sub FehlendeDatenbankMeldetUndSchliesst()
        Neu(Nothing)
        ' Only the database file is removed, so the window has to report the missing database
        ' itself.
        File.Delete(Ordner & "MikrosDB.mdb")
        Dim Titel As String = ""
        Antworte(Sub(D)
                     Titel = D.Text
                     Klicke(D, "OK")
                 End Sub)
        Dim F As New FrmMikroskopieDatenbank
        F.Show()
        ' DoEvents lets pending window messages run, so the error dialog and the closing of the
        ' form happen before the checks.
        Application.DoEvents()
        Assert.Equal("Fehlermeldung", Titel)
        Assert.True(F.IsDisposed)
    End Sub

    <Fact>
    Public Sub BlaetternAufDatensatzUndLinks()
        Dim F = Fenster(Nothing, Objekt("1", "A"), Objekt("2", "B"), Objekt("3", "C"))
        Assert.Equal("3", F.tbxObjektNr.Text)
        F.btnPos1.PerformClick()
        Assert.Equal("A", F.tbxBezeichnung.Text)
        F.btnNext.PerformClick()
        Assert.Equal("2", F.tbxObjektNr.Text)
        F.btnEnd.PerformClick()
        ' btnLast steps back one record: from the end, object 3, it reaches 2.
        F.btnLast.PerformClick()
        Assert.Equal("2", F.tbxObjektNr.Text)
        F.TabControl1.SelectedTab = F.tpLinkliste
        ' The link page has its own paging buttons for the objects: first 1, next 2 and 3, back to
        ' 2, so the info label ends with " 2".
        F.btnJinkPos1.PerformClick()
        F.btnLinkNext.PerformClick()
        F.btnLinkNext.PerformClick()
        F.btnLinkLast.PerformClick()
        Assert.EndsWith(" 2", F.lblObjektInfo.Text)
        F.btnLinkEnd.PerformClick()
        Assert.Equal("3", F.tbxObjektNr.Text)
        F.Close()
    End Sub

    <Fact>
    Public Sub NeuerDatensatzMitNummerImFormatJJMM()
        Dim F = Fenster(Nothing)
        F.btnNew.PerformClick()
        F.tbxBezeichnung.Text = "Lunge"
        F.tbxSchnitt.Text = "Quer"
        F.btnSave.PerformClick()
        ' A new number is the year and month as yyMM followed by a four-digit counter, which
        ' starts at 0001 in an empty table.
        Assert.Equal(Now.ToString("yyMM") & "0001", F.tbxObjektNr.Text)
        Assert.Equal("Lunge", Abfrage("SELECT ObjektBezeichnung FROM Objekte;"))
        ' Saving also adds the typed cut text to the choices of cbSchnitt.
        Assert.Contains("Quer", F.cbSchnitt.Items.Cast(Of String))
        F.Close()
    End Sub

    <Fact>
    Public Sub KopieAlsNeuerDatensatz()
        ' Nummer=0 is the setting rbLdNum writes; with it the copy has no number until saved and
        ' then gets the highest number plus one, 1 + 1 = 2.
        Dim F = Fenster("[Nummernkreis]|Nummer=0", Objekt("1", "Lunge"))
        F.btnNeuCopy.PerformClick()
        Assert.Equal("", F.tbxObjektNr.Text)
        F.btnSave.PerformClick()
        Assert.Equal("2", F.tbxObjektNr.Text)
        Assert.Equal("2", Abfrage("SELECT COUNT(*) FROM Objekte WHERE ObjektBezeichnung = 'Lunge';"))
        F.Close()
    End Sub

    <Fact>
    Public Sub LoeschenNachBestaetigung()
        Dim F = Fenster(Nothing, Objekt("1", "Lunge"))
        ' The callback passed to Antworte answers the confirmation with Yes.
        Antworte(Sub(D) Klicke(D, "Yes"))
        F.btnDelete.PerformClick()
        Assert.Equal("0", Abfrage("SELECT COUNT(*) FROM Objekte;"))
        ' After deleting the only object, the fields are left empty.
        Assert.Equal("", F.tbxBezeichnung.Text)
        F.Close()
    End Sub

    <Fact>
    Public Sub GespeicherterTextAusDerListe()
        Dim F = Fenster(Nothing, "INSERT INTO Fixiertext (Fixiertext) VALUES ('Formalin'), ('Alkohol');")
        ' Index 2 is 'Alkohol', the second inserted text, because the list starts with one entry
        ' ahead of the stored texts, as in the start test.
        F.cbFixierung.SelectedIndex = 2
        Assert.Equal("Alkohol", F.tbxFixierung.Text)
        F.Close()
    End Sub

    <Fact>
    Public Sub BilderordnerWaehlenUndZaehlen()
        Dim Pfad As String = Bilder("Lunge", 3)
        ' A file that is no picture lies in the folder but must not be counted, so the label ends
        ' with 3.
        File.WriteAllText(Pfad & "notiz.txt", "")
        Dim F = Fenster("[Pictures]|Intern=1", Objekt("1", "Lunge"), Objekt("2", "Leber", Pfad:="/nicht/da"))
        Antworte(Sub(D)
                     F.FolderBrowserDialog1.SelectedPath = Pfad.TrimEnd("/"c)
                     Klicke(D, "OK")
                 End Sub)
        F.btnPfadsuche.PerformClick()
        ' With Intern=1 a folder below PICTURES is stored relative to it, as \\Lunge with
        ' backslashes.
        Assert.Equal("\\Lunge", F.tbxPicturePfad.Text)
        Assert.EndsWith(vbNewLine & "3", F.lblAnzbilder.Text)
        Assert.Equal(Color.Black, F.tbxPicturePfad.ForeColor)
        F.btnEnd.PerformClick()
        ' Object 2 points to a folder that does not exist, which the path box shows in red.
        Assert.Equal(Color.Red, F.tbxPicturePfad.ForeColor)
        ' ein Ordner außerhalb von PICTURES behält seinen ganzen Pfad
        Dim Fremd As String = Ordner & "Fremd"
        Directory.CreateDirectory(Fremd)
        File.Copy(Pfad & "bild1.jpg", Fremd & "/bild1.jpg", True)
        Antworte(Sub(D)
                     F.FolderBrowserDialog1.SelectedPath = Fremd
                     Klicke(D, "OK")
                 End Sub)
        F.btnPfadsuche.PerformClick()
        ' Its slashes come back as backslashes, and the one copied picture is counted.
        Assert.Equal(Fremd.Replace("/", "\"), F.tbxPicturePfad.Text)
        Assert.EndsWith(vbNewLine & "1", F.lblAnzbilder.Text)
        F.Close()
    End Sub

    <Fact>
    Public Sub BilderEinzelnAuswaehlen()
        Dim Pfad As String = Bilder("Lunge", 2)
        Dim Anders As String = Bilder("Leber", 1)
        Dim F = Fenster("[Pictures]|Intern=1", Objekt("1", "Leber", Pfad:="\\Leber", Einzeln:=1), Objekt("2", "Lunge", Pfad:="\\Lunge"))
        F.cbxEinzelbilder.Checked = True
        Dim Gezeigt As String() = Nothing
        Antworte(Sub(D)
                     Gezeigt = Liste(D)
                     Datei(D, Pfad & "bild2.jpg", "Open")
                 End Sub)
        F.btnBildAdd.PerformClick()
        ' The dialog lists the two pictures in the Lunge folder of the shown object 2.
        Assert.Equal(New String() {"bild1.jpg", "bild2.jpg"}, Gezeigt)
        Dim Meldung As String = ""
        Antworte(Sub(D)
                     ' The inner callback catches the message box that choosing a file from
                     ' another folder brings up.
                     Antworte(Sub(M)
                                  Meldung = M.Text
                                  Klicke(M, "OK")
                              End Sub)
                     Datei(D, Anders & "bild1.jpg", "Open")
                 End Sub)
        F.btnBildAdd.PerformClick()
        Assert.Equal("Warnung", Meldung)
        ' The file from the other folder is refused, so the list keeps only bild2.jpg.
        Assert.Equal(New Object() {"bild2.jpg"}, F.ListBoxBilder.Items.Cast(Of Object).ToArray())
        Antworte(Sub(D) Klicke(D, "Yes"))
        F.btnSave.PerformClick()
        Assert.Equal("bild2.jpg", Abfrage("SELECT Picture FROM Pictures;"))
        ' Nach einem Neustart beginnt der Dialog im Ordner des Datensatzes, nicht bei der zuletzt
        ' gewählten Datei.
        F.Close()
        F = Oeffne()
        F.btnPos1.PerformClick()
        Antworte(Sub(D)
                     Gezeigt = Liste(D)
                     Datei(D, Pfad & "bild1.jpg", "Open")
                 End Sub)
        F.btnBildListNew.PerformClick()
        ' Only one name shows because object 1 keeps its Leber folder, which holds one picture and
        ' is where the dialog opens.
        Assert.Equal(New String() {"bild1.jpg"}, Gezeigt)
        Assert.Equal("bild1.jpg", F.ListBoxBilder.Items(0))
        ' Starting a new list takes the folder of the chosen file as the object's picture folder.
        Assert.Equal("\\Lunge", F.tbxPicturePfad.Text)
        ' eine Datei außerhalb von PICTURES: der Ordner behält seinen ganzen Pfad
        Dim Fremd As String = Ordner & "Fremd"
        Directory.CreateDirectory(Fremd)
        File.Copy(Pfad & "bild1.jpg", Fremd & "/bild1.jpg", True)
        Antworte(Sub(D) Datei(D, Fremd & "/bild1.jpg", "Open"))
        F.btnBildListNew.PerformClick()
        Assert.Equal(Fremd.Replace("/", "\"), F.tbxPicturePfad.Text)
        F.Close()
    End Sub

    <Fact>
    Public Sub VorschaubilderZeigenUndBlaettern()
        Dim Pfad As String = Bilder("Lunge", 6)
        Dim F = Fenster(Nothing, Objekt("1", "Lunge", Pfad:=Pfad), Objekt("2", "Lunge", Pfad:=Pfad, Sofort:=1))
        ' Object 2, opened first, has Sofort=1 and shows its pictures at once; object 1 without it
        ' shows none until btnBilder is clicked.
        Assert.NotNull(F.PictureBox1.Image)
        F.btnPos1.PerformClick()
        Assert.Null(F.PictureBox1.Image)
        F.btnBilder.PerformClick()
        Dim Erstes As String = F.lblP1.Text
        Assert.StartsWith("bild", Erstes)
        F.btnRunter.PerformClick()
        ' With six pictures btnRunter moves the view on, so the first label changes while
        ' PictureBox4 still holds an image; btnRauf brings back the start.
        Assert.NotEqual(Erstes, F.lblP1.Text)
        Assert.NotNull(F.PictureBox4.Image)
        F.btnRauf.PerformClick()
        Assert.Equal(Erstes, F.lblP1.Text)
        F.Close()
    End Sub

    <Fact>
    Public Sub BildImZugeordnetenProgrammOeffnen()
        Dim Pfad As String = Bilder("Lunge", 1)
        Dim F = Fenster(Nothing, Objekt("1", "Lunge", Pfad:=Pfad, Sofort:=1))
        ' das leere zweite Feld öffnet nichts
        Ereignis(F.PictureBox2, "OnDoubleClick", EventArgs.Empty)
        Ereignis(F.PictureBox1, "OnDoubleClick", EventArgs.Empty)
        ' Opening is checked through the file Geoeffnet, which must appear and hold the full path
        ' of the picture.
        Assert.True(Warte(Function() File.Exists(Geoeffnet)))
        Assert.Equal(Pfad & "bild1.jpg", File.ReadAllText(Geoeffnet).Trim())
        F.Close()
    End Sub

    <Fact>
    Public Sub ExifDatenZeigen()
        Dim Pfad As String = Bilder("Lunge", 1)
        ' Exif hinter dem Dateianfang: Blende 280/100 und Brennweite 350/10 im Exif-Verzeichnis
        Dim Exif As New List(Of Byte) From {&HFF, &HD8, &HFF, &HE1, 0, 80, 69, 120, 105, 102, 0, 0,
            73, 73, 42, 0, 8, 0, 0, 0, 1, 0, &H69, &H87, 4, 0, 1, 0, 0, 0, 26, 0, 0, 0, 0, 0, 0, 0,
            2, 0, &H9D, &H82, 5, 0, 1, 0, 0, 0, 56, 0, 0, 0, &HA, &H92, 5, 0, 1, 0, 0, 0, 64, 0, 0, 0, 0, 0, 0, 0,
            24, 1, 0, 0, 100, 0, 0, 0, 94, 1, 0, 0, 10, 0, 0, 0}
        ' The original file follows from its third byte on, behind the added bytes.
        Exif.AddRange(File.ReadAllBytes(Pfad & "bild1.jpg").Skip(2))
        File.WriteAllBytes(Pfad & "bild1.jpg", Exif.ToArray())
        Dim F = Fenster(Nothing, Objekt("1", "Lunge", Pfad:=Pfad, Sofort:=1))
        Dim Werte As New List(Of String)
        Antworte(Sub(D)
                     For Each Zeile As ListViewItem In Alle(Of ListView)(D)(0).Items
                         Werte.Add(Zeile.Text & "=" & Zeile.SubItems(1).Text)
                     Next
                     Klicke(D, "Beenden")
                 End Sub)
        Ereignis(F.PictureBox1, "OnMouseUp", Rechtsklick())
        ' Size and resolution come first, then the two added values, the aperture written with a
        ' decimal comma.
        Assert.Equal(New String() {"Height=240", "Width=320", "X Resolution=72", "Y Resolution=72", "Aperture=2,8", "Focal Length=35"}, Werte.ToArray())
        F.Close()
    End Sub

    <Fact>
    Public Sub KoordinatenKameraObjektivEinesBildes()
        Dim Pfad As String = Bilder("Lunge", 1)
        Dim F = Fenster(Nothing, Objekt("1", "Lunge", Pfad:=Pfad, Einzeln:=1, Sofort:=1), "INSERT INTO Pictures (ObjektID, Picture) VALUES (1, 'bild1.jpg');")
        Antworte(Sub(D)
                     ' The right click on lblP1 brings up FrmXY, which the callback fills with
                     ' coordinates, lens and camera before pressing OK.
                     Dim XY As FrmXY = CType(D, FrmXY)
                     XY.NumericUpDown1.Value = 12
                     XY.NumericUpDown2.Value = 34
                     XY.tbxKamera.Text = "Cam"
                     XY.tbxObjektiv.Text = "40x"
                     XY.btnOK.PerformClick()
                 End Sub)
        Ereignis(F.lblP1, "OnMouseUp", Rechtsklick())
        Assert.StartsWith("X: 12 Y: 34", F.lblP1.Text)
        Antworte(Sub(D) Klicke(D, "Yes"))
        F.btnSave.PerformClick()
        ' The confirmed save stores the four values, which || joins into one string for a single
        ' comparison.
        Assert.Equal("12|34|40x|Cam", Abfrage("SELECT X || '|' || Y || '|' || Objektiv || '|' || Kamera FROM Pictures;"))
        F.Close()
    End Sub

    <Fact>
    Public Sub BildschirmfotoDrucken()
        Dim Ablage As String = Environment.GetEnvironmentVariable("HOME") & "/PDF"
        Directory.CreateDirectory(Ablage)
        Dim Vorher As Integer = Directory.GetFiles(Ablage).Length
        Dim F = Fenster(Nothing, Objekt("1", "Lunge"))
        F.btnPrint.PerformClick()
        Assert.True(F.btnSave.Visible)
        ' Printing is detected by a new file in the PDF folder below HOME, compared with the count
        ' taken before.
        Assert.True(Warte(Function() Directory.GetFiles(Ablage).Length > Vorher, 30))
        F.Close()
    End Sub

    <Fact>
    Public Sub LinksEinesDatensatzes()
        Dim F = Fenster(Nothing, Objekt("1", "Lunge"))
        F.TabControl1.SelectedTab = F.tpLinkliste
        F.btnLinkNew.PerformClick()
        F.btnLinkSave.PerformClick()
        ' Saving without a link text marks the link box with the error NO LINK.
        Assert.Equal("NO LINK", F.ErrorProvider1.GetError(F.zbxLink))
        F.cbLinkGruppen.Text = "Atlas"
        F.tbxLinkBemerkung.Text = "Histologie"
        F.zbxLink.Text = "https://example.org/lunge"
        F.btnLinkSave.PerformClick()
        ' The saved link is grouped under Atlas, and the new group name joins the choices of
        ' cbLinkGruppen.
        Assert.Equal("Atlas", F.lvLinkListe.Items(0).Group.Header)
        Assert.Contains("Atlas", F.cbLinkGruppen.Items.Cast(Of String))
        F.lvLinkListe.Items(0).Selected = True
        Ereignis(F.lvLinkListe, "OnClick", EventArgs.Empty)
        F.btnLinkBearbeiten.PerformClick()
        F.zbxLink.Text = "https://example.org/pulmo"
        F.btnLinkSave.PerformClick()
        ' Editing the selected link changes its row rather than adding one, as the single delete
        ' later leaves LinkList empty.
        Assert.Equal("https://example.org/pulmo", Abfrage("SELECT LinkText FROM LinkList;"))
        F.lvLinkListe.Items(0).Selected = True
        Ereignis(F.lvLinkListe, "OnDoubleClick", EventArgs.Empty)
        Assert.True(Warte(Function() File.Exists(Geoeffnet)))
        Assert.Equal("https://example.org/pulmo", File.ReadAllText(Geoeffnet).Trim())
        F.lvLinkListe.Items(0).Selected = True
        F.btnLinkDelete.PerformClick()
        ' Deleting removes the link from the list and from LinkList.
        Assert.Equal(0, F.lvLinkListe.Items.Count)
        Assert.Equal("0", Abfrage("SELECT COUNT(*) FROM LinkList;"))
        F.Close()
    End Sub

    <Fact>
    Public Sub ListeNachZeitraumSortierenOeffnen()
        Dim F = Fenster(Nothing, Objekt("1", "Monat"), Objekt("2", "Jahr", Now.ToString("yyyy-01-01 00:00:00")), Objekt("3", "Alt", "2001-05-05 00:00:00"), "UPDATE Objekte SET Bemerkung = 'a' || char(10) || 'b';")
        ' In January object 2's date lies in the current month too, so the month count of 1 would
        ' not hold and the test ends early.
        If Now.Month = 1 Then Return
        F.TabControl1.SelectedTab = F.TabPage2
        Assert.Equal(1, F.ListView1.Items.Count)
        ' The line feed in Bemerkung shows as a space in column 9.
        Assert.Equal("a b", F.ListView1.Items(0).SubItems(9).Text)
        F.rbJahr.Checked = True
        Assert.Equal(2, F.ListView1.Items.Count)
        F.rbAlle.Checked = True
        Assert.Equal(3, F.ListView1.Items.Count)
        Ereignis(F.ListView1, "OnColumnClick", New ColumnClickEventArgs(2))
        ' Clicking column 2 sorts by name: Alt, Jahr, Monat, so Items(2) is object 1, which the
        ' double click opens on the first tab.
        Assert.Equal("Alt", F.ListView1.Items(0).SubItems(2).Text)
        F.ListView1.Items(2).Selected = True
        Ereignis(F.ListView1, "OnDoubleClick", EventArgs.Empty)
        Assert.Same(F.TabPage1, F.TabControl1.SelectedTab)
        Assert.Equal("1", F.tbxObjektNr.Text)
        F.Close()
    End Sub

    <Fact>
    Public Sub SucheUndGespeicherteSuchparameter()
        Dim F = Fenster("[ListSelect]|Select=2", Objekt("1", "Lunge"), Objekt("2", "Leber"), Objekt("3", "Niere"))
        F.TabControl1.SelectedTab = F.TabPage2
        F.cbFelder.SelectedIndex = 1
        F.tbxSuchtext.Text = "Le"
        ' Enter in the search box runs the search as btnSuche does: with field 1, only one of the
        ' three objects matches 'Le'.
        Ereignis(F.tbxSuchtext, "OnKeyPress", New KeyPressEventArgs(ChrW(Keys.Enter)))
        Assert.Equal(1, F.ListView1.Items.Count)
        F.cbFelder.SelectedIndex = 9
        F.tbxSuchtext.Text = "L"
        F.cbxSucheSpeichern.Checked = True
        F.btnSuche.PerformClick()
        Assert.Equal(2, F.ListView1.Items.Count)
        F.Close()
        F = Oeffne()
        ' With cbxSucheSpeichern checked, text and field survive a restart and the list shows the
        ' same two objects.
        Assert.Equal("L", F.tbxSuchtext.Text)
        Assert.Equal(9, F.cbFelder.SelectedIndex)
        F.TabControl1.SelectedTab = F.TabPage2
        Assert.Equal(2, F.ListView1.Items.Count)
        F.Close()
    End Sub

    <Fact>
    Public Sub ExportAlsCsv()
        Dim F = Fenster(Nothing, Objekt("1", "Lunge; Mensch"), Objekt("2", "Leber ""alt"""), Objekt("3", "Niere"))
        F.TabControl1.SelectedTab = F.TabPage2
        F.cbFelder.SelectedIndex = 9
        F.tbxSuchtext.Text = "L"
        F.btnSuche.PerformClick()
        F.TabControl1.SelectedTab = F.tpExport
        F.btnKeine.PerformClick()
        F.btmFertig.PerformClick()
        ' With every field unchecked, the export stops with an error on the field group.
        Assert.Equal("Es sind keine Felder ausgewählt!", F.ErrorProvider1.GetError(F.gbSelect).Trim())
        F.btnAlle.PerformClick()
        F.CheckBox102.Checked = False
        F.rbCSV.Checked = True
        ' The old export is deleted so that the file read back is this export's.
        File.Delete(Ordner & "export.csv")
        Antworte(Sub(D) Datei(D, Ordner & "export.csv", "Save"))
        F.btmFertig.PerformClick()
        Dim Zeilen As String() = File.ReadAllLines(Ordner & "export.csv", Text.Encoding.UTF8)
        Assert.Equal(3, Zeilen.Length)
        Assert.StartsWith("""Nummer"";""Bezeichnung"";""Latein""", Zeilen(0))
        ' The search leaves two objects plus the header; the semicolon in a value becomes a space,
        ' as in 'Lunge  Mensch', and quotes are dropped, as in 'Leber alt'.
        Assert.StartsWith("""1"";""Lunge  Mensch"";""""", Zeilen(1))
        Assert.StartsWith("""2"";""Leber alt""", Zeilen(2))
        ' The end label turns green after a written export.
        Assert.Equal(Color.Green, F.lblEndText.ForeColor)
        F.Close()
    End Sub

    <Fact>
    Public Sub NummernkreisUndBilderordnerInMikroIni()
        Dim F = Fenster(Nothing)
        F.TabControl1.SelectedTab = F.TabPage3
        F.rbFrei.Checked = True
        F.cbxBilderOrdner.Checked = True
        ' rbFrei sets numbering mode 2 at once.
        Assert.Equal(2, StartModul.pp.Nummernkreis)
        F.Close()
        F = Oeffne()
        Assert.True(F.rbFrei.Checked)
        Assert.True(F.cbxBilderOrdner.Checked)
        F.rbLdNum.Checked = True
        ' The check runs before Close, so rbLdNum writes Nummer=0 to the settings as soon as it is
        ' clicked.
        Assert.Equal(0, StartModul.Fl.INIGetInt(IniDatei, "Nummernkreis", "Nummer"))
        F.Close()
    End Sub

    <Fact>
    Public Sub TextlistenPflegen()
        Dim F = Fenster(Nothing, "INSERT INTO Färbetext (FärbeText) VALUES ('HE'), ('Giemsa');")
        F.TabControl1.SelectedTab = F.TabPage3
        F.btnSchnitt.PerformClick()
        F.btnNeuerText.PerformClick()
        ' The line feed stays in the stored text; the cut list later shows it as a space.
        F.tbxTexte.Text = "Quer" & vbLf & "längs"
        F.btnTextSave.PerformClick()
        F.btnfärben.PerformClick()
        Assert.Equal(2, F.lvTexte.Items.Count)
        F.lvTexte.Items(1).Selected = True
        Ereignis(F.lvTexte, "OnClick", EventArgs.Empty)
        ' Clicking an item loads its text for editing; saving 'PAS' then replaces Giemsa.
        Assert.Equal("Giemsa", F.tbxTexte.Text)
        F.tbxTexte.Text = "PAS"
        F.btnTextSave.PerformClick()
        F.lvTexte.Items(0).Selected = True
        Ereignis(F.lvTexte, "OnClick", EventArgs.Empty)
        F.btnNeuerText.PerformClick()
        F.tbxTexte.Text = "Sudan"
        F.btnTextSave.PerformClick()
        F.lvTexte.Items(0).Selected = True
        Ereignis(F.lvTexte, "OnClick", EventArgs.Empty)
        ' Item 0 is HE, so deleting it leaves PAS and Sudan: editing replaced Giemsa, and the new
        ' text was added, not written over the selected HE.
        F.btnTextdelete.PerformClick()
        Assert.Equal(New String() {"PAS", "Sudan"}, F.lvTexte.Items.Cast(Of ListViewItem).Select(Function(I) I.Text).ToArray())
        F.btnSchnitt.PerformClick()
        ' clsTexte.ToString turns the line feed into a space for the list.
        Assert.Equal("Quer längs", F.lvTexte.Items(0).Text)
        F.Close()
    End Sub

    <Fact>
    Public Sub SpracheWaehlenUndUebersetzen()
        Dim F = Fenster(Nothing)
        F.TabControl1.SelectedTab = F.TabPage4
        F.cbSprache.SelectedItem = "Englisch"
        ' Choosing English stores language number 1 at once.
        Assert.Equal(1, StartModul.Fl.INIGetInt(IniDatei, "Sprache", "Sprachnummer"))
        F.Close()
        F = Oeffne()
        F.Close()
        Ausfuehren("MikroSystem", "UPDATE Multiling SET T1 = 'Title' WHERE T0 = 'Bezeichnung';")
        F = Oeffne()
        ' The translation in column T1 of Multiling, changed in the MikroSystem database, shows
        ' after reopening; Label3 is expected unchanged, as only the Bezeichnung row was updated.
        Assert.Equal("Title", F.Label2.Text)
        Assert.Equal("Datum", F.Label3.Text)
        F.Close()
    End Sub

    <Fact>
    Public Sub TextUebersetzenMitAltStrgL()
        Dim F = Fenster("[Sprache]|Sprachnummer=1")
        ' The cursor is put on the middle of Label2, so the key combination acts on that label.
        Cursor.Position = F.Label2.PointToScreen(New Point(F.Label2.Width \ 2, F.Label2.Height \ 2))
        Application.DoEvents()
        Antworte(Sub(D)
                     CType(D, CFrmMulilingForm).txtMultiling.Text = "Title"
                     Klicke(D, "Save")
                 End Sub)
        Ereignis(F, "OnKeyDown", New KeyEventArgs(Keys.L Or Keys.Alt Or Keys.Control))
        Assert.Equal("Title", F.Label2.Text)
        ' The window is enabled again after the translation dialog, and the saved text is read
        ' back from Multiling through pp.ConSys.
        Assert.True(F.Enabled)
        Assert.Equal("Title", StartModul.pp.ConSys.ExecuteSCString("SELECT T1 FROM Multiling WHERE T0 = 'Bezeichnung';"))
        F.Close()
    End Sub

    <Fact>
    Public Sub SchliessenSchreibtMikroIni()
        Dim F = Fenster(Nothing, Objekt("5", "Lunge"))
        F.TabControl1.SelectedTab = F.TabPage2
        F.rbJahr.Checked = True
        F.cbxSucheSpeichern.Checked = True
        F.tbxSuchtext.Text = "Lu"
        F.ListView1.Columns(0).Width = 66
        F.TabControl1.SelectedIndex = 3
        F.Width = 950
        F.Close()
        With StartModul.Fl
            ' Closing alone writes every value below: the last object, the period button, the
            ' saved search, the size, the first column's width under Nummer and the tab.
            Assert.Equal("5", .INIGetValue(IniDatei, "Setings", "Lastobjekt"))
            Assert.Equal(1, .INIGetInt(IniDatei, "ListSelect", "Select"))
            Assert.Equal("Lu", .INIGetValue(IniDatei, "Search", "Text"))
            Assert.Equal(950, .INIGetInt(IniDatei, "Window", "Width"))
            Assert.Equal(66, .INIGetInt(IniDatei, "ListViewColumn", "Nummer"))
            Assert.Equal(3, .INIGetInt(IniDatei, "Tab", "SelectedIndex"))
        End With
    End Sub

    ''' <summary>
    ''' Checks that controls scale with the window instead of keeping their size.
    ''' </summary>
    <Fact>
    Public Sub FensterGroesseSkaliertSteuerelemente()
        Dim F = Fenster(Nothing)
        Dim Links As Integer = F.btnSave.Left
        Dim Schrift As Single = F.btnSave.Font.Size
        F.Width = F.Width * 2
        F.Height = F.Height * 2
        Application.DoEvents()
        ' Doubling the window doubles the button's position within 4 pixels and its font size
        ' within 5 percent.
        Assert.InRange(F.btnSave.Left, Links * 2 - 4, Links * 2 + 4)
        Assert.InRange(F.btnSave.Font.Size, Schrift * 1.9, Schrift * 2.1)
        F.Close()
    End Sub

End Class
