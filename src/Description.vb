''' <summary>
''' Shows the text that ThreeNHalf's "Get Text" built.
''' </summary>
Public Class Description
    Private Sub Description_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        txtDescription.Text = ThreeNHalf.sText
    End Sub
End Class
