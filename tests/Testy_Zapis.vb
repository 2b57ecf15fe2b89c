Imports System.IO
Imports System.Text.RegularExpressions

Public Class Testy_Zapis

    ' Reads sciezka in the format, saves the script through Form1 and gives its lines.
    Private Function Skrypt(ByVal format As String, ByVal sciezka As String) As String()
        ' A new GUID name in the temp folder gives each run its own new script file.
        Dim plik_Sql As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid.ToString & ".sql")
        Z_Form1(Sub(forma)
                    Wczytaj(forma, format, sciezka)
                    ' A second Klikaj clears Komunikaty and answers the Save As dialog with
                    ' plik_Sql.
                    Klikaj(Sub() forma.Button_Zapisz.PerformClick(), plik_Sql)
                    ' Last is used because in DEMO a red DEMO message can come before the success
                    ' message, as Demo_Konczy_Po_10_Wierszach shows.
                    Assert.Equal("LightGreen||Plik " & plik_Sql & vbCrLf & vbCrLf & "został zapisany poprawnie.", Komunikaty.Last)
                    Assert.Equal(plik_Sql, forma.Label3.Text)
                End Sub)
        ' The script is read after Z_Form1 has closed the form.
        Return File.ReadAllLines(plik_Sql)
    End Function

    ' Each UPDATE as "status availability code".
    Private Function Wartosci(ByVal linie As String()) As String()
        ' The two "else" numbers and the quoted code after "=" are captured, and \s* allows the
        ' doubled space in "else  2". The first line of Zapis_Skryptu gives "2 -1 TK1"; a line
        ' that does not match is left whole.
        Return linie.Select(Function(l) Regex.Replace(l, ".* else\s*(-?\d+) end .* else\s*(-?\d+) end .* = '(.*)'\)$", "$1 $2 $3")).ToArray
    End Function

    <Fact>
    Public Sub Zapis_Skryptu()
        Dim linie As String() = Skrypt("Stock information Theo Keller GmbH", Plik("Stock information Theo Keller GmbH.xlsx"))
        Assert.Equal("UPDATE CDN.TwrESklep SET Twes_ESklepStatus =  case when ( select top(1) TwI_Dostepne from  JK_Dostepne_TWR(getdate(), Twr_TwrId)) > 0 then 1 else  2 end , " & _
                     "Twes_ESklepDostepnosc =  case when ( select top(1) TwI_Dostepne from  JK_Dostepne_TWR(getdate(), Twr_TwrId)) > 0 then 0 else  -1 end " & _
                     "FROM CDN.TwrESklep INNER JOIN CDN.Towary ON CDN.TwrESklep.Twes_TwrId = CDN.Towary.Twr_TwrId WHERE (CDN.Towary.Twr_ProducentKod = 'TK1')", linie(0))
        ' Only two lines come from the three rows that Theo_Keller_Arkusz_Tabelle1 reads from this
        ' workbook.
        Assert.Equal({"2 -1 TK1", "1 3 TK2"}, Wartosci(linie))
    End Sub

    ' Each format's branch; agnella's EAN trimmed and upper-cased, a quote doubled; stock dd's
    ' second "Item number" header gives its own sizes; Katalog's unknown flag writes no line.
    <Theory>
    <InlineData("stan_magazynowy_agnella.xlsx", "stan_magazynowy_agnella.xlsx", "1 3 590A|1 6 O''5")>
    <InlineData("stock dd.xls", "stock dd.xls", "2 -1 1001 S|1 6 1001 M|2 -1 1002 S|1 0 1002 M|1 6 2001 L")>
    <InlineData("Katalog.csv", "Katalog.csv", "1 3 K1|1 6 K2|1 3 K3")>
    <InlineData("update_inventory.csv", "update_inventory.csv", "2 -1 U1|1 6 U2|1 0 U3")>
    Public Sub Kazdy_Format_Ma_Swoje_Wartosci(ByVal format As String, ByVal nazwa As String, ByVal oczekiwane As String)
        ' Each "|" in oczekiwane separates one script line. For Katalog, K1 read as Stan 1 and
        ' Dost 3 gives "1 3 K1".
        Assert.Equal(oczekiwane.Split("|"c), Wartosci(Skrypt(format, Plik(nazwa))))
    End Sub

    <Fact>
    Public Sub Demo_Konczy_Po_10_Wierszach()
        Dim sciezka As String = Plik("dwanascie.csv")
        ' Twelve lines "K1;a;+" to "K12;a;+" are more rows than DEMO allows.
        File.WriteAllLines(sciezka, Enumerable.Range(1, 12).Select(Function(i) "K" & i & ";a;+"))
        Assert.Equal(10, Skrypt("Katalog.csv", sciezka).Length)
        ' The red DEMO message is the first of the messages, before the green one about the saved
        ' file.
        Assert.Equal("LightCoral|DEMO|Wersja DEMO pozwala na przygotowanie pliku z 10 pozycjami.", Komunikaty(0))
    End Sub

    <Fact>
    Public Sub Anulowany_Zapis_Nic_Nie_Pisze()
        Z_Form1(Sub(forma)
                    Wczytaj(forma, "Katalog.csv", Plik("Katalog.csv"))
                    ' With no path given, the timer presses Cancel: no message is shown and Label3
                    ' stays empty.
                    Klikaj(Sub() forma.Button_Zapisz.PerformClick())
                    Assert.Empty(Komunikaty)
                    Assert.Equal("", forma.Label3.Text)
                End Sub)
    End Sub
End Class
