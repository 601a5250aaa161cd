' Stand-in for SolidWorks: part, assembly and drawing documents kept as plain UTF-8 text files, with their extension, custom properties, selection and the files SaveAs writes.
Imports System.Drawing
Imports System.Globalization
Imports System.IO
Imports System.Text
Imports SolidWorks.Interop.swconst

Namespace SolidWorks.Interop.sldworks

    ''' <summary>What every document has. The file is read by Read and written back by Write.</summary>
    Public MustInherit Class DocImpl
        Implements ModelDoc2

        Friend Path As String
        Friend Dirty As Boolean
        Friend ReadOnly Props As New CustomPropertyManagerImpl(Me)
        Friend ReadOnly Model As New CustomPropertyManagerImpl(Nothing)
        Friend ReadOnly CutList As New CustomPropertyManagerImpl(Me)
        Friend ReadOnly Comps As New List(Of Component2Impl)
        Friend ReadOnly Refs As New List(Of String)
        Friend ReadOnly Tables As New List(Of TableImpl)
        Friend ReadOnly Sel As New List(Of Object)
        Friend BBox As FeatureImpl
        Private _sheet, _cut, _tables As FeatureImpl
        Private _root As Component2Impl
        Private _blocking As Integer
        Private ReadOnly _ext As New ExtensionImpl(Me)
        Private ReadOnly _features As New FeatureManagerImpl(Me)
        Private ReadOnly _configs As New ConfigurationManagerImpl(Me)
        Private ReadOnly _selection As New SelectionMgrImpl(Me)
        Private ReadOnly _view As New ModelViewImpl()

        Friend Shared Function TypeOfPath(path As String) As Integer
            Select Case Session.Ext(path)
                Case "SLDPRT" : Return 1
                Case "SLDASM" : Return 2
                Case "SLDDRW" : Return 3
            End Select
            Return 0
        End Function

        ''' <summary>Reads a model file; registered documents go into the session and load their components.</summary>
        Friend Shared Function Read(path As String, register As Boolean) As DocImpl
            If Not File.Exists(path) Then Return Nothing
            Dim d As DocImpl
            Select Case TypeOfPath(path)
                Case 1 : d = New PartDocImpl()
                Case 2 : d = New AssemblyDocImpl()
                Case 3 : d = New DrawingDocImpl()
                Case Else : Return Nothing
            End Select
            d.Path = path
            If register Then Session.Loaded.Add(d)
            Dim section = ""
            For Each raw In File.ReadAllLines(path, Encoding.UTF8)
                Dim line = raw.Trim()
                If line = "" OrElse line.StartsWith(";") Then Continue For
                If line.StartsWith("[") AndAlso line.EndsWith("]") Then section = line.Trim("["c, "]"c).Trim().ToLowerInvariant() : Continue For
                Select Case section
                    Case "properties" : d.Props.Parse(line)
                    Case "model" : d.Model.Parse(line)
                    Case "cutlist" : d.CutList.Parse(line)
                    Case "components" : If TypeOf d Is AssemblyDocImpl Then d.Comps.Add(New Component2Impl(d, line))
                    Case "references" : If TypeOf d Is DrawingDocImpl Then d.Refs.Add(line)
                End Select
            Next
            For Each r In d.Refs ' a drawing older than a model it shows needs updating
                If File.Exists(r) AndAlso File.GetLastWriteTimeUtc(r) > File.GetLastWriteTimeUtc(path) Then d.Dirty = True
            Next
            If register Then
                For Each c In d.Comps
                    c.Resolved()
                Next
            End If
            Return d
        End Function

        Friend Sub Write()
            Dim sb As New StringBuilder("[properties]" & vbLf)
            Props.Dump(sb)
            If Model.Names.Count > 0 Then sb.Append("[model]" & vbLf) : Model.Dump(sb)
            If CutList.Names.Count > 0 Then sb.Append("[cutlist]" & vbLf) : CutList.Dump(sb)
            If TypeOf Me Is AssemblyDocImpl Then
                sb.Append("[components]" & vbLf)
                For Each c In Comps
                    sb.Append(String.Join("|", {c.Path}.Concat(c.Flags)) & vbLf)
                Next
            End If
            If TypeOf Me Is DrawingDocImpl Then
                sb.Append("[references]" & vbLf)
                For Each r In Refs
                    sb.Append(r & vbLf)
                Next
            End If
            File.WriteAllText(Path, sb.ToString(), New UTF8Encoding(False))
            Dirty = False
        End Sub

        ''' <summary>Writes the changed documents that this assembly's components use, at every level.</summary>
        Private Sub WriteChangedParts()
            For Each c In Comps
                Dim d = Session.Find(c.Path)
                If d Is Nothing OrElse d Is Me Then Continue For
                d.WriteChangedParts()
                If d.Dirty Then d.Write()
            Next
        End Sub

        Friend Sub Pick(item As Object, append As Boolean)
            If Not append Then Sel.Clear()
            If Not Sel.Contains(item) Then Sel.Add(item)
        End Sub

        Friend ReadOnly Property Root As Component2Impl
            Get
                If _root Is Nothing Then _root = New Component2Impl(Me)
                Return _root
            End Get
        End Property

        ''' <summary>The instances below this document, depth first (all levels unless topLevelOnly).</summary>
        Friend Function AllComps(topLevelOnly As Boolean) As List(Of Component2Impl)
            Dim l As New List(Of Component2Impl)
            For Each c In Comps
                l.Add(c)
                Dim d = c.Resolved()
                If Not topLevelOnly AndAlso d IsNot Nothing AndAlso d IsNot Me Then l.AddRange(d.AllComps(False))
            Next
            Return l
        End Function

        Friend Function Features() As List(Of FeatureImpl)
            Dim l As New List(Of FeatureImpl)
            If IsSheetMetal() Then
                If _sheet Is Nothing Then _sheet = New FeatureImpl(Me, "SheetMetal", "Sheet-Metal1") : _cut = New FeatureImpl(Me, "CutListFolder", "Cut-List-Item1")
                l.Add(_sheet) : l.Add(_cut)
            End If
            If Tables.Count > 0 Then
                If _tables Is Nothing Then _tables = New FeatureImpl(Me, "TableFolder", "Tables")
                l.Add(_tables)
            End If
            If BBox IsNot Nothing Then l.Add(BBox)
            Return l
        End Function

        Friend Function Thickness() As Double
            Return Session.Num(Model.Value("sheetmetal"))
        End Function

        Friend Function IsSheetMetal() As Boolean
            Return TypeOf Me Is PartDocImpl AndAlso Thickness() > 0
        End Function

        ''' <summary>[model] box: min x,y,z then max x,y,z in metres (zeros when absent).</summary>
        Friend Function Box() As Double()
            Dim v = Model.Value("box").Split(","c)
            Dim b(5) As Double
            For i = 0 To Math.Min(5, v.Length - 1)
                b(i) = Session.Num(v(i))
            Next
            Return b
        End Function

        ''' <summary>A part's box, or the box around every part an assembly uses; Nothing when there is none.</summary>
        Friend Function BoxOf() As Double()
            If TypeOf Me Is PartDocImpl Then Return Box()
            Dim r As Double() = Nothing
            For Each c In Comps
                Dim d = c.Resolved()
                Dim b = If(d Is Nothing OrElse d Is Me, Nothing, d.BoxOf())
                If b Is Nothing Then Continue For
                If r Is Nothing Then r = CType(b.Clone(), Double()) : Continue For
                For i = 0 To 2
                    r(i) = Math.Min(r(i), b(i)) : r(i + 3) = Math.Max(r(i + 3), b(i + 3))
                Next
            Next
            Return r
        End Function

        ' ---- ModelDoc2 ----

        Public ReadOnly Property ActiveView As ModelView Implements ModelDoc2.ActiveView
            Get
                Return _view
            End Get
        End Property

        ''' <summary>
        ''' The all argument is ignored: every selection is cleared either way.
        ''' </summary>
        Public Sub ClearSelection2(all As Boolean) Implements ModelDoc2.ClearSelection2
            Sel.Clear()
        End Sub

        Public ReadOnly Property ConfigurationManager As ConfigurationManager Implements ModelDoc2.ConfigurationManager
            Get
                Return _configs
            End Get
        End Property

        ''' <summary>
        ''' Reports success without rebuilding anything, whereas SolidWorks regenerates the model
        ''' and can report failure.
        ''' </summary>
        Public Function EditRebuild3() As Boolean Implements ModelDoc2.EditRebuild3
            Return True
        End Function

        Public ReadOnly Property Extension As ModelDocExtension Implements ModelDoc2.Extension
            Get
                Return _ext
            End Get
        End Property

        Public Overridable ReadOnly Property FeatureManager As FeatureManager Implements ModelDoc2.FeatureManager
            Get
                Return _features
            End Get
        End Property

        Public Overridable Function FirstFeature() As Feature Implements ModelDoc2.FirstFeature
            Return Features().FirstOrDefault()
        End Function

        Public Function GetBlockingState() As Integer Implements ModelDoc2.GetBlockingState
            Return _blocking
        End Function

        Public Function SetBlockingState(state As Integer) As Integer Implements ModelDoc2.SetBlockingState
            _blocking = state
            Return _blocking
        End Function

        Public Function ResetBlockingState() As Integer Implements ModelDoc2.ResetBlockingState
            _blocking = 0
            Return _blocking
        End Function

        ''' <summary>13 values: centre x,y,z, volume, area (of the box), mass in kg ([model] mass), then zeros.</summary>
        Public Function GetMassProperties2(ByRef status As Integer) As Object Implements ModelDoc2.GetMassProperties2
            status = 0
            Dim b = Box()
            Dim dx = b(3) - b(0), dy = b(4) - b(1), dz = b(5) - b(2)
            ' Volume and area are those of the [model] box, not of a real body, and the six
            ' moment-of-inertia slots and the final accuracy slot that SolidWorks fills stay 0;
            ' for a box from 0,0,0 to 0.1,0.2,0.05 this gives volume 0.001 and area
            ' 2*(0.02+0.01+0.005) = 0.07.
            Return New Double() {(b(0) + b(3)) / 2, (b(1) + b(4)) / 2, (b(2) + b(5)) / 2, dx * dy * dz,
                2 * (dx * dy + dy * dz + dx * dz), Session.Num(Model.Value("mass")), 0, 0, 0, 0, 0, 0, 0}
        End Function

        ''' <summary>A Windows path, as SolidWorks gives it (Mono lists a folder's files joined with "/").</summary>
        Public Function GetPathName() As String Implements ModelDoc2.GetPathName
            Return Path.Replace("/"c, "\"c)
        End Function

        ''' <summary>True after any unsaved change here, or in a document this assembly's components use.</summary>
        Public Function GetSaveFlag() As Boolean Implements ModelDoc2.GetSaveFlag
            If Dirty Then Return True
            For Each c In Comps
                Dim d = Session.Find(c.Path)
                If d IsNot Nothing AndAlso d IsNot Me AndAlso d.GetSaveFlag() Then Return True
            Next
            Return False
        End Function

        Public Function GetTitle() As String Implements ModelDoc2.GetTitle
            Return Session.FileName(Path)
        End Function

        Public Shadows Function [GetType]() As Integer Implements ModelDoc2.GetType
            Return TypeOfPath(Path)
        End Function

        Public Function GetUserUnit(unitType As Integer) As UserUnit Implements ModelDoc2.GetUserUnit
            ' Returns an object with no members, so no unit settings can be read from it; unitType
            ' is ignored.
            Return New UserUnitImpl()
        End Function

        Public ReadOnly Property MaterialIdName As String Implements ModelDoc2.MaterialIdName
            Get
                Return Model.Value("material")
            End Get
        End Property

        ''' <summary>Writes the file (and, for an assembly, every changed document its components use).</summary>
        Public Function Save3(options As Integer, ByRef errors As Integer, ByRef warnings As Integer) As Boolean Implements ModelDoc2.Save3
            ' options is ignored.
            errors = 0 : warnings = 0
            Try
                WriteChangedParts()
                Write()
                Return True
            Catch ex As Exception
                errors = 1
                Return False
            End Try
        End Function

        Public ReadOnly Property SelectionManager As SelectionMgr Implements ModelDoc2.SelectionManager
            Get
                Return _selection
            End Get
        End Property

        ''' <summary>
        ''' Does nothing; SolidWorks would switch the active view to the named orientation.
        ''' </summary>
        Public Sub ShowNamedView2(viewName As String, viewId As Integer) Implements ModelDoc2.ShowNamedView2
        End Sub

        ''' <summary>
        ''' Does nothing; SolidWorks would zoom the active view to fit the model.
        ''' </summary>
        Public Sub ViewZoomtofit2() Implements ModelDoc2.ViewZoomtofit2
        End Sub

        Public Property Visible As Boolean Implements ModelDoc2.Visible

    End Class

    Public Class PartDocImpl
        Inherits DocImpl
        Implements PartDoc

        Public Overrides Function FirstFeature() As Feature Implements PartDoc.FirstFeature
            Return MyBase.FirstFeature()
        End Function

        Public Overrides ReadOnly Property FeatureManager As FeatureManager Implements PartDoc.FeatureManager
            Get
                Return MyBase.FeatureManager
            End Get
        End Property

        ''' <summary>The one solid body (the [model] box); Nothing for other body types.</summary>
        Public Function GetBodies2(bodyType As Integer, visibleOnly As Boolean) As Object Implements PartDoc.GetBodies2
            ' visibleOnly is ignored, and a solid-body request always yields exactly one body,
            ' whatever the part holds.
            Return If(bodyType = swBodyType_e.swSolidBody, New Object() {New Body2Impl(Me)}, Nothing)
        End Function

        Public Function GetMaterialPropertyName2(configName As String, ByRef database As String) As String Implements PartDoc.GetMaterialPropertyName2
            ' configName is ignored and database is always empty, whereas SolidWorks names the
            ' material database the material came from.
            database = ""
            Return MaterialIdName
        End Function

        Public Function GetPartBox(noUpdate As Boolean) As Object Implements PartDoc.GetPartBox
            Return Box()
        End Function

        ''' <summary>Sheet metal only: an ASCII DXF rectangle of the cut-list length x width (mm) at filePath.</summary>
        Public Function ExportToDWG2(filePath As String, modelPath As String, action As Integer, singleFile As Boolean, alignment As Object, flipX As Boolean, flipY As Boolean, sheetMetalOptions As Integer, views As Object) As Boolean Implements PartDoc.ExportToDWG2
            ' modelPath, action, singleFile, alignment, flipX, flipY, sheetMetalOptions and views
            ' are all ignored; only the outline rectangle is written, never the flat-pattern
            ' geometry, bend lines or views SolidWorks would export.
            If Not IsSheetMetal() Then Return False
            Dim b = Box()
            Dim l = Session.Num(CutValue("Bounding Box Length", "Sınırlandırma Kutusu Uzunluğu"))
            Dim w = Session.Num(CutValue("Bounding Box Width", "Sınırlandırma Kutusu Genişliği"))
            If l <= 0 Then l = (b(3) - b(0)) * 1000
            If w <= 0 Then w = (b(5) - b(2)) * 1000
            Try
                Output.Dxf(filePath, l, w)
                Return True
            Catch ex As Exception
                Return False
            End Try
        End Function

        Private Function CutValue(english As String, turkish As String) As String
            Dim v = CutList.Value(english)
            Return If(v = "", CutList.Value(turkish), v)
        End Function
    End Class

    Public Class AssemblyDocImpl
        Inherits DocImpl
        Implements AssemblyDoc

        Public Function GetComponents(topLevelOnly As Boolean) As Object Implements AssemblyDoc.GetComponents
            Return AllComps(topLevelOnly).Cast(Of Object)().ToArray()
        End Function

        ''' <summary>Points the selected instance (or every instance of its file under the same parent) at newPath.</summary>
        Public Function ReplaceComponents2(newPath As String, configName As String, replaceAll As Boolean, configChoice As Integer, reattachMates As Boolean) As Boolean Implements AssemblyDoc.ReplaceComponents2
            Dim picked = Sel.OfType(Of Component2Impl)().FirstOrDefault()
            ' configName, configChoice and reattachMates are ignored: no mates exist here, and
            ' only the stored path of the matching [components] lines changes.
            If picked Is Nothing OrElse picked.Owner Is Nothing OrElse Not File.Exists(newPath) Then Return False
            Dim oldKey = Session.Key(picked.Path)
            For Each c In picked.Owner.Comps
                If c Is picked OrElse (replaceAll AndAlso Session.Key(c.Path) = oldKey) Then c.Path = newPath
            Next
            picked.Owner.Dirty = True
            picked.Resolved()
            Return True
        End Function

        Public Function ResolveAllLightWeightComponents(warnUser As Boolean) As Integer Implements AssemblyDoc.ResolveAllLightWeightComponents
            ' warnUser is ignored; only the lightweight flag is removed from each instance, at
            ' every level.
            For Each c In AllComps(False)
                c.Flags.Remove("lightweight")
            Next
            Return 0
        End Function
    End Class

    Public Class DrawingDocImpl
        Inherits DocImpl
    End Class

    Public Class ExtensionImpl
        Implements ModelDocExtension
        Private ReadOnly Doc As DocImpl

        Friend Sub New(doc As DocImpl)
            Me.Doc = doc
        End Sub

        ''' <summary>The file's [properties] (the configuration name is not used).</summary>
        Public ReadOnly Property CustomPropertyManager(configName As String) As CustomPropertyManager Implements ModelDocExtension.CustomPropertyManager
            Get
                Return Doc.Props
            End Get
        End Property

        ''' <summary>Deletes the selected BOM tables; True when one was deleted.</summary>
        Public Function DeleteSelection2(options As Integer) As Boolean Implements ModelDocExtension.DeleteSelection2
            Dim n = 0
            ' Only selected BOM table features are deleted; any other selected item is merely
            ' dropped from the selection, whereas SolidWorks deletes whatever is selected. options
            ' is ignored.
            For Each f In Doc.Sel.OfType(Of FeatureImpl)()
                If f.Table IsNot Nothing AndAlso Doc.Tables.Remove(f.Table) Then n += 1
            Next
            Doc.Sel.Clear()
            If n > 0 Then Doc.Dirty = True
            Return n > 0
        End Function

        Public Function GetUserPreferenceInteger(preference As Integer, preferenceOption As Integer) As Integer Implements ModelDocExtension.GetUserPreferenceInteger
            ' Every preference reads as 0 here, unlike SolidWorks, which returns the stored
            ' setting for that preference.
            Return 0
        End Function

        Public Function InsertBomTable3(templatePath As String, x As Double, y As Double, bomType As Integer, configName As String, hidden As Boolean, numbering As Integer, detailedCutList As Boolean) As BomTableAnnotation Implements ModelDocExtension.InsertBomTable3
            ' x, y, hidden, numbering and detailedCutList are dropped before the table is built,
            ' so placement, visibility, numbering style and cut-list detail have no effect.
            Return Bom.Insert(Doc, templatePath, bomType, configName)
        End Function

        ''' <summary>Renames the selected instance's document (else this one) to folder\newName.ext on disk.</summary>
        Public Function RenameDocument(newName As String) As Integer Implements ModelDocExtension.RenameDocument
            Dim picked = Doc.Sel.OfType(Of Component2Impl)().FirstOrDefault()
            Dim target = If(picked Is Nothing, Doc, TryCast(picked.GetModelDoc2(), DocImpl))
            If target Is Nothing Then Return swRenameDocumentError_e.swRenameDocumentError_YouMustResolveComponentFirst
            If TypeOf target Is DrawingDocImpl Then Return swRenameDocumentError_e.swRenameDocumentError_YouCannotRenameDrawingDocuments
            If String.IsNullOrWhiteSpace(newName) OrElse newName.IndexOfAny("\/:*?""<>|".ToCharArray()) >= 0 Then Return swRenameDocumentError_e.swRenameDocumentError_InvalidFileName
            Dim oldPath = target.Path
            Dim newPath = oldPath.Substring(0, oldPath.LastIndexOfAny({"\"c, "/"c}) + 1) & newName & oldPath.Substring(oldPath.LastIndexOf("."c))
            If Session.Key(newPath) = Session.Key(oldPath) Then Return swRenameDocumentError_e.swRenameDocumentError_Success
            If File.Exists(newPath) Then Return swRenameDocumentError_e.swRenameDocumentError_FileNameDoesNotExists
            Try
                If File.Exists(oldPath) Then File.Move(oldPath, newPath)
            Catch ex As Exception
                Return swRenameDocumentError_e.swRenameDocumentError_InternalError
            End Try
            For Each d In Session.Loaded
                For Each c In d.Comps
                    If Session.Key(c.Path) = Session.Key(oldPath) Then c.Path = newPath : d.Dirty = True
                Next
            Next
            target.Path = newPath
            Return swRenameDocumentError_e.swRenameDocumentError_Success
        End Function

        ''' <summary>.jpg/.jpeg: a blank JPEG with the title; .pdf: a one-page PDF with the title; else errors = 1.</summary>
        Public Function SaveAs(fileName As String, version As Integer, options As Integer, exportData As Object, ByRef errors As Integer, ByRef warnings As Integer) As Boolean Implements ModelDocExtension.SaveAs
            ' version, options and exportData are ignored, and only JPEG and PDF are accepted;
            ' each output holds just the title, not an image or drawing of the model, while
            ' SolidWorks saves its own formats and many export formats.
            errors = 0 : warnings = 0
            Try
                Select Case Session.Ext(fileName)
                    Case "JPG", "JPEG" : Output.Jpeg(fileName, Doc.GetTitle())
                    Case "PDF" : Output.Pdf(fileName, Doc.GetTitle())
                    Case Else : errors = 1 : Return False
                End Select
                Return True
            Catch ex As Exception
                errors = 1
                Return False
            End Try
        End Function

        ''' <summary>"COMPONENT" only: the document's own file name, else the first instance (depth first) whose
        ''' select-ID string, Name2 or file name matches.</summary>
        Public Function SelectByID2(name As String, selType As String, x As Double, y As Double, z As Double, append As Boolean, mark As Integer, callout As Object, selectOption As Integer) As Boolean Implements ModelDocExtension.SelectByID2
            ' Only the COMPONENT type can be selected, and x, y, z, mark, callout and selectOption
            ' are ignored, whereas SolidWorks selects many entity types and records the mark.
            If Not String.Equals(selType, "COMPONENT", StringComparison.OrdinalIgnoreCase) Then Return False
            Dim same = Function(s As String) String.Equals(s, name, StringComparison.OrdinalIgnoreCase)
            Dim item As Object = If(same(Doc.GetTitle()), Doc, Nothing)
            If item Is Nothing Then item = Doc.AllComps(False).Find(Function(c) same(c.GetSelectByIDString()) OrElse same(c.Name2) OrElse same(Session.FileName(c.Path)))
            If item Is Nothing Then Return False
            Doc.Pick(item, append)
            Return True
        End Function
    End Class

    ''' <summary>Ordered NAME=VALUE pairs; names match in any case. Changes mark the owning document.</summary>
    Public Class CustomPropertyManagerImpl
        Implements CustomPropertyManager
        Private ReadOnly Owner As DocImpl
        Friend ReadOnly Names As New List(Of String)
        Friend ReadOnly Values As New List(Of String)

        Friend Sub New(owner As DocImpl)
            Me.Owner = owner
        End Sub

        Private Function IndexOf(name As String) As Integer
            Return Names.FindIndex(Function(n) String.Equals(n, name, StringComparison.OrdinalIgnoreCase))
        End Function

        Friend Function Value(name As String) As String
            Dim i = IndexOf(name)
            Return If(i < 0, "", Values(i))
        End Function

        Friend Sub Parse(line As String)
            Dim i = line.IndexOf("="c)
            Dim n = If(i < 0, line, line.Substring(0, i)).Trim()
            Dim v = If(i < 0, "", line.Substring(i + 1).Trim())
            Dim k = IndexOf(n)
            If k < 0 Then Names.Add(n) : Values.Add(v) Else Values(k) = v
        End Sub

        Friend Sub Dump(sb As StringBuilder)
            For i = 0 To Names.Count - 1
                sb.Append(Names(i) & "=" & Values(i) & vbLf)
            Next
        End Sub

        Private Sub Touch()
            If Owner IsNot Nothing Then Owner.Dirty = True
        End Sub

        ''' <summary>1 when added; 0 when the name already exists (the value is not overwritten).</summary>
        Public Function Add2(fieldName As String, fieldType As Integer, fieldValue As String) As Integer Implements CustomPropertyManager.Add2
            If IndexOf(fieldName) >= 0 Then Return 0
            Names.Add(fieldName) : Values.Add(If(fieldValue, ""))
            Touch()
            Return 1
        End Function

        ''' <summary>1 when deleted; 0 when there was no such name.</summary>
        Public Function Delete(fieldName As String) As Integer Implements CustomPropertyManager.Delete
            Dim i = IndexOf(fieldName)
            If i < 0 Then Return 0
            Names.RemoveAt(i) : Values.RemoveAt(i)
            Touch()
            Return 1
        End Function

        Public Function [Get](fieldName As String) As String Implements CustomPropertyManager.Get
            Return Value(fieldName)
        End Function

        ''' <summary>The value and the resolved value (the same text); "" for a missing name, then False.</summary>
        Public Function Get2(fieldName As String, ByRef valOut As String, ByRef resolvedValOut As String) As Boolean Implements CustomPropertyManager.Get2
            ' No expression is evaluated, so both outputs always hold the same stored text,
            ' whereas SolidWorks returns the evaluated result of a linked value as the resolved
            ' value.
            valOut = Value(fieldName) : resolvedValOut = valOut
            Return IndexOf(fieldName) >= 0
        End Function

        ''' <summary>As Get2; returns 1 when found, 0 when missing.</summary>
        Public Function Get6(fieldName As String, useCached As Boolean, ByRef valOut As String, ByRef resolvedValOut As String, ByRef wasResolved As Boolean, ByRef linkToProp As Boolean) As Integer Implements CustomPropertyManager.Get6
            wasResolved = Get2(fieldName, valOut, resolvedValOut)
            ' useCached is ignored and linkToProp is always False, whereas SolidWorks reports
            ' whether the property is linked.
            linkToProp = False
            Return If(wasResolved, 1, 0)
        End Function

        Public Function GetNames() As Object Implements CustomPropertyManager.GetNames
            Return Names.ToArray()
        End Function
    End Class

    Public Class SelectionMgrImpl
        Implements SelectionMgr
        Private ReadOnly Doc As DocImpl

        Friend Sub New(doc As DocImpl)
            Me.Doc = doc
        End Sub

        ''' <summary>1-based; a selected BOM feature gives its table. Nothing out of range.</summary>
        Public Function GetSelectedObject(index As Integer) As Object Implements SelectionMgr.GetSelectedObject
            If index < 1 OrElse index > Doc.Sel.Count Then Return Nothing
            Dim f = TryCast(Doc.Sel(index - 1), FeatureImpl)
            Return If(f IsNot Nothing AndAlso f.Table IsNot Nothing, f.Table, Doc.Sel(index - 1))
        End Function

        Public Function GetSelectedObjectCount() As Integer Implements SelectionMgr.GetSelectedObjectCount
            Return Doc.Sel.Count
        End Function

        Public Function GetSelectedObjectCount2(mark As Integer) As Integer Implements SelectionMgr.GetSelectedObjectCount2
            ' mark is ignored, so the whole selection is counted, whereas SolidWorks counts only
            ' the selections carrying that mark (-1 for all).
            Return Doc.Sel.Count
        End Function

        ''' <summary>1-based; Nothing when that selection is not an instance (e.g. the document itself).</summary>
        Public Function GetSelectedObjectsComponent3(index As Integer, mark As Integer) As Component2 Implements SelectionMgr.GetSelectedObjectsComponent3
            ' mark is ignored, so any selected instance at that position is returned regardless of
            ' its mark.
            If index < 1 OrElse index > Doc.Sel.Count Then Return Nothing
            Return TryCast(Doc.Sel(index - 1), Component2Impl)
        End Function
    End Class

    Public Class ConfigurationManagerImpl
        Implements ConfigurationManager
        Private ReadOnly _active As ConfigurationImpl

        Friend Sub New(doc As DocImpl)
            _active = New ConfigurationImpl(doc)
        End Sub

        Public ReadOnly Property ActiveConfiguration As Configuration Implements ConfigurationManager.ActiveConfiguration
            Get
                Return _active
            End Get
        End Property
    End Class

    Public Class ConfigurationImpl
        Implements Configuration
        Private ReadOnly Doc As DocImpl

        Friend Sub New(doc As DocImpl)
            Me.Doc = doc
        End Sub

        Public Function GetRootComponent() As Component2 Implements Configuration.GetRootComponent
            Return Doc.Root
        End Function

        Public Function GetRootComponent3(resolve As Boolean) As Component2 Implements Configuration.GetRootComponent3
            ' resolve is ignored: the same root object comes back and no lightweight instance is
            ' resolved.
            Return Doc.Root
        End Function
    End Class

    Public Class ModelViewImpl
        Implements ModelView

        Public Property EnableGraphicsUpdate As Boolean Implements ModelView.EnableGraphicsUpdate

        ''' <summary>
        ''' Redraws nothing; EnableGraphicsUpdate only stores the value and affects nothing.
        ''' </summary>
        Public Sub GraphicsRedraw(rect As Object) Implements ModelView.GraphicsRedraw
        End Sub
    End Class

    Public Class UserUnitImpl
        Implements UserUnit
    End Class

    ''' <summary>The files SaveAs and ExportToDWG2 write.</summary>
    Friend Module Output
        Friend Sub Jpeg(path As String, title As String)
            Using bmp As New Bitmap(800, 600), ms As New MemoryStream()
                Using g As Graphics = Graphics.FromImage(bmp)
                    g.Clear(Color.White)
                    Try ' the title needs a system font; without one the picture stays blank
                        Using font As New Font(FontFamily.GenericSansSerif, 24.0F)
                            g.DrawString(title, font, Brushes.Black, 20.0F, 20.0F)
                        End Using
                    Catch ex As Exception
                    End Try
                End Using
                bmp.Save(ms, Imaging.ImageFormat.Jpeg)
                File.WriteAllBytes(path, ms.ToArray())
            End Using
        End Sub

        Friend Sub Pdf(path As String, title As String)
            Using ms As New MemoryStream()
                Dim pdf As New iTextSharp.text.Document(iTextSharp.text.PageSize.A4.Rotate())
                iTextSharp.text.pdf.PdfWriter.GetInstance(pdf, ms)
                pdf.Open()
                pdf.Add(New iTextSharp.text.Paragraph(title))
                pdf.Close()
                File.WriteAllBytes(path, ms.ToArray())
            End Using
        End Sub

        Friend Sub Dxf(path As String, length As Double, width As Double)
            Dim f = Function(v As Double) v.ToString("0.###", CultureInfo.InvariantCulture)
            Dim lines As New List(Of String) From {"0", "SECTION", "2", "ENTITIES"}
            Dim xs = {0.0, length, length, 0.0}, ys = {0.0, 0.0, width, width}
            For i = 0 To 3
                Dim j = (i + 1) Mod 4
                lines.AddRange({"0", "LINE", "8", "0", "10", f(xs(i)), "20", f(ys(i)), "30", "0", "11", f(xs(j)), "21", f(ys(j)), "31", "0"})
            Next
            lines.AddRange({"0", "ENDSEC", "0", "EOF"})
            File.WriteAllText(path, String.Join(vbCrLf, lines) & vbCrLf, Encoding.ASCII)
        End Sub
    End Module

End Namespace
