''' <summary>
''' A form whose only behaviour is closing itself when Button1 is clicked.
''' </summary>
Public Class FRegister

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
End Class
