' Reads a stock list in the layout chosen in ComboBox1 into the shared table DataTable_Stany, then
' turns its rows into a .sql file of UPDATE statements that set each matching product's
' Twes_ESklepStatus and Twes_ESklepDostepnosc. Three layouts are Excel sheets read through the ACE
' OLE DB provider, and two are text files split line by line into Kod, Stan and Dost columns.
' Control runs from ComboBox1 to Button_Wczytaj to Wczytaj_XLS, which fills DataTable_Stany and
' enables Button_Zapisz only when no read error was flagged in blad_Odczytu. Button_Zapisz_Click
' then reads the same table, branching again on ComboBox1's text, so the choice must not change
' between loading and saving.
Imports System.IO
Imports JK_Bibliotekax_3_5

Public Class Form1
    ' Set when a read ends with its red message, so that saving stays off.
    Private blad_Odczytu As Boolean

    Sub New()

        ' This call is required by the designer.
        InitializeComponent()
        ' Five label/value pairs, one for each source name that ComboBox1 offers to the load and
        ' save branches below, each starting with the value "!NIEOKREŚLONY!".
        JK_Module1.DGV_Par_Dodatkowe = New ArrayList
        JK_Module1.DGV_Par_Dodatkowe.Add(New String() {"Kod Producenta dla pliku: stan_magazynowy_agnella.xlsx", "!NIEOKREŚLONY!"})
        JK_Module1.DGV_Par_Dodatkowe.Add(New String() {"Kod Producenta dla pliku: stock dd.xls", "!NIEOKREŚLONY!"})
        JK_Module1.DGV_Par_Dodatkowe.Add(New String() {"Kod Producenta dla pliku: Katalog.csv", "!NIEOKREŚLONY!"})
        JK_Module1.DGV_Par_Dodatkowe.Add(New String() {"Kod Producenta dla pliku: update_inventory.csv", "!NIEOKREŚLONY!"})
        JK_Module1.DGV_Par_Dodatkowe.Add(New String() {"Kod Producenta dla pliku: Stock information Theo Keller GmbH", "!NIEOKREŚLONY!"})
        ' Add any initialization after the InitializeComponent() call.

        Module_JK_Tabele._Wspolpraca_Z_Optima = False
        Module_JK_Tabele._Wspolpraca_Z_Subiekt = False
        Module_JK_Tabele._Czy_Jest_SQL = False
        Ustal_Connection(Me)
        ' End stops the whole application here, inside the constructor, so the form is never shown
        ' when Tag is False.
        If Me.Tag = False Then End

    End Sub
    Private Sub Form1_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

        JK_Status_Bar.Visible = True
        TSL_Status.Visible = True
        TSL_Status.Text = ""

        ' The demo flag set here on each load is what Button_Zapisz_Click checks to cap the output
        ' at 10 table rows.
        Module_Form_Aktualizacja_Cen.demo = Module_JK_Licencja.JK_Czy_Demo
        ' Stores under "Parametry2" a value built from the current time with 12345 appended and
        ' passed twice through JK_Kr.
        JK_Rejestry.Rejestr_Zapisz("Parametry2", JK_Kr(JK_Kr(Now.ToString & 12345, True), True))
        Me.Text = "JK_Opt_Importer4 [" & _Licencja_Wersja & " ver." & My.Application.Info.Version.ToString & "]"
    End Sub

    Private Sub Button_Wczytaj_Click(sender As System.Object, e As System.EventArgs) Handles Button_Wczytaj.Click
        Wczytaj_XLS()
    End Sub

    ''' <summary>
    ''' Disables saving and clears the error flag first, so an earlier successful read can't be
    ''' saved after a failed one. Then it prepares the dialog for the chosen layout, reads the file
    ''' into DataTable_Stany and re-enables saving only on success.
    ''' </summary>
    Private Sub Wczytaj_XLS()
        Button_Zapisz.Enabled = False
        blad_Odczytu = False
        Dim openFileDialog1 As New OpenFileDialog()
        ' spr_Nazwa equals the placeholder put in the dialog's FileName, which lets the check
        ' after ShowDialog tell a cancelled dialog from a chosen file.
        Dim spr_Nazwa = ""
        Select Case ComboBox1.Text
            Case Is = "Stock information Theo Keller GmbH"
                openFileDialog1.Filter = "Excel|*.xlsx|Excel 97-2003|*.xls"
                openFileDialog1.FileName = "*.xlsx"
                spr_Nazwa = "*.xlsx"

            Case Is = "stan_magazynowy_agnella.xlsx"
                openFileDialog1.Filter = "Excel|*.xlsx|Excel 97-2003|*.xls"
                openFileDialog1.FileName = "*.xlsx"
                spr_Nazwa = "*.xlsx"

            Case Is = "stock dd.xls"
                openFileDialog1.Filter = "Excel|*.xlsx|Excel 97-2003|*.xls"
                openFileDialog1.FileName = "*.xls"
                spr_Nazwa = "*.xls"

            Case Is = "Katalog.csv"
                openFileDialog1.Filter = "Plik CSV|*.csv"
                openFileDialog1.FileName = "*.csv"
                spr_Nazwa = "*.csv"

            Case Is = "update_inventory.csv"
                openFileDialog1.Filter = "Plik CSV|*.csv"
                openFileDialog1.FileName = "*.csv"
                spr_Nazwa = "*.csv"



        End Select
        openFileDialog1.ShowDialog()
        Refresh()
        ' Example: a cancelled dialog for "stock dd.xls" leaves FileName as "*.xls", equal to
        ' spr_Nazwa, so nothing is read and DataTable_Stany keeps its old contents.
        If openFileDialog1.FileName <> spr_Nazwa Then
            JK_Progres_Pokaz_Center_Form(Me, JK_Progres)
            Try
                Dim ConnectionString As String = ""
                Dim strSQL As String = ""
                Select Case ComboBox1.Text
                    Case Is = "Stock information Theo Keller GmbH"

                        ' HDR=YES turns the first sheet row into column names, which is why saving
                        ' reads cells by names such as "stock", "TK-article number", "Dostępny"
                        ' and "Ean".
                        ConnectionString = "Provider=Microsoft.ACE.OLEDB.12.0;" & _
                                                                "Data Source=" & openFileDialog1.FileName & ";" & _
                                                                "Extended Properties='Excel 12.0;HDR=YES';"

                        strSQL = "SELECT * FROM [Tabelle1$]"

                        wykonaj_Odczyt_XLS(ConnectionString, strSQL, openFileDialog1.FileName)
                    Case Is = "stan_magazynowy_agnella.xlsx"
                        ConnectionString = "Provider=Microsoft.ACE.OLEDB.12.0;" & _
                                                                "Data Source=" & openFileDialog1.FileName & ";" & _
                                                                "Extended Properties='Excel 12.0;HDR=YES';"

                        strSQL = "SELECT * FROM [STAN_MAGAZYNOWY$]"

                        wykonaj_Odczyt_XLS(ConnectionString, strSQL, openFileDialog1.FileName)
                    Case Is = "stock dd.xls"
                        ' IMEX=1 makes the provider read mixed-type columns as text. Header cells
                        ' that are blank get the provider's default names F1, F2 and so on, and
                        ' the save branch for this layout depends on those F names.
                        ConnectionString = "Provider=Microsoft.ACE.OLEDB.12.0;" & _
                                                                "Data Source=" & openFileDialog1.FileName & ";" & _
                                                                "Extended Properties='Excel 12.0;HDR=YES;IMEX=1';"

                        strSQL = "SELECT * FROM [AVAILABLE STOCK$]"

                        wykonaj_Odczyt_XLS(ConnectionString, strSQL, openFileDialog1.FileName)

                    Case Is = "Katalog.csv"
                        ' Lines are split on ";" with the code in field 0 and the flag in field 2.
                        ' The table is rebuilt with three typed columns because an earlier Excel
                        ' read may have left other columns in it.
                        Dim myReader As New StreamReader(openFileDialog1.FileName)
                        Try

                            DataTable_Stany.Columns.Clear()
                            DataTable_Stany.Columns.Add("Kod", GetType(String))
                            DataTable_Stany.Columns.Add("Stan", GetType(Integer))
                            DataTable_Stany.Columns.Add("Dost", GetType(Integer))


                            DataTable_Stany.Rows.Clear()

                            Dim buff As String
                            Do
                                Application.DoEvents()
                                buff = myReader.ReadLine()
                                ' Reading stops at end of file or at the first blank line, so any
                                ' lines after a blank line are never loaded.
                                If buff Is Nothing OrElse buff.Trim = "" Then Exit Do ' koniec pliku
                                JK_Progres.ProgressBar1.Refresh()
                                ' przetwarzaj     
                                Dim pola() As String = Split(buff, ";")
                                Dim dr As DataRow = DataTable_Stany.NewRow
                                dr(0) = pola(0)

                                ' "+" and "?" give status 1 and availability 3, while "-" gives 1
                                ' and 6. A row with any other flag is not added.
                                Select Case pola(2)
                                    Case Is = "+"
                                        dr(1) = 1
                                        dr(2) = 3
                                    Case Is = "-"
                                        dr(1) = 1
                                        dr(2) = 6
                                    Case Is = "?"
                                        dr(1) = 1
                                        dr(2) = 3
                                    Case Else
                                        Continue Do
                                End Select
                                DataTable_Stany.Rows.Add(dr)
                            Loop
                            Form_Komunikat_Module.Komunikat("Zielone", "ICO_Uwaga", "", "Plik " & openFileDialog1.FileName & "||został poprawnie wczytany.", "", "ICO_OK", "", "")
                        Catch ex As Exception
                            ' The flag keeps the code after the Select from showing the file in
                            ' Label2 and enabling saving. Rows added before the failing line stay
                            ' in DataTable_Stany.
                            blad_Odczytu = True
                            Form_Komunikat_Module.Komunikat("Czerwone", "ICO_Uwaga", "", "Plik " & openFileDialog1.FileName & "||NIE został poprawnie wczytany.", "", "ICO_OK", "", "")
                        End Try
                        myReader.Close()

                    Case Is = "update_inventory.csv"
                        Dim myReader As New StreamReader(openFileDialog1.FileName)
                        Try

                            DataTable_Stany.Columns.Clear()
                            DataTable_Stany.Columns.Add("Kod", GetType(String))
                            DataTable_Stany.Columns.Add("Stan", GetType(Integer))
                            DataTable_Stany.Columns.Add("Dost", GetType(Integer))

                            DataTable_Stany.Rows.Clear()

                            Dim buff As String
                            ' The file's first line is read and thrown away, so parsing starts at
                            ' the second line.
                            buff = myReader.ReadLine
                            Do
                                Application.DoEvents()
                                buff = myReader.ReadLine
                                ' Unlike the ";" layout, a blank line doesn't end the loop. Such a
                                ' line has no second field, so reading pola(1) throws and the
                                ' catch below shows the red message.
                                If buff Is Nothing Then Exit Do ' koniec pliku
                                JK_Progres.ProgressBar1.Refresh()
                                ' przetwarzaj     
                                Dim pola() As String = Split(buff, "£")
                                Dim dr As DataRow = DataTable_Stany.NewRow
                                dr(0) = pola(0)
                                ' pola(1) is compared as a number. Example: "X1£0" gives Stan 2
                                ' and Dost -1, "X1£1" gives 1 and 6, and "X1£5" gives 1 and 0.
                                ' Text that isn't numeric throws and counts as a read error.
                                If pola(1) = 0 Then
                                    dr(1) = 2
                                    dr(2) = -1
                                ElseIf pola(1) = 1 Then
                                    dr(1) = 1
                                    dr(2) = 6
                                Else
                                    dr(1) = 1
                                    dr(2) = 0
                                End If
                                DataTable_Stany.Rows.Add(dr)
                            Loop
                            Form_Komunikat_Module.Komunikat("Zielone", "ICO_Uwaga", "", "Plik " & openFileDialog1.FileName & "||został poprawnie wczytany.", "", "ICO_OK", "", "")
                        Catch ex As Exception
                            blad_Odczytu = True
                            Form_Komunikat_Module.Komunikat("Czerwone", "ICO_Uwaga", "", "Plik " & openFileDialog1.FileName & "||NIE został poprawnie wczytany.", "", "ICO_OK", "", "")
                        End Try
                        myReader.Close()
                End Select
                ' For Excel layouts the flag is set inside wykonaj_Odczyt_XLS, which shows its own
                ' messages and doesn't throw.
                If Not blad_Odczytu Then
                    Label2.Text = openFileDialog1.FileName
                    Button_Zapisz.Enabled = True
                End If
            Catch ex As Exception
                ' This outer catch takes errors raised outside the inner handlers, such as a
                ' StreamReader that can't open the file. Saving stays off because the enabling
                ' line above is skipped.
                JK_Progres_Ukryj(JK_Progres)
                Form_Komunikat_Module.Komunikat("Czerwone", "ICO_Uwaga", "Błąd", ex.Message, "", "ICO_OK", "", "")
            End Try
            JK_Progres_Ukryj(JK_Progres)
        End If
    End Sub
    ''' <summary>
    ''' Fills DataTable_Stany with whatever the query returns, using the sheet's own column names.
    ''' The Using block closes the connection even when Open or Fill throws.
    ''' </summary>
    Private Sub wykonaj_Odczyt_XLS(ByVal connectionString As String, ByVal strSQL As String, _
                                   ByVal filename As String)
        Try
            ' A fresh table replaces the old one before the read, so rows and columns from a
            ' previous file are never mixed with this one.
            DataTable_Stany = New DataTable

            Using myConn As New OleDb.OleDbConnection _
                               (connectionString)

                myConn.Open()

                Dim myCmd As New OleDb.OleDbCommand(strSQL, myConn)
                Dim myAdapter As New OleDb.OleDbDataAdapter(myCmd)

                myAdapter.Fill(DataTable_Stany)

                myAdapter.Dispose()
                myCmd.Dispose()
                myConn.Close()
            End Using
            Form_Komunikat_Module.Komunikat("Zielone", "ICO_Uwaga", "", "Plik " & filename & "||został poprawnie wczytany.", "", "ICO_OK", "", "")
        Catch ex As Exception
            ' Errors are shown here and not rethrown. blad_Odczytu keeps the caller from setting
            ' Label2 and enabling saving.
            blad_Odczytu = True
            Form_Komunikat_Module.Komunikat("Czerwone", "ICO_Uwaga", "", "Plik " & filename & "||NIE został poprawnie wczytany.||" & ex.Message, "", "ICO_OK", "", "")
        End Try
    End Sub

    ''' <summary>
    ''' Any change of layout makes the loaded data and saved file no longer match the choice, so
    ''' both labels are cleared and saving is disabled until the next read. Loading is only possible
    ''' with non-blank text.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        If ComboBox1.Text.Trim = "" Then
            Button_Wczytaj.Enabled = False
        Else
            Button_Wczytaj.Enabled = True
        End If
        Button_Zapisz.Enabled = False
        Label2.Text = ""
        Label3.Text = ""
    End Sub

    ''' <summary>
    ''' Doubles single quotes so the value can sit inside a '...' SQL literal. Example: O'Neil
    ''' becomes O''Neil, and DBNull or Nothing becomes an empty string.
    ''' </summary>
    Private Function Sql_Tekst(ByVal wartosc As Object) As String
        Return Convert.ToString(wartosc).Replace("'", "''")
    End Function

    ''' <summary>
    ''' Writes one UPDATE per table row, or several per row for "stock dd.xls", joining
    ''' CDN.TwrESklep to CDN.Towary by producer code, or by EAN for the
    ''' "stan_magazynowy_agnella.xlsx" layout. Saving stays disabled afterwards until a new read
    ''' enables it.
    ''' </summary>
    Private Sub Button_Zapisz_Click(sender As System.Object, e As System.EventArgs) Handles Button_Zapisz.Click
        Button_Zapisz.Enabled = False
        Dim saveFileDialog_Sql As New SaveFileDialog
        saveFileDialog_Sql.Filter = "Plik wynikowy|*.sql"

        saveFileDialog_Sql.FileName = "*.sql"

        saveFileDialog_Sql.ShowDialog()

        Refresh()
        ' Declared outside the row loop so that values from a header row carry over to the data
        ' rows after it.
        Dim rekordy_Naglowka As New ArrayList

        ' A dialog left at the "*.sql" placeholder counts as cancelled, and no file is created.
        If saveFileDialog_Sql.FileName <> "*.sql" Then
            JK_Progres_Pokaz_Center_Form(Me, JK_Progres)

            ' The writer is created outside the Try and is closed on both paths below, so the
            ' output file isn't left open.
            Dim writer As New System.IO.StreamWriter(saveFileDialog_Sql.FileName)

            Try
                ' Write the string.
                Dim cnt As Integer = 0
                For Each dtrow As DataRow In DataTable_Stany.Rows
                    Application.DoEvents()
                    ' cnt counts table rows already handled, and the check runs before the
                    ' increment, so DEMO stops after 10 rows. For "stock dd.xls" one row can write
                    ' many UPDATE lines, so the limit is on rows, not statements.
                    If demo = True And cnt >= 10 Then
                        JK_Progres_Ukryj(JK_Progres)
                        Form_Komunikat_Module.Komunikat("Czerwone", "ICO_Uwaga", "DEMO", "Wersja DEMO pozwala na przygotowanie pliku z 10 pozycjami.", "", "ICO_OK", "", "")
                        Exit For
                    End If
                    cnt += 1
                    ' Each SET value is wrapped in a CASE: when JK_Dostepne_TWR returns a
                    ' TwI_Dostepne above 0 for the product, status 1 and availability 0 are
                    ' written whatever the file says. Example: stock 0 gives "case when (...) > 0
                    ' then 1 else 2 end" and "... then 0 else -1 end".
                    Dim spr_Dostępny = " case when ( select top(1) TwI_Dostepne from  JK_Dostepne_TWR(getdate(), Twr_TwrId)) > 0 then 1 else "
                    Dim spr_Niedostępny = " case when ( select top(1) TwI_Dostepne from  JK_Dostepne_TWR(getdate(), Twr_TwrId)) > 0 then 0 else "
                    Select Case ComboBox1.Text
                        Case Is = "Stock information Theo Keller GmbH"
                            ' Only stock values 0 and 1 write a statement; rows with any other
                            ' stock value are skipped.
                            If dtrow("stock") = 0 Then
                                writer.WriteLine("UPDATE CDN.TwrESklep SET Twes_ESklepStatus = " & _
                                                 spr_Dostępny & _
                                                 " 2 end , Twes_ESklepDostepnosc = " & _
                                                 spr_Niedostępny & _
                                                 " -1 end FROM CDN.TwrESklep INNER JOIN CDN.Towary ON CDN.TwrESklep.Twes_TwrId = CDN.Towary.Twr_TwrId WHERE (CDN.Towary.Twr_ProducentKod = '" & _
                                                 Sql_Tekst(dtrow("TK-article number")) & "')")
                            ElseIf dtrow("stock") = 1 Then

                                writer.WriteLine("UPDATE CDN.TwrESklep SET Twes_ESklepStatus = " & _
                                                 spr_Dostępny & _
                                                 " 1 end , Twes_ESklepDostepnosc = " & _
                                                 spr_Niedostępny & _
                                                 " 3 end FROM CDN.TwrESklep INNER JOIN CDN.Towary ON CDN.TwrESklep.Twes_TwrId = CDN.Towary.Twr_TwrId WHERE (CDN.Towary.Twr_ProducentKod = '" & _
                                                 Sql_Tekst(dtrow("TK-article number")) & "')")
                            End If


                        ' Status is 1 for every row, and availability is 3 when "Dostępny" reads
                        ' TAK in any case or spacing, otherwise 6. The EAN is trimmed and
                        ' uppercased before matching Twr_ean.
                        Case Is = "stan_magazynowy_agnella.xlsx"
                            writer.WriteLine("UPDATE CDN.TwrESklep SET Twes_ESklepStatus = " & _
                                             spr_Dostępny & _
                                             " 1 end , Twes_ESklepDostepnosc = " & _
                                             spr_Niedostępny & " " & _
                                             IIf(dtrow("Dostępny").ToString.Trim.ToUpper = "TAK", 3, 6) & _
                                             " end FROM CDN.TwrESklep INNER JOIN CDN.Towary ON CDN.TwrESklep.Twes_TwrId = CDN.Towary.Twr_TwrId WHERE (CDN.Towary.Twr_ean = '" & _
                                             Sql_Tekst(dtrow("Ean").ToString.Trim.ToUpper) & "')")

                        Case Is = "stock dd.xls"
                            If cnt >= 1 Then
                                ' The value in column F3 is the first part of the producer code,
                                ' and the header cell of the same column is the second part,
                                ' joined by one space.
                                Dim spr_F3 As String = dtrow("F3").ToString.Trim
                                ' A row whose F3 is "Item number" is a header. Its cell values are
                                ' stored by column ordinal and used as the second part of each
                                ' product code. Each header row replaces the values of the one
                                ' before it.
                                If spr_F3 = "Item number" Then
                                    rekordy_Naglowka.Clear()
                                    For Each col As Data.DataColumn In DataTable_Stany.Columns
                                        rekordy_Naglowka.Add(dtrow(col.ColumnName).ToString)
                                    Next
                                Else
                                    For Each col As Data.DataColumn In DataTable_Stany.Columns
                                        Try
                                            ' Only columns F4 and later with a non-blank header
                                            ' cell write anything. Example: "F5" gives Mid = "5" >
                                            ' 3, while "F3" gives 3 and is skipped. Before the
                                            ' first header row rekordy_Naglowka is empty, indexing
                                            ' throws, and the empty Catch skips the column, so
                                            ' those rows write nothing.
                                            If Mid(col.ColumnName, 2) > 3 And rekordy_Naglowka(col.Ordinal).ToString.Trim <> "" Then
                                                ' Example: with F3 "1234" and header cell "M" in F5,
                                                ' a blank or "0" cell writes status 2 and
                                                ' availability -1 for '1234 M'. A numeric 1 writes 1
                                                ' and 6, and any other value writes 1 and 0.
                                                If dtrow(col).ToString.Trim = "" Or dtrow(col).ToString.Trim = "0" Then
                                                    writer.WriteLine("UPDATE CDN.TwrESklep SET Twes_ESklepStatus = " & _
                                                                     spr_Dostępny & _
                                                                     " 2 end , Twes_ESklepDostepnosc = " & spr_Niedostępny & _
                                                                     "-1 end FROM CDN.TwrESklep INNER JOIN CDN.Towary ON CDN.TwrESklep.Twes_TwrId = CDN.Towary.Twr_TwrId WHERE (CDN.Towary.Twr_ProducentKod = '" & _
                                                                     Sql_Tekst(spr_F3) & _
                                                                     " " & Sql_Tekst(rekordy_Naglowka(col.Ordinal)) & "')")
                                                ElseIf IsNumeric(dtrow(col).ToString) AndAlso dtrow(col).ToString = 1 Then
                                                    writer.WriteLine("UPDATE CDN.TwrESklep SET Twes_ESklepStatus = " & _
                                                                     spr_Dostępny & _
                                                                     " 1 end , Twes_ESklepDostepnosc = " & spr_Niedostępny & _
                                                                     " 6 end FROM CDN.TwrESklep INNER JOIN CDN.Towary ON CDN.TwrESklep.Twes_TwrId = CDN.Towary.Twr_TwrId WHERE (CDN.Towary.Twr_ProducentKod = '" & _
                                                                     Sql_Tekst(spr_F3) & _
                                                                     " " & Sql_Tekst(rekordy_Naglowka(col.Ordinal)) & "')")
                                                Else
                                                    writer.WriteLine("UPDATE CDN.TwrESklep SET Twes_ESklepStatus = " & _
                                                                     spr_Dostępny & _
                                                                     " 1 end , Twes_ESklepDostepnosc = " & spr_Niedostępny & _
                                                                     " 0 end FROM CDN.TwrESklep INNER JOIN CDN.Towary ON CDN.TwrESklep.Twes_TwrId = CDN.Towary.Twr_TwrId WHERE (CDN.Towary.Twr_ProducentKod = '" & _
                                                                     Sql_Tekst(spr_F3) & _
                                                                     " " & Sql_Tekst(rekordy_Naglowka(col.Ordinal)) & "')")
                                                End If


                                            End If
                                        Catch ex2 As Exception
                                        End Try

                                    Next
                                End If
                            End If

                        ' Stan and Dost hold the values worked out from the flag while reading the
                        ' file, so this branch only copies them into the CASE expressions.
                        Case Is = "Katalog.csv"
                            writer.WriteLine("UPDATE CDN.TwrESklep SET Twes_ESklepStatus = " & _
                                             spr_Dostępny & _
                                             " " & dtrow("Stan") & _
                                             " end  , Twes_ESklepDostepnosc = " & spr_Niedostępny & _
                                             " " & dtrow("Dost") & _
                                             " end FROM CDN.TwrESklep INNER JOIN CDN.Towary ON CDN.TwrESklep.Twes_TwrId = CDN.Towary.Twr_TwrId WHERE (CDN.Towary.Twr_ProducentKod = '" & _
                                             Sql_Tekst(dtrow("Kod")) & "')")


                        ' Reached for "update_inventory.csv", whose read builds the same Kod, Stan
                        ' and Dost columns as the ";" layout.
                        Case Else
                            writer.WriteLine("UPDATE CDN.TwrESklep SET Twes_ESklepStatus = " & _
                                             spr_Dostępny & _
                                             " " & dtrow("Stan") & _
                                             " end  , Twes_ESklepDostepnosc = " & spr_Niedostępny & _
                                             " " & dtrow("Dost") & _
                                             " end FROM CDN.TwrESklep INNER JOIN CDN.Towary ON CDN.TwrESklep.Twes_TwrId = CDN.Towary.Twr_TwrId WHERE (CDN.Towary.Twr_ProducentKod = '" & _
                                             Sql_Tekst(dtrow("Kod")) & "')")

                    End Select

                    ' Flushing after each row means the lines written before an error are already
                    ' in the file when the catch closes it.
                    writer.Flush()
                Next

                writer.Close()
                Label3.Text = saveFileDialog_Sql.FileName
                Button_Zapisz.Enabled = False
                JK_Progres_Ukryj(JK_Progres)
                Form_Komunikat_Module.Komunikat("Zielone", "ICO_Uwaga", "", "Plik " & saveFileDialog_Sql.FileName & "||został zapisany poprawnie.", "", "ICO_OK", "", "")
            Catch ex As Exception
                ' Closing here releases the file after an error. The statements already flushed
                ' stay in it, and Label3 is not set.
                writer.Close()
                JK_Progres_Ukryj(JK_Progres)
                Form_Komunikat_Module.Komunikat("Czerwone", "ICO_Uwaga", "Błąd", ex.Message, "", "ICO_OK", "", "")
            End Try
        End If
    End Sub
End Class
