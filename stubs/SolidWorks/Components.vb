' Stand-in for SolidWorks: assembly instances (one per [components] line) and the BOM tables built from them.
Imports System.IO
Imports System.Text

Namespace SolidWorks.Interop.sldworks

    ''' <summary>One [components] line (PATH or PATH|FLAG|...), or a document's root component.</summary>
    Public Class Component2Impl
        Implements Component2
        Friend ReadOnly Owner As DocImpl ' the assembly whose line this is; Nothing for a root component
        Private ReadOnly RootOf As DocImpl ' the document whose root component this is
        Friend Path As String
        Friend ReadOnly Flags As New List(Of String)

        Friend Sub New(owner As DocImpl, line As String)
            Me.Owner = owner
            Dim parts = line.Split("|"c)
            Path = parts(0).Trim()
            For i = 1 To parts.Length - 1
                Flags.Add(parts(i).Trim().ToLowerInvariant())
            Next
        End Sub

        Friend Sub New(root As DocImpl)
            RootOf = root
        End Sub

        Friend Function Has(flag As String) As Boolean
            Return Flags.Contains(flag)
        End Function

        ''' <summary>The document in memory (loaded even when lightweight); Nothing when suppressed or missing.</summary>
        Friend Function Resolved() As DocImpl
            If RootOf IsNot Nothing Then Return RootOf
            Return If(Has("suppressed"), Nothing, Session.Load(Path))
        End Function

        Public ReadOnly Property ExcludeFromBOM As Boolean Implements Component2.ExcludeFromBOM
            Get
                Return Has("excluded")
            End Get
        End Property

        Public Function FirstFeature() As Feature Implements Component2.FirstFeature
            Dim d = TryCast(GetModelDoc2(), DocImpl)
            Return If(d Is Nothing, Nothing, d.FirstFeature())
        End Function

        ''' <summary>
        ''' bodiesInfo always comes back Nothing, whereas SolidWorks fills it with an array
        ''' describing each returned body.
        ''' </summary>
        Public Function GetBodies3(bodyType As Integer, ByRef bodiesInfo As Object) As Object Implements Component2.GetBodies3
            bodiesInfo = Nothing
            Dim p = TryCast(GetModelDoc2(), PartDocImpl)
            Return If(p Is Nothing, Nothing, p.GetBodies2(bodyType, False))
        End Function

        ''' <summary>The instances inside this one's document; an empty array for a part or a suppressed instance.</summary>
        Public Function GetChildren() As Object Implements Component2.GetChildren
            Dim d = Resolved()
            Return If(d Is Nothing, New Object() {}, d.Comps.Cast(Of Object)().ToArray())
        End Function

        ''' <summary>Nothing for a suppressed, lightweight or missing instance.</summary>
        Public Function GetModelDoc2() As Object Implements Component2.GetModelDoc2
            Return If(Has("lightweight"), Nothing, Resolved())
        End Function

        Public Function GetPathName() As String Implements Component2.GetPathName
            Return If(RootOf Is Nothing, Path, RootOf.Path).Replace("/"c, "\"c)
        End Function

        Public Function GetSelectByIDString() As String Implements Component2.GetSelectByIDString
            Return If(Owner Is Nothing, Name2, Name2 & "@" & Session.BaseName(Owner.Path))
        End Function

        ''' <summary>A missing file counts as suppressed.</summary>
        Public Function GetSuppression() As Integer Implements Component2.GetSuppression
            If Resolved() Is Nothing Then Return swconst.swComponentSuppressionState_e.swComponentSuppressed
            If Has("lightweight") Then Return swconst.swComponentSuppressionState_e.swComponentLightweight
            Return swconst.swComponentSuppressionState_e.swComponentFullyResolved
        End Function

        ''' <summary>
        ''' Always False here, whereas SolidWorks reports whether the instance is fixed in its
        ''' assembly.
        ''' </summary>
        Public Function IsFixed() As Boolean Implements Component2.IsFixed
            Return False
        End Function

        ''' <summary>File base name and "-N", N counting the same file's lines under the same parent.</summary>
        Public ReadOnly Property Name2 As String Implements Component2.Name2
            Get
                If Owner Is Nothing Then Return Session.BaseName(GetPathName())
                Dim n = 0
                For Each c In Owner.Comps
                    If Session.Key(c.Path) = Session.Key(Path) Then n += 1
                    If c Is Me Then Exit For
                Next
                Return Session.BaseName(Path) & "-" & n
            End Get
        End Property

        Public ReadOnly Property ReferencedConfiguration As String Implements Component2.ReferencedConfiguration
            Get
                ' Always "Default" whatever the instance uses, whereas SolidWorks returns the
                ' configuration name the instance actually references.
                Return "Default"
            End Get
        End Property

        Public ReadOnly Property Visible As Integer Implements Component2.Visible
            Get
                Return If(Has("hidden"), swconst.swComponentVisibilityState_e.swComponentHidden, swconst.swComponentVisibilityState_e.swComponentVisible)
            End Get
        End Property
    End Class

    ''' <summary>A BOM table: row 0 is the template's header. Both TableAnnotation and BomTableAnnotation.</summary>
    Public Class TableImpl
        Implements TableAnnotation, BomTableAnnotation
        Friend ReadOnly Rows As New List(Of String())
        Friend ReadOnly Feat As FeatureImpl
        Private ReadOnly _bom As BomFeatureImpl

        Friend Sub New(doc As DocImpl, configName As String)
            Feat = New FeatureImpl(doc, "BomFeat", "Bill of Materials" & (doc.Tables.Count + 1)) With {.Table = Me}
            _bom = New BomFeatureImpl(Me, configName)
        End Sub

        Public ReadOnly Property RowCount As Integer Implements TableAnnotation.RowCount
            Get
                Return Rows.Count
            End Get
        End Property

        ''' <summary>"" outside the table.</summary>
        Default Public ReadOnly Property Text(row As Integer, column As Integer) As String Implements TableAnnotation.Text
            Get
                If row < 0 OrElse row >= Rows.Count OrElse column < 0 OrElse column >= Rows(row).Length Then Return ""
                Return Rows(row)(column)
            End Get
        End Property

        Public ReadOnly Property BomFeature As BomFeature Implements BomTableAnnotation.BomFeature
            Get
                Return _bom
            End Get
        End Property
    End Class

    Public Class BomFeatureImpl
        Implements BomFeature
        Private ReadOnly Table As TableImpl
        Private ReadOnly _config As String

        Friend Sub New(table As TableImpl, configName As String)
            Me.Table = table : _config = configName
        End Sub

        Public ReadOnly Property Configuration As String Implements BomFeature.Configuration
            Get
                Return _config
            End Get
        End Property

        Public Function GetTableAnnotations() As Object Implements BomFeature.GetTableAnnotations
            Return New Object() {Table}
        End Function
    End Class

    ''' <summary>Builds BOM tables. Rows are {item, instance, quantity}; columns come from the template's line.</summary>
    Friend Module Bom
        ''' <summary>
        ''' configName only becomes the BomFeature's Configuration and never changes which instances
        ''' are counted, unlike SolidWorks, which builds the rows for that configuration.
        ''' </summary>
        Friend Function Insert(doc As DocImpl, template As String, bomType As Integer, configName As String) As TableImpl
            If Not TypeOf doc Is AssemblyDocImpl OrElse Not File.Exists(template) Then Return Nothing
            ' The template is read as plain UTF-8 text whose first non-blank line names the
            ' columns, separated by |; SolidWorks BOM templates are table template files, not
            ' text, and also carry formatting this stub ignores.
            Dim line = File.ReadAllLines(template, Encoding.UTF8).Select(Function(l) l.Trim()).FirstOrDefault(Function(l) l <> "")
            Dim header = If(line, "").Split("|"c).Select(Function(c) c.Trim()).ToArray()
            Dim rows As New List(Of Object())
            If bomType = 2 Then
                PartsOnly(doc, 1, rows)
                For i = 0 To rows.Count - 1
                    rows(i)(0) = (i + 1).ToString()
                Next
            Else
                Indented(doc, "", rows, bomType = 3)
            End If
            Dim t As New TableImpl(doc, configName)
            t.Rows.Add(header)
            For Each r In rows
                t.Rows.Add(header.Select(Function(h) Cell(h, r)).ToArray())
            Next
            doc.Tables.Add(t)
            doc.Dirty = True
            Return t
        End Function

        ''' <summary>Top level (deep False) or indented with item numbers 1, 1.1, 1.2.1 ...</summary>
        Private Sub Indented(d As DocImpl, prefix As String, rows As List(Of Object()), deep As Boolean)
            Dim n = 0
            For Each g In Groups(d)
                n += 1
                rows.Add(New Object() {prefix & n, g.Key, g.Value})
                Dim inner = g.Key.Resolved()
                If deep AndAlso TypeOf inner Is AssemblyDocImpl Then Indented(inner, prefix & n & ".", rows, True)
            Next
        End Sub

        ''' <summary>Every level, parts only, one row per file, quantities multiplied up.</summary>
        Private Sub PartsOnly(d As DocImpl, times As Integer, rows As List(Of Object()))
            For Each g In Groups(d)
                Dim c = g.Key
                If DocImpl.TypeOfPath(c.Path) = 2 Then
                    Dim inner = c.Resolved()
                    If inner IsNot Nothing Then PartsOnly(inner, times * g.Value, rows)
                    Continue For
                End If
                Dim row = rows.Find(Function(r) Session.Key(CType(r(1), Component2Impl).Path) = Session.Key(c.Path))
                If row Is Nothing Then rows.Add(New Object() {"", c, times * g.Value}) Else row(2) = CInt(row(2)) + times * g.Value
            Next
        End Sub

        ''' <summary>The instances of one file under one parent, as (first instance, count); suppressed and excluded left out.</summary>
        Private Function Groups(d As DocImpl) As List(Of KeyValuePair(Of Component2Impl, Integer))
            Dim l As New List(Of KeyValuePair(Of Component2Impl, Integer))
            For Each c In d.Comps
                If c.Has("suppressed") OrElse c.ExcludeFromBOM Then Continue For
                Dim i = l.FindIndex(Function(p) Session.Key(p.Key.Path) = Session.Key(c.Path))
                If i < 0 Then
                    l.Add(New KeyValuePair(Of Component2Impl, Integer)(c, 1))
                Else
                    l(i) = New KeyValuePair(Of Component2Impl, Integer)(l(i).Key, l(i).Value + 1)
                End If
            Next
            Return l
        End Function

        ''' <summary>ITEM, QTY, FOLDER (ending in \), FILE (base name), else the instance file's custom property.</summary>
        Private Function Cell(column As String, row As Object()) As String
            Dim c = CType(row(1), Component2Impl)
            Select Case column.ToUpperInvariant()
                Case "ITEM" : Return CStr(row(0))
                Case "QTY" : Return CStr(row(2))
                Case "FOLDER" : Return Session.Folder(c.Path) & "\"
                Case "FILE" : Return Session.BaseName(c.Path)
            End Select
            Dim d = c.Resolved()
            Return If(d Is Nothing, "", d.Props.Value(column))
        End Function
    End Module

End Namespace
