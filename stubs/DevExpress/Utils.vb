' Stands in for DevExpress.Utils: appearance settings that the editors apply to themselves.
Namespace DevExpress.Utils
    Public Enum FormatType
        None
        Numeric
    End Enum

    Public Enum HorzAlignment
        [Default]
        Near
        Center
        Far
    End Enum

    Public Enum WordWrap
        [Default]
        NoWrap
    End Enum

    Public Class AppearanceOptions
        Public Property UseFont As Boolean
        Public Property UseForeColor As Boolean
        Public Property UseBackColor As Boolean
        Public Property UseTextOptions As Boolean
    End Class

    Public Class TextOptions
        Public Property HAlignment As HorzAlignment
        Public Property WordWrap As WordWrap
    End Class

    Public Class AppearanceObject
        ''' <summary>
        ''' Setting Font, ForeColor or BackColor in this stub leaves the matching Use option as it
        ''' was, unlike DevExpress, which turns it on; Uygula applies each value only while its
        ''' option is set.
        ''' </summary>
        Public Property Font As Font
        Public Property ForeColor As Color
        Public Property BackColor As Color
        Public ReadOnly Property Options As New AppearanceOptions
        Public ReadOnly Property TextOptions As New TextOptions

        ''' <summary>
        ''' Gives the control the font, colours and alignment whose Use options are set.
        ''' </summary>
        Public Sub Uygula(kontrol As Control)
            If Options.UseFont AndAlso Font IsNot Nothing Then kontrol.Font = Font
            If Options.UseForeColor Then kontrol.ForeColor = ForeColor
            If Options.UseBackColor Then kontrol.BackColor = BackColor
            If Options.UseTextOptions AndAlso TypeOf kontrol Is TextBox Then
                CType(kontrol, TextBox).TextAlign = Hizalama()
            End If
        End Sub

        Public Function Hizalama() As HorizontalAlignment
            Select Case TextOptions.HAlignment
                Case HorzAlignment.Center : Return HorizontalAlignment.Center
                Case HorzAlignment.Far : Return HorizontalAlignment.Right
                Case Else : Return HorizontalAlignment.Left
            End Select
        End Function
    End Class

    Public Class SerializableAppearanceObject
        Inherits AppearanceObject
    End Class

    Public Class KeyShortcut
        Public ReadOnly Property Key As Keys

        Public Sub New(key As Keys)
            Me.Key = key
        End Sub
    End Class
End Namespace
