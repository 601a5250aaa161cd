' Keeps second units for stock cards: one grid lists stock cards from stok_kart, the other lists
' the stok_birim rows of the selected card, each linking a second unit to the card's stock unit
' through a coefficient. Load fills the unit combo and the stock grid, then calls the CellClick
' handler. Clicking a stock row, pressing a key in that grid, or typing in the filter box also
' calls that handler, which reloads the unit grid for the selected stock. The add and edit menus
' set yeniKayit and lock the panels. Save reads yeniKayit to choose INSERT or UPDATE, then reloads
' the unit grid and unlocks; cancel only unlocks.
Imports System.Data.Odbc

Public Class FormIkinciBirimGiris

    ''' <summary>
    ''' Set True by the new-unit menu and False by the edit menu; save reads it to pick INSERT or an
    ''' UPDATE keyed by the selected unit row's sn, and it keeps its last value between edits.
    ''' </summary>
    Dim yeniKayit As Boolean
    Private Sub FormIkinciBirimGiris_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'Ekranı ana sağına konumlandır
        Dim nerde As Screen = Screen.FromPoint(Me.Location)
        ' Puts the form's bottom-right corner on the working area's: with a right edge of 1920 and
        ' a width of 400, X is 1520; with a bottom of 1040 and a height of 300, Y is 740.
        Dim X = nerde.WorkingArea.Right - Me.Width
        Dim Y = nerde.WorkingArea.Bottom - Me.Height
        StartPosition = FormStartPosition.Manual
        Me.Location = New Point(X, Y)

        ' Every database step first checks vtAc; here a False result stops before the combo and
        ' grids are filled, so the form opens empty.
        If vtAc() = False Then
            MsgBox("VT bağlantısı yok!", vbCritical, "HATA!")
            Exit Sub
        End If
        'ComboBoxStokBirim combosunun içerisini doldur.
        Dim strSql As String = "SELECT birim FROM birimler ORDER BY birim;"
        Dim vtKomut As New OdbcCommand(strSql, vtBaglanti)
        Dim vtOku As OdbcDataReader = vtKomut.ExecuteReader
        Do While vtOku.Read
            ' These unit names become the choices for the second unit, and save refuses to run
            ' without one of them selected.
            ComboBoxStokBirim.Items.Add(vtOku.GetString(0))
        Loop
        vtOku.Close()

        gridDoldur()
        ' The handler never reads its event arguments, so passing Nothing is enough to load the
        ' units of the selected stock row.
        DataGridViewStok_CellClick(sender, Nothing)

    End Sub
    Private Sub gridDoldur()
        If vtAc() = False Then
            MsgBox("VT bağlantısı yok!", vbCritical, "HATA!")
            Exit Sub
        End If
        Dim strSql As String


        strSql = "SELECT stok_kod, stok_ad, stok_tip, stok_birim FROM stok_kart ORDER BY stok_kod;"
        Dim vtKomut As New OdbcCommand(strSql, vtBaglanti)
        Dim vtAdaptor As New OdbcDataAdapter
        vtAdaptor.SelectCommand = vtKomut
        vtKomut.CommandTimeout = 30
        ' Fill adds rows to any already in the table, so the dataset is emptied first; without
        ' this every reload would duplicate the list.
        DataSetStok.Clear()
        vtAdaptor.Fill(DataSetStok, "StokListe")

        With DataGridViewStok
            .AutoGenerateColumns = True
            ' The filter handler rebinds the grid in this same way when its text box is emptied,
            ' so these two bindings must stay alike.
            .DataSource = DataSetStok
            .DataMember = "StokListe"
        End With
        KolonlariAyarlaStokKartOlusturma(DataGridViewStok)

        DataGridViewStok.Refresh()

    End Sub
    Private Sub gridBrimDoldurProgramBaslarken()
        If vtAc() = False Then
            MsgBox("VT bağlantısı yok!", vbCritical, "HATA!")
            Exit Sub
        End If
        Dim strSql As String


        ' Loads the units of every stock into table "StokBirim", ordered by stock code and then
        ' unit; the per-stock loader uses "BrimlerListe" in the same dataset.
        strSql = "SELECT ikinci_birim, katsayi, stok_birim, sn, stok_kod FROM stok_birim ORDER BY stok_kod, ikinci_birim;"
        Dim vtKomut As New OdbcCommand(strSql, vtBaglanti)
        Dim vtAdaptor As New OdbcDataAdapter
        vtAdaptor.SelectCommand = vtKomut
        vtKomut.CommandTimeout = 30
        DataSetBirim.Clear()
        vtAdaptor.Fill(DataSetBirim, "StokBirim")

        With DataGridViewBirim
            .AutoGenerateColumns = True
            .DataSource = DataSetBirim
            .DataMember = "StokBirim"
        End With
        KolonlariAyarlaStokBirim(DataGridViewBirim)

        DataGridViewBirim.Refresh()
    End Sub
    Private Sub gridBrimDoldur(gelenStokKod As String)
        If vtAc() = False Then
            MsgBox("VT bağlantısı yok!", vbCritical, "HATA!")
            Exit Sub
        End If
        Dim strSql As String

        strSql = "SELECT ikinci_birim, katsayi, stok_birim, sn, stok_kod 
                                        FROM stok_birim
                                        WHERE stok_kod = ?
                                        ORDER BY ikinci_birim;"
        Dim vtKomut As New OdbcCommand(strSql, vtBaglanti)
        ' ODBC binds parameters by the position of each ? placeholder, so the name given here has
        ' no effect.
        vtKomut.Parameters.AddWithValue("@stok_kod", gelenStokKod)
        Dim vtAdaptor As New OdbcDataAdapter
        vtAdaptor.SelectCommand = vtKomut
        vtKomut.CommandTimeout = 30
        ' Clear empties every table in DataSetBirim, so the "StokBirim" table is emptied too.
        DataSetBirim.Clear()
        vtAdaptor.Fill(DataSetBirim, "BrimlerListe")

        With DataGridViewBirim
            .AutoGenerateColumns = True
            .DataSource = DataSetBirim
            .DataMember = "BrimlerListe"
        End With
        KolonlariAyarlaStokBirim(DataGridViewBirim)

        DataGridViewBirim.Refresh()
    End Sub

    Private Sub YeniBirimToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles YeniBirimToolStripMenuItem.Click
        ' The unit is added to the selected stock row, so one must be selected.
        If DataGridViewStok.SelectedRows.Count >= 1 Then
            yeniKayit = True
            NumericUpDownKatsayi.Value = 1
            TextBoxStokBirim.Text = DataGridViewStok.SelectedRows(0).Cells("stok_birim").Value.ToString()

            ekraniKilitle()
        End If
    End Sub
    ''' <summary>
    ''' Disabling both list panels stops the user from changing the selection while editing, so the
    ''' stock row and unit row that save reads are still the ones chosen when editing began.
    ''' </summary>
    Private Sub ekraniKilitle()
        PanelSol.Enabled = False
        PanelSag.Enabled = False
        PanelVeriGiris.Enabled = True
    End Sub
    Private Sub ekraniKilitAc()
        PanelSol.Enabled = True
        PanelSag.Enabled = True
        PanelVeriGiris.Enabled = False
    End Sub
    Private Sub ButtonIptal_Click(sender As Object, e As EventArgs) Handles ButtonIptal.Click
        ekraniKilitAc()
    End Sub

    Private Sub BirimiDüzenleToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BirimiDüzenleToolStripMenuItem.Click
        If DataGridViewBirim.SelectedRows.Count >= 1 Then
            yeniKayit = False
            ekraniKilitle()
            ComboBoxStokBirim.SelectedItem = DataGridViewBirim.SelectedRows(0).Cells("ikinci_birim").Value
            ' CDec turns the stored value into a Decimal; NumericUpDown throws if the value is
            ' outside its Minimum and Maximum.
            NumericUpDownKatsayi.Value = CDec(DataGridViewBirim.SelectedRows(0).Cells("katsayi").Value)
            TextBoxStokBirim.Text = DataGridViewBirim.SelectedRows(0).Cells("stok_birim").Value.ToString()
        End If
    End Sub

    Private Sub ButtonKaydet_Click(sender As Object, e As EventArgs) Handles ButtonKaydet.Click
        If vtAc() = False Then
            MsgBox("VT bağlantısı yok!", vbCritical, "HATA!")
            Exit Sub
        End If

        Dim strSql As String
        ' The stock code comes from the selected stock row when save runs; the locked panels keep
        ' that row unchanged while editing.
        Dim tmpStokKod As String = DataGridViewStok.SelectedRows(0).Cells("stok_kod").Value.ToString()
        Dim tmpStokBirim As String = TextBoxStokBirim.Text
        Dim tmpIkinciBirim As String
        Dim tmpKatsayi As Decimal = NumericUpDownKatsayi.Value
        Dim tmpSn As Integer

        ' Without a second unit a message is shown and the entry panel stays open.
        If ComboBoxStokBirim.SelectedItem IsNot Nothing Then
            tmpIkinciBirim = ComboBoxStokBirim.SelectedItem.ToString()
        Else
            MsgBox("İkinci Birim mutlaka seçilmelidir!!", vbCritical, "HATA!")
            Exit Sub
        End If

        'Tabloya yaz

        If yeniKayit = True Then
            strSql = "INSERT INTO stok_birim(stok_kod, stok_birim, ikinci_birim, katsayi) 
                                  VALUES(?, ?, ?, ?);"
        Else
            ' sn identifies the row being edited; it comes from the unit row selected when editing
            ' began.
            tmpSn = CInt(DataGridViewBirim.SelectedRows(0).Cells("sn").Value)
            strSql = "UPDATE stok_birim SET stok_kod= ?,
                                              stok_birim = ?, 
                                              ikinci_birim = ?, 
                                              katsayi =  ?
                                        WHERE sn=" & tmpSn & ";"
        End If


        ' Both statements list their four placeholders in the same order, so this one parameter
        ' block serves INSERT and UPDATE alike.
        Dim vtKomut As New OdbcCommand(strSql, vtBaglanti)
        vtKomut.Parameters.AddWithValue("@stok_kod", tmpStokKod)
        vtKomut.Parameters.AddWithValue("@stok_birim", tmpStokBirim)
        vtKomut.Parameters.AddWithValue("@ikinci_birim", tmpIkinciBirim)
        vtKomut.Parameters.AddWithValue("@katsayi", vtSayi(tmpKatsayi))

        Try
            vtKomut.ExecuteNonQuery()
        Catch ex As Exception
            ' A unique-key failure ("23505" on PostgreSQL, "(19)" on SQLite) first shows the
            ' duplicate message; every failure shows the real one. The entry panel stays open so
            ' the user can change the values or cancel.
            If ex.Message.Contains("23505") Or ex.Message.Contains("(19)") Then MsgBox("Aynı ikinci birim kaydı önceden oluşturulmuş. Tekrar oluşturulamaz!", MsgBoxStyle.Critical, "YAZMA HATASI")
            MsgBox(ex.Message)
            Console.WriteLine(strSql)
            Exit Sub
        End Try

        vtKomut.Dispose()
        ' The unit grid is reloaded for the saved stock so the new or changed row appears before
        ' the panels are unlocked.
        gridBrimDoldur(tmpStokKod)

        ekraniKilitAc()

    End Sub

    ''' <summary>
    ''' Filters the stock grid while typing: "*vida" gives stok_ad LIKE 'vida%', "AB1" gives
    ''' stok_kod LIKE 'AB1%', and a lone "*" leaves the filter empty, so all rows show.
    ''' </summary>
    Private Sub TextBoxKriter_TextChanged(sender As Object, e As EventArgs) Handles TextBoxKriter.TextChanged
        If TextBoxKriter.Text.Length = 0 Then
            'Metin kutusu boşaltıldığında tüm kayıtları göster
            With DataGridViewStok
                .AutoGenerateColumns = True
                .DataSource = DataSetStok
                .DataMember = "StokListe"
            End With
            KolonlariAyarlaStokKartOlusturma(DataGridViewStok)
            DataGridViewStok.Refresh()
        Else
            'Kriter girildiğinde bir tane harf olması durumunda SQL karakterlerine karşı kontrol yapılması gerekir.
            Dim tmpKriter As String = ""
            Dim guvenliKriter As String
            '1. GÜVENLİ KRİTER OLUŞTUR.****************
            guvenliKriter = My.Forms.Form1.SQLKelimeKontrol(TextBoxKriter.Text)

            'Where string'i oluştur
            'Gelen kriter "**" veya "*" ile başlıyorsa stok adı

            Dim tmpTable As New DataView(DataSetStok.Tables("StokListe"))


            Select Case guvenliKriter.Substring(0, 1)
                Case "*"
                    If guvenliKriter.Length > 1 Then
                        tmpKriter = "stok_ad LIKE '" & guvenliKriter.Substring(1) & "%' "
                    Else
                        'Hiçbirşey girilmemişse burada birşey yapmaya gerek yok.
                    End If
                Case Else
                    'Aksi ise stok kodu
                    tmpKriter = "stok_kod LIKE '" & guvenliKriter & "%' "
            End Select

            'Filtreleme kriterini ayarla.
            tmpTable.RowFilter = tmpKriter

            'Ekrana yazdır
            Try
                DataGridViewStok.DataSource = tmpTable
            Catch ex As Exception
                Console.WriteLine("Kriter hatası?!")
            End Try


            KolonlariAyarlaStokKartOlusturma(DataGridViewStok)
            DataGridViewStok.Refresh()

            ' After filtering, the units are reloaded for whichever stock row is now selected; if
            ' the filter leaves no rows, the handler's empty-grid branch runs.
            DataGridViewStok_CellClick(DataGridViewStok, Nothing)
        End If

    End Sub

    Private Sub BirimiSilToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BirimiSilToolStripMenuItem.Click
        'Eğer hiçbir kayıt yoksa veya seçili kayıt yoksa kullanıcıyı uyar.
        If DataGridViewBirim.SelectedRows.Count < 1 Or DataGridViewBirim.RowCount < 1 Then
            MsgBox("Silinecek kayıt bulunamadı!!", vbCritical, "Silme Hatası")
            Exit Sub
        End If

        'Siliniyor olabileceği hakkında bir uyarı gösterilir.
        'Veri uyarı sonrası seçilir ve silinir.
        Dim tmpStokKod As String = DataGridViewStok.SelectedRows(0).Cells("stok_kod").Value.ToString()
        Dim tmpIkinciBirim As String = CType(DataGridViewBirim.SelectedRows(0).Cells("ikinci_birim").Value, String)

        ' Answering No stops before any database call, so nothing is deleted.
        If MessageBox.Show(tmpStokKod & " Nolu stok koduna ait " & tmpIkinciBirim & " ikinci birimi silinecektir!" & vbCrLf & "Devam edilsin mi?",
                           "İşleme Başlama Onayı", MessageBoxButtons.YesNo) = DialogResult.No Then
            Exit Sub
        End If
        If vtAc() = False Then
            MsgBox("VT bağlantısı yok!", vbCritical, "HATA!")
            Exit Sub
        End If
        Dim strSql As String
        Dim tmpSn As Integer

        tmpSn = CInt(DataGridViewBirim.SelectedRows(0).Cells("sn").Value)
        ' The row is deleted by the sn of the selected unit row.
        strSql = "DELETE FROM stok_birim WHERE sn=" & tmpSn & ";"

        Dim vtKomut As New OdbcCommand(strSql, vtBaglanti)

        Try
            vtKomut.ExecuteNonQuery()
        Catch ex As Exception
            ' A message containing "(19)" is shown as the unit already being used in operations;
            ' any other failure shows its own message.
            If ex.Message.Contains("(19)") = True Then
                MsgBox("Bu birim daha önce operasyonlarda kullanılmış! Silinemez!", vbOKOnly + vbCritical, "SİLME HATASI!")
            Else
                MsgBox(ex.Message, vbOKOnly + vbCritical, "HATA!")
            End If
            Exit Sub
        End Try

        ' Reloads the units of the still-selected stock so the deleted row disappears.
        gridBrimDoldur(DataGridViewStok.SelectedRows(0).Cells("stok_kod").Value.ToString())

    End Sub

    ''' <summary>
    ''' An empty handler keeps the grid from showing its default error dialog for cell values it
    ''' can't display.
    ''' </summary>
    Private Sub DataGridViewStok_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DataGridViewStok.DataError
        'DateTime formatında hata verirse yut.
    End Sub

    Private Sub DataGridViewStok_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridViewStok.CellClick
        ' With no stock rows, the unit grid is reloaded with that literal text as the stock code
        ' instead of a selected stock's code, so the previous stock's units are cleared.
        If DataGridViewStok.RowCount < 1 Then Call gridBrimDoldur("Liste boş çıksın diye") : Exit Sub

        ' DoEvents lets the wait cursor appear before the query runs; the cursor is reset to the
        ' default once the grid has been reloaded.
        Cursor = System.Windows.Forms.Cursors.WaitCursor
        Application.DoEvents()

        If DataGridViewStok.SelectedRows.Count > 0 Then
            gridBrimDoldur(CStr(DataGridViewStok.SelectedRows(0).Cells("stok_kod").Value))
        End If


        Cursor = Cursors.Default
        Application.DoEvents()
    End Sub



    ''' <summary>
    ''' On key up, once an arrow key has moved the selection, so the units are those of the newly
    ''' selected row.
    ''' </summary>
    Private Sub DataGridViewStok_KeyUp(sender As Object, e As KeyEventArgs) Handles DataGridViewStok.KeyUp
        DataGridViewStok_CellClick(sender, Nothing)

    End Sub

    Private Sub YardımToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles YardımToolStripMenuItem.Click
        ' The file name is relative, so it is looked up in the process's current directory.
        If IO.File.Exists("IkinciBirimYardim.pdf") = True Then
            System.Diagnostics.Process.Start("IkinciBirimYardim.pdf")
        Else
            MsgBox("İlgili yardım dosyası program klasörü içerisinde bulunamdı!", vbCritical, "Hata!")
        End If
    End Sub
End Class
