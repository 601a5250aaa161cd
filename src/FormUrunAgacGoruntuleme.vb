' Looks up semi-finished stock items, shows the selected item's bill of materials as a tree built
' from recursive recipe queries, and exports that tree to CSV. The grid is loaded once into
' DataSet1's StokArama table and then filtered in memory by the search box. A double-click reads
' the recete_detay rows for the chosen code and recurses through altDalEkle for each component.
' The tree menu actions take the first word of the selected node's text as the stock code and look
' it up with dosyaYoluVer. They then open the model in SolidWorks, show a preview or open the
' operations dialog. Both CSV exports walk the same recipe tables and use the scratch table
' yazilan_recete_listesi to record which recipes have already been expanded.
Imports System.Data.Odbc
Imports System.IO
Imports System.Text
Imports SolidWorks.Interop.sldworks
Imports SolidWorks.Interop.swconst

Public Class FormUrunAgacGoruntuleme
    ''' <summary>
    ''' Shared by CellDoubleClick and altDalEkle. rootNode holds the current tree's top node.
    ''' childNode is reassigned for every row at every depth, so it is valid only between its
    ''' assignment and the recursive call that receives it.
    ''' </summary>
    Dim rootNode, childNode As TreeNode
    Dim levelNode As Integer
    ''' <summary>
    ''' Set just before the operations dialog opens.
    ''' </summary>
    Public stokKod As String

    ''' <summary>
    ''' Runs once when the form loads: it places the form, fills the search list and prepares the
    ''' search box. If the database cannot be opened, it stops after the message and leaves the grid
    ''' empty.
    ''' </summary>
    Private Sub FormUrunAgacGoruntuleme_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim myScreen As Screen = Screen.FromPoint(Me.Location)
        ' Bottom right of the screen's working area. For example, a 1920x1040 working area at the
        ' origin and a 943x642 form give (977, 398).
        Dim x = myScreen.WorkingArea.Right - Me.Width
        Dim y = myScreen.WorkingArea.Bottom - Me.Height
        StartPosition = FormStartPosition.Manual
        Location = New Point(x, y)

        ' VT aç
        If Not vtAc() Then
            MsgBox("VT bağlantısı yok!", vbCritical, "HATA!")
            Exit Sub
        End If
        Console.WriteLine("Bağlantı var.")

        ' Only YARIMAMÜL rows are listed. The text filters later work on this in-memory copy, so
        ' new stock cards appear only after the form is loaded again.
        Dim metin As String = "SELECT stok_kod, stok_ad, dosya_yol, anahtar_kelime FROM stok_kart WHERE stok_tip = 'YARIMAMÜL' ORDER BY stok_kod;"
        Dim HamVeriEtiketleri As New OdbcCommand(metin, vtBaglanti)
        Dim HamVeriAdaptoru As New OdbcDataAdapter
        With HamVeriAdaptoru
            .SelectCommand = HamVeriEtiketleri
        End With
        HamVeriEtiketleri.CommandTimeout = 30
        'Çekim işlemi
        DataSet1.Clear()
        HamVeriAdaptoru.Fill(DataSet1, "StokArama")
        With DataGridView1
            .AutoGenerateColumns = True
            .DataSource = DataSet1
            .DataMember = "StokArama"
        End With

        '=============================================================================
        Call KolonlariAyarla(DataGridView1) 'Kolon ayarlarını formattan al
        DataGridView1.Refresh() '^Kolonları yenile
        '=============================================================================
        Me.Show()
        ' DoEvents lets the shown form paint before focus is set and the tooltip is attached.
        System.Windows.Forms.Application.DoEvents()
        TextBoxKriter.Focus()
        ' The tooltip lists the prefixes handled in TextBoxKriter_TextChanged, and Chr(13) splits
        ' it onto two lines.
        ToolTip1.SetToolTip(Me.TextBoxKriter, "İsme göre arama için *" &
                            Chr(13) & "Anahtar Kelimeye göre arama için +")
    End Sub

    ''' <summary>
    ''' Rebuilds the product tree from scratch for the selected grid row on every double-click. The
    ''' root shows the code and name. Each component node is labelled code - name - quantity - unit
    ''' and is expanded depth-first by altDalEkle before the next sibling row is read.
    ''' </summary>
    Private Sub DataGridView1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        If DataGridView1.RowCount < 1 Then
            MsgBox("Liste boştur!")
            Exit Sub
        End If

        ' VT aç
        If Not vtAc() Then
            MsgBox("VT bağlantısı yok!", vbCritical, "HATA!")
            Exit Sub
        End If

        Cursor = Cursors.WaitCursor
        TreeViewAgac.Nodes.Clear()

        ' Root Node, seçilen ürünün ilk koyulan kısmı olacak.
        Dim rootStokKod As String = DataGridView1.SelectedRows(0).Cells.Item("stok_kod").Value
        ' The root comes from SelectedRows(0), not from e.RowIndex.
        Dim rootStokAdiAl As String = DataGridView1.SelectedRows(0).Cells.Item("stok_Ad").Value


        ' RootNode oluştur
        rootNode = New TreeNode(rootStokKod & " - " & rootStokAdiAl)

        'ROOT NODE EKLE
        TreeViewAgac.Nodes.Add(rootNode)

        Dim metin As String
        Dim etiket As String = ""
        ' ODBC placeholders are positional, so the @recete_kod name given to AddWithValue is only
        ' a label; the order in which parameters are added is what binds them.
        metin = "SELECT recete_detay.stok_kod, stok_kart.stok_ad, recete_detay.recete_miktar, recete_detay.recete_birim 
                        FROM recete_detay 
                        JOIN stok_kart ON stok_kart.stok_kod = recete_detay.stok_kod
                        WHERE recete_detay.recete_kod=?;"

        Dim SqlCmd As New OdbcCommand(metin, vtBaglanti)
        SqlCmd.Parameters.AddWithValue("@recete_kod", rootStokKod)
        Dim DrMyreader As OdbcDataReader = SqlCmd.ExecuteReader

        While DrMyreader.Read()
            ' For a row with code K1, name N, quantity 2 and unit ADET, the label is "K1 - N - 2 -
            ' ADET". The menu handlers recover K1 with Text.Split()(0), so this depends on codes
            ' containing no spaces.
            etiket = DrMyreader.GetString(0) & " - " & DrMyreader.GetString(1) & " - " & DrMyreader.GetDouble(2) & " - " & DrMyreader.GetString(3)
            childNode = New TreeNode(etiket)
            rootNode.Nodes.Add(childNode)
            ' The child is expanded before the next row is read, so this reader stays open while
            ' the recursive call opens its own reader on the same connection.
            altDalEkle(childNode, DrMyreader.GetString(0))
        End While

        DrMyreader.Close()
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Adds every recipe line of gelenStokKod under dugum and recurses into each component, so the
    ''' tree is as deep as the recipe chain. A code with no recipe rows ends its branch.
    ''' </summary>
    Private Sub altDalEkle(ByVal dugum As TreeNode, ByVal gelenStokKod As String)

        ' VT aç
        If Not vtAc() Then
            MsgBox("VT bağlantısı yok!", vbCritical, "HATA!")
            Exit Sub
        End If

        Dim metin As String
        Dim etiket As String
        metin = "SELECT recete_detay.stok_kod, stok_kart.stok_ad, recete_detay.recete_miktar, recete_detay.recete_birim 
                        FROM recete_detay 
                        JOIN stok_kart ON stok_kart.stok_kod = recete_detay.stok_kod
                        WHERE recete_detay.recete_kod=?;"
        Dim SqlCmd As New OdbcCommand(metin, vtBaglanti)
        SqlCmd.Parameters.AddWithValue("@recete_kod", gelenStokKod)

        Dim DrMyreader As OdbcDataReader = SqlCmd.ExecuteReader

        While DrMyreader.Read()
            etiket = DrMyreader.GetString(0) & " - " & DrMyreader.GetString(1) & " - " & DrMyreader.GetDouble(2) & " - " & DrMyreader.GetString(3)
            childNode = New TreeNode(etiket)
            dugum.Nodes.Add(childNode)
            altDalEkle(childNode, DrMyreader.GetString(0))
        End While

        DrMyreader.Close()
    End Sub

    Private Sub TümKırılımlarııAçToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TümKırılımlarııAçToolStripMenuItem.Click
        TreeViewAgac.ExpandAll()
    End Sub

    Private Sub TümKırılımlarıKapatToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TümKırılımlarıKapatToolStripMenuItem.Click
        TreeViewAgac.CollapseAll()
    End Sub

    Private Sub ResmiAçToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ResmiAçToolStripMenuItem.Click

        ' Opens the selected node's model file in the SolidWorks session held by Form1.swApp. The
        ' checks run in this order: unknown code, raw material, missing file, then extension.
        If TreeViewAgac.SelectedNode Is Nothing Then
            MsgBox("Henüz ürün ağacından bir seçim yapılmamış!", vbCritical, "Hata!")
            Exit Sub
        End If
        Cursor = Cursors.WaitCursor
        ' The result of dosyaYoluVer is read by position. Index 0 is the file path, index 1 is
        ' compared with HAMMADDE, and index 2 is compared with "-" to detect a code that was not
        ' found.
        Dim gelenDosyaYolu As String() = dosyaYoluVer(TreeViewAgac.SelectedNode.Text.Split()(0))
        If (gelenDosyaYolu(2)) = "-" Then
            Cursor = Cursors.Default

            MsgBox("Stok kodu bulunamadı!", vbCritical, "Hata!")
            Exit Sub
        End If
        If gelenDosyaYolu(1) = "HAMMADDE" Then
            Cursor = Cursors.Default
            MsgBox("Hammaddeler açılamaz!", vbInformation, "Hata!")
            Exit Sub
        End If

        ' File.Exists also returns False for an empty path or for a path the process has no
        ' permission to read.
        If Not File.Exists(gelenDosyaYolu(0)) Then
            Cursor = Cursors.Default
            MsgBox(gelenDosyaYolu(0) & " Dosyası bulunamadı!", vbCritical, "Hata!")
            Exit Sub
        End If

        ' OpenDoc6 fills longstatus and longwarnings through ByRef arguments.
        Dim longstatus As Long
        Dim longwarnings As Long
        Dim newDoc As ModelDoc2
        Dim arananUzanti As String
        arananUzanti = FormGuncelle.BaseFilenameExtension(gelenDosyaYolu(0))

        ' Select Case compares strings exactly, so only all-upper or all-lower extensions open. A
        ' mixed-case extension such as SldPrt falls to Case Else.
        Select Case arananUzanti
            Case "SLDPRT"
                newDoc = Form1.swApp.OpenDoc6(gelenDosyaYolu(0), swDocumentTypes_e.swDocPART, swOpenDocOptions_e.swOpenDocOptions_LoadModel, "", longstatus, longwarnings)
            Case "sldprt"
                newDoc = Form1.swApp.OpenDoc6(gelenDosyaYolu(0), swDocumentTypes_e.swDocPART, swOpenDocOptions_e.swOpenDocOptions_LoadModel, "", longstatus, longwarnings)
            Case "SLDASM"
                newDoc = Form1.swApp.OpenDoc6(gelenDosyaYolu(0), swDocumentTypes_e.swDocASSEMBLY, swOpenDocOptions_e.swOpenDocOptions_LoadModel, "", longstatus, longwarnings)
            Case "sldasm"
                newDoc = Form1.swApp.OpenDoc6(gelenDosyaYolu(0), swDocumentTypes_e.swDocASSEMBLY, swOpenDocOptions_e.swOpenDocOptions_LoadModel, "", longstatus, longwarnings)
            Case Else
                MsgBox("Dosya uzantı hatası var: " & FormGuncelle.BaseFilenameExtension(gelenDosyaYolu(0)))
        End Select
        'MODELDOC2 Geri dönüşüne bakılmalı.
        If longwarnings = swFileLoadWarning_e.swFileLoadWarning_AlreadyOpen Then
            Form1.swApp.ActivateDoc2(gelenDosyaYolu(0), False, longwarnings)
            Console.WriteLine(longwarnings & " Uyarısı. Dosya açıkmış. Aktive edildi.")
        End If
        Cursor = Cursors.Default
    End Sub

    Private Sub KırılımAdediToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles KırılımAdediToolStripMenuItem.Click
        ' Writes the whole tree to the console one node per line, in pre-order: each node comes
        ' before its children, and siblings appear in display order.
        For Each n As TreeNode In TreeViewAgac.Nodes
            PrintRecursive(n)
        Next
    End Sub

    Private Sub PrintRecursive(n As TreeNode)
        Console.WriteLine(n.Text)
        For Each subn As TreeNode In n.Nodes
            PrintRecursive(subn)
        Next
    End Sub

    ''' <summary>
    ''' Shows the JPEG preview for the selected node. The path is built from Form1.jpgYolu, the name
    ''' returned by FormGuncelle.BaseFilename for the model path, and a .jpg suffix.
    ''' </summary>
    Private Sub ÖnizlemeAçToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ÖnizlemeAçToolStripMenuItem.Click
        'AYARLI ÖNİZLEME AÇ
        If TreeViewAgac.SelectedNode Is Nothing Then
            MsgBox("Henüz ürün ağacından bir seçim yapılmamış! ")
            Exit Sub
        End If
        Dim gelenDosyaYolu As String() = dosyaYoluVer(TreeViewAgac.SelectedNode.Text.Split()(0))
        If (gelenDosyaYolu(2)) = "-" Then
            MsgBox("Stok kodu bulunamadı!")
            Exit Sub
        End If
        If gelenDosyaYolu(1) = "HAMMADDE" Then
            MsgBox("Hammaddeler açılamaz!")
            Exit Sub
        End If
        FormArama.GelenYolOnizleme = Form1.jpgYolu & "\" & FormGuncelle.BaseFilename(gelenDosyaYolu(0)) & ".jpg"
        ' Disposing the default instance first makes Show create a new FormOnizleme instead of
        ' reusing the previous window.
        FormOnizleme.Dispose()
        FormOnizleme.Show()
        ' Me.Select returns focus to this form while the preview stays open.
        Me.Select()

    End Sub

    ''' <summary>
    ''' Filters the StokArama rows already in memory on every keystroke. An empty box rebinds the
    ''' grid to the full DataSet; any other text binds a DataView with a Like filter in its place.
    ''' </summary>
    Private Sub TextBoxKriter_TextChanged(sender As Object, e As EventArgs) Handles TextBoxKriter.TextChanged

        If Me.TextBoxKriter.Text.Length = 0 Then

            With DataGridView1
                .AutoGenerateColumns = True
                .DataSource = (DataSet1)
                .DataMember = "StokArama"
            End With
            Call KolonlariAyarla(DataGridView1) ' Kolon ayarlarını formattan al
            DataGridView1.Refresh()  ' Kolonları yenile
            Exit Sub
        End If
        Dim kriterIfadesi = ""
        ' The text passes through Form1.SQLKelimeKontrol before it is placed inside the quotes of
        ' the filter expression.
        Dim parametre As String = Form1.SQLKelimeKontrol(TextBoxKriter.Text)

        ' Dataview tanımla DataSet1 içinden beslenen tablo "StokArama" olacak.
        Dim dw As New DataView(DataSet1.Tables("StokArama"))
        ' The first character picks the column. "*vida" gives stok_ad Like 'vida%', "+vida" gives
        ' anahtar_kelime Like '%vida%', and any other text matches stok_kod by prefix using the
        ' whole text. A lone * or + leaves the filter empty, which shows every row.
        Select Case parametre.Substring(0, 1)
            Case Is = "*"
                If parametre.Length > 1 Then
                    kriterIfadesi = "stok_ad Like '" & parametre.Substring(1) & "%' "
                End If
            Case Is = "+"
                If parametre.Length > 1 Then
                    kriterIfadesi = "anahtar_kelime Like '%" & parametre.Substring(1) & "%' "
                End If
            Case Else
                kriterIfadesi = "stok_kod Like '" & parametre & "%' "
        End Select
        dw.RowFilter = kriterIfadesi

        ' Binding the DataView replaces the DataSet binding, which is why the empty-text branch
        ' sets DataMember again.
        Me.DataGridView1.DataSource = dw

        Call KolonlariAyarla(DataGridView1) 'Kolon ayarlarını formattan al
        DataGridView1.Refresh() '^Kolonları yenile
    End Sub

    ''' <summary>
    ''' Opens the operations dialog for the selected node's code after refusing unknown codes and
    ''' raw materials.
    ''' </summary>
    Private Sub OperasyonlarıGörToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OperasyonlarıGörToolStripMenuItem.Click
        If TreeViewAgac.SelectedNode Is Nothing Then
            MsgBox("Henüz ürün ağacından bir seçim yapılmamış! ")
            Exit Sub
        End If

        Dim gelenDosyaYolu As String() = dosyaYoluVer(TreeViewAgac.SelectedNode.Text.Split()(0))

        If (gelenDosyaYolu(2)) = "-" Then
            MsgBox("Stok kodu bulunamadı!")
            Exit Sub
        End If

        If gelenDosyaYolu(1) = "HAMMADDE" Then
            MsgBox("Hammaddelere Operasyon verilemez!")
            Exit Sub
        End If

        ' The same first word that was looked up above is stored in the public field. Dispose then
        ' makes ShowDialog open a fresh modal instance.
        stokKod = (TreeViewAgac.SelectedNode.Text.Split()(0))
        FormOperasyonGor.Dispose()
        FormOperasyonGor.ShowDialog()
    End Sub

    ''' <summary>
    ''' Exports the selected item's recipe tree to &lt;code&gt;.csv in My Documents as
    ''' parent;component;unit;quantity lines, then opens the file. Recipes are read on the main
    ''' connection, while the list of expanded recipes lives on the sanal connection.
    ''' </summary>
    Private Sub CSVAktarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CSVAktarToolStripMenuItem.Click
        If DataGridView1.Rows.Count < 1 Or DataGridView1.SelectedRows.Count < 1 Then
            MsgBox("Bir seçim yapmalısınız!", vbCritical, "Aktarma Hatası")
            Exit Sub
        End If

        ' VT aç
        If Not vtAc() Then
            MsgBox("VT bağlantısı yok!", vbCritical, "HATA!")
            Exit Sub
        End If

        ' VT Sanal aç
        If Not vtAcSanal() Then
            MsgBox("Sanal VT bağlantısı yok!", vbCritical, "HATA!")
            Exit Sub
        End If

        Dim metin As String

        ' The scratch table is recreated empty for each export, so marks from an earlier run
        ' cannot stop expansion. The root code is inserted before any component is visited.
        metin = "DROP TABLE IF EXISTS yazilan_recete_listesi;"
        Dim SqlCmd As New OdbcCommand(metin, vtBaglantiSanal)
        SqlCmd.ExecuteNonQuery()
        SqlCmd.CommandText = "CREATE TABLE IF NOT EXISTS yazilan_recete_listesi 
                    (recete_kod TEXT Not NULL UNIQUE PRIMARY KEY);"
        SqlCmd.ExecuteNonQuery()
        SqlCmd.CommandText = "DELETE FROM yazilan_recete_listesi;"
        SqlCmd.ExecuteNonQuery()

        Dim seciliStokKod As String = DataGridView1.SelectedRows(0).Cells.Item("stok_kod").Value
        Dim cikisYolu As String = System.Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\" & seciliStokKod & ".csv"
        SqlCmd.CommandText = "INSERT INTO yazilan_recete_listesi(recete_kod)
                                        VALUES(?) ON CONFLICT(recete_kod) DO NOTHING;"
        SqlCmd.Parameters.AddWithValue("@recete_kod", seciliStokKod)
        SqlCmd.ExecuteNonQuery()
        metin = "SELECT stok_kod, recete_birim, recete_miktar 
                                        FROM recete_detay
                                        WHERE recete_kod = ?;"
        Dim readSqlCmd As New OdbcCommand(metin, vtBaglanti)
        readSqlCmd.Parameters.AddWithValue("@recete_kod", seciliStokKod)
        Dim gelenStokKod As String
        Dim metinYaz As String
        Dim DrMyreader As OdbcDataReader
        ' Append is False, so an earlier export for the same code is overwritten. Encoding.UTF8
        ' writes a byte order mark at the start of the file.
        Using sw As New StreamWriter(cikisYolu, False, System.Text.Encoding.UTF8)
            DrMyreader = readSqlCmd.ExecuteReader
            If DrMyreader.HasRows Then
                While DrMyreader.Read()
                    gelenStokKod = DrMyreader.GetString(0)
                    ' For root R with line K1, unit ADET and quantity 2, the row is R;K1;ADET;2.
                    ' The Single is converted to text with the current culture, so a fraction may
                    ' be written with a comma as the decimal separator.
                    metinYaz = seciliStokKod & ";" & gelenStokKod & ";" & DrMyreader.GetString(1) & ";" & DrMyreader.GetFloat(2)
                    ' csvYaz writes this line and decides whether K1's own recipe is expanded.
                    csvYaz(sw, gelenStokKod, metinYaz)
                End While
            End If
            sw.Flush()
            sw.Close()
        End Using
        ' The finished file is passed to Process.Start to be opened after the writer has been
        ' closed.
        Process.Start(cikisYolu)
        DrMyreader.Close()
    End Sub

    ''' <summary>
    ''' Writes one line, then recurses into that component's own recipe. A component already listed
    ''' in the scratch table keeps its line but is not expanded again.
    ''' </summary>
    Private Sub csvYaz(gelenSw As StreamWriter, gelenReceteKod As String, gelenMetin As String)
        gelenSw.WriteLine(gelenMetin)
        ' Every line is written; only the first one of a component expands its recipe.
        If receteOncedenYazilmisMi(gelenReceteKod) Then Exit Sub
        ' VT aç
        If Not vtAc() Then
            MsgBox("VT bağlantısı yok!", vbCritical, "HATA!")
            Exit Sub
        End If

        Dim metin As String
        Dim gelenStokKod As String
        metin = "SELECT stok_kod, recete_birim, recete_miktar 
                                        FROM recete_detay
                                        WHERE recete_kod = ?;"
        ' Lines of a nested recipe use that recipe's code as the first field, so each row names
        ' its direct parent rather than the exported root.
        Dim readSqlCmd As New OdbcCommand(metin, vtBaglanti)
        readSqlCmd.Parameters.AddWithValue("@recete_kod", gelenReceteKod)
        Dim DrMyreader As OdbcDataReader = readSqlCmd.ExecuteReader
        Dim yazilacakMetin As String

        If DrMyreader.HasRows Then
            While DrMyreader.Read()
                gelenStokKod = DrMyreader.GetString(0)
                yazilacakMetin = gelenReceteKod & ";" & gelenStokKod & ";" & DrMyreader.GetString(1) & ";" & DrMyreader.GetFloat(2)
                ' The recursion is depth-first, so a component's sub-recipe lines follow directly
                ' after its own line in the file.
                csvYaz(gelenSw, gelenStokKod, yazilacakMetin)
            End While
        End If
        DrMyreader.Close()
    End Sub

    ''' <summary>
    ''' Checks and marks in one step on the sanal connection. The first call for a code finds a
    ''' count of 0, inserts the code and returns False; every later call finds 1 and returns True.
    ''' If the connection cannot be opened, it returns False, so the caller expands the recipe
    ''' without marking it.
    ''' </summary>
    Private Function receteOncedenYazilmisMi(gelenReceteKod As String) As Boolean
        ' VT Sanal aç
        If Not vtAcSanal() Then
            MsgBox("Sanal VT bağlantısı yok!", vbCritical, "HATA!")
            Return False
        End If

        Dim metin As String
        Dim yanit As Boolean
        metin = "SELECT COUNT(*) FROM yazilan_recete_listesi
                                            WHERE recete_kod = ?;"
        Dim SqlCmdRead As New OdbcCommand(metin, vtBaglantiSanal)
        SqlCmdRead.Parameters.AddWithValue("@recete_kod", gelenReceteKod)
        Dim DrMyreader As OdbcDataReader = SqlCmdRead.ExecuteReader
        ' COUNT(*) yields exactly one row, so the loop body runs once.
        While DrMyreader.Read()
            If DrMyreader.GetInt64(0) > 0 Then
                yanit = True
            Else
                yanit = False
                metin = "INSERT INTO yazilan_recete_listesi(recete_kod)
                                        VALUES(?) ON CONFLICT(recete_kod) DO NOTHING;"
                Dim SqlCmd As New OdbcCommand(metin, vtBaglantiSanal)
                SqlCmd.Parameters.AddWithValue("@recete_kod", gelenReceteKod)
                SqlCmd.ExecuteNonQuery()
            End If
        End While
        DrMyreader.Close()
        Return yanit
    End Function

    ''' <summary>
    ''' Writes the same tree grouped by recipe instead of depth-first. It first collects every code
    ''' in the subtree that has recipe lines, then lists each collected recipe's lines under a
    ''' header, sorted by recipe code and component code. Unlike CSVAktar, it uses the scratch table
    ''' on the main connection and empties it instead of recreating it.
    ''' </summary>
    Private Sub CSVAktarSAPToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CSVAktarSAPToolStripMenuItem.Click
        If DataGridView1.Rows.Count < 1 Or DataGridView1.SelectedRows.Count < 1 Then
            MsgBox("Bir seçim yapmalısınız!", vbCritical, "Aktarma Hatası")
            Exit Sub
        End If

        ' VT aç
        If Not vtAc() Then
            MsgBox("VT bağlantısı yok!", vbCritical, "HATA!")
            Exit Sub
        End If

        Dim seciliStokKod As String = DataGridView1.SelectedRows(0).Cells.Item("stok_kod").Value
        Dim cikisYolu As String = System.Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\" & seciliStokKod & ".csv"

        Dim metin As String
        metin = "DELETE FROM yazilan_recete_listesi;"
        Dim SqlCmd As New OdbcCommand(metin, vtBaglanti)
        SqlCmd.ExecuteNonQuery()
        SqlCmd.CommandText = "INSERT INTO yazilan_recete_listesi(recete_kod)
                                        VALUES(?) ON CONFLICT(recete_kod) DO NOTHING;"
        SqlCmd.Parameters.AddWithValue("@recete_kod", seciliStokKod)
        SqlCmd.ExecuteNonQuery()
        SqlCmd.CommandText = "SELECT stok_kod, recete_birim, recete_miktar 
                                        FROM recete_detay
                                        WHERE recete_kod = ?;"
        ' The parameter added above is still bound, so this reads the root recipe.
        Dim DrMyreader As OdbcDataReader = SqlCmd.ExecuteReader
        Dim gelenStokKod As String
        If DrMyreader.HasRows Then
            While DrMyreader.Read()
                gelenStokKod = DrMyreader.GetString(0)
                ' altDalaIn adds the component to the list only if it has recipe lines of its own,
                ' and then descends into them.
                altDalaIn(gelenStokKod)
            End While
        End If
        DrMyreader.Close()

        SqlCmd.Parameters.Clear()
        ' The LEFT JOIN returns every recipe line of every listed code. Because the list holds
        ' each code once, a component used in several places has its recipe printed only once. For
        ' example, a list {R, K1} with recipes R:{K1,K2} and K1:{H1} gives rows R;K1, R;K2 and
        ' K1;H1, each with its unit and quantity.
        SqlCmd.CommandText = "SELECT yazilan_recete_listesi.recete_kod,
                                        recete_detay.stok_kod,
                                        recete_detay.recete_birim,
                                        recete_detay.recete_miktar
                                    FROM yazilan_recete_listesi 
                                    LEFT JOIN recete_detay ON recete_detay.recete_kod = yazilan_recete_listesi.recete_kod
                                    ORDER BY yazilan_recete_listesi.recete_kod, stok_kod;"
        Dim metinYaz As String
        DrMyreader = SqlCmd.ExecuteReader
        If DrMyreader.HasRows Then
            ' The file is opened for writing only when the query returned rows.
            Using sw As New StreamWriter(cikisYolu, False, System.Text.Encoding.UTF8)
                sw.WriteLine("Reçete Kodu; Alt Stok Kodu; Reçetedeki Birim; Reçetedeki Miktar")
                While DrMyreader.Read()
                    ' A selected item with no recipe lines comes back once, with no component.
                    If DrMyreader.IsDBNull(1) Then Continue While
                    metinYaz = DrMyreader.GetString(0) & ";" & DrMyreader.GetString(1) & ";" & DrMyreader.GetString(2) & ";" & DrMyreader.GetFloat(3)
                    sw.WriteLine(metinYaz)
                End While
                sw.Flush()
                sw.Close()
            End Using
        End If
        Process.Start(cikisYolu)

        DrMyreader.Close()

    End Sub

    ''' <summary>
    ''' Adds one code to the scratch table on the main connection. ON CONFLICT DO NOTHING makes
    ''' repeated calls for the same code add nothing. Any exception is caught and discarded, so a
    ''' failed insert leaves the code off the list without a message.
    ''' </summary>
    Private Sub receteListesineEkle(gelenStokKod As String)
        ' VT aç
        If Not vtAc() Then
            MsgBox("Sanal VT bağlantısı yok!", vbCritical, "HATA!")
            Exit Sub
        End If

        Dim metin As String
        metin = "INSERT INTO yazilan_recete_listesi(recete_kod)
                                        VALUES(?) ON CONFLICT(recete_kod) DO NOTHING;"

        Dim SqlCmd As New OdbcCommand(metin, vtBaglanti)
        SqlCmd.Parameters.AddWithValue("@recete_kod", gelenStokKod)
        Try
            SqlCmd.ExecuteNonQuery()
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Walks the recipe of gelenStokKod depth-first and records that code only when it has at least
    ''' one line, so leaf components never appear in the list. The parent is inserted once per
    ''' recipe row; after the first insert, the conflict clause ignores the rest.
    ''' </summary>
    Private Sub altDalaIn(gelenStokKod As String)
        ' VT aç
        If Not vtAc() Then
            MsgBox("VT bağlantısı yok!", vbCritical, "HATA!")
            Exit Sub
        End If

        Dim metin As String
        Dim gelenAltStok As String
        metin = "SELECT stok_kod, recete_birim, recete_miktar 
                                        FROM recete_detay
                                        WHERE recete_kod = ?;"
        Dim SqlCmd As New OdbcCommand(metin, vtBaglanti)
        SqlCmd.Parameters.AddWithValue("@recete_kod", gelenStokKod)
        Dim DrMyreader As OdbcDataReader = SqlCmd.ExecuteReader
        If DrMyreader.HasRows Then
            While DrMyreader.Read()
                receteListesineEkle(gelenStokKod)
                gelenAltStok = DrMyreader.GetString(0)
                altDalaIn(gelenAltStok)
            End While
        End If
        DrMyreader.Close()
        SqlCmd.Dispose()
    End Sub

End Class
