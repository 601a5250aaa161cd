<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormAtolyeGiris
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormAtolyeGiris))
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.YeniKayıtToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.KaydıDüzenleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.KaydıSilToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.ButtonIptal = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ButtonKaydet = New System.Windows.Forms.Button()
        Me.TextBoxAtolye = New System.Windows.Forms.TextBox()
        Me.DataSetAtolye = New System.Data.DataSet()
        Me.DataGridViewAtolye = New System.Windows.Forms.DataGridView()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.DataSetAtolye, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridViewAtolye, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.SplitContainer1.Size = New System.Drawing.Size(610, 363)
        Me.SplitContainer1.SplitterDistance = 326
        Me.SplitContainer1.TabIndex = 0
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.DataGridViewAtolye)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(610, 326)
        Me.Panel1.TabIndex = 1
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.YeniKayıtToolStripMenuItem, Me.KaydıDüzenleToolStripMenuItem, Me.ToolStripMenuItem1, Me.KaydıSilToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(181, 98)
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
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.ButtonIptal)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.ButtonKaydet)
        Me.Panel2.Controls.Add(Me.TextBoxAtolye)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Enabled = False
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(610, 33)
        Me.Panel2.TabIndex = 4
        '
        'ButtonIptal
        '
        Me.ButtonIptal.Location = New System.Drawing.Point(329, 3)
        Me.ButtonIptal.Name = "ButtonIptal"
        Me.ButtonIptal.Size = New System.Drawing.Size(75, 23)
        Me.ButtonIptal.TabIndex = 3
        Me.ButtonIptal.Text = "İptal"
        Me.ButtonIptal.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(4, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(54, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Atölye Adı"
        '
        'ButtonKaydet
        '
        Me.ButtonKaydet.Location = New System.Drawing.Point(238, 2)
        Me.ButtonKaydet.Name = "ButtonKaydet"
        Me.ButtonKaydet.Size = New System.Drawing.Size(75, 23)
        Me.ButtonKaydet.TabIndex = 2
        Me.ButtonKaydet.Text = "Kaydet"
        Me.ButtonKaydet.UseVisualStyleBackColor = True
        '
        'TextBoxAtolye
        '
        Me.TextBoxAtolye.Location = New System.Drawing.Point(64, 3)
        Me.TextBoxAtolye.Name = "TextBoxAtolye"
        Me.TextBoxAtolye.Size = New System.Drawing.Size(168, 20)
        Me.TextBoxAtolye.TabIndex = 1
        '
        'DataSetAtolye
        '
        Me.DataSetAtolye.DataSetName = "NewDataSet"
        '
        'DataGridViewAtolye
        '
        Me.DataGridViewAtolye.AllowUserToAddRows = False
        Me.DataGridViewAtolye.AllowUserToDeleteRows = False
        Me.DataGridViewAtolye.AllowUserToOrderColumns = True
        Me.DataGridViewAtolye.AllowUserToResizeRows = False
        Me.DataGridViewAtolye.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewAtolye.ContextMenuStrip = Me.ContextMenuStrip1
        Me.DataGridViewAtolye.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewAtolye.Location = New System.Drawing.Point(0, 0)
        Me.DataGridViewAtolye.MultiSelect = False
        Me.DataGridViewAtolye.Name = "DataGridViewAtolye"
        Me.DataGridViewAtolye.ReadOnly = True
        Me.DataGridViewAtolye.RowHeadersVisible = False
        Me.DataGridViewAtolye.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridViewAtolye.Size = New System.Drawing.Size(610, 326)
        Me.DataGridViewAtolye.TabIndex = 1
        '
        'FormAtolyeGiris
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(610, 363)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormAtolyeGiris"
        Me.Text = "Atölye Giriş"
        Me.TopMost = True
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.DataSetAtolye, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridViewAtolye, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents ButtonKaydet As System.Windows.Forms.Button
    Friend WithEvents TextBoxAtolye As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ButtonIptal As System.Windows.Forms.Button
    Friend WithEvents DataSetAtolye As System.Data.DataSet
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents YeniKayıtToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KaydıDüzenleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents KaydıSilToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DataGridViewAtolye As System.Windows.Forms.DataGridView
End Class
