''' <summary>
''' Shows the program's title, its version prefixed "Verze ", and Form2's textAktualizace message;
''' Button1 closes the window.
''' </summary>
Public Class Form3

    Private Sub Form3_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Label1.Text = My.Application.Info.Title
        Label2.Text = "Verze " & My.Application.Info.Version.ToString
        Label3.Text = Form2.textAktualizace
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

End Class
