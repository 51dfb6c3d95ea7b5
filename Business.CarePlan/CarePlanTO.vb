' Holders that carry one received care-plan target list to CarePlanManager.RegistCarePlanTarget,
' which reads them only through their getters. CarePlanTargetAchievementInfo holds the target
' month, the file name, one CarePlanHeader and the detail lines in the order they were added. Each
' header field becomes a T4ZCPL01 column and each detail field a T4ZCPL02 column. Text fields
' start as "" and the page as 0, so a value never set is stored as empty text or zero.
Namespace [TO]

    ''' <summary>
    ''' One received care-plan target list (832): the file's header and its target lines.
    ''' </summary>
    Public Class CarePlanTargetAchievementInfo

        ''' <summary>
        ''' With the login office number these two key the stored list, so registering the same
        ''' month and file name again replaces the earlier rows.
        ''' </summary>
        Private targetYMM As String = ""
        Private fileName As String = ""
        ''' <summary>
        ''' Nothing until SetCarePlanHeader is called; registration reads its getters, so without a
        ''' header it fails and surfaces as a BusinessException.
        ''' </summary>
        Private carePlanHeader As CarePlanHeader
        ''' <summary>
        ''' Fixed for the object's life; rows are inserted in the order they were added here.
        ''' </summary>
        Private ReadOnly details As New List(Of CarePlanTargetAchievementDetail)

        Public Function GetTargetYMM() As String
            Return targetYMM
        End Function

        Public Function GetFileName() As String
            Return fileName
        End Function

        Public Function GetCarePlanHeader() As CarePlanHeader
            Return carePlanHeader
        End Function

        ''' <summary>
        ''' Returns the list itself, so changes made through it reach the rows that will be
        ''' registered.
        ''' </summary>
        Public Function GetCarePlanTargetAchievementDetails() As IList(Of CarePlanTargetAchievementDetail)
            Return details
        End Function

        Public Sub SetTargetYMM(ByVal targetYMM As String)
            Me.targetYMM = targetYMM
        End Sub

        Public Sub SetFileName(ByVal fileName As String)
            Me.fileName = fileName
        End Sub

        Public Sub SetCarePlanHeader(ByVal carePlanHeader As CarePlanHeader)
            Me.carePlanHeader = carePlanHeader
        End Sub

        ''' <summary>
        ''' Nothing here rejects a duplicate; each entry becomes one T4ZCPL02 row at registration.
        ''' </summary>
        Public Sub AddCarePlanTargetAchievementDetails(ByVal detail As CarePlanTargetAchievementDetail)
            details.Add(detail)
        End Sub

    End Class

    ''' <summary>
    ''' The file's header record. Its office number is the one printed in the file and is stored in
    ''' DB_JGS_BAN, apart from the login office number that keys the row.
    ''' </summary>
    Public Class CarePlanHeader

        Private prefixNo As String = ""
        Private officeNo As String = ""
        Private officeName As String = ""
        ''' <summary>
        ''' Kept as text exactly as given; nothing here checks that it is a date.
        ''' </summary>
        Private createYMD As String = ""
        ''' <summary>
        ''' The only numeric field; it is written to DB_PAG_SUU as an Integer.
        ''' </summary>
        Private page As Integer = 0
        Private insuranceAssociationName As String = ""

        Public Function GetPrefixNo() As String
            Return prefixNo
        End Function

        Public Function GetOfficeNo() As String
            Return officeNo
        End Function

        Public Function GetOfficeName() As String
            Return officeName
        End Function

        Public Function GetCreateYMD() As String
            Return createYMD
        End Function

        Public Function GetPage() As Integer
            Return page
        End Function

        Public Function GetInsuranceAssociationName() As String
            Return insuranceAssociationName
        End Function

        Public Sub SetPrefixNo(ByVal prefixNo As String)
            Me.prefixNo = prefixNo
        End Sub

        Public Sub SetOfficeNo(ByVal officeNo As String)
            Me.officeNo = officeNo
        End Sub

        Public Sub SetOfficeName(ByVal officeName As String)
            Me.officeName = officeName
        End Sub

        Public Sub SetCreateYMD(ByVal createYMD As String)
            Me.createYMD = createYMD
        End Sub

        Public Sub SetPage(ByVal page As Integer)
            Me.page = page
        End Sub

        Public Sub SetInsuranceAssociationName(ByVal insuranceAssociationName As String)
            Me.insuranceAssociationName = insuranceAssociationName
        End Sub

    End Class

    ''' <summary>
    ''' One target line of the file; each instance becomes one T4ZCPL02 row under the same key as
    ''' its header.
    ''' </summary>
    Public Class CarePlanTargetAchievementDetail

        Private insuranceNo As String = ""
        Private insuranceName As String = ""
        Private insuredNo As String = ""
        Private userName As String = ""
        Private serviceKindCode As String = ""
        Private serviceOfficeNo As String = ""
        ''' <summary>
        ''' Start and end months are kept as text, and nothing here checks that the start comes
        ''' first.
        ''' </summary>
        Private serviceStartYM As String = ""
        Private serviceEndYM As String = ""

        Public Function GetInsuranceNo() As String
            Return insuranceNo
        End Function

        Public Function GetInsuranceName() As String
            Return insuranceName
        End Function

        Public Function GetInsuredNo() As String
            Return insuredNo
        End Function

        Public Function GetUserName() As String
            Return userName
        End Function

        Public Function GetServiceKindCode() As String
            Return serviceKindCode
        End Function

        Public Function GetServiceOfficeNo() As String
            Return serviceOfficeNo
        End Function

        Public Function GetServiceStartYM() As String
            Return serviceStartYM
        End Function

        Public Function GetServiceEndYM() As String
            Return serviceEndYM
        End Function

        Public Sub SetInsuranceNo(ByVal insuranceNo As String)
            Me.insuranceNo = insuranceNo
        End Sub

        Public Sub SetInsuranceName(ByVal insuranceName As String)
            Me.insuranceName = insuranceName
        End Sub

        Public Sub SetInsuredNo(ByVal insuredNo As String)
            Me.insuredNo = insuredNo
        End Sub

        Public Sub SetUserName(ByVal userName As String)
            Me.userName = userName
        End Sub

        Public Sub SetServiceKindCode(ByVal serviceKindCode As String)
            Me.serviceKindCode = serviceKindCode
        End Sub

        Public Sub SetServiceOfficeNo(ByVal serviceOfficeNo As String)
            Me.serviceOfficeNo = serviceOfficeNo
        End Sub

        Public Sub SetServiceStartYM(ByVal serviceStartYM As String)
            Me.serviceStartYM = serviceStartYM
        End Sub

        Public Sub SetServiceEndYM(ByVal serviceEndYM As String)
            Me.serviceEndYM = serviceEndYM
        End Sub

    End Class

End Namespace
