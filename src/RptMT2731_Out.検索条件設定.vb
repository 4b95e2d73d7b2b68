' Copies up to ten rows of a search-condition table onto ten fixed sets of report labels. Row i of
' the table drives label set i+1. Its NAME column becomes the caption and FROM becomes the start
' value. When TOFLAG is 1, a marker label and a TO end value are also shown. Labels are only ever
' made visible here, never hidden, so any set the loop does not reach keeps whatever visibility it
' already had.
Partial Public Class RptMT2731_Out
    Inherits DataDynamics.ActiveReports.ActiveReport

    ''' <summary>
    ''' dtbの検索条件を出力用ラベルに設定
    ''' </summary>
    Private Sub Sub検索条件設定(ByVal dtbTitle As DataTable, ByVal intmax As Integer)
        Dim i As Integer = 0
        Dim dr As DataRow
        ' The upper bound is inclusive, so intmax is the last row index, not a count: intmax = 2
        ' handles rows 0, 1 and 2 and fills label sets 1 to 3, while intmax = -1 skips the loop
        ' entirely.
        For i = 0 To intmax
            ' Row access throws if intmax is not below dtbTitle.Rows.Count, so the caller must
            ' pass at most Rows.Count - 1.
            dr = dtbTitle.Rows(i)
            ' Indexes above 9 match no Case, so those rows are fetched but change no label; only
            ' the first ten rows can appear on the report.
            Select Case i
                Case 0
                    ' Any TOFLAG other than 1 leaves the marker and end labels untouched, giving a
                    ' single-value condition; a DBNull in TOFLAG, NAME, FROM or TO makes CType
                    ' throw InvalidCastException.
                    If CType(dr("TOFLAG"), Integer) = 1 Then
                        Me.lbl1Kara.Visible = True
                        Me.lbl1To.Visible = True
                        ' The end value is written only inside this branch, so when TOFLAG is not
                        ' 1 this label keeps its existing text and is not made visible here.
                        Me.lbl1To.Text = CType(dr("TO"), String)
                    End If
                    ' Caption and start value are shown for every processed row, whatever its
                    ' TOFLAG.
                    Me.lbl1.Visible = True
                    Me.lbl1From.Visible = True
                    Me.lbl1.Text = CType(dr("NAME"), String)
                    Me.lbl1From.Text = CType(dr("FROM"), String)
                ' Cases 1 through 9 repeat the same pattern, differing only in which numbered
                ' label set they write.
                Case 1
                    If CType(dr("TOFLAG"), Integer) = 1 Then
                        Me.lbl2Kara.Visible = True
                        Me.lbl2To.Visible = True
                        Me.lbl2To.Text = CType(dr("TO"), String)
                    End If
                    Me.lbl2.Visible = True
                    Me.lbl2From.Visible = True
                    Me.lbl2.Text = CType(dr("NAME"), String)
                    Me.lbl2From.Text = CType(dr("FROM"), String)
                Case 2
                    If CType(dr("TOFLAG"), Integer) = 1 Then
                        Me.lbl3Kara.Visible = True
                        Me.lbl3To.Visible = True
                        Me.lbl3To.Text = CType(dr("TO"), String)
                    End If
                    Me.lbl3.Visible = True
                    Me.lbl3From.Visible = True
                    Me.lbl3.Text = CType(dr("NAME"), String)
                    Me.lbl3From.Text = CType(dr("FROM"), String)
                Case 3
                    If CType(dr("TOFLAG"), Integer) = 1 Then
                        Me.lbl4Kara.Visible = True
                        Me.lbl4To.Visible = True
                        Me.lbl4To.Text = CType(dr("TO"), String)
                    End If
                    Me.lbl4.Visible = True
                    Me.lbl4From.Visible = True
                    Me.lbl4.Text = CType(dr("NAME"), String)
                    Me.lbl4From.Text = CType(dr("FROM"), String)
                Case 4
                    If CType(dr("TOFLAG"), Integer) = 1 Then
                        Me.lbl5Kara.Visible = True
                        Me.lbl5To.Visible = True
                        Me.lbl5To.Text = CType(dr("TO"), String)
                    End If
                    Me.lbl5.Visible = True
                    Me.lbl5From.Visible = True
                    Me.lbl5.Text = CType(dr("NAME"), String)
                    Me.lbl5From.Text = CType(dr("FROM"), String)
                Case 5
                    If CType(dr("TOFLAG"), Integer) = 1 Then
                        Me.lbl6Kara.Visible = True
                        Me.lbl6To.Visible = True
                        Me.lbl6To.Text = CType(dr("TO"), String)
                    End If
                    Me.lbl6.Visible = True
                    Me.lbl6From.Visible = True
                    Me.lbl6.Text = CType(dr("NAME"), String)
                    Me.lbl6From.Text = CType(dr("FROM"), String)
                Case 6
                    If CType(dr("TOFLAG"), Integer) = 1 Then
                        Me.lbl7Kara.Visible = True
                        Me.lbl7To.Visible = True
                        Me.lbl7To.Text = CType(dr("TO"), String)
                    End If
                    Me.lbl7.Visible = True
                    Me.lbl7From.Visible = True
                    Me.lbl7.Text = CType(dr("NAME"), String)
                    Me.lbl7From.Text = CType(dr("FROM"), String)
                Case 7
                    If CType(dr("TOFLAG"), Integer) = 1 Then
                        Me.lbl8Kara.Visible = True
                        Me.lbl8To.Visible = True
                        Me.lbl8To.Text = CType(dr("TO"), String)
                    End If
                    Me.lbl8.Visible = True
                    Me.lbl8From.Visible = True
                    Me.lbl8.Text = CType(dr("NAME"), String)
                    Me.lbl8From.Text = CType(dr("FROM"), String)
                Case 8
                    If CType(dr("TOFLAG"), Integer) = 1 Then
                        Me.lbl9Kara.Visible = True
                        Me.lbl9To.Visible = True
                        Me.lbl9To.Text = CType(dr("TO"), String)
                    End If
                    Me.lbl9.Visible = True
                    Me.lbl9From.Visible = True
                    Me.lbl9.Text = CType(dr("NAME"), String)
                    Me.lbl9From.Text = CType(dr("FROM"), String)
                Case 9
                    If CType(dr("TOFLAG"), Integer) = 1 Then
                        Me.lbl10Kara.Visible = True
                        Me.lbl10To.Visible = True
                        Me.lbl10To.Text = CType(dr("TO"), String)
                    End If
                    Me.lbl10.Visible = True
                    Me.lbl10From.Visible = True
                    Me.lbl10.Text = CType(dr("NAME"), String)
                    ' Index 9 is the last row that has a place on the report.
                    Me.lbl10From.Text = CType(dr("FROM"), String)
            End Select
        Next
    End Sub

End Class
