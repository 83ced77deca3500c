Imports System.Configuration
Imports System.Data.SqlClient

''' <summary>
''' The data class against the SQL Server stand-in and the example rows of src/ERP12.sql.
''' </summary>
Public Class DataTestleri
    ''' <summary>
    ''' xUnit builds a new test-class instance for each Fact, so each test gets its own data object.
    ''' </summary>
    Private ReadOnly fn As New fiyatGor.data

    <Fact>
    Sub DtDataSqlVeProsedurIleTabloVerir()
        Dim dt = fn.DT_data("SELECT ID ,AD FROM STOK_FIYAT_AD ORDER BY ID")
        Assert.Equal({"Perakende", "Toptan"}, dt.Rows.Cast(Of DataRow).Select(Function(r) r("AD").ToString))
        ' The int column has to come back typed as Integer, not as text.
        Assert.Equal(GetType(Integer), dt.Columns("ID").DataType)
        ' FIYAT 1 selects price list 1, Perakende, under which TaramaTestleri also expects Şeker
        ' at 50.00.
        dt = fn.DT_data("STOK_BARKOD_FIYAT", New Hashtable From {{"BARKOD", "8690000000028"}, {"FIYAT", 1}})
        Assert.Equal("Şeker 1 kg", dt.Rows(0)("AD"))
        Assert.Equal(50D, CDec(dt.Rows(0)("FIYAT")))
        ' ISKONTO comes back as text, not as a number, because discounts are stored as strings
        ' such as "10+20".
        Assert.Equal("10", dt.Rows(0)("ISKONTO"))
    End Sub

    <Fact>
    Sub DegerverIlkSutunuVeSonSatiriVerir()
        Assert.Equal("Toptan", fn.Degerver("SELECT AD FROM STOK_FIYAT_AD WHERE ID = 2"))
        ' A query with no rows gives an empty string, not Nothing.
        Assert.Equal("", fn.Degerver("SELECT AD FROM STOK_FIYAT_AD WHERE ID = 99"))
        ' Both rows are inserted in one statement, with ISKONTO '5' and then '7'. Since Degerver
        ' returns the last row, the procedure call below expects "7".
        Assert.True(fn.kaydet_Satir("INSERT INTO STOK_ISKONTO (STOK, STOK_FIYAT_AD, BAS_TARIH, BIT_TARIH, MIN_MIKTAR, ISKONTO) VALUES (1, 2, '2020-01-01', '2099-12-31', 0, '5'), (1, 2, '2020-01-01', '2099-12-31', 0, '7')"))
        Try
            Dim prm As New Hashtable From {{"BELGE_YONU", 2}, {"TARIH", Date.Now}, {"CARI", 0}, {"STOK", 1L}, {"FIYAT_AD", 2L}, {"MIKTAR", 1D}, {"LOKASYON", 0}}
            Assert.Equal("7", fn.Degerver("ISKONTO_GETIR", prm))
            ' 2100-01-01 is after BIT_TARIH 2099-12-31, so no rule applies and the result is
            ' empty.
            prm("TARIH") = New Date(2100, 1, 1)
            Assert.Equal("", fn.Degerver("ISKONTO_GETIR", prm))
        Finally
            ' Deleting in Finally removes the inserted rows even when an assert above fails. This
            ' keeps STOK_ISKONTO as the other tests expect it.
            Assert.True(fn.kaydet_Satir("DELETE FROM STOK_ISKONTO WHERE STOK = 1 AND STOK_FIYAT_AD = 2"))
        End Try
        Assert.Equal("", fn.Degerver("SELECT ISKONTO FROM STOK_ISKONTO WHERE STOK = 1"))
    End Sub

    <Fact>
    Sub OrnekTabloEtiketinTurluSutunlariniVerir()
        Dim dt = fn.data_table_ornegi_olustur("ETIKET")
        Assert.Equal(0, dt.Rows.Count)
        Assert.Equal(GetType(Integer), dt.Columns("IND").DataType)
        Assert.Equal(GetType(Integer), dt.Columns("ETIKET_ADET").DataType)
        Assert.Equal(GetType(Decimal), dt.Columns("FIYAT").DataType)
        Assert.Equal(GetType(String), dt.Columns("AD").DataType)
        Assert.Equal(0, fn.data_table_ornegi_olustur("YOK").Columns.Count)
    End Sub

    <Fact>
    Sub HataliKomutBosSonucVerir()
        ' A bad column or procedure does not throw. DT_data gives a table with no columns,
        ' Degerver gives "", and kaydet_Satir gives False.
        Dim dt = fn.DT_data("SELECT YOK FROM STOK_FIYAT_AD")
        Assert.Equal(0, dt.Columns.Count)
        Assert.Equal(0, fn.DT_data("YOK_PROSEDUR", New Hashtable).Columns.Count)
        Assert.Equal("", fn.Degerver("SELECT YOK FROM STOK_FIYAT_AD"))
        Assert.Equal("", fn.Degerver("YOK_PROSEDUR", New Hashtable))
        Assert.False(fn.kaydet_Satir("DELETE FROM YOK_TABLO"))
    End Sub

    <Fact>
    Sub YanlisSifreReddedilir()
        ' Only the password changes, so the failure comes from the login itself. 18456 is SQL
        ' Server's login-failed error number.
        Dim cs As New SqlConnectionStringBuilder(ConfigurationManager.ConnectionStrings("SERVER").ConnectionString) With {.Password = "yanlis"}
        Using baglanti As New SqlConnection(cs.ConnectionString)
            Dim hata = Assert.Throws(Of SqlException)(Sub() baglanti.Open())
            Assert.Equal(18456, hata.Number)
        End Using
    End Sub
End Class
