' Lays out each store's group header and footer on an ActiveReports report and turns paired text
' boxes into year-on-year percentages. The header bolds flagged months, prints twelve month
' headings from gMonth, sets the store and classification labels, and keeps the store code in the
' class field mintTenpoCD. The footer reads that field to look up the store's customer counts in
' gdtbTenpoTotal, then sets the item captions and runs the store-total ratio routines in a fixed
' order. Each ratio routine reads its numbers back from the boxes' text, so those boxes must hold
' text that CInt can convert before it runs.
Imports DataDynamics.ActiveReports
Partial Public Class RptMT2731_Out
    Inherits ActiveReport

#Region " 粗利昨年対比SUB "

    ''' <summary>
    ''' Fills the thirteen gross-profit ratio boxes by dividing each txtSORIxx value by the matching
    ''' txtZSORIxx value. Each column is tested on its own, so a blank in one column has no effect
    ''' on the others.
    ''' </summary>
    Private Sub Sub粗利昨年対比()

        ' A zero on either side leaves the ratio blank instead of printing 0.00% or dividing by
        ' zero. Both boxes are converted with CInt in every test, so both must hold numeric text
        ' here.
        If CInt(txtSORI01.Text) = 0 Or CInt(txtZSORI01.Text) = 0 Then
            txtSORIHI01.Text = ""
        Else
            ' VB's / returns a Double, so the quotient is not truncated, and the % format
            ' multiplies by 100. For example, 1,500 over 1,200 gives 1.25, shown as "125.00%", and
            ' -300 over 1,200 gives "-25.00%".
            txtSORIHI01.Text = Format(CInt(txtSORI01.Text) / CInt(txtZSORI01.Text), "#,##0.00%")
        End If

        If CInt(txtSORI02.Text) = 0 Or CInt(txtZSORI02.Text) = 0 Then
            txtSORIHI02.Text = ""
        Else
            txtSORIHI02.Text = Format(CInt(txtSORI02.Text) / CInt(txtZSORI02.Text), "#,##0.00%")
        End If

        If CInt(txtSORI03.Text) = 0 Or CInt(txtZSORI03.Text) = 0 Then
            txtSORIHI03.Text = ""
        Else
            txtSORIHI03.Text = Format(CInt(txtSORI03.Text) / CInt(txtZSORI03.Text), "#,##0.00%")
        End If

        If CInt(txtSORI04.Text) = 0 Or CInt(txtZSORI04.Text) = 0 Then
            txtSORIHI04.Text = ""
        Else
            txtSORIHI04.Text = Format(CInt(txtSORI04.Text) / CInt(txtZSORI04.Text), "#,##0.00%")
        End If

        If CInt(txtSORI05.Text) = 0 Or CInt(txtZSORI05.Text) = 0 Then
            txtSORIHI05.Text = ""
        Else
            txtSORIHI05.Text = Format(CInt(txtSORI05.Text) / CInt(txtZSORI05.Text), "#,##0.00%")
        End If

        If CInt(txtSORI06.Text) = 0 Or CInt(txtZSORI06.Text) = 0 Then
            txtSORIHI06.Text = ""
        Else
            txtSORIHI06.Text = Format(CInt(txtSORI06.Text) / CInt(txtZSORI06.Text), "#,##0.00%")
        End If

        If CInt(txtSORI07.Text) = 0 Or CInt(txtZSORI07.Text) = 0 Then
            txtSORIHI07.Text = ""
        Else
            txtSORIHI07.Text = Format(CInt(txtSORI07.Text) / CInt(txtZSORI07.Text), "#,##0.00%")
        End If

        If CInt(txtSORI08.Text) = 0 Or CInt(txtZSORI08.Text) = 0 Then
            txtSORIHI08.Text = ""
        Else
            txtSORIHI08.Text = Format(CInt(txtSORI08.Text) / CInt(txtZSORI08.Text), "#,##0.00%")
        End If
        If CInt(txtSORI09.Text) = 0 Or CInt(txtZSORI09.Text) = 0 Then
            txtSORIHI09.Text = ""
        Else
            txtSORIHI09.Text = Format(CInt(txtSORI09.Text) / CInt(txtZSORI09.Text), "#,##0.00%")
        End If

        If CInt(txtSORI10.Text) = 0 Or CInt(txtZSORI10.Text) = 0 Then
            txtSORIHI10.Text = ""
        Else
            txtSORIHI10.Text = Format(CInt(txtSORI10.Text) / CInt(txtZSORI10.Text), "#,##0.00%")
        End If
        If CInt(txtSORI11.Text) = 0 Or CInt(txtZSORI11.Text) = 0 Then
            txtSORIHI11.Text = ""
        Else
            txtSORIHI11.Text = Format(CInt(txtSORI11.Text) / CInt(txtZSORI11.Text), "#,##0.00%")
        End If
        If CInt(txtSORI12.Text) = 0 Or CInt(txtZSORI12.Text) = 0 Then
            txtSORIHI12.Text = ""
        Else
            txtSORIHI12.Text = Format(CInt(txtSORI12.Text) / CInt(txtZSORI12.Text), "#,##0.00%")
        End If
        If CInt(txtSORI13.Text) = 0 Or CInt(txtZSORI13.Text) = 0 Then
            txtSORIHI13.Text = ""
        Else
            ' Column 13 is handled exactly like the twelve monthly columns, although the group
            ' header prints only twelve month headings.
            txtSORIHI13.Text = Format(CInt(txtSORI13.Text) / CInt(txtZSORI13.Text), "#,##0.00%")
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Runs once for each store group. Besides setting fonts and captions, it records the store
    ''' code in mintTenpoCD, which the footer handler later uses as its lookup key.
    ''' </summary>
    Private Sub GrpHeadTENPO_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles GrpHeadTENPO.Format

        ' Months whose blnADD is set are drawn in bold. Both fonts are made once per report and
        ' shared by every store.

        'フォント
        Static fsBold As New System.Drawing.Font("MS UI Gothic", 9, System.Drawing.FontStyle.Bold)
        Static fsRegular As New System.Drawing.Font("MS UI Gothic", 9, System.Drawing.FontStyle.Regular)

        '月フォント
        If gMonth(1).blnADD Then
            ' Slots 1 to 12 of gMonth map one-to-one to txtHDATE01 through txtHDATE12, both for
            ' the bold flag here and for the heading text below.
            Me.txtHDATE01.Font = fsBold
        Else
            Me.txtHDATE01.Font = fsRegular
        End If
        If gMonth(2).blnADD Then
            Me.txtHDATE02.Font = fsBold
        Else
            Me.txtHDATE02.Font = fsRegular
        End If
        If gMonth(3).blnADD Then
            Me.txtHDATE03.Font = fsBold
        Else
            Me.txtHDATE03.Font = fsRegular
        End If
        If gMonth(4).blnADD Then
            Me.txtHDATE04.Font = fsBold
        Else
            Me.txtHDATE04.Font = fsRegular
        End If
        If gMonth(5).blnADD Then
            Me.txtHDATE05.Font = fsBold
        Else
            Me.txtHDATE05.Font = fsRegular
        End If
        If gMonth(6).blnADD Then
            Me.txtHDATE06.Font = fsBold
        Else
            Me.txtHDATE06.Font = fsRegular
        End If
        If gMonth(7).blnADD Then
            Me.txtHDATE07.Font = fsBold
        Else
            Me.txtHDATE07.Font = fsRegular
        End If
        If gMonth(8).blnADD Then
            Me.txtHDATE08.Font = fsBold
        Else
            Me.txtHDATE08.Font = fsRegular
        End If
        If gMonth(9).blnADD Then
            Me.txtHDATE09.Font = fsBold
        Else
            Me.txtHDATE09.Font = fsRegular
        End If
        If gMonth(10).blnADD Then
            Me.txtHDATE10.Font = fsBold
        Else
            Me.txtHDATE10.Font = fsRegular
        End If
        If gMonth(11).blnADD Then
            Me.txtHDATE11.Font = fsBold
        Else
            Me.txtHDATE11.Font = fsRegular
        End If
        If gMonth(12).blnADD Then
            Me.txtHDATE12.Font = fsBold
        Else
            Me.txtHDATE12.Font = fsRegular
        End If

        'テキスト
        Dim x As Integer
        ' Row 2 of gudt帳票ヘッダー項目Data holds the store-header captions: Nm1 is the store caption, and
        ' Nm3 and Nm4 are the classification caption and name. The footer routines read rows 1 and
        ' 3 instead.
        x = 2
        ''項目名
        lblHTenpo.Text = gudt帳票ヘッダー項目Data(x).mstrHeaderNm1
        ' CInt turns the bound store-code label into an integer so that it can serve as the
        ' Rows.Find key in the footer. The label must therefore hold numeric text whenever this
        ' header is formatted.
        mintTenpoCD = CInt(lblH_TENPO_CD.Text)
        lblHBunri.Text = gudt帳票ヘッダー項目Data(x).mstrHeaderNm3
        lblHBunriNm.Text = gudt帳票ヘッダー項目Data(x).mstrHeaderNm4

        ''タイトル
        txtHDATE01.Text = Format(gMonth(1).intMonth, "0000/00")
        ' Each intMonth is printed as four digits, a slash and two digits. For example, 123456
        ' becomes "1234/56", and a five-digit value gains a leading zero, so 12345 becomes
        ' "0123/45".
        txtHDATE02.Text = Format(gMonth(2).intMonth, "0000/00")
        txtHDATE03.Text = Format(gMonth(3).intMonth, "0000/00")
        txtHDATE04.Text = Format(gMonth(4).intMonth, "0000/00")
        txtHDATE05.Text = Format(gMonth(5).intMonth, "0000/00")
        txtHDATE06.Text = Format(gMonth(6).intMonth, "0000/00")
        txtHDATE07.Text = Format(gMonth(7).intMonth, "0000/00")
        txtHDATE08.Text = Format(gMonth(8).intMonth, "0000/00")
        txtHDATE09.Text = Format(gMonth(9).intMonth, "0000/00")
        txtHDATE10.Text = Format(gMonth(10).intMonth, "0000/00")
        txtHDATE11.Text = Format(gMonth(11).intMonth, "0000/00")
        txtHDATE12.Text = Format(gMonth(12).intMonth, "0000/00")

    End Sub

    ''' <summary>
    ''' Fills the current and prior-year customer-count boxes from gdtbTenpoTotal, then hands off to
    ''' the caption and store-total ratio routines.
    ''' </summary>
    Private Sub GrpFootTENPO_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles GrpFootTENPO.Format


        '客数集計用
        Dim ks_code(0) As Object
        Dim KsDrow As DataRow


        '客数初期
        txtTKYAKU01.Text = "0"
        txtTKYAKU02.Text = "0"
        txtTKYAKU03.Text = "0"
        txtTKYAKU04.Text = "0"
        txtTKYAKU05.Text = "0"
        txtTKYAKU06.Text = "0"
        txtTKYAKU07.Text = "0"
        txtTKYAKU08.Text = "0"
        txtTKYAKU09.Text = "0"
        txtTKYAKU10.Text = "0"
        txtTKYAKU11.Text = "0"
        txtTKYAKU12.Text = "0"
        txtTKYAKU13.Text = "0"

        '前年
        txtTZKYAKU01.Text = "0"
        txtTZKYAKU02.Text = "0"
        txtTZKYAKU03.Text = "0"
        txtTZKYAKU04.Text = "0"
        txtTZKYAKU05.Text = "0"
        txtTZKYAKU06.Text = "0"
        txtTZKYAKU07.Text = "0"
        txtTZKYAKU08.Text = "0"
        txtTZKYAKU09.Text = "0"
        txtTZKYAKU10.Text = "0"
        txtTZKYAKU11.Text = "0"
        txtTZKYAKU12.Text = "0"
        txtTZKYAKU13.Text = "0"

        ' The store code comes from the group header: by the time this footer is formatted the
        ' next store's row has already been fetched into lblH_TENPO_CD. Rows.Find needs a primary
        ' key on gdtbTenpoTotal, a single store-code column matching this one-element key array,
        ' or it throws.
        ks_code(0) = mintTenpoCD
        ' Find returns Nothing when no row carries this key, and the test below handles that case.
        KsDrow = gdtbTenpoTotal.Rows.Find(ks_code)

        ' The empty Then branch means a store with no matching row simply keeps the zero defaults
        ' set above.
        If KsDrow Is Nothing Then
        Else
            ' Columns K_KYAKU_01 to K_KYAKU_13 map in order to txtTKYAKU01 to txtTKYAKU13. Each
            ' value goes through CInt and then the grouping format, so 12345 is shown as "12,345".
            txtTKYAKU01.Text = Format(CInt(KsDrow.Item("K_KYAKU_01")), "#,##0")
            txtTKYAKU02.Text = Format(CInt(KsDrow.Item("K_KYAKU_02")), "#,##0")
            txtTKYAKU03.Text = Format(CInt(KsDrow.Item("K_KYAKU_03")), "#,##0")
            txtTKYAKU04.Text = Format(CInt(KsDrow.Item("K_KYAKU_04")), "#,##0")
            txtTKYAKU05.Text = Format(CInt(KsDrow.Item("K_KYAKU_05")), "#,##0")
            txtTKYAKU06.Text = Format(CInt(KsDrow.Item("K_KYAKU_06")), "#,##0")
            txtTKYAKU07.Text = Format(CInt(KsDrow.Item("K_KYAKU_07")), "#,##0")
            txtTKYAKU08.Text = Format(CInt(KsDrow.Item("K_KYAKU_08")), "#,##0")
            txtTKYAKU09.Text = Format(CInt(KsDrow.Item("K_KYAKU_09")), "#,##0")
            txtTKYAKU10.Text = Format(CInt(KsDrow.Item("K_KYAKU_10")), "#,##0")
            txtTKYAKU11.Text = Format(CInt(KsDrow.Item("K_KYAKU_11")), "#,##0")
            txtTKYAKU12.Text = Format(CInt(KsDrow.Item("K_KYAKU_12")), "#,##0")
            txtTKYAKU13.Text = Format(CInt(KsDrow.Item("K_KYAKU_13")), "#,##0")

            ' The K_ZKYAKU_ columns fill the prior-year boxes with the same thirteen-column
            ' mapping and the same format.
            txtTZKYAKU01.Text = Format(CInt(KsDrow.Item("K_ZKYAKU_01")), "#,##0")
            txtTZKYAKU02.Text = Format(CInt(KsDrow.Item("K_ZKYAKU_02")), "#,##0")
            txtTZKYAKU03.Text = Format(CInt(KsDrow.Item("K_ZKYAKU_03")), "#,##0")
            txtTZKYAKU04.Text = Format(CInt(KsDrow.Item("K_ZKYAKU_04")), "#,##0")
            txtTZKYAKU05.Text = Format(CInt(KsDrow.Item("K_ZKYAKU_05")), "#,##0")
            txtTZKYAKU06.Text = Format(CInt(KsDrow.Item("K_ZKYAKU_06")), "#,##0")
            txtTZKYAKU07.Text = Format(CInt(KsDrow.Item("K_ZKYAKU_07")), "#,##0")
            txtTZKYAKU08.Text = Format(CInt(KsDrow.Item("K_ZKYAKU_08")), "#,##0")
            txtTZKYAKU09.Text = Format(CInt(KsDrow.Item("K_ZKYAKU_09")), "#,##0")
            txtTZKYAKU10.Text = Format(CInt(KsDrow.Item("K_ZKYAKU_10")), "#,##0")
            txtTZKYAKU11.Text = Format(CInt(KsDrow.Item("K_ZKYAKU_11")), "#,##0")
            txtTZKYAKU12.Text = Format(CInt(KsDrow.Item("K_ZKYAKU_12")), "#,##0")
            txtTZKYAKU13.Text = Format(CInt(KsDrow.Item("K_ZKYAKU_13")), "#,##0")
        End If

        ' These calls come only after all 26 count boxes have been written, so any routine below
        ' that reads them sees either this store's counts or the zero defaults. The captions are
        ' set first, and the four ratio routines follow in sales, purchases, customers, gross
        ' profit order.
        Call Su店合計アイテム名称()                 'アイテム名称
        Call Sub店舗売上昨年対比()                   '店計 売上昨対 
        Call Sub店舗仕入昨年対比()                   '店計 仕入昨対 
        Call Sub店舗客数昨年対比()                   '店計 客数昨対 
        Call Sub店舗粗利昨年対比()                   '店計 粗利昨対 

    End Sub

    ''' <summary>
    ''' Sets the footer's classification name from row 3, and fourteen item captions from row 1, of
    ''' gudt帳票ヘッダー項目Data.
    ''' </summary>
    Private Sub Su店合計アイテム名称()
        'アイテム名称

        txtTBunriNm.Text = gudt帳票ヘッダー項目Data(3).mstrHeaderNm2   '店計用分類名称セット

        Dim x As Integer

        x = 1
        ' Nm1 to Nm14 of row 1 map in order to txtTH01 to txtTH14, and each caption gets " : "
        ' appended, so a name "Sales" prints as "Sales : ".
        txtTH01.Text = gudt帳票ヘッダー項目Data(x).mstrHeaderNm1 & " : "    '店計用項目(1)名称セット
        txtTH02.Text = gudt帳票ヘッダー項目Data(x).mstrHeaderNm2 & " : "    '店計用項目(2)名称セット
        txtTH03.Text = gudt帳票ヘッダー項目Data(x).mstrHeaderNm3 & " : "    '店計用項目(3)名称セット
        txtTH04.Text = gudt帳票ヘッダー項目Data(x).mstrHeaderNm4 & " : "    '店計用項目(4)名称セット
        txtTH05.Text = gudt帳票ヘッダー項目Data(x).mstrHeaderNm5 & " : "    '店計用項目(5)名称セット
        txtTH06.Text = gudt帳票ヘッダー項目Data(x).mstrHeaderNm6 & " : "    '店計用項目(6)名称セット
        txtTH07.Text = gudt帳票ヘッダー項目Data(x).mstrHeaderNm7 & " : "    '店計用項目(7)名称セット
        txtTH08.Text = gudt帳票ヘッダー項目Data(x).mstrHeaderNm8 & " : "    '店計用項目(8)名称セット
        txtTH09.Text = gudt帳票ヘッダー項目Data(x).mstrHeaderNm9 & " : "    '店計用項目(9)名称セット
        txtTH10.Text = gudt帳票ヘッダー項目Data(x).mstrHeaderNm10 & " : "    '店計用項目(10)名称セット
        txtTH11.Text = gudt帳票ヘッダー項目Data(x).mstrHeaderNm11 & " : "    '店計用項目(11)名称セット
        txtTH12.Text = gudt帳票ヘッダー項目Data(x).mstrHeaderNm12 & " : "    '店計用項目(12)名称セット
        txtTH13.Text = gudt帳票ヘッダー項目Data(x).mstrHeaderNm13 & " : "    '店計用項目(13)名称セット
        txtTH14.Text = gudt帳票ヘッダー項目Data(x).mstrHeaderNm14 & " : "    '店計用項目(14)名称セット
    End Sub

    ''' <summary>
    ''' Applies the same rule as the gross-profit routine to the thirteen store-total sales columns:
    ''' txtTURKEIxx divided by txtTZURKEIxx, with the result written into txtTURKEIHIxx.
    ''' </summary>
    Private Sub Sub店舗売上昨年対比()
        '店計 売上昨対

        '売上
        If CInt(txtTURKEI01.Text) = 0 Or CInt(txtTZURKEI01.Text) = 0 Then
            ' A blank is chosen whenever either side is zero, so a column with no current or no
            ' prior-year sales shows nothing rather than 0.00%.
            txtTURKEIHI01.Text = ""
        Else
            ' For example, 980 over 1,000 is 0.98, printed as "98.00%", and 2,500 over 1,000
            ' prints as "250.00%". Large ratios get grouping separators, so 12,000 over 1 prints
            ' as "1,200,000.00%".
            txtTURKEIHI01.Text = Format(CInt(txtTURKEI01.Text) / CInt(txtTZURKEI01.Text), "#,##0.00%")
        End If

        If CInt(txtTURKEI02.Text) = 0 Or CInt(txtTZURKEI02.Text) = 0 Then
            txtTURKEIHI02.Text = ""
        Else
            txtTURKEIHI02.Text = Format(CInt(txtTURKEI02.Text) / CInt(txtTZURKEI02.Text), "#,##0.00%")
        End If

        If CInt(txtTURKEI03.Text) = 0 Or CInt(txtTZURKEI03.Text) = 0 Then
            txtTURKEIHI03.Text = ""
        Else
            txtTURKEIHI03.Text = Format(CInt(txtTURKEI03.Text) / CInt(txtTZURKEI03.Text), "#,##0.00%")
        End If

        If CInt(txtTURKEI04.Text) = 0 Or CInt(txtTZURKEI04.Text) = 0 Then
            txtTURKEIHI04.Text = ""
        Else
            txtTURKEIHI04.Text = Format(CInt(txtTURKEI04.Text) / CInt(txtTZURKEI04.Text), "#,##0.00%")
        End If

        If CInt(txtTURKEI05.Text) = 0 Or CInt(txtTZURKEI05.Text) = 0 Then
            txtTURKEIHI05.Text = ""
        Else
            txtTURKEIHI05.Text = Format(CInt(txtTURKEI05.Text) / CInt(txtTZURKEI05.Text), "#,##0.00%")
        End If

        If CInt(txtTURKEI06.Text) = 0 Or CInt(txtTZURKEI06.Text) = 0 Then
            txtTURKEIHI06.Text = ""
        Else
            txtTURKEIHI06.Text = Format(CInt(txtTURKEI06.Text) / CInt(txtTZURKEI06.Text), "#,##0.00%")
        End If

        If CInt(txtTURKEI07.Text) = 0 Or CInt(txtTZURKEI07.Text) = 0 Then
            txtTURKEIHI07.Text = ""
        Else
            txtTURKEIHI07.Text = Format(CInt(txtTURKEI07.Text) / CInt(txtTZURKEI07.Text), "#,##0.00%")
        End If

        If CInt(txtTURKEI08.Text) = 0 Or CInt(txtTZURKEI08.Text) = 0 Then
            txtTURKEIHI08.Text = ""
        Else
            txtTURKEIHI08.Text = Format(CInt(txtTURKEI08.Text) / CInt(txtTZURKEI08.Text), "#,##0.00%")
        End If

        If CInt(txtTURKEI09.Text) = 0 Or CInt(txtTZURKEI09.Text) = 0 Then
            txtTURKEIHI09.Text = ""
        Else
            txtTURKEIHI09.Text = Format(CInt(txtTURKEI09.Text) / CInt(txtTZURKEI09.Text), "#,##0.00%")
        End If

        If CInt(txtTURKEI10.Text) = 0 Or CInt(txtTZURKEI10.Text) = 0 Then
            txtTURKEIHI10.Text = ""
        Else
            txtTURKEIHI10.Text = Format(CInt(txtTURKEI10.Text) / CInt(txtTZURKEI10.Text), "#,##0.00%")
        End If

        If CInt(txtTURKEI11.Text) = 0 Or CInt(txtTZURKEI11.Text) = 0 Then
            txtTURKEIHI11.Text = ""
        Else
            txtTURKEIHI11.Text = Format(CInt(txtTURKEI11.Text) / CInt(txtTZURKEI11.Text), "#,##0.00%")
        End If

        If CInt(txtTURKEI12.Text) = 0 Or CInt(txtTZURKEI12.Text) = 0 Then
            txtTURKEIHI12.Text = ""
        Else
            txtTURKEIHI12.Text = Format(CInt(txtTURKEI12.Text) / CInt(txtTZURKEI12.Text), "#,##0.00%")
        End If

        ' Column 13 uses the same zero test and percentage format as the monthly columns, even
        ' though no month heading is printed above it.
        If CInt(txtTURKEI13.Text) = 0 Or CInt(txtTZURKEI13.Text) = 0 Then
            txtTURKEIHI13.Text = ""
        Else
            txtTURKEIHI13.Text = Format(CInt(txtTURKEI13.Text) / CInt(txtTZURKEI13.Text), "#,##0.00%")
        End If

    End Sub

End Class
