' Renumbers the parts and subassemblies of the open SOLIDWORKS assembly, then repoints their
' drawings, in two button-driven steps. Step 1 walks the component tree depth-first. It swaps
' components named "2…" or "PKG_2…" for copies under P:\lib\Std\. Every other eligible file gets
' the name "3" + project code + "-" + zero-padded counter plus fresh custom properties, and the
' top document is renamed last. Each old|new path pair is written to a text file named after the
' assembly. Step 2 runs on the saved assembly: it reads that file, updates and renames each
' matching drawing, and deletes the local files replaced in step 1. The counter, processed paths
' and deletion list live in fields, so step 2 deletes only what step 1 queued in this form
' instance.
Imports System.IO
Imports SolidWorks.Interop.swconst
Imports SolidWorks.Interop.sldworks


Public Class FormYeniIsimVerme

    ''' <summary>
    ''' Project code placed between the leading "3" and the "-" of every new name.
    ''' </summary>
    Private projeNo As String
    ''' <summary>
    ''' Running number for the next new name; it starts from the user's value and is raised only
    ''' after a successful child rename.
    ''' </summary>
    Private sayac As Integer
    ''' <summary>
    ''' Paths already renamed or replaced in this run; TraverseComponent checks it so a file used by
    ''' several instances is handled once.
    ''' </summary>
    Private parcalar As New List(Of String)
    ''' <summary>
    ''' Local paths of components swapped for library copies; step 2 deletes these files and then
    ''' empties the list.
    ''' </summary>
    Private silinecekParcalar As New List(Of String)
    ''' <summary>
    ''' Built in two stages: first the assembly's folder, then the ".txt" file name appended once
    ''' the top document's final name is known.
    ''' </summary>
    Private isimDegistirmeDosyasi As String
    ''' <summary>
    ''' One "oldPath|newPath" line per successful rename, separated by vbCr; this is the text step 2
    ''' reads back.
    ''' </summary>
    Private isimDegistirmeLog As String
    ''' <summary>
    ''' Minimum digit count of the counter; PadLeft fills with zeros, so width 3 turns 7 into "007"
    ''' while 1234 stays as is.
    ''' </summary>
    Private sayacKademe As Integer
    ' Formun Load olayında pencereyi sağ alt köşeye yerleştiriyoruz
    Private Sub FormYeniIsimVerme_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Form sağ alt köşeye yerleştirilmesi
        Dim ekran As Screen = Screen.FromPoint(Me.Location)
        ' Places the form flush with the bottom-right corner of the working area of the screen it
        ' starts on, so the taskbar does not cover it.
        Dim rightBottomX As Integer = ekran.WorkingArea.Right - Me.Width
        Dim rightBottomY As Integer = ekran.WorkingArea.Bottom - Me.Height
        Me.StartPosition = FormStartPosition.Manual
        Me.Location = New Point(rightBottomX, rightBottomY)

        ' vbCr splits each caption over two lines, numbering the buttons in the order they must be
        ' used.
        Button1.Text = "1. İşlem" & vbCr & "İsim Değiştirme"
        ButtonResimGuncelle.Text = "2. İşlem" & vbCr & "Teknik Resimleri Güncelle"

        ' The drawer list is one comma-separated string on Form1; each trimmed entry becomes a
        ' choice for the ÇİZEN property.
        If Form1.cizerler <> "" Then
            Dim cizers() As String = Form1.cizerler.Split(","c)
            ' comboBox temizliyoruz
            CBCizen.Items.Clear()
            ' Her string elemanını ComboBox'a ekliyoruz
            For i As Integer = 0 To cizers.Length - 1
                CBCizen.Items.Add(cizers(i).Trim()) ' Trim() fazladan boşlukları kaldırır
            Next
        End If

        ' Read-only instructions for the operator; the rename rules they describe are enforced in
        ' TraverseComponent and Button1_Click.
        RichTextBox1.Text = "Tüm parçaların dosya adlarını verilen kriterlere göre güncelleyecektir. " &
                            vbCr & "1: Hammadde, " &
                            vbCr & "2: Hazır Malzeme, " &
                            vbCr & "ile başlayan parça ve montajlar hariç, diğer tüm modellere yeni dosya adları verilecektir!" &
                            vbCr & "2: Hazır Malzeme ile başlayan parçaların referansları Kütüphane içinden güncellenecektir. " &
                            vbCr & "1 numaralı işlemden sonra dosya kayıt edilmeli ve sonrasında 1 numaralı işlem uygulanmalıdır!" &
                            vbCr & "Stok Adına Yaz seçili ise eski dosya ismi yeni oluşan parçanın stok adına yazılacaktır." &
                            vbCr & "Klasör yolu değişmeyecek, sadece dosya adı değişecektir. Çok dikkatli kullanılmalıdır!" &
                            vbCr & "İşlem uzun sürebilir! Bitimine kadar SW içinde herhangi bir işlem YAPMAYINIZ!"
        RichTextBox1.ReadOnly = True

    End Sub

    ''' <summary>
    ''' Step 1. It validates the input, resets the run state, traverses the tree, renames the top
    ''' document, writes the old|new log and shows the accumulated messages.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Console.WriteLine("Sayaç kademe: " & NumericKademe.Value)

        ' Both the project code and the start number must be filled; the drawer and pad width are
        ' not checked.
        If TBProjeKodu.Text = "" Or TBBaslangicSn.Text = "" Then
            MsgBox("Bilgiler eksiksiz girilmelidir!", MsgBoxStyle.Critical, "Girişi hatası!")
            Return
        End If

        ' Two separate confirmations, because renaming touches every file in the assembly and
        ' cannot be undone from this form.
        If MessageBox.Show("Bu işlem uzun sürebilir ve tehlikeli sonuçlar doğurabilir!" & vbCr & "Devam edilsin mi?", "İşleme Başlama Onayı", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then Return
        If MessageBox.Show("Tüm montaj ÇÖZÜMLENMİŞ (!) şekilde açılmış olmalıdır! Kontrol ettiniz mi?" & vbCr & "Devam edilsin mi?", "İşleme Başlama Onayı", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then Return

        Me.Cursor = Cursors.WaitCursor
        ' Lets the wait cursor repaint before the long, blocking SOLIDWORKS calls start.
        Windows.Forms.Application.DoEvents()

        ' Clears the shared message text that FormMesaj shows at the end, and the local log, so a
        ' second run does not repeat the first run's lines.
        FormMesaj.logMesaj = ""
        isimDegistirmeLog = ""
        projeNo = TBProjeKodu.Text
        ' Val reads the leading digits and ignores the rest: "12a" gives 12, and text with no
        ' leading digits gives 0.
        sayac = Val(TBBaslangicSn.Text)
        parcalar.Clear()
        silinecekParcalar.Clear()

        Dim modelDoc As ModelDoc2 = Form1.swApp.ActiveDoc
        ' The log path starts as the active document's folder plus a backslash; the file name is
        ' appended later.
        If Not modelDoc Is Nothing Then isimDegistirmeDosyasi = FormGuncelle.FilePath(modelDoc.GetPathName) & "\"
        sayacKademe = Convert.ToInt32(NumericKademe.Value)
        If Not modelDoc Is Nothing Then FormMesaj.hedefDosya = FormGuncelle.BaseFilename(modelDoc.GetTitle) & "_Yeniden İsimlendirme"

        If Not modelDoc Is Nothing Then
            ' Traversal starts from the root component of the active configuration, so only that
            ' configuration's tree is renamed.
            Dim rootComp As Component2 = modelDoc.ConfigurationManager.ActiveConfiguration.GetRootComponent
            TraverseComponent(rootComp, "")

            Dim selectStatus As Boolean = False
            ' With the re-number guard checked, a top document already named "3…" or "4…" keeps
            ' its name; only the log file name is fixed here, from its current name.
            If CheckBoxIsimledirme.Checked AndAlso (FormGuncelle.BaseFilename(modelDoc.GetPathName).StartsWith("3") Or FormGuncelle.BaseFilename(modelDoc.GetPathName).StartsWith("4")) Then
                isimDegistirmeDosyasi &= FormGuncelle.BaseFilename(modelDoc.GetPathName) & ".txt"
            Else
                ' Otherwise the top document is selected by its own file name, and only a
                ' successful selection leads to its rename below.
                selectStatus = modelDoc.Extension.SelectByID2(FormGuncelle.Filename(modelDoc.GetPathName), "COMPONENT", 0, 0, 0, False, 0, Nothing, 0)
            End If

            If selectStatus Then
                ' Runs after the traversal, so the top document takes the next counter value. With
                ' code "25", counter 12 and width 3, the name is "325-012".
                Dim yeniIsim As String = "3" & projeNo & "-" & Str(sayac).Trim().PadLeft(sayacKademe, "0")
                Dim eskiIsim As String = FormGuncelle.BaseFilename(modelDoc.GetPathName)

                Dim onceki As String = modelDoc.GetPathName
                Console.WriteLine("Önceki dosya yol: " & onceki)
                ' The new full path keeps the old folder and extension; only the base name
                ' changes.
                Dim yeni As String = isimDegistirmeDosyasi & yeniIsim & "." & FormGuncelle.BaseFilenameExtension(onceki)

                ' RenameDocument works on the current selection and returns an
                ' swRenameDocumentError_e code; only Success gets properties and a log line.
                Dim renameError As Integer = modelDoc.Extension.RenameDocument(yeniIsim)
                If renameError = swRenameDocumentError_e.swRenameDocumentError_Success Then
                    Dim customPropMgr As CustomPropertyManager = modelDoc.Extension.CustomPropertyManager("")
                    ' Each property is deleted before Add2 so that an existing value is replaced
                    ' rather than kept.
                    customPropMgr.Delete("PARÇA NUMARASI")
                    customPropMgr.Add2("PARÇA NUMARASI", swCustomInfoType_e.swCustomInfoText, yeniIsim)
                    If CheckBoxIsimYaz.Checked Then
                        customPropMgr.Delete("TANIM")
                        customPropMgr.Add2("TANIM", swCustomInfoType_e.swCustomInfoText, eskiIsim)
                    End If
                    customPropMgr.Delete("ÇİZEN")
                    customPropMgr.Add2("ÇİZEN", swCustomInfoType_e.swCustomInfoText, CBCizen.Text)
                    customPropMgr.Delete("Fason")
                    customPropMgr.Add2("Fason", swCustomInfoType_e.swCustomInfoYesOrNo, "Evet")

                    ' Unlike the child branch, the counter is not raised here, because no further
                    ' name is generated after the top document.
                    parcalar.Add(modelDoc.GetPathName)
                    FormMesaj.logMesaj &= eskiIsim & " ==> " & yeniIsim & " olarak değiştirildi." & vbCr
                    isimDegistirmeLog &= onceki & "|" & yeni & vbCr
                    ' Naming the log after the new name matches the path step 2 derives once the
                    ' renamed assembly is saved and reopened.
                    isimDegistirmeDosyasi &= FormGuncelle.BaseFilename(yeni) & ".txt"
                End If
            End If

            If isimDegistirmeLog <> "" Then
                ' The top assembly kept its name (not selected, or its rename failed): the log is
                ' named after it, as step 2 looks for it.
                If Not isimDegistirmeDosyasi.EndsWith(".txt") Then isimDegistirmeDosyasi &= FormGuncelle.BaseFilename(modelDoc.GetPathName) & ".txt"
                ' The log is written only if at least one rename succeeded; False overwrites any
                ' earlier log with the same name.
                Console.WriteLine("İsim Değiştirme Dosyası: " & isimDegistirmeDosyasi)
                Dim objWriter As New System.IO.StreamWriter(isimDegistirmeDosyasi, False)
                objWriter.Write(isimDegistirmeLog)
                objWriter.Close()
            End If

            Me.Cursor = Cursors.Default
            Windows.Forms.Application.DoEvents()

            ' Shown modally after the cursor is restored, so the operator sees every rename and
            ' error line of the run at once.
            FormMesaj.ShowDialog()
            Return
        End If
        ' Reached only when no document is active; every other path returns before this line.
        MsgBox("Lütfen öncelikle montaj dosyası açın!")
    End Sub


    ''' <summary>
    ''' Recursive, depth-first walk of one component's children. Each subassembly is renamed before
    ''' its children, so numbers follow the tree order. The indent text grows with depth but only
    ''' travels into the next call.
    ''' </summary>
    Private Sub TraverseComponent(comp As Component2, indent As String)

        Dim vChildComp As Object
        ' GetChildren returns a late-bound array, so each element is cast to Component2 in the
        ' loop.
        vChildComp = comp.GetChildren

        Dim i As Integer
        For i = 0 To UBound(vChildComp)
            Dim swChildComp As Component2 = vChildComp(i)
            ' Components excluded from the BOM are skipped together with everything below them.
            If Not swChildComp.ExcludeFromBOM Then
                ' parçayı daha önce değiştirmedim ise işleme sok
                If Not parcalar.Contains(swChildComp.GetPathName) Then
                    ' 3 veya 4 ile başlıyorsa ve tekrar isimlendirme kutusu işaretli değilse devam et.
                    ' 3 veya 4 ile başlamıyorsa devam et.
                    If Not (CheckBoxIsimledirme.Checked AndAlso (FormGuncelle.BaseFilename(swChildComp.GetPathName).StartsWith("3") Or FormGuncelle.BaseFilename(swChildComp.GetPathName).StartsWith("4"))) Then
                        ' Names starting with "2" or "PKG_2" are never renumbered; they are
                        ' swapped for library copies and are not descended into.
                        If FormGuncelle.BaseFilename(swChildComp.GetPathName).StartsWith("2") Or FormGuncelle.BaseFilename(swChildComp.GetPathName).StartsWith("PKG_2") Then
                            Dim referansParca As String
                            Dim eskiReferansYolu As String
                            If FormGuncelle.BaseFilename(swChildComp.GetPathName).StartsWith("2") Then
                                referansParca = FormGuncelle.Filename(swChildComp.GetPathName)
                                eskiReferansYolu = swChildComp.GetPathName
                            ElseIf FormGuncelle.BaseFilename(swChildComp.GetPathName).StartsWith("PKG_2") Then
                                ' Mid is 1-based, so starting at 5 drops the four characters
                                ' "PKG_": "PKG_2001.SLDPRT" becomes "2001.SLDPRT".
                                referansParca = Mid(FormGuncelle.Filename(swChildComp.GetPathName), 5)
                                eskiReferansYolu = swChildComp.GetPathName
                            End If

                            Dim yeniReferansYolu As String = "P:\lib\Std\" & referansParca

                            ' The swap happens only if the library holds a file of that exact
                            ' name; otherwise the component stays as it is, with no message.
                            If File.Exists(yeniReferansYolu) Then
                                Dim modelDoc As ModelDoc2 = Form1.swApp.ActiveDoc
                                ' The component is selected in the active top document by its
                                ' select-ID string, because ReplaceComponents2 acts on the
                                ' selection.
                                Dim selectStatus As Boolean = modelDoc.Extension.SelectByID2(swChildComp.GetSelectByIDString, "COMPONENT", 0, 0, 0, False, 0, Nothing, 0)
                                If (selectStatus) Then
                                    ' Called late-bound through Object, with an empty
                                    ' configuration name and True for replace-all-instances and
                                    ' reattach-mates.
                                    Dim degisti As Boolean = CType(modelDoc, Object).ReplaceComponents2(yeniReferansYolu, "", True, 0, True)
                                    Console.WriteLine("All instances of old component replaced? " & degisti)
                                    If degisti Then
                                        parcalar.Add(swChildComp.GetPathName)
                                        ' The local copy is only queued here; it is deleted in
                                        ' step 2, after the assembly has been saved pointing at
                                        ' the library file.
                                        silinecekParcalar.Add(eskiReferansYolu)
                                    End If
                                End If
                            End If
                        Else
                            ' Every other eligible component, part or subassembly, is renamed in
                            ' place through a selection in the active top document.
                            Dim modelDoc As ModelDoc2 = Form1.swApp.ActiveDoc
                            Dim selectStatus = modelDoc.Extension.SelectByID2(swChildComp.GetSelectByIDString, "COMPONENT", 0, 0, 0, False, 0, Nothing, 0)
                            If selectStatus Then
                                Dim yeniIsim As String = "3" & projeNo & "-" & Str(sayac).Trim().PadLeft(sayacKademe, "0")
                                Dim eskiIsim As String = FormGuncelle.BaseFilename(swChildComp.GetPathName)
                                Dim eskiYol As String = swChildComp.GetPathName
                                ' The new full path is built for the log only; RenameDocument
                                ' receives just the base name and keeps the folder.
                                Dim yeniYol As String = FormGuncelle.FilePath(eskiYol) & "\" & yeniIsim & "." & FormGuncelle.BaseFilenameExtension(eskiYol)
                                Dim renameError As Integer = modelDoc.Extension.RenameDocument(yeniIsim)
                                If renameError = swRenameDocumentError_e.swRenameDocumentError_Success Then
                                    ' Properties go to the child's own model document, not to the
                                    ' assembly that holds the selection.
                                    Dim currentModelDoc As ModelDoc2 = CType(swChildComp.GetModelDoc2, ModelDoc2)
                                    Dim customPropMgr As CustomPropertyManager = currentModelDoc.Extension.CustomPropertyManager("")
                                    customPropMgr.Delete("PARÇA NUMARASI")
                                    customPropMgr.Add2("PARÇA NUMARASI", swCustomInfoType_e.swCustomInfoText, yeniIsim)
                                    ' A file already named "3…" keeps its TANIM, so renumbering
                                    ' does not overwrite the description with an earlier project
                                    ' number.
                                    If CheckBoxIsimYaz.Checked AndAlso Not eskiIsim.StartsWith("3") Then
                                        customPropMgr.Delete("TANIM")
                                        customPropMgr.Add2("TANIM", swCustomInfoType_e.swCustomInfoText, eskiIsim)
                                    End If
                                    customPropMgr.Delete("ÇİZEN")
                                    customPropMgr.Add2("ÇİZEN", swCustomInfoType_e.swCustomInfoText, CBCizen.Text)
                                    customPropMgr.Delete("Fason")
                                    customPropMgr.Add2("Fason", swCustomInfoType_e.swCustomInfoYesOrNo, "Evet")

                                    parcalar.Add(swChildComp.GetPathName)
                                    FormMesaj.logMesaj &= eskiIsim & " ==> " & yeniIsim & " olarak değiştirildi." & vbCr
                                    isimDegistirmeLog &= eskiYol & "|" & yeniYol & vbCr

                                    ' The counter is raised only after success, so failed renames
                                    ' use no numbers: with start 5 and a failure on the second
                                    ' file, the files get 5, -, 6.
                                    sayac += 1

                                Else
                                    ' Failures are collected into the final message through
                                    ' renameHataVer instead of stopping the walk.
                                    FormMesaj.logMesaj &= swChildComp.Name2 & " Hata oluştu. *****************************  Hata kodu: " & renameHataVer(renameError) & vbCr
                                End If
                            Else
                                MsgBox(swChildComp.Name2 & " seçilemedi!")
                            End If
                            ' The selection is cleared whether or not the rename worked. The walk
                            ' then descends into this child even after a failed rename or
                            ' selection.
                            modelDoc.ClearSelection2(True)

                            ' yolu geziyorum. Recursif çağrıyı buraya alıyoruz.
                            TraverseComponent(swChildComp, indent + "    ")

                        End If
                    End If
                End If
            End If
        Next i
    End Sub

    ''' <summary>
    ''' Turns a RenameDocument result code into readable text for the error log. Codes outside the
    ''' listed members fall to Case Else and are shown with their number.
    ''' </summary>
    Function renameHataVer(ByVal hataKod As Integer) As String
        Dim renameError As swRenameDocumentError_e
        renameError = hataKod

        Select Case renameError
            Case swRenameDocumentError_e.swRenameDocumentError_Success
                Return ("Success")
            Case swRenameDocumentError_e.swRenameDocumentError_InternalError
                Return ("You cannot rename the component due to an internal error")
            Case swRenameDocumentError_e.swRenameDocumentError_SelectionIsNotValidFileName
                Return ("You must select a valid component; your selection is invalid for renaming")
            Case swRenameDocumentError_e.swRenameDocumentError_YouCannotRenameDrawingDocuments
                Return ("You cannot rename drawing documents")
            Case swRenameDocumentError_e.swRenameDocumentError_YouCannotRenameIfModelIsNotInMemory
                Return ("You cannot rename the component because a model is not loaded in memory")
            Case swRenameDocumentError_e.swRenameDocumentError_YouMustResolveComponentFirst
                Return ("You must resolve the component before attempting to rename it")
            Case swRenameDocumentError_e.swRenameDocumentError_YouMustResolveFileNamespace
                Return ("You must resolve the component before attempting to rename it")
            Case swRenameDocumentError_e.swRenameDocumentError_YouCannotRenameRoutingComponent
                Return ("You cannot rename routing components")
            Case swRenameDocumentError_e.swRenameDocumentError_FileNameDoesNotExists
                Return ("You cannot rename the component to the specified name because a file with that name exists on disk")
            Case swRenameDocumentError_e.swRenameDocumentError_InvalidFileName
                Return ("You specified an invalid component name; the name is either too long or contains invalid characters")
            Case swRenameDocumentError_e.swRenameDocumentError_YouCannotRenameInvalidVirtualComponents
                Return ("You cannot rename invalid virtual components")
            Case swRenameDocumentError_e.swRenameDocumentError_FileNameIsTooLong
                Return ("You cannot rename the component to the specified name because that name is too long")
            Case swRenameDocumentError_e.swRenameDocumentError_CannotRenameToOpenFileName
                Return ("You cannot rename the component to the specified name because a document with that name is open")
            Case swRenameDocumentError_e.swRenameDocumentError_CannotRenameToTemporarilyRenameFileName
                Return ("You cannot rename the component to the specified name because a document with the same name has been temporarily renamed but not yet saved")
            Case swRenameDocumentError_e.swRenameDocumentError_YouCannotRenameReadOnlyDocumentNames
                Return ("You cannot rename read-only documents or documents referenced by read-only documents")
            Case swRenameDocumentError_e.swRenameDocumentError_DocumentMustBeSavedBeforeRenaming
                Return ("You cannot rename the document, and the document was not saved")
            Case swRenameDocumentError_e.swRenameDocumentError_YouCannotRenameVirtualComponents
                Return ("You cannot rename virtual components")
            Case swRenameDocumentError_e.swRenameDocumentError_PDMPackNetPackNotLoaded
                Return ("You cannot rename the component because the SOLIDWORKS Professional PDM add-in is not loaded")
            Case swRenameDocumentError_e.swRenameDocumentError_YouCannotRenameToolboxComponents
                Return ("You cannot rename Toolbox components")
            Case swRenameDocumentError_e.swRenameDocumentError_YouCannotRenamePatternedComponents
                Return ("You cannot rename patterned components")
            Case Else
                Return "Tanımlanamayan hata: " & Str(hataKod)
        End Select
    End Function

    ''' <summary>
    ''' Step 2. It derives the log name from the saved assembly path, updates drawings line by line,
    ''' then deletes the files queued in step 1.
    ''' </summary>
    Private Sub ButtonResimGuncelle_Click(sender As Object, e As EventArgs) Handles ButtonResimGuncelle.Click

        If MessageBox.Show("Aynı klasörede ana montaj ismindeki txt dosya kullanılacaktır!" & vbCr & "Eski dosya ismi ile olan çizim dosyası açılıp yeni dosya ismi ile güncellenecektir!" & vbCr & "Bu işlem uzun sürebilir ve tehlikeli sonuçlar doğurabilir!" & vbCr & "Devam edilsin mi?", "İşleme Başlama Onayı", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then Return

        Dim swModel As ModelDoc2
        Dim txtDosya As String
        swModel = Form1.swApp.ActiveDoc
        If swModel Is Nothing Then MsgBox("Lütfen öncelikle montaj dosyası açın!") : Return
        Dim modelPath As String
        modelPath = swModel.GetPathName

        ' GetSaveFlag is True while there are unsaved changes. Step 1's renames must be saved
        ' first, or the path would not yet carry the new name the log is named after.
        If swModel.GetSaveFlag Then
            MsgBox("Dosya kayıt edilmeden bu işlem uygulanamaz!" & vbCr & "İşlem iptal ediliyor.", MsgBoxStyle.Critical, "HATA!")
            Return
        Else
            ' Swaps the extension text for "txt", e.g. "C:\p\325-020.SLDASM" becomes
            ' "C:\p\325-020.txt", the file Button1_Click wrote.
            txtDosya = modelPath.Replace(FormGuncelle.BaseFilenameExtension(modelPath), "txt")
        End If

        If Not System.IO.File.Exists(txtDosya) Then
            MsgBox("Yeniden isimlendirme dosyası bulunamadı! İşlem iptal edilecek." & txtDosya, MsgBoxStyle.Critical, "Hata!")
            Return
        Else
            DosyaOku(txtDosya)
        End If

        ' The list is filled only by a step 1 run in this form instance; a missing file is
        ' skipped, and a failed delete is reported without stopping the loop.
        For Each dosya As String In silinecekParcalar
            If IO.File.Exists(dosya) Then
                Try
                    IO.File.Delete(dosya)
                Catch ex As Exception
                    MsgBox(dosya & " Dosyası silinemiyor ancak işlem devam edecek. Klasörden ayrıca silmeniz gerekebilir?!" & vbCr & "Sistem hata mesajı:" & vbCr & ex.ToString, MsgBoxStyle.Critical, "Hata!")
                End Try
            End If
        Next

        silinecekParcalar.Clear()

        MsgBox("İşlem tamamlandı.", MsgBoxStyle.Information, "İşlem tamam :)")

    End Sub

    ''' <summary>
    ''' Reads the step 1 log and passes each line to dosyalariGuncelle. UTF-8 matches the default
    ''' encoding of the StreamWriter that wrote it.
    ''' </summary>
    Private Sub DosyaOku(ByVal Dosya As String)
        Dim sReader As System.IO.StreamReader
        'read 
        sReader = My.Computer.FileSystem.OpenTextFileReader(Dosya, System.Text.Encoding.UTF8)

        Dim eskiAd As String
        Dim yeniAd As String
        Dim eskiYeni() As String
        Try
            Do
                ' ReadLine also treats the lone vbCr that step 1 writes as a line end. A line
                ' without "|" makes index 1 throw; the Finally block still closes the reader, and
                ' the exception goes to the caller.
                eskiYeni = sReader.ReadLine.Split("|")

                eskiAd = eskiYeni(0)
                yeniAd = eskiYeni(1)

                dosyalariGuncelle(eskiAd, yeniAd)

            Loop Until sReader.EndOfStream
        Finally
            ' Closed on a failed line too, so the log file is not left locked.
            sReader.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Updates one drawing: the drawing beside the old model has its reference switched to the new
    ''' model, then takes the new model's base name.
    ''' </summary>
    Private Function dosyalariGuncelle(ByVal eskiAd As String, ByVal yeniAd As String)

        ' Drops the last six characters, which are the SLDPRT or SLDASM extension: "C:\p\A.SLDPRT"
        ' becomes "C:\p\A.SLDDRW".
        Dim eskiYol As String = eskiAd.Substring(0, eskiAd.Length - 6) & "SLDDRW"
        Dim yeniYol As String = yeniAd.Substring(0, yeniAd.Length - 6) & "SLDDRW"

        ' A model with no drawing of the same name in its folder is passed over silently.
        If System.IO.File.Exists(eskiYol) Then
            If Form1.swApp.ReplaceReferencedDocument(eskiYol, eskiAd, yeniAd) Then
                ' The drawing file is renamed on disk only after ReplaceReferencedDocument reports
                ' success, so it never carries the new name while still pointing at the old model.
                Rename(eskiYol, yeniYol)
            Else
                MsgBox("Hata: " & eskiYol & vbCr & "Eski Parça:" & eskiAd & vbCr & "Yeni Parça:" & yeniAd & vbCr, MsgBoxStyle.Critical, "HATA!")
            End If
        End If

    End Function

End Class
