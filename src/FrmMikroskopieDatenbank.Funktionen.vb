' Event handlers and helpers of the microscopy database form for six areas: choosing picture
' files, the numbering mode, searching, printing the form page, exporting records to a delimited
' file, and managing the links of the current object. Picture selection fills both the list box
' and the Pictures list, and the double-click handler searches that list by file name. The
' picture-folder flag and the numbering mode are skipped while NoEvents is set; these and the
' search settings are written to the INI file through Fl. A search stores its WHERE clause in
' WhereTeil, and the export later combines it with SelectTeil and FromTeil, so the export covers
' the rows of the last search. The link handlers share AktivesLinkObjekt, which decides whether a
' save creates a new link or updates the one loaded into the editor.
Imports System.Data
Imports System.Data.OleDb
Partial Public Class FrmMikroskopieDatenbank
    Inherits System.Windows.Forms.Form

#Region "Funktionen"
#Region "BILDER"

    ''' <summary>
    ''' Lets the user pick one or more pictures, starting in the stored picture folder. A confirmed
    ''' choice replaces the four previews, the list box and Pictures as a whole, while a cancelled
    ''' dialog keeps the earlier list and only refreshes the panel visibility at the end.
    ''' </summary>
    Private Sub btnBildListNew_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBildListNew.Click
        Dim FilterString As String = Texte(8) & " (*.BMP;*.JPG;*.GIF;*.PNG)|*.BMP;*.JPG;*.GIF;*.PNG;*.bmp;*.jpg;*.gif;*.png|" & Texte(3) & "(*.*)|*.*"
        Dim InitDir As String = ""
        ' With internal pictures the start folder comes from the stored relative path or the
        ' picture root; otherwise it comes from the stored absolute path or pp.Path.
        If pp.PicturesIntern = True Then
            If tbxPicturePfad.Text <> "" Then
                ' A stored path beginning with "\\" is relative to the picture root, so the marker
                ' is replaced by PubPicPfad and "\" before it is used as the start folder.
                InitDir = tbxPicturePfad.Text.Replace("\\", PubPicPfad & "\")
            Else
                InitDir = PubPicPfad
            End If
        Else
            If tbxPicturePfad.Text <> "" Then
                InitDir = tbxPicturePfad.Text
            Else
                InitDir = pp.Path
            End If
        End If
        OpenFileDialog1.InitialDirectory = InitDir
        OpenFileDialog1.Filter = FilterString
        OpenFileDialog1.Multiselect = True
        OpenFileDialog1.RestoreDirectory = True
        If (OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            ' Clears all four previews with their tags, so no image from the previous selection
            ' stays tied to the new list.
            PictureBox1.Image = Nothing
            PictureBox1.Tag = Nothing
            lblP1.Text = ""
            lblP1.Tag = Nothing
            PictureBox2.Image = Nothing
            PictureBox2.Tag = Nothing
            lblP2.Text = ""
            lblP2.Tag = Nothing
            PictureBox3.Image = Nothing
            PictureBox3.Tag = Nothing
            lblP3.Text = ""
            lblP3.Tag = Nothing
            PictureBox4.Image = Nothing
            PictureBox4.Tag = Nothing
            lblP4.Text = ""
            lblP4.Tag = Nothing
            Pictures = New List(Of cBild)
            ListBoxBilder.BeginUpdate()
            ListBoxBilder.Items.Clear()
            Dim index As Integer = -1
            Dim newBild As cBild
            Dim Pos As Integer
            ' tbxPicturePfad is overwritten for each file, so it ends with the folder of the last
            ' one, converted below when it lies under the picture root.
            For Each Name As String In OpenFileDialog1.FileNames
                Name = Name.Replace(IO.Path.DirectorySeparatorChar, "\"c)
                index = Name.LastIndexOf("\")
                ListBoxBilder.Items.Add(Name.Substring(index + 1))

                InitDir = Name.Substring(0, index)
                ' The match on "\PICTURES" is case-sensitive, so a folder written in other case
                ' keeps its full path.
                If pp.PicturesIntern And InitDir.IndexOf("\PICTURES") >= 0 Then
                    ' Converts the folder to a path relative to the picture root by cutting at
                    ' "\PICTURES" (9 characters). Example: "C:\Data\PICTURES\Moos" gives Pos 7;
                    ' the length 21 exceeds 16, so the cut starts at 17 and the result is
                    ' "\\Moos". The folder PICTURES itself becomes "\\". A folder outside the
                    ' picture root keeps its full path.
                    Pos = InitDir.IndexOf("\PICTURES")
                    If InitDir.Length > Pos + 9 Then
                        Pos += 1
                        InitDir = "\\" & InitDir.Substring(Pos + 9)
                    Else
                        InitDir = "\\" & InitDir.Substring(Pos + 9)
                    End If
                End If
                tbxPicturePfad.Text = InitDir

                ' Each cBild keeps the bare name shown in the list and the full path used to open
                ' it.
                newBild = New cBild
                newBild.Name = Name.Substring(index + 1)
                newBild.FullName = Name
                Pictures.Add(newBild)
            Next
            ListBoxBilder.EndUpdate()
        End If
        ' This also runs after a cancelled dialog, so the panel and buttons follow whatever the
        ' list holds. With no pictures, the immediate-display option is unchecked and disabled.
        If ListBoxBilder.Items.Count > 0 Then
            lblAnzbilderAuswahl.Text = Texte(9) & vbCrLf & ListBoxBilder.Items.Count.ToString
            PnlBilder.Visible = True
            btnBilder.Visible = True
            cbSofortAnzeige.Enabled = True
        Else
            cbSofortAnzeige.Checked = False
            cbSofortAnzeige.Enabled = False
            lblAnzbilderAuswahl.Text = ""
            PnlBilder.Visible = False
            btnBilder.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Below Kreis_Prüfen, only digits and Backspace are accepted, and any other key is marked
    ''' handled so it never reaches the box. And binds tighter than Or, so the test reads as digit
    ''' or Backspace. At Kreis_Prüfen or above, every key passes.
    ''' </summary>
    Private Sub tbxErzwingen_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tbxErzwingen.KeyPress
        If pp.Nummernkreis >= nummernkreise.Kreis_Prüfen Then Exit Sub
        If (e.KeyChar >= "0" And e.KeyChar <= "9" Or e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Back)) Then Exit Sub
        e.Handled = True
    End Sub

    ''' <summary>
    ''' While NoEvents is set, the checkbox change is neither applied to pp nor written to the INI
    ''' section "Pictures".
    ''' </summary>
    Private Sub cbxBilderOrdner_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxBilderOrdner.CheckedChanged
        If NoEvents Then Exit Sub
        pp.PicturesIntern = cbxBilderOrdner.Checked
        Fl.INISetBoolValue(PubIniDateiName, "Pictures", "Intern", pp.PicturesIntern)
    End Sub

    ''' <summary>
    ''' Looks up the double-clicked name in Pictures to get the full path. The loop does not stop
    ''' early, so with equal names the last match wins. Nothing happens when nothing is selected or
    ''' no entry matches.
    ''' </summary>
    Private Sub ListBoxBilder_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBoxBilder.DoubleClick
        Dim Name As String = ""
        Dim FullName As String = ""
        If Not ListBoxBilder.SelectedItems Is Nothing Then
            If ListBoxBilder.SelectedItems.Count > 0 Then
                Name = ListBoxBilder.SelectedItems(0).ToString
                If Name <> "" Then
                    For Each Bild As cBild In Pictures
                        If Bild.Name = Name Then
                            FullName = Bild.FullName
                        End If
                    Next
                End If
            End If
        End If
        If FullName <> "" Then
            StarteBildbearbeitung(FullName)
        End If
    End Sub

#End Region

#Region "Speichermodus"

    ''' <summary>
    ''' When one radio button replaces another, both raise CheckedChanged. Each call reads the
    ''' current state, so the same value is stored twice.
    ''' </summary>
    Private Sub rbFrei_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbFrei.CheckedChanged
        SaveSpeichermodus()
    End Sub
    Private Sub rbDate_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbDate.CheckedChanged
        SaveSpeichermodus()
    End Sub
    Private Sub rbLdNum_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbLdNum.CheckedChanged
        SaveSpeichermodus()
    End Sub

    ''' <summary>
    ''' Maps the radio buttons to the numbering mode: free entry gives Kreis_Prüfen, date gives 1
    ''' and running number gives 0. The value is written to the INI even when no button is checked,
    ''' in which case the previous mode is kept.
    ''' </summary>
    Private Sub SaveSpeichermodus()
        If NoEvents Then Exit Sub
        Select Case True
            Case rbFrei.Checked = True
                pp.Nummernkreis = nummernkreise.Kreis_Prüfen
            Case rbDate.Checked = True
                pp.Nummernkreis = 1
            Case rbLdNum.Checked = True
                pp.Nummernkreis = 0
        End Select
        Fl.INISetValue(PubIniDateiName, "Nummernkreis", "Nummer", pp.Nummernkreis.ToString)
    End Sub

    ''' <summary>
    ''' Reverse of SaveSpeichermodus; a mode other than 0, 1 or Kreis_Prüfen leaves the radio
    ''' buttons unchanged. Checking a button here raises CheckedChanged, which saves again unless
    ''' NoEvents is set.
    ''' </summary>
    Private Sub SetzeSpeichermodus()
        Select Case pp.Nummernkreis
            Case 0
                rbLdNum.Checked = True
            Case 1
                rbDate.Checked = True
            Case nummernkreise.Kreis_Prüfen
                rbFrei.Checked = True
        End Select
    End Sub

#End Region

#Region "Suche"

    ''' <summary>
    ''' The button is disabled while the search runs, and blank text does nothing. Depending on the
    ''' checkbox, the field index and text are either stored for the next start or reset to 0 and
    ''' empty.
    ''' </summary>
    Private Sub btnSuche_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSuche.Click
        btnSuche.Enabled = False
        If tbxSuchtext.Text.Trim <> "" Then
            If cbxSucheSpeichern.Checked Then
                pp.SearchSave = True
                pp.SearchIndex = cbFelder.SelectedIndex
                pp.SearchText = tbxSuchtext.Text.Trim
                Fl.INISetBoolValue(PubIniDateiName, "Search", "Save", pp.SearchSave)
                Fl.INISetValue(PubIniDateiName, "Search", "Index", pp.SearchIndex.ToString)
                Fl.INISetValue(PubIniDateiName, "Search", "Text", pp.SearchText)
            Else
                pp.SearchSave = False
                pp.SearchIndex = 0
                pp.SearchText = ""
                Fl.INISetBoolValue(PubIniDateiName, "Search", "Save", pp.SearchSave)
                Fl.INISetValue(PubIniDateiName, "Search", "Index", pp.SearchIndex.ToString)
                Fl.INISetValue(PubIniDateiName, "Search", "Text", pp.SearchText)
            End If
            Suchen()
        End If
        btnSuche.Enabled = True
    End Sub

    ''' <summary>
    ''' sucht blocks re-entry while a search is already running.
    ''' </summary>
    Private Sub Suchen()
        If sucht = True Then Exit Sub
        sucht = True
        ' Every pattern is the trimmed text followed by "%", so the search matches values that
        ' start with it. Example: "Moos" searches Like "Moos%", which matches "Moosblatt" but not
        ' "Torfmoos".
        If tbxSuchtext.Text.Trim <> "" Then
            System.Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor
            Dim Selectfeld As String = ""
            Dim Sb As New System.Text.StringBuilder(255)
            Dim Suchtext As String = tbxSuchtext.Text.Trim
            ' Index 9 combines all nine fields with OR, so a record matches when any field starts
            ' with the text; indexes 0 to 8 each pick a single field.
            If cbFelder.SelectedIndex = 9 Then
                Sb.Append(pp.ConDB.ImplantSQL(" WHERE ObjektNr Like {$}", Suchtext & "%"))
                Sb.Append(pp.ConDB.ImplantSQL(" OR ObjektBezeichnung Like {$}", Suchtext & "%"))
                Sb.Append(pp.ConDB.ImplantSQL(" OR Latein Like {$}", Suchtext & "%"))
                Sb.Append(pp.ConDB.ImplantSQL(" OR Schnitt Like {$}", Suchtext & "%"))
                Sb.Append(pp.ConDB.ImplantSQL(" OR Fixierung Like {$}", Suchtext & "%"))
                Sb.Append(pp.ConDB.ImplantSQL(" OR Bearbeitung Like {$}", Suchtext & "%"))
                Sb.Append(pp.ConDB.ImplantSQL(" OR Färbung Like {$}", Suchtext & "%"))
                Sb.Append(pp.ConDB.ImplantSQL(" OR Eideckung Like {$}", Suchtext & "%"))
                Sb.Append(pp.ConDB.ImplantSQL(" OR Bemerkung Like {$}", Suchtext & "%"))
                WhereTeil = Sb.ToString
            Else
                Select Case cbFelder.SelectedIndex
                    Case 0
                        Selectfeld = "ObjektNr"
                    Case 1
                        Selectfeld = "ObjektBezeichnung"
                    Case 2
                        Selectfeld = "Latein"
                    Case 3
                        Selectfeld = "Schnitt"
                    Case 4
                        Selectfeld = "Fixierung"
                    Case 5
                        Selectfeld = "Bearbeitung"
                    Case 6
                        Selectfeld = "Färbung"
                    Case 7
                        Selectfeld = "Eideckung"
                    Case 8
                        Selectfeld = "Bemerkung"
                End Select
                ' WhereTeil is kept for the export query in ExportSchreiben.
                WhereTeil = pp.ConDB.ImplantSQL(" WHERE " & Selectfeld & " Like {$}", Suchtext & "%")
                Sb.Append(WhereTeil)
            End If
            ' objCol runs the query with the WHERE part, and the list view is rebuilt from its
            ' result.
            objCol.Suche(Sb.ToString)
            ZeigeListview(objCol)
            System.Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default
        End If
        sucht = False
    End Sub

    ''' <summary>
    ''' Replaces CR LF first and then lone LF with a space. The order matters, because replacing LF
    ''' first would leave the CR of each pair behind. Example: "a" CR LF "b" LF "c" becomes "a b c".
    ''' A lone CR is kept.
    ''' </summary>
    Private Function CRLVRaus(ByVal T As String) As String
        Return T.Replace(vbCrLf, " ").Replace(vbLf, " ")
    End Function

    ''' <summary>
    ''' Enter searches at once without storing the search settings, unlike the button. Square
    ''' brackets are swallowed because LIKE can read them as a character set.
    ''' </summary>
    Private Sub tbxSuchtext_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tbxSuchtext.KeyPress
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Enter) Then
            e.Handled = True
            Suchen()
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
        End If
    End Sub

#End Region

#Region "Drucken"

    ''' <summary>
    ''' Hides the action and navigation buttons so they are missing from the screenshot that
    ''' Druck_PrintPage prints, then prints a landscape page on the default printer.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Dim Druck As New Printing.PrintDocument
        Try
            btnPrint.Visible = False
            btnClose.Visible = False
            btnDelete.Visible = False
            btnNew.Visible = False
            btnNeuCopy.Visible = False
            btnSave.Visible = False
            btnPos1.Visible = False
            btnLast.Visible = False
            btnNext.Visible = False
            btnEnd.Visible = False
            Druck.DefaultPageSettings.Landscape = True

            ' The handler is attached to this document only, which is disposed in Finally.
            AddHandler Druck.PrintPage, AddressOf Druck_PrintPage

            Druck.Print()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            'CleanUp, also after a failed print
            Druck.Dispose()
            btnClose.Visible = True
            btnPrint.Visible = True
            btnDelete.Visible = True
            btnNew.Visible = True
            btnNeuCopy.Visible = True
            btnSave.Visible = True
            btnPos1.Visible = True
            btnLast.Visible = True
            btnNext.Visible = True
            btnEnd.Visible = True
        End Try
    End Sub
    ''' <summary>
    ''' Draws a screenshot of TabPage1 at 10,10. HasMorePages stays False, so the document has one
    ''' page. Any failure is swallowed and leaves the page empty.
    ''' </summary>
    Private Sub Druck_PrintPage(ByVal sender As Object, ByVal e As Printing.PrintPageEventArgs)
        Try
            Dim bm As Image = Fl.Screenshot(TabPage1)
            e.Graphics.DrawImage(bm, New Point(10, 10))
            bm.Dispose()
        Catch
        End Try
    End Sub
#End Region

#Region "Export"

    ''' <summary>
    ''' Every control in gbSelect is cast to CheckBox, so the group box must hold checkboxes only;
    ''' any other control raises an InvalidCastException.
    ''' </summary>
    Private Sub btnAlle_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAlle.Click
        For Each chk As CheckBox In gbSelect.Controls
            chk.Checked = True
        Next
    End Sub

    Private Sub btnKeine_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnKeine.Click
        For Each chk As CheckBox In gbSelect.Controls
            chk.Checked = False
        Next
    End Sub

    ''' <summary>
    ''' Builds the column list first; with no checked column, an error is shown at the group box and
    ''' no file is written. Refresh paints the status text before the export blocks the form.
    ''' </summary>
    Private Sub btmFertig_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btmFertig.Click
        SelectTeil = CreateSelectString()
        If SelectTeil = "" Then
            ErrorProvider1.SetError(gbSelect, Texte(15))
            Exit Sub
        End If
        ErrorProvider1.SetError(gbSelect, "")
        lblEndText.Text = Texte(16)
        lblEndText.ForeColor = Color.Blue
        lblEndText.Visible = True
        Refresh()
        ExportSchreiben()
    End Sub

    ''' <summary>
    ''' Prefixes each checked column name, taken from the checkbox Tag, with the table name and then
    ''' drops the leading comma. Example: table "T" with ObjektNr and Latein checked gives
    ''' "T.ObjektNr, T.Latein". The order of gbSelect.Controls sets the column order, which the
    ''' headline also follows.
    ''' </summary>
    Private Function CreateSelectString() As String
        Dim Str As Text.StringBuilder = New Text.StringBuilder
        For Each chk As CheckBox In gbSelect.Controls
            If chk.Checked = True Then
                Str.Append(", " & FromTeil.Trim & "." & chk.Tag.ToString)
            End If
        Next
        If Str.Length > 2 Then
            Return Str.ToString.Substring(2)
        Else
            Return ""
        End If
    End Function

    ''' <summary>
    ''' Asks for the target file, runs SELECT SelectTeil FROM FromTeil with the last WhereTeil
    ''' ordered by Datum, and writes one line per record. CSV uses ";" with values in double quotes,
    ''' and text uses a tab with no quotes.
    ''' </summary>
    Private Sub ExportSchreiben()
        Dim SQL As String = ""
        Dim tmpString As String
        Dim i As Integer, j As Integer
        Dim Spalte As Integer
        Dim OEDR As OleDbDataReader
        Dim SWriter As System.IO.StreamWriter = Nothing
        Dim MyFStream As System.IO.FileStream

        Dim DateiName As String = ""
        Dim Anführung As String = ""
        Dim filter As String = ""

        If rbCSV.Checked Then
            filter = "csv files (*.csv)|*.csv|All files (*.*)|*.*"
            Delimiter = ";"
            Anführung = """"
        ElseIf rbText.Checked Then
            filter = "txt files (*.txt)|*.txt|All files (*.*)|*.*"
            Delimiter = ControlChars.Tab
            Anführung = ""
        End If
        SaveFileDialog1.Filter = filter
        SaveFileDialog1.FilterIndex = 1
        SaveFileDialog1.RestoreDirectory = True
        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            DateiName = SaveFileDialog1.FileName
        End If
        ' Cancelling the dialog leaves DateiName empty and ends here, before any query runs.
        If DateiName = "" Then Exit Sub

        ' WhereTeil is set by the last search, so the export covers the same rows as
        ' that search.
        SQL = "SELECT " & SelectTeil & " FROM " & FromTeil
        If WhereTeil <> "" Then
            SQL = SQL & WhereTeil
        End If
        ' Sorting is by Datum, so that column must exist in FromTeil even when it is not exported.
        SQL = SQL & " ORDER BY Datum;"
        OEDR = pp.ConDB.ReaderRead(SQL)
        ' j is the last column index; both the headline and the data rows put the delimiter after
        ' every column except this one.
        j = OEDR.FieldCount - 1
        i = 0
        Try
            ' FileMode.Create overwrites an existing file. If the file cannot be opened, the
            ' reader is closed and the save error is shown.
            MyFStream = New System.IO.FileStream(DateiName, System.IO.FileMode.Create, IO.FileAccess.Write, IO.FileShare.None)
        Catch
            pp.ConDB.ReaderClos(OEDR)
            lblEndText.Text = Texte(14) 'Fehler beim Speichern
            lblEndText.ForeColor = Color.Red
            lblEndText.Visible = True
            Exit Sub
        End Try
        Try
            ' Unicode writes UTF-16 little endian. UTF8 through StreamWriter starts the file with
            ' a byte order mark. ASCII turns characters above 127 into "?".
            Dim Mode As System.Text.Encoding = System.Text.Encoding.Unicode
            If rbAscii.Checked Then
                Mode = System.Text.Encoding.ASCII
            ElseIf rbUtf8.Checked Then
                Mode = System.Text.Encoding.UTF8
            End If
            SWriter = New System.IO.StreamWriter(MyFStream, Mode)

            ' The headline uses the checkbox captions in the same order as the columns. Comparing
            ' tmpCounter against j leaves out the trailing delimiter as long as the number of
            ' checked boxes equals the field count.
            If cbHealine.Checked Then
                Dim tmpCounter As Integer = 0
                For Each chk As CheckBox In gbSelect.Controls
                    If chk.Checked = True Then
                        tmpString = chk.Text

                        If Anführung <> "" Then
                            tmpString = tmpString.Replace(Anführung, "")
                        End If
                        tmpString = tmpString.Replace(Delimiter, " ")
                        tmpString = Anführung & tmpString & Anführung
                        SWriter.Write(tmpString)
                        If tmpCounter <> j Then
                            SWriter.Write(Delimiter)
                        End If
                        tmpCounter += 1
                    End If
                Next
                SWriter.Write(vbCrLf)
            End If

            While OEDR.Read
                i += 1
                ' Flushing every 100 rows keeps the rows written so far on disk if the export
                ' fails later.
                If i Mod 100 = 0 Then SWriter.Flush() 'Sofort speichern
                For Spalte = 0 To j
                    tmpString = pp.ConDB.GetValue(Spalte, OEDR)
                    ' The same replacement as in the list: CR LF pairs and the lone LF that the text
                    ' boxes write under Mono.
                    If cbUmruch.Checked Then
                        tmpString = CRLVRaus(tmpString)
                    End If

                    ' Quotes are removed rather than doubled, and the delimiter is replaced by a
                    ' space, so no value can end its field early or split into two. Example for
                    ' CSV: say "hi"; ok becomes "say hi  ok" with two spaces.
                    If Anführung <> "" Then
                        tmpString = tmpString.Replace(Anführung, "")
                    End If
                    tmpString = tmpString.Replace(Delimiter, " ")
                    tmpString = Anführung & tmpString & Anführung
                    SWriter.Write(tmpString)
                    If Spalte <> j Then
                        SWriter.Write(Delimiter)
                    End If
                Next
                SWriter.Write(vbCrLf)
            End While

            pp.ConDB.ReaderClos(OEDR)

            SWriter.Close()
            MyFStream.Close()

            lblEndText.Text = Texte(13) 'Texte, Datei wurde erstellt.
            lblEndText.ForeColor = Color.Green
            lblEndText.Visible = True

        Catch
            pp.ConDB.ReaderClos(OEDR)

            If SWriter IsNot Nothing Then
                SWriter.Close()
            End If
            If MyFStream IsNot Nothing Then
                MyFStream.Close()
            End If
            lblEndText.Text = Texte(17)
            lblEndText.ForeColor = Color.Red
            lblEndText.Visible = True
        End Try
    End Sub

    ''' <summary>
    ''' Choosing CSV switches the encoding to UTF-8; other formats keep the current choice.
    ''' </summary>
    Private Sub rbCSV_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbCSV.CheckedChanged
        If rbCSV.Checked Then
            rbUtf8.Checked = True
        End If
    End Sub

#End Region

#Region "Link"

    ''' <summary>
    ''' The four buttons only forward to GetMin, GetLast, GetNext and GetMax.
    ''' </summary>
    Private Sub btnJinkPos1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnJinkPos1.Click
        GetMin()
    End Sub
    Private Sub btnLinkLast_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLinkLast.Click
        GetLast()
    End Sub
    Private Sub btnLinkNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLinkNext.Click
        GetNext()
    End Sub
    Private Sub btnLinkEnd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLinkEnd.Click
        GetMax()
    End Sub

    ''' <summary>
    ''' Acts only on a single selected entry whose Tag holds its clsLinkList. After deleting, the
    ''' editor is cleared and disabled, and the group list and link list are rebuilt for the current
    ''' object.
    ''' </summary>
    Private Sub btnLinkDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLinkDelete.Click
        btnLinkDelete.Enabled = False
        If Not IsNothing(lvLinkListe.SelectedItems) Then
            If lvLinkListe.SelectedItems.Count = 1 Then
                If Not IsNothing(lvLinkListe.SelectedItems(0).Tag) Then
                    Dim L As clsLinkList = CType(lvLinkListe.SelectedItems(0).Tag, clsLinkList)
                    L.Delete()
                    LinkEditorLeer()
                    AktivesLinkObjekt = Nothing
                    gpxLinkEditor.Enabled = False
                    CreateCombobox(cbLinkGruppen)
                    ZeigLinkListe(obj.ID)
                End If
            End If
        End If
        btnLinkDelete.Enabled = True
    End Sub

    ''' <summary>
    ''' Clearing AktivesLinkObjekt makes the next save create a new link instead of changing one.
    ''' </summary>
    Private Sub btnLinkNew_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLinkNew.Click
        LinkEditorLeer()
        gpxLinkEditor.Enabled = True
        btnLinkSave.Enabled = True
        btnLinkBearbeiten.Enabled = False
        btnLinkDelete.Enabled = False
        AktivesLinkObjekt = Nothing
    End Sub

    ''' <summary>
    ''' Links need a stored object, so an object with ID 0 cannot get any. An empty link text shows
    ''' "NO LINK" and keeps the save button enabled.
    ''' </summary>
    Private Sub btnLinkSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLinkSave.Click
        If obj.ID = 0 Then Exit Sub
        btnLinkSave.Enabled = False
        ErrorProvider1.SetError(zbxLink, "")
        If zbxLink.Text <> "" Then
            ' Only a new link gets ObjektID; an edited one keeps the object it was loaded with.
            If IsNothing(AktivesLinkObjekt) Then
                AktivesLinkObjekt = New clsLinkList
                With AktivesLinkObjekt
                    .LinkText = zbxLink.Text
                    .LinkBemerkung = tbxLinkBemerkung.Text
                    .LinkGruppe = cbLinkGruppen.Text
                    .ObjektID = obj.ID
                    .Save()
                End With
            Else
                With AktivesLinkObjekt
                    .LinkText = zbxLink.Text
                    .LinkBemerkung = tbxLinkBemerkung.Text
                    .LinkGruppe = cbLinkGruppen.Text
                    .Save()
                End With
            End If
            ' After either kind of save, the editor is reset and both the group combo box and the
            ' list are reloaded, so a new group name appears in both.
            AktivesLinkObjekt = Nothing
            LinkEditorLeer()
            gpxLinkEditor.Enabled = False
            CreateCombobox(cbLinkGruppen)
            ZeigLinkListe(obj.ID)
        Else
            btnLinkSave.Enabled = True
            ErrorProvider1.SetError(zbxLink, "NO LINK")
        End If
    End Sub

    ''' <summary>
    ''' Loads the selected link into the editor and keeps it as AktivesLinkObjekt, so the next save
    ''' updates that object.
    ''' </summary>
    Private Sub btnLinkBearbeiten_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLinkBearbeiten.Click
        If Not IsNothing(lvLinkListe.SelectedItems) Then
            If lvLinkListe.SelectedItems.Count = 1 Then
                If Not IsNothing(lvLinkListe.SelectedItems(0).Tag) Then
                    Dim L As clsLinkList = CType(lvLinkListe.SelectedItems(0).Tag, clsLinkList)
                    LinkEditorLeer()
                    AktivesLinkObjekt = L
                    cbLinkGruppen.Text = L.LinkGruppe
                    tbxLinkBemerkung.Text = L.LinkBemerkung
                    zbxLink.Text = L.LinkText
                    gpxLinkEditor.Enabled = True
                    btnLinkSave.Enabled = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Edit and Delete are enabled only while exactly one entry with a link object is selected.
    ''' </summary>
    Private Sub lvLinkListe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvLinkListe.Click
        btnLinkBearbeiten.Enabled = False
        btnLinkDelete.Enabled = False
        If Not IsNothing(lvLinkListe.SelectedItems) Then
            If lvLinkListe.SelectedItems.Count = 1 Then
                If Not IsNothing(lvLinkListe.SelectedItems(0).Tag) Then
                    btnLinkBearbeiten.Enabled = True
                    btnLinkDelete.Enabled = True
                End If
            End If
        End If
    End Sub
    Private Sub lvLinkListe_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvLinkListe.DoubleClick
        Linkstart()
    End Sub
    Private Sub LinkEditorLeer()
        cbLinkGruppen.Text = ""
        tbxLinkBemerkung.Text = ""
        zbxLink.Text = ""
    End Sub

    ''' <summary>
    ''' Reloads the links of the given object into LL and the list view, with the remark as the
    ''' first column and the link as the second. Items.Clear leaves the groups in place, so each
    ''' group is looked up by its name and added only when missing.
    ''' </summary>
    Private Sub ZeigLinkListe(ByVal ObjektID As Integer)
        lvLinkListe.BeginUpdate()
        lvLinkListe.Items.Clear()
        Dim Gruppe As ListViewGroup = Nothing
        LL = New clsLinkListCol(ObjektID)
        Dim LIT As ListViewItem

        For Each L As clsLinkList In LL
            LIT = lvLinkListe.Items.Add(L.LinkBemerkung)
            LIT.SubItems.Add(L.LinkText)
            LIT.Tag = L
            Gruppe = lvLinkListe.Groups(L.LinkGruppe)
            If Gruppe Is Nothing Then
                Gruppe = lvLinkListe.Groups.Add(L.LinkGruppe, L.LinkGruppe)
            End If
            LIT.Group = Gruppe
        Next
        lvLinkListe.EndUpdate()
    End Sub

    Private Sub btnLinkStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLinkStart.Click
        Linkstart()
    End Sub

    ''' <summary>
    ''' Starts the selected link with the system handler. An empty link text does nothing, and
    ''' errors from Process.Start, such as a missing file or program, are shown in a message box.
    ''' </summary>
    Private Sub Linkstart()
        If Not IsNothing(lvLinkListe.SelectedItems) Then
            If lvLinkListe.SelectedItems.Count = 1 Then
                If Not IsNothing(lvLinkListe.SelectedItems(0).Tag) Then
                    Dim L As clsLinkList = CType(lvLinkListe.SelectedItems(0).Tag, clsLinkList)
                    Try
                        Dim Link As String = L.LinkText
                        If Link.Length > 0 Then
                            Dim ProzessLink As Diagnostics.Process = New Diagnostics.Process
                            ProzessLink.StartInfo.FileName = Link
                            ' Mono unter Linux öffnet Links nur über xdg-open mit dem zugeordneten Programm
                            If Environment.OSVersion.Platform = PlatformID.Unix Then ProzessLink.StartInfo = New ProcessStartInfo("xdg-open", """" & Link & """")
                            ProzessLink.Start()
                            ' Dispose only releases this Process object; the started program keeps
                            ' running.
                            ProzessLink.Dispose()
                        End If
                    Catch ex As Exception
                        MessageBox.Show(ex.Message, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try
                End If
            End If
        End If
    End Sub

#End Region

#End Region
End Class
