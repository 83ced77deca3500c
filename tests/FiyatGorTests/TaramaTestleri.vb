''' <summary>
''' Price checks through the form, the data class and the SQL Server stand-in, on the example rows
''' of src/ERP12.sql (price list 1 Perakende, 2 Toptan).
''' </summary>
Public Class TaramaTestleri
    <Fact>
    Sub OkutmaFiyatiGosterirVeZamanlayiciSifirlar()
        Using form = FormAc("[ANA]" & vbLf & "FIYAT=1" & vbLf)
            ' Okut fills BARKOD and sends Enter, which runs the lookup.
            Okut(form, "8690000000011")
            Assert.Equal("8690000000011", form.BARKODU.Text)
            Assert.Equal("Çay 1 kg", form.ADI.Text)
            ' The price sits inside markup tags, so matching on > and < pins down the exact text.
            Assert.Contains(">120.00<", form.FIYAT.Text)
            Assert.DoesNotContain("İndirimli", form.FIYAT.Text)
            Assert.True(form.Timer1.Enabled)
            ' BARKOD is cleared so that the next scan starts empty.
            Assert.Equal("", form.BARKOD.Text)
            ' Timer1_Tick is not public, so it is called through reflection instead of waiting for
            ' the timer to fire.
            Dim tick = GetType(fiyatGor.FiyatGor).GetMethod("Timer1_Tick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
            tick.Invoke(form, {form.Timer1, EventArgs.Empty})
            Assert.Equal("", form.BARKODU.Text)
            Assert.StartsWith("Ürünün fiyatını görmek için barkodunu okutunuz", form.ADI.Text)
            Assert.False(form.Timer1.Enabled)
        End Using
    End Sub

    <Fact>
    Sub LoadFiyatListeleriniDoldururVeKayitliListeyiSecer()
        Using form = FormAc("[ANA]" & vbLf & "FIYAT=2" & vbLf)
            Dim tablo = CType(form.FIYAT_AD.Properties.DataSource, DataTable)
            Assert.Equal(2, tablo.Rows.Count)
            ' EditValue holds a Long, so Assert.Equal needs 2L to match.
            Assert.Equal(2L, form.FIYAT_AD.EditValue)
            Assert.Equal("Toptan", form.FIYAT_AD.Text)
        End Using
    End Sub

    <Fact>
    Sub DigerFiyatListesiKendiFiyatiniGosterir()
        Using form = FormAc("[ANA]" & vbLf & "FIYAT=1" & vbLf)
            ' Changing the list after Load applies to the next scan: Çay shows 100.00 under Toptan
            ' instead of 120.00.
            form.FIYAT_AD.EditValue = 2
            Okut(form, "8690000000011")
            Assert.Contains(">100.00<", form.FIYAT.Text)
        End Using
    End Sub

    <Fact>
    Sub IndirimKuraliVeIskontoIndirimliFiyatGosterir()
        Using form = FormAc("[ANA]" & vbLf & "FIYAT=1" & vbLf)
            ' A rule of 25 percent is in force for Kahve in Perakende: 80.00 gives 60.00.
            Okut(form, "8690000000035")
            Assert.StartsWith("<size=14><b>İndirimli Fiyat", form.FIYAT.Text)
            Assert.Contains(">60.00<", form.FIYAT.Text)
            Assert.Contains("Fiyat  <color=red>80.00<", form.FIYAT.Text)
            ' Şeker: ISKONTO "10" and ISKONTO_TUTAR 10 on 50.00 chain to 28 percent, 36.00.
            Okut(form, "8690000000028")
            Assert.Contains(">36.00<", form.FIYAT.Text)
            Assert.Contains("<color=red>50.00<", form.FIYAT.Text)
        End Using
    End Sub

    <Fact>
    Sub BilinmeyenBarkodUrunBulunamadiDer()
        Using form = FormAc("[ANA]" & vbLf & "FIYAT=1" & vbLf)
            ' An unknown barcode clears BARKODU and FIYAT and shows only the message.
            Okut(form, "0000")
            Assert.Equal("Ürün bulunamadı", form.ADI.Text)
            Assert.Equal("", form.BARKODU.Text)
            Assert.Equal("", form.FIYAT.Text)
        End Using
    End Sub
End Class
