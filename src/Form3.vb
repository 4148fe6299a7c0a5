''' <summary>
''' A form that closes itself when Button1 is clicked and holds no other logic.
''' </summary>
Public Class Form3

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Close()
    End Sub
End Class
