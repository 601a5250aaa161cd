Imports System.IO
Imports System.Reflection
Imports dradaRia.Tests.TdbOrnek

''' <summary>Data and grid helpers for the database job tests.</summary>
Friend NotInheritable Class TdbOrnek

    ''' <summary>
    ''' Folder that OrnekAgac creates at its end and that the requirement-list test saves
    ''' ihtiyac.csv into; Kart builds each card's dosya_yol from the backslash form of the same
    ''' path.
    ''' </summary>
    Friend Const Klasor As String = "/tmp/dradaria-tdb"

    ''' <summary>
    ''' A value read on the UI thread: My.Forms keeps one Form1 per thread, so Ana is the program's
    ''' window only there.
    ''' </summary>
    Friend Shared Function Anadan(Of T)(deger As Func(Of T)) As T
        ' The lambda given to Calistir stores into sonuc, and the value is read only after
        ' Calistir returns; if the lambda never ran, the result is the default of T.
        Dim sonuc As T
        Calistir(Sub() sonuc = deger())
        Return sonuc
    End Function

    Friend Shared Sub Kart(kod As String, ad As String, tip As String, birim As String, Optional anahtar As String = "")
        ' Placeholders are bound in order, so the argument order must match the column list; for
        ' example, code TDB-M100 gets the path \tmp\dradaria-tdb\TDB-M100.SLDPRT, and anahtar is
        ' left empty unless given.
        Sql("INSERT INTO stok_kart(stok_kod, stok_ad, stok_tip, stok_birim, dosya_yol, anahtar_kelime) VALUES(?, ?, ?, ?, ?, ?);",
            kod, ad, tip, birim, "\tmp\dradaria-tdb\" & kod & ".SLDPRT", anahtar)
    End Sub

    Friend Shared Sub Satir(recete As String, stok As String, birim As String, miktar As Double)
        ' ON CONFLICT DO NOTHING lets several lines share one recipe header (TDB-M100 gets two
        ' lines but one recete row), while the detail insert below has no such clause, so each
        ' call adds a line.
        Sql("INSERT INTO recete(recete_kod) VALUES(?) ON CONFLICT DO NOTHING;", recete)
        Sql("INSERT INTO recete_detay(recete_kod, stok_kod, recete_birim, recete_miktar) VALUES(?, ?, ?, ?);", recete, stok, birim, miktar)
    End Sub

    Friend Shared Sub Tezgah(bolum As String, tezgah As String)
        ' As in Satir, the workshop row is written once however many machines are added to it.
        Sql("INSERT INTO uretim_bolum(bolum_ad) VALUES(?) ON CONFLICT DO NOTHING;", bolum)
        Sql("INSERT INTO uretim_tezgah(bolum_ad, tezgah_ad) VALUES(?, ?);", bolum, tezgah)
    End Sub

    Friend Shared Sub Operasyon(stok As String, tezgah As String, dakika As Double, adam As Integer)
        ' The header text is the stock code plus " işlemleri", which the operations form test
        ' later expects to see.
        Sql("INSERT INTO operasyon(stok_kod, aciklama) VALUES(?, ?) ON CONFLICT DO NOTHING;", stok, stok & " işlemleri")
        ' INSERT ... SELECT takes the header's sira_no, so the detail is attached to the header
        ' for this stock; if no header matches, no row is added. Every detail gets sequence 1 and
        ' the text 'kesim'.
        Sql("INSERT INTO operasyon_detay(master_sira_no, tezgah_kod, sure_dk, adam_adet, aciklama, operasyon_sira_no) SELECT sira_no, ?, ?, ?, 'kesim', 1 FROM operasyon WHERE stok_kod = ?;",
            tezgah, dakika, adam, stok)
    End Sub

    ''' <summary>
    ''' TDB-M100 = 2 TDB-M110 + 4 TDB-V10; TDB-M110 = 3 TDB-P111 + 1 TDB-V10; TDB-P111 = 0.5 M2 of the
    ''' raw material TDB-H1, kept in KG (1 M2 = 8 KG). Operations: TDB-M100 10 min on Kaynak-1 with
    ''' 2 men, TDB-P111 1.5 min on Lazer-1 with 1 man.
    ''' </summary>
    Friend Shared Sub OrnekAgac()
        ' Called first so that every test builds on the same rows, whatever an earlier test left
        ' behind.
        VeritabaniniBosalt()
        Kart("TDB-M100", "Ana Montaj", "YARIMAMÜL", "ADET", "govde kaynakli")
        Kart("TDB-M110", "Ara Montaj", "YARIMAMÜL", "ADET")
        Kart("TDB-P111", "Yan Sac", "YARIMAMÜL", "ADET")
        Kart("TDB-V10", "Vida", "HAZIRMALZEME", "ADET")
        Kart("TDB-H1", "DKP Sac", "HAMMADDE", "KG")
        ' With the factor 8, TDB-P111's 0.5 M2 line comes to 0.5 × 8 = 4 KG per piece when
        ' quantities are expressed in the card unit KG.
        Sql("INSERT INTO stok_birim(stok_kod, stok_birim, ikinci_birim, katsayi) VALUES('TDB-H1', 'KG', 'M2', 8);")
        Satir("TDB-M100", "TDB-M110", "ADET", 2)
        Satir("TDB-M100", "TDB-V10", "ADET", 4)
        Satir("TDB-M110", "TDB-P111", "ADET", 3)
        Satir("TDB-M110", "TDB-V10", "ADET", 1)
        ' The recipe unit M2 differs from the card unit KG on purpose; the stok_birim row above is
        ' what relates them.
        Satir("TDB-P111", "TDB-H1", "M2", 0.5)
        Tezgah("Kaynakhane", "Kaynak-1")
        Tezgah("Lazer", "Lazer-1")
        Operasyon("TDB-M100", "Kaynak-1", 10, 2)
        Operasyon("TDB-P111", "Lazer-1", 1.5, 1)
        ' CreateDirectory does nothing if the folder already exists, so repeated runs are fine.
        Directory.CreateDirectory(Klasor)
    End Sub

    ''' <summary>Writes a JPG preview of TDB-P111, en x boy pixels, into the program's jpgYolu; returns its path.</summary>
    Friend Shared Function Onizleme(en As Integer, boy As Integer) As String
        ' jpgYolu is read through Anadan because Ana is the program's window only on the UI
        ' thread; backslashes become forward slashes so the path can be joined with "/".
        Dim jpg = Anadan(Function() Ana.jpgYolu).Replace("\", "/") & "/TDB-P111.jpg"
        ' A blank bitmap is enough because the test checks only the preview image's size; Using
        ' disposes it once it has been saved.
        Using b As New Bitmap(en, boy)
            b.Save(jpg, Imaging.ImageFormat.Jpeg)
        End Using
        Return jpg
    End Function

    ''' <summary>Selects the row whose kolon holds deger, as a click on it does.</summary>
    Friend Shared Sub Sec(grid As DataGridView, kolon As String, deger As String)
        ' First throws if no row holds the value, which makes a test fail at once; CurrentCell is
        ' set before Selected so that the current row and the selection agree, as after a click.
        Dim r = grid.Rows.Cast(Of DataGridViewRow).First(Function(x) CStr(x.Cells(kolon).Value) = deger)
        grid.CurrentCell = r.Cells(0)
        r.Selected = True
    End Sub

    ''' <summary>The values of a column, comma separated, in grid order.</summary>
    Friend Shared Function Kodlar(grid As DataGridView, Optional kolon As String = "stok_kod") As String
        ' Rows are kept in grid order, not sorted, so assertions on this also check the order; an
        ' empty grid gives an empty string.
        Return String.Join(",", grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(kolon).Value)))
    End Function

    ''' <summary>The values of a one-column query, sorted and comma separated.</summary>
    Friend Shared Function Tablo(sorgu As String) As String
        ' The query is wrapped as a one-column subquery t(s) and aggregated in sorted order, so
        ' results do not depend on row order. In PostgreSQL, string_agg over zero rows yields
        ' NULL.
        Return CStr(Deger("SELECT string_agg(s, ',' ORDER BY s) FROM (" & sorgu & ") t(s);"))
    End Function

    ''' <summary>Asserts that a message box of the last run showed metin.</summary>
    Friend Shared Sub Gorundu(metin As String)
        ' Matches a substring of any recorded message; the failure text lists every message,
        ' joined by " | ".
        Assert.True(Mesajlar.Any(Function(m) m.Contains(metin)), metin & " yok: " & String.Join(" | ", Mesajlar))
    End Sub

End Class

''' <summary>The product tree, the requirement list and the record forms on PostgreSQL.</summary>
Public Class VeritabaniIsleriTest

    ''' <summary>
    ''' Depth-first search in node order that returns the first match or Nothing. The match is on
    ''' the code followed by a space, so "TDB-M1" does not match "TDB-M100 - ...".
    ''' </summary>
    Private Shared Function Dugum(n As TreeNodeCollection, kod As String) As TreeNode
        For Each d As TreeNode In n
            If d.Text.StartsWith(kod & " ") Then Return d
            Dim alt = Dugum(d.Nodes, kod)
            If alt IsNot Nothing Then Return alt
        Next
        Return Nothing
    End Function

    Private Shared Function Agac(d As TreeNode, girinti As String) As String
        ' Each level is indented one space more than its parent, and children are sorted by text
        ' so the expected string does not depend on insertion order; for example, TDB-P111 under
        ' TDB-M110 under the root gets two spaces.
        Return girinti & d.Text & vbLf & String.Concat(d.Nodes.Cast(Of TreeNode).OrderBy(Function(x) x.Text).Select(Function(x) Agac(x, girinti & " ")))
    End Function

    <Fact>
    Public Sub UrunAgaci_listesi_agaci_operasyonlari_onizlemesi_ve_CSV_dosyalari()
        OrnekAgac()
        ' A card with no recipe lines, used to export a CSV that holds only the header.
        Kart("TDB-P112", "Kapak", "YARIMAMÜL", "ADET")
        Dim jpg = Onizleme(40, 30)
        Dim belgeler = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
        ' The export is expected in the user's Documents folder, named after the product code.
        Dim csv = belgeler & "/TDB-M100.csv"
        ' 0.5F is turned into text with the current culture, so the expectation follows the
        ' decimal separator of the machine that runs the test.
        Dim satirlar = {"TDB-M100;TDB-M110;ADET;2", "TDB-M100;TDB-V10;ADET;4", "TDB-M110;TDB-P111;ADET;3", "TDB-M110;TDB-V10;ADET;1", "TDB-P111;TDB-H1;M2;" & 0.5F}
        Try
            ' The handlers are listed in the order the forms are expected to open: the product
            ' tree form first, then the operations form opened from its tree.
            Calistir(Sub() Ana.ÜrünAğacıGörüntülemeToolStripMenuItem.PerformClick(),
                     FormIcin(Of FormUrunAgacGoruntuleme)(
                     Sub(f)
                         ' With no criterion, only the four YARIMAMÜL cards are expected, not
                         ' TDB-V10 or TDB-H1.
                         Assert.Equal("TDB-M100,TDB-M110,TDB-P111,TDB-P112", Kodlar(f.DataGridView1))
                         ' Per the expectations, "*" searches the name, "+" searches the keywords
                         ' ("govde kaynakli" on TDB-M100), and plain text matches code prefixes.
                         f.TextBoxKriter.Text = "*Yan"
                         Assert.Equal("TDB-P111", Kodlar(f.DataGridView1))
                         f.TextBoxKriter.Text = "+kaynak"
                         Assert.Equal("TDB-M100", Kodlar(f.DataGridView1))
                         f.TextBoxKriter.Text = "TDB-M1"
                         Assert.Equal("TDB-M100,TDB-M110", Kodlar(f.DataGridView1))
                         ' Clearing the criterion brings all rows back before TDB-M100 is picked.
                         f.TextBoxKriter.Text = ""

                         ' A double-click on the product builds its tree.
                         Sec(f.DataGridView1, "stok_kod", "TDB-M100")
                         ' OnCellDoubleClick is protected, so it is called through reflection to
                         ' raise CellDoubleClick on column 0 of the row that Sec made current.
                         GetType(DataGridView).GetMethod("OnCellDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).
                             Invoke(f.DataGridView1, {New DataGridViewCellEventArgs(0, f.DataGridView1.CurrentCell.RowIndex)})
                         ' The root shows only code and name; each child adds its recipe quantity
                         ' and recipe unit, so TDB-H1 shows 0.5 M2 and not KG. TDB-V10 appears
                         ' twice, once per parent.
                         Assert.Equal("TDB-M100 - Ana Montaj" & vbLf &
                                      " TDB-M110 - Ara Montaj - 2 - ADET" & vbLf &
                                      "  TDB-P111 - Yan Sac - 3 - ADET" & vbLf &
                                      "   TDB-H1 - DKP Sac - " & 0.5 & " - M2" & vbLf &
                                      "  TDB-V10 - Vida - 1 - ADET" & vbLf &
                                      " TDB-V10 - Vida - 4 - ADET" & vbLf, Agac(f.TreeViewAgac.Nodes(0), ""))

                         ' The first TDB-P111 found is the one under TDB-M110, the only place it
                         ' occurs.
                         f.TreeViewAgac.SelectedNode = Dugum(f.TreeViewAgac.Nodes, "TDB-P111")
                         f.OperasyonlarıGörToolStripMenuItem.PerformClick()

                         f.ÖnizlemeAçToolStripMenuItem.PerformClick()
                         Dim onizleme = Global.dradaRia.My.MyProject.Forms.FormOnizleme
                         ' Visible is checked first so that, if the preview did not open, the size
                         ' becomes Empty and the assertion fails instead of throwing on a missing
                         ' image.
                         Dim resim = If(onizleme.Visible, onizleme.PictureBoxOnizleme.Image.Size, Size.Empty)
                         ' The form is closed before the assertion so that it is not left open if
                         ' the assertion fails.
                         onizleme.Close()
                         Assert.Equal(New Size(40, 30), resim)

                         ' The first export is for TDB-M100, which is still the selected row from
                         ' the double-click step.
                         BelgeAcarak(Sub() f.CSVAktarSAPToolStripMenuItem.PerformClick())
                         ' An item without recipe lines gives the header alone.
                         Sec(f.DataGridView1, "stok_kod", "TDB-P112")
                         BelgeAcarak(Sub() f.CSVAktarSAPToolStripMenuItem.PerformClick())
                         ' Closing the form lets Calistir go on to the next handler.
                         f.Close()
                     End Sub),
                     FormIcin(Of FormOperasyonGor)(
                     Sub(o)
                         ' The text comes from the Operasyon helper, which names the header after
                         ' the stock code.
                         Assert.Equal("TDB-P111 işlemleri", o.TextBoxAciklama.Text)
                         Assert.Equal("Lazer-1", Kodlar(o.DataGridViewOperasyon, "tezgah_kod"))
                         ' Both sides go through CDec so the check holds whatever numeric type the
                         ' grid cell holds.
                         Assert.Equal(CDec(1.5), CDec(o.DataGridViewOperasyon.Rows(0).Cells("sure_dk").Value))
                         o.Close()
                     End Sub))
            ' No message box is expected anywhere in this run.
            Assert.Empty(Mesajlar)
            ' The expected rows follow the order in which OrnekAgac inserted the recipe lines.
            Assert.Equal({"Reçete Kodu; Alt Stok Kodu; Reçetedeki Birim; Reçetedeki Miktar"}.Concat(satirlar).ToArray(), File.ReadAllLines(csv))
            Assert.Equal({"Reçete Kodu; Alt Stok Kodu; Reçetedeki Birim; Reçetedeki Miktar"}, File.ReadAllLines(belgeler & "/TDB-P112.csv"))
        Finally
            ' The Finally block removes the files even when an assertion fails; File.Delete does
            ' not throw for a missing file.
            File.Delete(jpg)
            File.Delete(csv)
            File.Delete(belgeler & "/TDB-P112.csv")
        End Try
    End Sub

    <Fact>
    Public Sub IhtiyacListesi_alt_montajlar_ikinci_birim_operasyonlar_suzgecler_ve_CSV()
        OrnekAgac()
        ' Raw material in its own unit (no conversion row), and a line without a stock card.
        Satir("TDB-M110", "TDB-H1", "KG", 2)
        ' TDB-X9 has no card, so it has no type or unit and appears only in the unfiltered list.
        Satir("TDB-M100", "TDB-X9", "ADET", 1)
        Dim csv = Klasor & "/ihtiyac.csv"
        ' The old file is deleted so that the file read below must come from this run.
        File.Delete(csv)
        Dim liste As String = Nothing
        Dim suzulen As New List(Of String)
        Calistir(Sub() Ana.İhtiyaçListesiToolStripMenuItem.PerformClick(),
                 FormIcin(Of FormIhtiyacListesi)(
                 Sub(f)
                     ' With every row filtered out, the click has nothing selected, which gives
                     ' the "Bir seçim yapmalısınız!" message.
                     f.TextBoxKriter.Text = "YOK"   ' no product left to choose
                     f.ButtonIhtiyacCikar.PerformClick()
                     f.TextBoxKriter.Text = ""
                     Sec(f.DataGridView1, "stok_kod", "TDB-M100")
                     f.NumericUpDown1.Value = 2
                     f.ButtonIhtiyacCikar.PerformClick()
                     ' Each entry is code=quantity unit; TDB-X9 has no unit, hence the trailing
                     ' space in its expected text.
                     liste = String.Join(",", f.DataGridViewListe.Rows.Cast(Of DataGridViewRow).Select(
                         Function(r) r.Cells("stok_kod").Value & "=" & CDbl(r.Cells("miktar").Value) & " " & r.Cells("birim").Value))
                     ' Each filter is applied in turn and its codes recorded; the last item
                     ' restores the full list, which is why all eight codes come last.
                     For Each m In {f.SadeceHammaddelerToolStripMenuItem, f.SadeceHazırMalzemelerToolStripMenuItem, f.SadeceYArıMamüllerToolStripMenuItem,
                                    f.SadeceTezgahlarToolStripMenuItem, f.SadeceİşçilikToolStripMenuItem, f.TamamınıGösterToolStripMenuItem}
                         m.PerformClick()
                         suzulen.Add(Kodlar(f.DataGridViewListe))
                     Next
                     ' The criterion is set before saving, yet the file is expected to hold a
                     ' header plus all eight rows, so the text filter does not shorten the saved
                     ' list.
                     f.TextBoxKriter.Text = "YOK"
                     BelgeAcarak(Sub() f.CSVKaydetToolStripMenuItem.PerformClick())
                     f.Close()
                 End Sub), Dugme(DialogResult.Yes), DosyaSec(csv))
        Gorundu("Bir seçim yapmalısınız!")
        Gorundu("TDB-M100 Stok kodundan 2 adet")
        ' 2 x (2 x 3) Yan Sac x 0.5 M2 x 8 KG + 2 x 2 x 2 KG; Vida 2 x 4 + 4 x 1; Lazer 12 x 1.5 min; men 2 x 10 x 2 + 18.
        Assert.Equal("AdamDakika=58 AdamDakika,Kaynak-1=20 Dakika,Lazer-1=18 Dakika,TDB-H1=56 KG,TDB-M110=4 ADET,TDB-P111=12 ADET,TDB-V10=12 ADET,TDB-X9=2 ", liste)
        Assert.Equal({"TDB-H1", "TDB-V10", "TDB-M110,TDB-P111", "Kaynak-1,Lazer-1", "AdamDakika",
                      "AdamDakika,Kaynak-1,Lazer-1,TDB-H1,TDB-M110,TDB-P111,TDB-V10,TDB-X9"}, suzulen)
        Dim dosya = File.ReadAllLines(csv)
        Assert.Equal("stok_kod;stok_ad;stok_tip;miktar;birim", dosya(0))
        ' One header line plus the eight list rows.
        Assert.Equal(9, dosya.Length)
        Assert.Contains("TDB-H1;DKP Sac;HAMMADDE;56;KG", dosya)
    End Sub

    <Fact>
    Public Sub StokKarti_yeni_duzenle_sil_kullanilan_kart_silinmez()
        OrnekAgac()
        ' An unused card that deleting should remove, unlike TDB-V10, which recipes use.
        Kart("TDB-S9", "Eski Kart", "HAZIRMALZEME", "ADET")
        Calistir(Sub() Ana.StokKartıOluşturmaToolStripMenuItem.PerformClick(),
                 FormIcin(Of FormStokKartOlusturma)(
                 Sub(f)
                     For i = 1 To 2   ' the second time the code exists
                         f.YeniKayıtToolStripMenuItem.PerformClick()
                         f.TextBoxStokKod.Text = "TDB-S1"
                         f.TextBoxStokAd.Text = "Sac Levha"
                         f.ComboBoxStokTip.SelectedItem = "HAMMADDE"
                         f.ComboBoxStokBirim.SelectedItem = "KG"
                         f.ButtonKaydet.PerformClick()
                     Next
                     ' Cancels the second, refused entry.
                     f.ButtonIptal.PerformClick()

                     Sec(f.DataGridViewStok, "stok_kod", "TDB-S1")
                     ' Edits TDB-S1's name and unit; the final query expects both changes to be
                     ' stored.
                     f.KaydıDüzenleToolStripMenuItem.PerformClick()
                     f.TextBoxStokAd.Text = "Sac Levha 2 mm"
                     f.ComboBoxStokBirim.SelectedItem = "M2"
                     f.ButtonKaydet.PerformClick()

                     Sec(f.DataGridViewStok, "stok_kod", "TDB-V10")
                     ' Refused because TDB-V10 has recipe lines; TDB-S9 below is deleted, so the
                     ' code list no longer holds it.
                     f.KaydıSilToolStripMenuItem.PerformClick()
                     Sec(f.DataGridViewStok, "stok_kod", "TDB-S9")
                     f.KaydıSilToolStripMenuItem.PerformClick()
                     f.Close()
                 End Sub))
        Gorundu("Aynı Stok Kodu önceden oluşturulmuş")
        Gorundu("TDB-V10 ürün ağaçlarında kullanılmış! Silinemez!")
        Assert.Equal("Sac Levha 2 mm/HAMMADDE/M2", Tablo("SELECT stok_ad || '/' || stok_tip || '/' || stok_birim FROM stok_kart WHERE stok_kod = 'TDB-S1'"))
        Assert.Equal("TDB-H1,TDB-M100,TDB-M110,TDB-P111,TDB-S1,TDB-V10", Tablo("SELECT stok_kod FROM stok_kart"))
    End Sub

    <Fact>
    Public Sub IkinciBirim_ekle_ayni_birim_duzenle_sil_ve_suzgec()
        OrnekAgac()
        Dim katsayi As String = Nothing
        Calistir(Sub() Ana.StokBirimleriGirişiToolStripMenuItem.PerformClick(),
                 FormIcin(Of FormIkinciBirimGiris)(
                 Sub(f)
                     ' A plain criterion matches a code prefix, and "*" matches the name (Vida).
                     f.TextBoxKriter.Text = "TDB-V"
                     Assert.Equal("TDB-V10", Kodlar(f.DataGridViewStok))
                     f.TextBoxKriter.Text = "*Vi"
                     Assert.Equal("TDB-V10", Kodlar(f.DataGridViewStok))
                     ' With no row chosen, neither a new unit nor an edit starts.
                     f.DataGridViewStok.ClearSelection()
                     f.YeniBirimToolStripMenuItem.PerformClick()
                     f.TextBoxKriter.Text = ""
                     ' The up arrow from TDB-M100 (no units) shows the units of TDB-H1, the row it moves to.
                     Sec(f.DataGridViewStok, "stok_kod", "TDB-M100")
                     ' OnKeyDown and OnKeyUp are protected, so they are invoked through
                     ' reflection; Invoke dispatches virtually, so the grid's own override runs
                     ' and the selection moves.
                     For Each olay In {"OnKeyDown", "OnKeyUp"}
                         GetType(Control).GetMethod(olay, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f.DataGridViewStok, {New KeyEventArgs(Keys.Up)})
                     Next
                     ' M2 is TDB-H1's only second unit, added by OrnekAgac.
                     Assert.Equal("M2", Kodlar(f.DataGridViewBirim, "ikinci_birim"))
                     f.TextBoxKriter.Text = "TDB-V"
                     For Each birim In {"KG", "M", "KG"}   ' KG twice: the second is refused
                         f.YeniBirimToolStripMenuItem.PerformClick()
                         f.ComboBoxStokBirim.SelectedItem = birim
                         ' Every new unit gets the factor 0.25; only KG's factor is changed later.
                         f.NumericUpDownKatsayi.Value = 0.25D
                         f.ButtonKaydet.PerformClick()
                     Next
                     f.ButtonIptal.PerformClick()
                     ' With no unit row selected, the edit does not start.
                     f.DataGridViewBirim.ClearSelection()
                     f.BirimiDüzenleToolStripMenuItem.PerformClick()
                     Sec(f.DataGridViewBirim, "ikinci_birim", "KG")
                     f.BirimiDüzenleToolStripMenuItem.PerformClick()
                     f.NumericUpDownKatsayi.Value = 15.7D
                     f.ButtonKaydet.PerformClick()
                     Sec(f.DataGridViewBirim, "ikinci_birim", "M")
                     ' Removing M leaves only KG, so row 0 below is the KG row.
                     f.BirimiSilToolStripMenuItem.PerformClick()
                     katsayi = Kodlar(f.DataGridViewBirim, "ikinci_birim") & "=" & CDbl(f.DataGridViewBirim.Rows(0).Cells("katsayi").Value)
                     f.Close()
                 End Sub))
        Gorundu("Aynı ikinci birim kaydı önceden oluşturulmuş")
        ' 15.7 is concatenated with the current culture, as the test's CDbl text is.
        Assert.Equal("KG=" & 15.7, katsayi)
        ' TDB-H1's M2 row is left out so that only the units added here are checked; the stored
        ' factor reads 15.7.
        Assert.Equal("TDB-V10/ADET/KG/15.7", Tablo("SELECT stok_kod || '/' || stok_birim || '/' || ikinci_birim || '/' || katsayi FROM stok_birim WHERE stok_kod <> 'TDB-H1'"))
    End Sub

    <Fact>
    Public Sub Tezgah_ekle_ayni_tezgah_kullanilani_yeniden_adlandir_ve_silinmez()
        OrnekAgac()
        Calistir(Sub() Ana.OperasyonGirişToolStripMenuItem.PerformClick(),
                 FormIcin(Of FormTezgahGiris)(
                 Sub(f)
                     For i = 1 To 2   ' the second time the machine exists
                         f.YeniKayıtToolStripMenuItem.PerformClick()
                         f.ComboBoxAtolye.SelectedItem = "Lazer"
                         f.TextBoxTezgah.Text = "TDB-T1"
                         f.ButtonKaydet.PerformClick()
                     Next
                     f.DataGridViewTezgah.ClearSelection()
                     ' The edit here moves Kaynak-1 to the Lazer workshop and renames it Kaynak-2.
                     f.KayıtDüzenleToolStripMenuItem.PerformClick()   ' no row chosen: nothing to edit
                     Sec(f.DataGridViewTezgah, "tezgah_ad", "Kaynak-1")
                     f.KayıtDüzenleToolStripMenuItem.PerformClick()
                     f.ComboBoxAtolye.SelectedItem = "Lazer"
                     f.TextBoxTezgah.Text = "Kaynak-2"
                     f.ButtonKaydet.PerformClick()
                     Sec(f.DataGridViewTezgah, "tezgah_ad", "Kaynak-2")
                     ' Refused because TDB-M100's operation uses Kaynak-2; TDB-T1, which no
                     ' operation uses, is then deleted.
                     f.KayıtSilToolStripMenuItem.PerformClick()
                     Sec(f.DataGridViewTezgah, "tezgah_ad", "TDB-T1")
                     f.KayıtSilToolStripMenuItem.PerformClick()
                     f.Close()
                 End Sub))
        Gorundu("Bu tezgah önceden girilmiş!")
        Gorundu("Bu tezgah operasyonlarda kullanılmış! Silinemez!")
        Assert.Equal("Lazer/Kaynak-2,Lazer/Lazer-1", Tablo("SELECT bolum_ad || '/' || tezgah_ad FROM uretim_tezgah"))
        ' The operation detail now names Kaynak-2, so renaming a machine carries through to the
        ' operations that use it.
        Assert.Equal("Kaynak-2,Lazer-1", Tablo("SELECT tezgah_kod FROM operasyon_detay"))
    End Sub

    <Fact>
    Public Sub Atolye_ekle_ayni_ad_kullanilani_yeniden_adlandir_ve_silinmez()
        OrnekAgac()
        ' A workshop with no machines, which deleting should remove.
        Sql("INSERT INTO uretim_bolum(bolum_ad) VALUES('Boyahane');")
        Calistir(Sub() Ana.AtölyeGirişToolStripMenuItem.PerformClick(),
                 FormIcin(Of FormAtolyeGiris)(
                 Sub(f)
                     For i = 1 To 2   ' the second time the name exists
                         f.YeniKayıtToolStripMenuItem.PerformClick()
                         f.TextBoxAtolye.Text = "Montajhane"
                         f.ButtonKaydet.PerformClick()
                     Next
                     f.ButtonIptal.PerformClick()
                     Sec(f.DataGridViewAtolye, "bolum_ad", "Kaynakhane")
                     f.KaydıDüzenleToolStripMenuItem.PerformClick()
                     ' Renames Kaynakhane; the last query expects its machine Kaynak-1 to follow
                     ' the new name.
                     f.TextBoxAtolye.Text = "Kaynak Atölyesi"
                     f.ButtonKaydet.PerformClick()
                     Sec(f.DataGridViewAtolye, "bolum_ad", "Kaynak Atölyesi")
                     ' Refused because Kaynak-1 belongs to this workshop; Boyahane below has no
                     ' machines and is deleted.
                     f.KaydıSilToolStripMenuItem.PerformClick()
                     Sec(f.DataGridViewAtolye, "bolum_ad", "Boyahane")
                     f.KaydıSilToolStripMenuItem.PerformClick()
                     f.Close()
                 End Sub))
        Gorundu("Aynı Atölye önceden oluşturulmuş")
        Gorundu("Kaynak Atölyesi Tezgah bilgilerinde kullanılmış! Silinemez!")
        Assert.Equal("Kaynak Atölyesi,Lazer,Montajhane", Tablo("SELECT bolum_ad FROM uretim_bolum"))
        Assert.Equal("Kaynak Atölyesi/Kaynak-1,Lazer/Lazer-1", Tablo("SELECT bolum_ad || '/' || tezgah_ad FROM uretim_tezgah"))
    End Sub

End Class
