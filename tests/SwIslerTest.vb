Imports System.IO
Imports System.Reflection
Imports iTextSharp.text.pdf

''' <summary>
''' The SolidWorks jobs of the main menu (PDF, merged PDF, DXF, renaming) and opening a model from
''' the product tree and from Resim Arama, on model files written here for the stand-in.
''' </summary>
Public Class SwIslerTest

    ''' <summary>
    ''' Joins the lines with LF and ends the text with one more LF, so a file always ends on a fresh
    ''' line. Later tests rely on that when they append a component line such as "…|suppressed".
    ''' </summary>
    Private Shared Sub Yaz(yol As String, ParamArray satirlar() As String)
        File.WriteAllText(yol, String.Join(vbLf, satirlar) & vbLf)
    End Sub

    ''' <summary>
    ''' A fresh /tmp/dradaria-t2-ad holding T2A.SLDASM (T2S twice, T2M, T2L), T2S.SLDASM (T2K
    ''' twice), sheet-metal T2K and T2L, plain T2M and the drawings of T2A, T2S and T2K. Returns the
    ''' folder as the models name it (Windows style, ending in "\").
    ''' </summary>
    Private Shared Function Montaj(ad As String) As String
        ' k is the Unix path the test's file calls use. w is the same folder in Windows form with
        ' a closing "\", the form the models use for components. For example, "altpdf" gives k
        ' "/tmp/dradaria-t2-altpdf" and w "\tmp\dradaria-t2-altpdf\".
        Dim k = "/tmp/dradaria-t2-" & ad, w = k.Replace("/", "\") & "\"
        ' Removing the folder first keeps files from an earlier run, such as renamed models or
        ' outputs, out of this run's assertions.
        If Directory.Exists(k) Then Directory.Delete(k, True)
        Directory.CreateDirectory(k)
        ' Each component line is one instance, so T2S appears twice and is counted twice.
        Yaz(k & "/T2A.SLDASM", "[properties]", "PARÇA NUMARASI=T2A", "[components]", w & "T2S.SLDASM", w & "T2S.SLDASM", w & "T2M.SLDPRT", w & "T2L.SLDPRT")
        Yaz(k & "/T2S.SLDASM", "[components]", w & "T2K.SLDPRT", w & "T2K.SLDPRT")
        ' The model and cut-list values agree: sheetmetal 0.002 matches "Sheet Metal Thickness=2",
        ' which the DXF tests expect as "2 MM".
        Yaz(k & "/T2K.SLDPRT", "[properties]", "HammaddeAd=S235", "[model]", "box=0,0,0,0.4,0.002,0.2", "sheetmetal=0.002",
            "[cutlist]", "Sheet Metal Thickness=2", "Bounding Box Length=400", "Bounding Box Width=200")
        ' T2L gives its thickness only under the Turkish cut-list name. Its material holds a "/",
        ' which the DXF names expect dropped ("HARDOX450").
        Yaz(k & "/T2L.SLDPRT", "[properties]", "HammaddeAd=HARDOX/450", "[model]", "box=0,0,0,0.3,0.003,0.1", "sheetmetal=0.003",
            "[cutlist]", "Sac Levha Kalınlığı=3")
        ' T2M has no sheetmetal entry and no drawing. The PDF jobs count it as lacking a drawing
        ' and the DXF jobs leave it out.
        Yaz(k & "/T2M.SLDPRT", "[model]", "box=0,0,0,0.1,0.1,0.1")
        ' Only T2A, T2S and T2K get drawings. ChangeExtension turns "T2A.SLDASM" into
        ' "T2A.SLDDRW", and each drawing references its model by the Windows path.
        For Each d In {"T2A.SLDASM", "T2S.SLDASM", "T2K.SLDPRT"}
            Yaz(k & "/" & Path.ChangeExtension(d, "SLDDRW"), "[references]", w & d)
        Next
        ' Callers get w, not k, because they pass it to SolidWorks and compare it with the paths
        ' the program reports.
        Return w
    End Function

    ''' <summary>The program's pdfYolu (else dxfYolu) cleared of this class's files.</summary>
    Private Shared Function Temiz(pdfMi As Boolean) As String
        Dim k As String = Nothing
        ' The program's folder is read inside Calistir and switched to forward slashes for the
        ' Directory calls below.
        Calistir(Sub() k = If(pdfMi, Ana.pdfYolu, Ana.dxfYolu).Replace("\", "/"))
        ' Only names containing "T2" are deleted. Other tests' outputs in the same shared folder
        ' stay, and this class's earlier outputs cannot distort the file lists asserted later.
        For Each f In Directory.GetFiles(k, "*T2*")
            File.Delete(f)
        Next
        Return k
    End Function

    Private Shared Function Dosyalar(klasor As String, desen As String) As String()
        ' The ordinal sort makes the expected arrays independent of culture. For example, "Genel
        ' Montaj (T2A).pdf" sorts before "T2A.pdf" because 'G' < 'T'.
        Return Directory.GetFiles(klasor, desen).Select(Function(f) Path.GetFileName(f)).OrderBy(Function(f) f, StringComparer.Ordinal).ToArray()
    End Function

    ''' <summary>Runs eylem with yol open in SolidWorks (unless Nothing), then closes every document.</summary>
    Private Shared Sub SwIle(yol As String, eylem As Action, ParamArray cevaplar() As Func(Of Form, Boolean))
        ' The answers in cevaplar go to Calistir unchanged. The document type is 2 (assembly) for
        ' a path ending in "ASM" and 1 (part) otherwise; the check is case-sensitive. Option 1
        ' opens silently.
        Calistir(Sub()
                     Try
                         Dim hata = 0, uyari = 0
                         If yol IsNot Nothing Then Assert.NotNull(Ana.swApp.OpenDoc6(yol, If(yol.EndsWith("ASM"), 2, 1), 1, "", hata, uyari))
                         eylem()
                     Finally
                         ' Closing in Finally means a failed assertion inside eylem does not leave
                         ' a model open for the next test.
                         BelgeleriKapat()
                     End Try
                 End Sub, cevaplar)
    End Sub

    ''' <summary>Selects the grid row of stok_kod, and double-clicks it as the user does when cift.</summary>
    Private Shared Sub Sec(grid As DataGridView, kod As String, Optional cift As Boolean = False)
        ' First throws when no row carries the code, so a missing stock card fails here rather
        ' than later.
        Dim satir = grid.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells("stok_kod").Value) = kod)
        ' Clearing first leaves exactly one selected row for the job to read.
        grid.ClearSelection()
        satir.Selected = True
        ' OnCellDoubleClick is protected, so it is reached through reflection. It gets column 0
        ' and the row's index, which raises CellDoubleClick as a real double-click would.
        If cift Then GetType(DataGridView).GetMethod("OnCellDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(grid, {New DataGridViewCellEventArgs(0, satir.Index)})
    End Sub

    ''' <summary>The drawing title on each page of a merged PDF (the stand-in writes it on each drawing's PDF).</summary>
    Private Shared Function Sayfalar(yol As String) As List(Of String)
        ' For each page (numbered from 1), the streams of the XObjects in the page resources are
        ' decoded as ASCII and joined. The first drawing name found becomes that page's entry, or
        ' "" when there is none.
        Dim okuyucu As New PdfReader(yol)
        Dim l As New List(Of String)
        For i = 1 To okuyucu.NumberOfPages
            Dim xo = okuyucu.GetPageN(i).GetAsDict(PdfName.Resources).GetAsDict(PdfName.Xobject)
            Dim metin = String.Concat(xo.Keys.Select(Function(k) Text.Encoding.ASCII.GetString(PdfReader.GetStreamBytes(CType(xo.GetAsStream(k), PrStream)))))
            l.Add(Text.RegularExpressions.Regex.Match(metin, "T2\w\.SLDDRW").Value)
        Next
        ' Closing the reader releases the PDF file.
        okuyucu.Close()
        Return l
    End Function

    <Fact>
    Public Sub Tum_alt_dosyalarin_resimleri_pdf_olur()
        Dim w = Montaj("altpdf")
        ' A drawing older than its model needs saving.
        File.SetLastWriteTimeUtc("/tmp/dradaria-t2-altpdf/T2K.SLDDRW", DateTime.UtcNow.AddHours(-1))
        ' The PDF folder is cleared only after the folder setup above, so the file list below
        ' holds only this run's output.
        Dim pdf = Temiz(True)
        ' Dugme(DialogResult.Yes) is the answer handed to Calistir for a dialog the job shows.
        SwIle(w & "T2A.SLDASM", Sub() Ana.TümAltDosyalarıPDFYapToolStripMenuItem.PerformClick(), Dugme(DialogResult.Yes))

        ' Only T2K and T2S get PDFs. The opened assembly itself gets none, and T2M and T2L have no
        ' drawing. That gives counts of 2 PDFs, 2 without drawings and 1 updated drawing (T2K,
        ' made older above).
        Assert.Equal({"T2K.pdf", "T2S.pdf"}, Dosyalar(pdf, "*T2*"))
        Assert.Contains("Pdf Yapılan Dosya Sayısı:  2" & vbCr & "Çizim Dosyası Olmayanların Sayısı:  2" & vbCr & "Güncellenen Çizim Sayısı:  1", Mesajlar.Last())
        ' The back-dated drawing's write time is recent again, so the job saved it.
        Assert.True(File.GetLastWriteTimeUtc("/tmp/dradaria-t2-altpdf/T2K.SLDDRW") > DateTime.UtcNow.AddMinutes(-5))
    End Sub

    <Fact>
    Public Sub Montaj_tek_pdf_olur_bom_sirasiyla()
        Dim w = Montaj("montajpdf")
        Dim pdf = Temiz(True)
        SwIle(w & "T2A.SLDASM", Sub() Ana.MontajıPDFYapToolStripMenuItem.PerformClick(), Dugme(DialogResult.Yes))

        ' Besides the merged file, each drawing, the assembly's included, gets its own PDF.
        Assert.Equal({"Genel Montaj (T2A).pdf", "T2A.pdf", "T2K.pdf", "T2S.pdf"}, Dosyalar(pdf, "*T2*"))
        ' Indented BOM: 1 T2S, 1.1 T2K, 2 T2M (no drawing), 3 T2L (no drawing); the assembly first.
        Assert.Equal({"T2A.SLDDRW", "T2S.SLDDRW", "T2K.SLDDRW"}, Sayfalar(pdf & "/Genel Montaj (T2A).pdf"))
        ' The completion message is searched for among all messages, because it is not the last
        ' one.
        Assert.Contains(Mesajlar, Function(m) m.StartsWith("İşlem tamam!"))
        ' Contains here tests a substring of the last message, which names T2M's missing drawing
        ' by its full Windows path.
        Assert.Contains(w & "T2M.SLDDRW Dosyası henüz oluşturulmamış!", Mesajlar.Last())
    End Sub

    <Fact>
    Public Sub Klasordeki_sac_parcalardan_dxf_alinir()
        Dim w = Montaj("klasordxf")
        Dim dxf = Temiz(False)
        ' No document is opened. DosyaSec receives the folder without its closing "\".
        SwIle(Nothing, Sub() Ana.KalsörİçindenDWGDXFAlmaToolStripMenuItem.PerformClick(), DosyaSec(w.TrimEnd("\"c)))

        ' Thickness from the cut list (English, else Turkish name), material without "/".
        Assert.Equal({"T2K_2 MM_S235.dxf", "T2L_3 MM_HARDOX450.dxf"}, Dosyalar(dxf, "*T2*"))
        ' Single requires exactly one message. Only T2K and T2L are sheet metal, so T2M and the
        ' assemblies give no DXF.
        Assert.Equal("İşlem tamamlandı. 2 adet DWG/DXF çıktı oluşturuldu!", Mesajlar.Single())
    End Sub

    <Fact>
    Public Sub Montajdaki_sac_parcalardan_adetli_dxf_alinir()
        Dim w = Montaj("montajdxf")
        ' A suppressed instance has no body: it is not counted with the part read before it.
        File.AppendAllText("/tmp/dradaria-t2-montajdxf/T2A.SLDASM", w & "T2L.SLDPRT|suppressed" & vbLf)
        Dim dxf = Temiz(False)
        SwIle(w & "T2A.SLDASM", Sub() Ana.MontajdanDWGDXFAlmaToolStripMenuItem.PerformClick(), Dugme(DialogResult.Yes))

        ' T2K: twice in T2S, which is in twice.
        Assert.Equal({"T2K_2MM_4ADET_S235.dxf", "T2L_3MM_1ADET_HARDOX450.dxf"}, Dosyalar(dxf, "*T2*"))
        ' 4 comes from 2 T2K per T2S × 2 T2S. T2L stays at 1, since its suppressed second instance
        ' is not added.
        Assert.Contains("Toplam: 2 adet çıktı oluşturulmuştur.", Mesajlar.Last())
    End Sub

    <Fact>
    Public Sub Montajdan_dxf_belge_acik_degilken_programin_mesajini_verir()
        ' With yol Nothing, no document is open and the job only reports its message.
        SwIle(Nothing, Sub() Ana.MontajdanDWGDXFAlmaToolStripMenuItem.PerformClick(), Dugme(DialogResult.Yes))
        Assert.Equal("Mutlaka bir montaj dosyası açık olmalıdır!", Mesajlar.Last())
    End Sub

    <Fact>
    Public Sub Yeniden_isimlendirme_dosyalari_ve_resimleri_gunceller()
        ' The project folder carries the name of the sub-assembly in it.
        Dim k = "/tmp/dradaria-t2-isim/Tambur", w = "\tmp\dradaria-t2-isim\Tambur\"
        If Directory.Exists(k) Then Directory.Delete(k, True)
        Directory.CreateDirectory(k)
        ' Pim has three instances in all: two directly under Konveyor and one inside Tambur.
        Yaz(k & "/Konveyor.SLDASM", "[components]", w & "Tambur.SLDASM", w & "Pim.SLDPRT", w & "Pim.SLDPRT")
        Yaz(k & "/Tambur.SLDASM", "[components]", w & "Mil.SLDPRT", w & "Pim.SLDPRT")
        ' Mil has no drawing (see the loop below), so the renamed 32506-02 gets only an SLDPRT.
        Yaz(k & "/Mil.SLDPRT", "[properties]", "TANIM=Mil")
        ' Fason=Hayır is expected to become Fason=Evet, and PARÇA NUMARASI the new name.
        Yaz(k & "/Pim.SLDPRT", "[properties]", "PARÇA NUMARASI=Pim", "Fason=Hayır")
        For Each d In {"Konveyor.SLDASM", "Tambur.SLDASM", "Pim.SLDPRT"}
            Yaz(k & "/" & Path.ChangeExtension(d, "SLDDRW"), "[references]", w & d)
        Next

        ' log is filled by the FormMesaj handler below.
        Dim log As String = ""
        SwIle(w & "Konveyor.SLDASM", Sub() Ana.YenidenİsimlendirmeToolStripMenuItem.PerformClick(),
              FormIcin(Of FormYeniIsimVerme)(Sub(f)
                                                 Try
                                                     ' With code 2506 and start 1, the asserted new names
                                                     ' run from 32506-01 to 32506-04.
                                                     f.TBProjeKodu.Text = "2506"
                                                     f.TBBaslangicSn.Text = "1"
                                                     ' Index 1 of CBCizen gives the ÇİZEN value asserted
                                                     ' in Pim's properties.
                                                     f.CBCizen.SelectedIndex = 1
                                                     f.CheckBoxIsimYaz.Checked = True
                                                     f.Button1.PerformClick()
                                                     ' SolidWorks' part between the steps: the user saves the assembly.
                                                     Ana.swApp.ActiveDoc.Save3(1, 0, 0)
                                                     ' Drawings are updated after the save, so their
                                                     ' references can follow the renamed models.
                                                     f.ButtonResimGuncelle.PerformClick()
                                                 Finally
                                                     ' Closing in Finally ends the form's dialog even
                                                     ' when a step throws.
                                                     f.Close()
                                                 End Try
                                             End Sub),
              FormIcin(Of FormMesaj)(Sub(m)
                                         ' The text is copied before Close, so it is kept for the
                                         ' assertion below.
                                         log = m.TextBoxMesaj.Text
                                         m.Close()
                                     End Sub))

        ' Depth first: Tambur, Mil, Pim (once for its three instances), then the top assembly.
        Assert.Equal({"32506-01.SLDASM", "32506-01.SLDDRW", "32506-02.SLDPRT", "32506-03.SLDDRW", "32506-03.SLDPRT",
                      "32506-04.SLDASM", "32506-04.SLDDRW", "32506-04.txt"}, Dosyalar(k, "*"))
        Assert.Equal({"Tambur ==> 32506-01 olarak değiştirildi.", "Mil ==> 32506-02 olarak değiştirildi.",
                      "Pim ==> 32506-03 olarak değiştirildi.", "Konveyor ==> 32506-04 olarak değiştirildi."},
                     log.Split({vbCr, vbLf}, StringSplitOptions.RemoveEmptyEntries))
        ' The log's first line, up to the first CR, maps the old Windows path to the new one,
        ' separated by "|".
        Assert.Equal(w & "Tambur.SLDASM|" & w & "32506-01.SLDASM", File.ReadAllText(k & "/32506-04.txt").Split(vbCr)(0))
        Dim pim = File.ReadAllText(k & "/32506-03.SLDPRT")
        For Each ozellik In {"PARÇA NUMARASI=32506-03", "TANIM=Pim", "ÇİZEN=Ayşe", "Fason=Evet"}
            Assert.Contains(ozellik, pim)
        Next
        ' The top assembly's component lines keep their order and instance count under the new
        ' names.
        Assert.Contains(w & "32506-01.SLDASM" & vbLf & w & "32506-03.SLDPRT" & vbLf & w & "32506-03.SLDPRT", File.ReadAllText(k & "/32506-04.SLDASM"))
        ' Each drawing's reference now points to the renamed model.
        Assert.Contains("[references]" & vbLf & w & "32506-01.SLDASM", File.ReadAllText(k & "/32506-01.SLDDRW"))
        Assert.Contains("[references]" & vbLf & w & "32506-03.SLDPRT", File.ReadAllText(k & "/32506-03.SLDDRW"))
        Assert.Equal("İşlem tamamlandı.", Mesajlar.Last())
    End Sub

    <Fact>
    Public Sub Yeniden_isimlendirme_ust_montaj_adi_kalinca_gunluk_onun_adini_alir_belge_yokken_uyarir()
        ' This is a second, separate folder, so the taken name placed below cannot affect the
        ' first rename test.
        Dim k = "/tmp/dradaria-t2-isim2", w = "\tmp\dradaria-t2-isim2\"
        If Directory.Exists(k) Then Directory.Delete(k, True)
        Directory.CreateDirectory(k)
        Yaz(k & "/Konveyor.SLDASM", "[components]", w & "Pim.SLDPRT")
        Yaz(k & "/Pim.SLDPRT", "[properties]", "TANIM=Pim")
        Yaz(k & "/Pim.SLDDRW", "[references]", w & "Pim.SLDPRT")
        ' The top assembly's new name is taken, so its rename fails and it keeps its name.
        Yaz(k & "/32506-02.SLDASM", "[components]")

        SwIle(w & "Konveyor.SLDASM", Sub() Ana.YenidenİsimlendirmeToolStripMenuItem.PerformClick(),
              FormIcin(Of FormYeniIsimVerme)(Sub(f)
                                                 Try
                                                     f.TBProjeKodu.Text = "2506"
                                                     f.TBBaslangicSn.Text = "1"
                                                     ' Unlike the first rename test, no drawer is chosen
                                                     ' and the name box is left unchecked.
                                                     f.Button1.PerformClick()
                                                     Ana.swApp.ActiveDoc.Save3(1, 0, 0)
                                                     f.ButtonResimGuncelle.PerformClick()
                                                     ' Closing every document before the second update
                                                     ' click makes that click give the "open an assembly"
                                                     ' message, which must be the last one.
                                                     BelgeleriKapat()
                                                     f.ButtonResimGuncelle.PerformClick()
                                                 Finally
                                                     f.Close()
                                                 End Try
                                             End Sub))

        ' Pim, renamed first, becomes 32506-01. The log is Konveyor.txt because the top assembly
        ' kept its name.
        Assert.Equal(w & "Pim.SLDPRT|" & w & "32506-01.SLDPRT", File.ReadAllText(k & "/Konveyor.txt").Split(vbCr)(0))
        ' Pim's drawing was renamed along with its part.
        Assert.True(File.Exists(k & "/32506-01.SLDDRW"))
        Assert.Contains("İşlem tamamlandı.", Mesajlar)
        Assert.Equal("Lütfen öncelikle montaj dosyası açın!", Mesajlar.Last())
    End Sub

    ''' <summary>Stock cards of the models in w, with the recipe T2-A: T2-S x2, T2-M; T2-S: T2-K x2.</summary>
    Private Shared Sub Kartlar(w As String)
        ' ad(0) is the first letter, so "A.SLDASM" gives code T2-A, name "Parça A" and path w &
        ' "T2A.SLDASM".
        VeritabaniniBosalt()
        For Each ad In {"A.SLDASM", "S.SLDASM", "K.SLDPRT", "M.SLDPRT"}
            Sql("INSERT INTO stok_kart (stok_kod, stok_ad, stok_tip, stok_birim, dosya_yol) VALUES (?, ?, ?, 'ADET', ?);", "T2-" & ad(0), "Parça " & ad(0), "YARIMAMÜL", w & "T2" & ad)
        Next
        Sql("INSERT INTO recete (recete_kod) VALUES ('T2-A'), ('T2-S');")
        ' Quantities follow the model files: 2 of T2-S and 1 of T2-M in T2-A, and 2 of T2-K in
        ' T2-S.
        Sql("INSERT INTO recete_detay (recete_kod, stok_kod, recete_birim, recete_miktar) VALUES ('T2-A', 'T2-S', 'ADET', 2), ('T2-A', 'T2-M', 'ADET', 1), ('T2-S', 'T2-K', 'ADET', 2);")
    End Sub

    <Fact>
    Public Sub Urun_agacindan_model_solidworks_te_acilir()
        Dim w = Montaj("agac")
        Kartlar(w)
        ' An extension that is neither upper nor lower case is not opened.
        File.Move("/tmp/dradaria-t2-agac/T2M.SLDPRT", "/tmp/dradaria-t2-agac/T2M.SldPrt")
        ' The card must carry the mixed-case path, or the job would look for the old file name.
        Sql("UPDATE stok_kart SET dosya_yol = ? WHERE stok_kod = 'T2-M';", w & "T2M.SldPrt")
        Dim acilan As New List(Of String)
        SwIle(Nothing, Sub() Ana.ÜrünAğacıGörüntülemeToolStripMenuItem.PerformClick(),
              FormIcin(Of FormUrunAgacGoruntuleme)(Sub(f)
                                                      ' The double-click on T2-A fills TreeViewAgac, and
                                                      ' the nodes are read from it below.
                                                      Sec(f.DataGridView1, "T2-A", True)
                                                      ' Matching "T2-S " with its trailing space picks the
                                                      ' node whose text starts with that exact code.
                                                      Dim alt = f.TreeViewAgac.Nodes(0).Nodes.Cast(Of TreeNode).First(Function(n) n.Text.StartsWith("T2-S "))
                                                      For Each dugum In {alt, alt.Nodes(0), f.TreeViewAgac.Nodes(0).Nodes.Cast(Of TreeNode).First(Function(n) n.Text.StartsWith("T2-M "))}
                                                          f.TreeViewAgac.SelectedNode = dugum
                                                          f.ResmiAçToolStripMenuItem.PerformClick()
                                                          ' The active document is recorded after each open,
                                                          ' so a failed open repeats the previous path.
                                                          acilan.Add(Ana.swApp.ActiveDoc.GetPathName)
                                                      Next
                                                      f.Close()
                                                  End Sub))
        ' The third entry is T2K again: the "SldPrt" file was not opened, so T2K stayed active.
        Assert.Equal({w & "T2S.SLDASM", w & "T2K.SLDPRT", w & "T2K.SLDPRT"}, acilan)
        ' Single shows the extension error is the only message and names the extension as written.
        Assert.Equal("Dosya uzantı hatası var: SldPrt", Mesajlar.Single())
    End Sub

    <Fact>
    Public Sub Resim_aramadan_model_solidworks_te_acilir()
        Dim w = Montaj("arama")
        Kartlar(w)
        Dim acilan As New List(Of String)
        SwIle(Nothing, Sub()
                           Ana.ResimAramaToolStripMenuItem.PerformClick()
                           ' The form is reached through the program's default instance, which the
                           ' menu click has just shown.
                           Dim f = Global.dradaRia.My.MyProject.Forms.FormArama
                           ' The part is already loaded with the assembly: it is activated.
                           For Each kod In {"T2-A", "T2-K"}
                               ' No double-click here: the row is only selected and the menu item
                               ' opens it.
                               Sec(f.DataGridView1, kod)
                               f.ResmiAçToolStripMenuItem.PerformClick()
                               acilan.Add(Ana.swApp.ActiveDoc.GetPathName)
                           Next
                           f.Close()
                       End Sub)
        Assert.Equal({w & "T2A.SLDASM", w & "T2K.SLDPRT"}, acilan)
    End Sub

End Class
