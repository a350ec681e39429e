Imports System.IO
Imports System.Text
Imports System.Xml.Serialization
Imports System.Data.OracleClient

''' <summary>
''' The common object: the common settings, the database connection and the error log.
''' </summary>
Public Class clsCommDB
    Public Xml初期設定 As cls初期設定
    Public mcnnMate As OracleConnection
    Public ReadOnly mstrIniFile As String = My.Application.Info.DirectoryPath & gstrUserDir & "\INI\Common.xml"

    ''' <summary>
    ''' Writes Xml初期設定 back to the common settings file.
    ''' </summary>
    Public Sub psb共通終了()
        Dim serializer As New XmlSerializer(GetType(cls初期設定))

        Using ostrmMyStream As New StreamWriter(mstrIniFile, False, Encoding.GetEncoding("Shift_JIS"))
            serializer.Serialize(ostrmMyStream, Xml初期設定)
        End Using
    End Sub

    ''' <summary>
    ''' Appends a dated line to the error log beside the program.
    ''' </summary>
    Public Sub psbログ出力ERR(ByVal strPGMID As String, ByVal strMsg As String, ByVal strDetail As String)
        My.Computer.FileSystem.WriteAllText(My.Application.Info.DirectoryPath & "\ERR.log", _
                                            Format(Now, "yyyy/MM/dd HH:mm:ss") & vbTab & strPGMID & vbTab & _
                                            strMsg & vbTab & strDetail & vbCrLf, _
                                            True, Encoding.Default)
    End Sub
End Class

''' <summary>
''' The common settings file (INI\Common.xml).
''' </summary>
Public Class cls初期設定
    Public Xml会社 As String
    Public Xml店舗 As String
    Public Xml端末 As String
    Public Xml担当者 As String
    Public Xml担当Level As String
    Public XmlCSV_WRITE_PATHLast As String
    Public XmlSuperPassWord As String
    Public XmlSyohnTenpoLock As String
    Public XmlName As String
    Public XmlConnectString As String
End Class
