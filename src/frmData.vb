Imports System.Windows.Forms
Public Class frmData

    Private Sub btnSet_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSet.Click
        ' Assigns every line of the text box to FrmMain.ArrTotal as a new array, then closes the
        ' form.
        FrmMain.ArrTotal = txtData.Lines
        Me.Close()
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        SaveFileDialog1.Filter = "TXT Files (*.txt*)|*.txt"
        If SaveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            ' The True argument appends the text to an existing file rather than overwriting it.
            My.Computer.FileSystem.WriteAllText(SaveFileDialog1.FileName, txtData.Text, True)
        End If
    End Sub
End Class
