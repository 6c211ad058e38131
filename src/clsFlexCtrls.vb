''' <summary>
''' Scales a form's controls with the window. clsFlexScreen.ControlsStore records, for every control
''' in the tree, the ratios of the given form size to the control's position, size and font size in
''' a Flexctrl, and Flexctrls collects them. ControlsReplace later divides the current form size by
''' those ratios to set new bounds and fonts, and does nothing until ControlsStore has run. Example:
''' on a 600-pixel-high form, a control at Top 150 stores 4, so at a height of 800 it moves to 200.
''' </summary>
Friend Class Flexctrl

    Private mTop As Single = 0
    Private mLeft As Single = 0
    Private mWidth As Single = 0
    Private mHeight As Single = 0
    Private mFontSize As Single = 0
    Private mCtrl As System.Windows.Forms.Control = Nothing

    Friend Property Ctrl() As System.Windows.Forms.Control
        Get
            Return mCtrl
        End Get
        Set(ByVal Value As System.Windows.Forms.Control)
            mCtrl = Value
        End Set
    End Property

    Friend Property FontSize() As Single
        Get
            Return mFontSize
        End Get
        Set(ByVal Value As Single)
            mFontSize = Value
        End Set
    End Property
    Friend Property Height() As Single
        Get
            Return mHeight
        End Get
        Set(ByVal Value As Single)
            mHeight = Value
        End Set
    End Property
    Friend Property Width() As Single
        Get
            Return mWidth
        End Get
        Set(ByVal Value As Single)
            mWidth = Value
        End Set
    End Property
    Friend Property Left() As Single
        Get
            Return mLeft
        End Get
        Set(ByVal Value As Single)
            mLeft = Value
        End Set
    End Property
    Friend Property Top() As Single
        Get
            Return mTop
        End Get
        Set(ByVal Value As Single)
            mTop = Value
        End Set
    End Property

End Class

Public Class clsFlexScreen

    Dim FX As Flexctrls

    Private Stored As Boolean = False

    Public Sub New()
        FX = New Flexctrls()
        Stored = False
    End Sub


    Public Sub ControlsStore(ByVal Width As Integer, ByVal Height As Integer, ByRef Ctrls As Control.ControlCollection)

        Dim fxc As Flexctrl
        Dim ct As Control

        ' Entries are added depth-first, each parent before its children, and ControlsReplace
        ' visits them in that same order.
        For Each ct In Ctrls

            fxc = FX.AddNew
            With fxc
                .Top = Height / ct.Top
                .Left = Width / ct.Left
                .Width = Width / ct.Width
                .Height = Height / ct.Height
                .FontSize = Height / ct.Font.Size
                .Ctrl = ct
            End With

            ControlsStore(Width, Height, ct.Controls)

        Next

        Stored = True

    End Sub

    Public Sub ControlsReplace(ByRef Fenster As Form)

        If Stored = False Then Exit Sub

        ' Busy is kept per instance and drops any call that arrives while one is still resizing.
        Static Busy As Boolean
        ' VielFacher Aufruf nur die Erste Bearbeiten
        If Busy = True Then Exit Sub
        Busy = True


        Dim nWidth As Single = 1
        Dim nHeight As Single = 1
        ' At 120 DPI the window size is scaled down first: by 90/120, i.e. 0.75, in width and by
        ' 98/idpiY in height, about 0.82 when idpiY is also 120. At any other DPI the size is used
        ' unchanged.
        If idpiX = 120 Then
            nWidth = 90 / idpiX
            nHeight = 98 / idpiY
        Else : nWidth = 1 : nHeight = 1
        End If

        Fenster.SuspendLayout()

        Dim wWidth As Integer = Fenster.Width * nWidth
        Dim wHeight As Integer = Fenster.Height * nHeight

        Dim fxc As Flexctrl
        Dim ct As Control
        Dim sFontSize As Single

        Dim zNeu As Point
        Dim gNeu As Size
        For Each fxc In FX

            ct = fxc.Ctrl

            ct.SuspendLayout()

            sFontSize = wHeight / fxc.FontSize
            ' The new size is in points, derived from the stored ratio: a 600-pixel-high form with
            ' a 12 pt font stores 50, so a window 800 pixels high gives 16 pt.
            ct.Font = New Font(ct.Font.Name, sFontSize, ct.Font.Style, GraphicsUnit.Point, 0)

            'size
            gNeu = New Size(wWidth / fxc.Width, wHeight / fxc.Height)
            zNeu = New Point(wWidth / fxc.Left, wHeight / fxc.Top)

            ct.Location() = zNeu
            ct.Size() = gNeu
            ct.ResumeLayout(False)
        Next

        Fenster.ResumeLayout(False)
        Busy = False

    End Sub

End Class

''' <summary>
'''  Elemente der Klasse sammeln = Collection
''' </summary>
Friend Class Flexctrls
    Inherits CollectionBase

    ''' <summary>
    '''  anhängen eines einzelnen Elementes
    ''' </summary>
    Function AddNew() As Flexctrl
        Dim cItem As New Flexctrl
        ' The item is appended first and returned empty; the caller fills in its fields.
        Me.List.Add(cItem)
        Return cItem
    End Function

End Class
