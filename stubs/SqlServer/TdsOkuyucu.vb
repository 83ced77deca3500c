' Stands in for Microsoft SQL Server: reads what the client sends in a TDS message.
Public Class TdsOkuyucu
    ''' <summary>
    ''' Only the low 12 bytes of the magnitude reach the Decimal constructor, so a 17-byte numeric
    ''' value larger than Decimal's range is not read as SQL Server would read it.
    ''' </summary>
    Private ReadOnly _b As Byte()
    Public Konum As Integer

    Public Sub New(b As Byte())
        _b = b
    End Sub

    Public ReadOnly Property Bitti As Boolean
        Get
            Return Konum >= _b.Length
        End Get
    End Property

    Public Function Bayt() As Byte
        Konum += 1
        Return _b(Konum - 1)
    End Function

    Public Function U16() As Integer
        Konum += 2
        Return BitConverter.ToUInt16(_b, Konum - 2)
    End Function

    Public Function I32() As Integer
        Konum += 4
        Return BitConverter.ToInt32(_b, Konum - 4)
    End Function

    Public Function I64() As Long
        Konum += 8
        Return BitConverter.ToInt64(_b, Konum - 8)
    End Function

    Public Function Baytlar(n As Integer) As Byte()
        Konum += n
        Return _b.Skip(Konum - n).Take(n).ToArray
    End Function

    Public Function Metin(karakter As Integer) As String
        Return Encoding.Unicode.GetString(Baytlar(karakter * 2))
    End Function

    ''' <summary>
    ''' Skips ALL_HEADERS, which starts with its own total length.
    ''' </summary>
    Public Sub BasliklariAtla()
        Konum += BitConverter.ToInt32(_b, Konum)
    End Sub

    ''' <summary>
    ''' Reads a TYPE_INFO and then a value of that type, as an RPC parameter carries it.
    ''' </summary>
    Public Function TurluDeger() As Object
        Return Deger(TurOku())
    End Function

    ''' <summary>
    ''' Reads a TYPE_INFO: the type, its length and the scale of a decimal.
    ''' </summary>
    Public Function TurOku() As (Tur As Byte, Uzunluk As Integer, Olcek As Byte)
        Dim tur = Bayt()
        Select Case tur
            Case &H26, &H68, &H6D, &H6F
                Return (tur, Bayt(), 0)
            Case &H6A, &H6C
                Dim uzunluk = Bayt()
                Bayt()
                Return (tur, uzunluk, Bayt())
            Case &HE7
                Dim uzunluk = U16()
                Baytlar(5)
                Return (tur, uzunluk, 0)
            ' Only intn, bitn, floatn, datetimen, decimal/numeric and nvarchar parameters are
            ' read. SQL Server accepts many other TDS types, which this stub rejects with
            ' NotSupportedException.
            Case Else
                Throw New NotSupportedException("TDS type " & tur.ToString("X2") & " is not supported.")
        End Select
    End Function

    ''' <summary>
    ''' Reads one value of the type that TurOku read.
    ''' </summary>
    Public Function Deger(t As (Tur As Byte, Uzunluk As Integer, Olcek As Byte)) As Object
        Select Case t.Tur
            Case &H6A, &H6C
                Dim n = Bayt()
                If n = 0 Then Return DBNull.Value
                Dim isaret = Bayt()
                Dim m = Baytlar(n - 1).Concat(New Byte(15) {}).ToArray
                Return New Decimal(BitConverter.ToInt32(m, 0), BitConverter.ToInt32(m, 4), BitConverter.ToInt32(m, 8), isaret = 0, t.Olcek)
            Case &HE7
                Dim b As Byte()
                If t.Uzunluk = &HFFFF Then
                    If I64() = -1 Then Return DBNull.Value
                    Dim parcalar As New List(Of Byte)
                    Do
                        Dim n = I32()
                        If n = 0 Then Exit Do
                        parcalar.AddRange(Baytlar(n))
                    Loop
                    b = parcalar.ToArray
                Else
                    Dim n = U16()
                    If n = &HFFFF Then Return DBNull.Value
                    b = Baytlar(n)
                End If
                Return Encoding.Unicode.GetString(b)
            Case Else
                Dim n = Bayt()
                If n = 0 Then Return DBNull.Value
                Dim b = Baytlar(n)
                Select Case t.Tur
                    Case &H68 : Return b(0) <> 0
                    Case &H6D : Return BitConverter.ToDouble(b, 0)
                    Case &H6F : Return New DateTime(1900, 1, 1).AddDays(BitConverter.ToInt32(b, 0)).AddMilliseconds(Math.Round(BitConverter.ToUInt32(b, 4) / 0.3))
                    Case Else
                        If n = 4 Then Return BitConverter.ToInt32(b, 0)
                        Return BitConverter.ToInt64(b, 0)
                End Select
        End Select
    End Function
End Class
