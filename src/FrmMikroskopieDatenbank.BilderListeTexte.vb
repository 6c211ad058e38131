' Drives the picture, list and text tabs of the microscopy database form. Picture folders under
' PubPicPfad are kept in tbxPicturePfad in a short form that starts with "\\" and are expanded
' again before disk access. LadeBilderNamen fills the shared Pictures list from a folder's image
' files, and LadeEinzelBilderNamen fills it from obj.Images. BilderLaden then decodes every entry
' into a thumbnail, and ZeigeBilder shows four of them starting at BildZeiger. The list tab
' rebuilds ListView1 from a date filter, and the text buttons load one category into ctexte, with
' tbxTexte.Tag holding the entry being edited.
Imports System.IO

Partial Public Class FrmMikroskopieDatenbank
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Works out the dialog's start folder, lets the user pick one, then loads that folder's
    ''' pictures. Nothing happens in single-picture mode, because that mode takes its list from
    ''' obj.Images. Internally, a stored "\\Algen" starts at PubPicPfad &amp; "\Algen", and text
    ''' without "\\" falls back to the root. Externally, the text is used as it stands, and pp.Path
    ''' is used when the text is empty.
    ''' </summary>
    Private Sub btnPfadsuche_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPfadsuche.Click
        If cbxEinzelbilder.Checked = True Then Exit Sub
        Dim StartPath As String = ""
        If pp.PicturesIntern = True Then
            If tbxPicturePfad.Text <> "" Then
                If tbxPicturePfad.Text.IndexOf("\\") < 0 Then
                    StartPath = PubPicPfad
                Else
                    StartPath = tbxPicturePfad.Text.Replace("\\", PubPicPfad & "\")
                End If
            Else
                StartPath = PubPicPfad
            End If
        Else
            If tbxPicturePfad.Text <> "" Then
                StartPath = tbxPicturePfad.Text
            Else
                StartPath = pp.Path
            End If
        End If
        FolderBrowserDialog1.Description = Texte(0)
        FolderBrowserDialog1.SelectedPath = StartPath
        If FolderBrowserDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' Pfade des Dialogs mit "\" wie im übrigen Programm
            StartPath = FolderBrowserDialog1.SelectedPath.Replace(IO.Path.DirectorySeparatorChar, "\"c)
            ' A folder outside the picture root has no "\PICTURES" and keeps its full path.
            If pp.PicturesIntern = True And StartPath.IndexOf("\PICTURES") >= 0 Then

                ' "\PICTURES" is 9 characters long, so startindex + 9 is the first character after
                ' it. IndexOf is case-sensitive here, so a folder spelled "\pictures" keeps its
                ' full path.
                Dim startindex As Integer = StartPath.IndexOf("\PICTURES")


                ' Example: in "C:\Data\PICTURES\Algen" the match is at 7, the 1 added here skips
                ' the separator, and Substring(17) gives "Algen", so the result is "\\Algen". A
                ' path that ends exactly at "\PICTURES" gives an empty substring, which leaves
                ' just "\\", the root.
                If StartPath.Length > (startindex + 9) Then
                    startindex = startindex + 1
                    StartPath = "\\" & StartPath.Substring(startindex + 9)
                Else
                    StartPath = "\\" & StartPath.Substring(startindex + 9)
                End If
            End If
            ' The text box keeps the short form, and LadeBilderNamen expands it again for disk
            ' access.
            tbxPicturePfad.Text = StartPath
            LadeBilderNamen(tbxPicturePfad.Text)
        End If
    End Sub

    ''' <summary>
    ''' Copies the chosen stock text into the editable field. An empty selection leaves whatever the
    ''' user typed. The three handlers below follow the same pattern.
    ''' </summary>
    Private Sub cbSchnitt_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbSchnitt.SelectedIndexChanged
        If cbSchnitt.Text <> "" Then
            tbxSchnitt.Text = cbSchnitt.Text
        End If
    End Sub

    Private Sub cbFixierung_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbFixierung.SelectedIndexChanged
        If cbFixierung.Text <> "" Then
            tbxFixierung.Text = cbFixierung.Text
        End If
    End Sub

    Private Sub cbFärbung_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbFärbung.SelectedIndexChanged
        If Me.cbFärbung.Text <> "" Then
            Me.tbxFärbung.Text = Me.cbFärbung.Text
        End If
    End Sub

    Private Sub cbEindeckung_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbEindeckung.SelectedIndexChanged
        If Me.cbEindeckung.Text <> "" Then
            Me.tbxEindeckung.Text = Me.cbEindeckung.Text
        End If
    End Sub

    ''' <summary>
    ''' Only a record that already has a database ID can be deleted. The question text is Texte(3)
    ''' with "XXX" replaced by the object number, and after a Yes answer MachLeer empties the form.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        If IsNothing(obj) = False Then
            If obj.ID > 0 Then
                Dim T As String = Texte(3).Replace("XXX", obj.ObjektNr)
                Dim Antw As DialogResult = MessageBox.Show(T, Texte(2), MessageBoxButtons.YesNo)
                If Antw = DialogResult.Yes Then
                    obj.Delete()
                    MachLeer()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Entering the list tab rebuilds the list from the date filter. Leaving it empties ListView1,
    ''' so the list is rebuilt on every visit.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        If TabControl1.SelectedTab Is TabPage2 Then
            ListeLaden()
            ' Re-runs the stored search only when the user asked for searches to be kept and a
            ' search text exists.
            If cbxSucheSpeichern.Checked = True And Me.tbxSuchtext.Text.Trim <> "" Then Suchen()
            ' f_ListeGeoeffnet stays True after the first visit, so the selection stored in the INI
            ' file is restored only the first time the list tab opens.
            If f_ListeGeoeffnet = False Then
                If Me.ListView1.Items.Count > 0 Then
                    ' The stored position can be stale when the list is now shorter, so it is
                    ' range-checked before use. EnsureVisible then scrolls it into view.
                    Dim Pos As Integer = Fl.INIGetInt(PubIniDateiName, "ListSelect", "SelectedItem")
                    If Pos > -1 AndAlso Pos < Me.ListView1.Items.Count Then
                        Me.ListView1.Items(Pos).Selected = True
                        Me.ListView1.EnsureVisible(Me.ListView1.SelectedIndices(0))
                    End If
                End If
            End If
            f_ListeGeoeffnet = True
        Else
            ListView1.BeginUpdate()
            ListView1.Items.Clear()
            ListView1.EndUpdate()
        End If
    End Sub
    ''' <summary>
    ''' NoEvents suppresses loading while the form is being set up elsewhere. FL_Liste_laden blocks
    ''' a second load from starting while one is running.
    ''' </summary>
    Private Sub ListeLaden()
        If NoEvents = True Then Exit Sub
        If FL_Liste_laden = True Then Exit Sub
        Me.FL_Liste_laden = True
        ' If no radio button is checked, AbDatum keeps the Date default and no lower limit
        ' applies. With rbMonat, for example, only records from the first day of the current month
        ' onward are loaded.
        Dim AbDatum As Date
        If rbAlle.Checked Then
            AbDatum = MinDatum.AddDays(1)
        Else
            If rbJahr.Checked Then
                AbDatum = New Date(Now.Year, 1, 1)
            ElseIf rbMonat.Checked Then
                AbDatum = New Date(Now.Year, Now.Month, 1)
            End If
        End If
        objCol = New clsObjekte(AbDatum)

        ' The same lower date is also kept as an SQL WHERE clause in WhereTeil, built through
        ' ImplantSQL from AbDatum.
        Me.WhereTeil = pp.ConDB.ImplantSQL(" WHERE Datum >= {@} ", AbDatum)
        Me.ZeigeListview(objCol)
        Me.FL_Liste_laden = False
    End Sub

    ''' <summary>
    ''' Each object becomes one row whose first column is the object number. ListView1_DoubleClick
    ''' reads that number back, and the order of the subitems sets the column index that
    ''' ListView1_ColumnClick sorts by. Most text fields pass through CRLVRaus, but Latein is added
    ''' as it stands.
    ''' </summary>
    Private Sub ZeigeListview(ByVal objCol As clsObjekte)
        Me.ListView1.BeginUpdate()
        Me.ListView1.Items.Clear()
        Dim OBJ As clsObjekt
        Dim LVI As ListViewItem
        For Each OBJ In objCol
            LVI = Me.ListView1.Items.Add(CRLVRaus(OBJ.ObjektNr))
            LVI.SubItems.Add(DatumString(OBJ.Datum))
            LVI.SubItems.Add(CRLVRaus(OBJ.ObjektBezeichnung))
            LVI.SubItems.Add(OBJ.Latein)
            LVI.SubItems.Add(CRLVRaus(OBJ.Schnitt))
            LVI.SubItems.Add(CRLVRaus(OBJ.Fixierung))
            LVI.SubItems.Add(CRLVRaus(OBJ.Bearbeitung))
            LVI.SubItems.Add(CRLVRaus(OBJ.Färbung))
            LVI.SubItems.Add(CRLVRaus(OBJ.Eideckung))
            LVI.SubItems.Add(CRLVRaus(OBJ.Bemerkung))
        Next
        Me.ListView1.EndUpdate()
    End Sub

    ''' <summary>
    ''' Builds year.month.day, with month and day padded to two digits, so month 3 and day 5 give
    ''' ".03.05". The year is not padded, which keeps text order equal to date order for four-digit
    ''' years.
    ''' </summary>
    Private Function DatumString(ByVal datum As Date) As String
        Dim SB As New Text.StringBuilder
        With SB
            .Append(datum.Year.ToString)
            .Append(".")
            .Append(datum.Month.ToString.PadLeft(2, "0"))
            .Append(".")
            .Append(datum.Day.ToString.PadLeft(2, "0"))
        End With
        Return SB.ToString
    End Function

    ''' <summary>
    ''' The number is read before the tab switch. Switching tabs runs
    ''' TabControl1_SelectedIndexChanged, which empties ListView1.
    ''' </summary>
    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        Dim Nummer As String = ""
        If (Me.ListView1.SelectedItems IsNot Nothing) AndAlso (ListView1.SelectedItems.Count > 0) Then
            Nummer = Me.ListView1.SelectedItems(0).Text
            If Nummer <> "" Then
                Me.TabControl1.SelectedTab = TabPage1
                obj.GetDataItem(Nummer)
                ZeigeDaten()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Only checks that the folder exists. The names come from obj.Images, not from the folder's
    ''' contents, so each FullName is built as folder plus stored name without checking that the
    ''' file is there.
    ''' </summary>
    Private Sub LadeEinzelBilderNamen(ByVal sPath As String)
        Dim FileDa As Boolean = False
        Pictures = New List(Of cBild)
        ' Expands the short form under PubPicPfad. Replace changes every "\\" in the text, not
        ' only the leading one.
        If sPath.Substring(0, 2) = "\\" Then
            sPath = sPath.Replace("\\", PubPicPfad & "\")
        End If
        ' Drops a trailing backslash so that appending "\" and a name gives a single separator. A
        ' drive root such as "C:\" (length 3) is kept as it is.
        If sPath.EndsWith("\") And sPath.Length > 3 Then sPath = sPath.Substring(0, sPath.Length - 1)
        ListBoxBilder.Items.Clear()

        Dim di As New DirectoryInfo(sPath)
        Dim anzahlBilder As Integer = 0
        If di.Exists Then
            FileDa = True
        Else
            FileDa = False
        End If
        If FileDa = True Then
            Dim _Image As clsImage
            For Each _Image In obj.Images
                Dim cpic As New cBild
                Me.ListBoxBilder.Items.Add(_Image.Picture)
                cpic.ImagesID = _Image.id
                cpic.Name = _Image.Picture
                cpic.FullName = sPath & "\" & _Image.Picture
                cpic.X = _Image.X
                cpic.Y = _Image.Y
                cpic.Objektiv = _Image.Objektiv
                cpic.Kamera = _Image.Kamera
                anzahlBilder = anzahlBilder + 1
                Pictures.Add(cpic)
            Next
            ' The count shown always equals the number of obj.Images entries, because every entry
            ' is added without filtering.
            Me.lblAnzbilderAuswahl.Text = Texte(9) & vbNewLine & anzahlBilder.ToString
            If anzahlBilder > 0 Then
                PnlBilder.Visible = True
                Me.btnBilder.Visible = True
                Me.cbSofortAnzeige.Enabled = True
            Else
                Me.cbSofortAnzeige.Checked = False
                Me.cbSofortAnzeige.Enabled = False
                PnlBilder.Visible = False
                Me.btnBilder.Visible = False
            End If
            Me.tbxPicturePfad.ForeColor = Color.Black
        Else
            ' A missing folder only turns the path red. Pictures stays empty, but the panel and
            ' buttons keep their previous state.
            tbxPicturePfad.ForeColor = Color.Red
        End If
    End Sub

    ''' <summary>
    ''' Collects the image files directly inside the folder, without subfolders, in the order
    ''' GetFiles returns them. Pictures is replaced first, so a missing folder leaves it empty.
    ''' </summary>
    Private Sub LadeBilderNamen(ByVal sPath As String)
        Pictures = New List(Of cBild)
        If sPath.Substring(0, 2) = "\\" Then
            sPath = sPath.Replace("\\", PubPicPfad & "\")
        End If
        If sPath.EndsWith("\") And sPath.Length > 3 Then sPath = sPath.Substring(0, sPath.Length - 1)

        Dim di As New DirectoryInfo(sPath)
        Dim anzahlBilder As Integer = 0
        If di.Exists Then
            Dim fileInfos() As FileInfo = di.GetFiles("*.*")
            anzahlBilder = 0
            For Each fileinfo As FileInfo In fileInfos
                ' The match ignores case, so "A.JPG" and "b.Png" both count. Any other extension
                ' is skipped.
                If fileinfo.FullName.ToLower.EndsWith(".jpg", StringComparison.CurrentCultureIgnoreCase) Or fileinfo.FullName.ToLower.EndsWith(".bmp", StringComparison.CurrentCultureIgnoreCase) _
                              Or fileinfo.FullName.ToLower.EndsWith(".gif", StringComparison.CurrentCultureIgnoreCase) Or fileinfo.FullName.ToLower.EndsWith(".png", StringComparison.CurrentCultureIgnoreCase) Then
                    Dim cpic As New cBild
                    cpic.Name = fileinfo.Name
                    cpic.FullName = fileinfo.FullName
                    anzahlBilder = anzahlBilder + 1
                    Pictures.Add(cpic)
                End If
            Next
            Me.lblAnzbilder.Text = Texte(1) & vbNewLine & anzahlBilder.ToString
            If anzahlBilder > 0 Then
                Me.btnBilder.Visible = True
                Me.PnlBilder.Visible = True
                Me.cbSofortAnzeige.Enabled = True
            Else
                Me.cbSofortAnzeige.Checked = False
                Me.cbSofortAnzeige.Enabled = False
                Me.btnBilder.Visible = False
                PnlBilder.Visible = False
            End If
            Me.tbxPicturePfad.ForeColor = Color.Black
        Else
            tbxPicturePfad.ForeColor = Color.Red
        End If
    End Sub

    ''' <summary>
    ''' Decodes each file in Pictures and stores a preview sized for PictureBox1 in its Bild. The
    ''' stream is closed right after decoding. An exception ends the loop, so pictures after the
    ''' failing one keep no Bild, and only one message is shown.
    ''' </summary>
    Private Sub LadeBilderInKlasse()
        Try
            Dim bmp As Bitmap
            Dim Vorschau As Image
            For Each item As cBild In Pictures
                Using fs As New FileStream(item.FullName, IO.FileMode.Open)
                    bmp = New Bitmap(fs)
                End Using
                Vorschau = AutoSizeImage(bmp, PictureBox1.Width, PictureBox1.Height, False)
                item.Bild = Vorschau
                ' A picture that needs no scaling is its own thumbnail and stays.
                If Vorschau IsNot bmp Then bmp.Dispose()
            Next

        Catch ex As Exception
            MessageBox.Show(Texte(12) & vbNewLine & ex.Message, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Clears all four boxes first, so a short list leaves no leftovers from the previous page. It
    ''' then fills boxes 1 to 4 from Pictures(BildZeiger) onward.
    ''' </summary>
    Private Sub ZeigeBilder()

        Try
            Me.PictureBox1.Image = Nothing
            Me.PictureBox1.Tag = Nothing
            lblP1.Text = ""
            lblP1.Tag = Nothing

            Me.PictureBox2.Image = Nothing
            Me.PictureBox2.Tag = Nothing
            lblP2.Text = ""
            lblP2.Tag = Nothing

            Me.PictureBox3.Image = Nothing
            Me.PictureBox3.Tag = Nothing
            lblP3.Text = ""
            lblP3.Tag = Nothing

            Me.PictureBox4.Image = Nothing
            Me.PictureBox4.Tag = Nothing
            lblP4.Text = ""
            lblP4.Tag = Nothing

            ' The nested checks compare Count, not BildZeiger + n. This holds because
            ' btnRunter_Click keeps BildZeiger at or below Count - 4, and BildZeiger stays 0 when
            ' there are fewer than four pictures.
            If Pictures.Count > 0 Then
                Dim Pic As cBild
                Pic = Pictures(BildZeiger)
                Me.PictureBox1.Image = Pic.Bild
                ' The box Tag holds the cBild that the double-click handlers open, and the label
                ' Tag holds its full path.
                Me.PictureBox1.Tag = Pic
                If Pic.Objektiv <> "" Or Pic.Kamera <> "" Then
                    ToolTip1.SetToolTip(Me.lblP1, Pic.Objektiv & " " & Pic.Kamera)
                Else
                    ToolTip1.SetToolTip(Me.lblP1, "")
                End If
                ' Coordinates appear above the name only when both X and Y are positive.
                If Pic.X > 0 And Pic.Y > 0 Then
                    Me.lblP1.Text = "X: " & Pic.X.ToString & " Y: " & Pic.Y.ToString & vbNewLine & Pic.Name
                Else
                    Me.lblP1.Text = Pic.Name
                End If

                lblP1.Tag = Pic.FullName
                If Pictures.Count > 1 Then
                    Pic = Pictures(BildZeiger + 1)
                    Me.PictureBox2.Image = Pic.Bild
                    Me.PictureBox2.Tag = Pic
                    If Pic.Objektiv <> "" Or Pic.Kamera <> "" Then
                        ToolTip1.SetToolTip(Me.lblP2, Pic.Objektiv & " " & Pic.Kamera)
                    Else
                        ToolTip1.SetToolTip(Me.lblP2, "")
                    End If
                    If Pic.X > 0 And Pic.Y > 0 Then
                        Me.lblP2.Text = "X: " & Pic.X.ToString & " Y: " & Pic.Y.ToString & vbNewLine & Pic.Name
                    Else
                        Me.lblP2.Text = Pic.Name
                    End If
                    lblP2.Tag = Pic.FullName
                    If Pictures.Count > 2 Then
                        Pic = Pictures(BildZeiger + 2)
                        Me.PictureBox3.Image = Pic.Bild
                        Me.PictureBox3.Tag = Pic
                        If Pic.Objektiv <> "" Or Pic.Kamera <> "" Then
                            ToolTip1.SetToolTip(Me.lblP3, Pic.Objektiv & " " & Pic.Kamera)
                        Else
                            ToolTip1.SetToolTip(Me.lblP3, "")
                        End If
                        If Pic.X > 0 And Pic.Y > 0 Then
                            Me.lblP3.Text = "X: " & Pic.X.ToString & " Y: " & Pic.Y.ToString & vbNewLine & Pic.Name
                        Else
                            Me.lblP3.Text = Pic.Name
                        End If
                        lblP3.Tag = Pic.FullName
                        If Pictures.Count > 3 Then
                            Pic = Pictures(BildZeiger + 3)
                            Me.PictureBox4.Image = Pic.Bild
                            Me.PictureBox4.Tag = Pic
                            If Pic.Objektiv <> "" Or Pic.Kamera <> "" Then
                                ToolTip1.SetToolTip(Me.lblP4, Pic.Objektiv & " " & Pic.Kamera)
                            Else
                                ToolTip1.SetToolTip(Me.lblP4, "")
                            End If
                            If Pic.X > 0 And Pic.Y > 0 Then
                                Me.lblP4.Text = "X: " & Pic.X.ToString & " Y: " & Pic.Y.ToString & vbNewLine & Pic.Name
                            Else
                                Me.lblP4.Text = Pic.Name
                            End If
                            lblP4.Tag = Pic.FullName
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(Texte(12) & vbNewLine & ex.Message, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btnBilder_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBilder.Click
        BilderLaden()
    End Sub
    ''' <summary>
    ''' Always starts again at the first page. The button is disabled while every picture is
    ''' decoded, so the loading cannot start twice.
    ''' </summary>
    Private Sub BilderLaden()
        Me.btnBilder.Enabled = False
        BildZeiger = 0
        Cursor.Current = Cursors.WaitCursor
        LadeBilderInKlasse()
        ZeigeBilder()
        Cursor.Current = Cursors.Default
        btnBilder.Enabled = True
    End Sub

    Public Function FakePreviewCallback() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Moves one page of four forward but never past the last full page. Example: with 10 pictures
    ''' and BildZeiger 4, the value 8 is reduced to 6, which shows pictures 6 to 9. With 3 pictures
    ''' the result -1 becomes 0.
    ''' </summary>
    Private Sub btnRunter_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRunter.Click
        BildZeiger = BildZeiger + 4
        If BildZeiger > Pictures.Count - 4 Then
            BildZeiger = Pictures.Count - 4
            If BildZeiger < 0 Then BildZeiger = 0
        End If
        ZeigeBilder()
    End Sub

    ''' <summary>
    ''' Moves one page back. The value stops at 0, so the first page always shows pictures 0 to 3.
    ''' </summary>
    Private Sub btnRauf_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRauf.Click
        BildZeiger = BildZeiger - 4
        If BildZeiger < 0 Then BildZeiger = 0
        ZeigeBilder()
    End Sub

    ''' <summary>
    ''' ZeigeBilder fills the box Tag with the cBild shown in it, and clears it when the box is
    ''' empty.
    ''' </summary>
    Private Sub PictureBox1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.DoubleClick
        Dim Pic As cBild = PictureBox1.Tag
        ' An empty box carries no cBild.
        If Not IsNothing(Pic) Then StarteBildbearbeitung(Pic.FullName)
    End Sub

    Private Sub PictureBox2_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox2.DoubleClick
        Dim Pic As cBild = PictureBox2.Tag
        ' An empty box carries no cBild.
        If Not IsNothing(Pic) Then StarteBildbearbeitung(Pic.FullName)
    End Sub

    Private Sub PictureBox3_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox3.DoubleClick
        Dim Pic As cBild = PictureBox3.Tag
        ' An empty box carries no cBild.
        If Not IsNothing(Pic) Then StarteBildbearbeitung(Pic.FullName)
    End Sub

    Private Sub PictureBox4_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox4.DoubleClick
        Dim Pic As cBild = PictureBox4.Tag
        ' An empty box carries no cBild.
        If Not IsNothing(Pic) Then StarteBildbearbeitung(Pic.FullName)
    End Sub

    ''' <summary>
    ''' Opens the picture with the program the system has assigned to it. On Unix the start info is
    ''' replaced by xdg-open with the full path in quotes, so paths with spaces stay one argument.
    ''' </summary>
    Private Sub StarteBildbearbeitung(ByVal Name As String)
        Try
            Dim process As New System.Diagnostics.Process()
            process.StartInfo.FileName = IO.Path.GetFullPath(Name)
            ' Mono unter Linux öffnet Dateien nur über xdg-open mit dem zugeordneten Programm
            If Environment.OSVersion.Platform = PlatformID.Unix Then process.StartInfo = New ProcessStartInfo("xdg-open", """" & process.StartInfo.FileName & """")
            process.Start()
            ' Dispose releases only this Process object, and the started program keeps running.
            process.Dispose()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Gives the form a fresh object and an empty number while the other fields keep their text, so
    ''' they serve as a template for the copy. In the checking numbering mode the focus moves to
    ''' tbxErzwingen.
    ''' </summary>
    Private Sub btnNeuCopy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNeuCopy.Click
        If IsNothing(obj) = False Then
            Me.tbxObjektNr.Text = ""
            obj = New clsObjekt
            If pp.Nummernkreis = nummernkreise.Kreis_Prüfen Then Me.tbxErzwingen.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Clicking the same column again flips the order, and a new column starts ascending. Setting
    ''' ListViewItemSorter sorts the list at once, and EnsureVisible then scrolls the selected row
    ''' back into view.
    ''' </summary>
    Private Sub ListView1_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick
        If (e.Column = sort_column) Then
            If (sort_order = SortOrder.Ascending) Then
                sort_order = SortOrder.Descending
            Else
                sort_order = SortOrder.Ascending
            End If
        Else
            sort_order = SortOrder.Ascending
        End If
        sort_column = e.Column
        With Me.ListView1
            .ListViewItemSorter = New CompareColumn(sort_order, sort_column)
            If .SelectedItems.Count > 0 Then
                .EnsureVisible(Me.ListView1.SelectedIndices(0))
            End If
        End With
    End Sub

    ''' <summary>
    ''' Ctrl+Alt+L passes the form and the current screen mouse position to Mu.ViewFormControl.
    ''' </summary>
    Private Sub Frm_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.Alt = True And e.Control = True Then
            Select Case e.KeyCode
                Case Keys.L
                    Mu.ViewFormControl(Me, Windows.Forms.Control.MousePosition.X, Windows.Forms.Control.MousePosition.Y)
            End Select
        End If
    End Sub

    Private Sub FrmMikroskopieDatenbank_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        FlexScreen.ControlsReplace(Me)
    End Sub

    ''' <summary>
    ''' Stores the chosen language's number in the INI file. Nothing else on the form is changed
    ''' here.
    ''' </summary>
    Private Sub cbSprache_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbSprache.SelectedIndexChanged
        If cbSprache.SelectedItem IsNot Nothing Then
            Dim Sp As String = cbSprache.SelectedItem.ToString
            Dim i As Integer = pp.Sprachen.GetNummer(Sp)
            Fl.INISetValue(PubIniDateiName, "Sprache", "Sprachnummer", i.ToString)
        End If
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Each of these four buttons loads one named text category into ctexte and lists it. Later
    ''' saves, deletes and new entries then act on that category.
    ''' </summary>
    Private Sub btnSchnitt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSchnitt.Click
        ctexte = New clsTexteCol("Schnitttext")
        ZeigTextListe()
    End Sub

    Private Sub btnfärben_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnfärben.Click
        ctexte = New clsTexteCol("Färbetext")
        ZeigTextListe()
    End Sub

    Private Sub btnFixierung_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFixierung.Click
        ctexte = New clsTexteCol("Fixiertext")
        ZeigTextListe()
    End Sub

    Private Sub btnEindecken_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEindecken.Click
        ctexte = New clsTexteCol("Eindecktext")
        ZeigTextListe()
    End Sub

    ''' <summary>
    ''' Each row's Tag holds its clsTexte, which lvTexte_Click hands to the editor.
    ''' </summary>
    Private Sub ZeigTextListe()
        Me.lvTexte.BeginUpdate()
        Me.lvTexte.Items.Clear()
        Dim _text As clsTexte
        Dim _lvi As ListViewItem
        For Each _text In ctexte
            _lvi = Me.lvTexte.Items.Add(_text.ToString)
            _lvi.Tag = _text
        Next
        lvTexte.EndUpdate()
    End Sub

    ''' <summary>
    ''' Puts the clicked entry into the editor. tbxTexte.Tag then marks which entry a later save or
    ''' delete acts on.
    ''' </summary>
    Private Sub lvTexte_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvTexte.Click
        If Me.lvTexte.SelectedItems IsNot Nothing Then
            If Me.lvTexte.SelectedItems.Count > 0 Then
                If Not IsNothing(lvTexte.SelectedItems(0).Tag) Then
                    ctext = lvTexte.SelectedItems(0).Tag
                    tbxTexte.Text = ctext.Text
                    tbxTexte.Tag = ctext
                    tbxTexte.Enabled = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' The editor is disabled even when nothing is saved. A blank text is never saved, and then the
    ''' entry stays in Tag with its text still in the box. After a save, Refrech reloads the
    ''' category so the rebuilt list shows the stored state.
    ''' </summary>
    Private Sub btnTextSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTextSave.Click
        tbxTexte.Enabled = False
        If Not IsNothing(tbxTexte.Tag) Then
            If Me.tbxTexte.Text.Trim <> "" Then
                ctext = tbxTexte.Tag
                ctext.Text = tbxTexte.Text
                ctext.Save()
                ctexte.Refrech()
                tbxTexte.Text = ""
                tbxTexte.Tag = Nothing
                ZeigTextListe()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Deletes the entry held in the editor, then reloads the category and rebuilds the list. The
    ''' editor is emptied, so no entry stays selected for a further action.
    ''' </summary>
    Private Sub btnTextdelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTextdelete.Click
        tbxTexte.Enabled = False
        If Not IsNothing(tbxTexte.Tag) Then
            ctext = tbxTexte.Tag
            ctext.delete()
            ctexte.Refrech()
            tbxTexte.Text = ""
            tbxTexte.Tag = Nothing
            ZeigTextListe()
        End If
    End Sub

    Private Sub btnNeuerText_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNeuerText.Click
        ' Does nothing until a button has loaded a list. AddNew adds to whichever list the last
        ' button loaded into ctexte.
        If Not IsNothing(ctexte) Then
            tbxTexte.Text = ""
            tbxTexte.Tag = Nothing
            ctext = ctexte.AddNew
            tbxTexte.Tag = ctext
            tbxTexte.Enabled = True
            tbxTexte.Focus()
        End If
    End Sub

    Private Sub dtpAbDatum_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ListeLaden()
    End Sub

    ''' <summary>
    ''' Switching between radio buttons raises CheckedChanged on both the old and the new one, so
    ''' ListeLaden runs twice. Only the call that comes after the new button is checked applies the
    ''' new filter.
    ''' </summary>
    Private Sub rbMonat_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbMonat.CheckedChanged
        ListeLaden()
    End Sub

    Private Sub rbJahr_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbJahr.CheckedChanged
        ListeLaden()
    End Sub

    Private Sub rbAlle_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbAlle.CheckedChanged
        ListeLaden()
    End Sub

    ''' <summary>
    ''' Enables manual picking of single pictures. Unchecking it empties the list box and its count
    ''' label, but Pictures itself is left as it is.
    ''' </summary>
    Private Sub cbxEinzelbilder_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxEinzelbilder.CheckedChanged
        If cbxEinzelbilder.Checked Then
            Me.ListBoxBilder.Enabled = True
            Me.btnBildAdd.Enabled = True
            Me.btnBildListNew.Enabled = True
        Else
            Me.ListBoxBilder.Items.Clear()
            Me.lblAnzbilderAuswahl.Text = ""
            Me.ListBoxBilder.Enabled = False
            Me.btnBildAdd.Enabled = False
            Me.btnBildListNew.Enabled = False
        End If
    End Sub

    Private Sub btnBildAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBildAdd.Click
        Dim Filefilter As String = Texte(8) & " (*.BMP;*.JPG;*.GIF;*.PNG)|*.BMP;*.JPG;*.GIF;*.PNG;*.bmp;*.jpg;*.gif;*.png|" & Texte(3) & "(*.*)|*.*"
        Dim Bildpath As String = ""
        If pp.PicturesIntern = True Then
            If tbxPicturePfad.Text <> "" Then
                ' Expands a "\\" short form under PubPicPfad. Text without "\\" is used as it
                ' stands.
                Bildpath = tbxPicturePfad.Text.Replace("\\", PubPicPfad & "\")
            Else
                Bildpath = PubPicPfad
            End If
        Else
            If tbxPicturePfad.Text <> "" Then
                Bildpath = tbxPicturePfad.Text
            Else
                Bildpath = pp.Path
            End If
        End If
        OpenFileDialog1.InitialDirectory = Bildpath
        OpenFileDialog1.Filter = Filefilter
        OpenFileDialog1.Multiselect = True
        OpenFileDialog1.RestoreDirectory = True
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ListBoxBilder.BeginUpdate()
            Dim pos As Integer = -1
            Dim filename As String
            ' Each chosen path is split at its last backslash into folder and file name. In
            ' internal mode the folder is then shortened to the "\\" form.
            For Each filepathname As String In OpenFileDialog1.FileNames
                filepathname = filepathname.Replace(IO.Path.DirectorySeparatorChar, "\"c)
                pos = filepathname.LastIndexOf("\")
                filename = filepathname.Substring(pos + 1)
                Bildpath = filepathname.Substring(0, pos)
                ' A folder outside the picture root keeps its full path, as in btnPfadsuche_Click.
                If pp.PicturesIntern = True And Bildpath.IndexOf("\PICTURES") >= 0 Then
                    Dim startindex As Integer = Bildpath.IndexOf("\PICTURES")
                    If Bildpath.Length > (startindex + 9) Then
                        startindex = startindex + 1
                        Bildpath = "\\" & Bildpath.Substring(startindex + 9)
                    Else
                        Bildpath = "\\" & Bildpath.Substring(startindex + 9)
                    End If
                End If
                ' The first picked file sets the folder when none is set yet. Every file must come
                ' from that folder, because a cBild is later rebuilt from the folder plus its
                ' name. Example: with "\\Algen" set, a file from PICTURES\Moose gives "\\Moose"
                ' and only triggers the message.
                If tbxPicturePfad.Text = "" Then
                    tbxPicturePfad.Text = Bildpath
                End If
                If Me.tbxPicturePfad.Text = Bildpath Then
                    ' FindString matches the start of an item and ignores case. A name already
                    ' listed, even with different case, is therefore not added to the list box or
                    ' to Pictures again.
                    If Me.ListBoxBilder.FindString(filename) = -1 Then
                        Me.ListBoxBilder.Items.Add(filepathname.Substring(pos + 1))
                        Dim newbild As New cBild
                        newbild.Name = filepathname.Substring(pos + 1)
                        newbild.FullName = filepathname
                        Pictures.Add(newbild)
                    End If
                Else
                    MessageBox.Show(Texte(10), Texte(6), MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            Next
            ListBoxBilder.EndUpdate()
        End If
        ' The count and panel state follow the list box, whether or not the dialog was confirmed.
        If ListBoxBilder.Items.Count > 0 Then
            Me.lblAnzbilderAuswahl.Text = Texte(9) & vbNewLine & ListBoxBilder.Items.Count.ToString
            Me.PnlBilder.Visible = True
            Me.btnBilder.Visible = True
            Me.cbSofortAnzeige.Enabled = True
        Else
            Me.cbSofortAnzeige.Checked = False
            Me.cbSofortAnzeige.Enabled = False
            Me.lblAnzbilderAuswahl.Text = ""
            Me.btnBilder.Visible = False
            Me.PnlBilder.Visible = False
        End If
    End Sub

End Class
