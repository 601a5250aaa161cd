Imports System.Data.Odbc

''' <summary>
''' Modal picker for assemblies: FormHammaddeArama over the stock cards whose code starts with KM or
''' CM, with the same members and the same reset each time it is shown.
''' </summary>
Public Class FormKM_CM
    Inherits FormHammaddeArama

    Protected Overrides Function Baslik() As String
        Return "KM / CM Stok Arama"
    End Function

    Protected Overrides Function ListeKomutu() As OdbcCommand
        Dim komut As New OdbcCommand("SELECT stok_kod, stok_ad, dosya_yol, anahtar_kelime FROM stok_kart WHERE stok_kod LIKE ? OR stok_kod LIKE ? ORDER BY stok_kod;", vtBaglanti)
        komut.Parameters.AddWithValue("km", "KM%")
        komut.Parameters.AddWithValue("cm", "CM%")
        Return komut
    End Function

End Class
