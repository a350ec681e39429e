Imports System.Collections.ObjectModel
Imports System.IO
Imports System.Reflection
Imports MySqlConnector

''' <summary>
''' Starts the main window as the program does, presses its keys, answers the dialogs it opens,
''' and writes the rows it reads.
''' </summary>
Friend Module Helpers
    Friend ReadOnly Bin As String = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c)
    Friend ReadOnly Handy As String = Bin & "/HANDY/"
    Friend ReadOnly Ini As String = Bin & "/INI/"
    Friend ReadOnly SJIS As Text.Encoding = Text.Encoding.GetEncoding("Shift_JIS")
    Private Const Flags As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance

    Sub New()
        ' The shipped settings, whatever an earlier run left behind.
        For Each f In Directory.GetFiles(Bin & "/../../../../../src/INI")
            File.Copy(f, Ini & Path.GetFileName(f), True)
        Next
    End Sub

    Friend Sub SetArgs(ParamArray args() As String)
        GetType(ApplicationServices.ConsoleApplicationBase).GetProperty("InternalCommandLine", Flags) _
            .SetValue(Global.MT0604B.My.MyProject.Application, New ReadOnlyCollection(Of String)(args))
    End Sub

    ''' <summary>The main window, shown as the program starts it with args on its command line.</summary>
    Friend Function Start(ParamArray args() As String) As frmMT0604
        SetArgs(args)
        Dim frm As frmMT0604 = Global.MT0604B.My.MyProject.Forms.frmMT0604
        frm.Show()
        Pump()
        Return frm
    End Function

    ''' <summary>Runs act on the started main window, and closes the window after it.</summary>
    Friend Sub InWindow(act As Action(Of frmMT0604), ParamArray args() As String)
        Dim frm As frmMT0604 = Nothing
        Assert.Empty(Dialogs(Sub() frm = Start(args)))
        Try
            act(frm)
        Finally
            If Not frm.IsDisposed Then frm.Close()
        End Try
    End Sub

    Friend Sub Pump()
        For i = 1 To 10
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Next
    End Sub

    ''' <summary>Raises the key's KeyDown (or KeyUp) on ctl, as the key reaches it.</summary>
    Friend Sub Key(ctl As Control, k As Keys, Optional up As Boolean = False)
        GetType(Control).GetMethod(If(up, "OnKeyUp", "OnKeyDown"), Flags).Invoke(ctl, {New KeyEventArgs(k)})
    End Sub

    Friend Function Invoke(obj As Object, name As String, ParamArray args() As Object) As Object
        Return obj.GetType().GetMethod(name, Flags).Invoke(obj, args)
    End Function

    ''' <summary>
    ''' Runs act while each dialog that opens is handed in turn to answers (OK once they run out),
    ''' and returns the dialogs' texts.
    ''' </summary>
    Friend Function Dialogs(act As Action, ParamArray answers() As Action(Of Form)) As List(Of String)
        Dim texts As New List(Of String)
        Dim seen As New List(Of Form)
        Dim tmr As New Timer With {.Interval = 20}
        AddHandler tmr.Tick,
            Sub()
                For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray()
                    If Not f.Modal OrElse seen.Contains(f) Then Continue For
                    seen.Add(f)
                    Dim msg = f.GetType().GetField("msgbox_text", Flags)
                    texts.Add(If(msg Is Nothing, f.Text, msg.GetValue(f)))
                    If texts.Count <= answers.Length Then answers(texts.Count - 1)(f) Else f.DialogResult = DialogResult.OK
                Next
            End Sub
        tmr.Start()
        Try
            act()
        Finally
            tmr.Dispose()
        End Try
        Return texts
    End Function

    Friend Function Reply(result As DialogResult) As Action(Of Form)
        Return Sub(f) f.DialogResult = result
    End Function

    ''' <summary>Runs the statements against the program's database.</summary>
    Friend Sub Sql(ParamArray statements() As String)
        Using cnn As New MySqlConnection(gobjCommDB.Xml初期設定.XmlConnectString)
            cnn.Open()
            For Each s In statements
                Call New MySqlCommand(s, cnn).ExecuteNonQuery()
            Next
        End Using
    End Sub

    ''' <summary>
    ''' A SYOHN row of company 1: store, CD, name, BUMON, MAKER, CLASS, REPOT, URITAX, SIRTAX,
    ''' UKINS, DKINS, DKIN and DELDATE.
    ''' </summary>
    Friend Function Row(tenpo As Integer, cd As Long, nm As String, bumon As Integer, maker As Integer, cls As Integer, repot As Integer,
                        uritax As Integer, sirtax As Integer, ukins As Decimal, dkins As Decimal, dkin As Decimal, Optional deldate As Integer = 0) As String
        Return String.Format(Globalization.CultureInfo.InvariantCulture,
                             "INSERT INTO SYOHN VALUES (1,{0},{1},'{2}',{3},{4},{5},{6},{7},{8},{9},{9},{10},{11},{12})",
                             tenpo, cd, nm, bumon, maker, cls, repot, uritax, sirtax, ukins, dkins, dkin, deldate)
    End Function

    ''' <summary>Restores the file's bytes after act.</summary>
    Friend Sub Keeping(file As String, act As Action)
        Dim saved = IO.File.ReadAllBytes(file)
        Try
            act()
        Finally
            IO.File.WriteAllBytes(file, saved)
        End Try
    End Sub
End Module
