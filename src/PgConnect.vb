' Shared helpers for a desktop stock and production application. They keep one module-wide ODBC
' connection, whose driver and target are chosen from Form1.vtTuru and Form1.vtYolu, plus a
' separate in-memory SQLite connection. The stok_kart lookups and GetData call vtAc first and then
' run on that shared connection, closing their readers so the next command can use it. Other
' members read a hardware address from the network adapters and post it with form-encoded HTTP
' requests to licence endpoints. The rest set up DataGridView columns by position, export a grid
' to a semicolon-separated file, delete and insert SolidWorks BOM tables, merge PDF files with
' iTextSharp, and open or probe files on disk.
Imports System
Imports System.Text
Imports System.Drawing
Imports System.Data
Imports System.Data.Odbc
#Region "Imports"

Imports System.IO
Imports Microsoft.VisualBasic
Imports System.Collections.Generic
Imports SolidWorks.Interop.sldworks
Imports SolidWorks.Interop.swconst
Imports itextsharp
Imports itextsharp.text
Imports itextsharp.text.pdf
Imports System.Windows.Forms
Imports System.Net
Imports System.Net.NetworkInformation
Imports System.Net.Http

#End Region

Module PgConnect

    ''' <summary>
    ''' This connection string is built when the module is first used, from Form1.vtTuru and
    ''' Form1.vtYolu, and again by Form1.AyarlariYukle once the settings are read (Mono builds it
    ''' as soon as a member here is called, before the settings). Changing them later does not change
    ''' the connection.
    ''' </summary>
    Public vtBaglanti As New OdbcConnection(vtBaglantiVer())
    ''' <summary>
    ''' A ":memory:" SQLite database lives only while this connection stays open, so tables created
    ''' through vtAcSanal disappear once it is closed, and a later Open starts from an empty
    ''' database.
    ''' </summary>
    Public vtBaglantiSanal As New OdbcConnection("DRIVER=SQLite3 ODBC Driver;Database=:memory:;LongNames=0;Timeout=1000;NoTXN=0;SyncPragma=NORMAL;StepAPI=0;Version=3;New=True;")


    ''' <summary>
    ''' Returns True once vtBaglanti is open, and False only when opening fails. In that case the
    ''' error and the database path are written to the console, and no message box is shown, so
    ''' callers show their own.
    ''' </summary>
    Public Function vtAc() As Boolean

        Try
            ' Repeated calls reuse an already open connection.
            If vtBaglanti.State = ConnectionState.Closed Then vtBaglanti.Open()

            If Form1.vtTuru = "Lokal" Then
                Dim pragmaKomut As OdbcCommand
                pragmaKomut = New OdbcCommand("PRAGMA foreign_keys = on;", vtBaglanti)
                Try
                    pragmaKomut.ExecuteNonQuery()
                Catch Exc As Exception
                    Console.WriteLine("Pragma olmadı!")
                End Try
            End If

            Return True
        Catch Exc As Exception
            Console.WriteLine(Exc.Message & Chr(13) & Form1.vtYolu)
            Return False
        End Try


    End Function

    ''' <summary>
    ''' A number as a parameter for vtBaglanti: the Decimal itself, or a Double on the Lokal connection,
    ''' whose SQLite ODBC driver refuses Decimal parameters.
    ''' </summary>
    Public Function vtSayi(sayi As Decimal) As Object
        ' CObj makes the result type Object. Without it, If would widen the Decimal branch to
        ' Double as well, and the server connections would get Doubles too. For example, 12.5D
        ' becomes Double 12.5 on Lokal and stays Decimal 12.5 elsewhere.
        Return If(Form1.vtTuru = "Lokal", CObj(CDbl(sayi)), sayi)
    End Function

    ''' <summary>
    ''' Does the same as vtAc for the in-memory connection, but always turns on foreign keys, since
    ''' it is always SQLite. Failures return False with no logging.
    ''' </summary>
    Public Function vtAcSanal() As Boolean

        Try
            If vtBaglantiSanal.State = ConnectionState.Closed Then vtBaglantiSanal.Open()

            Dim pragmaKomut As OdbcCommand

            pragmaKomut = New OdbcCommand("PRAGMA foreign_keys = on;", vtBaglantiSanal)
            Try
                pragmaKomut.ExecuteNonQuery()
            Catch Exc As Exception
                Console.WriteLine("Pragma olmadı!")
            End Try

            Return True
        Catch Exc As Exception
            Return False
        End Try


    End Function

    ''' <summary>
    ''' Sends one ping with a 1000 ms timeout. A timeout, a failed name lookup or any other
    ''' exception gives False, so the result says only whether that one host answered.
    ''' </summary>
    Public Function HaveInternetConnection() As Boolean

        Try
            Return My.Computer.Network.Ping("www.google.com", 1000)
        Catch
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Picks the ODBC string by vtTuru. "Lokal" gives a SQLite file at vtYolu, and "MSSQL" gives a
    ''' fixed SQL Server database. Any other value, including an empty one, gives PostgreSQL on port
    ''' 5432 with vtYolu as the host. The result is returned by assigning to the function name.
    ''' </summary>
    Public Function vtBaglantiVer() As String

        If Form1.vtTuru = "Lokal" Then
            vtBaglantiVer = "DRIVER=SQLite3 ODBC Driver;" &
                            "Database=" & Form1.vtYolu & ";" &
                            "LongNames=0;" &
                            "Timeout=1000;" &
                            "NoTXN=0;" &
                            "SyncPragma=NORMAL;" &
                            "StepAPI=0;"

        ElseIf Form1.vtTuru = "MSSQL" Then
            vtBaglantiVer = "Driver={SQL Server};" &
                            "Server=192.168.2.245;" &
                            "Database=Test0308;" &
                            "User Id=sa;" &
                            "Password=YOUR_PASSWORD;"

        Else
            vtBaglantiVer = "DRIVER={PostgreSQL Unicode(x64)};" &
                            "Server=" & Form1.vtYolu & ";" &
                            "Port=5432;" &
                            "Database=velralia;" &
                            "Uid=postgres;" &
                            "Pwd=YOUR_PASSWORD"

        End If

    End Function

    ''' <summary>
    ''' Puts a colon after every two characters, then drops the last character. For example
    ''' "001A2B3C4D5E" becomes "00:1A:2B:3C:4D:5E:" and then "00:1A:2B:3C:4D:5E". An empty input
    ''' makes Substring(0, -1) throw, which getMacAddress avoids by never passing an empty string.
    ''' </summary>
    Public Function noktaEkle(gelenMac As String) As String

        ' The counter only runs from 0 to 2 before it is reset, so a Byte is enough.
        Dim toplam As Byte = 0
        Dim donecek As String = ""


        For Each k As Char In gelenMac

            donecek = donecek & k
            toplam += 1
            If toplam = 2 Then
                donecek = donecek & ":"
                toplam = 0
            End If

        Next k

        ' Removes the colon added after the final pair.
        Return donecek.Substring(0, donecek.Length - 1)


    End Function

    ''' <summary>
    ''' Walks the adapters in the order the system returns them and takes the first usable one, so
    ''' the result can change if the adapter order changes. Returns an empty string when none
    ''' qualifies or when enumeration throws, and kalanLisans then sends that empty value.
    ''' </summary>
    Public Function getMacAddress() As String

        Try

            Dim adapters As NetworkInterface() = NetworkInterface.GetAllNetworkInterfaces()
            Dim fizikselAdress As String = String.Empty
            Dim NI As NetworkInterface

            For Each adapter As NetworkInterface In adapters

                Select Case adapter.NetworkInterfaceType
                ' These interface types have an empty Case body, so they are skipped without being
                ' checked.
                Case NetworkInterfaceType.Loopback,
                     NetworkInterfaceType.Tunnel,
                     NetworkInterfaceType.Ppp
                Case Else
                    NI = adapter
                    ' PhysicalAddress.ToString gives upper-case hex digits with no separators.
                    ' Empty addresses and the one listed value are passed over, and the loop moves
                    ' on to the next adapter.
                    If (NI.GetPhysicalAddress.ToString() <> String.Empty And NI.GetPhysicalAddress.ToString <> "00000000000000E0") Then
                        fizikselAdress = noktaEkle(NI.GetPhysicalAddress.ToString())
                        Exit For
                    End If
                End Select

            Next

            Return fizikselAdress

        Catch ex As Exception
            Return String.Empty
        End Try

    End Function

    ''' <summary>
    ''' Posts the address as the form field "mac" and returns the text "yyy " followed by the
    ''' response object converted to a string.
    ''' </summary>
    Public Function lisansAl(gelenMac As String) As String

        Dim http As New HttpClient
        Dim httpIstek = DirectCast(WebRequest.CreateHttp("https://www.lisans-sunucu.example/erp/LisansKontrol.php"), HttpWebRequest)

        httpIstek.Credentials = CredentialCache.DefaultCredentials
        httpIstek.UserAgent = "value"
        httpIstek.Method = HttpMethod.Post.Method
        httpIstek.ContentType = "application/x-www-form-urlencoded"


        Dim dic = New Dictionary(Of String, String)
        dic.Add("mac", gelenMac)

        Dim r As Stream = httpIstek.GetRequestStream()
        Dim ss As New FormUrlEncodedContent(dic)
        ss.CopyToAsync(r)

        Dim response As String = httpIstek.GetResponseAsync().Result.ToString

        Return "yyy " & response

    End Function

    ''' <summary>
    ''' Sends "mac=&lt;address&gt;" as a form POST and returns the server's reply with surrounding
    ''' whitespace trimmed. The value is not URL-encoded, so the colons from noktaEkle go into the
    ''' body unchanged.
    ''' </summary>
    Public Function lisansAl2(gelenMac As String) As String

        Dim sdata As String = "mac=" & gelenMac
        ' ASCIIEncoding turns any non-ASCII character into "?", so the body is always one byte per
        ' character.
        Dim data As Byte() = New ASCIIEncoding().GetBytes(sdata)

        Dim httpWR As HttpWebRequest = DirectCast(WebRequest.Create("https://www.lisans-sunucu.example/erp/LisansKontrol.php"), HttpWebRequest)
        httpWR.Method = "POST"
        httpWR.KeepAlive = True
        httpWR.ContentType = "application/x-www-form-urlencoded"
        httpWR.Referer = "https://www.lisans-sunucu.example/erp/LisansKontrol.php"
        httpWR.UserAgent = "Mozilla/5.0 (platform; rv:geckoversion) Gecko/geckotrail Firefox/firefoxversion"

        ' ContentLength is set from the byte count before GetRequestStream, because HttpWebRequest
        ' does not allow it to be changed after the stream is obtained.
        httpWR.ContentLength = data.Length
        Dim requestStream = httpWR.GetRequestStream()
        requestStream.Write(data, 0, data.Length)
        ' Closing the request stream finishes the body before GetResponse waits for the reply.
        requestStream.Close()

        ' GetResponse throws a WebException on a failed status or connection error. Nothing here
        ' catches it, so it reaches the caller.
        Dim httpWResponse = DirectCast(httpWR.GetResponse(), HttpWebResponse)
        Dim responseReader As New StreamReader(httpWResponse.GetResponseStream())
        Dim fileContents = responseReader.ReadToEnd()

        Return fileContents.ToString().Trim


    End Function

    ''' <summary>
    ''' Posts the fixed field "bilgi=Demo" to a second endpoint and returns its trimmed reply.
    ''' kalanLisans sends that reply on as the "disIP" field.
    ''' </summary>
    Public Function disIPVer() As String

        Dim sdata As String = "bilgi=Demo"
        Dim data As Byte() = New ASCIIEncoding().GetBytes(sdata)

        Dim httpWR As HttpWebRequest = DirectCast(WebRequest.Create("https://www.lisans-sunucu.example/erp/DisIPVer.php"), HttpWebRequest)
        httpWR.Method = "POST"
        httpWR.KeepAlive = True
        httpWR.ContentType = "application/x-www-form-urlencoded"
        httpWR.Referer = "https://www.lisans-sunucu.example/erp/DisIPVer.php"
        httpWR.UserAgent = "Mozilla/5.0 (platform; rv:geckoversion) Gecko/geckotrail Firefox/firefoxversion"

        httpWR.ContentLength = data.Length
        Dim requestStream = httpWR.GetRequestStream()
        requestStream.Write(data, 0, data.Length)
        requestStream.Close()

        Dim httpWResponse = DirectCast(httpWR.GetResponse(), HttpWebResponse)
        Dim responseReader As New StreamReader(httpWResponse.GetResponseStream())
        Dim fileContents = responseReader.ReadToEnd()

        Return fileContents.ToString().Trim

    End Function

    ''' <summary>
    ''' Makes three requests in turn: it reads the address, calls disIPVer, then posts both to the
    ''' remaining-licence endpoint. A network exception in either request propagates out, while a
    ''' missing adapter only leaves "mac=" empty.
    ''' </summary>
    Public Function kalanLisans() As String


        Dim MAC As String = getMacAddress()
        Dim disIP As String = disIPVer()
        ' For example, MAC "00:1A:2B:3C:4D:5E" and reply "X" give "mac=00:1A:2B:3C:4D:5E&disIP=X".
        Dim sdata As String = "mac=" & MAC & "&disIP=" & disIP
        Dim data As Byte() = New ASCIIEncoding().GetBytes(sdata)


        Dim httpWR As HttpWebRequest = DirectCast(WebRequest.Create("https://www.lisans-sunucu.example/erp/KalanLisansSuresiVer.php"), HttpWebRequest)
        httpWR.Method = "POST"
        httpWR.KeepAlive = True
        httpWR.ContentType = "application/x-www-form-urlencoded"
        httpWR.Referer = "https://www.lisans-sunucu.example/erp/KalanLisansSuresiVer.php"
        httpWR.UserAgent = "Mozilla/5.0 (platform; rv:geckoversion) Gecko/geckotrail Firefox/firefoxversion"

        httpWR.ContentLength = data.Length
        Dim requestStream = httpWR.GetRequestStream()
        requestStream.Write(data, 0, data.Length)
        requestStream.Close()

        Dim httpWResponse = DirectCast(httpWR.GetResponse(), HttpWebResponse)
        Dim responseReader As New StreamReader(httpWResponse.GetResponseStream())
        Dim fileContents = responseReader.ReadToEnd()

        ' The trimmed reply, two carriage returns, the address, a carriage return, then the
        ' disIPVer reply. With reply "30" this gives "30", a blank line, the address and the
        ' second reply on separate lines.
        Return fileContents.ToString().Trim & Chr(13) & Chr(13) & MAC & Chr(13) & disIP

    End Function

    ''' <summary>
    ''' Returns a four-slot array, since donecek(3) covers indexes 0 to 3. Slots 0 to 2 get the file
    ''' path, the stock type and the stock code. Slot 3 is never filled. When the connection cannot
    ''' be opened, the function exits after the message and returns Nothing.
    ''' </summary>
    Public Function dosyaYoluVer(gelenStokKod As String) As String()

        If vtAc() = False Then
            MsgBox("VT bağlantısı yok!", MsgBoxStyle.Critical, "HATA!")
            Exit Function
        End If

        Dim cmdStok As OdbcCommand, dtKayit As OdbcDataReader
        Dim strSQL As String, donecek(3) As String

        ' COALESCE turns NULL path or type into "-", because GetString throws on a NULL column.
        ' stok_kod is the matched key, so it needs no default.
        strSQL = "SELECT COALESCE(dosya_yol,'-'), COALESCE(stok_tip,'-'), stok_kod FROM stok_kart WHERE stok_kod=?;"

        cmdStok = New OdbcCommand(strSQL, vtBaglanti)
        ' ODBC binds "?" markers by position, so the parameter name has no effect and only the
        ' order of Add calls matters.
        cmdStok.Parameters.AddWithValue("stok_kod", gelenStokKod)
        Try
            dtKayit = cmdStok.ExecuteReader

            ' If several rows share the code, the last one read wins. If none match, slots 0 to 2
            ' stay Nothing instead of "-".
            While dtKayit.Read
                donecek(0) = dtKayit.GetString(0)
                donecek(1) = dtKayit.GetString(1)
                donecek(2) = dtKayit.GetString(2)
            End While

        Catch Exc As Exception
            MsgBox(Exc.Message)
            donecek(0) = "-"
            donecek(1) = "-"
            donecek(2) = "-"
        End Try

        ' Nothing when ExecuteReader itself failed.
        If dtKayit IsNot Nothing Then dtKayit.Close()
        cmdStok.Dispose()

        Return donecek

    End Function

    ''' <summary>
    ''' Columns are addressed by index, so the grid must already have at least four columns in this
    ''' order, or Columns(i) throws. The four Fill columns share the grid width between them.
    ''' </summary>
    Public Sub KolonlariAyarla(gelenDataGrid As DataGridView)
        With gelenDataGrid
            .Columns(0).AutoSizeMode = (DataGridViewAutoSizeColumnMode.Fill)
            .Columns(1).AutoSizeMode = (DataGridViewAutoSizeColumnMode.Fill)
            .Columns(2).AutoSizeMode = (DataGridViewAutoSizeColumnMode.Fill)
            .Columns(3).AutoSizeMode = (DataGridViewAutoSizeColumnMode.Fill)

            .Columns(0).HeaderText = "Stok Kodu"
            .Columns(1).HeaderText = "Stok Adı"
            .Columns(2).HeaderText = "Dosya Yolu"
            .Columns(3).HeaderText = "Anahtar Kelime"
        End With
    End Sub

    ''' <summary>
    ''' Needs at least five columns. Type is centred and quantity is right-aligned, while the text
    ''' columns keep the default alignment.
    ''' </summary>
    Public Sub KolonlariAyarlaIhtiyacListesi(gelenDataGrid As DataGridView)
        With gelenDataGrid
            .Columns(0).AutoSizeMode = (DataGridViewAutoSizeColumnMode.Fill)
            .Columns(1).AutoSizeMode = (DataGridViewAutoSizeColumnMode.Fill)
            .Columns(2).AutoSizeMode = (DataGridViewAutoSizeColumnMode.Fill)
            .Columns(3).AutoSizeMode = (DataGridViewAutoSizeColumnMode.Fill)
            .Columns(4).AutoSizeMode = (DataGridViewAutoSizeColumnMode.Fill)

            .Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            .Columns(0).HeaderText = "Stok Kodu"
            .Columns(1).HeaderText = "Stok Adı"
            .Columns(2).HeaderText = "Stok Tip"
            .Columns(3).HeaderText = "Miktar"
            .Columns(4).HeaderText = "Stok Birim"
        End With
    End Sub

    Public Sub KolonlariAyarlaStokKartOlusturma(gelenDataGrid As DataGridView)
        With gelenDataGrid

            ' A grid with no rows is left exactly as it is, headers included. Only this helper and
            ' KolonlariAyarlaTezgahGiris make that check.
            If .RowCount < 1 Then Exit Sub

            .Columns(0).AutoSizeMode = (DataGridViewAutoSizeColumnMode.Fill)
            .Columns(1).AutoSizeMode = (DataGridViewAutoSizeColumnMode.Fill)
            .Columns(2).AutoSizeMode = (DataGridViewAutoSizeColumnMode.Fill)
            .Columns(3).AutoSizeMode = (DataGridViewAutoSizeColumnMode.Fill)

            .Columns(0).HeaderText = "Stok Kodu"
            .Columns(1).HeaderText = "Stok Adı"
            .Columns(2).HeaderText = "Stok Tip"
            .Columns(3).HeaderText = "Stok Birim"

        End With
    End Sub

    Public Sub KolonlariAyarlaTezgahGiris(gelenDataGrid As DataGridView)
        With gelenDataGrid

            If .RowCount < 1 Then Exit Sub

            .Columns(0).AutoSizeMode = (DataGridViewAutoSizeColumnMode.Fill)
            .Columns(0).HeaderText = "Atölye Adı"
            .Columns(0).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter

        End With
    End Sub

    ''' <summary>
    ''' The fourth column is kept in the data but hidden, and only the first three share the width.
    ''' </summary>
    Public Sub KolonlariAyarlaStokBirim(gelenDataGrid As DataGridView)
        With gelenDataGrid

            .Columns(0).AutoSizeMode = (DataGridViewAutoSizeColumnMode.Fill)
            .Columns(1).AutoSizeMode = (DataGridViewAutoSizeColumnMode.Fill)
            .Columns(2).AutoSizeMode = (DataGridViewAutoSizeColumnMode.Fill)
            .Columns(3).Visible = False

            .Columns(0).HeaderText = "İkinci Birim"
            .Columns(1).HeaderText = "Katsayı"
            .Columns(2).HeaderText = "Stok Birimi"

        End With
    End Sub

    Public Sub KolonlariAyarlaTezgahlar(gelenDataGrid As DataGridView)
        With gelenDataGrid

            .Columns(0).AutoSizeMode = (DataGridViewAutoSizeColumnMode.Fill)
            .Columns(1).AutoSizeMode = (DataGridViewAutoSizeColumnMode.Fill)

            .Columns(0).HeaderText = "Atölye"
            .Columns(1).HeaderText = "Tezgah"

        End With
    End Sub


    ''' <summary>
    ''' Column 1 is hidden and keeps its default size mode, while the four visible columns share the
    ''' width. Rows alternate between two background colours.
    ''' </summary>
    Public Sub operasyonKolonAyarla(gelenDataGrid As DataGridView)
        With gelenDataGrid

            .Columns(0).AutoSizeMode = (DataGridViewAutoSizeColumnMode.Fill)
            .Columns(2).AutoSizeMode = (DataGridViewAutoSizeColumnMode.Fill)
            .Columns(3).AutoSizeMode = (DataGridViewAutoSizeColumnMode.Fill)
            .Columns(4).AutoSizeMode = (DataGridViewAutoSizeColumnMode.Fill)

            .Columns(1).Visible = False
            .Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

            .Columns(0).HeaderText = "Sıra No"
            .Columns(2).HeaderText = "İşlem Süresi (dk)"
            .Columns(3).HeaderText = "Adam Adet"
            .Columns(4).HeaderText = "Operasyon Açıklaması"
            .Columns(0).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns(2).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns(3).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns(4).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter

            .RowsDefaultCellStyle.BackColor = Color.Bisque
            .AlternatingRowsDefaultCellStyle.BackColor = Color.Beige
        End With
    End Sub

    ''' <summary>
    ''' Same layout as operasyonKolonAyarla, but column 1 stays visible under the header
    ''' "Operasyon". Column 4 cells keep the default alignment, and only its header is centred.
    ''' </summary>
    Public Sub operasyonKolonAyarlaGoruntu(gelenDataGrid As DataGridView)
        With gelenDataGrid
            .Columns(0).AutoSizeMode = (DataGridViewAutoSizeColumnMode.Fill)
            .Columns(1).AutoSizeMode = (DataGridViewAutoSizeColumnMode.Fill)
            .Columns(2).AutoSizeMode = (DataGridViewAutoSizeColumnMode.Fill)
            .Columns(3).AutoSizeMode = (DataGridViewAutoSizeColumnMode.Fill)
            .Columns(4).AutoSizeMode = (DataGridViewAutoSizeColumnMode.Fill)

            .Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

            .Columns(0).HeaderText = "Sıra No"
            .Columns(1).HeaderText = "Operasyon"
            .Columns(2).HeaderText = "İşlem Süresi (dk)"
            .Columns(3).HeaderText = "Adam Adet"
            .Columns(4).HeaderText = "Operasyon Açıklaması"
            .Columns(0).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns(2).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns(3).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns(4).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter

            .RowsDefaultCellStyle.BackColor = Color.Bisque
            .AlternatingRowsDefaultCellStyle.BackColor = Color.Beige

        End With
    End Sub


    ''' <summary>
    ''' Nothing is written if the dialog is cancelled. Otherwise the chosen file is overwritten with
    ''' one header line and one line per grid row, each with fields joined by semicolons, and the
    ''' file is then opened with its associated program.
    ''' </summary>
    Public Sub csvKaydet(gelenDataGrid As DataGridView, gelenDosyaAd As String)

        Dim excelKaydet As New SaveFileDialog
        excelKaydet.FileName = gelenDosyaAd
        excelKaydet.Filter = "CSV Dosya | *.csv"

        If excelKaydet.ShowDialog() = DialogResult.OK Then
            Using outputFile As StreamWriter = File.CreateText(excelKaydet.FileName)

                ' Sütun Başlıkları
                Dim columnNames As List(Of String) = gelenDataGrid.Columns.Cast(Of DataGridViewColumn).ToList().Select(Function(c) c.Name).ToList()

                ' The header uses each column's Name, not the HeaderText that the KolonlariAyarla
                ' helpers set, so the exported titles can differ from what the grid shows.
                outputFile.WriteLine(String.Join(";", columnNames))

                'Tüm satırları for inin içinde gezsin
                For Each row As DataGridViewRow In gelenDataGrid.Rows
                    Dim values As New List(Of String)

                    'Her sütunu values olarak ekle
                    For Each column As DataGridViewColumn In gelenDataGrid.Columns
                        ' Convert.ToString gives an empty string for Nothing and DBNull, so empty
                        ' cells still take up a field and the columns stay aligned.
                        values.Add(Convert.ToString(row.Cells(column.Name).Value))
                    Next

                    'Dosyanın içine dataGrid in bir satırını yaz
                    outputFile.WriteLine(String.Join(";", values))
                Next

            End Using
            ' Opened once the writer has closed the file.
            Process.Start(excelKaydet.FileName)

        End If

    End Sub

    ''' <summary>
    ''' Selects every child of every "TableFolder" feature in the design tree and then deletes them
    ''' all with one DeleteSelection2 call. Returns False only when that delete reports failure.
    ''' </summary>
    Public Function tumTablolariSil(swModel As ModelDoc2) As Boolean

        Dim swFeature As Feature
        Dim swSubFeature As Feature
        Dim longStatus As Long
        Dim tabloSilinecekSayi As Integer = 0

        swFeature = swModel.FirstFeature()
        ' Clears any earlier selection first, so the single delete call removes only the tables
        ' chosen below.
        swModel.ClearSelection2(True)

        'Bu döngü tasarım ağacındaki tüm TableFolder feature'larını bulur
        Do While Not swFeature Is Nothing
            If swFeature.GetTypeName2() = "TableFolder" Then
                'Her TableFolder temel alındığında şimdi her alt öğeyi seçin ve onları sil
                swSubFeature = swFeature.GetFirstSubFeature()
                Do While Not swSubFeature Is Nothing
                    ' Passing True appends to the selection, so children from every table folder
                    ' build up before the delete.
                    swSubFeature.Select2(True, longStatus)
                    swSubFeature = swSubFeature.GetNextSubFeature()
                    tabloSilinecekSayi += 1
                Loop
            End If

            swFeature = swFeature.GetNextFeature()

        Loop

        'Seçilen tüm tablo toolarını sil
        tumTablolariSil = True

        ' When no table was found, no delete call is made and the result stays True.
        If tabloSilinecekSayi > 0 Then
            If swModel.Extension.DeleteSelection2(swDeleteSelectionOptions_e.swDelete_Children) = False Then
                tumTablolariSil = False
            End If
        End If

    End Function

    ''' <summary>
    ''' Reads the custom property "TANIM" from the model. If Get throws, the default "Tanımsız" is
    ''' returned.
    ''' </summary>
    Public Function swModelAdVer(gelenModel As ModelDoc2) As String

        Dim changeProperty As String = "Tanımsız"
        Dim cmPropertyManager = gelenModel.Extension.CustomPropertyManager("")
        Try
            changeProperty = cmPropertyManager.Get("TANIM")
        Catch Exc As Exception
        End Try

        swModelAdVer = changeProperty


    End Function

    ''' <summary>
    ''' Returns Nothing when the template file is missing. Otherwise it returns the result of the
    ''' first insert, or the retry when that first insert fails or has fewer than two rows. The
    ''' retry result is returned as is and may itself be Nothing.
    ''' </summary>
    Public Function tabloEkle(swModel As ModelDoc2, tabloYol As String, tabloTip As Integer, numaralandirma As Integer) As BomTableAnnotation

        tabloEkle = Nothing

        'ELEMAN TABLOSUNU EKLEME ✔
        If System.IO.File.Exists(tabloYol) Then

            ' Inserts the table at 300,300 with the configuration name "Varsayılan". The retry
            ' below repeats the same call with "Default".
            tabloEkle = swModel.Extension.InsertBomTable3(tabloYol, 300, 300, tabloTip, "Varsayılan", True, numaralandirma, False)


            If tabloEkle Is Nothing OrElse bomSatirAdet(tabloEkle) < 2 Then

                If Not tabloEkle Is Nothing Then
                    ' tumTablolariSil removes every table in the model, not only the one just
                    ' inserted, so tables that were there before are lost too.
                    tumTablolariSil(swModel)
                End If

                tabloEkle = swModel.Extension.InsertBomTable3(tabloYol, 300, 300, tabloTip, "Default", True, numaralandirma, False)
            End If

        Else
            MsgBox(tabloYol & " şablonuna ulaşılamadı!", MsgBoxStyle.Critical, "Hata!")
        End If


    End Function

    ''' <summary>
    ''' Copies every page of every input file, in order, into outputPath. The function returns False
    ''' without writing anything when fewer than two files are given, and shows a message box on any
    ''' error. Page numbers and sizes follow each source page.
    ''' </summary>
    Public Function MergePdfFiles(pdfFiles() As String, outputPath As String) As Boolean

        MergePdfFiles = False
        Dim Filecount As Integer, FileIndex As Integer, TotalPages As Integer, Pageindex As Integer
        Dim CurrentFile As String = String.Empty, CurrReader As iTextSharp.text.pdf.PdfReader = Nothing, Pagecount As Integer = 0
        Dim NewDoc As Document = Nothing, NewWriter As PdfWriter = Nothing, Newcontent As PdfContentByte = Nothing, ImportedPage As PdfImportedPage = Nothing
        Dim Rotation As Integer = 0
        Dim fontPageHeader As iTextSharp.text.Font = FontFactory.GetFont("Helvetica", 12, iTextSharp.text.Font.BOLD, BaseColor.BLUE)
        Dim chPageHeader As Chapter
        Dim cikis As FileStream = Nothing

        Try
            Filecount = pdfFiles.Length

            ' A single file or an empty array skips everything and leaves the result False.
            If Filecount > 1 Then
                FileIndex = 0 : TotalPages = 1

                CurrentFile = pdfFiles(FileIndex) : Console.WriteLine(CurrentFile)
                CurrReader = New iTextSharp.text.pdf.PdfReader(CurrentFile)
                Pagecount = CurrReader.NumberOfPages

                Try
                    NewDoc = New Document(CurrReader.GetPageSizeWithRotation(1), 18, 18, 18, 18)
                    cikis = New FileStream(outputPath, FileMode.Create) : NewWriter = PdfWriter.GetInstance(NewDoc, cikis)
                Catch exc As Exception
                    ' If the output cannot be created, for example because it is open elsewhere,
                    ' every ".pdf" in the path is replaced, so "out.pdf" becomes "out kopya.pdf".
                    ' This match is case-sensitive.
                    outputPath = outputPath.Replace(".pdf", " kopya.pdf")
                    Console.WriteLine(outputPath & " Olarak güncellenecek")
                    NewDoc = New Document(CurrReader.GetPageSizeWithRotation(1), 18, 18, 18, 18)
                    cikis = New FileStream(outputPath, FileMode.Create) : NewWriter = PdfWriter.GetInstance(NewDoc, cikis)
                End Try

                With NewDoc
                    .AddAuthor("Dr. Örnek Yazar") : .AddCreationDate() : .AddCreator("dradaRia")
                    ' The title and keywords come from outputPath after any renaming above.
                    .AddSubject("Adana/TÜRKİYE") : .AddTitle(System.IO.Path.GetFileNameWithoutExtension(outputPath))
                    .AddKeywords("Katalog, Merged PDF, " & System.IO.Path.GetFileName(outputPath)) : .Open()
                    Newcontent = NewWriter.DirectContent

                    While (FileIndex < Filecount)
                        Dim j As Integer = 0
                        While (j < Pagecount)
                            ' PdfReader pages are numbered from 1, so j is incremented before use
                            ' and runs from 1 to Pagecount. SetPageSize applies to the page that
                            ' NewPage starts, so each output page takes its source page's size.
                            j += 1 : NewDoc.SetPageSize(CurrReader.GetPageSizeWithRotation(j)) : NewDoc.NewPage()
                            ' PageNumber counts pages across the whole output, so numbering
                            ' continues from one file to the next.
                            Dim pageNum As Chunk = New Chunk("Sayfa No: " & NewWriter.PageNumber) : NewDoc.Add(pageNum)
                            If j = 1 Then
                                Dim p As Paragraph = New Paragraph((System.IO.Path.GetFileName(CurrentFile)).ToUpper(), fontPageHeader)
                                chPageHeader = New Chapter(p, FileIndex + 1)

                            End If
                            ImportedPage = NewWriter.GetImportedPage(CurrReader, j) : Rotation = CurrReader.GetPageRotation(j)

                            ' Pages rotated 90 or 270 degrees are drawn with rotating transforms.
                            ' Every other rotation, including 180, is placed as is.
                            If Rotation = 90 Then
                                Newcontent.AddTemplate(ImportedPage, 0, -1.0F, 1.0F, 0, 0, CurrReader.GetPageSizeWithRotation(j).Height)
                            ElseIf Rotation = 270 Then
                                Newcontent.AddTemplate(ImportedPage, 0, 1.0F, -1.0F, 0, CurrReader.GetPageSizeWithRotation(j).Width + 60, -30)
                            Else
                                Newcontent.AddTemplate(ImportedPage, 1.0F, 0, 0, 1.0F, 0, 0)
                            End If
                        End While

                        ' After the last file the loop ends without opening another reader. The
                        ' Finally block closes the last one.
                        FileIndex += 1
                        If FileIndex < Filecount Then
                            ' The pages taken from this file are written out before its reader closes.
                            NewWriter.FreeReader(CurrReader) : CurrReader.Close()
                            CurrentFile = pdfFiles(FileIndex)
                            CurrReader = New iTextSharp.text.pdf.PdfReader(CurrentFile)
                            Pagecount = CurrReader.NumberOfPages
                        End If
                    End While

                    ' Closing the document finishes the file, and the writer closes the output
                    ' stream with it.
                    .Close()
                    MergePdfFiles = True
                End With
            End If

        Catch exc As Exception

            MsgBox(exc.Message + " - " & CurrentFile, MsgBoxStyle.OkOnly, "Hata!")
        Finally
            ' The files read and, after a failure, the file being written are released.
            If CurrReader IsNot Nothing Then CurrReader.Close()
            ' After success the stream has already been closed by the document, so it is closed
            ' here only on failure.
            If Not MergePdfFiles AndAlso cikis IsNot Nothing Then cikis.Close()
        End Try

    End Function

    ''' <summary>
    ''' Starts the file with its associated program in a maximized window. Close and Dispose release
    ''' only this Process object, not the program that was started.
    ''' </summary>
    Public Sub DosyaAc(DosyaAd As String)

        Dim DP As New System.Diagnostics.Process()
        DP.StartInfo.FileName = DosyaAd
        DP.StartInfo.WindowStyle = Diagnostics.ProcessWindowStyle.Maximized
        Try
            DP.Start()
            DP.Close()
            DP.Dispose()
        Catch exc As Exception
            MsgBox(exc.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' A missing file counts as not locked. An existing file counts as locked only when an
    ''' exclusive read-write open throws an IOException. Other exceptions, such as
    ''' UnauthorizedAccessException for a read-only file, are not caught and reach the caller.
    ''' </summary>
    Public Function dosyaKilitliMi(gelenDosyaYol As String) As Boolean

        Dim dosyaAcildi As Boolean = False

        If Not System.IO.File.Exists(gelenDosyaYol) Then
            dosyaKilitliMi = False
        Else

            Try
                Dim stream As FileStream = File.Open(gelenDosyaYol, FileMode.Open, FileAccess.ReadWrite, FileShare.None)
                stream.Close()
            Catch x As IOException
                dosyaAcildi = True
            End Try

            dosyaKilitliMi = dosyaAcildi

        End If

    End Function

    Public Function bomSatirAdet(gelenBomTableAnnotation As BomTableAnnotation) As Integer

        ' Counts the rows of the first table annotation of the BOM's feature. tabloEkle uses this
        ' count to decide whether to retry the insert.
        bomSatirAdet = CType(gelenBomTableAnnotation.BomFeature.GetTableAnnotations()(0), TableAnnotation).RowCount

    End Function

    ''' <summary>
    ''' Returns stok_ad of the last matching row. The fallback text is returned when the connection
    ''' fails, when no row matches, and when the read throws, for example on a NULL name, after the
    ''' error has been shown.
    ''' </summary>
    Public Function stokAdVer(gelenStokKod As String) As String

        If vtAc() = False Then
            MsgBox("VT bağlantısı yok!", MsgBoxStyle.Critical, "HATA!")
            Return "Stok Adına ulaşılamadı!"
        End If

        Dim cmdStok As OdbcCommand, dtKayit As OdbcDataReader
        Dim strSQL As String
        Dim stokAdi As String = "Stok Adına ulaşılamadı!"

        strSQL = "SELECT stok_ad FROM stok_kart WHERE stok_kod=?;"

        cmdStok = New OdbcCommand(strSQL, vtBaglanti)
        cmdStok.Parameters.AddWithValue("stok_kod", gelenStokKod)
        Try
            dtKayit = cmdStok.ExecuteReader

            While dtKayit.Read
                stokAdi = dtKayit.GetString(0)
            End While

        Catch Exc As Exception
            MsgBox(Exc.Message, MsgBoxStyle.Critical, "Hata!")
        End Try
        ' Closed after a failed read too, so the shared connection is free for the next command.
        If dtKayit IsNot Nothing Then dtKayit.Close()

        cmdStok.Dispose()
        Return stokAdi

    End Function


    ''' <summary>
    ''' Runs the given SQL text unchanged on the shared connection and returns all result rows in a
    ''' new DataTable. Returns Nothing after a message when the connection fails. Errors from Fill
    ''' are not caught here.
    ''' </summary>
    Public Function GetData(sql As String) As DataTable

        If vtAc() = False Then
            MsgBox("VT bağlantısı yok!", MsgBoxStyle.Critical, "HATA!")
            Return Nothing
        End If

        Dim Cmd As New OdbcCommand(sql, vtBaglanti)
        Cmd.CommandType = CommandType.Text

        Dim Adapter As New OdbcDataAdapter(Cmd)
        Dim Dt As New DataTable

        ' Fill leaves an already open connection open, so vtBaglanti stays available for the next
        ' helper.
        Adapter.Fill(Dt)

        Return Dt

    End Function

End Module
