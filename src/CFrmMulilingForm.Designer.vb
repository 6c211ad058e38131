<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CFrmMulilingForm
    Inherits System.Windows.Forms.Form

    'Form überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CFrmMulilingForm))
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblTextID = New System.Windows.Forms.Label
        Me.lbl1 = New System.Windows.Forms.Label
        Me.lblGermanText = New System.Windows.Forms.TextBox
        Me.lblEnglish = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtMultiling = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.btmSave = New System.Windows.Forms.Button
        Me.btmClose = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(9, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(90, 17)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Text ID"
        '
        'lblTextID
        '
        Me.lblTextID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTextID.Location = New System.Drawing.Point(105, 10)
        Me.lblTextID.Name = "lblTextID"
        Me.lblTextID.Size = New System.Drawing.Size(48, 18)
        Me.lblTextID.TabIndex = 1
        '
        'lbl1
        '
        Me.lbl1.Location = New System.Drawing.Point(12, 50)
        Me.lbl1.Name = "lbl1"
        Me.lbl1.Size = New System.Drawing.Size(92, 16)
        Me.lbl1.TabIndex = 2
        Me.lbl1.Text = "German"
        '
        'lblGermanText
        '
        Me.lblGermanText.Location = New System.Drawing.Point(10, 69)
        Me.lblGermanText.MaxLength = 255
        Me.lblGermanText.Name = "lblGermanText"
        Me.lblGermanText.ReadOnly = True
        Me.lblGermanText.Size = New System.Drawing.Size(615, 20)
        Me.lblGermanText.TabIndex = 3
        '
        'lblEnglish
        '
        Me.lblEnglish.Location = New System.Drawing.Point(10, 127)
        Me.lblEnglish.MaxLength = 255
        Me.lblEnglish.Name = "lblEnglish"
        Me.lblEnglish.ReadOnly = True
        Me.lblEnglish.Size = New System.Drawing.Size(615, 20)
        Me.lblEnglish.TabIndex = 5
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 108)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(78, 16)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "English"
        '
        'txtMultiling
        '
        Me.txtMultiling.Location = New System.Drawing.Point(12, 183)
        Me.txtMultiling.MaxLength = 255
        Me.txtMultiling.Name = "txtMultiling"
        Me.txtMultiling.Size = New System.Drawing.Size(615, 20)
        Me.txtMultiling.TabIndex = 7
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(13, 164)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(78, 16)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Multiling"
        '
        'btmSave
        '
        Me.btmSave.Location = New System.Drawing.Point(16, 224)
        Me.btmSave.Name = "btmSave"
        Me.btmSave.Size = New System.Drawing.Size(89, 29)
        Me.btmSave.TabIndex = 8
        Me.btmSave.Text = "Save"
        Me.btmSave.UseVisualStyleBackColor = True
        '
        'btmClose
        '
        Me.btmClose.Location = New System.Drawing.Point(536, 225)
        Me.btmClose.Name = "btmClose"
        Me.btmClose.Size = New System.Drawing.Size(89, 29)
        Me.btmClose.TabIndex = 9
        Me.btmClose.Text = "Close"
        Me.btmClose.UseVisualStyleBackColor = True
        '
        'CFrmMulilingForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(637, 266)
        Me.Controls.Add(Me.btmClose)
        Me.Controls.Add(Me.btmSave)
        Me.Controls.Add(Me.txtMultiling)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblEnglish)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblGermanText)
        Me.Controls.Add(Me.lbl1)
        Me.Controls.Add(Me.lblTextID)
        Me.Controls.Add(Me.Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CFrmMulilingForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Translater"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblTextID As System.Windows.Forms.Label
    Friend WithEvents lbl1 As System.Windows.Forms.Label
    Friend WithEvents lblGermanText As System.Windows.Forms.TextBox
    Friend WithEvents lblEnglish As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtMultiling As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btmSave As System.Windows.Forms.Button
    Friend WithEvents btmClose As System.Windows.Forms.Button
End Class
