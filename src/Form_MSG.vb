''' <summary>
''' A message dialog that closes itself when OK is clicked.
''' </summary>
Public Class Form_MSG

    Private Sub Button_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_OK.Click
        Me.Close()
    End Sub

End Class
