' Stand-in for SolidWorks: the application object that CreateObject("SldWorks.Application") gives, and the one
' session (open documents, active document) that every instance shares.
Imports System.IO
Imports System.Runtime.InteropServices

Namespace SolidWorks.Interop.sldworks

    <ComVisible(True), ProgId("SldWorks.Application")>
    Public Class SldWorksImpl
        Implements SldWorks

        Public Property Visible As Boolean Implements SldWorks.Visible
            Get
                Return Session.AppVisible
            End Get
            Set(value As Boolean)
                Session.AppVisible = value
            End Set
        End Property

        ''' <summary>The last document opened or activated that is still open, or Nothing.</summary>
        Public ReadOnly Property ActiveDoc As Object Implements SldWorks.ActiveDoc
            Get
                Return If(Session.Windows.Count = 0, Nothing, Session.Windows(Session.Windows.Count - 1))
            End Get
        End Property

        Public Function OpenDoc6(fileName As String, docType As Integer, options As Integer, configName As String, ByRef errors As Integer, ByRef warnings As Integer) As ModelDoc2 Implements SldWorks.OpenDoc6
            errors = 0 : warnings = 0
            Dim d = Session.Find(fileName)
            If d IsNot Nothing Then
                warnings = 128 ' swFileLoadWarning_AlreadyOpen, whatever type was asked
            ElseIf Not File.Exists(fileName) Then
                errors = 2 ' file not found
                Return Nothing
            ElseIf DocImpl.TypeOfPath(fileName) <> docType Then
                errors = 1 ' generic error: the type does not match the extension
                Return Nothing
            Else
                d = Session.Load(fileName)
            End If
            Session.Show(d)
            Return d
        End Function

        Public Function ActivateDoc2(docName As String, silent As Boolean, ByRef errors As Integer) As Object Implements SldWorks.ActivateDoc2
            Dim d = Session.FindAny(docName)
            errors = If(d Is Nothing, 1, 0)
            If d IsNot Nothing Then Session.Show(d)
            Return d
        End Function

        ''' <summary>Forgets the document (by path or title) and unsaved changes, and every document only it used.</summary>
        Public Sub CloseDoc(docName As String) Implements SldWorks.CloseDoc
            Dim d = Session.FindAny(docName)
            If d Is Nothing Then Return
            Session.Windows.Remove(d)
            Session.Loaded.Remove(d)
            Session.Prune()
        End Sub

        Public Sub GetBuildNumbers2(ByRef revision As String, ByRef build As String, ByRef update As String) Implements SldWorks.GetBuildNumbers2
            revision = RevisionNumber() : build = "stand-in 1" : update = ""
        End Sub

        Public Function RevisionNumber() As String Implements SldWorks.RevisionNumber
            Return "1.0.0 (stand-in)"
        End Function

        Public Function GetExportFileData(fileType As Integer) As Object Implements SldWorks.GetExportFileData
            Return If(fileType = 1, New ExportPdfDataImpl(), Nothing)
        End Function

        ''' <summary>Rewrites the drawing file's [references] line that names oldPath; True when it was there.</summary>
        Public Function ReplaceReferencedDocument(drawingPath As String, oldPath As String, newPath As String) As Boolean Implements SldWorks.ReplaceReferencedDocument
            Dim d = If(Session.Find(drawingPath), DocImpl.Read(drawingPath, False))
            If d Is Nothing Then Return False
            Dim i = d.Refs.FindIndex(Function(r) Session.Key(r) = Session.Key(oldPath))
            If i < 0 Then Return False
            d.Refs(i) = newPath
            d.Write()
            Return True
        End Function

        Public Sub SendMsgToUser(message As String) Implements SldWorks.SendMsgToUser
            Console.WriteLine(message)
        End Sub

    End Class

    Public Class ExportPdfDataImpl
        Implements ExportPdfData
        Public Property ViewPdfAfterSaving As Boolean Implements ExportPdfData.ViewPdfAfterSaving
    End Class

    ''' <summary>The one SolidWorks session: documents in memory and the open windows, the last one active.</summary>
    Friend Module Session
        Friend ReadOnly Loaded As New List(Of DocImpl)
        Friend ReadOnly Windows As New List(Of DocImpl)
        Friend AppVisible As Boolean

        Friend Function Key(path As String) As String
            Return If(path, "").Replace("/"c, "\"c).ToUpperInvariant()
        End Function

        Friend Function Find(path As String) As DocImpl
            Return Loaded.Find(Function(d) Key(d.Path) = Key(path))
        End Function

        ''' <summary>By full path, else by title (file name).</summary>
        Friend Function FindAny(name As String) As DocImpl
            Return If(Find(name), Loaded.Find(Function(d) String.Equals(d.GetTitle(), name, StringComparison.OrdinalIgnoreCase)))
        End Function

        ''' <summary>The document in memory, else read from disk (and its components with it); Nothing if missing.</summary>
        Friend Function Load(path As String) As DocImpl
            Return If(Find(path), DocImpl.Read(path, True))
        End Function

        Friend Sub Show(d As DocImpl)
            Windows.Remove(d)
            Windows.Add(d)
        End Sub

        ''' <summary>Keeps in memory only the open windows and what their components use.</summary>
        Friend Sub Prune()
            Dim keep As New List(Of DocImpl)
            For Each w In Windows
                Reach(w, keep)
            Next
            Loaded.RemoveAll(Function(d) Not keep.Contains(d))
        End Sub

        Private Sub Reach(d As DocImpl, keep As List(Of DocImpl))
            If d Is Nothing OrElse keep.Contains(d) Then Return
            keep.Add(d)
            For Each c In d.Comps
                If Not c.Has("suppressed") Then Reach(Find(c.Path), keep)
            Next
        End Sub

        Friend Function FileName(path As String) As String
            Return path.Substring(path.LastIndexOfAny({"\"c, "/"c}) + 1)
        End Function

        Friend Function Folder(path As String) As String
            Return path.Substring(0, Math.Max(0, path.LastIndexOfAny({"\"c, "/"c})))
        End Function

        Friend Function BaseName(path As String) As String
            Dim f = FileName(path)
            Return If(f.LastIndexOf("."c) < 0, f, f.Substring(0, f.LastIndexOf("."c)))
        End Function

        Friend Function Ext(path As String) As String
            Dim f = FileName(path)
            Return If(f.LastIndexOf("."c) < 0, "", f.Substring(f.LastIndexOf("."c) + 1).ToUpperInvariant())
        End Function

        Friend Function Num(s As String) As Double
            Dim v As Double
            Double.TryParse(If(s, "").Trim().Replace(","c, "."c), Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, v)
            Return v
        End Function
    End Module

End Namespace
