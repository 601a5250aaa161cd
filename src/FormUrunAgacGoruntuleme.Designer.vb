<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormUrunAgacGoruntuleme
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormUrunAgacGoruntuleme))
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.TextBoxKriter = New System.Windows.Forms.TextBox()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CSVAktarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CSVAktarSAPToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BindingSource1 = New System.Windows.Forms.BindingSource(Me.components)
        Me.TreeViewAgac = New System.Windows.Forms.TreeView()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TümKırılımlarııAçToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TümKırılımlarıKapatToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ResmiAçToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ÖnizlemeAçToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.KırılımAdediToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OperasyonlarıGörToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataSet1 = New System.Data.DataSet()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip2.SuspendLayout()
        CType(Me.BindingSource1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.DataSet1, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.SplitContainer1.Panel2.Controls.Add(Me.TreeViewAgac)
        Me.SplitContainer1.Size = New System.Drawing.Size(927, 603)
        Me.SplitContainer1.SplitterDistance = 442
        Me.SplitContainer1.TabIndex = 0
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SplitContainer2.IsSplitterFixed = True
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.BackColor = System.Drawing.SystemColors.Highlight
        Me.SplitContainer2.Panel1.Controls.Add(Me.TextBoxKriter)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.DataGridView1)
        Me.SplitContainer2.Panel2MinSize = 20
        Me.SplitContainer2.Size = New System.Drawing.Size(442, 603)
        Me.SplitContainer2.SplitterDistance = 25
        Me.SplitContainer2.SplitterWidth = 1
        Me.SplitContainer2.TabIndex = 0
        '
        'TextBoxKriter
        '
        Me.TextBoxKriter.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBoxKriter.Location = New System.Drawing.Point(0, 0)
        Me.TextBoxKriter.Name = "TextBoxKriter"
        Me.TextBoxKriter.Size = New System.Drawing.Size(442, 20)
        Me.TextBoxKriter.TabIndex = 0
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeRows = False
        Me.DataGridView1.AutoGenerateColumns = False
        Me.DataGridView1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.DisplayedCellsExceptHeader
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.ContextMenuStrip = Me.ContextMenuStrip2
        Me.DataGridView1.DataSource = Me.BindingSource1
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView1.Location = New System.Drawing.Point(0, 0)
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.ShowEditingIcon = False
        Me.DataGridView1.Size = New System.Drawing.Size(442, 577)
        Me.DataGridView1.TabIndex = 0
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CSVAktarToolStripMenuItem, Me.CSVAktarSAPToolStripMenuItem})
        Me.ContextMenuStrip2.Name = "ContextMenuStrip2"
        Me.ContextMenuStrip2.Size = New System.Drawing.Size(159, 48)
        '
        'CSVAktarToolStripMenuItem
        '
        Me.CSVAktarToolStripMenuItem.Name = "CSVAktarToolStripMenuItem"
        Me.CSVAktarToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.CSVAktarToolStripMenuItem.Text = "CSV Aktar"
        Me.CSVAktarToolStripMenuItem.Visible = False
        '
        'CSVAktarSAPToolStripMenuItem
        '
        Me.CSVAktarSAPToolStripMenuItem.Name = "CSVAktarSAPToolStripMenuItem"
        Me.CSVAktarSAPToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.CSVAktarSAPToolStripMenuItem.Text = "CSV Aktar (SAP)"
        '
        'TreeViewAgac
        '
        Me.TreeViewAgac.ContextMenuStrip = Me.ContextMenuStrip1
        Me.TreeViewAgac.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TreeViewAgac.Location = New System.Drawing.Point(0, 0)
        Me.TreeViewAgac.Name = "TreeViewAgac"
        Me.TreeViewAgac.Size = New System.Drawing.Size(481, 603)
        Me.TreeViewAgac.TabIndex = 0
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TümKırılımlarııAçToolStripMenuItem, Me.TümKırılımlarıKapatToolStripMenuItem, Me.ResmiAçToolStripMenuItem, Me.ÖnizlemeAçToolStripMenuItem, Me.KırılımAdediToolStripMenuItem, Me.OperasyonlarıGörToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(185, 136)
        '
        'TümKırılımlarııAçToolStripMenuItem
        '
        Me.TümKırılımlarııAçToolStripMenuItem.Name = "TümKırılımlarııAçToolStripMenuItem"
        Me.TümKırılımlarııAçToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.TümKırılımlarııAçToolStripMenuItem.Text = "Tüm Kırılımları Aç"
        '
        'TümKırılımlarıKapatToolStripMenuItem
        '
        Me.TümKırılımlarıKapatToolStripMenuItem.Name = "TümKırılımlarıKapatToolStripMenuItem"
        Me.TümKırılımlarıKapatToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.TümKırılımlarıKapatToolStripMenuItem.Text = "Tüm Kırılımları Kapat"
        '
        'ResmiAçToolStripMenuItem
        '
        Me.ResmiAçToolStripMenuItem.Name = "ResmiAçToolStripMenuItem"
        Me.ResmiAçToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.ResmiAçToolStripMenuItem.Text = "Katı Modeli Aç"
        '
        'ÖnizlemeAçToolStripMenuItem
        '
        Me.ÖnizlemeAçToolStripMenuItem.Name = "ÖnizlemeAçToolStripMenuItem"
        Me.ÖnizlemeAçToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.ÖnizlemeAçToolStripMenuItem.Text = "Önizleme Aç"
        '
        'KırılımAdediToolStripMenuItem
        '
        Me.KırılımAdediToolStripMenuItem.Name = "KırılımAdediToolStripMenuItem"
        Me.KırılımAdediToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.KırılımAdediToolStripMenuItem.Text = "Kırılım Adedi"
        Me.KırılımAdediToolStripMenuItem.Visible = False
        '
        'OperasyonlarıGörToolStripMenuItem
        '
        Me.OperasyonlarıGörToolStripMenuItem.Name = "OperasyonlarıGörToolStripMenuItem"
        Me.OperasyonlarıGörToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.OperasyonlarıGörToolStripMenuItem.Text = "Operasyonları Gör"
        '
        'DataSet1
        '
        Me.DataSet1.DataSetName = "NewDataSet"
        '
        'ToolTip1
        '
        Me.ToolTip1.ToolTipTitle = "Arama Seçenekleri"
        '
        'FormUrunAgacGoruntuleme
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(927, 603)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormUrunAgacGoruntuleme"
        Me.Text = "Ürün Ağacı Görüntüleme"
        Me.TopMost = True
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.PerformLayout()
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip2.ResumeLayout(False)
        CType(Me.BindingSource1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.DataSet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SplitContainer1 As SplitContainer
    Friend WithEvents SplitContainer2 As SplitContainer
    Friend WithEvents TextBoxKriter As TextBox
    Friend WithEvents TreeViewAgac As TreeView
    Friend WithEvents DataSet1 As DataSet
    Friend WithEvents BindingSource1 As BindingSource
    Friend WithEvents DataGridView1 As DataGridView
    Friend WithEvents ContextMenuStrip1 As ContextMenuStrip
    Friend WithEvents TümKırılımlarııAçToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents TümKırılımlarıKapatToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ResmiAçToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ÖnizlemeAçToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents KırılımAdediToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents OperasyonlarıGörToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ContextMenuStrip2 As ContextMenuStrip
    Friend WithEvents CSVAktarToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CSVAktarSAPToolStripMenuItem As ToolStripMenuItem
End Class
