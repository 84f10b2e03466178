''' <summary>
''' Lets the user choose three fonts and one checkbox option, each stored in the application's
''' default settings. On load, each button shows its stored font so it previews that font, and the
''' checkbox shows the stored CalPop value. Each font button opens a dialog that starts on the
''' current setting. Only on OK does it write the chosen font back to the setting and the button.
''' The checkbox writes and saves its setting on every change, and Escape closes the form.
''' </summary>
Friend Class FontSettings

    Private Sub butRichFont_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butRichFont.Click
        Dim flist As New FontDialog
        With flist
            ' Starting the dialog on the font already in use means Cancel leaves both the setting
            ' and the button unchanged.
            .Font = My.MySettings.Default.RichFont

            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                My.MySettings.Default.RichFont = .Font
                butRichFont.Font = .Font
            End If

        End With
    End Sub

    Private Sub FontSettings_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If

    End Sub

    Private Sub FontSettings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        butRichFont.Font = My.MySettings.Default.RichFont

        butTextFont.Font = My.MySettings.Default.TextFont

        butTreeFont.Font = My.MySettings.Default.TreeFont

        ' If the stored value differs from the designer's state, this assignment raises
        ' CheckedChanged, which writes the same value back and saves.
        chkCalPop.Checked = My.MySettings.Default.CalPop

    End Sub

    Private Sub butTextFont_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butTextFont.Click
        Dim flist As New FontDialog
        With flist
            .Font = My.MySettings.Default.TextFont

            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                My.MySettings.Default.TextFont = .Font
                butTextFont.Font = .Font
            End If

        End With
    End Sub

    Private Sub butTreeFont_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butTreeFont.Click
        Dim flist As New FontDialog
        With flist
            .Font = My.MySettings.Default.TreeFont

            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                My.MySettings.Default.TreeFont = .Font
                butTreeFont.Font = .Font
            End If

        End With
    End Sub

    Private Sub chkCalPop_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCalPop.CheckedChanged
        My.MySettings.Default.CalPop = chkCalPop.Checked
        ' Save persists every current setting, including any fonts chosen earlier in this session.
        My.MySettings.Default.Save()
    End Sub
End Class
