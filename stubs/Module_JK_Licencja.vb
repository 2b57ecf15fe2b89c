' Stand-in for the maker's licence check, which cannot be had here. It always refuses:
' every run is the DEMO version.
Public Module Module_JK_Licencja

    Public ReadOnly _Licencja_Wersja As String = "DEMO"

    Public Function JK_Czy_Demo() As Boolean
        Return True
    End Function
End Module
