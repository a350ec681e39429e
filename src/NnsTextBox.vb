Namespace NnsTextBox

    ''' <summary>
    ''' The numeric input field of the windows. Only digits are typed (a minus with Nnsﾏｲﾅｽ, a point
    ''' when NnsDecimal is above 0), Enter moves on with NnsNextFocus, and leaving checks the value
    ''' with NnsExitCheck.
    ''' </summary>
    Public Class NnsTextBox
        Inherits System.Windows.Forms.TextBox

        Public Enum CHAR_MODE
            拡張子附プログラマブルファイル
        End Enum

        Public Enum USE_MODE
            None
        End Enum

        Public Property NnsCharMode As CHAR_MODE
        ''' <summary>
        ''' Only whether this is above 0 is used here: it lets the point be typed, and nothing in
        ''' this class checks how many digits follow it.
        ''' </summary>
        Public Property NnsDecimal As Integer
        Public Property NnsDefault As String = ""
        Public Property NnsErrValue As Boolean
        Public Property NnsExitCheck As Boolean
        Public Property NnsFormat As String = ""
        Public Property NnsMaxByte As Integer = 32767
        ''' <summary>
        ''' NnsMinValue and NnsMaxValue are inclusive bounds for the exit check and both start at 0,
        ''' so with NnsExitCheck on and neither set, only 0 passes.
        ''' </summary>
        Public Property NnsMaxValue As Decimal
        Public Property NnsMinValue As Decimal
        Public Property NnsMode As USE_MODE
        Public Property NnsMsg As String = ""
        Public Property NnsNextFocus As Boolean
        Public Property NnsOnlyChar As String = ""
        Public Property NnsSelAll As Boolean
        Public Property Nnsﾏｲﾅｽ As Boolean

        Protected Overrides Sub OnEnter(ByVal e As EventArgs)
            MyBase.OnEnter(e)
            If NnsSelAll Then SelectAll()
        End Sub

        ''' <summary>
        ''' Setting e.Handled before the base call stops the TextBox from inserting the character;
        ''' digits and Backspace fall through with Handled left False.
        ''' </summary>
        Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
            Select Case e.KeyChar
                Case "0"c To "9"c, ControlChars.Back
                Case "-"c
                    e.Handled = Not Nnsﾏｲﾅｽ
                Case "."c
                    e.Handled = NnsDecimal <= 0
                Case Else
                    e.Handled = True
            End Select
            MyBase.OnKeyPress(e)
        End Sub

        Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            ' With NnsNextFocus on, Enter moves to the next tab stop in the parent, going into
            ' nested containers and wrapping past the last one.
            If e.KeyCode = Keys.Enter And NnsNextFocus Then
                Parent.SelectNextControl(Me, True, True, True, True)
            End If
        End Sub

        Protected Overrides Sub OnValidating(ByVal e As System.ComponentModel.CancelEventArgs)
            MyBase.OnValidating(e)
            If Not NnsExitCheck Then Exit Sub
            ' An empty field takes NnsDefault first, and that value then faces the same check;
            ' with bounds 1 and 99, "100" fails because CDec gives 100 > 99.
            If Text = "" Then Text = NnsDefault
            If Not IsNumeric(Text) OrElse CDec(Text) < NnsMinValue OrElse CDec(Text) > NnsMaxValue Then
                MessageBox.Show(NnsMsg, "確認", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                ' Cancel keeps the focus in the box, and the selection lets the next keystroke
                ' replace the rejected text.
                e.Cancel = True
                SelectAll()
            End If
        End Sub
    End Class

End Namespace
