Imports System.Drawing.Printing

''' <summary>
''' Opens a document design from the DIZAYN table and carries out an action with it.
''' </summary>
Public Class BelgeDizayn
    Public Enum Aksiyon
        ''' <summary>Prints straight away on the default printer.</summary>
        YazdirDirek
    End Enum

    Private _dizayn As DataRow
    Private _etiketler As DataTable
    Private _sira As Integer

    ''' <summary>
    ''' YazdirDirek prints the ETIKET rows of pcId on the default printer, one label a row, laid out
    ''' by the design dizaynId: SUTUN labels across and SATIR down a page, landscape when YATAY is
    ''' set. Rows that don't fit a page go on to further pages. The mail arguments are for actions
    ''' that send mail; this one sends none.
    ''' </summary>
    Public Sub DizaynAc(dizaynId As String, aksiyon As Aksiyon, belgeId As Long, pcId As String, cariId As String, mailKonu As String, mailMetni As String, mailGonder As Boolean)
        Dim fn As New data
        Dim dt As DataTable = fn.DT_data("DIZAYN_GETIR", New Hashtable From {{"ID", CInt(dizaynId)}})
        If dt.Rows.Count = 0 Then Exit Sub
        _dizayn = dt.Rows(0)
        _etiketler = fn.DT_data("ETIKET_GETIR", New Hashtable From {{"PC_ID", CInt(pcId)}})
        If _etiketler.Rows.Count = 0 Then Exit Sub
        _sira = 0
        Using belge As New PrintDocument
            belge.DocumentName = _dizayn("AD").ToString
            belge.DefaultPageSettings.Landscape = CBool(_dizayn("YATAY"))
            AddHandler belge.PrintPage, AddressOf SayfaBas
            belge.Print()
        End Using
    End Sub

    ''' <summary>
    ''' Draws the next labels of a page, each framed in its cell with the name, price and barcode.
    ''' </summary>
    Private Sub SayfaBas(sender As Object, e As PrintPageEventArgs)
        Dim sutun = CInt(_dizayn("SUTUN"))
        Dim satir = CInt(_dizayn("SATIR"))
        ' Drawing is in points, so shapes and text share one scale; the margins are in hundredths
        ' of an inch.
        e.Graphics.PageUnit = GraphicsUnit.Point
        Dim alan As New RectangleF(e.MarginBounds.X * 0.72F, e.MarginBounds.Y * 0.72F, e.MarginBounds.Width * 0.72F, e.MarginBounds.Height * 0.72F)
        Dim genislik = alan.Width / sutun
        Dim yukseklik = alan.Height / satir
        Dim olcu = Math.Min(genislik / 2, yukseklik)
        Dim ortala As New StringFormat With {.Alignment = StringAlignment.Center, .LineAlignment = StringAlignment.Center}
        Using adYazi As New Font(FontFamily.GenericSansSerif, olcu / 8, FontStyle.Bold, GraphicsUnit.Point),
              fiyatYazi As New Font(FontFamily.GenericSansSerif, olcu / 4, FontStyle.Bold, GraphicsUnit.Point),
              barkodYazi As New Font(FontFamily.GenericSansSerif, olcu / 12, FontStyle.Regular, GraphicsUnit.Point)
            For i = 0 To sutun * satir - 1
                If _sira >= _etiketler.Rows.Count Then Exit For
                Dim etiket = _etiketler.Rows(_sira)
                Dim x = alan.Left + (i Mod sutun) * genislik
                Dim y = alan.Top + (i \ sutun) * yukseklik
                e.Graphics.DrawRectangle(Pens.Black, x, y, genislik, yukseklik)
                e.Graphics.DrawString(etiket("AD").ToString, adYazi, Brushes.Black, New RectangleF(x, y, genislik, yukseklik * 0.35F), ortala)
                e.Graphics.DrawString(etiket("FIYAT").ToString, fiyatYazi, Brushes.Black, New RectangleF(x, y + yukseklik * 0.35F, genislik, yukseklik * 0.4F), ortala)
                e.Graphics.DrawString(etiket("BARKOD").ToString, barkodYazi, Brushes.Black, New RectangleF(x, y + yukseklik * 0.75F, genislik, yukseklik * 0.25F), ortala)
                _sira += 1
            Next
        End Using
        e.HasMorePages = _sira < _etiketler.Rows.Count
    End Sub
End Class
