Imports System.Reflection

' WinForms under Mono wants one thread, so the tests run one after another.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Builds the kiosk form as the program does and taps its controls as a user would.
''' </summary>
Module Yardimci
    Public ReadOnly IniYolu As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "FIYAT_GOR.INI")

    ''' <summary>
    ''' A new kiosk form, shown so that Load runs, with no saved INI file unless one is given.
    ''' </summary>
    Function FormAc(Optional ini As String = Nothing) As fiyatGor.FiyatGor
        File.Delete(IniYolu)
        If ini IsNot Nothing Then File.WriteAllText(IniYolu, ini)
        Dim form As New fiyatGor.FiyatGor
        form.Show()
        Application.DoEvents()
        Return form
    End Function

    Sub Dokun(kontrol As Control, Optional kez As Integer = 1)
        Dim onClick = GetType(Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic)
        For i = 1 To kez
            onClick.Invoke(kontrol, {EventArgs.Empty})
        Next
    End Sub

    ''' <summary>
    ''' Types the barcode into BARKOD and presses Enter.
    ''' </summary>
    Sub Okut(form As fiyatGor.FiyatGor, barkod As String)
        form.BARKOD.Text = barkod
        Dim onKeyDown = GetType(Control).GetMethod("OnKeyDown", BindingFlags.Instance Or BindingFlags.NonPublic)
        onKeyDown.Invoke(form.BARKOD, {New KeyEventArgs(Keys.Enter)})
    End Sub
End Module
