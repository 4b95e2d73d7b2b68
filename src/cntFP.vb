''' <summary>
''' 印刷中の進捗表示。mcntFPintPbar(0) に総件数、(1) に処理済件数を入れて cntsubFP_Disp で出す。
''' </summary>
Public Class cntFP
    Inherits UserControl

    Public mcntFPintPbar(1) As Integer
    Private ReadOnly mpgb As New ProgressBar With {.Dock = DockStyle.Fill}
    Private ReadOnly mlbl As New Label With {.Dock = DockStyle.Right, .Width = 120, .TextAlign = ContentAlignment.MiddleRight}

    Public Sub New()
        Controls.Add(mpgb)
        Controls.Add(mlbl)
        Height = 23
    End Sub

    ''' <summary>
    ''' 件数を表示し直す。
    ''' </summary>
    ''' <param name="intKbn">呼出元の処理区分（明細の出力は 6）</param>
    Public Sub cntsubFP_Disp(ByVal intKbn As Integer)
        mpgb.Maximum = mcntFPintPbar(0)
        ' Maximum is set first because ProgressBar throws when Value is above Maximum, so the
        ' processed count must not exceed the total.
        mpgb.Value = mcntFPintPbar(1)
        mlbl.Text = mcntFPintPbar(1) & " / " & mcntFPintPbar(0) & " 件"
        ' Refresh paints at once instead of waiting for the message loop, so the counts show while
        ' a long loop runs.
        Refresh()
    End Sub

End Class
