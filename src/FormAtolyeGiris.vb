' Manages the list of workshop names stored in the uretim_bolum table: it shows them in a grid and
' lets the user add, rename or delete one. The menu handlers set the mode and the original name,
' then lock the list panel and open the edit panel. The Save handler reads that state, so Edit
' must run before Save for a rename. After a successful write the grid is reloaded from the
' database and the panels swap back.
Imports System.Data.Odbc
Imports System.Drawing

Public Class FormAtolyeGiris

    ''' <summary>
    ''' Name of the selected row when editing started; it is the UPDATE's WHERE key, so it must stay
    ''' unchanged until Save runs.
    ''' </summary>
    Dim atolyeAdiIlkHali As String
    ''' <summary>
    ''' True selects INSERT on Save, False selects UPDATE. Only the two menu handlers set it.
    ''' </summary>
    Dim yeniKayit As Boolean

    Private Sub FormAtolyeGiris_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Places the form in the bottom-right corner of the working area of its screen, which
        ' leaves out the taskbar. For example, a right edge of 1920 and a width of 400 give X =
        ' 1520.
        Dim scr As Screen = Screen.FromPoint(Me.Location)
        Dim pozX As Integer = scr.WorkingArea.Right - Me.Width
        Dim pozY As Integer = scr.WorkingArea.Bottom - Me.Height
        Me.StartPosition = FormStartPosition.Manual
        Me.Location = New System.Drawing.Point(pozX, pozY)

        atolyeDoldur()

    End Sub

    Private Sub YeniKayıtToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles YeniKayıtToolStripMenuItem.Click

        yeniKayit = True

        ekraniKilitle()
    End Sub

    Private Sub ButtonIptal_Click(sender As Object, e As EventArgs) Handles ButtonIptal.Click

        ekraniKilitAc()

    End Sub

    Private Sub ButtonKaydet_Click(sender As Object, e As EventArgs) Handles ButtonKaydet.Click

        If Not vtAc() Then
            MsgBox("VT bağlantısı yok!", vbCritical, "HATA!")
            Exit Sub
        End If


        Dim sorguSt As String
        Dim atolyeAdi As String = TextBoxAtolye.Text

        ' In edit mode an unchanged name would run an UPDATE that changes nothing, so it is
        ' rejected before any command is built.
        If Not yeniKayit And atolyeAdi = atolyeAdiIlkHali Then
            MsgBox("Atölye Adı üzerinde bir değişiklik yapılmamış!", vbCritical, "HATA!")
            Exit Sub
        End If

        If yeniKayit Then
            sorguSt = "INSERT INTO uretim_bolum(bolum_ad) 
                                  VALUES(?);"
        Else
            sorguSt = "UPDATE uretim_bolum SET bolum_ad = ? WHERE bolum_ad = ?;"
        End If

        ' ODBC binds the ? markers by position, not by parameter name. The new name must therefore
        ' be added first and the old name second, to match SET and then WHERE.
        Dim ekleKmt As New OdbcCommand(sorguSt, vtBaglanti)
        ekleKmt.Parameters.AddWithValue("bolum_ad", atolyeAdi)
        If Not yeniKayit Then
            ekleKmt.Parameters.AddWithValue("eski_bolum_ad", atolyeAdiIlkHali)
        End If

        Try
            ekleKmt.ExecuteNonQuery()
        Catch ex As Exception
            ' Only a unique-key failure ("23505" on PostgreSQL, "(19)" on SQLite) is a name that
            ' exists already; any other error is shown as is.
            If ex.Message.Contains("23505") Or ex.Message.Contains("(19)") Then
                MsgBox("Aynı Atölye önceden oluşturulmuş. Tekrar oluşturulamaz!", MsgBoxStyle.Critical, "YAZMA HATASI")
            Else
                MsgBox(ex.Message, MsgBoxStyle.Critical, "YAZMA HATASI")
            End If
            ' Leaving here skips the reload and the unlock, so the edit panel stays open with the
            ' typed name for correction. Finally still disposes the command.
            Exit Sub
        Finally
            ekleKmt.Dispose()
        End Try

        atolyeDoldur()

        ekraniKilitAc()


    End Sub

    Private Sub KaydıDüzenleToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles KaydıDüzenleToolStripMenuItem.Click

        If DataGridViewAtolye.RowCount < 1 Then
            Exit Sub
        End If

        If DataGridViewAtolye.SelectedRows.Count < 1 Then
            MsgBox("Seçim yapılmamış!", vbCritical, "Seçim Hatası")
            Exit Sub
        End If

        yeniKayit = False

        ' The original name is read from the grid, not the text box, so the UPDATE matches the
        ' stored row even after the user edits the text.
        atolyeAdiIlkHali = DataGridViewAtolye.SelectedRows(0).Cells("bolum_ad").Value.ToString()

        ekraniKilitle()

        ' Filled after locking, because ekraniKilitAc clears this box. Calling them in the other
        ' order would show an empty field.
        TextBoxAtolye.Text = atolyeAdiIlkHali

    End Sub

    Private Sub ekraniKilitle()

        Panel1.Enabled = False
        Panel2.Enabled = True

    End Sub

    Private Sub ekraniKilitAc()

        Panel1.Enabled = True
        Panel2.Enabled = False

        TextBoxAtolye.Text = ""

    End Sub

    Private Sub atolyeDoldur()
        If Not vtAc() Then
            MsgBox("VT bağlantısı yok!", vbCritical, "HATA!")
            Exit Sub
        End If


        Dim sorguSt As String = "SELECT bolum_ad FROM uretim_bolum ORDER BY bolum_ad;"
        Dim Sorgu As New OdbcCommand(sorguSt, vtBaglanti)
        Dim DataAdapter1 As New OdbcDataAdapter
        DataAdapter1.SelectCommand = Sorgu
        Sorgu.CommandTimeout = 30

        ' Cleared before Fill so that reloading replaces the rows instead of adding to them.
        DataSetAtolye.Clear()
        DataAdapter1.Fill(DataSetAtolye, "tezgahListe")

        With DataGridViewAtolye
            .AutoGenerateColumns = True
            .DataSource = DataSetAtolye
            .DataMember = "tezgahListe"
        End With

        Call KolonlariAyarlaTezgahGiris(DataGridViewAtolye)
        DataGridViewAtolye.Refresh()

    End Sub

    Private Sub KaydıSilToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles KaydıSilToolStripMenuItem.Click

        If DataGridViewAtolye.SelectedRows.Count < 1 Then
            MsgBox("Silinecek kayıt bulunamadı!!", vbCritical, "Silme Hatası")
            Exit Sub
        End If

        Dim silinecekAtolyeAdi As String = DataGridViewAtolye.SelectedRows(0).Cells("bolum_ad").Value.ToString()

        Dim cevap As Integer

        cevap = MessageBox.Show(silinecekAtolyeAdi + " isimli Atölye adı silinecektir!" & vbNewLine & "Bu Atölye ürün ağaçları içerisinde kullanılmışsa SİLİNEMEZ!" & vbNewLine & "Devam edilsin mi?", "İşleme Başlama Onayı",
                MessageBoxButtons.YesNo)
        ' Only an explicit No stops the delete; Yes goes on to the database call.
        If cevap = DialogResult.No Then
            Exit Sub
        End If


        If Not vtAc() Then
            MsgBox("VT bağlantısı yok!", vbCritical, "HATA!")
            Exit Sub
        End If


        Dim sorguSt As String = "DELETE FROM uretim_bolum WHERE bolum_ad=?;"
        Dim ekleKmt As New OdbcCommand(sorguSt, vtBaglanti)
        ekleKmt.Parameters.AddWithValue("bolum_ad", silinecekAtolyeAdi)

        Try
            ekleKmt.ExecuteNonQuery()
        Catch ex As Exception
            ' A driver message containing "(19)" (SQLite) or "23503" (PostgreSQL) is treated as the
            ' workshop still being referenced elsewhere. Any other error is shown as is.
            If ex.Message.Contains("(19)") Or ex.Message.Contains("23503") Then
                MsgBox(silinecekAtolyeAdi & " Tezgah bilgilerinde kullanılmış! Silinemez!", vbCritical, "HATA!")
            Else
                MsgBox(ex.Message, vbCritical, "HATA!")
            End If

            ' A failed delete returns before the reload, so the grid still shows the row.
            Exit Sub
        Finally
            ekleKmt.Dispose()
        End Try

        ' The list is reloaded from the database so the grid drops the deleted name.
        atolyeDoldur()

    End Sub
End Class
