' Carries one header record of a unit adjustment notice. It has fields for columns 2 to 11 of
' UnitageNotificationHeaders, plus a target year-month and a file name that are not report
' columns. Every field is a string that starts as "", so getters return "" rather than Nothing
' until set, and setters store their argument unchanged. UnitageNotificationDetail carries the
' same two extra fields.
Public Class UnitageNotificationHeader
    ''' <summary>
    ''' Style number and report kind are columns 2 and 3, which detail records also carry at the
    ''' same indices.
    ''' </summary>
    Private styleNo As String = ""
    Private reportKind As String = ""
    Private officeNo As String = ""
    Private officeName As String = ""
    Private examinationYM As String = ""
    Private createYMD As String = ""
    ''' <summary>
    ''' Kept as the text read from column 8; nothing here converts it to a number.
    ''' </summary>
    Private page As String = ""
    Private insuranceAssociationName As String = ""
    Private committeeName As String = ""
    Private informativeMatter As String = ""
    ''' <summary>
    ''' Not a report column; it changes only through SetTargetYM.
    ''' </summary>
    Private targetYM As String = ""
    Private fileName As String = ""

#Region "Getter"
    Public Function GetStyleNo() As String
        Return styleNo
    End Function

    Public Function GetReportKind() As String
        Return reportKind
    End Function

    Public Function GetOfficeNo() As String
        Return officeNo
    End Function

    Public Function GetOfficeName() As String
        Return officeName
    End Function

    Public Function GetExaminationYM() As String
        Return examinationYM
    End Function

    Public Function GetCreateYMD() As String
        Return createYMD
    End Function

    Public Function GetPage() As String
        Return page
    End Function

    Public Function GetInsuranceAssociationName() As String
        Return insuranceAssociationName
    End Function

    Public Function GetCommitteeName() As String
        Return committeeName
    End Function

    Public Function GetInformativeMatter() As String
        Return informativeMatter
    End Function

    Public Function GetTargetYM() As String
        Return targetYM
    End Function

    Public Function GetFileName() As String
        Return fileName
    End Function
#End Region

#Region "Setter"
    ''' <summary>
    ''' Setters do no validation. Passing Nothing replaces the "" default, and the matching getter
    ''' then returns Nothing.
    ''' </summary>
    Public Sub SetStyleNo(ByVal styleNo As String)
        Me.styleNo = styleNo
    End Sub

    Public Sub SetReportKind(ByVal reportKind As String)
        Me.reportKind = reportKind
    End Sub

    Public Sub SetOfficeNo(ByVal officeNo As String)
        Me.officeNo = officeNo
    End Sub

    Public Sub SetOfficeName(ByVal officeName As String)
        Me.officeName = officeName
    End Sub

    Public Sub SetExaminationYM(ByVal examinationYM As String)
        Me.examinationYM = examinationYM
    End Sub

    Public Sub SetCreateYMD(ByVal createYMD As String)
        Me.createYMD = createYMD
    End Sub

    Public Sub SetPage(ByVal page As String)
        Me.page = page
    End Sub

    Public Sub SetInsuranceAssociationName(ByVal insuranceAssociationName As String)
        Me.insuranceAssociationName = insuranceAssociationName
    End Sub

    Public Sub SetCommitteeName(ByVal committeeName As String)
        Me.committeeName = committeeName
    End Sub

    Public Sub SetInformativeMatter(ByVal informativeMatter As String)
        Me.informativeMatter = informativeMatter
    End Sub

    Public Sub SetTargetYM(ByVal targetYM As String)
        Me.targetYM = targetYM
    End Sub

    Public Sub SetFileName(ByVal fileName As String)
        Me.fileName = fileName
    End Sub
#End Region

End Class
