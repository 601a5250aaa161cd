Imports SolidWorks.Interop.sldworks
Imports SolidWorks.Interop.swconst

''' <summary>
''' Lists the active model's components into ListBox1, with the feature tree going to the console,
''' and copies the list into the tree view.
''' </summary>
Public Class UrunAgac

    ' Bu fonksiyon, verilen özelliğin tüm alt özelliklerini (altözelliklerin de alt özelliklerini)
    ' düzeyi (level) kadar içeride bir yazı yazmamızı sağlar.
    Private Sub TraverseFeatureFeatures(swFeat As Feature, nLevel As Long)

        Dim swSubFeat As Feature
        Dim swSubSubFeat As Feature
        Dim swSubSubSubFeat As Feature
        ' The indent is one space plus two per pass, with nLevel+1 passes, so level 1 gives five
        ' spaces.
        Dim sIndent As String = " "
        Dim i As Long

        ' Girintiyi ayarlar
        For i = 0 To nLevel Step 1
            sIndent = sIndent & "  "
        Next i

        Do While Not (swFeat Is Nothing)
            ' Feature lines go to the console, not to the list box, and sub-features are printed
            ' only to four levels below this feature.
            Console.WriteLine(sIndent & swFeat.Name & " [" & swFeat.GetTypeName2 & "]")

            swSubFeat = swFeat.GetFirstSubFeature
            Do While Not (swSubFeat Is Nothing)

                Console.WriteLine(sIndent & "  " & swSubFeat.Name & " [" & swSubFeat.GetTypeName & "]")

                swSubSubFeat = swSubFeat.GetFirstSubFeature
                Do While Not (swSubSubFeat Is Nothing)
                    Console.WriteLine(sIndent & "    " & swSubSubFeat.Name & " [" & swSubSubFeat.GetTypeName & "]")

                    swSubSubSubFeat = swSubSubFeat.GetFirstSubFeature
                    Do While Not (swSubSubSubFeat Is Nothing)
                        Console.WriteLine(sIndent & "      " & swSubSubSubFeat.Name & " [" & swSubSubSubFeat.GetTypeName & "]")
                        swSubSubSubFeat = swSubSubSubFeat.GetNextSubFeature
                    Loop

                    swSubSubFeat = swSubSubFeat.GetNextSubFeature
                Loop
                swSubFeat = swSubFeat.GetNextSubFeature
            Loop
            swFeat = swFeat.GetNextFeature
        Loop
    End Sub

    ' Bu fonksiyon, verilen bir bileşenin özelliklerini yazdırır.
    Private Sub TraverseComponentFeatures(swComp As Component2, nLevel As Long)

        Dim swFeat As Feature

        swFeat = swComp.FirstFeature

        TraverseFeatureFeatures(swFeat, nLevel)

    End Sub

    ' Bu fonksiyon, bir SOLIDWORKS montajındaki her bir bileşenini ve tüm alt
    ' bileşenlerini görüntülemek için SolidWorks.Interop.sldworks.Component2:"GetChildren" fonksiyonunu kullanır.
    Private Sub TraverseComponent(swComp As Component2, nLevel As Long)

        Dim vChildComp As Object ' SolidWorks.Interop.sldworks.Component2 (dynamically dimensioned array)
        Dim swChildComp As Component2
        Dim sIndent As String = " "
        Dim i As Long

        ' Girintiyi ayarlar
        For i = 0 To nLevel - 1 Step 1
            sIndent = sIndent + "+"
        Next

        ' Tüm elemanlar için alt bileşenler
        vChildComp = swComp.GetChildren
        For i = 0 To UBound(vChildComp) Step 1

            swChildComp = vChildComp(i)
            If CBDosyaYol.Checked = True Then
                ListBox1.Items.Add(sIndent + swChildComp.Name2 + swChildComp.GetPathName())
            Else
                ListBox1.Items.Add(sIndent + swChildComp.Name2)
            End If


            ' Bu parçanın özellikleri
            TraverseComponentFeatures(swChildComp, nLevel)

            ' Alt bileşenlerin fonksiyonu kendisini çağırması
            TraverseComponent(swChildComp, nLevel + 1)

        Next

    End Sub

    ' Bu fonksiyon, SOLIDWORKS bir modelin özellikleri fonksiyonunu çağırır
    Private Sub TraverseModelFeatures(swModel As ModelDoc2, nLevel As Long)

        Dim swFeat As Feature

        swFeat = swModel.FirstFeature()

        TraverseFeatureFeatures(swFeat, nLevel)

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        Me.Cursor = Cursors.WaitCursor

        Dim swApp As SldWorks
        Dim swConf As Configuration
        Dim swModel As ModelDoc2
        Dim swRootComp As Component2
        ' Both views are cleared so that repeated runs do not append.
        ListBox1.Items.Clear()
        agac.Nodes.Clear()
        swApp = CreateObject("SldWorks.Application")
        swModel = swApp.ActiveDoc
        If swModel Is Nothing Then
            Me.Cursor = Cursors.Default
            MsgBox("Henüz bir seçim yapılmamış!", MsgBoxStyle.Critical, "Hata!")
            Exit Sub
        End If
        swConf = swModel.ConfigurationManager.ActiveConfiguration
        swRootComp = swConf.GetRootComponent3(True)

        ' Bir montajda olması beklenen kök bileşeni görüntüler
        ListBox1.Items.Add(FormGuncelle.BaseFilename(swModel.GetPathName))
        ' Button2 looks this node up by the key "kök", so the key must stay the same.
        agac.Nodes.Add("kök", FormGuncelle.BaseFilename(swModel.GetPathName))
        ' Bu parçanın özelliği
        TraverseModelFeatures(swModel, 1)

        ' Only assemblies have components, so a part lists just its own name.
        If swModel.GetType = swDocumentTypes_e.swDocASSEMBLY Then

            ' Bu montaj model ise tüm bileşenler ve bunların özelliklerini gösterir
            ' TraverseComponent, bu makronun en önemli kısmını oluşturur.
            ' Önemli işlevler burada olmak üzere makroyu anlamak için mutlaka bu
            ' fonksiyona odaklanmak gerekmektedir.
            TraverseComponent(swRootComp, 1)

        End If


        Me.Cursor = Cursors.Default
        MsgBox("İşlem Tamamlandı.")
    End Sub


    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim nodes As TreeNode()

        ' Only top-level nodes are searched. Before Button1 has run there is no root, and the
        ' count shown is 0.
        nodes = agac.Nodes.Find("kök", False)
        MsgBox(nodes.Length)
        If nodes.Length = 0 Then Exit Sub
        For Each eleman In ListBox1.Items
            ' Items are added flat under the root with their "+" text kept, and pressing twice
            ' adds them again.
            nodes(0).Nodes.Add(eleman.ToString)

        Next


    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ' Find compares node keys (Name), not Text, and only the root was given a key.
        If agac.SelectedNode Is Nothing Then MsgBox("Henüz bir seçim yapılmamış!", MsgBoxStyle.Critical, "Hata!") : Exit Sub
        MsgBox(agac.Nodes.Find(agac.SelectedNode.Text, False).Length)
    End Sub
End Class
