''' <summary>
''' About box filled from the assembly information, as SplashScreen1 does. Form1 disposes the
''' default instance before each ShowDialog, so Load runs every time.
''' </summary>
Public NotInheritable Class Hakkinda

    Private Sub Hakkinda_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If My.Application.Info.Title <> "" Then
            ApplicationTitle.Text = My.Application.Info.Title
        Else
            ApplicationTitle.Text = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
        End If
        Me.Text = "Hakkında - " & ApplicationTitle.Text
        Version.Text = "Sürüm " & My.Application.Info.Version.ToString
        Copyright.Text = My.Application.Info.Copyright
        Description.Text = My.Application.Info.Description
    End Sub

End Class
