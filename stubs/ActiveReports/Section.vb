' 代替実装（スタブ）: 帳票エンジン DataDynamics.ActiveReports のセクション。このプロジェクト自身の簡易版。

''' <summary>
''' 帳票の帯。印字の直前に Format を起こし、表示中のコントロールを自分の高さの中に並べる。
''' </summary>
Public Class Section

    ''' <summary>
    ''' Only Format is raised here; ActiveReports sections also raise BeforePrint and AfterPrint.
    ''' </summary>
    Public Event Format(ByVal sender As Object, ByVal e As EventArgs)

    Public ReadOnly Property Controls As New List(Of ARControl)
    Friend Property Name As String
    Friend Property Height As Single
    Friend ReadOnly mBookmarks As New List(Of String)

    ''' <summary>
    ''' このセクションが載るページにしおりを付ける。"\" で階層を分ける。
    ''' </summary>
    Public Sub AddBookmark(ByVal strText As String)
        mBookmarks.Add(strText)
    End Sub

    Friend Sub OnFormat()
        RaiseEvent Format(Me, EventArgs.Empty)
    End Sub

End Class

Public Class ReportHeader
    Inherits Section
End Class

Public Class PageHeader
    Inherits Section
End Class

''' <summary>
''' DataField の項目値が変わるたびに新しいグループを始める。
''' </summary>
Public Class GroupHeader
    Inherits Section
    Friend Property DataField As String
End Class

Public Class Detail
    Inherits Section
End Class

Public Class GroupFooter
    Inherits Section
End Class

Public Class PageFooter
    Inherits Section
End Class

Public Class ReportFooter
    Inherits Section
End Class
