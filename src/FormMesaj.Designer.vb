<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormMesaj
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
        Me.TextBoxMesaj = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ButtonKaydet = New System.Windows.Forms.Button()
        Me.ButtonKapat = New System.Windows.Forms.Button()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TextBoxMesaj
        '
        Me.TextBoxMesaj.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBoxMesaj.Location = New System.Drawing.Point(0, 0)
        Me.TextBoxMesaj.Multiline = True
        Me.TextBoxMesaj.Name = "TextBoxMesaj"
        Me.TextBoxMesaj.ReadOnly = True
        Me.TextBoxMesaj.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TextBoxMesaj.Size = New System.Drawing.Size(624, 406)
        Me.TextBoxMesaj.TabIndex = 0
        Me.TextBoxMesaj.WordWrap = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.ButtonKaydet)
        Me.Panel1.Controls.Add(Me.ButtonKapat)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 406)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(624, 35)
        Me.Panel1.TabIndex = 1
        '
        'ButtonKaydet
        '
        Me.ButtonKaydet.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonKaydet.Location = New System.Drawing.Point(456, 6)
        Me.ButtonKaydet.Name = "ButtonKaydet"
        Me.ButtonKaydet.Size = New System.Drawing.Size(75, 23)
        Me.ButtonKaydet.TabIndex = 0
        Me.ButtonKaydet.Text = "Kaydet"
        Me.ButtonKaydet.UseVisualStyleBackColor = True
        '
        'ButtonKapat
        '
        Me.ButtonKapat.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonKapat.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonKapat.Location = New System.Drawing.Point(537, 6)
        Me.ButtonKapat.Name = "ButtonKapat"
        Me.ButtonKapat.Size = New System.Drawing.Size(75, 23)
        Me.ButtonKapat.TabIndex = 1
        Me.ButtonKapat.Text = "Kapat"
        Me.ButtonKapat.UseVisualStyleBackColor = True
        '
        'FormMesaj
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.ButtonKapat
        Me.ClientSize = New System.Drawing.Size(624, 441)
        Me.Controls.Add(Me.TextBoxMesaj)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "FormMesaj"
        Me.ShowInTaskbar = False
        Me.Text = "Yeniden İsimlendirme Sonucu"
        Me.TopMost = True
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents TextBoxMesaj As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ButtonKaydet As System.Windows.Forms.Button
    Friend WithEvents ButtonKapat As System.Windows.Forms.Button
End Class
