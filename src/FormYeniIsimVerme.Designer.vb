<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormYeniIsimVerme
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormYeniIsimVerme))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TBProjeKodu = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.TBBaslangicSn = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.CBCizen = New System.Windows.Forms.ComboBox()
        Me.ButtonResimGuncelle = New System.Windows.Forms.Button()
        Me.CheckBoxIsimYaz = New System.Windows.Forms.CheckBox()
        Me.CheckBoxIsimledirme = New System.Windows.Forms.CheckBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.NumericKademe = New System.Windows.Forms.NumericUpDown()
        Me.Label7 = New System.Windows.Forms.Label()
        CType(Me.NumericKademe, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(86, 20)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Proje Kodu"
        '
        'TBProjeKodu
        '
        Me.TBProjeKodu.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.TBProjeKodu.Location = New System.Drawing.Point(122, 18)
        Me.TBProjeKodu.MaxLength = 4
        Me.TBProjeKodu.Name = "TBProjeKodu"
        Me.TBProjeKodu.Size = New System.Drawing.Size(136, 26)
        Me.TBProjeKodu.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label2.Location = New System.Drawing.Point(12, 65)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(108, 20)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Başlangıç S/N"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Red
        Me.Label4.Location = New System.Drawing.Point(269, 21)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(202, 20)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Örnek: 2506 şeklinde olmalı"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Red
        Me.Label5.Location = New System.Drawing.Point(269, 65)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(184, 20)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "Örnek: 25 şeklinde olmalı"
        '
        'RichTextBox1
        '
        Me.RichTextBox1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.RichTextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.RichTextBox1.Location = New System.Drawing.Point(0, 308)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.Size = New System.Drawing.Size(906, 355)
        Me.RichTextBox1.TabIndex = 8
        Me.RichTextBox1.Text = ""
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Button1.Location = New System.Drawing.Point(16, 249)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(242, 52)
        Me.Button1.TabIndex = 9
        Me.Button1.Text = "1. İşlem"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'TBBaslangicSn
        '
        Me.TBBaslangicSn.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.TBBaslangicSn.Location = New System.Drawing.Point(122, 59)
        Me.TBBaslangicSn.MaxLength = 5
        Me.TBBaslangicSn.Name = "TBBaslangicSn"
        Me.TBBaslangicSn.Size = New System.Drawing.Size(136, 26)
        Me.TBBaslangicSn.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label3.Location = New System.Drawing.Point(12, 137)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(49, 20)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Çizen"
        '
        'CBCizen
        '
        Me.CBCizen.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.CBCizen.FormattingEnabled = True
        Me.CBCizen.Location = New System.Drawing.Point(122, 137)
        Me.CBCizen.Name = "CBCizen"
        Me.CBCizen.Size = New System.Drawing.Size(286, 28)
        Me.CBCizen.TabIndex = 29
        '
        'ButtonResimGuncelle
        '
        Me.ButtonResimGuncelle.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.ButtonResimGuncelle.Location = New System.Drawing.Point(393, 249)
        Me.ButtonResimGuncelle.Name = "ButtonResimGuncelle"
        Me.ButtonResimGuncelle.Size = New System.Drawing.Size(272, 52)
        Me.ButtonResimGuncelle.TabIndex = 30
        Me.ButtonResimGuncelle.Text = "Resimleri Güncelle"
        Me.ButtonResimGuncelle.UseVisualStyleBackColor = True
        '
        'CheckBoxIsimYaz
        '
        Me.CheckBoxIsimYaz.AutoSize = True
        Me.CheckBoxIsimYaz.Checked = True
        Me.CheckBoxIsimYaz.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxIsimYaz.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.CheckBoxIsimYaz.Location = New System.Drawing.Point(16, 181)
        Me.CheckBoxIsimYaz.Name = "CheckBoxIsimYaz"
        Me.CheckBoxIsimYaz.Size = New System.Drawing.Size(500, 24)
        Me.CheckBoxIsimYaz.TabIndex = 32
        Me.CheckBoxIsimYaz.Text = "Eski Dosya İsimlerini Değiştirirken Dosya İsimlerini  Stok Adına Yaz!"
        Me.CheckBoxIsimYaz.UseVisualStyleBackColor = True
        '
        'CheckBoxIsimledirme
        '
        Me.CheckBoxIsimledirme.AutoSize = True
        Me.CheckBoxIsimledirme.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.CheckBoxIsimledirme.Location = New System.Drawing.Point(16, 211)
        Me.CheckBoxIsimledirme.Name = "CheckBoxIsimledirme"
        Me.CheckBoxIsimledirme.Size = New System.Drawing.Size(397, 24)
        Me.CheckBoxIsimledirme.TabIndex = 33
        Me.CheckBoxIsimledirme.Text = "3 veya 4 İle Başlayanları Tekrar İsimlendirme Yapma!"
        Me.CheckBoxIsimledirme.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label6.Location = New System.Drawing.Point(12, 101)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(109, 20)
        Me.Label6.TabIndex = 34
        Me.Label6.Text = "S/N Kademesi"
        '
        'NumericKademe
        '
        Me.NumericKademe.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.NumericKademe.Location = New System.Drawing.Point(122, 101)
        Me.NumericKademe.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.NumericKademe.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NumericKademe.Name = "NumericKademe"
        Me.NumericKademe.Size = New System.Drawing.Size(82, 26)
        Me.NumericKademe.TabIndex = 35
        Me.NumericKademe.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericKademe.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Red
        Me.Label7.Location = New System.Drawing.Point(269, 106)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(163, 20)
        Me.Label7.TabIndex = 36
        Me.Label7.Text = "2 ile 5 arasında olabilir"
        '
        'FormYeniIsimVerme
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(906, 663)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.NumericKademe)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.CheckBoxIsimledirme)
        Me.Controls.Add(Me.CheckBoxIsimYaz)
        Me.Controls.Add(Me.ButtonResimGuncelle)
        Me.Controls.Add(Me.CBCizen)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.RichTextBox1)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TBBaslangicSn)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TBProjeKodu)
        Me.Controls.Add(Me.Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormYeniIsimVerme"
        Me.Text = "İsim Yenileme"
        Me.TopMost = True
        CType(Me.NumericKademe, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TBProjeKodu As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents TBBaslangicSn As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents CBCizen As System.Windows.Forms.ComboBox
    Friend WithEvents ButtonResimGuncelle As System.Windows.Forms.Button
    Friend WithEvents CheckBoxIsimYaz As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxIsimledirme As System.Windows.Forms.CheckBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents NumericKademe As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label7 As System.Windows.Forms.Label
End Class
