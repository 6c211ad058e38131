''' <summary>Ein kurzer Test je Aufgabe aus JOBS.md, durch das Fenster wie der Benutzer.</summary>
<Collection("Programm")>
Public Class JobTests

    <Fact>
    Public Sub Job01_StartOeffnetLetztenDatensatzUndFensterlage()
        Neu("[Setings]" & vbCrLf & "Lastobjekt=7" & vbCrLf & "[Window]" & vbCrLf & "Top=10" & vbCrLf & "Left=20" & vbCrLf & "Height=600" & vbCrLf & "Width=900" & vbCrLf & "[Tab]" & vbCrLf & "SelectedIndex=4" & vbCrLf)
        Using Con As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & Ordner & "MikrosDB.mdb")
            Con.Open()
            Dim Cmd As New Mono.Data.Sqlite.SqliteCommand("INSERT INTO Objekte (ObjektNr, ObjektBezeichnung, Datum) VALUES ('7', 'Lunge', '2026-01-02 00:00:00'), ('9', 'Leber', '2026-01-03 00:00:00');", Con)
            Cmd.ExecuteNonQuery()
        End Using
        Dim F As New FrmMikroskopieDatenbank
        F.Show()
        Application.DoEvents()
        Assert.Equal("7", F.tbxObjektNr.Text)
        Assert.Equal("Lunge", F.tbxBezeichnung.Text)
        Assert.Equal(900, F.Width)
        Assert.Equal(4, F.TabControl1.SelectedIndex)
        Assert.Equal(5, F.cbSchnitt.Items.Count + F.cbFelder.Items.Count - 6)
        Assert.True(Directory.Exists(Ordner & "PICTURES"))
        F.Close()
    End Sub

End Class
