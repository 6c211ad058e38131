Public Class CFrmMulilingForm

    ''' <summary>
    ''' Never reset, so a reused instance returns True after any earlier save.
    ''' </summary>
    Dim ok As Boolean = False

    Private Sub btmSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btmSave.Click
        ok = True
        ' Hiding a modal form ends ShowDialog without disposing it, so StarteForm resumes and
        ' returns ok.
        Me.Visible = False
    End Sub

    Private Sub btmClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btmClose.Click
        Me.Visible = False
    End Sub

    Friend Function StarteForm(ByVal GText As String, ByVal EText As String, ByVal mText As String, ByVal Tid As Integer, ByVal LabelName As String) As Boolean
        lblTextID.Text = Tid.ToString
        lblGermanText.Text = GText
        lblEnglish.Text = EText
        txtMultiling.Text = mText
        Label3.Text = LabelName

        Me.ShowDialog()

        Return ok
    End Function
End Class
