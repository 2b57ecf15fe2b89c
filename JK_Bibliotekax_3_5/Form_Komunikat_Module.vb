Public Module Form_Komunikat_Module
    Private ReadOnly Zasoby As New Resources.ResourceManager("JK_Bibliotekax_3_5.Resources", GetType(Form_Komunikat).Assembly)

    ' Shows a modal message: green for "Zielone", red for "Czerwone", the named icon from the
    ' library's resources, and the text with each "|" as a line break. A button is shown for
    ' each pair that names a text or an icon.
    Public Sub Komunikat(ByVal kolor As String, ByVal ikona As String, ByVal tytul As String, ByVal tekst As String, _
                         ByVal przycisk1_Tekst As String, ByVal przycisk1_Ikona As String, _
                         ByVal przycisk2_Tekst As String, ByVal przycisk2_Ikona As String)
        Using okno As New Form_Komunikat
            Select Case kolor
                Case Is = "Zielone"
                    okno.BackColor = Color.LightGreen
                Case Is = "Czerwone"
                    okno.BackColor = Color.LightCoral
            End Select
            okno.Text = tytul
            okno.PictureBox1.Image = Zasoby.GetObject(ikona)
            okno.Label_Tekst.Text = tekst.Replace("|", vbCrLf)
            Ustaw_Przycisk(okno.Button1, przycisk1_Tekst, przycisk1_Ikona)
            Ustaw_Przycisk(okno.Button2, przycisk2_Tekst, przycisk2_Ikona)
            okno.ShowDialog()
        End Using
    End Sub

    Private Sub Ustaw_Przycisk(ByVal przycisk As Button, ByVal tekst As String, ByVal ikona As String)
        przycisk.Text = tekst
        If ikona <> "" Then przycisk.Image = Zasoby.GetObject(ikona)
        przycisk.Visible = tekst <> "" Or ikona <> ""
    End Sub
End Module
