Public Module Module_JK_Tabele
    Public _Wspolpraca_Z_Optima As Boolean
    Public _Wspolpraca_Z_Subiekt As Boolean
    Public _Czy_Jest_SQL As Boolean

    ' The table the importers read a file into and the save step writes from.
    Public DataTable_Stany As New DataTable

    ' The form's Tag says whether it may run: True when none of the flags asks for a database.
    ' No database connection is made.
    Public Sub Ustal_Connection(ByVal forma As Form)
        forma.Tag = Not (_Wspolpraca_Z_Optima Or _Wspolpraca_Z_Subiekt Or _Czy_Jest_SQL)
    End Sub
End Module
