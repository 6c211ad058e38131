Partial Public Class FrmMikroskopieDatenbank
    Inherits System.Windows.Forms.Form

#Region " Windows-Formular-Designer-generierter Code "

    ''' <summary>
    ''' Erforderliche Methode für die Designerunterstützung -
    ''' Der Inhalt der Methode darf nicht mit dem Code-Editor geändert werden.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmMikroskopieDatenbank))
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.lnlWarnung = New System.Windows.Forms.Label
        Me.cbSofortAnzeige = New System.Windows.Forms.CheckBox
        Me.btnPrint = New System.Windows.Forms.Button
        Me.lblAnzbilderAuswahl = New System.Windows.Forms.Label
        Me.btnBildListNew = New System.Windows.Forms.Button
        Me.btnBildAdd = New System.Windows.Forms.Button
        Me.cbxEinzelbilder = New System.Windows.Forms.CheckBox
        Me.ListBoxBilder = New System.Windows.Forms.ListBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.btnClose = New System.Windows.Forms.Button
        Me.txtLatein = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.btnNeuCopy = New System.Windows.Forms.Button
        Me.btnBilder = New System.Windows.Forms.Button
        Me.lblAnzbilder = New System.Windows.Forms.Label
        Me.PnlBilder = New System.Windows.Forms.Panel
        Me.btnRauf = New System.Windows.Forms.Button
        Me.btnRunter = New System.Windows.Forms.Button
        Me.lblP4 = New System.Windows.Forms.Label
        Me.lblP3 = New System.Windows.Forms.Label
        Me.lblP2 = New System.Windows.Forms.Label
        Me.lblP1 = New System.Windows.Forms.Label
        Me.PictureBox4 = New System.Windows.Forms.PictureBox
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.tbxErzwingen = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.btnPfadsuche = New System.Windows.Forms.Button
        Me.cbSchnitt = New System.Windows.Forms.ComboBox
        Me.cbEindeckung = New System.Windows.Forms.ComboBox
        Me.cbFärbung = New System.Windows.Forms.ComboBox
        Me.cbFixierung = New System.Windows.Forms.ComboBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.nupBis = New System.Windows.Forms.NumericUpDown
        Me.Label13 = New System.Windows.Forms.Label
        Me.nupVon = New System.Windows.Forms.NumericUpDown
        Me.Label12 = New System.Windows.Forms.Label
        Me.nupBoxNr = New System.Windows.Forms.NumericUpDown
        Me.Label11 = New System.Windows.Forms.Label
        Me.nupBewertung = New System.Windows.Forms.NumericUpDown
        Me.tbxPicturePfad = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.tbxBemerkung = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.tbxEindeckung = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.tbxFärbung = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.tbxBearbeitung = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.tbxFixierung = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.tbxSchnitt = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.dtpDatum = New System.Windows.Forms.DateTimePicker
        Me.Label3 = New System.Windows.Forms.Label
        Me.tbxBezeichnung = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.tbxObjektNr = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnDelete = New System.Windows.Forms.Button
        Me.btnLast = New System.Windows.Forms.Button
        Me.btnPos1 = New System.Windows.Forms.Button
        Me.btnEnd = New System.Windows.Forms.Button
        Me.btnNext = New System.Windows.Forms.Button
        Me.btnNew = New System.Windows.Forms.Button
        Me.btnSave = New System.Windows.Forms.Button
        Me.tpLinkliste = New System.Windows.Forms.TabPage
        Me.Label26 = New System.Windows.Forms.Label
        Me.btnLinkStart = New System.Windows.Forms.Button
        Me.btnLinkBearbeiten = New System.Windows.Forms.Button
        Me.btnLinkDelete = New System.Windows.Forms.Button
        Me.btnLinkNew = New System.Windows.Forms.Button
        Me.btnLinkSave = New System.Windows.Forms.Button
        Me.btnLinkLast = New System.Windows.Forms.Button
        Me.btnJinkPos1 = New System.Windows.Forms.Button
        Me.btnLinkEnd = New System.Windows.Forms.Button
        Me.btnLinkNext = New System.Windows.Forms.Button
        Me.gpxLinkEditor = New System.Windows.Forms.GroupBox
        Me.lblObjektInfo = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.cbLinkGruppen = New System.Windows.Forms.ComboBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.zbxLink = New System.Windows.Forms.TextBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.tbxLinkBemerkung = New System.Windows.Forms.TextBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.lvLinkListe = New System.Windows.Forms.ListView
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.cbxSucheSpeichern = New System.Windows.Forms.CheckBox
        Me.btnSuche = New System.Windows.Forms.Button
        Me.tbxSuchtext = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.cbFelder = New System.Windows.Forms.ComboBox
        Me.lblSuche = New System.Windows.Forms.Label
        Me.rbAlle = New System.Windows.Forms.RadioButton
        Me.rbJahr = New System.Windows.Forms.RadioButton
        Me.rbMonat = New System.Windows.Forms.RadioButton
        Me.ListView1 = New System.Windows.Forms.ListView
        Me.tpExport = New System.Windows.Forms.TabPage
        Me.btnKeine = New System.Windows.Forms.Button
        Me.btnAlle = New System.Windows.Forms.Button
        Me.btmFertig = New System.Windows.Forms.Button
        Me.lblEndText = New System.Windows.Forms.Label
        Me.rbCSV = New System.Windows.Forms.RadioButton
        Me.rbText = New System.Windows.Forms.RadioButton
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.cbUmruch = New System.Windows.Forms.CheckBox
        Me.rbUnicode = New System.Windows.Forms.RadioButton
        Me.rbUtf8 = New System.Windows.Forms.RadioButton
        Me.rbAscii = New System.Windows.Forms.RadioButton
        Me.Label22 = New System.Windows.Forms.Label
        Me.cbHealine = New System.Windows.Forms.CheckBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.gbSelect = New System.Windows.Forms.GroupBox
        Me.CheckBox101 = New System.Windows.Forms.CheckBox
        Me.CheckBox102 = New System.Windows.Forms.CheckBox
        Me.CheckBox103 = New System.Windows.Forms.CheckBox
        Me.CheckBox104 = New System.Windows.Forms.CheckBox
        Me.CheckBox105 = New System.Windows.Forms.CheckBox
        Me.CheckBox106 = New System.Windows.Forms.CheckBox
        Me.CheckBox107 = New System.Windows.Forms.CheckBox
        Me.CheckBox108 = New System.Windows.Forms.CheckBox
        Me.CheckBox109 = New System.Windows.Forms.CheckBox
        Me.CheckBox110 = New System.Windows.Forms.CheckBox
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.rbDate = New System.Windows.Forms.RadioButton
        Me.rbLdNum = New System.Windows.Forms.RadioButton
        Me.rbFrei = New System.Windows.Forms.RadioButton
        Me.cbxBilderOrdner = New System.Windows.Forms.CheckBox
        Me.tbxTexte = New System.Windows.Forms.TextBox
        Me.btnTextSave = New System.Windows.Forms.Button
        Me.btnTextdelete = New System.Windows.Forms.Button
        Me.btnNeuerText = New System.Windows.Forms.Button
        Me.lvTexte = New System.Windows.Forms.ListView
        Me.btnEindecken = New System.Windows.Forms.Button
        Me.btnFixierung = New System.Windows.Forms.Button
        Me.btnfärben = New System.Windows.Forms.Button
        Me.btnSchnitt = New System.Windows.Forms.Button
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.lblSP18 = New System.Windows.Forms.Label
        Me.lblSP17 = New System.Windows.Forms.Label
        Me.lblSP16 = New System.Windows.Forms.Label
        Me.lblSP15 = New System.Windows.Forms.Label
        Me.lblSP14 = New System.Windows.Forms.Label
        Me.lblSP13 = New System.Windows.Forms.Label
        Me.lblSP12 = New System.Windows.Forms.Label
        Me.lblSP11 = New System.Windows.Forms.Label
        Me.lblSP0 = New System.Windows.Forms.Label
        Me.lblSP10 = New System.Windows.Forms.Label
        Me.lblSP9 = New System.Windows.Forms.Label
        Me.lblSP8 = New System.Windows.Forms.Label
        Me.lblSP7 = New System.Windows.Forms.Label
        Me.lblSP6 = New System.Windows.Forms.Label
        Me.lblSP5 = New System.Windows.Forms.Label
        Me.lblSP4 = New System.Windows.Forms.Label
        Me.lblSP3 = New System.Windows.Forms.Label
        Me.lblSP2 = New System.Windows.Forms.Label
        Me.lblSP1 = New System.Windows.Forms.Label
        Me.lblInfo = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.cbSprache = New System.Windows.Forms.ComboBox
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.PnlBilder.SuspendLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nupBis, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nupVon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nupBoxNr, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nupBewertung, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpLinkliste.SuspendLayout()
        Me.gpxLinkEditor.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.tpExport.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.gbSelect.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.tpLinkliste)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.tpExport)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1015, 730)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.Gainsboro
        Me.TabPage1.Controls.Add(Me.lnlWarnung)
        Me.TabPage1.Controls.Add(Me.cbSofortAnzeige)
        Me.TabPage1.Controls.Add(Me.btnPrint)
        Me.TabPage1.Controls.Add(Me.lblAnzbilderAuswahl)
        Me.TabPage1.Controls.Add(Me.btnBildListNew)
        Me.TabPage1.Controls.Add(Me.btnBildAdd)
        Me.TabPage1.Controls.Add(Me.cbxEinzelbilder)
        Me.TabPage1.Controls.Add(Me.ListBoxBilder)
        Me.TabPage1.Controls.Add(Me.Label18)
        Me.TabPage1.Controls.Add(Me.btnClose)
        Me.TabPage1.Controls.Add(Me.txtLatein)
        Me.TabPage1.Controls.Add(Me.Label16)
        Me.TabPage1.Controls.Add(Me.btnNeuCopy)
        Me.TabPage1.Controls.Add(Me.btnBilder)
        Me.TabPage1.Controls.Add(Me.lblAnzbilder)
        Me.TabPage1.Controls.Add(Me.PnlBilder)
        Me.TabPage1.Controls.Add(Me.tbxErzwingen)
        Me.TabPage1.Controls.Add(Me.Label15)
        Me.TabPage1.Controls.Add(Me.btnPfadsuche)
        Me.TabPage1.Controls.Add(Me.cbSchnitt)
        Me.TabPage1.Controls.Add(Me.cbEindeckung)
        Me.TabPage1.Controls.Add(Me.cbFärbung)
        Me.TabPage1.Controls.Add(Me.cbFixierung)
        Me.TabPage1.Controls.Add(Me.Label14)
        Me.TabPage1.Controls.Add(Me.nupBis)
        Me.TabPage1.Controls.Add(Me.Label13)
        Me.TabPage1.Controls.Add(Me.nupVon)
        Me.TabPage1.Controls.Add(Me.Label12)
        Me.TabPage1.Controls.Add(Me.nupBoxNr)
        Me.TabPage1.Controls.Add(Me.Label11)
        Me.TabPage1.Controls.Add(Me.nupBewertung)
        Me.TabPage1.Controls.Add(Me.tbxPicturePfad)
        Me.TabPage1.Controls.Add(Me.Label10)
        Me.TabPage1.Controls.Add(Me.tbxBemerkung)
        Me.TabPage1.Controls.Add(Me.Label9)
        Me.TabPage1.Controls.Add(Me.tbxEindeckung)
        Me.TabPage1.Controls.Add(Me.Label8)
        Me.TabPage1.Controls.Add(Me.tbxFärbung)
        Me.TabPage1.Controls.Add(Me.Label7)
        Me.TabPage1.Controls.Add(Me.tbxBearbeitung)
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Controls.Add(Me.tbxFixierung)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.tbxSchnitt)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.dtpDatum)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.tbxBezeichnung)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.tbxObjektNr)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.btnDelete)
        Me.TabPage1.Controls.Add(Me.btnLast)
        Me.TabPage1.Controls.Add(Me.btnPos1)
        Me.TabPage1.Controls.Add(Me.btnEnd)
        Me.TabPage1.Controls.Add(Me.btnNext)
        Me.TabPage1.Controls.Add(Me.btnNew)
        Me.TabPage1.Controls.Add(Me.btnSave)
        Me.TabPage1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPage1.Location = New System.Drawing.Point(4, 25)
        Me.TabPage1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabPage1.Size = New System.Drawing.Size(1007, 701)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Datensatz"
        '
        'lnlWarnung
        '
        Me.lnlWarnung.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnlWarnung.ForeColor = System.Drawing.Color.DarkRed
        Me.lnlWarnung.Location = New System.Drawing.Point(383, 427)
        Me.lnlWarnung.Name = "lnlWarnung"
        Me.lnlWarnung.Size = New System.Drawing.Size(364, 24)
        Me.lnlWarnung.TabIndex = 56
        Me.lnlWarnung.Text = "ACHTUNG! Alle Bilder müssen im gleichen Dateipfad liegen." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.lnlWarnung.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cbSofortAnzeige
        '
        Me.cbSofortAnzeige.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cbSofortAnzeige.Location = New System.Drawing.Point(383, 613)
        Me.cbSofortAnzeige.Name = "cbSofortAnzeige"
        Me.cbSofortAnzeige.Size = New System.Drawing.Size(368, 33)
        Me.cbSofortAnzeige.TabIndex = 55
        Me.cbSofortAnzeige.Text = "Vorschaubilder sofort anzeigen"
        Me.cbSofortAnzeige.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cbSofortAnzeige.UseVisualStyleBackColor = True
        '
        'btnPrint
        '
        Me.btnPrint.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrint.Location = New System.Drawing.Point(177, 662)
        Me.btnPrint.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(133, 33)
        Me.btnPrint.TabIndex = 54
        Me.btnPrint.Text = "Screenshot"
        Me.btnPrint.UseVisualStyleBackColor = True
        '
        'lblAnzbilderAuswahl
        '
        Me.lblAnzbilderAuswahl.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAnzbilderAuswahl.Location = New System.Drawing.Point(755, 144)
        Me.lblAnzbilderAuswahl.Name = "lblAnzbilderAuswahl"
        Me.lblAnzbilderAuswahl.Size = New System.Drawing.Size(93, 65)
        Me.lblAnzbilderAuswahl.TabIndex = 47
        Me.lblAnzbilderAuswahl.Tag = "NOMULT"
        Me.lblAnzbilderAuswahl.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'btnBildListNew
        '
        Me.btnBildListNew.Enabled = False
        Me.btnBildListNew.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBildListNew.Location = New System.Drawing.Point(619, 542)
        Me.btnBildListNew.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnBildListNew.Name = "btnBildListNew"
        Me.btnBildListNew.Size = New System.Drawing.Size(132, 32)
        Me.btnBildListNew.TabIndex = 32
        Me.btnBildListNew.Tag = ""
        Me.btnBildListNew.Text = "Neue Bilderliste"
        Me.btnBildListNew.UseVisualStyleBackColor = True
        '
        'btnBildAdd
        '
        Me.btnBildAdd.Enabled = False
        Me.btnBildAdd.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBildAdd.Location = New System.Drawing.Point(619, 480)
        Me.btnBildAdd.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnBildAdd.Name = "btnBildAdd"
        Me.btnBildAdd.Size = New System.Drawing.Size(132, 32)
        Me.btnBildAdd.TabIndex = 31
        Me.btnBildAdd.Tag = ""
        Me.btnBildAdd.Text = "Bilder hinzufügen"
        Me.btnBildAdd.UseVisualStyleBackColor = True
        '
        'cbxEinzelbilder
        '
        Me.cbxEinzelbilder.Location = New System.Drawing.Point(147, 429)
        Me.cbxEinzelbilder.Name = "cbxEinzelbilder"
        Me.cbxEinzelbilder.Size = New System.Drawing.Size(230, 25)
        Me.cbxEinzelbilder.TabIndex = 22
        Me.cbxEinzelbilder.Text = "Bilder einzeln auswählen"
        Me.cbxEinzelbilder.UseVisualStyleBackColor = True
        '
        'ListBoxBilder
        '
        Me.ListBoxBilder.Enabled = False
        Me.ListBoxBilder.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListBoxBilder.FormattingEnabled = True
        Me.ListBoxBilder.ItemHeight = 15
        Me.ListBoxBilder.Location = New System.Drawing.Point(147, 480)
        Me.ListBoxBilder.Name = "ListBoxBilder"
        Me.ListBoxBilder.Size = New System.Drawing.Size(466, 94)
        Me.ListBoxBilder.TabIndex = 26
        '
        'Label18
        '
        Me.Label18.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(3, 508)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(138, 23)
        Me.Label18.TabIndex = 25
        Me.Label18.Text = "Bilderliste"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnClose
        '
        Me.btnClose.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClose.Location = New System.Drawing.Point(6, 662)
        Me.btnClose.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(149, 33)
        Me.btnClose.TabIndex = 52
        Me.btnClose.Text = "Beenden"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'txtLatein
        '
        Me.txtLatein.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLatein.Location = New System.Drawing.Point(147, 70)
        Me.txtLatein.MaxLength = 100
        Me.txtLatein.Name = "txtLatein"
        Me.txtLatein.Size = New System.Drawing.Size(604, 21)
        Me.txtLatein.TabIndex = 7
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(3, 67)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(138, 23)
        Me.Label16.TabIndex = 6
        Me.Label16.Text = "Lateinischer Name"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnNeuCopy
        '
        Me.btnNeuCopy.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNeuCopy.Location = New System.Drawing.Point(674, 662)
        Me.btnNeuCopy.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnNeuCopy.Name = "btnNeuCopy"
        Me.btnNeuCopy.Size = New System.Drawing.Size(162, 33)
        Me.btnNeuCopy.TabIndex = 50
        Me.btnNeuCopy.Text = "Neu Kopie"
        Me.btnNeuCopy.UseVisualStyleBackColor = True
        '
        'btnBilder
        '
        Me.btnBilder.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBilder.Location = New System.Drawing.Point(755, 81)
        Me.btnBilder.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnBilder.Name = "btnBilder"
        Me.btnBilder.Size = New System.Drawing.Size(93, 49)
        Me.btnBilder.TabIndex = 48
        Me.btnBilder.Text = "Zeige Bilder"
        Me.btnBilder.UseVisualStyleBackColor = True
        Me.btnBilder.Visible = False
        '
        'lblAnzbilder
        '
        Me.lblAnzbilder.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAnzbilder.Location = New System.Drawing.Point(755, 8)
        Me.lblAnzbilder.Name = "lblAnzbilder"
        Me.lblAnzbilder.Size = New System.Drawing.Size(93, 65)
        Me.lblAnzbilder.TabIndex = 46
        Me.lblAnzbilder.Tag = "NOMULT"
        Me.lblAnzbilder.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'PnlBilder
        '
        Me.PnlBilder.Controls.Add(Me.btnRauf)
        Me.PnlBilder.Controls.Add(Me.btnRunter)
        Me.PnlBilder.Controls.Add(Me.lblP4)
        Me.PnlBilder.Controls.Add(Me.lblP3)
        Me.PnlBilder.Controls.Add(Me.lblP2)
        Me.PnlBilder.Controls.Add(Me.lblP1)
        Me.PnlBilder.Controls.Add(Me.PictureBox4)
        Me.PnlBilder.Controls.Add(Me.PictureBox3)
        Me.PnlBilder.Controls.Add(Me.PictureBox2)
        Me.PnlBilder.Controls.Add(Me.PictureBox1)
        Me.PnlBilder.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PnlBilder.Location = New System.Drawing.Point(854, 3)
        Me.PnlBilder.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.PnlBilder.Name = "PnlBilder"
        Me.PnlBilder.Size = New System.Drawing.Size(148, 659)
        Me.PnlBilder.TabIndex = 43
        Me.PnlBilder.Visible = False
        '
        'btnRauf
        '
        Me.btnRauf.Location = New System.Drawing.Point(0, 1)
        Me.btnRauf.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnRauf.Name = "btnRauf"
        Me.btnRauf.Size = New System.Drawing.Size(148, 28)
        Me.btnRauf.TabIndex = 0
        Me.btnRauf.Tag = "NOMULT"
        Me.btnRauf.Text = ">"
        Me.btnRauf.UseVisualStyleBackColor = True
        '
        'btnRunter
        '
        Me.btnRunter.Location = New System.Drawing.Point(0, 631)
        Me.btnRunter.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnRunter.Name = "btnRunter"
        Me.btnRunter.Size = New System.Drawing.Size(148, 26)
        Me.btnRunter.TabIndex = 5
        Me.btnRunter.Tag = "NOMULT"
        Me.btnRunter.Text = "<"
        Me.btnRunter.UseVisualStyleBackColor = True
        '
        'lblP4
        '
        Me.lblP4.Location = New System.Drawing.Point(3, 594)
        Me.lblP4.Name = "lblP4"
        Me.lblP4.Size = New System.Drawing.Size(141, 35)
        Me.lblP4.TabIndex = 4
        Me.lblP4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblP3
        '
        Me.lblP3.Location = New System.Drawing.Point(3, 443)
        Me.lblP3.Name = "lblP3"
        Me.lblP3.Size = New System.Drawing.Size(141, 35)
        Me.lblP3.TabIndex = 3
        Me.lblP3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblP2
        '
        Me.lblP2.Location = New System.Drawing.Point(3, 292)
        Me.lblP2.Name = "lblP2"
        Me.lblP2.Size = New System.Drawing.Size(141, 35)
        Me.lblP2.TabIndex = 2
        Me.lblP2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblP1
        '
        Me.lblP1.Location = New System.Drawing.Point(3, 141)
        Me.lblP1.Name = "lblP1"
        Me.lblP1.Size = New System.Drawing.Size(141, 35)
        Me.lblP1.TabIndex = 1
        Me.lblP1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PictureBox4
        '
        Me.PictureBox4.Location = New System.Drawing.Point(4, 481)
        Me.PictureBox4.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(140, 111)
        Me.PictureBox4.TabIndex = 3
        Me.PictureBox4.TabStop = False
        '
        'PictureBox3
        '
        Me.PictureBox3.Location = New System.Drawing.Point(4, 330)
        Me.PictureBox3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(140, 111)
        Me.PictureBox3.TabIndex = 2
        Me.PictureBox3.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Location = New System.Drawing.Point(3, 179)
        Me.PictureBox2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(140, 111)
        Me.PictureBox2.TabIndex = 1
        Me.PictureBox2.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(3, 29)
        Me.PictureBox1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(140, 111)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'tbxErzwingen
        '
        Me.tbxErzwingen.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbxErzwingen.Location = New System.Drawing.Point(604, 5)
        Me.tbxErzwingen.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.tbxErzwingen.Name = "tbxErzwingen"
        Me.tbxErzwingen.Size = New System.Drawing.Size(145, 21)
        Me.tbxErzwingen.TabIndex = 3
        Me.tbxErzwingen.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(338, 5)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(260, 23)
        Me.Label15.TabIndex = 2
        Me.Label15.Text = "Neue Objekt-Nummer erzwingen"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnPfadsuche
        '
        Me.btnPfadsuche.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPfadsuche.Location = New System.Drawing.Point(758, 454)
        Me.btnPfadsuche.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnPfadsuche.Name = "btnPfadsuche"
        Me.btnPfadsuche.Size = New System.Drawing.Size(31, 25)
        Me.btnPfadsuche.TabIndex = 45
        Me.btnPfadsuche.Tag = "NOMULT"
        Me.btnPfadsuche.Text = "?"
        Me.btnPfadsuche.UseVisualStyleBackColor = True
        '
        'cbSchnitt
        '
        Me.cbSchnitt.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbSchnitt.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbSchnitt.FormattingEnabled = True
        Me.cbSchnitt.Location = New System.Drawing.Point(485, 116)
        Me.cbSchnitt.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cbSchnitt.Name = "cbSchnitt"
        Me.cbSchnitt.Size = New System.Drawing.Size(264, 24)
        Me.cbSchnitt.TabIndex = 27
        '
        'cbEindeckung
        '
        Me.cbEindeckung.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbEindeckung.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbEindeckung.FormattingEnabled = True
        Me.cbEindeckung.Location = New System.Drawing.Point(485, 341)
        Me.cbEindeckung.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cbEindeckung.Name = "cbEindeckung"
        Me.cbEindeckung.Size = New System.Drawing.Size(264, 24)
        Me.cbEindeckung.TabIndex = 30
        '
        'cbFärbung
        '
        Me.cbFärbung.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbFärbung.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbFärbung.FormattingEnabled = True
        Me.cbFärbung.Location = New System.Drawing.Point(483, 251)
        Me.cbFärbung.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cbFärbung.Name = "cbFärbung"
        Me.cbFärbung.Size = New System.Drawing.Size(264, 24)
        Me.cbFärbung.TabIndex = 29
        '
        'cbFixierung
        '
        Me.cbFixierung.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbFixierung.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbFixierung.FormattingEnabled = True
        Me.cbFixierung.Location = New System.Drawing.Point(485, 163)
        Me.cbFixierung.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cbFixierung.Name = "cbFixierung"
        Me.cbFixierung.Size = New System.Drawing.Size(264, 24)
        Me.cbFixierung.TabIndex = 28
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(593, 580)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(90, 21)
        Me.Label14.TabIndex = 39
        Me.Label14.Text = "Bis Nr"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nupBis
        '
        Me.nupBis.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nupBis.Location = New System.Drawing.Point(689, 579)
        Me.nupBis.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.nupBis.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nupBis.Name = "nupBis"
        Me.nupBis.Size = New System.Drawing.Size(62, 23)
        Me.nupBis.TabIndex = 40
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(390, 579)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(90, 23)
        Me.Label13.TabIndex = 37
        Me.Label13.Text = "Von Nr"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nupVon
        '
        Me.nupVon.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nupVon.Location = New System.Drawing.Point(486, 578)
        Me.nupVon.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.nupVon.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nupVon.Name = "nupVon"
        Me.nupVon.Size = New System.Drawing.Size(62, 23)
        Me.nupVon.TabIndex = 38
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(213, 579)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(97, 23)
        Me.Label12.TabIndex = 35
        Me.Label12.Text = "Boxnummer"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nupBoxNr
        '
        Me.nupBoxNr.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nupBoxNr.Location = New System.Drawing.Point(316, 578)
        Me.nupBoxNr.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.nupBoxNr.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nupBoxNr.Name = "nupBoxNr"
        Me.nupBoxNr.Size = New System.Drawing.Size(62, 23)
        Me.nupBoxNr.TabIndex = 36
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(3, 579)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(138, 23)
        Me.Label11.TabIndex = 33
        Me.Label11.Text = "Bewertung"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nupBewertung
        '
        Me.nupBewertung.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nupBewertung.Location = New System.Drawing.Point(147, 578)
        Me.nupBewertung.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.nupBewertung.Maximum = New Decimal(New Integer() {6, 0, 0, 0})
        Me.nupBewertung.Name = "nupBewertung"
        Me.nupBewertung.Size = New System.Drawing.Size(62, 23)
        Me.nupBewertung.TabIndex = 34
        '
        'tbxPicturePfad
        '
        Me.tbxPicturePfad.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbxPicturePfad.Location = New System.Drawing.Point(147, 454)
        Me.tbxPicturePfad.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.tbxPicturePfad.Name = "tbxPicturePfad"
        Me.tbxPicturePfad.ReadOnly = True
        Me.tbxPicturePfad.Size = New System.Drawing.Size(602, 23)
        Me.tbxPicturePfad.TabIndex = 24
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(3, 454)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(138, 23)
        Me.Label10.TabIndex = 23
        Me.Label10.Text = "Pfad für die Bilder"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tbxBemerkung
        '
        Me.tbxBemerkung.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbxBemerkung.Location = New System.Drawing.Point(147, 383)
        Me.tbxBemerkung.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.tbxBemerkung.MaxLength = 255
        Me.tbxBemerkung.Multiline = True
        Me.tbxBemerkung.Name = "tbxBemerkung"
        Me.tbxBemerkung.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.tbxBemerkung.Size = New System.Drawing.Size(602, 41)
        Me.tbxBemerkung.TabIndex = 21
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(3, 383)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(138, 23)
        Me.Label9.TabIndex = 20
        Me.Label9.Text = "Bemerkungen"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tbxEindeckung
        '
        Me.tbxEindeckung.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbxEindeckung.Location = New System.Drawing.Point(147, 341)
        Me.tbxEindeckung.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.tbxEindeckung.MaxLength = 255
        Me.tbxEindeckung.Multiline = True
        Me.tbxEindeckung.Name = "tbxEindeckung"
        Me.tbxEindeckung.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.tbxEindeckung.Size = New System.Drawing.Size(332, 41)
        Me.tbxEindeckung.TabIndex = 19
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(3, 341)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(138, 23)
        Me.Label8.TabIndex = 18
        Me.Label8.Text = "Eindeckung"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tbxFärbung
        '
        Me.tbxFärbung.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbxFärbung.Location = New System.Drawing.Point(147, 244)
        Me.tbxFärbung.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.tbxFärbung.MaxLength = 255
        Me.tbxFärbung.Multiline = True
        Me.tbxFärbung.Name = "tbxFärbung"
        Me.tbxFärbung.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.tbxFärbung.Size = New System.Drawing.Size(332, 95)
        Me.tbxFärbung.TabIndex = 17
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(3, 244)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(138, 23)
        Me.Label7.TabIndex = 16
        Me.Label7.Text = "Färbung"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tbxBearbeitung
        '
        Me.tbxBearbeitung.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbxBearbeitung.Location = New System.Drawing.Point(147, 202)
        Me.tbxBearbeitung.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.tbxBearbeitung.MaxLength = 255
        Me.tbxBearbeitung.Multiline = True
        Me.tbxBearbeitung.Name = "tbxBearbeitung"
        Me.tbxBearbeitung.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.tbxBearbeitung.Size = New System.Drawing.Size(602, 41)
        Me.tbxBearbeitung.TabIndex = 15
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(3, 202)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(138, 23)
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "Bearbeitung"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tbxFixierung
        '
        Me.tbxFixierung.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbxFixierung.Location = New System.Drawing.Point(147, 163)
        Me.tbxFixierung.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.tbxFixierung.MaxLength = 255
        Me.tbxFixierung.Multiline = True
        Me.tbxFixierung.Name = "tbxFixierung"
        Me.tbxFixierung.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.tbxFixierung.Size = New System.Drawing.Size(332, 38)
        Me.tbxFixierung.TabIndex = 13
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(3, 164)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(138, 23)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "Fixierung"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tbxSchnitt
        '
        Me.tbxSchnitt.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbxSchnitt.Location = New System.Drawing.Point(147, 116)
        Me.tbxSchnitt.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.tbxSchnitt.MaxLength = 255
        Me.tbxSchnitt.Multiline = True
        Me.tbxSchnitt.Name = "tbxSchnitt"
        Me.tbxSchnitt.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.tbxSchnitt.Size = New System.Drawing.Size(332, 46)
        Me.tbxSchnitt.TabIndex = 11
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(3, 116)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(138, 23)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "Schnitt"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dtpDatum
        '
        Me.dtpDatum.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpDatum.Location = New System.Drawing.Point(147, 93)
        Me.dtpDatum.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.dtpDatum.Name = "dtpDatum"
        Me.dtpDatum.Size = New System.Drawing.Size(230, 21)
        Me.dtpDatum.TabIndex = 9
        Me.dtpDatum.Tag = "NOMULT"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(3, 93)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(138, 23)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Datum"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tbxBezeichnung
        '
        Me.tbxBezeichnung.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbxBezeichnung.Location = New System.Drawing.Point(147, 29)
        Me.tbxBezeichnung.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.tbxBezeichnung.MaxLength = 255
        Me.tbxBezeichnung.Multiline = True
        Me.tbxBezeichnung.Name = "tbxBezeichnung"
        Me.tbxBezeichnung.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.tbxBezeichnung.Size = New System.Drawing.Size(604, 41)
        Me.tbxBezeichnung.TabIndex = 5
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(3, 29)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(138, 23)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Bezeichnung"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tbxObjektNr
        '
        Me.tbxObjektNr.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbxObjektNr.Location = New System.Drawing.Point(147, 5)
        Me.tbxObjektNr.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.tbxObjektNr.Name = "tbxObjektNr"
        Me.tbxObjektNr.ReadOnly = True
        Me.tbxObjektNr.Size = New System.Drawing.Size(145, 23)
        Me.tbxObjektNr.TabIndex = 1
        Me.tbxObjektNr.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(3, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(138, 23)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Objekt-Nummer"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnDelete
        '
        Me.btnDelete.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDelete.Location = New System.Drawing.Point(364, 662)
        Me.btnDelete.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(149, 33)
        Me.btnDelete.TabIndex = 53
        Me.btnDelete.Text = "Datensatz löschen"
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'btnLast
        '
        Me.btnLast.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLast.Location = New System.Drawing.Point(197, 610)
        Me.btnLast.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnLast.Name = "btnLast"
        Me.btnLast.Size = New System.Drawing.Size(45, 37)
        Me.btnLast.TabIndex = 42
        Me.btnLast.Tag = "NOMULT"
        Me.btnLast.Text = "<"
        Me.btnLast.UseVisualStyleBackColor = True
        '
        'btnPos1
        '
        Me.btnPos1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPos1.Location = New System.Drawing.Point(146, 610)
        Me.btnPos1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnPos1.Name = "btnPos1"
        Me.btnPos1.Size = New System.Drawing.Size(45, 37)
        Me.btnPos1.TabIndex = 41
        Me.btnPos1.Tag = "NOMULT"
        Me.btnPos1.Text = "<<"
        Me.btnPos1.UseVisualStyleBackColor = True
        '
        'btnEnd
        '
        Me.btnEnd.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEnd.Location = New System.Drawing.Point(332, 610)
        Me.btnEnd.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnEnd.Name = "btnEnd"
        Me.btnEnd.Size = New System.Drawing.Size(45, 37)
        Me.btnEnd.TabIndex = 44
        Me.btnEnd.Tag = "NOMULT"
        Me.btnEnd.Text = ">>"
        Me.btnEnd.UseVisualStyleBackColor = True
        '
        'btnNext
        '
        Me.btnNext.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNext.Location = New System.Drawing.Point(281, 610)
        Me.btnNext.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(45, 37)
        Me.btnNext.TabIndex = 43
        Me.btnNext.Tag = "NOMULT"
        Me.btnNext.Text = ">"
        Me.btnNext.UseVisualStyleBackColor = True
        '
        'btnNew
        '
        Me.btnNew.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNew.Location = New System.Drawing.Point(519, 662)
        Me.btnNew.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(149, 33)
        Me.btnNew.TabIndex = 51
        Me.btnNew.Text = "Neuer Datensatz"
        Me.btnNew.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSave.Location = New System.Drawing.Point(854, 662)
        Me.btnSave.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(147, 33)
        Me.btnSave.TabIndex = 49
        Me.btnSave.Text = "Speichern"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'tpLinkliste
        '
        Me.tpLinkliste.BackColor = System.Drawing.Color.Gainsboro
        Me.tpLinkliste.Controls.Add(Me.Label26)
        Me.tpLinkliste.Controls.Add(Me.btnLinkStart)
        Me.tpLinkliste.Controls.Add(Me.btnLinkBearbeiten)
        Me.tpLinkliste.Controls.Add(Me.btnLinkDelete)
        Me.tpLinkliste.Controls.Add(Me.btnLinkNew)
        Me.tpLinkliste.Controls.Add(Me.btnLinkSave)
        Me.tpLinkliste.Controls.Add(Me.btnLinkLast)
        Me.tpLinkliste.Controls.Add(Me.btnJinkPos1)
        Me.tpLinkliste.Controls.Add(Me.btnLinkEnd)
        Me.tpLinkliste.Controls.Add(Me.btnLinkNext)
        Me.tpLinkliste.Controls.Add(Me.gpxLinkEditor)
        Me.tpLinkliste.Controls.Add(Me.lvLinkListe)
        Me.tpLinkliste.Location = New System.Drawing.Point(4, 25)
        Me.tpLinkliste.Name = "tpLinkliste"
        Me.tpLinkliste.Size = New System.Drawing.Size(1007, 701)
        Me.tpLinkliste.TabIndex = 5
        Me.tpLinkliste.Text = "Links"
        '
        'Label26
        '
        Me.Label26.Location = New System.Drawing.Point(8, 2)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(848, 23)
        Me.Label26.TabIndex = 64
        Me.Label26.Text = "Den Link mit einem Doppelklick in der Zeile oder mit diesem Button starten >>"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnLinkStart
        '
        Me.btnLinkStart.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLinkStart.Location = New System.Drawing.Point(862, 1)
        Me.btnLinkStart.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnLinkStart.Name = "btnLinkStart"
        Me.btnLinkStart.Size = New System.Drawing.Size(130, 24)
        Me.btnLinkStart.TabIndex = 63
        Me.btnLinkStart.Text = "Link starten"
        Me.btnLinkStart.UseVisualStyleBackColor = True
        '
        'btnLinkBearbeiten
        '
        Me.btnLinkBearbeiten.Enabled = False
        Me.btnLinkBearbeiten.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLinkBearbeiten.Location = New System.Drawing.Point(556, 655)
        Me.btnLinkBearbeiten.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnLinkBearbeiten.Name = "btnLinkBearbeiten"
        Me.btnLinkBearbeiten.Size = New System.Drawing.Size(130, 33)
        Me.btnLinkBearbeiten.TabIndex = 57
        Me.btnLinkBearbeiten.Text = "Link bearbeiten"
        Me.btnLinkBearbeiten.UseVisualStyleBackColor = True
        '
        'btnLinkDelete
        '
        Me.btnLinkDelete.Enabled = False
        Me.btnLinkDelete.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLinkDelete.Location = New System.Drawing.Point(296, 655)
        Me.btnLinkDelete.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnLinkDelete.Name = "btnLinkDelete"
        Me.btnLinkDelete.Size = New System.Drawing.Size(130, 33)
        Me.btnLinkDelete.TabIndex = 56
        Me.btnLinkDelete.Text = "Link löschen"
        Me.btnLinkDelete.UseVisualStyleBackColor = True
        '
        'btnLinkNew
        '
        Me.btnLinkNew.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLinkNew.Location = New System.Drawing.Point(692, 655)
        Me.btnLinkNew.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnLinkNew.Name = "btnLinkNew"
        Me.btnLinkNew.Size = New System.Drawing.Size(130, 33)
        Me.btnLinkNew.TabIndex = 55
        Me.btnLinkNew.Text = "Neuer Link"
        Me.btnLinkNew.UseVisualStyleBackColor = True
        '
        'btnLinkSave
        '
        Me.btnLinkSave.Enabled = False
        Me.btnLinkSave.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLinkSave.Location = New System.Drawing.Point(841, 655)
        Me.btnLinkSave.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnLinkSave.Name = "btnLinkSave"
        Me.btnLinkSave.Size = New System.Drawing.Size(130, 33)
        Me.btnLinkSave.TabIndex = 54
        Me.btnLinkSave.Text = "Link speichern"
        Me.btnLinkSave.UseVisualStyleBackColor = True
        '
        'btnLinkLast
        '
        Me.btnLinkLast.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLinkLast.Location = New System.Drawing.Point(70, 655)
        Me.btnLinkLast.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnLinkLast.Name = "btnLinkLast"
        Me.btnLinkLast.Size = New System.Drawing.Size(45, 37)
        Me.btnLinkLast.TabIndex = 46
        Me.btnLinkLast.Tag = "NOMULT"
        Me.btnLinkLast.Text = "<"
        Me.btnLinkLast.UseVisualStyleBackColor = True
        '
        'btnJinkPos1
        '
        Me.btnJinkPos1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnJinkPos1.Location = New System.Drawing.Point(19, 655)
        Me.btnJinkPos1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnJinkPos1.Name = "btnJinkPos1"
        Me.btnJinkPos1.Size = New System.Drawing.Size(45, 37)
        Me.btnJinkPos1.TabIndex = 45
        Me.btnJinkPos1.Tag = "NOMULT"
        Me.btnJinkPos1.Text = "<<"
        Me.btnJinkPos1.UseVisualStyleBackColor = True
        '
        'btnLinkEnd
        '
        Me.btnLinkEnd.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLinkEnd.Location = New System.Drawing.Point(205, 655)
        Me.btnLinkEnd.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnLinkEnd.Name = "btnLinkEnd"
        Me.btnLinkEnd.Size = New System.Drawing.Size(45, 37)
        Me.btnLinkEnd.TabIndex = 48
        Me.btnLinkEnd.Tag = "NOMULT"
        Me.btnLinkEnd.Text = ">>"
        Me.btnLinkEnd.UseVisualStyleBackColor = True
        '
        'btnLinkNext
        '
        Me.btnLinkNext.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLinkNext.Location = New System.Drawing.Point(154, 655)
        Me.btnLinkNext.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnLinkNext.Name = "btnLinkNext"
        Me.btnLinkNext.Size = New System.Drawing.Size(45, 37)
        Me.btnLinkNext.TabIndex = 47
        Me.btnLinkNext.Tag = "NOMULT"
        Me.btnLinkNext.Text = ">"
        Me.btnLinkNext.UseVisualStyleBackColor = True
        '
        'gpxLinkEditor
        '
        Me.gpxLinkEditor.Controls.Add(Me.lblObjektInfo)
        Me.gpxLinkEditor.Controls.Add(Me.Label20)
        Me.gpxLinkEditor.Controls.Add(Me.cbLinkGruppen)
        Me.gpxLinkEditor.Controls.Add(Me.Label25)
        Me.gpxLinkEditor.Controls.Add(Me.zbxLink)
        Me.gpxLinkEditor.Controls.Add(Me.Label24)
        Me.gpxLinkEditor.Controls.Add(Me.tbxLinkBemerkung)
        Me.gpxLinkEditor.Controls.Add(Me.Label23)
        Me.gpxLinkEditor.Enabled = False
        Me.gpxLinkEditor.Location = New System.Drawing.Point(8, 514)
        Me.gpxLinkEditor.Name = "gpxLinkEditor"
        Me.gpxLinkEditor.Size = New System.Drawing.Size(984, 134)
        Me.gpxLinkEditor.TabIndex = 2
        Me.gpxLinkEditor.TabStop = False
        Me.gpxLinkEditor.Text = "Link Editor"
        '
        'lblObjektInfo
        '
        Me.lblObjektInfo.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblObjektInfo.Location = New System.Drawing.Point(562, 17)
        Me.lblObjektInfo.Name = "lblObjektInfo"
        Me.lblObjektInfo.Size = New System.Drawing.Size(401, 22)
        Me.lblObjektInfo.TabIndex = 62
        Me.lblObjektInfo.Tag = "NOMULT"
        Me.lblObjektInfo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label20
        '
        Me.Label20.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(102, 73)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(416, 22)
        Me.Label20.TabIndex = 60
        Me.Label20.Text = "Link mit der rechten Maustaste aus der Zwischenablage einfügen"
        '
        'cbLinkGruppen
        '
        Me.cbLinkGruppen.FormattingEnabled = True
        Me.cbLinkGruppen.Location = New System.Drawing.Point(103, 17)
        Me.cbLinkGruppen.MaxLength = 50
        Me.cbLinkGruppen.Name = "cbLinkGruppen"
        Me.cbLinkGruppen.Size = New System.Drawing.Size(437, 24)
        Me.cbLinkGruppen.TabIndex = 5
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(10, 20)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(87, 17)
        Me.Label25.TabIndex = 4
        Me.Label25.Text = "Gruppe"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'zbxLink
        '
        Me.zbxLink.Location = New System.Drawing.Point(105, 95)
        Me.zbxLink.MaxLength = 255
        Me.zbxLink.Name = "zbxLink"
        Me.zbxLink.Size = New System.Drawing.Size(858, 23)
        Me.zbxLink.TabIndex = 3
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(8, 98)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(87, 17)
        Me.Label24.TabIndex = 2
        Me.Label24.Text = "Link"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tbxLinkBemerkung
        '
        Me.tbxLinkBemerkung.Location = New System.Drawing.Point(103, 45)
        Me.tbxLinkBemerkung.MaxLength = 100
        Me.tbxLinkBemerkung.Name = "tbxLinkBemerkung"
        Me.tbxLinkBemerkung.Size = New System.Drawing.Size(860, 23)
        Me.tbxLinkBemerkung.TabIndex = 1
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(8, 48)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(87, 17)
        Me.Label23.TabIndex = 0
        Me.Label23.Text = "Kommentar"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lvLinkListe
        '
        Me.lvLinkListe.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lvLinkListe.FullRowSelect = True
        Me.lvLinkListe.Location = New System.Drawing.Point(8, 29)
        Me.lvLinkListe.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lvLinkListe.MultiSelect = False
        Me.lvLinkListe.Name = "lvLinkListe"
        Me.lvLinkListe.Size = New System.Drawing.Size(984, 486)
        Me.lvLinkListe.TabIndex = 1
        Me.lvLinkListe.UseCompatibleStateImageBehavior = False
        Me.lvLinkListe.View = System.Windows.Forms.View.Details
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.Gainsboro
        Me.TabPage2.Controls.Add(Me.cbxSucheSpeichern)
        Me.TabPage2.Controls.Add(Me.btnSuche)
        Me.TabPage2.Controls.Add(Me.tbxSuchtext)
        Me.TabPage2.Controls.Add(Me.Label19)
        Me.TabPage2.Controls.Add(Me.cbFelder)
        Me.TabPage2.Controls.Add(Me.lblSuche)
        Me.TabPage2.Controls.Add(Me.rbAlle)
        Me.TabPage2.Controls.Add(Me.rbJahr)
        Me.TabPage2.Controls.Add(Me.rbMonat)
        Me.TabPage2.Controls.Add(Me.ListView1)
        Me.TabPage2.Location = New System.Drawing.Point(4, 25)
        Me.TabPage2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabPage2.Size = New System.Drawing.Size(1007, 701)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Liste"
        '
        'cbxSucheSpeichern
        '
        Me.cbxSucheSpeichern.Location = New System.Drawing.Point(620, 15)
        Me.cbxSucheSpeichern.Name = "cbxSucheSpeichern"
        Me.cbxSucheSpeichern.Size = New System.Drawing.Size(381, 20)
        Me.cbxSucheSpeichern.TabIndex = 9
        Me.cbxSucheSpeichern.Text = "Bei der Suche die Suchparameter speichern"
        Me.cbxSucheSpeichern.UseVisualStyleBackColor = True
        '
        'btnSuche
        '
        Me.btnSuche.Location = New System.Drawing.Point(863, 665)
        Me.btnSuche.Name = "btnSuche"
        Me.btnSuche.Size = New System.Drawing.Size(129, 29)
        Me.btnSuche.TabIndex = 8
        Me.btnSuche.Text = "Suchen"
        Me.btnSuche.UseVisualStyleBackColor = True
        '
        'tbxSuchtext
        '
        Me.tbxSuchtext.Location = New System.Drawing.Point(593, 667)
        Me.tbxSuchtext.Name = "tbxSuchtext"
        Me.tbxSuchtext.Size = New System.Drawing.Size(237, 23)
        Me.tbxSuchtext.TabIndex = 7
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(411, 670)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(166, 17)
        Me.Label19.TabIndex = 6
        Me.Label19.Text = "nach diesem Text"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbFelder
        '
        Me.cbFelder.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbFelder.FormattingEnabled = True
        Me.cbFelder.Location = New System.Drawing.Point(197, 667)
        Me.cbFelder.Name = "cbFelder"
        Me.cbFelder.Size = New System.Drawing.Size(205, 24)
        Me.cbFelder.TabIndex = 5
        '
        'lblSuche
        '
        Me.lblSuche.Location = New System.Drawing.Point(14, 673)
        Me.lblSuche.Name = "lblSuche"
        Me.lblSuche.Size = New System.Drawing.Size(166, 17)
        Me.lblSuche.TabIndex = 4
        Me.lblSuche.Text = "Suche im Feld"
        Me.lblSuche.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'rbAlle
        '
        Me.rbAlle.Location = New System.Drawing.Point(414, 10)
        Me.rbAlle.Name = "rbAlle"
        Me.rbAlle.Size = New System.Drawing.Size(174, 26)
        Me.rbAlle.TabIndex = 3
        Me.rbAlle.Text = "Alle"
        Me.rbAlle.UseVisualStyleBackColor = True
        '
        'rbJahr
        '
        Me.rbJahr.Location = New System.Drawing.Point(239, 10)
        Me.rbJahr.Name = "rbJahr"
        Me.rbJahr.Size = New System.Drawing.Size(151, 26)
        Me.rbJahr.TabIndex = 2
        Me.rbJahr.Text = "Laufendes Jahr"
        Me.rbJahr.UseVisualStyleBackColor = True
        '
        'rbMonat
        '
        Me.rbMonat.Checked = True
        Me.rbMonat.Location = New System.Drawing.Point(44, 10)
        Me.rbMonat.Name = "rbMonat"
        Me.rbMonat.Size = New System.Drawing.Size(151, 26)
        Me.rbMonat.TabIndex = 1
        Me.rbMonat.TabStop = True
        Me.rbMonat.Text = "Laufender Monat"
        Me.rbMonat.UseVisualStyleBackColor = True
        '
        'ListView1
        '
        Me.ListView1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ListView1.FullRowSelect = True
        Me.ListView1.Location = New System.Drawing.Point(3, 43)
        Me.ListView1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ListView1.MultiSelect = False
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(998, 618)
        Me.ListView1.TabIndex = 0
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'tpExport
        '
        Me.tpExport.BackColor = System.Drawing.Color.Gainsboro
        Me.tpExport.Controls.Add(Me.btnKeine)
        Me.tpExport.Controls.Add(Me.btnAlle)
        Me.tpExport.Controls.Add(Me.btmFertig)
        Me.tpExport.Controls.Add(Me.lblEndText)
        Me.tpExport.Controls.Add(Me.rbCSV)
        Me.tpExport.Controls.Add(Me.rbText)
        Me.tpExport.Controls.Add(Me.GroupBox2)
        Me.tpExport.Controls.Add(Me.Label21)
        Me.tpExport.Controls.Add(Me.gbSelect)
        Me.tpExport.Location = New System.Drawing.Point(4, 25)
        Me.tpExport.Name = "tpExport"
        Me.tpExport.Size = New System.Drawing.Size(1007, 701)
        Me.tpExport.TabIndex = 4
        Me.tpExport.Text = "Export"
        '
        'btnKeine
        '
        Me.btnKeine.Location = New System.Drawing.Point(203, 194)
        Me.btnKeine.Name = "btnKeine"
        Me.btnKeine.Size = New System.Drawing.Size(136, 37)
        Me.btnKeine.TabIndex = 3
        Me.btnKeine.Text = "Keine Auswählen"
        '
        'btnAlle
        '
        Me.btnAlle.Location = New System.Drawing.Point(59, 194)
        Me.btnAlle.Name = "btnAlle"
        Me.btnAlle.Size = New System.Drawing.Size(136, 37)
        Me.btnAlle.TabIndex = 2
        Me.btnAlle.Text = "Alle Auswählen"
        '
        'btmFertig
        '
        Me.btmFertig.Location = New System.Drawing.Point(813, 627)
        Me.btmFertig.Name = "btmFertig"
        Me.btmFertig.Size = New System.Drawing.Size(167, 40)
        Me.btmFertig.TabIndex = 8
        Me.btmFertig.Text = "Export starten"
        '
        'lblEndText
        '
        Me.lblEndText.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEndText.ForeColor = System.Drawing.Color.Green
        Me.lblEndText.Location = New System.Drawing.Point(18, 627)
        Me.lblEndText.Name = "lblEndText"
        Me.lblEndText.Size = New System.Drawing.Size(775, 48)
        Me.lblEndText.TabIndex = 7
        Me.lblEndText.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblEndText.Visible = False
        '
        'rbCSV
        '
        Me.rbCSV.Checked = True
        Me.rbCSV.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbCSV.Location = New System.Drawing.Point(448, 268)
        Me.rbCSV.Name = "rbCSV"
        Me.rbCSV.Size = New System.Drawing.Size(330, 20)
        Me.rbCSV.TabIndex = 5
        Me.rbCSV.TabStop = True
        Me.rbCSV.Text = "CSV-Datei (csv)"
        '
        'rbText
        '
        Me.rbText.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbText.Location = New System.Drawing.Point(59, 268)
        Me.rbText.Name = "rbText"
        Me.rbText.Size = New System.Drawing.Size(306, 20)
        Me.rbText.TabIndex = 4
        Me.rbText.Text = "Textdatei (txt)"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.cbUmruch)
        Me.GroupBox2.Controls.Add(Me.rbUnicode)
        Me.GroupBox2.Controls.Add(Me.rbUtf8)
        Me.GroupBox2.Controls.Add(Me.rbAscii)
        Me.GroupBox2.Controls.Add(Me.Label22)
        Me.GroupBox2.Controls.Add(Me.cbHealine)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(22, 338)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(958, 134)
        Me.GroupBox2.TabIndex = 6
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "In welchem Format soll die Exportdatei gespeichert werden:"
        '
        'cbUmruch
        '
        Me.cbUmruch.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.cbUmruch.Location = New System.Drawing.Point(9, 33)
        Me.cbUmruch.Name = "cbUmruch"
        Me.cbUmruch.Size = New System.Drawing.Size(905, 19)
        Me.cbUmruch.TabIndex = 5
        Me.cbUmruch.Text = "Die Zeilenumbrüche in den Textfeldern sollen entfernt werden"
        Me.cbUmruch.UseVisualStyleBackColor = True
        '
        'rbUnicode
        '
        Me.rbUnicode.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbUnicode.Location = New System.Drawing.Point(6, 110)
        Me.rbUnicode.Name = "rbUnicode"
        Me.rbUnicode.Size = New System.Drawing.Size(143, 19)
        Me.rbUnicode.TabIndex = 2
        Me.rbUnicode.Tag = "NOMULT"
        Me.rbUnicode.Text = "Unicode"
        Me.rbUnicode.UseVisualStyleBackColor = True
        '
        'rbUtf8
        '
        Me.rbUtf8.Checked = True
        Me.rbUtf8.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbUtf8.Location = New System.Drawing.Point(464, 112)
        Me.rbUtf8.Name = "rbUtf8"
        Me.rbUtf8.Size = New System.Drawing.Size(124, 19)
        Me.rbUtf8.TabIndex = 4
        Me.rbUtf8.TabStop = True
        Me.rbUtf8.Tag = "NOMULT"
        Me.rbUtf8.Text = "UTF8"
        Me.rbUtf8.UseVisualStyleBackColor = True
        '
        'rbAscii
        '
        Me.rbAscii.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbAscii.Location = New System.Drawing.Point(234, 109)
        Me.rbAscii.Name = "rbAscii"
        Me.rbAscii.Size = New System.Drawing.Size(163, 22)
        Me.rbAscii.TabIndex = 3
        Me.rbAscii.Tag = "NOMULT"
        Me.rbAscii.Text = "ASCII"
        Me.rbAscii.UseVisualStyleBackColor = True
        '
        'Label22
        '
        Me.Label22.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.Label22.Location = New System.Drawing.Point(6, 89)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(794, 19)
        Me.Label22.TabIndex = 1
        Me.Label22.Text = "In welchem Textformat sollen die Daten geschrieben werden"
        '
        'cbHealine
        '
        Me.cbHealine.Checked = True
        Me.cbHealine.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbHealine.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.cbHealine.Location = New System.Drawing.Point(8, 58)
        Me.cbHealine.Name = "cbHealine"
        Me.cbHealine.Size = New System.Drawing.Size(905, 19)
        Me.cbHealine.TabIndex = 0
        Me.cbHealine.Text = "Die erste Zeile enthält die Spaltenüberschriften"
        Me.cbHealine.UseVisualStyleBackColor = True
        '
        'Label21
        '
        Me.Label21.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(8, 16)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(984, 28)
        Me.Label21.TabIndex = 0
        Me.Label21.Text = "Setzen Sie in jedes Feld das übertragen werden soll ein Häkchen!"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'gbSelect
        '
        Me.gbSelect.Controls.Add(Me.CheckBox101)
        Me.gbSelect.Controls.Add(Me.CheckBox102)
        Me.gbSelect.Controls.Add(Me.CheckBox103)
        Me.gbSelect.Controls.Add(Me.CheckBox104)
        Me.gbSelect.Controls.Add(Me.CheckBox105)
        Me.gbSelect.Controls.Add(Me.CheckBox106)
        Me.gbSelect.Controls.Add(Me.CheckBox107)
        Me.gbSelect.Controls.Add(Me.CheckBox108)
        Me.gbSelect.Controls.Add(Me.CheckBox109)
        Me.gbSelect.Controls.Add(Me.CheckBox110)
        Me.gbSelect.Location = New System.Drawing.Point(21, 47)
        Me.gbSelect.Name = "gbSelect"
        Me.gbSelect.Size = New System.Drawing.Size(959, 128)
        Me.gbSelect.TabIndex = 1
        Me.gbSelect.TabStop = False
        '
        'CheckBox101
        '
        Me.CheckBox101.Location = New System.Drawing.Point(64, 20)
        Me.CheckBox101.Name = "CheckBox101"
        Me.CheckBox101.Size = New System.Drawing.Size(376, 20)
        Me.CheckBox101.TabIndex = 0
        Me.CheckBox101.Tag = "ObjektNr"
        Me.CheckBox101.Text = "Nummer"
        '
        'CheckBox102
        '
        Me.CheckBox102.Location = New System.Drawing.Point(64, 40)
        Me.CheckBox102.Name = "CheckBox102"
        Me.CheckBox102.Size = New System.Drawing.Size(376, 20)
        Me.CheckBox102.TabIndex = 1
        Me.CheckBox102.Tag = "Datum"
        Me.CheckBox102.Text = "Datum"
        '
        'CheckBox103
        '
        Me.CheckBox103.Location = New System.Drawing.Point(64, 62)
        Me.CheckBox103.Name = "CheckBox103"
        Me.CheckBox103.Size = New System.Drawing.Size(376, 20)
        Me.CheckBox103.TabIndex = 2
        Me.CheckBox103.Tag = "ObjektBezeichnung"
        Me.CheckBox103.Text = "Bezeichnung"
        '
        'CheckBox104
        '
        Me.CheckBox104.Location = New System.Drawing.Point(64, 82)
        Me.CheckBox104.Name = "CheckBox104"
        Me.CheckBox104.Size = New System.Drawing.Size(376, 20)
        Me.CheckBox104.TabIndex = 3
        Me.CheckBox104.Tag = "Latein"
        Me.CheckBox104.Text = "Latein"
        '
        'CheckBox105
        '
        Me.CheckBox105.Location = New System.Drawing.Point(64, 102)
        Me.CheckBox105.Name = "CheckBox105"
        Me.CheckBox105.Size = New System.Drawing.Size(376, 20)
        Me.CheckBox105.TabIndex = 4
        Me.CheckBox105.Tag = "Schnitt"
        Me.CheckBox105.Text = "Schnitt"
        '
        'CheckBox106
        '
        Me.CheckBox106.Location = New System.Drawing.Point(557, 20)
        Me.CheckBox106.Name = "CheckBox106"
        Me.CheckBox106.Size = New System.Drawing.Size(357, 20)
        Me.CheckBox106.TabIndex = 5
        Me.CheckBox106.Tag = "Fixierung"
        Me.CheckBox106.Text = "Fixierung"
        '
        'CheckBox107
        '
        Me.CheckBox107.Location = New System.Drawing.Point(557, 40)
        Me.CheckBox107.Name = "CheckBox107"
        Me.CheckBox107.Size = New System.Drawing.Size(357, 20)
        Me.CheckBox107.TabIndex = 6
        Me.CheckBox107.Tag = "Bearbeitung"
        Me.CheckBox107.Text = "Bearbeitung"
        '
        'CheckBox108
        '
        Me.CheckBox108.Location = New System.Drawing.Point(557, 60)
        Me.CheckBox108.Name = "CheckBox108"
        Me.CheckBox108.Size = New System.Drawing.Size(357, 20)
        Me.CheckBox108.TabIndex = 7
        Me.CheckBox108.Tag = "Färbung"
        Me.CheckBox108.Text = "Färbung"
        '
        'CheckBox109
        '
        Me.CheckBox109.Location = New System.Drawing.Point(557, 82)
        Me.CheckBox109.Name = "CheckBox109"
        Me.CheckBox109.Size = New System.Drawing.Size(357, 20)
        Me.CheckBox109.TabIndex = 8
        Me.CheckBox109.TabStop = False
        Me.CheckBox109.Tag = "Eideckung"
        Me.CheckBox109.Text = "Eindeckung"
        '
        'CheckBox110
        '
        Me.CheckBox110.Location = New System.Drawing.Point(557, 104)
        Me.CheckBox110.Name = "CheckBox110"
        Me.CheckBox110.Size = New System.Drawing.Size(357, 20)
        Me.CheckBox110.TabIndex = 9
        Me.CheckBox110.Tag = "Bemerkung"
        Me.CheckBox110.Text = "Bemerkung"
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.Color.Gainsboro
        Me.TabPage3.Controls.Add(Me.rbDate)
        Me.TabPage3.Controls.Add(Me.rbLdNum)
        Me.TabPage3.Controls.Add(Me.rbFrei)
        Me.TabPage3.Controls.Add(Me.cbxBilderOrdner)
        Me.TabPage3.Controls.Add(Me.tbxTexte)
        Me.TabPage3.Controls.Add(Me.btnTextSave)
        Me.TabPage3.Controls.Add(Me.btnTextdelete)
        Me.TabPage3.Controls.Add(Me.btnNeuerText)
        Me.TabPage3.Controls.Add(Me.lvTexte)
        Me.TabPage3.Controls.Add(Me.btnEindecken)
        Me.TabPage3.Controls.Add(Me.btnFixierung)
        Me.TabPage3.Controls.Add(Me.btnfärben)
        Me.TabPage3.Controls.Add(Me.btnSchnitt)
        Me.TabPage3.Location = New System.Drawing.Point(4, 25)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(1007, 701)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Einstellungen"
        '
        'rbDate
        '
        Me.rbDate.Location = New System.Drawing.Point(56, 36)
        Me.rbDate.Name = "rbDate"
        Me.rbDate.Size = New System.Drawing.Size(926, 22)
        Me.rbDate.TabIndex = 12
        Me.rbDate.TabStop = True
        Me.rbDate.Text = "Objektnummer wird im Format JJMMxxxx automatisch hochgezählt. Z.B  12020001"
        Me.rbDate.UseVisualStyleBackColor = True
        '
        'rbLdNum
        '
        Me.rbLdNum.Location = New System.Drawing.Point(56, 64)
        Me.rbLdNum.Name = "rbLdNum"
        Me.rbLdNum.Size = New System.Drawing.Size(926, 22)
        Me.rbLdNum.TabIndex = 11
        Me.rbLdNum.TabStop = True
        Me.rbLdNum.Text = "Objektnummer wird als Laufende Nummer  automatisch hochgezählt"
        Me.rbLdNum.UseVisualStyleBackColor = True
        '
        'rbFrei
        '
        Me.rbFrei.Location = New System.Drawing.Point(56, 10)
        Me.rbFrei.Name = "rbFrei"
        Me.rbFrei.Size = New System.Drawing.Size(917, 22)
        Me.rbFrei.TabIndex = 10
        Me.rbFrei.TabStop = True
        Me.rbFrei.Text = "Objektnummer wird alphanumerisch frei vergeben. Eingabe beim speichern ist erforde" & _
            "rlich."
        Me.rbFrei.UseVisualStyleBackColor = True
        '
        'cbxBilderOrdner
        '
        Me.cbxBilderOrdner.Location = New System.Drawing.Point(55, 96)
        Me.cbxBilderOrdner.Name = "cbxBilderOrdner"
        Me.cbxBilderOrdner.Size = New System.Drawing.Size(885, 20)
        Me.cbxBilderOrdner.TabIndex = 9
        Me.cbxBilderOrdner.Text = "Alle Bilder befinden sich im Ordner PICTURES und Unterordnern der Anwendung"
        Me.cbxBilderOrdner.UseVisualStyleBackColor = True
        '
        'tbxTexte
        '
        Me.tbxTexte.Enabled = False
        Me.tbxTexte.Location = New System.Drawing.Point(54, 552)
        Me.tbxTexte.Multiline = True
        Me.tbxTexte.Name = "tbxTexte"
        Me.tbxTexte.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.tbxTexte.Size = New System.Drawing.Size(886, 105)
        Me.tbxTexte.TabIndex = 7
        '
        'btnTextSave
        '
        Me.btnTextSave.Location = New System.Drawing.Point(769, 663)
        Me.btnTextSave.Name = "btnTextSave"
        Me.btnTextSave.Size = New System.Drawing.Size(171, 30)
        Me.btnTextSave.TabIndex = 6
        Me.btnTextSave.Text = "Text speichern"
        Me.btnTextSave.UseVisualStyleBackColor = True
        '
        'btnTextdelete
        '
        Me.btnTextdelete.Location = New System.Drawing.Point(237, 663)
        Me.btnTextdelete.Name = "btnTextdelete"
        Me.btnTextdelete.Size = New System.Drawing.Size(143, 30)
        Me.btnTextdelete.TabIndex = 5
        Me.btnTextdelete.Text = "Text löschen"
        Me.btnTextdelete.UseVisualStyleBackColor = True
        '
        'btnNeuerText
        '
        Me.btnNeuerText.Location = New System.Drawing.Point(52, 663)
        Me.btnNeuerText.Name = "btnNeuerText"
        Me.btnNeuerText.Size = New System.Drawing.Size(143, 30)
        Me.btnNeuerText.TabIndex = 4
        Me.btnNeuerText.Text = "Neuer Text"
        Me.btnNeuerText.UseVisualStyleBackColor = True
        '
        'lvTexte
        '
        Me.lvTexte.Location = New System.Drawing.Point(52, 160)
        Me.lvTexte.Name = "lvTexte"
        Me.lvTexte.Size = New System.Drawing.Size(888, 386)
        Me.lvTexte.TabIndex = 8
        Me.lvTexte.UseCompatibleStateImageBehavior = False
        '
        'btnEindecken
        '
        Me.btnEindecken.Location = New System.Drawing.Point(515, 127)
        Me.btnEindecken.Name = "btnEindecken"
        Me.btnEindecken.Size = New System.Drawing.Size(134, 30)
        Me.btnEindecken.TabIndex = 3
        Me.btnEindecken.Text = "Texte eindecken"
        Me.btnEindecken.UseVisualStyleBackColor = True
        '
        'btnFixierung
        '
        Me.btnFixierung.Location = New System.Drawing.Point(367, 126)
        Me.btnFixierung.Name = "btnFixierung"
        Me.btnFixierung.Size = New System.Drawing.Size(133, 30)
        Me.btnFixierung.TabIndex = 2
        Me.btnFixierung.Text = "Texte Fixierung"
        Me.btnFixierung.UseVisualStyleBackColor = True
        '
        'btnfärben
        '
        Me.btnfärben.Location = New System.Drawing.Point(211, 126)
        Me.btnfärben.Name = "btnfärben"
        Me.btnfärben.Size = New System.Drawing.Size(132, 30)
        Me.btnfärben.TabIndex = 1
        Me.btnfärben.Text = "Texte färben"
        Me.btnfärben.UseVisualStyleBackColor = True
        '
        'btnSchnitt
        '
        Me.btnSchnitt.Location = New System.Drawing.Point(54, 126)
        Me.btnSchnitt.Name = "btnSchnitt"
        Me.btnSchnitt.Size = New System.Drawing.Size(131, 30)
        Me.btnSchnitt.TabIndex = 0
        Me.btnSchnitt.Text = "Texte Schnitt"
        Me.btnSchnitt.UseVisualStyleBackColor = True
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.Color.Gainsboro
        Me.TabPage4.Controls.Add(Me.GroupBox1)
        Me.TabPage4.Controls.Add(Me.lblInfo)
        Me.TabPage4.Controls.Add(Me.Label17)
        Me.TabPage4.Controls.Add(Me.Label28)
        Me.TabPage4.Controls.Add(Me.cbSprache)
        Me.TabPage4.Location = New System.Drawing.Point(4, 25)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(1007, 701)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Sprachen"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lblSP18)
        Me.GroupBox1.Controls.Add(Me.lblSP17)
        Me.GroupBox1.Controls.Add(Me.lblSP16)
        Me.GroupBox1.Controls.Add(Me.lblSP15)
        Me.GroupBox1.Controls.Add(Me.lblSP14)
        Me.GroupBox1.Controls.Add(Me.lblSP13)
        Me.GroupBox1.Controls.Add(Me.lblSP12)
        Me.GroupBox1.Controls.Add(Me.lblSP11)
        Me.GroupBox1.Controls.Add(Me.lblSP0)
        Me.GroupBox1.Controls.Add(Me.lblSP10)
        Me.GroupBox1.Controls.Add(Me.lblSP9)
        Me.GroupBox1.Controls.Add(Me.lblSP8)
        Me.GroupBox1.Controls.Add(Me.lblSP7)
        Me.GroupBox1.Controls.Add(Me.lblSP6)
        Me.GroupBox1.Controls.Add(Me.lblSP5)
        Me.GroupBox1.Controls.Add(Me.lblSP4)
        Me.GroupBox1.Controls.Add(Me.lblSP3)
        Me.GroupBox1.Controls.Add(Me.lblSP2)
        Me.GroupBox1.Controls.Add(Me.lblSP1)
        Me.GroupBox1.Location = New System.Drawing.Point(16, 111)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(986, 582)
        Me.GroupBox1.TabIndex = 69
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = " Programminterne Texte"
        '
        'lblSP18
        '
        Me.lblSP18.Location = New System.Drawing.Point(17, 515)
        Me.lblSP18.Name = "lblSP18"
        Me.lblSP18.Size = New System.Drawing.Size(951, 27)
        Me.lblSP18.TabIndex = 18
        Me.lblSP18.Text = "Die Daten können wegen eines Datenbankfehlers nicht gelesen werden!"
        '
        'lblSP17
        '
        Me.lblSP17.Location = New System.Drawing.Point(18, 488)
        Me.lblSP17.Name = "lblSP17"
        Me.lblSP17.Size = New System.Drawing.Size(951, 27)
        Me.lblSP17.TabIndex = 17
        Me.lblSP17.Text = "Die Daten werden Zusammengestellt und in die Exportdatei geschrieben. Der Vorgang " & _
            "kann je nach Datenmenge einige Minuten in Anspruch nehmen."
        '
        'lblSP16
        '
        Me.lblSP16.Location = New System.Drawing.Point(18, 461)
        Me.lblSP16.Name = "lblSP16"
        Me.lblSP16.Size = New System.Drawing.Size(951, 27)
        Me.lblSP16.TabIndex = 16
        Me.lblSP16.Text = "Es sind keine Felder ausgewählt!"
        '
        'lblSP15
        '
        Me.lblSP15.Location = New System.Drawing.Point(17, 434)
        Me.lblSP15.Name = "lblSP15"
        Me.lblSP15.Size = New System.Drawing.Size(951, 27)
        Me.lblSP15.TabIndex = 15
        Me.lblSP15.Text = "Die Exportdatei kann nicht geöffnet werden. Möglicherweise befindet sie sich im Zu" & _
            "griff einer anderen Anwendung."
        '
        'lblSP14
        '
        Me.lblSP14.Location = New System.Drawing.Point(18, 407)
        Me.lblSP14.Name = "lblSP14"
        Me.lblSP14.Size = New System.Drawing.Size(951, 27)
        Me.lblSP14.TabIndex = 14
        Me.lblSP14.Text = "Die Speicherung der Exportdatei wurde erfolgreich abgeschlossen."
        '
        'lblSP13
        '
        Me.lblSP13.Location = New System.Drawing.Point(17, 380)
        Me.lblSP13.Name = "lblSP13"
        Me.lblSP13.Size = New System.Drawing.Size(951, 27)
        Me.lblSP13.TabIndex = 13
        Me.lblSP13.Text = "Suche in allen Feldern"
        '
        'lblSP12
        '
        Me.lblSP12.Location = New System.Drawing.Point(17, 353)
        Me.lblSP12.Name = "lblSP12"
        Me.lblSP12.Size = New System.Drawing.Size(951, 27)
        Me.lblSP12.TabIndex = 12
        Me.lblSP12.Text = "Fehler beim laden der Bilder"
        '
        'lblSP11
        '
        Me.lblSP11.Location = New System.Drawing.Point(17, 326)
        Me.lblSP11.Name = "lblSP11"
        Me.lblSP11.Size = New System.Drawing.Size(951, 27)
        Me.lblSP11.TabIndex = 11
        Me.lblSP11.Text = "Objektnummer fehlt"
        '
        'lblSP0
        '
        Me.lblSP0.Location = New System.Drawing.Point(17, 29)
        Me.lblSP0.Name = "lblSP0"
        Me.lblSP0.Size = New System.Drawing.Size(951, 27)
        Me.lblSP0.TabIndex = 0
        Me.lblSP0.Text = "Ordner für Bilder"
        '
        'lblSP10
        '
        Me.lblSP10.Location = New System.Drawing.Point(17, 299)
        Me.lblSP10.Name = "lblSP10"
        Me.lblSP10.Size = New System.Drawing.Size(951, 27)
        Me.lblSP10.TabIndex = 10
        Me.lblSP10.Text = "Es können nur Bilder aus dem gleichen Pfad hinzugefügt werden!"
        '
        'lblSP9
        '
        Me.lblSP9.Location = New System.Drawing.Point(17, 83)
        Me.lblSP9.Name = "lblSP9"
        Me.lblSP9.Size = New System.Drawing.Size(951, 27)
        Me.lblSP9.TabIndex = 2
        Me.lblSP9.Text = "Anzahl Bilder ausgewählt"
        '
        'lblSP8
        '
        Me.lblSP8.Location = New System.Drawing.Point(17, 245)
        Me.lblSP8.Name = "lblSP8"
        Me.lblSP8.Size = New System.Drawing.Size(951, 27)
        Me.lblSP8.TabIndex = 8
        Me.lblSP8.Text = "Bilddateien"
        '
        'lblSP7
        '
        Me.lblSP7.Location = New System.Drawing.Point(17, 218)
        Me.lblSP7.Name = "lblSP7"
        Me.lblSP7.Size = New System.Drawing.Size(951, 27)
        Me.lblSP7.TabIndex = 7
        Me.lblSP7.Text = "Die Objektnummer XXX existiert bereits. Sollen die gespeicherten Daten mit den neu" & _
            "en Daten überschrieben werden?"
        '
        'lblSP6
        '
        Me.lblSP6.Location = New System.Drawing.Point(17, 191)
        Me.lblSP6.Name = "lblSP6"
        Me.lblSP6.Size = New System.Drawing.Size(951, 27)
        Me.lblSP6.TabIndex = 6
        Me.lblSP6.Text = "Warnung"
        '
        'lblSP5
        '
        Me.lblSP5.Location = New System.Drawing.Point(17, 164)
        Me.lblSP5.Name = "lblSP5"
        Me.lblSP5.Size = New System.Drawing.Size(951, 27)
        Me.lblSP5.TabIndex = 5
        Me.lblSP5.Text = "Fehlende Eingaben"
        '
        'lblSP4
        '
        Me.lblSP4.Location = New System.Drawing.Point(17, 137)
        Me.lblSP4.Name = "lblSP4"
        Me.lblSP4.Size = New System.Drawing.Size(951, 27)
        Me.lblSP4.TabIndex = 4
        Me.lblSP4.Text = "Ohne Objektbezeichnung macht das Speichern keinen Sinn."
        '
        'lblSP3
        '
        Me.lblSP3.Location = New System.Drawing.Point(17, 110)
        Me.lblSP3.Name = "lblSP3"
        Me.lblSP3.Size = New System.Drawing.Size(951, 27)
        Me.lblSP3.TabIndex = 3
        Me.lblSP3.Text = "Soll der Datensatz XXX jetzt endgültig gelöscht werden?"
        '
        'lblSP2
        '
        Me.lblSP2.Location = New System.Drawing.Point(17, 272)
        Me.lblSP2.Name = "lblSP2"
        Me.lblSP2.Size = New System.Drawing.Size(951, 27)
        Me.lblSP2.TabIndex = 9
        Me.lblSP2.Text = "Datensatz löschen"
        '
        'lblSP1
        '
        Me.lblSP1.Location = New System.Drawing.Point(17, 56)
        Me.lblSP1.Name = "lblSP1"
        Me.lblSP1.Size = New System.Drawing.Size(951, 27)
        Me.lblSP1.TabIndex = 1
        Me.lblSP1.Text = "Anzahl Bilder im Ordner"
        '
        'lblInfo
        '
        Me.lblInfo.Location = New System.Drawing.Point(33, 66)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(951, 54)
        Me.lblInfo.TabIndex = 68
        Me.lblInfo.Text = "Die Maustaste auf einen Text setzen und die Tastenkombination ALT+STRG+L drücken." & _
            " Es öffnet sich ein Fenster in dem der Text für die gewählte Sprache eingegeben " & _
            "werden kann."
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(353, 17)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(632, 52)
        Me.Label17.TabIndex = 56
        Me.Label17.Text = "Das Programm starte in der Sprache des Betriebssystems.  Wenn die Einstellung hier" & _
            " geändert wird muss das Programm neu gestartet werden damit die Einstellung gült" & _
            "ig wird."
        '
        'Label28
        '
        Me.Label28.Location = New System.Drawing.Point(13, 20)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(131, 16)
        Me.Label28.TabIndex = 54
        Me.Label28.Text = "Sprache"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbSprache
        '
        Me.cbSprache.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbSprache.Location = New System.Drawing.Point(152, 17)
        Me.cbSprache.Name = "cbSprache"
        Me.cbSprache.Size = New System.Drawing.Size(186, 24)
        Me.cbSprache.TabIndex = 0
        Me.cbSprache.Tag = ""
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'FrmMikroskopieDatenbank
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1008, 730)
        Me.Controls.Add(Me.TabControl1)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "FrmMikroskopieDatenbank"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Mikroskopie Datenbank"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.PnlBilder.ResumeLayout(False)
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupBis, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupVon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupBoxNr, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupBewertung, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpLinkliste.ResumeLayout(False)
        Me.gpxLinkEditor.ResumeLayout(False)
        Me.gpxLinkEditor.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.tpExport.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.gbSelect.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
