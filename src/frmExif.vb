' Shows a modal dialog listing an image file's size and a chosen set of EXIF tags as name/value
' rows. StarteEXIF puts the path in tbxBildName and fills the list through InfosSammeln before it
' calls ShowDialog. The Load handler runs only when the dialog is shown, so it builds the two
' columns after the rows are added; Columns.Clear leaves those rows in place. Tags not named in
' the Select Case are skipped, and a read failure hides the list and shows the error text in place
' of the path.
Imports System.Text
Imports System.Drawing.Imaging

Public Class frmExif
    ''' <summary>
    ''' Returns True in every case, once the dialog has been closed.
    ''' </summary>
    Public Function StarteEXIF(ByVal BildName As String) As Boolean
        tbxBildName.Text = BildName
        InfosSammeln(BildName)
        Me.ShowDialog()
        Return True
    End Function

    Private Sub frmExif_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With lvProp
            .MultiSelect = False
            .FullRowSelect = True
            .CheckBoxes = False
            .View = View.Details
            .LabelEdit = False
            .Columns.Clear()
            ' The columns get 35 % and 60 % of the list width: a 400-pixel list gives Zellweite 4
            ' and columns of 140 and 240 pixels.
            Dim Zellweite As Single = .Width / 100
            .Columns.Add("Eigenschaft", CInt(Zellweite * 35), HorizontalAlignment.Right)
            .Columns.Add("Wert", CInt(Zellweite * 60), HorizontalAlignment.Left)
        End With
        Call StartModul.Mu.TrasWindow(Me)
    End Sub

    Sub InfosSammeln(ByVal DateiName As String)
        Try
            lvProp.BeginUpdate()
            lvProp.Items.Clear()

            ' Image.FromFile keeps the file open until Dispose. A missing file or a file that is
            ' not an image throws and is handled by the Catch block.
            Dim myImage As Image = Image.FromFile(IO.Path.GetFullPath(DateiName))

            ' Extract the property item values.
            Dim Ansi As Encoding
            Ansi = Encoding.Default
            Dim myPropertyItem As PropertyItem
            Dim i As Integer
            Dim str As String = String.Empty
            Dim ListItm As ListViewItem

            ListItm = lvProp.Items.Add("Height")
            str = myImage.Height
            ListItm.SubItems.Add(str)

            ListItm = lvProp.Items.Add("Width")
            str = myImage.Width
            ListItm.SubItems.Add(str)

            ' An image without metadata has no property items, so only the Height and Width rows
            ' appear.
            For Each myPropertyItem In myImage.PropertyItems
                Select Case myPropertyItem.Id
                    Case ExifTagEnum.Make
                        ListItm = lvProp.Items.Add("Producer")
                        ' Len - 1 drops the NUL terminator that ends EXIF ASCII values. An item of
                        ' length 0 would make the count negative and throw.
                        ListItm.SubItems.Add(Ansi.GetString(myPropertyItem.Value, 0, myPropertyItem.Len - 1))
                    Case ExifTagEnum.Model
                        ListItm = lvProp.Items.Add("Model")
                        ListItm.SubItems.Add(Ansi.GetString(myPropertyItem.Value, 0, myPropertyItem.Len - 1))
                    Case ExifTagEnum.XResolution
                        ListItm = lvProp.Items.Add("X Resolution")
                        ' Shows the Image's own resolution in dots per inch instead of reading the
                        ' tag bytes.
                        str = myImage.HorizontalResolution
                        ListItm.SubItems.Add(str)
                    Case ExifTagEnum.YResolution
                        ListItm = lvProp.Items.Add("Y Resolution")
                        str = myImage.VerticalResolution
                        ListItm.SubItems.Add(str)
                    Case ExifTagEnum.Software
                        ListItm = lvProp.Items.Add("Software")
                        ListItm.SubItems.Add(Ansi.GetString(myPropertyItem.Value, 0, myPropertyItem.Len - 1))
                    Case ExifTagEnum.DateTime
                        ListItm = lvProp.Items.Add("Date Time")
                        ListItm.SubItems.Add(Ansi.GetString(myPropertyItem.Value, 0, myPropertyItem.Len - 1))

                    Case ExifTagEnum.FNumber
                        ListItm = lvProp.Items.Add("Aperture")
                        ' Numerator at byte 0 over the denominator at byte 4, each read as 16 bits
                        ' and shown in the current culture, so 28/10 shows as "2,8" and 4/1 as "4".
                        i = BitConverter.ToInt16(myPropertyItem.Value, 0)
                        str = Math.Round(i / BitConverter.ToInt16(myPropertyItem.Value, 4), 1).ToString
                        ListItm.SubItems.Add(str)
                    Case ExifTagEnum.ISOSpeedRatings
                        ListItm = lvProp.Items.Add("ISO")
                        ' Only the first two bytes are read, little-endian, as the ISO value:
                        ' bytes 64 00 give 100.
                        i = BitConverter.ToInt16(myPropertyItem.Value, 0)
                        str = i.ToString
                        ListItm.SubItems.Add(str)

                    Case ExifTagEnum.DateTimeOriginal
                        ListItm = lvProp.Items.Add("Date Time Original")
                        ListItm.SubItems.Add(Ansi.GetString(myPropertyItem.Value, 0, myPropertyItem.Len - 1))
                    Case ExifTagEnum.FocalLength
                        ListItm = lvProp.Items.Add("Focal Length")
                        ' Numerator over denominator, stored in an Integer, so 185/10 gives 18.5,
                        ' which rounds to 18.
                        i = BitConverter.ToInt16(myPropertyItem.Value, 0) / BitConverter.ToInt16(myPropertyItem.Value, 4)
                        str = i.ToString
                        ListItm.SubItems.Add(str)
                    Case ExifTagEnum.ExposureTime
                        ListItm = lvProp.Items.Add("Exposure Time")
                        Dim Zaehler As Integer = BitConverter.ToInt16(myPropertyItem.Value, 0)
                        Dim Nenner As Integer = BitConverter.ToInt16(myPropertyItem.Value, 4)
                        ' A denominator of 10 is shown as a decimal in the current culture, so
                        ' 5/10 gives "0,5 Sek." under German settings. Any other ratio stays a
                        ' fraction, such as "1/250 Sek.".
                        If Nenner = 10 Then
                            str = Math.Round(Zaehler / 10, 1).ToString
                        Else
                            str = Zaehler.ToString & "/" & Nenner.ToString
                        End If
                        ListItm.SubItems.Add(str & " Sek.")
                End Select
            Next

            ' Releases the file and ends the batched update so the list redraws.
            myImage.Dispose()
            lvProp.EndUpdate()
        Catch ex As Exception
            ' Any exception, including one from malformed tag data, hides the list and replaces
            ' the path text with the message.
            lvProp.Visible = False
            tbxBildName.Text = ex.Message
        End Try
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Closing ends ShowDialog, so StarteEXIF returns.
        Me.Close()
    End Sub
End Class
