<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormStokKartOlusturma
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
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.DataGridViewStok = New System.Windows.Forms.DataGridView()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.YeniKayıtToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.KaydıDüzenleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.KaydıSilToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TextBoxKriter = New System.Windows.Forms.TextBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBoxStokKod = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBoxStokAd = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ComboBoxStokTip = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ComboBoxStokBirim = New System.Windows.Forms.ComboBox()
        Me.ButtonKaydet = New System.Windows.Forms.Button()
        Me.ButtonIptal = New System.Windows.Forms.Button()
        Me.DataSetStok = New System.Data.DataSet()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.DataGridViewStok, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.DataSetStok, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.Panel1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.Panel2)
        Me.SplitContainer1.Size = New System.Drawing.Size(704, 461)
        Me.SplitContainer1.SplitterDistance = 392
        Me.SplitContainer1.TabIndex = 0
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.DataGridViewStok)
        Me.Panel1.Controls.Add(Me.TextBoxKriter)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(704, 392)
        Me.Panel1.TabIndex = 0
        '
        'DataGridViewStok
        '
        Me.DataGridViewStok.AllowUserToAddRows = False
        Me.DataGridViewStok.AllowUserToDeleteRows = False
        Me.DataGridViewStok.AllowUserToResizeRows = False
        Me.DataGridViewStok.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewStok.ContextMenuStrip = Me.ContextMenuStrip1
        Me.DataGridViewStok.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewStok.Location = New System.Drawing.Point(0, 20)
        Me.DataGridViewStok.MultiSelect = False
        Me.DataGridViewStok.Name = "DataGridViewStok"
        Me.DataGridViewStok.ReadOnly = True
        Me.DataGridViewStok.RowHeadersVisible = False
        Me.DataGridViewStok.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridViewStok.Size = New System.Drawing.Size(704, 372)
        Me.DataGridViewStok.TabIndex = 1
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.YeniKayıtToolStripMenuItem, Me.KaydıDüzenleToolStripMenuItem, Me.ToolStripMenuItem1, Me.KaydıSilToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(181, 76)
        '
        'YeniKayıtToolStripMenuItem
        '
        Me.YeniKayıtToolStripMenuItem.Name = "YeniKayıtToolStripMenuItem"
        Me.YeniKayıtToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.YeniKayıtToolStripMenuItem.Text = "Yeni Kayıt"
        '
        'KaydıDüzenleToolStripMenuItem
        '
        Me.KaydıDüzenleToolStripMenuItem.Name = "KaydıDüzenleToolStripMenuItem"
        Me.KaydıDüzenleToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.KaydıDüzenleToolStripMenuItem.Text = "Kaydı Düzenle"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(177, 6)
        '
        'KaydıSilToolStripMenuItem
        '
        Me.KaydıSilToolStripMenuItem.Name = "KaydıSilToolStripMenuItem"
        Me.KaydıSilToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.KaydıSilToolStripMenuItem.Text = "Kaydı Sil"
        '
        'TextBoxKriter
        '
        Me.TextBoxKriter.Dock = System.Windows.Forms.DockStyle.Top
        Me.TextBoxKriter.Location = New System.Drawing.Point(0, 0)
        Me.TextBoxKriter.Name = "TextBoxKriter"
        Me.TextBoxKriter.Size = New System.Drawing.Size(704, 20)
        Me.TextBoxKriter.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.TextBoxKriter, "İsme göre arama için *")
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.ButtonIptal)
        Me.Panel2.Controls.Add(Me.ButtonKaydet)
        Me.Panel2.Controls.Add(Me.ComboBoxStokBirim)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.ComboBoxStokTip)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.TextBoxStokAd)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.TextBoxStokKod)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Enabled = False
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(704, 65)
        Me.Panel2.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(4, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(56, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Stok Kodu"
        '
        'TextBoxStokKod
        '
        Me.TextBoxStokKod.Location = New System.Drawing.Point(70, 5)
        Me.TextBoxStokKod.Name = "TextBoxStokKod"
        Me.TextBoxStokKod.Size = New System.Drawing.Size(160, 20)
        Me.TextBoxStokKod.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(240, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(49, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Stok Adı"
        '
        'TextBoxStokAd
        '
        Me.TextBoxStokAd.Location = New System.Drawing.Point(300, 5)
        Me.TextBoxStokAd.Name = "TextBoxStokAd"
        Me.TextBoxStokAd.Size = New System.Drawing.Size(396, 20)
        Me.TextBoxStokAd.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(4, 37)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(48, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Stok Tipi"
        '
        'ComboBoxStokTip
        '
        Me.ComboBoxStokTip.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxStokTip.FormattingEnabled = True
        Me.ComboBoxStokTip.Items.AddRange(New Object() {"HAMMADDE", "HAZIRMALZEME", "YARIMAMÜL"})
        Me.ComboBoxStokTip.Location = New System.Drawing.Point(70, 34)
        Me.ComboBoxStokTip.Name = "ComboBoxStokTip"
        Me.ComboBoxStokTip.Size = New System.Drawing.Size(160, 21)
        Me.ComboBoxStokTip.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(240, 37)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(32, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Birim"
        '
        'ComboBoxStokBirim
        '
        Me.ComboBoxStokBirim.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxStokBirim.FormattingEnabled = True
        Me.ComboBoxStokBirim.Location = New System.Drawing.Point(300, 34)
        Me.ComboBoxStokBirim.Name = "ComboBoxStokBirim"
        Me.ComboBoxStokBirim.Size = New System.Drawing.Size(160, 21)
        Me.ComboBoxStokBirim.TabIndex = 7
        '
        'ButtonKaydet
        '
        Me.ButtonKaydet.Location = New System.Drawing.Point(540, 33)
        Me.ButtonKaydet.Name = "ButtonKaydet"
        Me.ButtonKaydet.Size = New System.Drawing.Size(75, 23)
        Me.ButtonKaydet.TabIndex = 8
        Me.ButtonKaydet.Text = "Kaydet"
        Me.ButtonKaydet.UseVisualStyleBackColor = True
        '
        'ButtonIptal
        '
        Me.ButtonIptal.Location = New System.Drawing.Point(621, 33)
        Me.ButtonIptal.Name = "ButtonIptal"
        Me.ButtonIptal.Size = New System.Drawing.Size(75, 23)
        Me.ButtonIptal.TabIndex = 9
        Me.ButtonIptal.Text = "İptal"
        Me.ButtonIptal.UseVisualStyleBackColor = True
        '
        'DataSetStok
        '
        Me.DataSetStok.DataSetName = "NewDataSet"
        '
        'ToolTip1
        '
        Me.ToolTip1.ToolTipTitle = "Arama Seçenekleri"
        '
        'FormStokKartOlusturma
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(704, 461)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Name = "FormStokKartOlusturma"
        Me.Text = "Stok Kartı Oluşturma"
        Me.TopMost = True
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.DataGridViewStok, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.DataSetStok, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents DataGridViewStok As System.Windows.Forms.DataGridView
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents YeniKayıtToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KaydıDüzenleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents KaydıSilToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TextBoxKriter As System.Windows.Forms.TextBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBoxStokKod As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBoxStokAd As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxStokTip As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxStokBirim As System.Windows.Forms.ComboBox
    Friend WithEvents ButtonKaydet As System.Windows.Forms.Button
    Friend WithEvents ButtonIptal As System.Windows.Forms.Button
    Friend WithEvents DataSetStok As System.Data.DataSet
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
