Imports Microsoft.Win32

Public Module JK_Rejestry
    ' Writes the value under the program's key in the current user's registry.
    Public Sub Rejestr_Zapisz(ByVal nazwa As String, ByVal wartosc As String)
        Using klucz As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\" & Application.ProductName)
            klucz.SetValue(nazwa, wartosc)
        End Using
    End Sub
End Module
