<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormIhtiyacListesi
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormIhtiyacListesi))
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ButtonYardim = New System.Windows.Forms.Button()
        Me.ButtonIhtiyacCikar = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown()
        Me.TextBoxKriter = New System.Windows.Forms.TextBox()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewListe = New System.Windows.Forms.DataGridView()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TamamınıGösterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SadeceHammaddelerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SadeceHazırMalzemelerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SadeceYArıMamüllerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.CSVKaydetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataSet1 = New System.Data.DataSet()
        Me.DataSet2 = New System.Data.DataSet()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SadeceİşçilikToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SadeceTezgahlarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridViewListe, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.DataSet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataSet2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.SplitContainer2)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.DataGridViewListe)
        Me.SplitContainer1.Size = New System.Drawing.Size(800, 450)
        Me.SplitContainer1.SplitterDistance = 389
        Me.SplitContainer1.TabIndex = 0
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer2.IsSplitterFixed = True
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.Panel1)
        Me.SplitContainer2.Panel1MinSize = 55
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.DataGridView1)
        Me.SplitContainer2.Size = New System.Drawing.Size(389, 450)
        Me.SplitContainer2.SplitterDistance = 60
        Me.SplitContainer2.TabIndex = 0
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.ButtonYardim)
        Me.Panel1.Controls.Add(Me.ButtonIhtiyacCikar)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.NumericUpDown1)
        Me.Panel1.Controls.Add(Me.TextBoxKriter)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(389, 60)
        Me.Panel1.TabIndex = 2
        '
        'ButtonYardim
        '
        Me.ButtonYardim.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ButtonYardim.BackgroundImage = CType(resources.GetObject("ButtonYardim.BackgroundImage"), System.Drawing.Image)
        Me.ButtonYardim.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ButtonYardim.Location = New System.Drawing.Point(356, 4)
        Me.ButtonYardim.Name = "ButtonYardim"
        Me.ButtonYardim.Size = New System.Drawing.Size(30, 31)
        Me.ButtonYardim.TabIndex = 46
        Me.ButtonYardim.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolTip1.SetToolTip(Me.ButtonYardim, "Malzeme İhtiyaç Listesi  ile ilgili yardım belgesi")
        Me.ButtonYardim.UseVisualStyleBackColor = True
        '
        'ButtonIhtiyacCikar
        '
        Me.ButtonIhtiyacCikar.Location = New System.Drawing.Point(141, 24)
        Me.ButtonIhtiyacCikar.Name = "ButtonIhtiyacCikar"
        Me.ButtonIhtiyacCikar.Size = New System.Drawing.Size(124, 23)
        Me.ButtonIhtiyacCikar.TabIndex = 5
        Me.ButtonIhtiyacCikar.Text = "İhtiyaç Çıkart"
        Me.ButtonIhtiyacCikar.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(4, 29)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(62, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Üretim Adet"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(4, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(57, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Stok Kodu"
        '
        'NumericUpDown1
        '
        Me.NumericUpDown1.Location = New System.Drawing.Point(67, 27)
        Me.NumericUpDown1.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NumericUpDown1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown1.Name = "NumericUpDown1"
        Me.NumericUpDown1.Size = New System.Drawing.Size(68, 20)
        Me.NumericUpDown1.TabIndex = 2
        Me.NumericUpDown1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDown1.ThousandsSeparator = True
        Me.NumericUpDown1.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'TextBoxKriter
        '
        Me.TextBoxKriter.Location = New System.Drawing.Point(67, 4)
        Me.TextBoxKriter.Name = "TextBoxKriter"
        Me.TextBoxKriter.Size = New System.Drawing.Size(198, 20)
        Me.TextBoxKriter.TabIndex = 1
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeRows = False
        Me.DataGridView1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.DisplayedCellsExceptHeader
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView1.Location = New System.Drawing.Point(0, 0)
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.ShowEditingIcon = False
        Me.DataGridView1.Size = New System.Drawing.Size(389, 386)
        Me.DataGridView1.TabIndex = 1
        '
        'DataGridViewListe
        '
        Me.DataGridViewListe.AllowUserToAddRows = False
        Me.DataGridViewListe.AllowUserToDeleteRows = False
        Me.DataGridViewListe.AllowUserToResizeRows = False
        Me.DataGridViewListe.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.DisplayedCellsExceptHeader
        Me.DataGridViewListe.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewListe.ContextMenuStrip = Me.ContextMenuStrip1
        Me.DataGridViewListe.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewListe.Location = New System.Drawing.Point(0, 0)
        Me.DataGridViewListe.MultiSelect = False
        Me.DataGridViewListe.Name = "DataGridViewListe"
        Me.DataGridViewListe.ReadOnly = True
        Me.DataGridViewListe.RowHeadersVisible = False
        Me.DataGridViewListe.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridViewListe.ShowEditingIcon = False
        Me.DataGridViewListe.Size = New System.Drawing.Size(407, 450)
        Me.DataGridViewListe.TabIndex = 2
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TamamınıGösterToolStripMenuItem, Me.SadeceHammaddelerToolStripMenuItem, Me.SadeceHazırMalzemelerToolStripMenuItem, Me.SadeceYArıMamüllerToolStripMenuItem, Me.SadeceTezgahlarToolStripMenuItem, Me.SadeceİşçilikToolStripMenuItem, Me.ToolStripMenuItem1, Me.CSVKaydetToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(203, 186)
        '
        'TamamınıGösterToolStripMenuItem
        '
        Me.TamamınıGösterToolStripMenuItem.Name = "TamamınıGösterToolStripMenuItem"
        Me.TamamınıGösterToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.TamamınıGösterToolStripMenuItem.Text = "Tamamını Göster"
        '
        'SadeceHammaddelerToolStripMenuItem
        '
        Me.SadeceHammaddelerToolStripMenuItem.Name = "SadeceHammaddelerToolStripMenuItem"
        Me.SadeceHammaddelerToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.SadeceHammaddelerToolStripMenuItem.Text = "Sadece Hammaddeler"
        '
        'SadeceHazırMalzemelerToolStripMenuItem
        '
        Me.SadeceHazırMalzemelerToolStripMenuItem.Name = "SadeceHazırMalzemelerToolStripMenuItem"
        Me.SadeceHazırMalzemelerToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.SadeceHazırMalzemelerToolStripMenuItem.Text = "Sadece Hazırmalzemeler"
        '
        'SadeceYArıMamüllerToolStripMenuItem
        '
        Me.SadeceYArıMamüllerToolStripMenuItem.Name = "SadeceYArıMamüllerToolStripMenuItem"
        Me.SadeceYArıMamüllerToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.SadeceYArıMamüllerToolStripMenuItem.Text = "Sadece Yarımamüller"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(199, 6)
        '
        'CSVKaydetToolStripMenuItem
        '
        Me.CSVKaydetToolStripMenuItem.Name = "CSVKaydetToolStripMenuItem"
        Me.CSVKaydetToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.CSVKaydetToolStripMenuItem.Text = "CSV Kaydet"
        '
        'DataSet1
        '
        Me.DataSet1.DataSetName = "NewDataSet"
        '
        'DataSet2
        '
        Me.DataSet2.DataSetName = "NewDataSet"
        '
        'ToolTip1
        '
        Me.ToolTip1.ToolTipTitle = "Arama Seçenekleri"
        '
        'SadeceİşçilikToolStripMenuItem
        '
        Me.SadeceİşçilikToolStripMenuItem.Name = "SadeceİşçilikToolStripMenuItem"
        Me.SadeceİşçilikToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.SadeceİşçilikToolStripMenuItem.Text = "Sadece İşçilik"
        '
        'SadeceTezgahlarToolStripMenuItem
        '
        Me.SadeceTezgahlarToolStripMenuItem.Name = "SadeceTezgahlarToolStripMenuItem"
        Me.SadeceTezgahlarToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.SadeceTezgahlarToolStripMenuItem.Text = "Sadece Tezgahlar"
        '
        'FormIhtiyacListesi
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 450)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormIhtiyacListesi"
        Me.Text = "Malzeme İhtiyaç Listesi"
        Me.TopMost = True
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridViewListe, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.DataSet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataSet2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents DataSet1 As DataSet
    Friend WithEvents DataGridView1 As DataGridView
    Friend WithEvents TextBoxKriter As TextBox
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Label2 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents NumericUpDown1 As NumericUpDown
    Friend WithEvents ButtonIhtiyacCikar As Button
    Friend WithEvents DataSet2 As DataSet
    Friend WithEvents DataGridViewListe As DataGridView
    Friend WithEvents ContextMenuStrip1 As ContextMenuStrip
    Friend WithEvents TamamınıGösterToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SadeceHammaddelerToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SadeceHazırMalzemelerToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SadeceYArıMamüllerToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As ToolStripSeparator
    Friend WithEvents CSVKaydetToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents ButtonYardim As Button
    Friend WithEvents SadeceTezgahlarToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SadeceİşçilikToolStripMenuItem As ToolStripMenuItem
End Class
