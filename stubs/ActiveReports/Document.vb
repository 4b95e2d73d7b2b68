' 代替実装（スタブ）: 帳票エンジン DataDynamics.ActiveReports が Run() で作る文書。このプロジェクト自身の簡易版。
Namespace Document

    ''' <summary>
    ''' 印字済みのページとしおり。
    ''' </summary>
    Public Class Document
        ''' <summary>
        ''' Pages and Bookmarks are plain Lists of this stub's own classes, whereas ActiveReports
        ''' exposes them as its PagesCollection and BookmarksCollection types.
        ''' </summary>
        Public ReadOnly Property Pages As New List(Of Page)
        Public ReadOnly Property Bookmarks As New List(Of Bookmark)
        Public ReadOnly Property PageWidth As Single
        Public ReadOnly Property PageHeight As Single

        Friend Sub New(ByVal sngWidth As Single, ByVal sngHeight As Single)
            PageWidth = sngWidth
            PageHeight = sngHeight
        End Sub
    End Class

    Public Class Page
        Public ReadOnly Property Items As New List(Of PageItem)
    End Class

    ''' <summary>
    ''' ページ上の一つの印字。Bounds はページ左上からのインチ。線は Bounds の対角を結ぶ。
    ''' </summary>
    Public Class PageItem
        Public ReadOnly Property Name As String
        Public Property Text As String
        Public ReadOnly Property Font As Font
        Public ReadOnly Property Alignment As StringAlignment
        Public ReadOnly Property IsLine As Boolean
        Public ReadOnly Property Bounds As RectangleF

        Friend Sub New(ByVal strName As String, ByVal strText As String, ByVal fnt As Font, ByVal align As StringAlignment, ByVal blnLine As Boolean, ByVal rect As RectangleF)
            Name = strName
            Text = strText
            Font = fnt
            Alignment = align
            IsLine = blnLine
            Bounds = rect
        End Sub
    End Class

    ''' <summary>
    ''' しおり。Label は "\" で階層を分けた文字列、PageNumber は 1 から。
    ''' </summary>
    Public Class Bookmark
        Public ReadOnly Property Label As String
        Public ReadOnly Property PageNumber As Integer

        Friend Sub New(ByVal strLabel As String, ByVal intPage As Integer)
            Label = strLabel
            PageNumber = intPage
        End Sub
    End Class

End Namespace
