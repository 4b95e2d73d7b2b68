' 代替実装（スタブ）: 帳票エンジン DataDynamics.ActiveReports の代わりに置く、このプロジェクト自身の簡易版。
' 製品のコードではなく、呼び出し元（RptMT2731_Out と印刷ボタン）が使うメンバーだけを持つ。
Imports System.Reflection

''' <summary>
''' 帳票本体。埋め込みリソースのレイアウトを読み、DataInitialize と FetchData を呼んで
''' セクションをページに並べ、Document を作る。
''' </summary>
Public Class ActiveReport

    Public Event DataInitialize(ByVal sender As Object, ByVal e As EventArgs)
    Public Event FetchData(ByVal sender As Object, ByVal eArgs As FetchEventArgs)

    Public ReadOnly Property Sections As New SectionCollection
    Public ReadOnly Property Fields As New FieldCollection
    Public ReadOnly Property Document As Global.DataDynamics.ActiveReports.Document.Document

    'レイアウトのページ設定（インチ）
    Friend Property PageWidth As Single = 11.69F
    Friend Property PageHeight As Single = 8.27F
    Friend Property Margin As Single = 0.3F

    Private mPage As Global.DataDynamics.ActiveReports.Document.Page
    Private msngY As Single
    Private mblnBody As Boolean
    Private ReadOnly mTotalItems As New List(Of Global.DataDynamics.ActiveReports.Document.PageItem)

    ''' <summary>
    ''' FetchData の引数。EOF = True でデータの終わりを知らせる。
    ''' </summary>
    Public Class FetchEventArgs
        Inherits EventArgs
        Public Property EOF As Boolean
    End Class

    ''' <summary>
    ''' 型 t のアセンブリから名前 strName のレイアウト（XML）を読み、セクションとコントロールを作る。
    ''' 要素名がクラス名、属性がプロパティになる。
    ''' </summary>
    Public Sub LoadLayout(ByVal t As Type, ByVal strName As String)
        Dim xdoc As XDocument
        Using st = t.Assembly.GetManifestResourceStream(strName)
            xdoc = XDocument.Load(st)
        End Using
        SetAttributes(Me, xdoc.Root)
        For Each xsec In xdoc.Root.Elements()
            Dim sec = DirectCast(NewOf(xsec), Section)
            For Each xctl In xsec.Elements()
                sec.Controls.Add(DirectCast(NewOf(xctl), ARControl))
            Next
            Sections.Add(sec)
        Next
    End Sub

    Private Shared Function NewOf(ByVal el As XElement) As Object
        Dim obj = Activator.CreateInstance(GetType(ActiveReport).Assembly.GetType(GetType(ActiveReport).Namespace & "." & el.Name.LocalName, True))
        SetAttributes(obj, el)
        Return obj
    End Function

    Private Shared Sub SetAttributes(ByVal obj As Object, ByVal el As XElement)
        For Each a In el.Attributes()
            Dim p = obj.GetType().GetProperty(a.Name.LocalName, BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic)
            p.SetValue(obj, If(p.PropertyType.IsEnum, [Enum].Parse(p.PropertyType, a.Value), Convert.ChangeType(a.Value, p.PropertyType, Globalization.CultureInfo.InvariantCulture)))
        Next
    End Sub

    ''' <summary>
    ''' DataInitialize を一度、FetchData を EOF まで呼ぶ。グループのキーが変わると GroupFooter で
    ''' 閉じてから次の GroupHeader を出す（その時 FetchData は次の行まで進んでいる）。
    ''' </summary>
    Public Sub Run()
        _Document = New Global.DataDynamics.ActiveReports.Document.Document(PageWidth, PageHeight)
        mPage = Nothing
        mTotalItems.Clear()
        RaiseEvent DataInitialize(Me, EventArgs.Empty)

        ' Only the first GroupHeader and the first section of each other kind are used, which
        ' gives one grouping level; ActiveReports nests each GroupHeader/GroupFooter pair.
        Dim grp = Sec(Of GroupHeader)()
        Dim objKey As Object = Nothing
        Dim blnFirst As Boolean = True
        Dim e As New FetchEventArgs
        PrintSection(Sec(Of ReportHeader)())
        RaiseEvent FetchData(Me, e)
        Do Until e.EOF
            If grp IsNot Nothing AndAlso (blnFirst OrElse Not Equals(objKey, Fields(grp.DataField).Value)) Then
                If Not blnFirst Then PrintSection(Sec(Of GroupFooter)())
                ' Every SubTotal sum is reset at each group change whatever its SummaryRunning,
                ' and there is no SummaryGroup; ActiveReports uses both to choose the span that is
                ' summed.
                ResetSums()
                PrintSection(grp)
                objKey = Fields(grp.DataField).Value
            End If
            blnFirst = False
            AddSums()
            PrintSection(Sec(Of Detail)())
            RaiseEvent FetchData(Me, e)
        Loop
        If Not blnFirst Then PrintSection(Sec(Of GroupFooter)())
        PrintSection(Sec(Of ReportFooter)())
        ClosePage()

        '総ページ数は最終ページが決まってから入れる
        For Each item In mTotalItems
            item.Text = CStr(Document.Pages.Count)
        Next
    End Sub

    Private Function Sec(Of T As Section)() As T
        Return Sections.OfType(Of T)().FirstOrDefault()
    End Function

    Private Iterator Function SummaryControls() As IEnumerable(Of ARControl)
        For Each s In Sections
            For Each ctl In s.Controls
                If ctl.DataField <> "" AndAlso ctl.SummaryType = "SubTotal" Then Yield ctl
            Next
        Next
    End Function

    Private Sub ResetSums()
        For Each ctl In SummaryControls()
            ctl.mSum = 0
        Next
    End Sub

    '項目値は書式済みの文字列（1,234 など）で来るので数値に戻して足す
    Private Sub AddSums()
        For Each ctl In SummaryControls()
            ctl.mSum += Decimal.Parse(CStr(Fields(ctl.DataField).Value), Globalization.NumberStyles.Number)
        Next
    End Sub

    Private Sub Bind(ByVal s As Section)
        For Each ctl In s.Controls.Where(Function(c) c.DataField <> "")
            Dim v As Object = If(ctl.SummaryType = "", Fields(ctl.DataField).Value, ctl.mSum)
            ctl.Text = If(ctl.OutputFormat <> "" AndAlso TypeOf v Is IFormattable, DirectCast(v, IFormattable).ToString(ctl.OutputFormat, Nothing), CStr(v))
        Next
    End Sub

    Private Sub PrintSection(ByVal s As Section)
        If s Is Nothing Then Return
        Bind(s)
        s.OnFormat()
        If mPage Is Nothing OrElse (mblnBody AndAlso msngY + s.Height > PageHeight - Margin - FooterHeight()) Then NewPage()
        Put(s)
        mblnBody = True
    End Sub

    Private Function FooterHeight() As Single
        Return If(Sec(Of PageFooter)()?.Height, 0)
    End Function

    Private Sub NewPage()
        ClosePage()
        mPage = New Global.DataDynamics.ActiveReports.Document.Page
        Document.Pages.Add(mPage)
        msngY = Margin
        mblnBody = False
        Dim ph = Sec(Of PageHeader)()
        If ph IsNot Nothing Then
            Bind(ph)
            ph.OnFormat()
            Put(ph)
        End If
    End Sub

    Private Sub ClosePage()
        Dim pf = Sec(Of PageFooter)()
        If mPage Is Nothing OrElse pf Is Nothing Then Return
        msngY = PageHeight - Margin - pf.Height
        Bind(pf)
        pf.OnFormat()
        Put(pf)
    End Sub

    '表示中のコントロールをページの位置に印字する
    Private Sub Put(ByVal s As Section)
        For Each ctl In s.Controls.Where(Function(c) c.Visible)
            Dim item As New Global.DataDynamics.ActiveReports.Document.PageItem(ctl.Name, ctl.Text, ctl.Font, ctl.Alignment, TypeOf ctl Is Line,
                                                                             New RectangleF(Margin + ctl.Left, msngY + ctl.Top, ctl.Width, ctl.Height))
            If ctl.SummaryType = "PageCount" Then
                If ctl.SummaryRunning = SummaryRunning.All Then item.Text = CStr(Document.Pages.Count) Else mTotalItems.Add(item)
            End If
            mPage.Items.Add(item)
        Next
        For Each strMark In s.mBookmarks
            Document.Bookmarks.Add(New Global.DataDynamics.ActiveReports.Document.Bookmark(strMark, Document.Pages.Count))
        Next
        s.mBookmarks.Clear()
        ' Each section advances by its fixed Height; ActiveReports can grow or shrink a section to
        ' fit its content (CanGrow, CanShrink), which this stub never does.
        msngY += s.Height
    End Sub

End Class

''' <summary>
''' 名前で引けるセクションの一覧。
''' </summary>
Public Class SectionCollection
    Inherits List(Of Section)

    Default Public Overloads ReadOnly Property Item(ByVal strName As String) As Section
        Get
            Return Find(Function(s) s.Name = strName)
        End Get
    End Property
End Class

''' <summary>
''' 名前で引ける項目の一覧。
''' </summary>
Public Class FieldCollection
    Inherits Dictionary(Of String, Field)

    Public Overloads Sub Add(ByVal strName As String)
        Me(strName) = New Field
    End Sub
End Class

Public Class Field
    Public Property Value As Object
End Class
