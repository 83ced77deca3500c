' Stands in for DevExpress skins: skins only change the look, so these calls do nothing.
Namespace DevExpress.UserSkins
    Public NotInheritable Class BonusSkins
        Public Shared Sub Register()
        End Sub
    End Class
End Namespace

Namespace DevExpress.Skins
    Public NotInheritable Class SkinManager
        Public Shared Sub EnableFormSkins()
        End Sub
    End Class
End Namespace
