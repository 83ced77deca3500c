''' <summary>
''' Label printing through the form, the bulk copy of the SQL Server stand-in and the cups-pdf
''' printer, whose PDFs land in ~/PDF.
''' </summary>
Public Class EtiketTestleri
    Private ReadOnly fn As New fiyatGor.data
    Private ReadOnly pdfKlasoru As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")

    Private Function Pdfler() As String()
        ' A missing folder gives an empty listing, so the comparison still works before cups-pdf
        ' has ever written a file.
        Return If(Directory.Exists(pdfKlasoru), Directory.GetFiles(pdfKlasoru, "*.pdf"), {})
    End Function

    ''' <summary>
    ''' The text of the PDF that the printer leaves after onceki was listed, with a form feed after
    ''' each page.
    ''' </summary>
    Private Function YeniPdfMetni(onceki As String()) As String
        ' Polls up to 60 times with 500 ms pauses, about 30 seconds. It returns Nothing if no new
        ' PDF appears.
        For i = 1 To 60
            ' Except against the earlier listing keeps only files that appeared since then. If
            ' several appeared, FirstOrDefault takes one of them.
            Dim yeni = Pdfler().Except(onceki).FirstOrDefault
            If yeni IsNot Nothing Then
                ' Waits a second so that the printer can finish writing the file before pdftotext
                ' reads it.
                Threading.Thread.Sleep(1000)
                ' The "-" argument makes pdftotext write to standard output. Redirecting that
                ' output needs UseShellExecute False.
                Dim p = Process.Start(New ProcessStartInfo("pdftotext", "-layout """ & yeni & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True})
                ' Output is read to the end before WaitForExit, so a full pipe cannot block the
                ' child process.
                Dim metin = p.StandardOutput.ReadToEnd
                p.WaitForExit()
                Return metin
            End If
            Threading.Thread.Sleep(500)
        Next
        Return Nothing
    End Function

    Private Function EtiketSayisi() As String
        Return fn.Degerver("SELECT COUNT(*) FROM ETIKET WHERE PC_ID = 0")
    End Function

    <Fact>
    Sub EtiketDugmesiAdetKadarSatirYazarVeBasar()
        ' An older row for PC_ID 0 is placed first. A later assert checks that printing removed
        ' it.
        fn.kaydet_Satir("INSERT INTO ETIKET (PC_ID, ETIKET_ADET, BARKOD, AD, FIYAT) VALUES (0, 1, 'eski', 'Eski', 1)")
        Using form = FormAc("[ANA]" & vbLf & "FIYAT=1" & vbLf)
            Okut(form, "8690000000011")
            ' Three taps on ADI open the staff panel. C then sets ADET to 0 and R3 makes it 3.
            Dokun(form.ADI, 3)
            form.C.PerformClick()
            form.R3.PerformClick()
            Dim onceki = Pdfler()
            form.RAFETIKET.PerformClick()
            ' ADET 3 gives three ETIKET rows.
            Assert.Equal("3", EtiketSayisi())
            Assert.Equal("0", fn.Degerver("SELECT COUNT(*) FROM ETIKET WHERE BARKOD = 'eski'"))
            Dim metin = YeniPdfMetni(onceki)
            Assert.NotNull(metin)
            Assert.Contains("Çay 1 kg", metin)
            Assert.Contains("120.00", metin)
            ' pdftotext ends each page with a form feed, so one form feed means all three labels
            ' fit on one page.
            Assert.Equal(1, metin.Count(Function(c) c = vbFormFeed))
        End Using
    End Sub

    <Fact>
    Sub SayfayaSigmayanEtiketlerSonrakiSayfayaGecer()
        Using form = FormAc("[ANA]" & vbLf & "FIYAT=2" & vbLf)
            Okut(form, "8690000000028")
            Dokun(form.ADI, 3)
            form.C.PerformClick()
            form.R2.PerformClick()
            Dim onceki = Pdfler()
            form.VİZYON1.PerformClick()
            Dim metin = YeniPdfMetni(onceki)
            ' With the VİZYON1 layout, three labels take two pages, which gives two form feeds.
            Assert.Equal(2, metin.Count(Function(c) c = vbFormFeed))
            Assert.Contains("45.00", metin)
        End Using
    End Sub

    <Fact>
    Sub UrunOkutulmadanHicbirSeyYazilmazVeBasilmaz()
        fn.kaydet_Satir("INSERT INTO ETIKET (PC_ID, ETIKET_ADET, BARKOD, AD, FIYAT) VALUES (0, 1, 'eski', 'Eski', 1)")
        Using form = FormAc("[ANA]" & vbLf & "FIYAT=1" & vbLf)
            Dokun(form.ADI, 3)
            Dim onceki = Pdfler()
            form.RAFETIKET.PerformClick()
            ' No PDF is expected here, so there is nothing to poll for. A fixed wait gives a stray
            ' print time to show up.
            Threading.Thread.Sleep(3000)
            ' Without a scanned product, the old row is left in place.
            Assert.Equal("1", fn.Degerver("SELECT COUNT(*) FROM ETIKET WHERE BARKOD = 'eski'"))
            Assert.Empty(Pdfler().Except(onceki))
        End Using
        fn.kaydet_Satir("DELETE FROM ETIKET WHERE BARKOD = 'eski'")
    End Sub

    <Fact>
    Sub TablodaOlmayanSutunYazilmaz()
        Dim dt = fn.data_table_ornegi_olustur("ETIKET")
        dt.Columns.Remove("IND")
        dt.Columns.Add("YOK", GetType(String))
        dt.Rows.Add(9, 1, 1, "9", "Yok", 1D, "x")
        ' The extra YOK column, which ETIKET lacks, makes DataTableToData return False. The count
        ' below shows that no row with PC_ID 9 was written.
        Assert.False(fn.DataTableToData(dt, "ETIKET"))
        Assert.Equal("0", fn.Degerver("SELECT COUNT(*) FROM ETIKET WHERE PC_ID = 9"))
    End Sub
End Class
