<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormIkinciBirimGiris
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormIkinciBirimGiris))
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainerSol = New System.Windows.Forms.SplitContainer()
        Me.PanelStokArama = New System.Windows.Forms.Panel()
        Me.TextBoxKriter = New System.Windows.Forms.TextBox()
        Me.PanelSol = New System.Windows.Forms.Panel()
        Me.DataGridViewStok = New System.Windows.Forms.DataGridView()
        Me.SplitContainerSag = New System.Windows.Forms.SplitContainer()
        Me.PanelSag = New System.Windows.Forms.Panel()
        Me.DataGridViewBirim = New System.Windows.Forms.DataGridView()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.YeniBirimToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BirimiDüzenleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.BirimiSilToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PanelVeriGiris = New System.Windows.Forms.Panel()
        Me.NumericUpDownKatsayi = New System.Windows.Forms.NumericUpDown()
        Me.ButtonIptal = New System.Windows.Forms.Button()
        Me.ComboBoxStokBirim = New System.Windows.Forms.ComboBox()
        Me.ButtonKaydet = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBoxStokBirim = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.DataSetStok = New System.Data.DataSet()
        Me.DataSetBirim = New System.Data.DataSet()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.YardımToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.SplitContainerSol, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerSol.Panel1.SuspendLayout()
        Me.SplitContainerSol.Panel2.SuspendLayout()
        Me.SplitContainerSol.SuspendLayout()
        Me.PanelStokArama.SuspendLayout()
        Me.PanelSol.SuspendLayout()
        CType(Me.DataGridViewStok, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainerSag, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerSag.Panel1.SuspendLayout()
        Me.SplitContainerSag.Panel2.SuspendLayout()
        Me.SplitContainerSag.SuspendLayout()
        Me.PanelSag.SuspendLayout()
        CType(Me.DataGridViewBirim, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.PanelVeriGiris.SuspendLayout()
        CType(Me.NumericUpDownKatsayi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataSetStok, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataSetBirim, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.SplitContainer1.Panel1.Controls.Add(Me.SplitContainerSol)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.SplitContainerSag)
        Me.SplitContainer1.Size = New System.Drawing.Size(800, 450)
        Me.SplitContainer1.SplitterDistance = 349
        Me.SplitContainer1.TabIndex = 0
        '
        'SplitContainerSol
        '
        Me.SplitContainerSol.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerSol.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainerSol.IsSplitterFixed = True
        Me.SplitContainerSol.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainerSol.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.SplitContainerSol.Name = "SplitContainerSol"
        Me.SplitContainerSol.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainerSol.Panel1
        '
        Me.SplitContainerSol.Panel1.Controls.Add(Me.PanelStokArama)
        Me.SplitContainerSol.Panel1MinSize = 20
        '
        'SplitContainerSol.Panel2
        '
        Me.SplitContainerSol.Panel2.Controls.Add(Me.PanelSol)
        Me.SplitContainerSol.Size = New System.Drawing.Size(349, 450)
        Me.SplitContainerSol.SplitterDistance = 25
        Me.SplitContainerSol.SplitterWidth = 2
        Me.SplitContainerSol.TabIndex = 0
        '
        'PanelStokArama
        '
        Me.PanelStokArama.Controls.Add(Me.TextBoxKriter)
        Me.PanelStokArama.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelStokArama.Location = New System.Drawing.Point(0, 0)
        Me.PanelStokArama.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.PanelStokArama.Name = "PanelStokArama"
        Me.PanelStokArama.Size = New System.Drawing.Size(349, 20)
        Me.PanelStokArama.TabIndex = 1
        '
        'TextBoxKriter
        '
        Me.TextBoxKriter.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBoxKriter.Location = New System.Drawing.Point(0, 0)
        Me.TextBoxKriter.Name = "TextBoxKriter"
        Me.TextBoxKriter.Size = New System.Drawing.Size(349, 20)
        Me.TextBoxKriter.TabIndex = 0
        '
        'PanelSol
        '
        Me.PanelSol.Controls.Add(Me.DataGridViewStok)
        Me.PanelSol.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelSol.Location = New System.Drawing.Point(0, 0)
        Me.PanelSol.Name = "PanelSol"
        Me.PanelSol.Size = New System.Drawing.Size(349, 423)
        Me.PanelSol.TabIndex = 1
        '
        'DataGridViewStok
        '
        Me.DataGridViewStok.AllowUserToAddRows = False
        Me.DataGridViewStok.AllowUserToDeleteRows = False
        Me.DataGridViewStok.AllowUserToOrderColumns = True
        Me.DataGridViewStok.AllowUserToResizeRows = False
        Me.DataGridViewStok.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewStok.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewStok.Location = New System.Drawing.Point(0, 0)
        Me.DataGridViewStok.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.DataGridViewStok.MultiSelect = False
        Me.DataGridViewStok.Name = "DataGridViewStok"
        Me.DataGridViewStok.ReadOnly = True
        Me.DataGridViewStok.RowHeadersVisible = False
        Me.DataGridViewStok.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridViewStok.Size = New System.Drawing.Size(349, 423)
        Me.DataGridViewStok.TabIndex = 0
        '
        'SplitContainerSag
        '
        Me.SplitContainerSag.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerSag.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.SplitContainerSag.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainerSag.Name = "SplitContainerSag"
        Me.SplitContainerSag.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainerSag.Panel1
        '
        Me.SplitContainerSag.Panel1.Controls.Add(Me.PanelSag)
        '
        'SplitContainerSag.Panel2
        '
        Me.SplitContainerSag.Panel2.AutoScroll = True
        Me.SplitContainerSag.Panel2.Controls.Add(Me.PanelVeriGiris)
        Me.SplitContainerSag.Size = New System.Drawing.Size(447, 450)
        Me.SplitContainerSag.SplitterDistance = 354
        Me.SplitContainerSag.TabIndex = 0
        '
        'PanelSag
        '
        Me.PanelSag.Controls.Add(Me.DataGridViewBirim)
        Me.PanelSag.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelSag.Location = New System.Drawing.Point(0, 0)
        Me.PanelSag.Name = "PanelSag"
        Me.PanelSag.Size = New System.Drawing.Size(447, 354)
        Me.PanelSag.TabIndex = 1
        '
        'DataGridViewBirim
        '
        Me.DataGridViewBirim.AllowUserToAddRows = False
        Me.DataGridViewBirim.AllowUserToDeleteRows = False
        Me.DataGridViewBirim.AllowUserToOrderColumns = True
        Me.DataGridViewBirim.AllowUserToResizeRows = False
        Me.DataGridViewBirim.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewBirim.ContextMenuStrip = Me.ContextMenuStrip1
        Me.DataGridViewBirim.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewBirim.Location = New System.Drawing.Point(0, 0)
        Me.DataGridViewBirim.MultiSelect = False
        Me.DataGridViewBirim.Name = "DataGridViewBirim"
        Me.DataGridViewBirim.ReadOnly = True
        Me.DataGridViewBirim.RowHeadersVisible = False
        Me.DataGridViewBirim.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridViewBirim.Size = New System.Drawing.Size(447, 354)
        Me.DataGridViewBirim.TabIndex = 0
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.YeniBirimToolStripMenuItem, Me.BirimiDüzenleToolStripMenuItem, Me.ToolStripMenuItem1, Me.BirimiSilToolStripMenuItem, Me.ToolStripMenuItem2, Me.YardımToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(181, 126)
        '
        'YeniBirimToolStripMenuItem
        '
        Me.YeniBirimToolStripMenuItem.Name = "YeniBirimToolStripMenuItem"
        Me.YeniBirimToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.YeniBirimToolStripMenuItem.Text = "Yeni Birim"
        '
        'BirimiDüzenleToolStripMenuItem
        '
        Me.BirimiDüzenleToolStripMenuItem.Name = "BirimiDüzenleToolStripMenuItem"
        Me.BirimiDüzenleToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.BirimiDüzenleToolStripMenuItem.Text = "Birimi Düzenle"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(177, 6)
        '
        'BirimiSilToolStripMenuItem
        '
        Me.BirimiSilToolStripMenuItem.Name = "BirimiSilToolStripMenuItem"
        Me.BirimiSilToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.BirimiSilToolStripMenuItem.Text = "Birimi Sil"
        '
        'PanelVeriGiris
        '
        Me.PanelVeriGiris.Controls.Add(Me.NumericUpDownKatsayi)
        Me.PanelVeriGiris.Controls.Add(Me.ButtonIptal)
        Me.PanelVeriGiris.Controls.Add(Me.ComboBoxStokBirim)
        Me.PanelVeriGiris.Controls.Add(Me.ButtonKaydet)
        Me.PanelVeriGiris.Controls.Add(Me.Label1)
        Me.PanelVeriGiris.Controls.Add(Me.TextBoxStokBirim)
        Me.PanelVeriGiris.Controls.Add(Me.Label2)
        Me.PanelVeriGiris.Controls.Add(Me.Label5)
        Me.PanelVeriGiris.Controls.Add(Me.Label3)
        Me.PanelVeriGiris.Controls.Add(Me.Label4)
        Me.PanelVeriGiris.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelVeriGiris.Enabled = False
        Me.PanelVeriGiris.Location = New System.Drawing.Point(0, 2)
        Me.PanelVeriGiris.Name = "PanelVeriGiris"
        Me.PanelVeriGiris.Size = New System.Drawing.Size(447, 90)
        Me.PanelVeriGiris.TabIndex = 10
        '
        'NumericUpDownKatsayi
        '
        Me.NumericUpDownKatsayi.DecimalPlaces = 10
        Me.NumericUpDownKatsayi.Location = New System.Drawing.Point(157, 27)
        Me.NumericUpDownKatsayi.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.NumericUpDownKatsayi.Name = "NumericUpDownKatsayi"
        Me.NumericUpDownKatsayi.Size = New System.Drawing.Size(112, 20)
        Me.NumericUpDownKatsayi.TabIndex = 3
        Me.NumericUpDownKatsayi.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDownKatsayi.ThousandsSeparator = True
        '
        'ButtonIptal
        '
        Me.ButtonIptal.Location = New System.Drawing.Point(137, 55)
        Me.ButtonIptal.Name = "ButtonIptal"
        Me.ButtonIptal.Size = New System.Drawing.Size(75, 23)
        Me.ButtonIptal.TabIndex = 9
        Me.ButtonIptal.Text = "İptal"
        Me.ButtonIptal.UseVisualStyleBackColor = True
        '
        'ComboBoxStokBirim
        '
        Me.ComboBoxStokBirim.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxStokBirim.FormattingEnabled = True
        Me.ComboBoxStokBirim.Location = New System.Drawing.Point(9, 27)
        Me.ComboBoxStokBirim.Name = "ComboBoxStokBirim"
        Me.ComboBoxStokBirim.Size = New System.Drawing.Size(121, 21)
        Me.ComboBoxStokBirim.TabIndex = 0
        '
        'ButtonKaydet
        '
        Me.ButtonKaydet.Location = New System.Drawing.Point(13, 55)
        Me.ButtonKaydet.Name = "ButtonKaydet"
        Me.ButtonKaydet.Size = New System.Drawing.Size(75, 23)
        Me.ButtonKaydet.TabIndex = 8
        Me.ButtonKaydet.Text = "Kaydet"
        Me.ButtonKaydet.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(10, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(57, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "İkinci Birim"
        '
        'TextBoxStokBirim
        '
        Me.TextBoxStokBirim.Location = New System.Drawing.Point(298, 28)
        Me.TextBoxStokBirim.Name = "TextBoxStokBirim"
        Me.TextBoxStokBirim.ReadOnly = True
        Me.TextBoxStokBirim.Size = New System.Drawing.Size(118, 20)
        Me.TextBoxStokBirim.TabIndex = 7
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label2.Location = New System.Drawing.Point(133, 29)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(21, 20)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "X"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(295, 11)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(56, 13)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "Stok Birimi"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(157, 11)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(41, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Katsayı"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label4.Location = New System.Drawing.Point(272, 28)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(19, 20)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "="
        '
        'DataSetStok
        '
        Me.DataSetStok.DataSetName = "NewDataSet"
        '
        'DataSetBirim
        '
        Me.DataSetBirim.DataSetName = "NewDataSet"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(177, 6)
        '
        'YardımToolStripMenuItem
        '
        Me.YardımToolStripMenuItem.Name = "YardımToolStripMenuItem"
        Me.YardımToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.YardımToolStripMenuItem.Text = "Yardım"
        '
        'FormIkinciBirimGiris
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 450)
        Me.Controls.Add(Me.SplitContainer1)
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormIkinciBirimGiris"
        Me.Text = "İkinci Birim Giriş"
        Me.TopMost = True
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.SplitContainerSol.Panel1.ResumeLayout(False)
        Me.SplitContainerSol.Panel2.ResumeLayout(False)
        CType(Me.SplitContainerSol, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerSol.ResumeLayout(False)
        Me.PanelStokArama.ResumeLayout(False)
        Me.PanelStokArama.PerformLayout()
        Me.PanelSol.ResumeLayout(False)
        CType(Me.DataGridViewStok, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerSag.Panel1.ResumeLayout(False)
        Me.SplitContainerSag.Panel2.ResumeLayout(False)
        CType(Me.SplitContainerSag, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerSag.ResumeLayout(False)
        Me.PanelSag.ResumeLayout(False)
        CType(Me.DataGridViewBirim, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.PanelVeriGiris.ResumeLayout(False)
        Me.PanelVeriGiris.PerformLayout()
        CType(Me.NumericUpDownKatsayi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataSetStok, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataSetBirim, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents SplitContainer1 As SplitContainer
    Friend WithEvents SplitContainerSol As SplitContainer
    Friend WithEvents SplitContainerSag As SplitContainer
    Friend WithEvents TextBoxKriter As TextBox
    Friend WithEvents DataGridViewStok As DataGridView
    Friend WithEvents DataGridViewBirim As DataGridView
    Friend WithEvents ButtonIptal As Button
    Friend WithEvents ButtonKaydet As Button
    Friend WithEvents TextBoxStokBirim As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents NumericUpDownKatsayi As NumericUpDown
    Friend WithEvents Label2 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents ComboBoxStokBirim As ComboBox
    Friend WithEvents PanelVeriGiris As Panel
    Friend WithEvents PanelStokArama As Panel
    Friend WithEvents DataSetStok As DataSet
    Friend WithEvents DataSetBirim As DataSet
    Friend WithEvents ContextMenuStrip1 As ContextMenuStrip
    Friend WithEvents YeniBirimToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents BirimiDüzenleToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As ToolStripSeparator
    Friend WithEvents BirimiSilToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents PanelSol As Panel
    Friend WithEvents PanelSag As Panel
    Friend WithEvents ToolStripMenuItem2 As ToolStripSeparator
    Friend WithEvents YardımToolStripMenuItem As ToolStripMenuItem
End Class
