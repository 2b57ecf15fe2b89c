' Stand-in for the Microsoft ACE OLE DB provider, a Windows component that cannot be had here.
' Only what Form1 calls: the workbook named by Data Source is read with the ExcelDataReader
' package, as the provider reads it for "SELECT * FROM [Sheet$]".
Imports System.IO
Imports System.Text.RegularExpressions
Imports ExcelDataReader

Namespace OleDb

    Public Class OleDbConnection
        Implements IDisposable
        Friend ReadOnly Zrodlo As String
        Friend ReadOnly Naglowki As Boolean
        Friend ReadOnly Tekst As Boolean
        Friend Strumien As Stream

        Public Sub New(ByVal connectionString As String)
            Dim ustawienia As New Data.Common.DbConnectionStringBuilder
            ustawienia.ConnectionString = connectionString
            Zrodlo = ustawienia("Data Source")
            Dim wlasciwosci As String = UCase(ustawienia("Extended Properties")).Replace(" ", "")
            Naglowki = wlasciwosci.Contains("HDR=YES")
            Tekst = wlasciwosci.Contains("IMEX=1")
        End Sub

        Public Sub Open()
            Strumien = File.OpenRead(Zrodlo)
        End Sub

        Public Sub Close()
            If Strumien IsNot Nothing Then Strumien.Dispose()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub
    End Class

    Public Class OleDbCommand
        Friend ReadOnly Polecenie As String
        Friend ReadOnly Polaczenie As OleDbConnection

        Public Sub New(ByVal cmdText As String, ByVal connection As OleDbConnection)
            Polecenie = cmdText
            Polaczenie = connection
        End Sub

        Public Sub Dispose()
        End Sub
    End Class

    Public Class OleDbDataAdapter
        Private ReadOnly Polecenie As OleDbCommand

        Public Sub New(ByVal selectCommand As OleDbCommand)
            Polecenie = selectCommand
        End Sub

        ' Fills the table from the sheet named in "SELECT * FROM [Name$]". With HDR=YES the first
        ' row names the columns, a blank cell giving F and the column's number; an empty cell is
        ' DBNull, and with IMEX=1 every value is text. A file that is no workbook, or a workbook
        ' without the sheet, throws.
        Public Sub Fill(ByVal dataTable As DataTable)
            Dim arkusz As String = Regex.Match(Polecenie.Polecenie, "\[(.*)\$\]").Groups(1).Value
            Dim polaczenie As OleDbConnection = Polecenie.Polaczenie
            Using czytnik As IExcelDataReader = ExcelReaderFactory.CreateReader(polaczenie.Strumien)
                Do While czytnik.Name <> arkusz
                    If Not czytnik.NextResult() Then Throw New ArgumentException("Arkusz '" & arkusz & "' nie istnieje w pliku " & polaczenie.Zrodlo & ".")
                Loop
                Dim naglowek As Boolean = polaczenie.Naglowki AndAlso czytnik.Read()
                For i As Integer = 0 To czytnik.FieldCount - 1
                    Dim nazwa As String = If(naglowek, Convert.ToString(czytnik.GetValue(i)).Trim, "")
                    dataTable.Columns.Add(If(nazwa = "", "F" & (i + 1), nazwa), If(polaczenie.Tekst, GetType(String), GetType(Object)))
                Next
                Do While czytnik.Read()
                    Dim wiersz As DataRow = dataTable.NewRow
                    For i As Integer = 0 To czytnik.FieldCount - 1
                        Dim wartosc As Object = czytnik.GetValue(i)
                        If wartosc IsNot Nothing Then wiersz(i) = If(polaczenie.Tekst, Convert.ToString(wartosc), wartosc)
                    Next
                    dataTable.Rows.Add(wiersz)
                Loop
            End Using
        End Sub

        Public Sub Dispose()
        End Sub
    End Class
End Namespace
