<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmExif
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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
        Me.lvProp = New System.Windows.Forms.ListView
        Me.tbxBildName = New System.Windows.Forms.TextBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lvProp
        '
        Me.lvProp.GridLines = True
        Me.lvProp.Location = New System.Drawing.Point(1, 58)
        Me.lvProp.MultiSelect = False
        Me.lvProp.Name = "lvProp"
        Me.lvProp.Size = New System.Drawing.Size(427, 250)
        Me.lvProp.TabIndex = 3
        Me.lvProp.UseCompatibleStateImageBehavior = False
        Me.lvProp.View = System.Windows.Forms.View.Details
        '
        'tbxBildName
        '
        Me.tbxBildName.Location = New System.Drawing.Point(1, 3)
        Me.tbxBildName.Multiline = True
        Me.tbxBildName.Name = "tbxBildName"
        Me.tbxBildName.ReadOnly = True
        Me.tbxBildName.Size = New System.Drawing.Size(426, 49)
        Me.tbxBildName.TabIndex = 4
        Me.tbxBildName.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(172, 314)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(88, 27)
        Me.Button1.TabIndex = 5
        Me.Button1.Text = "Beenden"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'frmExif
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(432, 345)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.tbxBildName)
        Me.Controls.Add(Me.lvProp)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmExif"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Bildinformationen"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lvProp As System.Windows.Forms.ListView
    Friend WithEvents tbxBildName As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
End Class
