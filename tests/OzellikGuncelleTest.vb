Imports System.Data.Odbc
Imports System.Globalization
Imports System.IO
Imports System.Threading

''' <summary>
''' Özellik Güncelle: Form1.Button1 on the model selected in SolidWorks opens FormGuncelle.
''' The models: the plain part GNC-P1, twice in the sub-assembly GNC-A2 and once more in GNC-A1, and
''' the sheet-metal part GNC-S1 in GNC-A1. FormGuncelle is worked under the Turkish culture its users
''' have, whose decimal mark (",") its conversions are written for.
''' </summary>
Public Class OzellikGuncelleTest

    ''' <summary>
    ''' Klasor is the folder as the test writes files on disk; Yol is the same folder as the program
    ''' and the model files name it, with backslashes.
    ''' </summary>
    Private Const Klasor As String = "/tmp/dradaria-guncelle/"
    Private Const Yol As String = "\tmp\dradaria-guncelle\"
    ''' <summary>
    ''' Holds the first failure raised inside a FormGuncelle or picker answer. Those answers catch
    ''' the failure so they can still close their form, and Guncelle rethrows it after the run.
    ''' </summary>
    Private hata As Exception

    ''' <summary>
    ''' Every test starts from fresh model files, since saves write properties back into them and
    ''' tests read those lines afterwards.
    ''' </summary>
    Public Sub New()
        If Directory.Exists(Klasor) Then Directory.Delete(Klasor, True)
        Directory.CreateDirectory(Klasor)
        ' Model files are ini-like text: properties, model values and, for sheet metal, a cut
        ' list. Here the box's last three numbers, 0.3, 0.01 and 0.2, appear in Ölçü Al as length
        ' 300, thickness 10 and width 200.
        File.WriteAllText(Klasor & "GNC-P1.SLDPRT", "[properties]
PARÇA NUMARASI=GNC-P1
TANIM=Braket
En=150
ÇİZEN=Ayşe
HammaddeKod=HM-1
HammaddeBirim=M
[model]
material=S235
mass=2.5
box=0,0,0,0.3,0.01,0.2")
        File.WriteAllText(Klasor & "GNC-S1.SLDPRT", "[properties]
PARÇA NUMARASI=GNC-S1
TANIM=Kapak
StokTip=YARIMAMÜL
[model]
mass=1
box=0,0,0,0.4,0.002,0.25
sheetmetal=0.002
[cutlist]
Sheet Metal Thickness=2
Bounding Box Length=400.5
Bounding Box Width=200")
        ' GNC-P1 appears twice here and once more directly in GNC-A1, so the BOM of GNC-A1 counts
        ' it 2 + 1 = 3 times.
        File.WriteAllText(Klasor & "GNC-A2.SLDASM", "[properties]
PARÇA NUMARASI=GNC-A2
[components]
" & Yol & "GNC-P1.SLDPRT
" & Yol & "GNC-P1.SLDPRT")
        File.WriteAllText(Klasor & "GNC-A1.SLDASM", "[properties]
PARÇA NUMARASI=GNC-A1
TANIM=Şase
[model]
mass=7.25
[components]
" & Yol & "GNC-A2.SLDASM
" & Yol & "GNC-S1.SLDPRT
" & Yol & "GNC-P1.SLDPRT")
    End Sub

    ''' <summary>Stock cards, raw-material units and machines the jobs choose from.</summary>
    Private Sub Veri()
        ' Emptying every table also restarts identity numbers, which the operation rows inserted
        ' by the tests rely on.
        VeritabaniniBosalt()
        Sql("INSERT INTO stok_kart (stok_kod, stok_ad, stok_tip, stok_birim) VALUES ('HM-1', 'Lama 40x10', 'HAMMADDE', 'KG'), " &
            "('HM-2', 'DKP Sac 2 mm', 'HAMMADDE', 'KG'), ('KM-1', 'Kaynaklı Montaj', 'YARIMAMÜL', 'ADET'), " &
            "('CM-2', 'Cıvatalı Montaj', 'YARIMAMÜL', 'ADET'), ('GNC-S1', 'Kapak', 'YARIMAMÜL', 'ADET');")
        ' HM-1 offers second units M and KG, and HM-2 offers KG and M2; the picker test expects KG
        ' and M2 once HM-2 is chosen.
        Sql("INSERT INTO stok_birim (stok_kod, stok_birim, ikinci_birim) VALUES ('HM-1', 'KG', 'M'), ('HM-1', 'KG', 'KG'), ('HM-2', 'KG', 'KG'), ('HM-2', 'KG', 'M2');")
        Sql("INSERT INTO uretim_bolum VALUES ('Kesim'); INSERT INTO uretim_tezgah VALUES ('Kesim', 'LAZER'), ('Kesim', 'ABKANT');")
    End Sub

    ''' <summary>
    ''' Opens dosya in SolidWorks, selects secim in it and clicks Özellik Güncelle for each action;
    ''' each works the FormGuncelle that opens, which is then closed if it is still open. An assertion
    ''' failing inside is rethrown here.
    ''' </summary>
    Private Function Guncelle(dosya As String, secim As String(), islemler As Action(Of FormGuncelle)(), ParamArray digerleri() As Func(Of Form, Boolean)) As List(Of String)
        hata = Nothing
        Dim acilan = 0
        ' Answers are taken in order: each FormGuncelle that opens takes the first unused action,
        ' and acilan counts how many did.
        Dim cevaplar = islemler.Select(Function(islem) FormIcin(Of FormGuncelle)(
            Sub(f)
                acilan += 1
                Try
                    islem(f)
                Catch ex As Exception
                    If hata Is Nothing Then hata = ex
                Finally
                    ' Cancelling even after a failed assertion keeps the run from waiting out
                    ' Calistir's two-minute limit.
                    If f.Visible Then f.BtnIptal.PerformClick()
                End Try
            End Sub))
        Dim gorulen As New List(Of String)
        Try
            Calistir(Sub()
                         Dim kultur = Thread.CurrentThread.CurrentCulture
                         Thread.CurrentThread.CurrentCulture = New CultureInfo("tr-TR")
                         Try
                             Dim hataNo, uyari As Integer
                             Dim model = Ana.swApp.OpenDoc6(Yol & dosya, If(dosya.EndsWith("SLDASM"), 2, 1), 1, "", hataNo, uyari)
                             For Each s In secim
                                 ' There is one click per selection, so n entries in secim open n
                                 ' FormGuncelle forms. Naming the model itself twice opens the
                                 ' form twice on the same document.
                                 Assert.True(model.Extension.SelectByID2(s, "COMPONENT", 0, 0, 0, False, 0, Nothing, 0))
                                 Tikla(Ana.Button1)
                             Next
                         Finally
                             Thread.CurrentThread.CurrentCulture = kultur
                             ' Closing the form validates the stock code box, which only warns that the code is in
                             ' stok_kart (after Kaydet it is): that warning is left out.
                             gorulen.AddRange(Mesajlar.Where(Function(m) Not m.StartsWith("Bu Stok kodu daha önce girilmiş!")))
                         End Try
                     End Sub, cevaplar.Concat(digerleri).ToArray())
        Finally
            ' Documents are closed even when the run fails, so the next test opens its model into
            ' an empty SolidWorks session.
            Calistir(AddressOf BelgeleriKapat)
        End Try
        If hata IsNot Nothing Then Throw New Exception(hata.Message, hata)
        Assert.True(islemler.Length = acilan, "FormGuncelle açılmadı: " & String.Join(" | ", gorulen))
        Return gorulen
    End Function

    ''' <summary>
    ''' Clicks a button of Form1, which is never shown here (its Load holds the licence check), so
    ''' PerformClick, which needs a visible button, would do nothing: OnClick raises Click as a click does.
    ''' </summary>
    Private Shared Sub Tikla(dugme As Button)
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(dugme, {EventArgs.Empty})
    End Sub

    ''' <summary>An answer for a picker (FormHammaddeArama, FormKM_CM): closed if still open.</summary>
    Private Function Secici(Of T As Form)(islem As Action(Of T)) As Func(Of Form, Boolean)
        Return FormIcin(Of T)(Sub(f)
                                  Try
                                      islem(f)
                                  Catch ex As Exception
                                      If hata Is Nothing Then hata = ex
                                  Finally
                                      If f.Visible Then f.Close()
                                  End Try
                              End Sub)
    End Function

    Private Shared Function Satirlar(grid As DataGridView, kolon As String) As String
        Return String.Join(",", grid.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).Select(Function(r) r.Cells(kolon).Value.ToString()))
    End Function

    ''' <summary>
    ''' True when the operations grid's cell editor in column kolon of the first row refuses the key.
    ''' The key is pressed by raising the editor's KeyPress, as a typed key does.
    ''' </summary>
    Private Shared Function Engellenir(grid As DataGridView, kolon As String, tus As Char) As Boolean
        grid.CurrentCell = grid.Rows(0).Cells(kolon)
        grid.BeginEdit(False)
        Dim e As New KeyPressEventArgs(tus)
        GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(grid.EditingControl, {e})
        grid.EndEdit()
        ' Handled is set by the editor's own handler, and True is how a refused key shows.
        Return e.Handled
    End Function

    ''' <summary>
    ''' Shows the Operasyonlar tab, as a click on it does, and types an operation into the grid's new
    ''' row cell by cell (kolon, metin, kolon, metin...), going on in the row the grid's cursor is in, as Tab does.
    ''' </summary>
    Private Shared Sub OperasyonYaz(f As FormGuncelle, ParamArray hucreler() As String)
        f.TabControl1.SelectedTab = f.TabPage2
        ' Committing a cell of the new row makes it a real row and adds another new row below. The
        ' row is therefore re-read from the cursor, so the next cell goes into the same row.
        Dim satir = f.DataGridOperasyon.NewRowIndex
        For i = 0 To hucreler.Length - 1 Step 2
            f.DataGridOperasyon.CurrentCell = f.DataGridOperasyon.Rows(satir).Cells(hucreler(i))
            f.DataGridOperasyon.BeginEdit(True)
            f.DataGridOperasyon.EditingControl.Text = hucreler(i + 1)
            f.DataGridOperasyon.EndEdit()
            satir = f.DataGridOperasyon.CurrentCell.RowIndex
        Next
    End Sub

    Private Shared Function Ozellikler(dosya As String) As String()
        Return File.ReadAllLines(Klasor & dosya)
    End Function

    <Fact>
    Public Sub Parca_formu_modelden_dolar_Kaydet_modeli_stok_kartini_receteyi_ve_operasyonlari_yazar()
        Veri()
        ' The recipe already holds HM-1 and GNC-S1. After Kaydet the hammadde line must be HM-2
        ' while GNC-S1 stays, as the recipe query below shows.
        Sql("INSERT INTO recete VALUES ('GNC-P1'); INSERT INTO recete_detay (recete_kod, stok_kod, recete_birim, recete_miktar) VALUES ('GNC-P1', 'HM-1', 'M', 1), ('GNC-P1', 'GNC-S1', 'ADET', 1);")
        ' master_sira_no 1 matches the first operation's identity because VeritabaniniBosalt
        ' restarted it.
        Sql("INSERT INTO operasyon (stok_kod, aciklama) VALUES ('GNC-P1', 'Kesim ve büküm'); " &
            "INSERT INTO operasyon_detay (master_sira_no, tezgah_kod, sure_dk, adam_adet, aciklama, operasyon_sira_no) VALUES (1, 'LAZER', 5, 1, 'Lazer kesim', 10);")
        Dim hammaddeler As String = Nothing
        Guncelle("GNC-P1.SLDPRT", {"GNC-P1.SLDPRT"}, {
            Sub(f)
                ' These are the values loaded from the model file under tr-TR. Mass 2.5 shows as
                ' '2,5', the hammadde unit M comes from HammaddeBirim, and the stock type is
                ' YARIMAMÜL though the file names none.
                Assert.Equal({Yol.TrimEnd("\"c), "GNC-P1.SLDPRT", "GNC-P1", "Braket", "2,5", "S235", "150", "0", "YARIMAMÜL", "Ayşe", "M"},
                             {f.TBDosyaYol.Text, f.TBDosyaAd.Text, f.TBStokKod.Text, f.TBStokAd.Text, f.TBAgirlik.Text, f.TBSolidMalzeme.Text, f.TBEn.Text, f.TBBoy.Text, f.cBStokTip.Text, f.CBCizen.Text, f.CBHammaddeBirim.Text})
                Assert.Equal("Kesim ve büküm", f.TextBoxOperasyonAciklama.Text)
                Assert.Equal("LAZER", Satirlar(f.DataGridOperasyon, "tezgah_kod"))

                ' The FormHammaddeArama answer below picks HM-2, after which the unit list holds
                ' only HM-2's second units.
                f.ButtonHammaddeSec.PerformClick()
                Assert.Equal("HM-2", f.TBHammaddeKod.Text)
                Assert.Equal("DKP Sac 2 mm", f.TBHammaddeAd.Text)
                Assert.Equal({"KG", "M2"}, f.CBHammaddeBirim.Items.Cast(Of String).OrderBy(Function(s) s))
                f.CBHammaddeBirim.SelectedItem = "KG"
                ' With unit KG, AğırlığıAl copies the model mass into the amount, which is then
                ' overwritten with 0,52.
                f.AğırlığıAlToolStripMenuItem.PerformClick()
                Assert.Equal("2,5", f.TBHammaddeMiktar.Text)
                f.TBHammaddeMiktar.Text = "0,52"
                f.TabControl1.SelectedTab = f.TabPage2
                ' Of the three cells only adam_adet refuses a comma, so minutes can be decimals
                ' such as the 12,5 typed in another test.
                Assert.Equal({False, True, False}, {"sure_dk", "adam_adet", "aciklama"}.Select(Function(k) Engellenir(f.DataGridOperasyon, k, ","c)))
                f.Button2.PerformClick()
                Assert.False(f.Visible)
            End Sub},
            Secici(Of FormHammaddeArama)(Sub(a)
                                              ' The grid is read before filtering: only the
                                              ' HAMMADDE cards HM-1 and HM-2 are offered, not the
                                              ' YARIMAMÜL ones.
                                              hammaddeler = Satirlar(a.DataGridView1, "stok_kod")
                                              a.TextBoxKriter.Text = "HM-2"
                                              a.DataGridView1.Rows(0).Selected = True
                                              a.ButtonSec.PerformClick()
                                          End Sub))
        Assert.Equal("HM-1,HM-2", hammaddeler)

        Dim ozellik = Ozellikler("GNC-P1.SLDPRT")
        ' HammaddeMiktar keeps the comma typed under tr-TR. AĞIRLIK links to the model's mass,
        ' while KG_AGIRLIK holds the shown weight.
        For Each satir As String In {"PARÇA NUMARASI=GNC-P1", "TANIM=Braket", "HammaddeKod=HM-2", "HammaddeAd=DKP Sac 2 mm", "HammaddeBirim=KG", "HammaddeMiktar=0,52",
                           "AĞIRLIK=""SW-Mass@GNC-P1.SLDPRT""", "KG_AGIRLIK=2,5", "ÇİZEN=Ayşe", "StokTip=YARIMAMÜL", "Fason=No"}
            Assert.Contains(satir, ozellik)
        Next
        ' The card gets unit ADET, the backslash path, width 150 and agirlik 0.0025, a thousandth
        ' of the 2.5 the form showed.
        Assert.Equal("YARIMAMÜL ADET " & Yol & "GNC-P1.SLDPRT 150 0.0025",
                     Deger("SELECT stok_tip || ' ' || stok_birim || ' ' || dosya_yol || ' ' || en || ' ' || agirlik::float8 FROM stok_kart WHERE stok_kod = 'GNC-P1';"))
        ' GNC-S1 is kept, and the hammadde line is HM-2 in KG with 0.52, parsed from the Turkish
        ' '0,52'.
        Assert.Equal("GNC-S1 ADET 1;HM-2 KG 0.52",
                     Deger("SELECT string_agg(stok_kod || ' ' || recete_birim || ' ' || recete_miktar, ';' ORDER BY stok_kod) FROM recete_detay WHERE recete_kod = 'GNC-P1';"))
        Assert.Equal("10 LAZER 5 1",
                     Deger("SELECT string_agg(d.operasyon_sira_no || ' ' || d.tezgah_kod || ' ' || d.sure_dk || ' ' || d.adam_adet, ';' ORDER BY d.operasyon_sira_no) " &
                           "FROM operasyon_detay d JOIN operasyon o ON o.sira_no = d.master_sira_no WHERE o.stok_kod = 'GNC-P1';"))
    End Sub

    <Fact>
    Public Sub Montaj_Kaydet_receteyi_BOM_tablosundan_yazar_Urun_Agaci_ve_onizleme_gosterir()
        Veri()
        Sql("INSERT INTO stok_kart (stok_kod, stok_ad, stok_tip, stok_birim) VALUES ('GNC-P1', 'Braket', 'YARIMAMÜL', 'ADET');")
        ' This old HM-1 line must be replaced by the assembly save with the BOM's children.
        Sql("INSERT INTO recete VALUES ('GNC-A1'); INSERT INTO recete_detay (recete_kod, stok_kod, recete_birim, recete_miktar) VALUES ('GNC-A1', 'HM-1', 'KG', 9);")
        Dim jpg = "/velraliaERP/jpg/GNC-A1.jpg"
        ' The file is deleted first, so its existing afterwards shows that bTOnizlemeOlustur wrote
        ' it.
        File.Delete(jpg)
        Dim kmcm As String = Nothing, sap As String = Nothing
        ' GNC-A1 is selected twice: the first form saves, and the second reopens on the saved
        ' model to show the product tree and make the preview.
        Dim mesajlar = Guncelle("GNC-A1.SLDASM", {"GNC-A1.SLDASM", "GNC-A1.SLDASM"}, {
            Sub(f)
                Assert.Equal({"GNC-A1", "Şase", "7,25", "YARIMAMÜL"}, {f.TBStokKod.Text, f.TBStokAd.Text, f.TBAgirlik.Text, f.cBStokTip.Text})
                f.ButtonHammaddeSec.PerformClick()
                ' For an assembly the hammadde button opens FormKM_CM instead of
                ' FormHammaddeArama, and KM-1 comes with unit ADET.
                Assert.Equal({"KM-1", "Kaynaklı Montaj", "ADET"}, {f.TBHammaddeKod.Text, f.TBHammaddeAd.Text, f.CBHammaddeBirim.Text})
                OperasyonYaz(f, "operasyon_sira_no", "10", "tezgah_ad", "ABKANT", "sure_dk", "12,5", "adam_adet", "1", "aciklama", "Kaynak")
                f.Button2.PerformClick()
                Assert.False(f.Visible)
            End Sub,
            Sub(f)
                ' The second form reads KM-1 back from what the first one saved.
                Assert.Equal("KM-1", f.TBHammaddeKod.Text)
                f.ButtonUrunAgacGoruntule.PerformClick()
                f.bTOnizlemeOlustur.PerformClick()
            End Sub},
            Secici(Of FormKM_CM)(Sub(k)
                                     ' Only CM-2 and KM-1 are listed, though GNC-S1 is also a
                                     ' YARIMAMÜL card.
                                     kmcm = Satirlar(k.DataGridView1, "stok_kod")
                                     k.DataGridView1.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells("stok_kod").Value.ToString() = "KM-1").Selected = True
                                     k.ButtonSec.PerformClick()
                                 End Sub),
            FormIcin(Of FormSAPKontrol)(Sub(s)
                                            ' Columns 1, 2, 4 and 5 are taken from each row. The
                                            ' expected text shows GNC-P1 with quantity 3: its two
                                            ' copies in GNC-A2 plus one direct.
                                            sap = s.TextBoxStokKod.Text & " " & s.TextBoxStokAd.Text & ": " & String.Join(";", s.DataGridView1.Rows.Cast(Of DataGridViewRow).Select(
                                                Function(r) String.Join(" ", {1, 2, 4, 5}.Select(Function(i) r.Cells(i).Value.ToString()))))
                                            s.ButtonKapat.PerformClick()
                                        End Sub))
        Assert.Equal("CM-2,KM-1", kmcm)
        Assert.Equal("GNC-A1 Şase: GNC-P1 Braket 3 ADET;GNC-S1 Kapak 1 ADET", sap)
        Assert.Equal({"Önizleme \velraliaERP\jpg\GNC-A1.jpg olarak oluşturuldu."}, mesajlar)
        Assert.True(File.Exists(jpg))
        Dim ozellik = Ozellikler("GNC-A1.SLDASM")
        For Each satir As String In {"PARÇA NUMARASI=GNC-A1", "TANIM=Şase", "HammaddeKod=KM-1", "HammaddeBirim=ADET", "KG_AGIRLIK=7,25", "StokTip=YARIMAMÜL", Yol & "GNC-A2.SLDASM"}
            Assert.Contains(satir, ozellik)
        Next
        Assert.Equal("YARIMAMÜL", Deger("SELECT stok_tip FROM stok_kart WHERE stok_kod = 'GNC-A1';"))
        ' The 12,5 minutes typed under tr-TR are stored as 12.5.
        Assert.Equal("10 ABKANT 12.5 1 Kaynak", Deger("SELECT d.operasyon_sira_no || ' ' || d.tezgah_kod || ' ' || d.sure_dk || ' ' || d.adam_adet || ' ' || d.aciklama " &
                                                      "FROM operasyon_detay d JOIN operasyon o ON o.sira_no = d.master_sira_no WHERE o.stok_kod = 'GNC-A1';"))
        ' The old HM-1 line is gone. GNC-A2 itself is not a line; its GNC-P1 copies are counted
        ' into GNC-P1's 3.
        Assert.Equal("GNC-P1 ADET 3;GNC-S1 ADET 1",
                     Deger("SELECT string_agg(stok_kod || ' ' || recete_birim || ' ' || recete_miktar, ';' ORDER BY stok_kod) FROM recete_detay WHERE recete_kod = 'GNC-A1';"))
    End Sub

    <Fact>
    Public Sub Kaydet_yazilamayan_operasyonu_bildirir_ve_form_acik_kalir()
        Veri()
        Dim mesajlar = Guncelle("GNC-P1.SLDPRT", {"GNC-P1.SLDPRT"}, {
            Sub(f)
                f.TBHammaddeMiktar.Text = "1"
                OperasyonYaz(f, "operasyon_sira_no", "10", "tezgah_ad", "ABKANT", "sure_dk", "2", "adam_adet", "1", "aciklama", "Büküm")
                ' Another user deletes the machine before the save, so its operation row cannot be written.
                Using komut As New OdbcCommand("DELETE FROM uretim_tezgah WHERE tezgah_ad = 'ABKANT';", vtBaglanti)
                    komut.ExecuteNonQuery()
                End Using
                ' The operation row naming the deleted machine cannot be written, so Kaydet
                ' reports it and the form stays open.
                f.Button2.PerformClick()
                Assert.True(f.Visible)
            End Sub})
        Assert.Contains(mesajlar, Function(m) m.StartsWith("Yazma hatası"))
        ' No operation detail remains, so the failed save left no partial operation rows.
        Assert.Equal(0L, Deger("SELECT count(*) FROM operasyon_detay;"))
    End Sub

    <Fact>
    Public Sub OlcuAl_sac_parcada_kesim_listesinden_parcada_kutudan_montajda_sinir_kutusundan_miktar_menusu_hesaplar()
        Dim olculer As New List(Of String)
        Dim olc As Action(Of FormGuncelle) = Sub(f)
                                                 f.BTOlcuAl.PerformClick()
                                                 olculer.Add(f.TBEn.Text & " " & f.TBKalinlik.Text & " " & f.TBBoy.Text)
                                             End Sub
        ' The three selections come in order: the sheet-metal component, the plain part component,
        ' then the whole assembly, each answered by the next action.
        Dim mesajlar = Guncelle("GNC-A1.SLDASM", {"GNC-S1-1@GNC-A1", "GNC-P1-1@GNC-A1", "GNC-A1.SLDASM"}, {
            Sub(f)
                ' GNC-S1 is measured from its cut list: width 200, thickness 2, length 400.5.
                olc(f)
                f.TBEnFark.Text = "5" : f.TBBoyFark.Text = "10" : f.TBKalinlikFark.Text = "1"
                ' With allowances 5, 10 and 1, the four items give 205, 410,5, 3 and 205 × 410,5 =
                ' 84152.5.
                olculer.Add(String.Join(" ", {f.EniAlToolStripMenuItem, f.BoyuAlToolStripMenuItem, f.KalınlığıAlToolStripMenuItem, f.EnXBoyAlToolStripMenuItem}.Select(
                    Function(m)
                        m.PerformClick()
                        Return f.TBHammaddeMiktar.Text
                    End Function)))
            End Sub, olc, olc})
        ' The plain part's box gives 200 10 300. The assembly, with no box of its own, gives 250
        ' 10 400, the box around both parts' boxes (lengths 0.4 and 0.3, widths 0.25 and 0.2,
        ' thicknesses 0.002 and 0.01).
        Assert.Equal({"200 2 400.5", "205 410,5 3 84152.5", "200 10 300", "250 10 400"}, olculer)
        Assert.Empty(mesajlar)
    End Sub

    <Fact>
    Public Sub Kaydet_bos_stok_tipini_dosya_adindan_farkli_stok_kodunu_ve_eksik_hammaddeyi_bildirir()
        Veri()
        ' GNC-S1's card is removed so that the final query shows the card the form's own save
        ' creates.
        Sql("DELETE FROM stok_kart WHERE stok_kod = 'GNC-S1';")
        ' The file text before any save, used to show that the refused first save left the model
        ' untouched.
        Dim ilk = File.ReadAllText(Klasor & "GNC-S1.SLDPRT")
        Dim mesajlar = Guncelle("GNC-S1.SLDPRT", {"GNC-S1.SLDPRT"}, {
            Sub(f)
                f.cBStokTip.SelectedIndex = -1
                f.Button2.PerformClick()
                Assert.Equal(ilk, File.ReadAllText(Klasor & "GNC-S1.SLDPRT"))
                f.cBStokTip.SelectedItem = "YARIMAMÜL"
                ' A code unlike the file name is still written to the model, but Kaydet warns that
                ' the product tree needs the two to be equal.
                f.TBStokKod.Text = "GNC-S9"
                f.Button2.PerformClick()
                Assert.Contains("PARÇA NUMARASI=GNC-S9", Ozellikler("GNC-S1.SLDPRT"))
                ' ResimKodundanÇek takes the code back from the file name.
                f.ResimKodundanÇekToolStripMenuItem.PerformClick()
                Assert.Equal("GNC-S1", f.TBStokKod.Text)
                ' No hammadde code, unit or amount was set, so this save warns and keeps the form
                ' open.
                f.Button2.PerformClick()
                Assert.True(f.Visible)
            End Sub})
        ' Only each message's first line is compared, up to the first carriage return.
        Assert.Equal({"Stok Tip boş bırakılamaz!", "Ürün ağacına aktarmak için Dosya Adı ve Stok Kodu aynı olmalıdır!",
                      "Ürün Ağacına yazılamadı! Lütfen hammadde için stok kodu, birim ve miktar alanlarını girin!"}, mesajlar.Select(Function(m) m.Split(ChrW(13))(0)))
        ' Only GNC-S1 has a card; the GNC-S9 save created none.
        Assert.Equal("GNC-S1 YARIMAMÜL", Deger("SELECT string_agg(stok_kod || ' ' || stok_tip, ';') FROM stok_kart WHERE stok_kod LIKE 'GNC%';"))
        ' None of the three saves wrote a recipe line.
        Assert.Equal(0L, Deger("SELECT count(*) FROM recete_detay;"))
    End Sub

End Class
