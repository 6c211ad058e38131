Public Class FrmXY
    Dim OK As Boolean = False
    Dim mBild As cBild
    Public Function StartrXY(ByVal Obj As String, ByVal Bild As cBild) As Boolean
        lblXYInfo.Text = Obj
        lblBildname.Text = Bild.Name
        mBild = Bild
        ' NumericUpDown throws for values outside the designer range of ±22000000, so mBild.X and
        ' mBild.Y must lie within it.
        NumericUpDown1.Value = mBild.X
        NumericUpDown2.Value = mBild.Y
        tbxKamera.Text = mBild.Kamera
        tbxObjektiv.Text = mBild.Objektiv
        ' Returns once a button sets the DialogResult. OK tells the caller whether the values were taken.
        Me.ShowDialog()
        Return OK
    End Function

    Private Sub FrmXY_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        StartModul.Mu.TrasWindow(Me)
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Only this button writes back into the shared cBild; cancelling leaves it untouched.
        mBild.X = CInt(NumericUpDown1.Value)
        mBild.Y = CInt(NumericUpDown2.Value)
        mBild.Kamera = tbxKamera.Text
        mBild.Objektiv = tbxObjektiv.Text
        OK = True
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub btnAbbruch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAbbruch.Click
        OK = False
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub
End Class
