''' <summary>
''' Window whose only control is a web browser filling the window.
''' </summary>
Public Class ApexWeb

    Private Sub ApexWeb_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class
