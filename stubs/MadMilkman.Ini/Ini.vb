' Stand-in for the MadMilkman.Ini library (not served here): the members dradaRia calls,
' reading and writing plain INI files ([section], name=value, ';' comments).
Imports System.Collections.Generic
Imports System.IO
Imports System.Text

Namespace MadMilkman.Ini

    Public Class IniOptions
        Public Property Encoding As Encoding = Encoding.UTF8
    End Class

    Public Class IniKey
        Public Property Name As String
        Public Property Value As String
    End Class

    Public Class IniSection
        Public Property Name As String
        Public ReadOnly Property Keys As New IniItems(Of IniKey)(Function(n) New IniKey With {.Name = n}, Function(k) k.Name)
    End Class

    ''' <summary>Items looked up by name without regard to case; an unknown name gives Nothing.</summary>
    Public Class IniItems(Of T)
        Implements IEnumerable(Of T)
        Private ReadOnly liste As New List(Of T)
        Private ReadOnly yeni As Func(Of String, T)
        Private ReadOnly adi As Func(Of T, String)

        Public Sub New(yeni As Func(Of String, T), adi As Func(Of T, String))
            Me.yeni = yeni
            Me.adi = adi
        End Sub

        Default Public ReadOnly Property Item(name As String) As T
            Get
                For Each x In liste
                    If String.Equals(adi(x), name, StringComparison.OrdinalIgnoreCase) Then Return x
                Next
                Return Nothing
            End Get
        End Property

        Friend Function Ekle(name As String) As T
            If Item(name) IsNot Nothing Then Return Item(name)
            liste.Add(yeni(name))
            Return Item(name)
        End Function

        Public Function GetEnumerator() As IEnumerator(Of T) Implements IEnumerable(Of T).GetEnumerator
            Return liste.GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return liste.GetEnumerator()
        End Function
    End Class

    Public Class IniFile
        Private ReadOnly secenekler As IniOptions
        Public ReadOnly Property Sections As New IniItems(Of IniSection)(Function(n) New IniSection With {.Name = n}, Function(s) s.Name)

        Public Sub New(options As IniOptions)
            secenekler = options
        End Sub

        Public Sub Load(filePath As String)
            Dim bolum As IniSection = Nothing
            For Each satir In File.ReadAllLines(filePath, secenekler.Encoding)
                Dim s = satir.Trim()
                ' Blank and comment lines are skipped and not kept, so Save writes the file
                ' without them; MadMilkman.Ini keeps comments with their items and writes them
                ' back.
                If s = "" OrElse s.StartsWith(";") OrElse s.StartsWith("#") Then Continue For
                If s.StartsWith("[") AndAlso s.EndsWith("]") Then
                    bolum = Sections.Ekle(s.Substring(1, s.Length - 2).Trim())
                ElseIf bolum IsNot Nothing AndAlso s.Contains("=") Then
                    Dim i = s.IndexOf("="c)
                    bolum.Keys.Ekle(s.Substring(0, i).Trim()).Value = s.Substring(i + 1).Trim()
                End If
            Next
        End Sub

        Public Sub Save(filePath As String)
            Dim sb As New StringBuilder()
            For Each bolum In Sections
                sb.AppendLine("[" & bolum.Name & "]")
                For Each k In bolum.Keys
                    sb.AppendLine(k.Name & "=" & k.Value)
                Next
            Next
            File.WriteAllText(filePath, sb.ToString(), secenekler.Encoding)
        End Sub
    End Class

End Namespace
