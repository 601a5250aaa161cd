Imports SolidWorks.Interop.sldworks

''' <summary>
''' SolidWorks jobs of the main menu run on the stand-in: previews, lists in %TEMP%, drawing updates,
''' version message. Model files are written under /tmp/dradaria-tsw1-*; "@" in their text is that folder.
''' </summary>
Public Class SwIsleriTest

    ''' <summary>
    ''' Arguments come in name/text pairs, and "@" in the text becomes the Windows form of the
    ''' folder. An odd count makes dosyalar(i + 1) throw. For example, "cizim" returns
    ''' "\tmp\dradaria-tsw1-cizim" without a closing "\".
    ''' </summary>
    Friend Shared Function Klasor(ad As String, ParamArray dosyalar() As String) As String
        Dim k = "/tmp/dradaria-tsw1-" & ad
        ' Deleting the folder clears files from an earlier run before this one is written.
        If IO.Directory.Exists(k) Then IO.Directory.Delete(k, True)
        IO.Directory.CreateDirectory(k)
        For i = 0 To dosyalar.Length - 1 Step 2
            IO.File.WriteAllText(k & "/" & dosyalar(i), dosyalar(i + 1).Replace("@", k.Replace("/", "\")))
        Next
        Return k.Replace("/", "\")
    End Function

    ''' <summary>TS1-M1 holds sub-assembly TS1-M2 twice, parts (one repeated, one missing, one suppressed).</summary>
    Friend Shared Function Montaj(ad As String) As String
        ' TS1-P9 has no file, TS1-P3 is suppressed, TS1-P2 has no material and TS1-S1 is sheet
        ' metal. TS1-P1 appears in M1 once and in each of M2's two instances twice.
        Return Klasor(ad,
            "TS1-P1.SLDPRT", "[model]
material=S235
box=0,0,0,0.1,0.01,0.05",
            "TS1-S1.SLDPRT", "[model]
material=DC01
sheetmetal=0.002
[cutlist]
Sheet Metal Thickness=2",
            "TS1-P2.SLDPRT", "[model]
mass=1",
            "TS1-P3.SLDPRT", "[model]
material=S355",
            "TS1-M2.SLDASM", "[components]
@\TS1-P1.SLDPRT
@\TS1-P1.SLDPRT
@\TS1-S1.SLDPRT",
            "TS1-M1.SLDASM", "[components]
@\TS1-M2.SLDASM
@\TS1-M2.SLDASM
@\TS1-P2.SLDPRT
@\TS1-P1.SLDPRT
@\TS1-P9.SLDPRT
@\TS1-P3.SLDPRT|suppressed")
    End Function

    ''' <summary>Closes every open document, then opens yol (if given) as the active one.</summary>
    Friend Shared Sub Ac(Optional yol As String = Nothing)
        ' Closing first makes the opened model the only open document and the active one. Type 2
        ' opens it as an assembly.
        BelgeleriKapat()
        If yol IsNot Nothing Then Assert.NotNull(Ana.swApp.OpenDoc6(yol, 2, 0, "", 0, 0))
    End Sub

    ''' <summary>This class's previews in jpgYolu (sorted base names); sil deletes them.</summary>
    Private Shared Function Jpgler(Optional sil As Boolean = False) As String()
        Dim l = IO.Directory.GetFiles(Ana.jpgYolu, "TS1-*.jpg")
        For Each j In l
            If sil Then IO.File.Delete(j)
        Next
        ' Deleting returns Nothing. Otherwise the names are returned sorted without ".jpg" and
        ' compared with sorted expectations.
        Return If(sil, Nothing, l.Select(Function(j) IO.Path.GetFileNameWithoutExtension(j)).OrderBy(Function(j) j).ToArray())
    End Function

    ''' <summary>
    ''' Opens yol, runs tikla and returns the lines of the text file it writes to %TEMP%. The job's closing
    ''' Process.Start(file) is refused by Mono here (BelgeAcarak).
    ''' </summary>
    Friend Shared Function TempListesi(dosya As String, yol As String, tikla As Action) As String()
        Dim tam = IO.Path.Combine(IO.Path.GetTempPath(), dosya)
        ' Deleting the old list first means the read below can only find this run's output.
        IO.File.Delete(tam)
        Calistir(Sub()
                     Ac(yol)
                     BelgeAcarak(tikla)
                     ' Ac with no argument closes the model again before Calistir ends.
                     Ac()
                 End Sub)
        ' The list is read with Encoding.Default so its Turkish text decodes.
        Return IO.File.ReadAllLines(tam, Text.Encoding.Default)
    End Function

    Private Shared Sub Kartlar(ParamArray kodVeYol() As String)
        VeritabaniniBosalt()
        For Each kart As String In kodVeYol
            ' A card is "code|path". "H-1|" gives an empty path, and "H-2" with no "|" gives
            ' DBNull.
            Dim p = kart.Split("|"c)
            Sql("INSERT INTO stok_kart (stok_kod, stok_ad, stok_tip, stok_birim, dosya_yol) VALUES (?, 'x', 'YARIMAMÜL', 'ADET', ?)", p(0), If(p.Length > 1, CObj(p(1)), DBNull.Value))
        Next
    End Sub

    <Fact>
    Public Sub Onizleme_montaj_agacindan_montajin_ve_her_dosyanin_jpgsini_yazar()
        Dim k = Montaj("onizleme")
        Calistir(Sub()
                     Jpgler(True)
                     Ac(k & "\TS1-M1.SLDASM")
                     Ana.ÖnizlemeOluşturmaMontajAğacındanToolStripMenuItem.PerformClick()
                     Ac()
                     ' All six models get a jpg, the missing TS1-P9 aside.
                     Assert.Equal({"TS1-M1", "TS1-M2", "TS1-P1", "TS1-P2", "TS1-P3", "TS1-S1"}, Jpgler())
                 End Sub)
        ' The message counts 5 done and 1 error, though six jpgs exist.
        Assert.Contains("Jpg Yapılan Dosya Sayısı:  5" & vbCr & "Hata olanların Sayısı:  1", Mesajlar.Last())
    End Sub

    <Fact>
    Public Sub Veritabanindan_onizleme_dosyasi_olan_stok_kartlarinin_jpgsini_yazar()
        Dim k = Montaj("vtonizleme")
        ' A lowercase ".sldasm" model is still previewed, as the expected TS1-M3 shows.
        IO.File.WriteAllText(k.Replace("\", "/") & "/TS1-M3.sldasm", "[components]")
        Kartlar("TS1-P1|" & k & "\TS1-P1.SLDPRT", "TS1-M1|" & k & "\TS1-M1.SLDASM", "TS1-M3|" & k & "\TS1-M3.sldasm",
                "TS1-P9|" & k & "\TS1-P9.SLDPRT", "H-1|", "H-2")
        Calistir(Sub()
                     Jpgler(True)
                     Ac()
                     Ana.VeritabanındanÖnizlemeOluşturmaToolStripMenuItem.PerformClick()
                     ' TS1-P9's card points to a missing file, and H-1 and H-2 have no path, so
                     ' none of them get a jpg.
                     Assert.Equal({"TS1-M1", "TS1-M3", "TS1-P1"}, Jpgler())
                 End Sub)
        Assert.Contains("Toplam: 3 Adet", Mesajlar.Last())
    End Sub

    <Fact>
    Public Sub Stok_resim_kodu_farkli_olanlari_listeler()
        Dim k = Montaj("stokresim")
        Kartlar("TS1-P1|" & k & "\TS1-P1.SLDPRT", "TS1-P2X|" & k & "\TS1-P2.SLDPRT", "H-1|", "H-2")
        ' Only the card whose code differs from its file name is listed, as "code-file name".
        ' TS1-P1 matches and is left out.
        Assert.Equal({"TS1-P2X-TS1-P2"}, TempListesi("StokResimKodFarkListesi.txt", k & "\TS1-M1.SLDASM",
                                                       Sub() Ana.StokResimKoduFarklıOlanlarToolStripMenuItem.PerformClick()))
    End Sub

    <Fact>
    Public Sub Klasordeki_teknik_resimlerden_yalniz_guncellenmesi_gerekenleri_kaydeder()
        Dim resim = "[references]
@\TS1-P1.SLDPRT"
        ' The three drawings share one reference. "~$D3" mimics a temporary lock-file name.
        Dim k = Klasor("cizim", "TS1-P1.SLDPRT", "[model]", "D1.SLDDRW", resim, "D2.SLDDRW", resim, "~$D3.SLDDRW", resim).Replace("\", "/")
        ' Date.Today is midnight, so every time set below falls on the previous day.
        Dim simdi = Date.Today
        IO.File.SetLastWriteTime(k & "/TS1-P1.SLDPRT", simdi.AddHours(-1))
        For Each d In {"D1", "~$D3"}
            IO.File.SetLastWriteTime(k & "/" & d & ".SLDDRW", simdi.AddHours(-2))
        Next
        ' D1 and ~$D3 are older than the part and D2 is newer. Only D1 is expected to be saved;
        ' ~$D3 is skipped though it is older.
        IO.File.SetLastWriteTime(k & "/D2.SLDDRW", simdi.AddMinutes(-1))
        Calistir(Sub()
                     Ac()
                     Ana.KlasörİçindekiTümTResimleriGüncellemekToolStripMenuItem.PerformClick()
                     Assert.True(Ana.swApp.Visible)
                 End Sub, DosyaSec(k))
        Assert.Equal("İşlem tamamlandı.  1 adet çizim güncellendi!", Mesajlar.Last())
        Assert.True(IO.File.GetLastWriteTime(k & "/D1.SLDDRW") > simdi)
        ' The exact old times prove D2 and ~$D3 were not written.
        Assert.Equal(simdi.AddMinutes(-1), IO.File.GetLastWriteTime(k & "/D2.SLDDRW"))
        Assert.Equal(simdi.AddHours(-2), IO.File.GetLastWriteTime(k & "/~$D3.SLDDRW"))
    End Sub

    <Fact>
    Public Sub SW_bilgisi_surumu_gosterir()
        Calistir(Sub() Ana.SWBilgisiToolStripMenuItem.PerformClick())
        Assert.Equal("SOLIDWORKS Versiyon = 1.0.0 (stand-in)" & vbCr & "SOLIDWORKS Revizyon Numarası: 1.0.0 (stand-in)" & vbCr &
                     "SOLIDWORKS Derleme Numarası: stand-in 1" & vbCr & "SOLIDWORKS Güncelleme Numarası: Henüz Yok!", Mesajlar.Single())
    End Sub

End Class

''' <summary>
''' Malzeme Atanmamışlar Listesi, on SwIsleriTest's models. Mono refuses to open the list it
''' writes (README), so the job ends before it empties Form1's Table1, which the preview and PDF jobs
''' read too: it runs in a test host of its own.
''' </summary>
Public Class MalzemeListesiTest

    <Fact>
    Public Sub Malzeme_listesi_her_parcanin_malzemesini_ve_yolunu_bir_kez_yazar()
        ' The vbLf is needed because Montaj's text ends without a newline. The appended line would
        ' otherwise join the suppressed entry.
        Dim k = SwIsleriTest.Montaj("malzeme")
        ' A lightweight instance is listed too.
        IO.File.AppendAllText(k.Replace("\", "/") & "/TS1-M1.SLDASM", vbLf & k & "\TS1-P3.SLDPRT|lightweight")
        ' Each part appears once, in first-seen order, with a blank material for TS1-P2. TS1-P3
        ' appears once despite its suppressed and lightweight instances, and the missing TS1-P9 is
        ' absent.
        Assert.Equal({"S235  -  " & k & "\TS1-P1.SLDPRT", "DC01  -  " & k & "\TS1-S1.SLDPRT", "  -  " & k & "\TS1-P2.SLDPRT", "S355  -  " & k & "\TS1-P3.SLDPRT"},
                     SwIsleriTest.TempListesi("MalzemeListesi.txt", k & "\TS1-M1.SLDASM", Sub() Ana.MalzemeAtanmamışlarListesiToolStripMenuItem.PerformClick()))
    End Sub

    <Fact>
    Public Sub Malzeme_listesi_montaj_acik_degilken_programin_mesajini_verir()
        Dim k = SwIsleriTest.Klasor("malzemeyok", "TS1-P1.SLDPRT", "[model]")
        Calistir(Sub()
                     SwIsleriTest.Ac()
                     ' With nothing open, the job gives the "no selection" message.
                     Ana.MalzemeAtanmamışlarListesiToolStripMenuItem.PerformClick()
                     ' Type 1 opens the part as a part, so the second click finds a part instead
                     ' of an assembly.
                     Assert.NotNull(Ana.swApp.OpenDoc6(k & "\TS1-P1.SLDPRT", 1, 0, "", 0, 0))
                     Ana.MalzemeAtanmamışlarListesiToolStripMenuItem.PerformClick()
                     SwIsleriTest.Ac()
                 End Sub)
        ' Comparing the whole list shows the two clicks gave exactly these two messages in this
        ' order.
        Assert.Equal({"Henüz bir seçim yapılmamış!", "Montaj seçilmiş olmalıdır!"}, Mesajlar)
    End Sub

End Class
