''' <summary>
''' Hides this window whenever its picture box is clicked, instead of closing it.
''' </summary>
Public Class About

    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        Me.Hide()
    End Sub

End Class
