Imports System.IO

Public Class PluTests
    Private Shared ReadOnly NL As String = Environment.NewLine

    Private Shared Function Plu(Optional name As String = "Uri.PLU") As String
        Return File.ReadAllText(Handy & name, SJIS)
    End Function

    <Fact>
    Public Sub F7WritesRecordsInCdOrder_SkipsOverflowRowOnOK_CopiesForStore()
        InWindow(Sub(frm)
                     Sql("DELETE FROM SYOHN",
                         Row(1, 4901234567894, "テスト商品いち", 10, 100, 1, 1, 1, 1, 198, 120.456D, 110.5D),
                         Row(1, 4900000000001, "Cola", 20, 200, 2, 2, 2, 0, 150, 99, 80.25D),
                         Row(1, 4900000000002, "Over", 20, 200, 2, 2, 1, 0, 123456789, 99, 1),
                         Row(1, 4900000000003, "Deleted", 20, 200, 2, 2, 1, 0, 150, 99, 1, 20240101),
                         Row(2, 4900000000004, "Store 2", 20, 200, 2, 2, 1, 0, 150, 99, 1),
                         Row(1, 4900000000005, "Company 2", 20, 200, 2, 2, 1, 0, 150, 99, 1).Replace("(1,", "(2,"))
                     ' Dialogs answers OK to the digit-count warning, so the Over row, whose UKINS
                     ' 123456789 has nine digits, is left out of the file.
                     Dim texts = Dialogs(Sub() Key(frm, Keys.F7))

                     Assert.StartsWith("不正なデータ桁数があります。 JAN = 4900000000002", texts.Single())
                     ' Records follow CD order, 13-digit CD, name padded to 16 Shift_JIS bytes,
                     ' BUMON in 4 digits, UKINS in 8, then 2 digits (05 for URITAX 1, 00 for 2)
                     ' and a 10-digit cost: DKINS 120.456 gives 12045 under SIRTAX 1, DKIN 80.25
                     ' gives 8025 under SIRTAX 0.
                     Dim expected = "4900000000001Cola            002000000150000000008025" & NL &
                                    "4901234567894テスト商品いち  001000000198050000012045" & NL
                     Assert.Equal(SJIS.GetBytes(expected), File.ReadAllBytes(Handy & "Uri.PLU"))
                     Assert.Equal(expected, Plu("Uri0001.PLU"))
                     ' 4 counts company 1's live rows of every store, 3 those of store 1, and 2
                     ' the records written once the Over row was skipped.
                     Assert.Equal({"4", "3", "2", "ＰＬＵファイルを作成しました。 送信して下さい。"},
                                  {frm.lbl商品マスター件数.Text, frm.lbl抽出件数.Text, frm.lblPLU件数.Text, frm.lblStatus.Text})
                 End Sub)
    End Sub

    <Fact>
    Public Sub EveryRangeNarrowsTheFile_EmptyStoreSaysSo()
        InWindow(Sub(frm)
                     Sql("DELETE FROM SYOHN",
                         Row(1, 1, "Bumon out", 11, 100, 20, 30, 1, 0, 1, 1, 1),
                         Row(1, 2, "Maker out", 10, 101, 20, 30, 1, 0, 1, 1, 1),
                         Row(1, 3, "Class out", 10, 100, 19, 30, 1, 0, 1, 1, 1),
                         Row(1, 4, "Report out", 10, 100, 20, 31, 1, 0, 1, 1, 1),
                         Row(1, 5, "In", 10, 100, 20, 30, 1, 0, 1, 1, 1))
                     frm.txtBumonFrom.Text = "10" : frm.txtBumonTo.Text = "10"
                     frm.txtMakerFrom.Text = "100" : frm.txtMakerTo.Text = "100"
                     frm.txtClassFrom.Text = "20" : frm.txtClassTo.Text = "20"
                     frm.txtReportFrom.Text = "30" : frm.txtReportTo.Text = "30"
                     Key(frm, Keys.F7)
                     ' Only row 5 lies inside all four From/To ranges, since each other row misses
                     ' exactly one; CD 5 is zero-padded to 13 digits.
                     Assert.Equal("0000000000005In              001000000001050000000100" & NL, Plu())

                     frm.txtTenpo.Text = "99"
                     Key(frm, Keys.F7)
                     Assert.Equal("店舗： 99 のＰＬＵデータはありませんでした。", frm.lblStatus.Text)
                     ' A store with no rows also removes the Uri.PLU that the first F7 wrote.
                     Assert.False(File.Exists(Handy & "Uri.PLU"))
                 End Sub)
    End Sub

    <Fact>
    Public Sub StoreLockReadsStoreZeroRows_CopiesForEveryLiveStore()
        For Each f In Directory.GetFiles(Handy, "Uri*.PLU")
            File.Delete(f)
        Next
        InWindow(Sub(frm)
                     Sql("DELETE FROM SYOHN", "DELETE FROM TENPO",
                         Row(0, 1, "Shared", 1, 1, 1, 1, 1, 0, 1, 1, 1),
                         Row(1, 2, "Store 1", 1, 1, 1, 1, 1, 0, 1, 1, 1),
                         "INSERT INTO TENPO VALUES (1,1,0),(1,7,0),(1,12345,0),(1,3,20240101),(2,8,0)")
                     ' With the lock set, store 0's rows are read whatever txtTenpo says, so only
                     ' Shared reaches the file.
                     gintSyohnTenpoLock = 1
                     frm.txtTenpo.Text = "5"
                     Key(frm, Keys.F7)
                 End Sub)
        Assert.StartsWith("0000000000001Shared", Plu())
        Assert.Equal(1, File.ReadAllLines(Handy & "Uri.PLU").Length)
        ' Copies go to stores 1, 7 and 12345 only: store 3's row has a nonzero last value and
        ' store 8 is company 2's, and 12345 keeps all five digits in its file name.
        Assert.Equal({"Uri.PLU", "Uri0001.PLU", "Uri0007.PLU", "Uri12345.PLU"},
                     Directory.GetFiles(Handy, "Uri*.PLU").Select(Function(f) Path.GetFileName(f)).OrderBy(Function(f) f.Length).ThenBy(Function(f) f))
        Assert.Equal(Plu(), Plu("Uri12345.PLU"))
    End Sub

    <Fact>
    Public Sub F7StopsOverTheLimitOnF3AndOnCancel_LeavesNoPartialFile()
        InWindow(Sub(frm)
                     Sql("DELETE FROM SYOHN", Row(1, 1, "A", 1, 1, 1, 1, 1, 0, 1, 1, 1), Row(1, 2, "B", 1, 1, 1, 1, 1, 0, 1, 1, 1))
                     gintMaxSendCount = 1
                     Assert.Equal({"抽出件数が 1件を超えています。" & vbCrLf & "条件を再設定して下さい。 処理を中止します。"},
                                  Dialogs(Sub() Key(frm, Keys.F7)))

                     gintMaxSendCount = 100000
                     ' F3 waits in the queue until the build lets the window handle it.
                     frm.BeginInvoke(Sub() Key(frm, Keys.F3))
                     ' The queued F3 runs only when the build lets the window process messages, so
                     ' it cancels the build partway.
                     Assert.Equal({"ＰＬＵファイルの作成を中止しました。"}, Dialogs(Sub() Key(frm, Keys.F7)))
                     Assert.Equal("", frm.lblStatus.Text)
                     Assert.False(File.Exists(Handy & "Uri.PLU"))

                     Sql(Row(1, 3, "Over", 1, 1, 1, 1, 1, 0, 123456789, 1, 1))
                     ' Answering Cancel to the Over row's digit-count warning stops the build,
                     ' again leaving no file.
                     Assert.Equal("ＰＬＵファイルの作成を中止しました。", Dialogs(Sub() Key(frm, Keys.F7), Reply(DialogResult.Cancel)).Last())
                     Assert.False(File.Exists(Handy & "Uri.PLU"))
                 End Sub)
    End Sub

    <Fact>
    Public Sub RecordRules_NameBytesTaxFlagAndCost()
        Dim tbl As New DataTable
        For Each c In {"CD", "NM", "BUMON", "URITAX", "SIRTAX", "UKINS", "DKINS", "DKIN"}
            tbl.Columns.Add(c, If(c = "NM", GetType(String), GetType(Decimal)))
        Next
        tbl.Rows.Add(1, "あいうえおかきくけ", 1, 0, 9, 100, 5.5D, 123.456D)
        tbl.Rows.Add(2, "Aあいうえおかきく", 1, 2, 1, 100, 7.891D, 1)
        ' The table is put straight into gobjSYOHN, so fncMake1Line is checked by row index with
        ' no database and no shown window.
        gobjSYOHN = New clsSYOHN With {.mDBTable = tbl}
        Using frm As New frmMT0604
            ' あいうえおかきくけ is cut to 16 bytes; Aあいうえおかきく, 17 bytes, drops its last character whole to
            ' 15 bytes plus a space. SIRTAX 9 takes DKIN 123.456 as 12345, SIRTAX 1 takes DKINS
            ' 7.891 as 789.
            Assert.Equal({"0000000000001あいうえおかきく000100000100050000012345",
                          "0000000000002Aあいうえおかき 000100000100000000000789"},
                         {Invoke(frm, "fncMake1Line", 0), Invoke(frm, "fncMake1Line", 1)})
        End Using
    End Sub
End Class
