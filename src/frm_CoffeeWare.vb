''' <summary>
''' Closes itself when its button is clicked; the main form opens it modally.
''' </summary>
Public Class frm_CoffeeWare

    Private Sub btn_Close_Click(sender As Object, e As EventArgs) Handles btn_Close.Click
        Me.Close()
    End Sub

End Class
