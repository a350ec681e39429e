Imports System.IO

Public Class StartTests

    <Fact>
    Public Sub StartShowsHeaderAndDefaults_F1SavesStaffLevelAndPath()
        ' F1 rewrites Common.xml, so the body runs inside Keeping for that file.
        Keeping(Ini & "Common.xml",
            Sub()
                Dim frm = Start()
                Try
                    ' The header texts are joined into one string so each piece can be found
                    ' whichever label holds it.
                    Dim head = String.Join(" ", frm.CntHP.Controls.Cast(Of Control).Select(Function(c) c.Text))
                    For Each s In {"ハンディー 送信処理", "本店", "Ver 1.0.0", "店舗番号: 1", "端末番号: 1", "担当者: 1"}
                        Assert.Contains(s, head)
                    Next
                    Assert.Equal({"1", "0", "9999", "0", "999999999", "COM1", "115200", "抽出条件を確認して、まず ＰＬＵファイルを作成して下さい"},
                                 {frm.txtTenpo.Text, frm.txtBumonFrom.Text, frm.txtBumonTo.Text, frm.txtMakerFrom.Text, frm.txtMakerTo.Text,
                                  frm.lblPortNum.Text, frm.lblBaudRate.Text, frm.lblStatus.Text})
                    Assert.True(frm.Panel1.Visible And frm.btn11.Visible And frm.chkTitle.Visible)

                    ' These values are set just before F1 so the saved XML proves F1 writes them;
                    ' 42 is saved as 00042, padded to five digits.
                    glngIni担当者 = 42
                    gintIni担当Level = 3
                    gstrIniCSV_WRITE_PATHLast = "C:\CSV"
                    Key(frm, Keys.F1)
                    Assert.True(frm.IsDisposed)
                Finally
                    ' F1 normally closes the form; this closes it only when an assertion failed
                    ' first.
                    If Not frm.IsDisposed Then frm.Close()
                End Try
                Dim xml = File.ReadAllText(Ini & "Common.xml", SJIS)
                For Each s In {"<Xml担当者>00042</Xml担当者>", "<Xml担当Level>3</Xml担当Level>", "<XmlCSV_WRITE_PATHLast>C:\CSV</XmlCSV_WRITE_PATHLast>", "<Xml店舗>1</Xml店舗>"}
                    Assert.Contains(s, xml)
                Next
            End Sub)
    End Sub

    <Fact>
    Public Sub UserFolderHidesSendingAndSettings()
        ' Passing "U1" to InWindow runs the program against this folder's copies of both settings
        ' files, where the sending controls are hidden and Shift never brings up F4.
        Directory.CreateDirectory(Bin & "/U1/INI")
        File.Copy(Ini & "Common.xml", Bin & "/U1/INI/Common.xml", True)
        File.Copy(Ini & "Handy_B.xml", Bin & "/U1/INI/Handy_B.xml", True)
        InWindow(Sub(frm)
                     Assert.Contains("ハンディー 送信ファイル作成", String.Join(" ", frm.CntHP.Controls.Cast(Of Control).Select(Function(c) c.Text)))
                     Assert.False(frm.Panel1.Visible Or frm.btn11.Visible Or frm.chkTitle.Visible)
                     Key(frm, Keys.ShiftKey)
                     Assert.False(frm.btn04.Visible)
                 End Sub, "U1")
    End Sub

    <Fact>
    Public Sub StartMainRefusesMissingOrBrokenCommonSettings()
        Dim ok As Boolean
        SetArgs()
        Keeping(Ini & "Common.xml",
            Sub()
                File.Delete(Ini & "Common.xml")
                ' A missing file and a truncated, unparsable file give different messages, and in
                ' both cases fncStartMain returns False.
                Assert.Equal({"設定ファイル Common.xmlがありません"}, Dialogs(Sub() ok = fncStartMain()))
                Assert.False(ok)
                File.WriteAllText(Ini & "Common.xml", "<cls初期設定><Xml会社>1", SJIS)
                Assert.Equal({"設定ファイル Common.xmlの内容が不正です。"}, Dialogs(Sub() ok = fncStartMain()))
                Assert.False(ok)
            End Sub)
    End Sub

    <Fact>
    Public Sub StartEndsWithoutHandyIniOrDatabase()
        Dim frm As frmMT0604 = Nothing
        Keeping(Ini & "Handy_B.xml",
            Sub()
                File.Delete(Ini & "Handy_B.xml")
                ' Start shows the error and returns a form that is already disposed.
                Assert.Equal({"設定ファイル Handy_B.xmlがありません"}, Dialogs(Sub() frm = Start()))
                Assert.True(frm.IsDisposed)
                File.WriteAllText(Ini & "Handy_B.xml", "<HandyIni><XmlPort>1")
                Assert.Equal({"設定ファイル Handy_B.xmlの内容が不正です。"}, Dialogs(Sub() frm = Start()))
                Assert.True(frm.IsDisposed)
            End Sub)

        ' Settings that point at a port where no database listens.
        Directory.CreateDirectory(Bin & "/U2/INI")
        File.Copy(Ini & "Handy_B.xml", Bin & "/U2/INI/Handy_B.xml", True)
        ' The copy is written back in SJIS, the encoding it was read with, so only the port in the
        ' connection string changes.
        File.WriteAllText(Bin & "/U2/INI/Common.xml", File.ReadAllText(Ini & "Common.xml", SJIS).Replace("Port=3306", "Port=1"), SJIS)
        Assert.StartsWith("データベースに接続できません。", Dialogs(Sub() frm = Start("U2")).Single())
        Assert.True(frm.IsDisposed)
    End Sub

    <Fact>
    Public Sub RangeFieldsCheckOnLeaving_ArrowsAndEnterMove()
        InWindow(Sub(frm)
                     Dim e As New KeyPressEventArgs("a"c)
                     ' OnKeyPress is protected, so it is called by name; a letter comes back
                     ' Handled, meaning non-digits are blocked.
                     Invoke(frm.txtBumonTo, "OnKeyPress", e)
                     Assert.True(e.Handled)

                     frm.txtBumonTo.Focus()
                     ' 10000 is one above the 9999 default, so leaving the field shows an error
                     ' and focus stays put.
                     frm.txtBumonTo.Text = "10000"
                     Assert.Equal({"入力値が不正です"}, Dialogs(Sub() Key(frm, Keys.Down)))
                     Assert.Same(frm.txtBumonTo, frm.ActiveControl)
                     ' An emptied field becomes 0 and focus moves on to the next field.
                     frm.txtBumonTo.Text = ""
                     Key(frm, Keys.Down)
                     Assert.Equal("0", frm.txtBumonTo.Text)
                     Assert.Same(frm.txtMakerFrom, frm.ActiveControl)
                     Key(frm, Keys.Up)
                     Assert.Same(frm.txtBumonTo, frm.ActiveControl)
                     ' Enter moves forward like Down, and from txtReportTo it moves on to btn07.
                     Key(frm.txtBumonTo, Keys.Enter)
                     Assert.Same(frm.txtMakerFrom, frm.ActiveControl)
                     frm.txtReportTo.Focus()
                     Key(frm.txtReportTo, Keys.Enter)
                     Assert.Same(frm.btn07, frm.ActiveControl)
                 End Sub)
    End Sub
End Class
