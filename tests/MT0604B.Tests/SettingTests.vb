''' <summary>
''' Checks the settings path behind F4, which is reached only while Shift is held. Holding Shift
''' shows F4 in place of F3, F7 and F11, and releasing it swaps them back. F4 first asks for a
''' password and refuses a wrong one. The right one opens frmSetting, whose port number and rate are
''' then shown on the main window. A later F11 tries that port, and a second window reads the same
''' values back, showing they were stored in Handy_B.xml.
''' </summary>
Public Class SettingTests

    ''' <summary>
    ''' Builds a dialog handler that types text into the password form and clicks OK, so one call
    ''' can answer the password prompt in a Dialogs sequence.
    ''' </summary>
    Private Shared Function Password(text As String) As Action(Of Form)
        Return Sub(f)
                   Dim pw = CType(f, cls共通.mFrmPassWord)
                   pw.txtPassWord.Text = text
                   pw.btnOK.PerformClick()
               End Sub
    End Function

    <Fact>
    Public Sub ShiftShowsF4InPlaceOfF3F7F11WhileHeld()
        InWindow(Sub(frm)
                     Key(frm, Keys.ShiftKey)
                     Assert.Equal({False, False, False, True}, {frm.btn03.Visible, frm.btn07.Visible, frm.btn11.Visible, frm.btn04.Visible})
                     Key(frm, Keys.ShiftKey, up:=True)
                     Assert.Equal({True, True, True, False}, {frm.btn03.Visible, frm.btn07.Visible, frm.btn11.Visible, frm.btn04.Visible})
                 End Sub)
    End Sub

    <Fact>
    Public Sub F4RefusesWrongPassword_RightOneOpensSettingsThatAreSavedAndReadBack()
        Keeping(Ini & "Handy_B.xml",
            Sub()
                InWindow(Sub(frm)
                             Key(frm, Keys.ShiftKey)
                             Assert.Equal({"パスワード", "パスワードが違います。処理を終了します。"}, Dialogs(Sub() Key(frm, Keys.F4), Password("1111")))
                             Key(frm, Keys.ShiftKey)
                             Assert.Equal({"パスワード", "通信設定"},
                                          Dialogs(Sub() Key(frm, Keys.F4), Password("1234"),
                                                  Sub(f)
                                                      Dim s = CType(f, frmSetting)
                                                      s.txtPort.Text = "2"
                                                      s.cboBaudRate.Text = "9600"
                                                      s.btnOK.PerformClick()
                                                  End Sub))
                             Assert.Equal({"COM2", "9600"}, {frm.lblPortNum.Text, frm.lblBaudRate.Text})
                             IO.File.WriteAllText(Handy & "Uri.PLU", "x")
                             ' Uri.PLU is written first so the missing-PLU refusal cannot come up
                             ' before the port open; the message naming COM2 at 9600 shows F11
                             ' uses the saved settings.
                             Assert.StartsWith("通信ポート COM2 (9600) を開けません。", Dialogs(Sub() Key(frm, Keys.F11)).Single())
                         End Sub)
                InWindow(Sub(frm) Assert.Equal({"COM2", "9600"}, {frm.lblPortNum.Text, frm.lblBaudRate.Text}))
            End Sub)
    End Sub
End Class
