Imports System.Data.Odbc

''' <summary>
''' Modal picker of the stock cards whose stok_tip is FormGuncelle.AramaKriter. FormGuncelle shows
''' the same default instance again without disposing it, and Load runs only once, so the choice is
''' reset and the list read again each time the form becomes visible.
''' </summary>
Public Class FormHammaddeArama

    Public KayitSecildi As Boolean = False
    Public GelenKod As String = ""
    Public GelenAd As String = ""

    Private Sub FormHammaddeArama_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Bottom right of the working area, as the other forms.
        Dim scr As Screen = Screen.FromPoint(Me.Location)
        Me.StartPosition = FormStartPosition.Manual
        Me.Location = New Point(scr.WorkingArea.Right - Me.Width, scr.WorkingArea.Bottom - Me.Height)
    End Sub

    Private Sub FormHammaddeArama_VisibleChanged(sender As Object, e As EventArgs) Handles MyBase.VisibleChanged
        If Not Me.Visible Then Exit Sub

        KayitSecildi = False
        GelenKod = ""
        GelenAd = ""
        ' Cleared first, so a failed connection shows an empty list rather than the last one.
        DataSet1.Clear()
        TextBoxKriter.Text = ""
        Me.ActiveControl = TextBoxKriter
        Me.Text = Baslik()

        If Not vtAc() Then
            MsgBox("VT bağlantısı yok!", vbCritical, "HATA!")
            Exit Sub
        End If

        Dim adaptor As New OdbcDataAdapter(ListeKomutu())
        adaptor.Fill(DataSet1, "StokArama")
        filtreUygula()
    End Sub

    Protected Overridable Function Baslik() As String
        Return "Stok Arama - " & FormGuncelle.AramaKriter
    End Function

    ''' <summary>
    ''' The cards listed, with the four columns KolonlariAyarla sets up.
    ''' </summary>
    Protected Overridable Function ListeKomutu() As OdbcCommand
        Dim komut As New OdbcCommand("SELECT stok_kod, stok_ad, dosya_yol, anahtar_kelime FROM stok_kart WHERE stok_tip = ? ORDER BY stok_kod;", vtBaglanti)
        komut.Parameters.AddWithValue("stok_tip", FormGuncelle.AramaKriter)
        Return komut
    End Function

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
