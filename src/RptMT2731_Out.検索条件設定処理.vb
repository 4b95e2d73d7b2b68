' Builds the search-condition area of the report. A five-column title table is created and then
' passed to Sub検索条件格納 with a row position that starts at -1. Its rows are copied in ascending POSY
' order into a second table, which goes to Sub検索条件設定 with the same position variable. After that,
' up to three labels each show a radio group's caption plus the caption of its chosen option, but
' only for groups whose flag is 1.
Option Strict Off
Option Explicit On
Imports DataDynamics.ActiveReports
Imports DataDynamics.ActiveReports.Document

Partial Public Class RptMT2731_Out
    Inherits DataDynamics.ActiveReports.ActiveReport

#Region " ActiveReport デザイナにより作成されたコード "
#End Region

	'''************************************************************************************
	'''　関数名　    : sub検索条件設定処理
	'''　構文        : sub検索条件設定処理()
	'''　機能        : 印刷条件(DBからの取得)を、印刷設定画面にセット
	'''　戻り　      : なし
	'''　備　考　　　:
	'''************************************************************************************
	Private Sub sub検索条件設定処理()

		Dim dtbtitle As New DataTable
		Dim dtbSort As DataTable

        '20111028 項目移動に伴うPOSY順設定
        Const strsql As String = " POSY "
		'***************************************************
		'テーブル作成
		'***************************************************
		Call subdtbTilet_New_Set(dtbtitle)
		Dim inti行位置 As Integer
		inti行位置 = -1

		'***************************************************
		'行位置取得
		'***************************************************
		Call Sub検索条件格納(dtbtitle, inti行位置)

        ''POSY順に並び替える
        Dim dv As DataView = dtbtitle.DefaultView
        ' Clone copies only the columns and their defaults, with no rows, so ImportRow can refill
        ' it in the view's sorted order.
        dtbSort = dtbtitle.Clone

        ' " POSY " sorts ascending by default: rows with POSY 3, 1, 2 are imported as 1, 2, 3.
        dv.Sort = strsql
        Dim drv As DataRowView
        For Each drv In dv
            dtbSort.ImportRow(drv.Row)
        Next

        ' From here on the sorted copy stands in for the original table, so the next call sees
        ' rows in POSY order.
        dtbtitle.Clear()
        dtbtitle = dtbSort

		Call Sub検索条件設定(dtbtitle, inti行位置)

		dtbtitle = Nothing

		'******************************
		' ラジオボックス1
		'******************************
		Dim inti As Integer
		' Group index 2 feeds lbl11 with gintRbn2_Type, index 1 feeds lbl12 with gintRbn1_Type,
		' and index 3 feeds lbl13, so the label order differs from the index order.
		inti = 2

		If gudtラジオボックス項目Data(inti).mintFlag = 1 Then

			lbl11.Visible = True

			' The selected option number picks the caption field. For example, 3 gives the group
			' name, two spaces, then mstrchkNm3. A value outside 1 to 8 matches no case, so the
			' label is shown with whatever text it already had.
			Select Case gintRbn2_Type

				Case 1
					lbl11.Text = gudtラジオボックス項目Data(inti).mstrGbxNm & Space(2) & gudtラジオボックス項目Data(inti).mstrchkNm1

				Case 2
					lbl11.Text = gudtラジオボックス項目Data(inti).mstrGbxNm & Space(2) & gudtラジオボックス項目Data(inti).mstrchkNm2

				Case 3
					lbl11.Text = gudtラジオボックス項目Data(inti).mstrGbxNm & Space(2) & gudtラジオボックス項目Data(inti).mstrchkNm3

				Case 4
					lbl11.Text = gudtラジオボックス項目Data(inti).mstrGbxNm & Space(2) & gudtラジオボックス項目Data(inti).mstrchkNm4

				Case 5
					lbl11.Text = gudtラジオボックス項目Data(inti).mstrGbxNm & Space(2) & gudtラジオボックス項目Data(inti).mstrchkNm5

				Case 6
					lbl11.Text = gudtラジオボックス項目Data(inti).mstrGbxNm & Space(2) & gudtラジオボックス項目Data(inti).mstrchkNm6

				Case 7
					lbl11.Text = gudtラジオボックス項目Data(inti).mstrGbxNm & Space(2) & gudtラジオボックス項目Data(inti).mstrchkNm7

				Case 8
					lbl11.Text = gudtラジオボックス項目Data(inti).mstrGbxNm & Space(2) & gudtラジオボックス項目Data(inti).mstrchkNm8

			End Select
		End If

		'******************************
		' ラジオボックス2
		'******************************
		inti = 1

		' When the flag is anything but 1, lbl12 keeps its current visibility and text.
		If gudtラジオボックス項目Data(inti).mintFlag = 1 Then

			lbl12.Visible = True

			Select Case gintRbn1_Type

				Case 1
					lbl12.Text = gudtラジオボックス項目Data(inti).mstrGbxNm & Space(2) & gudtラジオボックス項目Data(inti).mstrchkNm1

				Case 2
					lbl12.Text = gudtラジオボックス項目Data(inti).mstrGbxNm & Space(2) & gudtラジオボックス項目Data(inti).mstrchkNm2

				Case 3
					lbl12.Text = gudtラジオボックス項目Data(inti).mstrGbxNm & Space(2) & gudtラジオボックス項目Data(inti).mstrchkNm3

				Case 4
					lbl12.Text = gudtラジオボックス項目Data(inti).mstrGbxNm & Space(2) & gudtラジオボックス項目Data(inti).mstrchkNm4

				Case 5
					lbl12.Text = gudtラジオボックス項目Data(inti).mstrGbxNm & Space(2) & gudtラジオボックス項目Data(inti).mstrchkNm5

				Case 6
					lbl12.Text = gudtラジオボックス項目Data(inti).mstrGbxNm & Space(2) & gudtラジオボックス項目Data(inti).mstrchkNm6

				Case 7
					lbl12.Text = gudtラジオボックス項目Data(inti).mstrGbxNm & Space(2) & gudtラジオボックス項目Data(inti).mstrchkNm7

				Case 8
					lbl12.Text = gudtラジオボックス項目Data(inti).mstrGbxNm & Space(2) & gudtラジオボックス項目Data(inti).mstrchkNm8
			End Select
		End If

		'******************************
		' ラジオボックス3
		'******************************
		inti = 3

		' Same as above for the third group, using gintRbn3_Type.
		If gudtラジオボックス項目Data(inti).mintFlag = 1 Then

			lbl13.Visible = True

			Select Case gintRbn3_Type

				Case 1
					lbl13.Text = gudtラジオボックス項目Data(inti).mstrGbxNm & Space(2) & gudtラジオボックス項目Data(inti).mstrchkNm1

				Case 2
					lbl13.Text = gudtラジオボックス項目Data(inti).mstrGbxNm & Space(2) & gudtラジオボックス項目Data(inti).mstrchkNm2

				Case 3
					lbl13.Text = gudtラジオボックス項目Data(inti).mstrGbxNm & Space(2) & gudtラジオボックス項目Data(inti).mstrchkNm3

				Case 4
					lbl13.Text = gudtラジオボックス項目Data(inti).mstrGbxNm & Space(2) & gudtラジオボックス項目Data(inti).mstrchkNm4

				Case 5
					lbl13.Text = gudtラジオボックス項目Data(inti).mstrGbxNm & Space(2) & gudtラジオボックス項目Data(inti).mstrchkNm5

				Case 6
					lbl13.Text = gudtラジオボックス項目Data(inti).mstrGbxNm & Space(2) & gudtラジオボックス項目Data(inti).mstrchkNm6

				Case 7
					lbl13.Text = gudtラジオボックス項目Data(inti).mstrGbxNm & Space(2) & gudtラジオボックス項目Data(inti).mstrchkNm7

				Case 8
					lbl13.Text = gudtラジオボックス項目Data(inti).mstrGbxNm & Space(2) & gudtラジオボックス項目Data(inti).mstrchkNm8
			End Select
		End If

        inti = 1

    End Sub

    ''' <summary>
    ''' Clear removes rows but keeps columns, so calling this on a table that already has these
    ''' column names makes Columns.Add throw for a duplicate name.
    ''' </summary>
    Private Sub subdtbTilet_New_Set(ByRef dtbtitle As DataTable)

		dtbtitle.Clear()
		dtbtitle.Columns.Add("NAME", Type.GetType("System.String"))
		dtbtitle.Columns.Add("POSY", Type.GetType("System.Int32"))
		dtbtitle.Columns.Add("FROM", Type.GetType("System.String"))
		dtbtitle.Columns.Add("To", Type.GetType("System.String"))
		dtbtitle.Columns.Add("TOFLAG", Type.GetType("System.Int32"))

		'初期 default 値
		dtbtitle.Columns("NAME").DefaultValue = ""
		' Rows added without a POSY get 0, so they sort ahead of every positive position in the
		' caller.
		dtbtitle.Columns("POSY").DefaultValue = 0
		dtbtitle.Columns("FROM").DefaultValue = ""
		dtbtitle.Columns("To").DefaultValue = ""
		dtbtitle.Columns("TOFLAG").DefaultValue = 0
	End Sub
End Class
