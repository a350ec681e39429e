''' <summary>
''' The common dialogs of the programs.
''' </summary>
Public Class cls共通

    ''' <summary>
    ''' Asks for the password in one masked field: OK or Enter puts the number typed into
    ''' mintPassWord and closes, Cancel or Esc closes with mintPassWord left at -1.
    ''' </summary>
    Public Class mFrmPassWord
        Inherits Form

        Public mintPassWord As Integer = -1
        Friend ReadOnly txtPassWord As New NnsTextBox.NnsTextBox With {.UseSystemPasswordChar = True, .MaxLength = 9, .Location = New Point(24, 20), .Size = New Size(160, 20)}
        Friend WithEvents btnOK As New Button With {.Text = "OK", .DialogResult = DialogResult.OK, .Location = New Point(24, 56)}
        Private ReadOnly btnCancel As New Button With {.Text = "キャンセル", .DialogResult = DialogResult.Cancel, .Location = New Point(110, 56)}

        Public Sub New()
            Text = "パスワード"
            ClientSize = New Size(208, 96)
            FormBorderStyle = FormBorderStyle.FixedDialog
            MaximizeBox = False
            MinimizeBox = False
            StartPosition = FormStartPosition.CenterParent
            AcceptButton = btnOK
            CancelButton = btnCancel
            Controls.AddRange(New Control() {txtPassWord, btnOK, btnCancel})
        End Sub

        Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click
            mintPassWord = CInt(Val(txtPassWord.Text))
        End Sub
    End Class
End Class
