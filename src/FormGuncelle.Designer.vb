<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormGuncelle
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormGuncelle))
        Me.BtnIptal = New System.Windows.Forms.Button()
        Me.TBDosyaYol = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TBDosyaAd = New System.Windows.Forms.TextBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TBStokKod = New System.Windows.Forms.TextBox()
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ResimKodundanÇekToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TBStokAd = New System.Windows.Forms.TextBox()
        Me.ContextMenuTanimCek = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.PDMdenÇekToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TBHammaddeAd = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TBHammaddeKod = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TBBoy = New System.Windows.Forms.TextBox()
        Me.ContextMenuStripBoy = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.EnİleYerDeğiştirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.KalınlıkİleYerDeğiştirToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TBEn = New System.Windows.Forms.TextBox()
        Me.ContextMenuStripEn = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.BoyİleYerDeğiştirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.KalınlıkİleYerDeğiştirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TBKalinlik = New System.Windows.Forms.TextBox()
        Me.ContextMenuStripKalinlik = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.EnİleYerDeğiştirToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.BoyİleYerDeğiştirToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.BTOlcuAl = New System.Windows.Forms.Button()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TBAgirlik = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TBSolidMalzeme = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.TBAnahtarKelime = New System.Windows.Forms.TextBox()
        Me.ContextMenuStrip3 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.StokAdındanÇekToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Label13 = New System.Windows.Forms.Label()
        Me.CBCizen = New System.Windows.Forms.ComboBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.TBHammaddeMiktar = New System.Windows.Forms.TextBox()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.EniAlToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BoyuAlToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.KalınlığıAlToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AğırlığıAlToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EnXBoyAlToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CBFason = New System.Windows.Forms.CheckBox()
        Me.CBHammaddeBirim = New System.Windows.Forms.ComboBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.LabelAgirlikBirim = New System.Windows.Forms.Label()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.bTOnizlemeOlustur = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.cBStokTip = New System.Windows.Forms.ComboBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.ButtonYardim = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ButtonHammaddeSec = New System.Windows.Forms.Button()
        Me.ButtonMalzemeHesap = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.ButtonHammaddeBilgiSil = New System.Windows.Forms.Button()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TextBoxOperasyonAciklama = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.DataGridOperasyon = New System.Windows.Forms.DataGridView()
        Me.ContextMenuStrip4 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.SatırıSilToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ButtonUrunAgacGoruntule = New System.Windows.Forms.Button()
        Me.TBEnFark = New System.Windows.Forms.TextBox()
        Me.TBBoyFark = New System.Windows.Forms.TextBox()
        Me.TBKalinlikFark = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.ContextMenuStrip2.SuspendLayout()
        Me.ContextMenuTanimCek.SuspendLayout()
        Me.ContextMenuStripBoy.SuspendLayout()
        Me.ContextMenuStripEn.SuspendLayout()
        Me.ContextMenuStripKalinlik.SuspendLayout()
        Me.ContextMenuStrip3.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.DataGridOperasyon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip4.SuspendLayout()
        Me.SuspendLayout()
        '
        'BtnIptal
        '
        Me.BtnIptal.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.BtnIptal.Location = New System.Drawing.Point(576, 628)
        Me.BtnIptal.Name = "BtnIptal"
        Me.BtnIptal.Size = New System.Drawing.Size(108, 30)
        Me.BtnIptal.TabIndex = 0
        Me.BtnIptal.Text = "İptal"
        Me.BtnIptal.UseVisualStyleBackColor = True
        '
        'TBDosyaYol
        '
        Me.TBDosyaYol.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.TBDosyaYol.Location = New System.Drawing.Point(136, 32)
        Me.TBDosyaYol.Name = "TBDosyaYol"
        Me.TBDosyaYol.ReadOnly = True
        Me.TBDosyaYol.Size = New System.Drawing.Size(470, 23)
        Me.TBDosyaYol.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label1.Location = New System.Drawing.Point(13, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 17)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Dosya Yolu"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label2.Location = New System.Drawing.Point(13, 61)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(72, 17)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Dosya Adı"
        '
        'TBDosyaAd
        '
        Me.TBDosyaAd.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.TBDosyaAd.Location = New System.Drawing.Point(136, 61)
        Me.TBDosyaAd.Name = "TBDosyaAd"
        Me.TBDosyaAd.ReadOnly = True
        Me.TBDosyaAd.Size = New System.Drawing.Size(470, 23)
        Me.TBDosyaAd.TabIndex = 3
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Button2.Location = New System.Drawing.Point(462, 628)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(108, 30)
        Me.Button2.TabIndex = 5
        Me.Button2.Text = "Kaydet"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label3.Location = New System.Drawing.Point(13, 90)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(73, 17)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Stok Kodu"
        '
        'TBStokKod
        '
        Me.TBStokKod.ContextMenuStrip = Me.ContextMenuStrip2
        Me.TBStokKod.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.TBStokKod.Location = New System.Drawing.Point(136, 90)
        Me.TBStokKod.Name = "TBStokKod"
        Me.TBStokKod.Size = New System.Drawing.Size(470, 23)
        Me.TBStokKod.TabIndex = 6
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ResimKodundanÇekToolStripMenuItem})
        Me.ContextMenuStrip2.Name = "ContextMenuStrip2"
        Me.ContextMenuStrip2.Size = New System.Drawing.Size(188, 26)
        '
        'ResimKodundanÇekToolStripMenuItem
        '
        Me.ResimKodundanÇekToolStripMenuItem.Name = "ResimKodundanÇekToolStripMenuItem"
        Me.ResimKodundanÇekToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.ResimKodundanÇekToolStripMenuItem.Text = "Resim Kodundan Çek"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label4.Location = New System.Drawing.Point(13, 119)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(60, 17)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "Stok Adı"
        '
        'TBStokAd
        '
        Me.TBStokAd.ContextMenuStrip = Me.ContextMenuTanimCek
        Me.TBStokAd.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.TBStokAd.Location = New System.Drawing.Point(136, 119)
        Me.TBStokAd.Name = "TBStokAd"
        Me.TBStokAd.Size = New System.Drawing.Size(470, 23)
        Me.TBStokAd.TabIndex = 8
        '
        'ContextMenuTanimCek
        '
        Me.ContextMenuTanimCek.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PDMdenÇekToolStripMenuItem})
        Me.ContextMenuTanimCek.Name = "ContextMenuTanimCek"
        Me.ContextMenuTanimCek.Size = New System.Drawing.Size(138, 26)
        '
        'PDMdenÇekToolStripMenuItem
        '
        Me.PDMdenÇekToolStripMenuItem.Name = "PDMdenÇekToolStripMenuItem"
        Me.PDMdenÇekToolStripMenuItem.Size = New System.Drawing.Size(137, 22)
        Me.PDMdenÇekToolStripMenuItem.Text = "PDM'den Al"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label5.Location = New System.Drawing.Point(11, 48)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(104, 17)
        Me.Label5.TabIndex = 13
        Me.Label5.Text = "Hammadde Adı"
        '
        'TBHammaddeAd
        '
        Me.TBHammaddeAd.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.TBHammaddeAd.Location = New System.Drawing.Point(134, 48)
        Me.TBHammaddeAd.Name = "TBHammaddeAd"
        Me.TBHammaddeAd.ReadOnly = True
        Me.TBHammaddeAd.Size = New System.Drawing.Size(470, 23)
        Me.TBHammaddeAd.TabIndex = 12
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label6.Location = New System.Drawing.Point(11, 19)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(117, 17)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "Hammadde Kodu"
        '
        'TBHammaddeKod
        '
        Me.TBHammaddeKod.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.TBHammaddeKod.Location = New System.Drawing.Point(134, 19)
        Me.TBHammaddeKod.Name = "TBHammaddeKod"
        Me.TBHammaddeKod.ReadOnly = True
        Me.TBHammaddeKod.Size = New System.Drawing.Size(470, 23)
        Me.TBHammaddeKod.TabIndex = 10
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label7.Location = New System.Drawing.Point(12, 206)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(32, 17)
        Me.Label7.TabIndex = 17
        Me.Label7.Text = "Boy"
        '
        'TBBoy
        '
        Me.TBBoy.ContextMenuStrip = Me.ContextMenuStripBoy
        Me.TBBoy.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.TBBoy.Location = New System.Drawing.Point(136, 206)
        Me.TBBoy.Name = "TBBoy"
        Me.TBBoy.Size = New System.Drawing.Size(95, 23)
        Me.TBBoy.TabIndex = 16
        Me.TBBoy.Text = "0"
        '
        'ContextMenuStripBoy
        '
        Me.ContextMenuStripBoy.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EnİleYerDeğiştirToolStripMenuItem, Me.KalınlıkİleYerDeğiştirToolStripMenuItem1})
        Me.ContextMenuStripBoy.Name = "ContextMenuStripBoy"
        Me.ContextMenuStripBoy.Size = New System.Drawing.Size(189, 48)
        '
        'EnİleYerDeğiştirToolStripMenuItem
        '
        Me.EnİleYerDeğiştirToolStripMenuItem.Name = "EnİleYerDeğiştirToolStripMenuItem"
        Me.EnİleYerDeğiştirToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.EnİleYerDeğiştirToolStripMenuItem.Text = "En ile Yer Değiştir"
        '
        'KalınlıkİleYerDeğiştirToolStripMenuItem1
        '
        Me.KalınlıkİleYerDeğiştirToolStripMenuItem1.Name = "KalınlıkİleYerDeğiştirToolStripMenuItem1"
        Me.KalınlıkİleYerDeğiştirToolStripMenuItem1.Size = New System.Drawing.Size(188, 22)
        Me.KalınlıkİleYerDeğiştirToolStripMenuItem1.Text = "Kalınlık ile Yer değiştir"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label8.Location = New System.Drawing.Point(12, 177)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(25, 17)
        Me.Label8.TabIndex = 15
        Me.Label8.Text = "En"
        '
        'TBEn
        '
        Me.TBEn.ContextMenuStrip = Me.ContextMenuStripEn
        Me.TBEn.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.TBEn.Location = New System.Drawing.Point(136, 177)
        Me.TBEn.Name = "TBEn"
        Me.TBEn.Size = New System.Drawing.Size(95, 23)
        Me.TBEn.TabIndex = 14
        Me.TBEn.Text = "0"
        '
        'ContextMenuStripEn
        '
        Me.ContextMenuStripEn.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BoyİleYerDeğiştirToolStripMenuItem, Me.KalınlıkİleYerDeğiştirToolStripMenuItem})
        Me.ContextMenuStripEn.Name = "ContextMenuStripEn"
        Me.ContextMenuStripEn.Size = New System.Drawing.Size(190, 48)
        '
        'BoyİleYerDeğiştirToolStripMenuItem
        '
        Me.BoyİleYerDeğiştirToolStripMenuItem.Name = "BoyİleYerDeğiştirToolStripMenuItem"
        Me.BoyİleYerDeğiştirToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.BoyİleYerDeğiştirToolStripMenuItem.Text = "Boy ile Yer Değiştir"
        '
        'KalınlıkİleYerDeğiştirToolStripMenuItem
        '
        Me.KalınlıkİleYerDeğiştirToolStripMenuItem.Name = "KalınlıkİleYerDeğiştirToolStripMenuItem"
        Me.KalınlıkİleYerDeğiştirToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.KalınlıkİleYerDeğiştirToolStripMenuItem.Text = "Kalınlık ile Yer Değiştir"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label9.Location = New System.Drawing.Point(12, 235)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(115, 17)
        Me.Label9.TabIndex = 19
        Me.Label9.Text = "Kalınlık/Yükseklik"
        '
        'TBKalinlik
        '
        Me.TBKalinlik.ContextMenuStrip = Me.ContextMenuStripKalinlik
        Me.TBKalinlik.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.TBKalinlik.Location = New System.Drawing.Point(136, 235)
        Me.TBKalinlik.Name = "TBKalinlik"
        Me.TBKalinlik.Size = New System.Drawing.Size(95, 23)
        Me.TBKalinlik.TabIndex = 18
        Me.TBKalinlik.Text = "0"
        '
        'ContextMenuStripKalinlik
        '
        Me.ContextMenuStripKalinlik.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EnİleYerDeğiştirToolStripMenuItem1, Me.BoyİleYerDeğiştirToolStripMenuItem1})
        Me.ContextMenuStripKalinlik.Name = "ContextMenuStripKalinlik"
        Me.ContextMenuStripKalinlik.Size = New System.Drawing.Size(172, 48)
        '
        'EnİleYerDeğiştirToolStripMenuItem1
        '
        Me.EnİleYerDeğiştirToolStripMenuItem1.Name = "EnİleYerDeğiştirToolStripMenuItem1"
        Me.EnİleYerDeğiştirToolStripMenuItem1.Size = New System.Drawing.Size(171, 22)
        Me.EnİleYerDeğiştirToolStripMenuItem1.Text = "En ile Yer Değiştir"
        '
        'BoyİleYerDeğiştirToolStripMenuItem1
        '
        Me.BoyİleYerDeğiştirToolStripMenuItem1.Name = "BoyİleYerDeğiştirToolStripMenuItem1"
        Me.BoyİleYerDeğiştirToolStripMenuItem1.Size = New System.Drawing.Size(171, 22)
        Me.BoyİleYerDeğiştirToolStripMenuItem1.Text = "Boy ile Yer Değiştir"
        '
        'BTOlcuAl
        '
        Me.BTOlcuAl.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.BTOlcuAl.Location = New System.Drawing.Point(379, 180)
        Me.BTOlcuAl.Name = "BTOlcuAl"
        Me.BTOlcuAl.Size = New System.Drawing.Size(108, 110)
        Me.BTOlcuAl.TabIndex = 20
        Me.BTOlcuAl.Text = "Modelden Al"
        Me.BTOlcuAl.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label10.Location = New System.Drawing.Point(12, 264)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(46, 17)
        Me.Label10.TabIndex = 22
        Me.Label10.Text = "Ağırlık"
        '
        'TBAgirlik
        '
        Me.TBAgirlik.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.TBAgirlik.Location = New System.Drawing.Point(136, 264)
        Me.TBAgirlik.Name = "TBAgirlik"
        Me.TBAgirlik.ReadOnly = True
        Me.TBAgirlik.Size = New System.Drawing.Size(95, 23)
        Me.TBAgirlik.TabIndex = 21
        Me.TBAgirlik.Text = "0"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label11.Location = New System.Drawing.Point(13, 148)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(60, 17)
        Me.Label11.TabIndex = 24
        Me.Label11.Text = "MlzSolid"
        '
        'TBSolidMalzeme
        '
        Me.TBSolidMalzeme.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.TBSolidMalzeme.Location = New System.Drawing.Point(136, 148)
        Me.TBSolidMalzeme.Name = "TBSolidMalzeme"
        Me.TBSolidMalzeme.ReadOnly = True
        Me.TBSolidMalzeme.Size = New System.Drawing.Size(470, 23)
        Me.TBSolidMalzeme.TabIndex = 23
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label12.Location = New System.Drawing.Point(10, 585)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(120, 17)
        Me.Label12.TabIndex = 26
        Me.Label12.Text = "Anahtar Kelimeler"
        '
        'TBAnahtarKelime
        '
        Me.TBAnahtarKelime.ContextMenuStrip = Me.ContextMenuStrip3
        Me.TBAnahtarKelime.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.TBAnahtarKelime.Location = New System.Drawing.Point(133, 585)
        Me.TBAnahtarKelime.Name = "TBAnahtarKelime"
        Me.TBAnahtarKelime.Size = New System.Drawing.Size(470, 23)
        Me.TBAnahtarKelime.TabIndex = 25
        '
        'ContextMenuStrip3
        '
        Me.ContextMenuStrip3.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StokAdındanÇekToolStripMenuItem})
        Me.ContextMenuStrip3.Name = "ContextMenuStrip3"
        Me.ContextMenuStrip3.Size = New System.Drawing.Size(169, 26)
        '
        'StokAdındanÇekToolStripMenuItem
        '
        Me.StokAdındanÇekToolStripMenuItem.Name = "StokAdındanÇekToolStripMenuItem"
        Me.StokAdındanÇekToolStripMenuItem.Size = New System.Drawing.Size(168, 22)
        Me.StokAdındanÇekToolStripMenuItem.Text = "Stok Adından Çek"
        '
        'Timer1
        '
        Me.Timer1.Interval = 500
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Red
        Me.Label13.Location = New System.Drawing.Point(139, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(466, 20)
        Me.Label13.TabIndex = 27
        Me.Label13.Text = "Bu pencereyi kapatmadan SolidWorks üzerinde bir şey yapmayın!"
        '
        'CBCizen
        '
        Me.CBCizen.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.CBCizen.FormattingEnabled = True
        Me.CBCizen.Location = New System.Drawing.Point(133, 614)
        Me.CBCizen.Name = "CBCizen"
        Me.CBCizen.Size = New System.Drawing.Size(283, 24)
        Me.CBCizen.TabIndex = 28
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label14.Location = New System.Drawing.Point(11, 611)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(43, 17)
        Me.Label14.TabIndex = 29
        Me.Label14.Text = "Çizen"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label15.Location = New System.Drawing.Point(11, 77)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(122, 17)
        Me.Label15.TabIndex = 31
        Me.Label15.Text = "Hammadde Miktar"
        '
        'TBHammaddeMiktar
        '
        Me.TBHammaddeMiktar.ContextMenuStrip = Me.ContextMenuStrip1
        Me.TBHammaddeMiktar.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.TBHammaddeMiktar.Location = New System.Drawing.Point(135, 77)
        Me.TBHammaddeMiktar.Name = "TBHammaddeMiktar"
        Me.TBHammaddeMiktar.Size = New System.Drawing.Size(129, 23)
        Me.TBHammaddeMiktar.TabIndex = 30
        Me.TBHammaddeMiktar.Text = "0"
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EniAlToolStripMenuItem, Me.BoyuAlToolStripMenuItem, Me.KalınlığıAlToolStripMenuItem, Me.AğırlığıAlToolStripMenuItem, Me.EnXBoyAlToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(152, 114)
        '
        'EniAlToolStripMenuItem
        '
        Me.EniAlToolStripMenuItem.Name = "EniAlToolStripMenuItem"
        Me.EniAlToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.EniAlToolStripMenuItem.Text = "Eni Al"
        '
        'BoyuAlToolStripMenuItem
        '
        Me.BoyuAlToolStripMenuItem.Name = "BoyuAlToolStripMenuItem"
        Me.BoyuAlToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.BoyuAlToolStripMenuItem.Text = "Boyu Al"
        '
        'KalınlığıAlToolStripMenuItem
        '
        Me.KalınlığıAlToolStripMenuItem.Name = "KalınlığıAlToolStripMenuItem"
        Me.KalınlığıAlToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.KalınlığıAlToolStripMenuItem.Text = "Kalınlığı Al"
        '
        'AğırlığıAlToolStripMenuItem
        '
        Me.AğırlığıAlToolStripMenuItem.Name = "AğırlığıAlToolStripMenuItem"
        Me.AğırlığıAlToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.AğırlığıAlToolStripMenuItem.Text = "Ağırlığı Al (Kg)"
        '
        'EnXBoyAlToolStripMenuItem
        '
        Me.EnXBoyAlToolStripMenuItem.Name = "EnXBoyAlToolStripMenuItem"
        Me.EnXBoyAlToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.EnXBoyAlToolStripMenuItem.Text = "En X Boy Al"
        '
        'CBFason
        '
        Me.CBFason.AutoSize = True
        Me.CBFason.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.CBFason.Location = New System.Drawing.Point(133, 321)
        Me.CBFason.Name = "CBFason"
        Me.CBFason.Size = New System.Drawing.Size(264, 21)
        Me.CBFason.TabIndex = 32
        Me.CBFason.Text = "FASON Parça!!! Veritabanına Yazma!!!"
        Me.CBFason.UseVisualStyleBackColor = True
        '
        'CBHammaddeBirim
        '
        Me.CBHammaddeBirim.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBHammaddeBirim.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.CBHammaddeBirim.FormattingEnabled = True
        Me.CBHammaddeBirim.Location = New System.Drawing.Point(323, 77)
        Me.CBHammaddeBirim.Name = "CBHammaddeBirim"
        Me.CBHammaddeBirim.Size = New System.Drawing.Size(112, 24)
        Me.CBHammaddeBirim.TabIndex = 34
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label16.Location = New System.Drawing.Point(312, 180)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(30, 17)
        Me.Label16.TabIndex = 35
        Me.Label16.Text = "mm"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label17.Location = New System.Drawing.Point(312, 209)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(30, 17)
        Me.Label17.TabIndex = 36
        Me.Label17.Text = "mm"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label18.Location = New System.Drawing.Point(312, 238)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(30, 17)
        Me.Label18.TabIndex = 37
        Me.Label18.Text = "mm"
        '
        'LabelAgirlikBirim
        '
        Me.LabelAgirlikBirim.AutoSize = True
        Me.LabelAgirlikBirim.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.LabelAgirlikBirim.Location = New System.Drawing.Point(237, 267)
        Me.LabelAgirlikBirim.Name = "LabelAgirlikBirim"
        Me.LabelAgirlikBirim.Size = New System.Drawing.Size(23, 17)
        Me.LabelAgirlikBirim.TabIndex = 38
        Me.LabelAgirlikBirim.Text = "kg"
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(612, 95)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(41, 27)
        Me.Button4.TabIndex = 40
        Me.Button4.Text = "HZ"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'bTOnizlemeOlustur
        '
        Me.bTOnizlemeOlustur.Location = New System.Drawing.Point(516, 180)
        Me.bTOnizlemeOlustur.Name = "bTOnizlemeOlustur"
        Me.bTOnizlemeOlustur.Size = New System.Drawing.Size(119, 34)
        Me.bTOnizlemeOlustur.TabIndex = 41
        Me.bTOnizlemeOlustur.Text = "Önizleme Oluştur"
        Me.bTOnizlemeOlustur.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(659, 95)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(34, 27)
        Me.Button3.TabIndex = 42
        Me.Button3.Text = "YM"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'cBStokTip
        '
        Me.cBStokTip.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cBStokTip.FormattingEnabled = True
        Me.cBStokTip.Items.AddRange(New Object() {"YARIMAMÜL", "HAZIRMALZEME", "HAMMADDE"})
        Me.cBStokTip.Location = New System.Drawing.Point(135, 294)
        Me.cBStokTip.Name = "cBStokTip"
        Me.cBStokTip.Size = New System.Drawing.Size(123, 21)
        Me.cBStokTip.TabIndex = 43
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label20.Location = New System.Drawing.Point(12, 298)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(63, 17)
        Me.Label20.TabIndex = 44
        Me.Label20.Text = "Stok Tipi"
        '
        'ButtonYardim
        '
        Me.ButtonYardim.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ButtonYardim.BackgroundImage = CType(resources.GetObject("ButtonYardim.BackgroundImage"), System.Drawing.Image)
        Me.ButtonYardim.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ButtonYardim.Location = New System.Drawing.Point(580, 284)
        Me.ButtonYardim.Name = "ButtonYardim"
        Me.ButtonYardim.Size = New System.Drawing.Size(50, 38)
        Me.ButtonYardim.TabIndex = 45
        Me.ButtonYardim.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolTip1.SetToolTip(Me.ButtonYardim, "Özellik güncelleme ile ilgili yardım belgesi")
        Me.ButtonYardim.UseVisualStyleBackColor = True
        '
        'ToolTip1
        '
        Me.ToolTip1.ToolTipTitle = "Konu Yardımı"
        '
        'ButtonHammaddeSec
        '
        Me.ButtonHammaddeSec.Location = New System.Drawing.Point(611, 19)
        Me.ButtonHammaddeSec.Name = "ButtonHammaddeSec"
        Me.ButtonHammaddeSec.Size = New System.Drawing.Size(26, 23)
        Me.ButtonHammaddeSec.TabIndex = 46
        Me.ButtonHammaddeSec.Text = "..."
        Me.ToolTip1.SetToolTip(Me.ButtonHammaddeSec, "Hammadde Seçimi")
        Me.ButtonHammaddeSec.UseVisualStyleBackColor = True
        '
        'ButtonMalzemeHesap
        '
        Me.ButtonMalzemeHesap.Location = New System.Drawing.Point(270, 77)
        Me.ButtonMalzemeHesap.Name = "ButtonMalzemeHesap"
        Me.ButtonMalzemeHesap.Size = New System.Drawing.Size(26, 23)
        Me.ButtonMalzemeHesap.TabIndex = 47
        Me.ButtonMalzemeHesap.Text = "..."
        Me.ToolTip1.SetToolTip(Me.ButtonMalzemeHesap, "Hammadde Miktarı Seçimi")
        Me.ButtonMalzemeHesap.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(9, 348)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(679, 231)
        Me.TabControl1.TabIndex = 48
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.ButtonHammaddeBilgiSil)
        Me.TabPage1.Controls.Add(Me.TBHammaddeKod)
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Controls.Add(Me.TBHammaddeAd)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.ButtonMalzemeHesap)
        Me.TabPage1.Controls.Add(Me.TBHammaddeMiktar)
        Me.TabPage1.Controls.Add(Me.ButtonHammaddeSec)
        Me.TabPage1.Controls.Add(Me.Label15)
        Me.TabPage1.Controls.Add(Me.CBHammaddeBirim)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(671, 205)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Hammadde Malzeme"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'ButtonHammaddeBilgiSil
        '
        Me.ButtonHammaddeBilgiSil.Location = New System.Drawing.Point(134, 129)
        Me.ButtonHammaddeBilgiSil.Name = "ButtonHammaddeBilgiSil"
        Me.ButtonHammaddeBilgiSil.Size = New System.Drawing.Size(210, 23)
        Me.ButtonHammaddeBilgiSil.TabIndex = 48
        Me.ButtonHammaddeBilgiSil.Text = "Hammadde Bilgilerini Sil"
        Me.ButtonHammaddeBilgiSil.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.TextBoxOperasyonAciklama)
        Me.TabPage2.Controls.Add(Me.Label21)
        Me.TabPage2.Controls.Add(Me.DataGridOperasyon)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(671, 205)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Operasyonlar"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'TextBoxOperasyonAciklama
        '
        Me.TextBoxOperasyonAciklama.Location = New System.Drawing.Point(62, 3)
        Me.TextBoxOperasyonAciklama.Name = "TextBoxOperasyonAciklama"
        Me.TextBoxOperasyonAciklama.Size = New System.Drawing.Size(411, 20)
        Me.TextBoxOperasyonAciklama.TabIndex = 2
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(6, 3)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(50, 13)
        Me.Label21.TabIndex = 1
        Me.Label21.Text = "Açıklama"
        '
        'DataGridOperasyon
        '
        Me.DataGridOperasyon.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridOperasyon.ContextMenuStrip = Me.ContextMenuStrip4
        Me.DataGridOperasyon.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.DataGridOperasyon.Location = New System.Drawing.Point(2, 29)
        Me.DataGridOperasyon.Name = "DataGridOperasyon"
        Me.DataGridOperasyon.Size = New System.Drawing.Size(666, 170)
        Me.DataGridOperasyon.TabIndex = 0
        '
        'ContextMenuStrip4
        '
        Me.ContextMenuStrip4.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SatırıSilToolStripMenuItem})
        Me.ContextMenuStrip4.Name = "ContextMenuStrip4"
        Me.ContextMenuStrip4.Size = New System.Drawing.Size(116, 26)
        '
        'SatırıSilToolStripMenuItem
        '
        Me.SatırıSilToolStripMenuItem.Name = "SatırıSilToolStripMenuItem"
        Me.SatırıSilToolStripMenuItem.Size = New System.Drawing.Size(115, 22)
        Me.SatırıSilToolStripMenuItem.Text = "Satırı Sil"
        '
        'ButtonUrunAgacGoruntule
        '
        Me.ButtonUrunAgacGoruntule.Location = New System.Drawing.Point(516, 224)
        Me.ButtonUrunAgacGoruntule.Name = "ButtonUrunAgacGoruntule"
        Me.ButtonUrunAgacGoruntule.Size = New System.Drawing.Size(119, 38)
        Me.ButtonUrunAgacGoruntule.TabIndex = 58
        Me.ButtonUrunAgacGoruntule.Text = "Ürün Ağacı Görüntüleme"
        Me.ButtonUrunAgacGoruntule.UseVisualStyleBackColor = True
        '
        'TBEnFark
        '
        Me.TBEnFark.ContextMenuStrip = Me.ContextMenuStripEn
        Me.TBEnFark.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.TBEnFark.Location = New System.Drawing.Point(255, 177)
        Me.TBEnFark.Name = "TBEnFark"
        Me.TBEnFark.Size = New System.Drawing.Size(53, 23)
        Me.TBEnFark.TabIndex = 59
        Me.TBEnFark.Text = "0"
        '
        'TBBoyFark
        '
        Me.TBBoyFark.ContextMenuStrip = Me.ContextMenuStripEn
        Me.TBBoyFark.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.TBBoyFark.Location = New System.Drawing.Point(255, 209)
        Me.TBBoyFark.Name = "TBBoyFark"
        Me.TBBoyFark.Size = New System.Drawing.Size(53, 23)
        Me.TBBoyFark.TabIndex = 60
        Me.TBBoyFark.Text = "0"
        '
        'TBKalinlikFark
        '
        Me.TBKalinlikFark.ContextMenuStrip = Me.ContextMenuStripEn
        Me.TBKalinlikFark.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.TBKalinlikFark.Location = New System.Drawing.Point(255, 238)
        Me.TBKalinlikFark.Name = "TBKalinlikFark"
        Me.TBKalinlikFark.Size = New System.Drawing.Size(53, 23)
        Me.TBKalinlikFark.TabIndex = 61
        Me.TBKalinlikFark.Text = "0"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label19.Location = New System.Drawing.Point(237, 180)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(16, 17)
        Me.Label19.TabIndex = 62
        Me.Label19.Text = "+"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label22.Location = New System.Drawing.Point(237, 238)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(16, 17)
        Me.Label22.TabIndex = 63
        Me.Label22.Text = "+"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label23.Location = New System.Drawing.Point(237, 209)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(16, 17)
        Me.Label23.TabIndex = 64
        Me.Label23.Text = "+"
        '
        'FormGuncelle
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(697, 668)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.TBKalinlikFark)
        Me.Controls.Add(Me.TBBoyFark)
        Me.Controls.Add(Me.TBEnFark)
        Me.Controls.Add(Me.ButtonUrunAgacGoruntule)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.ButtonYardim)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.cBStokTip)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.bTOnizlemeOlustur)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.LabelAgirlikBirim)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.CBFason)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.CBCizen)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.TBAnahtarKelime)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.TBSolidMalzeme)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.TBAgirlik)
        Me.Controls.Add(Me.BTOlcuAl)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.TBKalinlik)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.TBBoy)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.TBEn)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TBStokAd)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TBStokKod)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TBDosyaAd)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TBDosyaYol)
        Me.Controls.Add(Me.BtnIptal)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "FormGuncelle"
        Me.Text = "Özellik Güncelleme"
        Me.TopMost = True
        Me.ContextMenuStrip2.ResumeLayout(False)
        Me.ContextMenuTanimCek.ResumeLayout(False)
        Me.ContextMenuStripBoy.ResumeLayout(False)
        Me.ContextMenuStripEn.ResumeLayout(False)
        Me.ContextMenuStripKalinlik.ResumeLayout(False)
        Me.ContextMenuStrip3.ResumeLayout(False)
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.DataGridOperasyon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip4.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents BtnIptal As System.Windows.Forms.Button
    Friend WithEvents TBDosyaYol As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TBDosyaAd As System.Windows.Forms.TextBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TBStokKod As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TBStokAd As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TBHammaddeAd As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TBHammaddeKod As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TBBoy As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TBEn As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TBKalinlik As System.Windows.Forms.TextBox
    Friend WithEvents BTOlcuAl As System.Windows.Forms.Button
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TBAgirlik As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents TBSolidMalzeme As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents TBAnahtarKelime As System.Windows.Forms.TextBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents CBCizen As System.Windows.Forms.ComboBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents TBHammaddeMiktar As System.Windows.Forms.TextBox
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents EniAlToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BoyuAlToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KalınlığıAlToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AğırlığıAlToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EnXBoyAlToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CBFason As System.Windows.Forms.CheckBox
    Friend WithEvents ContextMenuStrip2 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ResimKodundanÇekToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CBHammaddeBirim As System.Windows.Forms.ComboBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents LabelAgirlikBirim As System.Windows.Forms.Label
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents bTOnizlemeOlustur As System.Windows.Forms.Button
    Friend WithEvents ContextMenuStrip3 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents StokAdındanÇekToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents cBStokTip As System.Windows.Forms.ComboBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents ButtonYardim As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ButtonHammaddeSec As System.Windows.Forms.Button
    Friend WithEvents ButtonMalzemeHesap As System.Windows.Forms.Button
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents DataGridOperasyon As System.Windows.Forms.DataGridView
    Friend WithEvents TextBoxOperasyonAciklama As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents ContextMenuStrip4 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents SatırıSilToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ButtonHammaddeBilgiSil As System.Windows.Forms.Button
    Friend WithEvents ContextMenuStripBoy As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents EnİleYerDeğiştirToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KalınlıkİleYerDeğiştirToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStripEn As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents BoyİleYerDeğiştirToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KalınlıkİleYerDeğiştirToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStripKalinlik As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents EnİleYerDeğiştirToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BoyİleYerDeğiştirToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuTanimCek As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents PDMdenÇekToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ButtonUrunAgacGoruntule As System.Windows.Forms.Button
    Friend WithEvents TBEnFark As System.Windows.Forms.TextBox
    Friend WithEvents TBBoyFark As System.Windows.Forms.TextBox
    Friend WithEvents TBKalinlikFark As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
End Class
