<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormKM_CM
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
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ButtonSec = New System.Windows.Forms.Button()
        Me.ButtonIptal = New System.Windows.Forms.Button()
        Me.DataSet1 = New System.Data.DataSet()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.DataSet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TextBoxKriter
        '
        Me.TextBoxKriter.Dock = System.Windows.Forms.DockStyle.Top
        Me.TextBoxKriter.Location = New System.Drawing.Point(0, 0)
        Me.TextBoxKriter.Name = "TextBoxKriter"
        Me.TextBoxKriter.Size = New System.Drawing.Size(624, 20)
        Me.TextBoxKriter.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.TextBoxKriter, "İsme göre arama için *" & Global.Microsoft.VisualBasic.ChrW(13) & "Anahtar Kelimeye göre arama için +")
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeRows = False
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView1.Location = New System.Drawing.Point(0, 20)
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.Size = New System.Drawing.Size(624, 386)
        Me.DataGridView1.TabIndex = 1
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.ButtonSec)
        Me.Panel1.Controls.Add(Me.ButtonIptal)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 406)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(624, 35)
        Me.Panel1.TabIndex = 2
        '
        'ButtonSec
        '
        Me.ButtonSec.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonSec.Location = New System.Drawing.Point(456, 6)
        Me.ButtonSec.Name = "ButtonSec"
        Me.ButtonSec.Size = New System.Drawing.Size(75, 23)
        Me.ButtonSec.TabIndex = 0
        Me.ButtonSec.Text = "Seç"
        Me.ButtonSec.UseVisualStyleBackColor = True
        '
        'ButtonIptal
        '
        Me.ButtonIptal.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonIptal.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonIptal.Location = New System.Drawing.Point(537, 6)
        Me.ButtonIptal.Name = "ButtonIptal"
        Me.ButtonIptal.Size = New System.Drawing.Size(75, 23)
        Me.ButtonIptal.TabIndex = 1
        Me.ButtonIptal.Text = "İptal"
        Me.ButtonIptal.UseVisualStyleBackColor = True
        '
        'DataSet1
        '
        Me.DataSet1.DataSetName = "NewDataSet"
        '
        'ToolTip1
        '
        Me.ToolTip1.ToolTipTitle = "Arama Seçenekleri"
        '
        'FormKM_CM
        '
        Me.AcceptButton = Me.ButtonSec
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.ButtonIptal
        Me.ClientSize = New System.Drawing.Size(624, 441)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.TextBoxKriter)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "FormKM_CM"
        Me.ShowInTaskbar = False
        Me.Text = "KM / CM Stok Arama"
        Me.TopMost = True
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        CType(Me.DataSet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents TextBoxKriter As System.Windows.Forms.TextBox
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ButtonSec As System.Windows.Forms.Button
    Friend WithEvents ButtonIptal As System.Windows.Forms.Button
    Friend WithEvents DataSet1 As System.Data.DataSet
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
