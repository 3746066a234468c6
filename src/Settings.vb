''' <summary>
''' Settings dialog: clicking the picture box opens a file picker that puts a chosen SQLite file
''' into the database path field, OK normalizes the start mode and closes with an OK result, and
''' Cancel closes with a Cancel result.
''' </summary>
Public Class Settings
    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click
        With OpenFileDialog1
            .FileName = "NetIO-GUI.sqlite"
            .Filter = "SQLite Dateien (*.sqlite)|*.sqlite"
            .RestoreDirectory = True
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                txt_dbfile.Text = .FileName
            End If
        End With

    End Sub

    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        ' Lower-casing first makes the check case-insensitive, and any other text, including
        ' empty, falls back to client, so "Server" becomes "server" and "Host" becomes "client".
        cb_Startmode.Text = cb_Startmode.Text.ToLower()
        If cb_Startmode.Text <> "server" And cb_Startmode.Text <> "client" Then
            cb_Startmode.Text = "client"
        End If
        DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles Cancel_Button.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Process.Start("https://macvendors.com/register")
    End Sub
End Class
