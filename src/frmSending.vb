''' <summary>
''' Shown while the files are sent; lblEvent tells the file and its progress. It takes the keys
''' while it is shown, so F1 and F3 pressed here act as on the main window.
''' </summary>
Public Class frmSending

    Private Sub frmSending_KeyDown(ByVal sender As Object, _
                                   ByVal e As System.Windows.Forms.KeyEventArgs) _
                               Handles MyBase.KeyDown
        Select Case e.KeyCode
            Case Keys.F1
                frmMT0604.btn01.PerformClick()
            Case Keys.F3
                frmMT0604.btn03.PerformClick()
        End Select
    End Sub
End Class
