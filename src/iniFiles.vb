''' <summary>
''' A plain INI file in the program folder: "[SECTION]" lines start a section and "KEY=VALUE" lines
''' hold its values.
''' </summary>
Public Class iniFiles
    Private ReadOnly _dosya As String

    Sub New(dosyaAdi As String)
        _dosya = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, dosyaAdi)
    End Sub

    ''' <summary>
    ''' Returns the value of key in section, or varsayilan when the file, the section or the key is
    ''' missing.
    ''' </summary>
    Function GetString(bolum As String, anahtar As String, varsayilan As String) As String
        Dim satirlar = Oku()
        Dim i = AnahtarSatiri(satirlar, bolum, anahtar)
        If i < 0 Then Return varsayilan
        Return satirlar(i).Substring(satirlar(i).IndexOf("="c) + 1).Trim
    End Function

    ''' <summary>
    ''' Sets key in section to deger, adding the section or the key when missing; every other line
    ''' stays as it was.
    ''' </summary>
    Sub WriteString(bolum As String, anahtar As String, deger As String)
        Dim satirlar = Oku()
        Dim satir = anahtar & "=" & deger
        Dim i = AnahtarSatiri(satirlar, bolum, anahtar)
        If i >= 0 Then
            satirlar(i) = satir
        Else
            Dim b = satirlar.FindIndex(Function(s) s.Trim.Equals("[" & bolum & "]", StringComparison.OrdinalIgnoreCase))
            If b < 0 Then
                satirlar.Add("[" & bolum & "]")
                satirlar.Add(satir)
            Else
                ' The new key goes after the section's last line, before the next section.
                Dim son = b + 1
                While son < satirlar.Count AndAlso Not satirlar(son).Trim.StartsWith("[")
                    son += 1
                End While
                satirlar.Insert(son, satir)
            End If
        End If
        IO.File.WriteAllLines(_dosya, satirlar)
    End Sub

    Private Function Oku() As List(Of String)
        If Not IO.File.Exists(_dosya) Then Return New List(Of String)
        Return IO.File.ReadAllLines(_dosya).ToList
    End Function

    ''' <summary>
    ''' The index of the line holding key inside section, or -1.
    ''' </summary>
    Private Function AnahtarSatiri(satirlar As List(Of String), bolum As String, anahtar As String) As Integer
        Dim icinde As Boolean
        For i = 0 To satirlar.Count - 1
            Dim s = satirlar(i).Trim
            If s.StartsWith("[") AndAlso s.EndsWith("]") Then
                icinde = s.Substring(1, s.Length - 2).Trim.Equals(bolum, StringComparison.OrdinalIgnoreCase)
            ElseIf icinde AndAlso s.Contains("=") AndAlso s.Substring(0, s.IndexOf("="c)).Trim.Equals(anahtar, StringComparison.OrdinalIgnoreCase) Then
                Return i
            End If
        Next
        Return -1
    End Function
End Class
