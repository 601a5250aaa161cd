' Load fills the unit list once from birimler and reads every stock card into DataSetStok.
' stokDoldur reads the cards again after each successful save or delete, and filtreUygula rebinds
' the grid through FormArama.listeFiltrele using the current criterion. Yeni Kayıt and Düzenle set
' yeniKayit and switch the panels until Kaydet succeeds or İptal is pressed. Kaydet then runs an
' INSERT or an UPDATE, and Sil first refuses any code still used in recete_detay.
Imports System.Data.Odbc

''' <summary>
''' Creates, edits and deletes stock cards the way FormAtolyeGiris does for workshops. Form1
''' disposes the default instance before each ShowDialog, so Load fills the lists every time.
''' </summary>
Public Class FormStokKartOlusturma

    ''' <summary>
    ''' True after Yeni Kayıt and False after Düzenle; Kaydet reads it to choose INSERT or UPDATE
    ''' and to pick its error message.
    ''' </summary>
    Dim yeniKayit As Boolean

    Private Sub FormStokKartOlusturma_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Bottom right of the working area, as the other forms.
        Dim scr As Screen = Screen.FromPoint(Me.Location)
        Me.StartPosition = FormStartPosition.Manual
        Me.Location = New Point(scr.WorkingArea.Right - Me.Width, scr.WorkingArea.Bottom - Me.Height)
        Me.ActiveControl = TextBoxKriter

        If Not vtAc() Then
            MsgBox("VT bağlantısı yok!", vbCritical, "HATA!")
            Exit Sub
        End If

        ' Each Show uses a fresh instance, so the units are added to an empty list and never
        ' twice.
        Dim vtKomut As New OdbcCommand("SELECT birim FROM birimler ORDER BY birim;", vtBaglanti)
        Dim vtOku As OdbcDataReader = vtKomut.ExecuteReader
        Do While vtOku.Read
            ComboBoxStokBirim.Items.Add(vtOku.GetString(0))
        Loop
        vtOku.Close()

        stokDoldur()
    End Sub

    Private Sub stokDoldur()
        If Not vtAc() Then
            MsgBox("VT bağlantısı yok!", vbCritical, "HATA!")
            Exit Sub
        End If

        Dim vtKomut As New OdbcCommand("SELECT stok_kod, stok_ad, stok_tip, stok_birim FROM stok_kart ORDER BY stok_kod;", vtBaglanti)
        Dim vtAdaptor As New OdbcDataAdapter(vtKomut)
        ' Without Clear, Fill would add the rows read again to those already in StokListe and list
        ' every card twice.
        DataSetStok.Clear()
        vtAdaptor.Fill(DataSetStok, "StokListe")
        ' The criterion typed before a save or delete is applied again to the new rows.
        filtreUygula()
    End Sub

    Private Sub TextBoxKriter_TextChanged(sender As Object, e As EventArgs) Handles TextBoxKriter.TextChanged
        filtreUygula()
    End Sub

    Private Sub filtreUygula()
        ' False only while StokListe was never filled, for example after a failed connection at
        ' Load; the columns are then left as they are.
        If FormArama.listeFiltrele(DataGridViewStok, DataSetStok.Tables("StokListe"), TextBoxKriter.Text) Then KolonlariAyarlaStokKartOlusturma(DataGridViewStok)
    End Sub

    Private Sub YeniKayıtToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles YeniKayıtToolStripMenuItem.Click
        yeniKayit = True
        ' Only a new card takes a code; the other fields start empty because ekraniKilitAc cleared
        ' them.
        TextBoxStokKod.ReadOnly = False
        ekraniKilitle()
    End Sub

    ''' <summary>
    ''' Other tables refer to a card by its code, so only name, type and unit can be edited.
    ''' </summary>
    Private Sub KaydıDüzenleToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles KaydıDüzenleToolStripMenuItem.Click
        If DataGridViewStok.SelectedRows.Count < 1 Then
            MsgBox("Seçim yapılmamış!", vbCritical, "Seçim Hatası")
            Exit Sub
        End If

        yeniKayit = False
        With DataGridViewStok.SelectedRows(0)
            TextBoxStokKod.Text = .Cells("stok_kod").Value.ToString
            TextBoxStokAd.Text = .Cells("stok_ad").Value.ToString
            ' A value that is not among the items leaves SelectedIndex at -1, so Kaydet refuses
            ' until a type or unit is chosen.
            ComboBoxStokTip.SelectedItem = .Cells("stok_tip").Value.ToString
            ComboBoxStokBirim.SelectedItem = .Cells("stok_birim").Value.ToString
        End With
        TextBoxStokKod.ReadOnly = True
        ekraniKilitle()
    End Sub

    Private Sub ButtonKaydet_Click(sender As Object, e As EventArgs) Handles ButtonKaydet.Click
        ' Code and name are checked after trimming, so a value of spaces alone counts as empty.
        If TextBoxStokKod.Text.Trim = "" Or TextBoxStokAd.Text.Trim = "" Or ComboBoxStokTip.SelectedIndex < 0 Or ComboBoxStokBirim.SelectedIndex < 0 Then
            MsgBox("Bilgiler eksiksiz girilmelidir!", vbCritical, "Giriş hatası!")
            Exit Sub
        End If

        If Not vtAc() Then
            MsgBox("VT bağlantısı yok!", vbCritical, "HATA!")
            Exit Sub
        End If

        ' Both statements take their values in the same order, the code last.
        Dim sorguSt As String
        If yeniKayit Then
            sorguSt = "INSERT INTO stok_kart(stok_ad, stok_tip, stok_birim, stok_kod) VALUES(?, ?, ?, ?);"
        Else
            sorguSt = "UPDATE stok_kart SET stok_ad = ?, stok_tip = ?, stok_birim = ? WHERE stok_kod = ?;"
        End If

        Dim ekleKmt As New OdbcCommand(sorguSt, vtBaglanti)
        ' ODBC binds "?" markers by position, not by name, so these four Adds must stay in this
        ' order for both statements.
        ekleKmt.Parameters.AddWithValue("stok_ad", TextBoxStokAd.Text.Trim)
        ekleKmt.Parameters.AddWithValue("stok_tip", ComboBoxStokTip.Text)
        ekleKmt.Parameters.AddWithValue("stok_birim", ComboBoxStokBirim.Text)
        ' For an UPDATE this is the read-only code copied from the selected row, which is the row
        ' that gets changed.
        ekleKmt.Parameters.AddWithValue("stok_kod", TextBoxStokKod.Text.Trim)

        Try
            ekleKmt.ExecuteNonQuery()
        Catch ex As Exception
            ' A failed INSERT is reported as a likely duplicate code, with the driver's own
            ' message added.
            If yeniKayit Then
                MsgBox("Aynı Stok Kodu önceden oluşturulmuş olabilir. Kayıt yapılamadı!" & vbCr & ex.Message, vbCritical, "YAZMA HATASI")
            Else
                MsgBox(ex.Message, vbCritical, "YAZMA HATASI")
            End If
            ' The screen stays locked with the entries kept, so they can be corrected and saved
            ' again.
            Exit Sub
        End Try
        ekleKmt.Dispose()

        stokDoldur()
        ' The list is reloaded first, then the panels are switched back and the fields cleared.
        ekraniKilitAc()
    End Sub

    Private Sub ButtonIptal_Click(sender As Object, e As EventArgs) Handles ButtonIptal.Click
        ekraniKilitAc()
    End Sub

    ''' <summary>
    ''' The grid is disabled while editing, so the selected card cannot change until Kaydet or
    ''' İptal.
    ''' </summary>
    Private Sub ekraniKilitle()
        Panel1.Enabled = False
        Panel2.Enabled = True
    End Sub

    Private Sub ekraniKilitAc()
        Panel1.Enabled = True
        Panel2.Enabled = False

        TextBoxStokKod.Text = ""
        TextBoxStokAd.Text = ""
        ComboBoxStokTip.SelectedIndex = -1
        ComboBoxStokBirim.SelectedIndex = -1
    End Sub

    Private Sub KaydıSilToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles KaydıSilToolStripMenuItem.Click
        If DataGridViewStok.SelectedRows.Count < 1 Then
            MsgBox("Silinecek kayıt bulunamadı!!", vbCritical, "Silme Hatası")
            Exit Sub
        End If

        ' The code is read before the confirmation and the checks, so each step below uses the
        ' same card.
        Dim silinecekStokKod As String = DataGridViewStok.SelectedRows(0).Cells("stok_kod").Value.ToString()

        If MessageBox.Show(silinecekStokKod & " kodlu stok kartı silinecektir!" & vbNewLine & "Bu stok kartı ürün ağaçları içerisinde kullanılmışsa SİLİNEMEZ!" & vbNewLine & "Devam edilsin mi?", "İşleme Başlama Onayı",
                MessageBoxButtons.YesNo) = DialogResult.No Then
            Exit Sub
        End If

        If Not vtAc() Then
            MsgBox("VT bağlantısı yok!", vbCritical, "HATA!")
            Exit Sub
        End If

        ' recete_detay has no foreign key to stok_kart, so use in a recipe is checked here: an
        ' orphan recipe line would break the requirement list.
        Dim kontrolKmt As New OdbcCommand("SELECT COUNT(*) FROM recete_detay WHERE stok_kod = ?;", vtBaglanti)
        kontrolKmt.Parameters.AddWithValue("stok_kod", silinecekStokKod)
        ' For example, a card used in two recipe lines gives a count of 2, and nothing is deleted.
        If CInt(kontrolKmt.ExecuteScalar()) > 0 Then
            MsgBox(silinecekStokKod & " ürün ağaçlarında kullanılmış! Silinemez!", vbCritical, "HATA!")
            Exit Sub
        End If

        Dim silKmt As New OdbcCommand("DELETE FROM stok_kart WHERE stok_kod = ?;", vtBaglanti)
        silKmt.Parameters.AddWithValue("stok_kod", silinecekStokKod)
        Try
            silKmt.ExecuteNonQuery()
        Catch ex As Exception
            ' For example, second units still recorded for the card.
            MsgBox(silinecekStokKod & " silinemedi!" & vbCr & ex.Message, vbCritical, "HATA!")
            Exit Sub
        End Try

        stokDoldur()
    End Sub

End Class
