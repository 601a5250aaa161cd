Imports System.Data.Odbc
Imports System.IO
Imports System.Reflection
Imports System.Text.RegularExpressions

''' <summary>Jobs 16, 17, 18, 21 and 22 of the main menu, and a job on the Lokal (SQLite) setting.</summary>
Public Class MenuIsleriTest

    Private Shared ReadOnly OrnekIni As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "dradaRiaOrnek.ini")

    ''' <summary>As the start does: closes the connection, then Form1.AyarlariYukle reads the ini.</summary>
    Private Shared Sub AyarlariOku(Optional iniMetni As String = Nothing)
        Calistir(Sub()
                     vtBaglanti.Close()
                     If iniMetni IsNot Nothing Then File.WriteAllText(Ana.baslangicKlasor & "\dradaRia.ini", iniMetni)
                     GetType(Form1).GetMethod("AyarlariYukle", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Ana, Nothing)
                 End Sub)
    End Sub

    <Fact>
    Public Sub Ayarlar_ini_dosyasina_yazilir_ve_geri_okunur()
        Calis(Sub() Ana.AyarlarToolStripMenuItem.PerformClick(),
                 Formda(Of FormAyarlar)(
                 Sub(f)
                     Assert.Equal("PostgreSQL|" & Ana.vtYolu, f.ComboBoxVtTuru.Text & "|" & f.TextBoxVtYolu.Text)
                     f.TextBoxJpgYolu.Text = "\tmp\dradaria-tdb\jpg"
                     f.TextBoxCizerler.Text = "Ali,Ayşe,Can"
                     f.ButtonKaydet.PerformClick()
                 End Sub))
        Try
            Gorundu("Ayarlar kaydedildi.")
            Calistir(Sub()
                         Ana.jpgYolu = ""
                         Ana.cizerler = ""
                     End Sub)
            AyarlariOku()
            Assert.Equal("PostgreSQL|\tmp\dradaria-tdb\jpg|Ali,Ayşe,Can", Anadan(Function() Ana.vtTuru & "|" & Ana.jpgYolu & "|" & Ana.cizerler))
        Finally
            AyarlariOku(File.ReadAllText(OrnekIni))
        End Try
    End Sub

    <Fact>
    Public Sub Hakkinda_surumu_ve_adi_gosterir()
        Dim metin As String = Nothing
        Calis(Sub() Ana.HakkındaToolStripMenuItem.PerformClick(),
                 Formda(Of Hakkinda)(Sub(h)
                                           metin = h.ApplicationTitle.Text & "|" & h.Version.Text
                                       End Sub))
        Dim ad = GetType(Form1).Assembly.GetName()
        Assert.Equal(ad.Name & "|Sürüm " & ad.Version.ToString, metin)
    End Sub

    <Fact>
    Public Sub Yardim_kilavuz_varsa_acilir_yoksa_soyler()
        Dim eski = Environment.CurrentDirectory
        Directory.CreateDirectory(Klasor & "/yardim")
        Environment.CurrentDirectory = Klasor & "/yardim"
        Try
            File.Delete("dradaRiaKullanımKlavuzu.pdf")
            Calis(Sub() Ana.YardımToolStripMenuItem.PerformClick())
            Gorundu("yardım dosyası program klasörü içerisinde bulunamdı")
            File.WriteAllText("dradaRiaKullanımKlavuzu.pdf", "%PDF-1.4")
            Calis(Sub() DosyaAcilmadan(Sub() Ana.YardımToolStripMenuItem.PerformClick()))
            Assert.Empty(Mesajlar)
        Finally
            Environment.CurrentDirectory = eski
        End Try
    End Sub

End Class
