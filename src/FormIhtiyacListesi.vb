''' <summary>
''' The form lets the user pick a semi-finished product (stok_tip YARIMAMÜL) from a filterable stock
''' grid, builds its material needs list in the ihtiyac_listesi table, and shows that table in a
''' second grid. The build button empties the table and adds the product's own operations. It then
''' walks the product's recipe lines, and listeyeEkle upserts each line, adds that item's operations
''' and recurses into the item's own recipe, so nested sub-assemblies add their needs too.
''' Raw-material quantities go through anaStokBirimindekiMiktariVer before being scaled by the
''' parent quantity. Every step uses the shared PgConnect.vtBaglanti connection, and ON
''' CONFLICT(stok_kod) upserts keep one row per code with summed quantities.
''' </summary>
Public Class FormIhtiyacListesi

    Private Sub FormIhtiyacListesi_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim x As Integer
        Dim y As Integer

        Dim activeScreen As Screen
        ' The screen is chosen from the form's position before it is moved, and the form is then
        ' placed in the bottom-right corner of that screen's working area (the taskbar is
        ' excluded); e.g. right 1920 and width 800 give x = 1120.
        activeScreen = Screen.FromPoint(Me.Location)

        x = activeScreen.WorkingArea.Right - Me.Width
        y = activeScreen.WorkingArea.Bottom - Me.Height

        Me.StartPosition = FormStartPosition.Manual
        Me.Location = New Point(x, y)

        ' With no connection the grid stays empty and the form stays open; nothing retries.
        If Not PgConnect.vtAc() Then
            MsgBox("VT bağlantısı yok!", vbCritical, "HATA!")
            Exit Sub
        End If

        ' Only semi-finished products are offered; anahtar_kelime is loaded so the "+" filter in
        ' TextBoxKriter_TextChanged can search it.
        Dim SQL As String = "SELECT stok_kod, stok_ad, dosya_yol, anahtar_kelime FROM stok_kart WHERE stok_tip = 'YARIMAMÜL' ORDER BY stok_kod;"
        Dim KomutSource As New Odbc.OdbcCommand(SQL, PgConnect.vtBaglanti)
        Dim DataAdapter As New Odbc.OdbcDataAdapter
        DataAdapter.SelectCommand = KomutSource
        KomutSource.CommandTimeout = 30

        ' The "StokArama" table filled here is also the unfiltered source that
        ' TextBoxKriter_TextChanged rebinds to and builds its DataView from.
        DataSet1.Clear()
        DataAdapter.Fill(DataSet1, "StokArama")

        With DataGridView1
            .AutoGenerateColumns = True
            .DataSource = DataSet1
            .DataMember = "StokArama"
        End With
        DataGridView1.Refresh()
        PgConnect.KolonlariAyarla(DataGridView1)

        ' The form is shown and pending messages are processed inside Load so that the text box is
        ' visible and can take focus.
        Me.Show()
        Application.DoEvents()
        TextBoxKriter.Focus()

        ToolTip1.SetToolTip(TextBoxKriter, "İsme göre arama için *" & Chr(13) & "Anahtar Kelimeye göre arama için +")
    End Sub

    Private Sub ButtonIhtiyacCikar_Click(sender As Object, e As EventArgs) Handles ButtonIhtiyacCikar.Click
        ' adet is a Decimal from the NumericUpDown and is later multiplied into Double quantities.
        Dim adet As Decimal = NumericUpDown1.Value
        ' A row must be selected in DataGridView1 (a filter that matches nothing leaves none).
        If DataGridView1.SelectedRows.Count < 1 Then MsgBox("Bir seçim yapmalısınız!", vbCritical, "HATA!") : Exit Sub
        Dim receteStokKod As Object = DataGridView1.SelectedRows(0).Cells("stok_kod").Value

        If MessageBox.Show(receteStokKod & " Stok kodundan " & adet & " adet üretilmesi için gerekli malzeme ihtiyaç listesi oluşturulacaktır." & Chr(13) & "Devam edilsin mi?", "İşleme Başlama Onayı", MessageBoxButtons.YesNo) = DialogResult.No Then
            Exit Sub
        End If

        If Not PgConnect.vtAc() Then
            MsgBox("VT bağlantısı yok!", vbCritical, "HATA!")
            Exit Sub
        End If

        Dim SQL As String
        ' The whole table is emptied on each run, so the list holds only the last product built
        ' and the upserts below start from zero when they sum.
        SQL = "DELETE FROM ihtiyac_listesi;"

        Dim Komut As New Odbc.OdbcCommand(SQL, PgConnect.vtBaglanti)
        Komut.ExecuteNonQuery()

        ' The selected product itself gets no row; only its operations (scaled by adet) and its
        ' components are listed.
        listeyeOperasyonEkle(receteStokKod, adet)

        SQL = "SELECT  recete_detay.stok_kod, 
                            recete_detay.recete_birim, 
                            recete_detay.recete_miktar,
                            stok_kart.stok_birim,
                            stok_kart.stok_tip,
                            stok_kart.stok_ad
                        FROM recete_detay
                        LEFT JOIN stok_kart ON stok_kart.stok_kod = recete_detay.stok_kod    
                        WHERE recete_detay.recete_kod = ? ORDER BY recete_detay.stok_kod;"

        Komut.CommandText = SQL
        ' DELETE added no parameters, so this is the only binding; ODBC binds "?" by position, in
        ' the order of AddWithValue.
        Komut.Parameters.AddWithValue("recete_kod", receteStokKod)
        Dim Okuyucu As Odbc.OdbcDataReader = Komut.ExecuteReader
        Dim stokKodu, stokAd, receteBirim, anaStokBirim, stokTip As String
        Dim receteMiktar, anaStokBirimMiktar As Double

        While Okuyucu.Read

            ' With the LEFT JOIN, a recipe line without a stok_kart row gives NULL in columns 3 to
            ' 5; the line is listed with an empty unit, type and name.
            stokKodu = Okuyucu.GetString(0)
            receteBirim = Okuyucu.GetString(1)
            receteMiktar = Okuyucu.GetDouble(2)
            anaStokBirim = If(Okuyucu.IsDBNull(3), "", Okuyucu.GetString(3))
            stokTip = If(Okuyucu.IsDBNull(4), "", Okuyucu.GetString(4))
            stokAd = If(Okuyucu.IsDBNull(5), "", Okuyucu.GetString(5))

            ' Only HAMMADDE lines are converted to the main stock unit; other types take the
            ' recipe quantity as it is.
            If stokTip = "HAMMADDE" Then
                anaStokBirimMiktar = anaStokBirimindekiMiktariVer(stokKodu, receteBirim, anaStokBirim, receteMiktar)
            Else
                anaStokBirimMiktar = receteMiktar
            End If

            ' For example, 500 gram per unit with katsayi 0.001 gives 0.5, and with adet 4 this
            ' becomes 2.
            anaStokBirimMiktar = anaStokBirimMiktar * adet
            ' listeyeEkle also recurses into this component's own recipe, using this total as its
            ' multiplier.
            listeyeEkle(stokKodu, stokAd, anaStokBirimMiktar, anaStokBirim, stokTip)

        End While

        Okuyucu.Close()

        IhtiyacListesiniGoster("TAMAMI")

    End Sub

    ''' <summary>
    ''' For each operasyon_detay row of the product's operations it upserts two rows: the
    ''' workstation code with minutes and the shared AdamDakika labour row. Both are scaled by
    ''' gelenMiktar, so repeated workstations and all labour accumulate.
    ''' </summary>
    Private Function listeyeOperasyonEkle(gelenStokKod As String, gelenMiktar As Double) As Boolean
        If Not PgConnect.vtAc() Then
            MsgBox("VT bağlantısı yok!", vbCritical, "HATA!")
            Return False
        End If


        Dim Komut As Odbc.OdbcCommand
        Dim SQL As String

        'Eğer girilen stok koda ait Üretim Operasyonu varsa, operasyon da ihtiyaç listesine eklenir. İhtiyaç listesine Adam*dakika olmak üzere iki ayrı kayıt atılır. Örneğin üretimde 10 dakika harcanır ve bu süreye 3 adam çalışıyorsa İhtiyaç Listesine 'Operasyon-XXX' stok kodu 10 miktar ve birim olarak 'Dakika' olmak üzere kayıt atılır ve ayrıca Stok Kodu: 'AdamDakika', stok_ad :'AdamDakika', miktar : 30, birim : 'AdamDakika', stok_tip : 'İşçilik' olan bir kayıt atılır.

        SQL = "SELECT operasyon_detay.tezgah_kod, operasyon_detay.sure_dk, operasyon_detay.adam_adet 
                                    FROM operasyon_detay
                                  JOIN operasyon ON operasyon.sira_no = operasyon_detay.master_sira_no
                                  WHERE operasyon.stok_kod = ?;"
        Komut = New Odbc.OdbcCommand(SQL, PgConnect.vtBaglanti)
        Komut.Parameters.AddWithValue("stok_kod", gelenStokKod)
        Dim Oku As Odbc.OdbcDataReader = Komut.ExecuteReader
        Dim tezgahKod As String = ""
        Dim sureDk As Double = 0.0
        Dim adamAdet As Double = 0.0
        Dim adamDakika As Double = 0.0

        While Oku.Read
            tezgahKod = Oku.GetString(0)
            ' The minutes are per unit, so 10 minutes for 4 units gives 40.
            sureDk = Oku.GetDouble(1) * gelenMiktar
            adamAdet = Oku.GetInt64(2)


            ' For example, 3 workers over 40 minutes give 120 AdamDakika.
            adamDakika = adamAdet * sureDk

            ' stok_kod and stok_ad both take the workstation code; the last "?" receives the same
            ' minutes, which are added to an existing row's miktar.
            SQL = "INSERT INTO ihtiyac_listesi(stok_kod, stok_ad, miktar, birim, stok_tip) 
                                  VALUES(?, ?, ?, 'Dakika', 'Operasyon')
                                  ON CONFLICT(stok_kod) DO UPDATE SET miktar=ihtiyac_listesi.miktar+?;"
            ' A fresh command leaves the command that owns the open reader Oku untouched.
            Komut = New Odbc.OdbcCommand(SQL, PgConnect.vtBaglanti)
            Komut.Parameters.AddWithValue("stok_kod", tezgahKod)
            Komut.Parameters.AddWithValue("stok_ad", tezgahKod)
            Komut.Parameters.AddWithValue("miktar", sureDk)
            Komut.Parameters.AddWithValue("ek_miktar", sureDk)
            Komut.ExecuteNonQuery()

            SQL = "INSERT INTO ihtiyac_listesi(stok_kod, stok_ad, miktar, birim, stok_tip) 
                                  VALUES('AdamDakika', 'AdamDakika', ?, 'AdamDakika', 'İşçilik')
                                  ON CONFLICT(stok_kod) DO UPDATE SET miktar=ihtiyac_listesi.miktar+?;"

            ' The old parameters must be cleared, or the two new "?" would bind positionally to
            ' the four values of the workstation insert.
            Komut.CommandText = SQL
            Komut.Parameters.Clear()
            Komut.Parameters.AddWithValue("miktar", adamDakika)
            Komut.Parameters.AddWithValue("ek_miktar", adamDakika)
            Komut.ExecuteNonQuery()
        End While

        Oku.Close()

    End Function

    ''' <summary>
    ''' Upserts one list row, adds that item's operations, then reads the item's own recipe and
    ''' calls itself for each line. The recursion stops at items that have no recipe_detay rows
    ''' under their code.
    ''' </summary>
    Private Function listeyeEkle(gelenStokKod As String, gelenStokAd As String, gelenMiktar As Double, gelenBirim As String, gelenStokTip As String) As Boolean
        If Not PgConnect.vtAc() Then
            MsgBox("VT bağlantısı yok!", vbCritical, "HATA!")
            Exit Function
        End If


        Dim SQL As String
        ' On conflict only miktar is summed; stok_ad, birim and stok_tip keep the values of the
        ' first insert.
        SQL = "INSERT INTO ihtiyac_listesi(stok_kod, stok_ad, miktar, birim, stok_tip) 
                                  VALUES(?, ?, ?, ?, ?)
                                  ON CONFLICT(stok_kod) DO UPDATE SET miktar=ihtiyac_listesi.miktar+?;"

        Dim Komut As New Odbc.OdbcCommand(SQL, PgConnect.vtBaglanti)
        Komut.Parameters.AddWithValue("stok_kod", gelenStokKod)
        Komut.Parameters.AddWithValue("stok_ad", gelenStokAd)
        Komut.Parameters.AddWithValue("miktar", gelenMiktar)
        Komut.Parameters.AddWithValue("birim", gelenBirim)
        Komut.Parameters.AddWithValue("stok_tip", gelenStokTip)
        Komut.Parameters.AddWithValue("ek_miktar", gelenMiktar)
        Komut.ExecuteNonQuery()

        ' The item's operations are added at every depth, scaled by the item's total quantity.
        listeyeOperasyonEkle(gelenStokKod, gelenMiktar)


        Komut.CommandText = "SELECT recete_detay.stok_kod, 
                                        recete_detay.recete_birim, 
                                        recete_detay.recete_miktar,
                                        stok_kart.stok_birim,
                                        stok_kart.stok_tip,
                                        stok_kart.stok_ad
                                    FROM recete_detay
                                    LEFT JOIN stok_kart ON stok_kart.stok_kod = recete_detay.stok_kod    
                                    WHERE recete_detay.recete_kod = ? ORDER BY recete_detay.stok_kod;"
        ' The six upsert parameters are cleared so that the recipe code is the only positional
        ' binding.
        Komut.Parameters.Clear()
        Komut.Parameters.AddWithValue("recete_kod", gelenStokKod)

        ' Each recursion level keeps its own reader open until its loop ends, or until an error
        ' leaves it.
        Dim Okuyucu As Odbc.OdbcDataReader = Komut.ExecuteReader

        Dim stokKodu, stokAd, receteBirim, anaStokBirim, stokTip As String
        Dim receteMiktar, anaStokBirimMiktar As Double

        Try
            While Okuyucu.Read

                stokKodu = Okuyucu.GetString(0)
                receteBirim = Okuyucu.GetString(1)
                receteMiktar = Okuyucu.GetDouble(2)
                anaStokBirim = If(Okuyucu.IsDBNull(3), "", Okuyucu.GetString(3))
                stokTip = If(Okuyucu.IsDBNull(4), "", Okuyucu.GetString(4))
                stokAd = If(Okuyucu.IsDBNull(5), "", Okuyucu.GetString(5))

                If stokTip = "HAMMADDE" Then
                    anaStokBirimMiktar = anaStokBirimindekiMiktariVer(stokKodu, receteBirim, anaStokBirim, receteMiktar)
                Else
                    anaStokBirimMiktar = receteMiktar
                End If

                ' Multiplying by the parent's total makes quantities cumulative down the tree: 2
                ' per sub-assembly times 6 sub-assemblies gives 12.
                anaStokBirimMiktar = anaStokBirimMiktar * gelenMiktar
                listeyeEkle(stokKodu, stokAd, anaStokBirimMiktar, anaStokBirim, stokTip)
            End While
        Finally
            Okuyucu.Close()
        End Try

    End Function

    ''' <summary>
    ''' Looks up katsayi in stok_birim, where the recipe unit is stored as ikinci_birim, and
    ''' multiplies the recipe quantity by it. If the connection fails, Exit Function returns the
    ''' Double default 0, so the line contributes nothing.
    ''' </summary>
    Private Function anaStokBirimindekiMiktariVer(gelenStokKod As String, gelenReceteBirim As String, gelenAnaStokBirim As String, gelenMiktar As Double) As Double
        If Not PgConnect.vtAc() Then
            MsgBox("VT bağlantısı yok!", vbCritical, "HATA!")
            Exit Function
        End If

        Dim SQL As String
        SQL = "SELECT katsayi FROM stok_birim WHERE stok_kod = ? AND ikinci_birim = ?;"

        Dim Komut As Odbc.OdbcCommand = New Odbc.OdbcCommand(SQL, PgConnect.vtBaglanti)
        Komut.Parameters.AddWithValue("stok_kod", gelenStokKod)
        Komut.Parameters.AddWithValue("ikinci_birim", gelenReceteBirim)
        Dim Okuyucu As Odbc.OdbcDataReader = Komut.ExecuteReader

        ' With no matching row the quantity is taken as it is: a recipe unit that is the main
        ' stock unit has no conversion row. When several rows match, the last one read wins.
        Dim anaStokBirimMiktar As Double = gelenMiktar

        While Okuyucu.Read
            ' For example, katsayi 0.001 times 500 gives 0.5 in the main unit.
            anaStokBirimMiktar = Okuyucu.GetDouble(0) * gelenMiktar
        End While

        Okuyucu.Close()
        Komut.Dispose()

        Return anaStokBirimMiktar

    End Function

    Private Sub TamamınıGösterToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TamamınıGösterToolStripMenuItem.Click
        IhtiyacListesiniGoster("TAMAMI")
    End Sub

    ''' <summary>
    ''' "TAMAMI" means no filter; any other value must equal stok_tip exactly, including the
    ''' "Operasyon" and "İşçilik" types written by listeyeOperasyonEkle.
    ''' </summary>
    Public Sub IhtiyacListesiniGoster(gelenKriter As String)
        If Not PgConnect.vtAc() Then
            MsgBox("VT bağlantısı yok!", vbCritical, "HATA!")
            Exit Sub
        End If

        Dim Komut As Odbc.OdbcCommand
        Dim SQL As String

        If gelenKriter = "TAMAMI" Then
            SQL = "SELECT stok_kod, stok_ad, stok_tip, miktar, birim  
                                        FROM ihtiyac_listesi                                        
                                        ORDER BY stok_kod;"
        Else
            SQL = "SELECT stok_kod, stok_ad, stok_tip, miktar, birim  
                                        FROM ihtiyac_listesi
                                        WHERE stok_tip = ?
                                        ORDER BY stok_kod;"
        End If

        Komut = New Odbc.OdbcCommand(SQL, PgConnect.vtBaglanti)
        ' The parameter is added only when the query has a "?" placeholder.
        If gelenKriter <> "TAMAMI" Then Komut.Parameters.AddWithValue("stok_tip", gelenKriter)
        Dim DataAdapter As New Odbc.OdbcDataAdapter
        DataAdapter.SelectCommand = Komut
        Komut.CommandTimeout = 30

        ' Clearing first makes a new filter replace the rows instead of appending to them.
        DataSet2.Clear()

        DataAdapter.Fill(DataSet2, "StokIhtiyac")

        With DataGridViewListe
            .AutoGenerateColumns = True
            .DataSource = DataSet2
            .DataMember = "StokIhtiyac"

        End With

        ' Formatting runs after binding, because binding generates the columns.
        PgConnect.KolonlariAyarlaIhtiyacListesi(DataGridViewListe)
        DataGridViewListe.Refresh()

    End Sub


    Private Sub SadeceHammaddelerToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SadeceHammaddelerToolStripMenuItem.Click
        IhtiyacListesiniGoster("HAMMADDE")
    End Sub

    Private Sub SadeceHazırMalzemelerToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SadeceHazırMalzemelerToolStripMenuItem.Click
        IhtiyacListesiniGoster("HAZIRMALZEME")
    End Sub

    Private Sub SadeceYArıMamüllerToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SadeceYArıMamüllerToolStripMenuItem.Click
        IhtiyacListesiniGoster("YARIMAMÜL")
    End Sub

    Private Sub CSVKaydetToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CSVKaydetToolStripMenuItem.Click

        If DataGridViewListe.Rows.Count < 1 Then
            MsgBox("Liste boş!!", vbCritical, "Aktarma Hatası")
            Exit Sub
        End If

        ' The name is taken from the product selected now, which may differ from the one the list
        ' was built for; with none selected it has no code.
        Dim defDosyaAdi As String = "İhtiyaçListesi_" & If(DataGridView1.SelectedRows.Count > 0, DataGridView1.SelectedRows(0).Cells("stok_kod").Value, "")
        ' The grid is passed as it stands, so the export follows the filter currently shown.
        PgConnect.csvKaydet(DataGridViewListe, defDosyaAdi)

    End Sub

    Private Sub TextBoxKriter_TextChanged(sender As Object, e As EventArgs) Handles TextBoxKriter.TextChanged

        ' Empty text rebinds the full table, replacing any DataView set by an earlier keystroke.
        If TextBoxKriter.Text.Length = 0 Then
            With DataGridView1
                .AutoGenerateColumns = True
                .DataSource = DataSet1
                .DataMember = "StokArama"

            End With
            PgConnect.KolonlariAyarla(DataGridView1)
            DataGridView1.Refresh()
            Exit Sub
        End If

        Dim KosulStr As String = ""

        Dim GirilenKelime As String = Form1.SQLKelimeKontrol(TextBoxKriter.Text)

        Dim view As New DataView(DataSet1.Tables("StokArama"))
        Dim KriterSimge As String = GirilenKelime.Substring(0, 1)

        ' The first character chooses the column: "*abc" gives stok_ad Like 'abc%', "+abc" gives
        ' anahtar_kelime Like '%abc%', and "12" gives stok_kod Like '12%'. A lone "*" or "+"
        ' leaves an empty filter, which shows all rows.
        Select Case KriterSimge
            Case "*" 'cümle ile baslıyanlar
                If GirilenKelime.Length > 1 Then KosulStr = "stok_ad Like '" & GirilenKelime.Substring(1) & "%' "
                Exit Select
            Case "+" 'Kelime + kriterine göre aranır.
                If GirilenKelime.Length > 1 Then KosulStr = "anahtar_kelime Like '%" & GirilenKelime.Substring(1) & "%' "
                Exit Select
            Case Else
                KosulStr = "stok_kod Like '" & GirilenKelime & "%' "
        End Select

        view.RowFilter = KosulStr
        ' Each keystroke builds a new DataView over the same table, so filters never stack.
        DataGridView1.DataSource = view
        PgConnect.KolonlariAyarla(DataGridView1)
        DataGridView1.Refresh()


    End Sub

    Private Sub ButtonYardim_Click(sender As Object, e As EventArgs) Handles ButtonYardim.Click
        ' The path is relative, so the file is looked for in the process's current directory.
        If (System.IO.File.Exists("IhtiyacListesiYardim.pdf")) Then
            System.Diagnostics.Process.Start("IhtiyacListesiYardim.pdf")
        Else
            MsgBox("İlgili yardım dosyası program klasörü içerisinde bulunamdı!", vbCritical, "Hata!")
        End If
    End Sub

    Private Sub SadeceTezgahlarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SadeceTezgahlarToolStripMenuItem.Click
        ' "Operasyon" matches the stok_tip written for workstation rows in listeyeOperasyonEkle.
        IhtiyacListesiniGoster("Operasyon")
    End Sub

    Private Sub SadeceİşçilikToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SadeceİşçilikToolStripMenuItem.Click
        ' "İşçilik" matches the stok_tip of the AdamDakika labour row.
        IhtiyacListesiniGoster("İşçilik")
    End Sub
End Class
