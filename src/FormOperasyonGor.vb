Imports System.Data.Odbc

''' <summary>
''' Read-only view of the operations saved for FormUrunAgacGoruntuleme.stokKod, selected as in
''' FormGuncelle.operasyonDoldur. The caller disposes the default instance before each ShowDialog,
''' so Load reads them every time.
''' </summary>
Public Class FormOperasyonGor

    Private Sub FormOperasyonGor_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Bottom right of the working area, as the other forms.
        Dim scr As Screen = Screen.FromPoint(Me.Location)
        Me.StartPosition = FormStartPosition.Manual
        Me.Location = New Point(scr.WorkingArea.Right - Me.Width, scr.WorkingArea.Bottom - Me.Height)

        Dim stokKod As String = FormUrunAgacGoruntuleme.stokKod
        Me.Text = "Operasyonlar - " & stokKod

        If Not vtAc() Then
            MsgBox("VT bağlantısı yok!", vbCritical, "HATA!")
            Exit Sub
        End If

        Dim komut As New OdbcCommand("SELECT aciklama FROM operasyon WHERE stok_kod = ?;", vtBaglanti)
        komut.Parameters.AddWithValue("stok_kod", stokKod)
        ' No row gives Nothing and a NULL gives DBNull; both show as "".
        TextBoxAciklama.Text = Convert.ToString(komut.ExecuteScalar())

        Dim detayKomut As New OdbcCommand("SELECT operasyon_detay.operasyon_sira_no, " &
                                                 "operasyon_detay.tezgah_kod, " &
                                                 "operasyon_detay.sure_dk, " &
                                                 "operasyon_detay.adam_adet, " &
                                                 "operasyon_detay.aciklama " &
                                          "FROM operasyon_detay " &
                                          "JOIN operasyon ON operasyon.sira_no = operasyon_detay.master_sira_no " &
                                          "WHERE operasyon.stok_kod = ? " &
                                          "ORDER BY operasyon_detay.operasyon_sira_no, operasyon_detay.sira_no;", vtBaglanti)
        detayKomut.Parameters.AddWithValue("stok_kod", stokKod)
        Dim tablo As New DataTable
        Dim adaptor As New OdbcDataAdapter(detayKomut)
        adaptor.Fill(tablo)

        DataGridViewOperasyon.DataSource = tablo
        operasyonKolonAyarlaGoruntu(DataGridViewOperasyon)
    End Sub

End Class
