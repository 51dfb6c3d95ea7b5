Imports Business.CarePlan
Imports Business.CarePlan.TO
Imports Business.ControlMaster
Imports Business.Reexamination
Imports Business.Reexamination.TO

''' <summary>
''' What the examination outcome print screen asks of the business layer.
''' </summary>
Public Class ExaminationOutcomePrintController

    ''' <summary>
    ''' The codes and names of one code kind of the control master, as CodeName objects.
    ''' </summary>
    Public Function GetReceiveName(ByVal codeKind As String) As IList
        Return ControlMaster.GetInstance().GetCodeNames(codeKind)
    End Function

    Public Sub RegistUnitageNotificationHeader(ByVal header As UnitageNotificationHeader)
        ReexaminationManager.GetInstance().RegistUnitageNotificationHeader(header)
    End Sub

    Public Sub RegistUnitageNotificationDetail(ByVal details As IList)
        ReexaminationManager.GetInstance().RegistUnitageNotificationDetail(details)
    End Sub

    Public Sub RegistCarePlanTarget(ByVal info As CarePlanTargetAchievementInfo)
        CarePlanManager.GetInstance().RegistCarePlanTarget(info)
    End Sub

End Class
