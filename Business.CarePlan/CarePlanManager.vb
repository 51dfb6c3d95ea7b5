' Registers one care-plan target list inside a single transaction on its own connection. The login
' office number, the target month and the file name key every statement. Existing lines in
' T4ZCPL02 and the header in T4ZCPL01 are deleted first, then the header and one row per detail
' line are inserted and committed together. Execute binds its values in order to the ? marks and
' turns a database error into a logged DAOException. RegistCarePlanTarget rolls back on any
' failure and closes the connection on every path.
Imports System.Data.Common
Imports Business.CarePlan.TO
Imports Business.Ledger.MOffice
Imports DAO
Imports Util.Logger
Imports Util.Resource

''' <summary>
''' Registers care-plan target lists for the office that logged in. A file registered again
''' replaces its earlier header and lines (tables T4ZCPL01 and T4ZCPL02).
''' </summary>
Public Class CarePlanManager

    ''' <summary>
    ''' Created once for the process; the private constructor leaves GetInstance as the only way to
    ''' reach it.
    ''' </summary>
    Private Shared singleton As New CarePlanManager()

    Public Shared Function GetInstance() As CarePlanManager
        Return singleton
    End Function

    Private Sub New()
    End Sub

    Public Sub RegistCarePlanTarget(ByVal info As CarePlanTargetAchievementInfo)
        Dim conn As IDbConnection = ConnectionFactory.GetOpenConnection()
        ' Declared before Try so the handlers can tell whether BeginTransaction was reached.
        Dim tran As IDbTransaction = Nothing
        Try
            tran = conn.BeginTransaction()
            Dim officeNo As String = OfficeLedger.GetInstance().GetLoginOffice().GetOfficeNo()
            Dim header As CarePlanHeader = info.GetCarePlanHeader()
            ' Deleting every row of the key before inserting makes registration a replacement: a
            ' file first sent with 5 lines and sent again with 3 ends with exactly those 3 rows.
            Execute(tran, "DELETE FROM T4ZCPL02 WHERE DB_JGSFLD_BAN = ? AND DB_TSYFLD_YMM = ? AND DB_FILNAM_KNA = ?", officeNo, info.GetTargetYMM(), info.GetFileName())
            Execute(tran, "DELETE FROM T4ZCPL01 WHERE DB_JGSFLD_BAN = ? AND DB_TSYFLD_YMM = ? AND DB_FILNAM_KNA = ?", officeNo, info.GetTargetYMM(), info.GetFileName())
            Execute(tran, "INSERT INTO T4ZCPL01 (DB_JGSFLD_BAN, DB_TSYFLD_YMM, DB_FILNAM_KNA, DB_PFX_BAN, DB_JGS_BAN, DB_JGSNAM_KNJ, DB_MAK_YMD, DB_PAG_SUU, DB_NUMNAM_KNJ) VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?)",
                    officeNo, info.GetTargetYMM(), info.GetFileName(), header.GetPrefixNo(), header.GetOfficeNo(), header.GetOfficeName(), header.GetCreateYMD(), header.GetPage(), header.GetInsuranceAssociationName())
            For Each detail As CarePlanTargetAchievementDetail In info.GetCarePlanTargetAchievementDetails()
                Execute(tran, "INSERT INTO T4ZCPL02 (DB_JGSFLD_BAN, DB_TSYFLD_YMM, DB_FILNAM_KNA, DB_HKS_BAN, DB_HKSNAM_KNJ, DB_HHS_BAN, DB_HHSNAM_KNA, DB_SVSSYU_COD, DB_SVSJGS_BAN, DB_SVSSTA_YMM, DB_SVSEND_YMM) VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)",
                        officeNo, info.GetTargetYMM(), info.GetFileName(), detail.GetInsuranceNo(), detail.GetInsuranceName(), detail.GetInsuredNo(), detail.GetUserName(), detail.GetServiceKindCode(), detail.GetServiceOfficeNo(), detail.GetServiceStartYM(), detail.GetServiceEndYM())
            Next
            tran.Commit()
        Catch e As DAOException
            ' Execute has already logged this failure, so it is rethrown unchanged after the
            ' rollback.
            tran.Rollback()
            Throw
        Catch e As Exception
            ' tran is Nothing when the failure came from BeginTransaction itself.
            If tran IsNot Nothing Then tran.Rollback()
            LogUtil.WriteLog(e, info)
            Throw New Business.BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage(), e)
        Finally
            conn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' A failing statement is logged and rewrapped as DAOException with message EKD002.
    ''' </summary>
    Private Sub Execute(ByVal tran As IDbTransaction, ByVal sqlStr As String, ByVal ParamArray values As Object())
        Try
            Dim cmd As IDbCommand = tran.Connection.CreateCommand()
            cmd.CommandText = sqlStr
            cmd.Transaction = tran
            For Each value As Object In values
                DBUtil.AddParameter(cmd, value)
            Next
            ' A delete that matches no rows, as on a first registration, is no error.
            cmd.ExecuteNonQuery()
        Catch ex As DbException
            LogUtil.WriteLog(ex, sqlStr, Nothing)
            Throw New DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), ex)
        End Try
    End Sub

End Class
