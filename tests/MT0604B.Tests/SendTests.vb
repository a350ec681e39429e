Imports System.IO

Public Class SendTests
    ''' <summary>
    ''' The stubs create their port links and output files in this folder, because WithLine makes it
    ''' the current directory.
    ''' </summary>
    Private Shared ReadOnly Work As String = Path.Combine(Path.GetTempPath(), "mt0604b-send")

    ''' <summary>
    ''' Starts command (bash) in the working folder, where the program opens its ports, waits for
    ''' the port link, runs act, and stops the command's processes.
    ''' </summary>
    Private Shared Sub WithLine(command As String, port As String, act As Action)
        ' Wiping the folder first means a link or received file left by an earlier run cannot
        ' satisfy the wait below or the byte checks.
        If Directory.Exists(Work) Then Directory.Delete(Work, True)
        Directory.CreateDirectory(Work)
        Environment.CurrentDirectory = Work
        ' setsid gives bash its own process group whose id is p.Id, which pkill -g needs to kill
        ' bash together with the socat or stub it spawned; the command sits inside double quotes,
        ' so it may only use single quotes.
        Dim p = Process.Start("setsid", "bash -c """ & command & """")
        Try
            ' Waits at most 100 × 50 ms = 5 s for the link file; if it never appears, act still
            ' runs and fails on its own checks.
            For i = 1 To 100
                If File.Exists(port) Then Exit For
                Threading.Thread.Sleep(50)
            Next
            act()
        Finally
            ' Runs even when act throws: the port is closed before the processes are killed, and
            ' the directory is set back to Bin so the next test starts clean.
            fncPortClose()
            Process.Start("pkill", "-9 -g " & p.Id).WaitForExit()
            Environment.CurrentDirectory = Bin
        End Try
    End Sub

    <Fact>
    Public Sub F11SendsPluAndTitleToTerminal_YesSendsAgain_NoEnds()
        Dim script = Path.GetFullPath(Bin & "/../../../../../stubs/handy_terminal.sh")
        Dim got = Work & "/received/"
        Dim first As New List(Of Byte())
        ' The stub serves COM1 and leaves what it receives under received/, which the assertions
        ' below read.
        WithLine("bash '" & script & "' COM1 received", "COM1",
            Sub()
                InWindow(Sub(frm)
                             Sql("DELETE FROM SYOHN", Row(1, 1, "A", 1, 1, 1, 1, 1, 0, 1, 1, 1), Row(1, 2, "B", 1, 1, 1, 1, 1, 0, 1, 1, 1))
                             Key(frm, Keys.F7)
                             File.WriteAllText(Handy & "Title.dat", "タイトル", SJIS)
                             frm.chkTitle.Checked = True
                             ' Two prompts appear; the first handler keeps and deletes what
                             ' arrived, so the second round must deliver both files again, then
                             ' answers Yes, and Reply(No) ends the second.
                             Dim texts = Dialogs(Sub() Key(frm, Keys.F11),
                                                 Sub(f)
                                                     first.Add(File.ReadAllBytes(got & "Uri.PLU"))
                                                     first.Add(File.ReadAllBytes(got & "Title.dat"))
                                                     File.Delete(got & "Uri.PLU")
                                                     File.Delete(got & "Title.dat")
                                                     f.DialogResult = DialogResult.Yes
                                                 End Sub,
                                                 Reply(DialogResult.No))
                             Assert.Equal(Enumerable.Repeat("再度 次のハンディーターミナルへダウンロードを行いますか？", 2), texts)
                             ' After No, the status shows gstrErrMsg(0) and no port object is
                             ' left.
                             Assert.Equal(gstrErrMsg(0), frm.lblStatus.Text)
                             Assert.Null(gobjSerialPort)
                         End Sub)
                For Each f In {"Uri.PLU", "Title.dat"}
                    Assert.Equal(File.ReadAllBytes(Handy & f), File.ReadAllBytes(got & f))
                Next
                ' The first round's bytes match the source files too, so both rounds sent
                ' identical content.
                Assert.Equal({File.ReadAllBytes(Handy & "Uri.PLU"), File.ReadAllBytes(Handy & "Title.dat")}, first)
            End Sub)
    End Sub

    <Fact>
    Public Sub YSendCodes_FileNoAnswerF3CancelAndTerminalCancel()
        ' Pins fncYSend's result codes: 5 for a missing file, 1 when nothing answers, 2 for F3 on
        ' the sending form, 3 when the terminal cancels.
        File.WriteAllText(Handy & "Uri.PLU", "x")
        Dim files = {Handy & "Uri.PLU"}
        ' A line where nothing answers: what the program sends lands in sent.bin.
        WithLine("socat PTY,link=COM8,raw,echo=0,wait-slave SYSTEM:'cat > sent.bin'", "COM8",
            Sub()
                ' The missing file is reported before any port is open.
                Assert.Equal(5S, fncYSend({Work & "/none.PLU"}))
                ' fncPortOpen returns Nothing when the port opens.
                Assert.Null(fncPortOpen("COM8", 9600))
                Assert.Equal(1S, fncYSend(files))
                InWindow(Sub(frm)
                             ' fncYSend blocks while frmSending is up, so F3 is pressed by a
                             ' one-shot timer on the window's message loop after 500 ms; it stops
                             ' itself first so it fires only once.
                             Dim f3 As New Timer With {.Interval = 500}
                             AddHandler f3.Tick, Sub()
                                                     f3.Stop()
                                                     Key(Global.MT0604B.My.MyProject.Forms.frmSending, Keys.F3)
                                                 End Sub
                             f3.Start()
                             Assert.Equal(2S, fncYSend(files))
                         End Sub)
                ' Closing and waiting lets cat finish writing sent.bin; across both sends, the
                ' only bytes written are five with value 24.
                fncPortClose()
                Threading.Thread.Sleep(500)
                Assert.Equal(New Byte() {24, 24, 24, 24, 24}, File.ReadAllBytes(Work & "/sent.bin"))
            End Sub)
        ' A terminal that cancels at once.
        WithLine("printf '\030\030' > can.bin; socat PTY,link=COM9,raw,echo=0,wait-slave SYSTEM:'cat can.bin; cat > /dev/null'", "COM9",
            Sub()
                Assert.Null(fncPortOpen("COM9", 9600))
                Assert.Equal(3S, fncYSend(files))
            End Sub)
    End Sub

    <Fact>
    Public Sub Crc16IsTheXmodemCrc()
        Set_Crctab16()
        ' &H31C3 is the standard CRC-16/XMODEM check value for the ASCII digits 123456789, so the
        ' arguments 1 and 9 select those nine bytes and leave out the x.
        Assert.Equal(&H31C3, fncCrc16(Text.Encoding.ASCII.GetBytes("x123456789"), 1, 9))
    End Sub

    <Fact>
    Public Sub F11RefusesWithoutFilesPortOrRate()
        ' COM5 opens; COM6 does not exist.
        WithLine("socat PTY,link=COM5,raw,echo=0,wait-slave SYSTEM:'cat > /dev/null'", "COM5",
            Sub()
                InWindow(Sub(frm)
                             File.Delete(Handy & "Uri.PLU")
                             ' The refusals come in order: a missing PLU file, then a missing
                             ' title file only while chkTitle is checked, then the port.
                             Assert.Equal({"ＰＬＵファイルがありません。作成して下さい。"}, Dialogs(Sub() Key(frm, Keys.F11)))
                             File.WriteAllText(Handy & "Uri.PLU", "x")
                             File.Delete(Handy & "Title.dat")
                             frm.chkTitle.Checked = True
                             Assert.Equal({"レシート用タイトルファイルがありません。"}, Dialogs(Sub() Key(frm, Keys.F11)))
                             frm.chkTitle.Checked = False
                             frm.lblPortNum.Text = "COM6"
                             ' COM6 has no link in Work, so the open fails; the message names the
                             ' port and the default rate 115200, and with rate text abc the rate
                             ' shows as 0.
                             Assert.StartsWith("通信ポート COM6 (115200) を開けません。", Dialogs(Sub() Key(frm, Keys.F11)).Single())
                             frm.lblPortNum.Text = "COM5"
                             frm.lblBaudRate.Text = "abc"
                             Assert.StartsWith("通信ポート COM5 (0) を開けません。", Dialogs(Sub() Key(frm, Keys.F11)).Single())
                             ' After every refusal no port is left open, and F11 and F7 are
                             ' enabled again.
                             Assert.Null(gobjSerialPort)
                             Assert.True(frm.btn11.Enabled And frm.btn07.Enabled)
                         End Sub)
            End Sub)
    End Sub
End Class
