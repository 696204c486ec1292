''' <summary>
''' Form whose button splits the text box contents at line breaks and loops over the pieces.
''' </summary>
Public Class test
    Private Sub test_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim a() As String = TextBox1.Text.Split(vbCrLf)
        For Each s In a

        Next
    End Sub
End Class
