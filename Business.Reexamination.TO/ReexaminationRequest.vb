' Holds one reexamination request made against a unit adjustment notice detail and renders it as
' one CSV line. The caller sets the notice detail, style number, requested unitage, target item
' and reason. GetCSVData then reads these values, looks up an identification number from the style
' number and the detail's service year-month, stores the request date, and appends eleven fields
' in a fixed order. The detail must be set before GetCSVData runs, because its getters are called
' with no check for Nothing.
Imports Business.ControlMaster

Public Class ReexaminationRequest
    Private invoiceYmmSeqNo As Integer = 0
    Private notificationDetail As UnitageNotificationDetail
    Private requestUnitage As Integer = 0
    Private requestTargetItem As String = ""
    Private requestReason As String = ""
    Private reexaminationCSVData As String = ""
    ''' <summary>
    ''' Fixed at "1" with no setter; it is written as the third CSV field.
    ''' </summary>
    Private ReadOnly requesterCode As String = "1"
    Private requestYMD As String = ""
    Private styleNo As String = ""

#Region "Getter"
    Public Function GetInvoiceYmmSeqNo() As Integer
        Return invoiceYmmSeqNo
    End Function

    Public Function GetUnitageNotificationDetail() As UnitageNotificationDetail
        Return notificationDetail
    End Function

    Public Function GetRequestUnitage() As Integer
        Return requestUnitage
    End Function

    Public Function GetRequestTargetItem() As String
        Return requestTargetItem
    End Function

    Public Function GetRequestReason() As String
        Return requestReason
    End Function

    ''' <summary>
    ''' Field order is identification number, request date, requester code, office, insurance and
    ''' insured numbers, service year-month, service kind and item codes, requested unitage, then
    ''' target item joined with reason.
    ''' </summary>
    Public Function GetCSVData(ByVal claimMonth As String) As String
        Dim detail = GetUnitageNotificationDetail()
        Dim csv As New System.Text.StringBuilder
        Dim csvTarget As String = Util.CSVUtil.ToCSV(IdentificationNoMaster.GetInstance().GetIdentificationNoFromStyleNo(GetStyleNo(), detail.GetServiceYM()).GetNo())
        ' Appends "01" to claimMonth, so a six-character year-month becomes an eight-character
        ' date. This overwrites requestYMD, so GetRequestYMD afterwards returns the value from the
        ' most recent call.
        Me.SetRequestYMD(claimMonth & "01")

        csv.Append(csvTarget)
        csv.Append(Util.CSVUtil.ToCSV(GetRequestYMD()))
        csv.Append(Util.CSVUtil.ToCSV(GetRequesterCode()))
        csv.Append(Util.CSVUtil.ToCSV(detail.GetOfficeNo()))
        csv.Append(Util.CSVUtil.ToCSV(detail.GetInsuranceNo()))
        csv.Append(Util.CSVUtil.ToCSV(detail.GetInsuredNo()))
        csv.Append(Util.CSVUtil.ToCSV(detail.GetServiceYM()))
        csv.Append(Util.CSVUtil.ToCSV(detail.GetServiceKindCode()))
        csv.Append(Util.CSVUtil.ToCSV(detail.GetServiceItemCode()))
        ' Only the Integer unitage goes through ToCSVZero. The last field goes through ToEndCSV
        ' and joins target item and reason with no separator, so "A" and "B" give "AB".
        csv.Append(Util.CSVUtil.ToCSVZero(GetRequestUnitage()))
        csv.Append(Util.CSVUtil.ToEndCSV(GetRequestTargetItem() & GetRequestReason()))
        Return csv.ToString()
    End Function

    Public Function GetRequesterCode() As String
        Return requesterCode
    End Function

    Public Function GetRequestYMD() As String
        Return requestYMD
    End Function

    Public Function GetStyleNo() As String
        Return styleNo
    End Function
#End Region

#Region "Setter"
    Public Sub SetInvoiceYmmSeqNo(ByVal invoiceYmmSeqNo As Integer)
        Me.invoiceYmmSeqNo = invoiceYmmSeqNo
    End Sub

    Public Sub SetUnitageNotificationDetail(ByVal unitageNotificationDetail As UnitageNotificationDetail)
        Me.notificationDetail = unitageNotificationDetail
    End Sub

    Public Sub SetRequestUnitage(ByVal requestUnitage As Integer)
        Me.requestUnitage = requestUnitage
    End Sub

    Public Sub SetRequestTargetItem(ByVal requestTargetItem As String)
        Me.requestTargetItem = requestTargetItem
    End Sub

    Public Sub SetRequestReason(ByVal requestReason As String)
        Me.requestReason = requestReason
    End Sub

    Public Sub SetStyleNo(ByVal styleNo As String)
        Me.styleNo = styleNo
    End Sub

    Public Sub SetRequestYMD(ByVal requestYMD As String)
        Me.requestYMD = requestYMD
    End Sub
#End Region


End Class
