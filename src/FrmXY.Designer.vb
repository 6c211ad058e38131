<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmXY
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmXY))
        Me.Label1 = New System.Windows.Forms.Label
        Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown
        Me.NumericUpDown2 = New System.Windows.Forms.NumericUpDown
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblXYInfo = New System.Windows.Forms.Label
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnAbbruch = New System.Windows.Forms.Button
        Me.lblBildname = New System.Windows.Forms.Label
        Me.lblObjektiv = New System.Windows.Forms.Label
        Me.tbxObjektiv = New System.Windows.Forms.TextBox
        Me.tbxKamera = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(10, 67)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(20, 20)
        Me.Label1.TabIndex = 0
        Me.Label1.Tag = "NOMULT"
        Me.Label1.Text = "X"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NumericUpDown1
        '
        Me.NumericUpDown1.Location = New System.Drawing.Point(33, 67)
        Me.NumericUpDown1.Maximum = New Decimal(New Integer() {22000000, 0, 0, 0})
        Me.NumericUpDown1.Minimum = New Decimal(New Integer() {22000000, 0, 0, -2147483648})
        Me.NumericUpDown1.Name = "NumericUpDown1"
        Me.NumericUpDown1.Size = New System.Drawing.Size(82, 20)
        Me.NumericUpDown1.TabIndex = 1
        '
        'NumericUpDown2
        '
        Me.NumericUpDown2.Location = New System.Drawing.Point(155, 67)
        Me.NumericUpDown2.Maximum = New Decimal(New Integer() {22000000, 0, 0, 0})
        Me.NumericUpDown2.Minimum = New Decimal(New Integer() {22000000, 0, 0, -2147483648})
        Me.NumericUpDown2.Name = "NumericUpDown2"
        Me.NumericUpDown2.Size = New System.Drawing.Size(79, 20)
        Me.NumericUpDown2.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(130, 67)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(20, 20)
        Me.Label2.TabIndex = 2
        Me.Label2.Tag = "NOMULT"
        Me.Label2.Text = "Y"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblXYInfo
        '
        Me.lblXYInfo.Location = New System.Drawing.Point(3, 4)
        Me.lblXYInfo.Name = "lblXYInfo"
        Me.lblXYInfo.Size = New System.Drawing.Size(241, 19)
        Me.lblXYInfo.TabIndex = 4
        Me.lblXYInfo.Tag = "NOMULT"
        Me.lblXYInfo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(140, 218)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(94, 28)
        Me.btnOK.TabIndex = 5
        Me.btnOK.Text = "Übernehmen"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnAbbruch
        '
        Me.btnAbbruch.Location = New System.Drawing.Point(6, 218)
        Me.btnAbbruch.Name = "btnAbbruch"
        Me.btnAbbruch.Size = New System.Drawing.Size(96, 28)
        Me.btnAbbruch.TabIndex = 6
        Me.btnAbbruch.Text = "Abbrechen"
        Me.btnAbbruch.UseVisualStyleBackColor = True
        '
        'lblBildname
        '
        Me.lblBildname.Location = New System.Drawing.Point(3, 23)
        Me.lblBildname.Name = "lblBildname"
        Me.lblBildname.Size = New System.Drawing.Size(241, 19)
        Me.lblBildname.TabIndex = 7
        Me.lblBildname.Tag = "NOMULT"
        Me.lblBildname.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblObjektiv
        '
        Me.lblObjektiv.Location = New System.Drawing.Point(13, 99)
        Me.lblObjektiv.Name = "lblObjektiv"
        Me.lblObjektiv.Size = New System.Drawing.Size(219, 20)
        Me.lblObjektiv.TabIndex = 8
        Me.lblObjektiv.Text = "Mikroskop Objektiv"
        Me.lblObjektiv.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tbxObjektiv
        '
        Me.tbxObjektiv.Location = New System.Drawing.Point(13, 125)
        Me.tbxObjektiv.MaxLength = 50
        Me.tbxObjektiv.Name = "tbxObjektiv"
        Me.tbxObjektiv.Size = New System.Drawing.Size(221, 20)
        Me.tbxObjektiv.TabIndex = 9
        '
        'tbxKamera
        '
        Me.tbxKamera.Location = New System.Drawing.Point(13, 186)
        Me.tbxKamera.MaxLength = 50
        Me.tbxKamera.Name = "tbxKamera"
        Me.tbxKamera.Size = New System.Drawing.Size(221, 20)
        Me.tbxKamera.TabIndex = 11
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(13, 160)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(219, 20)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Mikroskop Kamera"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'FrmXY
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(246, 258)
        Me.Controls.Add(Me.tbxKamera)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.tbxObjektiv)
        Me.Controls.Add(Me.lblObjektiv)
        Me.Controls.Add(Me.lblBildname)
        Me.Controls.Add(Me.btnAbbruch)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.lblXYInfo)
        Me.Controls.Add(Me.NumericUpDown2)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.NumericUpDown1)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmXY"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "X Y Koordinaten für Kreuztisch"
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblXYInfo As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnAbbruch As System.Windows.Forms.Button
    Friend WithEvents lblBildname As System.Windows.Forms.Label
    Friend WithEvents lblObjektiv As System.Windows.Forms.Label
    Friend WithEvents tbxObjektiv As System.Windows.Forms.TextBox
    Friend WithEvents tbxKamera As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
End Class
