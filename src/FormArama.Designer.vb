<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormArama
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
        Me.TextBoxKriter = New System.Windows.Forms.TextBox()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ResmiAçToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ÖnizlemeAçToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataSet1 = New System.Data.DataSet()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.DataSet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TextBoxKriter
        '
        Me.TextBoxKriter.Dock = System.Windows.Forms.DockStyle.Top
        Me.TextBoxKriter.Location = New System.Drawing.Point(0, 0)
        Me.TextBoxKriter.Name = "TextBoxKriter"
        Me.TextBoxKriter.Size = New System.Drawing.Size(684, 20)
        Me.TextBoxKriter.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.TextBoxKriter, "İsme göre arama için *" & Global.Microsoft.VisualBasic.ChrW(13) & "Anahtar Kelimeye göre arama için +")
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeRows = False
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView1.Location = New System.Drawing.Point(0, 20)
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.Size = New System.Drawing.Size(684, 421)
        Me.DataGridView1.TabIndex = 1
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ResmiAçToolStripMenuItem, Me.ÖnizlemeAçToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(155, 48)
        '
        'ResmiAçToolStripMenuItem
        '
        Me.ResmiAçToolStripMenuItem.Name = "ResmiAçToolStripMenuItem"
        Me.ResmiAçToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.ResmiAçToolStripMenuItem.Text = "Katı Modeli Aç"
        '
        'ÖnizlemeAçToolStripMenuItem
        '
        Me.ÖnizlemeAçToolStripMenuItem.Name = "ÖnizlemeAçToolStripMenuItem"
        Me.ÖnizlemeAçToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.ÖnizlemeAçToolStripMenuItem.Text = "Önizleme Aç"
        '
        'DataSet1
        '
        Me.DataSet1.DataSetName = "NewDataSet"
        '
        'ToolTip1
        '
        Me.ToolTip1.ToolTipTitle = "Arama Seçenekleri"
        '
        'FormArama
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(684, 441)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.TextBoxKriter)
        Me.Name = "FormArama"
        Me.Text = "Resim Arama"
        Me.TopMost = True
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.DataSet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents TextBoxKriter As System.Windows.Forms.TextBox
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ResmiAçToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ÖnizlemeAçToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DataSet1 As System.Data.DataSet
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
