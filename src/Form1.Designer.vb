<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form, bileşen listesini temizlemek için Dispose işlemini geçersiz kılar.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub


    'Windows Form Tasarımcısı tarafından gerekli
    Private components As System.ComponentModel.IContainer

    'NOT: Aşağıdaki yordam Windows Form Tasarımcısı için gereklidir.
    'Windows Form Tasarımcısı kullanılarak değiştirilebilir.  
    'Kod düzenleyicisini kullanarak değiştirmeyin.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.Button1 = New System.Windows.Forms.Button()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.İşlemlerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AğaçListesiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BOMListesiniAktarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ÜrünAğacıGörüntülemeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.İhtiyaçListesiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator()
        Me.StokİşlemleriToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StokKartıOluşturmaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StokBirimleriGirişiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ÜretimİşlemleriToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OperasyonGirişToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AtölyeGirişToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ÖnizlemeOluşturToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ÖnizlemeOluşturBOMToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ÖnizlemeOluşturmaMontajAğacındanToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripSeparator()
        Me.StokResimKoduFarklıOlanlarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.KlasörİçindekiTümTResimleriGüncellemekToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TümAltDosyalarıPDFYapToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MontajıPDFYapToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MalzemeAtanmamışlarListesiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.KalsörİçindenDWGDXFAlmaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MontajdanDWGDXFAlmaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.AyarlarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ÇıkışToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BOMAktar2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.YardımcıUygulamalarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ResimAramaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VeritabanındanÖnizlemeOluşturmaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.HakkındaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.YardımToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LisansBilgisiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SWBilgisiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.YenidenİsimlendirmeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Button1.Location = New System.Drawing.Point(26, 40)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(177, 46)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "Özellik Güncelle"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.İşlemlerToolStripMenuItem, Me.YardımcıUygulamalarToolStripMenuItem, Me.ToolStripMenuItem3})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(241, 27)
        Me.MenuStrip1.TabIndex = 1
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'İşlemlerToolStripMenuItem
        '
        Me.İşlemlerToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AğaçListesiToolStripMenuItem, Me.BOMListesiniAktarToolStripMenuItem, Me.ÜrünAğacıGörüntülemeToolStripMenuItem, Me.İhtiyaçListesiToolStripMenuItem, Me.ToolStripMenuItem4, Me.StokİşlemleriToolStripMenuItem, Me.ÜretimİşlemleriToolStripMenuItem, Me.ToolStripMenuItem5, Me.ÖnizlemeOluşturToolStripMenuItem, Me.ÖnizlemeOluşturBOMToolStripMenuItem, Me.ÖnizlemeOluşturmaMontajAğacındanToolStripMenuItem, Me.ToolStripMenuItem6, Me.StokResimKoduFarklıOlanlarToolStripMenuItem, Me.KlasörİçindekiTümTResimleriGüncellemekToolStripMenuItem, Me.TümAltDosyalarıPDFYapToolStripMenuItem, Me.MontajıPDFYapToolStripMenuItem, Me.MalzemeAtanmamışlarListesiToolStripMenuItem, Me.KalsörİçindenDWGDXFAlmaToolStripMenuItem, Me.MontajdanDWGDXFAlmaToolStripMenuItem, Me.ToolStripSeparator1, Me.AyarlarToolStripMenuItem, Me.ToolStripMenuItem2, Me.ÇıkışToolStripMenuItem, Me.BOMAktar2ToolStripMenuItem})
        Me.İşlemlerToolStripMenuItem.Name = "İşlemlerToolStripMenuItem"
        Me.İşlemlerToolStripMenuItem.Size = New System.Drawing.Size(68, 23)
        Me.İşlemlerToolStripMenuItem.Text = "İşlemler"
        '
        'AğaçListesiToolStripMenuItem
        '
        Me.AğaçListesiToolStripMenuItem.Name = "AğaçListesiToolStripMenuItem"
        Me.AğaçListesiToolStripMenuItem.Size = New System.Drawing.Size(345, 24)
        Me.AğaçListesiToolStripMenuItem.Text = "Ağaç Listesi"
        Me.AğaçListesiToolStripMenuItem.Visible = False
        '
        'BOMListesiniAktarToolStripMenuItem
        '
        Me.BOMListesiniAktarToolStripMenuItem.Name = "BOMListesiniAktarToolStripMenuItem"
        Me.BOMListesiniAktarToolStripMenuItem.Size = New System.Drawing.Size(345, 24)
        Me.BOMListesiniAktarToolStripMenuItem.Text = "BOM Listesini Aktar"
        Me.BOMListesiniAktarToolStripMenuItem.Visible = False
        '
        'ÜrünAğacıGörüntülemeToolStripMenuItem
        '
        Me.ÜrünAğacıGörüntülemeToolStripMenuItem.Name = "ÜrünAğacıGörüntülemeToolStripMenuItem"
        Me.ÜrünAğacıGörüntülemeToolStripMenuItem.Size = New System.Drawing.Size(345, 24)
        Me.ÜrünAğacıGörüntülemeToolStripMenuItem.Text = "Ürün Ağacı Görüntüleme"
        '
        'İhtiyaçListesiToolStripMenuItem
        '
        Me.İhtiyaçListesiToolStripMenuItem.Name = "İhtiyaçListesiToolStripMenuItem"
        Me.İhtiyaçListesiToolStripMenuItem.Size = New System.Drawing.Size(345, 24)
        Me.İhtiyaçListesiToolStripMenuItem.Text = "İhtiyaç Listesi"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(342, 6)
        '
        'StokİşlemleriToolStripMenuItem
        '
        Me.StokİşlemleriToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StokKartıOluşturmaToolStripMenuItem, Me.StokBirimleriGirişiToolStripMenuItem})
        Me.StokİşlemleriToolStripMenuItem.Name = "StokİşlemleriToolStripMenuItem"
        Me.StokİşlemleriToolStripMenuItem.Size = New System.Drawing.Size(345, 24)
        Me.StokİşlemleriToolStripMenuItem.Text = "Stok İşlemleri"
        '
        'StokKartıOluşturmaToolStripMenuItem
        '
        Me.StokKartıOluşturmaToolStripMenuItem.Name = "StokKartıOluşturmaToolStripMenuItem"
        Me.StokKartıOluşturmaToolStripMenuItem.Size = New System.Drawing.Size(209, 24)
        Me.StokKartıOluşturmaToolStripMenuItem.Text = "Stok Kartı Oluşturma"
        '
        'StokBirimleriGirişiToolStripMenuItem
        '
        Me.StokBirimleriGirişiToolStripMenuItem.Name = "StokBirimleriGirişiToolStripMenuItem"
        Me.StokBirimleriGirişiToolStripMenuItem.Size = New System.Drawing.Size(209, 24)
        Me.StokBirimleriGirişiToolStripMenuItem.Text = "Stok İkinci Birim Girişi"
        '
        'ÜretimİşlemleriToolStripMenuItem
        '
        Me.ÜretimİşlemleriToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OperasyonGirişToolStripMenuItem, Me.AtölyeGirişToolStripMenuItem})
        Me.ÜretimİşlemleriToolStripMenuItem.Name = "ÜretimİşlemleriToolStripMenuItem"
        Me.ÜretimİşlemleriToolStripMenuItem.Size = New System.Drawing.Size(345, 24)
        Me.ÜretimİşlemleriToolStripMenuItem.Text = "Üretim İşlemleri"
        '
        'OperasyonGirişToolStripMenuItem
        '
        Me.OperasyonGirişToolStripMenuItem.Name = "OperasyonGirişToolStripMenuItem"
        Me.OperasyonGirişToolStripMenuItem.Size = New System.Drawing.Size(151, 24)
        Me.OperasyonGirişToolStripMenuItem.Text = "Tezgah Giriş"
        '
        'AtölyeGirişToolStripMenuItem
        '
        Me.AtölyeGirişToolStripMenuItem.Name = "AtölyeGirişToolStripMenuItem"
        Me.AtölyeGirişToolStripMenuItem.Size = New System.Drawing.Size(151, 24)
        Me.AtölyeGirişToolStripMenuItem.Text = "Atölye Giriş"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(342, 6)
        '
        'ÖnizlemeOluşturToolStripMenuItem
        '
        Me.ÖnizlemeOluşturToolStripMenuItem.Enabled = False
        Me.ÖnizlemeOluşturToolStripMenuItem.Name = "ÖnizlemeOluşturToolStripMenuItem"
        Me.ÖnizlemeOluşturToolStripMenuItem.Size = New System.Drawing.Size(345, 24)
        Me.ÖnizlemeOluşturToolStripMenuItem.Text = "Önizleme Oluştur"
        Me.ÖnizlemeOluşturToolStripMenuItem.Visible = False
        '
        'ÖnizlemeOluşturBOMToolStripMenuItem
        '
        Me.ÖnizlemeOluşturBOMToolStripMenuItem.Enabled = False
        Me.ÖnizlemeOluşturBOMToolStripMenuItem.Name = "ÖnizlemeOluşturBOMToolStripMenuItem"
        Me.ÖnizlemeOluşturBOMToolStripMenuItem.Size = New System.Drawing.Size(345, 24)
        Me.ÖnizlemeOluşturBOMToolStripMenuItem.Text = "Önizleme Oluştur (BOM)"
        Me.ÖnizlemeOluşturBOMToolStripMenuItem.Visible = False
        '
        'ÖnizlemeOluşturmaMontajAğacındanToolStripMenuItem
        '
        Me.ÖnizlemeOluşturmaMontajAğacındanToolStripMenuItem.Name = "ÖnizlemeOluşturmaMontajAğacındanToolStripMenuItem"
        Me.ÖnizlemeOluşturmaMontajAğacındanToolStripMenuItem.Size = New System.Drawing.Size(345, 24)
        Me.ÖnizlemeOluşturmaMontajAğacındanToolStripMenuItem.Text = "Önizleme Oluşturma (Montaj Ağacından)"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(342, 6)
        '
        'StokResimKoduFarklıOlanlarToolStripMenuItem
        '
        Me.StokResimKoduFarklıOlanlarToolStripMenuItem.Name = "StokResimKoduFarklıOlanlarToolStripMenuItem"
        Me.StokResimKoduFarklıOlanlarToolStripMenuItem.Size = New System.Drawing.Size(345, 24)
        Me.StokResimKoduFarklıOlanlarToolStripMenuItem.Text = "Stok/Resim Kodu Farklı Olanlar"
        '
        'KlasörİçindekiTümTResimleriGüncellemekToolStripMenuItem
        '
        Me.KlasörİçindekiTümTResimleriGüncellemekToolStripMenuItem.Name = "KlasörİçindekiTümTResimleriGüncellemekToolStripMenuItem"
        Me.KlasörİçindekiTümTResimleriGüncellemekToolStripMenuItem.Size = New System.Drawing.Size(345, 24)
        Me.KlasörİçindekiTümTResimleriGüncellemekToolStripMenuItem.Text = "Klasör içindeki Tüm T.Resimleri Güncellemek"
        '
        'TümAltDosyalarıPDFYapToolStripMenuItem
        '
        Me.TümAltDosyalarıPDFYapToolStripMenuItem.Name = "TümAltDosyalarıPDFYapToolStripMenuItem"
        Me.TümAltDosyalarıPDFYapToolStripMenuItem.Size = New System.Drawing.Size(345, 24)
        Me.TümAltDosyalarıPDFYapToolStripMenuItem.Text = "Tüm Alt Dosyaları PDF Yap"
        '
        'MontajıPDFYapToolStripMenuItem
        '
        Me.MontajıPDFYapToolStripMenuItem.Name = "MontajıPDFYapToolStripMenuItem"
        Me.MontajıPDFYapToolStripMenuItem.Size = New System.Drawing.Size(345, 24)
        Me.MontajıPDFYapToolStripMenuItem.Text = "Montajı Tek PDF Yap"
        '
        'MalzemeAtanmamışlarListesiToolStripMenuItem
        '
        Me.MalzemeAtanmamışlarListesiToolStripMenuItem.Name = "MalzemeAtanmamışlarListesiToolStripMenuItem"
        Me.MalzemeAtanmamışlarListesiToolStripMenuItem.Size = New System.Drawing.Size(345, 24)
        Me.MalzemeAtanmamışlarListesiToolStripMenuItem.Text = "Malzeme Atanmamışlar Listesi"
        '
        'KalsörİçindenDWGDXFAlmaToolStripMenuItem
        '
        Me.KalsörİçindenDWGDXFAlmaToolStripMenuItem.Name = "KalsörİçindenDWGDXFAlmaToolStripMenuItem"
        Me.KalsörİçindenDWGDXFAlmaToolStripMenuItem.Size = New System.Drawing.Size(345, 24)
        Me.KalsörİçindenDWGDXFAlmaToolStripMenuItem.Text = "Kalsör içinden DXF Alma"
        '
        'MontajdanDWGDXFAlmaToolStripMenuItem
        '
        Me.MontajdanDWGDXFAlmaToolStripMenuItem.Name = "MontajdanDWGDXFAlmaToolStripMenuItem"
        Me.MontajdanDWGDXFAlmaToolStripMenuItem.Size = New System.Drawing.Size(345, 24)
        Me.MontajdanDWGDXFAlmaToolStripMenuItem.Text = "Montajdan DXF Alma"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(342, 6)
        '
        'AyarlarToolStripMenuItem
        '
        Me.AyarlarToolStripMenuItem.Name = "AyarlarToolStripMenuItem"
        Me.AyarlarToolStripMenuItem.Size = New System.Drawing.Size(345, 24)
        Me.AyarlarToolStripMenuItem.Text = "Ayarlar"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(342, 6)
        '
        'ÇıkışToolStripMenuItem
        '
        Me.ÇıkışToolStripMenuItem.Name = "ÇıkışToolStripMenuItem"
        Me.ÇıkışToolStripMenuItem.Size = New System.Drawing.Size(345, 24)
        Me.ÇıkışToolStripMenuItem.Text = "Çıkış"
        '
        'BOMAktar2ToolStripMenuItem
        '
        Me.BOMAktar2ToolStripMenuItem.Enabled = False
        Me.BOMAktar2ToolStripMenuItem.Name = "BOMAktar2ToolStripMenuItem"
        Me.BOMAktar2ToolStripMenuItem.Size = New System.Drawing.Size(345, 24)
        Me.BOMAktar2ToolStripMenuItem.Text = "BOM Aktar2"
        Me.BOMAktar2ToolStripMenuItem.Visible = False
        '
        'YardımcıUygulamalarToolStripMenuItem
        '
        Me.YardımcıUygulamalarToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ResimAramaToolStripMenuItem, Me.YenidenİsimlendirmeToolStripMenuItem, Me.VeritabanındanÖnizlemeOluşturmaToolStripMenuItem})
        Me.YardımcıUygulamalarToolStripMenuItem.Name = "YardımcıUygulamalarToolStripMenuItem"
        Me.YardımcıUygulamalarToolStripMenuItem.Size = New System.Drawing.Size(101, 23)
        Me.YardımcıUygulamalarToolStripMenuItem.Text = "Hızlandırıcılar"
        '
        'ResimAramaToolStripMenuItem
        '
        Me.ResimAramaToolStripMenuItem.Name = "ResimAramaToolStripMenuItem"
        Me.ResimAramaToolStripMenuItem.Size = New System.Drawing.Size(300, 24)
        Me.ResimAramaToolStripMenuItem.Text = "Resim Arama"
        '
        'VeritabanındanÖnizlemeOluşturmaToolStripMenuItem
        '
        Me.VeritabanındanÖnizlemeOluşturmaToolStripMenuItem.Name = "VeritabanındanÖnizlemeOluşturmaToolStripMenuItem"
        Me.VeritabanındanÖnizlemeOluşturmaToolStripMenuItem.Size = New System.Drawing.Size(300, 24)
        Me.VeritabanındanÖnizlemeOluşturmaToolStripMenuItem.Text = "Veritabanından Önizleme Oluşturma"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HakkındaToolStripMenuItem, Me.YardımToolStripMenuItem, Me.LisansBilgisiToolStripMenuItem, Me.SWBilgisiToolStripMenuItem})
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(27, 23)
        Me.ToolStripMenuItem3.Text = "?"
        '
        'HakkındaToolStripMenuItem
        '
        Me.HakkındaToolStripMenuItem.Name = "HakkındaToolStripMenuItem"
        Me.HakkındaToolStripMenuItem.Size = New System.Drawing.Size(153, 24)
        Me.HakkındaToolStripMenuItem.Text = "Hakkında"
        '
        'YardımToolStripMenuItem
        '
        Me.YardımToolStripMenuItem.Name = "YardımToolStripMenuItem"
        Me.YardımToolStripMenuItem.Size = New System.Drawing.Size(153, 24)
        Me.YardımToolStripMenuItem.Text = "Yardım"
        '
        'LisansBilgisiToolStripMenuItem
        '
        Me.LisansBilgisiToolStripMenuItem.Name = "LisansBilgisiToolStripMenuItem"
        Me.LisansBilgisiToolStripMenuItem.Size = New System.Drawing.Size(153, 24)
        Me.LisansBilgisiToolStripMenuItem.Text = "Lisans Bilgisi"
        '
        'SWBilgisiToolStripMenuItem
        '
        Me.SWBilgisiToolStripMenuItem.Name = "SWBilgisiToolStripMenuItem"
        Me.SWBilgisiToolStripMenuItem.Size = New System.Drawing.Size(153, 24)
        Me.SWBilgisiToolStripMenuItem.Text = "SW Bilgisi"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 95)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(241, 22)
        Me.StatusStrip1.TabIndex = 2
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(12, 17)
        Me.ToolStripStatusLabel1.Text = "?"
        '
        'YenidenİsimlendirmeToolStripMenuItem
        '
        Me.YenidenİsimlendirmeToolStripMenuItem.Name = "YenidenİsimlendirmeToolStripMenuItem"
        Me.YenidenİsimlendirmeToolStripMenuItem.Size = New System.Drawing.Size(300, 24)
        Me.YenidenİsimlendirmeToolStripMenuItem.Text = "Yeniden İsimlendirme"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(241, 117)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.Text = "velralia Proje"
        Me.TopMost = True
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button1 As Button
    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents İşlemlerToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents YardımcıUygulamalarToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AğaçListesiToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ÇıkışToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ResimAramaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents BOMListesiniAktarToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As ToolStripSeparator
    Friend WithEvents ÖnizlemeOluşturToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ÖnizlemeOluşturBOMToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents VeritabanındanÖnizlemeOluşturmaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents StokResimKoduFarklıOlanlarToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents KlasörİçindekiTümTResimleriGüncellemekToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents TümAltDosyalarıPDFYapToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents MalzemeAtanmamışlarListesiToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ÖnizlemeOluşturmaMontajAğacındanToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents BOMAktar2ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As ToolStripMenuItem
    Friend WithEvents HakkındaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents StatusStrip1 As StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As ToolStripStatusLabel
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents AyarlarToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents YardımToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents MontajdanDWGDXFAlmaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents LisansBilgisiToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents KalsörİçindenDWGDXFAlmaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ÜrünAğacıGörüntülemeToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents İhtiyaçListesiToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents StokİşlemleriToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents StokKartıOluşturmaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents StokBirimleriGirişiToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As ToolStripSeparator
    Friend WithEvents ToolStripMenuItem5 As ToolStripSeparator
    Friend WithEvents ToolStripMenuItem6 As ToolStripSeparator
    Friend WithEvents SWBilgisiToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ÜretimİşlemleriToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents OperasyonGirişToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AtölyeGirişToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents MontajıPDFYapToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents YenidenİsimlendirmeToolStripMenuItem As ToolStripMenuItem
End Class
