''' <summary>
''' Handles ddlCSL1's SelectedIndexChanged event with an empty handler, so changing the selection
''' runs nothing here.
''' </summary>
Public Class Prediction

    Private Sub ddlCSL1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ddlCSL1.SelectedIndexChanged

    End Sub
End Class
