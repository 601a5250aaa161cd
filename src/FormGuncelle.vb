' Shows a SolidWorks model's custom properties, mass and measured dimensions in an editing form,
' then writes them back to the model and to an ODBC database. Load reads everything from the model
' held in Form1.swModelTakas and fills the operations grid from the operasyon tables.
' Button2_Click validates, rewrites the properties, saves the model and, when the stock code
' matches the file name, calls VeriTabanaYaz. VeriTabanaYaz writes the stock card, the bill of
' materials and the operations over the shared vtBaglanti connection. It reports whether the form
' must stay open through the cikisIptal field.
Imports System.Data.Odbc
Imports System.IO
Imports System.Globalization
Imports SolidWorks.Interop.sldworks
Imports SolidWorks.Interop.swconst

Public Class FormGuncelle
    ''' <summary>
    ''' Set to HAMMADDE, HAZIRMALZEME or YARIMAMÜL just before FormHammaddeArama is shown. It is
    ''' public so it can be read from outside this form.
    ''' </summary>
    Public AramaKriter As String
    ''' <summary>
    ''' Grid row index of the last right-click, used by the row delete menu.
    ''' </summary>
    Private seciliSatirNo As Integer = 0
    ''' <summary>
    ''' Button2_Click resets this to False before VeriTabanaYaz runs. VeriTabanaYaz sets it to True
    ''' on the failures it wants corrected, and Button2_Click then leaves the form open instead of
    ''' closing it.
    ''' </summary>
    Private cikisIptal As Boolean
    ''' <summary>
    ''' Holds the mass that Load reads from GetMassProperties2, rounded to two decimals, or 0 when
    ''' none is available. It is written unchanged as KG_AGIRLIK on save, so edits made in TBAgirlik
    ''' do not reach it.
    ''' </summary>
    Private agirlikKg As String = ""
    ''' <summary>
    ''' Copied from TBStokKod just before FormSAPKontrol is shown, and public so it can be read from
    ''' outside. The BOM loop in VeriTabanaYaz declares a local of the same name that hides it.
    ''' </summary>
    Public stokKod As String
    ''' <summary>
    ''' Stops the blink timer before closing. Nothing is written to the model or to the database on
    ''' this path.
    ''' </summary>
    Private Sub BtnIptal_Click(sender As Object, e As EventArgs) Handles BtnIptal.Click
        Timer1.Enabled = False
        Me.Close()
    End Sub

    ''' <summary>
    ''' Accepts "," or "." as the decimal mark and parses independently of culture, so "12,5" and
    ''' "12.5" both give 12.5D. Text that does not parse, such as "" or "1.234,5" (which becomes
    ''' "1.234.5"), is returned as the same string, and the driver then receives text. A number goes
    ''' through vtSayi (a Double on the Lokal connection).
    ''' </summary>
    Private Function SayiDegeri(ByVal metin As String) As Object
        Dim sayi As Decimal
        If Decimal.TryParse(metin.Replace(",", "."), NumberStyles.Float, CultureInfo.InvariantCulture, sayi) Then Return vtSayi(sayi)
        Return metin
    End Function

    ''' <summary>
    ''' Runs a query with positional parameters bound in the order given and returns the filled
    ''' table. When vtAc reports no connection, it shows a message and returns the table variable
    ''' unassigned, which is Nothing.
    ''' </summary>
    Private Function GetData(ByVal sql As String, ByVal ParamArray parametreler() As Object) As DataTable
        Dim table As DataTable
        If vtAc() = False Then MsgBox("VT bağlantısı yok!", vbCritical, "HATA!") : Return table

        Dim command As New OdbcCommand(sql, vtBaglanti)
        command.CommandType = CommandType.Text
        ' ODBC binds parameters by position, not by name, so every parameter is named ? and the
        ' order in parametreler must match the placeholders in sql.
        For Each parametre As Object In parametreler
            command.Parameters.AddWithValue("?", parametre)
        Next

        Dim adapter As New OdbcDataAdapter(command)
        table = New DataTable()
        ' Fill adds one row per result row and takes the column names from the query, and the
        ' grid's generated columns later depend on those names.
        adapter.Fill(table)

        Return table
    End Function
    ''' <summary>
    ''' Loads the operation description and detail rows for the stock code in TBStokKod, binds them
    ''' to the grid and adds a machine-name combo column. Load calls it last, so TBStokKod must
    ''' already hold the model's part number.
    ''' </summary>
    Private Sub operasyonDoldur()
        If vtAc() = False Then MsgBox("VT bağlantısı yok!", vbCritical, "HATA!") : Exit Sub
        'operasyondaki açıklama doldurma
        Dim query As String = "SELECT aciklama FROM operasyon WHERE stok_kod = ?;"
        Dim command As New OdbcCommand(query, vtBaglanti)
        command.Parameters.AddWithValue("?", TBStokKod.Text)

        ' The reader is read to the end and closed before GetData runs, because both use the
        ' shared vtBaglanti connection.
        Dim myReader As OdbcDataReader = command.ExecuteReader()
        ' If several operasyon rows match, the last one read wins. With no match, the text box
        ' keeps its earlier text.
        While myReader.Read()
            TextBoxOperasyonAciklama.Text = myReader.GetString(0)
        End While
        myReader.Close()

        'operasyon_detaydaki bilgileri doldurma (sadece oluşturulmuş kayıt varsa)
        Dim tablo As DataTable = GetData("SELECT operasyon_detay.operasyon_sira_no, " & _
                                                          "operasyon_detay.tezgah_kod, " & _
                                                          "operasyon_detay.sure_dk, " & _
                                                          "operasyon_detay.adam_adet, " & _
                                                          "operasyon_detay.aciklama " & _
                                                    "FROM operasyon_detay " & _
                                                    "JOIN operasyon ON operasyon.sira_no = operasyon_detay.master_sira_no" & vbCrLf & _
                                                    "WHERE operasyon.stok_kod = ?" & vbCrLf & _
                                                    "ORDER BY operasyon_detay.operasyon_sira_no, operasyon_detay.sira_no;", TBStokKod.Text)
        ' With AutoGenerateColumns, the grid builds one column per query column, named after it.
        ' operasyonlarDogruMu and VeriTabanaYaz read cells by these names. Mono binds a grid again
        ' when its window is made, which would drop the columns set below when the tab is first
        ' shown, so the window is made first.
        Dim pencere As IntPtr = DataGridOperasyon.Handle
        DataGridOperasyon.DataSource = tablo
        ' Keeps the new-row placeholder at the bottom. operasyonlarDogruMu, VeriTabanaYaz and
        ' SatırıSilToolStripMenuItem_Click skip it through IsNewRow.
        DataGridOperasyon.AllowUserToAddRows = True
        DataGridOperasyon.AutoGenerateColumns = True
        operasyonKolonAyarla(Me.DataGridOperasyon)

        'tezgah adlarını tezgah_kod olarak atıyoruz comboboxdan isim ile seçilip kod olarak aktarılmaktadır.
        Dim tezgahTablosu As DataTable = GetData("SELECT tezgah_ad FROM uretim_tezgah ORDER BY tezgah_ad;")
        Dim TezgahAdCol As New DataGridViewComboBoxColumn()
        TezgahAdCol.HeaderText = "Tezgah Kod"
        TezgahAdCol.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        TezgahAdCol.Width = 200
        TezgahAdCol.Name = "tezgah_ad"
        TezgahAdCol.DataSource = tezgahTablosu
        TezgahAdCol.ValueMember = tezgahTablosu.Columns(0).ColumnName
        TezgahAdCol.DisplayMember = tezgahTablosu.Columns(0).ColumnName
        ' DataPropertyName binds this column to the same tezgah_kod field as the generated column,
        ' so both show one value. A stored value that is not among the uretim_tezgah names can
        ' raise the grid's DataError, which the handler below reports.
        TezgahAdCol.DataPropertyName = "tezgah_kod"
        TezgahAdCol.DefaultCellStyle.NullValue = "Tezgah Seçiniz..."
        ' Inserting at index 1 shifts the generated columns, giving operasyon_sira_no, tezgah_ad,
        ' tezgah_kod, sure_dk, adam_adet, aciklama. DataGridOperasyon_EditingControlShowing relies
        ' on these positions.
        DataGridOperasyon.Columns.Insert(1, TezgahAdCol)

    End Sub
    ''' <summary>
    ''' Places the form at the bottom-right corner of its screen's working area, then fills every
    ''' field from Form1.swModelTakas: mass, path and name, custom properties, raw material units
    ''' and finally the operations grid. Missing numeric properties show 0, and a missing stock type
    ''' shows YARIMAMÜL.
    ''' </summary>
    Private Sub FormGuncelle_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim myScreen As Screen = Screen.FromPoint(Me.Location)
        ' Example: a working area ending at 1920 by 1040 and a 600 by 400 form give a location of
        ' 1320, 640, so the form sits flush in the corner.
        Dim x As Integer = myScreen.WorkingArea.Right - Me.Width
        Dim y As Integer = myScreen.WorkingArea.Bottom - Me.Height
        ' A Manual start position makes the form keep the computed location instead of one chosen
        ' at show time.
        Me.StartPosition = FormStartPosition.Manual
        Me.Location = New Point(x, y)

        'Form1 Çizen kısmından çizenleri doldur
        If Form1.cizerler <> "" Then
            ' Form1.cizerler is a comma-separated list, and each entry is trimmed, so "A, B" gives
            ' the two items "A" and "B". When the list is empty, the designer items stay.
            Dim cizenizim As String() = Form1.cizerler.Split(",")
            CBCizen.Items.Clear()
            For i As Integer = 0 To cizenizim.Length - 1
                CBCizen.Items.Add(cizenizim(i).Trim)
            Next
        End If

        Dim swUserUnit As SolidWorks.Interop.sldworks.UserUnit = Form1.swModelTakas.GetUserUnit(SolidWorks.Interop.swconst.swUnitSystem_e.swUnitSystem_CGS)
        Console.WriteLine(Form1.swModelTakas.Extension.GetUserPreferenceInteger(SolidWorks.Interop.swconst.swUserPreferenceIntegerValue_e.swBlindFeatureDirection, 0))
        Dim valueMassProp As Object
        Dim statusMassProp As Integer
        ' Element 5 of the returned array is taken as the mass. Rounding keeps two places, e.g.
        ' 3.14159 gives 3.14, and the Double becomes text in the current culture when it is stored
        ' in the String field.
        valueMassProp = Form1.swModelTakas.GetMassProperties2(statusMassProp)
        ' When the call yields no usable array, indexing throws, and the mass falls back to 0 with
        ' a console note.
        Try
            agirlikKg = Math.Round(valueMassProp(5), 2)
        Catch ex As Exception
            agirlikKg = 0
            Console.WriteLine("Yüzeyde ağırlık belirsiz! SIFIR olarak bırakılıyor.")
        End Try

        'Diğer kısımları doldur
        TBDosyaYol.Text = FilePath(Form1.swModelTakas.GetPathName)
        TBDosyaAd.Text = Filename(Form1.swModelTakas.GetPathName)

        Dim cpm As CustomPropertyManager
        Dim PropName As String = ""
        Dim PropValue As String = ""

        ' The empty configuration name selects the document-level custom properties rather than
        ' those of a configuration.
        cpm = Form1.swModelTakas.Extension.CustomPropertyManager("")

        'Stok Adı doldurma
        TBStokAd.Text = cpm.Get("TANIM")

        'Stok Kod doldurma
        cpm.Get2("PARÇA NUMARASI", PropName, PropValue)
        TBStokKod.Text = PropValue

        'Agirlik yazılıyor
        cpm.Get2("AĞIRLIK", PropName, PropValue)
        ' TBAgirlik shows the mass computed above, not the AĞIRLIK property, because Button2_Click
        ' stores AĞIRLIK as an SW-Mass@ expression rather than a number.
        TBAgirlik.Text = agirlikKg

        'MlzSolid doldurma
        cpm.Get2("Material", PropName, PropValue)
        ' With no Material property, the name of the material assigned in the model is shown
        ' instead.
        If PropValue = "" Then
            TBSolidMalzeme.Text = Form1.swModelTakas.MaterialIdName
        Else
            TBSolidMalzeme.Text = PropValue
        End If

        'En
        cpm.Get2("En", PropName, PropValue)
        ' Each dimension and allowance falls back to 0 when its property is empty, so the quantity
        ' menu items have a number to parse even for a model that never had these properties.
        If PropValue <> "" Then
            TBEn.Text = PropValue
        Else
            TBEn.Text = 0
        End If

        'Boy
        cpm.Get2("Boy", PropName, PropValue)
        If PropValue <> "" Then
            TBBoy.Text = PropValue
        Else
            TBBoy.Text = 0
        End If

        'Kalınlık/Yükseklik
        cpm.Get2("Kalinlik", PropName, PropValue)
        If PropValue <> "" Then
            TBKalinlik.Text = PropValue
        Else
            TBKalinlik.Text = 0
        End If

        'En Fark
        cpm.Get2("EnFark", PropName, PropValue)
        If PropValue <> "" Then
            TBEnFark.Text = PropValue
        Else
            TBEnFark.Text = 0
        End If

        'Boy Fark
        cpm.Get2("BoyFark", PropName, PropValue)
        If PropValue <> "" Then
            TBBoyFark.Text = PropValue
        Else
            TBBoyFark.Text = 0
        End If

        'Kalınlık Fark
        cpm.Get2("KalinlikFark", PropName, PropValue)
        If PropValue <> "" Then
            TBKalinlikFark.Text = PropValue
        Else
            TBKalinlikFark.Text = 0
        End If

        'HammaddeKod 
        cpm.Get2("HammaddeKod", PropName, PropValue)
        TBHammaddeKod.Text = PropValue

        'HammaddeAd
        cpm.Get2("HammaddeAd", PropName, PropValue)
        TBHammaddeAd.Text = PropValue

        'HammaddeBirim comboboxunu doldur
        HammaddeBirimDoldur()

        'HammaddeBirim
        cpm.Get2("HammaddeBirim", PropName, PropValue)
        CBHammaddeBirim.Text = PropValue

        'AnahtarKelime
        cpm.Get2("AnahtarKelime", PropName, PropValue)
        TBAnahtarKelime.Text = PropValue

        'ÇİZEN
        cpm.Get2("ÇİZEN", PropName, PropValue)
        CBCizen.SelectedText = PropValue

        'HammaddeMiktar 
        cpm.Get2("HammaddeMiktar", PropName, PropValue)
        If PropValue <> "" Then
            TBHammaddeMiktar.Text = PropValue
        Else
            TBHammaddeMiktar.Text = 0
        End If

        'Fason
        cpm.Get2("Fason", PropName, PropValue)
        ' Only Yes or No change the check box. Any other value, including empty, leaves it in its
        ' designer state.
        Select Case PropValue
            Case "Yes"
                CBFason.Checked = True
            Case "No"
                CBFason.Checked = False
            Case Else
        End Select

        'STOK Tip
        cpm.Get2("StokTip", PropName, PropValue)
        If PropValue <> "" Then
            cBStokTip.Text = PropValue
        Else
            ' YARIMAMÜL is the default because VeriTabanaYaz builds a bill of materials only for
            ' that stock type.
            cBStokTip.Text = "YARIMAMÜL"
        End If

        ' The grid is filled last, after TBStokKod holds the model's part number, since its
        ' queries filter on that text.
        operasyonDoldur()
        ' Starts Label13 blinking. Both BtnIptal_Click and Button2_Click stop the timer before
        ' they close the form.
        Timer1.Enabled = True
    End Sub
    ''' <summary>
    ''' Returns everything before the last backslash, e.g. C:\a\b.sldprt gives C:\a. With no
    ''' backslash, InStrRev gives 0, the length becomes -1, Substring throws, and the placeholder
    ''' message is returned instead.
    ''' </summary>
    Public Function FilePath(ByVal fullFilename As String) As String
        Dim path As String

        Try
            path = fullFilename.Substring(0, InStrRev(fullFilename, "\") - 1)
        Catch ex As Exception
            path = "Dosya yolu henüz belli değil!"
        End Try

        Return path
    End Function
    ''' <summary>
    ''' InStrRev is 1-based, so its result is the 0-based index just after the last backslash:
    ''' C:\a\b.sldprt gives b.sldprt. Text without a backslash gives 0 and is returned whole.
    ''' </summary>
    Public Function Filename(ByVal fullFilename As String) As String
        Dim file As String

        file = fullFilename.Substring(InStrRev(fullFilename, "\"))

        Return file
    End Function
    ''' <summary>
    ''' Drops everything from the last dot onward, so 12345.SLDPRT gives 12345, the form
    ''' Button2_Click compares with the stock code. Empty input returns empty. A name with no dot
    ''' makes Substring throw, because the length becomes -1.
    ''' </summary>
    Public Function BaseFilename(ByVal fullFilename As String) As String
        If fullFilename = "" Then Return ""

        Dim file, base As String

        file = Filename(fullFilename)
        base = file.Substring(0, InStrRev(file, ".") - 1)

        Return base
    End Function
    ''' <summary>
    ''' Returns the text after the last dot, e.g. b.sldprt gives sldprt. With no dot, the whole file
    ''' name comes back.
    ''' </summary>
    Public Function BaseFilenameExtension(ByVal fullFilename As String) As String
        Dim file, base As String

        file = Filename(fullFilename)
        base = file.Substring(InStrRev(file, "."))

        Return base
    End Function
    ''' <summary>
    ''' Lets through only digits, the comma and Backspace, and swallows every other key, so a period
    ''' cannot be typed. Pasted text does not pass through KeyPress and is not filtered here.
    ''' </summary>
    Private Sub TBEn_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TBEn.KeyPress
        If e.KeyChar <> ControlChars.Back Then
            If Not (Char.IsNumber(e.KeyChar) Or e.KeyChar = ",") Then
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same key filter as TBEn_KeyPress, for the length box.
    ''' </summary>
    Private Sub TBBoy_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TBBoy.KeyPress
        If e.KeyChar <> ControlChars.Back Then
            If Not (Char.IsNumber(e.KeyChar) Or e.KeyChar = ",") Then
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same key filter as TBEn_KeyPress, for the thickness box.
    ''' </summary>
    Private Sub TBKalinlik_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TBKalinlik.KeyPress
        If e.KeyChar <> ControlChars.Back Then
            If Not (Char.IsNumber(e.KeyChar) Or e.KeyChar = ",") Then
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same key filter as TBEn_KeyPress, for the weight box.
    ''' </summary>
    Private Sub TBAgirlik_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TBAgirlik.KeyPress
        If e.KeyChar <> ControlChars.Back Then
            If Not (Char.IsNumber(e.KeyChar) Or e.KeyChar = ",") Then
                e.Handled = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Returns False when a filled, committed grid row lacks a machine, duration, worker count or
    ''' sequence number. Entirely empty rows and the new-row placeholder are skipped. Button2_Click
    ''' calls it before anything is written, so False stops the whole save.
    ''' </summary>
    Function operasyonlarDogruMu() As Boolean
        'giriş yapmaya başlamışsa
        'bütün alanların dolu olması gerekir
        'uygun veriolmalı
        For Each roww As DataGridViewRow In DataGridOperasyon.Rows
            If BosSatir(roww) Then Continue For
            If roww.IsNewRow = False Then
                ' Cells bound to the table hold DBNull when unset, and DBNull's text is empty, so
                ' an unfilled column counts as missing. Or evaluates all four cells even after one
                ' is found empty.
                If roww.Cells("tezgah_kod").Value.ToString = "" _
                    Or roww.Cells("sure_dk").Value.ToString = "" _
                    Or roww.Cells("adam_adet").Value.ToString = "" _
                    Or roww.Cells("operasyon_sira_no").Value.ToString = "" Then
                    Return False
                End If
            End If
        Next
        Return True
    End Function
    ''' <summary>
    ''' True for a row with no value in any cell. When the new row is first entered, Mono's grid commits an
    ''' empty row to the table and takes the typing in another: the empty one is not an operation.
    ''' </summary>
    Private Function BosSatir(roww As DataGridViewRow) As Boolean
        ' The check covers every cell, including the combo column, so a single filled cell makes
        ' the row an operation that must pass the checks.
        Return roww.Cells.Cast(Of DataGridViewCell).All(Function(c) c.Value Is Nothing OrElse c.Value.ToString = "")
    End Function
    ''' <summary>
    ''' Saves: checks the stock type and the operations, rewrites each custom property, saves the
    ''' model silently and, for a part that is not subcontracted and whose stock code equals the
    ''' file's base name, writes the database. The form closes only when VeriTabanaYaz did not set
    ''' cikisIptal.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        If cBStokTip.Text = "" Then MsgBox("Stok Tip boş bırakılamaz!") : Exit Sub
        If operasyonlarDogruMu() = False Then MsgBox("Operasyonlar doğru girilmemiş! Hatalı veri girişi!") : Exit Sub

        Me.Cursor = Cursors.WaitCursor

        ' Each property is deleted before Add2, so every write replaces the old value and its
        ' type.
        Dim cpm As CustomPropertyManager = Form1.swModelTakas.Extension.CustomPropertyManager("")
        'Stok Kod
        cpm.Delete("PARÇA NUMARASI")
        cpm.Add2("PARÇA NUMARASI", SolidWorks.Interop.swconst.swCustomInfoType_e.swCustomInfoText, TBStokKod.Text)
        'Stok Ad
        cpm.Delete("TANIM")
        cpm.Add2("TANIM", SolidWorks.Interop.swconst.swCustomInfoType_e.swCustomInfoText, TBStokAd.Text)
        'En 
        cpm.Delete("En")
        cpm.Add2("En", SolidWorks.Interop.swconst.swCustomInfoType_e.swCustomInfoText, TBEn.Text)
        'Boy 
        cpm.Delete("Boy")
        cpm.Add2("Boy", SolidWorks.Interop.swconst.swCustomInfoType_e.swCustomInfoText, TBBoy.Text)
        'Kalınlık 
        cpm.Delete("Kalinlik")
        cpm.Add2("Kalinlik", SolidWorks.Interop.swconst.swCustomInfoType_e.swCustomInfoText, TBKalinlik.Text)
        'En Fark
        cpm.Delete("EnFark")
        cpm.Add2("EnFark", SolidWorks.Interop.swconst.swCustomInfoType_e.swCustomInfoText, TBEnFark.Text)
        'Boy Fark
        cpm.Delete("BoyFark")
        cpm.Add2("BoyFark", SolidWorks.Interop.swconst.swCustomInfoType_e.swCustomInfoText, TBBoyFark.Text)
        'Kalınlık Fark
        cpm.Delete("KalinlikFark")
        cpm.Add2("KalinlikFark", SolidWorks.Interop.swconst.swCustomInfoType_e.swCustomInfoText, TBKalinlikFark.Text)
        'Agirlik  
        cpm.Delete("AĞIRLIK")
        'kg cinsi yazımı için "sw-Mass@" ekliyoruz.
        'kg cinsi yazınca bu değer kayıt sırasında arkaplanda normal rakam e dönüştürülür
        'modeli yükleyince de yenisi yazılır.
        Dim StrName As String = Chr(&H22) & "SW-Mass@" & TBDosyaAd.Text & Chr(&H22)
        cpm.Add2("AĞIRLIK", SolidWorks.Interop.swconst.swCustomInfoType_e.swCustomInfoText, StrName)
        'Talep edilmiş ama sürekli aynı değeri yazacak
        cpm.Delete("KG_AGIRLIK")
        ' agirlikKg is the text built in Load, so this stores the mass as it was when the form
        ' opened, even if the geometry has changed since.
        cpm.Add2("KG_AGIRLIK", SolidWorks.Interop.swconst.swCustomInfoType_e.swCustomInfoText, agirlikKg)
        'Hammadde Kod 
        cpm.Delete("HammaddeKod")
        cpm.Add2("HammaddeKod", SolidWorks.Interop.swconst.swCustomInfoType_e.swCustomInfoText, TBHammaddeKod.Text)
        'Hammadde Ad
        cpm.Delete("HammaddeAd")
        cpm.Add2("HammaddeAd", SolidWorks.Interop.swconst.swCustomInfoType_e.swCustomInfoText, TBHammaddeAd.Text)
        'Anahtar Kelime
        cpm.Delete("AnahtarKelime")
        cpm.Add2("AnahtarKelime", SolidWorks.Interop.swconst.swCustomInfoType_e.swCustomInfoText, TBAnahtarKelime.Text)
        'Çizen Kullanıcı
        cpm.Delete("ÇİZEN")
        cpm.Add2("ÇİZEN", SolidWorks.Interop.swconst.swCustomInfoType_e.swCustomInfoText, CBCizen.Text)
        'Hammadde Miktar
        cpm.Delete("HammaddeMiktar")
        cpm.Add2("HammaddeMiktar", SolidWorks.Interop.swconst.swCustomInfoType_e.swCustomInfoText, TBHammaddeMiktar.Text)
        'Hammadde Birim
        cpm.Delete("HammaddeBirim")
        cpm.Add2("HammaddeBirim", SolidWorks.Interop.swconst.swCustomInfoType_e.swCustomInfoText, CBHammaddeBirim.Text)
        'Stok Tip
        cpm.Delete("StokTip")
        cpm.Add2("StokTip", SolidWorks.Interop.swconst.swCustomInfoType_e.swCustomInfoText, cBStokTip.Text)
        'Fason
        cpm.Delete("Fason")
        ' Indeterminate counts as subcontracted, so only an unchecked box writes No.
        Select Case CBFason.CheckState
            Case CheckState.Checked, CheckState.Indeterminate
                cpm.Add2("Fason", SolidWorks.Interop.swconst.swCustomInfoType_e.swCustomInfoYesOrNo, "Yes")
            Case Else
                cpm.Add2("Fason", SolidWorks.Interop.swconst.swCustomInfoType_e.swCustomInfoYesOrNo, "No")
        End Select


        ' The model is saved before any database step, so it keeps the new properties even when
        ' the database write is refused or fails.
        Form1.swModelTakas.Save3(swSaveAsOptions_e.swSaveAsOptions_Silent, 0, 0)
        ' Cleared here so that a failure left from an earlier click does not keep the form open.
        cikisIptal = False
        ' A subcontracted part skips the database entirely, and the form closes.
        If CBFason.Checked = False Then
            ' Example: the file 12345.SLDPRT needs the stock code 12345. Any other code gets the
            ' message below, and the properties stay saved in the model.
            If TBStokKod.Text = BaseFilename(TBDosyaAd.Text) Then
                VeriTabanaYaz()
            Else
                MsgBox("Ürün ağacına aktarmak için Dosya Adı ve Stok Kodu aynı olmalıdır!" & vbCr & _
                       "Bilgiler SW dosyasına kaydedildi ancak Veritabanına bu şekilde aktarılamaz!" & vbCr & _
                       "Stok kodunu düzelterek yeniden deneyebilirsiniz veya 'İptal' diyerek Veritabanına aktarmadan devam edebilirsiniz.", vbCritical, "HATA!")
                ' Returns without closing, so the user can correct the code and save again, or
                ' cancel.
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
        End If

        Me.Cursor = Cursors.Default
        If cikisIptal = False Then Timer1.Enabled = False : Me.Close()

    End Sub

    ''' <summary>
    ''' Writes the stock card, updating it when the code exists and inserting it otherwise. For
    ''' YARIMAMÜL codes not starting with 1, it then replaces the bill of materials, from the raw
    ''' material fields for a part or from a generated BOM table for an assembly. Last, it replaces
    ''' the operations from the grid. One OdbcCommand serves every step, and setting cikisIptal
    ''' keeps the form open.
    ''' </summary>
    Private Sub VeriTabanaYaz()
        'Stok kodu adı boş ise yazma!
        If TBStokKod.Text = "" Or TBStokAd.Text = "" Then MsgBox("Stok Kodu veya Adı boş geçilemez!") : cikisIptal = True : Exit Sub
        'veritabanı bağlantısı yok ise çık
        If vtAc() = False Then MsgBox("VT bağlantısı yok!", vbCritical, "HATA!") : cikisIptal = True : Exit Sub
        Console.WriteLine("Bağlantı var.")
        Dim query As String
        ' Val reads only up to its first unreadable character and takes a period as the decimal
        ' mark, so the comma is replaced first. Str writes a period and a leading space. Example:
        ' "3,14" gives 3.14 / 1000 = 0.00314, written " .00314", which SayiDegeri still parses as
        ' 0.00314.
        Dim swKg As String = Str(Val(TBAgirlik.Text.Replace(",", ".")) / 1000)
        swKg = swKg.Replace(",", ".")

        ' One command object is reused for every statement below. Each later step clears
        ' Parameters before adding new ones, because the placeholders bind by position.
        Dim command As New OdbcCommand("", vtBaglanti)
        'Stok kart kayıt
        If StokVarMi(TBStokKod.Text) = True Then
            'eğer stok daha önce kaydedilmişse Update yap 
            query = "UPDATE stok_kart SET stok_ad = ?, " & _
                                        "dosya_yol = ?, " & _
                                        "anahtar_kelime = ?, " & _
                                        "en = ?, " & _
                                        "boy = ?, " & _
                                        "kalinlik = ?, " & _
                                        "agirlik = ? " & _
                                        "WHERE stok_kod = ?; "
            command.Parameters.AddWithValue("?", TBStokAd.Text)
            command.Parameters.AddWithValue("?", Form1.swModelTakas.GetPathName)
            command.Parameters.AddWithValue("?", TBAnahtarKelime.Text)
            command.Parameters.AddWithValue("?", SayiDegeri(TBEn.Text))
            command.Parameters.AddWithValue("?", SayiDegeri(TBBoy.Text))
            command.Parameters.AddWithValue("?", SayiDegeri(TBKalinlik.Text))
            command.Parameters.AddWithValue("?", SayiDegeri(swKg))
            command.Parameters.AddWithValue("?", TBStokKod.Text)
        Else
            query = "INSERT INTO stok_kart (stok_kod, stok_ad, stok_tip, stok_birim, dosya_yol, anahtar_kelime, en, boy, kalinlik, agirlik) " & _
                                                "VALUES (?, ?, ?, " & _
                                                "'ADET', ?, " & _
                                                "?, " & _
                                                "?, " & _
                                                "?, " & _
                                                "?, " & _
                                                "?);"
            command.Parameters.AddWithValue("?", TBStokKod.Text)
            command.Parameters.AddWithValue("?", TBStokAd.Text)
            command.Parameters.AddWithValue("?", cBStokTip.Text)
            command.Parameters.AddWithValue("?", Form1.swModelTakas.GetPathName)
            command.Parameters.AddWithValue("?", TBAnahtarKelime.Text)
            command.Parameters.AddWithValue("?", SayiDegeri(TBEn.Text))
            command.Parameters.AddWithValue("?", SayiDegeri(TBBoy.Text))
            command.Parameters.AddWithValue("?", SayiDegeri(TBKalinlik.Text))
            command.Parameters.AddWithValue("?", SayiDegeri(swKg))
        End If

        command.CommandText = query
        ' A failing stock card write is only reported. The method goes on to the bill of materials
        ' and the operations.
        Try
            command.ExecuteNonQuery()
        Catch dbEx As Exception
            Console.WriteLine(query)
            MsgBox("Vt'ye yazamadı! Muhtemelen çift kayıt?!....." & vbCr & query)
            MsgBox(dbEx.Message)

        End Try

        ' Codes starting with 1 stop here, once the stock card is written. An empty code cannot
        ' reach this line, because the first check exits on empty.
        If TBStokKod.Text.Substring(0, 1) = "1" Then
            MsgBox("Stok kodu Hazır Malzeme (1) ile başladığı için Ürün ağacı oluşturulmuyor!")
            Exit Sub
        End If

        'Stok tip yarımamül değil ise ürün ağacı oluşturma
        If cBStokTip.Text <> "YARIMAMÜL" Then
            MsgBox("Stok tipi Yarımamül değil ise ürün ağacı oluşturulmaz!")
            Exit Sub
        End If

        ' Parts and assemblies take separate paths. Any other document type goes straight to the
        ' operations.
        If Form1.swModelTakas.GetType = swDocumentTypes_e.swDocPART Then
            'eğer parça, ise bu kısım
            If TBHammaddeKod.Text <> "" And CBHammaddeBirim.Text <> "" And Convert.ToDecimal(TBHammaddeMiktar.Text) <> 0 Then
                'Önceki ürün ağacı sil
                query = "DELETE FROM recete_detay " & vbCrLf & _
                                "WHERE recete_detay.recete_kod = ? " & vbCrLf & _
                                "AND (SELECT stok_tip FROM stok_kart WHERE stok_kod = recete_detay.stok_kod )='HAMMADDE';"
                command.Parameters.Clear()
                command.CommandText = query
                command.Parameters.AddWithValue("?", TBStokKod.Text)
                Try
                    command.ExecuteNonQuery()
                Catch ex As Exception
                    MsgBox("Hata 75" & ex.Message)
                End Try


                ' ON CONFLICT DO NOTHING turns the header insert into a no-op when the recipe
                ' already exists, so a repeated save does not fail on it.
                query = "INSERT INTO recete (recete_kod) VALUES(?) ON CONFLICT DO NOTHING;"
                command.Parameters.Clear()
                command.CommandText = query
                command.Parameters.AddWithValue("?", TBStokKod.Text)
                Try
                    command.ExecuteNonQuery()
                Catch ex As Exception
                    MsgBox("Hata 04 " & ex.Message)
                End Try

                'Önceki ürün ağacına eklenir
                query = "INSERT INTO recete_detay (recete_kod, stok_kod, recete_birim, recete_miktar) " & vbCrLf & _
                        "VALUES(?, ?, ?, ?);"
                command.Parameters.Clear()
                command.CommandText = query
                command.Parameters.AddWithValue("?", TBStokKod.Text)
                command.Parameters.AddWithValue("?", TBHammaddeKod.Text)
                command.Parameters.AddWithValue("?", CBHammaddeBirim.Text)
                command.Parameters.AddWithValue("?", SayiDegeri(TBHammaddeMiktar.Text))
                Try
                    command.ExecuteNonQuery()
                Catch ex As Exception
                    MsgBox("Hata 07 " & ex.Message)
                End Try
            Else
                MsgBox("Ürün Ağacına yazılamadı! Lütfen hammadde için stok kodu, birim ve miktar alanlarını girin!", vbCritical, "Hata!")
                cikisIptal = True
                Exit Sub
            End If

        ElseIf Form1.swModelTakas.GetType = swDocumentTypes_e.swDocASSEMBLY Then
            'eğer montaj ise bu kısım
            'aktif dokümanı aktif et
            If Form1.swApp.ActiveDoc.GetPathName <> Form1.swModelTakas.GetPathName Then
                'hata ver! sorulmalı ve montaja aktarılmalı
                If MessageBox.Show("Montaj bilgileri kaydedildi ancak detay ürün ağacı girilemedi!" & vbCr & _
                                   "Bilgileri eksik olan alt montajı açmak ister misiniz?", "İşleme Başlama Onayı", MessageBoxButtons.YesNo) = DialogResult.Yes Then
                    Dim docErr As Integer
                    Form1.swApp.ActivateDoc2(Form1.swModelTakas.GetPathName, False, docErr)
                End If
                Exit Sub
            End If

            'tablodaki malzemeleri topla
            If tumTablolariSil(Form1.swModelTakas) = False Then
                MsgBox("Önceki tablolar silinemedi!", vbCritical, "Hata!")
                cikisIptal = True
                Exit Sub
            End If
            ' The BOM template must exist under Form1.tablolKlasor. This exit leaves cikisIptal
            ' unchanged, so the form closes after the message.
            If Not File.Exists(Form1.tablolKlasor & "\bomTableMri.sldbomtbt") Then
                MsgBox(Form1.tablolKlasor & "\bomTableMri.sldbomtbt şablon dosyasına ulaşılamadı!" & vbCr & "İşlem iptal ediliyor!", vbCritical, "Hata!")
                Exit Sub
            End If

            ' (d) Bom Tablosunun taranması
            ' Bom Tablosunu ekleme
            Dim myBomNote As BomTableAnnotation
            ' A Nothing result from tabloEkle is reported, and it stops the write with the form
            ' kept open.
            myBomNote = tabloEkle(Form1.swModelTakas, Form1.tablolKlasor & "\bomTableMri.sldbomtbt", 2, 0)
            If myBomNote Is Nothing Then
                MsgBox("Bir montaj dosyası açılmış olmalıdır!", vbCritical, "Hata!")
                cikisIptal = True
                Exit Sub
            End If
            Dim thisTable As TableAnnotation
            ' Get the table annotation
            thisTable = myBomNote.BomFeature.GetTableAnnotations(0)
            If thisTable.RowCount < 2 Then
                MsgBox("BOM Tablosunda kayıt yok! Lütfen kontrol edin!", vbCritical, "Hata!")
                cikisIptal = True
                Exit Sub
            End If
            Dim j As Long

            Dim reçeteKod As String = TBStokKod.Text
            'Ürün[Parça] tablosuna yazılır.
            query = "INSERT INTO recete (recete_kod) VALUES(?) ON CONFLICT(recete_kod) DO NOTHING;"
            command.Parameters.Clear()
            command.CommandText = query
            command.Parameters.AddWithValue("?", reçeteKod)
            Try
                command.ExecuteNonQuery()
            Catch ex As Exception
                MsgBox("Hata 115" & ex.Message)
            End Try


            'Eğer tekrar yazıyorsa öncektileri siliyoruz
            query = "DELETE FROM recete_detay WHERE recete_kod = ?;"
            command.Parameters.Clear()
            command.CommandText = query
            command.Parameters.AddWithValue("?", reçeteKod)
            Try
                command.ExecuteNonQuery()
            Catch ex As Exception
                MsgBox("Hata 935" & ex.Message)
            End Try

            Dim stokKodHatali As Boolean = False
            'Ürün[Parçaların] tablosuna yazılır.
            For j = 1 To thisTable.RowCount - 1
                ' This local hides the form's public stokKod field within the loop.
                Dim stokKod As String = thisTable(j, 1).Trim
                ' The cell text is converted to Integer implicitly, so "2" gives 2. Text that is
                ' not numeric throws here, outside any Try.
                Dim miktar As Integer = thisTable(j, 3).Trim

                ' An unknown component stops the method at once with cikisIptal set. Rows inserted
                ' for earlier components stay, since nothing undoes them.
                If StokVarMi(stokKod) = False Then
                    MsgBox("Detayda bulunan " & stokKod & " numaralı stok kodu kaydı bulunamadı! Lütfen kontrol edin!", vbCritical, "Hata!")
                    cikisIptal = True
                    Exit Sub
                End If
                query = "INSERT INTO recete_detay (recete_kod, stok_kod, recete_birim, recete_miktar) " & _
                        "VALUES(?, ?, 'ADET', ?);"
                command.Parameters.Clear()
                command.CommandText = query
                command.Parameters.AddWithValue("?", reçeteKod)
                command.Parameters.AddWithValue("?", stokKod)
                command.Parameters.AddWithValue("?", miktar)
                ' A failing insert is reported and flagged, and the loop goes on so every failing
                ' code is shown. The flag then keeps the form open and skips the operations.
                Try
                    command.ExecuteNonQuery()
                Catch ex As Exception
                    Console.WriteLine(stokKod & " eksik!")
                    MsgBox("Hata: " & stokKod & vbCr & ex.Message)
                    stokKodHatali = True
                End Try
            Next j
            If stokKodHatali = True Then MsgBox("Detaydaki parçaların stok kodları eksik! Öncelikle detaydaki parça bilgilerini girmelisiniz!", vbCritical, "Hata!") : cikisIptal = True : Exit Sub
        End If

        'Operasyonları veritabanına aktarma
        If DataGridOperasyon.RowCount > 1 Then
            Dim opMasterSiraNo As Integer = 0
            'operasyon tablosuna siraNo, stokKod, aciklama yazılır
            command.Parameters.Clear()
            ' The description is bound twice because positional placeholders cannot be reused: the
            ' third ? feeds the DO UPDATE branch when the stock code already has a master row.
            command.CommandText = "INSERT INTO operasyon(stok_kod, aciklama) VALUES(?, ?)" & vbCrLf & _
                                  "ON CONFLICT(stok_kod) DO UPDATE SET aciklama=?;"
            command.Parameters.AddWithValue("?", TBStokKod.Text)
            command.Parameters.AddWithValue("?", TextBoxOperasyonAciklama.Text)
            command.Parameters.AddWithValue("?", TextBoxOperasyonAciklama.Text)
            command.ExecuteNonQuery()
            'yeni siraNoyu oku, bu kayıt ile specific değişkenine ver
            command.Parameters.Clear()
            ' sira_no of the master row is the value operasyon_detay.master_sira_no refers to. It
            ' is read back by stok_kod because the upsert returns no key.
            command.CommandText = "SELECT sira_no FROM operasyon WHERE stok_kod=?;"
            command.Parameters.AddWithValue("?", TBStokKod.Text)

            Dim myReader As OdbcDataReader
            Try
                myReader = command.ExecuteReader()
                If myReader.HasRows = True Then
                    While myReader.Read
                        ' GetInt64 is narrowed to Integer implicitly, so a value above
                        ' Integer.MaxValue would throw an overflow.
                        opMasterSiraNo = myReader.GetInt64(0)
                    End While

                End If

            Catch ex As Exception
                MsgBox("Yazma hatası: " & ex.Message, vbCritical, "HATA!")
                cikisIptal = True
                Exit Sub
            Finally
                myReader.Close()
            End Try
            'operasyon detay eski kayıtları sil
            command.Parameters.Clear()
            ' All detail rows of this master are replaced by the grid contents. A row whose insert
            ' fails is reported and skipped, and the form stays open so it can be corrected.
            command.CommandText = "DELETE FROM operasyon_detay WHERE master_sira_no = ?;"
            command.Parameters.AddWithValue("?", opMasterSiraNo)
            command.ExecuteNonQuery()
            'operasyon detay grid içeriğini yaz.
            For Each roww As DataGridViewRow In DataGridOperasyon.Rows
                If BosSatir(roww) Then Continue For
                If roww.IsNewRow = False Then

                    Try
                        command.Parameters.Clear()
                        ' Values come from the cells by column name. Numeric text goes through
                        ' SayiDegeri, so "12,5" is sent as 12.5, while the machine name and the
                        ' description stay text. A DBNull description becomes an empty string.
                        command.CommandText = "INSERT INTO operasyon_detay(master_sira_no, tezgah_kod, sure_dk, adam_adet, aciklama, operasyon_sira_no) " &
                                         "VALUES(?, ?, ?, ?, ?, ?);"
                        command.Parameters.AddWithValue("?", opMasterSiraNo)
                        command.Parameters.AddWithValue("?", roww.Cells("tezgah_kod").Value.ToString)
                        command.Parameters.AddWithValue("?", SayiDegeri(roww.Cells("sure_dk").Value.ToString))
                        command.Parameters.AddWithValue("?", SayiDegeri(roww.Cells("adam_adet").Value.ToString))
                        command.Parameters.AddWithValue("?", roww.Cells("aciklama").Value.ToString)
                        command.Parameters.AddWithValue("?", SayiDegeri(roww.Cells("operasyon_sira_no").Value.ToString))
                        command.ExecuteNonQuery()
                    Catch ex As Exception
                        Console.WriteLine("Alan boş!!!")
                        MsgBox("Yazma hatası: " & ex.Message, vbCritical, "HATA!")
                        cikisIptal = True
                        Continue For
                    End Try
                End If
            Next

        End If

    End Sub

    ''' <summary>
    ''' Deletes the stock card with the given code. A failure is only shown as a message.
    ''' </summary>
    Private Sub StokKartSil(ByVal GelenKod As String)
        If vtAc() = False Then MsgBox("VT bağlantısı yok!", vbCritical, "HATA!") : Exit Sub
        Dim query As String = "DELETE FROM stok_kart WHERE stok_kod = ?;"
        Dim command As New OdbcCommand(query, vtBaglanti)
        command.Parameters.AddWithValue("?", GelenKod)
        Try
            command.ExecuteNonQuery()
        Catch dbEx As Exception
            MsgBox("Stok Kart Silinemedi!" & vbCr & dbEx.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Each tick flips Label13's visibility, so the label blinks at the timer's interval while the
    ''' form is open.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        If Label13.Visible = True Then
            Label13.Visible = False
        Else
            If Label13.Visible = False Then Label13.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Measures the model and writes width, length and thickness into TBEn, TBBoy and TBKalinlik in
    ''' millimetres. Sheet metal parts use cut-list properties, other parts their part box, and
    ''' assemblies a bounding box sketch.
    ''' </summary>
    Private Sub BTOlcuAl_Click(sender As Object, e As EventArgs) Handles BTOlcuAl.Click
        Dim partdoc As PartDoc = Nothing
        Dim assyDoc As AssemblyDoc = Nothing
        Dim partbox As Object
        'montaj e mi yoksa parça mı?
        Dim montaj As Boolean = False
        ' Assigning the model to a PartDoc variable throws for an assembly, and the Catch uses
        ' that to switch to the assembly path.
        Try
            partdoc = Form1.swModelTakas
        Catch ex As Exception
            assyDoc = Form1.swModelTakas
            montaj = True
            Console.WriteLine("Montaj")
        End Try

        'Main
        'variables
        Dim X_max As Double = -1.79769313486231E+308
        Dim X_min As Double = 1.79769313486231E+308
        Dim Y_max As Double = -1.79769313486231E+308
        Dim Y_min As Double = 1.79769313486231E+308
        Dim Z_max As Double = -1.79769313486231E+308
        Dim Z_min As Double = 1.79769313486231E+308

        Me.Cursor = Cursors.WaitCursor

        If montaj = False Then
            'Parça ise

            'Sıvamı ?
            Dim pFeature As Feature = partdoc.FirstFeature
            Dim isSheetMetal As Boolean = False
            ' The part counts as sheet metal as soon as any feature's type name is SheetMetal.
            Do While Not pFeature Is Nothing
                If pFeature.GetTypeName = "SheetMetal" Then isSheetMetal = True : Exit Do
                pFeature = pFeature.GetNextFeature
            Loop

            If isSheetMetal Then
                'SHEET METAL İŞLEMLERİ BURADA
                Dim d As String = ""
                Dim en As String = ""
                Dim boy As String = ""

                Dim vfeatures As Object
                vfeatures = partdoc.FeatureManager.GetFeatures(False)
                Dim vfeature As Object
                For Each vfeature In vfeatures
                    ' Only cut-list folders whose specific feature has bodies are read. Their
                    ' properties are matched by both English and Turkish names, so either
                    ' SolidWorks interface language is found.
                    If vfeature.GetTypeName2 = "CutListFolder" Then
                        If vfeature.GetSpecificFeature2.GetBodies Is Nothing = False Then
                            'kutu açılmış ve katı görünür
                            Dim vProps As Object = vfeature.CustomPropertyManager.GetNames
                            Dim vProp As Object
                            For Each vProp In vProps
                                Try
                                    Dim valout As String
                                    Dim resolvedValOut As String
                                    Dim wasResolved As Boolean
                                    Dim linkToProp As Boolean
                                    ' Get6 returns both the raw and the resolved text, and only
                                    ' the resolved value, the evaluated number, is used below.
                                    DirectCast(vfeature, Feature).CustomPropertyManager.Get6(vProp, False, valout, resolvedValOut, wasResolved, linkToProp)
                                    If vProp = "Sheet Metal Thickness" Or vProp = "Sac Levha Kalınlığı" Then
                                        d = resolvedValOut
                                        If d = "" Then d = "0" 'üst menüde faal olmayacak büküm işlemi vardı yanıma katlanmış üzere!
                                    ElseIf vProp = "Bounding Box Length" Or vProp = "Sınırlandırma Kutusu Uzunluğu" Then
                                        boy = resolvedValOut
                                        If boy = "" Then boy = "0" 'üst menüde faal olmayacak büküm işlemi vardı yanıma katlanmış üzere!
                                    ElseIf vProp = "Bounding Box Width" Or vProp = "Sınırlandırma Kutusu Genişliği" Then
                                        en = resolvedValOut
                                        If en = "" Then en = "0" 'üst menüde faal olmayacak büküm işlemi vardı yanıma katlanmış üzere!
                                    End If
                                Catch ex As Exception
                                    MsgBox("Özelliğe ulaşılamadı! " & vProp, vbCritical, "Hata!")
                                End Try
                            Next
                        End If
                    End If
                Next

                ' 0 means a property was found but empty. A property never found leaves its text
                ' empty, which makes the conversion below throw and show the message in the Catch.
                If d = "0" Or boy = "0" Or en = "0" Then
                    MsgBox("Sacın Boyut bilgisi alınamadı! Bir sıkıntı var! CutList klasörü bulunamadı!", vbCritical, "Hata!")
                End If

                Try
                    ' The period is turned into a comma, and CDbl uses the current culture, so
                    ' this suits cultures where the comma is the decimal mark. Str then writes a
                    ' period: "120.5" becomes 120,5 and then "120.5" after Trim.
                    TBEn.Text = Str(Math.Round(CDbl(en.Replace(".", ",")), 2)).Trim
                    TBKalinlik.Text = Str(Math.Round(CDbl(d.Replace(".", ",")), 2)).Trim
                    TBBoy.Text = Str(Math.Round(CDbl(boy.Replace(".", ",")), 2)).Trim
                Catch ex As Exception
                    MsgBox("Henüz sac büküm bilgileri girilmemiş!")
                End Try

            Else
                'bu döngü üretim teknik resmi için kullanılacak (prejto) yatay dikey boyutları
                Dim myBodies As Object
                ' Passing False for visible-only takes every solid body, hidden ones included.
                myBodies = partdoc.GetBodies2(SolidWorks.Interop.swconst.swBodyType_e.swSolidBody, False)
                ProcessBodies(myBodies, X_max, X_min, Y_max, Y_min, Z_max, Z_min)
                'bu döngü kutu dua ağırlık ve malzemeyi denemek için
                partbox = partdoc.GetPartBox(True)
                TBEn.Text = Str(Math.Round((partbox(5) - partbox(2)) * 1000, 2)).Trim
                TBKalinlik.Text = Str(Math.Round((partbox(4) - partbox(1)) * 1000, 2)).Trim
                TBBoy.Text = Str(Math.Round((partbox(3) - partbox(0)) * 1000, 2)).Trim

            End If
        Else
            'Montaj ise
            Dim _BoundingBox As SolidWorks.Interop.sldworks.Feature
            Dim bboxvar As BoundingBoxFeatureData

            ' An existing bounding box feature is reused. Otherwise one is created through the
            ' feature manager, with hidden bodies and surfaces excluded.
            _BoundingBox = FindBoundingBoxFeature(assyDoc)
            If _BoundingBox Is Nothing Then
                Console.WriteLine("Oluşturuluyor.")
                With Form1.swModelTakas.FeatureManager
                    bboxvar = .CreateDefinition(swFeatureNameID_e.swFmBoundingBox)
                    bboxvar.IncludeHiddenBodies = False
                    bboxvar.IncludeSurfaces = False
                    bboxvar.ReferenceFaceOrPlane = 1
                    _BoundingBox = .CreateFeature(bboxvar)
                End With
            End If

            Dim i As Integer
            i = 6
            ' The feature's specific feature is used as a sketch. GetLines2 gives 12 values per
            ' line, and the loop reads offsets 6 to 11 of each block as two 3D points, stepping i
            ' by 12.
            If _BoundingBox.GetTypeName2 = "BoundingBoxProfileFeat" Then
                Dim line As Object = DirectCast(_BoundingBox.GetSpecificFeature2, SolidWorks.Interop.sldworks.Sketch).GetLines2(swSketchSegmentVisibility_e.swSketchSegments_All)
                Dim kök As Double
                For c As Integer = 1 To 12
                    X_max = Math.Abs((line(i) - line(i + 3)) * 1000) ^ 2
                    Y_max = Math.Abs((line(i + 1) - line(i + 4)) * 1000) ^ 2
                    Z_max = Math.Abs((line(i + 2) - line(i + 5)) * 1000) ^ 2

                    ' The edge length is the distance between the two points in millimetres.
                    ' Example: (0,0,0) and (0.3,0,0) give sqrt(300²) = 300.
                    kök = Math.Round(Math.Sqrt(X_max + Y_max + Z_max), 2)

                    i = i + 12
                    Select Case c
                        Case 1
                            TBEn.Text = Str(kök).Trim
                        Case 2
                            TBKalinlik.Text = Str(kök).Trim
                        Case 9
                            TBBoy.Text = Str(kök).Trim
                    End Select
                Next
            End If
        End If

        Me.Cursor = Cursors.Default
    End Sub

    Function FindBoundingBoxFeature(ByVal model As ModelDoc2) As Feature
        ' Find the BoundingBox feature. Return Nothing if none.
        Dim feat As Feature
        feat = (model.FirstFeature)
        Do While Not feat Is Nothing
            If feat.GetTypeName2 = "BoundingBoxProfileFeat" Then
                FindBoundingBoxFeature = feat
                Exit Function
            End If
            feat = feat.GetNextFeature
        Loop
        FindBoundingBoxFeature = Nothing
    End Function
    ''' <summary>
    ''' For each body in the array, walks its faces in order and hands each face's tessellation
    ''' triangles to ProcessTessTriangles. A Nothing array is skipped.
    ''' </summary>
    Private Sub ProcessBodies(ByVal vBodies As Object, ByVal X_max As Double, ByVal X_min As Double, ByVal Y_max As Double, ByVal Y_min As Double, ByVal Z_max As Double, ByVal Z_min As Double)
        Dim swBody As Body2
        Dim swFace As Face2
        Dim i As Long
        If Not IsNothing(vBodies) Then
            For i = 0 To UBound(vBodies)
                swBody = vBodies(i)
                swFace = swBody.GetFirstFace
                While Not swFace Is Nothing
                    Dim vTessTriangles As Object
                    ' The array holds nine values per triangle, read below as x, y and z of three
                    ' corners.
                    vTessTriangles = swFace.GetTessTriangles(True)
                    'Process each face's triangle vertices
                    ProcessTessTriangles(vTessTriangles, X_max, X_min, Y_max, Y_min, Z_max, Z_min)
                    swFace = swFace.GetNextFace()
                End While
            Next i
        End If
    End Sub
    Private Sub ProcessTessTriangles(ByVal vTessTriangles As Object, ByVal X_max As Double, ByVal X_min As Double, ByVal Y_max As Double, ByVal Y_min As Double, ByVal Z_max As Double, ByVal Z_min As Double)
        Dim j As Long
        ' / gives a Double, and for n triangles the bound is n - 1 - 1/9, which rounds to n - 1
        ' when converted to the Long loop variable. Example: 2 triangles give UBound 17, and 17/9
        ' - 1 ≈ 0.89 rounds to 1, so j takes 0 and 1.
        For j = 0 To (UBound(vTessTriangles) / 9) - 1
            ' Each line folds one coordinate of the three corners into its running extreme.
            X_max = GetMax(vTessTriangles(9 * j + 0), vTessTriangles(9 * j + 3), vTessTriangles(9 * j + 6), X_max)
            X_min = GetMin(vTessTriangles(9 * j + 0), vTessTriangles(9 * j + 3), vTessTriangles(9 * j + 6), X_min)
            Y_max = GetMax(vTessTriangles(9 * j + 1), vTessTriangles(9 * j + 4), vTessTriangles(9 * j + 7), Y_max)
            Y_min = GetMin(vTessTriangles(9 * j + 1), vTessTriangles(9 * j + 4), vTessTriangles(9 * j + 7), Y_min)
            Z_max = GetMax(vTessTriangles(9 * j + 2), vTessTriangles(9 * j + 5), vTessTriangles(9 * j + 8), Z_max)
            Z_min = GetMin(vTessTriangles(9 * j + 2), vTessTriangles(9 * j + 5), vTessTriangles(9 * j + 8), Z_min)
        Next j
    End Sub

    ''' <summary>
    ''' Largest of four values. The fourth is the running extreme, so starting it at
    ''' -Double.MaxValue lets any real coordinate win.
    ''' </summary>
    Private Function GetMax(ByVal Val1 As Double, ByVal Val2 As Double, ByVal Val3 As Double, ByVal Val4 As Double) As Double
        GetMax = Val1
        If Val2 > GetMax Then GetMax = Val2
        If Val3 > GetMax Then GetMax = Val3
        If Val4 > GetMax Then GetMax = Val4
    End Function

    ''' <summary>
    ''' Smallest of four values, the mirror of GetMax, with the running extreme as the fourth
    ''' argument.
    ''' </summary>
    Private Function GetMin(ByVal Val1 As Double, ByVal Val2 As Double, ByVal Val3 As Double, ByVal Val4 As Double) As Double
        GetMin = Val1
        If Val2 < GetMin Then GetMin = Val2
        If Val3 < GetMin Then GetMin = Val3
        If Val4 < GetMin Then GetMin = Val4
    End Function

    ''' <summary>
    ''' Chooses the raw material. For a part, it searches HAMMADDE records in FormHammaddeArama and
    ''' reloads the units from stok_birim. For an assembly, it picks from FormKM_CM and sets the
    ''' unit to ADET. Cancelling either dialog leaves the fields as they were.
    ''' </summary>
    Private Sub TBHammaddeKod_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles TBHammaddeKod.MouseDoubleClick
        Me.Cursor = Cursors.WaitCursor
        If Form1.swModelTakas.GetType = swDocumentTypes_e.swDocPART Then
            AramaKriter = "HAMMADDE"
            FormHammaddeArama.ShowDialog()

            If FormHammaddeArama.KayitSecildi = True Then
                TBHammaddeKod.Text = FormHammaddeArama.GelenKod
                TBHammaddeAd.Text = FormHammaddeArama.GelenAd
                ' The units depend on the chosen code, so the list is rebuilt after TBHammaddeKod
                ' changes.
                HammaddeBirimDoldur()
            End If
        ElseIf Form1.swModelTakas.GetType = swDocumentTypes_e.swDocASSEMBLY Then
            FormKM_CM.ShowDialog()
            If FormKM_CM.KayitSecildi = True Then
                TBHammaddeKod.Text = FormKM_CM.GelenKod
                TBHammaddeAd.Text = FormKM_CM.GelenAd
                ' The unit list is a drop-down list, which takes only a text it holds.
                CBHammaddeBirim.Items.Clear() : CBHammaddeBirim.Items.Add("ADET")
                CBHammaddeBirim.Text = "ADET"
            End If
        End If
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Same key filter as TBEn_KeyPress, for the raw material quantity.
    ''' </summary>
    Private Sub TBHammaddeMiktar_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TBHammaddeMiktar.KeyPress
        If e.KeyChar <> ControlChars.Back Then
            If Not (Char.IsNumber(e.KeyChar) Or e.KeyChar = ",") Then
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' The quantity is the width plus its allowance, e.g. 120 and 5 give 125. Periods become commas
    ''' because Convert.ToDecimal parses in the current culture.
    ''' </summary>
    Private Sub EniAlToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EniAlToolStripMenuItem.Click
        TBHammaddeMiktar.Text = Convert.ToDecimal(TBEn.Text.Replace(".", ",")) + Convert.ToDecimal(TBEnFark.Text.Replace(".", ","))
    End Sub

    Private Sub BoyuAlToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BoyuAlToolStripMenuItem.Click
        ' The quantity is the length plus its allowance, parsed the same way as for the width.
        TBHammaddeMiktar.Text = Convert.ToDecimal(TBBoy.Text.Replace(".", ",")) + Convert.ToDecimal(TBBoyFark.Text.Replace(".", ","))
    End Sub

    Private Sub KalınlığıAlToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles KalınlığıAlToolStripMenuItem.Click
        ' The quantity is the thickness plus its allowance, parsed the same way as for the width.
        TBHammaddeMiktar.Text = Convert.ToDecimal(TBKalinlik.Text.Replace(".", ",")) + Convert.ToDecimal(TBKalinlikFark.Text.Replace(".", ","))
    End Sub
    Private Sub AğırlığıAlToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AğırlığıAlToolStripMenuItem.Click
        ' The weight goes through Decimal into Double, then back to text in the current culture.
        Dim sayi As Double = Convert.ToDecimal(TBAgirlik.Text.Replace(".", ","))
        TBHammaddeMiktar.Text = sayi
    End Sub
    Private Sub EnXBoyAlToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EnXBoyAlToolStripMenuItem.Click
        ' For an area quantity: (width + allowance) × (length + allowance), e.g. (100 + 10) × (200
        ' + 20) = 24200, rounded to two places and written with a period by Str.
        Dim en As Double = Convert.ToDecimal(TBEn.Text.Replace(".", ","))
        Dim boy As Double = Convert.ToDecimal(TBBoy.Text.Replace(".", ","))
        Dim aEn As Double = Convert.ToDecimal(TBEnFark.Text.Replace(".", ","))
        Dim aBoy As Double = Convert.ToDecimal(TBBoyFark.Text.Replace(".", ","))
        Dim yeni As Double = (en + aEn) * (boy + aBoy)

        TBHammaddeMiktar.Text = Str(Math.Round(yeni, 2)).Trim
    End Sub

    Private Sub ResimKodundanÇekToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ResimKodundanÇekToolStripMenuItem.Click
        ' Fills the stock code with the model's file name, without folder or extension, which is
        ' the form Button2_Click requires before it writes the database.
        TBStokKod.Text = BaseFilename(Form1.swModelTakas.GetPathName)
    End Sub
    ''' <summary>
    ''' Only warns. Nothing is blocked, and on save VeriTabanaYaz updates the existing stock card in
    ''' place.
    ''' </summary>
    Private Sub TBStokKod_Validated(sender As Object, e As EventArgs) Handles TBStokKod.Validated
        If StokVarMi(TBStokKod.Text) = True Then
            MsgBox("Bu Stok kodu daha önce girilmiş!" & vbCr & "Bu şekilde kayıt ederseniz varolan kayıt silinerek yeni kayıt üzerine yazılacaktır!")
        End If
    End Sub
    ''' <summary>
    ''' Looks the code up in stok_kart and returns whether the reader has any row. Without a
    ''' connection it shows a message and returns False, which callers read as a missing stock.
    ''' </summary>
    Private Function StokVarMi(GelenKod As String) As Boolean
        If vtAc() = False Then MsgBox("VT bağlantısı yok!", vbCritical, "HATA!") : Return False
        'Stok kart kayıt
        Dim queryStok As String = "SELECT stok_kod FROM stok_kart WHERE stok_kod = ?;"
        Dim commandStok As New OdbcCommand(queryStok, vtBaglanti)
        commandStok.Parameters.AddWithValue("?", GelenKod)
        Try
            commandStok.ExecuteNonQuery()
        Catch dbEx As Exception
            Console.WriteLine("Hata3333")
            MsgBox("Vt'ye yazamadı! Muhtemelen çift kayıt?!")
            MsgBox(dbEx.Message)
        End Try

        ' The answer comes from this reader's HasRows. The reader is closed before returning so
        ' the shared connection can run the next command.
        Dim sonuc As OdbcDataReader = commandStok.ExecuteReader
        Dim varmi As Boolean
        If sonuc.HasRows = True Then
            varmi = True
        Else
            varmi = False
        End If
        sonuc.Close()
        Return varmi

    End Function

    ''' <summary>
    ''' A value equal to zero, such as "0,00", becomes "0", and text that does not parse, including
    ''' empty text, also becomes "0". Any other number stays as typed.
    ''' </summary>
    Private Sub TBEn_Validated(sender As Object, e As EventArgs) Handles TBEn.Validated
        Try
            If Convert.ToDecimal(TBEn.Text) = 0 Then TBEn.Text = "0"
        Catch

            TBEn.Text = "0"
        End Try

    End Sub

    ''' <summary>
    ''' Same zero handling as TBEn_Validated, for the length box.
    ''' </summary>
    Private Sub TBBoy_Validated(sender As Object, e As EventArgs) Handles TBBoy.Validated
        Try
            If Convert.ToDecimal(TBBoy.Text) = 0 Then TBBoy.Text = "0"
        Catch

            TBBoy.Text = "0"
        End Try
    End Sub

    ''' <summary>
    ''' Same zero handling as TBEn_Validated, for the thickness box.
    ''' </summary>
    Private Sub TBKalinlik_Validated(sender As Object, e As EventArgs) Handles TBKalinlik.Validated
        Try
            If Convert.ToDecimal(TBKalinlik.Text) = 0 Then TBKalinlik.Text = "0"
        Catch

            TBKalinlik.Text = "0"
        End Try
    End Sub

    ''' <summary>
    ''' Same zero handling as TBEn_Validated. The part branch of VeriTabanaYaz parses this box with
    ''' Convert.ToDecimal.
    ''' </summary>
    Private Sub TBHammaddeMiktar_Validated(sender As Object, e As EventArgs) Handles TBHammaddeMiktar.Validated
        Try
            If Convert.ToDecimal(TBHammaddeMiktar.Text) = 0 Then TBHammaddeMiktar.Text = "0"
        Catch

            TBHammaddeMiktar.Text = "0"
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the unit list from every ikinci_birim recorded in stok_birim for the code in
    ''' TBHammaddeKod. An empty or unknown code leaves the list empty.
    ''' </summary>
    Private Sub HammaddeBirimDoldur()
        Me.Cursor = Cursors.WaitCursor
        If vtAc() = False Then Me.Cursor = Cursors.Default : MsgBox("VT bağlantısı yok!", vbCritical, "HATA!") : Exit Sub

        Dim query As String = "SELECT ikinci_birim FROM stok_birim WHERE stok_kod = ?"
        Dim command As New OdbcCommand(query, vtBaglanti)
        command.Parameters.AddWithValue("?", TBHammaddeKod.Text)

        Dim myReader As OdbcDataReader = command.ExecuteReader()
        CBHammaddeBirim.Items.Clear()
        Try
            While myReader.Read()
                CBHammaddeBirim.Items.Add(myReader.GetString(0))

            End While

        Finally
            myReader.Close()
        End Try

        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' For every HAMMADDE stock card, inserts a stok_birim row whose second unit equals its main
    ''' unit. A failing insert ends the loop, and Finally still closes the reader.
    ''' </summary>
    Private Sub StokBirimleriAktarKullanma()
        Me.Cursor = Cursors.WaitCursor
        If vtAc() = False Then Me.Cursor = Cursors.Default : MsgBox("VT bağlantısı yok!", vbCritical, "HATA!") : Exit Sub

        Dim query As String = "SELECT stok_kod, stok_birim FROM stok_kart WHERE stok_tip = 'HAMMADDE';"
        Dim command As New OdbcCommand(query, vtBaglanti)

        Dim myReader As OdbcDataReader = command.ExecuteReader()
        Try
            While myReader.Read()
                Dim sorgu As String
                sorgu = "INSERT INTO stok_birim (stok_kod, stok_birim, ikinci_birim) VALUES (?, ?, ?);"
                Dim newcommand As New OdbcCommand(sorgu, vtBaglanti)
                newcommand.Parameters.AddWithValue("?", myReader.GetString(0))
                newcommand.Parameters.AddWithValue("?", myReader.GetString(1))
                newcommand.Parameters.AddWithValue("?", myReader.GetString(1))
                newcommand.ExecuteNonQuery()
            End While

        Finally
            myReader.Close()
        End Try

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Picks a HAZIRMALZEME record and copies its code and name into the stock fields. Cancelling
    ''' leaves them as they were.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        AramaKriter = "HAZIRMALZEME"
        FormHammaddeArama.ShowDialog()

        If FormHammaddeArama.KayitSecildi = True Then
            TBStokKod.Text = FormHammaddeArama.GelenKod
            TBStokAd.Text = FormHammaddeArama.GelenAd
        End If
    End Sub

    Private Sub bTOnizlemeOlustur_Click(sender As Object, e As EventArgs) Handles bTOnizlemeOlustur.Click
        ' The image takes the model's base file name under Form1.jpgYolu, and SaveAs chooses the
        ' image format from the .jpg extension.
        Dim jpgDosyaYol As String = Form1.jpgYolu & "\" & BaseFilename(Form1.swModelTakas.GetPathName) & ".jpg"
        Form1.swModelTakas.Visible = True
        Form1.swModelTakas.ShowNamedView2("*Isometric", 7)
        Form1.swModelTakas.ViewZoomtofit2()

        Dim sonuc As Long
        Dim uyari As Long
        Form1.swModelTakas.Extension.SaveAs(jpgDosyaYol, swSaveAsVersion_e.swSaveAsCurrentVersion, 0, Nothing, sonuc, uyari)
        ' Both the error and the warning codes must be zero for the preview to count as made.
        If sonuc + uyari < 1 Then
            MsgBox("Önizleme " & jpgDosyaYol & " olarak oluşturuldu.")
        Else
            MsgBox("Hata! Önizleme Oluşturulamadı!")
        End If

    End Sub

    Private Sub StokAdındanÇekToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles StokAdındanÇekToolStripMenuItem.Click
        ' Copies the stock name into the keyword box as it stands.
        TBAnahtarKelime.Text = TBStokAd.Text
    End Sub

    ''' <summary>
    ''' Same as Button4_Click, but searches YARIMAMÜL records.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        AramaKriter = "YARIMAMÜL"
        FormHammaddeArama.ShowDialog()

        If FormHammaddeArama.KayitSecildi = True Then
            TBStokKod.Text = FormHammaddeArama.GelenKod
            TBStokAd.Text = FormHammaddeArama.GelenAd
        End If
    End Sub

    Private Sub ButtonYardim_Click(sender As Object, e As EventArgs) Handles ButtonYardim.Click
        ' The relative path is resolved against the current working directory.
        If File.Exists("OzellikGuncellemeYardim.pdf") Then
            System.Diagnostics.Process.Start("OzellikGuncellemeYardim.pdf")
        Else
            MsgBox("İlgili yardım dosyası program klasörü içerisinde bulunamdı!", vbCritical, "Hata!")
        End If
    End Sub

    Private Sub ButtonHammaddeSec_Click(sender As Object, e As EventArgs) Handles ButtonHammaddeSec.Click
        ' Reuses the double-click handler, which does not read its event arguments, so Nothing is
        ' passed for them.
        TBHammaddeKod_MouseDoubleClick(TBHammaddeKod, Nothing)
    End Sub

    Private Sub ButtonMalzemeHesap_Click(sender As Object, e As EventArgs) Handles ButtonMalzemeHesap.Click
        ' Opens the quantity box's context menu 50 pixels left of the pointer.
        TBHammaddeMiktar.ContextMenuStrip.Show(Control.MousePosition.X - 50, Control.MousePosition.Y)

    End Sub

    ''' <summary>
    ''' The editing TextBox is reused between cells, so all three filters are removed before one is
    ''' added; otherwise handlers would pile up. Columns 0 and 4 take digits only, column 3 digits
    ''' and a comma, column 5 anything. The combo column at index 1 has no TextBox editor and the
    ''' hidden tezgah_kod column at index 2 is not edited, so neither is handled.
    ''' </summary>
    Private Sub DataGridOperasyon_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles DataGridOperasyon.EditingControlShowing
        Dim ct As TextBox = TryCast(e.Control, TextBox)
        If DataGridOperasyon.CurrentCell.ColumnIndex = 0 Then
            RemoveHandler ct.KeyPress, AddressOf TextBox_keyPressSadeceSayi
            RemoveHandler ct.KeyPress, AddressOf TextBox_keyPressOndalik
            RemoveHandler ct.KeyPress, AddressOf TextBox_girisSerbet
            AddHandler ct.KeyPress, AddressOf TextBox_keyPressSadeceSayi

        ElseIf DataGridOperasyon.CurrentCell.ColumnIndex = 3 Then
            RemoveHandler ct.KeyPress, AddressOf TextBox_keyPressSadeceSayi
            RemoveHandler ct.KeyPress, AddressOf TextBox_keyPressOndalik
            RemoveHandler ct.KeyPress, AddressOf TextBox_girisSerbet
            AddHandler ct.KeyPress, AddressOf TextBox_keyPressOndalik

        ElseIf DataGridOperasyon.CurrentCell.ColumnIndex = 4 Then
            RemoveHandler ct.KeyPress, AddressOf TextBox_keyPressSadeceSayi
            RemoveHandler ct.KeyPress, AddressOf TextBox_keyPressOndalik
            RemoveHandler ct.KeyPress, AddressOf TextBox_girisSerbet
            AddHandler ct.KeyPress, AddressOf TextBox_keyPressSadeceSayi

        ElseIf DataGridOperasyon.CurrentCell.ColumnIndex = 5 Then
            RemoveHandler ct.KeyPress, AddressOf TextBox_keyPressSadeceSayi
            RemoveHandler ct.KeyPress, AddressOf TextBox_keyPressOndalik
            RemoveHandler ct.KeyPress, AddressOf TextBox_girisSerbet
            AddHandler ct.KeyPress, AddressOf TextBox_girisSerbet

        End If

    End Sub
    ''' <summary>
    ''' Allows digits and Backspace only. It serves the sequence number and worker count columns.
    ''' </summary>
    Private Sub TextBox_keyPressSadeceSayi(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        If Char.IsDigit(e.KeyChar) = False And e.KeyChar <> ControlChars.Back Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Allows digits, the comma and Backspace. It serves the duration column, whose text SayiDegeri
    ''' later turns into a number.
    ''' </summary>
    Private Sub TextBox_keyPressOndalik(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        If Char.IsDigit(e.KeyChar) = False And e.KeyChar <> ControlChars.Back And e.KeyChar <> "," Then
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Empty handler: column 5 gets this one, so no key is blocked there.
    ''' </summary>
    Private Sub TextBox_girisSerbet(ByVal sender As Object, ByVal e As KeyPressEventArgs)
    End Sub

    ''' <summary>
    ''' Shows a message for any cell value the grid cannot convert or display, such as a tezgah_kod
    ''' that is not among the machine names.
    ''' </summary>
    Private Sub DataGridOperasyon_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DataGridOperasyon.DataError
        MsgBox("Hatalı veri girişi! " & e.ToString)
    End Sub

    Private Sub DataGridOperasyon_CellMouseUp(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DataGridOperasyon.CellMouseUp
        ' A column header has row index -1 and no row to choose.
        If e.Button = MouseButtons.Right AndAlso e.RowIndex >= 0 Then
            ' The row index is kept for SatırıSilToolStripMenuItem_Click, and the row is made
            ' current through its combo cell. Two context menus are then shown, one at the click
            ' point in the grid and one at the cursor.
            DataGridOperasyon.Rows(e.RowIndex).Selected = True
            seciliSatirNo = e.RowIndex    'seçilen satır no'nun tutuluyor. Sağ tıklanan yer farklı olabilir.
            sender.CurrentCell = sender.Rows(e.RowIndex).Cells(1)
            ContextMenuStrip1.Show(sender, e.Location)
            ContextMenuStrip4.Show(Cursor.Position)
        End If
    End Sub

    Private Sub SatırıSilToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SatırıSilToolStripMenuItem.Click
        ' The new-row placeholder cannot be removed, so it is skipped.
        If DataGridOperasyon.Rows(seciliSatirNo).IsNewRow = False Then DataGridOperasyon.Rows.RemoveAt(seciliSatirNo)
    End Sub

    ''' <summary>
    ''' After confirmation, clears the raw material fields and sets the quantity to 0. A part save
    ''' then reports missing raw material and stays open.
    ''' </summary>
    Private Sub ButtonHammaddeBilgiSil_Click(sender As Object, e As EventArgs) Handles ButtonHammaddeBilgiSil.Click
        If MessageBox.Show("İlgili Hammadde bilgileri SİLİNECEKTİR!" & vbCrLf & "Devam edilsin mi?", "İşleme Başlama Onayı", MessageBoxButtons.YesNo) = DialogResult.No Then
            Exit Sub
        End If
        TBHammaddeKod.Text = ""
        TBHammaddeAd.Text = ""
        TBHammaddeMiktar.Text = "0"
        CBHammaddeBirim.Items.Clear()
        CBHammaddeBirim.ResetText()
    End Sub

    Private Sub EnİleYerDeğiştirToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles EnİleYerDeğiştirToolStripMenuItem1.Click
        ' Swaps the thickness and width texts.
        Dim tut As String
        tut = TBKalinlik.Text
        TBKalinlik.Text = TBEn.Text
        TBEn.Text = tut
    End Sub

    Private Sub BoyİleYerDeğiştirToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles BoyİleYerDeğiştirToolStripMenuItem1.Click
        ' Swaps the thickness and length texts.
        Dim tut As String
        tut = TBKalinlik.Text
        TBKalinlik.Text = TBBoy.Text
        TBBoy.Text = tut
    End Sub

    Private Sub EnİleYerDeğiştirToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EnİleYerDeğiştirToolStripMenuItem.Click
        ' Swaps the length and width texts.
        Dim tut As String
        tut = TBBoy.Text
        TBBoy.Text = TBEn.Text
        TBEn.Text = tut
    End Sub

    Private Sub KalınlıkİleYerDeğiştirToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles KalınlıkİleYerDeğiştirToolStripMenuItem1.Click
        ' Swaps the length and thickness texts.
        Dim tut As String
        tut = TBBoy.Text
        TBBoy.Text = TBKalinlik.Text
        TBKalinlik.Text = tut
    End Sub

    Private Sub BoyİleYerDeğiştirToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BoyİleYerDeğiştirToolStripMenuItem.Click
        ' Swaps the width and length texts.
        Dim tut As String
        tut = TBEn.Text
        TBEn.Text = TBBoy.Text
        TBBoy.Text = tut
    End Sub

    Private Sub KalınlıkİleYerDeğiştirToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles KalınlıkİleYerDeğiştirToolStripMenuItem.Click
        ' Swaps the width and thickness texts.
        Dim tut As String
        tut = TBEn.Text
        TBEn.Text = TBKalinlik.Text
        TBKalinlik.Text = tut
    End Sub

    Private Sub PDMdenÇekToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PDMdenÇekToolStripMenuItem.Click
        ' Copies the Description property into the stock name, using the same document-level
        ' properties as Load.
        Dim cpm As CustomPropertyManager = Form1.swModelTakas.Extension.CustomPropertyManager("")
        TBStokAd.Text = cpm.Get("Description")
    End Sub

    Private Sub ButtonUrunAgacGoruntule_Click(sender As Object, e As EventArgs) Handles ButtonUrunAgacGoruntule.Click
        If TBStokKod.Text = "" Then
            Dim mesaj As String = "Öncelikle Stok Kod belirlenmelidir!"
            MsgBox(mesaj, vbCritical, "Hata!")
            Exit Sub
        End If
        ' The stock code is published in stokKod before the dialog opens. Disposing the default
        ' FormSAPKontrol instance makes ShowDialog open a fresh one each time.
        stokKod = TBStokKod.Text
        FormSAPKontrol.Dispose()
        FormSAPKontrol.ShowDialog()
    End Sub

    ''' <summary>
    ''' Same zero handling as TBEn_Validated, for the width allowance.
    ''' </summary>
    Private Sub TBEnFark_Validated(sender As Object, e As EventArgs) Handles TBEnFark.Validated
        Try
            If Convert.ToDecimal(TBEnFark.Text) = 0 Then TBEnFark.Text = "0"
        Catch

            TBEnFark.Text = "0"
        End Try
    End Sub

    ''' <summary>
    ''' Same zero handling as TBEn_Validated, for the length allowance.
    ''' </summary>
    Private Sub TBBoyFark_Validated(sender As Object, e As EventArgs) Handles TBBoyFark.Validated
        Try
            If Convert.ToDecimal(TBBoyFark.Text) = 0 Then TBBoyFark.Text = "0"
        Catch

            TBBoyFark.Text = "0"
        End Try
    End Sub
    ''' <summary>
    ''' Same zero handling as TBEn_Validated, for the thickness allowance.
    ''' </summary>
    Private Sub TBKalinlikFark_Validated(sender As Object, e As EventArgs) Handles TBKalinlikFark.Validated
        Try
            If Convert.ToDecimal(TBKalinlikFark.Text) = 0 Then TBKalinlikFark.Text = "0"
        Catch

            TBKalinlikFark.Text = "0"
        End Try
    End Sub
End Class
