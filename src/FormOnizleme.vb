Imports System.IO

''' <summary>
''' Shows the picture at FormArama.GelenYolOnizleme. Callers dispose the default instance before
''' each Show, so Load runs for every preview.
''' </summary>
Public Class FormOnizleme

    Private Sub FormOnizleme_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Bottom right of the working area, as the other forms.
        Dim scr As Screen = Screen.FromPoint(Me.Location)
        Me.StartPosition = FormStartPosition.Manual
        Me.Location = New Point(scr.WorkingArea.Right - Me.Width, scr.WorkingArea.Bottom - Me.Height)

        Dim resimYolu As String = FormArama.GelenYolOnizleme
        If Not File.Exists(resimYolu) Then
            MsgBox(resimYolu & " önizleme dosyası bulunamadı!", vbCritical, "Hata!")
            Me.Close()
            Exit Sub
        End If

        ' Read through memory so the JPG is not kept locked while it is shown.
        PictureBoxOnizleme.Image = Image.FromStream(New MemoryStream(File.ReadAllBytes(resimYolu)))
    End Sub

End Class
