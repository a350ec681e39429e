Imports System.IO
Imports System.Text
Imports System.Xml.Serialization
Imports System.Data.OracleClient

''' <summary>
''' The program's common values and its start: fncStartMain reads the common settings file and
''' fncInitDB connects to the database.
''' </summary>
Public Module modCommon
    Public Const C_DIR_HANDY As String = "\HANDY"

    Public gstrVER As String
    Public gstrPGMID As String
    Public gstrName As String
    ''' <summary>
    ''' Set by fncStartMain from the first command-line argument and inserted between the program
    ''' folder and \INI, so argument A gives &lt;program folder&gt;\A\INI\Common.xml.
    ''' </summary>
    Public gstrUserDir As String = ""
    Public gintIni会社 As Integer
    Public gintIni店舗 As Integer
    Public gintIni端末 As Integer
    Public glngIni担当者 As Long
    Public gintIni担当Level As Integer
    Public gstrIniCSV_WRITE_PATHLast As String
    Public gintIniSuperPassWord As Integer
    Public gintSyohnTenpoLock As Integer
    Public gintMaxSendCount As Integer
    ''' <summary>
    ''' Cleared by fncYSend before a send and polled by fncGetByte, which returns -2 once it is
    ''' True.
    ''' </summary>
    Public gblnFlgCancel As Boolean

    Public gobjCommDB As clsCommDB
    Public gobjSYOHN As clsSYOHN

    Public gcolBフリー As Color = Color.LightYellow
    Public gcolFフリー As Color = Color.Black
    Public gcolB変更 As Color = Color.LightSkyBlue
    Public gcolF変更 As Color = Color.Black
    Public gcolB印字 As Color = Color.PaleGreen
    Public gcolF印字 As Color = Color.Black

    ''' <summary>
    ''' Returns False after showing a message when the common settings file is missing or
    ''' cannot be read.
    ''' </summary>
    Public Function fncStartMain() As Boolean
        Dim istrmMyStream As StreamReader
        Dim serializer As New XmlSerializer(GetType(cls初期設定))

        ' gstrUserDir must be set before clsCommDB is created, because mstrIniFile is a ReadOnly
        ' field fixed from it at construction.
        gstrUserDir = ""
        If My.Application.CommandLineArgs.Count > 0 Then
            gstrUserDir = "\" & My.Application.CommandLineArgs(0)
        End If
        gstrPGMID = My.Application.Info.AssemblyName
        gobjCommDB = New clsCommDB

        If My.Computer.FileSystem.FileExists(gobjCommDB.mstrIniFile) = False Then
            MessageBox.Show("設定ファイル Common.xmlがありません", _
                            "確認", _
                             MessageBoxButtons.OK, _
                             MessageBoxIcon.Warning)
            Return False
        End If

        ' The reader is opened before the Try, so the Finally closes it whether the parse succeeds
        ' or fails.
        istrmMyStream = New StreamReader(gobjCommDB.mstrIniFile, Encoding.GetEncoding("Shift_JIS"))
        Try
            gobjCommDB.Xml初期設定 = serializer.Deserialize(istrmMyStream)
            With gobjCommDB.Xml初期設定
                ' The fields are converted in turn, and a non-numeric one throws into the Catch;
                ' the globals set before it keep their new values while the function returns
                ' False.
                gintIni会社 = CInt(.Xml会社)
                gintIni店舗 = CInt(.Xml店舗)
                gintIni端末 = CInt(.Xml端末)
                glngIni担当者 = CLng(.Xml担当者)
                gintIni担当Level = CInt(.Xml担当Level)
                gstrIniCSV_WRITE_PATHLast = .XmlCSV_WRITE_PATHLast
                gintIniSuperPassWord = CInt(.XmlSuperPassWord)
                gintSyohnTenpoLock = CInt(.XmlSyohnTenpoLock)
                gstrName = .XmlName
                ' The connection is only created here and fncInitDB opens it, so fncStartMain must
                ' have succeeded first.
                gobjCommDB.mcnnMate = New OracleConnection(.XmlConnectString)
            End With
        Catch ex As Exception
            MessageBox.Show("設定ファイル Common.xmlの内容が不正です。", _
                            "確認", _
                             MessageBoxButtons.OK, _
                             MessageBoxIcon.Warning)
            Return False
        Finally
            istrmMyStream.Close()
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Returns "" once connected, or the message to show.
    ''' </summary>
    Public Function fncInitDB() As String
        Try
            ' On failure the error goes to ERR.log, and this call does not create gobjSYOHN.
            gobjCommDB.mcnnMate.Open()
        Catch ex As Exception
            gobjCommDB.psbログ出力ERR(gstrPGMID, "データベースに接続できません。", ex.Message)
            Return "データベースに接続できません。" & vbCrLf & ex.Message
        End Try

        gobjSYOHN = New clsSYOHN
        Return ""
    End Function

    ''' <summary>
    ''' Fills dtbMaster with the live rows of the company's master strMaster, ordered by strOrder
    ''' or else by CD.
    ''' </summary>
    Public Sub GetMaster(ByVal dtbMaster As DataTable, ByVal strMaster As String, ByVal strOrder As String)
        Dim strSQL As String = ""
        Dim cmdMaster As OracleCommand

        ' strMaster and strOrder become part of the SQL text; only the company is bound, as
        ' :KAISYA, and a Nothing strOrder sorts by CD.
        strSQL = strSQL & " SELECT * FROM " & strMaster
        strSQL = strSQL & " WHERE KAISYA = :KAISYA AND DELDATE = 0"
        strSQL = strSQL & " ORDER BY " & If(strOrder, "CD")
        Try
            cmdMaster = New OracleCommand(strSQL, gobjCommDB.mcnnMate)
            cmdMaster.Parameters.AddWithValue("KAISYA", gintIni会社)
            ' Fill adds to the table the caller passed in, and a failure is only logged, so the
            ' caller is not told.
            Call New OracleDataAdapter(cmdMaster).Fill(dtbMaster)
        Catch ex As Exception
            gobjCommDB.psbログ出力ERR(gstrPGMID, strSQL, ex.Message)
        End Try
    End Sub
End Module
