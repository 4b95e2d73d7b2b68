' 代替実装（スタブ）: 帳票エンジン DataDynamics.ActiveReports のプレビュー部品。このプロジェクト自身の簡易版。
Namespace Viewer

    ''' <summary>
    ''' 左にしおりの木、右に Document の全ページを縦に並べて描く。しおりを選ぶとその頁へ移る。
    ''' </summary>
    Public Class Viewer
        Inherits UserControl

        Private Const GAP As Single = 0.2F
        Private ReadOnly mtvw As New TreeView With {.Dock = DockStyle.Left, .Width = 280}
        Private ReadOnly mpnl As New Panel With {.Dock = DockStyle.Fill, .AutoScroll = True, .BackColor = Color.Gray}
        Private mDocument As Global.DataDynamics.ActiveReports.Document.Document
        Private msngDpi As Single = 96

        Public Sub New()
            Controls.Add(mpnl)
            Controls.Add(mtvw)
            AddHandler mpnl.Paint, AddressOf PaintPages
            AddHandler mpnl.Scroll, Sub() mpnl.Invalidate()
            AddHandler mtvw.AfterSelect, Sub(s, e) mpnl.AutoScrollPosition = New Point(0, CInt((CInt(e.Node.Tag) - 1) * (mDocument.PageHeight + GAP) * msngDpi))
        End Sub

        Public Property Document As Global.DataDynamics.ActiveReports.Document.Document
            Get
                Return mDocument
            End Get
            Set(value As Global.DataDynamics.ActiveReports.Document.Document)
                mDocument = value
                mtvw.Nodes.Clear()
                For Each bm In value.Bookmarks
                    Dim nodes = mtvw.Nodes
                    For Each strPart In bm.Label.Split("\"c)
                        Dim node = nodes.Cast(Of TreeNode)().FirstOrDefault(Function(n) n.Text = strPart)
                        If node Is Nothing Then
                            node = nodes.Add(strPart)
                            node.Tag = bm.PageNumber
                        End If
                        nodes = node.Nodes
                    Next
                Next
                mtvw.ExpandAll()
                Using g = mpnl.CreateGraphics()
                    msngDpi = g.DpiY
                End Using
                mpnl.AutoScrollMinSize = New Size(CInt((value.PageWidth + GAP) * msngDpi), CInt(value.Pages.Count * (value.PageHeight + GAP) * msngDpi))
                mpnl.Invalidate()
            End Set
        End Property

        ''' <summary>
        ''' Pages are drawn at the panel's vertical DPI with no zoom, toolbar or page navigation
        ''' beyond the bookmark tree, unlike the ActiveReports viewer, which offers these.
        ''' </summary>
        Private Sub PaintPages(ByVal sender As Object, ByVal e As PaintEventArgs)
            If mDocument Is Nothing Then Return
            Dim g = e.Graphics
            Dim d = msngDpi
            g.TranslateTransform(mpnl.AutoScrollPosition.X + GAP / 2 * d, mpnl.AutoScrollPosition.Y + GAP / 2 * d)
            Using sf As New StringFormat(StringFormatFlags.NoWrap Or StringFormatFlags.NoClip)
                For Each pg In mDocument.Pages
                    g.FillRectangle(Brushes.White, 0, 0, mDocument.PageWidth * d, mDocument.PageHeight * d)
                    For Each item In pg.Items
                        Dim r = item.Bounds
                        If item.IsLine Then
                            g.DrawLine(Pens.Black, r.Left * d, r.Top * d, r.Right * d, r.Bottom * d)
                        Else
                            sf.Alignment = item.Alignment
                            g.DrawString(item.Text, item.Font, Brushes.Black, New RectangleF(r.X * d, r.Y * d, r.Width * d, r.Height * d), sf)
                        End If
                    Next
                    g.TranslateTransform(0, (mDocument.PageHeight + GAP) * d)
                Next
            End Using
        End Sub

    End Class

End Namespace
