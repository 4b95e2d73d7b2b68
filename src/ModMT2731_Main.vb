''' <summary>
''' MT2731 店舗別分類別 予算実績対比表の共通モジュール。入力を読み、印刷範囲画面を開く。
''' 入力は本番の売上データベースと設定に代わる DataSet の XML で、コマンドラインで渡す。
''' </summary>
Public Module ModMT2731_Main

    ''' <summary>
    ''' Printed on each page through the PGMID report field.
    ''' </summary>
    Public Const gstrPGMID As String = "MT2731"
    ''' <summary>
    ''' The version is taken from the running assembly, so it follows the build rather than the
    ''' input file.
    ''' </summary>
    Public gstrVER As String = Reflection.Assembly.GetExecutingAssembly().GetName().Version.ToString()

    Public gdtbMain As DataTable                '明細（店舗・分類ごと、店舗順）
    Public gdtbTenpoTotal As DataTable          '店舗別客数（主キー TENPO）
    ''' <summary>
    ''' Kept private. gFnc配列取得 and fnc名称取得 read every other table from it.
    ''' </summary>
    Private mdsInput As DataSet                 '入力全体

    ''' <summary>
    ''' Index 0 is unused, as in every array built by gFnc配列取得.
    ''' </summary>
    Public gudt帳票ヘッダー項目Data() As udt帳票ヘッダー項目     '(1) 行見出し (2) 店舗見出し (3) 全店・店計名称
    Public gudtラジオボックス項目Data() As udtラジオボックス項目
    Public gMonth() As udtMonth                                 '(1)～(12) 対象月

    Public gHeaderTitle As String               'タイトル
    Public gintIniTotalPage As Integer          '総ページ数設定（1 なら頁のみ）
    Public gintIni処理店舗 As Integer           '処理店舗（99999 は全店）
    Public gintRbn1_Type As Integer             'ラジオボックス1の選択（1～8）
    Public gintRbn2_Type As Integer
    Public gintRbn3_Type As Integer

    Public gobjCommDB As New CommDB
    Public gcntFP As New cntFP
    Public gFrmプリント範囲 As Frmプリント範囲

    Public Structure udt帳票ヘッダー項目
        Public mstrHeaderNm1 As String
        Public mstrHeaderNm2 As String
        Public mstrHeaderNm3 As String
        Public mstrHeaderNm4 As String
        Public mstrHeaderNm5 As String
        Public mstrHeaderNm6 As String
        Public mstrHeaderNm7 As String
        Public mstrHeaderNm8 As String
        Public mstrHeaderNm9 As String
        Public mstrHeaderNm10 As String
        Public mstrHeaderNm11 As String
        Public mstrHeaderNm12 As String
        Public mstrHeaderNm13 As String
        Public mstrHeaderNm14 As String
    End Structure

    Public Structure udtラジオボックス項目
        Public mintFlag As Integer              '1 なら使用
        Public mstrGbxNm As String              'グループ名
        Public mstrchkNm1 As String             '選択肢名
        Public mstrchkNm2 As String
        Public mstrchkNm3 As String
        Public mstrchkNm4 As String
        Public mstrchkNm5 As String
        Public mstrchkNm6 As String
        Public mstrchkNm7 As String
        Public mstrchkNm8 As String
    End Structure

    Public Structure udtMonth
        Public intMonth As Integer              'yyyymm
        Public blnADD As Boolean                '太字で出す月
    End Structure

    Public Structure udt項目
        Public mintFlag As Integer              '1 範囲指定、10・11 自由選択、0 未使用
        Public mintPosY As Integer              '画面の縦位置
        Public mstrName As String
        Public mintToTxtFlag As Integer         '1 なら To 欄あり
    End Structure

    ''' <summary>
    ''' Windows Forms needs a single-threaded apartment for the UI thread.
    ''' </summary>
    <STAThread()>
    Public Sub Main(ByVal args() As String)
        ' The input path is required as the first argument, and it is loaded before the form
        ' exists because the form's constructor reads ITEM and RADIO.
        subデータ読込(args(0))
        Application.EnableVisualStyles()
        gFrmプリント範囲 = New Frmプリント範囲
        Application.Run(gFrmプリント範囲)
    End Sub

    ''' <summary>
    ''' 入力の XML を読み、帳票データと設定をグローバルに入れる。
    ''' </summary>
    Public Sub subデータ読込(ByVal strPath As String)
        mdsInput = New DataSet
        ' ReadXml takes the table names and columns from the file, so MAIN, TOTAL, SETTING,
        ' HEADER, RADIO, MONTH, ITEM, TENPO and BUNRI must all be present in it.
        mdsInput.ReadXml(strPath)

        gdtbMain = mdsInput.Tables("MAIN")
        gdtbTenpoTotal = mdsInput.Tables("TOTAL")
        ' The store footer looks up customer counts with Rows.Find, which needs this key.
        ' Duplicate TENPO values make the assignment throw.
        gdtbTenpoTotal.PrimaryKey = {gdtbTenpoTotal.Columns("TENPO")}

        gudt帳票ヘッダー項目Data = gFnc配列取得(Of udt帳票ヘッダー項目)("HEADER")
        gudtラジオボックス項目Data = gFnc配列取得(Of udtラジオボックス項目)("RADIO")
        gMonth = gFnc配列取得(Of udtMonth)("MONTH")

        ' Only the first SETTING row is read. An empty table throws here.
        Dim row As DataRow = mdsInput.Tables("SETTING").Rows(0)
        gHeaderTitle = CStr(row("TITLE"))
        gobjCommDB.mintPrintSEQ_999 = CInt(row("SEQ"))
        gintIniTotalPage = CInt(row("TOTALPAGE"))
        gintIni処理店舗 = CInt(row("TENPO"))
    End Sub

    ''' <summary>
    ''' 入力の表 strTable の各行を、列名と同じ名前のメンバーに入れて 1 から並べる（0 は空き）。
    ''' </summary>
    Public Function gFnc配列取得(Of T As Structure)(ByVal strTable As String) As T()
        Dim dtb As DataTable = mdsInput.Tables(strTable)
        ' The upper bound is the row count, so 3 rows give slots 0 to 3, and slot 0 stays at its
        ' default.
        Dim udt(dtb.Rows.Count) As T
        For intI As Integer = 1 To dtb.Rows.Count
            ' The value is boxed so that FieldInfo.SetValue changes this box. Calling SetValue on
            ' the array element directly would only change a temporary copy.
            Dim obj As ValueType = udt(intI)
            For Each col As DataColumn In dtb.Columns
                ' Every column needs a public field with the same name. GetField returns Nothing
                ' for an unknown name, and the next line then throws.
                Dim fld = GetType(T).GetField(col.ColumnName)
                ' ChangeType converts the cell to the field's type, for example "1" to Integer 1.
                ' A DBNull cell cannot be converted and throws.
                fld.SetValue(obj, Convert.ChangeType(dtb.Rows(intI - 1)(col), fld.FieldType))
            Next
            ' Unboxing copies the filled value back into the array slot.
            udt(intI) = DirectCast(obj, T)
        Next
        Return udt
    End Function

    Public Function gFnc店舗名称取得(ByVal intTenpo As Integer) As String
        ' Returns "" for a code that is not in the TENPO table.
        Return fnc名称取得("TENPO", intTenpo)
    End Function

    Public Function gFnc分類名称取得(ByVal intBunri As Integer) As String
        Return fnc名称取得("BUNRI", intBunri)
    End Function

    'マスタ（CODE, NAME）から名称を引く。ない時は空
    Private Function fnc名称取得(ByVal strTable As String, ByVal intCode As Integer) As String
        ' Scans every row linearly and returns the first match, so a duplicate code shows the
        ' earlier row's name.
        For Each row As DataRow In mdsInput.Tables(strTable).Rows
            If CInt(row("CODE")) = intCode Then Return CStr(row("NAME"))
        Next
        Return ""
    End Function

End Module

''' <summary>
''' 共通 DB 情報。印刷の連番を持つ。
''' </summary>
Public Class CommDB
    ''' <summary>
    ''' Copied into the SEQ field when the report initializes.
    ''' </summary>
    Public mintPrintSEQ_999 As Integer          '印刷SEQ
End Class
