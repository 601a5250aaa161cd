' Stand-in for SolidWorks: the feature tree (SheetMetal, CutListFolder, TableFolder/BomFeat,
' BoundingBoxProfileFeat), the feature manager, the box body with its faces, and the tree-control items.
Namespace SolidWorks.Interop.sldworks

    Public Class FeatureImpl
        Implements Feature
        Friend ReadOnly Doc As DocImpl
        Private ReadOnly _type, _name As String
        Friend Table As TableImpl ' for a BomFeat
        Friend Def As Object ' for a BoundingBoxProfileFeat
        Private _props As CustomPropertyManagerImpl

        Friend Sub New(doc As DocImpl, typeName As String, name As String)
            Me.Doc = doc : _type = typeName : _name = name
        End Sub

        ''' <summary>The list this feature sits in: the document's top level, or the table folder's BOMs.</summary>
        Private Function Siblings() As List(Of FeatureImpl)
            Return If(Table Is Nothing, Doc.Features(), Doc.Tables.ConvertAll(Function(t) t.Feat))
        End Function

        Friend Function Subs() As List(Of FeatureImpl)
            Return If(_type = "TableFolder", Doc.Tables.ConvertAll(Function(t) t.Feat), New List(Of FeatureImpl))
        End Function

        Private Function NextIn(l As List(Of FeatureImpl)) As Feature
            Dim i = l.IndexOf(Me)
            Return If(i < 0 OrElse i + 1 >= l.Count, Nothing, l(i + 1))
        End Function

        ''' <summary>The [cutlist] values for a CutListFolder; an empty manager for other features.</summary>
        Public ReadOnly Property CustomPropertyManager As CustomPropertyManager Implements Feature.CustomPropertyManager
            Get
                If _type = "CutListFolder" Then Return Doc.CutList
                If _props Is Nothing Then _props = New CustomPropertyManagerImpl(Nothing)
                Return _props
            End Get
        End Property

        Public Function GetDefinition() As Object Implements Feature.GetDefinition
            If _type = "SheetMetal" Then Return New SheetMetalFeatureDataImpl(Doc.Thickness())
            Return Def
        End Function

        Public Function GetFirstSubFeature() As Feature Implements Feature.GetFirstSubFeature
            Return Subs().FirstOrDefault()
        End Function

        Public Function GetNextFeature() As Feature Implements Feature.GetNextFeature
            Return NextIn(Siblings())
        End Function

        Public Function GetNextSubFeature() As Feature Implements Feature.GetNextSubFeature
            Return NextIn(Siblings())
        End Function

        Public Function GetSpecificFeature2() As Object Implements Feature.GetSpecificFeature2
            Select Case _type
                Case "BomFeat" : Return Table.BomFeature
                Case "CutListFolder" : Return New BodyFolderImpl(Doc)
                Case "BoundingBoxProfileFeat" : Return New SketchImpl(Doc)
            End Select
            Return Me
        End Function

        Public Function GetTypeName() As String Implements Feature.GetTypeName
            Return _type
        End Function

        Public Function GetTypeName2() As String Implements Feature.GetTypeName2
            Return _type
        End Function

        Public ReadOnly Property Name As String Implements Feature.Name
            Get
                Return _name
            End Get
        End Property

        ''' <summary>
        ''' The mark argument is ignored, and the result is always True. In SolidWorks the mark tags
        ''' the selection, and the call can return False when the selection fails.
        ''' </summary>
        Public Function Select2(append As Boolean, mark As Integer) As Boolean Implements Feature.Select2
            Doc.Pick(Me, append)
            Return True
        End Function
    End Class

    Public Class FeatureManagerImpl
        Implements FeatureManager
        Private ReadOnly Doc As DocImpl

        Friend Sub New(doc As DocImpl)
            Me.Doc = doc
        End Sub

        Public Function CreateDefinition(featureId As Integer) As Object Implements FeatureManager.CreateDefinition
            ' Any feature ID other than the bounding box gives Nothing in this stub. SolidWorks
            ' creates definitions for many other feature types.
            Return If(featureId = swconst.swFeatureNameID_e.swFmBoundingBox, New BoundingBoxFeatureDataImpl(), Nothing)
        End Function

        ''' <summary>A bounding-box definition adds (or replaces) the document's "BoundingBoxProfileFeat".</summary>
        Public Function CreateFeature(definition As Object) As Feature Implements FeatureManager.CreateFeature
            ' Only a bounding-box definition makes a feature here, and any other definition gives
            ' Nothing. The new feature is stored as Doc.BBox rather than added to the top-level
            ' list.
            If Not TypeOf definition Is BoundingBoxFeatureDataImpl Then Return Nothing
            Doc.BBox = New FeatureImpl(Doc, "BoundingBoxProfileFeat", "Bounding Box") With {.Def = definition}
            Doc.Dirty = True
            Return Doc.BBox
        End Function

        ''' <summary>
        ''' These two are plain stored flags that affect nothing else in the stub. In SolidWorks,
        ''' turning them off suspends updates to the FeatureManager tree.
        ''' </summary>
        Public Property EnableFeatureTree As Boolean Implements FeatureManager.EnableFeatureTree

        Public Property EnableFeatureTreeWindow As Boolean Implements FeatureManager.EnableFeatureTreeWindow

        Public Function GetFeatures(topLevelOnly As Boolean) As Object Implements FeatureManager.GetFeatures
            Dim l As New List(Of Object)
            For Each f In Doc.Features()
                l.Add(f)
                If Not topLevelOnly Then l.AddRange(f.Subs())
            Next
            Return l.ToArray()
        End Function

        Public Function GetFeatureTreeRootItem2(pane As Integer) As TreeControlItem Implements FeatureManager.GetFeatureTreeRootItem2
            ' The pane argument is ignored, so every pane gets the same root item, which wraps the
            ' document itself.
            Return New TreeControlItemImpl(Doc, Doc, Nothing)
        End Function
    End Class

    Public Class SheetMetalFeatureDataImpl
        Implements SheetMetalFeatureData
        Private ReadOnly _thickness As Double

        Friend Sub New(thickness As Double)
            _thickness = thickness
        End Sub

        ''' <summary>Metres, from [model] sheetmetal.</summary>
        Public ReadOnly Property Thickness As Double Implements SheetMetalFeatureData.Thickness
            Get
                Return _thickness
            End Get
        End Property
    End Class

    Public Class BoundingBoxFeatureDataImpl
        Implements BoundingBoxFeatureData
        Public Property IncludeHiddenBodies As Boolean Implements BoundingBoxFeatureData.IncludeHiddenBodies
        Public Property IncludeSurfaces As Boolean Implements BoundingBoxFeatureData.IncludeSurfaces
        Public Property ReferenceFaceOrPlane As Integer Implements BoundingBoxFeatureData.ReferenceFaceOrPlane
    End Class

    Public Class SketchImpl
        Implements Sketch
        Private ReadOnly Doc As DocImpl
        ' The 12 box edges: start corner (bit 0 = max x, bit 1 = max y, bit 2 = max z) and the axis each runs along.
        Private Shared ReadOnly Starts As Integer() = {0, 0, 2, 4, 1, 1, 3, 5, 0, 2, 4, 6}
        Private Shared ReadOnly Axes As Integer() = {2, 1, 2, 1, 2, 1, 2, 1, 0, 0, 0, 0}

        Friend Sub New(doc As DocImpl)
            Me.Doc = doc
        End Sub

        ''' <summary>12 edges of 12 values (start x,y,z at 6..8, end at 9..11) of the box around the parts, now.
        ''' Edge 1 runs along Z, edge 2 along Y, edge 9 along X.</summary>
        Public Function GetLines2(visibility As Integer) As Object Implements Sketch.GetLines2
            ' The visibility argument is ignored. In each 12-value record, slots 0 to 5 stay zero
            ' here, while SolidWorks fills them with the line's type, style, weight, layer, layer
            ' override and colour.
            Dim b = If(Doc.BoxOf(), New Double(5) {})
            Dim v(143) As Double
            For e = 0 To 11
                For a = 0 To 2
                    Dim s = If(((Starts(e) >> a) And 1) = 1, b(a + 3), b(a))
                    v(e * 12 + 6 + a) = s
                    v(e * 12 + 9 + a) = If(a = Axes(e), b(a + 3), s)
                Next
            Next
            Return v
        End Function
    End Class

    Public Class BodyFolderImpl
        Implements BodyFolder
        Private ReadOnly Doc As DocImpl

        Friend Sub New(doc As DocImpl)
            Me.Doc = doc
        End Sub

        Public Function GetBodies() As Object Implements BodyFolder.GetBodies
            ' The folder always yields exactly one body, whereas a SolidWorks cut-list folder can
            ' hold several bodies or none.
            Return New Object() {New Body2Impl(Doc)}
        End Function
    End Class

    ''' <summary>The part's one body: its [model] box.</summary>
    Public Class Body2Impl
        Implements Body2
        Friend ReadOnly Doc As DocImpl

        Friend Sub New(doc As DocImpl)
            Me.Doc = doc
        End Sub

        Public Function IsSheetMetal() As Boolean Implements IBody2.IsSheetMetal
            Return Doc.IsSheetMetal()
        End Function

        Public Function GetFirstFace() As Face2 Implements Body2.GetFirstFace
            Return New Face2Impl(Doc, 0)
        End Function
    End Class

    ''' <summary>Face i of the box: the side where axis i \ 2 is at its min (even i) or max (odd i).</summary>
    Public Class Face2Impl
        Implements Face2
        Private ReadOnly Doc As DocImpl
        Private ReadOnly Index As Integer

        Friend Sub New(doc As DocImpl, index As Integer)
            Me.Doc = doc : Me.Index = index
        End Sub

        Public Function GetNextFace() As Face2 Implements Face2.GetNextFace
            Return If(Index < 5, New Face2Impl(Doc, Index + 1), Nothing)
        End Function

        ''' <summary>Two triangles, 9 values each (x,y,z of three corners).</summary>
        Public Function GetTessTriangles(noConversion As Boolean) As Object Implements Face2.GetTessTriangles
            ' The noConversion argument is ignored. Every face is a flat box side made of exactly
            ' two triangles, unlike SolidWorks, which tessellates curved faces into many
            ' triangles.
            Dim b = Doc.Box()
            Dim a = Index \ 2, u = (a + 1) Mod 3, w = (a + 2) Mod 3
            Dim t(17) As Single, k = 0
            For Each q In {0, 1, 2, 0, 2, 3} ' corners of the face, going round
                Dim p(2) As Double
                p(a) = b(a + 3 * (Index Mod 2))
                p(u) = b(u + If(q = 1 OrElse q = 2, 3, 0))
                p(w) = b(w + If(q >= 2, 3, 0))
                For i = 0 To 2
                    t(k) = CSng(p(i)) : k += 1
                Next
            Next
            Return t
        End Function
    End Class

    ''' <summary>FeatureManager tree: the root (the document) holds its features, then its instances.</summary>
    Public Class TreeControlItemImpl
        Implements TreeControlItem
        Private ReadOnly Doc As DocImpl
        Private ReadOnly Item As Object
        Private ReadOnly Parent As TreeControlItemImpl

        Friend Sub New(doc As DocImpl, item As Object, parent As TreeControlItemImpl)
            Me.Doc = doc : Me.Item = item : Me.Parent = parent
        End Sub

        Private Function Children() As List(Of Object)
            Dim l As New List(Of Object)
            If Item Is Doc Then
                l.AddRange(Doc.Features()) : l.AddRange(Doc.Comps)
            ElseIf TypeOf Item Is FeatureImpl Then
                l.AddRange(CType(Item, FeatureImpl).Subs())
            ElseIf TypeOf Item Is Component2Impl Then
                l.AddRange(CType(CType(Item, Component2Impl).GetChildren(), Object()))
            End If
            Return l
        End Function

        Public Function GetFirstChild() As TreeControlItem Implements TreeControlItem.GetFirstChild
            Dim l = Children()
            Return If(l.Count = 0, Nothing, New TreeControlItemImpl(Doc, l(0), Me))
        End Function

        Public Function GetNext() As TreeControlItem Implements TreeControlItem.GetNext
            If Parent Is Nothing Then Return Nothing
            Dim l = Parent.Children()
            Dim i = l.IndexOf(Item)
            Return If(i < 0 OrElse i + 1 >= l.Count, Nothing, New TreeControlItemImpl(Doc, l(i + 1), Parent))
        End Function

        Public ReadOnly Property [Object] As Object Implements TreeControlItem.Object
            Get
                Return Item
            End Get
        End Property

        ''' <summary>swFeatMgrItem_Feature, swFeatMgrItem_Component, or 0 for the root.</summary>
        Public ReadOnly Property ObjectType As Integer Implements TreeControlItem.ObjectType
            Get
                If TypeOf Item Is FeatureImpl Then Return swconst.swTreeControlItemType_e.swFeatMgrItem_Feature
                If TypeOf Item Is Component2Impl Then Return swconst.swTreeControlItemType_e.swFeatMgrItem_Component
                Return 0
            End Get
        End Property

        Public ReadOnly Property Text As String Implements TreeControlItem.Text
            Get
                If TypeOf Item Is FeatureImpl Then Return CType(Item, FeatureImpl).Name
                If TypeOf Item Is Component2Impl Then Return CType(Item, Component2Impl).Name2
                Return Doc.GetTitle()
            End Get
        End Property
    End Class

End Namespace
