''' <summary>
''' Holds a fixed list of eight language entries, which the constructor creates through
''' ErzeugeSprachen after emptying the inherited list. Each entry has a two-letter upper-case short
''' form, a German name and a number from 0 to 7 in insertion order. The three lookups scan the list
''' and stop at the first match, using the shared field mSprache as their loop variable.
''' GetNummerFromKurzForm upper-cases its argument, so "en" gives 1, and returns 1 when nothing
''' matches. GetNummer compares NameDisplay exactly and returns 0 without a match, and
''' GetNameDisplay returns "" for an unknown number.
''' </summary>
Public Class clsSprachen
    Inherits System.Collections.CollectionBase
#Region "Veraendert"

#End Region


#Region "Interne Variable"
    Private mSprache As clsSprache  'Sprachelement
#End Region

    Public Sub New()
        List.Clear()
        ErzeugeSprachen()
    End Sub

    Friend Function GetNummerFromKurzForm(ByVal Kurzform As String) As Integer
        Dim Nummer As Integer = 1
        For Each mSprache In List
            If mSprache.Kurzform = Kurzform.ToUpper Then
                Nummer = mSprache.Nummer
                Exit For
            End If
        Next
        Return Nummer
    End Function

    Friend Function GetNummer(ByVal NameDisplay As String) As Integer
        Dim Nummer As Integer = 0
        For Each mSprache In List
            If mSprache.NameDisplay = NameDisplay Then
                Nummer = mSprache.Nummer
                Exit For
            End If
        Next
        Return Nummer
    End Function

    Friend Function GetNameDisplay(ByVal Nummer As Integer) As String
        Dim Name As String = ""
        For Each mSprache In List
            If mSprache.Nummer = Nummer Then
                Name = mSprache.NameDisplay
                Exit For
            End If
        Next
        Return Name
    End Function

    Private Sub ErzeugeSprachen()
        '----Element 1 (nummer 0)----
        mSprache = New clsSprache
        With mSprache
            .Kurzform = "DE"
            .NameDeutsch = "Deutsch"
            .Nummer = 0
        End With
        List.Add(mSprache)

        '----Element 2 (nummer 1)----
        mSprache = New clsSprache
        With mSprache
            .Kurzform = "EN"
            .NameDeutsch = "Englisch"
            .Nummer = 1
        End With
        List.Add(mSprache)

        '----Element 3 (nummer 2)----
        mSprache = New clsSprache
        With mSprache
            .Kurzform = "FR"
            .NameDeutsch = "Französisch"
            .Nummer = 2
        End With
        List.Add(mSprache)

        '----Element 4 (nummer 3)----
        mSprache = New clsSprache
        With mSprache
            .Kurzform = "ES"
            .NameDeutsch = "Spanisch"
            .Nummer = 3
        End With
        List.Add(mSprache)

        '----Element 5 (nummer 4)----
        mSprache = New clsSprache
        With mSprache
            .Kurzform = "IT"
            .NameDeutsch = "Italienisch"
            .Nummer = 4
        End With
        List.Add(mSprache)

        '----Element 6 (nummer 5)----
        mSprache = New clsSprache
        With mSprache
            .Kurzform = "HR"
            .NameDeutsch = "Kroatisch"
            .Nummer = 5
        End With
        List.Add(mSprache)

        '----Element 7 (nummer 6)----
        mSprache = New clsSprache
        With mSprache
            .Kurzform = "NL"
            .NameDeutsch = "Niederländisch"
            .Nummer = 6
        End With
        List.Add(mSprache)

        '----Element 8 (nummer 7)----
        mSprache = New clsSprache
        With mSprache
            .Kurzform = "TR"
            .NameDeutsch = "Türkisch"
            .Nummer = 7
        End With
        List.Add(mSprache)
    End Sub
End Class
