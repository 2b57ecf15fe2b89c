Imports System.IO
Imports JK_Bibliotekax_3_5

Public Class Testy_Odczyt

    ' Reads sciezka in the format through Form1 and gives DataTable_Stany as text: the column
    ' names, then each row, the values joined with "|".
    Private Function Odczyt(ByVal format As String, ByVal sciezka As String) As String()
        ' Z_Form1 returns nothing, so the lambda hands its result out through this variable.
        Dim wynik As String() = Nothing
        Z_Form1(Sub(forma)
                    Wczytaj(forma, format, sciezka)
                    ' A good read shows exactly one message: green, with an empty title, and the
                    ' path on its own line.
                    Assert.Equal({"LightGreen||Plik " & sciezka & vbCrLf & vbCrLf & "został poprawnie wczytany."}, Komunikaty)
                    Assert.Equal(sciezka, forma.Label2.Text)
                    Assert.True(forma.Button_Zapisz.Enabled)
                    ' The first entry is the column names. Each row follows with ItemArray joined
                    ' by "|"; a DBNull cell turns into "", as in "|Spodnie|1002||4".
                    wynik = {String.Join("|", DataTable_Stany.Columns.Cast(Of DataColumn).Select(Function(k) k.ColumnName))}.Concat( _
                            DataTable_Stany.Rows.Cast(Of DataRow).Select(Function(w) String.Join("|", w.ItemArray))).ToArray
                End Sub)
        Return wynik
    End Function

    <Fact>
    Public Sub Agnella_Arkusz_STAN_MAGAZYNOWY()
        ' Values come as read, spaces and case kept; trimming and upper-casing happen only when
        ' the script is written.
        Assert.Equal({"Ean|Dostępny", " 590a | tak ", "o'5|NIE"}, Odczyt("stan_magazynowy_agnella.xlsx", Plik("stan_magazynowy_agnella.xlsx")))
    End Sub

    <Fact>
    Public Sub Stock_Dd_Jako_Tekst_Z_Kolumnami_F()
        ' Blank header cells are named F and their column number (F3, F4, F5). The second "Item
        ' number" row stays a data row.
        Assert.Equal({"Kolekcja|Opis|F3|F4|F5", "||Item number|S|M", "|Koszula|1001|0|1", "|Spodnie|1002||4", "||Item number|L|", "|Kurtka|2001|1|1"}, _
                     Odczyt("stock dd.xls", Plik("stock dd.xls")))
        ' Every column is String, as Fill makes them when the connection has IMEX=1, even where
        ' cells hold numbers such as 0.
        Assert.Equal(GetType(String), DataTable_Stany.Columns("F4").DataType)
    End Sub

    <Fact>
    Public Sub Theo_Keller_Arkusz_Tabelle1()
        ' The format name has no extension, while the file chosen is the .xlsx workbook.
        Assert.Equal({"TK-article number|stock", "TK1|0", "TK2|1", "TK3|7"}, Odczyt("Stock information Theo Keller GmbH", Plik("Stock information Theo Keller GmbH.xlsx")))
    End Sub

    <Fact>
    Public Sub Katalog_Do_Pustej_Linii()
        Assert.Equal({"Kod|Stan|Dost", "K1|1|3", "K2|1|6", "K3|1|3"}, Odczyt("Katalog.csv", Plik("Katalog.csv")))
    End Sub

    <Fact>
    Public Sub Update_Inventory_Bez_Naglowka()
        ' The file has no header line, yet the table still gets the same three columns as
        ' Katalog.csv.
        Assert.Equal({"Kod|Stan|Dost", "U1|2|-1", "U2|1|6", "U3|1|0"}, Odczyt("update_inventory.csv", Plik("update_inventory.csv")))
    End Sub

    ' Harmless mistakes: a workbook without the format's sheet, a file that is no workbook, a CSV
    ' line with too few fields, a quantity that is no number.
    <Theory>
    <InlineData("stan_magazynowy_agnella.xlsx", "Stock information Theo Keller GmbH.xlsx", Nothing, "Arkusz 'STAN_MAGAZYNOWY'")>
    <InlineData("stock dd.xls", "zly.xls", "To nie jest skoroszyt.", "NIE został")>
    <InlineData("Katalog.csv", "zly.csv", "K1;a", "NIE został")>
    <InlineData("update_inventory.csv", "zly.csv", "kod£ilosc" & vbCrLf & "U1£dużo", "NIE został")>
    Public Sub Bledny_Plik_Daje_Czerwony_Komunikat(ByVal format As String, ByVal nazwa As String, ByVal tresc As String, ByVal powod As String)
        Dim sciezka As String = Plik(nazwa)
        ' With tresc set, a bad file is written into Dane. With Nothing, the existing Theo Keller
        ' workbook is used, which has no STAN_MAGAZYNOWY sheet.
        If tresc IsNot Nothing Then File.WriteAllText(sciezka, tresc)
        Z_Form1(Sub(forma)
                    Wczytaj(forma, format, sciezka)
                    Assert.StartsWith("LightCoral|", Komunikaty.Single)
                    ' For the missing sheet the text holds the ArgumentException message from
                    ' Fill, "Arkusz 'STAN_MAGAZYNOWY' nie istnieje w pliku ...".
                    Assert.Contains(powod, Komunikaty.Single)
                End Sub)
    End Sub
End Class
