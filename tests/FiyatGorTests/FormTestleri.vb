''' <summary>
''' The kiosk's rules and its taps, through the form as the program builds it.
''' </summary>
Public Class FormTestleri
    <Fact>
    Sub IndirimVeYuvarlamaKurallari()
        Using form As New fiyatGor.FiyatGor
            ' Discounts chain: 100 × 0.90 × 0.80 = 72, so "10+20" gives 28 percent.
            Assert.Equal(28D, form.IndirimYuzdesi("10+20"))
            Assert.Equal(0D, form.IndirimYuzdesi(""))
            Assert.Equal(0D, form.IndirimYuzdesi("0"))
            ' A comma is read as the decimal separator.
            Assert.Equal(10.5D, form.IndirimYuzdesi("10,5"))
            ' Text that cannot be parsed gives 0.
            Assert.Equal(0D, form.IndirimYuzdesi("abc"))
            ' Rounds to two places with halves going up: 35.995 becomes 36, while 35.994 becomes
            ' 35.99.
            Assert.Equal(36D, form.YuvarlaSatir(35.995D))
            Assert.Equal(35.99D, form.YuvarlaSatir(35.994D))
            ' Rounds to 15 places. A midpoint of 0.5e-15 becomes 1e-15, whereas banker's rounding
            ' would give 0.
            Assert.Equal(0.000000000000001D, form.Yuvarla15(0.0000000000000005D))
            ' CDec_ gives 0 for DBNull and the given default, here 7, for text it cannot read.
            Assert.Equal(0D, form.CDec_(DBNull.Value))
            Assert.Equal(7D, form.CDec_("yok", 7))
            ' Under Turkish settings the dot groups thousands, yet "10,5" stays 10.5 percent.
            Dim kultur = Threading.Thread.CurrentThread.CurrentCulture
            Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("tr-TR")
            Try
                Assert.Equal(10.5D, form.IndirimYuzdesi("10,5"))
            Finally
                ' The earlier culture is restored in Finally, so later tests run under it even if
                ' the assert fails.
                Threading.Thread.CurrentThread.CurrentCulture = kultur
            End Try
        End Using
    End Sub

    <Fact>
    Sub IniDosyasiYazilanDegeriGeriVerir()
        ' The file is written before iniFiles opens it, so the test can show that keys already
        ' present survive the writes.
        File.WriteAllText(IniYolu, "[ANA]" & vbLf & "DIGER=5" & vbLf & "[BASKA]" & vbLf & "X=1" & vbLf)
        Dim ini As New fiyatGor.iniFiles("FIYAT_GOR.INI")
        ini.WriteString("ANA", "FIYAT", "2")
        ini.WriteString("BASKA", "X", "3")
        ' A fresh instance reads the file again, which proves the writes reached disk.
        Dim yeni As New fiyatGor.iniFiles("FIYAT_GOR.INI")
        ' DIGER=5 can only come from the file written at IniYolu, so the bare name "FIYAT_GOR.INI"
        ' must resolve to that path.
        Assert.Equal("2", yeni.GetString("ANA", "FIYAT", "0"))
        Assert.Equal("5", yeni.GetString("ANA", "DIGER", "0"))
        Assert.Equal("3", yeni.GetString("BASKA", "X", "0"))
        Assert.Equal("0", yeni.GetString("ANA", "YOK", "0"))
        File.Delete(IniYolu)
    End Sub

    <Fact>
    Sub UcuncuDokunusPersonelSutununuAcar()
        Using form = FormAc()
            ' Column 1 of ANA_PANEL stays hidden at width 0 until the third tap.
            Assert.Equal(0.0F, form.ANA_PANEL.ColumnStyles(1).Width)
            Dokun(form.ADI, 3)
            Assert.Equal(30.0F, form.ANA_PANEL.ColumnStyles(1).Width)
            Assert.True(form.YAZ_PANEL.Enabled)
            ' The timer is stopped while the staff panel is open.
            Assert.False(form.Timer1.Enabled)
            form.ADET.EditValue = 5
            ' A fourth tap closes the panel and resets ADET to 1.
            Dokun(form.ADI)
            Assert.Equal(0.0F, form.ANA_PANEL.ColumnStyles(1).Width)
            Assert.False(form.YAZ_PANEL.Enabled)
            Assert.Equal(1D, form.ADET.EditValue)
        End Using
    End Sub

    <Fact>
    Sub TusTakimiAdediYazar()
        Using form = FormAc()
            Dokun(form.ADI, 3)
            form.C.PerformClick()
            Assert.Equal(0D, form.ADET.EditValue)
            ' Each digit key appends a digit: R2 and then R5 make 25.
            form.R2.PerformClick()
            form.R5.PerformClick()
            Assert.Equal(25D, form.ADET.EditValue)
            Assert.Equal("25", form.ADET.Text)
        End Using
    End Sub

    <Fact>
    Sub AltinciLogoDokunusuKapatirVeFiyatListesiniYazar()
        Using form = FormAc()
            form.FIYAT_AD.EditValue = 2
            ' Five taps leave the form open; the sixth closes it and saves FIYAT_AD to the INI
            ' file.
            Dokun(form.LOGO, 5)
            Assert.True(form.Visible)
            Dokun(form.LOGO)
            ' Closing may either dispose the form or only hide it.
            Assert.True(form.IsDisposed OrElse Not form.Visible)
            Assert.Equal("2", New fiyatGor.iniFiles("FIYAT_GOR.INI").GetString("ANA", "FIYAT", "0"))
        End Using
        ' With no price list chosen, closing saves "0", which Load reads as none.
        Using form = FormAc()
            ' FormAc deleted the INI file, so reading "0" with a default of "" proves that closing
            ' wrote it.
            Dokun(form.LOGO, 6)
            Assert.Equal("0", New fiyatGor.iniFiles("FIYAT_GOR.INI").GetString("ANA", "FIYAT", ""))
        End Using
    End Sub
End Class
