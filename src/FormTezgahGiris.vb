' Maintains the uretim_tezgah table, whose rows pair a workshop (bolum_ad) with a machine
' (tezgah_ad), through ODBC. On load the form places itself, fills the workshop combo from
' uretim_bolum and binds the grid to all machine rows. Menu items pick add or edit mode and unlock
' the entry panel; for edit and delete the selected row's original values are kept as the key for
' the WHERE clause. Each database step first calls vtAc and stops with a message when it returns
' False, then runs its command on the shared vtBaglanti connection.
Imports System.Data.Odbc

Public Class FormTezgahGiris
    ''' <summary>
    ''' Set by the menu handlers; makes ButtonKaydet_Click choose INSERT when True and UPDATE when
    ''' False.
    ''' </summary>
    Dim yeniKayit As Boolean
    ''' <summary>
    ''' Original values of the selected row, taken before editing, so UPDATE and DELETE can find the
    ''' row even after the user changes the fields.
    ''' </summary>
    Dim bolumIlkHali, tezgahIlkHali As String

    Private Sub FormTezgahGiris_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        'Formun sağ alt köşeye konumlandırılması. 
        'Formun yüksekliği ve genişliği ekrandan büyükse 0,0 sol üst köşe
        Dim ekran As Screen = Screen.FromPoint(Me.Location)

        ' Places the form at the bottom-right of the working area. For example, a 1920×1040 area
        ' and a 967×642 form give (953, 398); a form larger than the area goes to its top left.
        Dim soluzaklik As Integer = Math.Max(ekran.WorkingArea.Left, ekran.WorkingArea.Right - Me.Width)
        Dim usteuzaklik As Integer = Math.Max(ekran.WorkingArea.Top, ekran.WorkingArea.Bottom - Me.Height)

        Me.StartPosition = FormStartPosition.Manual
        Me.Location = New Point(soluzaklik, usteuzaklik)

        ' The combo gets items appended without being cleared, so it is filled only here, once per
        ' form load.
        comboAtolyeDoldur()
        gridDoldur()

    End Sub

    Private Sub comboAtolyeDoldur()

        If vtAc() = False Then
            MsgBox("VT bağlantısı yok!", MsgBoxStyle.Critical, "HATA!")
            Exit Sub
        End If

        Dim sorgu As String = "SELECT bolum_ad FROM uretim_bolum ORDER BY bolum_ad;"
        Dim cmd As OdbcCommand = New OdbcCommand(sorgu, vtBaglanti)

        Dim myReader As OdbcDataReader
        myReader = cmd.ExecuteReader()

        While myReader.Read

            ComboBoxAtolye.Items.Add(myReader.GetString(0))

        End While

        ' The reader is closed so the next command on the same connection, such as gridDoldur's
        ' query, can run.
        myReader.Close()

    End Sub

    Private Sub gridDoldur()

        'veritabani islemleri
        If vtAc() = False Then
            MsgBox("VT bağlantısı yok!", MsgBoxStyle.Critical, "HATA!")
            Exit Sub
        End If

        'VT komutlarinin tanimlanmasi ve cagrilmasi
        Dim sorgu As String = "SELECT bolum_ad, tezgah_ad FROM uretim_tezgah ORDER BY bolum_ad, tezgah_ad;"
        Dim cmd As OdbcCommand = New OdbcCommand(sorgu, vtBaglanti)
        Dim da As New OdbcDataAdapter
        da.SelectCommand = cmd
        cmd.CommandTimeout = 30
        ' Clearing first makes each reload replace the table's rows instead of adding to them.
        DataSetTezgah.Clear()
        da.Fill(DataSetTezgah, "Tezgahlar")

        'Grid'i doldurma ve ayarlari            
        With Me.DataGridViewTezgah
            .AutoGenerateColumns = True
            .DataSource = DataSetTezgah
            .DataMember = "Tezgahlar"
        End With

        ' Runs after binding because AutoGenerateColumns creates the columns only once DataSource
        ' and DataMember are set.
        KolonlariAyarlaTezgahlar(DataGridViewTezgah)

        DataGridViewTezgah.Refresh()

    End Sub

    Private Sub ButtonKaydet_Click(sender As Object, e As EventArgs) Handles ButtonKaydet.Click

        'vt bağlantı
        If vtAc() = False Then
            MsgBox("VT bağlantısı yok!", MsgBoxStyle.Critical, "HATA!")
            Exit Sub
        End If

        Dim sorgu As String

        'yeni kayıt
        If yeniKayit Then
            ' ODBC uses positional ? markers, so the parameter names below are ignored and only
            ' the order of the AddWithValue calls matters: new values first, then the old key.
            sorgu = "INSERT INTO uretim_tezgah(bolum_ad, tezgah_ad) " +
                    "VALUES(?, ?);"

        Else
            'mevcut Kayıdı Update
            sorgu = "UPDATE uretim_tezgah SET bolum_ad = ?, 
                                                 tezgah_ad = ?
                                                 WHERE bolum_ad = ?
                                                 AND tezgah_ad = ?;"
        End If

        Dim cmd As OdbcCommand = New OdbcCommand(sorgu, vtBaglanti)
        cmd.Parameters.AddWithValue("bolum_ad", ComboBoxAtolye.Text)
        cmd.Parameters.AddWithValue("tezgah_ad", TextBoxTezgah.Text)
        If Not yeniKayit Then
            ' A value that was never captured becomes an empty string instead of Nothing.
            cmd.Parameters.AddWithValue("eski_bolum_ad", If(bolumIlkHali, ""))
            cmd.Parameters.AddWithValue("eski_tezgah_ad", If(tezgahIlkHali, ""))
        End If

        ' Finally runs whether or not the command succeeded, so the inputs are cleared, the grid
        ' reloaded and the entry panel locked in every case.
        Try
            cmd.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox("Bu tezgah önceden girilmiş! " + Chr(13) + ex.Message, MsgBoxStyle.Critical, "HATA!")

        Finally

            TextBoxTezgah.Text = ""
            ComboBoxAtolye.Text = ""
            gridDoldur()
            girisKilite()

        End Try

    End Sub

    ''' <summary>
    ''' Enables the grid side and disables the entry side; girisAc does the reverse, so only one
    ''' side is usable at a time.
    ''' </summary>
    Private Sub girisKilite()
        SplitContainer1.Panel1.Enabled = True
        SplitContainer1.Panel2.Enabled = False
    End Sub

    Private Sub girisAc()
        SplitContainer1.Panel1.Enabled = False
        SplitContainer1.Panel2.Enabled = True
    End Sub

    Private Sub ButtonIptal_Click(sender As Object, e As EventArgs) Handles ButtonIptal.Click
        girisKilite()
    End Sub

    Private Sub YeniKayıtToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles YeniKayıtToolStripMenuItem.Click

        yeniKayit = True
        girisAc()

    End Sub

    Private Sub KayıtDüzenleToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles KayıtDüzenleToolStripMenuItem.Click

        ' A row must be selected: its values are the ones edited.
        If DataGridViewTezgah.SelectedRows.Count >= 1 Then

            yeniKayit = False

            bolumIlkHali = DataGridViewTezgah.SelectedRows(0).Cells("bolum_ad").Value
            tezgahIlkHali = DataGridViewTezgah.SelectedRows(0).Cells("tezgah_ad").Value

            ComboBoxAtolye.SelectedItem = bolumIlkHali
            TextBoxTezgah.Text = tezgahIlkHali

            girisAc()
        End If

    End Sub

    Private Sub KayıtSilToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles KayıtSilToolStripMenuItem.Click

        'aktif satirin indeksini al
        If DataGridViewTezgah.SelectedRows.Count < 1 Or DataGridViewTezgah.RowCount < 1 Then
            MsgBox("Silinecek kayıt bulunamadı!!", MsgBoxStyle.Critical, "Silme Hatası!")
            Exit Sub
        Else
            ' The key is read before the confirmation so the dialog can name the machine and the
            ' DELETE uses exactly those values.
            bolumIlkHali = DataGridViewTezgah.SelectedRows(0).Cells("bolum_ad").Value
            tezgahIlkHali = DataGridViewTezgah.SelectedRows(0).Cells("tezgah_ad").Value
        End If

        If MessageBox.Show(bolumIlkHali + " Atölyesindeki " + tezgahIlkHali + " tezgahı silinecektir!" + vbCrLf +
                           "Devam edilsin mi?", "İşleme Başlama Onayı", MessageBoxButtons.YesNo) = DialogResult.No Then
            Exit Sub
        End If

        'vt bağlantı
        If vtAc() = False Then
            MsgBox("VT bağlantısı yok!", MsgBoxStyle.Critical, "HATA!")
            Exit Sub
        End If

        Dim sorgu As String = "DELETE FROM uretim_tezgah WHERE bolum_ad = ? AND tezgah_ad = ?;"
        Dim cmd As OdbcCommand = New OdbcCommand(sorgu, vtBaglanti)
        cmd.Parameters.AddWithValue("bolum_ad", If(bolumIlkHali, ""))
        cmd.Parameters.AddWithValue("tezgah_ad", If(tezgahIlkHali, ""))

        Try
            cmd.ExecuteNonQuery()

        Catch ex As Exception
            ' Any failure of the DELETE is shown as the machine being in use, followed by the
            ' driver's own text.
            MsgBox("Bu tezgah operasyonlarda kullanılmış! Silinemez! " + Chr(13) + ex.Message, MsgBoxStyle.Critical, "HATA!")

        Finally
            ' Reloaded even after a failed delete, so the grid shows what the table actually
            ' holds.
            gridDoldur()

        End Try

    End Sub

End Class
