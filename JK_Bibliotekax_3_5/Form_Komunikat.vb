''' <summary>
''' Modal message window whose colour, icon, text and buttons Komunikat sets before showing it.
''' </summary>
Public Class Form_Komunikat

End Class
