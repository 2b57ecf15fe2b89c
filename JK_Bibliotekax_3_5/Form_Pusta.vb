Public Class Form_Pusta

    ' "Opcje" shows the options panel, filled anew from JK_Module1.DGV_Par_Dodatkowe, in front
    ' of the form's own controls, and hides it again.
    Private Sub TSB_Opcje_Click(sender As System.Object, e As System.EventArgs) Handles TSB_Opcje.Click
        If _Form_Opcje.Visible Then
            _Form_Opcje.Visible = False
            Exit Sub
        End If
        DGV_Opcje.Rows.Clear()
        For Each wiersz As String() In DGV_Par_Dodatkowe
            DGV_Opcje.Rows.Add(wiersz(0), wiersz(1))
        Next
        _Form_Opcje.Visible = True
        _Form_Opcje.BringToFront()
    End Sub

    ' An edited value is kept back in its row of DGV_Par_Dodatkowe.
    Private Sub DGV_Opcje_CellEndEdit(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGV_Opcje.CellEndEdit
        CType(DGV_Par_Dodatkowe(e.RowIndex), String())(1) = Convert.ToString(DGV_Opcje.Rows(e.RowIndex).Cells(1).Value)
    End Sub
End Class
