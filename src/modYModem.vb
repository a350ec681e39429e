Imports System.IO
Imports System.IO.Ports
Imports System.Text

''' <summary>
''' The serial line to the handy terminal and the YMODEM batch send over it: each file under its
''' name and size in 1024-byte blocks checked by CRC-16, then the empty header that ends the batch.
''' </summary>
Public Module modYModem
    Public gobjSerialPort As SerialPort = Nothing

    ' The status line for each result of fncYSend.
    Public gstrErrMsg() As String = {"ハンディーターミナルへの送信が終了しました。", _
                                     "ハンディーターミナルから応答がありません。", _
                                     "送信を中止しました。", _
                                     "ハンディーターミナル側で受信が中止されました。", _
                                     "再送の回数が上限を超えたため 送信を中止しました。", _
                                     "送信ファイルを読み込めませんでした。", _
                                     "通信ポートでエラーが発生しました。", _
                                     "送信の途中でハンディーターミナルからの応答がなくなりました。"}

    Private Const SOH As Byte = &H1
    Private Const STX As Byte = &H2
    Private Const EOT As Byte = &H4
    Private Const ACK As Byte = &H6
    Private Const NAK As Byte = &H15
    Private Const CAN As Byte = &H18
    Private Const CRC As Byte = &H43    ' "C": the terminal asks for a header or for CRC-checked blocks
    Private Const C_TIMEOUT As Integer = 10000
    Private Const C_RETRY As Integer = 10

    Private mintCrctab(255) As Integer

    ''' <summary>
    ''' Returns Nothing once the port is open, or the message to show.
    ''' </summary>
    Public Function fncPortOpen(ByVal strPort As String, ByVal intBaudRate As Integer) As String
        Try
            ' The rate goes through its setter, which refuses 0 under Mono as the constructor does on .NET.
            gobjSerialPort = New SerialPort(strPort) With {.BaudRate = intBaudRate, .Parity = Parity.None, .DataBits = 8, .StopBits = StopBits.One}
            gobjSerialPort.Open()
        Catch ex As Exception
            gobjSerialPort = Nothing
            Return "通信ポート " & strPort & " (" & intBaudRate & ") を開けません。" & vbCrLf & ex.Message
        End Try

        Return Nothing
    End Function

    Public Sub fncPortClose()
        If gobjSerialPort Is Nothing Then Exit Sub
        gobjSerialPort.Close()
        gobjSerialPort = Nothing
    End Sub

    Public Sub Set_Crctab16()
        Dim i As Integer
        Dim j As Integer
        Dim intCrc As Integer

        For i = 0 To 255
            intCrc = i << 8
            For j = 1 To 8
                If (intCrc And &H8000) <> 0 Then
                    intCrc = ((intCrc << 1) Xor &H1021) And &HFFFF
                Else
                    intCrc = (intCrc << 1) And &HFFFF
                End If
            Next
            mintCrctab(i) = intCrc
        Next
    End Sub

    Public Function fncCrc16(ByVal bytData() As Byte, ByVal intStart As Integer, ByVal intLen As Integer) As Integer
        Dim i As Integer
        Dim intCrc As Integer = 0

        For i = intStart To intStart + intLen - 1
            intCrc = ((intCrc << 8) And &HFFFF) Xor mintCrctab(((intCrc >> 8) Xor bytData(i)) And &HFF)
        Next
        Return intCrc
    End Function

    ''' <summary>
    ''' Returns 0 when the terminal has taken every file, else 1 no answer, 2 cancelled by F1 or
    ''' F3, 3 cancelled by the terminal, 4 too many retries, 5 a file that cannot be read, 6 a
    ''' port error, 7 no answer in the middle of the send.
    ''' </summary>
    Public Function fncYSend(ByVal strFiles() As String) As Short
        Dim bytFiles(strFiles.Length - 1)() As Byte
        Dim strName As String
        Dim shtRet As Short
        Dim i As Integer
        Dim intPos As Integer

        Try
            For i = 0 To strFiles.Length - 1
                bytFiles(i) = File.ReadAllBytes(strFiles(i))
            Next
        Catch ex As Exception
            Return 5
        End Try

        gblnFlgCancel = False
        Try
            frmSending.lblEvent.Text = "ハンディーターミナルの受信を待っています・・・"
            shtRet = fncExchange(Nothing, CRC)
            If shtRet = 1 Then Return 1

            For i = 0 To strFiles.Length - 1
                If shtRet <> 0 Then Exit For
                ' The header: the file name, NUL, and the size in decimal.
                strName = Mid(strFiles(i), InStrRev(strFiles(i), "\") + 1)
                shtRet = fncExchange(fncBlock(0, Encoding.Default.GetBytes(strName & ChrW(0) & bytFiles(i).Length), 0), ACK)
                If shtRet = 0 Then shtRet = fncExchange(Nothing, CRC)
                For intPos = 0 To bytFiles(i).Length - 1 Step 1024
                    If shtRet <> 0 Then Exit For
                    frmSending.lblEvent.Text = strName & " 送信中  " & Format(intPos, "#,##0") & " / " & Format(bytFiles(i).Length, "#,##0") & " バイト"
                    frmSending.lblEvent.Refresh()
                    shtRet = fncExchange(fncBlock(intPos \ 1024 + 1, bytFiles(i), intPos), ACK)
                Next
                If shtRet = 0 Then shtRet = fncExchange(New Byte() {EOT}, ACK)
                If shtRet = 0 Then shtRet = fncExchange(Nothing, CRC)
            Next
            If shtRet = 0 Then shtRet = fncExchange(fncBlock(0, New Byte() {}, 0), ACK)

            If shtRet = 1 Then shtRet = 7
            If shtRet = 2 Then gobjSerialPort.Write(New Byte() {CAN, CAN, CAN, CAN, CAN}, 0, 5)
        Catch ex As Exception
            shtRet = 6
        End Try

        Return shtRet
    End Function

    ''' <summary>
    ''' Block intNo with 1024 bytes of bytData from intPos (padded with 1A), or for block 0 the
    ''' 128-byte header padded with NUL, each closed by its CRC-16.
    ''' </summary>
    Private Function fncBlock(ByVal intNo As Integer, ByVal bytData() As Byte, ByVal intPos As Integer) As Byte()
        Dim intLen As Integer = If(intNo = 0, 128, 1024)
        Dim bytBlock(intLen + 4) As Byte
        Dim intCrc As Integer
        Dim i As Integer

        bytBlock(0) = If(intNo = 0, SOH, STX)
        bytBlock(1) = intNo And &HFF
        bytBlock(2) = 255 - bytBlock(1)
        For i = 0 To intLen - 1
            If intPos + i < bytData.Length Then
                bytBlock(3 + i) = bytData(intPos + i)
            ElseIf intNo <> 0 Then
                bytBlock(3 + i) = &H1A
            End If
        Next
        intCrc = fncCrc16(bytBlock, 3, intLen)
        bytBlock(intLen + 3) = intCrc >> 8
        bytBlock(intLen + 4) = intCrc And &HFF
        Return bytBlock
    End Function

    ''' <summary>
    ''' Sends bytSend (Nothing sends nothing), again after each NAK, until the terminal answers
    ''' bytAnswer; other bytes are passed over. Returns 0, or 1 no answer, 2 cancelled, 3 cancelled
    ''' by the terminal, 4 too many retries.
    ''' </summary>
    Private Function fncExchange(ByVal bytSend() As Byte, ByVal bytAnswer As Byte) As Short
        Dim intRetry As Integer
        Dim intByte As Integer

        For intRetry = 1 To C_RETRY
            If bytSend IsNot Nothing Then gobjSerialPort.Write(bytSend, 0, bytSend.Length)
            Do
                intByte = fncGetByte()
                Select Case intByte
                    Case bytAnswer
                        Return 0
                    Case -1
                        Return 1
                    Case -2
                        Return 2
                    Case CAN
                        If fncGetByte() = CAN Then Return 3
                    Case NAK
                        Exit Do
                End Select
            Loop
        Next
        Return 4
    End Function

    ''' <summary>
    ''' The next byte from the terminal, -1 after C_TIMEOUT ms without one, -2 once F1 or F3 has
    ''' set gblnFlgCancel. The window stays live meanwhile.
    ''' </summary>
    Private Function fncGetByte() As Integer
        Dim objWatch As Stopwatch = Stopwatch.StartNew

        Do
            If gblnFlgCancel Then Return -2
            If gobjSerialPort.BytesToRead > 0 Then Return gobjSerialPort.ReadByte()
            Application.DoEvents()
            Threading.Thread.Sleep(1)
        Loop While objWatch.ElapsedMilliseconds < C_TIMEOUT
        Return -1
    End Function
End Module
