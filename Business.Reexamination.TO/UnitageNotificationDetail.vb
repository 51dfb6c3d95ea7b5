' Carries one detail record of a unit adjustment notice as strings, plus values that are not
' detail columns: office number, target year-month, file name, examination year-month, and fixed
' and claim unitage. Each field starts as "", so a getter returns "" rather than Nothing until its
' setter runs. Every setter stores its argument unchanged. ReexaminationRequest reads the office,
' insurance and insured numbers, service year-month, and service kind and item codes from this
' object to build its CSV line.
Public Class UnitageNotificationDetail
    Private styleNo As String = ""
    Private reportKind As String = ""
    Private insuranceNo As String = ""
    Private insuredNo As String = ""
    Private userName As String = ""
    ''' <summary>
    ''' ReexaminationRequest.GetCSVData uses this value twice: as a CSV field and, together with the
    ''' style number, as the key for the identification number lookup.
    ''' </summary>
    Private serviceYM As String = ""
    Private serviceKindCode As String = ""
    Private serviceItemCode As String = ""
    ''' <summary>
    ''' Unitage is held as text like every other field; the default "" is not a number, so code that
    ''' converts it must allow for an unset value.
    ''' </summary>
    Private fluctuationUnitage As String = ""
    Private assessmentReason As String = ""
    Private substance1 As String = ""
    Private substance2 As String = ""
    ''' <summary>
    ''' The detail column layout has no office number column, while the notice header holds one at
    ''' column 4. This value becomes the fourth field of the reexamination CSV line.
    ''' </summary>
    Private officeNo As String = ""
    Private targetYM As String = ""
    Private fileName As String = ""
    Private examinationYM As String = ""
    ''' <summary>
    ''' Neither of these two unitage values has a column in UnitageNotificationDetails, which
    ''' carries only the fluctuation unitage, at 10.
    ''' </summary>
    Private fixationUnitage As String = ""
    Private claimUnitage As String = ""

#Region "Getter"
    Public Function GetStyleNo() As String
        Return styleNo
    End Function

    Public Function GetReportKind() As String
        Return reportKind
    End Function

    Public Function GetInsuranceNo() As String
        Return insuranceNo
    End Function

    Public Function GetInsuredNo() As String
        Return insuredNo
    End Function

    Public Function GetUserName() As String
        Return userName
    End Function

    Public Function GetServiceYM() As String
        Return serviceYM
    End Function

    Public Function GetServiceKindCode() As String
        Return serviceKindCode
    End Function

    Public Function GetServiceItemCode() As String
        Return serviceItemCode
    End Function

    Public Function GetFluctuationUnitage() As String
        Return fluctuationUnitage
    End Function

    Public Function GetAssessmentReason() As String
        Return assessmentReason
    End Function

    Public Function GetSubstance1() As String
        Return substance1
    End Function

    Public Function GetSubstance2() As String
        Return substance2
    End Function

    Public Function GetOfficeNo() As String
        Return officeNo
    End Function

    Public Function GetTargetYM() As String
        Return targetYM
    End Function

    Public Function GetExaminationYM() As String
        Return examinationYM
    End Function

    Public Function GetFileName() As String
        Return fileName
    End Function

    Public Function GetClaimUnitage() As String
        Return claimUnitage
    End Function

    Public Function GetFixationUnitage() As String
        Return fixationUnitage
    End Function
#End Region

#Region "Setter"
    ''' <summary>
    ''' Passing Nothing to a setter replaces the "" default, and the matching getter then returns
    ''' Nothing.
    ''' </summary>
    Public Sub SetStyleNo(ByVal styleNo As String)
        Me.styleNo = styleNo
    End Sub

    Public Sub SetReportKind(ByVal reportKind As String)
        Me.reportKind = reportKind
    End Sub

    Public Sub SetInsuranceNo(ByVal insuranceNo As String)
        Me.insuranceNo = insuranceNo
    End Sub

    Public Sub SetInsuredNo(ByVal insuredNo As String)
        Me.insuredNo = insuredNo
    End Sub

    Public Sub SetUserName(ByVal userName As String)
        Me.userName = userName
    End Sub

    Public Sub SetServiceYM(ByVal serviceYM As String)
        Me.serviceYM = serviceYM
    End Sub

    Public Sub SetServiceKindCode(ByVal serviceKindCode As String)
        Me.serviceKindCode = serviceKindCode
    End Sub

    Public Sub SetServiceItemCode(ByVal serviceItemCode As String)
        Me.serviceItemCode = serviceItemCode
    End Sub

    Public Sub SetFluctuationUnitage(ByVal fluctuationUnitage As String)
        Me.fluctuationUnitage = fluctuationUnitage
    End Sub

    Public Sub SetAssessmentReason(ByVal assessmentReason As String)
        Me.assessmentReason = assessmentReason
    End Sub

    Public Sub SetSubstance1(ByVal substance1 As String)
        Me.substance1 = substance1
    End Sub

    Public Sub SetSubstance2(ByVal substance2 As String)
        Me.substance2 = substance2
    End Sub

    Public Sub SetOfficeNo(ByVal officeNo As String)
        Me.officeNo = officeNo
    End Sub

    Public Sub SetTargetYM(ByVal targetYM As String)
        Me.targetYM = targetYM
    End Sub

    Public Sub SetFileName(ByVal fileName As String)
        Me.fileName = fileName
    End Sub

    Public Sub SetExaminationYM(ByVal examinationYM As String)
        Me.examinationYM = examinationYM
    End Sub

    Public Sub SetFixationUnitage(ByVal fixationUnitage As String)
        Me.fixationUnitage = fixationUnitage
    End Sub

    Public Sub SetClaimUnitage(ByVal claimUnitage As String)
        Me.claimUnitage = claimUnitage
    End Sub
#End Region

End Class
