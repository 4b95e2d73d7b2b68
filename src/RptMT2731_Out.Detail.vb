' Runs once per detail record of the report and fills display-only text boxes from values already
' bound to that row. Detail_Format first adds a two-level bookmark for the row, then writes header
' labels taken from a shared module array, then calls four ratio routines in turn. Each of the
' three ratio routines here walks thirteen numbered column pairs, divides a current value by its
' paired comparison value, and writes a percentage, or a blank when either side is zero. These
' three routines read and write separate sets of text boxes, so their order among themselves does
' not change what they produce.
Imports System.Data.OracleClient    'UPD 2007/07/20


Partial Public Class RptMT2731_Out
    Inherits DataDynamics.ActiveReports.ActiveReport

#Region "ï\é¶éQè∆èàóù"

    ''' <summary>
    ''' Handles the Detail section's Format event, so it runs for every record just before the
    ''' section is laid out. The controls keep their values between records, which is why each ratio
    ''' routine writes an explicit blank when it skips a column rather than leaving the box
    ''' untouched.
    ''' </summary>
    Private Sub Detail_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles Detail.Format

        ' The backslash splits the bookmark into a parent and child entry in the ActiveReports
        ' table of contents, so rows are grouped under the store code and name, then under the
        ' classification code and name. For example, store 001 "A" and class 12 "B" give a parent
        ' "(店舗 ： 001)A" with a child "(分類 ： 12)B". Rows that share both parts land under the same
        ' entry.
        Detail.AddBookmark("(店舗 ： " & Me.lblH_TENPO_CD.Text & ")" & Me.lblH_TENPO_NM.Text & "\" & "(分類 ： " & Me.txtBUNRI.Text & ")" & Me.txtBUNRINM.Text)

        ' The labels are refreshed before the ratios are computed, but no ratio routine reads
        ' them, so moving this call does not change any figure.
        Call Subアイテム名称()      'ADD 2008/10/08

        ' Each ratio call reads only the bound value boxes and writes only its own result boxes.
        Call Sub売上昨年対比()     'ADD 2008/07/28

        Call Sub仕入昨年対比()     'ADD 2009/07/15

        Call Sub客数昨年対比()     'ADD 2009/07/15

        Call Sub粗利昨年対比()     'ADD 2009/07/15

    End Sub
    'ADD START 2008/10/08
    Private Sub Subアイテム名称()

        ' This is a fixed index into the shared header array, so every row reads entry 1 and shows
        ' the same fourteen labels. The array must already hold an element at index 1 when the
        ' report formats.
        Dim intFNCNT As Integer

        intFNCNT = 1

        ' Each label is the stored name followed by " : ", so an empty stored name still shows the
        ' separator on its own. Boxes txtH01 to txtH14 map one to one onto mstrHeaderNm1 to
        ' mstrHeaderNm14.
        txtH01.Text = ModMT2731_Main.gudt帳票ヘッダー項目Data(intFNCNT).mstrHeaderNm1 & " : "
        txtH02.Text = ModMT2731_Main.gudt帳票ヘッダー項目Data(intFNCNT).mstrHeaderNm2 & " : "
        txtH03.Text = ModMT2731_Main.gudt帳票ヘッダー項目Data(intFNCNT).mstrHeaderNm3 & " : "
        txtH04.Text = ModMT2731_Main.gudt帳票ヘッダー項目Data(intFNCNT).mstrHeaderNm4 & " : "
        txtH05.Text = ModMT2731_Main.gudt帳票ヘッダー項目Data(intFNCNT).mstrHeaderNm5 & " : "
        txtH06.Text = ModMT2731_Main.gudt帳票ヘッダー項目Data(intFNCNT).mstrHeaderNm6 & " : "
        txtH07.Text = ModMT2731_Main.gudt帳票ヘッダー項目Data(intFNCNT).mstrHeaderNm7 & " : "
        txtH08.Text = ModMT2731_Main.gudt帳票ヘッダー項目Data(intFNCNT).mstrHeaderNm8 & " : "
        txtH09.Text = ModMT2731_Main.gudt帳票ヘッダー項目Data(intFNCNT).mstrHeaderNm9 & " : "
        txtH10.Text = ModMT2731_Main.gudt帳票ヘッダー項目Data(intFNCNT).mstrHeaderNm10 & " : "
        txtH11.Text = ModMT2731_Main.gudt帳票ヘッダー項目Data(intFNCNT).mstrHeaderNm11 & " : "
        txtH12.Text = ModMT2731_Main.gudt帳票ヘッダー項目Data(intFNCNT).mstrHeaderNm12 & " : "
        txtH13.Text = ModMT2731_Main.gudt帳票ヘッダー項目Data(intFNCNT).mstrHeaderNm13 & " : "
        txtH14.Text = ModMT2731_Main.gudt帳票ヘッダー項目Data(intFNCNT).mstrHeaderNm14 & " : "

    End Sub
    'ADD  END  2008/10/08
    'ADD START 2008/07/28
    Private Sub Sub売上昨年対比()
        ' Both values are held as Integer, and VB's "/" operator returns a Double, so the quotient
        ' below keeps its fraction instead of being truncated.
        Dim intTNENHI As Integer
        Dim intZTNENHI As Integer

        ' If either value is zero, the ratio is left blank. A zero comparison value would divide
        ' by zero, and a zero current value would otherwise print "0.00%". Or evaluates both CInt
        ' calls, so both boxes must hold convertible text even when the first one is zero.
        If CInt(txtURKEI01.Text) = 0 Or CInt(txtZURKEI01.Text) = 0 Then
            txtURKEIHI01.Text = ""
        Else
            ' The text is converted implicitly to Integer. A value with a fraction is rounded to
            ' even, so "12.5" becomes 12 and "13.5" becomes 14.
            intTNENHI = txtURKEI01.Text
            intZTNENHI = txtZURKEI01.Text
            ' The "%" in the format multiplies by 100. For example, 1200 / 1000 = 1.2 prints as
            ' "120.00%", and 7 / 3 prints as "233.33%". Thousands separators appear from 1,000%,
            ' so 25000 / 10 gives "250,000.00%". Negative values are not excluded, so -500 / 1000
            ' shows "-50.00%".
            txtURKEIHI01.Text = Format(intTNENHI / intZTNENHI, "#,##0.00%")
            intTNENHI = 0
            intZTNENHI = 0
        End If
        ' Columns 02 to 13 repeat the same check and calculation, and each pair feeds only its own
        ' txtURKEIHI box.
        If CInt(txtURKEI02.Text) = 0 Or CInt(txtZURKEI02.Text) = 0 Then
            txtURKEIHI02.Text = ""
        Else
            intTNENHI = txtURKEI02.Text
            intZTNENHI = txtZURKEI02.Text
            txtURKEIHI02.Text = Format(intTNENHI / intZTNENHI, "#,##0.00%")
            intTNENHI = 0
            intZTNENHI = 0
        End If
        If CInt(txtURKEI03.Text) = 0 Or CInt(txtZURKEI03.Text) = 0 Then
            txtURKEIHI03.Text = ""
        Else
            intTNENHI = txtURKEI03.Text
            intZTNENHI = txtZURKEI03.Text
            txtURKEIHI03.Text = Format(intTNENHI / intZTNENHI, "#,##0.00%")
            intTNENHI = 0
            intZTNENHI = 0
        End If
        If CInt(txtURKEI04.Text) = 0 Or CInt(txtZURKEI04.Text) = 0 Then
            txtURKEIHI04.Text = ""
        Else
            intTNENHI = txtURKEI04.Text
            intZTNENHI = txtZURKEI04.Text
            txtURKEIHI04.Text = Format(intTNENHI / intZTNENHI, "#,##0.00%")
            intTNENHI = 0
            intZTNENHI = 0
        End If
        If CInt(txtURKEI05.Text) = 0 Or CInt(txtZURKEI05.Text) = 0 Then
            txtURKEIHI05.Text = ""
        Else
            intTNENHI = txtURKEI05.Text
            intZTNENHI = txtZURKEI05.Text
            txtURKEIHI05.Text = Format(intTNENHI / intZTNENHI, "#,##0.00%")
            intTNENHI = 0
            intZTNENHI = 0
        End If
        If CInt(txtURKEI06.Text) = 0 Or CInt(txtZURKEI06.Text) = 0 Then
            txtURKEIHI06.Text = ""
        Else
            intTNENHI = txtURKEI06.Text
            intZTNENHI = txtZURKEI06.Text
            txtURKEIHI06.Text = Format(intTNENHI / intZTNENHI, "#,##0.00%")
            intTNENHI = 0
            intZTNENHI = 0
        End If
        If CInt(txtURKEI07.Text) = 0 Or CInt(txtZURKEI07.Text) = 0 Then
            txtURKEIHI07.Text = ""
        Else
            intTNENHI = txtURKEI07.Text
            intZTNENHI = txtZURKEI07.Text
            txtURKEIHI07.Text = Format(intTNENHI / intZTNENHI, "#,##0.00%")
            intTNENHI = 0
            intZTNENHI = 0
        End If
        If CInt(txtURKEI08.Text) = 0 Or CInt(txtZURKEI08.Text) = 0 Then
            txtURKEIHI08.Text = ""
        Else
            intTNENHI = txtURKEI08.Text
            intZTNENHI = txtZURKEI08.Text
            txtURKEIHI08.Text = Format(intTNENHI / intZTNENHI, "#,##0.00%")
            intTNENHI = 0
            intZTNENHI = 0
        End If
        If CInt(txtURKEI09.Text) = 0 Or CInt(txtZURKEI09.Text) = 0 Then
            txtURKEIHI09.Text = ""
        Else
            intTNENHI = txtURKEI09.Text
            intZTNENHI = txtZURKEI09.Text
            txtURKEIHI09.Text = Format(intTNENHI / intZTNENHI, "#,##0.00%")
            intTNENHI = 0
            intZTNENHI = 0
        End If
        If CInt(txtURKEI10.Text) = 0 Or CInt(txtZURKEI10.Text) = 0 Then
            txtURKEIHI10.Text = ""
        Else
            intTNENHI = txtURKEI10.Text
            intZTNENHI = txtZURKEI10.Text
            txtURKEIHI10.Text = Format(intTNENHI / intZTNENHI, "#,##0.00%")
            intTNENHI = 0
            intZTNENHI = 0
        End If
        If CInt(txtURKEI11.Text) = 0 Or CInt(txtZURKEI11.Text) = 0 Then
            txtURKEIHI11.Text = ""
        Else
            intTNENHI = txtURKEI11.Text
            intZTNENHI = txtZURKEI11.Text
            txtURKEIHI11.Text = Format(intTNENHI / intZTNENHI, "#,##0.00%")
            intTNENHI = 0
            intZTNENHI = 0
        End If
        If CInt(txtURKEI12.Text) = 0 Or CInt(txtZURKEI12.Text) = 0 Then
            txtURKEIHI12.Text = ""
        Else
            intTNENHI = txtURKEI12.Text
            intZTNENHI = txtZURKEI12.Text
            txtURKEIHI12.Text = Format(intTNENHI / intZTNENHI, "#,##0.00%")
            intTNENHI = 0
            intZTNENHI = 0
        End If
        If CInt(txtURKEI13.Text) = 0 Or CInt(txtZURKEI13.Text) = 0 Then
            txtURKEIHI13.Text = ""
        Else
            intTNENHI = txtURKEI13.Text
            intZTNENHI = txtZURKEI13.Text
            txtURKEIHI13.Text = Format(intTNENHI / intZTNENHI, "#,##0.00%")
            intTNENHI = 0
            intZTNENHI = 0
        End If
    End Sub
    'ADD  END  2008/07/28

    'ADD START 2009/07/15
    '仕入・昨年対比
    Private Sub Sub仕入昨年対比()
        ' Follows the same pattern as Sub売上昨年対比, applied to the txtSDKEI and txtSZDKEI pairs, and
        ' writes txtSDKEIHI01 to txtSDKEIHI13.
        Dim intTNENHI As Integer
        Dim intZTNENHI As Integer

        ' The box is blanked when either side is zero, for the same reasons as above: it avoids
        ' dividing by zero and avoids printing a zero percentage.
        If CInt(txtSDKEI01.Text) = 0 Or CInt(txtSZDKEI01.Text) = 0 Then
            txtSDKEIHI01.Text = ""
        Else
            intTNENHI = txtSDKEI01.Text
            intZTNENHI = txtSZDKEI01.Text
            ' For example, 450 current against 600 comparison gives 0.75, shown as "75.00%". 1
            ' against 8 gives 0.125, shown as "12.50%".
            txtSDKEIHI01.Text = Format(intTNENHI / intZTNENHI, "#,##0.00%")
            intTNENHI = 0
            intZTNENHI = 0
        End If
        If CInt(txtSDKEI02.Text) = 0 Or CInt(txtSZDKEI02.Text) = 0 Then
            txtSDKEIHI02.Text = ""
        Else
            intTNENHI = txtSDKEI02.Text
            intZTNENHI = txtSZDKEI02.Text
            txtSDKEIHI02.Text = Format(intTNENHI / intZTNENHI, "#,##0.00%")
            intTNENHI = 0
            intZTNENHI = 0
        End If
        If CInt(txtSDKEI03.Text) = 0 Or CInt(txtSZDKEI03.Text) = 0 Then
            txtSDKEIHI03.Text = ""
        Else
            intTNENHI = txtSDKEI03.Text
            intZTNENHI = txtSZDKEI03.Text
            txtSDKEIHI03.Text = Format(intTNENHI / intZTNENHI, "#,##0.00%")
            intTNENHI = 0
            intZTNENHI = 0
        End If
        If CInt(txtSDKEI04.Text) = 0 Or CInt(txtSZDKEI04.Text) = 0 Then
            txtSDKEIHI04.Text = ""
        Else
            intTNENHI = txtSDKEI04.Text
            intZTNENHI = txtSZDKEI04.Text
            txtSDKEIHI04.Text = Format(intTNENHI / intZTNENHI, "#,##0.00%")
            intTNENHI = 0
            intZTNENHI = 0
        End If
        If CInt(txtSDKEI05.Text) = 0 Or CInt(txtSZDKEI05.Text) = 0 Then
            txtSDKEIHI05.Text = ""
        Else
            intTNENHI = txtSDKEI05.Text
            intZTNENHI = txtSZDKEI05.Text
            txtSDKEIHI05.Text = Format(intTNENHI / intZTNENHI, "#,##0.00%")
            intTNENHI = 0
            intZTNENHI = 0
        End If
        If CInt(txtSDKEI06.Text) = 0 Or CInt(txtSZDKEI06.Text) = 0 Then
            txtSDKEIHI06.Text = ""
        Else
            intTNENHI = txtSDKEI06.Text
            intZTNENHI = txtSZDKEI06.Text
            txtSDKEIHI06.Text = Format(intTNENHI / intZTNENHI, "#,##0.00%")
            intTNENHI = 0
            intZTNENHI = 0
        End If
        If CInt(txtSDKEI07.Text) = 0 Or CInt(txtSZDKEI07.Text) = 0 Then
            txtSDKEIHI07.Text = ""
        Else
            intTNENHI = txtSDKEI07.Text
            intZTNENHI = txtSZDKEI07.Text
            txtSDKEIHI07.Text = Format(intTNENHI / intZTNENHI, "#,##0.00%")
            intTNENHI = 0
            intZTNENHI = 0
        End If
        If CInt(txtSDKEI08.Text) = 0 Or CInt(txtSZDKEI08.Text) = 0 Then
            txtSDKEIHI08.Text = ""
        Else
            intTNENHI = txtSDKEI08.Text
            intZTNENHI = txtSZDKEI08.Text
            txtSDKEIHI08.Text = Format(intTNENHI / intZTNENHI, "#,##0.00%")
            intTNENHI = 0
            intZTNENHI = 0
        End If
        If CInt(txtSDKEI09.Text) = 0 Or CInt(txtSZDKEI09.Text) = 0 Then
            txtSDKEIHI09.Text = ""
        Else
            intTNENHI = txtSDKEI09.Text
            intZTNENHI = txtSZDKEI09.Text
            txtSDKEIHI09.Text = Format(intTNENHI / intZTNENHI, "#,##0.00%")
            intTNENHI = 0
            intZTNENHI = 0
        End If
        If CInt(txtSDKEI10.Text) = 0 Or CInt(txtSZDKEI10.Text) = 0 Then
            txtSDKEIHI10.Text = ""
        Else
            intTNENHI = txtSDKEI10.Text
            intZTNENHI = txtSZDKEI10.Text
            txtSDKEIHI10.Text = Format(intTNENHI / intZTNENHI, "#,##0.00%")
            intTNENHI = 0
            intZTNENHI = 0
        End If
        If CInt(txtSDKEI11.Text) = 0 Or CInt(txtSZDKEI11.Text) = 0 Then
            txtSDKEIHI11.Text = ""
        Else
            intTNENHI = txtSDKEI11.Text
            intZTNENHI = txtSZDKEI11.Text
            txtSDKEIHI11.Text = Format(intTNENHI / intZTNENHI, "#,##0.00%")
            intTNENHI = 0
            intZTNENHI = 0
        End If
        If CInt(txtSDKEI12.Text) = 0 Or CInt(txtSZDKEI12.Text) = 0 Then
            txtSDKEIHI12.Text = ""
        Else
            intTNENHI = txtSDKEI12.Text
            intZTNENHI = txtSZDKEI12.Text
            txtSDKEIHI12.Text = Format(intTNENHI / intZTNENHI, "#,##0.00%")
            intTNENHI = 0
            intZTNENHI = 0
        End If
        If CInt(txtSDKEI13.Text) = 0 Or CInt(txtSZDKEI13.Text) = 0 Then
            ' This is the last column pair. There is no loop over 01 to 13, so adding a column
            ' means adding another block here and a matching set of controls.
            txtSDKEIHI13.Text = ""
        Else
            intTNENHI = txtSDKEI13.Text
            intZTNENHI = txtSZDKEI13.Text
            txtSDKEIHI13.Text = Format(intTNENHI / intZTNENHI, "#,##0.00%")
            intTNENHI = 0
            intZTNENHI = 0
        End If
    End Sub
    ''客数・昨年対比
    Private Sub Sub客数昨年対比()
        ' Follows the same pattern again for txtKYAKU against txtZKYAKU, and writes txtKYAKUHI01
        ' to txtKYAKUHI13.
        Dim intTNENHI As Integer
        Dim intZTNENHI As Integer

        ' Both sides must be nonzero for a ratio to be computed. Otherwise the box is cleared so
        ' that the figure from the previous record does not stay on the page.
        If CInt(txtKYAKU01.Text) = 0 Or CInt(txtZKYAKU01.Text) = 0 Then
            txtKYAKUHI01.Text = ""
        Else
            intTNENHI = txtKYAKU01.Text
            intZTNENHI = txtZKYAKU01.Text
            ' For example, 96 against 120 gives 0.8, shown as "80.00%". 1 against 3 shows "33.33%"
            ' because the format rounds to two decimals, and 2 against 3 shows "66.67%".
            txtKYAKUHI01.Text = Format(intTNENHI / intZTNENHI, "#,##0.00%")
            intTNENHI = 0
            intZTNENHI = 0
        End If
        If CInt(txtKYAKU02.Text) = 0 Or CInt(txtZKYAKU02.Text) = 0 Then
            txtKYAKUHI02.Text = ""
        Else
            intTNENHI = txtKYAKU02.Text
            intZTNENHI = txtZKYAKU02.Text
            txtKYAKUHI02.Text = Format(intTNENHI / intZTNENHI, "#,##0.00%")
            intTNENHI = 0
            intZTNENHI = 0
        End If
        If CInt(txtKYAKU03.Text) = 0 Or CInt(txtZKYAKU03.Text) = 0 Then
            txtKYAKUHI03.Text = ""
        Else
            intTNENHI = txtKYAKU03.Text
            intZTNENHI = txtZKYAKU03.Text
            txtKYAKUHI03.Text = Format(intTNENHI / intZTNENHI, "#,##0.00%")
            intTNENHI = 0
            intZTNENHI = 0
        End If
        If CInt(txtKYAKU04.Text) = 0 Or CInt(txtZKYAKU04.Text) = 0 Then
            txtKYAKUHI04.Text = ""
        Else
            intTNENHI = txtKYAKU04.Text
            intZTNENHI = txtZKYAKU04.Text
            txtKYAKUHI04.Text = Format(intTNENHI / intZTNENHI, "#,##0.00%")
            intTNENHI = 0
            intZTNENHI = 0
        End If
        If CInt(txtKYAKU05.Text) = 0 Or CInt(txtZKYAKU05.Text) = 0 Then
            txtKYAKUHI05.Text = ""
        Else
            intTNENHI = txtKYAKU05.Text
            intZTNENHI = txtZKYAKU05.Text
            txtKYAKUHI05.Text = Format(intTNENHI / intZTNENHI, "#,##0.00%")
            intTNENHI = 0
            intZTNENHI = 0
        End If
        If CInt(txtKYAKU06.Text) = 0 Or CInt(txtZKYAKU06.Text) = 0 Then
            txtKYAKUHI06.Text = ""
        Else
            intTNENHI = txtKYAKU06.Text
            intZTNENHI = txtZKYAKU06.Text
            txtKYAKUHI06.Text = Format(intTNENHI / intZTNENHI, "#,##0.00%")
            intTNENHI = 0
            intZTNENHI = 0
        End If
        If CInt(txtKYAKU07.Text) = 0 Or CInt(txtZKYAKU07.Text) = 0 Then
            txtKYAKUHI07.Text = ""
        Else
            intTNENHI = txtKYAKU07.Text
            intZTNENHI = txtZKYAKU07.Text
            txtKYAKUHI07.Text = Format(intTNENHI / intZTNENHI, "#,##0.00%")
            intTNENHI = 0
            intZTNENHI = 0
        End If
        If CInt(txtKYAKU08.Text) = 0 Or CInt(txtZKYAKU08.Text) = 0 Then
            txtKYAKUHI08.Text = ""
        Else
            intTNENHI = txtKYAKU08.Text
            intZTNENHI = txtZKYAKU08.Text
            txtKYAKUHI08.Text = Format(intTNENHI / intZTNENHI, "#,##0.00%")
            intTNENHI = 0
            intZTNENHI = 0
        End If
        If CInt(txtKYAKU09.Text) = 0 Or CInt(txtZKYAKU09.Text) = 0 Then
            txtKYAKUHI09.Text = ""
        Else
            intTNENHI = txtKYAKU09.Text
            intZTNENHI = txtZKYAKU09.Text
            txtKYAKUHI09.Text = Format(intTNENHI / intZTNENHI, "#,##0.00%")
            intTNENHI = 0
            intZTNENHI = 0
        End If
        If CInt(txtKYAKU10.Text) = 0 Or CInt(txtZKYAKU10.Text) = 0 Then
            txtKYAKUHI10.Text = ""
        Else
            intTNENHI = txtKYAKU10.Text
            intZTNENHI = txtZKYAKU10.Text
            txtKYAKUHI10.Text = Format(intTNENHI / intZTNENHI, "#,##0.00%")
            intTNENHI = 0
            intZTNENHI = 0
        End If
        If CInt(txtKYAKU11.Text) = 0 Or CInt(txtZKYAKU11.Text) = 0 Then
            txtKYAKUHI11.Text = ""
        Else
            intTNENHI = txtKYAKU11.Text
            intZTNENHI = txtZKYAKU11.Text
            txtKYAKUHI11.Text = Format(intTNENHI / intZTNENHI, "#,##0.00%")
            intTNENHI = 0
            intZTNENHI = 0
        End If
        If CInt(txtKYAKU12.Text) = 0 Or CInt(txtZKYAKU12.Text) = 0 Then
            txtKYAKUHI12.Text = ""
        Else
            intTNENHI = txtKYAKU12.Text
            intZTNENHI = txtZKYAKU12.Text
            txtKYAKUHI12.Text = Format(intTNENHI / intZTNENHI, "#,##0.00%")
            intTNENHI = 0
            intZTNENHI = 0
        End If
        If CInt(txtKYAKU13.Text) = 0 Or CInt(txtZKYAKU13.Text) = 0 Then
            txtKYAKUHI13.Text = ""
        Else
            intTNENHI = txtKYAKU13.Text
            intZTNENHI = txtZKYAKU13.Text
            ' This is the final pair, and the routine changes no controls other than the
            ' txtKYAKUHI boxes.
            txtKYAKUHI13.Text = Format(intTNENHI / intZTNENHI, "#,##0.00%")
            intTNENHI = 0
            intZTNENHI = 0
        End If
    End Sub

#End Region
End Class
