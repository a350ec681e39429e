Namespace cntHaedPanel

    ''' <summary>
    ''' The header of the windows: mcntHP_NAME holds the title, the name, the version and the
    ''' store, terminal and staff captions each followed by its value; mcntHP_Disp shows them.
    ''' </summary>
    Public Class cntHeadPanel
        Inherits UserControl

        Public mcntHP_NAME(8) As String
        Private ReadOnly mlblTitle As New Label With {.Font = New Font("ＭＳ ゴシック", 20.0!, FontStyle.Bold), .Location = New Point(16, 12), .Size = New Size(600, 36)}
        Private ReadOnly mlblName As New Label With {.Location = New Point(16, 60), .Size = New Size(400, 24)}
        Private ReadOnly mlblVer As New Label With {.Location = New Point(860, 12), .Size = New Size(150, 24)}
        Private ReadOnly mlblInfo As New Label With {.Location = New Point(430, 60), .Size = New Size(580, 24)}

        Public Sub New()
            BorderStyle = BorderStyle.Fixed3D
            Font = New Font("ＭＳ ゴシック", 12.0!)
            Controls.AddRange(New Control() {mlblTitle, mlblName, mlblVer, mlblInfo})
        End Sub

        Public Sub mcntHP_Init()
            ReDim mcntHP_NAME(8)
        End Sub

        Public Sub mcntHP_Disp()
            mlblTitle.Text = mcntHP_NAME(0)
            mlblName.Text = mcntHP_NAME(1)
            mlblVer.Text = mcntHP_NAME(2)
            mlblInfo.Text = String.Format("{0} {1}   {2} {3}   {4} {5}", mcntHP_NAME(3), mcntHP_NAME(4), mcntHP_NAME(5), mcntHP_NAME(6), mcntHP_NAME(7), mcntHP_NAME(8))
        End Sub
    End Class

End Namespace
