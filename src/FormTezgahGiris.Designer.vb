<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FormTezgahGiris
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormTezgahGiris))
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.DataGridViewTezgah = New System.Windows.Forms.DataGridView()
        Me.TextBoxTezgah = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ButtonIptal = New System.Windows.Forms.Button()
        Me.ButtonKaydet = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ComboBoxAtolye = New System.Windows.Forms.ComboBox()
        Me.DataSetAtolye = New System.Data.DataSet()
        Me.DataSetTezgah = New System.Data.DataSet()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.YeniKayıtToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.KayıtDüzenleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.KayıtSilToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.DataGridViewTezgah, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataSetAtolye, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataSetTezgah, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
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
        Me.SplitContainer1.Panel1.Controls.Add(Me.DataGridViewTezgah)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.TextBoxTezgah)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label2)
        Me.SplitContainer1.Panel2.Controls.Add(Me.ButtonIptal)
        Me.SplitContainer1.Panel2.Controls.Add(Me.ButtonKaydet)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.ComboBoxAtolye)
        Me.SplitContainer1.Panel2.Enabled = False
        Me.SplitContainer1.Size = New System.Drawing.Size(951, 603)
        Me.SplitContainer1.SplitterDistance = 504
        Me.SplitContainer1.TabIndex = 0
        '
        'DataGridViewTezgah
        '
        Me.DataGridViewTezgah.AllowUserToAddRows = False
        Me.DataGridViewTezgah.AllowUserToDeleteRows = False
        Me.DataGridViewTezgah.AllowUserToOrderColumns = True
        Me.DataGridViewTezgah.AllowUserToResizeRows = False
        Me.DataGridViewTezgah.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewTezgah.ContextMenuStrip = Me.ContextMenuStrip1
        Me.DataGridViewTezgah.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewTezgah.Location = New System.Drawing.Point(0, 0)
        Me.DataGridViewTezgah.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.DataGridViewTezgah.MultiSelect = False
        Me.DataGridViewTezgah.Name = "DataGridViewTezgah"
        Me.DataGridViewTezgah.ReadOnly = True
        Me.DataGridViewTezgah.RowHeadersVisible = False
        Me.DataGridViewTezgah.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridViewTezgah.Size = New System.Drawing.Size(951, 504)
        Me.DataGridViewTezgah.TabIndex = 1
        '
        'TextBoxTezgah
        '
        Me.TextBoxTezgah.Location = New System.Drawing.Point(64, 56)
        Me.TextBoxTezgah.Name = "TextBoxTezgah"
        Me.TextBoxTezgah.Size = New System.Drawing.Size(176, 20)
        Me.TextBoxTezgah.TabIndex = 13
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(11, 64)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(43, 13)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "Tezgah"
        '
        'ButtonIptal
        '
        Me.ButtonIptal.Location = New System.Drawing.Point(369, 33)
        Me.ButtonIptal.Name = "ButtonIptal"
        Me.ButtonIptal.Size = New System.Drawing.Size(75, 23)
        Me.ButtonIptal.TabIndex = 11
        Me.ButtonIptal.Text = "İptal"
        Me.ButtonIptal.UseVisualStyleBackColor = True
        '
        'ButtonKaydet
        '
        Me.ButtonKaydet.Location = New System.Drawing.Point(268, 33)
        Me.ButtonKaydet.Name = "ButtonKaydet"
        Me.ButtonKaydet.Size = New System.Drawing.Size(75, 23)
        Me.ButtonKaydet.TabIndex = 10
        Me.ButtonKaydet.Text = "Kaydet"
        Me.ButtonKaydet.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(11, 33)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(36, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Atölye"
        '
        'ComboBoxAtolye
        '
        Me.ComboBoxAtolye.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxAtolye.FormattingEnabled = True
        Me.ComboBoxAtolye.Location = New System.Drawing.Point(64, 25)
        Me.ComboBoxAtolye.Name = "ComboBoxAtolye"
        Me.ComboBoxAtolye.Size = New System.Drawing.Size(176, 21)
        Me.ComboBoxAtolye.TabIndex = 1
        '
        'DataSetAtolye
        '
        Me.DataSetAtolye.DataSetName = "NewDataSet"
        '
        'DataSetTezgah
        '
        Me.DataSetTezgah.DataSetName = "NewDataSet"
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.YeniKayıtToolStripMenuItem, Me.KayıtDüzenleToolStripMenuItem, Me.ToolStripMenuItem1, Me.KayıtSilToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(181, 98)
        '
        'YeniKayıtToolStripMenuItem
        '
        Me.YeniKayıtToolStripMenuItem.Name = "YeniKayıtToolStripMenuItem"
        Me.YeniKayıtToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.YeniKayıtToolStripMenuItem.Text = "Yeni Kayıt"
        '
        'KayıtDüzenleToolStripMenuItem
        '
        Me.KayıtDüzenleToolStripMenuItem.Name = "KayıtDüzenleToolStripMenuItem"
        Me.KayıtDüzenleToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.KayıtDüzenleToolStripMenuItem.Text = "Kayıt Düzenle"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(177, 6)
        '
        'KayıtSilToolStripMenuItem
        '
        Me.KayıtSilToolStripMenuItem.Name = "KayıtSilToolStripMenuItem"
        Me.KayıtSilToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.KayıtSilToolStripMenuItem.Text = "Kayıt Sil"
        '
        'FormTezgahGiris
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(951, 603)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormTezgahGiris"
        Me.Text = "Tezgah Giriş"
        Me.TopMost = True
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel2.PerformLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.DataGridViewTezgah, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataSetAtolye, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataSetTezgah, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents SplitContainer1 As SplitContainer
    Friend WithEvents Label1 As Label
    Friend WithEvents ComboBoxAtolye As ComboBox
    Friend WithEvents TextBoxTezgah As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents ButtonIptal As Button
    Friend WithEvents ButtonKaydet As Button
    Friend WithEvents DataSetAtolye As DataSet
    Friend WithEvents DataSetTezgah As DataSet
    Friend WithEvents DataGridViewTezgah As DataGridView
    Friend WithEvents ContextMenuStrip1 As ContextMenuStrip
    Friend WithEvents YeniKayıtToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents KayıtDüzenleToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As ToolStripSeparator
    Friend WithEvents KayıtSilToolStripMenuItem As ToolStripMenuItem
End Class
