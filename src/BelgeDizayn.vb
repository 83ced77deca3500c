''' <summary>
''' Opens a document design and carries out an action with it.
''' </summary>
Public Class BelgeDizayn
    Public Enum Aksiyon
        ''' <summary>Prints straight away on the default printer.</summary>
        YazdirDirek
    End Enum

    ''' <summary>
    ''' Carries out aksiyon with the design dizaynId for the ETIKET rows of pcId.
    ''' </summary>
    Public Sub DizaynAc(dizaynId As String, aksiyon As Aksiyon, belgeId As Long, pcId As String, cariId As String, mailKonu As String, mailMetni As String, mailGonder As Boolean)
    End Sub
End Class
