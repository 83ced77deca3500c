' Stands in for DevExpress.XtraEditors.Repository: the Properties objects of the editors.
Imports System.ComponentModel
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls

Namespace DevExpress.XtraEditors.Repository
    Public Class MaskProperties
        Public Property BeepOnError As Boolean
        Public Property EditMask As String = ""
    End Class

    ''' <summary>
    ''' The settings of a text editor; EndInit hands the appearance to the editor.
    ''' </summary>
    Public Class RepositoryItemTextEdit
        Implements ISupportInitialize

        Protected ReadOnly Sahibi As Control
        Public ReadOnly Property Appearance As New AppearanceObject
        Public Property BorderStyle As BorderStyles
        Public Property NullText As String = ""
        Public Property NullValuePrompt As String = ""
        Public Property NullValuePromptShowForEmptyValue As Boolean
        Public ReadOnly Property Mask As New MaskProperties

        Public Sub New(sahibi As Control)
            Me.Sahibi = sahibi
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Overridable Sub EndInit() Implements ISupportInitialize.EndInit
            Appearance.Uygula(Sahibi)
            If TypeOf Sahibi Is TextBox Then
                CType(Sahibi, TextBox).BorderStyle = If(BorderStyle = BorderStyles.NoBorder, Windows.Forms.BorderStyle.None, Windows.Forms.BorderStyle.FixedSingle)
            End If
        End Sub
    End Class

    Public Class RepositoryItemButtonEdit
        Inherits RepositoryItemTextEdit

        Public ReadOnly Property Buttons As New List(Of EditorButton)
        Public Property ButtonsStyle As BorderStyles

        Public Sub New(sahibi As Control)
            MyBase.New(sahibi)
        End Sub
    End Class

    Public Class RepositoryItemSpinEdit
        Inherits RepositoryItemButtonEdit

        ''' <summary>
        ''' The largest value the editor takes; 0 sets no limit.
        ''' </summary>
        Public Property MaxValue As Decimal

        Public Sub New(sahibi As Control)
            MyBase.New(sahibi)
        End Sub
    End Class

    ''' <summary>
    ''' The rows of a lookup: DataSource's ValueMember field is the value and DisplayMember the
    ''' shown text. Changing any of them shows the editor's value anew.
    ''' </summary>
    Public Class RepositoryItemLookUpEdit
        Inherits RepositoryItemButtonEdit

        Private _dataSource As Object
        Private _displayMember As String = ""
        Private _valueMember As String = ""
        Public ReadOnly Property AppearanceDropDown As New AppearanceObject
        Public ReadOnly Property Columns As New List(Of LookUpColumnInfo)

        Public Sub New(sahibi As LookUpEdit)
            MyBase.New(sahibi)
        End Sub

        Public Property DataSource As Object
            Get
                Return _dataSource
            End Get
            Set(value As Object)
                _dataSource = value
                CType(Sahibi, LookUpEdit).Goster()
            End Set
        End Property

        Public Property DisplayMember As String
            Get
                Return _displayMember
            End Get
            Set(value As String)
                _displayMember = value
                CType(Sahibi, LookUpEdit).Goster()
            End Set
        End Property

        Public Property ValueMember As String
            Get
                Return _valueMember
            End Get
            Set(value As String)
                _valueMember = value
                CType(Sahibi, LookUpEdit).Goster()
            End Set
        End Property

        ''' <summary>
        ''' The rows of DataSource when it is a DataTable, else none.
        ''' </summary>
        Public Function Satirlar() As DataRowCollection
            Dim tablo = TryCast(_dataSource, DataTable)
            Return If(tablo Is Nothing, New DataTable().Rows, tablo.Rows)
        End Function
    End Class
End Namespace
