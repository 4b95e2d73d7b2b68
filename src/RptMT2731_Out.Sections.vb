' Declares an ActiveReports report's section fields and row counters; the constructor builds the
' layout through InitializeReport.
Partial Public Class RptMT2731_Out
    Inherits DataDynamics.ActiveReports.ActiveReport

    '== 最終更新日 ==========================================
    '   UPDATE   2016/11/28
    '========================================================

    '''--内部変数宣言--------------------------------------------

    '行番号格納変数の宣言
    Private mintI As Integer = 0
    Private i As Integer = 1
    ''' <summary>
    ''' Field initializers run when the report is constructed, so gdtbMain must already hold its
    ''' rows then; rows added later are not counted.
    ''' </summary>
    Private mintDitailMax As Integer = gdtbMain.Rows.Count          '最大行数
    Private mintTenpoCD As Integer                                  '店計の店舗番号（店舗ヘッダーで控える）

    ''' <summary>
    ''' Sections start as Nothing; as WithEvents fields, Handles clauses bind only once a section is
    ''' assigned.
    ''' </summary>
    Private WithEvents ReportHeader As DataDynamics.ActiveReports.ReportHeader = Nothing
    Public WithEvents PageHeader As DataDynamics.ActiveReports.PageHeader = Nothing
    Private WithEvents GrpHeadTENPO As DataDynamics.ActiveReports.GroupHeader = Nothing
    Private WithEvents Detail As DataDynamics.ActiveReports.Detail = Nothing
    Private WithEvents GrpFootTENPO As DataDynamics.ActiveReports.GroupFooter = Nothing
    Private WithEvents PageFooter As DataDynamics.ActiveReports.PageFooter = Nothing
    Private WithEvents ReportFooter As DataDynamics.ActiveReports.ReportFooter = Nothing

    Public Sub New()
        MyBase.New()
        ' Runs after the field initializers, so the row count is already set.
        InitializeReport()
    End Sub

End Class
