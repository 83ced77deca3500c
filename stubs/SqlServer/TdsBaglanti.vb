' Stands in for Microsoft SQL Server: one client's TDS session, carried out on a MariaDB connection
' that opens with the login's user, password and database.
Imports System.Net.Sockets
Imports System.Text.RegularExpressions

Public Class TdsBaglanti
    Private ReadOnly _istemci As TcpClient
    Private ReadOnly _akis As NetworkStream
    Private _paketBoyu As Integer = 4096
    Private _maria As MySqlConnection
    Private _topluTablo As String

    Public Sub New(istemci As TcpClient)
        _istemci = istemci
        _akis = istemci.GetStream()
    End Sub

    Public Sub Calis()
        Try
            Do
                Dim tur As Byte
                Dim veri = MesajOku(tur)
                If veri Is Nothing Then Exit Do
                Select Case tur
                    Case &H12 : Gonder(OnGirisCevabi())
                    Case &H10 : If Not Giris(veri) Then Exit Do
                    Case &H1 : Toplu(veri)
                    Case &H3 : Rpc(veri)
                    Case &H7 : TopluYukle(veri)
                    Case Else
                        Dim y As New TdsYazici
                        y.Done(&HFD, &H20, 0, 0)
                        Gonder(y)
                End Select
            Loop
        Catch ex As Exception
        Finally
            _maria?.Dispose()
            _istemci.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Reads packets up to the one marked end of message and returns their joined data, or
    ''' Nothing when the client has gone.
    ''' </summary>
    Private Function MesajOku(ByRef tur As Byte) As Byte()
        Dim veri As New List(Of Byte)
        Do
            Dim baslik = Oku(8)
            If baslik Is Nothing Then Return Nothing
            tur = baslik(0)
            Dim govde = Oku(baslik(2) * 256 + baslik(3) - 8)
            If govde Is Nothing Then Return Nothing
            veri.AddRange(govde)
            If (baslik(1) And 1) = 1 Then Return veri.ToArray
        Loop
    End Function

    Private Function Oku(n As Integer) As Byte()
        Dim b(n - 1) As Byte
        Dim alinan = 0
        While alinan < n
            Dim k = _akis.Read(b, alinan, n - alinan)
            If k = 0 Then Return Nothing
            alinan += k
        End While
        Return b
    End Function

    ''' <summary>
    ''' Sends a tabular result in packets no larger than the size the client asked for.
    ''' </summary>
    Private Sub Gonder(y As TdsYazici)
        Dim veri = y.Ver
        Dim parca = _paketBoyu - 8
        Dim i = 0
        Do
            Dim n = Math.Min(parca, veri.Length - i)
            Dim son = i + n >= veri.Length
            Dim baslik As Byte() = {4, CByte(If(son, 1, 0)), CByte((n + 8) >> 8), CByte((n + 8) And &HFF), 0, 0, 1, 0}
            _akis.Write(baslik, 0, 8)
            _akis.Write(veri, i, n)
            i += n
            If son Then Exit Do
        Loop
    End Sub

    ''' <summary>
    ''' PRELOGIN answer: version, no encryption, no instance, no MARS.
    ''' </summary>
    Private Function OnGirisCevabi() As TdsYazici
        Dim y As New TdsYazici
        Dim secenekler = {(0, 6), (1, 1), (2, 1), (3, 0), (4, 1)}
        Dim konum = secenekler.Length * 5 + 1
        For Each s In secenekler
            y.Bayt(s.Item1)
            y.Bayt(konum >> 8) : y.Bayt(konum And &HFF)
            y.Bayt(0) : y.Bayt(s.Item2)
            konum += s.Item2
        Next
        y.Bayt(&HFF)
        y.Baytlar({13, 0, 0, 0, 0, 0})
        y.Bayt(2)
        y.Bayt(0)
        y.Bayt(0)
        Return y
    End Function

    ''' <summary>
    ''' LOGIN7: the user, password and database open the MariaDB connection; a refusal is a login
    ''' error, as SQL Server gives it.
    ''' </summary>
    Private Function Giris(veri As Byte()) As Boolean
        Dim o As New TdsOkuyucu(veri)
        o.Konum = 8
        _paketBoyu = o.I32()
        Dim alan = Function(yer As Integer) As Byte()
                       o.Konum = yer
                       Dim baslangic = o.U16()
                       Dim uzunluk = o.U16()
                       o.Konum = baslangic
                       Return o.Baytlar(uzunluk * 2)
                   End Function
        Dim kullanici = Encoding.Unicode.GetString(alan(40))
        ' The protocol sends each password byte with its halves swapped and XOR A5.
        Dim sifre = Encoding.Unicode.GetString(alan(44).Select(Function(b) CByte((((b Xor &HA5) << 4) Or ((b Xor &HA5) >> 4)) And &HFF)).ToArray)
        Dim veritabani = Encoding.Unicode.GetString(alan(68))
        Dim y As New TdsYazici
        Try
            Dim cs As New MySqlConnectionStringBuilder With {.Server = "127.0.0.1", .Port = 3306, .UserID = kullanici, .Password = sifre, .Database = veritabani, .AllowUserVariables = True, .AllowLoadLocalInfile = False}
            _maria = New MySqlConnection(cs.ConnectionString)
            _maria.Open()
        Catch ex As MySqlException
            y.Hata(18456, 14, "Login failed for user '" & kullanici & "'.")
            y.Done(&HFD, 2, 0, 0)
            Gonder(y)
            Return False
        End Try
        y.EnvChange(1, veritabani, "master")
        y.HarmanlamaDegisti()
        y.EnvChange(4, _paketBoyu.ToString, _paketBoyu.ToString)
        y.LoginAck()
        y.Done(&HFD, 0, 0, 0)
        Gonder(y)
        Return True
    End Function

    ''' <summary>
    ''' SQL batch: the text runs on MariaDB as it is given.
    ''' </summary>
    Private Sub Toplu(veri As Byte())
        Dim o As New TdsOkuyucu(veri)
        o.BasliklariAtla()
        Dim sql = Encoding.Unicode.GetString(veri, o.Konum, veri.Length - o.Konum)
        Dim y As New TdsYazici
        Dim komut As New MySqlCommand(sql, _maria)
        Dim ilk = Regex.Match(sql, "^select @@trancount; SET FMTONLY ON select \* from (.+?) SET FMTONLY OFF", RegexOptions.IgnoreCase)
        If ilk.Success Then
            ' SqlBulkCopy's first batch: the transaction count, the table's columns with no rows,
            ' and a collation row for each column.
            Dim tablo = Ad(ilk.Groups(1).Value)
            komut.CommandText = "SELECT 0; SELECT * FROM " & Tirnakla(tablo) & " LIMIT 0; SELECT ORDINAL_POSITION, COLUMN_NAME, CAST(NULL AS CHAR), CAST(NULL AS CHAR) FROM information_schema.COLUMNS WHERE TABLE_SCHEMA = DATABASE() AND TABLE_NAME = @tablo ORDER BY ORDINAL_POSITION"
            komut.Parameters.AddWithValue("@tablo", tablo)
        ElseIf sql.StartsWith("insert bulk ", StringComparison.OrdinalIgnoreCase) Then
            ' The rows follow in a bulk-load message, into this table.
            _topluTablo = Ad(sql.Substring(12, sql.IndexOf(" (") - 12))
            y.Done(&HFD, 0, 0, 0)
            Gonder(y)
            Return
        End If
        Calistir(komut, y, &HFD)
        Gonder(y)
    End Sub

    ''' <summary>
    ''' RPC: the @-named parameters are matched by name to the MariaDB procedure's parameters; a
    ''' parameter that the call does not send is NULL.
    ''' </summary>
    Private Sub Rpc(veri As Byte())
        Dim o As New TdsOkuyucu(veri)
        o.BasliklariAtla()
        Dim ad = o.Metin(o.U16())
        ad = TdsBaglanti.Ad(ad)
        o.U16()
        Dim gelen As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
        While Not o.Bitti
            Dim parametre = o.Metin(o.Bayt()).TrimStart("@"c)
            o.Bayt()
            gelen(parametre) = o.TurluDeger()
        End While
        Dim y As New TdsYazici
        Dim adlar As New List(Of String)
        Using sorgu As New MySqlCommand("SELECT PARAMETER_NAME FROM information_schema.PARAMETERS WHERE SPECIFIC_SCHEMA = DATABASE() AND SPECIFIC_NAME = @ad AND PARAMETER_MODE IS NOT NULL ORDER BY ORDINAL_POSITION", _maria)
            sorgu.Parameters.AddWithValue("@ad", ad)
            Using r = sorgu.ExecuteReader()
                While r.Read()
                    adlar.Add(r.GetString(0))
                End While
            End Using
        End Using
        Dim komut As New MySqlCommand("CALL " & Tirnakla(ad) & "(" & String.Join(",", adlar.Select(Function(a, i) "@p" & i)) & ")", _maria)
        For i = 0 To adlar.Count - 1
            komut.Parameters.AddWithValue("@p" & i, If(gelen.ContainsKey(adlar(i)), gelen(adlar(i)), DBNull.Value))
        Next
        If Calistir(komut, y, &HFF) Then
            y.ReturnStatus(0)
            y.Done(&HFE, 0, &HE0, 0)
        End If
        Gonder(y)
    End Sub

    ''' <summary>
    ''' Sends every result set of the command, each closed by a DONE of the given token, then the
    ''' batch's DONE; a MariaDB error goes back as a TDS error. Returns False after an error.
    ''' </summary>
    Private Function Calistir(komut As MySqlCommand, y As TdsYazici, doneToken As Integer) As Boolean
        Try
            Using komut
                Using r = komut.ExecuteReader()
                    Do
                        If r.FieldCount > 0 Then
                            Dim sema = r.GetColumnSchema()
                            Dim kolonlar = sema.Select(Function(s) New Kolon(s.ColumnName, r.GetFieldType(s.ColumnOrdinal.Value), If(s.NumericScale, 0))).ToList
                            y.KolonBilgisi(kolonlar)
                            Dim sayi = 0
                            While r.Read()
                                Dim degerler(r.FieldCount - 1) As Object
                                r.GetValues(degerler)
                                y.Satir(kolonlar, degerler)
                                sayi += 1
                            End While
                            y.Done(doneToken, &H11, &HC1, sayi)
                        End If
                    Loop While r.NextResult()
                    If doneToken = &HFD Then y.Done(&HFD, If(r.RecordsAffected >= 0, &H10, 0), 0, Math.Max(r.RecordsAffected, 0))
                End Using
            End Using
            Return True
        Catch ex As MySqlException
            y.Hata(50000, 16, ex.Message)
            y.Done(If(doneToken = &HFD, &HFD, &HFE), 2, 0, 0)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' A name as SQL Server writes it, such as [dbo].[ETIKET], without its schema and brackets.
    ''' </summary>
    Private Shared Function Ad(ham As String) As String
        Return ham.Split("."c).Last.Trim.Trim("["c, "]"c)
    End Function

    Private Shared Function Tirnakla(ad As String) As String
        Return "`" & ad.Replace("`", "``") & "`"
    End Function

    ''' <summary>
    ''' Bulk load: the column metadata, then ROW tokens up to DONE, inserted into the table that the
    ''' "insert bulk" batch named, all in one transaction.
    ''' </summary>
    Private Sub TopluYukle(veri As Byte())
        Dim o As New TdsOkuyucu(veri)
        o.Bayt()
        Dim sayi = o.U16()
        Dim turler As New List(Of (Tur As Byte, Uzunluk As Integer, Olcek As Byte))
        Dim kolonlar As New List(Of String)
        For i = 1 To sayi
            o.I32()
            o.U16()
            turler.Add(o.TurOku())
            kolonlar.Add(Tirnakla(o.Metin(o.Bayt())))
        Next
        Dim y As New TdsYazici
        Dim satirlar = 0
        Try
            Using islem = _maria.BeginTransaction()
                Using komut As New MySqlCommand("INSERT INTO " & Tirnakla(_topluTablo) & " (" & String.Join(",", kolonlar) & ") VALUES (" & String.Join(",", kolonlar.Select(Function(k, i) "@p" & i)) & ")", _maria, islem)
                    While o.Bayt() = &HD1
                        komut.Parameters.Clear()
                        For i = 0 To sayi - 1
                            komut.Parameters.AddWithValue("@p" & i, o.Deger(turler(i)))
                        Next
                        komut.ExecuteNonQuery()
                        satirlar += 1
                    End While
                End Using
                islem.Commit()
            End Using
            y.Done(&HFD, &H10, 0, satirlar)
        Catch ex As MySqlException
            y.Hata(50000, 16, ex.Message)
            y.Done(&HFD, 2, 0, 0)
        End Try
        Gonder(y)
    End Sub
End Class
