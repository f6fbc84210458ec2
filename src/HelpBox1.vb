''' <summary>
''' Help window whose OK button closes it.
''' </summary>
Public Class HelpBox1

    Private Sub btnOK_Click(sender As System.Object, e As System.EventArgs) Handles btnOK.Click
        Me.Close()
    End Sub

End Class
