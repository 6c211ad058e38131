' Translates the visible texts of Windows Forms windows, menus, toolbars and list columns using
' two tables: Multiling, which keeps the source text in column T0 and a language n in column T&n,
' and MultilingElemente, which maps a form name plus an element key to a Text_ID. clsMultiling
' takes its language number from pp before each pass and walks control trees recursively. For each
' text it looks first in a per-form DataTable cache, then in Multiling by string hash and exact
' text, and inserts new rows when neither matches, so an unseen text is registered the first time
' it is shown. ViewFormControl finds the control under a screen point and lets the user edit its
' translation in a dialog. ClsProgrammParameter opens the two connections and derives the Windows
' language, and clsSprache holds one language's number, short form and names.
Imports System.Data.OleDb

Friend Class clsMultiling

    ''' <summary>
    ''' Number n of the target language column T&amp;n, so 0 selects the source column T0.
    ''' </summary>
    Private TranslateIn As Integer
    ''' <summary>
    ''' Form whose element keys are being translated; Elemente compares it with LodedFormName to
    ''' decide whether dtForm must be reloaded.
    ''' </summary>
    Private mFormName As String
    Private LodedFormName As String
    ''' <summary>
    ''' Text_ID of the hash match last read by TranslateText, or of the row it just inserted.
    ''' </summary>
    Private LastTextID As Integer
    ''' <summary>
    ''' Cache of (translated text, ControlName) rows for the form named in LodedFormName; it is
    ''' filled by Elemente and grows when new keys are registered.
    ''' </summary>
    Dim dtForm As DataTable
    Dim mCon As clsConnectionOleDB

    ''' <summary>
    ''' TranslateIn takes the system language number first and is then replaced by getSprache's
    ''' number whenever that number is non-zero.
    ''' </summary>
    Friend Sub New()

        mCon = pp.ConSys

        TranslateIn = pp.SystemSpracheNummer

        If (getSprache = 0) And (pp.SystemSpracheNummer = 0) Then Exit Sub

        If (getSprache <> 0) Then
            TranslateIn = getSprache()
        End If

    End Sub

    Friend Sub TransMenue(ByVal menu As MainMenu, ByVal Formname As String)

        ' Returns without changes when getSprache gives 0, since language 0 is the source column
        ' itself.
        If (getSprache = 0) And ((pp.SystemSpracheNummer = 0) Or (getSprache = 0)) Then Exit Sub

        ' Read again on each call, so a changed user language takes effect without a new instance.
        TranslateIn = getSprache()

        ' Menu keys are looked up and stored under this name, so callers must pass the name of the
        ' form that owns the menu.
        mFormName = Formname

        AllMenuControls(menu.MenuItems())

        If dtForm IsNot Nothing Then dtForm.Dispose()

    End Sub

    ''' <summary>
    ''' Translates the form caption unless the form's Tag contains NOMULT, then every nested control
    ''' through AllControls, all keyed under the form's Name.
    ''' </summary>
    Friend Sub TrasWindow(ByVal Fenster As Form)

        If (getSprache = 0) And ((pp.SystemSpracheNummer = 0) Or (getSprache = 0)) Then Exit Sub

        TranslateIn = getSprache()

        mFormName = Fenster.Name

        ' The caption goes straight through TransText, so it is found by its text alone and gets
        ' no MultilingElemente row.
        If InStr(Fenster.Tag, "NOMULT") < 1 Then Fenster.Text = TransText(Fenster.Text)

        AllControls(Fenster.Controls())

        If dtForm IsNot Nothing Then dtForm.Dispose()

    End Sub

    ''' <summary>
    ''' Returns the text unchanged when getSprache gives 0; otherwise TranslateText looks it up and
    ''' registers it when it is new.
    ''' </summary>
    Friend Function TransText(ByVal GermanText As String) As String

        If (getSprache = 0) And ((pp.SystemSpracheNummer = 0) Or (getSprache = 0)) Then Return GermanText

        TranslateIn = getSprache()

        Return TranslateText(GermanText)

    End Function

    ''' <summary>
    ''' Reads every Multiling row with the same hash and takes the first whose T0 equals the text
    ''' exactly, because different strings can share a hash. Returns 0 when none matches and, unlike
    ''' TranslateText, inserts nothing.
    ''' </summary>
    Friend Function GetTextID(ByVal FindText As String) As Integer

        Dim Index As Integer = 0
        Dim Retname As String
        Dim Hash As Integer
        Dim SQL As String
        Dim rdr As OleDbDataReader

        Hash = FindText.GetHashCode()

        SQL = "SELECT T0, Text_ID FROM Multiling " & _
            "WHERE HashCode =" & Hash.ToString & ";"

        rdr = mCon.ReaderRead(SQL)
        Index = 0

        While rdr.Read
            Retname = mCon.GetString(0, rdr)
            If Retname = FindText Then
                Index = mCon.GetInt(1, rdr)
                Exit While
            End If
        End While

        mCon.ReaderClos(rdr)

        Return Index

    End Function

    ''' <summary>
    ''' Reads T0 and column T&amp;Sprache of row Index and falls back to T0 when that column is
    ''' empty, so Sprache 0 returns the source text. Example: GetText(12, 2) reads T0 and T2 of row
    ''' 12. An Index of 0 or below returns an empty string without a query.
    ''' </summary>
    Friend Function GetText(ByVal Index As Integer, Optional ByVal Sprache As Integer = 0) As String
        Dim retname As String
        Dim DE_Text As String
        Dim SQL As String
        Dim rdr As OleDbDataReader

        retname = ""
        If Index > 0 Then
            SQL = "SELECT T0, T" & Sprache.ToString & " FROM Multiling WHERE Text_ID =" & Index.ToString & ";"
            rdr = mCon.ReaderRead(SQL)

            While rdr.Read
                DE_Text = mCon.GetString(0, rdr)
                retname = mCon.GetString(1, rdr)
                If retname = "" Then retname = DE_Text
            End While
            mCon.ReaderClos(rdr)
        End If

        Return retname

    End Function

    ''' <summary>
    ''' Translates menu items recursively. The key is the item text, "/M" and the item's position
    ''' within its parent, e.g. "Open/M0" for a first item with the text Open. Separators "-" and
    ''' empty texts are skipped, but their submenus are still visited.
    ''' </summary>
    Private Sub AllMenuControls(ByRef Ctrls As Menu.MenuItemCollection)
        Dim ctl As MenuItem

        For Each ctl In Ctrls
            If ctl.Text.Length > 0 And ctl.Text <> "-" Then ctl.Text = Elemente(ctl.Text & "/M" & ctl.Index.ToString(), ctl.Text)
            AllMenuControls(ctl.MenuItems())
        Next

    End Sub

    ''' <summary>
    ''' Walks the control tree depth-first. The Text of ComboBox, NumericUpDown and TextBox controls
    ''' is not translated, and any control whose Tag contains NOMULT is left alone, yet the children
    ''' of both are still visited.
    ''' </summary>
    Private Sub AllControls(ByRef Ctrls As Control.ControlCollection)
        Dim ctl As Control
        Dim TransControl As Boolean
        Dim TabT As ToolStripItem

        Dim T As ToolStrip
        Dim Index As Integer
        Dim Text As String
        Dim SubItem As String
        For Each ctl In Ctrls
            TransControl = True
            If TypeOf (ctl) Is ComboBox Then
                TransControl = False
            ElseIf TypeOf (ctl) Is NumericUpDown Then
                TransControl = False
            ElseIf TypeOf (ctl) Is TextBox Then
                TransControl = False
            End If

            If (TransControl) Then
                If InStr(ctl.Tag, "NOMULT") < 1 Then

                    If ctl.Text.Length > 0 Then
                        ' Plain controls are keyed by Name alone, so two controls with the same
                        ' Name on one form share one translation.
                        ctl.Text = Elemente(ctl.Name, ctl.Text)
                    End If


                    ' A ToolStrip item key is the strip name, "/B" and the item's text as it was
                    ' before translation, e.g. "tsMain/BSave". The tooltip uses "/T" with the same
                    ' text, or with an empty text when the item has none. An unnamed strip uses
                    ' "NoName" plus the item's ImageIndex instead of its name.
                    If TypeOf (ctl) Is ToolStrip Then
                        T = CType(ctl, ToolStrip)
                        For Index = 0 To T.Items.Count - 1
                            TabT = T.Items(Index)
                            If Not TypeOf (TabT) Is ToolStripTextBox Then
                                If Not TypeOf (TabT) Is ToolStripStatusLabel Then

                                    SubItem = ""
                                    Text = ""

                                    If ctl.Name = "" Then
                                        SubItem = "NoName" & TabT.ImageIndex.ToString
                                    Else
                                        SubItem = ctl.Name
                                    End If

                                    If TabT.Text.Length > 0 Then
                                        Text = TabT.Text
                                        TabT.Text = Elemente(SubItem & "/B" & Text, TabT.Text)
                                    End If

                                    ' A ToolStripItem's ToolTipText can be Nothing, so it is
                                    ' checked before its Length is read.
                                    If TabT.ToolTipText IsNot Nothing Then
                                        If TabT.ToolTipText.Length > 0 Then
                                            TabT.ToolTipText = Elemente(SubItem & "/T" & Text, TabT.ToolTipText)
                                        End If
                                    End If


                                End If
                            End If
                        Next
                    End If

                    ' ToolBar buttons use the same "/B" and "/T" keys as ToolStrip items. Items of
                    ' a button's drop-down menu use ctl.Name directly, then "/Bc", the item index
                    ' and the button's Tag, e.g. "tbMain/Bc2Print" for the third item under a
                    ' button tagged Print.
                    If TypeOf (ctl) Is ToolBar Then
                        Dim k As ToolBar = CType(ctl, ToolBar)
                        Dim ToolBtn As ToolBarButton
                        Dim Ctltag As String = ""
                        Dim sText As String = ""
                        For Each ToolBtn In k.Buttons
                            Ctltag = ""
                            sText = ""
                            If ctl.Name = "" Then
                                Ctltag = "NoName" & ToolBtn.ImageIndex.ToString
                            Else
                                Ctltag = ctl.Name
                            End If
                            If ToolBtn.Text.Length > 0 Then
                                sText = ToolBtn.Text
                                ToolBtn.Text = Elemente(Ctltag & "/B" & sText, ToolBtn.Text)
                            End If
                            If ToolBtn.ToolTipText.Length > 0 Then
                                ToolBtn.ToolTipText = Elemente(Ctltag & "/T" & sText, ToolBtn.ToolTipText)
                            End If
                            If (ToolBtn.DropDownMenu IsNot Nothing) Then
                                Dim MenuItem As MenuItem
                                Dim Tag As String
                                For Each MenuItem In ToolBtn.DropDownMenu.MenuItems
                                    If MenuItem.Text.Length > 0 And MenuItem.Text <> "-" Then
                                        Tag = ""
                                        ' A button without a Tag contributes an empty string to
                                        ' the key.
                                        If (ToolBtn.Tag Is Nothing) Then
                                            Tag = ""
                                        Else
                                            Tag = ToolBtn.Tag.ToString
                                        End If

                                        MenuItem.Text = Elemente(ctl.Name & "/Bc" & MenuItem.Index.ToString & Tag, MenuItem.Text)
                                    End If
                                Next
                            End If

                        Next
                    End If

                    If TypeOf (ctl) Is ListView Then
                        Dim k As ListView = CType(ctl, ListView)
                        Dim SpName As ColumnHeader
                        For Each SpName In k.Columns
                            If SpName.Text.Length > 0 Then
                                ' Column keys have no slash, e.g. column 1 of "lvListe" gives
                                ' "lvListeCh1". ViewFormControl builds the same form.
                                SpName.Text = Elemente(ctl.Name & "Ch" & SpName.Index.ToString, SpName.Text)
                            End If
                        Next
                    End If

                End If
            End If

            AllControls(ctl.Controls)
        Next

    End Sub

    ''' <summary>
    ''' Gives the language number that each public method copies into TranslateIn before it
    ''' translates anything; the value comes from pp.
    ''' </summary>
    Private Function getSprache() As Integer
        If IsNothing(pp.Usersprache) = False Then Return pp.Usersprache
        Return pp.SystemSpracheNummer
    End Function

    ''' <summary>
    ''' Returns the translation for one element key of mFormName. When the first key of a new form
    ''' arrives, every MultilingElemente row of that form is loaded into dtForm together with its
    ''' text in column T&amp;TranslateIn, so the rest of the form needs no further element queries.
    ''' A cached key with an empty or NULL translation yields cText. An unknown key is translated by
    ''' its text and then stored as a new element row. Callers pass only non-empty texts, which
    ''' TranslateText needs in order to set LastTextID.
    ''' </summary>
    Private Function Elemente(ByVal ControlName As String, ByVal cText As String) As String

        Dim Ziel As DataRow()
        Dim TranslateText As String = ""

        Dim SQL As String
        ' LodedFormName starts as Nothing, which VB compares as an empty string, so the first form
        ' with a name always triggers a load.
        If LodedFormName <> mFormName Then

            If dtForm IsNot Nothing Then dtForm.Clear()

            ' The RIGHT JOIN keeps element rows whose TextID has no Multiling row; they arrive
            ' with a NULL text, which is handled below. The {$} placeholder is filled by
            ' mCon.ImplantSQL.
            SQL = "SELECT M.T" & CStr(TranslateIn) & " , Me.ControlName FROM Multiling AS M RIGHT JOIN MultilingElemente AS Me ON M.Text_ID = Me.TextID WHERE Me.FormName ={$};"
            SQL = mCon.ImplantSQL(SQL, mFormName)
            dtForm = mCon.TableRead("Form", SQL, True)
            LodedFormName = mFormName
        End If

        ' Single quotes are doubled so that a key such as "O'Neil/M0" stays one string literal in
        ' the DataTable filter expression.
        Ziel = dtForm.Select("ControlName = '" & ControlName.Replace("'", "''") & "'")

        ' GetUpperBound(0) is -1 for an empty array, so any value above -1 means at least one row
        ' matched; only the first match is used.
        Dim Treffer As Integer = Ziel.GetUpperBound(0)

        If Treffer > -1 Then
            Dim Zeile As DataRow
            Zeile = Ziel(0)
            If IsDBNull(Zeile(0)) = False Then
                TranslateText = CStr(Zeile(0))
            Else
                TranslateText = ""
            End If

            If TranslateText.Length = 0 Then TranslateText = cText
        Else

            ' This call must come before the INSERT, because the INSERT takes LastTextID from it,
            ' whether that Text_ID was found or newly created.
            TranslateText = Me.TranslateText(cText)

            SQL = "INSERT INTO MultilingElemente(FormName, ControlName, TextID) VALUES({$},{$},{#});"

            SQL = mCon.ImplantSQL(SQL, mFormName, ControlName, LastTextID)

            mCon.ExecuteNQ(SQL)
            ' The cached rows get the new key too, so a second translation of the form finds it.
            dtForm.Rows.Add(TranslateText, ControlName)

        End If

        Return TranslateText

    End Function

    ''' <summary>
    ''' Scans the Multiling rows with the same hash and takes the first whose T0 equals GText; it
    ''' returns that row's column T&amp;TranslateIn, or GText when that column is empty. With no
    ''' exact match it inserts a row with Text_ID one above the current maximum, the hash and GText
    ''' in T0, and returns GText. Example: with MAX(Text_ID) at 41, an unseen text gets Text_ID 42.
    ''' An empty GText returns an empty string without a query and leaves LastTextID unchanged.
    ''' </summary>
    Private Function TranslateText(ByVal GText As String) As String
        Dim Text_ID As Integer = 0
        Dim sTranslateText As String = ""
        Dim i As Integer = 0
        Dim Hash As Integer
        Dim Retname As String
        Dim rdr As OleDbDataReader
        Dim SQL As String
        If GText.Length = 0 Then Return sTranslateText

        Hash = GText.GetHashCode()

        rdr = mCon.ReaderRead("SELECT Text_ID, T0, T" & CStr(TranslateIn) & " FROM Multiling WHERE HashCode =" & Hash.ToString & ";")
        i = 0
        While rdr.Read
            ' This is assigned for every row read, so after a scan without a match it holds the
            ' last row read until the insert branch overwrites it.
            LastTextID = mCon.GetInt(0, rdr)
            Retname = mCon.GetString(1, rdr)
            If Retname = GText Then
                sTranslateText = mCon.GetString(2, rdr)
                i = 1
                If sTranslateText.Length = 0 Then
                    sTranslateText = GText
                End If
                Exit While
            End If
        End While
        mCon.ReaderClos(rdr)

        If i = 0 Then
            LastTextID = mCon.ExecuteSCInt("SELECT MAX(Text_ID) FROM Multiling;") + 1
            sTranslateText = GText
            SQL = "INSERT INTO Multiling(Text_ID, HashCode, T0) VALUES({#},{#},{$});"
            SQL = mCon.ImplantSQL(SQL, LastTextID, Hash, GText)
            mCon.ExecuteNQ(SQL)
        End If

        Return sTranslateText

    End Function

    ''' <summary>
    ''' Lets the user edit the translation of whatever lies at the screen point (X, y). It finds the
    ''' deepest visible control there, rebuilds its element key the way AllControls builds it, and
    ''' reads the Text_ID and the texts of that element. CFrmMulilingForm then shows the source
    ''' text, column T1, the current language text and the language's display name. When the dialog
    ''' is confirmed and the text has changed, column T&amp;TranslateIn is updated and the new text
    ''' goes at once to the control, list column or toolbar button.
    ''' </summary>
    Friend Sub ViewFormControl(ByVal ctl As Form, ByVal X As Integer, ByVal y As Integer)

        ' The Static Busy flag makes a call that arrives while one is running return at once;
        ' every exit path below clears it again.
        Static Busy As Boolean
        If Busy Then Exit Sub
        Busy = True
        '
        ' Ermitteln wo wir sind
        '
        Dim W As Control
        Dim SelektCtl As Control
        ' A column or a toolbar button takes the edited text itself, not its control.
        Dim SelektSpalte As ColumnHeader = Nothing
        Dim SelektKnopf As ToolBarButton = Nothing
        Dim Punkt As Drawing.Rectangle = New Drawing.Rectangle(X, y, 1, 1)


        Dim FormName As String = ctl.Name
        Dim ControlName As String = ""
        SelektCtl = Nothing

        W = FindControll(ctl, Punkt)

        If Not W Is Nothing Then

            ' Nicht Tabu
            If (TypeOf (W) Is TextBox) Or _
                TypeOf (W) Is ComboBox Or _
                TypeOf (W) Is DateTimePicker Then Busy = False : Exit Sub

            ' Nicht Tabu
            If W.Tag IsNot Nothing Then If InStr(W.Tag.ToString, "NOMULT") > 0 Then Busy = False : Exit Sub


            ' For a tab control the key is the control's own Name, and only while a page is
            ' selected; the edited text is then set on the TabControl itself.
            If TypeOf (W) Is TabControl Then
                Dim TabCtl As TabControl = CType(W, TabControl)
                Dim Tab As TabPage
                Tab = TabCtl.SelectedTab
                If Not Tab Is Nothing Then
                    ControlName = W.Name
                    SelektCtl = W
                End If
            ElseIf TypeOf (W) Is ToolBar Then
                Dim TabT As ToolBar = CType(W, ToolBar)
                Dim TabB As ToolBarButton
                Dim Rect As Drawing.Rectangle
                For Each TabB In TabT.Buttons
                    ' The button rectangle is in toolbar client coordinates and is converted to
                    ' screen coordinates so that it can be compared with Punkt.
                    Rect = TabT.RectangleToScreen(TabB.Rectangle)
                    If Rect.IntersectsWith(Punkt) Then
                        ControlName = TabT.Name & "/B" & TabB.Text
                        SelektCtl = W
                        SelektKnopf = TabB
                        Exit For
                    End If
                Next
            ElseIf TypeOf (W) Is ListView Then
                Dim MyListView As ListView = CType(W, ListView)
                Dim Col As ColumnHeader
                Dim Rect As Drawing.Rectangle
                ' The hit test starts with a rectangle one pixel wide at the list's left edge and
                ' widens it by each column in turn until it reaches the point. Example: with
                ' columns 100 and 80 wide and a click 150 px from the left edge, the rectangle is
                ' 101 px wide after column 0 and misses; after column 1 it is 181 px wide and
                ' hits, so the key ends in "Ch1".
                Rect = MyListView.RectangleToScreen(MyListView.ClientRectangle)
                Rect.Width = 1
                For Each Col In MyListView.Columns
                    Rect.Width = Rect.Width + Col.Width
                    If Rect.IntersectsWith(Punkt) Then
                        ControlName = W.Name & "Ch" & Col.Index.ToString
                        SelektCtl = W
                        SelektSpalte = Col
                        Exit For
                    End If
                Next
            Else

                ControlName = W.Name
                SelektCtl = W
            End If
        Else

            ' Nicht Tabu
            If ctl.Tag IsNot Nothing Then If InStr(ctl.Tag.ToString, "NOMULT") > 0 Then Busy = False : Exit Sub

            Dim Rect As Drawing.Rectangle
            ' When no child control is hit, the form itself is chosen if the point lies inside its
            ' client area, and it is keyed by its Name.
            Rect = ctl.RectangleToScreen(ctl.ClientRectangle)
            If Rect.IntersectsWith(Punkt) Then
                ControlName = ctl.Name
                SelektCtl = ctl
            End If

        End If

        Dim Text_ID As Integer
        Dim EText As String
        Dim GText As String
        Dim mText As String
        Dim rdr As OleDbDataReader
        Dim SQL As String
        Dim RetSpr As String

        If FormName <> "" And ControlName <> "" Then

            Text_ID = 0
            GText = ""
            EText = ""
            mText = ""

            ' The INNER JOIN means a key without a Multiling row yields no dialog. T1 is always
            ' read for the dialog, next to T0 and the current language.
            SQL = "SELECT Multiling.Text_ID, Multiling.T0, Multiling.T1, Multiling.T" & TranslateIn.ToString & " FROM MultilingElemente INNER JOIN Multiling ON MultilingElemente.TextID = " & _
                "Multiling.Text_ID WHERE MultilingElemente.FormName={$} AND " & _
                "MultilingElemente.ControlName={$};"

            SQL = mCon.ImplantSQL(SQL, FormName, ControlName)
            rdr = mCon.ReaderRead(SQL)
            If rdr.Read Then
                Text_ID = mCon.GetInt(0, rdr)
                GText = mCon.GetString(1, rdr)
                EText = mCon.GetString(2, rdr)
                mText = mCon.GetString(3, rdr)
            End If
            mCon.ReaderClos(rdr)

            ' A Text_ID of 0 means no element row was found, so no dialog is shown.
            If Text_ID > 0 Then

                Dim DlgT As CFrmMulilingForm = New CFrmMulilingForm()
                RetSpr = pp.Sprachen.GetNameDisplay(TranslateIn)

                If DlgT.StarteForm(GText, EText, mText, Text_ID, RetSpr) Then
                    ' With TranslateIn at 0 the update would target T0, the source column, so the
                    ' database is left unchanged in that case.
                    If mText <> DlgT.txtMultiling.Text And TranslateIn <> 0 Then

                        mText = DlgT.txtMultiling.Text
                        SQL = "UPDATE Multiling SET T" & TranslateIn.ToString & "={$} WHERE Text_ID = {#};"
                        SQL = mCon.ImplantSQL(SQL, mText, Text_ID)
                        mCon.ExecuteNQ(SQL)
                    End If
                    DlgT.Close()
                    DlgT = Nothing
                    If Not IsNothing(SelektSpalte) Then
                        SelektSpalte.Text = mText
                    ElseIf Not IsNothing(SelektKnopf) Then
                        SelektKnopf.Text = mText
                    Else
                        ' When the dialog is confirmed without a change, mText still holds the
                        ' stored translation, which is applied again.
                        SelektCtl.Text = mText
                    End If
                End If
            End If
        End If
        Busy = False
    End Sub

    ''' <summary>
    ''' Returns the control under rc. Children are searched in collection order, which in Windows
    ''' Forms puts the front-most first. For the first child whose screen client rectangle touches
    ''' rc, the search goes into its children and takes the deepest visible hit, or else the child
    ''' itself if it is visible. An invisible hit with no visible descendant is passed over, and the
    ''' search goes on with the next sibling. Returns Nothing when no child is hit.
    ''' </summary>
    Private Function FindControll(ByVal ctl As Control, ByVal rc As Drawing.Rectangle) As Control

        Dim ws As System.Drawing.Rectangle
        Dim Index As Integer
        Dim SelektCtl As Control = Nothing
        Dim tSelektCtl As Control

        For Index = 0 To ctl.Controls.Count - 1

            ws = ctl.Controls(Index).RectangleToScreen(ctl.Controls(Index).ClientRectangle)

            If ws.IntersectsWith(rc) Then

                If ctl.Controls(Index).Controls.Count() > 0 Then

                    tSelektCtl = FindControll(ctl.Controls(Index), rc)
                    If tSelektCtl Is Nothing Then

                        If ctl.Controls(Index).Visible Then
                            SelektCtl = ctl.Controls(Index)
                            Exit For
                        End If

                    Else
                        If tSelektCtl.Visible Then
                            SelektCtl = tSelektCtl
                            Exit For
                        End If
                    End If

                Else

                    If ctl.Controls(Index).Visible Then
                        SelektCtl = ctl.Controls(Index)
                        Exit For
                    End If
                End If

            End If
        Next

        Return SelektCtl

    End Function

End Class

''' <summary>
''' Holds program-wide settings: the startup path, the two database connections with the message of
''' their last open failure, the language list and the Windows language found at start-up.
''' </summary>
Public Class ClsProgrammParameter

    Private mPath As String
    Private mConDB As clsConnectionOleDB
    Private mConSys As clsConnectionOleDB
    Private mStatusDB As String = ""
    Private mStatusSysDB As String = ""
    Private mSystemSpracheWindows As String = ""
    Private mSystemSpracheNummer As Integer = 0
    Private mNationKurzZeichen As String = ""
    Private mSystemSpracheDisplay As String = ""
    Private mSprachen As clsSprachen
    Private mUsersprache As Integer
    Private mNummernkreis As Integer
    Private mPicturesIntern As Boolean = False
    Private mSearchSave As Boolean = False
    Private mSearchIndex As Integer = 0
    Private mSearchText As String = ""
    Private mLastObject As String = ""

    ''' <summary>
    ''' Order matters here. A failed connection ends construction early, which leaves mSprachen as
    ''' Nothing and the language fields at their defaults. The language list must exist before
    ''' NationSymbole, which looks the language up in it.
    ''' </summary>
    Friend Sub New()

        mPath = Application.StartupPath
        ' The trailing backslash lets file names be appended directly to mPath.
        If Not mPath.EndsWith("\") Then mPath = mPath & "\"
        If MakeConectionSys() = False Then Exit Sub
        If MakeConectionDB() = False Then Exit Sub

        mSprachen = New clsSprachen()

        NationSymbole()

    End Sub

    ''' <summary>
    ''' Prefers a MikroSystem.UDL data link file beside the program, and otherwise uses a Jet
    ''' connection string for the .mdb file there. Only OleDbException is caught; its message is
    ''' kept for StatusSysDB and False is returned.
    ''' </summary>
    Private Function MakeConectionSys() As Boolean

        Dim ConString As String
        Dim Verbunden As Boolean = True
        Dim UdlDatei As String = "MikroSystem.UDL"
        ConString = ""
        Try
            If System.IO.File.Exists(mPath & UdlDatei) = True Then
                ConString = "File Name = " & mPath & UdlDatei
            Else
                ConString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & mPath & "MikroSystem.mdb;Jet OLEDB:Database Password=YOUR_DB_PASSWORD"
            End If

            mConSys = New clsConnectionOleDB(ConString)
            mConSys.OpenConnection()

        Catch ex As OleDb.OleDbException
            Verbunden = False
            mStatusSysDB = ex.Message
            Return Verbunden
        End Try

        Return Verbunden
    End Function

    ''' <summary>
    ''' Tries, in this order, an attached SQL Server Express file MikrosDB.mdf, a MikrosDB.UDL link
    ''' file and then a Jet MikrosDB.mdb, all beside the program; failures are handled as in
    ''' MakeConectionSys.
    ''' </summary>
    Private Function MakeConectionDB() As Boolean

        Dim ConString As String
        Dim Verbunden As Boolean = True
        Dim UdlDatei As String = "MikrosDB.UDL"
        ConString = ""
        Try
            If System.IO.File.Exists(mPath & "MikrosDB.mdf") = True Then
                ConString = "Provider=SQLNCLI.1;Integrated Security=SSPI;Persist Security Info=False;" & _
                            "User ID=sa;Data Source=.\sqlexpress;AttachDBFilename=" & mPath & "MikrosDB.mdf"
            ElseIf System.IO.File.Exists(mPath & UdlDatei) = True Then
                ConString = "File Name = " & mPath & UdlDatei
            Else
                ConString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & mPath & "MikrosDB.mdb"
            End If
            mConDB = New clsConnectionOleDB(ConString)
            mConDB.OpenConnection()

        Catch ex As OleDb.OleDbException
            mStatusDB = ex.Message
            Verbunden = False
            Return Verbunden
        End Try

        Return Verbunden
    End Function

    ' Detect the current user's culture information.
    Private Sub NationSymbole()
        ' Get the current culture information symbol.
        Dim cInfo As String = Application.CurrentCulture.Name
        ' Example with "de-CH": InStr is 1-based and gives 3, which as a 0-based Substring start
        ' points just past the hyphen and yields "CH". The language part is the text before the
        ' hyphen in upper case, "DE", which the language list maps to a number.
        mNationKurzZeichen = cInfo.Substring(InStr(cInfo, "-"), 2)
        mSystemSpracheWindows = cInfo.Substring(0, InStr(cInfo, "-") - 1).ToUpper()
        mSystemSpracheNummer = mSprachen.GetNummerFromKurzForm(mSystemSpracheWindows)
    End Sub

    ''' <summary>
    ''' Sets each language's display name from Mu.TransText of its German name, and keeps the
    ''' display name whose language number equals the system language as SystemSpracheDisplay. It
    ''' needs the language list built by the constructor.
    ''' </summary>
    Friend Sub MakeSystemSpracheDisplay()

        Dim mSpr As clsSprache
        For Each mSpr In mSprachen
            mSpr.NameDisplay = Mu.TransText(mSpr.NameDeutsch)
            If mSpr.Nummer = mSystemSpracheNummer Then
                mSystemSpracheDisplay = mSpr.NameDisplay
            End If
        Next
    End Sub

    Friend Property LastObject() As String
        Get
            Return mLastObject
        End Get
        Set(ByVal Value As String)
            mLastObject = Value
        End Set
    End Property

    Friend Property SearchText() As String
        Get
            Return mSearchText
        End Get
        Set(ByVal Value As String)
            mSearchText = Value
        End Set
    End Property

    Friend Property SearchIndex() As Integer
        Get
            Return mSearchIndex
        End Get
        Set(ByVal Value As Integer)
            mSearchIndex = Value
        End Set
    End Property

    Friend Property SearchSave() As Boolean
        Get
            Return mSearchSave
        End Get
        Set(ByVal Value As Boolean)
            mSearchSave = Value
        End Set
    End Property


    Friend Property PicturesIntern() As Boolean
        Get
            Return mPicturesIntern
        End Get
        Set(ByVal Value As Boolean)
            mPicturesIntern = Value
        End Set
    End Property

    Friend ReadOnly Property Sprachen() As clsSprachen
        Get
            Return mSprachen
        End Get
    End Property

    Friend Property Nummernkreis() As Integer
        Get
            Return mNummernkreis
        End Get
        Set(ByVal Value As Integer)
            mNummernkreis = Value
        End Set
    End Property

    Friend Property Usersprache() As Integer
        Get
            Return mUsersprache
        End Get
        Set(ByVal Value As Integer)
            mUsersprache = Value
        End Set
    End Property

    Friend Property SystemSpracheDisplay() As String
        Get
            Return mSystemSpracheDisplay
        End Get
        Set(ByVal Value As String)
            mSystemSpracheDisplay = Value
        End Set
    End Property

    Friend Property SystemSpracheNummer As Integer
        Get
            Return mSystemSpracheNummer
        End Get
        Set(value As Integer)
            mSystemSpracheNummer = value
        End Set
    End Property


    Friend ReadOnly Property ConSys() As clsConnectionOleDB
        Get
            Return mConSys
        End Get
    End Property

    Friend ReadOnly Property StatusSysDB() As String
        Get
            Return mStatusSysDB
        End Get
    End Property


    Friend ReadOnly Property StatusDB() As String
        Get
            Return mStatusDB
        End Get
    End Property

    Friend ReadOnly Property ConDB() As clsConnectionOleDB
        Get
            Return mConDB
        End Get
    End Property


    Friend ReadOnly Property Path() As String
        Get
            Return mPath
        End Get
    End Property

End Class

''' <summary>
''' One language: its number, which is the n of column T&amp;n, its short form, its German name and
''' its display name.
''' </summary>
Public Class clsSprache
    Private mNummer As Integer
    Private mKurzform As String
    Private mNameDeutsch As String
    Private mNameDisplay As String

    Friend Property Nummer() As Integer
        Get
            Return mNummer
        End Get
        Set(ByVal Value As Integer)
            mNummer = Value
        End Set
    End Property
    Friend Property NameDeutsch() As String
        Get
            Return mNameDeutsch
        End Get
        Set(ByVal Value As String)
            ' Setting the German name also resets the display name, so NameDeutsch must be set
            ' before NameDisplay.
            mNameDeutsch = Value
            mNameDisplay = mNameDeutsch
        End Set
    End Property
    Friend Property NameDisplay() As String
        Get
            Return mNameDisplay
        End Get
        Set(ByVal Value As String)
            mNameDisplay = Value
        End Set
    End Property

    Friend Property Kurzform() As String
        Get
            Return mKurzform
        End Get
        Set(ByVal Value As String)
            mKurzform = Value
        End Set
    End Property

End Class
