Imports System.Data.Odbc

''' <summary>
''' Modal picker for assemblies: the stock cards whose code starts with KM or CM. FormGuncelle shows
''' the same default instance again without disposing it, and Load runs only once, so the choice is
''' reset and the list read again each time the form becomes visible.
''' </summary>
Public Class FormKM_CM

    Public KayitSecildi As Boolean = False
    Public GelenKod As String = ""
    Public GelenAd As String = ""

    Private Sub FormKM_CM_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Bottom right of the working area, as the other forms.
        Dim scr As Screen = Screen.FromPoint(Me.Location)
        Me.StartPosition = FormStartPosition.Manual
        Me.Location = New Point(scr.WorkingArea.Width - Me.Width, scr.WorkingArea.Height - Me.Height)
    End Sub

    Private Sub FormKM_CM_VisibleChanged(sender As Object, e As EventArgs) Handles MyBase.VisibleChanged
        If Not Me.Visible Then Exit Sub

        KayitSecildi = False
        GelenKod = ""
        GelenAd = ""
        ' Cleared first, so a failed connection shows an empty list rather than the last one.
        DataSet1.Clear()
        TextBoxKriter.Text = ""
        Me.ActiveControl = TextBoxKriter

        If Not vtAc() Then
            MsgBox("VT bağlantısı yok!", vbCritical, "HATA!")
            Exit Sub
        End If

        Dim komut As New OdbcCommand("SELECT stok_kod, stok_ad, dosya_yol, anahtar_kelime FROM stok_kart WHERE stok_kod LIKE ? OR stok_kod LIKE ? ORDER BY stok_kod;", vtBaglanti)
        komut.Parameters.AddWithValue("km", "KM%")
        komut.Parameters.AddWithValue("cm", "CM%")
        Dim adaptor As New OdbcDataAdapter(komut)
        adaptor.Fill(DataSet1, "StokArama")
        filtreUygula()
    End Sub

    Private Sub TextBoxKriter_TextChanged(sender As Object, e As EventArgs) Handles TextBoxKriter.TextChanged
        filtreUygula()
    End Sub

    Private Sub filtreUygula()
        If FormArama.listeFiltrele(DataGridView1, DataSet1.Tables("StokArama"), TextBoxKriter.Text) Then KolonlariAyarla(DataGridView1)
    End Sub

    ''' <summary>
    ''' İptal, Esc or the close box leave KayitSecildi False.
    ''' </summary>
    Private Sub ButtonSec_Click(sender As Object, e As EventArgs) Handles ButtonSec.Click
        If DataGridView1.SelectedRows.Count < 1 Then
            MsgBox("Listeden bir seçim yapılmamış!", vbCritical, "Hata!")
            Exit Sub
        End If

        GelenKod = DataGridView1.SelectedRows(0).Cells("stok_kod").Value.ToString
        GelenAd = DataGridView1.SelectedRows(0).Cells("stok_ad").Value.ToString
        KayitSecildi = True
        Me.Close()
    End Sub

    Private Sub DataGridView1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        If e.RowIndex >= 0 Then ButtonSec_Click(sender, e)
    End Sub

End Class
