Imports System.Data.OracleClient

''' <summary>
''' The product master (SYOHN): fncSQL_DataTable_EXEC leaves the rows of a SELECT in mDBTable.
''' </summary>
Public Class clsSYOHN
    Public mDBTable As DataTable

    Public Function fncSQL_DataTable_EXEC(ByVal strSQL As String) As Boolean
        mDBTable = New DataTable
        Try
            Call New OracleDataAdapter(New OracleCommand(strSQL, gobjCommDB.mcnnMate)).Fill(mDBTable)
        Catch ex As Exception
            gobjCommDB.psbログ出力ERR(gstrPGMID, strSQL, ex.Message)
            Return False
        End Try

        Return True
    End Function
End Class
