Public Class BaslangicTest

    <Fact>
    Public Sub Program_ayarlari_SolidWorks_ve_veritabani_ile_acilir()
        Calistir(Sub()
                     Assert.NotNull(Ana.swApp)
                     Assert.Equal("PostgreSQL", Ana.vtTuru)
                     Assert.Equal("VT: PostgreSQL", Ana.ToolStripStatusLabel1.Text)
                     Assert.True(vtAc())
                 End Sub)
    End Sub

End Class
