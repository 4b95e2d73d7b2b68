Partial Public Class RptMT2731_Out
    Inherits DataDynamics.ActiveReports.ActiveReport

    ''' <summary>
    ''' ActiveReports raises this once per detail line. Each call fills the report fields from row
    ''' mintI of gdtbMain, then advances mintI. The rows must be ready before printing starts.
    ''' </summary>
    Private Sub RptMT2731_Out_FetchData(ByVal sender As Object, ByVal eArgs As DataDynamics.ActiveReports.ActiveReport.FetchEventArgs) Handles Me.FetchData

        '行ブレイク
        If mintI > mintDitailMax - 1 Then
            ' Reaching the row limit ends the report here, before any row is read, so
            ' mintDitailMax of zero prints no detail lines. Without this check, Rows(mintI) would
            ' run past the last filled row.
            eArgs.EOF = True
            ' Neither the fields nor mintI are touched on this path, so the last row's values stay
            ' in the fields.
            Exit Sub
        End If

        'テーブルの指定行
        Dim row As DataRow = ModMT2731_Main.gdtbMain.Rows(mintI)

        ' This field gets the raw Integer. The other fields below get formatted text.
        Me.Fields("TENPO_KEY").Value = CInt(row("TENPO"))

        ' The code label is filled before the 99999 test, so the group header can still convert it
        ' to mintTenpoCD even when the label is hidden.
        Me.lblH_TENPO_CD.Text = Format(CInt(row("TENPO")), "#0")
        ' For store code 99999 the code label is hidden, and the name comes from the fourth header
        ' entry instead of the store name lookup.
        If CInt(row("TENPO")) = 99999 Then
            Me.lblH_TENPO_CD.Visible = False
            ' For the all-store row, the name comes from header row 3. The store-name lookup is
            ' not used for this code.
            Me.lblH_TENPO_NM.Text = ModMT2731_Main.gudt帳票ヘッダー項目Data(3).mstrHeaderNm1
        Else
            ' A store code missing from the TENPO master gives an empty name rather than an error.
            Me.lblH_TENPO_NM.Text = ModMT2731_Main.gFnc店舗名称取得(CInt(row("TENPO")))
        End If

        ' "#0" prints the category code as a plain number with no grouping. The name lookup below
        ' uses the same integer.
        Me.Fields("BUNRI").Value = Format(CInt(row("BUNRI")), "#0")
        ' An unknown category code prints its number with an empty name.
        Me.Fields("BUNRINM").Value = ModMT2731_Main.gFnc分類名称取得(CInt(row("BUNRI")))

        ' CInt throws on a DBNull column or a value outside the Integer range, and it rounds a
        ' fractional value to the nearest whole number, with halves going to the even number.
        ' "#,###0" groups thousands and still prints zero as "0". For example, 1234567 gives
        ' "1,234,567" and -500 gives "-500".
        Me.Fields("UY01").Value = Format(CInt(row("U_YOSAN_01")), "#,###0")
        ' Months 02 to 12 follow the same pattern as month 01. Each field suffix reads the source
        ' column with the same two-digit month.
        Me.Fields("UY02").Value = Format(CInt(row("U_YOSAN_02")), "#,###0")
        Me.Fields("UY03").Value = Format(CInt(row("U_YOSAN_03")), "#,###0")
        Me.Fields("UY04").Value = Format(CInt(row("U_YOSAN_04")), "#,###0")
        Me.Fields("UY05").Value = Format(CInt(row("U_YOSAN_05")), "#,###0")
        Me.Fields("UY06").Value = Format(CInt(row("U_YOSAN_06")), "#,###0")
        Me.Fields("UY07").Value = Format(CInt(row("U_YOSAN_07")), "#,###0")
        Me.Fields("UY08").Value = Format(CInt(row("U_YOSAN_08")), "#,###0")
        Me.Fields("UY09").Value = Format(CInt(row("U_YOSAN_09")), "#,###0")
        Me.Fields("UY10").Value = Format(CInt(row("U_YOSAN_10")), "#,###0")
        Me.Fields("UY11").Value = Format(CInt(row("U_YOSAN_11")), "#,###0")
        Me.Fields("UY12").Value = Format(CInt(row("U_YOSAN_12")), "#,###0")
        ' The cumulative sales fields read the U_URKEI columns, formatted in the same way as the
        ' budget fields.
        Me.Fields("URKEI01").Value = Format(CInt(row("U_URKEI_01")), "#,###0")
        Me.Fields("URKEI02").Value = Format(CInt(row("U_URKEI_02")), "#,###0")
        Me.Fields("URKEI03").Value = Format(CInt(row("U_URKEI_03")), "#,###0")
        Me.Fields("URKEI04").Value = Format(CInt(row("U_URKEI_04")), "#,###0")
        Me.Fields("URKEI05").Value = Format(CInt(row("U_URKEI_05")), "#,###0")
        Me.Fields("URKEI06").Value = Format(CInt(row("U_URKEI_06")), "#,###0")
        Me.Fields("URKEI07").Value = Format(CInt(row("U_URKEI_07")), "#,###0")
        Me.Fields("URKEI08").Value = Format(CInt(row("U_URKEI_08")), "#,###0")
        Me.Fields("URKEI09").Value = Format(CInt(row("U_URKEI_09")), "#,###0")
        Me.Fields("URKEI10").Value = Format(CInt(row("U_URKEI_10")), "#,###0")
        Me.Fields("URKEI11").Value = Format(CInt(row("U_URKEI_11")), "#,###0")
        Me.Fields("URKEI12").Value = Format(CInt(row("U_URKEI_12")), "#,###0")
        ' Last year's cumulative sales come from the U_ZURKEI columns, with the same month
        ' suffixes.
        Me.Fields("ZURKEI01").Value = Format(CInt(row("U_ZURKEI_01")), "#,###0")
        Me.Fields("ZURKEI02").Value = Format(CInt(row("U_ZURKEI_02")), "#,###0")
        Me.Fields("ZURKEI03").Value = Format(CInt(row("U_ZURKEI_03")), "#,###0")
        Me.Fields("ZURKEI04").Value = Format(CInt(row("U_ZURKEI_04")), "#,###0")
        Me.Fields("ZURKEI05").Value = Format(CInt(row("U_ZURKEI_05")), "#,###0")
        Me.Fields("ZURKEI06").Value = Format(CInt(row("U_ZURKEI_06")), "#,###0")
        Me.Fields("ZURKEI07").Value = Format(CInt(row("U_ZURKEI_07")), "#,###0")
        Me.Fields("ZURKEI08").Value = Format(CInt(row("U_ZURKEI_08")), "#,###0")
        Me.Fields("ZURKEI09").Value = Format(CInt(row("U_ZURKEI_09")), "#,###0")
        Me.Fields("ZURKEI10").Value = Format(CInt(row("U_ZURKEI_10")), "#,###0")
        Me.Fields("ZURKEI11").Value = Format(CInt(row("U_ZURKEI_11")), "#,###0")
        Me.Fields("ZURKEI12").Value = Format(CInt(row("U_ZURKEI_12")), "#,###0")

        ' This block fills the SY fields from S_YOSAN and the SDKEI and SZDKEI fields from S_DKEI
        ' and S_ZDKEI, month by month.
        Me.Fields("SY01").Value = Format(CInt(row("S_YOSAN_01")), "#,###0")
        Me.Fields("SY02").Value = Format(CInt(row("S_YOSAN_02")), "#,###0")
        Me.Fields("SY03").Value = Format(CInt(row("S_YOSAN_03")), "#,###0")
        Me.Fields("SY04").Value = Format(CInt(row("S_YOSAN_04")), "#,###0")
        Me.Fields("SY05").Value = Format(CInt(row("S_YOSAN_05")), "#,###0")
        Me.Fields("SY06").Value = Format(CInt(row("S_YOSAN_06")), "#,###0")
        Me.Fields("SY07").Value = Format(CInt(row("S_YOSAN_07")), "#,###0")
        Me.Fields("SY08").Value = Format(CInt(row("S_YOSAN_08")), "#,###0")
        Me.Fields("SY09").Value = Format(CInt(row("S_YOSAN_09")), "#,###0")
        Me.Fields("SY10").Value = Format(CInt(row("S_YOSAN_10")), "#,###0")
        Me.Fields("SY11").Value = Format(CInt(row("S_YOSAN_11")), "#,###0")
        Me.Fields("SY12").Value = Format(CInt(row("S_YOSAN_12")), "#,###0")
        Me.Fields("SDKEI01").Value = Format(CInt(row("S_DKEI_01")), "#,###0")
        Me.Fields("SDKEI02").Value = Format(CInt(row("S_DKEI_02")), "#,###0")
        Me.Fields("SDKEI03").Value = Format(CInt(row("S_DKEI_03")), "#,###0")
        Me.Fields("SDKEI04").Value = Format(CInt(row("S_DKEI_04")), "#,###0")
        Me.Fields("SDKEI05").Value = Format(CInt(row("S_DKEI_05")), "#,###0")
        Me.Fields("SDKEI06").Value = Format(CInt(row("S_DKEI_06")), "#,###0")
        Me.Fields("SDKEI07").Value = Format(CInt(row("S_DKEI_07")), "#,###0")
        Me.Fields("SDKEI08").Value = Format(CInt(row("S_DKEI_08")), "#,###0")
        Me.Fields("SDKEI09").Value = Format(CInt(row("S_DKEI_09")), "#,###0")
        Me.Fields("SDKEI10").Value = Format(CInt(row("S_DKEI_10")), "#,###0")
        Me.Fields("SDKEI11").Value = Format(CInt(row("S_DKEI_11")), "#,###0")
        Me.Fields("SDKEI12").Value = Format(CInt(row("S_DKEI_12")), "#,###0")
        Me.Fields("SZDKEI01").Value = Format(CInt(row("S_ZDKEI_01")), "#,###0")
        Me.Fields("SZDKEI02").Value = Format(CInt(row("S_ZDKEI_02")), "#,###0")
        Me.Fields("SZDKEI03").Value = Format(CInt(row("S_ZDKEI_03")), "#,###0")
        Me.Fields("SZDKEI04").Value = Format(CInt(row("S_ZDKEI_04")), "#,###0")
        Me.Fields("SZDKEI05").Value = Format(CInt(row("S_ZDKEI_05")), "#,###0")
        Me.Fields("SZDKEI06").Value = Format(CInt(row("S_ZDKEI_06")), "#,###0")
        Me.Fields("SZDKEI07").Value = Format(CInt(row("S_ZDKEI_07")), "#,###0")
        Me.Fields("SZDKEI08").Value = Format(CInt(row("S_ZDKEI_08")), "#,###0")
        Me.Fields("SZDKEI09").Value = Format(CInt(row("S_ZDKEI_09")), "#,###0")
        Me.Fields("SZDKEI10").Value = Format(CInt(row("S_ZDKEI_10")), "#,###0")
        Me.Fields("SZDKEI11").Value = Format(CInt(row("S_ZDKEI_11")), "#,###0")
        Me.Fields("SZDKEI12").Value = Format(CInt(row("S_ZDKEI_12")), "#,###0")

        ' These detail-line customer counts come from MAIN. The store footer reads its counts from
        ' gdtbTenpoTotal instead.
        Me.Fields("KYAKU01").Value = Format(CInt(row("K_KYAKU_01")), "#,###0")
        Me.Fields("KYAKU02").Value = Format(CInt(row("K_KYAKU_02")), "#,###0")
        Me.Fields("KYAKU03").Value = Format(CInt(row("K_KYAKU_03")), "#,###0")
        Me.Fields("KYAKU04").Value = Format(CInt(row("K_KYAKU_04")), "#,###0")
        Me.Fields("KYAKU05").Value = Format(CInt(row("K_KYAKU_05")), "#,###0")
        Me.Fields("KYAKU06").Value = Format(CInt(row("K_KYAKU_06")), "#,###0")
        Me.Fields("KYAKU07").Value = Format(CInt(row("K_KYAKU_07")), "#,###0")
        Me.Fields("KYAKU08").Value = Format(CInt(row("K_KYAKU_08")), "#,###0")
        Me.Fields("KYAKU09").Value = Format(CInt(row("K_KYAKU_09")), "#,###0")
        Me.Fields("KYAKU10").Value = Format(CInt(row("K_KYAKU_10")), "#,###0")
        Me.Fields("KYAKU11").Value = Format(CInt(row("K_KYAKU_11")), "#,###0")
        Me.Fields("KYAKU12").Value = Format(CInt(row("K_KYAKU_12")), "#,###0")
        Me.Fields("ZKYAKU01").Value = Format(CInt(row("K_ZKYAKU_01")), "#,###0")
        Me.Fields("ZKYAKU02").Value = Format(CInt(row("K_ZKYAKU_02")), "#,###0")
        Me.Fields("ZKYAKU03").Value = Format(CInt(row("K_ZKYAKU_03")), "#,###0")
        Me.Fields("ZKYAKU04").Value = Format(CInt(row("K_ZKYAKU_04")), "#,###0")
        Me.Fields("ZKYAKU05").Value = Format(CInt(row("K_ZKYAKU_05")), "#,###0")
        Me.Fields("ZKYAKU06").Value = Format(CInt(row("K_ZKYAKU_06")), "#,###0")
        Me.Fields("ZKYAKU07").Value = Format(CInt(row("K_ZKYAKU_07")), "#,###0")
        Me.Fields("ZKYAKU08").Value = Format(CInt(row("K_ZKYAKU_08")), "#,###0")
        Me.Fields("ZKYAKU09").Value = Format(CInt(row("K_ZKYAKU_09")), "#,###0")
        Me.Fields("ZKYAKU10").Value = Format(CInt(row("K_ZKYAKU_10")), "#,###0")
        Me.Fields("ZKYAKU11").Value = Format(CInt(row("K_ZKYAKU_11")), "#,###0")
        Me.Fields("ZKYAKU12").Value = Format(CInt(row("K_ZKYAKU_12")), "#,###0")

        ' 計算部分(粗利 = 売上 - 原価)

        Me.Fields("SORI01").Value = Format(CInt(row("U_URKEI_01")) - CInt(row("U_DKEI_01")), "#,###0")
        ' The difference is taken on Integers before formatting. For example, U_URKEI_02 5000
        ' minus U_DKEI_02 3800 gives "1,200", and 3000 minus 3500 gives "-500". A result outside
        ' the Integer range throws OverflowException.
        Me.Fields("SORI02").Value = Format(CInt(row("U_URKEI_02")) - CInt(row("U_DKEI_02")), "#,###0")
        Me.Fields("SORI03").Value = Format(CInt(row("U_URKEI_03")) - CInt(row("U_DKEI_03")), "#,###0")
        Me.Fields("SORI04").Value = Format(CInt(row("U_URKEI_04")) - CInt(row("U_DKEI_04")), "#,###0")
        Me.Fields("SORI05").Value = Format(CInt(row("U_URKEI_05")) - CInt(row("U_DKEI_05")), "#,###0")
        Me.Fields("SORI06").Value = Format(CInt(row("U_URKEI_06")) - CInt(row("U_DKEI_06")), "#,###0")
        Me.Fields("SORI07").Value = Format(CInt(row("U_URKEI_07")) - CInt(row("U_DKEI_07")), "#,###0")
        Me.Fields("SORI08").Value = Format(CInt(row("U_URKEI_08")) - CInt(row("U_DKEI_08")), "#,###0")
        Me.Fields("SORI09").Value = Format(CInt(row("U_URKEI_09")) - CInt(row("U_DKEI_09")), "#,###0")
        Me.Fields("SORI10").Value = Format(CInt(row("U_URKEI_10")) - CInt(row("U_DKEI_10")), "#,###0")
        Me.Fields("SORI11").Value = Format(CInt(row("U_URKEI_11")) - CInt(row("U_DKEI_11")), "#,###0")
        Me.Fields("SORI12").Value = Format(CInt(row("U_URKEI_12")) - CInt(row("U_DKEI_12")), "#,###0")
        ' Last year's profit uses the last-year sales and cost columns in the same way, with the
        ' same month suffix on both sides.
        Me.Fields("ZSORI01").Value = Format(CInt(row("U_ZURKEI_01")) - CInt(row("U_ZDKEI_01")), "#,###0")
        Me.Fields("ZSORI02").Value = Format(CInt(row("U_ZURKEI_02")) - CInt(row("U_ZDKEI_02")), "#,###0")
        Me.Fields("ZSORI03").Value = Format(CInt(row("U_ZURKEI_03")) - CInt(row("U_ZDKEI_03")), "#,###0")
        Me.Fields("ZSORI04").Value = Format(CInt(row("U_ZURKEI_04")) - CInt(row("U_ZDKEI_04")), "#,###0")
        Me.Fields("ZSORI05").Value = Format(CInt(row("U_ZURKEI_05")) - CInt(row("U_ZDKEI_05")), "#,###0")
        Me.Fields("ZSORI06").Value = Format(CInt(row("U_ZURKEI_06")) - CInt(row("U_ZDKEI_06")), "#,###0")
        Me.Fields("ZSORI07").Value = Format(CInt(row("U_ZURKEI_07")) - CInt(row("U_ZDKEI_07")), "#,###0")
        Me.Fields("ZSORI08").Value = Format(CInt(row("U_ZURKEI_08")) - CInt(row("U_ZDKEI_08")), "#,###0")
        Me.Fields("ZSORI09").Value = Format(CInt(row("U_ZURKEI_09")) - CInt(row("U_ZDKEI_09")), "#,###0")
        Me.Fields("ZSORI10").Value = Format(CInt(row("U_ZURKEI_10")) - CInt(row("U_ZDKEI_10")), "#,###0")
        Me.Fields("ZSORI11").Value = Format(CInt(row("U_ZURKEI_11")) - CInt(row("U_ZDKEI_11")), "#,###0")
        Me.Fields("ZSORI12").Value = Format(CInt(row("U_ZURKEI_12")) - CInt(row("U_ZDKEI_12")), "#,###0")

        ' 13月

        Me.Fields("UY13").Value = Format(CInt(row("U_YOSAN_13")), "#,###0")
        ' The slot-13 fields read the _13 source columns, formatted like the monthly ones.
        Me.Fields("URKEI13").Value = Format(CInt(row("U_URKEI_13")), "#,###0")
        Me.Fields("ZURKEI13").Value = Format(CInt(row("U_ZURKEI_13")), "#,###0")
        Me.Fields("SY13").Value = Format(CInt(row("S_YOSAN_13")), "#,###0")
        Me.Fields("SDKEI13").Value = Format(CInt(row("S_DKEI_13")), "#,###0")
        Me.Fields("SZDKEI13").Value = Format(CInt(row("S_ZDKEI_13")), "#,###0")
        Me.Fields("KYAKU13").Value = Format(CInt(row("K_KYAKU_13")), "#,###0")
        Me.Fields("ZKYAKU13").Value = Format(CInt(row("K_ZKYAKU_13")), "#,###0")
        ' This total profit also comes from the _13 sales and cost columns, not from adding SORI01
        ' to SORI12.
        Me.Fields("SORI13").Value = Format(CInt(row("U_URKEI_13")) - CInt(row("U_DKEI_13")), "#,###0")
        ' Every _13 source column must exist in MAIN, or the column lookup throws.
        Me.Fields("ZSORI13").Value = Format(CInt(row("U_ZURKEI_13")) - CInt(row("U_ZDKEI_13")), "#,###0")

        ' The index moves on only after every field has been filled from this row, so the next
        ' call reads the following row. Moving it earlier would skip the first row.
        mintI += 1
        ' The progress value is the count of rows fetched so far. For example, after the third row
        ' it holds 3.
        ModMT2731_Main.gcntFP.mcntFPintPbar(1) = mintI
        ' The progress display is refreshed after every row. Its total was set to mintDitailMax in
        ' DataInitialize.
        ModMT2731_Main.gcntFP.cntsubFP_Disp(6)


        ' False tells the report that this call supplied a row and it should call again.
        eArgs.EOF = False

    End Sub

End Class
