<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormAyarlar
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ComboBoxVtTuru = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBoxVtYolu = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBoxPdfYolu = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TextBoxJpgYolu = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TextBoxDxfYolu = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TextBoxCizerler = New System.Windows.Forms.TextBox()
        Me.ButtonKaydet = New System.Windows.Forms.Button()
        Me.ButtonIptal = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(90, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "VT Türü"
        '
        'ComboBoxVtTuru
        '
        Me.ComboBoxVtTuru.FormattingEnabled = True
        Me.ComboBoxVtTuru.Items.AddRange(New Object() {"PostgreSQL", "Lokal", "MSSQL"})
        Me.ComboBoxVtTuru.Location = New System.Drawing.Point(110, 15)
        Me.ComboBoxVtTuru.Name = "ComboBoxVtTuru"
        Me.ComboBoxVtTuru.Size = New System.Drawing.Size(362, 20)
        Me.ComboBoxVtTuru.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(90, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "VT Yolu / Sunucu"
        '
        'TextBoxVtYolu
        '
        Me.TextBoxVtYolu.Location = New System.Drawing.Point(110, 45)
        Me.TextBoxVtYolu.Name = "TextBoxVtYolu"
        Me.TextBoxVtYolu.Size = New System.Drawing.Size(362, 20)
        Me.TextBoxVtYolu.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 78)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(90, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "PDF Klasörü"
        '
        'TextBoxPdfYolu
        '
        Me.TextBoxPdfYolu.Location = New System.Drawing.Point(110, 75)
        Me.TextBoxPdfYolu.Name = "TextBoxPdfYolu"
        Me.TextBoxPdfYolu.Size = New System.Drawing.Size(362, 20)
        Me.TextBoxPdfYolu.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 108)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(90, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "JPG Klasörü"
        '
        'TextBoxJpgYolu
        '
        Me.TextBoxJpgYolu.Location = New System.Drawing.Point(110, 105)
        Me.TextBoxJpgYolu.Name = "TextBoxJpgYolu"
        Me.TextBoxJpgYolu.Size = New System.Drawing.Size(362, 20)
        Me.TextBoxJpgYolu.TabIndex = 7
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 138)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(90, 13)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "DXF Klasörü"
        '
        'TextBoxDxfYolu
        '
        Me.TextBoxDxfYolu.Location = New System.Drawing.Point(110, 135)
        Me.TextBoxDxfYolu.Name = "TextBoxDxfYolu"
        Me.TextBoxDxfYolu.Size = New System.Drawing.Size(362, 20)
        Me.TextBoxDxfYolu.TabIndex = 9
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 168)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(90, 13)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "Çizenler"
        '
        'TextBoxCizerler
        '
        Me.TextBoxCizerler.Location = New System.Drawing.Point(110, 165)
        Me.TextBoxCizerler.Name = "TextBoxCizerler"
        Me.TextBoxCizerler.Size = New System.Drawing.Size(362, 20)
        Me.TextBoxCizerler.TabIndex = 11
        '
        'ButtonKaydet
        '
        Me.ButtonKaydet.Location = New System.Drawing.Point(316, 196)
        Me.ButtonKaydet.Name = "ButtonKaydet"
        Me.ButtonKaydet.Size = New System.Drawing.Size(75, 23)
        Me.ButtonKaydet.TabIndex = 12
        Me.ButtonKaydet.Text = "Kaydet"
        Me.ButtonKaydet.UseVisualStyleBackColor = True
        '
        'ButtonIptal
        '
        Me.ButtonIptal.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonIptal.Location = New System.Drawing.Point(397, 196)
        Me.ButtonIptal.Name = "ButtonIptal"
        Me.ButtonIptal.Size = New System.Drawing.Size(75, 23)
        Me.ButtonIptal.TabIndex = 13
        Me.ButtonIptal.Text = "İptal"
        Me.ButtonIptal.UseVisualStyleBackColor = True
        '
        'FormAyarlar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.ButtonIptal
        Me.ClientSize = New System.Drawing.Size(484, 231)
        Me.Controls.Add(Me.ButtonIptal)
        Me.Controls.Add(Me.ButtonKaydet)
        Me.Controls.Add(Me.TextBoxCizerler)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.TextBoxDxfYolu)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.TextBoxJpgYolu)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TextBoxPdfYolu)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TextBoxVtYolu)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ComboBoxVtTuru)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormAyarlar"
        Me.Text = "Ayarlar"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxVtTuru As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBoxVtYolu As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TextBoxPdfYolu As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TextBoxJpgYolu As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TextBoxDxfYolu As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TextBoxCizerler As System.Windows.Forms.TextBox
    Friend WithEvents ButtonKaydet As System.Windows.Forms.Button
    Friend WithEvents ButtonIptal As System.Windows.Forms.Button
End Class
