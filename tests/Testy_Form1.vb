Imports JK_Bibliotekax_3_5
Imports Microsoft.Win32

Public Class Testy_Form1

    <Fact>
    Public Sub Start_Przygotowuje_Form1()
        ' Under the test host there is no entry assembly, so the library's name stands for the program's.
        Using klucz As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\JK_Bibliotekax_3_5")
            ' With Parametry2 removed first, the assertion below can only pass if this start of
            ' Form1 wrote the value again; False keeps DeleteValue quiet when it is already
            ' absent.
            klucz.DeleteValue("Parametry2", False)
        End Using
        Z_Form1(Sub(forma)
                    ' Starting Form1 has filled five {name, value} rows, the same rows the options
                    ' panel lists later.
                    Assert.Equal(5, JK_Module1.DGV_Par_Dodatkowe.Count)
                    Assert.False(Module_JK_Tabele._Wspolpraca_Z_Optima Or Module_JK_Tabele._Wspolpraca_Z_Subiekt Or Module_JK_Tabele._Czy_Jest_SQL)
                    ' Ustal_Connection stores Not of the three flags, so with all of them False
                    ' the Tag is the Boolean True.
                    Assert.Equal(True, forma.Tag)
                    Assert.True(forma.JK_Status_Bar.Visible)
                    ' JK_Czy_Demo returns True, so the run is the DEMO version, seen both in demo
                    ' and in the window title.
                    Assert.True(Module_Form_Aktualizacja_Cen.demo)
                    Assert.NotEmpty(Registry.CurrentUser.OpenSubKey("Software\JK_Bibliotekax_3_5").GetValue("Parametry2"))
                    Assert.StartsWith("JK_Opt_Importer4 [DEMO ver.", forma.Text)
                End Sub)
    End Sub

    <Fact>
    Public Sub Wybor_Formatu_Wlacza_Wczytaj_I_Wylacza_Zapisz()
        Z_Form1(Sub(forma)
                    ' A file is read first so that Zapisz is enabled and the format change below
                    ' is what turns it off.
                    Wczytaj(forma, "Katalog.csv", Plik("Katalog.csv"))
                    Assert.True(forma.Button_Zapisz.Enabled)
                    forma.ComboBox1.SelectedItem = "stock dd.xls"
                    Assert.True(forma.Button_Wczytaj.Enabled)
                    Assert.False(forma.Button_Zapisz.Enabled)
                    ' Changing the format also empties both path labels, Label2 for the file read
                    ' and Label3 for the script saved.
                    Assert.Equal("", forma.Label2.Text & forma.Label3.Text)
                End Sub)
    End Sub

    <Fact>
    Public Sub Komunikat_I_Progres()
        ' Button1 has only an icon, so its text is "" and it is the button Odpowiedz clicks;
        ' Button2 stays hidden. Each "|" becomes CRLF, so "a||b" gives a, two line breaks, b.
        Klikaj(Sub() Form_Komunikat_Module.Komunikat("Czerwone", "ICO_Uwaga", "Błąd", "a||b", "", "ICO_OK", "", ""))
        Assert.Equal({"LightCoral|Błąd|a" & vbCrLf & vbCrLf & "b"}, Komunikaty)
        Z_Form1(Sub(forma)
                    Wczytaj(forma, "Katalog.csv", Plik("Katalog.csv"))
                    Assert.StartsWith("LightGreen|", Komunikaty.Single)
                    ' The one message came while the progress window was still visible, and the
                    ' window is hidden once the read has finished.
                    Assert.Equal({True}, Progres_Widoczny)
                    Assert.False(JK_Progres.Visible)
                End Sub)
    End Sub

    <Fact>
    Public Sub Opcje_Pokazuja_Parametry_I_Zachowuja_Wartosc()
        Z_Form1(Sub(forma)
                    forma.TSB_Opcje.PerformClick()
                    Assert.True(forma._Form_Opcje.Visible)
                    ' Index 0 is the top of the z-order, where BringToFront puts the panel over
                    ' the form's other controls.
                    Assert.Equal(0, forma.Controls.GetChildIndex(forma._Form_Opcje))
                    Assert.Equal(5, forma.DGV_Opcje.Rows.Count)
                    Assert.Equal("Kod Producenta dla pliku: stock dd.xls", forma.DGV_Opcje.Rows(1).Cells(0).Value)
                    ' The second parameter starts with this value until it is set.
                    Assert.Equal("!NIEOKREŚLONY!", forma.DGV_Opcje.Rows(1).Cells(1).Value)
                    forma.DGV_Opcje.CurrentCell = forma.DGV_Opcje.Rows(1).Cells(1)
                    forma.DGV_Opcje.BeginEdit(True)
                    forma.DGV_Opcje.EditingControl.Text = "DD"
                    ' EndEdit raises CellEndEdit, which copies the cell's text into the same row
                    ' of DGV_Par_Dodatkowe.
                    forma.DGV_Opcje.EndEdit()
                    Assert.Equal("DD", CType(JK_Module1.DGV_Par_Dodatkowe(1), String())(1))
                    ' A second click only hides the panel; the rows are refilled on the next
                    ' opening.
                    forma.TSB_Opcje.PerformClick()
                    Assert.False(forma._Form_Opcje.Visible)
                End Sub)
    End Sub
End Class
