' Builds a fixed-width PLU file from the SYOHN table and sends it to a handheld terminal over a
' serial port. Load reads Handy_B.xml into gudtMyIni and Shown opens the database; F7 then counts
' and selects the rows matching the on-screen ranges and writes Uri.PLU one 53-byte record per
' row, copying it to per-store names. F11 opens the port and sends that file, optionally with
' Title.dat, repeating for further terminals on request. The build loop and the send can be
' stopped through the shared gblnFlgCancel flag, which F1 and F3 set while DoEvents keeps the
' window responsive.
Imports System.Text
Imports System.IO
Imports System.Xml.Serialization
Imports System.Data.OracleClient

Public Class frmMT0604
    ''' <summary>
    ''' Settings deserialized from Handy_B.xml by fncReadHandyIni; Load reads the printer, port and
    ''' baud rate from it.
    ''' </summary>
    Public gudtMyIni As HandyIni
    ''' <summary>
    ''' One command object reused by both count queries, so each call overwrites its text and
    ''' connection before running.
    ''' </summary>
    Private mcmdMate As New OracleCommand

    ''' <summary>
    ''' Load order matters: the header and key panel are set up first, then the settings file,
    ''' because the port and baud labels below read gudtMyIni.
    ''' </summary>
    Private Sub frmMT0604_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        gstrVER = "Ver " & Me.ProductVersion

        ' A False start ends the whole program with End instead of just closing this form.
        If fncStartMain() = False Then
            End
        End If

        Init_HeadPanel()
        Init_FuncPanel()

        ' A non-zero result (-1 missing file, -2 unreadable content) closes the form; Shown then
        ' sees IsDisposed and skips the database setup.
        If fncReadHandyIni() <> 0 Then
            Close()
        End If
        ' With a user directory or the "ASP" printer, the serial-send controls are hidden, and the
        ' header is retitled to file creation only; the PLU file is then left for the terminal to
        ' fetch, matching the status text chosen at the end of btn07_Click.
        If (gstrUserDir <> "") Or (Trim(gudtMyIni.XmlMyPrinter) = "ASP") Then
            lbl11.Visible = False
            btn11.Visible = False
            Panel1.Visible = False
            chkTitle.Visible = False
            gintMaxSendCount = 100000
            Label10.Text = "送信可能件数は 最大100,000件です。"
            CntHP.mcntHP_NAME(0) = "ハンディー 送信ファイル作成"
        End If
        gintMaxSendCount = 100000
        Label10.Text = "送信可能件数は 最大100,000件です。"

        CntHP.mcntHP_Disp()

        Set_Crctab16()
        With Me
            .txtTenpo.Text = gintIni店舗.ToString
            .lbl商品マスター件数.Text = ""
            .lblPLU件数.Text = ""
            .lbl抽出件数.Text = ""
            .lblStatus.Text = "初期情報を取得中・・・　しばらくお待ちください"
            .lblPortNum.Text = "COM" & gudtMyIni.XmlPort
            .lblBaudRate.Text = gudtMyIni.XmlBaudRate
        End With
        InitTextBox()
    End Sub

    Private Sub frmMT0604_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        Dim strInitDB As String = ""
        ' Mono raises Shown even after Load has closed the form.
        If IsDisposed Then Exit Sub
        Me.Refresh()
        ' An empty string means the database opened; any other text is the message to show before
        ' closing.
        strInitDB = fncInitDB()
        If strInitDB <> "" Then
            MessageBox.Show(strInitDB, _
                            "確認", _
                             MessageBoxButtons.OK, _
                             MessageBoxIcon.Warning)
            Close()
        End If

        Me.lblStatus.Text = "抽出条件を確認して、まず ＰＬＵファイルを作成して下さい"
    End Sub

    ''' <summary>
    ''' The current operator, level and last CSV path are put into the shared settings before
    ''' psb共通終了 runs, and the connection is closed only after it.
    ''' </summary>
    Private Sub frmMT0604_FormClosed(ByVal sender As Object, _
                                     ByVal e As System.Windows.Forms.FormClosedEventArgs) _
                                     Handles Me.FormClosed
        gobjCommDB.Xml初期設定.Xml担当者 = Format(glngIni担当者, "00000")
        gobjCommDB.Xml初期設定.Xml担当Level = Format(gintIni担当Level, "0")
        gobjCommDB.Xml初期設定.XmlCSV_WRITE_PATHLast = gstrIniCSV_WRITE_PATHLast

        gobjCommDB.psb共通終了()
        gobjCommDB.mcnnMate.Close()
        gobjCommDB = Nothing
        gobjSYOHN = Nothing

    End Sub

    ''' <summary>
    ''' Returns 0 on success, -1 if the file is missing and -2 if it cannot be deserialized; the
    ''' file sits under the program directory plus gstrUserDir and is read as Shift_JIS.
    ''' </summary>
    Private Function fncReadHandyIni() As Integer
        Dim istrmMyStream As StreamReader   'ストリーム
        Dim serializer As XmlSerializer     'シリアライザ
        Dim enc As Encoding = Encoding.GetEncoding("Shift_JIS")
        serializer = New XmlSerializer(GetType(HandyIni))

        Dim strFileName As String = My.Application.Info.DirectoryPath & gstrUserDir & "\INI\Handy_B.xml"
        If My.Computer.FileSystem.FileExists(strFileName) = False Then
            MessageBox.Show("設定ファイル Handy_B.xmlがありません", _
                            "確認", _
                             MessageBoxButtons.OK, _
                             MessageBoxIcon.Warning)
            Return -1
        End If

        istrmMyStream = New StreamReader(strFileName, enc)
        ' The stream is closed on both the success and the failure path, so a bad file is not left
        ' open.
        Try
            gudtMyIni = serializer.Deserialize(istrmMyStream)
            istrmMyStream.Close()

        Catch ex As Exception
            istrmMyStream.Close()
            MessageBox.Show("設定ファイル Handy_B.xmlの内容が不正です。", _
                            "確認", _
                             MessageBoxButtons.OK, _
                             MessageBoxIcon.Warning)
            Return -2
        End Try

        Return 0

    End Function

    ''' <summary>
    ''' Default From/To values wide enough that every department, maker, class and report code
    ''' passes the BETWEEN filters in MakeSQL_Where.
    ''' </summary>
    Private Sub InitTextBox()
        With Me
            .txtBumonFrom.Text = "0"
            .txtBumonTo.Text = "9999"
            .txtMakerFrom.Text = "0"
            .txtMakerTo.Text = "999999999"
            .txtClassFrom.Text = "0"
            .txtClassTo.Text = "9999"
            .txtReportFrom.Text = "0"
            .txtReportTo.Text = "9999"
        End With

    End Sub


    ''' <summary>
    ''' KeyPreview, set in Init_HeadPanel, lets the form see these keys before the focused control
    ''' does.
    ''' </summary>
    Private Sub frmMT0604_KeyDown(ByVal sender As Object, _
                                  ByVal e As System.Windows.Forms.KeyEventArgs) _
                               Handles MyBase.KeyDown
        Select Case e.KeyCode
            ' Up and Down walk the tab order but stop at the first box (store) and the last box
            ' (report To) instead of wrapping.
            Case Keys.Up
                If Me.ActiveControl IsNot txtTenpo Then
                    SelectNextControl(Me.ActiveControl, False, True, True, True)
                End If
            Case Keys.Down
                If Me.ActiveControl IsNot txtReportTo Then
                    SelectNextControl(Me.ActiveControl, True, True, True, True)
                End If
            Case Keys.F1
                If btn01.Visible Then btn01_Click(sender, e)
            Case Keys.F3
                If btn03.Visible Then btn03_Click(sender, e)
            Case Keys.F4
                If btn04.Visible Then btn04_Click(sender, e)
            Case Keys.F7
                If btn07.Visible Then btn07_Click(sender, e)
            Case Keys.F11
                If btn11.Visible Then btn11_Click(sender, e)
            ' Holding Shift swaps the key row: F3, F7 and F11 are hidden and F4 (settings)
            ' appears, but only when the send panel is visible; KeyUp swaps them back.
            Case Keys.ShiftKey
                btn03.Visible = False
                lbl03.Visible = False
                btn07.Visible = False
                lbl07.Visible = False
                btn11.Visible = False
                lbl11.Visible = False
                btn04.Visible = Panel1.Visible
                lbl04.Visible = Panel1.Visible
        End Select
    End Sub
    Private Sub frmMT0604_KeyUp(ByVal sender As Object, _
                                ByVal e As System.Windows.Forms.KeyEventArgs) _
                            Handles MyBase.KeyUp
        ' The Not btn03.Visible test restores the row only if Shift had actually hidden it.
        If e.KeyCode = Keys.ShiftKey And Not btn03.Visible Then
            btn03.Visible = True
            lbl03.Visible = True
            btn07.Visible = True
            lbl07.Visible = True
            btn11.Visible = Panel1.Visible
            lbl11.Visible = Panel1.Visible
            btn04.Visible = False
            lbl04.Visible = False
        End If

    End Sub
    ''' <summary>
    ''' Setting the cancel flag first lets a running build loop or send, which checks it after
    ''' DoEvents, stop before the form goes away.
    ''' </summary>
    Private Sub btn01_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn01.Click

        gblnFlgCancel = True
        If Not gobjSerialPort Is Nothing Then
            frmSending.lblEvent.Text = "送信中断の処理中・・・"
        End If
        Close()
    End Sub

    Private Sub btn03_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn03.Click
        ' While the Shift row is showing, F3 just restores the normal row; otherwise it requests a
        ' stop of the build or send, or returns focus to the store box when no port is open.
        If btn04.Visible = True Then
            btn03.Visible = True
            btn07.Visible = True
            btn11.Visible = True
            btn04.Visible = False
            lbl04.Visible = False
        Else
            gblnFlgCancel = True
            If Not gobjSerialPort Is Nothing Then
                frmSending.lblEvent.Text = "送信中断の処理中・・・"
            Else
                txtTenpo.Focus()
            End If
        End If

    End Sub

    Private Sub btn04_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn04.Click

        ' The settings dialog opens only when the entered number matches gintIniSuperPassWord;
        ' either way the normal key row is restored afterwards.
        Dim objFrmPw As New cls共通.mFrmPassWord

        objFrmPw.ShowDialog()
        If objFrmPw.mintPassWord <> gintIniSuperPassWord Then
            MsgBox("パスワードが違います。処理を終了します。")
        Else
            lblStatus.Text = ""
            frmSetting.ShowDialog()
        End If

        btn03.Visible = True
        lbl03.Visible = True
        btn07.Visible = True
        lbl07.Visible = True
        btn11.Visible = True
        lbl11.Visible = True
        btn04.Visible = False
        lbl04.Visible = False

    End Sub

    ''' <summary>
    ''' Builds Uri.PLU: checks the filtered count against the limit, checks the company has any
    ''' products, selects rows through the same WHERE as the count, writes one record per row and
    ''' copies the result to store-numbered files. Errors jump to L0, which shows strErrMsg; normal
    ''' ends jump to L1.
    ''' </summary>
    Private Sub btn07_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn07.Click

        Dim strFile As String = ""
        Dim strRec As String = ""
        Dim strSql As String = ""
        Dim strErrMsg As String = "商品マスター情報の取得に失敗しました。"
        Dim i As Integer
        Dim intMax As Integer
        Dim intErrCnt As Integer = 0
        Dim intReadCnt As Integer
        Dim intRecCount As Integer
        Dim intAllCount As Integer
        Dim objDr As DataRow
        Dim strUPDFile As String = ""

        Me.Cursor = Cursors.WaitCursor

        lblStatus.Text = " ＰＬＵファイル作成中・・・"
        lbl商品マスター件数.Text = ""
        lbl抽出件数.Text = ""
        lblPLU件数.Text = ""
        Me.Refresh()

        ' A failed count returns -1, which passes the limit test and lets the later checks decide.
        intRecCount = fncGetCount()
        If gintMaxSendCount < intRecCount Then
            lbl抽出件数.Text = intRecCount.ToString("#,##0")
            lbl抽出件数.Refresh()
            strErrMsg = "抽出件数が " & gintMaxSendCount.ToString("#,##0") & "件を超えています。" & vbCrLf & _
                        "条件を再設定して下さい。 処理を中止します。"
            GoTo L0
        End If

        intAllCount = fncGetAllCount()
        lbl商品マスター件数.Text = Format(intAllCount, "##,###,##0")
        lbl商品マスター件数.Refresh()

        ' Zero products, or -1 from a failed count, stops with the default retrieval-failure
        ' message.
        If intAllCount < 1 Then GoTo L0

        strUPDFile = My.Application.Info.DirectoryPath & C_DIR_HANDY & "\" & "Uri.PLU"
        ' The writer below opens in append mode, so the old file is deleted first; otherwise new
        ' records would follow the previous build's.
        If My.Computer.FileSystem.FileExists(strUPDFile) Then
            My.Computer.FileSystem.DeleteFile(strUPDFile)
        End If

        strSql = strSql & " SELECT "
        strSql = strSql & "  NVL(CD     ,0  ) AS CD "
        strSql = strSql & " ,NVL(NM     ,' ') AS NM "
        strSql = strSql & " ,NVL(BUMON  ,0  ) AS BUMON "
        strSql = strSql & " ,NVL(URITAX ,0  ) AS URITAX "
        strSql = strSql & " ,NVL(SIRTAX ,0  ) AS SIRTAX "
        strSql = strSql & " ,NVL(UKINS  ,0  ) AS UKINS "
        strSql = strSql & " ,NVL(UKIN   ,0  ) AS UKIN "
        strSql = strSql & " ,NVL(DKINS  ,0  ) AS DKINS "
        strSql = strSql & " ,NVL(DKIN   ,0  ) AS DKIN "
        strSql = strSql & " FROM SYOHN "
        strSql = strSql & MakeSQL_Where()
        strSql = strSql & " ORDER BY CD"
        ' MakeSQL_Where is shared with fncGetCount, so the rows fetched are the same set that was
        ' counted; ORDER BY CD writes the file in code order.
        If gobjSYOHN.fncSQL_DataTable_EXEC(strSql) = False Then GoTo L0


        intReadCnt = gobjSYOHN.mDBTable.Rows.Count
        lbl抽出件数.Text = intReadCnt.ToString("###,##0")
        lbl抽出件数.Refresh()

        If intReadCnt <= 0 Then
            Me.lblPLU件数.Text = "0"
            Me.lblStatus.Text = "店舗： " & Me.txtTenpo.Text & " のＰＬＵデータはありませんでした。"
            GoTo L1
        ElseIf gintMaxSendCount < intReadCnt Then
            strErrMsg = "抽出件数が " & gintMaxSendCount.ToString("#,##0") & "件を超えています。" & vbCrLf & _
                        "条件を再設定して下さい。 処理を中止します。"
            GoTo L0
        End If

        ' Cleared just before the loop so a cancel from an earlier run does not stop this one.
        gblnFlgCancel = False
        Using sw As New StreamWriter(strUPDFile, True, Encoding.Default)
            intMax = gobjSYOHN.mDBTable.Rows.Count - 1

            For i = 0 To intMax
                If gblnFlgCancel Then
                    Me.lblPLU件数.Text = Format((i + 1), "###,##0")
                    Me.lblPLU件数.Refresh()
                    strErrMsg = "ＰＬＵファイルの作成を中止しました。"
                    GoTo L0
                End If
                ' An empty string means the record was not 53 bytes; the user can skip that code
                ' (counted in intErrCnt) or stop the whole build.
                strRec = fncMake1Line(i)
                If strRec = "" Then
                    strErrMsg = "不正なデータ桁数があります。 JAN = " & gobjSYOHN.mDBTable.Rows(i).Item("CD") & vbCrLf & _
                                "データの内容をご確認下さい。 " & vbCrLf & vbCrLf & _
                                "「ＯＫ」で この商品コードを除いて処理を継続します。" & vbCrLf & _
                                "「キャンセル」で 処理を中止します。"
                    intErrCnt = intErrCnt + 1
                    If MessageBox.Show(strErrMsg, _
                                         "確認", _
                                         MessageBoxButtons.OKCancel, _
                                         MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Cancel Then
                        strErrMsg = "ＰＬＵファイルの作成を中止しました。"
                        GoTo L0
                    End If
                End If

                If strRec <> "" Then
                    sw.WriteLine(strRec)
                End If
                ' Every 100 rows the count is shown and DoEvents lets F1/F3 clicks set
                ' gblnFlgCancel, which is checked at the top of the next pass.
                If i Mod 100 = 0 Then
                    Me.lblPLU件数.Text = Format((i - intErrCnt), "###,##0")
                    Me.lblPLU件数.Refresh()
                    System.Windows.Forms.Application.DoEvents()
                End If
            Next
        End Using

        '*** 店舗ロック 対応 【START】
        If gintSyohnTenpoLock = 1 Then
            If mdtbTENPO Is Nothing Then
                mdtbTENPO = New DataTable
                GetMaster(mdtbTENPO, "TENPO", Nothing)
            End If

            For Each objDr In mdtbTENPO.Rows
                strFile = My.Application.Info.DirectoryPath & C_DIR_HANDY & "\Uri" & objDr("CD").ToString.PadLeft(4, "0"c) & ".PLU"
                My.Computer.FileSystem.CopyFile(strUPDFile, strFile, True)
            Next
        Else
            ' Otherwise only the entered store gets a copy, its number padded to four digits: "12"
            ' gives Uri0012.PLU.
            strFile = My.Application.Info.DirectoryPath & C_DIR_HANDY & "\Uri" & Me.txtTenpo.Text.PadLeft(4, "0"c) & ".PLU"
            My.Computer.FileSystem.CopyFile(strUPDFile, strFile, True)
        End If
        '*** 店舗ロック 対応 【END】

        lblPLU件数.Text = Format((i - intErrCnt), "###,##0")
        lblPLU件数.Refresh()
        If Panel1.Visible Then
            lblStatus.Text = "ＰＬＵファイルを作成しました。 送信して下さい。"
        Else
            lblStatus.Text = "ＰＬＵファイルを作成しました。ハンディーから受信して下さい。"
        End If
        GoTo L1

L0:
        ' A stopped build leaves no partial Uri.PLU for the send or the terminal to take.
        If strUPDFile <> "" AndAlso My.Computer.FileSystem.FileExists(strUPDFile) Then
            My.Computer.FileSystem.DeleteFile(strUPDFile)
        End If
        MessageBox.Show(strErrMsg, _
                            "確認", _
                            MessageBoxButtons.OK, _
                            MessageBoxIcon.Warning)
        Me.lblStatus.Text = ""
L1:
        Me.Cursor = Cursors.Default
        ' Runs on every path, so a window closed by F1 during the build still ends the program.
        subEndIfClosed()
    End Sub

    ''' <summary>
    ''' Returns one fixed-width record for row intRow of the fetched table, or "" if the record is
    ''' not exactly 53 bytes.
    ''' </summary>
    Private Function fncMake1Line(ByVal intRow As Integer) As String
        Dim intByte As Integer
        Dim intTaxRate As Integer
        Dim intURITAX As Integer
        Dim intSIRTAX As Integer
        Dim decKin1 As Decimal
        Dim decKin2 As Decimal
        Dim strCd As String = New String("0"c, 13)
        Dim strKin As String = New String("0"c, 10)
        Dim strTanka As String = New String("0"c, 8)
        Dim strWork As String = ""

        intTaxRate = 0
        intSIRTAX = 0
        With gobjSYOHN.mDBTable
            intSIRTAX = CInt(.Rows(intRow).Item("SIRTAX"))
            intURITAX = CInt(.Rows(intRow).Item("URITAX"))
            ' A purchase tax code of 9 is handled like 0, so it picks DKIN below.
            If intSIRTAX = 9 Then intSIRTAX = 0

            ' The rate field is 5 unless URITAX is 2, in which case it stays 0.
            If intURITAX <> 2 Then
                intTaxRate = 5
            End If

            ' Purchase tax code 1 takes DKINS, any other takes DKIN.
            If intSIRTAX = 1 Then
                decKin1 = .Rows(intRow).Item("DKINS")
            Else
                decKin1 = .Rows(intRow).Item("DKIN")
            End If
            ' The amount is scaled by 100 and truncated: 123.456 becomes 12345, written as
            ' "0000012345".
            decKin1 = Int(decKin1 * 100)
            decKin2 = .Rows(intRow).Item("UKINS")

            ' Format with the 13-zero pattern left-pads the code with zeros; a code longer than 13
            ' digits makes the record too long and it is rejected below.
            strWork = strWork & Format(.Rows(intRow).Item("CD"), strCd)

            strWork = strWork & fncKetaStr(.Rows(intRow).Item("NM"), 16)
            strWork = strWork & Format(.Rows(intRow).Item("BUMON"), "0000")
            strWork = strWork & Format(decKin2, strTanka)
            strWork = strWork & Format(intTaxRate, "00")
            strWork = strWork & Format(decKin1, strKin)
        End With

        intByte = Encoding.GetEncoding("Shift_JIS").GetByteCount(strWork)
        ' Each record must be exactly 53 Shift_JIS bytes: code 13, name 16, department 4, UKINS 8,
        ' the 2-digit tax rate and 10 for the amount. Any field that overflows makes the count differ,
        ' and the caller treats the empty string as a row to skip or abort on.
        If intByte <> 53 Then
            strWork = ""
        End If
        Return strWork
    End Function

    ''' <summary>
    ''' Cuts the text from the end until its Shift_JIS byte count is at most intKeta, then pads with
    ''' spaces to exactly intKeta bytes.
    ''' </summary>
    Private Function fncKetaStr(ByVal strSorce As String, _
                                ByVal intKeta As Integer) As String
        Dim intByte As Integer
        Dim i As Integer
        Dim strDest As String

        strDest = strSorce
        ' Trying the full length first means text that already fits is kept whole: ten full-width
        ' characters (20 bytes) drop to eight (16 bytes) for a 16-byte field.
        For i = strSorce.Length To 1 Step -1
            strDest = strSorce.Substring(0, i)
            intByte = Encoding.GetEncoding("Shift_JIS").GetByteCount(strDest)
            If intByte <= intKeta Then
                Exit For
            End If
        Next

        ' Padding covers short text and cuts that land one byte short, such as 15 bytes left when
        ' the next full-width character would reach 17; empty text becomes intKeta spaces.
        If intKeta > intByte Then
            strDest = strDest & Space(intKeta - intByte)
        End If

        Return strDest
    End Function

    ''' <summary>
    ''' Sends Uri.PLU, plus Title.dat when the checkbox is ticked, over the port and speed shown in
    ''' the labels.
    ''' </summary>
    Private Sub btn11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn11.Click

        Dim strErrMsg As String
        Dim strPort As String
        Dim intBaudRate As Integer
        Dim strSendFileList() As String
        Dim strUPDFile As String
        Dim strTitleFile As String

        strPort = Trim(Me.lblPortNum.Text)

        ' A baud label that is not numeric leaves the rate at 0 for fncPortOpen.
        intBaudRate = 0

        strUPDFile = My.Application.Info.DirectoryPath & C_DIR_HANDY & "\" & "Uri.PLU"

        If My.Computer.FileSystem.FileExists(strUPDFile) = False Then
            MessageBox.Show("ＰＬＵファイルがありません。作成して下さい。", _
                            "確認", _
                             MessageBoxButtons.OK, _
                             MessageBoxIcon.Warning)
            Exit Sub
        End If
        ReDim strSendFileList(0)
        strSendFileList(0) = strUPDFile
        If chkTitle.Checked Then
            strTitleFile = My.Application.Info.DirectoryPath & C_DIR_HANDY & "\" & "Title.dat"
            If My.Computer.FileSystem.FileExists(strTitleFile) = False Then
                MessageBox.Show("レシート用タイトルファイルがありません。", _
                                "確認", _
                                 MessageBoxButtons.OK, _
                                 MessageBoxIcon.Warning)
                Exit Sub
            End If
            ReDim strSendFileList(1)
            strSendFileList(0) = strUPDFile
            strSendFileList(1) = strTitleFile
        End If

        If IsNumeric(Trim(Me.lblBaudRate.Text)) Then
            intBaudRate = CInt(Trim(Me.lblBaudRate.Text))
        End If

        ' Nothing means the port opened; any other value is the message to show.
        strErrMsg = fncPortOpen(strPort, intBaudRate)
        If strErrMsg Is Nothing Then
            ' F7 and F11 are disabled during the send because frmSending and DoEvents keep the
            ' form live, and a second click would start a build or send mid-transfer.
            Me.btn07.Enabled = False
            Me.btn11.Enabled = False
            sub送信処理(strSendFileList)
            fncPortClose()
            Me.btn07.Enabled = True
            Me.btn11.Enabled = True
            subEndIfClosed()
        Else
            MsgBox(strErrMsg)
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Sends the same file list once per terminal until a send fails or the user answers No.
    ''' </summary>
    Private Sub sub送信処理(ByVal strSendFileList() As String)

        Dim strMsg As String
        Dim intRetButton As Integer
        Dim shtRet As Short

        lblStatus.Text = ""
        Do
            frmSending.Show()
            shtRet = fncYSend(strSendFileList)
            frmSending.Close()

            ' Return codes 0 to 7 index gstrErrMsg for the status line; any other code leaves the
            ' status empty.
            If (0 <= shtRet And shtRet <= 7) Then
                Me.lblStatus.Text = gstrErrMsg(shtRet)
            End If
            ' Only a clean send (0) offers another terminal; any error ends the loop.
            If shtRet <> 0 Then Exit Do

            strMsg = "再度 次のハンディーターミナルへダウンロードを行いますか？"
            intRetButton = MessageBox.Show(strMsg, "確認", _
                                           MessageBoxButtons.YesNo, _
                                           MessageBoxIcon.Question, _
                                           MessageBoxDefaultButton.Button1)
        Loop While intRetButton = vbYes

        fncPortClose()
    End Sub

    ''' <summary>
    ''' When F1 has closed this window during a PLU build or a send, Mono has sent the end of the
    ''' program inside their DoEvents loop and lost it; it is asked for again, of the thread, once
    ''' the build or the send is over.
    ''' </summary>
    Private Sub subEndIfClosed()
        If Not IsDisposed Then Exit Sub
        My.Application.ApplicationContext.MainForm = Nothing
        Application.ExitThread()
    End Sub

    Private Sub txtReportTo_KeyDown(ByVal sender As Object, _
                                    ByVal e As System.Windows.Forms.KeyEventArgs) _
                                    Handles txtReportTo.KeyDown
        If e.KeyCode = Keys.Enter Then
            lbl商品マスター件数.Text = ""
            lblPLU件数.Text = ""
            lbl抽出件数.Text = ""
            btn07.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Counts all undeleted products of the company, ignoring store and ranges; returns -1 and
    ''' writes the SQL to the log if the query fails.
    ''' </summary>
    Private Function fncGetAllCount() As Integer
        Dim intCount As Integer
        Dim strSQL As String = ""
        Dim drTarget As OracleDataReader

        intCount = 0
        strSQL = strSQL & " SELECT COUNT(*)"
        strSQL = strSQL & " FROM SYOHN "
        strSQL = strSQL & " WHERE "
        strSQL = strSQL & "   KAISYA  = " & gintIni会社.ToString
        strSQL = strSQL & "   AND DELDATE = 0"

        Try
            With mcmdMate
                .CommandText = strSQL
                .Connection = gobjCommDB.mcnnMate
            End With
            drTarget = mcmdMate.ExecuteReader()
            With drTarget
                If .Read Then
                    intCount = .Item(0)
                End If
            End With
            drTarget.Close()
        Catch ex As Exception
            intCount = -1
            gobjCommDB.psbログ出力ERR(gstrPGMID, strSQL, Nothing)
        End Try

        Return intCount
    End Function

    ''' <summary>
    ''' Counts the rows the on-screen filter selects, using the same WHERE as the PLU query; -1 with
    ''' a log entry on failure.
    ''' </summary>
    Private Function fncGetCount() As Integer
        Dim intCount As Integer
        Dim strSQL As String = ""
        Dim drTarget As OracleDataReader

        intCount = 0
        strSQL = strSQL & " SELECT COUNT(*)"
        strSQL = strSQL & " FROM SYOHN "
        strSQL = strSQL & MakeSQL_Where()

        Try
            With mcmdMate
                .CommandText = strSQL
                .Connection = gobjCommDB.mcnnMate
            End With
            drTarget = mcmdMate.ExecuteReader()
            With drTarget
                If .Read Then
                    intCount = .Item(0)
                End If
            End With
            drTarget.Close()
        Catch ex As Exception
            intCount = -1
            gobjCommDB.psbログ出力ERR(gstrPGMID, strSQL, Nothing)
        End Try

        Return intCount
    End Function

    ''' <summary>
    ''' Builds the WHERE shared by fncGetCount and the PLU SELECT, so changing it changes both the
    ''' limit check and the file contents.
    ''' </summary>
    Private Function MakeSQL_Where() As String
        Dim strSQL As String = ""

        strSQL = strSQL & " WHERE "

        strSQL = strSQL & " KAISYA  = " & gintIni会社.ToString
        strSQL = strSQL & " AND DELDATE = 0"

        ' Without the store lock the entered store is used; with it, only rows stored under store
        ' 0 are taken.
        If gintSyohnTenpoLock = 0 Then
            strSQL = strSQL & " AND TENPO = " & fncNumSQL(Me.txtTenpo.Text)
        Else
            strSQL = strSQL & " AND TENPO = 0"
        End If

        ' Every box value goes through fncNumSQL, so only a number reaches the SQL text.
        strSQL = strSQL & " AND BUMON BETWEEN " & fncNumSQL(Me.txtBumonFrom.Text) & " AND " & fncNumSQL(Me.txtBumonTo.Text)
        strSQL = strSQL & " AND MAKER BETWEEN " & fncNumSQL(Me.txtMakerFrom.Text) & " AND " & fncNumSQL(Me.txtMakerTo.Text)
        strSQL = strSQL & " AND CLASS BETWEEN " & fncNumSQL(Me.txtClassFrom.Text) & " AND " & fncNumSQL(Me.txtClassTo.Text)
        strSQL = strSQL & " AND REPOT BETWEEN " & fncNumSQL(Me.txtReportFrom.Text) & " AND " & fncNumSQL(Me.txtReportTo.Text)

        Return strSQL
    End Function

    '入力値を数値リテラルとしてSQLに埋め込む
    Private Function fncNumSQL(ByVal strValue As String) As String
        ' Val reads the leading number and ignores the rest: "12a" gives 12, "abc" or "" gives 0;
        ' the invariant culture keeps a decimal point as ".".
        Return Val(strValue).ToString(System.Globalization.CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' Fills the nine header slots and fixes the window so it cannot be resized, minimized or
    ''' closed from the title bar, leaving F1 as the way out.
    ''' </summary>
    Private Sub Init_HeadPanel()

        With Me
            .CntHP.mcntHP_Init()
            .CntHP.mcntHP_NAME(0) = "ハンディー 送信処理"
            .CntHP.mcntHP_NAME(1) = gstrName
            .CntHP.mcntHP_NAME(2) = gstrVER

            .CntHP.mcntHP_NAME(3) = "店舗番号:"
            .CntHP.mcntHP_NAME(4) = gintIni店舗.ToString
            .CntHP.mcntHP_NAME(5) = "端末番号:"
            .CntHP.mcntHP_NAME(6) = gintIni端末.ToString
            .CntHP.mcntHP_NAME(7) = "担当者:"
            .CntHP.mcntHP_NAME(8) = glngIni担当者.ToString

            .MaximizeBox = False
            .MinimizeBox = False
            .ControlBox = False
            .StartPosition = FormStartPosition.CenterScreen
            .KeyPreview = True
            .FormBorderStyle = FormBorderStyle.Fixed3D
        End With
    End Sub
    ''' <summary>
    ''' Sets the key-row colours; btn04, btn07 and btn09 take the shared colour globals for their
    ''' kind of action.
    ''' </summary>
    Private Sub Init_FuncPanel()

        btn01.BackColor = Color.LightCoral
        btn01.ForeColor = Color.Black

        btn03.BackColor = Color.LightPink
        btn03.ForeColor = Color.Red

        btn04.BackColor = gcolBフリー
        btn04.ForeColor = gcolFフリー

        btn07.BackColor = gcolB変更
        btn07.ForeColor = gcolF変更

        btn09.BackColor = gcolB印字
        btn09.ForeColor = gcolF印字

        btn11.BackColor = Color.LightGray
        btn11.ForeColor = Color.Black
    End Sub
#Region "修正"
    '*** 店舗ロック 対応 【START】
    Private mdtbTENPO As DataTable = Nothing
    '*** 店舗ロック 対応 【END】
#End Region

    ''' <summary>
    ''' Public fields are what XmlSerializer maps from Handy_B.xml; only the printer, port and baud
    ''' rate values are read in this form.
    ''' </summary>
    Public Structure HandyIni
        Public XmlMyPrinter As String
        Public XmlPort As String
        Public XmlBaudRate As String
        Public XmlModem As String
        Public Xml桁数_区分 As String
        Public Xml桁数_店番 As String
        Public Xml桁数_号機 As String
        Public Xml桁数_汎用 As String
        Public Xml桁数_JAN As String
        Public Xml桁数_数量 As String
        Public Xml桁数_日付 As String
        Public Xml桁数_時刻 As String
        Public Xml桁数_担当 As String
        Public Xml桁数_仕入先 As String
        Public Xml桁数_帳合先 As String
        Public Xml桁数_原価 As String
        Public Xml桁数_売価 As String
        Public Xml桁数_部門FLG As String
    End Structure
End Class
