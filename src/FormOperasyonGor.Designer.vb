<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormOperasyonGor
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBoxAciklama = New System.Windows.Forms.TextBox()
        Me.DataGridViewOperasyon = New System.Windows.Forms.DataGridView()
        CType(Me.DataGridViewOperasyon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(704, 18)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Operasyon Açıklaması"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxAciklama
        '
        Me.TextBoxAciklama.Dock = System.Windows.Forms.DockStyle.Top
        Me.TextBoxAciklama.Location = New System.Drawing.Point(0, 18)
        Me.TextBoxAciklama.Multiline = True
        Me.TextBoxAciklama.Name = "TextBoxAciklama"
        Me.TextBoxAciklama.ReadOnly = True
        Me.TextBoxAciklama.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBoxAciklama.Size = New System.Drawing.Size(704, 60)
        Me.TextBoxAciklama.TabIndex = 1
        '
        'DataGridViewOperasyon
        '
        Me.DataGridViewOperasyon.AllowUserToAddRows = False
        Me.DataGridViewOperasyon.AllowUserToDeleteRows = False
        Me.DataGridViewOperasyon.AllowUserToResizeRows = False
        Me.DataGridViewOperasyon.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewOperasyon.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewOperasyon.Location = New System.Drawing.Point(0, 78)
        Me.DataGridViewOperasyon.Name = "DataGridViewOperasyon"
        Me.DataGridViewOperasyon.ReadOnly = True
        Me.DataGridViewOperasyon.RowHeadersVisible = False
        Me.DataGridViewOperasyon.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridViewOperasyon.Size = New System.Drawing.Size(704, 283)
        Me.DataGridViewOperasyon.TabIndex = 2
        '
        'FormOperasyonGor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(704, 361)
        Me.Controls.Add(Me.DataGridViewOperasyon)
        Me.Controls.Add(Me.TextBoxAciklama)
        Me.Controls.Add(Me.Label1)
        Me.Name = "FormOperasyonGor"
        Me.ShowInTaskbar = False
        Me.Text = "Operasyonlar"
        Me.TopMost = True
        CType(Me.DataGridViewOperasyon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBoxAciklama As System.Windows.Forms.TextBox
    Friend WithEvents DataGridViewOperasyon As System.Windows.Forms.DataGridView
End Class
