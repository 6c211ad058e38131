Public Class FrmXY
    Dim OK As Boolean = False
    Dim BB As cBild
    Public Function StartrXY(ByVal Obj As String, ByVal Bild As cBild) As Boolean
        lblXYInfo.Text = Obj
        lblBildname.Text = Bild.Name
        BB = Bild
        ' NumericUpDown throws for values outside the designer range of ±22000000, so BB.X and
        ' BB.Y must lie within it.
        NumericUpDown1.Value = BB.X
        NumericUpDown2.Value = BB.Y
        tbxKamera.Text = BB.Kamera
        tbxObjektiv.Text = BB.Objektiv
        ' Returns once a button sets the DialogResult. OK tells the caller whether the values were taken.
        Me.ShowDialog()
        Return OK
    End Function

    Private Sub FrmXY_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        StartModul.Mu.TrasWindow(Me)
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Only this button writes back into the shared cBild; cancelling leaves it untouched.
        BB.X = CInt(NumericUpDown1.Value)
        BB.Y = CInt(NumericUpDown2.Value)
        BB.Kamera = tbxKamera.Text
        BB.Objektiv = tbxObjektiv.Text
        OK = True
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub btnAbbruch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAbbruch.Click
        OK = False
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub
End Class
