Imports Mono.Data.Sqlite

''' <summary>
''' Jeder Test bekommt frische Datenbanken aus den Schema-Skripten und eine eigene Mikro.ini im
''' Programmordner, der unter dem Runner dessen Ordner ist.
''' </summary>
Friend Module Testumgebung

    Friend ReadOnly Ordner As String = Application.StartupPath & "/"
    Friend ReadOnly IniDatei As String = Ordner & "Mikro.ini"

    Friend Sub Neu(Optional ByVal Ini As String = Nothing)
        If StartModul.pp IsNot Nothing Then
            If StartModul.pp.ConDB IsNot Nothing Then StartModul.pp.ConDB.CloseConnection()
            If StartModul.pp.ConSys IsNot Nothing Then StartModul.pp.ConSys.CloseConnection()
        End If
        StartModul.PubIniDateiName = "Mikro.ini"
        For Each Name As String In New String() {"MikrosDB", "MikroSystem"}
            File.Delete(Ordner & Name & ".mdb")
            Using Con As New SqliteConnection("Data Source=" & Ordner & Name & ".mdb;Version=3")
                Con.Open()
                Using Cmd As New SqliteCommand(File.ReadAllText(Ordner & Name & ".sql"), Con)
                    Cmd.ExecuteNonQuery()
                End Using
            End Using
        Next
        File.Delete(IniDatei)
        If Ini IsNot Nothing Then File.WriteAllText(IniDatei, Ini)
    End Sub

    ''' <summary>Startet das Programm ohne Fenster bis hinter Initialisierung.</summary>
    Friend Sub Starte(Optional ByVal Ini As String = Nothing)
        Neu(Ini)
        Assert.True(StartModul.Initialisierung())
    End Sub

    Friend Function Fenster(Optional ByVal Ini As String = Nothing) As FrmMikroskopieDatenbank
        Neu(Ini)
        Dim F As New FrmMikroskopieDatenbank
        F.Show()
        Application.DoEvents()
        Return F
    End Function

    Friend Function Abfrage(ByVal SQL As String) As String
        Return StartModul.pp.ConDB.ExecuteSCString(SQL)
    End Function

    ''' <summary>Beantwortet den nächsten modalen Dialog wie ein Benutzer.</summary>
    Friend Sub Antworte(ByVal Aktion As Action(Of Form))
        Dim T As New Timer With {.Interval = 200}
        AddHandler T.Tick, Sub()
                               For Each F As Form In Application.OpenForms
                                   If F.Modal Then
                                       T.Stop()
                                       Aktion(F)
                                       Exit For
                                   End If
                               Next
                           End Sub
        T.Start()
    End Sub

    Friend Sub Klicke(ByVal F As Form, ByVal Ergebnis As DialogResult)
        For Each B As Button In Alle(Of Button)(F)
            If B.DialogResult = Ergebnis Then B.PerformClick() : Return
        Next
        F.DialogResult = Ergebnis
    End Sub

    Friend Function Alle(Of T As Control)(ByVal C As Control) As List(Of T)
        Dim Liste As New List(Of T)
        For Each K As Control In C.Controls
            If TypeOf K Is T Then Liste.Add(CType(K, T))
            Liste.AddRange(Alle(Of T)(K))
        Next
        Return Liste
    End Function

End Module
