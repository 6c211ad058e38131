' Main window of a microscopy specimen database. On load it initialises settings, opens the
' database, restores window and column layout from the INI file, builds the list views and combo
' boxes, then shows the last used record or the highest-numbered one. The shared record object obj
' is the hub: the navigation methods move obj and call ZeigeDaten, which copies its fields into
' the controls. btnSave_Click copies the controls back into obj, saves it, reloads it by number
' and redisplays it. NoEvents stays True until Load finishes and gates FormClosing, which writes
' window, search, column and tab state back and closes both connections.
Partial Public Class FrmMikroskopieDatenbank
    Inherits System.Windows.Forms.Form

    Friend WithEvents btnLinkSave As System.Windows.Forms.Button
    Friend WithEvents btnLinkLast As System.Windows.Forms.Button
    Friend WithEvents btnJinkPos1 As System.Windows.Forms.Button
    Friend WithEvents btnLinkEnd As System.Windows.Forms.Button
    Friend WithEvents btnLinkNext As System.Windows.Forms.Button
    Friend WithEvents btnLinkBearbeiten As System.Windows.Forms.Button
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents btnLinkStart As System.Windows.Forms.Button
    Friend WithEvents lblObjektInfo As System.Windows.Forms.Label
    Friend WithEvents cbSofortAnzeige As System.Windows.Forms.CheckBox
    Friend WithEvents lnlWarnung As System.Windows.Forms.Label

    ''' <summary>
    ''' Filled with the designed size and controls in the constructor, then applied to the form in
    ''' Load once initialisation has succeeded.
    ''' </summary>
    Dim FlexScreen As New clsFlexScreen
    '
    '##################################
    '
    Dim BildZeiger As Integer = 0
    ''' <summary>
    ''' Holds translated label texts copied in Load and used as message texts when saving. From
    ''' index 13 on, the index is one lower than the label's number, so Texte(13) comes from
    ''' lblSP14.
    ''' </summary>
    Dim Texte(20) As String

    Private sort_column As Integer = -1
    Private sort_order As SortOrder = SortOrder.None

    ''' <summary>
    ''' Wid immer auf TRUE gesetzt sobald die Form verlassen wird. kein Event reagiert
    ''' </summary>
    Friend NoEvents As Boolean = True
    Dim SelectTeil As String = ""
    Dim WhereTeil As String = ""
    Dim FromTeil As String = "Objekte"
    Dim Delimiter As String = ""
    Dim AktivesLinkObjekt As clsLinkList = Nothing
    ''' <summary>
    ''' Verhindert mehrfach auslösen von Speichern
    ''' </summary>
    Dim SpeichernLäuft As Boolean

    ''' <summary>
    ''' EnableVisualStyles runs before the controls are created. ControlsStore must follow
    ''' InitializeComponent so that it sees the designed size and the finished control collection.
    ''' </summary>
    Public Sub New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        Application.EnableVisualStyles()

        InitializeComponent()

        FlexScreen.ControlsStore(Me.Width, Me.Height, Me.Controls)

    End Sub

    Private Sub FrmMikroskopieDatenbank_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' If Initialisierung fails, the form closes straight away and NoEvents stays True, so
        ' FormClosing writes nothing.
        If Initialisierung() Then

            DBsetup()

            FlexScreen.ControlsReplace(Me)

            ' Window geometry is restored only when the stored width and height are both greater
            ' than 0; otherwise the designer's position and size are kept.
            Dim screenT As Integer = Fl.INIGetInt(PubIniDateiName, "Window", "Top")
            Dim screenL As Integer = Fl.INIGetInt(PubIniDateiName, "Window", "Left")
            Dim screenH As Integer = Fl.INIGetInt(PubIniDateiName, "Window", "Height")
            Dim screenW As Integer = Fl.INIGetInt(PubIniDateiName, "Window", "Width")

            If screenW > 0 And screenH > 0 Then
                ' Manual start position is needed, otherwise Windows places the form itself and
                ' the restored Top and Left are ignored.
                Me.StartPosition = FormStartPosition.Manual
                Me.Top = screenT
                Me.Left = screenL
                Me.Height = screenH
                Me.Width = screenW
            End If

            pp.MakeSystemSpracheDisplay()

            '************************************************************************
            With ListView1
                .MultiSelect = False
                .FullRowSelect = True
                .CheckBoxes = False
                .View = View.Details
                .LabelEdit = False
                .Columns.Clear()
                ' Breite is one percent of the list width, and each column gets a percentage of
                ' it. With a width of 800, Breite is 8 and Nummer becomes 64 pixels. The
                ' percentages add up to 253, so the list is wider than its control and scrolls
                ' sideways.
                Dim Breite As Single = .Width / 100
                .Columns.Add("Nummer", CType(Breite * 8, Integer), HorizontalAlignment.Right)
                .Columns.Add("Datum", CType(Breite * 10, Integer), HorizontalAlignment.Left)
                .Columns.Add("Bezeichnung", CType(Breite * 25, Integer), HorizontalAlignment.Left)
                .Columns.Add("Latein", CType(Breite * 15, Integer), HorizontalAlignment.Left)
                .Columns.Add("Schnitt", CType(Breite * 15, Integer), HorizontalAlignment.Left)
                .Columns.Add("Fixierung", CType(Breite * 15, Integer), HorizontalAlignment.Left)
                .Columns.Add("Bearbeitung", CType(Breite * 15, Integer), HorizontalAlignment.Left)
                .Columns.Add("Färbung", CType(Breite * 15, Integer), HorizontalAlignment.Left)
                .Columns.Add("Eindeckung", CType(Breite * 15, Integer), HorizontalAlignment.Left)
                .Columns.Add("Bemerkung", CType(Breite * 120, Integer), HorizontalAlignment.Left)

            End With

            '########################################################################
            '
            With lvLinkListe
                .MultiSelect = False
                .FullRowSelect = True
                .CheckBoxes = False
                .View = View.Details
                .LabelEdit = False
                .Columns.Clear()
                ' Same percentage scheme as above; the two columns total 150 percent of the link
                ' list's width.
                Dim Breite As Single = .Width / 100
                .Columns.Add("Kommentar", CType(Breite * 50, Integer), HorizontalAlignment.Right)
                .Columns.Add("Link", CType(Breite * 100, Integer), HorizontalAlignment.Left)
            End With

            '########################################################################
            '
            With lvTexte
                .MultiSelect = False
                .FullRowSelect = True
                .CheckBoxes = False
                .View = View.Details
                .LabelEdit = False
                .Columns.Clear()
                Dim Breite As Single = .Width / 100
                .Columns.Add("Texte", CType(Breite * 98, Integer), HorizontalAlignment.Center)
            End With

            'Comboboxen
            CreateCombobox(Me.cbSchnitt)
            CreateCombobox(Me.cbFixierung)
            CreateCombobox(Me.cbFärbung)
            CreateCombobox(Me.cbEindeckung)
            ' Fills each combo box with its selectable values; btnSave_Click calls CreateCombobox
            ' again after saving so that newly entered values show up.
            CreateCombobox(Me.cbLinkGruppen)

            With cbSprache
                .BeginUpdate()
                Dim S As clsSprache
                For Each S In pp.Sprachen
                    .Items.Add(S.NameDisplay)
                Next
                ' Sorting is switched on after the items are added, so the language names end up
                ' in alphabetical order.
                .Sorted = True
                .EndUpdate()
            End With
            With cbFelder
                .BeginUpdate()
                ' The order of these items matters because SelectedIndex is stored as
                ' pp.SearchIndex and restored below. Index 9 means searching all fields, and
                ' reordering the items would change what a saved index selects.
                .Items.Add(Mu.TransText("Nummer"))
                .Items.Add(Mu.TransText("Bezeichnung"))
                .Items.Add(Mu.TransText("Latein"))
                .Items.Add(Mu.TransText("Schnitt"))
                .Items.Add(Mu.TransText("Fixierung"))
                .Items.Add(Mu.TransText("Bearbeitung"))
                .Items.Add(Mu.TransText("Färbung"))
                .Items.Add(Mu.TransText("Eindeckung"))
                .Items.Add(Mu.TransText("Bemerkung"))
                .Items.Add(Mu.TransText("Suche in allen Feldern"))
                .Sorted = False
                .EndUpdate()
                .SelectedIndex = 0
            End With
            ' Selection is made by display text, so it works regardless of where sorting placed
            ' the entry.
            cbSprache.SelectedItem = pp.Sprachen.GetNameDisplay(pp.Usersprache)

            ' PubListselect 0, 1 and 2 select the month, year and all views. Any other value
            ' leaves all three radio buttons as they are.
            If PubListselect = 0 Then rbMonat.Checked = True
            If PubListselect = 1 Then rbJahr.Checked = True
            If PubListselect = 2 Then rbAlle.Checked = True

            ' The saved search field and text are restored only when saving searches is enabled.
            If pp.SearchSave Then
                cbxSucheSpeichern.Checked = True
                cbFelder.SelectedIndex = pp.SearchIndex
                tbxSuchtext.Text = pp.SearchText
            End If

            ' Translation runs before the label texts are copied, so Texte receives the translated
            ' messages.
            Mu.TrasWindow(Me)
            Texte(0) = lblSP0.Text
            Texte(1) = lblSP1.Text
            Texte(2) = lblSP2.Text
            Texte(3) = lblSP3.Text
            Texte(4) = lblSP4.Text
            Texte(5) = lblSP5.Text
            Texte(6) = lblSP6.Text
            Texte(7) = lblSP7.Text
            Texte(8) = lblSP8.Text
            Texte(9) = lblSP9.Text
            Texte(10) = lblSP10.Text
            Texte(11) = lblSP11.Text
            Texte(12) = lblSP12.Text
            Texte(13) = lblSP14.Text
            Texte(14) = lblSP15.Text
            Texte(15) = lblSP16.Text

            Texte(16) = lblSP17.Text
            Texte(17) = lblSP18.Text

            Me.cbxBilderOrdner.Checked = pp.PicturesIntern

            SetzeSpeichermodus()

            ' A fresh object loads the last used record number when one is set; otherwise GetMax
            ' shows the highest record.
            obj = New clsObjekt
            If pp.LastObject <> "" Then
                obj.GetDataItem(pp.LastObject)
                ZeigeDaten()
            Else
                GetMax()
            End If

            Dim txt As String
            Dim Spaltenbreite As Integer
            Dim w As ColumnHeader
            ' Column widths are looked up by header text, the same key FormClosing writes. A
            ' stored 0 keeps the percentage width computed above.
            For Each w In ListView1.Columns
                txt = w.Text
                Spaltenbreite = Fl.INIGetInt(PubIniDateiName, "ListViewColumn", txt)
                If Spaltenbreite <> 0 Then
                    w.Width = Spaltenbreite
                End If
            Next

            ' Cleared only at the very end, so FormClosing skips saving unless loading completed.
            NoEvents = False

        Else

            Me.Close()

        End If

    End Sub

    Private Sub FrmMikroskopieDatenbank_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown

        ' Restores the tab saved in FormClosing. This happens after the form is shown, not during
        ' Load.
        Dim TabIndexSichern As Integer = Fl.INIGetInt(PubIniDateiName, "Tab", "SelectedIndex")
        TabControl1.SelectedIndex = TabIndexSichern

        Dim vn As String = My.Application.Info.Version.ToString()
        ' Appends the running assembly's version to the caption.
        Me.Text = Me.Text & " Copyright © 2013 Max Mustermann Freeware " & " V " & vn

    End Sub

    Private Sub FrmMikroskopieDatenbank_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' A copy that Initialisierung refused has no pp, and a failed start leaves NoEvents set:
        ' both leave Mikro.ini alone.
        If IsNothing(pp) Or NoEvents Then Exit Sub
        ' If none of the three radio buttons is checked, PubListselect keeps its earlier value.
        If rbMonat.Checked Then
            PubListselect = 0
        ElseIf rbJahr.Checked Then
            PubListselect = 1
        ElseIf rbAlle.Checked Then
            PubListselect = 2
        End If

        ' The displayed record number is stored unconditionally, whether or not searches are
        ' saved.
        Fl.INISetValue(PubIniDateiName, "Setings", "Lastobjekt", tbxObjektNr.Text)

        pp.SearchText = tbxSuchtext.Text
        pp.SearchIndex = cbFelder.SelectedIndex
        ' Stays -1 unless exactly one row is selected; -1 is what gets stored as SelectedItem
        ' then.
        Dim i As Integer = -1
        If Not IsNothing(ListView1.SelectedItems) Then
            If ListView1.SelectedItems.Count = 1 Then
                i = ListView1.SelectedIndices.Item(0)
            End If
        End If
        ' List view choice, selected row and search settings are written only when saving searches
        ' is ticked.
        If cbxSucheSpeichern.Checked Then
            Fl.INISetValue(PubIniDateiName, "ListSelect", "Select", CStr(PubListselect))
            Fl.INISetValue(PubIniDateiName, "ListSelect", "SelectedItem", i.ToString)

            Fl.INISetBoolValue(PubIniDateiName, "Search", "Save", pp.SearchSave)
            Fl.INISetValue(PubIniDateiName, "Search", "Index", CStr(pp.SearchIndex))
            Fl.INISetValue(PubIniDateiName, "Search", "Text", pp.SearchText)
        End If

        Fl.INISetValue(PubIniDateiName, "Window", "Top", CStr(Me.Top))
        Fl.INISetValue(PubIniDateiName, "Window", "Left", CStr(Me.Left))
        Fl.INISetValue(PubIniDateiName, "Window", "Height", CStr(Me.Height))
        Fl.INISetValue(PubIniDateiName, "Window", "Width", CStr(Me.Width))
        Dim txt As String
        Dim Spaltenbreite As Integer

        ' Saved under each header's text, which Load uses as the key when restoring the widths.
        For Each w As ColumnHeader In ListView1.Columns
            txt = w.Text
            Spaltenbreite = w.Width
            Fl.INISetValue(PubIniDateiName, "ListViewColumn", txt, CStr(Spaltenbreite))
        Next
        Dim t As Integer = TabControl1.SelectedIndex
        Fl.INISetValue(PubIniDateiName, "Tab", "SelectedIndex", t.ToString)

        ' Connections are closed after all INI writes are done.
        If Not IsNothing(pp) Then
            If Not IsNothing(pp.ConDB) Then pp.ConDB.CloseConnection()
            If Not IsNothing(pp.ConSys) Then pp.ConSys.CloseConnection()
        End If
    End Sub

    ''' <summary>
    ''' GetMax, GetMin, GetNext and GetLast all follow the same pattern: move obj to another record
    ''' through the matching clsObjekt method, then redisplay it with ZeigeDaten.
    ''' </summary>
    Private Sub GetMax()

        obj.GetMax()
        ZeigeDaten()

    End Sub
    Private Sub GetMin()
        obj.GetMin()
        ZeigeDaten()
    End Sub
    Private Sub GetNext()
        obj.GetNext()
        ZeigeDaten()
    End Sub
    Private Sub GetLast()
        obj.GetLast()
        ZeigeDaten()
    End Sub

    ''' <summary>
    ''' End jumps to the highest record and Pos1 to the lowest, matching the keyboard keys of those
    ''' names.
    ''' </summary>
    Private Sub btnEnd_Click(sender As Object, e As EventArgs) Handles btnEnd.Click
        GetMax()
    End Sub

    Private Sub btnPos1_Click(sender As Object, e As EventArgs) Handles btnPos1.Click
        GetMin()
    End Sub
    Private Sub btnNext_Click(sender As Object, e As EventArgs) Handles btnNext.Click
        GetNext()
    End Sub

    Private Sub btnLast_Click(sender As Object, e As EventArgs) Handles btnLast.Click
        GetLast()
    End Sub

    ''' <summary>
    ''' Clears everything through MachLeer first, then fills the controls from obj, so no values
    ''' from the previous record remain.
    ''' </summary>
    Private Sub ZeigeDaten()

        MachLeer()

        Me.tbxObjektNr.Text = obj.ObjektNr.ToString
        Me.txtLatein.Text = obj.Latein
        Me.tbxBezeichnung.Text = obj.ObjektBezeichnung

        ' Dates earlier than MinDatum are shown as the current date instead of the stored value.
        If obj.Datum >= MinDatum Then
            Me.dtpDatum.Value = obj.Datum
        Else
            Me.dtpDatum.Value = Now
        End If

        Me.tbxSchnitt.Text = obj.Schnitt
        Me.tbxFixierung.Text = obj.Fixierung
        Me.tbxBearbeitung.Text = obj.Bearbeitung
        Me.tbxFärbung.Text = obj.Färbung
        Me.tbxEindeckung.Text = obj.Eideckung
        Me.tbxBemerkung.Text = obj.Bemerkung
        Me.tbxPicturePfad.Text = obj.PicturePfad
        Me.nupBewertung.Value = obj.Bewertung
        Me.nupBoxNr.Value = obj.Box
        Me.nupVon.Value = obj.VonNr
        Me.nupBis.Value = obj.BisNr
        Me.cbxEinzelbilder.Checked = obj.EinzelBilder
        cbSofortAnzeige.Checked = obj.SofortAnzeige

        ' EinzelBilder decides which loader reads the picture path; an empty path loads no
        ' pictures at all.
        If obj.PicturePfad <> "" And obj.EinzelBilder = False Then
            LadeBilderNamen(obj.PicturePfad)
        ElseIf obj.PicturePfad <> "" And obj.EinzelBilder = True Then
            LadeEinzelBilderNamen(obj.PicturePfad)
        End If

        ' Pictures is emptied by MachLeer, so it only has entries if one of the loaders above
        ' added them. With no pictures, immediate display is unchecked and disabled and the
        ' picture panel is hidden.
        If Pictures.Count > 0 Then
            PnlBilder.Visible = True
            If Me.obj.SofortAnzeige Then BilderLaden()
            cbSofortAnzeige.Enabled = True
        Else
            cbSofortAnzeige.Checked = False
            cbSofortAnzeige.Enabled = False
            btnBilder.Visible = False
            PnlBilder.Visible = False

        End If

        lblObjektInfo.Text = Label1.Text & "  " & obj.ObjektNr.ToString

        'Links

        ZeigLinkListe(obj.ID)
        ' Adding links is possible once a record is shown; neu disables it again for a blank
        ' record.
        Me.btnLinkNew.Enabled = True

    End Sub

    ''' <summary>
    ''' The button is disabled at once, and every exit path below re-enables it.
    ''' </summary>
    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click

        Me.btnSave.Enabled = False
        If Me.tbxBezeichnung.Text.Trim = "" Then
            MessageBox.Show(Texte(4), Texte(5), MessageBoxButtons.OK, MessageBoxIcon.Information)
            tbxBezeichnung.Focus()
            btnSave.Enabled = True
            Exit Sub
        End If
        ' Guards against a second save while one is running. Each early exit after SpeichernLäuft is
        ' set must reset SpeichernLäuft and the cursor.
        If SpeichernLäuft Then
            btnSave.Enabled = True
            Exit Sub
        End If
        SpeichernLäuft = True
        Cursor.Current = Cursors.WaitCursor
        ErrorProvider1.SetError(Me.tbxErzwingen, "")
        ' A forced number is taken from tbxErzwingen. Below Kreis_Prüfen only numeric text is
        ' accepted, so "12A" is ignored and obj keeps its number; from Kreis_Prüfen upward any
        ' text is used.
        If Me.tbxErzwingen.Text <> "" Then
            If pp.Nummernkreis < nummernkreise.Kreis_Prüfen Then
                If IsNumeric(Me.tbxErzwingen.Text) Then obj.ObjektNr = Me.tbxErzwingen.Text.Trim
            Else
                obj.ObjektNr = Me.tbxErzwingen.Text.Trim
            End If
        End If
        ' In Kreis_Prüfen mode the record must have a number. The error is shown on the
        ' forced-number field and saving stops.
        If pp.Nummernkreis = nummernkreise.Kreis_Prüfen Then
            If obj.ObjektNr.Trim = "" Then
                ErrorProvider1.SetError(Me.tbxErzwingen, Texte(11))
                tbxErzwingen.Focus()
                SpeichernLäuft = False
                btnSave.Enabled = True
                Cursor.Current = Cursors.Default
                Exit Sub
            End If
        End If
        ' If the number already exists, any answer other than Yes cancels the save. Yes continues
        ' and saves with that number.
        If obj.ObjektNr.Trim <> "" Then
            If obj.IsNummerVorhandem(obj.ObjektNr) Then
                Dim s As String = Texte(7).Replace("XXX", obj.ObjektNr)
                If MessageBox.Show(s, Texte(6), MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question) <> Windows.Forms.DialogResult.Yes Then
                    SpeichernLäuft = False
                    btnSave.Enabled = True
                    Cursor.Current = Cursors.Default
                    Exit Sub
                End If
            End If
        End If
        obj.ObjektBezeichnung = Me.tbxBezeichnung.Text
        obj.Latein = Me.txtLatein.Text
        obj.Datum = Me.dtpDatum.Value
        obj.Schnitt = Me.tbxSchnitt.Text
        obj.Fixierung = Me.tbxFixierung.Text

        obj.Bearbeitung = Me.tbxBearbeitung.Text
        obj.Färbung = Me.tbxFärbung.Text
        obj.Eideckung = Me.tbxEindeckung.Text
        obj.Bemerkung = Me.tbxBemerkung.Text
        obj.PicturePfad = Me.tbxPicturePfad.Text
        obj.Bewertung = Me.nupBewertung.Value
        obj.Box = Me.nupBoxNr.Value
        obj.VonNr = Me.nupVon.Value
        obj.BisNr = Me.nupBis.Value
        obj.EinzelBilder = Me.cbxEinzelbilder.Checked

        obj.SofortAnzeige = cbSofortAnzeige.Checked

        'BildDaten eintragen
        If obj.EinzelBilder Then
            obj.Images.Clear()


            For Each BildName As String In ListBoxBilder.Items
                Dim itm As clsImage = obj.Images.AddNew()
                itm.Picture = BildName
                For Each Bild As cBild In Pictures
                    If Bild.Name = BildName Then
                        itm.X = Bild.X
                        itm.Y = Bild.Y
                        itm.Kamera = Bild.Kamera
                        itm.Objektiv = Bild.Objektiv
                        Exit For
                    End If
                Next

            Next
        End If


        ' After saving, the record is reloaded by its number so obj and the display show the
        ' stored state. New entries in the four fields are then saved to their combo box lists,
        ' and the lists are rebuilt.
        obj.Save()
        Dim nummer As String = obj.ObjektNr
        obj.GetDataItem(nummer)
        SaveTestCombobox(cbSchnitt, tbxSchnitt.Text)
        SaveTestCombobox(cbFixierung, tbxFixierung.Text)
        SaveTestCombobox(cbFärbung, tbxFärbung.Text)
        SaveTestCombobox(cbEindeckung, tbxEindeckung.Text)
        CreateCombobox(cbSchnitt)
        CreateCombobox(cbFixierung)
        CreateCombobox(cbFärbung)
        CreateCombobox(cbEindeckung)
        Me.tbxErzwingen.Text = ""
        ZeigeDaten()
        Cursor.Current = Cursors.Default
        ' Both the guard and the button are reset only after the redisplay has finished.
        SpeichernLäuft = False
        btnSave.Enabled = True
    End Sub


    ''' <summary>
    ''' In Kreis_Prüfen mode a number must be entered before saving, so focus goes to the
    ''' forced-number field instead of the designation.
    ''' </summary>
    Private Sub btnNew_Click(sender As System.Object, e As System.EventArgs) Handles btnNew.Click

        neu()
        If pp.Nummernkreis = nummernkreise.Kreis_Prüfen Then
            tbxErzwingen.Focus()
        Else
            Me.tbxBezeichnung.Focus()
        End If

    End Sub
    ''' <summary>
    ''' Empties all four picture slots, including their Tag values, and every record field. Pictures
    ''' is replaced by a new list rather than cleared.
    ''' </summary>
    Private Sub MachLeer()
        Me.lblAnzbilder.Text = ""
        Me.lblAnzbilderAuswahl.Text = ""
        Me.PictureBox1.Image = Nothing
        Me.PictureBox1.Tag = Nothing
        Me.lblP1.Text = ""
        Me.lblP1.Tag = Nothing


        Me.PictureBox2.Image = Nothing
        Me.PictureBox2.Tag = Nothing
        Me.lblP2.Text = ""
        Me.lblP2.Tag = Nothing


        Me.PictureBox3.Image = Nothing
        Me.PictureBox3.Tag = Nothing
        Me.lblP3.Text = ""
        Me.lblP3.Tag = Nothing


        Me.PictureBox4.Image = Nothing
        Me.PictureBox4.Tag = Nothing
        Me.lblP4.Text = ""
        Me.lblP4.Tag = Nothing

        Me.tbxErzwingen.Text = ""
        Me.tbxObjektNr.Text = ""
        Me.tbxBezeichnung.Text = ""
        Me.txtLatein.Text = ""
        Me.dtpDatum.Value = Now
        Me.tbxSchnitt.Text = ""
        Me.tbxFixierung.Text = ""
        Me.tbxBearbeitung.Text = ""
        Me.tbxFärbung.Text = ""
        Me.tbxEindeckung.Text = ""
        Me.tbxBemerkung.Text = ""
        Me.tbxPicturePfad.Text = ""
        Me.nupBewertung.Value = 0
        Me.nupBoxNr.Value = 0
        Me.nupVon.Value = 0
        Me.nupBis.Value = 0
        Me.cbSchnitt.Text = ""
        Me.cbFixierung.Text = ""
        Me.cbFärbung.Text = ""
        Me.cbEindeckung.Text = ""
        Me.cbxEinzelbilder.Checked = False
        Me.cbSofortAnzeige.Checked = False
        Me.ListBoxBilder.Items.Clear()
        Pictures = New List(Of cBild)
    End Sub

    ''' <summary>
    ''' Creates a new, unsaved clsObjekt after clearing the form. The link list is emptied and
    ''' adding links stays disabled until a record is displayed.
    ''' </summary>
    Private Sub neu()

        MachLeer()
        obj = New clsObjekt
        Me.lvLinkListe.Items.Clear()
        Me.btnLinkNew.Enabled = False
    End Sub


End Class
