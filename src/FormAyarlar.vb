Imports MadMilkman.Ini

''' <summary>
''' Shows and saves the six [ayarlar] keys of the ini file Form1.AyarlariYukle reads. Form1 disposes
''' the default instance before each ShowDialog, so Load reads the file every time.
''' </summary>
Public Class FormAyarlar

    Private iniYolu As String = Form1.baslangicKlasor & "\dradaRia.ini"

    ''' <summary>
    ''' The file is read as UTF-8, as in Form1.AyarlariYukle.
    ''' </summary>
    Private Function iniAc() As IniFile
        Dim options As New IniOptions()
        options.Encoding = System.Text.Encoding.UTF8
        Dim file As New IniFile(options)
        file.Load(iniYolu)
        Return file
    End Function

    Private Sub FormAyarlar_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Bottom right of the working area, as the other forms.
        Dim scr As Screen = Screen.FromPoint(Me.Location)
        Me.StartPosition = FormStartPosition.Manual
        Me.Location = New Point(scr.WorkingArea.Right - Me.Width, scr.WorkingArea.Bottom - Me.Height)

        Try
            With iniAc().Sections("ayarlar")
                ComboBoxVtTuru.Text = .Keys("vtTuru").Value
                TextBoxVtYolu.Text = .Keys("vtYolu").Value
                TextBoxPdfYolu.Text = .Keys("pdfYolu").Value
                TextBoxJpgYolu.Text = .Keys("jpgYolu").Value
                TextBoxDxfYolu.Text = .Keys("dxfYolu").Value
                TextBoxCizerler.Text = .Keys("cizerler").Value
            End With
        Catch ex As Exception
            MsgBox("Ayar dosyası okunamadı: " & iniYolu & vbCr & ex.Message, vbCritical, "Hata!")
        End Try
    End Sub

    ''' <summary>
    ''' Writes the keys back to the file and to Form1's fields. The database connection is built
    ''' once at start, so vtTuru and vtYolu take effect on the next start.
    ''' </summary>
    Private Sub ButtonKaydet_Click(sender As Object, e As EventArgs) Handles ButtonKaydet.Click
        Try
            Dim file As IniFile = iniAc()
            With file.Sections("ayarlar")
                .Keys("vtTuru").Value = ComboBoxVtTuru.Text
                .Keys("vtYolu").Value = TextBoxVtYolu.Text
                .Keys("pdfYolu").Value = TextBoxPdfYolu.Text
                .Keys("jpgYolu").Value = TextBoxJpgYolu.Text
                .Keys("dxfYolu").Value = TextBoxDxfYolu.Text
                .Keys("cizerler").Value = TextBoxCizerler.Text
            End With
            file.Save(iniYolu)
        Catch ex As Exception
            MsgBox("Ayarlar kaydedilemedi: " & iniYolu & vbCr & ex.Message, vbCritical, "Hata!")
            Exit Sub
        End Try

        Form1.vtTuru = ComboBoxVtTuru.Text
        Form1.vtYolu = TextBoxVtYolu.Text
        Form1.pdfYolu = TextBoxPdfYolu.Text
        Form1.jpgYolu = TextBoxJpgYolu.Text
        Form1.dxfYolu = TextBoxDxfYolu.Text
        Form1.cizerler = TextBoxCizerler.Text

        MsgBox("Ayarlar kaydedildi." & vbCr & "Veritabanı ayarları program yeniden başlatıldığında geçerli olur.", vbInformation, "Ayarlar")
        Me.Close()
    End Sub

    Private Sub ButtonIptal_Click(sender As Object, e As EventArgs) Handles ButtonIptal.Click
        Me.Close()
    End Sub

End Class
