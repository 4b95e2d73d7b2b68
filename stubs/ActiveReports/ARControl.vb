' 代替実装（スタブ）: 帳票エンジン DataDynamics.ActiveReports のコントロール。このプロジェクト自身の簡易版。

''' <summary>
''' 帳票に置く部品。位置はセクション内のインチ。DataField があれば印字前に項目値
''' （SummaryType があればその集計）を OutputFormat で書式化して Text に入れる。
''' </summary>
Public Class ARControl

    Private Shared ReadOnly mFont As New Font("MS UI Gothic", 9)

    Public Property Text As String = ""
    Public Property Visible As Boolean = True
    Public Property Left As Single
    Public Property Font As Font = mFont
    Public Property SummaryRunning As SummaryRunning

    Friend Property Name As String
    Friend Property Top As Single
    Friend Property Width As Single
    Friend Property Height As Single
    Friend Property Alignment As StringAlignment
    Friend Property DataField As String = ""
    Friend Property OutputFormat As String = ""
    ''' <summary>SubTotal（グループ計）、PageCount（頁）</summary>
    Friend Property SummaryType As String = ""
    Friend mSum As Decimal

End Class

Public Class TextBox
    Inherits ARControl
End Class

Public Class Label
    Inherits ARControl
End Class

''' <summary>
''' (Left, Top) から (Left + Width, Top + Height) への線。
''' </summary>
Public Class Line
    Inherits ARControl
End Class

''' <summary>
''' PageCount の集計範囲。All なら現在の頁番号、それ以外は総頁数。
''' </summary>
Public Enum SummaryRunning
    None
    Group
    All
End Enum
