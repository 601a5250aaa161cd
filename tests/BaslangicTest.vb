''' <summary>
''' Checks the program's start through Ekran's Calistir: Form1 holds its SolidWorks application and
''' a working PostgreSQL connection shown in the status bar. The licence menu item gives exactly one
''' message box, which ends with the MAC and the loopback address.
''' </summary>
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

    <Fact>
    Public Sub Lisans_Bilgisi_sunucunun_cevabini_MAC_ve_adresle_gosterir()
        Calistir(Sub() Ana.LisansBilgisiToolStripMenuItem.PerformClick())
        Dim mesaj = Assert.Single(Mesajlar)
        Assert.StartsWith("Kalan lisansınız: Lisans yok", mesaj)
        Assert.EndsWith(vbCr & vbCr & getMacAddress() & vbCr & "127.0.0.1", mesaj)
    End Sub

End Class
