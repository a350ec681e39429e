Imports System.Text
Imports System.IO
Imports System.Xml.Serialization

''' <summary>
''' The communication settings of Handy_B.xml: the port number and the rate that the main window
''' shows and F11 uses.
''' </summary>
Public Class frmSetting

    Private Sub frmSetting_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtPort.Text = frmMT0604.gudtMyIni.XmlPort
        cboBaudRate.Text = frmMT0604.gudtMyIni.XmlBaudRate
    End Sub

    ''' <summary>
    ''' Writes Handy_B.xml back in the form fncReadHandyIni reads, every other field kept, and
    ''' shows the new values on the main window.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim serializer As New XmlSerializer(GetType(frmMT0604.HandyIni))
        Dim strFileName As String = My.Application.Info.DirectoryPath & gstrUserDir & "\INI\Handy_B.xml"

        With frmMT0604
            .gudtMyIni.XmlPort = txtPort.Text
            .gudtMyIni.XmlBaudRate = Trim(cboBaudRate.Text)
            Using ostrmMyStream As New StreamWriter(strFileName, False, Encoding.GetEncoding("Shift_JIS"))
                serializer.Serialize(ostrmMyStream, .gudtMyIni)
            End Using
            .lblPortNum.Text = "COM" & .gudtMyIni.XmlPort
            .lblBaudRate.Text = .gudtMyIni.XmlBaudRate
        End With
        Close()
    End Sub
End Class
