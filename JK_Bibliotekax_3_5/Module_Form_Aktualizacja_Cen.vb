Public Module Module_Form_Aktualizacja_Cen
    ' True in the DEMO version, which limits how much the program writes.
    Public demo As Boolean
End Module
