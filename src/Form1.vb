' The main window of a SolidWorks companion tool. It attaches to SolidWorks over COM, loads its
' path and database settings from an INI file, and exposes menu actions. These actions copy a BOM
' table into the agac_takas swap table and rebuild recipe rows from it, batch-save JPG previews,
' drawing PDFs and sheet-metal DXF flat patterns, and write lists of mismatched stock codes or
' component materials. Form1_Load must run AyarlariYukle before any action that uses the path
' settings. Table1 is filled by a tree traversal and cleared by whichever action reads it.
' swModelTakas is set by Button1 before the property and preview forms use it.
Imports SolidWorks.Interop.sldworks
Imports SolidWorks.Interop.swconst
Imports System.Text

Imports MadMilkman.Ini

''' <summary>
''' The form's controls come from its designer part, and the Handles clauses below bind each menu
''' item to its handler.
''' </summary>
Public Class Form1

    ''' <summary>
    ''' One dialog is reused by both folder actions, and each of them resets SelectedPath before
    ''' showing it.
    ''' </summary>
    Dim fbd As FolderBrowserDialog
    ''' <summary>
    ''' Set once in New and released in Form1_Closed. Every handler reaches SolidWorks through this
    ''' object.
    ''' </summary>
    Public swApp As SldWorks
    Private _started As Boolean = False
    ''' <summary>
    ''' Holds the model chosen in Button1_Click, which is the selected component's own model or the
    ''' active document. ÖnizlemeOluştur uses it, so Button1 must have run first.
    ''' </summary>
    Public swModelTakas As ModelDoc2
    ''' <summary>
    ''' A single string column named ResimYol with Unique set. Adding a path that is already present
    ''' throws, and the callers swallow that exception, so each path appears only once. Every
    ''' consumer clears the table after use so the next traversal starts empty.
    ''' </summary>
    Dim Table1 As DataTable

    ''' <summary>
    ''' Current depth during traverse_node. It rises before a node's children are visited and falls
    ''' after, and each level adds two spaces of console indent.
    ''' </summary>
    Dim traverseLevel As Integer
    Dim expandThis As Boolean

    ''' <summary>
    ''' These six values come from the ayarlar section of the INI file in AyarlariYukle. They stay
    ''' empty strings if loading fails before their key is read.
    ''' </summary>
    Public vtTuru As String = ""
    Public vtYolu As String = ""
    Public pdfYolu As String = ""
    Public jpgYolu As String = ""
    Public dxfYolu As String = ""
    Public cizerler As String = ""

    ''' <summary>
    ''' Reset at the start of the BOM transfer and set by ProcessTableAnn once agac_takas has been
    ''' rewritten. Recipes are rebuilt only when it is True.
    ''' </summary>
    Private takasBasariliAktarildi As Boolean

    ''' <summary>
    ''' The per-machine data folder under CommonApplicationData. It holds the INI file and the local
    ''' database copy, and New creates it if it is missing.
    ''' </summary>
    Public baslangicKlasor = Environment.GetFolderPath(System.Environment.SpecialFolder.CommonApplicationData) & "\velraliaERP\dradaRia"
    Public tempKlasor = Environment.GetFolderPath(System.Environment.SpecialFolder.CommonApplicationData) & "\velraliaERP\dradaRia\temp"
    ''' <summary>
    ''' The folder where MontajıPDFYap expects the BOM table template.
    ''' </summary>
    Public tablolKlasor = Environment.GetFolderPath(System.Environment.SpecialFolder.CommonApplicationData) & "\velraliaERP\dradaRia\tablolar"

    ''' <summary>
    ''' Bit flags for the sheet-metal options argument of ExportToDWG2, combined with Or. For
    ''' example, flat pattern, bend lines and sketches give 1 Or 4 Or 8 = 13.
    ''' </summary>
    Public Enum SheetMetalOptions_e As Integer
        ExportFlatPatternGeometry = 1
        IncludeHiddenEdges = 2
        ExportBendLines = 4
        IncludeSketches = 8
        MergeCoplanarFaces = 16
        ExportLibraryFeatures = 32
        ExportFormingTools = 64
        ExportBoundingBox = 2048
    End Enum

    ''' <summary>
    ''' Connects to SolidWorks, prepares the folder dialog and the schema of Table1, and makes sure
    ''' the data folder exists before Form1_Load copies settings into it.
    ''' </summary>
    Public Sub New()

        ' Bu çağrı tasarımcı tarafından gereklidir.
        InitializeComponent()

        ' InitializeComponent() çağrısından sonra ilk satır.
        Try
            ' The first attempt uses late-bound CreateObject with the ProgID. If it throws, the
            ' inner Try resolves the same ProgID to a Type and creates it through Activator.
            swApp = CreateObject("SldWorks.Application")
            swApp.Visible = True

        Catch ex As Exception
            Try
                Dim swAppCtype As Type
                swAppCtype = Type.GetTypeFromProgID("SldWorks.Application")
                swApp = System.Activator.CreateInstance(swAppCtype)
                swApp.Visible = True
                _started = True
            Catch ex2 As Exception
                ' Both messages are shown and construction goes on with swApp left as Nothing.
                MsgBox(ex2.ToString)
                MsgBox("SolidWorks Yüklü Değil veya Açılamıyor!")
            End Try
        End Try

        fbd = New FolderBrowserDialog
        Table1 = New DataTable

        Dim Col1 = New DataColumn("ResimYol")
        Col1.DataType = GetType(String)
        ' Unique makes the table reject duplicate paths, and the traversals rely on that to keep
        ' one row per file.
        Col1.Unique = True
        Table1.Columns.Add(Col1)

        ' CreateDirectory also builds any missing parent folders, so the whole path exists before
        ' the INI and database copies are made into it.
        If (Not IO.Directory.Exists(baslangicKlasor)) Then
            IO.Directory.CreateDirectory(baslangicKlasor)
        End If

    End Sub

    ''' <summary>
    ''' Chooses the model whose properties FormGuncelle will edit. Exactly one selection must exist
    ''' in the active document.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim swSelMgr As SelectionMgr
        Dim swComp As Component2 = Nothing
        Dim selCount As Long

        Dim swModel As ModelDoc2

        Try
            ' With no active document swModel is Nothing, so reading SelectionManager throws and
            ' the Catch reports it.
            swModel = swApp.ActiveDoc
            swSelMgr = swModel.SelectionManager
        Catch
            MsgBox("SolidWorks açık değil veya açık bir dosya yok!")
            Exit Sub
        End Try

        ' Zero selections and several selections are both refused, each with its own message.
        selCount = swSelMgr.GetSelectedObjectCount
        If selCount = 0 Then
            MsgBox("Öncelikle Bir Parça veya Montaj Seçmelisiniz.")
            Exit Sub
        ElseIf selCount > 1 Then
            swApp.SendMsgToUser("Sadece tek bir seçim yapılmalı!")
            Exit Sub
        End If

        Try
            ' Selection indices start at 1 and mark 0 means no particular mark. If the call
            ' throws, swComp stays Nothing and the assembly branch below falls back to the
            ' assembly itself.
            swComp = swSelMgr.GetSelectedObjectsComponent3(1, 0)
        Catch
            MsgBox("Seçilen üst ağaç!")
        End Try

        ' In an assembly, a selected component is used only when it is fully resolved. A selection
        ' that yields no component, or any error, uses the whole assembly. Parts are used
        ' directly, and drawings and other types stop the handler.
        Select Case swModel.GetType

            Case swDocumentTypes_e.swDocASSEMBLY
                Try
                    If swComp IsNot Nothing Then
                        If swComp.GetSuppression() = swComponentSuppressionState_e.swComponentFullyResolved Then
                            swModelTakas = swComp.GetModelDoc2
                        Else
                            swApp.SendMsgToUser("Seçilen pasif veya LightWeight modda!")
                            Exit Sub
                        End If
                    Else
                        swModelTakas = swModel
                    End If
                Catch
                    swModelTakas = swModel
                End Try

            Case swDocumentTypes_e.swDocPART
                swModelTakas = swModel

            Case swDocumentTypes_e.swDocDRAWING
                MsgBox("Çizim'de özellikler değiştirilemez! Lütfen kaynak parça veya montajı açınız! ")
                Exit Sub

            Case Else
                swApp.SendMsgToUser("Parça veya Montaj Açık olmalı!")
                Exit Sub

        End Select

        ' Disposing the default instance first makes the next access create a fresh form, so each
        ' opening starts from a clean state. The other menu handlers use the same pattern.
        FormGuncelle.Dispose()
        FormGuncelle.ShowDialog()


    End Sub


    ' http://help.solidworks.com/2009/english/solidworks/apiHelp/Sldworks_ApiIDispDocVersionNotification4_Example_VB.htm
    Private Sub BlockAll(ByVal swModel As ModelDoc2)
        ' Pairs with UnblockAll, which clears the blocking state set here through
        ' ResetBlockingState.
        Dim lResult As Long
        lResult = swModel.GetBlockingState
        lResult = swModel.SetBlockingState(6)
    End Sub

    Public Sub UnblockAll(ByVal swModel As ModelDoc2)
        Dim lResult As Long
        lResult = swModel.ResetBlockingState
    End Sub

    ''' <summary>
    ''' Closed fires only after Form1_Closing has not cancelled, so the connections are closed only
    ''' when the user has confirmed the exit.
    ''' </summary>
    Private Sub Form1_Closed(sender As Object, e As EventArgs) Handles Me.Closed
        vtBaglanti.Close()
        vtBaglantiSanal.Close()
        swApp = Nothing
    End Sub

    ''' <summary>
    ''' Runs in a fixed order: connectivity check, license check, then settings. Either failed check
    ''' ends the process before any settings are loaded. The window is then placed at the
    ''' bottom-right of its screen.
    ''' </summary>
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        If HaveInternetConnection() = False Then
            MsgBox("Bu yazılımın çalışabilmesi için internet bağlantısı gerekir! Program sonlanıyor...", MsgBoxStyle.Critical, "Hata!")
            Environment.Exit(0)
        End If

        Dim sonuc1 As String
        ' The license is checked against this machine's MAC address. Any result other than the
        ' exact success string is shown to the user and the process exits.
        sonuc1 = lisansAl2(getMacAddress())
        If sonuc1 <> "Okkk" Then
            MsgBox("Lisans Hatası!" & vbCr & vbCr & sonuc1 & vbCr & vbCr & "Bilgi için: destek@yazilim.example")
            Environment.Exit(0)
        End If

        AyarlariYukle()

        ' The position comes from the working area and the form's size. For example, a right edge
        ' of 1920 with a width of 400 gives x = 1520. Setting StartPosition to Manual keeps that
        ' location.
        Dim screen As Screen = Screen.FromPoint(Me.Location)
        Dim x As Integer = screen.WorkingArea.Right - Me.Width
        Dim y As Integer = screen.WorkingArea.Bottom - Me.Height
        Me.StartPosition = FormStartPosition.Manual
        Me.Location = New Point(x, y)

    End Sub


    ''' <summary>
    ''' Stores the model's full path in the file-level custom property Yol, where "" selects the
    ''' document rather than a configuration. Add2 does not overwrite an existing property, so the
    ''' old one is deleted first. An unsaved model gives an empty path. The function returns True
    ''' regardless.
    ''' </summary>
    Private Function updateProperty(ByVal swModel As ModelDoc2) As Boolean

        Dim swCustomPropMgmr As CustomPropertyManager
        swCustomPropMgmr = swModel.Extension.CustomPropertyManager("")

        Dim dosyaYolu As String
        dosyaYolu = swModel.GetPathName


        swCustomPropMgmr.Delete("Yol")

        swCustomPropMgmr.Add2("Yol", swCustomInfoType_e.swCustomInfoText, dosyaYolu)

        Return True

    End Function

    ''' <summary>
    ''' Doubles each single quote so the value can sit inside a quoted SQL literal. For example, A'B
    ''' becomes A''B.
    ''' </summary>
    Public Function SQLKelimeKontrol(ByVal GelenAd As String) As String
        ' SQ server için Tek Tırnak atma problemini çözen süper kod :)

        Return (GelenAd.Replace("'", "''"))
    End Function


    ''' <summary>
    ''' The search form is reopened fresh but shown non-modally, unlike the other forms.
    ''' </summary>
    Private Sub ResimAramaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ResimAramaToolStripMenuItem.Click
        FormArama.Dispose()
        FormArama.Show()
    End Sub

    Private Sub ÇıkışToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ÇıkışToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub AğaçListesiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AğaçListesiToolStripMenuItem.Click

        UrunAgac.Dispose()
        UrunAgac.ShowDialog()

    End Sub

    ''' <summary>
    ''' Walks the top-level features into each TableFolder and passes every BomFeat to
    ''' ProcessBomFeature. Each table that is processed empties agac_takas before writing, so with
    ''' several BOM tables only the last one's rows remain. Old recipes are deleted before new ones
    ''' are written because both steps read the same swap rows.
    ''' </summary>
    Private Sub BOMListesiniAktarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BOMListesiniAktarToolStripMenuItem.Click

        ' BOM işlemi, işlemleri belirler
        Dim swTopFeature As Feature
        swTopFeature = swApp.ActiveDoc.FirstFeature
        Dim swFeature As Feature
        Dim swBomFeat As BomFeature
        Dim bomFound As Boolean = False
        takasBasariliAktarildi = False

        ' The outer loop covers top-level features, and the inner loop only the sub-features of a
        ' TableFolder.
        While Not swTopFeature Is Nothing
            If swTopFeature.GetTypeName2 = "TableFolder" Then
                swFeature = swTopFeature.GetFirstSubFeature()
                While Not swFeature Is Nothing
                    If swFeature.GetTypeName2 = "BomFeat" Then
                        swBomFeat = swFeature.GetSpecificFeature2
                        ProcessBomFeature(swBomFeat)
                        bomFound = True
                    End If
                    swFeature = swFeature.GetNextFeature
                End While
            End If
            swTopFeature = swTopFeature.GetNextFeature
        End While

        If Not bomFound Then
            MsgBox("BOM Listesi bulunamadı!")
            Exit Sub
        End If
        ' Takas verisini dradaRia reçetesine aktarma işlemi
        If takasBasariliAktarildi Then
            ' Reached only when at least one table annotation was written to agac_takas.
            If Not onceReceteleriSil() Then
                MsgBox("Eski reçeteler silinemedi!")
                Exit Sub
            End If

            If takasdanReceteyeAktar() Then
                MsgBox("Ürün ağacı başarı ile oluşturuldu")
            Else
                MsgBox("Ürün ağacı oluşturulamadı!")
            End If

        End If

    End Sub

    ''' <summary>
    ''' Deletes the recipe of every parent row in agac_takas, meaning a row that is followed by a
    ''' deeper one, and finally the recipe of the top product. It returns True once the rows have
    ''' been read, even if some deletes report failure.
    ''' </summary>
    Private Function onceReceteleriSil() As Boolean

        ' Takas AGAÇ TABLOSUNDAKİ BİLGİLERE GÖRE ESKİ REÇETELERİ SİLER
        Dim sqlKomut, receteKodu, receteKoduOnceki, stokKodOnceki, anaStokKod As String
        receteKoduOnceki = ""
        stokKodOnceki = ""
        receteKodu = ""
        anaStokKod = ""

        If vtAc() = False Then
            MsgBox("VT bağlantısı yok!", MsgBoxStyle.Critical, "HATA!")
            Return False
        End If

        ' Ordering by sn keeps each parent directly ahead of its first child, which the level
        ' comparison below depends on.
        sqlKomut = "SELECT seviye, stok_kod, ana_stok FROM agac_takas ORDER BY sn;"

        Dim Komut = New Odbc.OdbcCommand(sqlKomut, vtBaglanti)

        Dim Okuyucu As Odbc.OdbcDataReader = Komut.ExecuteReader()


        While Okuyucu.Read()
            ' Despite its name, receteKodu holds the seviye item number, such as 1.2. The recipe
            ' key that gets deleted is the stock code of the row before.
            receteKodu = Okuyucu.GetString(0)
            Dim stokKod As String = Okuyucu.GetString(1)
            anaStokKod = Okuyucu.GetString(2)


            ' A row's predecessor has children when the current item number has more levels, for
            ' example "1" followed by "1.1". Only then is the predecessor's recipe deleted. Equal
            ' levels, as in "1.1" then "1.2" or "9" then "10", delete nothing. The levels are
            ' counted by the dots, not by the characters.
            If receteKoduOnceki <> "" Then
                ' Reçete henüz silinmemiş
                If receteKodu.Split("."c).Length > receteKoduOnceki.Split("."c).Length Then
                    If receteSil(stokKodOnceki) = False Then
                        MsgBox(stokKodOnceki & " Reçete kodu silinemedi!")
                    End If

                End If

            End If
            ' The current row becomes the predecessor for the next comparison. For rows 1 (A), 1.1
            ' (B), 2 (C), A's recipe is deleted when 1.1 is read, and nothing is deleted for B or
            ' C.
            receteKoduOnceki = receteKodu
            stokKodOnceki = stokKod
        End While

        Okuyucu.Close()

        ' Döngü sonu kalan kayıt varsa onu da sil
        If anaStokKod <> "" Then
            ' Every row of one transfer carries the same ana_stok, so this removes the top
            ' product's recipe. An empty swap table leaves anaStokKod empty and deletes nothing.
            receteSil(anaStokKod)
        End If

        Return True
    End Function

    ''' <summary>
    ''' Deletes the recipe header with this code through a positional ? parameter. The name given to
    ''' AddWithValue does not affect binding. Zero affected rows still returns True.
    ''' </summary>
    Private Function receteSil(ByVal gelenReceteKod As String) As Boolean
        Dim sqlKomut As String = "DELETE FROM recete WHERE recete_kod = ?;"

        If vtAc() = False Then
            MsgBox("VT bağlantısı yok!", MsgBoxStyle.Critical, "HATA!")
            Return False
        End If

        Dim Komut = New Odbc.OdbcCommand(sqlKomut, vtBaglanti)
        Komut.Parameters.AddWithValue("recete_kod", gelenReceteKod)

        Dim sonuc As Integer
        sonuc = Komut.ExecuteNonQuery

        Return True

    End Function

    ''' <summary>
    ''' Rebuilds recipes from agac_takas, one kademe at a time from the deepest up to 1. Each
    ''' level's rows become parent;child;quantity entries joined by | and written by ReceteyiYaz.
    ''' The top-level rows are written last with ana_stok as parent. For example, rows 1 (A, kademe
    ''' 0) and 1.1 (B, kademe 1, 2 pcs) give A;B;2, then TOP;A;1.
    ''' </summary>
    Private Function takasdanReceteyeAktar() As Boolean

        ' TAKAS AGAÇ TABLOSUNDAKİ BİLGİLERE GÖRE REÇETE ÜRETİR

        If vtAc() = False Then
            MsgBox("VT bağlantısı yok!", MsgBoxStyle.Critical, "HATA!")
            Return False
        End If
        Console.WriteLine("Bağlantı var.")

        ' DEĞİŞKEN TANIMLAMALARI
        Dim sqlKomut As String
        Dim MaxKademe As Integer = 0
        Dim dal, stokKod As String
        Dim miktar As Double

        ' En yüksek kademe numarasını ögren
        sqlKomut = "SELECT MAX(kademe) FROM agac_takas;"

        Dim Komut = New Odbc.OdbcCommand(sqlKomut, vtBaglanti)
        Dim Okuyucu As Odbc.OdbcDataReader = Komut.ExecuteReader()

        While Okuyucu.Read()
            ' MAX returns a single row. For example, item number 1.2.3 was stored with kademe 2.
            MaxKademe = Okuyucu.GetInt64(0)
        End While
        Okuyucu.Close()

        Dim onceDal As String = ""
        Dim toplamReceteDetay As String = ""

        ' ÖNCE EN ÜSTTEN BAŞLAYARAK; ÜRÜN AĞACINI REÇETELEŞTİRİR. (ALT ÜRÜN ALTTAN YUKARI DOĞRU REÇETELENMİŞ OLUR)
        Dim anaDal As String
        ' The loop stops at 1. Level 0 rows have no parent item number, so they are handled
        ' separately below with ana_stok as their parent.
        For i As Integer = MaxKademe To 1 Step -1
            ' 0 a kadar değil 1 e kadar. Yani Mutlak Ana stok kodu kendi reçetesinde (aşağıda) oluşturulacak
            Komut.CommandText = "SELECT ana_stok, seviye, stok_kod, stok_adet FROM agac_takas WHERE kademe = " & i & " ORDER BY seviye;"
            Console.WriteLine(Komut.CommandText)
            ' The command and its reader are reused for each level. The reader is closed at the
            ' end of each pass before the next ExecuteReader on the same connection.
            Okuyucu = Komut.ExecuteReader()

            ' toplam receteDetay
            If Okuyucu.HasRows Then
                While Okuyucu.Read()
                    anaDal = Okuyucu.GetString(0)
                    dal = Okuyucu.GetString(1)  ' stokKod
                    stokKod = Okuyucu.GetString(2)
                    miktar = Okuyucu.GetDouble(3)
                    ' The parent's stock code is found by dropping the last segment of this row's
                    ' item number and looking that item number up.
                    onceDal = oncekiDalStokKodu(dal)
                    ' 1;1.1;44;3|1.1;1.1.2;22;2 şeklinde detay oluştur.
                    toplamReceteDetay = toplamReceteDetay & onceDal & ";" & stokKod & ";" & miktar & "|"
                End While
            End If

            ' The reader must be closed here before ReceteyiYaz and the next level's query use the
            ' connection.
            Okuyucu.Close()

            ' Toplam detay kaydını, sonundaki "|" işaretinden kurtar
            If toplamReceteDetay <> "" Then
                ' Removes the trailing separator. For example, A;B;2|A;C;1| becomes A;B;2|A;C;1.
                toplamReceteDetay = toplamReceteDetay.Substring(0, toplamReceteDetay.Length - 1)
            End If

            ' A failed write is reported and the remaining levels still run. The detail string is
            ' reset for the next level.
            If ReceteyiYaz(toplamReceteDetay) = False Then
                MsgBox("Reçete detyı yazılamadı!")
            End If
            toplamReceteDetay = ""

        Next

        ' Şimdi en üst kademenin (0) de reçetesini üretelim!
        Komut.CommandText = "SELECT ana_stok, stok_kod, stok_adet FROM agac_takas WHERE kademe = 0 ORDER BY sn;"
        ' Top-level rows take ana_stok, the assembly's own part number, as their parent and are
        ' read in BOM order.
        Okuyucu = Komut.ExecuteReader()
        toplamReceteDetay = ""
        While Okuyucu.Read
            toplamReceteDetay = toplamReceteDetay & Okuyucu.GetString(0) & ";" & Okuyucu.GetString(1) & ";" & Okuyucu.GetDouble(2) & "|"
        End While

        If toplamReceteDetay <> "" Then
            toplamReceteDetay = toplamReceteDetay.Substring(0, toplamReceteDetay.Length - 1)
        End If

        If ReceteyiYaz(toplamReceteDetay) = False Then
            MsgBox("Ana Stok Reçete detayı yazılamadı!")
        End If


        Return True
    End Function

    ''' <summary>
    ''' Each |-separated entry is split on ; into parent, child and quantity. The parent's recipe
    ''' header is inserted with conflicts ignored, so A;B;2|A;C;1 creates header A once, then detail
    ''' rows A-B 2 and A-C 1 with unit ADET. Parameters are cleared before each statement because
    ''' binding is by position.
    ''' </summary>
    Private Function ReceteyiYaz(ByVal gelenReceteDetay As String) As Boolean
        'gelenReceteDetay  ana_stok, stok_kod, miktar

        Dim sqlKomut As String = ""
        If vtAc() = False Then
            MsgBox("VT bağlantısı yok!", MsgBoxStyle.Critical, "HATA!")
            Return False
        End If

        Dim Komut = New Odbc.OdbcCommand(sqlKomut, vtBaglanti)
        Dim gelenDetaylar As String() = gelenReceteDetay.Split("|")
        Dim satirKayit As String()
        For i As Integer = 0 To gelenDetaylar.Length - 1
            satirKayit = gelenDetaylar(i).Split(";")

            Komut.CommandText = "INSERT INTO recete(recete_kod) VALUES(?) " &
        "ON CONFLICT(recete_kod) DO NOTHING;"
            Komut.Parameters.Clear()
            Komut.Parameters.AddWithValue("recete_kod", satirKayit(0))
            Console.WriteLine(Komut.CommandText)
            Komut.ExecuteNonQuery()
            Komut.CommandText = "INSERT INTO recete_detay(recete_kod, stok_kod, recete_birim, recete_miktar) " &
                "VALUES(?, ?, 'ADET', ?) ON CONFLICT DO NOTHING;"
            Komut.Parameters.Clear()
            Komut.Parameters.AddWithValue("recete_kod", satirKayit(0))
            Komut.Parameters.AddWithValue("stok_kod", satirKayit(1))
            ' CDbl parses using the current culture, the same culture that turned the Double into
            ' text when the detail string was built.
            Komut.Parameters.AddWithValue("recete_miktar", CDbl(satirKayit(2)))
            Console.WriteLine(Komut.CommandText)
            Komut.ExecuteNonQuery()
        Next

        Komut.Dispose()

        Return True
    End Function

    ''' <summary>
    ''' Returns the stock code of the parent item. It is called only for kademe 1 and up, so
    ''' gelenDal always contains at least one dot.
    ''' </summary>
    Private Function oncekiDalStokKodu(ByVal gelenDal As String) As String
        ' Takas V1 Kodu. Takas V2 de anaStok alanında gereksiz konu halloluyor.
        ' 1.2.33.44 gönderildiğinde kendinden önceki kod döndürülür (1.2.33)

        Dim sqlKomut As String
        Dim onceDal As String = ""
        Dim i As Integer

        If vtAc() = False Then
            MsgBox("VT bağlantısı yok!", MsgBoxStyle.Critical, "HATA!")
            Return False
        End If


        Dim dalDizi() As String = gelenDal.Split(".")
        Dim toplam As Integer = dalDizi.Length

        ' Döngüyü atlatmaya yarıyor 0 tan sonra 1 i bulup anaStok döndürüyor.
        If i = 1 Then Return "anaKod"

        For i = 0 To toplam - 2
            onceDal = onceDal & dalDizi(i) & "."
        Next

        ' Eğer dalın sonunda bir nokta kaldıysa onu sil
        If onceDal(onceDal.Length - 1) = "." Then
            onceDal = onceDal.Substring(0, onceDal.Length - 1)
        End If


        ' VT den önceki satırdaki stok kodunu dön.
        sqlKomut = "SELECT stok_kod FROM agac_takas WHERE seviye = ?;"
        Dim Komut = New Odbc.OdbcCommand(sqlKomut, vtBaglanti)
        Komut.Parameters.AddWithValue("seviye", onceDal)
        Dim Okuyucu As Odbc.OdbcDataReader = Komut.ExecuteReader()
        Dim oncekiStokKod As String = ""

        ' If several rows share the parent item number, the last one read wins. No match returns
        ' an empty string.
        While Okuyucu.Read
            oncekiStokKod = Okuyucu.GetString(0)
        End While

        Okuyucu.Close()

        Return oncekiStokKod
    End Function

    ''' <summary>
    ''' Each table annotation of the BOM feature goes through ProcessTableAnn in turn. Since each
    ''' call empties agac_takas first, the last annotation's rows are what remain.
    ''' </summary>
    Private Sub ProcessBomFeature(ByVal swBomFeat As BomFeature)
        Dim vTableAnn As Object
        Dim swTableAnn As TableAnnotation
        vTableAnn = swBomFeat.GetTableAnnotations
        For Each swTableAnn In vTableAnn
            ProcessTableAnn(swTableAnn, swBomFeat.Configuration)
        Next

    End Sub


    ''' <summary>
    ''' Replaces all of agac_takas with the rows of one BOM table. Row 0 is the header. Column 0 is
    ''' the item number, column 1 the stock code and column 3 the quantity. The active document's
    ''' PARÇA NUMARASI property supplies ana_stok for every row.
    ''' </summary>
    Private Sub ProcessTableAnn(ByVal swTableAnn As TableAnnotation, ByVal ConfigName As String)
        ' Transfer Takas data to "Agaç" table on PostgreSql

        Dim sqlKomut As String = ""
        If vtAc() = False Then
            MsgBox("VT bağlantısı yok!", MsgBoxStyle.Critical, "HATA!")
            Return
        End If

        Dim swModel As ModelDoc2
        Dim swCustPropMgr As CustomPropertyManager
        Dim stokKod As String
        Dim anaStok, seviye As String
        Dim kademe, quant As Integer

        swModel = swApp.ActiveDoc
        swCustPropMgr = swModel.Extension.CustomPropertyManager("")

        Dim val As String = ""
        Dim valOut As String = ""


        ' The third argument receives the resolved value of the property, which is the value
        ' stored as ana_stok.
        swCustPropMgr.Get2("PARÇA NUMARASI", val, valOut)
        anaStok = valOut


        Dim tableRowCount As Long = swTableAnn.RowCount
        Dim swBOMTableAnn As SolidWorks.Interop.sldworks.BomTableAnnotation
        swBOMTableAnn = swTableAnn

        ' Önce "Agaç" Tablosunu sil
        sqlKomut = "DELETE FROM agac_takas;"
        Dim Komut2 = New Odbc.OdbcCommand(sqlKomut, vtBaglanti)
        Komut2.ExecuteNonQuery()

        ' ana stok kaydını bunun içine alamayız!

        For i = 1 To tableRowCount - 1
            seviye = swTableAnn.Text(i, 0)
            stokKod = swTableAnn.Text(i, 1).Trim()

            Try
                ' Only whole-number quantities pass. Empty text, decimals such as 2,5, or values
                ' above 32767 throw and become 0, and such rows are not stored.
                quant = Convert.ToInt16(swTableAnn.Text(i, 3))
            Catch
                quant = 0
            End Try

            ' The level is the number of dots. For example, 1 gives 0, 1.2 gives 1 and 1.2.3 gives
            ' 2.
            kademe = seviye.Split(".").Length - 1

            If quant > 0 Then

                Komut2.CommandText = "INSERT INTO agac_takas (ana_stok, seviye, kademe, stok_kod, stok_adet) " &
                    " VALUES (?, ?, ?, ?, ?);"
                Komut2.Parameters.Clear()
                Komut2.Parameters.AddWithValue("ana_stok", anaStok)
                Komut2.Parameters.AddWithValue("seviye", seviye)
                Komut2.Parameters.AddWithValue("kademe", kademe)
                Komut2.Parameters.AddWithValue("stok_kod", stokKod)
                Komut2.Parameters.AddWithValue("stok_adet", quant)
                Try
                    ' A failed insert, such as a duplicate key, is shown and the loop carries on
                    ' with the next row.
                    Komut2.ExecuteNonQuery()
                Catch ex As Exception
                    MsgBox("Vt'ye yazamadı! Muhtemelen çift kayıt?!")
                    MsgBox(ex.Message)
                End Try
            End If
        Next

        Komut2.Dispose()

        ' Set after the loop even if some rows could not be written.
        takasBasariliAktarildi = True

        MsgBox("Aktarma İşlemi Tamamlandı.")
    End Sub

    Private Sub ÖnizlemeOluşturToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ÖnizlemeOluşturToolStripMenuItem.Click

        ' Writes to a fixed folder, not to the jpgYolu setting. The .jpg extension makes SaveAs
        ' write an image. swModelTakas must have been set by Button1 first.
        Dim jpgDosyaYolu As String = "C:\velraliaERP\jpg\" & FormGuncelle.BaseFilename(swModelTakas.GetPathName) & ".jpg"
        ' The model is made visible and zoomed to fit before SaveAs so the image shows the whole
        ' part, then hidden again afterwards.
        swModelTakas.Visible = True
        swModelTakas.ViewZoomtofit2()
        Dim Hata, Uyarı As Long
        swModelTakas.Extension.SaveAs(jpgDosyaYolu, swSaveAsVersion_e.swSaveAsCurrentVersion, 0, Nothing, Hata, Uyarı)

        swModelTakas.Visible = False

        ' The error and warning codes are added together, so any non-zero value is reported as
        ' Hata.
        If (Hata + Uyarı) < 1 Then MsgBox("İşlem Tamam") Else MsgBox("Hata!")


    End Sub

    ''' <summary>
    ''' A diagnostic action. It shows the selection count, then reads each selected object as a
    ''' TableAnnotation and shows its row count. Nothing is saved or written.
    ''' </summary>
    Private Sub ÖnizlemeOluşturBOMToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ÖnizlemeOluşturBOMToolStripMenuItem.Click
        Dim swModel = swApp.ActiveDoc
        If swModel Is Nothing Then
            Call swApp.SendMsgToUser("There is no active document")
            Return
        End If

        Dim swSelMgr = swModel.SelectionManager
        Dim selCount, ann As Long
        Dim swAnn As TableAnnotation
        ' Mark -1 counts every selection regardless of its mark.
        selCount = swSelMgr.GetSelectedObjectCount2(-1)
        If selCount = 0 Then
            swApp.SendMsgToUser("BOM seçmelisiniz!")
            Exit Sub
        End If
        MsgBox("try: " & selCount.ToString)


        For ann = 0 To selCount
            swAnn = swSelMgr.GetSelectedObject(ann)
            MsgBox("Eklendi: " & swAnn.RowCount.ToString)
            If swAnn.RowCount > 0 Then
                MsgBox("Satır sayısı büyük.")
            End If
        Next

        MsgBox("Bitti... :)")

    End Sub

    ''' <summary>
    ''' For each stock card with a file path that exists on disk, opens the part or assembly, zooms
    ''' it to fit and saves a JPG named after the file into jpgYolu, then closes it. The final count
    ''' covers files found on disk, not images that were confirmed saved.
    ''' </summary>
    Private Sub VeritabanındanÖnizlemeOluşturmaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles VeritabanındanÖnizlemeOluşturmaToolStripMenuItem.Click

        If MessageBox.Show("Bu işlem; tüm veritabanındaki, Resimleri bulunan stok kartlarının önizleme dosyalarını" & vbCrLf & jpgYolu & "\ " &
                           "klasörüne oluşturur. Çekinmeden kullanılabilir." & vbCrLf & "İşlem uzun sürebilir! Devam edilsin mi?",
                           "İşleme Başlama Onayı", MessageBoxButtons.YesNo) = DialogResult.No Then Exit Sub

        ' Sqlde resim dosyası olan stok kartlarını bul.
        Dim sqlKomut As String

        If vtAc() = False Then
            MsgBox("VT bağlantısı yok!", MsgBoxStyle.Critical, "HATA!")
            Exit Sub
        End If

        ' Comparing with the empty literal also drops NULL paths, because NULL <> '' is never true
        ' in SQL.
        sqlKomut = "SELECT dosya_yol FROM stok_kart WHERE dosya_yol <> '';"

        Dim Komut = New Odbc.OdbcCommand(sqlKomut, vtBaglanti)

        Dim dosyaYol As String
        Dim oncekiYolPrefix As String = jpgYolu & "\"

        Dim sonucYazilan As Int64 = 0

        Dim Okuyucu As Odbc.OdbcDataReader = Komut.ExecuteReader()

        Try
            While Okuyucu.Read()
                dosyaYol = Okuyucu.GetString(0)

                If IO.File.Exists(dosyaYol) Then
                    sonucYazilan = sonucYazilan + 1

                    ' Parçayı Aç
                    Dim Errors As Long, Warnings As Long
                    Dim kayitHata As Long, kayitUyari As Long
                    Dim swModel As ModelDoc2

                    ' The extension is compared in upper case, so .sldasm opens as an assembly too.
                    If FormGuncelle.Filename(dosyaYol).ToUpper.Contains(".SLDASM") Then
                        swModel = swApp.OpenDoc6(dosyaYol, swDocumentTypes_e.swDocASSEMBLY, swOpenDocOptions_e.swOpenDocOptions_LoadModel, "", Errors, Warnings)
                    Else
                        swModel = swApp.OpenDoc6(dosyaYol, swDocumentTypes_e.swDocPART, swOpenDocOptions_e.swOpenDocOptions_LoadModel, "", Errors, Warnings)
                    End If

                    ' Activates the just-opened document so the view and save calls act on it.
                    swApp.ActivateDoc2(dosyaYol, (Errors <> 0), Warnings)

                    Dim jpgDosyaYolu As String = ""
                    Try
                        jpgDosyaYolu = oncekiYolPrefix & FormGuncelle.BaseFilename(swModel.GetPathName) & ".jpg"
                    Catch

                        MsgBox("Garip bir hata!! " & jpgDosyaYolu)

                    End Try


                    swModel.Visible = True
                    swModel.ViewZoomtofit2()

                    swModel.Extension.SaveAs(jpgDosyaYolu, swSaveAsVersion_e.swSaveAsCurrentVersion, 0, Nothing, kayitHata, kayitUyari)

                    ' Documents are closed by full path, the same path used to open them.
                    swApp.CloseDoc(dosyaYol)

                End If

            End While

        Finally
            ' The Finally releases the reader and command even if a SolidWorks call throws during
            ' the loop. The exception still propagates afterwards.
            Okuyucu.Close()
            Komut.Dispose()
        End Try


        MsgBox("İşlem Tamamlandı! Toplam: " & sonucYazilan.ToString & " Adet önizleme Oluşturuldu. ")


    End Sub

    ''' <summary>
    ''' Writes one line per stock card whose code differs from the base name of its file, then opens
    ''' the list. An open assembly is required before anything runs.
    ''' </summary>
    Private Sub StokResimKoduFarklıOlanlarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles StokResimKoduFarklıOlanlarToolStripMenuItem.Click
        'Çalışan Bir Montaj Var mı?
        Dim swModel As ModelDoc2
        swModel = swApp.ActiveDoc
        If swModel Is Nothing OrElse swModel.GetType <> swDocumentTypes_e.swDocASSEMBLY Then
            MsgBox("Montaj dosyası açık olmalıdır! İşlem sonlanıyor.", MsgBoxStyle.Critical, "Hata!")
            Exit Sub
        End If

        Dim dosyaYol As String = My.Computer.FileSystem.SpecialDirectories.Temp & "\StokResimKodFarkListesi.txt"
        ' Encoding.Default writes in the system ANSI code page under .NET Framework, so Turkish
        ' characters show correctly in ANSI text viewers.
        Dim s As New System.IO.StreamWriter(dosyaYol, False, Encoding.Default)

        Cursor = Cursors.WaitCursor

        Dim sqlKomut As String

        If vtAc() = False Then
            ' The writer is closed before this early exit so the temp file is not left locked.
            s.Close() : Cursor = Cursors.Default
            MsgBox("VT bağlantısı yok!", MsgBoxStyle.Critical, "HATA!")
            Exit Sub
        End If

        sqlKomut = "SELECT stok_kod, dosya_yol FROM stok_kart;"

        Dim Komut = New Odbc.OdbcCommand(sqlKomut, vtBaglanti)

        Dim stokKod As String = ""
        Dim dosyaYol2 As String = ""
        Dim bosmu As Boolean

        Dim Okuyucu As Odbc.OdbcDataReader = Komut.ExecuteReader()

        Try

            While Okuyucu.Read()
                bosmu = False
                stokKod = Okuyucu.GetString(0)

                Try
                    ' GetString throws on a NULL path. That is caught, and the row is flagged as
                    ' empty and skipped.
                    dosyaYol2 = Okuyucu.GetString(1)
                Catch ex As Exception
                    bosmu = True
                End Try

                If bosmu = False AndAlso dosyaYol2.Length > 0 Then
                    ' If BaseFilename gives P-101 while stok_kod is P-100, the line written is
                    ' P-100-P-101.
                    dosyaYol2 = FormGuncelle.BaseFilename(dosyaYol2)
                    If stokKod <> dosyaYol2 Then
                        s.WriteLine(stokKod & "-" & dosyaYol2)
                    End If
                End If

            End While

        Finally
            Okuyucu.Close()
            Komut.Dispose()
            s.Close()
            Cursor = Cursors.Default
        End Try

        ' Starting a .txt path opens it with the program associated with that extension.
        System.Diagnostics.Process.Start(dosyaYol)

    End Sub

    ''' <summary>
    ''' Opens every drawing in the chosen folder's top level with SolidWorks hidden. A drawing is
    ''' saved only if its save flag is set after loading. The count reports only the drawings that
    ''' were saved.
    ''' </summary>
    Private Sub KlasörİçindekiTümTResimleriGüncellemekToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles KlasörİçindekiTümTResimleriGüncellemekToolStripMenuItem.Click

        Dim swModel As ModelDoc2

        Dim sayi As Integer = 0


        fbd.Description = "Tüm montaj ve alt parçaların önizleme resimlerinin oluşturulacağı dizini seçin..."
        fbd.SelectedPath = "R:\"

        If fbd.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            Dim FileList As String() = System.IO.Directory.GetFiles(fbd.SelectedPath, "*.SLDDRW", System.IO.SearchOption.TopDirectoryOnly)
            swApp.Visible = False

            For Each sFile As String In FileList

                ' Names containing ~ are skipped so temporary owner files are not opened as
                ' drawings.
                If sFile.Contains("~") = False Then
                    Try
                        Dim Errors As Long, Warnings As Long
                        swModel = swApp.OpenDoc6(sFile, swDocumentTypes_e.swDocDRAWING, swOpenDocOptions_e.swOpenDocOptions_LoadModel, "", Errors, Warnings)

                        ' The save flag is set when the document changed after opening, and only
                        ' those drawings are re-saved.
                        If swModel.GetSaveFlag = True Then
                            swModel.Save3(swSaveAsOptions_e.swSaveAsOptions_Silent, Errors, Warnings)
                            sayi = sayi + 1
                        End If

                        swApp.CloseDoc(sFile)
                    Catch
                        ' Any failure, whether opening returned Nothing or saving threw, lands
                        ' here with the same message, and the loop moves on to the next file.
                        MsgBox(sFile & " Dosyasınız kaydederken hata oluştu! Muhtemelen dosya zaten açık?!")
                    End Try
                End If
            Next
            swApp.Visible = True

            MsgBox("İşlem tamamlandı. " & Str(sayi) & " adet çizim güncellendi!")

        End If

    End Sub

    ''' <summary>
    ''' Fills Table1 with every component path of the active assembly, then looks for each model's
    ''' drawing under the same folder and base name. Each drawing found is exported to pdfYolu as a
    ''' PDF and re-saved if it changed. Counts of PDFs, missing drawings and re-saved drawings are
    ''' shown at the end.
    ''' </summary>
    Private Sub TümAltDosyalarıPDFYapToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TümAltDosyalarıPDFYapToolStripMenuItem.Click

        If MessageBox.Show("Bu işlem; montajın altındaki tüm parçaların resimlerini" & vbCrLf & pdfYolu & "\ " &
                           "klasörüne pdf olarak oluşturur. Çekinmeden kullanılabilir." & vbCrLf & "İşlem uzun sürebilir! Devam edilsin mi?",
                           "İşleme Başlama Onayı", MessageBoxButtons.YesNo) = DialogResult.Yes Then

            Dim swAktifMontaj As ModelDoc2
            swAktifMontaj = swApp.ActiveDoc
            If swAktifMontaj IsNot Nothing Then
                ' Tree Ağacını komple 
                Dim rootComponent As Component2
                rootComponent = swAktifMontaj.ConfigurationManager.ActiveConfiguration.GetRootComponent
                ' The tree walk fills Table1 with each component path below the root, every path
                ' once.
                TraverseComponent(rootComponent, "")
            Else
                MsgBox("Lütfen öncelikle montaj dosyası açın!")
            End If

            Dim sonucKayit As Integer = 0
            Dim dosyaAdetYok As Integer = 0
            Dim resimYenilenen As Integer = 0

            Dim dosyaYol As String
            Dim swResimDosya As ModelDoc2

            Dim Errors As Long, Warnings As Long

            ' One set of PDF export options is shared by every SaveAs. Turning off
            ' ViewPdfAfterSaving stops each PDF from opening in a viewer.
            Dim swExportPDFData As ExportPdfData = swApp.GetExportFileData(swExportDataFileType_e.swExportPdfData)
            swExportPDFData.ViewPdfAfterSaving = False

            For Each row As DataRow In Table1.Rows
                dosyaYol = row("ResimYol")
                ' The drawing is looked for beside the model with the model's base name and the
                ' .SLDDRW extension.
                dosyaYol = FormGuncelle.FilePath(dosyaYol) & "\" & FormGuncelle.BaseFilename(dosyaYol) & ".SLDDRW"

                If IO.File.Exists(dosyaYol) Then
                    swResimDosya = swApp.OpenDoc6(dosyaYol, swDocumentTypes_e.swDocDRAWING, swOpenDocOptions_e.swOpenDocOptions_LoadModel, "", Errors, Warnings)
                    ' SaveAs with the PDF export data writes the PDF. The drawing itself is saved
                    ' separately below, and only if its save flag is set.
                    swResimDosya.Extension.SaveAs(pdfYolu & "\" & FormGuncelle.BaseFilename(dosyaYol) & ".pdf", swSaveAsVersion_e.swSaveAsCurrentVersion, swSaveAsOptions_e.swSaveAsOptions_Silent, swExportPDFData, Errors, Warnings)

                    If swResimDosya.GetSaveFlag = True Then
                        swResimDosya.Save3(swSaveAsOptions_e.swSaveAsOptions_Silent, Errors, Warnings)
                        resimYenilenen = resimYenilenen + 1
                    End If

                    swApp.CloseDoc(dosyaYol)
                    sonucKayit = sonucKayit + 1
                Else
                    dosyaAdetYok = dosyaAdetYok + 1
                End If

            Next
            ' Cleared so the next traversal is not blocked by paths already present under the
            ' Unique column.
            Table1.Clear()

            MsgBox("İşlem tamam. " & vbCr &
                   "Pdf Yapılan Dosya Sayısı: " & Str(sonucKayit) & vbCr &
                   "Çizim Dosyası Olmayanların Sayısı: " & Str(dosyaAdetYok) & vbCr &
                   "Güncellenen Çizim Sayısı: " & Str(resimYenilenen))
        End If

    End Sub


    ' Recursively traverses the assembly structure and adds the component paths
    ' to Table1.
    '
    ' comp           The parent Component
    ' indent         The indent level (pass "" to initialize)

    Private Sub TraverseComponent(comp As Component2, indent As String)

        ' Walks the tree depth-first, adding each child's path before recursing into it. The root
        ' itself is not added. GetChildren gives an empty array for a part, so UBound is -1 and
        ' the loop does not run. A repeated path fails the Unique check silently, but its subtree
        ' is still walked again.
        Dim myChildren As Object = comp.GetChildren
        For i = 0 To UBound(myChildren)
            Dim rowX As DataRow = Table1.NewRow
            Try
                rowX.Item(0) = CType(myChildren(i), Component2).GetPathName
                Table1.Rows.Add(rowX)
                Console.WriteLine("--- " & CType(myChildren(i), Component2).GetPathName)
            Catch ex As Exception

            End Try
            ' Recursion happens outside the Try, so a child whose path could not be added is still
            ' descended into.
            TraverseComponent(CType(myChildren(i), Component2), indent & "    ")
        Next

    End Sub


    ''' <summary>
    ''' Writes one line per part to a temp text file, giving the material name of the part's
    ''' referenced configuration and the part's path. Tree and graphics updates are switched off
    ''' during the walk and switched back on, with a rebuild and redraw, afterwards.
    ''' </summary>
    Private Sub MalzemeAtanmamışlarListesiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MalzemeAtanmamışlarListesiToolStripMenuItem.Click

        Dim swModel As ModelDoc2
        Dim swModelView As ModelView


        swModel = swApp.ActiveDoc
        Dim swView As ModelView

        If swModel Is Nothing Then
            MsgBox("Henüz bir seçim yapılmamış!", MsgBoxStyle.Critical, "Hata!")
            Exit Sub
        End If

        If swModel.GetType <> swDocumentTypes_e.swDocASSEMBLY Then
            MsgBox("Montaj seçilmiş olmalıdır!", MsgBoxStyle.Critical, "Hata!")
            Exit Sub
        End If
        swView = swModel.ActiveView

        Cursor = Cursors.WaitCursor
        ' These switches must stay paired with the ones below. Any exception between them leaves
        ' the tree and graphics updates disabled.
        swModel.FeatureManager.EnableFeatureTree = False
        swModel.FeatureManager.EnableFeatureTreeWindow = False
        swModelView = swModel.ActiveView
        swModelView.EnableGraphicsUpdate = False

        ' The same COM object serves as both ModelDoc2 and AssemblyDoc, so passing it as the
        ' assembly interface works.
        RemoveMaterialFromAllComponents(swModel)

        If Table1.Rows.Count > 0 Then
            Dim dosyaYol As String = My.Computer.FileSystem.SpecialDirectories.Temp & "\MalzemeListesi.txt"
            Dim s As New System.IO.StreamWriter(dosyaYol, False, Encoding.Default)
            Dim dosyaYol2 As String
            For Each row As DataRow In Table1.Rows
                dosyaYol2 = row("ResimYol")
                s.WriteLine(dosyaYol2)
            Next
            s.Close()
            System.Diagnostics.Process.Start(dosyaYol)
        End If

        Table1.Clear()

        ' The assembly is rebuilt after its lightweight components were resolved during the walk.
        swModel.EditRebuild3()

        swModel.FeatureManager.EnableFeatureTree = True
        swModel.FeatureManager.EnableFeatureTreeWindow = True
        swModelView.EnableGraphicsUpdate = True
        ' The redraw comes last, after graphics updates are enabled again.
        Call swView.GraphicsRedraw(Nothing)

        Cursor = Cursors.Default
    End Sub

    Private Sub RemoveMaterialFromAllComponents(swAssem As AssemblyDoc)
        Dim swRootComp As Component2

        ' Lightweight components have no model to read the material from until they are resolved.
        swAssem.ResolveAllLightWeightComponents(True)
        ' The walk starts from the root component of the active configuration.
        swRootComp = CType(swAssem, ModelDoc2).ConfigurationManager.ActiveConfiguration.GetRootComponent

        RemoveMaterialFromChildren(swRootComp)

    End Sub

    ''' <summary>
    ''' Recurses through subassemblies and adds a row for each part that is not suppressed. Only
    ''' material names are read, and nothing in the model is changed. Identical rows, from the same
    ''' part and material used twice, are rejected by the Unique column and dropped silently.
    ''' </summary>
    Sub RemoveMaterialFromChildren(ByVal swComponent As Component2)

        Dim vChildComp As Object
        Dim swChildComp As Component2
        Dim swModel As ModelDoc2
        Dim swPart As PartDoc
        vChildComp = swComponent.GetChildren
        If Not vChildComp Is Nothing Then
            For Each swChildComp In vChildComp
                If swChildComp.GetSuppression <> swComponentSuppressionState_e.swComponentSuppressed Then
                    swModel = swChildComp.GetModelDoc2
                    If swModel.GetType = swDocumentTypes_e.swDocASSEMBLY Then
                        ' Assemblies in assembly
                        RemoveMaterialFromChildren(swChildComp)
                    Else
                        swPart = swModel

                        Dim rowX As DataRow = Table1.NewRow
                        Try
                            ' The material comes from the configuration this component references.
                            ' For example, a row reads Steel  -  C:\p\A.SLDPRT.
                            rowX.Item(0) = swPart.GetMaterialPropertyName2(swChildComp.ReferencedConfiguration, "") & "  -  " & swChildComp.GetPathName
                            Table1.Rows.Add(rowX)
                        Catch ex As Exception
                        End Try

                    End If
                End If

            Next
        End If
    End Sub


    ''' <summary>
    ''' Saves an isometric, zoomed-to-fit JPG of the active assembly, then of every file listed in
    ''' Table1 by the tree walk. Each file is opened by extension and closed by path after saving.
    ''' The final message counts JPGs attempted and files not found.
    ''' </summary>
    Private Sub ÖnizlemeOluşturmaMontajAğacındanToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ÖnizlemeOluşturmaMontajAğacındanToolStripMenuItem.Click

        ' Çok önemli not; montaj içerisinde aşağıdakilerin çalışmaması için, part içindeki isimlendirmenin orjinal olması lazım ... :( 
        If MessageBox.Show("Bu işlem; montajın altındaki tüm parçaların parçaların görüntülerini" & vbCrLf & jpgYolu & "\ " &
                           "klasörüne jpg olarak oluşturur. Çekinmeden kullanılabilir." & vbCrLf & "İşlem uzun sürebilir! Devam edilsin mi?",
                           "İşleme Başlama Onayı", MessageBoxButtons.YesNo) = DialogResult.No Then Exit Sub


        Dim swTempModel As ModelDoc2

        Dim swAktifMontaj As ModelDoc2
        swAktifMontaj = swApp.ActiveDoc
        If swAktifMontaj Is Nothing Then
            MsgBox("Lütfen öncelikle montaj dosyası açın!", MsgBoxStyle.Critical, "Hata!")
            Return
        End If

        ' Tree Ağacını komple 
        Dim rootComponent As Component2
        rootComponent = swAktifMontaj.ConfigurationManager.ActiveConfiguration.GetRootComponent
        TraverseComponent(rootComponent, "")

        swTempModel = Nothing

        Dim sonucKayit As Integer = 0
        Dim dosyaAdetYok As Integer = 0

        Dim jpgDosyaYolu As String
        Dim dosyaYol As String

        Dim Errors As Long, Warnings As Long

        ' The assembly's own preview is saved first, from the document that is already open.
        jpgDosyaYolu = jpgYolu & "\" & FormGuncelle.BaseFilename(swAktifMontaj.GetPathName) & ".jpg"
        swAktifMontaj.ShowNamedView2("*Isometric", 7)
        swAktifMontaj.ViewZoomtofit2()
        swAktifMontaj.Extension.SaveAs(jpgDosyaYolu, swSaveAsVersion_e.swSaveAsCurrentVersion, 0, Nothing, Errors, Warnings)


        For Each row As DataRow In Table1.Rows
            dosyaYol = row("ResimYol")
            jpgDosyaYolu = jpgYolu & "\" & FormGuncelle.BaseFilename(dosyaYol) & ".jpg"

            If IO.File.Exists(dosyaYol) Then

                ' Select Case compares case-sensitively, so the upper- and lower-case extensions
                ' each need their own case. Mixed case such as SldPrt falls to Case Else.
                Select Case FormGuncelle.BaseFilenameExtension(dosyaYol)
                    Case "SLDPRT"
                        swTempModel = swApp.OpenDoc6(dosyaYol, swDocumentTypes_e.swDocPART, swOpenDocOptions_e.swOpenDocOptions_LoadModel, "", Errors, Warnings)
                    Case "sldprt"
                        ' Küçük harfl için kopyaladım. :(
                        swTempModel = swApp.OpenDoc6(dosyaYol, swDocumentTypes_e.swDocPART, swOpenDocOptions_e.swOpenDocOptions_LoadModel, "", Errors, Warnings)
                    Case "SLDASM"
                        swTempModel = swApp.OpenDoc6(dosyaYol, swDocumentTypes_e.swDocASSEMBLY, swOpenDocOptions_e.swOpenDocOptions_LoadModel, "", Errors, Warnings)
                    Case "sldasm"
                        ' Küçük harfl için kopyaladım. :(
                        swTempModel = swApp.OpenDoc6(dosyaYol, swDocumentTypes_e.swDocASSEMBLY, swOpenDocOptions_e.swOpenDocOptions_LoadModel, "", Errors, Warnings)
                    Case Else
                        ' Nothing was opened for this file, so no preview is saved for it.
                        MsgBox("Dosya uzantı hatası var: " & FormGuncelle.BaseFilenameExtension(dosyaYol))
                        Continue For
                End Select

                ' The model is made visible before the view commands so the saved image is
                ' rendered.
                swTempModel.Visible = True
                swTempModel.ShowNamedView2("*Isometric", 7)
                swTempModel.ViewZoomtofit2()

                swTempModel.Extension.SaveAs(jpgDosyaYolu, swSaveAsVersion_e.swSaveAsCurrentVersion, 0, Nothing, Errors, Warnings)

                ' Any error or warning is reported, but the file is still counted as done.
                If (Errors + Warnings) >= 1 Then
                    MsgBox("Hata! Önizleme Oluşturulamadı!")
                End If

                ' dosya yolu gönderimi yap HİÇBİR ZAMAN PARÇA ADI DEĞİL.
                swApp.CloseDoc(dosyaYol)
                sonucKayit = sonucKayit + 1
            Else
                dosyaAdetYok = dosyaAdetYok + 1
            End If
        Next
        MsgBox("İşlem tamam. " & vbCr &
               "Jpg Yapılan Dosya Sayısı: " & Str(sonucKayit) & vbCr &
               "Hata olanların Sayısı: " & Str(dosyaAdetYok) & vbCr &
               "Önizlemesi oluşturulan parçaların listesi açılacak...")
        ' Table1 is cleared for the next action.
        Table1.Clear()
    End Sub

    ' string wrapper
    Function wrapValue(value As [String], group As [String], separator As [String]) As [String]
        ' Quotes a value for CSV only when it contains the separator, doubling any quote
        ' characters inside. For example, a;b"c becomes "a;b""c". Values without the separator are
        ' returned unchanged even if they contain quotes or line breaks.
        If value.Contains(separator) Then
            If value.Contains(group) Then value = value.Replace(group, group + group)
            value = group & value & group
        End If
        Return value
    End Function


    ' DataTable to CSV
    Function ExportToCSV(ByVal dtable As DataTable, ByVal fileName As String) As Boolean

        ' Writes the column names, then every row, with each field followed by a semicolon, so
        ' every line ends with one. Any exception is logged to the console and the function
        ' returns False.
        Dim result As Boolean = True
        Try
            Dim sb As New StringBuilder()

            Dim separator As String = ";"
            Dim group As String = """"
            Dim newline As String = Environment.NewLine

            For Each column As DataColumn In dtable.Columns
                sb.Append(wrapValue(column.ColumnName, group, separator) & separator)
            Next
            sb.Append(newline)

            For Each row As DataRow In dtable.Rows
                For Each column As DataColumn In dtable.Columns
                    sb.Append(wrapValue(row(column).ToString(), group, separator) & separator)
                Next
                sb.Append(newline)
            Next

            ' This StreamWriter constructor overwrites an existing file and writes UTF-8.
            Using sw As New System.IO.StreamWriter(fileName)
                sw.Write(sb.ToString())
            End Using
        Catch ex As Exception
            Console.WriteLine(ex.Message & vbCrLf & ex.StackTrace)
            result = False

        End Try
        Return result
    End Function


    ''' <summary>
    ''' A console-only dump of the components in the FeatureManager tree, taken from the bottom
    ''' pane.
    ''' </summary>
    Private Sub BOMAktar2ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BOMAktar2ToolStripMenuItem.Click
        Console.WriteLine("İşleme başladı")
        Console.WriteLine("**************")

        Dim swModel As ModelDoc2
        Dim swTreeRootItem As TreeControlItem

        swModel = swApp.ActiveDoc

        'Get the root item of the FeatureManager design tree
        swTreeRootItem = swModel.FeatureManager.GetFeatureTreeRootItem2(swFeatMgrPane_e.swFeatMgrPaneBottom)

        'Expand the whole FeatureManager design tree
        expandThis = True

        'Traverse through the FeatureManager design tree
        If (swTreeRootItem IsNot Nothing) Then
            ' The depth starts at 0 for the root, and traverse_node changes it only around each
            ' child walk.
            Console.WriteLine(swTreeRootItem.Text)
            traverseLevel = 0
            traverse_node(swTreeRootItem)
        End If

        Console.WriteLine("**************")
        Console.WriteLine("Bitiş")
    End Sub

    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ' Description: traverses nodes in the FeatureManager design tree
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Sub traverse_node(ByVal node As TreeControlItem)

        ' Visits every node depth-first, but prints only component nodes. Each printed line gives
        ' the name, whether a model is loaded, the suppression and visibility state, and the
        ' referenced configuration. Feature nodes and other nodes are not printed, but their
        ' children are still walked, so nested components are reached.
        Dim swChildNode As TreeControlItem = Nothing
        Dim swObj As Object = Nothing
        Dim swComp As Component2
        Dim nType As Long
        Dim compName As String
        Dim outputStr As String = ""
        Dim outputIndent As String = ""
        Dim outputExtraInfo As String = ""
        Dim k As Integer
        Dim bWantNodeHere As Boolean
        Dim nVisible As Long
        Dim nSuppression As Long
        Dim nFixed As Long
        Dim compVisible As String = ""
        Dim compLoaded As String = ""
        Dim compConfig As String = ""

        bWantNodeHere = False

        nType = node.ObjectType
        swObj = node.Object

        Select Case nType
            Case swTreeControlItemType_e.swFeatMgrItem_Feature
                bWantNodeHere = False
            Case swTreeControlItemType_e.swFeatMgrItem_Component
                bWantNodeHere = True
                If Not swObj Is Nothing Then
                    swComp = swObj
                    compName = swComp.Name2
                    ' Empty names and empty configurations print as ??? so every line keeps the
                    ' same number of fields.
                    If compName = "" Then compName = "???"
                    nSuppression = swComp.GetSuppression
                    Select Case nSuppression
                        Case swComponentSuppressionState_e.swComponentFullyResolved
                            outputExtraInfo = "Resolved"
                        Case swComponentSuppressionState_e.swComponentLightweight
                            outputExtraInfo = "Lightweight"
                        Case swComponentSuppressionState_e.swComponentSuppressed
                            outputExtraInfo = "Suppressed"
                        Case Else
                    End Select
                    nVisible = swComp.Visible
                    Select Case nVisible
                        Case swComponentVisibilityState_e.swComponentHidden
                            compVisible = "Hidden"
                        Case swComponentVisibilityState_e.swComponentVisible
                            compVisible = "Visible"
                        Case Else
                    End Select
                    nFixed = swComp.IsFixed

                    If swComp.GetModelDoc2 Is Nothing Then
                        compLoaded = "NotLoaded"
                    Else
                        compLoaded = "Loaded"
                    End If

                    compConfig = swComp.ReferencedConfiguration
                    If compConfig = "" Then compConfig = "???"

                    outputStr = "[COMPONENT: " & compName & " " & compLoaded & " " & outputExtraInfo & " " & compVisible & " " & compConfig & "]"
                Else
                    outputStr = "[COMPONENT: object Null?!]"
                End If

            Case Else
                bWantNodeHere = False
                If Not (swObj Is Nothing) Then
                    outputStr = "[object type not handled]"
                Else
                    outputStr = "[object Null?!]"
                End If
        End Select

        'Add some spaces to the output before we write it
        For k = 1 To traverseLevel
            ' Two spaces per level. For example, depth 3 gives six spaces.
            outputIndent = outputIndent & "  "
        Next k

        'Write the node info to the console
        If bWantNodeHere = True Then Console.WriteLine(outputIndent & (node.Text) & " : " & outputStr)

        'Traverse children of this node
        traverseLevel = traverseLevel + 1
        ' The depth is raised once before the children and lowered after them, so all siblings
        ' print at the same indent.
        swChildNode = node.GetFirstChild
        Do While Not swChildNode Is Nothing
            traverse_node(swChildNode)
            swChildNode = swChildNode.GetNext
        Loop
        traverseLevel = traverseLevel - 1

    End Sub

    Private Sub HakkındaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles HakkındaToolStripMenuItem.Click

        Hakkinda.Dispose()
        Hakkinda.ShowDialog()

    End Sub


    ''' <summary>
    ''' Makes sure the INI file exists, copying the sample beside the executable and exiting if
    ''' neither is found. It then reads the six settings and rebuilds the database connection
    ''' string. In local mode it also copies the sample database the same way.
    ''' </summary>
    Private Sub AyarlariYukle()

        Try
            If IO.File.Exists(baslangicKlasor & "\dradaRia.ini") = False Then
                Dim yol As String = System.IO.Path.GetDirectoryName(Application.ExecutablePath) & "\dradaRiaOrnek.ini"

                If IO.File.Exists(yol) = True Then
                    ' Overwrite is False, and the copy runs only when the target is missing, so an
                    ' existing INI is never replaced.
                    System.IO.File.Copy(yol, baslangicKlasor & "\dradaRia.ini", False)
                Else
                    MsgBox("Ayar dosyası bulunamadı! Program sonlanıyor!...")
                    Environment.Exit(0)
                End If
            End If
        Catch ex As Exception
            MsgBox("Hata: " & ex.Message, MsgBoxStyle.OkOnly, "İni indirme Hatası!")
        End Try

        ' Decoding text file
        Dim options As New IniOptions()
        ' The file is read as UTF-8 so Turkish characters in paths survive.
        options.Encoding = System.Text.Encoding.UTF8
        Dim file = New IniFile(options)

        Try
            file.Load(baslangicKlasor & "\dradaRia.ini")
            ' A missing section or key throws, and the Catch ignores it silently. Keys read before
            ' the failure keep their new values and the rest stay as they were, so the order of
            ' these lines decides which settings survive.
            vtTuru = file.Sections("ayarlar").Keys("vtTuru").Value.ToString
            vtYolu = file.Sections("ayarlar").Keys("vtYolu").Value.ToString
            pdfYolu = file.Sections("ayarlar").Keys("pdfYolu").Value.ToString
            jpgYolu = file.Sections("ayarlar").Keys("jpgYolu").Value.ToString
            dxfYolu = file.Sections("ayarlar").Keys("dxfYolu").Value.ToString
            cizerler = file.Sections("ayarlar").Keys("cizerler").Value.ToString

            ToolStripStatusLabel1.Text = "VT: " & vtTuru
        Catch ex As Exception

        End Try
        ' The connection string is built again from the settings just read.
        vtBaglanti.ConnectionString = vtBaglantiVer()

        ' Local ise ve yoksa kopya yapıştır...
        If vtTuru = "Lokal" Then
            ' The sample database is copied only when vtTuru is exactly Lokal. With no INI value
            ' it stays empty and this step is skipped.
            Try
                If IO.File.Exists(baslangicKlasor & "\dradaRia.db") = False Then
                    Dim yol As String = System.IO.Path.GetDirectoryName(Application.ExecutablePath) & "\dradaRiaOrnek.db"

                    If IO.File.Exists(yol) = True Then
                        System.IO.File.Copy(yol, baslangicKlasor & "\dradaRia.db", False)
                    Else
                        MsgBox("Örnek DB dosyası bulunamadı! Program sonlanıyor!...")
                        Environment.Exit(0)
                    End If
                End If
            Catch ex As Exception
                MsgBox("Hata: " & ex.Message, MsgBoxStyle.OkOnly, "İni indirme Hatası!")
            End Try
        End If

    End Sub

    Private Sub AyarlarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AyarlarToolStripMenuItem.Click
        FormAyarlar.Dispose()
        FormAyarlar.ShowDialog()
    End Sub

    Private Sub YardımToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles YardımToolStripMenuItem.Click
        ' A relative path, resolved against the current working directory rather than the
        ' executable's folder.
        If System.IO.File.Exists("dradaRiaKullanımKlavuzu.pdf") = True Then
            System.Diagnostics.Process.Start("dradaRiaKullanımKlavuzu.pdf")
        Else
            MsgBox("İlgili yardım dosyası program klasörü içerisinde bulunamdı!", MsgBoxStyle.Critical, "Hata!")
        End If

    End Sub

    ''' <summary>
    ''' Counts every sheet-metal part instance in the active assembly in the sac_listesi table on
    ''' the second connection, one row per file path. Each listed part is then opened and exported
    ''' as a flat-pattern DXF named after its thickness, count and material. The export is retried
    ''' once on failure.
    ''' </summary>
    Private Sub MontajdanDWGDXFAlmaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MontajdanDWGDXFAlmaToolStripMenuItem.Click
        If MessageBox.Show("Aktif Montaj dosyası altındaki tüm SAC parçaların,  " &
                               dxfYolu & "\ klasörüne DWG çıktıları oluşturulacaktır. " &
                           "İşlem uzun sürebilir! Beklemeniz gerekir!" & vbCr & "Devam edilsin mi?",
                                      "İşleme Başlama Onayı",
                                      MessageBoxButtons.YesNo) = DialogResult.No Then Exit Sub

        ' 1) Aktif model Montajmı?
        Dim swModelDWG As AssemblyDoc
        Dim sonuc As Integer = 0
        Try
            swModelDWG = swApp.ActiveDoc
            ' Inside the Try: with no document open swModelDWG is Nothing, and the call below throws.
            ' Kiliti Aç !
            swModelDWG.ResolveAllLightWeightComponents(True)
        Catch ex As Exception
            MsgBox("Mutlaka bir montaj dosyası açık olmalıdır!")
            Exit Sub
        End Try


        ' False asks for components at every level, not only the top. Each instance is a separate
        ' element, so a part used three times appears three times.
        Dim myChildren As Object = swModelDWG.GetComponents(False)
        Dim k As Integer, bodyFeat As Feature
        Dim swComp As Component2

        Dim swBody2 As SolidWorks.Interop.sldworks.IBody2 = Nothing
        Dim bodyObj As Object = Nothing

        Dim dwgAdres As String
        Dim stokAdi As String
        Dim Errors, Warnings As Long

        ' The same twelve-value array is passed to every ExportToDWG2 call in this file.
        Dim myCopyMatrix As Object = New Double() {0, 0, 0, 1, 0, 0, 0, 1, 0, 0, 0, 1}


        ' VT bağlantısı yap
        Dim sqlKomut As String
        If vtAcSanal() = False Then
            MsgBox("Sanal VT bağlantısı yok!", MsgBoxStyle.Critical, "HATA!")
            Exit Sub
        End If

        ' Dropping and recreating the table every run makes the counts start from zero.
        sqlKomut = "DROP TABLE IF EXISTS sac_listesi;"
        Dim Komut = New Odbc.OdbcCommand(sqlKomut, vtBaglantiSanal)

        Komut.ExecuteNonQuery()

        Komut.CommandText = "CREATE TABLE IF NOT EXISTS sac_listesi 
                    (resim_ad TEXT Not NULL UNIQUE PRIMARY KEY, 
                     stok_adet INTEGER Not NULL DEFAULT 0,
                     kalinlik NUMERIC Not NULL DEFAULT 0);"

        Komut.ExecuteNonQuery()

        ' Önce hepsini sil
        Komut.CommandText = "DELETE FROM sac_listesi;"
        Komut.ExecuteNonQuery()

        '3) Döngüyle içindeki sac parçaları Sqlite'a yaz. Aynı isimli varsa adeti 1 artır.
        Dim kalinlikMM As Double

        For k = 0 To UBound(myChildren)
            Try
                ' The cast and the body lookup share one Try, so a component without a readable
                ' body is reported and skipped.
                swComp = CType(myChildren(k), SolidWorks.Interop.sldworks.Component2)
                ' Assemblies have no bodies of their own and are skipped, whatever the case of the extension.
                If FormGuncelle.Filename(swComp.GetPathName).ToUpper.Contains(".SLDASM") Then Continue For ' Montajda Body çıkmıyor.

                ' Çok sorunlu burası bir takım processlere bile geçmiyor bu işlem.
                swBody2 = CType(CType(swComp.GetBodies3(swBodyType_e.swSolidBody, bodyObj), System.Array).GetValue(0), SolidWorks.Interop.sldworks.IBody2)
            Catch ex As Exception
                ' The path of the failing component is shown with the error.
                MsgBox(ex.ToString & swComp.GetPathName)
                ' A component without a readable body (a suppressed part, say) is not tested with
                ' the body of the one before it.
                Continue For
            End Try


            ' Only the first solid body is tested for sheet metal.
            If swBody2.IsSheetMetal = True Then
                Try
                    ' The features are walked from the component itself until a SheetMetal feature
                    ' is found.
                    bodyFeat = swComp.FirstFeature
                Catch ex As Exception
                    MsgBox(ex.ToString & " Hata****")
                End Try


                While Not bodyFeat Is Nothing
                    If bodyFeat.GetTypeName = "SheetMetal" Then
                        ' Thickness comes in metres and is multiplied by 1000 for millimetres, so
                        ' 0.002 becomes 2.
                        kalinlikMM = CType(bodyFeat.GetDefinition, SheetMetalFeatureData).Thickness * 1000
                        Exit While
                    End If
                    bodyFeat = bodyFeat.GetNextFeature
                End While

                ' The first instance of a path inserts a count of 1 and each later instance adds
                ' 1. The thickness from the first insert is kept.
                Komut.CommandText = "INSERT INTO sac_listesi(resim_ad, stok_adet, kalinlik) VALUES(?, 1, ?)  ON CONFLICT(resim_ad) DO UPDATE SET stok_adet=stok_adet+1 ;"
                Komut.Parameters.Clear()
                Komut.Parameters.AddWithValue("resim_ad", swComp.GetPathName)
                Komut.Parameters.AddWithValue("kalinlik", kalinlikMM)
                Komut.ExecuteNonQuery()
            End If
        Next

        ' 4) Memory deki tüm sac parçalar açılacak, Tek tek şimdi.. DWG çıktıları verilip kapatılacak.
        ' Şu anda sonuc hala 0.
        Dim swModelTempDXF As SolidWorks.Interop.sldworks.PartDoc
        Komut.CommandText = "SELECT resim_ad, stok_adet, kalinlik FROM sac_listesi;"
        Komut.Parameters.Clear()
        Dim Okuyucu As Odbc.OdbcDataReader = Komut.ExecuteReader()

        Dim dxfYazildi As Boolean
        Dim hammaddeAdi, hammaddeOz As String
        hammaddeAdi = ""
        hammaddeOz = ""

        Dim stokAdedi As Integer
        Dim kalinlik As Double
        While Okuyucu.Read

            ' The count is read as Double and stored in an Integer. It only ever holds whole
            ' numbers.
            stokAdedi = Okuyucu.GetDouble(1)
            kalinlik = Okuyucu.GetDouble(2)

            swModelTempDXF = swApp.OpenDoc6(Okuyucu.GetString(0), swDocumentTypes_e.swDocPART, swOpenDocOptions_e.swOpenDocOptions_LoadModel, "", Errors, Warnings)
            ' Cast to Object so Extension is reached late-bound from the PartDoc. The resolved
            ' value of HammaddeAd lands in hammaddeOz.
            CType(CType(swModelTempDXF, Object).Extension.CustomPropertyManager(""), CustomPropertyManager).Get2("HammaddeAd", hammaddeAdi, hammaddeOz)
            stokAdi = hammaddeOz
            ' Slashes would act as folder separators in the file name, so they are removed. For
            ' example, S235/2 becomes S2352.
            stokAdi = stokAdi.Replace("/", "").Replace("\", "")

            ' For example, dxfYolu D:\dxf, a part base name P1, thickness 2, count 3 and material
            ' S235 give D:\dxf\P1_2MM_3ADET_S235.dxf. A fractional thickness is formatted with the
            ' current culture's decimal separator.
            dwgAdres = dxfYolu & "\" & FormGuncelle.BaseFilename(Okuyucu.GetString(0)) & "_" & kalinlik & "MM_" & stokAdedi & "ADET_" & stokAdi & ".dxf"

            ' Exports the flat pattern with the flat-pattern, bend-line and sketch flags. A False
            ' result triggers one retry with the same arguments, and success on either attempt is
            ' counted.
            dxfYazildi = swModelTempDXF.ExportToDWG2(dwgAdres, Okuyucu.GetString(0), swExportToDWG_e.swExportToDWG_ExportSheetMetal, True, myCopyMatrix, False, False, SheetMetalOptions_e.ExportFlatPatternGeometry Or SheetMetalOptions_e.ExportBendLines Or SheetMetalOptions_e.IncludeSketches, Nothing)
            ' Hata olduğunda tekrar dene.
            If dxfYazildi = False Then
                If swModelTempDXF.ExportToDWG2(dwgAdres, Okuyucu.GetString(0), swExportToDWG_e.swExportToDWG_ExportSheetMetal, True, myCopyMatrix, False, False, SheetMetalOptions_e.ExportFlatPatternGeometry Or SheetMetalOptions_e.ExportBendLines Or SheetMetalOptions_e.IncludeSketches, Nothing) = True Then
                    sonuc = sonuc + 1
                Else
                    MsgBox(dwgAdres & " oluşturulamadı!")
                End If
            Else
                sonuc = sonuc + 1
            End If

            ' Each part is closed by path, whether or not it exported.
            swApp.CloseDoc(Okuyucu.GetString(0))
        End While
        Okuyucu.Close()
        Komut.Dispose()

        MsgBox("İşlem tamam :)" & vbCr & vbCr & "Toplam: " & sonuc & " adet çıktı oluşturulmuştur.")

    End Sub

    Private Sub LisansBilgisiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LisansBilgisiToolStripMenuItem.Click
        ' Shows the remaining license text returned by kalanLisans.
        MsgBox("Kalan lisansınız: " & kalanLisans(), vbInformation, "Lisans Bilgisi")
    End Sub

    ''' <summary>
    ''' Scans the chosen folder's top level for parts, skipping temporary ~ names. Each part that
    ''' has a SheetMetal feature gets a DXF named after its cut-list thickness and material.
    ''' SolidWorks is hidden during the run.
    ''' </summary>
    Private Sub KalsörİçindenDWGDXFAlmaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles KalsörİçindenDWGDXFAlmaToolStripMenuItem.Click

        fbd.Description = "İçindeki tüm sac parçalardan DXF/DWG alınacak klasörü seçin..."
        fbd.SelectedPath = "R:\"

        If fbd.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            Dim FileList As String() = System.IO.Directory.GetFiles(fbd.SelectedPath, "*.SLDPRT", System.IO.SearchOption.TopDirectoryOnly)


            Dim swModel As ModelDoc2
            Dim swFeature As Feature
            Dim kalinlikMM As String
            Dim Errors As Long, Warnings As Long
            Dim swCustPropMgr As CustomPropertyManager
            Dim hammaddeAd, hammaddeOz, hammaddeAdi, hammaddeOzi As String
            Dim dwgAdres As String
            Dim sonuc As Integer = 0

            swFeature = Nothing
            hammaddeAd = ""
            ' -1 marks a thickness that was never found. If no CutListFolder exists, -1 stays in
            ' the file name.
            kalinlikMM = "-1"
            Dim myCopyMatrix As Object = New Double() {0, 0, 0, 1, 0, 0, 0, 1, 0, 0, 0, 1}

            hammaddeAdi = ""
            hammaddeOzi = ""
            swApp.Visible = False
            For Each sFile As String In FileList
                If sFile.Contains("~") = False Then
                    Try
                        swModel = swApp.OpenDoc6(sFile, swDocumentTypes_e.swDocPART, swOpenDocOptions_e.swOpenDocOptions_LoadModel, "", Errors, Warnings)

                        swFeature = swModel.FirstFeature
                        Dim sheetMetalFound As Boolean = False

                        While Not swFeature Is Nothing
                            If swFeature.GetTypeName = "SheetMetal" Then
                                sheetMetalFound = True
                                Exit While
                            End If
                            swFeature = swFeature.GetNextFeature
                        End While

                        If sheetMetalFound Then

                            swFeature = swModel.FirstFeature
                            While Not swFeature Is Nothing
                                kalinlikMM = "-1"
                                If swFeature.GetTypeName2 = "CutListFolder" Then
                                    swCustPropMgr = swFeature.CustomPropertyManager
                                    ' The English property name is tried first and the Turkish one
                                    ' second. If both are empty the thickness becomes 0, and the
                                    ' walk stops at the first cut-list folder either way.
                                    swCustPropMgr.Get2("Sheet Metal Thickness", hammaddeAd, kalinlikMM)

                                    If kalinlikMM = "" Then
                                        swCustPropMgr.Get2("Sac Levha Kalınlığı", hammaddeAd, kalinlikMM)
                                    End If

                                    If kalinlikMM <> "" Then
                                        Exit While
                                    Else
                                        kalinlikMM = "0"
                                        Exit While
                                    End If
                                End If
                                swFeature = swFeature.GetNextFeature
                            End While

                            ' HAMMADDE KODU ÜZERİNDEN DXF AL.
                            swModel.Extension.CustomPropertyManager("").Get2("HammaddeAd", hammaddeAdi, hammaddeOzi)
                            hammaddeOz = hammaddeOzi
                            hammaddeOz = hammaddeOz.Replace("/", "").Replace("\", "")

                            ' For example, base name P2, thickness 2 and material S235 give P2_2
                            ' MM_S235.dxf. This name has a space before MM and no count, unlike
                            ' the assembly export.
                            dwgAdres = dxfYolu & "\" & FormGuncelle.BaseFilename(swModel.GetPathName) & "_" & kalinlikMM & " MM_" & hammaddeOz & ".dxf"

                            ' ExportToDWG2 belongs to PartDoc, so the ModelDoc2 is cast to Object
                            ' and the call is made late-bound. A failure triggers one retry.
                            If CType(swModel, Object).ExportToDWG2(dwgAdres, swModel.GetPathName, swExportToDWG_e.swExportToDWG_ExportSheetMetal, True, myCopyMatrix, False, False, SheetMetalOptions_e.ExportFlatPatternGeometry Or SheetMetalOptions_e.ExportBendLines Or SheetMetalOptions_e.IncludeSketches, Nothing) = True Then
                                sonuc = sonuc + 1
                            Else
                                ' Hata olduğunda tekrar dene.
                                If CType(swModel, Object).ExportToDWG2(dwgAdres, swModel.GetPathName, swExportToDWG_e.swExportToDWG_ExportSheetMetal, True, myCopyMatrix, False, False, SheetMetalOptions_e.ExportFlatPatternGeometry Or SheetMetalOptions_e.ExportBendLines Or SheetMetalOptions_e.IncludeSketches, Nothing) = True Then
                                    sonuc = sonuc + 1
                                Else
                                    MsgBox(dwgAdres & " oluşturulamadı!")
                                End If
                            End If

                        End If


                        ' Parts without sheet metal are also opened and closed here.
                        swApp.CloseDoc(sFile)
                    Catch
                        MsgBox(sFile & " Dosyasınız kaydederken hata oluştu! Muhtemelen dosya zaten açık?!")
                    End Try
                End If
            Next
            ' SolidWorks is shown again after the loop. An exception that escapes the per-file Try
            ' would skip this line.
            swApp.Visible = True

            MsgBox("İşlem tamamlandı. " & sonuc & " adet DWG/DXF çıktı oluşturuldu!", MsgBoxStyle.Information, "Sonuç Bilgisi")

        End If

    End Sub

    Private Sub ÜrünAğacıGörüntülemeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ÜrünAğacıGörüntülemeToolStripMenuItem.Click
        FormUrunAgacGoruntuleme.Dispose()
        FormUrunAgacGoruntuleme.ShowDialog()
    End Sub

    Private Sub İhtiyaçListesiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles İhtiyaçListesiToolStripMenuItem.Click
        FormIhtiyacListesi.Dispose()
        FormIhtiyacListesi.ShowDialog()
    End Sub

    Private Sub StokKartıOluşturmaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles StokKartıOluşturmaToolStripMenuItem.Click
        FormStokKartOlusturma.Dispose()
        FormStokKartOlusturma.ShowDialog()
    End Sub

    Private Sub StokBirimleriGirişiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles StokBirimleriGirişiToolStripMenuItem.Click
        FormIkinciBirimGiris.Dispose()
        FormIkinciBirimGiris.ShowDialog()
    End Sub

    Private Sub SWBilgisiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SWBilgisiToolStripMenuItem.Click
        Dim sSPRev As String
        Dim sRevNum As String
        Dim sBuildNum As String
        Dim sUpdateNum As String


        ' The three out strings are filled by the call. An empty update number is shown as Henüz
        ' Yok!.
        swApp.GetBuildNumbers2(sRevNum, sBuildNum, sUpdateNum)
        If sUpdateNum = "" Then sUpdateNum = "Henüz Yok!"

        sSPRev = swApp.RevisionNumber()
        MsgBox("SOLIDWORKS Versiyon = " & sSPRev & vbCr &
               "SOLIDWORKS Revizyon Numarası: " & sRevNum & vbCr &
               "SOLIDWORKS Derleme Numarası: " & sBuildNum & vbCr &
               "SOLIDWORKS Güncelleme Numarası: " & sUpdateNum, MsgBoxStyle.Information, "SW Bilgisi")
    End Sub

    Private Sub AtölyeGirişToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AtölyeGirişToolStripMenuItem.Click
        FormAtolyeGiris.Dispose()
        FormAtolyeGiris.ShowDialog()
    End Sub

    Private Sub OperasyonGirişToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OperasyonGirişToolStripMenuItem.Click
        FormTezgahGiris.Dispose()
        FormTezgahGiris.ShowDialog()
    End Sub

    Private Sub Form1_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        If MessageBox.Show("dradaRia programı kapatılacaktır?" & vbCrLf & "Devam edilsin mi?",
                       "Çıkış Onayı",
                       MessageBoxButtons.YesNo) = DialogResult.No Then
            ' Cancelling here stops the close, so Form1_Closed does not run and the connections
            ' stay open.
            e.Cancel = True
        End If

    End Sub

    ''' <summary>
    ''' Exports the active assembly's drawing to PDF and replaces the assembly's tables with a BOM
    ''' from the template. It then exports each BOM row's drawing once and merges the assembly PDF
    ''' and the row PDFs, in table order, into one file that is opened at the end. Problems are
    ''' collected in hataListesi and shown after the merge.
    ''' </summary>
    Private Sub MontajıPDFYapToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MontajıPDFYapToolStripMenuItem.Click

        Dim swAktifMontaj As ModelDoc2

        If MessageBox.Show("Bu işlem; montajın altındaki tüm parçaların resimlerini" & vbCrLf &
                   pdfYolu & "\" & " klasöründe Montaj Ağacı şeklinde pdf olarak oluşturur." &
                   " Çekinmeden kullanılabilir." & vbCrLf & "İşlem uzun sürebilir! Devam edilsin mi?",
                   "İşleme Başlama Onayı", MessageBoxButtons.YesNo) = DialogResult.No Then Exit Sub


        swAktifMontaj = swApp.ActiveDoc
        If swAktifMontaj Is Nothing OrElse swAktifMontaj.GetType <> swDocumentTypes_e.swDocASSEMBLY Then
            MsgBox("Montaj dosyası açık olmalıdır! İşlem sonlanıyor.", MsgBoxStyle.Critical, "Hata!")
            Exit Sub
        End If

        Dim pdfDosyaYol, pdfDosyaYol2 As String
        pdfDosyaYol = pdfYolu & "\" & FormGuncelle.BaseFilename(swAktifMontaj.GetPathName) & ".pdf"
        pdfDosyaYol2 = pdfYolu & "\" & "Genel Montaj (" & FormGuncelle.BaseFilename(swAktifMontaj.GetPathName) & ").pdf"


        ' Kilitli olmasın, açılsın. Ama resmin öyle olmamasını sağla.
        ' Checked before anything is written, so a locked target (the assembly's PDF, or the
        ' merged one that the last run opened) stops the run before any export.
        For Each hedef As String In {pdfDosyaYol, pdfDosyaYol2}
            ' Both the per-assembly PDF and the merged PDF are checked before anything is written.
            If dosyaKilitliMi(hedef) Then
                MsgBox(hedef & " dosyası açık veya kilitli! Kapatarak yeniden deneyin.", MsgBoxStyle.Critical, "Hata!")
                Exit Sub
            End If
        Next

        ' Hataları yükleyeceğiz.
        Dim hataListesi As String = ""

        Dim sonucYazar As Boolean
        ' The assembly's drawing is expected beside it under the same name. For example,
        ' C:\p\M.SLDASM gives C:\p\M.SLDDRW.
        Dim resimDosyaYol As String = System.IO.Path.ChangeExtension(swAktifMontaj.GetPathName, "SLDDRW")
        Dim swResimDosya As ModelDoc2
        Dim Errors As Long, Warnings As Long
        Dim swExportPDFData As ExportPdfData

        swExportPDFData = swApp.GetExportFileData(swExportDataFileType_e.swExportPdfData)
        swExportPDFData.ViewPdfAfterSaving = False

        Try
            swResimDosya = swApp.OpenDoc6(resimDosyaYol, swDocumentTypes_e.swDocDRAWING, swOpenDocOptions_e.swOpenDocOptions_LoadModel, "", Errors, Warnings)
            Console.WriteLine("Açılan resim: " & resimDosyaYol)
            If Not swResimDosya Is Nothing Then

                ' The drawing is saved first if it changed, so the PDF and the file on disk match.
                If swResimDosya.GetSaveFlag = True Then
                    swResimDosya.Save3(swSaveAsOptions_e.swSaveAsOptions_Silent, Errors, Warnings)
                End If

                swResimDosya.Extension.SaveAs(pdfDosyaYol, swSaveAsVersion_e.swSaveAsCurrentVersion, swSaveAsOptions_e.swSaveAsOptions_Silent, swExportPDFData, Errors, Warnings)

                ' dosya yolu gönderimi yap HİÇBİR ZAMAN PARÇA ADI DEĞİL.
                swApp.CloseDoc(swResimDosya.GetPathName)

            Else
                hataListesi = hataListesi & resimDosyaYol & " Ana montaj Dosyası Açılamadı. Oluşturmanız gerek!" & vbCr
            End If

        Catch ex As Exception
            hataListesi = hataListesi & resimDosyaYol & " Ana montaj Dosyası Açılamadı. Oluşturmanız gerek!" & vbCr

        End Try

        ' Earlier tables are removed so the new BOM is the one whose rows are read below.
        If tumTablolariSil(swAktifMontaj) = False Then
            MsgBox("Önceki tablolar silinemedi!", MsgBoxStyle.Critical, "Hata!")
            Exit Sub
        End If

        ' BOM tablosunda yeni bir model ile ekle.. Çünkü tüm montajı dahil etmiyor parçaları da
        If IO.File.Exists(tablolKlasor & "\PdfYapmaTablosu-6.sldbomtbt") = False Then
            MsgBox(tablolKlasor & "\PdfYapmaTablosu-6.sldbomtbt dosyası bulunamdı!", MsgBoxStyle.Critical, "Hata!")
            Exit Sub
        End If

        ' Tablo Ekle Şimdi
        Dim swBomTableAnnotation As BomTableAnnotation
        swBomTableAnnotation = tabloEkle(swAktifMontaj, tablolKlasor & "\PdfYapmaTablosu-6.sldbomtbt", 3, 2)
        If swBomTableAnnotation Is Nothing Then
            MsgBox("BOM Tablosu oluşturulamadı!", MsgBoxStyle.Critical, "Hata!")
            Exit Sub
        End If

        ' bir tablere bak. İçine dolsun.
        Dim swTableAnnotation As TableAnnotation
        ' Only the first annotation of the new BOM feature is read.
        swTableAnnotation = swBomTableAnnotation.BomFeature.GetTableAnnotations(0)

        ' A count of 1 means only the header row is present.
        If swTableAnnotation.RowCount < 2 Then
            MsgBox("BOM Tablosunda kayıt yok! Lütfen kontrol edin!", MsgBoxStyle.Critical, "Hata!")
            Exit Sub
        End If


        ' Verileri çek
        ' Veritoplama
        Dim stokAdi, dosyaKlasoru, dosyaIsmi, toplamDosyaYolu, pdfParcaYol As String
        Dim j As Long
        Dim pdfDosyaListesi As New List(Of String)

        For j = 1 To swTableAnnotation.RowCount - 1
            ' Column 0 labels the row for messages, column 2 is the folder and column 3 the file
            ' name. The folder is joined directly, so it must end with a separator. For example,
            ' C:\p\ and A give C:\p\A.SLDDRW.
            stokAdi = swTableAnnotation.Text(j, 0).Trim
            dosyaKlasoru = swTableAnnotation.Text(j, 2).Trim
            dosyaIsmi = swTableAnnotation.Text(j, 3).Trim

            ' Dosya yolu veya dosya adı yoksa bu satırı atla.
            If dosyaKlasoru = "" Or dosyaIsmi = "" Then
                hataListesi = hataListesi & stokAdi & " Numaralı satırda Dosya yolu veya Dosya Adı eksik!" & vbCr
                Continue For
            End If

            ' The full drawing path is also the key for the duplicate check.
            toplamDosyaYolu = dosyaKlasoru & dosyaIsmi & ".SLDDRW"

            ' Dosya listesinde var ise alma, yoksa ekle ve al
            ' varsa geç.
            If pdfDosyaListesi.Contains(toplamDosyaYolu) Then Continue For

            ' Yoksa ve Dosyamız varsa ekle ve pdf al.
            If IO.File.Exists(toplamDosyaYolu) = False Then
                ' Dosya yok.

                hataListesi = hataListesi & toplamDosyaYolu & " Dosyası henüz oluşturulmamış!" & vbCr
                ' Missing drawings are listed too, so each one is reported only once.
                pdfDosyaListesi.Add(toplamDosyaYolu)
            Else
                ' Dosya var, pdf al, ekle.
                Try
                    swResimDosya = swApp.OpenDoc6(toplamDosyaYolu, swDocumentTypes_e.swDocDRAWING, swOpenDocOptions_e.swOpenDocOptions_LoadModel, "", Errors, Warnings)
                    If swResimDosya.GetSaveFlag = True Then
                        swResimDosya.Save3(swSaveAsOptions_e.swSaveAsOptions_Silent, Errors, Warnings)
                    End If

                    sonucYazar = swResimDosya.Extension.SaveAs(pdfYolu & "\" & dosyaIsmi & ".pdf", swSaveAsVersion_e.swSaveAsCurrentVersion, swSaveAsOptions_e.swSaveAsOptions_Silent, swExportPDFData, Errors, Warnings)

                    ' Only a successful export is recorded. A failed drawing is tried again if a
                    ' later row names the same path.
                    If sonucYazar Then pdfDosyaListesi.Add(toplamDosyaYolu)
                    swApp.CloseDoc(toplamDosyaYolu)
                Catch ex As Exception
                    hataListesi = hataListesi & toplamDosyaYolu & " Dosyası Açılamadı veya Kaydedilemedi!" & vbCr

                End Try
            End If
        Next

        ' The list is reused. The first pass only avoided duplicate exports, and the second builds
        ' the merge order.
        pdfDosyaListesi.Clear()

        ' ve en son ismi montaj olsun
        If IO.File.Exists(pdfDosyaYol) Then pdfDosyaListesi.Add(pdfDosyaYol)

        ' tablo bir için ekleyeceğiz pdf dosyalarını
        For j = 1 To swTableAnnotation.RowCount - 1

            ' This pass adds a PDF per row without checking for duplicates, so a drawing named on
            ' several rows appears that many times in the merged file. Any PDF already in pdfYolu
            ' is used, even one left from an earlier run.
            stokAdi = swTableAnnotation.Text(j, 0).Trim
            dosyaIsmi = swTableAnnotation.Text(j, 3).Trim

            pdfParcaYol = pdfYolu & "\" & dosyaIsmi & ".pdf"

            If IO.File.Exists(pdfParcaYol) = False Then
                hataListesi = hataListesi & pdfParcaYol & " Dosyasına ulaşılamadı! Monaj PDF'si eksik olarak üretilecek!" & vbCr
            Else
                pdfDosyaListesi.Add(pdfParcaYol)
            End If
        Next

        Dim dizi As String()
        Dim index As Integer = 0
        ' The list is copied into an array because MergePdfFiles takes one.
        For Each str As String In pdfDosyaListesi
            ReDim Preserve dizi(index)
            dizi(index) = str
            index += 1
        Next
        pdfDosyaListesi.Clear()

        ' The merged file is opened only when MergePdfFiles reports success.
        If MergePdfFiles(dizi, pdfDosyaYol2) Then
            MsgBox("İşlem tamam! Oluşturulan dosya açılacak...", MsgBoxStyle.Information, "İşlem Tamam:)")
            DosyaAc(pdfDosyaYol2)
        Else
            MsgBox("Katalog birleştirilemedi!", MsgBoxStyle.Information, "Hata!")
        End If

        ' Collected problems are shown after the merge result, whatever that result was.
        If hataListesi <> "" Then
            MsgBox(hataListesi, MsgBoxStyle.Information, "Hata!")
        End If
        pdfDosyaListesi.Clear()

    End Sub

    Private Sub YenidenİsimlendirmeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles YenidenİsimlendirmeToolStripMenuItem.Click

        FormYeniIsimVerme.Dispose()
        FormYeniIsimVerme.ShowDialog()

    End Sub


End Class
