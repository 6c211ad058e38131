Public Class CFrmMulilingForm

    ''' <summary>
    ''' Reset by StarteForm, so a reused instance returns True only after a save in this showing.
    ''' </summary>
    Dim ok As Boolean = False

    Private Sub btmSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btmSave.Click
        ok = True
        ' A DialogResult ends ShowDialog without disposing the form (and, unlike hiding it, lets
        ' Mono enable the main window again), so StarteForm resumes and returns ok.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub btmClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btmClose.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Friend Function StarteForm(ByVal GText As String, ByVal EText As String, ByVal mText As String, ByVal Tid As Integer, ByVal LabelName As String) As Boolean
        lblTextID.Text = Tid.ToString
        lblGermanText.Text = GText
        lblEnglish.Text = EText
        txtMultiling.Text = mText
        Label3.Text = LabelName
        ok = False

        Me.ShowDialog()

        Return ok
    End Function
End Class
