''' <summary>
''' A form whose Load handler is empty, so loading it sets up no state of its own.
''' </summary>
Public Class Form2

    Private Sub Form2_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class
