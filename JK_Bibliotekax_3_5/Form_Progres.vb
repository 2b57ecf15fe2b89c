''' <summary>
''' Progress window that JK_Module1 centres over a form, shows and hides.
''' </summary>
Public Class Form_Progres

End Class
