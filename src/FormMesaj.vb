Imports System.IO

''' <summary>
''' Shows logMesaj, the rename log FormYeniIsimVerme builds, and saves it as a text file offered
''' under the name hedefDosya. FormYeniIsimVerme shows the same default instance again without
''' disposing it, so the text is taken each time the form becomes visible.
''' </summary>
Public Class FormMesaj

    Public logMesaj As String = ""
    Public hedefDosya As String = ""

    Private Sub FormMesaj_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Bottom right of the working area, as the other forms.
        Dim scr As Screen = Screen.FromPoint(Me.Location)
        Me.StartPosition = FormStartPosition.Manual
        Me.Location = New Point(scr.WorkingArea.Right - Me.Width, scr.WorkingArea.Bottom - Me.Height)
    End Sub

    Private Sub FormMesaj_VisibleChanged(sender As Object, e As EventArgs) Handles MyBase.VisibleChanged
        If Not Me.Visible Then Exit Sub

        ' The log ends each line with vbCr only.
        TextBoxMesaj.Lines = logMesaj.Split(vbCr)
        Me.ActiveControl = ButtonKapat
    End Sub

    Private Sub ButtonKaydet_Click(sender As Object, e As EventArgs) Handles ButtonKaydet.Click
        Dim kaydet As New SaveFileDialog
        kaydet.FileName = hedefDosya
        kaydet.DefaultExt = "txt"
        kaydet.Filter = "Metin Dosyası|*.txt"

        If kaydet.ShowDialog() = DialogResult.OK Then
            Try
                File.WriteAllLines(kaydet.FileName, TextBoxMesaj.Lines)
            Catch ex As Exception
                MsgBox(ex.Message, vbCritical, "Hata!")
            End Try
        End If
    End Sub

End Class
