Imports DevExpress.UserSkins
Imports System.ComponentModel
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.Skins
''' <summary>
''' Kiosk form: a scan shows the product's name and price, and a hidden staff column prints labels
''' for the product on display.
''' </summary>
Public Class FiyatGor
    ''' <summary>
    ''' Section ANA, key FIYAT stores the chosen price list ID across runs; the form reads it on
    ''' Load and writes it on Closing.
    ''' </summary>
    Private ReadOnly _ini As iniFiles = New iniFiles("FIYAT_GOR.INI")
    ''' <summary>
    ''' Holds the ETIKET column layout with no rows and no IND column; SetSourceTable rebuilds it
    ''' before each print.
    ''' </summary>
    Private _sourceTable As DataTable
    ''' <summary>
    ''' Counts taps on ADI; the third tap opens the staff column and resets the count.
    ''' </summary>
    Private _clickSayisi As Integer
    ''' <summary>
    ''' Counts taps on LOGO; the check runs before the increment, so the sixth tap closes the form.
    ''' </summary>
    Private _clickKapat As Integer

    ''' <summary>
    ''' Runs once, before the first instance, so the skins are in place before any form is built.
    ''' </summary>
    Shared Sub New()
        BonusSkins.Register()
        SkinManager.EnableFormSkins()
    End Sub

    Sub New()
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Looks up the displayed product in the chosen price list, clears the ETIKET rows for PC_ID 0,
    ''' writes ADET copies of each found row there, then prints straight away using the design given
    ''' by the clicked button's Tag.
    ''' </summary>
    Private Sub Button_Click(sender As Object, e As EventArgs) Handles URUNETIKET4LU.Click, VİZYON1.Click, VİZYON2.Click, VİZYON4.Click, VİZYON6.Click, VİZYON4YATAY.Click, RAFETIKETYATAY.Click, RAFETIKET.Click
        ' BARKODU only holds a barcode after a successful scan; the timer and a failed lookup
        ' clear it, so nothing prints then.
        If BARKODU.Text = "" Then Exit Sub
        Dim Fnk As New data
        Dim hT As New Hashtable
        Dim dt, dt1 As DataTable
        ' Single quotes in the barcode are doubled so it stays inside the SQL string literal.
        Dim ekSorgu As String = " WHERE dbo.STOK_BARKOD.BARKOD='" & BARKODU.Text.Trim.Replace("'", "''") & "' AND dbo.STOK_STOK_BIRIM_FIYAT.STOK_FIYAT_AD=" & FIYAT_AD.EditValue.ToString
        hT.Add("EK_SORGU", ekSorgu)
        dt = Fnk.DT_data("STOK_ARAMA_HIZLI_FIYAT", hT)
        ' The rows written below also carry PC_ID 0, so after this delete ETIKET holds only this
        ' print's rows.
        Fnk.kaydet_Satir("DELETE FROM ETIKET WHERE PC_ID =0")
        SetSourceTable()
        ' Clone copies the columns only, so dt1 starts empty.
        dt1 = _sourceTable.Clone
        For i = 0 To dt.Rows.Count - 1
            dt.Rows(i)("ETIKET_ADET") = 1
            dt.Rows(i)("PC_ID") = 0
            ' Each found row is imported ADET times. For example, 2 rows with ADET 3 give 6 label
            ' rows, and ADET 0 gives none.
            For l = 1 To ADET.EditValue Step 1
                dt1.ImportRow(dt.Rows(i))
            Next
        Next
        ' With no matching rows, nothing is written and nothing is printed.
        If dt.Rows.Count > 0 Then
            If dt1.Columns.Contains("IND") Then
                dt1.Columns.Remove(dt1.Columns("IND"))
            End If
            Fnk.DataTableToData(dt1, "ETIKET")
            Dim rt1 As New BelgeDizayn
            rt1.DizaynAc(TryCast(sender, Button).Tag.ToString, BelgeDizayn.Aksiyon.YazdirDirek, 0L, "0", "0", "Norsatia Mail", "Bu mesaj Norsatia programından gönderilmiştir.", False)
        End If
    End Sub

    ''' <summary>
    ''' Hides the staff column, fills the price list lookup (ID as value, AD as text), restores the
    ''' saved list and loads LOGO.JPG from the program folder if it exists.
    ''' </summary>
    Private Sub FiyatGor_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' A width of 0 percent keeps YAZ_PANEL out of view until ADI gets its third tap.
        ANA_PANEL.ColumnStyles(1) = New ColumnStyle(SizeType.Percent, 0)
        Application.DoEvents()
        Dim fn As New data
        Dim dt As DataTable = fn.DT_data("SELECT ID ,AD FROM STOK_FIYAT_AD ")
        FIYAT_AD.Properties.DataSource = Nothing
        FIYAT_AD.Properties.Columns.Clear()
        FIYAT_AD.Properties.DataSource = dt
        FIYAT_AD.Properties.DisplayMember = "AD"
        FIYAT_AD.Properties.ValueMember = "ID"
        ' The first column has width 0 and is not visible, so the dropdown shows only AD.
        FIYAT_AD.Properties.Columns.AddRange(New LookUpColumnInfo() {New LookUpColumnInfo("AD", "ID", 0, DevExpress.Utils.FormatType.Numeric, "", False, DevExpress.Utils.HorzAlignment.Far), New LookUpColumnInfo("AD", "ID", 200, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.Near)})
        Dim kayitliFiyat = _ini.GetString("ANA", "FIYAT", "0")
        ' "0" is the default for a missing key; the lookup then stays empty and shows its NullText
        ' prompt.
        If kayitliFiyat <> "0" Then
            FIYAT_AD.EditValue = CLng(kayitliFiyat)
        End If
        If IO.File.Exists(IO.Path.Combine(Application.StartupPath, "LOGO.JPG")) Then
            LOGO.Image = Image.FromFile(IO.Path.Combine(Application.StartupPath, "LOGO.JPG"))
        End If
    End Sub
    Sub SetSourceTable()
        Dim fn As New data
        _sourceTable = fn.data_table_ornegi_olustur("ETIKET")
        _sourceTable.Columns.Remove(_sourceTable.Columns("IND"))
    End Sub
    ''' <summary>
    ''' On Enter, looks up the barcode in the chosen price list and shows the barcode, name and
    ''' price. It then clears the input and starts the 30-second timer that resets the display.
    ''' </summary>
    Private Sub BARKOD_KeyDown(sender As Object, e As KeyEventArgs) Handles BARKOD.KeyDown

        If e.KeyCode = Keys.Enter Then
            If BARKOD.Text.Trim = "" Then Exit Sub
            Dim fn As New data
            Dim hT As New Hashtable
            hT.Add("BARKOD", BARKOD.Text.Trim)
            hT.Add("FIYAT", FIYAT_AD.EditValue)
            Dim dt As DataTable = fn.DT_data("STOK_BARKOD_FIYAT", hT)
            If dt.Rows.Count > 0 Then
                BARKODU.Text = dt.Rows(0)("BARKOD").ToString
                ADI.Text = dt.Rows(0)("AD").ToString
                Dim fiyat As Decimal = CDec_(dt.Rows(0)("FIYAT"))
                ' The stored discount rules come first; CARPAN is passed as the quantity.
                Dim indirimOrani As Decimal = IskontolarKontrol(fn, dt.Rows(0)("ID"), FIYAT_AD.EditValue, CDec_(dt.Rows(0)("CARPAN")))
                If indirimOrani = 0 Then
                    Dim iskontoMetni As String = dt.Rows(0)("ISKONTO").ToString
                    ' Example: price 50 and ISKONTO_TUTAR 10 give d = 40 and f = 100 - 4000/50 =
                    ' 20. With ISKONTO "10" this becomes "10+20", which chains to 28 percent.
                    If CDec_(dt.Rows(0)("ISKONTO_TUTAR")) > 0 Then
                        Dim d As Decimal = fiyat - CDec_(dt.Rows(0)("ISKONTO_TUTAR"))
                        ' Since ISKONTO_TUTAR is positive, d > 0 also means fiyat > 0, so the
                        ' division below never divides by zero.
                        If d > 0 Then
                            Dim f As Decimal = Yuvarla15(100 - ((d * 100) / fiyat))
                            If IndirimYuzdesi(iskontoMetni) = 0 Then
                                iskontoMetni = f.ToString
                            Else
                                iskontoMetni = iskontoMetni & "+" & f.ToString
                            End If
                        End If
                    End If
                    indirimOrani = IndirimYuzdesi(iskontoMetni)
                End If
                If indirimOrani = 0 Then
                    Me.FIYAT.Text = "<size=14><b>Fiyat  <size><size=36><color=Green>" & fiyat.ToString & "</color>" & "<b></size>"
                Else
                    ' Example: price 50 at 28 percent gives 50/100*72 = 36.00, rounded to cents by
                    ' YuvarlaSatir.
                    Me.FIYAT.Text = "<size=14><b>İndirimli Fiyat  <size><size=36><color=Green>" & YuvarlaSatir(fiyat / 100 * (100 - indirimOrani)).ToString & "</color>" & "<b></size>"
                    Me.FIYAT.Text += "<br><size=12>Fiyat  <color=red>" + fiyat.ToString + "</color></size>"

                End If
            Else
                BARKODU.Text = ""
                FIYAT.Text = ""
                ADI.Text = "Ürün bulunamadı"
            End If
            BARKOD.Text = Nothing
            Timer1.Enabled = True
            Timer1.Start()
        End If
    End Sub
    ''' <summary>
    ''' Passes the stock ID, price list, current time and quantity to ISKONTO_GETIR and reads its
    ''' returned text as chained percentages.
    ''' </summary>
    Private Function IskontolarKontrol(ByVal fn As data, id As Long, fiyatid As Long, carpan As Decimal) As Decimal
        Return IndirimYuzdesi(fn.Degerver("ISKONTO_GETIR", New Hashtable From {{"BELGE_YONU", 2}, {"TARIH", Date.Now}, {"CARI", 0}, {"STOK", id}, {"FIYAT_AD", fiyatid}, {"MIKTAR", carpan}, {"LOKASYON", 0}}))
    End Function
    ''' <summary>
    ''' Any tap other than the third hides the staff column, resets ADET to 1 and restarts the
    ''' timer. The third tap stops the timer so the display stays while staff print.
    ''' </summary>
    Private Sub ADI_Click(sender As Object, e As EventArgs) Handles ADI.Click
        _clickSayisi += 1
        If _clickSayisi = 3 Then
            ANA_PANEL.ColumnStyles(1) = New ColumnStyle(SizeType.Percent, 30)
            YAZ_PANEL.Enabled = True
            _clickSayisi = 0
            Timer1.Enabled = False
            Timer1.Stop()
        Else
            ANA_PANEL.ColumnStyles(1) = New ColumnStyle(SizeType.Percent, 0)
            YAZ_PANEL.Enabled = False
            ADET.EditValue = 1
            Timer1.Enabled = True
            Timer1.Start()
        End If
    End Sub

    ''' <summary>
    ''' Digits are added as text; the ADET mask (n0, maximum 10000) decides the value.
    ''' </summary>
    Private Sub Rakam_Click(sender As Object, e As EventArgs) Handles R0.Click, R1.Click, R2.Click, R3.Click, R4.Click, R5.Click, R6.Click, R7.Click, R8.Click, R9.Click
        ADET.Text = ADET.Text & TryCast(sender, Button).Text
    End Sub

    Private Sub C_Click(sender As Object, e As EventArgs) Handles C.Click
        ADET.Text = "0"
    End Sub
    Private Sub LOGO_Click(sender As Object, e As EventArgs) Handles LOGO.Click
        If _clickKapat >= 5 Then
            Me.Close()
        End If
        _clickKapat += 1
    End Sub

    ''' <summary>
    ''' Fires once after a scan: it restores the prompt and stops itself.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        BARKODU.Text = ""
        FIYAT.Text = ""
        ADI.Text = "Ürünün fiyatını görmek için barkodunu okutunuz "
        Timer1.Enabled = False
        Timer1.Stop()
    End Sub

    Private Sub FiyatGor_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        _ini.WriteString("ANA", "FIYAT", If(FIYAT_AD.EditValue, 0).ToString)
    End Sub
    ''' <summary>
    ''' A non-numeric input, such as DBNull or an empty string, returns defaultDeger (0 unless
    ''' given).
    ''' </summary>
    Function CDec_(gelen As Object, Optional defaultDeger As Decimal = 0) As Decimal
        If IsNumeric(gelen) Then
            Return CDec(gelen)
        Else
            Return defaultDeger
        End If
    End Function
    ''' <summary>
    ''' Rounds half up at 15 decimals: it counts units of 1e-15 in double precision, adds just over
    ''' one half, takes the floor and scales back.
    ''' </summary>
    Function Yuvarla15(ByVal gelen As Decimal) As Decimal
        Return CDec(Math.Round((Math.Floor((Convert.ToDouble(gelen) / 0.000000000000001) + 0.5000001) * 0.000000000000001), 15))
    End Function
    ''' <summary>
    ''' Applies "+"-separated percentages one after another to 100 and returns the total cut. For
    ''' example, "10+20" gives 100 → 90 → 72, which is 28. Empty or "0" gives 0, and any exception
    ''' gives 0. Once the remainder is exactly 0, later terms are skipped. A negative remainder is
    ''' reduced linearly.
    ''' </summary>
    Function IndirimYuzdesi(ByVal gelen As String) As Decimal
        Dim s As Decimal
        Dim i As Decimal
        If gelen.Trim <> "" AndAlso gelen.Trim <> "0" Then
            Try
                i = 100
                Dim ss() As String = Split(gelen, "+")
                For q = 0 To UBound(ss)
                    ' Commas become dots and the text is read in the invariant culture; text
                    ' that does not parse counts as 0.
                    Dim sd As Decimal
                    Decimal.TryParse(VirgulToNokta(ss(q)), Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, sd)
                    If ss(q).Trim <> "" Then
                        If i > 0 Then
                            i = i - ((i / 100) * sd)
                        ElseIf i < 0 Then
                            i -= sd
                        End If
                    End If
                Next
            Catch ex As Exception
                i = 100
            Finally
                s = 100 - i
            End Try
        End If
        Return s
    End Function
    Function VirgulToNokta(ByVal gelen As String) As String
        Return gelen.Replace(",", ".").Trim
    End Function

    ''' <summary>
    ''' Rounds half up to cents. For example, 35.995 becomes 3599.5 + 0.5000001, which floors to
    ''' 3600 and gives 36.00. The N2 text is then converted back to Decimal.
    ''' </summary>
    Function YuvarlaSatir(ByVal gelen As Decimal) As Decimal
        Return CDec((Math.Round((Math.Floor(gelen / 0.01D + 0.5000001) * 0.01D), 2).ToString("N2")))
    End Function
End Class
