' Stands in for DevExpress.XtraEditors.Controls: editor buttons and lookup columns.
Imports DevExpress.Utils

Namespace DevExpress.XtraEditors.Controls
    Public Enum BorderStyles
        [Default]
        NoBorder
        Flat
        UltraFlat
    End Enum

    Public Enum ButtonPredefines
        Combo
    End Enum

    ''' <summary>
    ''' A button of an editor; it only changes the look, so it keeps its kind alone.
    ''' </summary>
    Public Class EditorButton
        Public Property Kind As ButtonPredefines

        Public Sub New(kind As ButtonPredefines)
            Me.Kind = kind
        End Sub

        Public Sub New(kind As ButtonPredefines, caption As String, width As Integer, enabled As Boolean, visible As Boolean, isLeft As Boolean, imageLocation As ImageLocation, image As Image, shortcut As KeyShortcut, appearance As AppearanceObject, toolTip As String, tag As Object, superTip As Object, enableImageTransparency As Boolean)
            Me.New(kind)
        End Sub
    End Class

    ''' <summary>
    ''' A column of a lookup's list: the field it shows and whether it is shown.
    ''' </summary>
    Public Class LookUpColumnInfo
        Public Property FieldName As String
        Public Property Caption As String
        Public Property Width As Integer
        Public Property Visible As Boolean

        Public Sub New(fieldName As String, caption As String, width As Integer, formatType As FormatType, formatString As String, visible As Boolean, alignment As HorzAlignment)
            Me.FieldName = fieldName
            Me.Caption = caption
            Me.Width = width
            Me.Visible = visible
        End Sub
    End Class
End Namespace
