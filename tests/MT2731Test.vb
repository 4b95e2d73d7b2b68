Imports DataDynamics.ActiveReports.Document
Imports DataDynamics.ActiveReports.Viewer

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' MT2731 の機能ごとのテスト。見本の入力を読んで印刷範囲画面を開き、印刷ボタンで作った
''' プレビューの Document の印字を確かめる。
''' </summary>
Public Class MT2731Test

    ''' <summary>
    ''' The sample input is read from the folder of the test assembly, so MT2731.xml must be copied
    ''' there with the build.
    ''' </summary>
    Private Shared ReadOnly mstrSample As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "MT2731.xml")

    '見本を読み（読込後に sub設定）、画面を開く。前の画面は閉じる
    Private Shared Function fnc画面(Optional ByVal sub設定 As Action = Nothing) As Frmプリント範囲
        ' The forms already open are captured first and closed only after the new screen is shown,
        ' so the previous screen goes away only once its replacement is up.
        Dim frmOld = Application.OpenForms.Cast(Of Form)().ToList()
        subデータ読込(mstrSample)
        ' sub設定 runs after the sample is loaded and before the form is built, so the globals it
        ' sets are in place when Frmプリント範囲 starts; the store test sees txt店舗From already read "2".
        sub設定?.Invoke()
        ' The screen is also kept in a shared global, and tests change other globals too, which is
        ' why test parallelization is off for the assembly.
        gFrmプリント範囲 = New Frmプリント範囲
        gFrmプリント範囲.Show()
        frmOld.ForEach(Sub(f) f.Close())
        Return gFrmプリント範囲
    End Function

    '印刷ボタンを押し、開いたプレビューの Document を返す
    Private Shared Function fnc印刷(ByVal frm As Frmプリント範囲) As Document
        ' Single() needs exactly one Button on the screen, and the preview is taken to be the last
        ' form in OpenForms, that is, the one the click opened.
        frm.Controls.OfType(Of Button)().Single().PerformClick()
        Return Application.OpenForms.Cast(Of Form)().Last().Controls.OfType(Of Viewer)().Single().Document
    End Function

    '名前 strName の印字（全ページ順）
    Private Shared Function fnc印字(ByVal doc As Document, ByVal strName As String) As String()
        ' Items are gathered page by page in the order they were printed, so the array follows
        ' print order; a name that never printed gives an empty array.
        Return doc.Pages.SelectMany(Function(p) p.Items).Where(Function(i) i.Name = strName).Select(Function(i) i.Text).ToArray()
    End Function

    '各名前の最初の印字
    Private Shared Function fnc先頭(ByVal doc As Document, ByVal ParamArray strName() As String) As String()
        ' Indexing (0) throws when a name never printed, so every name passed here must appear at
        ' least once.
        Return strName.Select(Function(s) fnc印字(doc, s)(0)).ToArray()
    End Function

    <Fact>
    Public Sub 起動_使う項目を縦位置に並べラジオボックスを出す()
        Dim frm = fnc画面()
        Assert.Equal(20, frm.txt店舗From.Top)
        Assert.True(frm.lbl年月.Visible)
        Assert.True(frm.txt店舗To.Visible)
        Assert.False(frm.txt部門To.Visible)
        Assert.False(frm.txt日付From.Visible)
        Assert.Equal({"集計単位", "金額単位"}, frm.Controls.OfType(Of GroupBox)().Select(Function(g) g.Text))
        Assert.Equal(1, gintRbn1_Type)
    End Sub

    <Fact>
    Public Sub 印刷_進捗を出して全店舗をプレビューに出す()
        Dim doc = fnc印刷(fnc画面())
        Assert.Equal(6, doc.Pages.Count)
        ' After printing, both the total and the processed count are 8, the same as the bookmark
        ' count and as the number of txtBUNRI prints in the detail test.
        Assert.Equal({8, 8}, gcntFP.mcntFPintPbar)
        Assert.Equal(8, doc.Bookmarks.Count)
        ' The label has two levels separated by the backslash, store and then class, and the third
        ' bookmark falls on page 2.
        Assert.Equal("(店舗 ： 2)駅前店\(分類 ： 10)衣料品", doc.Bookmarks(2).Label)
        Assert.Equal(2, doc.Bookmarks(2).PageNumber)
    End Sub

    <Fact>
    Public Sub ページヘッダー_プログラム情報と頁N_M()
        Dim doc = fnc印刷(fnc画面())
        Assert.Equal({"店舗別分類別 予算実績対比表", "MT2731", gstrVER, "1"}, fnc先頭(doc, "TextBox", "TextBox2", "TextBox3", "TextBox4"))
        Assert.Matches("^印字日時 : \d{4}年\d\d月\d\d日 \d\d:\d\d:\d\d$", fnc印字(doc, "lblDATE")(0))
        Assert.Equal({"1", "2", "3", "4", "5", "6"}, fnc印字(doc, "txtPage"))
        ' The total is filled in only after the last page is closed, so all six pages read 6,
        ' while txtPage counts up page by page.
        Assert.Equal(Enumerable.Repeat("6", 6), fnc印字(doc, "txtTotalPage"))
    End Sub

    <Fact>
    Public Sub ページヘッダー_総ページ数設定1なら頁だけ()
        Dim doc = fnc印刷(fnc画面(Sub() gintIniTotalPage = 1))
        Assert.Empty(fnc印字(doc, "txtPage").Concat(fnc印字(doc, "Label5")))
        Assert.Equal({"1", "2", "3", "4", "5", "6"}, fnc印字(doc, "txtTotalPage"))
        ' With gintIniTotalPage = 1 the N/M pair is not printed and txtTotalPage carries the page
        ' number; Label6's left bound is the 0.3-inch page margin plus its own left of 9.66.
        Assert.Equal(0.3F + 9.66F, doc.Pages(0).Items.Single(Function(i) i.Name = "Label6").Bounds.Left)
    End Sub

    <Fact>
    Public Sub 検索条件_入力値を縦位置順にFrom_To自由選択で出す()
        Dim frm = fnc画面()
        frm.txt店舗From.Text = "1"
        frm.txt店舗To.Text = "3"
        frm.txt年月From.Text = "202604"
        frm.txt年月To.Text = "202611"
        frm.txt分類From.Text = "10"
        ' Giving item 1 a position of 200 changes the print order; the asserts expect 店舗, entered
        ' as 1 to 3, fourth, after 年月, 分類 and 部門.
        frm.gudt項目Data(1).mintPosY = 200
        ' By the startup test the last group box is 金額単位, and lbl11 is expected to print its last
        ' option as 円.
        frm.Controls.OfType(Of GroupBox)().Last().Controls.OfType(Of RadioButton)().Last().Checked = True
        Dim doc = fnc印刷(frm)
        Assert.Equal({"年月", "202604", "～", "202611"}, fnc先頭(doc, "lbl1", "lbl1From", "lbl1Kara", "lbl1To"))
        Assert.Equal({"分類", "10", "～", ""}, fnc先頭(doc, "lbl2", "lbl2From", "lbl2Kara", "lbl2To"))
        Assert.Equal({"部門", "自由選択", "店舗", "1", "3"}, fnc先頭(doc, "lbl3", "lbl3From", "lbl4", "lbl4From", "lbl4To"))
        ' 部門 has no input and prints 自由選択 with no To item, and no fifth condition prints at all.
        Assert.Empty(fnc印字(doc, "lbl3To"))
        Assert.Empty(fnc印字(doc, "lbl5"))
        Assert.Equal({"集計単位  税抜", "金額単位  円"}, fnc先頭(doc, "lbl12", "lbl11"))
        Assert.Empty(fnc印字(doc, "lbl13"))
    End Sub

    <Fact>
    Public Sub 検索条件_十件まで()
        Dim frm = fnc画面()
        For intI As Integer = 1 To 23
            frm.gudt項目Data(intI).mintFlag = 1
            ' All 23 items are flagged, and later items get smaller positions, so item 23 sorts
            ' first; only ten conditions print, lbl1 through lbl10.
            frm.gudt項目Data(intI).mintPosY = 100 - intI
        Next
        Dim doc = fnc印刷(frm)
        Assert.Equal("年月日４", fnc印字(doc, "lbl1")(0))
        Assert.Equal("レポート", fnc印字(doc, "lbl10")(0))
    End Sub

    <Fact>
    Public Sub 検索条件_店舗は処理店舗ならFromだけ_自由選択も出す()
        Dim frm = fnc画面(Sub() gintIni処理店舗 = 2)
        Assert.Equal("2", frm.txt店舗From.Text)
        Dim doc = fnc印刷(frm)
        Assert.Equal({"店舗", "2"}, fnc先頭(doc, "lbl1", "lbl1From"))
        Assert.Empty(fnc印字(doc, "lbl1To"))

        frm = fnc画面()
        ' Flag 11 on item 1 makes the store condition print 自由選択 instead of the store code.
        frm.gudt項目Data(1).mintFlag = 11
        doc = fnc印刷(frm)
        Assert.Equal({"店舗", "自由選択"}, fnc先頭(doc, "lbl1", "lbl1From"))
    End Sub

    <Fact>
    Public Sub 店舗ヘッダー_店舗名と見出しと月タイトル()
        Dim doc = fnc印刷(fnc画面())
        Assert.Equal({"1", "2", "3"}, fnc印字(doc, "lblH_TENPO_CD"))
        ' Four names print but only three codes: the last header, 全店, has no code.
        Assert.Equal({"本店", "駅前店", "郊外店", "全店"}, fnc印字(doc, "lblH_TENPO_NM"))
        Assert.Equal({"店舗", "分類", "分類名", "2026/04", "2027/03"}, fnc先頭(doc, "lblHTenpo", "lblHBunri", "lblHBunriNm", "txtHDATE01", "txtHDATE12"))
        Dim items = doc.Pages(0).Items
        Assert.True(items.Single(Function(i) i.Name = "txtHDATE08").Font.Bold)
        Assert.False(items.Single(Function(i) i.Name = "txtHDATE09").Font.Bold)
    End Sub

    <Fact>
    Public Sub 明細_店舗分類ごとに14行13列と昨対比()
        Dim doc = fnc印刷(fnc画面())
        Assert.Equal({"10", "衣料品", "売上予算 : ", "粗利額昨対比 : "}, fnc先頭(doc, "txtBUNRI", "txtBUNRINM", "txtH01", "txtH14"))
        Assert.Equal(8, fnc印字(doc, "txtBUNRI").Length)
        Assert.Equal({"33,066", "369,935", "108.21%", "", "11,364", "115.69%", "88.09%"},
                     fnc先頭(doc, "txtUY_01", "txtUY_13", "txtURKEIHI01", "txtURKEIHI09", "txtSORI01", "txtSORIHI01", "txtKYAKUHI01"))
        '郊外店の食料品は前年なし
        Assert.Equal("", fnc印字(doc, "txtURKEIHI01")(5))
    End Sub

    <Fact>
    Public Sub 店計_店舗の合計と自店の客数と昨対比()
        Dim doc = fnc印刷(fnc画面())
        Assert.Equal({"店舗計", "売上予算 : "}, fnc先頭(doc, "txtTBunriNm", "txtTH01"))
        Assert.Equal("59,960", fnc印字(doc, "TextBox16")(0))
        Assert.Equal("109.83%", fnc印字(doc, "txtTURKEIHI01")(0))
        Assert.Equal({"14,340", "15,704", "0"}, fnc印字(doc, "txtTKYAKU01").Take(3))
        ' Where keeps indices 0 and 2: the first store's ratio and the third store's, which is
        ' blank beside its customer count of 0.
        Assert.Equal({"86.59%", ""}, fnc印字(doc, "txtTKYAKUHI01").Where(Function(s, i) i = 0 Or i = 2))
    End Sub

End Class
