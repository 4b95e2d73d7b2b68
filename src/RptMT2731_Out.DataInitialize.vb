' When the report's DataInitialize event fires, this code adjusts the page-number controls for
' single-page output, runs the search-condition setup, registers every unbound field the report
' uses, and fills the fixed header fields from shared global values. Fields must exist before
' their Value is assigned, so both the five default fields and SubFieldAdd come before the
' assignments. SubFieldAdd registers store and category keys plus ten metric families, each with
' twelve monthly columns and one forecast (見込) column. Finally the handler copies mintDitailMax
' into element 0 of gcntFP.mcntFPintPbar.
Imports System.Drawing.Printing

Partial Public Class RptMT2731_Out
    Inherits DataDynamics.ActiveReports.ActiveReport

    '2017/11/10 ADD BEGIN
    '2017/11/10 ADD END

    Private Sub RptMT2731_Out_DataInitialize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.DataInitialize

        '２０１１／１２／２８ ADD START  総ページ数が1なら非表示
        If (gintIniTotalPage = 1) Then
            ' Only a total page count of exactly one changes the layout: Label6 moves to a fixed
            ' left position, and txtPage and Label5 are hidden so only the total-page value shows.
            ' Any other count, including zero, leaves the design-time layout as it is.
            Me.Label6.Left = 9.66F
            ' SummaryRunning.All makes txtTotalPage's running summary span the whole report rather
            ' than restart per group.
            Me.txtTotalPage.SummaryRunning = DataDynamics.ActiveReports.SummaryRunning.All
            Me.txtPage.Visible = False
            Me.Label5.Visible = False
        End If
        '２０１１／１２／２８ ADD END

        '検索条件設定処理
        sub検索条件設定処理()

        'デフォルトフィールドの設定
        Fields.Add("PGMID")     'PGMID
        Fields.Add("VER")       'バージョン
        Fields.Add("SEQ")       'SEQ
        Fields.Add("DATE")      '印字時間
        Fields.Add("TITLE")     'タイトル

        ' The data fields are registered here, after the five header fields, so all 138 names
        ' exist before any value is set: 5 default fields plus the 133 that SubFieldAdd adds.
        SubFieldAdd()                   'フィールドの追加
        'デフォルトフィールドへのデータ設定
        Fields("PGMID").Value = gstrPGMID
        Fields("VER").Value = gstrVER
        ' The "#######0" format prints the print sequence as a plain integer with at least one
        ' digit, so 0 prints as "0" and 1234 as "1234", with no separators.
        Fields("SEQ").Value = Format(gobjCommDB.mintPrintSEQ_999, "#######0")
        ' The characters that are not format specifiers, such as the 印字日時 prefix and 年月日, are
        ' copied as literal text. HH is the 24-hour clock, so 2:05 PM prints as 14:05.
        Fields("DATE").Value = Format(Now, "印字日時 : yyyy年MM月dd日 HH:mm:ss")
        Fields("TITLE").Value = gHeaderTitle

        '2017/11/10 ADD BEGIN 見込帯追加対応
        gcntFP.mcntFPintPbar(0) = mintDitailMax
        '2017/11/10 ADD END

    End Sub
    Private Sub SubFieldAdd()

        ' Every detail row is identified by the store key together with the category code and name
        ' below.
        Fields.Add("TENPO_KEY")        '店舗番号

        Fields.Add("BUNRI")            '分類
        Fields.Add("BUNRINM")          '分類名


        ' Each metric family uses suffixes 01 to 12 for the months. The UY, URKEI, ZURKEI, SY,
        ' SDKEI, SZDKEI, KYAKU, ZKYAKU, SORI and ZSORI families give 10 × 12 = 120 monthly fields.
        Fields.Add("UY01")             '売上１月
        Fields.Add("UY02")
        Fields.Add("UY03")
        Fields.Add("UY04")
        Fields.Add("UY05")
        Fields.Add("UY06")
        Fields.Add("UY07")
        Fields.Add("UY08")
        Fields.Add("UY09")
        Fields.Add("UY10")
        Fields.Add("UY11")
        Fields.Add("UY12")

        Fields.Add("URKEI01")             '売上累計１月
        Fields.Add("URKEI02")
        Fields.Add("URKEI03")
        Fields.Add("URKEI04")
        Fields.Add("URKEI05")
        Fields.Add("URKEI06")
        Fields.Add("URKEI07")
        Fields.Add("URKEI08")
        Fields.Add("URKEI09")
        Fields.Add("URKEI10")
        Fields.Add("URKEI11")
        Fields.Add("URKEI12")

        ' A Z prefix marks the prior-year counterpart of a current-year family, as in URKEI/ZURKEI
        ' and KYAKU/ZKYAKU.
        Fields.Add("ZURKEI01")             '前年売上累計１月
        Fields.Add("ZURKEI02")
        Fields.Add("ZURKEI03")
        Fields.Add("ZURKEI04")
        Fields.Add("ZURKEI05")
        Fields.Add("ZURKEI06")
        Fields.Add("ZURKEI07")
        Fields.Add("ZURKEI08")
        Fields.Add("ZURKEI09")
        Fields.Add("ZURKEI10")
        Fields.Add("ZURKEI11")
        Fields.Add("ZURKEI12")

        Fields.Add("SY01")             '粗利額１月
        Fields.Add("SY02")
        Fields.Add("SY03")
        Fields.Add("SY04")
        Fields.Add("SY05")
        Fields.Add("SY06")
        Fields.Add("SY07")
        Fields.Add("SY08")
        Fields.Add("SY09")
        Fields.Add("SY10")
        Fields.Add("SY11")
        Fields.Add("SY12")

        Fields.Add("SDKEI01")             '粗利額累計１月
        Fields.Add("SDKEI02")
        Fields.Add("SDKEI03")
        Fields.Add("SDKEI04")
        Fields.Add("SDKEI05")
        Fields.Add("SDKEI06")
        Fields.Add("SDKEI07")
        Fields.Add("SDKEI08")
        Fields.Add("SDKEI09")
        Fields.Add("SDKEI10")
        Fields.Add("SDKEI11")
        Fields.Add("SDKEI12")

        Fields.Add("SZDKEI01")             '粗利額前年累計１月
        Fields.Add("SZDKEI02")
        Fields.Add("SZDKEI03")
        Fields.Add("SZDKEI04")
        Fields.Add("SZDKEI05")
        Fields.Add("SZDKEI06")
        Fields.Add("SZDKEI07")
        Fields.Add("SZDKEI08")
        Fields.Add("SZDKEI09")
        Fields.Add("SZDKEI10")
        Fields.Add("SZDKEI11")
        Fields.Add("SZDKEI12")

        Fields.Add("KYAKU01")             '客数１月
        Fields.Add("KYAKU02")
        Fields.Add("KYAKU03")
        Fields.Add("KYAKU04")
        Fields.Add("KYAKU05")
        Fields.Add("KYAKU06")
        Fields.Add("KYAKU07")
        Fields.Add("KYAKU08")
        Fields.Add("KYAKU09")
        Fields.Add("KYAKU10")
        Fields.Add("KYAKU11")
        Fields.Add("KYAKU12")

        Fields.Add("ZKYAKU01")             '前年客数１月
        Fields.Add("ZKYAKU02")
        Fields.Add("ZKYAKU03")
        Fields.Add("ZKYAKU04")
        Fields.Add("ZKYAKU05")
        Fields.Add("ZKYAKU06")
        Fields.Add("ZKYAKU07")
        Fields.Add("ZKYAKU08")
        Fields.Add("ZKYAKU09")
        Fields.Add("ZKYAKU10")
        Fields.Add("ZKYAKU11")
        Fields.Add("ZKYAKU12")

        Fields.Add("SORI01")             '粗利率１月 
        Fields.Add("SORI02")
        Fields.Add("SORI03")
        Fields.Add("SORI04")
        Fields.Add("SORI05")
        Fields.Add("SORI06")
        Fields.Add("SORI07")
        Fields.Add("SORI08")
        Fields.Add("SORI09")
        Fields.Add("SORI10")
        Fields.Add("SORI11")
        Fields.Add("SORI12")

        Fields.Add("ZSORI01")             '前年粗利率１月
        Fields.Add("ZSORI02")
        Fields.Add("ZSORI03")
        Fields.Add("ZSORI04")
        Fields.Add("ZSORI05")
        Fields.Add("ZSORI06")
        Fields.Add("ZSORI07")
        Fields.Add("ZSORI08")
        Fields.Add("ZSORI09")
        Fields.Add("ZSORI10")
        Fields.Add("ZSORI11")
        Fields.Add("ZSORI12")

        '２０１８／０２／０８　ＡＤＤ　ＳＴＡＲＴ
        Fields.Add("UY13")             '売上_見込
        ' Suffix 13 holds the forecast value for each family, giving every family 13 fields. These
        ' ten fields bring SubFieldAdd's total to 3 + 120 + 10 = 133.
        Fields.Add("URKEI13")             '売上累計_見込
        Fields.Add("ZURKEI13")             '前年売上累計_見込
        Fields.Add("SY13")             '粗利額_見込
        Fields.Add("SDKEI13")             '粗利額累計_見込
        Fields.Add("SZDKEI13")             '粗利額前年累計_見込
        Fields.Add("KYAKU13")             '客数_見込
        Fields.Add("ZKYAKU13")             '前年客数_見込
        Fields.Add("SORI13")             '粗利率_見込
        Fields.Add("ZSORI13")             '前年粗利率_見込
        '２０１８／０２／０８　ＡＤＤ　ＥＮＤ
    End Sub

End Class
