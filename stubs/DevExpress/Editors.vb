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
    ''' A label; with AllowHtmlString the markup tags of Text are not shown and &lt;br&gt; breaks the
    ''' line.
    ''' </summary>
    Public Class LabelControl
        Inherits Label

        Public Property AllowHtmlString As Boolean
        Public ReadOnly Property Appearance As New AppearanceObject

        Public Function GorunenMetin() As String
            If Not AllowHtmlString Then Return Text
            Return Regex.Replace(Text.Replace("<br>", vbCrLf), "</?(size|b|color)(=[^>]*)?>", "", RegexOptions.IgnoreCase)
        End Function

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            Dim bicim = TextFormatFlags.VerticalCenter
            If Appearance.Options.UseTextOptions Then
                If Appearance.TextOptions.WordWrap <> WordWrap.NoWrap Then bicim = bicim Or TextFormatFlags.WordBreak
                Select Case Appearance.Hizalama()
                    Case HorizontalAlignment.Center : bicim = bicim Or TextFormatFlags.HorizontalCenter
                    Case HorizontalAlignment.Right : bicim = bicim Or TextFormatFlags.Right
                End Select
            End If
            TextRenderer.DrawText(e.Graphics, GorunenMetin(), Font, ClientRectangle, ForeColor, bicim)
        End Sub
    End Class
End Namespace
