''' <summary>Die Regeln, Zweige und Fehlerwege, auf denen die Aufgaben ruhen.</summary>
<Collection("Programm")>
Public Class RegelTests

    <Fact>
    Public Sub ImplantSQL_PlatzhalterDerReiheNachOhneErneutesSuchen()
        Dim Con As New clsConnectionOleDB("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=x.mdb")
        ' Each placeholder takes the next argument in turn. {$} becomes a quoted string with the
        ' apostrophe doubled, {#} a number, {@} a #yyyy-MM-dd HH:mm:ss# date and {!} True or
        ' False. The "{#}" inside the inserted string is not replaced again, and the sixth
        ' placeholder stays as written because only five arguments are given.
        Assert.Equal("SELECT 'O''Brien {#}', 1.5, #2026-03-04 05:06:07#, True, False WHERE x={$}",
                     Con.ImplantSQL("SELECT {$}, {#}, {@}, {!}, {!} WHERE x={$}", "O'Brien {#}", 1.5, New Date(2026, 3, 4, 5, 6, 7), True, False))
        ' An unknown marker {x} and an unclosed "{$" are left unchanged, even though an argument
        ' is available.
        Assert.Equal("{x} {$", Con.ImplantSQL("{x} {$", "a"))
    End Sub

    <Fact>
    Public Sub Nummernkreise_LaufendJJMMUndFrei()
        Starte(Nothing, Objekt("26110005", "A"))
        Dim Jjmm As String = Now.ToString("yyMM")
        ' In mode 1 the number is yyMM of today plus a four-digit counter. The test expects the
        ' counter to go on from the 0005 of 26110005, whatever that number's prefix is.
        pp.Nummernkreis = 1
        Dim O As New clsObjekt With {.ObjektBezeichnung = "B", .Datum = Now}
        O.Save()
        Assert.Equal(Jjmm & "0006", O.ObjektNr)
        ' In mode 0 the number is the previous one plus one, so with Jjmm 2603 the expected value
        ' is 26030006 + 1 = 26030007.
        pp.Nummernkreis = 0
        O = New clsObjekt With {.ObjektBezeichnung = "C", .Datum = Now}
        O.Save()
        Assert.Equal(CStr(CInt(Jjmm & "0006") + 1), O.ObjektNr)
        ' A non-numeric number is written straight into the table. After it the test expects 10 as
        ' the next running number.
        pp.ConDB.ExecuteNQ("INSERT INTO Objekte (ObjektNr) VALUES ('X9');")
        O = New clsObjekt With {.ObjektBezeichnung = "D", .Datum = Now}
        O.Save()
        Assert.Equal("10", O.ObjektNr)
        ' Mode 2 leaves the number to the user. The count of five covers A, B, C, X9 and D, so E
        ' without a number is not stored.
        pp.Nummernkreis = 2
        O = New clsObjekt With {.ObjektBezeichnung = "E", .Datum = Now}
        O.Save()
        Assert.Equal("5", Abfrage("SELECT COUNT(*) FROM Objekte;"))
        ' leere Datenbank: erste Nummer
        Starte(Nothing)
        ' On an empty table the counter starts at 0001.
        pp.Nummernkreis = 1
        O = New clsObjekt With {.ObjektBezeichnung = "F", .Datum = Now}
        O.Save()
        Assert.Equal(Jjmm & "0001", O.ObjektNr)
    End Sub

    <Fact>
    Public Sub Speichern_PrueftNameNummerUndVorhandeneNummer()
        ' Number mode 2 is set through the ini, and A-1 already exists with the description "Alt".
        Dim F = Fenster("[Nummernkreis]|Nummer=2", Objekt("A-1", "Alt"))
        F.btnNew.PerformClick()
        Dim Titel As String = ""
        ' The answer is armed before the click, because PerformClick blocks until the modal
        ' message box closes. The callback records the box title and confirms it.
        Antworte(Sub(D)
                     Titel = D.Text
                     Klicke(D, "OK")
                 End Sub)
        F.btnSave.PerformClick()
        Assert.Equal("Fehlende Eingaben", Titel)
        F.tbxBezeichnung.Text = "Neu"
        F.btnSave.PerformClick()
        ' With a description but no number in free mode, the error provider marks the number input
        ' field.
        Assert.Equal("Objektnummer fehlt", F.ErrorProvider1.GetError(F.tbxErzwingen))
        F.tbxErzwingen.Text = "A-1"
        ' A duplicate number raises a question, and "No" leaves the stored record untouched.
        Antworte(Sub(D) Klicke(D, "No"))
        F.btnSave.PerformClick()
        Assert.Equal("Alt", Abfrage("SELECT ObjektBezeichnung FROM Objekte WHERE ObjektNr = 'A-1';"))
        F.tbxErzwingen.Text = "B 2"
        F.btnSave.PerformClick()
        ' A number containing a space is accepted and moved to the display field. The save button
        ' stays enabled.
        Assert.Equal("B 2", F.tbxObjektNr.Text)
        Assert.True(F.btnSave.Enabled)
        ' eine neue Nummer für den gezeigten Datensatz ändert ihn, statt einen zweiten anzulegen
        F.tbxErzwingen.Text = "C 3"
        F.btnSave.PerformClick()
        ' group_concat yields exactly one row besides A-1.
        Assert.Equal("C 3|Neu", Abfrage("SELECT group_concat(ObjektNr || '|' || ObjektBezeichnung) FROM Objekte WHERE ObjektNr <> 'A-1';"))
        ' ein neuer Datensatz mit vorhandener Nummer überschreibt nach "Ja" den gespeicherten
        F.btnNew.PerformClick()
        F.tbxBezeichnung.Text = "Ersatz"
        F.tbxErzwingen.Text = "A-1"
        Antworte(Sub(D) Klicke(D, "Yes"))
        F.btnSave.PerformClick()
        ' After "Yes", group_concat shows a single A-1 row holding only the new description.
        Assert.Equal("Ersatz", Abfrage("SELECT group_concat(ObjektBezeichnung) FROM Objekte WHERE ObjektNr = 'A-1';"))
        F.Close()
    End Sub

    <Fact>
    Public Sub IniLeser_Regeln()
        ' Neu turns each "|" into a line break when it writes Mikro.ini.
        Neu("[A]|b=true|m=-1|x=abc|f=false|i=12|q=""zitat""|[B]|i=7")
        Dim Fl As New FunctionLib
        ' Section and key names match regardless of case.
        Assert.True(Fl.INIGetBool(IniDatei, "a", "B"))
        ' -1 counts as true, while a non-boolean text such as "abc" reads as false.
        Assert.True(Fl.INIGetBool(IniDatei, "A", "m"))
        Assert.False(Fl.INIGetBool(IniDatei, "A", "x"))
        ' INIGetValueBool reports that the key is present, not its value, so "false" yields True
        ' and a missing key yields False.
        Assert.True(Fl.INIGetValueBool(IniDatei, "A", "f"))
        Assert.False(Fl.INIGetValueBool(IniDatei, "A", "fehlt"))
        Assert.Equal(12, Fl.INIGetInt(IniDatei, "A", "i"))
        ' A non-numeric value reads as 0.
        Assert.Equal(0, Fl.INIGetInt(IniDatei, "A", "x"))
        ' The surrounding double quotes come back as spaces.
        Assert.Equal(" zitat ", Fl.INIGetValue(IniDatei, "A", "q"))
        Assert.Equal("", Fl.INIGetValue(Ordner & "fehlt.ini", "A", "q"))
        Fl.INISetValue(IniDatei, "A", "i", "13")
        ' Setting a key in a section that does not exist creates the section.
        Fl.INISetBoolValue(IniDatei, "C", "neu", True)
        Assert.Equal(13, Fl.INIGetInt(IniDatei, "A", "i"))
        Assert.Equal(7, Fl.INIGetInt(IniDatei, "B", "i"))
        Assert.True(Fl.INIGetBool(IniDatei, "C", "neu"))
        ' Deleting section B leaves A and C readable.
        Fl.INIDeleteSection(IniDatei, "B")
        Assert.Equal(0, Fl.INIGetInt(IniDatei, "B", "i"))
        Assert.Equal(13, Fl.INIGetInt(IniDatei, "A", "i"))
        Assert.True(Fl.INIGetBool(IniDatei, "C", "neu"))
    End Sub

    <Fact>
    Public Sub Sprachen_Nachschlagen()
        Dim S As New clsSprachen
        Assert.Equal(2, S.GetNummerFromKurzForm("fr"))
        ' An unknown short form falls back to 1, but an unknown name gives 0 and an index past 7
        ' gives an empty string.
        Assert.Equal(1, S.GetNummerFromKurzForm("xx"))
        Assert.Equal(3, S.GetNummer("Spanisch"))
        Assert.Equal(0, S.GetNummer("Latein"))
        Assert.Equal("Türkisch", S.GetNameDisplay(7))
        Assert.Equal("", S.GetNameDisplay(8))
    End Sub

    <Fact>
    Public Sub Multiling_UebersetztUndLegtNeueTexteAn()
        Starte("[Sprache]|Sprachnummer=1")
        ' The first lookup returns the text itself and creates a Multiling row for it.
        Assert.Equal("Hallo", Mu.TransText("Hallo"))
        Dim Id As Integer = Mu.GetTextID("Hallo")
        Assert.True(Id > 0)
        ' ohne Übersetzung (NULL) der deutsche Text
        Assert.Equal("Hallo", Mu.GetText(Id, 1))
        ' T1 is the column for language 1. Until it is filled, GetText returns the German text.
        pp.ConSys.ExecuteNQ("UPDATE Multiling SET T1 = 'Hello' WHERE Text_ID = " & Id & ";")
        Assert.Equal("Hello", Mu.TransText("Hallo"))
        Assert.Equal("Hello", Mu.GetText(Id, 1))
        Using F As New Form With {.Name = "frmTest", .Text = "Fenster"}
            F.Controls.Add(New Label With {.Name = "lblTest", .Text = "Hallo"})
            F.Controls.Add(New Label With {.Name = "lblFest", .Text = "Hallo", .Tag = "NOMULT"})
            F.Controls.Add(New TextBox With {.Name = "tbxTest", .Text = "Hallo"})
            ' The label is translated, the label tagged NOMULT is skipped, and the text box keeps
            ' its text. The expected array follows the order in which the controls were added.
            Mu.TrasWindow(F)
            Assert.Equal(New String() {"Hello", "Hallo", "Hallo"}, F.Controls.Cast(Of Control).Select(Function(C) C.Text).ToArray())
        End Using
        Assert.Equal(CStr(Id), pp.ConSys.ExecuteSCString("SELECT TextID FROM MultilingElemente WHERE FormName = 'frmTest' AND ControlName = 'lblTest';"))
        ' Two rows remain, so "Hallo" was not stored a second time.
        Assert.Equal("2", pp.ConSys.ExecuteSCString("SELECT COUNT(*) FROM Multiling;"))
        ' Sprache 0: nichts wird übersetzt oder angelegt
        pp.Usersprache = 0
        Assert.Equal("Neu", Mu.TransText("Neu"))
        Assert.Equal(0, Mu.GetTextID("Neu"))
    End Sub

    <Fact>
    Public Sub AutoSizeImage_VerkleinertProportional()
        Using Hoch As New Bitmap(300, 400), Breit As New Bitmap(400, 200), Klein As New Bitmap(40, 20)
            ' 300x400 into 80x60: the factor min(80/300, 60/400) = 0.15 gives 45x60. For 400x200
            ' the factor min(0.2, 0.3) = 0.2 gives 80x40.
            Assert.Equal(New Size(45, 60), AutoSizeImage(Hoch, 80, 60).Size)
            Assert.Equal(New Size(80, 40), AutoSizeImage(Breit, 80, 60).Size)
            ' An image that already fits is returned as the same instance unless enlarging is
            ' requested. With enlarging, the factor min(2, 3) = 2 gives 80x40.
            Assert.Same(Klein, AutoSizeImage(Klein, 80, 60))
            Assert.Equal(New Size(80, 40), AutoSizeImage(Klein, 80, 60, True).Size)
        End Using
    End Sub

    <Fact>
    Public Sub CompareColumn_VergleichtTexteDerSpalte()
        Dim Zehn As New ListViewItem(New String() {"a", "10"})
        Dim Neun As New ListViewItem(New String() {"b", "9"})
        ' The column is compared as text, so "10" sorts before "9". Descending order reverses the
        ' sign.
        Assert.True(New CompareColumn(SortOrder.Ascending, 1).Compare(Zehn, Neun) < 0)
        Assert.True(New CompareColumn(SortOrder.Descending, 1).Compare(Zehn, Neun) > 0)
        ' A column index beyond the subitems compares as equal.
        Assert.Equal(0, New CompareColumn(SortOrder.Ascending, 5).Compare(Zehn, Neun))
    End Sub

    <Fact>
    Public Sub BilderUndLinks_SpeichernUndZuruecklesen()
        Starte(Nothing, Objekt("1", "A"))
        Dim Bilder As New clsImages
        With Bilder.AddNew()
            .Picture = "a.jpg"
            .X = 1
            .Y = 2
            .Objektiv = "40x"
            .Kamera = "K"
        End With
        ' With object ID 0 nothing is written to Pictures.
        Bilder.SaveAllPictures(0)
        Assert.Equal("0", Abfrage("SELECT COUNT(*) FROM Pictures;"))
        Bilder.SaveAllPictures(1)
        Assert.Equal(1, Bilder.Count)
        ' A new collection for object 1 reads back every stored field.
        Dim Gelesen = New clsImages(1).Cast(Of clsImage).ToList()
        Assert.Equal("a.jpg|1|2|40x|K", String.Join("|", Gelesen.Select(Function(B) B.Picture & "|" & B.X & "|" & B.Y & "|" & B.Objektiv & "|" & B.Kamera)))
        Dim L As New clsLinkList With {.ObjektID = 1, .LinkGruppe = "G", .LinkBemerkung = "B", .LinkText = "u"}
        L.Save()
        ' The first Save assigns LinkID. The second Save updates the same row, so the count stays
        ' 1.
        Assert.True(L.LinkID > 0)
        L.LinkText = "v"
        L.Save()
        Dim Links As New clsLinkListCol(1)
        Assert.Equal(1, Links.Count)
        Assert.Equal("v", Links(0).LinkText)
        L.Delete()
        Assert.Equal(0, New clsLinkListCol(1).Count)
    End Sub

    <Fact>
    Public Sub Export_TextAsciiOhneKopfOhneUmbruch()
        Dim F = Fenster(Nothing, Objekt("1", "Größe"), "UPDATE Objekte SET Bemerkung = 'a' || char(13) || char(10) || 'b' || char(10) || 'c';")
        F.TabControl1.SelectedTab = F.tpExport
        ' btnKeine clears all columns, and the three boxes then select number, description and
        ' remark.
        F.btnKeine.PerformClick()
        F.CheckBox101.Checked = True
        F.CheckBox103.Checked = True
        F.CheckBox110.Checked = True
        F.rbText.Checked = True
        ' ASCII output writes ö and ß each as "?".
        F.rbAscii.Checked = True
        F.cbHealine.Checked = False
        ' With this option both CRLF and a lone LF become one space, so "a b c".
        F.cbUmruch.Checked = True
        ' The file is deleted first so that the read shows only this export.
        File.Delete(Ordner & "export.txt")
        Antworte(Sub(D) Datei(D, Ordner & "export.txt", "Save"))
        F.btmFertig.PerformClick()
        ' One tab-separated line without a header row, ending in CRLF.
        Assert.Equal("1" & vbTab & "Gr??e" & vbTab & "a b c" & vbCrLf, File.ReadAllText(Ordner & "export.txt"))
        F.Close()
    End Sub

End Class
