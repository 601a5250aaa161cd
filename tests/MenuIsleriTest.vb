Imports System.Data.Odbc
Imports System.IO
Imports System.Reflection
Imports System.Text.RegularExpressions
Imports dradaRia.Tests.TdbOrnek

''' <summary>Ayarlar, Çıkış, Resim Arama, Hakkında and Yardım of the main menu, and a job on the Lokal (SQLite) setting.</summary>
Public Class MenuIsleriTest

    ''' <summary>
    ''' The sample ini next to the test binaries. Tests that change the settings write it back in
    ''' Finally, so later tests run on PostgreSQL again.
    ''' </summary>
    Private Shared ReadOnly OrnekIni As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "dradaRiaOrnek.ini")

    ''' <summary>As the start does: closes the connection, then Form1.AyarlariYukle reads the ini.</summary>
    Private Shared Sub AyarlariOku(Optional iniMetni As String = Nothing)
        ' With iniMetni Nothing the ini already on disk is read again, as after a save; otherwise
        ' the given text replaces it first.
        Calistir(Sub()
                     vtBaglanti.Close()
                     If iniMetni IsNot Nothing Then File.WriteAllText(Ana.baslangicKlasor & "\dradaRia.ini", iniMetni)
                     GetType(Form1).GetMethod("AyarlariYukle", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Ana, Nothing)
                 End Sub)
    End Sub

    <Fact>
    Public Sub Ayarlar_ini_dosyasina_yazilir_ve_geri_okunur()
        ' FormAyarlar is worked from its own modal loop. The answer checks that the form opened on
        ' the current PostgreSQL path, types new values, saves and closes it; the save's message
        ' box takes its first button.
        Calistir(Sub() Ana.AyarlarToolStripMenuItem.PerformClick(),
                 FormIcin(Of FormAyarlar)(
                 Sub(f)
                     Assert.Equal("PostgreSQL|" & Ana.vtYolu, f.ComboBoxVtTuru.Text & "|" & f.TextBoxVtYolu.Text)
                     f.TextBoxJpgYolu.Text = "\tmp\dradaria-tdb\jpg"
                     f.TextBoxCizerler.Text = "Ali,Ayşe,Can"
                     f.ButtonKaydet.PerformClick()
                     f.Close()
                 End Sub))
        Try
            Gorundu("Ayarlar kaydedildi.")
            ' Blanking both fields in memory means the values asserted after AyarlariOku can only
            ' come from what the save wrote to the ini.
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
    Public Sub ResimArama_suzgec_ve_onizleme()
        OrnekAgac()
        Dim jpg = Onizleme(20, 10)
        Dim bulunan As New List(Of String)
        Dim resim As Size
        Try
            Calistir(Sub()
                         Ana.ResimAramaToolStripMenuItem.PerformClick()
                         Dim f = Global.dradaRia.My.MyProject.Forms.FormArama
                         ' Each criterion's grid is kept as a comma-joined code list. The empty
                         ' criterion lists all five sample codes, and each other criterion lists a
                         ' subset.
                         For Each kriter In {"", "*Yan", "+kaynak", "TDB-M1"}
                             f.TextBoxKriter.Text = kriter
                             bulunan.Add(Kodlar(f.DataGridView1))
                         Next
                         ' TDB-M110 has no preview file.
                         Sec(f.DataGridView1, "stok_kod", "TDB-M110")
                         f.ÖnizlemeAçToolStripMenuItem.PerformClick()
                         ' Clearing the criterion brings back TDB-P111, which the last criterion
                         ' filtered out, so Sec can find it.
                         f.TextBoxKriter.Text = ""
                         Sec(f.DataGridView1, "stok_kod", "TDB-P111")
                         f.ÖnizlemeAçToolStripMenuItem.PerformClick()
                         Dim onizleme = Global.dradaRia.My.MyProject.Forms.FormOnizleme
                         ' The size is read only while the preview is showing; otherwise it stays
                         ' empty and the size assertion below fails.
                         If onizleme.Visible Then resim = onizleme.PictureBoxOnizleme.Image.Size
                     End Sub)
            Gorundu("TDB-M110.jpg önizleme dosyası bulunamadı!")
        Finally
            Calistir(Sub()
                         Global.dradaRia.My.MyProject.Forms.FormOnizleme.Close()
                         Global.dradaRia.My.MyProject.Forms.FormArama.Close()
                     End Sub)
            File.Delete(jpg)
        End Try
        ' The lists are compared only after Finally has closed both forms, so a mismatch cannot
        ' leave FormArama open for the next test.
        Assert.Equal({"TDB-H1,TDB-M100,TDB-M110,TDB-P111,TDB-V10", "TDB-P111", "TDB-M100", "TDB-M100,TDB-M110"}, bulunan)
        Assert.Equal(New Size(20, 10), resim)
    End Sub

    <Fact>
    Public Sub Hakkinda_surumu_ve_adi_gosterir()
        Dim metin As String = Nothing
        Calistir(Sub() Ana.HakkındaToolStripMenuItem.PerformClick(),
                 FormIcin(Of Hakkinda)(Sub(h)
                                           ' The text is read while the Hakkinda form is still
                                           ' open, then compared with the name and version of
                                           ' Form1's assembly.
                                           metin = h.ApplicationTitle.Text & "|" & h.Version.Text
                                           h.Close()
                                       End Sub))
        Dim ad = GetType(Form1).Assembly.GetName()
        Assert.Equal(ad.Name & "|Sürüm " & ad.Version.ToString, metin)
    End Sub

    <Fact>
    Public Sub Yardim_kilavuz_yoksa_soyler()
        Calistir(Sub() Ana.YardımToolStripMenuItem.PerformClick())
        Gorundu("yardım dosyası program klasörü içerisinde bulunamdı")
    End Sub

    <Fact>
    Public Sub Cikis_sorar_Hayir_pencereyi_tutar()
        Dim program As Form1 = Nothing
        Calistir(Sub()
                     ' The instance is kept so that its IsDisposed can be checked after the run,
                     ' once the No answer has been given.
                     program = Ana
                     ' Close asks only when the window exists; Mono disposes a form that has none.
                     Dim pencere = program.Handle
                     program.ÇıkışToolStripMenuItem.PerformClick()
                 End Sub, Dugme(DialogResult.No))
        Gorundu("dradaRia programı kapatılacaktır?")
        Assert.False(program.IsDisposed)
    End Sub

    <Fact>
    Public Sub Lokal_ayarinda_is_programin_SQLite_dosyasinda_calisir()
        ' The SQLite driver sees the path itself, so the ini names it with '/'.
        Dim db = Anadan(Function() Ana.baslangicKlasor & "\dradaRia.db").Replace("\", "/")
        ' '.*' stops at the line end, so only the vtTuru value changes and every other sample line
        ' is kept.
        Dim ini = Regex.Replace(File.ReadAllText(OrnekIni), "vtTuru=.*", "vtTuru=Lokal")
        ' The first run copies the sample from Application.ExecutablePath's folder, which is the test
        ' host's here (a missing sample ends the process): the copy is made as the harness makes the ini.
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "dradaRiaOrnek.db"), db, True)
        Try
            ' vtYolu names the copied file; the connection string check then shows that the
            ' connection was built from it.
            AyarlariOku(Regex.Replace(ini, "vtYolu=.*", "vtYolu=" & db))
            Assert.Contains("Database=" & db & ";", Anadan(Function() vtBaglanti.ConnectionString))
            ' Sql runs on vtBaglanti, so this card goes into the SQLite file, where the units form
            ' must find it.
            Sql("INSERT INTO stok_kart(stok_kod, stok_ad, stok_tip, stok_birim) VALUES(?, ?, ?, ?);", "LOKAL-H1", "Sac", "HAMMADDE", "KG")
            Calistir(Sub() Ana.StokBirimleriGirişiToolStripMenuItem.PerformClick(),
                     FormIcin(Of FormIkinciBirimGiris)(
                     Sub(f)
                         f.YeniBirimToolStripMenuItem.PerformClick()
                         f.ComboBoxStokBirim.SelectedItem = "M2"
                         f.NumericUpDownKatsayi.Value = 2.5D
                         f.ButtonKaydet.PerformClick()
                         f.Close()
                     End Sub))
            ' The save raised no message box.
            Assert.Empty(Mesajlar)
            ' A separate ODBC connection reads the file directly, so the row is checked where the
            ' program stored it: M2 with factor 2.5.
            Using baglanti As New OdbcConnection("DRIVER=SQLite3 ODBC Driver;Database=" & db & ";")
                baglanti.Open()
                Assert.Equal("LOKAL-H1/KG/M2/2.5", CStr(New OdbcCommand("SELECT stok_kod || '/' || stok_birim || '/' || ikinci_birim || '/' || katsayi FROM stok_birim;", baglanti).ExecuteScalar()))
            End Using
        Finally
            ' The sample ini is read back before the file is deleted, so the program is on
            ' PostgreSQL again, as the last assertion checks.
            AyarlariOku(File.ReadAllText(OrnekIni))
            File.Delete(db)
        End Try
        Assert.Equal("PostgreSQL", Anadan(Function() Ana.vtTuru))
    End Sub

End Class
