<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormOnizleme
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
        Me.PictureBoxOnizleme = New System.Windows.Forms.PictureBox()
        CType(Me.PictureBoxOnizleme, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBoxOnizleme
        '
        Me.PictureBoxOnizleme.BackColor = System.Drawing.Color.White
        Me.PictureBoxOnizleme.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBoxOnizleme.Location = New System.Drawing.Point(0, 0)
        Me.PictureBoxOnizleme.Name = "PictureBoxOnizleme"
        Me.PictureBoxOnizleme.Size = New System.Drawing.Size(584, 461)
        Me.PictureBoxOnizleme.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBoxOnizleme.TabIndex = 0
        Me.PictureBoxOnizleme.TabStop = False
        '
        'FormOnizleme
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(584, 461)
        Me.Controls.Add(Me.PictureBoxOnizleme)
        Me.Name = "FormOnizleme"
        Me.Text = "Önizleme"
        Me.TopMost = True
        CType(Me.PictureBoxOnizleme, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents PictureBoxOnizleme As System.Windows.Forms.PictureBox
End Class
