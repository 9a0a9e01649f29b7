''' <summary>
''' Wires the registration dialog's buttons: ntb_resu runs blitch on the entered key, and
''' ntb_resu_on closes the dialog.
''' </summary>
Public Class di_resuxb

    Private Sub ntb_resu_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ntb_resu.Click
        blitch()
    End Sub

    Private Sub ntb_resu_on_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ntb_resu_on.Click
        Me.Close()
    End Sub
End Class
