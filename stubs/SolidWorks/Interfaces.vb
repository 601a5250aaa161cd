' Stand-in for SolidWorks: the sldworks interfaces and the members the program calls, no more.
Namespace SolidWorks.Interop.sldworks

    ''' <summary>
    ''' Each interface here declares only the members listed, while the SolidWorks interop
    ''' interfaces declare many more, so code calling any other member will not compile against this
    ''' stub.
    ''' </summary>
    Public Interface SldWorks
        Property Visible As Boolean
        ReadOnly Property ActiveDoc As Object
        Function ActivateDoc2(docName As String, silent As Boolean, ByRef errors As Integer) As Object
        Sub CloseDoc(docName As String)
        Sub GetBuildNumbers2(ByRef revision As String, ByRef build As String, ByRef update As String)
        Function GetExportFileData(fileType As Integer) As Object
        Function OpenDoc6(fileName As String, docType As Integer, options As Integer, configName As String, ByRef errors As Integer, ByRef warnings As Integer) As ModelDoc2
        Function ReplaceReferencedDocument(drawingPath As String, oldPath As String, newPath As String) As Boolean
        Function RevisionNumber() As String
        Sub SendMsgToUser(message As String)
    End Interface

    Public Interface ModelDoc2
        ReadOnly Property ActiveView As ModelView
        Sub ClearSelection2(all As Boolean)
        ReadOnly Property ConfigurationManager As ConfigurationManager
        Function EditRebuild3() As Boolean
        ReadOnly Property Extension As ModelDocExtension
        ReadOnly Property FeatureManager As FeatureManager
        Function FirstFeature() As Feature
        Function GetBlockingState() As Integer
        Function GetMassProperties2(ByRef status As Integer) As Object
        Function GetPathName() As String
        Function GetSaveFlag() As Boolean
        Function GetTitle() As String
        Function [GetType]() As Integer
        Function GetUserUnit(unitType As Integer) As UserUnit
        ReadOnly Property MaterialIdName As String
        Function ResetBlockingState() As Integer
        Function Save3(options As Integer, ByRef errors As Integer, ByRef warnings As Integer) As Boolean
        ReadOnly Property SelectionManager As SelectionMgr
        Function SetBlockingState(state As Integer) As Integer
        Sub ShowNamedView2(viewName As String, viewId As Integer)
        Sub ViewZoomtofit2()
        Property Visible As Boolean
    End Interface

    Public Interface PartDoc
        Function ExportToDWG2(filePath As String, modelPath As String, action As Integer, singleFile As Boolean, alignment As Object, flipX As Boolean, flipY As Boolean, sheetMetalOptions As Integer, views As Object) As Boolean
        ReadOnly Property FeatureManager As FeatureManager
        Function FirstFeature() As Feature
        Function GetBodies2(bodyType As Integer, visibleOnly As Boolean) As Object
        Function GetMaterialPropertyName2(configName As String, ByRef database As String) As String
        Function GetPartBox(noUpdate As Boolean) As Object
    End Interface

    Public Interface AssemblyDoc
        Function GetComponents(topLevelOnly As Boolean) As Object
        Function ReplaceComponents2(newPath As String, configName As String, replaceAll As Boolean, configChoice As Integer, reattachMates As Boolean) As Boolean
        Function ResolveAllLightWeightComponents(warnUser As Boolean) As Integer
    End Interface

    Public Interface ModelDocExtension
        ReadOnly Property CustomPropertyManager(configName As String) As CustomPropertyManager
        Function DeleteSelection2(options As Integer) As Boolean
        Function GetUserPreferenceInteger(preference As Integer, preferenceOption As Integer) As Integer
        Function InsertBomTable3(templatePath As String, x As Double, y As Double, bomType As Integer, configName As String, hidden As Boolean, numbering As Integer, detailedCutList As Boolean) As BomTableAnnotation
        Function RenameDocument(newName As String) As Integer
        Function SaveAs(fileName As String, version As Integer, options As Integer, exportData As Object, ByRef errors As Integer, ByRef warnings As Integer) As Boolean
        Function SelectByID2(name As String, selType As String, x As Double, y As Double, z As Double, append As Boolean, mark As Integer, callout As Object, selectOption As Integer) As Boolean
    End Interface

    Public Interface CustomPropertyManager
        Function Add2(fieldName As String, fieldType As Integer, fieldValue As String) As Integer
        Function Delete(fieldName As String) As Integer
        Function [Get](fieldName As String) As String
        Function Get2(fieldName As String, ByRef valOut As String, ByRef resolvedValOut As String) As Boolean
        Function Get6(fieldName As String, useCached As Boolean, ByRef valOut As String, ByRef resolvedValOut As String, ByRef wasResolved As Boolean, ByRef linkToProp As Boolean) As Integer
        Function GetNames() As Object
    End Interface

    Public Interface ConfigurationManager
        ReadOnly Property ActiveConfiguration As Configuration
    End Interface

    Public Interface Configuration
        Function GetRootComponent() As Component2
        Function GetRootComponent3(resolve As Boolean) As Component2
    End Interface

    Public Interface Component2
        ReadOnly Property ExcludeFromBOM As Boolean
        Function FirstFeature() As Feature
        Function GetBodies3(bodyType As Integer, ByRef bodiesInfo As Object) As Object
        Function GetChildren() As Object
        Function GetModelDoc2() As Object
        Function GetPathName() As String
        Function GetSelectByIDString() As String
        Function GetSuppression() As Integer
        Function IsFixed() As Boolean
        ReadOnly Property Name2 As String
        ReadOnly Property ReferencedConfiguration As String
        ReadOnly Property Visible As Integer
    End Interface

    Public Interface SelectionMgr
        Function GetSelectedObject(index As Integer) As Object
        Function GetSelectedObjectCount() As Integer
        Function GetSelectedObjectCount2(mark As Integer) As Integer
        Function GetSelectedObjectsComponent3(index As Integer, mark As Integer) As Component2
    End Interface

    Public Interface Feature
        ReadOnly Property CustomPropertyManager As CustomPropertyManager
        Function GetDefinition() As Object
        Function GetFirstSubFeature() As Feature
        Function GetNextFeature() As Feature
        Function GetNextSubFeature() As Feature
        Function GetSpecificFeature2() As Object
        Function GetTypeName() As String
        Function GetTypeName2() As String
        ReadOnly Property Name As String
        Function Select2(append As Boolean, mark As Integer) As Boolean
    End Interface

    Public Interface FeatureManager
        Function CreateDefinition(featureId As Integer) As Object
        Function CreateFeature(definition As Object) As Feature
        Property EnableFeatureTree As Boolean
        Property EnableFeatureTreeWindow As Boolean
        Function GetFeatures(topLevelOnly As Boolean) As Object
        Function GetFeatureTreeRootItem2(pane As Integer) As TreeControlItem
    End Interface

    Public Interface BomFeature
        ReadOnly Property Configuration As String
        Function GetTableAnnotations() As Object
    End Interface

    Public Interface TableAnnotation
        ReadOnly Property RowCount As Integer
        Default ReadOnly Property Text(row As Integer, column As Integer) As String
    End Interface

    Public Interface BomTableAnnotation
        ReadOnly Property BomFeature As BomFeature
    End Interface

    Public Interface BoundingBoxFeatureData
        Property IncludeHiddenBodies As Boolean
        Property IncludeSurfaces As Boolean
        Property ReferenceFaceOrPlane As Integer
    End Interface

    Public Interface SheetMetalFeatureData
        ReadOnly Property Thickness As Double
    End Interface

    Public Interface Sketch
        Function GetLines2(visibility As Integer) As Object
    End Interface

    Public Interface BodyFolder
        Function GetBodies() As Object
    End Interface

    Public Interface IBody2
        Function IsSheetMetal() As Boolean
    End Interface

    Public Interface Body2
        Inherits IBody2
        Function GetFirstFace() As Face2
    End Interface

    Public Interface Face2
        Function GetNextFace() As Face2
        Function GetTessTriangles(noConversion As Boolean) As Object
    End Interface

    Public Interface ModelView
        Property EnableGraphicsUpdate As Boolean
        Sub GraphicsRedraw(rect As Object)
    End Interface

    Public Interface TreeControlItem
        Function GetFirstChild() As TreeControlItem
        Function GetNext() As TreeControlItem
        ReadOnly Property [Object] As Object
        ReadOnly Property ObjectType As Integer
        ReadOnly Property Text As String
    End Interface

    Public Interface ExportPdfData
        Property ViewPdfAfterSaving As Boolean
    End Interface

    ''' <summary>
    ''' Declares no members here, unlike the SolidWorks UserUnit, which exposes unit settings such
    ''' as length units and significant digits.
    ''' </summary>
    Public Interface UserUnit
    End Interface

End Namespace
