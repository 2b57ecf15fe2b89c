Imports System.Security.Cryptography
Imports System.Text

Public Module JK_Module1
    ' Additional parameters of the program, one String() {name, value} each. The options panel
    ' of Form_Pusta lists them and keeps an edited value back in its row.
    Public DGV_Par_Dodatkowe As New ArrayList

    ' The progress window that the forms show during longer work.
    Public JK_Progres As New Form_Progres

    Public Sub JK_Progres_Pokaz_Center_Form(ByVal forma As Form, ByVal progres As Form_Progres)
        progres.Location = New Point(forma.Left + (forma.Width - progres.Width) \ 2, forma.Top + (forma.Height - progres.Height) \ 2)
        progres.Show()
        progres.Refresh()
    End Sub

    Public Sub JK_Progres_Ukryj(ByVal progres As Form_Progres)
        progres.Hide()
    End Sub

    ' Encrypts the text with AES under the library's key and returns the random IV and the
    ' cipher text as Base64. Only encryption is written.
    Public Function JK_Kr(ByVal tekst As String, ByVal szyfruj As Boolean) As String
        Using szyfr As Aes = Aes.Create()
            szyfr.Key = SHA256.Create().ComputeHash(Encoding.UTF8.GetBytes("JK_Bibliotekax_3_5"))
            Using koder As ICryptoTransform = szyfr.CreateEncryptor()
                Dim dane() As Byte = Encoding.UTF8.GetBytes(tekst)
                Return Convert.ToBase64String(szyfr.IV.Concat(koder.TransformFinalBlock(dane, 0, dane.Length)).ToArray)
            End Using
        End Using
    End Function
End Module
