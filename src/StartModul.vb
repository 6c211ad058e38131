Imports System
Imports System.Windows.Forms
Imports System.IO
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D
Imports System.Collections
Imports System.Data
Imports System.Data.Oledb

Module StartModul

    Friend Mu As clsMultiling
    Friend pp As ClsProgrammParameter
    Friend Fl As FunctionLib = New FunctionLib

    Friend PubPicPfad As String = ""
    Friend PubIniDateiName As String = "Mikro.ini"
    Friend PubListselect As Integer = 0

    Friend Const B1 As String = " "

    Friend MinDatum As Date = DateSerial(1900, 1, 1)
    Friend MaxDatum As Date = DateSerial(2070, 12, 31)

    Friend ErrorText(10) As String


    ''' <summary>
    ''' Nummernkreise: 2 = freie Nummer, die beim Speichern eingegeben werden muss
    ''' </summary>
    Friend Enum nummernkreise
        Kreis_Prüfen = 2
    End Enum

    Friend colMyPrinters As ArrayList
    Friend idpiX As Single = 0
    Friend idpiY As Single = 0

    Friend Function Initialisierung() As Boolean
        Dim bStart As Boolean = True
        Dim sPath As String = ""
        Dim sText As String = ""
        Dim sMeldung As String = ""
        Dim sCaption As String = ""
        'Wenn das Programm als Kopie läuft wird False zurückgegeben
        If AppPrevInstance() Then
            bStart = False
            Initialisierung = bStart
            Exit Function
        End If
        'Bereitet die Anwendung vor, Aktivierung visueller XP-Stile
        Application.EnableVisualStyles()

        sPath = Application.StartupPath
        ' A trailing backslash is needed because file names are appended to this path directly.
        If Not sPath.EndsWith("\") Then
            sPath = sPath & "\"
        End If

        ' Writing and deleting a test file proves the program folder is writable; any exception
        ' stops the start with a message.
        Try
            Dim strTest As String = sPath & "Test.sta"
            ' A leftover test file from an earlier run is removed first.
            If File.Exists(strTest) Then
                File.Delete(strTest)
            End If
            Dim objTest As System.IO.StreamWriter = New System.IO.StreamWriter(strTest)
            objTest.Write(B1)
            objTest.Close()
            If File.Exists(strTest) Then
                File.Delete(strTest)
            End If

        Catch
            sText = "Zugriffsprobleme auf Laufwerk "
            sMeldung = ". Das Programm kann nicht gestartet werden. Bitte wenden Sie sich an Ihren Systemadministrator!"
            sCaption = "Fehlermeldung"
            MessageBox.Show(sText & sPath & sMeldung, sCaption, MessageBoxButtons.OK, MessageBoxIcon.Error)
            bStart = False
            Initialisierung = bStart
            Exit Function
        End Try

        sMeldung = ""
        pp = New ClsProgrammParameter
        ' The user database status is checked only after the system database reports no problem,
        ' and Mu is created only in that case.
        If Not pp.StatusSysDB = "" Then
            sMeldung = pp.StatusSysDB
        Else
            Mu = New clsMultiling
            If Not pp.StatusDB = "" Then
                sMeldung = pp.StatusDB
            End If
        End If

        ' A database error only clears bStart; the picture folder below is still set up before
        ' returning.
        If Not sMeldung = "" Then
            sText = "Zugriffsprobleme auf Datenbank."
            sCaption = "Fehlermeldung"
            MessageBox.Show(sMeldung, sCaption, MessageBoxButtons.OK, MessageBoxIcon.Error)
            bStart = False
        End If

        PubPicPfad = pp.Path & "PICTURES"
        Dim DirInfo As New DirectoryInfo(PubPicPfad)
        If Not DirInfo.Exists Then
            Try
                'Verzeichnis anlegen
                DirInfo.Create()
            Catch
                ' An empty PubPicPfad means the picture folder could not be created.
                PubPicPfad = ""
            End Try
        End If

        ' Saved settings are read only when every earlier check passed.
        If bStart Then
            'Sprache und Nummernkreis ermitteln
            PubIniDateiName = pp.Path & PubIniDateiName
            If File.Exists(PubIniDateiName) Then
                ' The section name "Setings" must match the INI file exactly as written.
                pp.LastObject = Fl.INIGetValue(PubIniDateiName, "Setings", "Lastobjekt")

                pp.Usersprache = Fl.INIGetInt(PubIniDateiName, "Sprache", "Sprachnummer")
                ' Only the upper bound is checked; a language number above 7 falls back to 1.
                If pp.Usersprache > 7 Then
                    pp.Usersprache = 1
                End If
                pp.Nummernkreis = Fl.INIGetInt(PubIniDateiName, "Nummernkreis", "Nummer")
                ' Values above 2 are capped at 2; 1 is the automatic numbering used as default.
                If pp.Nummernkreis > nummernkreise.Kreis_Prüfen Then
                    pp.Nummernkreis = nummernkreise.Kreis_Prüfen
                End If
                'Ort des Abspeicherns wird ermittelt
                pp.PicturesIntern = Fl.INIGetBool(PubIniDateiName, "Pictures", "Intern")
                'Listenfstlegung
                PubListselect = Fl.INIGetInt(PubIniDateiName, "ListSelect", "Select")
                'Letzte Suchparameter wieder herstellen
                pp.SearchSave = Fl.INIGetBool(PubIniDateiName, "Search", "Save")
                pp.SearchIndex = Fl.INIGetInt(PubIniDateiName, "Search", "Index")
                pp.SearchText = Fl.INIGetValue(PubIniDateiName, "Search", "Text")
            Else
                ' Without an INI file the search settings and last object keep whatever
                ' ClsProgrammParameter set.
                pp.Usersprache = pp.SystemSpracheNummer
                pp.Nummernkreis = 1 'automatischer Nummernkreis
                pp.PicturesIntern = False 'Im Filesytem
            End If
        End If

        Initialisierung = bStart
    End Function
    Private Function AppPrevInstance() As Boolean
        'Diese Funktion verhindert die Ausführung einer weiteren Kopie des Programms unter demselben Namen
        Dim MyProcess As Process() = Process.GetProcessesByName(Process.GetCurrentProcess.ProcessName)
        ' The current process is included in the list, so more than one entry means another
        ' process with the same name is running.
        If MyProcess.Length > 1 Then
            AppPrevInstance = True
        Else
            AppPrevInstance = False
        End If
    End Function


#Region "Sonstiges "
    ''' <summary>
    ''' Combo mit Texten laden
    ''' </summary>
    Public Sub CreateCombobox(ByRef cbx As ComboBox)
        Dim strSQL As String = ""
        Dim MyReader As OleDb.OleDbDataReader
        Dim Eintrag As String = ""
        ' The combo box name selects the query, so these names must match the form controls
        ' exactly.
        Select Case cbx.Name
            Case "cbSchnitt"
                strSQL = "SELECT SchnittText FROM Schnitttext;"
            Case "cbFixierung"
                strSQL = "SELECT FixierText FROM Fixiertext;"
            Case "cbFärbung"
                strSQL = "SELECT FärbeText FROM Färbetext;"
            Case "cbEindeckung"
                strSQL = "SELECT EindeckText FROM Eindecktext;"
            Case "cbLinkGruppen"
                strSQL = "SELECT DISTINCT LinkGruppe FROM LinkList ORDER BY LinkGruppe;"
        End Select
        MyReader = pp.ConDB.ReaderRead(strSQL)

        With cbx
            .BeginUpdate()
            .Items.Clear()
            ' The leading empty entry, selected at the end, leaves nothing preselected; empty
            ' texts from the database are skipped.
            .Items.Add("") 'Leerstring
            While MyReader.Read()
                Eintrag = pp.ConDB.GetString(0, MyReader)
                If Not Eintrag = "" Then .Items.Add(Eintrag)
            End While
            .EndUpdate()
            .SelectedIndex = 0
        End With
        pp.ConDB.ReaderClos(MyReader)
    End Sub
    Public Sub SaveTestCombobox(ByVal cbx As ComboBox, ByVal Text As String)
        'Abspeichern
        Dim strSQL As String
        Dim strINSERT As String

        ' Empty text is never stored.
        If Text.Length > 0 Then
            strSQL = ""
            strINSERT = ""
            'Abspeichern
            Select Case cbx.Name
                Case "cbSchnitt"
                    strSQL = "SELECT id FROM Schnitttext WHERE Schnitttext ={$};"
                    strINSERT = "INSERT INTO SchnittText (Schnitttext) VALUES ({$});"
                Case "cbFixierung"
                    strSQL = "SELECT id FROM Fixiertext WHERE Fixiertext ={$};"
                    strINSERT = "INSERT INTO FixierText (Fixiertext) VALUES ({$});"
                Case "cbFärbung"
                    strSQL = "SELECT id FROM Färbetext WHERE Färbetext ={$};"
                    strINSERT = "INSERT INTO FärbeText (Färbetext) VALUES ({$});"
                Case "cbEindeckung"
                    strSQL = "SELECT id FROM Eindecktext WHERE Eindecktext ={$};"
                    strINSERT = "INSERT INTO EindeckText (Eindecktext) VALUES ({$});"
            End Select
            strSQL = pp.ConDB.ImplantSQL(strSQL, Text)
            ' A result of 0 is taken to mean no row holds this text yet, which keeps each text in
            ' the table only once.
            If pp.ConDB.ExecuteSCInt(strSQL) = 0 Then
                'Noch kein Daten
                strINSERT = pp.ConDB.ImplantSQL(strINSERT, Text)
                pp.ConDB.ExecuteNQ(strINSERT)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Pictures verkleinern 
    ''' </summary>
    ''' <param name="oBitmap">Original Picture</param>
    ''' <param name="maxWidth">Gewünschte Größe</param>
    ''' <param name="maxHeight">Gewünschte Größe</param>
    ''' <param name="bStretch">Strecken und Verzerren möglich</param>
    ''' <returns>Verkleinertes Bild</returns>
    ''' <remarks>Bild wird proportional verkleinert wenn nicht stretch gesetzt ist</remarks>
    Public Function AutoSizeImage(ByVal oBitmap As Image, ByVal maxWidth As Integer, ByVal maxHeight As Integer, Optional ByVal bStretch As Boolean = False) As Image
        Dim originalAspect As Single
        Dim newAspect As Single
        Dim intNewWidth As Integer
        Dim intNewHeight As Integer

        ' The / operator gives a floating result here, so 800/600 yields 1.333 rather than 1.
        newAspect = maxWidth / maxHeight ' target aspect ratio

        intNewWidth = oBitmap.Width
        intNewHeight = oBitmap.Height

        originalAspect = intNewWidth / intNewHeight ' works out current aspect ratio

        ' bStretch also enlarges images smaller than the target; the aspect ratio is kept in both
        ' branches.
        If intNewWidth > maxWidth Or intNewHeight > maxHeight Or bStretch Then

            ' Example for an 800x600 target (ratio 1.333): 3000x4000 (ratio 0.75) becomes
            ' 3000/(4000/600) = 450 by 600, and 4000x2000 (ratio 2.0) becomes 800 by
            ' 2000/(4000/800) = 400.
            If originalAspect <= newAspect Then
                ' image came from a camera and has portrait orientation
                intNewWidth = intNewWidth / (intNewHeight / maxHeight)
                intNewHeight = maxHeight
            Else
                ' original image is landscape format
                intNewHeight = intNewHeight / (intNewWidth / maxWidth)
                intNewWidth = maxWidth
            End If

            ' finally create a branch new Bitmap container at the correct size and fill the bitmap using
            ' the original image.
            Dim oBitmapNEW As Bitmap = New Bitmap(intNewWidth, intNewHeight)
            ' Using disposes only the Graphics object; the bitmap it drew on is returned.
            Using objGraphics As Graphics = Graphics.FromImage(oBitmapNEW)
                ' this may not be necessary, depends on your app
                objGraphics.InterpolationMode = InterpolationMode.HighQualityBicubic
                objGraphics.DrawImage(oBitmap, New Rectangle(0, 0, intNewWidth, intNewHeight))
            End Using
            ' The scaled bitmap is a new object owned by the caller; the original is not disposed
            ' here.
            AutoSizeImage = oBitmapNEW
        Else
            ' No scaling needed returns the same instance passed in, so a caller disposing the
            ' result also disposes its input.
            AutoSizeImage = oBitmap
        End If

    End Function
    ''' <summary>
    ''' Values are EXIF and TIFF tag ids. Several ids appear twice under different names, such as
    ''' XResolution and XResolution2, so turning a value back into a name may give either one.
    ''' </summary>
    Public Enum ExifTagEnum
#Region "Enumaration values "
        ImageDescription = &H10E 'Beschreibung
        Make = &H10F 'Herstellername der Kamera
        Model = &H110 'Modelbezeichnung der Kamera
        Orientation = &H112 'Bildorientierung
        XResolution = &H11A 'Horizontale Bildauflösung in PPI
        YResolution = &H11B 'Vertikale Bildauflösung in PPI
        ResolutionUnit = &H128 'Maßeinheit der XResolution und YResolution
        Software = &H131 'Firmwareversion der Kamera
        DateTime = &H132 ' Datum an den die Bilddatei zuletzt geändert wurdeY
        WhitePoint = &H13E 'Farbtemperatur von D65. Hierfür wird ein Kopfstück in die Datei eingetragen, der Kopfstück wird im Kapitel 3.13
        PrimaryChromaticities = &H13F
        YCbCrCoefficients = &H211
        YCbCrPositioning = &H213
        ReferenceBlackWhite = &H214
        Copyright = &H8298 'Informationen zum Copyright
        ExifOffset = &H8769
        ExposureTime = &H829A 'Exposure Time, gegeben in Sekunden.
        FNumber = &H829D 'F Number.
        ExposureProgram = &H8822 'Exposure Program. Die folgenden Werte werden verwendet, die anderen Werte sind reserviert.
        '   0 – nicht definiert
        '   1 – Handeinstellung
        '   2 – Normalprogramm
        '   3 – Blendenpriorität
        '   4 – Zeitpriorität
        '   5 – Motivprogramm (für nahe Motive, hoher Verschlußzeiten)
        '   6 – Portrait Programm (Nahaufnahmen, die Hintergründe sind unscharf)
        '   7 – Landschaftsprogramm (Landschaftsaufnahmen, die Hintergründe sind scharf)
        ISOSpeedRatings = &H8827 'ISO Speed Rating
        ExifVersion = &H9000 'Exif Version. Die Exif Version wird als vier einzelne Byte Werte abgelegt. Zum Beispiel Exif Version 2.1 wird abgelegt als ‘0231H’.
        DateTimeOriginal = &H9003 'Datum und Zeit der Aufnahme.
        DateTimeDigitized = &H9004 'Datum und Zeit der Digitalisierung.
        ComponentsConfiguration = &H9101 'Bedeutung der einzelnen Farbkomponenten. Die Werte sind wie folgt:
        '0 = --, 1 = Y, 2 = Cb, 3 = Cr, 4 = R, 5 = G, 6 = B
        '(andere sind reserviert)
        CompressedBitsPerPixel = &H9102
        ShutterSpeedValue = &H9201
        ApertureValue = &H9202
        BrightnessValue = &H9203
        ExposureBiasValue = &H9204
        MaxApertureValue = &H9205
        SubjectDistance = &H9206
        MeteringMode = &H9207
        LightSource = &H9208
        Flash = &H9209
        FocalLength = &H920A
        MakerNote = &H927C
        UserComment = &H9286
        SubsecTime = &H9290
        SubsecTimeOriginal = &H9291
        SubsecTimeDigitized = &H9292
        FlashPixVersion = &HA000
        ColorSpace = &HA001
        ExifImageWidth = &HA002
        ExifImageHeight = &HA003
        RelatedSoundFile = &HA004
        ExifInteroperabilityOffset = &HA005
        FocalPlaneXResolution = &HA20E
        FocalPlaneYResolution = &HA20F
        FocalPlaneResolutionUnit = &HA210
        ExposureIndex = &HA215
        SensingMethod = &HA217
        FileSource = &HA300
        SceneType = &HA301
        CFAPattern = &HA302
        'Tags in the interoperability IFD
        InteroperabilityIndex = &H1
        InteroperabilityVersion = &H2
        RelatedImageFileFormat = &H1000
        RelatedImageWidth = &H1001
        RelatedImageLength = &H1002
        'Tags in the 0th IFD
        ImageWidth = &H100
        ImageHeight = &H101
        BitsPerSample = &H102
        Compression = &H103
        PhotometricInterpretation = &H106
        StripOffsets = &H111
        SamplePerPixel = &H115
        RowsPerStrip = &H116
        StripByteCounts = &H117
        XResolution2 = &H11A
        YResolution2 = &H11B
        PlanarConfiguration = &H11C
        ResolutionUnit2 = &H128
        JPEGInterchangeFormat = &H201
        JPEGInterchangeFormatLength = &H202
        YCbCrCoeffecients = &H211
        YCbCrSubSampling = &H212
        YCbCrPositioning2 = &H213
        ReferenceBlackWhite2 = &H214
        'Tags added in the revised TIFF6.
        NewSubfileType = &HFE
        SubfileType = &HFF
        TransferFunction = &H12D
        Artist = &H13B
        Predictor = &H13D
        TileWidth = &H142
        TileLength = &H143
        TileOffsets = &H144
        TileByteCounts = &H145
        SubIFDs = &H14A
        JPEGTables = &H15B
        CFARepeatPatternDim = &H828D
        CFAPattern2 = &H828E
        BatteryLevel = &H828F
        IPTC_NAA = &H83BB
        InterColorProfile = &H8773
        SpectralSensitivity = &H8824
        GPSInfo = &H8825
        OECF = &H8828
        Interlace = &H8829
        TimeZoneOffset = &H882A
        SelfTimerMode = &H882B
        FlashEnergy = &H920B
        SpatialFrequencyResponse = &H920C
        Noise = &H920D
        ImageNumber = &H9211
        SecurityClassification = &H9212
        ImageHistory = &H9213
        SubjectLocation = &H9214
        ExposureIndex2 = &H9215
        TIFFEPStandardID = &H9216
        FlashEnergy2 = &HA20B
        SpatialFrequencyResponse2 = &HA20C
        SubjectLocation2 = &HA214
#End Region '-- Enumaration values --
    End Enum
#End Region

End Module
