Imports System.Drawing
Imports System.Reflection
Imports Mono.Data.Sqlite

''' <summary>
''' Jeder Test bekommt frische Datenbanken aus den Schema-Skripten und eine eigene Mikro.ini im
''' Programmordner, der unter dem Runner dessen Ordner ist.
''' </summary>
Friend Module Testumgebung

    Friend ReadOnly Ordner As String = Application.StartupPath & "/"
    Friend ReadOnly IniDatei As String = Ordner & "Mikro.ini"
    ''' <summary>Was das Programm an xdg-open übergibt, schreibt ein Ersatz-xdg-open hier hinein.</summary>
    Friend ReadOnly Geoeffnet As String = Ordner & "geoeffnet.txt"

    Sub New()
        Directory.CreateDirectory(Ordner & "bin")
        File.WriteAllText(Ordner & "bin/xdg-open", "#!/bin/sh" & vbLf & "echo ""$1"" >> '" & Geoeffnet & "'" & vbLf)
        Process.Start("chmod", "+x """ & Ordner & "bin/xdg-open""").WaitForExit()
        Environment.SetEnvironmentVariable("PATH", Ordner & "bin:" & Environment.GetEnvironmentVariable("PATH"))
    End Sub

    Private Wachhund As Timer
    Private Offen As Form

    ''' <summary>Frische Datenbanken, dazu die SQL-Befehle auf MikrosDB, und die Mikro.ini.</summary>
    Friend Sub Neu(ByVal Ini As String, ByVal ParamArray Sql As String())
        ' Ein Dialog, den der Test nicht beantwortet, wird nach zwei Runden abgebrochen: der Test
        ' scheitert dann, statt zu hängen.
        If Wachhund IsNot Nothing Then Wachhund.Dispose()
        Wachhund = New Timer With {.Interval = 10000}
        AddHandler Wachhund.Tick, Sub()
                                      Dim Dialog As Form = Nothing
                                      For Each F As Form In Application.OpenForms
                                          If F.Modal Then Dialog = F
                                      Next
                                      If Dialog IsNot Nothing AndAlso Dialog Is Offen Then Dialog.DialogResult = DialogResult.Cancel
                                      Offen = Dialog
                                  End Sub
        Wachhund.Start()
        If StartModul.pp IsNot Nothing Then
            If StartModul.pp.ConDB IsNot Nothing Then StartModul.pp.ConDB.CloseConnection()
            If StartModul.pp.ConSys IsNot Nothing Then StartModul.pp.ConSys.CloseConnection()
        End If
        StartModul.PubIniDateiName = "Mikro.ini"
        For Each Name As String In New String() {"MikroSystem", "MikrosDB"}
            File.Delete(Ordner & Name & ".mdb")
            Ausfuehren(Name, File.ReadAllText(Ordner & Name & ".sql"))
        Next
        For Each Befehl As String In Sql
            Ausfuehren("MikrosDB", Befehl)
        Next
        File.Delete(IniDatei)
        File.Delete(Geoeffnet)
        ' Monos Dateidialog merkt sich hier seinen letzten Ordner und beginnt dort, wenn der
        ' Startordner fehlt.
        File.Delete(Environment.GetEnvironmentVariable("HOME") & "/.mono/mwf_config")
        If Ini IsNot Nothing Then File.WriteAllText(IniDatei, Ini.Replace("|", vbCrLf))
    End Sub

    Friend Sub Ausfuehren(ByVal Datenbank As String, ByVal Sql As String)
        Using Con As New SqliteConnection("Data Source=" & Ordner & Datenbank & ".mdb;Version=3")
            Con.Open()
            Using Cmd As New SqliteCommand(Sql, Con)
                Cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>Startet das Programm ohne Fenster bis hinter Initialisierung.</summary>
    Friend Sub Starte(ByVal Ini As String, ByVal ParamArray Sql As String())
        Neu(Ini, Sql)
        Assert.True(StartModul.Initialisierung())
    End Sub

    ''' <summary>Startet das Programm mit seinem Fenster, wie My.Application es tut.</summary>
    Friend Function Fenster(ByVal Ini As String, ByVal ParamArray Sql As String()) As FrmMikroskopieDatenbank
        Neu(Ini, Sql)
        Return Oeffne()
    End Function

    ''' <summary>Öffnet das Fenster erneut, auf den Daten des letzten Laufs.</summary>
    Friend Function Oeffne() As FrmMikroskopieDatenbank
        StartModul.PubIniDateiName = "Mikro.ini"
        Dim F As New FrmMikroskopieDatenbank
        F.Show()
        Application.DoEvents()
        Return F
    End Function

    Friend Function Objekt(ByVal Nr As String, ByVal Name As String, Optional ByVal Datum As String = Nothing, Optional ByVal Pfad As String = "", Optional ByVal Einzeln As Integer = 0, Optional ByVal Sofort As Integer = 0) As String
        If Datum Is Nothing Then Datum = Now.ToString("yyyy-MM-dd 00:00:00")
        Return "INSERT INTO Objekte (ObjektNr, ObjektBezeichnung, Datum, PicturePfad, EinzelBilder, SofortAnzeige) VALUES ('" & Nr & "', '" & Name & "', '" & Datum & "', '" & Pfad & "', " & Einzeln & ", " & Sofort & ");"
    End Function

    Friend Function Abfrage(ByVal SQL As String) As String
        Return StartModul.pp.ConDB.ExecuteSCString(SQL)
    End Function

    ''' <summary>Legt Anzahl Bilder bild1.jpg ... in Unterordner an und gibt den Ordner zurück.</summary>
    Friend Function Bilder(ByVal Unterordner As String, ByVal Anzahl As Integer) As String
        Dim Pfad As String = Ordner & "PICTURES/" & Unterordner & "/"
        If Directory.Exists(Pfad) Then Directory.Delete(Pfad, True)
        Directory.CreateDirectory(Pfad)
        For i As Integer = 1 To Anzahl
            Using B As New Bitmap(320, 240)
                B.Save(Pfad & "bild" & i & ".jpg", Imaging.ImageFormat.Jpeg)
            End Using
        Next
        Return Pfad
    End Function

    ''' <summary>Beantwortet den nächsten modalen Dialog wie ein Benutzer.</summary>
    Friend Sub Antworte(ByVal Aktion As Action(Of Form))
        Dim T As New Timer With {.Interval = 200}
        AddHandler T.Tick, Sub()
                               Dim Dialog As Form = Nothing
                               For Each F As Form In Application.OpenForms
                                   If F.Modal Then Dialog = F
                               Next
                               If Dialog Is Nothing Then Return
                               T.Stop()
                               Aktion(Dialog)
                           End Sub
        T.Start()
    End Sub

    Friend Sub Klicke(ByVal F As Control, ByVal Text As String)
        Alle(Of Button)(F).Find(Function(B) B.Text = Text).PerformClick()
    End Sub

    ''' <summary>Dateidialog: Namen eintragen und mit Knopf bestätigen.</summary>
    Friend Sub Datei(ByVal F As Form, ByVal Name As String, ByVal Knopf As String)
        Alle(Of ComboBox)(F).Find(Function(C) C.DropDownStyle = ComboBoxStyle.DropDown).Text = Name
        Klicke(F, Knopf)
    End Sub

    ''' <summary>Dateidialog: die Namen lesen, die er in seinem Startordner zeigt.</summary>
    Friend Function Liste(ByVal F As Form) As String()
        Dim Ansicht As ListView = Alle(Of ListView)(F)(0)
        Warte(Function() Ansicht.Items.Count > 0)
        ' Mono legt die Vorschaubilder im Hintergrund an; der Dialog bleibt offen, bis sie fertig
        ' sind.
        Warte(Function() False, 2)
        Return Ansicht.Items.Cast(Of ListViewItem).Select(Function(I) I.Text).ToArray()
    End Function

    Friend Function Alle(Of T As Control)(ByVal C As Control) As List(Of T)
        Dim Liste As New List(Of T)
        For Each K As Control In C.Controls
            If TypeOf K Is T Then Liste.Add(CType(K, T))
            Liste.AddRange(Alle(Of T)(K))
        Next
        Return Liste
    End Function

    ''' <summary>Löst ein Ereignis aus, das kein PerformClick hat (OnDoubleClick, OnMouseUp ...).</summary>
    Friend Sub Ereignis(ByVal C As Control, ByVal Methode As String, ByVal Args As EventArgs)
        C.GetType().GetMethod(Methode, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public, Nothing, New Type() {Args.GetType()}, Nothing).Invoke(C, New Object() {Args})
        Application.DoEvents()
    End Sub

    Friend Function Rechtsklick() As MouseEventArgs
        Return New MouseEventArgs(MouseButtons.Right, 1, 1, 1, 0)
    End Function

    ''' <summary>Wartet, bis Bedingung gilt, höchstens Sekunden lang.</summary>
    Friend Function Warte(ByVal Bedingung As Func(Of Boolean), Optional ByVal Sekunden As Integer = 15) As Boolean
        Dim Ende As Date = Now.AddSeconds(Sekunden)
        While Not Bedingung() And Now < Ende
            Application.DoEvents()
            Threading.Thread.Sleep(100)
        End While
        Return Bedingung()
    End Function

End Module
