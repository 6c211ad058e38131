' Collects independent helpers for a Windows Forms program: reading and writing INI files through
' the kernel32 profile-string functions, trimming and filtering strings, waiting without freezing
' the UI, and drawing a control into a bitmap. The INI methods take the file path, section and key
' on every call and keep no state between calls. The boolean setter writes "1" or "0", which both
' boolean getters read back. The only per-instance state is the decimal separator taken at
' construction and the regular expressions held in static locals.
Imports System.Text
Imports System.Globalization
Imports System.Text.RegularExpressions
Imports System.Runtime.InteropServices

Public Class FunctionLib

    ''' <summary>
    ''' Captured once when the instance is created, so this instance does not see later culture
    ''' changes.
    ''' </summary>
    Private iDecimalSeparator As String = CultureInfo.CurrentCulture.NumberFormat.CurrencyDecimalSeparator

    ''' <summary>
    ''' Returns the number of characters copied into the buffer, not counting the terminating NUL.
    ''' With the empty default, a missing key or file yields 0, and the getters below use that count
    ''' to cut the buffer string.
    ''' </summary>
    Private Declare Function GetPrivateProfileString _
    Lib "kernel32.dll" _
        Alias "GetPrivateProfileString" _
        (ByVal lpAppName As String, _
         ByVal lpKeyName As String, _
         ByVal lpDefault As String, _
         ByVal lpReturnedString As StringBuilder, _
         ByVal nSize As Integer, _
         ByVal lpFileName As String) _
     As Integer

    'Benutzte API Funktion; Schlüssel und Wert als LPStr, damit Nothing als NULL ankommt
    Private Declare Function WritePrivateProfileString _
        Lib "kernel32.dll" _
            Alias "WritePrivateProfileString" _
            (ByVal lpAppName As String, _
             <MarshalAs(UnmanagedType.LPStr)> ByVal lpKeyName As String, _
             <MarshalAs(UnmanagedType.LPStr)> ByVal lpString As String, _
             ByVal lpFileName As String) _
         As Integer


#Region "INI-Dateizugriff"
    'Funktion die LIEST INI-Eintrag (Bool)
    'Eingabe Ini-Datei-Pfad, Section-Name, Key-Name
    Friend Function INIGetValueBool(ByVal IniName As String, ByVal Sect As String, ByVal Key As String) As Boolean
        Dim oSt As String
        Dim Tmp As New StringBuilder(255)
        Dim Length As Integer
        ' Values longer than the 255-character buffer come back truncated. The comparison below is
        ' case-sensitive: "False" gives False, but "false", "no" or any other text gives True.
        Length = GetPrivateProfileString(Sect, Key, "", Tmp, Tmp.Capacity, IniName)
        oSt = Tmp.ToString().Substring(0, Length)
        If oSt = "0" Or oSt = "" Or oSt = "False" Then
            Return False
        Else
            Return True
        End If
    End Function

    'Funktion die SCHREIBT INI-Eintrag (Bool)
    Sub INISetBoolValue(ByVal IniName As String, ByVal Sect As String, ByVal Key As String, ByVal Value As Boolean)
        Dim oSt As String = ""
        If Value = True Then
            oSt = "1"
        Else
            oSt = "0"
        End If
        WritePrivateProfileString(Sect, Key, oSt, IniName)
    End Sub

    Public Sub INISetValue(ByVal IniName$, ByVal Sect$, ByVal Key$, ByVal Value$)
        WritePrivateProfileString(Sect, Key, Value, IniName)
    End Sub

    Public Function INIGetValue(ByVal IniName As String, ByVal Sect As String, ByVal Key As String) As String
        Dim oSt As String = ""
        'Standartlänge des Wertes
        Dim Tmp As New StringBuilder(255)
        Dim Length As Integer
        Length = GetPrivateProfileString(Sect, Key, "", Tmp, Tmp.Capacity, IniName)
        oSt = Tmp.ToString().Substring(0, Length)
        ' Each double quote becomes a space, so a stored value "abc" with its quotes comes back as
        ' " abc " with the same length.
        Return (oSt.Replace("""", " "))
    End Function

    Public Function INIGetBool(ByVal IniName As String, ByVal Sect As String, ByVal Key As String) As Boolean
        Dim ReturnValue As Boolean = False
        Dim Tmp As New StringBuilder(255)
        Dim Value As String = ""
        Dim Length As Integer = 0
        Length = GetPrivateProfileString(Sect, Key, "", Tmp, Tmp.Capacity, IniName)
        ' Lower-casing makes "TRUE" and "True" equal. Any text other than the five listed values
        ' leaves ReturnValue at False, so "yes" reads as False.
        Value = Tmp.ToString.Substring(0, Length).ToLower
        If Not Value = "" Then
            If Value = "0" Or Value = "false" Then
                ReturnValue = False
            ElseIf Value = "1" Or Value = "-1" Or Value = "true" Then
                ReturnValue = True
            End If
        Else
            ReturnValue = False
        End If
        Return ReturnValue
    End Function

    Public Function INIGetInt(ByVal IniName As String, ByVal Sect As String, ByVal Key As String) As Integer
        Dim Tmp As New StringBuilder(255)
        Dim Value As String = ""
        Dim Length As Integer = 0
        Length = GetPrivateProfileString(Sect, Key, "", Tmp, Tmp.Capacity, IniName)
        Value = Tmp.ToString.Substring(0, Length).ToLower
        If Not Value = "" Then
            ' IsNumeric and CInt follow the current culture. CInt rounds halves to the even
            ' integer and throws OverflowException for numeric text beyond the Integer range, such
            ' as "3000000000".
            If IsNumeric(Value) Then
                Return CInt(Value)
            Else
                Return 0
            End If
        Else
            Return 0
        End If
    End Function

    'Löscht einen Key
    Public Sub INIDeleteKey(ByVal IniName As String, ByVal Sect$, ByVal Key$)
        ' Writes an empty value for the key, which the getters above read as "", False or 0.
        WritePrivateProfileString(Sect, Key, "", IniName)
    End Sub

    'Löscht eine Section
    Public Sub INIDeleteSection(ByVal IniName As String, ByVal Sect$)
        ' No key name (Nothing) removes the whole section.
        WritePrivateProfileString(Sect, Nothing, Nothing, IniName)
    End Sub
#End Region

#Region "TextWerkzeuge"

    'Schneidet Zeichen am Textende ab, um die Zahl der übergebenen Zeichen
    Public Function TextCut(ByVal Text As String, ByVal Len As Integer) As String
        Dim ReturnText As String
        ' TextCut("Hallo", 3) returns "Hal", and a shorter text comes back unchanged. A negative
        ' Len makes Substring throw for any text, because every length exceeds it.
        If Text.Length > Len Then
            ReturnText = Text.Substring(0, Len)
        Else
            ReturnText = Text
        End If
        Return ReturnText
    End Function

    'Überprüft ob eine Zeichenkette Leer ist
    Public Function IsLeerStr(ByVal Text As String) As Boolean
        ' Nothing, an empty string and whitespace-only text such as "  " all count as empty.
        If Not Text Is Nothing Then
            If Text.Trim.Length = 0 Then
                Return True
            Else
                Return False
            End If
        Else
            Return True
        End If
    End Function

    'Alle nicht Benötigten Stellen aus Kommazahlenstring entfernen
    Public Function ClearNumericStringToFload(ByVal InSt As String) As String
        'Bildung des Reguläre Ausdruck Ojekt
        'Statische Variable
        Static oRE As Regex = New Regex("[^0-9.,-]")
        Dim oSt As String = ""
        ' A Nothing argument throws here, and an empty one returns "". The regex keeps digits,
        ' '.', ',' and '-' wherever they are, then each loop collapses runs of one sign: "EUR
        ' -1.234,,5" becomes "-1.234,5", while "1-2" keeps its inner minus.
        If InSt.Length > 0 Then
            oSt = oRE.Replace(InSt, "")
            While oSt.IndexOf("--") > -1
                oSt = oSt.Replace("--", "-")
            End While
            While oSt.IndexOf(",,") > -1
                oSt = oSt.Replace(",,", ",")
            End While
            While oSt.IndexOf("..") > -1
                oSt = oSt.Replace("..", ".")
            End While

        End If
        Return oSt
    End Function

    'Alle nicht Benötigten Stellen aus Ganzzahlen entfernen
    Public Function ClearNumericStringToInt(ByVal InSt As String) As String
        'Bildung des Reguläre Ausdruck Ojekt
        'Statische Variable
        Static oRE As Regex = New Regex("[^0-9-]")
        Dim oSt As String = ""
        If InSt.Length > 0 Then
            ' Decimal points and commas are removed rather than cut at, so "1.5" becomes "15" and
            ' "12-3a--4" becomes "12-3-4".
            oSt = oRE.Replace(InSt, "")
            While oSt.IndexOf("--") > -1
                oSt = oSt.Replace("--", "-")
            End While
        End If
        Return oSt
    End Function

    'Alle nicht Benötigten Stellen aus Ganzzahlen entfernen
    Public Function ClearNumericStringToAbs(ByVal InSt As String) As String
        'Bildung des Reguläre Ausdruck Ojekt
        Static oRE As Regex = New Regex("[^0-9]")
        Dim oSt As String = ""
        If InSt.Length > 0 Then
            ' Signs and separators are removed too, so "-12,5" becomes "125".
            oSt = oRE.Replace(InSt, "")
        End If
        Return oSt
    End Function

    Public Function TeststringLen(ByVal TString As String, ByVal SLen As Integer) As String
        ' Unlike TextCut, an SLen of 0 or less means no limit: ("abcdef", 0) returns "abcdef" and
        ' ("abcdef", 4) returns "abcd". And evaluates both sides, so a Nothing string throws even
        ' then.
        If SLen > 0 And TString.Length > SLen Then
            TString = TString.Substring(0, SLen)
        End If
        Return TString
    End Function
#End Region

#Region "varias"
    Friend Sub waitSeconds(ByVal Second As Single)
        ' Timer counts seconds since midnight and restarts at 0 then. A wait that would reach
        ' midnight could therefore never reach EndTime, so the sub returns at once.
        If DateAndTime.Timer + Second >= 86400 Then Exit Sub
        Dim StartTime As Double
        Dim EndTime As Double
        StartTime = DateAndTime.Timer
        EndTime = StartTime + Second
        ' The loop keeps the CPU busy while DoEvents lets the form handle input and paint. Event
        ' handlers can therefore run during the wait. A zero or negative Second returns at once.
        While DateAndTime.Timer < EndTime
            Application.DoEvents()
        End While
    End Sub

    Public Function Screenshot(ByVal Ctrl As Control) As Drawing.Bitmap
        Dim intWidth As Integer = Ctrl.Width
        Dim intHeight As Integer = Ctrl.Height
        ' The caller owns the returned bitmap and should dispose it. A control with zero width or
        ' height makes the Bitmap constructor throw ArgumentException.
        Dim bmpScreenCapture As New Drawing.Bitmap(intWidth, intHeight)
        ' DrawToBitmap renders the control and its child controls into the given area, which here
        ' covers the whole bitmap.
        Ctrl.DrawToBitmap(bmpScreenCapture, Rectangle.FromLTRB(0, 0, intWidth, intHeight))
        Return bmpScreenCapture
    End Function

#End Region

End Class
