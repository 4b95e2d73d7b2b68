Imports DataDynamics.ActiveReports
Imports DataDynamics.ActiveReports.Document

Partial Public Class RptMT2731_Out
    Inherits DataDynamics.ActiveReports.ActiveReport

#Region "小計・集計 前年対比"

    ''' <summary>
    ''' 店舗仕入昨年対比
    ''' </summary>
    Private Sub Sub店舗仕入昨年対比()
        ' Both sides are converted every time because VB's Or does not short-circuit. Each box of
        ' every pair must hold numeric text. An empty or non-numeric box throws an
        ' InvalidCastException, and a value outside the Integer range throws an OverflowException,
        ' instead of blanking the ratio.
        If CType(Me.txtTSDKEI01.Text, Integer) = 0 Or CType(Me.txtTSZDKEI01.Text, Integer) = 0 Then
            ' The ratio is blank when either year is zero. A zero last-year figure would otherwise
            ' give an infinite or NaN result without any error, because "/" on two Integers
            ' divides as Double. A zero this-year figure is shown as blank rather than 0.00%.
            Me.txtTSDKEIHI01.Text = ""
        Else
            ' "/" keeps the fraction, and the % in the format multiplies by 100. For example,
            ' 1,234 against 1,000 gives 1.234, shown as "123.40%", and 12,345 against 100 gives
            ' "12,345.00%". Negatives are not blanked, so a negative figure on one side prints a
            ' negative percentage.
            Me.txtTSDKEIHI01.Text = Format((CType(Me.txtTSDKEI01.Text, Integer) / CType(Me.txtTSZDKEI01.Text, Integer)), "#,##0.00%")
        End If
        ' Each numbered column stands alone. This year's box NN is always paired with last year's
        ' box NN and writes only ratio NN, and no block reads another block's result, so the
        ' thirteen blocks can run in any order.
        If CType(Me.txtTSDKEI02.Text, Integer) = 0 Or CType(Me.txtTSZDKEI02.Text, Integer) = 0 Then
            ' Assigning the empty string explicitly, instead of skipping the assignment, means no
            ' earlier text in the ratio box survives when a zero turns up in this pair.
            Me.txtTSDKEIHI02.Text = ""
        Else
            ' Format rounds to two decimals after scaling by 100. For example, 2 against 3 gives
            ' 0.6666…, shown as "66.67%", and 1 against 3 gives "33.33%".
            Me.txtTSDKEIHI02.Text = Format((CType(Me.txtTSDKEI02.Text, Integer) / CType(Me.txtTSZDKEI02.Text, Integer)), "#,##0.00%")
        End If
        ' The zero test compares the converted Integer, not the text, so "0" and "00" both count
        ' as zero. Text with a fraction is rounded to a whole number before the test and the
        ' division, so "0.4" also counts as zero and blanks the ratio.
        If CType(Me.txtTSDKEI03.Text, Integer) = 0 Or CType(Me.txtTSZDKEI03.Text, Integer) = 0 Then
            Me.txtTSDKEIHI03.Text = ""
        Else
            ' The grouping and decimal separators in the output come from the current culture,
            ' because Format works through it. Under an English culture, 15,000 against 1,200
            ' gives 12.5, printed "1,250.00%".
            Me.txtTSDKEIHI03.Text = Format((CType(Me.txtTSDKEI03.Text, Integer) / CType(Me.txtTSZDKEI03.Text, Integer)), "#,##0.00%")
        End If
        If CType(Me.txtTSDKEI04.Text, Integer) = 0 Or CType(Me.txtTSZDKEI04.Text, Integer) = 0 Then
            Me.txtTSDKEIHI04.Text = ""
        Else
            ' Each figure must convert to a value from -2,147,483,648 to 2,147,483,647. If a
            ' larger total sits in any box, the exception stops the method at that block, and
            ' every later ratio box keeps whatever text it held before.
            Me.txtTSDKEIHI04.Text = Format((CType(Me.txtTSDKEI04.Text, Integer) / CType(Me.txtTSZDKEI04.Text, Integer)), "#,##0.00%")
        End If
        If CType(Me.txtTSDKEI05.Text, Integer) = 0 Or CType(Me.txtTSZDKEI05.Text, Integer) = 0 Then
            Me.txtTSDKEIHI05.Text = ""
        Else
            ' The division itself never throws, because both operands become Double. Only the
            ' conversions in the condition and the two repeated here can fail, and they read the
            ' same Text, so they agree.
            Me.txtTSDKEIHI05.Text = Format((CType(Me.txtTSDKEI05.Text, Integer) / CType(Me.txtTSZDKEI05.Text, Integer)), "#,##0.00%")
        End If
        If CType(Me.txtTSDKEI06.Text, Integer) = 0 Or CType(Me.txtTSZDKEI06.Text, Integer) = 0 Then
            Me.txtTSDKEIHI06.Text = ""
        Else
            ' When both figures are negative, the ratio is positive. For example, -300 against
            ' -600 gives 0.5, printed "50.00%", the same as 300 against 600.
            Me.txtTSDKEIHI06.Text = Format((CType(Me.txtTSDKEI06.Text, Integer) / CType(Me.txtTSZDKEI06.Text, Integer)), "#,##0.00%")
        End If
        If CType(Me.txtTSDKEI07.Text, Integer) = 0 Or CType(Me.txtTSZDKEI07.Text, Integer) = 0 Then
            Me.txtTSDKEIHI07.Text = ""
        Else
            ' No upper limit is applied, so a very small last-year figure gives a very large
            ' percentage. For example, 5,000 against 1 prints "500,000.00%".
            Me.txtTSDKEIHI07.Text = Format((CType(Me.txtTSDKEI07.Text, Integer) / CType(Me.txtTSZDKEI07.Text, Integer)), "#,##0.00%")
        End If
        If CType(Me.txtTSDKEI08.Text, Integer) = 0 Or CType(Me.txtTSZDKEI08.Text, Integer) = 0 Then
            Me.txtTSDKEIHI08.Text = ""
        Else
            Me.txtTSDKEIHI08.Text = Format((CType(Me.txtTSDKEI08.Text, Integer) / CType(Me.txtTSZDKEI08.Text, Integer)), "#,##0.00%")
        End If
        If CType(Me.txtTSDKEI09.Text, Integer) = 0 Or CType(Me.txtTSZDKEI09.Text, Integer) = 0 Then
            Me.txtTSDKEIHI09.Text = ""
        Else
            Me.txtTSDKEIHI09.Text = Format((CType(Me.txtTSDKEI09.Text, Integer) / CType(Me.txtTSZDKEI09.Text, Integer)), "#,##0.00%")
        End If
        If CType(Me.txtTSDKEI10.Text, Integer) = 0 Or CType(Me.txtTSZDKEI10.Text, Integer) = 0 Then
            Me.txtTSDKEIHI10.Text = ""
        Else
            Me.txtTSDKEIHI10.Text = Format((CType(Me.txtTSDKEI10.Text, Integer) / CType(Me.txtTSZDKEI10.Text, Integer)), "#,##0.00%")
        End If
        If CType(Me.txtTSDKEI11.Text, Integer) = 0 Or CType(Me.txtTSZDKEI11.Text, Integer) = 0 Then
            Me.txtTSDKEIHI11.Text = ""
        Else
            Me.txtTSDKEIHI11.Text = Format((CType(Me.txtTSDKEI11.Text, Integer) / CType(Me.txtTSZDKEI11.Text, Integer)), "#,##0.00%")
        End If
        If CType(Me.txtTSDKEI12.Text, Integer) = 0 Or CType(Me.txtTSZDKEI12.Text, Integer) = 0 Then
            Me.txtTSDKEIHI12.Text = ""
        Else
            Me.txtTSDKEIHI12.Text = Format((CType(Me.txtTSDKEI12.Text, Integer) / CType(Me.txtTSZDKEI12.Text, Integer)), "#,##0.00%")
        End If
        If CType(Me.txtTSDKEI13.Text, Integer) = 0 Or CType(Me.txtTSZDKEI13.Text, Integer) = 0 Then
            Me.txtTSDKEIHI13.Text = ""
        Else
            ' Thirteen is the last pair handled here. A further pair of figure boxes would get no
            ' ratio unless a matching block is added.
            Me.txtTSDKEIHI13.Text = Format((CType(Me.txtTSDKEI13.Text, Integer) / CType(Me.txtTSZDKEI13.Text, Integer)), "#,##0.00%")
        End If
    End Sub

    ''' <summary>
    ''' 店舗客数昨年対比
    ''' </summary>
    Private Sub Sub店舗客数昨年対比()
        ' Customer counts follow the same rule as purchases. All thirteen pairs must hold numeric
        ' text that fits an Integer, and either count being zero leaves the ratio blank.
        If CType(Me.txtTKYAKU01.Text, Integer) = 0 Or CType(Me.txtTZKYAKU01.Text, Integer) = 0 Then
            ' A zero count on either side clears the ratio. A store with customers this year but
            ' none last year therefore shows a blank rather than a growth figure.
            Me.txtTKYAKUHI01.Text = ""
        Else
            ' For example, 450 customers against 500 last year gives 0.9, shown as "90.00%".
            Me.txtTKYAKUHI01.Text = Format((CType(Me.txtTKYAKU01.Text, Integer) / CType(Me.txtTZKYAKU01.Text, Integer)), "#,##0.00%")
        End If
        If CType(Me.txtTKYAKU02.Text, Integer) = 0 Or CType(Me.txtTZKYAKU02.Text, Integer) = 0 Then
            Me.txtTKYAKUHI02.Text = ""
        Else
            ' Small differences still show at two decimals. For example, 1,001 customers against
            ' 1,000 gives 1.001, printed "100.10%", and 2,000 against 3 gives "66,666.67%".
            Me.txtTKYAKUHI02.Text = Format((CType(Me.txtTKYAKU02.Text, Integer) / CType(Me.txtTZKYAKU02.Text, Integer)), "#,##0.00%")
        End If
        If CType(Me.txtTKYAKU03.Text, Integer) = 0 Or CType(Me.txtTZKYAKU03.Text, Integer) = 0 Then
            Me.txtTKYAKUHI03.Text = ""
        Else
            Me.txtTKYAKUHI03.Text = Format((CType(Me.txtTKYAKU03.Text, Integer) / CType(Me.txtTZKYAKU03.Text, Integer)), "#,##0.00%")
        End If
        If CType(Me.txtTKYAKU04.Text, Integer) = 0 Or CType(Me.txtTZKYAKU04.Text, Integer) = 0 Then
            Me.txtTKYAKUHI04.Text = ""
        Else
            Me.txtTKYAKUHI04.Text = Format((CType(Me.txtTKYAKU04.Text, Integer) / CType(Me.txtTZKYAKU04.Text, Integer)), "#,##0.00%")
        End If
        If CType(Me.txtTKYAKU05.Text, Integer) = 0 Or CType(Me.txtTZKYAKU05.Text, Integer) = 0 Then
            Me.txtTKYAKUHI05.Text = ""
        Else
            ' This method reads only the customer boxes and writes only their ratio boxes, so it
            ' does not depend on the purchase or gross-profit methods running first. It does need
            ' the customer boxes to hold this group's figures before it runs.
            Me.txtTKYAKUHI05.Text = Format((CType(Me.txtTKYAKU05.Text, Integer) / CType(Me.txtTZKYAKU05.Text, Integer)), "#,##0.00%")
        End If
        If CType(Me.txtTKYAKU06.Text, Integer) = 0 Or CType(Me.txtTZKYAKU06.Text, Integer) = 0 Then
            Me.txtTKYAKUHI06.Text = ""
        Else
            Me.txtTKYAKUHI06.Text = Format((CType(Me.txtTKYAKU06.Text, Integer) / CType(Me.txtTZKYAKU06.Text, Integer)), "#,##0.00%")
        End If
        If CType(Me.txtTKYAKU07.Text, Integer) = 0 Or CType(Me.txtTZKYAKU07.Text, Integer) = 0 Then
            Me.txtTKYAKUHI07.Text = ""
        Else
            Me.txtTKYAKUHI07.Text = Format((CType(Me.txtTKYAKU07.Text, Integer) / CType(Me.txtTZKYAKU07.Text, Integer)), "#,##0.00%")
        End If
        If CType(Me.txtTKYAKU08.Text, Integer) = 0 Or CType(Me.txtTZKYAKU08.Text, Integer) = 0 Then
            Me.txtTKYAKUHI08.Text = ""
        Else
            Me.txtTKYAKUHI08.Text = Format((CType(Me.txtTKYAKU08.Text, Integer) / CType(Me.txtTZKYAKU08.Text, Integer)), "#,##0.00%")
        End If
        If CType(Me.txtTKYAKU09.Text, Integer) = 0 Or CType(Me.txtTZKYAKU09.Text, Integer) = 0 Then
            Me.txtTKYAKUHI09.Text = ""
        Else
            Me.txtTKYAKUHI09.Text = Format((CType(Me.txtTKYAKU09.Text, Integer) / CType(Me.txtTZKYAKU09.Text, Integer)), "#,##0.00%")
        End If
        If CType(Me.txtTKYAKU10.Text, Integer) = 0 Or CType(Me.txtTZKYAKU10.Text, Integer) = 0 Then
            Me.txtTKYAKUHI10.Text = ""
        Else
            Me.txtTKYAKUHI10.Text = Format((CType(Me.txtTKYAKU10.Text, Integer) / CType(Me.txtTZKYAKU10.Text, Integer)), "#,##0.00%")
        End If
        If CType(Me.txtTKYAKU11.Text, Integer) = 0 Or CType(Me.txtTZKYAKU11.Text, Integer) = 0 Then
            Me.txtTKYAKUHI11.Text = ""
        Else
            Me.txtTKYAKUHI11.Text = Format((CType(Me.txtTKYAKU11.Text, Integer) / CType(Me.txtTZKYAKU11.Text, Integer)), "#,##0.00%")
        End If
        If CType(Me.txtTKYAKU12.Text, Integer) = 0 Or CType(Me.txtTZKYAKU12.Text, Integer) = 0 Then
            Me.txtTKYAKUHI12.Text = ""
        Else
            Me.txtTKYAKUHI12.Text = Format((CType(Me.txtTKYAKU12.Text, Integer) / CType(Me.txtTZKYAKU12.Text, Integer)), "#,##0.00%")
        End If
        If CType(Me.txtTKYAKU13.Text, Integer) = 0 Or CType(Me.txtTZKYAKU13.Text, Integer) = 0 Then
            Me.txtTKYAKUHI13.Text = ""
        Else
            ' As in the purchase method, a failed conversion in any earlier block stops the
            ' method, so this last ratio box keeps whatever text it held before.
            Me.txtTKYAKUHI13.Text = Format((CType(Me.txtTKYAKU13.Text, Integer) / CType(Me.txtTZKYAKU13.Text, Integer)), "#,##0.00%")
        End If
    End Sub

    ''' <summary>
    ''' 店舗粗利昨年対比
    ''' </summary>
    Private Sub Sub店舗粗利昨年対比()
        ' Gross profit uses the same rule, but only zero is blanked. A loss in either year still
        ' produces a percentage, so a loss last year with a profit this year prints a negative
        ' ratio.
        If CType(Me.txtTSORI01.Text, Integer) = 0 Or CType(Me.txtTZSORI01.Text, Integer) = 0 Then
            ' Zero gross profit in either year blanks the ratio. A store that broke even last year
            ' therefore shows no comparison, even when it made a profit this year.
            Me.txtTSORIHI01.Text = ""
        Else
            ' For example, 800 against 1,000 gives "80.00%", and -200 against 1,000 gives
            ' "-20.00%".
            Me.txtTSORIHI01.Text = Format((CType(Me.txtTSORI01.Text, Integer) / CType(Me.txtTZSORI01.Text, Integer)), "#,##0.00%")
        End If
        If CType(Me.txtTSORI02.Text, Integer) = 0 Or CType(Me.txtTZSORI02.Text, Integer) = 0 Then
            Me.txtTSORIHI02.Text = ""
        Else
            Me.txtTSORIHI02.Text = Format((CType(Me.txtTSORI02.Text, Integer) / CType(Me.txtTZSORI02.Text, Integer)), "#,##0.00%")
        End If
        If CType(Me.txtTSORI03.Text, Integer) = 0 Or CType(Me.txtTZSORI03.Text, Integer) = 0 Then
            Me.txtTSORIHI03.Text = ""
        Else
            ' A loss in both years gives a positive ratio. For example, -500 against -1,000 prints
            ' "50.00%", which looks the same as a profit that halved.
            Me.txtTSORIHI03.Text = Format((CType(Me.txtTSORI03.Text, Integer) / CType(Me.txtTZSORI03.Text, Integer)), "#,##0.00%")
        End If
        If CType(Me.txtTSORI04.Text, Integer) = 0 Or CType(Me.txtTZSORI04.Text, Integer) = 0 Then
            Me.txtTSORIHI04.Text = ""
        Else
            Me.txtTSORIHI04.Text = Format((CType(Me.txtTSORI04.Text, Integer) / CType(Me.txtTZSORI04.Text, Integer)), "#,##0.00%")
        End If
        If CType(Me.txtTSORI05.Text, Integer) = 0 Or CType(Me.txtTZSORI05.Text, Integer) = 0 Then
            Me.txtTSORIHI05.Text = ""
        Else
            Me.txtTSORIHI05.Text = Format((CType(Me.txtTSORI05.Text, Integer) / CType(Me.txtTZSORI05.Text, Integer)), "#,##0.00%")
        End If
        If CType(Me.txtTSORI06.Text, Integer) = 0 Or CType(Me.txtTZSORI06.Text, Integer) = 0 Then
            Me.txtTSORIHI06.Text = ""
        Else
            Me.txtTSORIHI06.Text = Format((CType(Me.txtTSORI06.Text, Integer) / CType(Me.txtTZSORI06.Text, Integer)), "#,##0.00%")
        End If
        If CType(Me.txtTSORI07.Text, Integer) = 0 Or CType(Me.txtTZSORI07.Text, Integer) = 0 Then
            Me.txtTSORIHI07.Text = ""
        Else
            ' A profit last year followed by a loss this year prints negative. For example, -50
            ' against 400 gives -0.125, shown as "-12.50%".
            Me.txtTSORIHI07.Text = Format((CType(Me.txtTSORI07.Text, Integer) / CType(Me.txtTZSORI07.Text, Integer)), "#,##0.00%")
        End If
        If CType(Me.txtTSORI08.Text, Integer) = 0 Or CType(Me.txtTZSORI08.Text, Integer) = 0 Then
            Me.txtTSORIHI08.Text = ""
        Else
            Me.txtTSORIHI08.Text = Format((CType(Me.txtTSORI08.Text, Integer) / CType(Me.txtTZSORI08.Text, Integer)), "#,##0.00%")
        End If
        If CType(Me.txtTSORI09.Text, Integer) = 0 Or CType(Me.txtTZSORI09.Text, Integer) = 0 Then
            Me.txtTSORIHI09.Text = ""
        Else
            Me.txtTSORIHI09.Text = Format((CType(Me.txtTSORI09.Text, Integer) / CType(Me.txtTZSORI09.Text, Integer)), "#,##0.00%")
        End If
        If CType(Me.txtTSORI10.Text, Integer) = 0 Or CType(Me.txtTZSORI10.Text, Integer) = 0 Then
            Me.txtTSORIHI10.Text = ""
        Else
            ' A loss last year followed by a larger profit this year gives a large negative ratio.
            ' For example, 900 against -300 gives -3, shown as "-300.00%".
            Me.txtTSORIHI10.Text = Format((CType(Me.txtTSORI10.Text, Integer) / CType(Me.txtTZSORI10.Text, Integer)), "#,##0.00%")
        End If
        If CType(Me.txtTSORI11.Text, Integer) = 0 Or CType(Me.txtTZSORI11.Text, Integer) = 0 Then
            Me.txtTSORIHI11.Text = ""
        Else
            Me.txtTSORIHI11.Text = Format((CType(Me.txtTSORI11.Text, Integer) / CType(Me.txtTZSORI11.Text, Integer)), "#,##0.00%")
        End If
        If CType(Me.txtTSORI12.Text, Integer) = 0 Or CType(Me.txtTZSORI12.Text, Integer) = 0 Then
            Me.txtTSORIHI12.Text = ""
        Else
            Me.txtTSORIHI12.Text = Format((CType(Me.txtTSORI12.Text, Integer) / CType(Me.txtTZSORI12.Text, Integer)), "#,##0.00%")
        End If
        If CType(Me.txtTSORI13.Text, Integer) = 0 Or CType(Me.txtTZSORI13.Text, Integer) = 0 Then
            Me.txtTSORIHI13.Text = ""
        Else
            ' This is the last gross-profit pair. Like every block above it, it writes only its
            ' own ratio box.
            Me.txtTSORIHI13.Text = Format((CType(Me.txtTSORI13.Text, Integer) / CType(Me.txtTZSORI13.Text, Integer)), "#,##0.00%")
        End If
    End Sub

#End Region

End Class
