Imports System.Data.Odbc
Imports System.Reflection
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the program as it runs after its licence check: the default Form1, with its SolidWorks
''' stand-in and the settings of the sample ini, on one UI thread. The dialogs that the program
''' opens are answered from here: message box texts are kept in Mesajlar.
''' </summary>
Public Module Ekran

    Public ReadOnly Mesajlar As New List(Of String)
    Private arayuz As Control
    Private ReadOnly yanitlar As New List(Of Func(Of Form, Boolean))
    Private ReadOnly gorulen As New HashSet(Of Form)
    Private baslatildi As Boolean
    Private ReadOnly yuklendi As FieldInfo = GetType(Form).GetField("is_loaded", BindingFlags.NonPublic Or BindingFlags.Instance)
    Private yanitHatasi As Exception
    Private baslatmaHatasi As Exception
    Private asama As String

    Public ReadOnly Property Ana As Form1
        Get
            Return Global.dradaRia.My.MyProject.Forms.Form1
        End Get
    End Property

    ''' <summary>
    ''' Runs eylem on the UI thread. Each modal form that opens meanwhile is handed to the first
    ''' answer that takes it (returns True); a message box that none takes gets its first button,
    ''' any other form is cancelled. A run still going after two minutes fails with the forms left
    ''' open, which are then cancelled so that the next test can run (if they do not close, every later
    ''' run fails at once).
    ''' </summary>
    Public Sub Calistir(eylem As Action, ParamArray cevaplar() As Func(Of Form, Boolean))
        Baslat()
        Dim hata As Exception = Nothing
        Dim calisma = arayuz.BeginInvoke(Sub()
                          Mesajlar.Clear()
                          yanitlar.Clear()
                          yanitHatasi = Nothing
                          yanitlar.AddRange(cevaplar)
                          Try
                              eylem()
                          Catch ex As Exception
                              hata = ex
                          End Try
                      End Sub)
        If Not calisma.AsyncWaitHandle.WaitOne(TimeSpan.FromMinutes(2)) Then
            Dim acik = Application.OpenForms.Cast(Of Form).ToList()
            Dim liste = String.Join(" | ", acik.Select(Function(f) f.GetType().Name & " '" & If(MesajMetni(f), f.Text) & "' modal=" & f.Modal))
            arayuz.BeginInvoke(Sub() acik.AsEnumerable().Reverse().Where(Function(f) f.Visible AndAlso f.Modal).ToList().ForEach(Sub(f) f.DialogResult = DialogResult.Cancel))
            If Not calisma.AsyncWaitHandle.WaitOne(TimeSpan.FromSeconds(30)) Then
                ' The UI thread is still held: the later tests fail at once instead of waiting in turn.
                asama = "önceki test bitmedi"
                baslatmaHatasi = New TimeoutException(liste)
            End If
            Throw New TimeoutException("Cevapsız kalan pencereler: " & liste)
        End If
        If hata Is Nothing Then hata = yanitHatasi
        If hata IsNot Nothing Then Throw New Exception(hata.Message, hata)
    End Sub

    ''' <summary>The text of a message box, or Nothing for another form.</summary>
    Public Function MesajMetni(f As Form) As String
        Dim alan = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
        Return If(alan Is Nothing, Nothing, CStr(alan.GetValue(f)))
    End Function

    ''' <summary>An answer that presses the message box button with this text (Yes = "Yes" ...).</summary>
    Public Function Dugme(sonuc As DialogResult) As Func(Of Form, Boolean)
        Return Function(f)
                   If MesajMetni(f) Is Nothing Then Return False
                   f.DialogResult = sonuc
                   Return True
               End Function
    End Function

    ''' <summary>An answer for the program's own form of type T.</summary>
    Public Function FormIcin(Of T As Form)(islem As Action(Of T)) As Func(Of Form, Boolean)
        Return Function(f)
                   If Not TypeOf f Is T Then Return False
                   islem(DirectCast(f, T))
                   Return True
               End Function
    End Function

    ''' <summary>An answer for a folder or file dialog (FolderBrowserDialog, SaveFileDialog): picks yol.</summary>
    Public Function DosyaSec(yol As String) As Func(Of Form, Boolean)
        Return Function(f)
                   Dim alan = f.GetType().GetField("owner", BindingFlags.NonPublic Or BindingFlags.Instance)
                   If alan Is Nothing Then Return False
                   Dim pencere = alan.GetValue(f)
                   If TypeOf pencere Is FolderBrowserDialog Then
                       DirectCast(pencere, FolderBrowserDialog).SelectedPath = yol
                       f.DialogResult = DialogResult.OK
                   Else
                       ' A file dialog takes the name as its Save/Open button does.
                       Dim ad = CType(GetType(FileDialog).GetField("fileNameComboBox", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(pencere), ComboBox)
                       ad.Text = yol
                       GetType(FileDialog).GetMethod("OnClickOpenSaveButton", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(pencere, {Nothing, EventArgs.Empty})
                   End If
                   Return True
               End Function
    End Function

    ''' <summary>Closes every document open in SolidWorks, so the next test starts with none. On the UI thread.</summary>
    Public Sub BelgeleriKapat()
        Do While Ana.swApp.ActiveDoc IsNot Nothing
            Ana.swApp.CloseDoc(Ana.swApp.ActiveDoc.GetPathName())
        Loop
    End Sub

    ''' <summary>
    ''' Mono 6.8 here does not hand a document on to xdg-open: a job's last step, Process.Start(file),
    ''' throws Win32Exception ("Access denied") after the file is written (README). Only that is let pass.
    ''' </summary>
    Public Sub BelgeAcarak(tikla As Action)
        Try
            tikla()
        Catch ex As ComponentModel.Win32Exception
        End Try
    End Sub

    ''' <summary>Runs SQL on the program's own connection; values are parameters.</summary>
    Public Sub Sql(metin As String, ParamArray degerler() As Object)
        Deger(metin, degerler)
    End Sub

    ''' <summary>The same, returning the first value the statement gives (Nothing for none).</summary>
    Public Function Deger(metin As String, ParamArray degerler() As Object) As Object
        Dim sonuc As Object = Nothing
        Calistir(Sub()
                     Assert.True(vtAc())
                     Using komut As New OdbcCommand(metin, vtBaglanti)
                         For Each d In degerler
                             komut.Parameters.AddWithValue("?", d)
                         Next
                         sonuc = komut.ExecuteScalar()
                     End Using
                 End Sub)
        Return sonuc
    End Function

    ''' <summary>Empties every table of the database.</summary>
    Public Sub VeritabaniniBosalt()
        Sql("TRUNCATE stok_birim, recete_detay, recete, operasyon_detay, operasyon, uretim_tezgah, uretim_bolum, agac_takas, ihtiyac_listesi, yazilan_recete_listesi, stok_kart RESTART IDENTITY CASCADE;")
    End Sub

    ''' <summary>
    ''' Starts the UI thread once. A start that fails or is still going after two minutes fails this
    ''' test and every later one at once, with the step where it stopped.
    ''' </summary>
    Private Sub Baslat()
        If Not baslatildi Then
            baslatildi = True
            Dim hazir As New ManualResetEventSlim()
            Dim t As New Thread(Sub()
                                    Try
                                        asama = "arayüz denetimi"
                                        arayuz = New Control()
                                        arayuz.CreateControl()
                                        Dim saat As New Windows.Forms.Timer With {.Interval = 50}
                                        AddHandler saat.Tick, AddressOf Yokla
                                        saat.Start()
                                        asama = "Form1 ve ayarları"
                                        ProgramiAc()
                                    Catch ex As Exception
                                        baslatmaHatasi = ex
                                    End Try
                                    hazir.Set()
                                    If baslatmaHatasi Is Nothing Then Application.Run()
                                End Sub)
            t.IsBackground = True
            t.SetApartmentState(ApartmentState.STA)
            t.Start()
            If Not hazir.Wait(TimeSpan.FromMinutes(2)) Then baslatmaHatasi = New TimeoutException("iki dakikada açılmadı")
        End If
        If baslatmaHatasi IsNot Nothing Then Throw New Exception("Program açılamadı (" & asama & ", DISPLAY=" & Environment.GetEnvironmentVariable("DISPLAY") & "): " & baslatmaHatasi.Message, baslatmaHatasi)
    End Sub

    ''' <summary>
    ''' What the start does after the licence check: the sample ini copied into the program's folder
    ''' in ProgramData, then Form1.AyarlariYukle.
    ''' </summary>
    Private Sub ProgramiAc()
        Dim ana = Global.dradaRia.My.MyProject.Forms.Form1
        IO.File.Copy(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "dradaRiaOrnek.ini"), ana.baslangicKlasor & "\dradaRia.ini", True)
        GetType(Form1).GetMethod("AyarlariYukle", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(ana, Nothing)
    End Sub

    Private Sub Yokla(sender As Object, e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            ' A form whose Load still runs is left for a later tick: the program's Load pumps messages.
            If Not f.Visible OrElse Not f.Modal OrElse Not CBool(yuklendi.GetValue(f)) OrElse gorulen.Contains(f) Then Continue For
            gorulen.Add(f)
            AddHandler f.VisibleChanged, AddressOf Gizlendi
            Dim mesaj = MesajMetni(f)
            If mesaj IsNot Nothing Then Mesajlar.Add(mesaj)
            ' The answer runs in the dialog's own loop, so the dialogs it opens are answered too.
            arayuz.BeginInvoke(Sub() Yanitla(f, mesaj))
        Next
    End Sub

    ''' <summary>
    ''' A default instance shown again without Dispose (a picker, FormMesaj, Form1's folder dialog) is
    ''' the same Form: once hidden, its next showing is answered as a new one.
    ''' </summary>
    Private Sub Gizlendi(sender As Object, e As EventArgs)
        Dim f = DirectCast(sender, Form)
        If f.Visible Then Return
        RemoveHandler f.VisibleChanged, AddressOf Gizlendi
        gorulen.Remove(f)
    End Sub

    Private Sub Yanitla(f As Form, mesaj As String)
        For Each yanit In yanitlar.ToList()
            Try
                If yanit(f) Then
                    yanitlar.Remove(yanit)
                    Return
                End If
            Catch ex As Exception
                ' A failed answer closes its form, and the test fails with it.
                If yanitHatasi Is Nothing Then yanitHatasi = ex
                yanitlar.Remove(yanit)
                If f.Visible Then f.DialogResult = DialogResult.Cancel
                Return
            End Try
        Next
        If mesaj IsNot Nothing Then
            Dim dugmeler = CType(f.GetType().GetField("buttons", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f), Button())
            dugmeler(0).PerformClick()
        ElseIf f.Visible Then
            f.DialogResult = DialogResult.Cancel
        End If
    End Sub

End Module
