Imports System.IO
Imports JK_Bibliotekax_3_5

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' Drives Form1 as a user does. Under Mono the file dialogs and the message window are forms in
' Application.OpenForms: a WinForms Timer answers them while Form1 waits on them.
Public Module Pomocnik
    ' Each message shown, as "colour|title|text", and whether the progress window was up then.
    Public Komunikaty As New List(Of String)
    Public Progres_Widoczny As New List(Of Boolean)

    ' Runs test on Form1 as the application framework creates it, shown, and closes it after.
    Public Sub Z_Form1(ByVal test As Action(Of JK_Opt_Importer4.Form1))
        Dim forma As JK_Opt_Importer4.Form1 = JK_Opt_Importer4.My.MyProject.Forms.Form1
        forma.Show()
        Try
            test(forma)
        Finally
            forma.Close()
        End Try
    End Sub

    Public Function Plik(ByVal nazwa As String) As String
        Return Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Dane", nazwa)
    End Function

    ' Chooses the format and reads sciezka through Button_Wczytaj.
    Public Sub Wczytaj(ByVal forma As JK_Opt_Importer4.Form1, ByVal format As String, ByVal sciezka As String)
        forma.ComboBox1.SelectedItem = format
        Klikaj(Sub() forma.Button_Wczytaj.PerformClick(), sciezka)
    End Sub

    ' Runs akcja while the timer answers: a file dialog takes sciezka (Cancel when Nothing), a
    ' message is noted and closed with its button.
    Public Sub Klikaj(ByVal akcja As Action, Optional ByVal sciezka As String = Nothing)
        Komunikaty.Clear()
        Progres_Widoczny.Clear()
        Using zegar As New Timer With {.Interval = 100}
            AddHandler zegar.Tick, Sub() Odpowiedz(sciezka)
            zegar.Start()
            akcja()
        End Using
    End Sub

    Private Sub Odpowiedz(ByVal sciezka As String)
        For Each okno As Form In Application.OpenForms.Cast(Of Form).ToList
            Dim kontrolki As List(Of Control) = Wszystkie(okno)
            If okno.Name = "Form_Komunikat" Then
                Komunikaty.Add(okno.BackColor.Name & "|" & okno.Text & "|" & okno.Controls("Label_Tekst").Text)
                Progres_Widoczny.Add(JK_Progres.Visible)
                Przycisk(kontrolki, "").PerformClick()
            ElseIf okno.Text = "Open" Or okno.Text = "Save As" Then
                If sciezka Is Nothing Then
                    Przycisk(kontrolki, "Cancel").PerformClick()
                Else
                    kontrolki.OfType(Of ComboBox).First(Function(k) k.Text.StartsWith("*.")).Text = sciezka
                    Przycisk(kontrolki, If(okno.Text = "Open", "Open", "Save")).PerformClick()
                End If
            End If
        Next
    End Sub

    Private Function Przycisk(ByVal kontrolki As List(Of Control), ByVal tekst As String) As Button
        Return kontrolki.OfType(Of Button).First(Function(k) k.Visible And k.Text = tekst)
    End Function

    Private Function Wszystkie(ByVal rodzic As Control) As List(Of Control)
        Dim lista As New List(Of Control)
        For Each k As Control In rodzic.Controls
            lista.Add(k)
            lista.AddRange(Wszystkie(k))
        Next
        Return lista
    End Function
End Module
