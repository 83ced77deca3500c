Namespace My
    ''' <summary>
    ''' Starts the program with the kiosk form as its main form.
    ''' </summary>
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.fiyatGor.FiyatGor
        End Sub
    End Class
End Namespace
