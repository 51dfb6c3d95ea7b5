' Persists and reads reexamination requests, each pairing the request's own fields with a subset
' of a unitage notification detail. Public methods only choose the SQL and build positional
' parameters, then hand off to the private Execute for writes or Find for reads. Find turns every
' row into a ReexaminationRequest through AssembleReexamination. The class has no instance fields,
' so the single object returned by GetInstance carries no per-call state between callers.
Imports Business.Reexamination.TO
Imports System.Data.OleDb
Imports Util.Logger
Imports Util.Resource
Imports DAO

''' <summary>
''' Data access for reexamination requests (table T4ZSSN01), keyed by office and request number.
''' Writes run on the caller's transaction and reads on a bare connection. Only OleDbException is
''' logged and rewrapped as DAOException with message EKD002.
''' </summary>
Public Class ReexaminationDAO
    Implements IReexaminationDAO

    ''' <summary>
    ''' Created once, when the class is first used; the private constructor keeps this the only
    ''' instance.
    ''' </summary>
    Private Shared singleton As ReexaminationDAO = New ReexaminationDAO()

    Public Shared Function GetInstance() As IReexaminationDAO
        Return singleton
    End Function

    Private Sub New()
    End Sub

    Public Sub InsertReexamination(ByRef tx As IDbTransaction, ByVal reexamination As ReexaminationRequest) Implements IReexaminationDAO.InsertReexamination
        ' The office, target month, GetInsuranceNo, GetInsuredNo, user name, service and unitage
        ' columns come from the nested detail, so it must be set or this line throws. The
        ' remaining columns come from the request itself.
        Dim detail As UnitageNotificationDetail = reexamination.GetUnitageNotificationDetail()
        ' OleDb binds ? placeholders by position, not by name, so these sixteen parameters must
        ' stay in the same order as the column list. GetInvoiceYmmSeqNo and GetRequestUnitage go
        ' in unconverted; every other value goes through DBUtil.ToStr.
        Execute(tx, "INSERT INTO T4ZSSN01 (DB_JGSFLD_BAN, DB_SKYSEQ_NO, DB_TSYFLD_YMM, DB_KKNJHOSKB_BAN, DB_HKS_BAN, DB_HHS_BAN, DB_HHSNAM_KNA, DB_SVSTKY_YMM, DB_SVSSYU_COD, DB_SVSKMK_COD, DB_KKT_TNI, DB_SKY_TNI, DB_SSNTNI_SUU, DB_SSNKMK_KNJ, DB_SSNJYU_KNJ, DB_SSN_YMD) VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)", reexamination,
            New OleDbParameter("DB_JGSFLD_BAN", DBUtil.ToStr(detail.GetOfficeNo())),
            New OleDbParameter("DB_SKYSEQ_NO", reexamination.GetInvoiceYmmSeqNo()),
            New OleDbParameter("DB_TSYFLD_YMM", DBUtil.ToStr(detail.GetTargetYM())),
            New OleDbParameter("DB_KKNJHOSKB_BAN", DBUtil.ToStr(reexamination.GetStyleNo())),
            New OleDbParameter("DB_HKS_BAN", DBUtil.ToStr(detail.GetInsuranceNo())),
            New OleDbParameter("DB_HHS_BAN", DBUtil.ToStr(detail.GetInsuredNo())),
            New OleDbParameter("DB_HHSNAM_KNA", DBUtil.ToStr(detail.GetUserName())),
            New OleDbParameter("DB_SVSTKY_YMM", DBUtil.ToStr(detail.GetServiceYM())),
            New OleDbParameter("DB_SVSSYU_COD", DBUtil.ToStr(detail.GetServiceKindCode())),
            New OleDbParameter("DB_SVSKMK_COD", DBUtil.ToStr(detail.GetServiceItemCode())),
            New OleDbParameter("DB_KKT_TNI", DBUtil.ToStr(detail.GetFixationUnitage())),
            New OleDbParameter("DB_SKY_TNI", DBUtil.ToStr(detail.GetClaimUnitage())),
            New OleDbParameter("DB_SSNTNI_SUU", reexamination.GetRequestUnitage()),
            New OleDbParameter("DB_SSNKMK_KNJ", DBUtil.ToStr(reexamination.GetRequestTargetItem())),
            New OleDbParameter("DB_SSNJYU_KNJ", DBUtil.ToStr(reexamination.GetRequestReason())),
            New OleDbParameter("DB_SSN_YMD", DBUtil.ToStr(reexamination.GetRequestYMD())))
    End Sub

    Public Sub DeleteReexamination(ByRef tx As IDbTransaction, ByVal reexamination As ReexaminationRequest) Implements IReexaminationDAO.DeleteReexamination
        ' For office "A" and GetInvoiceYmmSeqNo 3, only rows holding both values are removed. A
        ' request that matches no row deletes nothing and raises no error.
        Execute(tx, "DELETE FROM T4ZSSN01 WHERE DB_JGSFLD_BAN = ? AND DB_SKYSEQ_NO = ?", reexamination,
            New OleDbParameter("DB_JGSFLD_BAN", DBUtil.ToStr(reexamination.GetUnitageNotificationDetail().GetOfficeNo())),
            New OleDbParameter("DB_SKYSEQ_NO", reexamination.GetInvoiceYmmSeqNo()))
    End Sub

    Public Sub DeleteAllReexaminations(ByRef tx As IDbTransaction) Implements IReexaminationDAO.DeleteAllReexaminations
        ' Nothing fills the target argument, and the parameter array stays empty. Every row of the
        ' table is deleted inside the caller's transaction.
        Execute(tx, "DELETE FROM T4ZSSN01", Nothing)
    End Sub

    Public Function FindAllReexaminations(ByRef con As IDbConnection) As IList Implements IReexaminationDAO.FindAllReexaminations
        Return Find(con, "SELECT * FROM T4ZSSN01 ORDER BY DB_JGSFLD_BAN, DB_SKYSEQ_NO")
    End Function

    Public Function FindReexaminations(ByRef con As IDbConnection, ByVal officeNo As String) As IList Implements IReexaminationDAO.FindReexaminations
        ' officeNo is bound as given, without DBUtil.ToStr. Rows come back ordered by
        ' DB_SKYSEQ_NO.
        Return Find(con, "SELECT * FROM T4ZSSN01 WHERE DB_JGSFLD_BAN = ? ORDER BY DB_SKYSEQ_NO", New OleDbParameter("DB_JGSFLD_BAN", officeNo))
    End Function

    ''' <summary>
    ''' The command is enlisted in tx, because a command on a connection with a pending transaction
    ''' must carry that transaction. target is used only for the log entry. Exceptions other than
    ''' OleDbException leave this method unwrapped.
    ''' </summary>
    Private Sub Execute(ByVal tx As IDbTransaction, ByVal sqlStr As String, ByVal target As Object, ByVal ParamArray parameters As OleDbParameter())
        Try
            Dim cmd As IDbCommand = tx.Connection.CreateCommand()
            cmd.CommandText = sqlStr
            cmd.Transaction = tx
            For Each parameter As OleDbParameter In parameters
                cmd.Parameters.Add(parameter)
            Next
            cmd.ExecuteNonQuery()
        Catch ex As OleDbException
            LogUtil.WriteLog(ex, sqlStr, target)
            Throw New DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), ex)
        End Try
    End Sub

    ''' <summary>
    ''' The reader is closed by Using before the list is returned, so the list is fully built. A
    ''' query with no matches yields an empty list, not Nothing.
    ''' </summary>
    Private Function Find(ByVal con As IDbConnection, ByVal sqlStr As String, ByVal ParamArray parameters As OleDbParameter()) As IList
        Try
            Dim cmd As IDbCommand = con.CreateCommand()
            cmd.CommandText = sqlStr
            For Each parameter As OleDbParameter In parameters
                cmd.Parameters.Add(parameter)
            Next
            Dim ret As IList = New ArrayList()
            Using dataReader As IDataReader = cmd.ExecuteReader()
                While dataReader.Read()
                    ret.Add(AssembleReexamination(dataReader))
                End While
            End Using
            Return ret
        Catch ex As OleDbException
            LogUtil.WriteLog(ex, sqlStr, Nothing)
            Throw New DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), ex)
        End Try
    End Function

    ''' <summary>
    ''' Rebuilds only the ten detail properties stored in T4ZSSN01. Every other property of the
    ''' detail stays as a new UnitageNotificationDetail leaves it.
    ''' </summary>
    Private Function AssembleReexamination(ByVal dataReader As IDataReader) As ReexaminationRequest
        Dim detail As New UnitageNotificationDetail()
        detail.SetOfficeNo(DBUtil.ToStr(dataReader("DB_JGSFLD_BAN")))
        detail.SetTargetYM(DBUtil.ToStr(dataReader("DB_TSYFLD_YMM")))
        detail.SetInsuranceNo(DBUtil.ToStr(dataReader("DB_HKS_BAN")))
        detail.SetInsuredNo(DBUtil.ToStr(dataReader("DB_HHS_BAN")))
        detail.SetUserName(DBUtil.ToStr(dataReader("DB_HHSNAM_KNA")))
        detail.SetServiceYM(DBUtil.ToStr(dataReader("DB_SVSTKY_YMM")))
        detail.SetServiceKindCode(DBUtil.ToStr(dataReader("DB_SVSSYU_COD")))
        detail.SetServiceItemCode(DBUtil.ToStr(dataReader("DB_SVSKMK_COD")))
        detail.SetFixationUnitage(DBUtil.ToStr(dataReader("DB_KKT_TNI")))
        detail.SetClaimUnitage(DBUtil.ToStr(dataReader("DB_SKY_TNI")))
        Dim reexamination As New ReexaminationRequest()
        reexamination.SetUnitageNotificationDetail(detail)
        ' These two columns are converted with CInt rather than DBUtil.ToStr, so they must hold
        ' numeric values. A DBNull here makes CInt throw InvalidCastException, which Find does not
        ' catch.
        reexamination.SetInvoiceYmmSeqNo(CInt(dataReader("DB_SKYSEQ_NO")))
        reexamination.SetStyleNo(DBUtil.ToStr(dataReader("DB_KKNJHOSKB_BAN")))
        reexamination.SetRequestUnitage(CInt(dataReader("DB_SSNTNI_SUU")))
        reexamination.SetRequestTargetItem(DBUtil.ToStr(dataReader("DB_SSNKMK_KNJ")))
        reexamination.SetRequestReason(DBUtil.ToStr(dataReader("DB_SSNJYU_KNJ")))
        reexamination.SetRequestYMD(DBUtil.ToStr(dataReader("DB_SSN_YMD")))
        Return reexamination
    End Function

End Class
