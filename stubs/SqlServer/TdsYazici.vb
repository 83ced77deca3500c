' Stands in for Microsoft SQL Server: writes the TDS 7.4 tokens that the server sends to its client.
''' <summary>
''' A column of a result: its name, the .NET type that decides its TDS type, and the scale of a
''' decimal.
''' </summary>
Public Class Kolon
    Public Ad As String
    Public Tur As Type
    Public Olcek As Byte

    ''' <summary>
    ''' The type SQL Server would give: smaller integers become Int32, unsigned ones Int64, floats
    ''' Double, and anything that is not a number, bit or date travels as text.
    ''' </summary>
    Public Sub New(ad As String, tur As Type, olcek As Integer)
        Me.Ad = ad
        Me.Olcek = CByte(Math.Min(Math.Max(olcek, 0), 38))
        Select Case tur
            Case GetType(Int16), GetType(UInt16), GetType(Byte), GetType(SByte), GetType(Int32) : Me.Tur = GetType(Int32)
            Case GetType(UInt32), GetType(Int64), GetType(UInt64) : Me.Tur = GetType(Int64)
            Case GetType(Single), GetType(Double) : Me.Tur = GetType(Double)
            Case GetType(Decimal), GetType(Boolean), GetType(DateTime) : Me.Tur = tur
            Case Else : Me.Tur = GetType(String)
        End Select
    End Sub
End Class

''' <summary>
''' Collects the bytes of a TDS message, little-endian as the protocol wants them.
''' </summary>
Public Class TdsYazici
    ''' <summary>SQL_Latin1_General_CP1_CI_AS.</summary>
    Public Shared ReadOnly Harmanlama As Byte() = {&H9, &H4, &HD0, &H0, &H34}
    Private ReadOnly _akis As New MemoryStream
    Private ReadOnly _w As New BinaryWriter(_akis)

    Public Sub Bayt(b As Integer)
        _w.Write(CByte(b))
    End Sub

    Public Sub U16(v As Integer)
        _w.Write(CUShort(v))
    End Sub

    Public Sub I32(v As Integer)
        _w.Write(v)
    End Sub

    Public Sub I64(v As Long)
        _w.Write(v)
    End Sub

    Public Sub Baytlar(b As Byte())
        _w.Write(b)
    End Sub

    Public Sub BVarchar(s As String)
        Bayt(s.Length)
        Baytlar(Encoding.Unicode.GetBytes(s))
    End Sub

    Public Sub UsVarchar(s As String)
        U16(s.Length)
        Baytlar(Encoding.Unicode.GetBytes(s))
    End Sub

    Public Function Ver() As Byte()
        _w.Flush()
        Return _akis.ToArray
    End Function

    ''' <summary>
    ''' A token whose body starts with its two-byte length.
    ''' </summary>
    Private Sub UzunluklaToken(token As Integer, govde As TdsYazici)
        Dim b = govde.Ver
        Bayt(token)
        U16(b.Length)
        Baytlar(b)
    End Sub

    Public Sub EnvChange(tur As Integer, yeni As String, eski As String)
        Dim g As New TdsYazici
        g.Bayt(tur)
        g.BVarchar(yeni)
        g.BVarchar(eski)
        UzunluklaToken(&HE3, g)
    End Sub

    Public Sub HarmanlamaDegisti()
        Dim g As New TdsYazici
        g.Bayt(7)
        g.Bayt(Harmanlama.Length)
        g.Baytlar(Harmanlama)
        g.Bayt(0)
        UzunluklaToken(&HE3, g)
    End Sub

    Public Sub LoginAck()
        Dim g As New TdsYazici
        g.Bayt(1)
        g.Baytlar({&H74, 0, 0, 4})
        g.BVarchar("Microsoft SQL Server")
        g.Baytlar({13, 0, 0, 0})
        UzunluklaToken(&HAD, g)
    End Sub

    Public Sub Hata(numara As Integer, sinif As Integer, mesaj As String)
        Dim g As New TdsYazici
        g.I32(numara)
        g.Bayt(1)
        g.Bayt(sinif)
        g.UsVarchar(mesaj)
        g.BVarchar("SqlServer")
        g.BVarchar("")
        g.I32(1)
        UzunluklaToken(&HAA, g)
    End Sub

    ''' <summary>
    ''' DONE (FD), DONEPROC (FE) or DONEINPROC (FF); durum 1 more results, 2 error, 16 count valid.
    ''' </summary>
    Public Sub Done(token As Integer, durum As Integer, komut As Integer, sayi As Long)
        Bayt(token)
        U16(durum)
        U16(komut)
        I64(sayi)
    End Sub

    Public Sub ReturnStatus(deger As Integer)
        Bayt(&H79)
        I32(deger)
    End Sub

    Public Sub KolonBilgisi(kolonlar As List(Of Kolon))
        Bayt(&H81)
        U16(kolonlar.Count)
        For Each k In kolonlar
            I32(0)
            U16(1)
            TurBilgisi(k)
            BVarchar(k.Ad)
        Next
    End Sub

    Public Sub TurBilgisi(k As Kolon)
        Select Case k.Tur
            Case GetType(Int32) : Bayt(&H26) : Bayt(4)
            Case GetType(Int64) : Bayt(&H26) : Bayt(8)
            Case GetType(Boolean) : Bayt(&H68) : Bayt(1)
            Case GetType(Double) : Bayt(&H6D) : Bayt(8)
            Case GetType(Decimal) : Bayt(&H6A) : Bayt(17) : Bayt(38) : Bayt(k.Olcek)
            Case GetType(DateTime) : Bayt(&H6F) : Bayt(8)
            Case Else : Bayt(&HE7) : U16(&HFFFF) : Baytlar(Harmanlama)
        End Select
    End Sub

    Public Sub Satir(kolonlar As List(Of Kolon), degerler As Object())
        Bayt(&HD1)
        For i = 0 To kolonlar.Count - 1
            Deger(kolonlar(i), degerler(i))
        Next
    End Sub

    ''' <summary>
    ''' One value in the form of its column's type; text goes in PLP chunks as nvarchar(max).
    ''' </summary>
    Public Sub Deger(k As Kolon, v As Object)
        If v Is Nothing OrElse TypeOf v Is DBNull Then
            If k.Tur Is GetType(String) Then I64(-1) Else Bayt(0)
            Return
        End If
        Select Case k.Tur
            Case GetType(Int32) : Bayt(4) : I32(Convert.ToInt32(v))
            Case GetType(Int64) : Bayt(8) : I64(Convert.ToInt64(v))
            Case GetType(Boolean) : Bayt(1) : Bayt(If(Convert.ToBoolean(v), 1, 0))
            Case GetType(Double) : Bayt(8) : _w.Write(Convert.ToDouble(v))
            Case GetType(Decimal)
                Dim d = Decimal.Round(Convert.ToDecimal(v), k.Olcek)
                Dim m = Math.Abs(d)
                For n = 1 To k.Olcek
                    m *= 10D
                Next
                Dim bitler = Decimal.GetBits(Decimal.Truncate(m))
                Bayt(17)
                Bayt(If(d < 0, 0, 1))
                I32(bitler(0)) : I32(bitler(1)) : I32(bitler(2)) : I32(0)
            Case GetType(DateTime)
                Dim t = Convert.ToDateTime(v)
                Bayt(8)
                I32((t.Date - New DateTime(1900, 1, 1)).Days)
                I32(CInt(Math.Round(t.TimeOfDay.TotalMilliseconds * 0.3)))
            Case Else
                Dim b = Encoding.Unicode.GetBytes(Convert.ToString(v, Globalization.CultureInfo.InvariantCulture))
                I64(b.Length)
                If b.Length > 0 Then I32(b.Length) : Baytlar(b)
                I32(0)
        End Select
    End Sub
End Class
