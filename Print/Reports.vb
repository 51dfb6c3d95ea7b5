' Each class sets the title that a ReportPrint shows. Some kinds also set the column enums that
' name and place the header, detail and trailer fields. A kind with no enums gets the base layout:
' each header, detail and trailer record is printed as one line of its columns from the fifth on,
' joined by two spaces, with no line of column names. The trailer array is indexed by trailer row,
' and its last enum serves every later row. Only the payment decision notification adds a line of
' its own, through an extra Print overload.
Imports Business.Reexamination.TO

' The report kinds the examination outcome print screen previews, one per received code.

Public Class ExaminationDecisionReportPrint
    Inherits ReportPrint

    ''' <summary>
    ''' With no enums, a header of seven fields prints as one line of fields 4 to 6. Every detail
    ''' and trailer line likewise skips the four record-kind columns.
    ''' </summary>
    Public Sub New()
        MyBase.New("審査決定通知書")
    End Sub

End Class

Public Class UnitageNotificationReportPrint
    Inherits ReportPrint

    Public Sub New()
        ' The header enum turns each of its members into a "name：value" line. The detail enum adds
        ' a line of its member names above the values, which come in enum order. Trailer records
        ' have no enum here, so they print as raw columns from the fifth on.
        MyBase.New("単位数通知書", GetType(UnitageNotificationDefinition.UnitageNotificationHeaders), GetType(UnitageNotificationDefinition.UnitageNotificationDetails))
    End Sub

End Class

Public Class ReturnEnumerationReportPrint
    Inherits ReportPrint

    Public Sub New()
        MyBase.New("返戻一覧表", GetType(ReturnEnumerationDefinition.ReturnEnumerationHeaders), GetType(ReturnEnumerationDefinition.ReturnEnumerationDetails))
    End Sub

End Class

Public Class PaymentDecisionNotificationReportPrint
    Inherits ReportPrint

    Public Sub New()
        MyBase.New("支払決定通知書")
    End Sub

    ''' <summary>
    ''' The identification number of the file heads the report.
    ''' </summary>
    Public Overloads Sub Print(ByVal data As ReceiveData, ByVal identificationNo As String)
        ' Like the base Print, a file that could not be read (Nothing) shows nothing. Because this
        ' is an Overloads, the base Print(data) stays callable and gives the same report without
        ' the identification line.
        If data Is Nothing Then Return
        ' CreateLines inserts the title at index 0, so this leading line ends up second, between
        ' the title and the header fields.
        ShowPreview(CreateLines(data, New List(Of String) From {"識別番号：" & identificationNo}))
    End Sub

End Class

Public Class PaymentDecisionBreakdownReportPrint
    Inherits ReportPrint

    Public Sub New()
        MyBase.New("支払決定内訳書")
    End Sub

End Class

Public Class MalpracticeDecisionReportPrint
    Inherits ReportPrint

    Public Sub New()
        MyBase.New("過誤決定通知書")
    End Sub

End Class

Public Class ReexaminationDecisionReportPrint
    Inherits ReportPrint

    Public Sub New()
        ' With a single trailer enum, Math.Min(row, 0) picks it for every trailer row, so all
        ' trailer records are laid out alike.
        MyBase.New("再審査決定通知書", GetType(ReexaminationDecisionDefinition.ReexaminationDecisionHeaders), GetType(ReexaminationDecisionDefinition.ReexaminationDecisionDetails), New Type() {GetType(ReexaminationDecisionDefinition.ReexaminationDecisionTrailers)})
    End Sub

End Class

Public Class CarePlanRegistListReportPrint
    Inherits ReportPrint

    Public Sub New()
        MyBase.New("介護予防ケアマネジメント対象者一覧", GetType(CarePlanRegistrationTarget.CarePlanTargetHeaders), GetType(CarePlanRegistrationTarget.CarePlanTargetDetails))
    End Sub

End Class

Public Class CarePlanTargetLedgerInfoReportPrint
    Inherits ReportPrint

    Public Sub New()
        MyBase.New("サービス提供終了確認者台帳情報")
    End Sub

End Class

Public Class ExaminationDecisionSOReportPrint
    Inherits ReportPrint

    Public Sub New()
        MyBase.New("審査決定通知書（総合事業）")
    End Sub

End Class

Public Class UnitageNotificationSOReportPrint
    Inherits ReportPrint

    Public Sub New()
        MyBase.New("単位数通知書（総合事業）", GetType(UnitageNotificationSODefinition.UnitageNotificationSOHeaders), GetType(UnitageNotificationSODefinition.UnitageNotificationSODetails))
    End Sub

End Class

Public Class ReturnEnumerationSOReportPrint
    Inherits ReportPrint

    Public Sub New()
        MyBase.New("返戻一覧表（総合事業）", GetType(ReturnEnumerationSODefinition.ReturnEnumerationSOHeaders), GetType(ReturnEnumerationSODefinition.ReturnEnumerationSODetails))
    End Sub

End Class

Public Class PaymentDecisionBreakdownSOReportPrint
    Inherits ReportPrint

    Public Sub New()
        MyBase.New("支払決定内訳書（総合事業）")
    End Sub

End Class

Public Class MalpracticeDecisionSOReportPrint
    Inherits ReportPrint

    Public Sub New()
        MyBase.New("過誤決定通知書（総合事業）")
    End Sub

End Class

Public Class ReexaminationDecisionSOReportPrint
    Inherits ReportPrint

    Public Sub New()
        MyBase.New("再審査決定通知書（総合事業）", GetType(ReexaminationDecisionSODefinition.ReexaminationDecisionSOHeaders), GetType(ReexaminationDecisionSODefinition.ReexaminationDecisionSODetails), New Type() {GetType(ReexaminationDecisionSODefinition.ReexaminationDecisionSOTrailers)})
    End Sub

End Class

Public Class DraftMakeItkDetailSPReportPrint
    Inherits ReportPrint

    Public Sub New()
        MyBase.New("原案作成委託料明細（介護予防支援）", GetType(DraftMakeItkDetailSPDefinition.DraftMakeItkDetailSPHeaders), GetType(DraftMakeItkDetailSPDefinition.DraftMakeItkDetailSPDetails), New Type() {GetType(DraftMakeItkDetailSPDefinition.DraftMakeItkDetailSPTrailers)})
    End Sub

End Class

Public Class DraftMakeItkDetailCMReportPrint
    Inherits ReportPrint

    Public Sub New()
        MyBase.New("原案作成委託料明細（ケアマネジメント）", GetType(DraftMakeItkDetailCMDefinition.DraftMakeItkDetailCMHeaders), GetType(DraftMakeItkDetailCMDefinition.DraftMakeItkDetailCMDetails), New Type() {GetType(DraftMakeItkDetailCMDefinition.DraftMakeItkDetailCMTrailers)})
    End Sub

End Class

Public Class DraftMakeItkPaymentDetailReportPrint
    Inherits ReportPrint

    Public Sub New()
        ' There are three trailer enums, and the index is capped at the last element. Trailer row
        ' 0 uses Trailers1, row 1 uses Trailers2, and rows 2, 3 and on all use Trailers3.
        MyBase.New("原案作成委託料支払明細", GetType(DraftMakeItkPaymentDetailDefinition.DraftMakeItkPaymentDetailHeaders), GetType(DraftMakeItkPaymentDetailDefinition.DraftMakeItkPaymentDetailDetails), New Type() {GetType(DraftMakeItkPaymentDetailDefinition.DraftMakeItkPaymentDetailTrailers1), GetType(DraftMakeItkPaymentDetailDefinition.DraftMakeItkPaymentDetailTrailers2), GetType(DraftMakeItkPaymentDetailDefinition.DraftMakeItkPaymentDetailTrailers3)})
    End Sub

End Class

Public Class DraftmakeItkNotPaymentListReportPrint
    Inherits ReportPrint

    Public Sub New()
        ' This kind has no trailer enums, yet any trailer rows the file has still print, each as
        ' one line of its columns from the fifth on.
        MyBase.New("原案作成委託料未支払一覧", GetType(DraftmakeItkNotPaymentListDefinition.DraftmakeItkNotPaymentListHeaders), GetType(DraftmakeItkNotPaymentListDefinition.DraftmakeItkNotPaymentListDetails))
    End Sub

End Class
