''' <summary>
''' Dialog form whose two buttons record OK or Cancel in DialogResult and then close, so the caller
''' sees the choice.
''' </summary>
Public Class CommentResult

    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        ' Set before Close so that ShowDialog returns OK rather than the default result.
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

End Class
