Imports System.Data.Odbc
Imports System.IO
Imports SolidWorks.Interop.sldworks
Imports SolidWorks.Interop.swconst

''' <summary>
''' Resim Arama: lists every stock card, filters the list in memory, opens the selected card's model
''' in SolidWorks and shows its preview. Form1 disposes the default instance before each Show, so
''' every opening loads the list again.
''' </summary>
Public Class FormArama

    ''' <summary>
    ''' The JPG that FormOnizleme shows. Shared, so FormUrunAgacGoruntuleme can set it without
    ''' creating a hidden FormArama.
    ''' </summary>
    Public Shared GelenYolOnizleme As String = ""

    Private Sub FormArama_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Bottom right of the working area, as the other forms.
        Dim scr As Screen = Screen.FromPoint(Me.Location)
        Me.StartPosition = FormStartPosition.Manual
        Me.Location = New Point(scr.WorkingArea.Right - Me.Width, scr.WorkingArea.Bottom - Me.Height)
        Me.ActiveControl = TextBoxKriter

        If Not vtAc() Then
            MsgBox("VT bağlantısı yok!", vbCritical, "HATA!")
            Exit Sub
        End If

        Dim komut As New OdbcCommand("SELECT stok_kod, stok_ad, dosya_yol, anahtar_kelime FROM stok_kart ORDER BY stok_kod;", vtBaglanti)
        Dim adaptor As New OdbcDataAdapter(komut)
        DataSet1.Clear()
        adaptor.Fill(DataSet1, "StokArama")
        filtreUygula()
    End Sub

    Private Sub TextBoxKriter_TextChanged(sender As Object, e As EventArgs) Handles TextBoxKriter.TextChanged
        filtreUygula()
    End Sub

    Private Sub filtreUygula()
        If listeFiltrele(DataGridView1, DataSet1.Tables("StokArama"), TextBoxKriter.Text) Then KolonlariAyarla(DataGridView1)
    End Sub

    ''' <summary>
    ''' Binds the grid to tablo through a DataView filtered as in FormUrunAgacGoruntuleme: a leading
    ''' "*" keeps names that start with the rest, a leading "+" keywords that contain it (only when
    ''' the table has anahtar_kelime), any other text codes that start with it. An empty box, or a
    ''' lone "*" or "+", shows every row. Returns False, binding nothing, when the list was never
    ''' read. Also used by the stock card and picker forms.
    ''' </summary>
    Friend Shared Function listeFiltrele(grid As DataGridView, tablo As DataTable, kriter As String) As Boolean
        If tablo Is Nothing Then Return False

        Dim parametre As String = Form1.SQLKelimeKontrol(kriter)
        Dim kriterIfadesi As String = ""
        If parametre.StartsWith("*") Then
            If parametre.Length > 1 Then kriterIfadesi = "stok_ad Like '" & parametre.Substring(1) & "%'"
        ElseIf parametre.StartsWith("+") AndAlso tablo.Columns.Contains("anahtar_kelime") Then
            If parametre.Length > 1 Then kriterIfadesi = "anahtar_kelime Like '%" & parametre.Substring(1) & "%'"
        ElseIf parametre <> "" Then
            kriterIfadesi = "stok_kod Like '" & parametre & "%'"
        End If

        grid.DataSource = New DataView(tablo, kriterIfadesi, "", DataViewRowState.CurrentRows)
        Return True
    End Function

    ''' <summary>
    ''' dosyaYoluVer's result for the selected card (0 path, 1 type, 2 code), or Nothing after a
    ''' message when there is no selection, the card is raw material or has no model file name.
    ''' </summary>
    Private Function seciliDosya() As String()
        If DataGridView1.SelectedRows.Count < 1 Then
            MsgBox("Listeden bir seçim yapılmamış!", vbCritical, "Hata!")
            Return Nothing
        End If

        Dim gelenDosyaYolu As String() = dosyaYoluVer(DataGridView1.SelectedRows(0).Cells("stok_kod").Value.ToString)
        If gelenDosyaYolu Is Nothing Then Return Nothing
        ' A code with no row leaves the slots Nothing, which compares equal to "".
        If gelenDosyaYolu(2) = "" Or gelenDosyaYolu(2) = "-" Then
            MsgBox("Stok kodu bulunamadı!", vbCritical, "Hata!")
            Return Nothing
        End If
        If gelenDosyaYolu(1) = "HAMMADDE" Then
            MsgBox("Hammaddeler açılamaz!", vbInformation, "Hata!")
            Return Nothing
        End If
        ' BaseFilename needs a "." in the file name.
        If Not FormGuncelle.Filename(gelenDosyaYolu(0)).Contains(".") Then
            MsgBox("Stok kartında dosya yolu yok!", vbCritical, "Hata!")
            Return Nothing
        End If

        Return gelenDosyaYolu
    End Function

    Private Sub ResmiAçToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ResmiAçToolStripMenuItem.Click
        Dim gelenDosyaYolu As String() = seciliDosya()
        If gelenDosyaYolu Is Nothing Then Exit Sub

        If Not File.Exists(gelenDosyaYolu(0)) Then
            MsgBox(gelenDosyaYolu(0) & " Dosyası bulunamadı!", vbCritical, "Hata!")
            Exit Sub
        End If

        Dim dokumanTipi As Integer
        Select Case FormGuncelle.BaseFilenameExtension(gelenDosyaYolu(0)).ToUpperInvariant
            Case "SLDPRT"
                dokumanTipi = swDocumentTypes_e.swDocPART
            Case "SLDASM"
                dokumanTipi = swDocumentTypes_e.swDocASSEMBLY
            Case Else
                MsgBox("Dosya uzantı hatası var: " & FormGuncelle.BaseFilenameExtension(gelenDosyaYolu(0)), vbCritical, "Hata!")
                Exit Sub
        End Select

        Cursor = Cursors.WaitCursor
        Dim longstatus As Long
        Dim longwarnings As Long
        Dim newDoc As ModelDoc2 = Form1.swApp.OpenDoc6(gelenDosyaYolu(0), dokumanTipi, swOpenDocOptions_e.swOpenDocOptions_LoadModel, "", longstatus, longwarnings)
        If newDoc Is Nothing Then
            MsgBox(gelenDosyaYolu(0) & " açılamadı! Hata kodu: " & longstatus, vbCritical, "Hata!")
        ElseIf longwarnings = swFileLoadWarning_e.swFileLoadWarning_AlreadyOpen Then
            Form1.swApp.ActivateDoc2(gelenDosyaYolu(0), False, longstatus)
        End If
        Cursor = Cursors.Default
    End Sub

    Private Sub ÖnizlemeAçToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ÖnizlemeAçToolStripMenuItem.Click
        Dim gelenDosyaYolu As String() = seciliDosya()
        If gelenDosyaYolu Is Nothing Then Exit Sub

        GelenYolOnizleme = Form1.jpgYolu & "\" & FormGuncelle.BaseFilename(gelenDosyaYolu(0)) & ".jpg"
        FormOnizleme.Dispose()
        FormOnizleme.Show()
        ' Gives focus back to the list after the preview opens.
        Me.Select()
    End Sub

End Class
