''' <summary>
''' 印刷範囲画面。使う項目をその縦位置に名前・From・To（mintToTxtFlag = 1 の時）で並べ、
''' 使うラジオボックスを出し、印刷ボタンで帳票を作ってプレビューを開く。
''' </summary>
Public Class Frmプリント範囲
    Inherits Form

    ''' <summary>
    ''' Filled from the ITEM table by gFnc配列取得, so slot 0 is empty and items start at 1. The
    ''' constructor reads slots 1 to 23, so ITEM needs at least 23 rows.
    ''' </summary>
    Public gudt項目Data() As udt項目

    ''' <summary>
    ''' The label for item 2 is kept here as a public field. The constructor reuses this instance,
    ''' while every other item gets a new label.
    ''' </summary>
    Public lbl年月 As New Label
    ''' <summary>
    ''' With "As New", each name in this list gets its own TextBox. The constructor places them
    ''' through the txtFrom and txtTo arrays, which hold references to these same fields.
    ''' </summary>
    Public txt店舗From, txt店舗To, txt年月From, txt年月To, txt日付From, txt日付To, txt大分類From, txt大分類To,
        txt分類From, txt分類To, txt部門From, txt部門To, txt仕入先From, txt仕入先To, txtメーカーFrom, txtメーカーTo,
        txt商品From, txt商品To, txt得意先From, txt得意先To, txt担当者From, txt担当者To, txtクラスFrom, txtクラスTo,
        txt委託From, txt委託To, txtレポートFrom, txtレポートTo, txtレジFrom, txtレジTo, txt品番From, txt品番TO,
        txtカラーFrom, txtカラーTo, txtサイズFrom, txtサイズTo, txt季節From, txt季節To, txt年月日From, txt年月日To,
        txt年月日２From, txt年月日２To, txt年月日３From, txt年月日３To, txt年月日４From, txt年月日４To As New TextBox
    ''' <summary>
    ''' The Handles clause on btn印刷_Click needs this field to be WithEvents.
    ''' </summary>
    Private WithEvents btn印刷 As New Button With {.Text = "印刷", .Size = New Size(100, 30)}

    ''' <summary>
    ''' The ITEM array must be read before the loop below, and the RADIO data must already be loaded
    ''' by subデータ読込, because both are read here.
    ''' </summary>
    Public Sub New()
        Text = gstrPGMID & " " & gHeaderTitle
        gudt項目Data = gFnc配列取得(Of udt項目)("ITEM")

        '項目 1～23 の From・To
        Dim txtFrom() As TextBox = {Nothing, txt店舗From, txt年月From, txt日付From, txt大分類From, txt分類From, txt部門From,
            txt仕入先From, txtメーカーFrom, txt商品From, txt得意先From, txt担当者From, txtクラスFrom, txt委託From, txtレポートFrom,
            txtレジFrom, txt品番From, txtカラーFrom, txtサイズFrom, txt季節From, txt年月日From, txt年月日２From, txt年月日３From, txt年月日４From}
        ' Slot 0 is Nothing in both arrays, so an item number indexes its own From and To boxes
        ' directly.
        Dim txtTo() As TextBox = {Nothing, txt店舗To, txt年月To, txt日付To, txt大分類To, txt分類To, txt部門To,
            txt仕入先To, txtメーカーTo, txt商品To, txt得意先To, txt担当者To, txtクラスTo, txt委託To, txtレポートTo,
            txtレジTo, txt品番TO, txtカラーTo, txtサイズTo, txt季節To, txt年月日To, txt年月日２To, txt年月日３To, txt年月日４To}
        ' Tracks where the next block may start. If no item is used it stays 20.
        Dim intBottom As Integer = 20

        For intI As Integer = 1 To 23
            With gudt項目Data(intI)
                ' Any nonzero flag shows the row, so flags 1, 10 and 11 are all displayed.
                Dim blnUse As Boolean = .mintFlag <> 0
                Dim lbl As Label = If(intI = 2, lbl年月, New Label)
                lbl.Text = .mstrName
                ' The label sits 3 pixels lower than the text boxes so that its text lines up with
                ' theirs.
                lbl.SetBounds(20, .mintPosY + 3, 110, 20)
                txtFrom(intI).SetBounds(140, .mintPosY, 120, 20)
                txtTo(intI).SetBounds(290, .mintPosY, 120, 20)
                Dim lblKara As New Label With {.Text = "～"}
                lblKara.SetBounds(265, .mintPosY + 3, 20, 20)
                lbl.Visible = blnUse
                txtFrom(intI).Visible = blnUse
                ' The To box and the "～" label appear only for a used item with mintToTxtFlag = 1.
                ' Otherwise only the From box shows.
                txtTo(intI).Visible = blnUse AndAlso .mintToTxtFlag = 1
                lblKara.Visible = txtTo(intI).Visible
                ' Hidden controls are still added, so every field above is a child of the form
                ' whether used or not.
                Controls.AddRange({lbl, txtFrom(intI), lblKara, txtTo(intI)})
                ' Only used rows push the bottom down. For example, a used row at PosY 100 gives
                ' 130.
                If blnUse Then intBottom = Math.Max(intBottom, .mintPosY + 30)
            End With
        Next

        '処理店舗が全店でなければその店舗だけ
        If gintIni処理店舗 <> 99999 Then txt店舗From.Text = CStr(gintIni処理店舗)

        'ラジオボックス（使うものだけ、最初の選択肢を既定に）
        For intN As Integer = 1 To 3
            ' Only groups with flag exactly 1 are built. Unlike item rows, a flag of 10 here is
            ' skipped.
            If gudtラジオボックス項目Data(intN).mintFlag <> 1 Then Continue For
            ' Groups are stacked 60 pixels apart, so group 3 starts at Y 130. The vertical slot is
            ' reserved even when an earlier group is skipped.
            Dim gbx As New GroupBox With {.Text = gudtラジオボックス項目Data(intN).mstrGbxNm, .Bounds = New Rectangle(440, 10 + (intN - 1) * 60, 360, 52)}
            Controls.Add(gbx)
            For intK As Integer = 1 To 8
                ' Reads mstrchkNm1 to mstrchkNm8 by field name through reflection, so renaming
                ' those fields breaks this lookup.
                Dim strNm = CStr(GetType(udtラジオボックス項目).GetField("mstrchkNm" & intK).GetValue(gudtラジオボックス項目Data(intN)))
                ' An empty option name leaves its horizontal slot empty instead of shifting later
                ' buttons left.
                If String.IsNullOrEmpty(strNm) Then Continue For
                ' Copies of the loop variables are made so that each handler keeps the group and
                ' option of its own button.
                Dim intGrp = intN, intType = intK
                Dim rdo As New RadioButton With {.Text = strNm, .Bounds = New Rectangle(10 + (intK - 1) * 85, 20, 80, 24)}
                ' CheckedChanged also fires on the button being unchecked. The Checked test makes
                ' only the newly selected button write its global.
                AddHandler rdo.CheckedChanged, Sub() If rdo.Checked Then subラジオ選択(intGrp, intType)
                gbx.Controls.Add(rdo)
                ' Checking option 1 fires the handler, so the global starts at 1. If option 1 has
                ' no name, no button is checked here and the global keeps its prior value.
                rdo.Checked = (intK = 1)
            Next
            intBottom = Math.Max(intBottom, gbx.Bottom + 10)
        Next

        ' The print button and the progress control share one row below the lowest item or group.
        btn印刷.Location = New Point(20, intBottom + 10)
        gcntFP.SetBounds(140, intBottom + 14, 660, 23)
        gcntFP.Visible = False
        Controls.AddRange({btn印刷, gcntFP})
        ClientSize = New Size(820, btn印刷.Bottom + 20)
    End Sub

    ''' <summary>
    ''' Stores the selected option number (1 to 8) into the global for groups 1 to 3. Any other
    ''' group number changes nothing.
    ''' </summary>
    Private Sub subラジオ選択(ByVal intGrp As Integer, ByVal intType As Integer)
        Select Case intGrp
            Case 1 : gintRbn1_Type = intType
            Case 2 : gintRbn2_Type = intType
            Case 3 : gintRbn3_Type = intType
        End Select
    End Sub

    ''' <summary>
    ''' 帳票を作り（明細件数はここで数える）、進捗を出しながら実行してプレビューを開く。画面は開いたまま。
    ''' </summary>
    Private Sub btn印刷_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn印刷.Click
        ' A new report is built on every click, so its row counter starts over each time.
        Dim rpt As New RptMT2731_Out
        ' Run blocks until every row is fetched, so the progress control is visible only during
        ' that call.
        gcntFP.Visible = True
        rpt.Run()
        gcntFP.Visible = False

        ' Each click opens a separate maximized preview window bound to that run's document.
        Dim frm As New Form With {.Text = gHeaderTitle, .Size = New Size(1440, 900), .WindowState = FormWindowState.Maximized}
        frm.Controls.Add(New DataDynamics.ActiveReports.Viewer.Viewer With {.Dock = DockStyle.Fill, .Document = rpt.Document})
        frm.Show()
    End Sub

End Class
