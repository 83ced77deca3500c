' Stands in for DevExpress.XtraEditors: the form and editors, built on the WinForms controls.
Imports System.Globalization
Imports System.Text.RegularExpressions
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository

Namespace DevExpress.XtraEditors
    Public Enum ImageLocation
        MiddleCenter
    End Enum

    ''' <summary>
    ''' A form whose Appearance gives its background colour when Options.UseBackColor is set.
    ''' </summary>
    Public Class XtraForm
        Inherits Form

        Public ReadOnly Property Appearance As New AppearanceObject

        Protected Overrides Sub OnLoad(e As EventArgs)
            Appearance.Uygula(Me)
            MyBase.OnLoad(e)
        End Sub
    End Class

    Public Class TextEdit
        Inherits TextBox

        Public ReadOnly Property Properties As RepositoryItemTextEdit

        Public Sub New()
            Properties = New RepositoryItemTextEdit(Me)
        End Sub
    End Class

    ''' <summary>
    ''' A number editor: EditValue is a Decimal shown through the n0 mask. Text that is no whole
    ''' number, or that is above Properties.MaxValue, is refused and the last value stays.
    ''' </summary>
    Public Class SpinEdit
        Inherits TextEdit

        Private _editValue As Decimal
        Private _yaziliyor As Boolean
        Public Shadows ReadOnly Property Properties As RepositoryItemSpinEdit

        Public Sub New()
            Properties = New RepositoryItemSpinEdit(Me)
        End Sub

        Public Property EditValue As Object
            Get
                Return _editValue
            End Get
            Set(value As Object)
                _editValue = CDec(value)
                _yaziliyor = True
                Text = _editValue.ToString("n0")
                SelectionStart = TextLength
                _yaziliyor = False
            End Set
        End Property

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            If Not _yaziliyor Then
                Dim deger As Decimal
                If Decimal.TryParse(Text, NumberStyles.AllowThousands, CultureInfo.CurrentCulture, deger) AndAlso (Properties.MaxValue = 0 OrElse deger <= Properties.MaxValue) Then
                    EditValue = deger
                Else
                    EditValue = _editValue
                End If
            End If
            MyBase.OnTextChanged(e)
        End Sub
    End Class

    ''' <summary>
    ''' A lookup: it shows the DisplayMember text of the row whose ValueMember equals EditValue, or
    ''' NullText when no row does, and its list sets EditValue to the chosen row's value.
    ''' </summary>
    Public Class LookUpEdit
        Inherits ComboBox

        Private _editValue As Object
        Public ReadOnly Property Properties As RepositoryItemLookUpEdit

        Public Sub New()
            Properties = New RepositoryItemLookUpEdit(Me)
        End Sub

        Public Property EditValue As Object
            Get
                Return _editValue
            End Get
            Set(value As Object)
                _editValue = value
                Goster()
            End Set
        End Property

        Public Sub Goster()
            Dim i = SatirBul(_editValue)
            Text = If(i < 0 OrElse Properties.DisplayMember = "", Properties.NullText, Properties.Satirlar()(i)(Properties.DisplayMember).ToString)
        End Sub

        ''' <summary>
        ''' The index of the row whose value equals deger, numbers compared by value whatever their
        ''' type, or -1.
        ''' </summary>
        Private Function SatirBul(deger As Object) As Integer
            If deger Is Nothing OrElse Properties.ValueMember = "" Then Return -1
            Dim satirlar = Properties.Satirlar()
            For i = 0 To satirlar.Count - 1
                Dim v = satirlar(i)(Properties.ValueMember)
                If If(IsNumeric(v) AndAlso IsNumeric(deger), CDec(v) = CDec(deger), Equals(v, deger)) Then Return i
            Next
            Return -1
        End Function

        ''' <summary>
        ''' Lists each row by its visible columns before the list can open.
        ''' </summary>
        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            Items.Clear()
            Dim gorunen = Properties.Columns.FindAll(Function(k) k.Visible)
            For Each satir As DataRow In Properties.Satirlar()
                Items.Add(String.Join(" ", gorunen.ConvertAll(Function(k) satir(k.FieldName).ToString)))
            Next
            MyBase.OnMouseDown(e)
        End Sub

        Protected Overrides Sub OnSelectionChangeCommitted(e As EventArgs)
            If SelectedIndex >= 0 Then EditValue = Properties.Satirlar()(SelectedIndex)(Properties.ValueMember)
            MyBase.OnSelectionChangeCommitted(e)
        End Sub

        Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
            e.Handled = True
        End Sub
    End Class

    ''' <summary>
    ''' A label; with AllowHtmlString it draws the markup of Text: &lt;size=N&gt; sets the size in points
    ''' until &lt;size&gt; or &lt;/size&gt; goes back to the size before, &lt;b&gt; and &lt;/b&gt; turn bold on
    ''' and off, &lt;color=NAME&gt; draws in that colour until &lt;/color&gt; and &lt;br&gt; starts a new line.
    ''' </summary>
    Public Class LabelControl
        Inherits Label

        Public Property AllowHtmlString As Boolean
        Public ReadOnly Property Appearance As New AppearanceObject

        ''' <summary>
        ''' A piece of one line, drawn in one font and colour, with its measured width and height above
        ''' the baseline.
        ''' </summary>
        Private Class Parca
            Public Metin As String
            Public Yazi As Font
            Public Renk As Color
            Public Genislik As Single
            Public Ust As Single
        End Class

        ''' <summary>
        ''' The lines of Text as pieces, each in the size, weight and colour that its tags set; the
        ''' label's own font gives the family, and the size where no &lt;size=N&gt; is in force.
        ''' </summary>
        Private Function Parcalar() As List(Of List(Of Parca))
            Dim satirlar As New List(Of List(Of Parca)) From {New List(Of Parca)}
            Dim boyutlar As New Stack(Of Single), renkler As New Stack(Of Color)
            Dim boyut = Font.SizeInPoints, kalin = False, renk = ForeColor, sonraki = 0
            For Each etiket As Match In Regex.Matches(Text & "<br>", "<(/?)(size|b|color|br)(?:=([^>]*))?>", RegexOptions.IgnoreCase)
                If etiket.Index > sonraki Then
                    Dim yazi As New Font(Font.FontFamily, boyut, If(kalin, FontStyle.Bold, FontStyle.Regular), GraphicsUnit.Point)
                    satirlar(satirlar.Count - 1).Add(New Parca With {.Metin = Text.Substring(sonraki, etiket.Index - sonraki), .Yazi = yazi, .Renk = renk})
                End If
                sonraki = etiket.Index + etiket.Length
                Dim kapanis = etiket.Groups(1).Value = "/"
                Select Case etiket.Groups(2).Value.ToLowerInvariant
                    Case "size"
                        If Not kapanis AndAlso etiket.Groups(3).Success Then
                            boyutlar.Push(boyut)
                            boyut = Single.Parse(etiket.Groups(3).Value, CultureInfo.InvariantCulture)
                        ElseIf boyutlar.Count > 0 Then
                            boyut = boyutlar.Pop()
                        End If
                    Case "b"
                        kalin = Not kapanis
                    Case "color"
                        If Not kapanis Then
                            renkler.Push(renk)
                            renk = Color.FromName(etiket.Groups(3).Value)
                        ElseIf renkler.Count > 0 Then
                            renk = renkler.Pop()
                        End If
                    Case "br"
                        satirlar.Add(New List(Of Parca))
                End Select
            Next
            satirlar.RemoveAt(satirlar.Count - 1)
            Return satirlar
        End Function

        ''' <summary>
        ''' Draws Text, or with AllowHtmlString its lines of pieces side by side on one baseline; the
        ''' lines are aligned as Appearance.TextOptions says and the block is centred vertically.
        ''' </summary>
        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            Dim hizalama = If(Appearance.Options.UseTextOptions, Appearance.Hizalama(), HorizontalAlignment.Left)
            If Not AllowHtmlString Then
                Dim bicim = TextFormatFlags.VerticalCenter
                If Appearance.Options.UseTextOptions AndAlso Appearance.TextOptions.WordWrap <> WordWrap.NoWrap Then bicim = bicim Or TextFormatFlags.WordBreak
                Select Case hizalama
                    Case HorizontalAlignment.Center : bicim = bicim Or TextFormatFlags.HorizontalCenter
                    Case HorizontalAlignment.Right : bicim = bicim Or TextFormatFlags.Right
                End Select
                TextRenderer.DrawText(e.Graphics, Text, Font, ClientRectangle, ForeColor, bicim)
                Return
            End If
            Dim bicimsiz = CType(StringFormat.GenericTypographic.Clone(), StringFormat)
            bicimsiz.FormatFlags = bicimsiz.FormatFlags Or StringFormatFlags.MeasureTrailingSpaces
            Dim satirlar = Parcalar()
            Dim genislikler As New List(Of Single), ustler As New List(Of Single), yukseklikler As New List(Of Single)
            For Each satir In satirlar
                Dim genislik = 0.0F, enUst = 0.0F, enAlt = If(satir.Count = 0, Font.GetHeight(e.Graphics), 0.0F)
                For Each parca In satir
                    Dim aile = parca.Yazi.FontFamily, yukseklik = parca.Yazi.GetHeight(e.Graphics)
                    parca.Genislik = e.Graphics.MeasureString(parca.Metin, parca.Yazi, PointF.Empty, bicimsiz).Width
                    parca.Ust = yukseklik * aile.GetCellAscent(parca.Yazi.Style) / aile.GetLineSpacing(parca.Yazi.Style)
                    genislik += parca.Genislik
                    enUst = Math.Max(enUst, parca.Ust)
                    enAlt = Math.Max(enAlt, yukseklik - parca.Ust)
                Next
                genislikler.Add(genislik)
                ustler.Add(enUst)
                yukseklikler.Add(enUst + enAlt)
            Next
            Dim y = (ClientSize.Height - yukseklikler.Sum()) / 2
            For i = 0 To satirlar.Count - 1
                Dim x = 0.0F
                Select Case hizalama
                    Case HorizontalAlignment.Center : x = (ClientSize.Width - genislikler(i)) / 2
                    Case HorizontalAlignment.Right : x = ClientSize.Width - genislikler(i)
                End Select
                For Each parca In satirlar(i)
                    Using firca As New SolidBrush(parca.Renk)
                        e.Graphics.DrawString(parca.Metin, parca.Yazi, firca, x, y + ustler(i) - parca.Ust, bicimsiz)
                    End Using
                    x += parca.Genislik
                    parca.Yazi.Dispose()
                Next
                y += yukseklikler(i)
            Next
        End Sub
    End Class
End Namespace
