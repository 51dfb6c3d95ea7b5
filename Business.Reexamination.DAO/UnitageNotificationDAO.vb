' Stores and reads unitage notification headers in T4ZGN01 and their detail lines in T4ZGN02,
' keyed by office number, target month and file name. Every public method follows one path: a
' Create...Sql helper supplies the SQL, a command is created on the transaction's or connection's
' own connection, and a Set...Parameters helper adds positional parameters. The command is then
' executed. For reads, each row is mapped into an ArrayList through
' AssembleUnitageNotificationHeader or AssembleUnitageNotificationDetail. Only OleDbException is
' caught; it is logged with the SQL and rethrown as DAOException with message EKD002 and the
' original as inner exception. GetInstance hands out one shared instance, which has no instance
' fields.
Imports Business.Reexamination.TO
Imports System.Data.OleDb
Imports System.Text
Imports Util.Logger
Imports Util.Resource
Imports DAO

Public Class UnitageNotificationDAO
    Implements IUnitageNotificationDAO

    ''' <summary>
    ''' Built once, when the type is first used; the private constructor prevents any other
    ''' instance.
    ''' </summary>
    Private Shared singleton As UnitageNotificationDAO = New UnitageNotificationDAO()

    Public Shared Function GetInstance() As IUnitageNotificationDAO
        Return singleton
    End Function

    Private Sub New()
    End Sub

    ''' <summary>
    ''' Inserts one header row inside the caller's transaction. The command is enlisted because a
    ''' command on a connection with a pending transaction must carry that transaction.
    ''' </summary>
    Public Sub InsertUnitageNotificationHeader(ByRef tx As System.Data.IDbTransaction, ByVal unitageNotification As [TO].UnitageNotificationHeader) Implements IUnitageNotificationDAO.InsertUnitageNotificationHeader
        Dim sqlStr As String = CreateInsertUnitageNotificationHeaderSql()
        Try
            Dim cmd As System.Data.IDbCommand
            cmd = tx.Connection.CreateCommand()
            cmd.CommandText = sqlStr
            cmd.Transaction = tx
            SetInsertUnitageNotificationHeaderParameters(cmd, unitageNotification)
            cmd.ExecuteNonQuery()
        Catch ex As System.Data.OleDb.OleDbException
            ' The header object is logged alongside the SQL so the failing row can be identified.
            ' Only then is the exception rewrapped.
            LogUtil.WriteLog(ex, sqlStr, unitageNotification)
            Throw New DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), ex)
        End Try
    End Sub

    ''' <summary>
    ''' This statement touches T4ZGN01 only. Detail rows with the same three keys in T4ZGN02 are
    ''' removed by the separate DeleteUnitageNotificationDetails call.
    ''' </summary>
    Public Sub DeleteUnitageNotificationHeader(ByRef tx As System.Data.IDbTransaction, ByVal unitageNotification As [TO].UnitageNotificationHeader) Implements IUnitageNotificationDAO.DeleteUnitageNotificationHeader
        Dim sqlStr As String = CreateDeleteUnitageNotificationHeaderSql()
        Try
            Dim cmd As System.Data.IDbCommand
            cmd = tx.Connection.CreateCommand()
            cmd.CommandText = sqlStr
            cmd.Transaction = tx
            SetDeleteUnitageNotificationHeaderParameters(cmd, unitageNotification)
            cmd.ExecuteNonQuery()
        Catch ex As System.Data.OleDb.OleDbException
            LogUtil.WriteLog(ex, sqlStr, unitageNotification)
            Throw New DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), ex)
        End Try
    End Sub

    ''' <summary>
    ''' Inserts one detail row. All seventeen values, including the unitages, are bound as whatever
    ''' DBUtil.ToStr returns.
    ''' </summary>
    Public Sub InsertUnitageNotificationDetail(ByRef tx As System.Data.IDbTransaction, ByVal unitageNotification As [TO].UnitageNotificationDetail) Implements IUnitageNotificationDAO.InsertUnitageNotificationDetail
        Dim sqlStr As String = CreateInsertUnitageNotificationDetailSql()
        Try
            Dim cmd As System.Data.IDbCommand
            cmd = tx.Connection.CreateCommand()
            cmd.CommandText = sqlStr
            cmd.Transaction = tx
            SetInsertUnitageNotificationDetailParameters(cmd, unitageNotification)
            cmd.ExecuteNonQuery()
        Catch ex As System.Data.OleDb.OleDbException
            LogUtil.WriteLog(ex, sqlStr, unitageNotification)
            Throw New DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), ex)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes every detail row that shares the first element's office number, target month and
    ''' file name, so one call clears all of a file's details whatever the list length. The list
    ''' must hold at least one element. Indexing an empty list fails before any SQL runs, and that
    ''' exception is not an OleDbException, so it is neither logged nor wrapped.
    ''' </summary>
    Public Sub DeleteUnitageNotificationDetails(ByRef tx As System.Data.IDbTransaction, ByVal unitageNotification As IList) Implements IUnitageNotificationDAO.DeleteUnitageNotificationDetails
        Dim sqlStr As String = CreateDeleteUnitageNotificationDetailsSql()
        Try
            Dim cmd As System.Data.IDbCommand
            cmd = tx.Connection.CreateCommand()
            cmd.CommandText = sqlStr
            cmd.Transaction = tx
            ' CType throws InvalidCastException if the first element is not a
            ' UnitageNotificationDetail.
            SetDeleteUnitageNotificationDetailsParameters(cmd, CType(unitageNotification(0), UnitageNotificationDetail))
            cmd.ExecuteNonQuery()
        Catch ex As System.Data.OleDb.OleDbException
            ' The whole list, not just its first element, is handed to the log as the target.
            LogUtil.WriteLog(ex, sqlStr, unitageNotification)
            Throw New DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), ex)
        End Try
    End Sub

    ''' <summary>
    ''' Returns every header for one office, ordered by DB_EXA_YMM descending and then by
    ''' DB_JGS_BAN. An office with no rows yields an empty list.
    ''' </summary>
    Public Function FindUnitageNotificationHeaders(ByRef con As IDbConnection, ByVal officeNo As String) As IList Implements IUnitageNotificationDAO.FindUnitageNotificationHeaders
        Dim sqlStr As String = CreateFindUnitageNotificationHeadersSql()
        Try
            Dim cmd As IDbCommand = con.CreateCommand()
            cmd.CommandText = sqlStr
            cmd.Connection = con
            ' The helper names its parameter DB_JGS_BAN while the placeholder compares
            ' DB_JGSFLD_BAN. OleDb matches by position, so the value still fills the first ?.
            SetFindUnitageNotificationHeadersParameters(cmd, officeNo)

            Dim ret As IList = New ArrayList()
            Using dataReader As IDataReader = cmd.ExecuteReader()
                While dataReader.Read()
                    ret.Add(AssembleUnitageNotificationHeader(dataReader))
                End While
            End Using
            Return ret
        Catch ex As OleDbException
            LogUtil.WriteLog(ex, sqlStr, Nothing)
            Throw New DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), ex)
        End Try
    End Function

    ''' <summary>
    ''' Narrows the header lookup to one DB_EXA_YMM value. This SQL has no ORDER BY, so rows arrive
    ''' in whatever order the provider returns them.
    ''' </summary>
    Public Function FindUnitageNotificationHeaders(ByRef con As IDbConnection, ByVal officeNo As String, ByVal examinationYM As String) As IList Implements IUnitageNotificationDAO.FindUnitageNotificationHeaders
        Dim sqlStr As String = CreateFindUnitageNotificationHeadersByExaminationYMSql()
        Try
            Dim cmd As IDbCommand = con.CreateCommand()
            cmd.CommandText = sqlStr
            cmd.Connection = con
            ' Position 1 binds officeNo to the DB_JGSFLD_BAN test and position 2 binds
            ' examinationYM to the DB_EXA_YMM test, matching the placeholder order.
            SetFindUnitageNotificationHeadersParameters(cmd, officeNo, examinationYM)

            Dim ret As IList = New ArrayList()
            Using dataReader As IDataReader = cmd.ExecuteReader()
                While dataReader.Read()
                    ret.Add(AssembleUnitageNotificationHeader(dataReader))
                End While
            End Using
            Return ret
        Catch ex As OleDbException
            LogUtil.WriteLog(ex, sqlStr, Nothing)
            Throw New DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns the detail lines of one office and target month across all file names. Only rows
    ''' whose DB_JYU_KNJ is one of the five listed letters are returned, ordered by service month,
    ''' insured number, service kind and service item.
    ''' </summary>
    Public Function FindUnitageNotificationDetails(ByRef con As IDbConnection, ByVal officeNo As String, ByVal targetMonth As String) As System.Collections.IList Implements IUnitageNotificationDAO.FindUnitageNotificationDetails
        Dim sqlStr As String = CreateFindUnitageNotificationDetailsSql()
        Try
            Dim cmd As IDbCommand = con.CreateCommand()
            cmd.CommandText = sqlStr
            cmd.Connection = con
            SetUnitageNotificationDetailsParameters(cmd, officeNo, targetMonth)

            Dim ret As IList = New ArrayList()
            Using dataReader As IDataReader = cmd.ExecuteReader()
                While dataReader.Read()
                    ret.Add(AssembleUnitageNotificationDetail(dataReader))
                End While
            End Using
            Return ret
        Catch ex As OleDbException
            LogUtil.WriteLog(ex, sqlStr, Nothing)
            Throw New DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), ex)
        End Try
    End Function

    ''' <summary>
    ''' Adds two filters to the three-argument overload: DB_FILNAM_KNA must equal fileName, and
    ''' DB_SVSTKY_YMM must be greater than the fixed '201503'.
    ''' </summary>
    Public Function FindUnitageNotificationDetails(ByRef con As IDbConnection, ByVal officeNo As String, ByVal targetMonth As String, ByVal fileName As String) As System.Collections.IList Implements IUnitageNotificationDAO.FindUnitageNotificationDetails
        Dim sqlStr As String = CreateFindUnitageNotificationDetailsByHeaderSql()
        Try
            Dim cmd As IDbCommand = con.CreateCommand()
            cmd.CommandText = sqlStr
            cmd.Connection = con
            SetUnitageNotificationDetailsParameters(cmd, officeNo, targetMonth, fileName)

            Dim ret As IList = New ArrayList()
            Using dataReader As IDataReader = cmd.ExecuteReader()
                While dataReader.Read()
                    ret.Add(AssembleUnitageNotificationDetail(dataReader))
                End While
            End Using
            Return ret
        Catch ex As OleDbException
            LogUtil.WriteLog(ex, sqlStr, Nothing)
            Throw New DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), ex)
        End Try
    End Function

    ''' <summary>
    ''' The column list and the ? count must stay equal.
    ''' SetInsertUnitageNotificationHeaderParameters must add its values in this same column order.
    ''' </summary>
    Private Function CreateInsertUnitageNotificationHeaderSql() As String
        Dim stb As StringBuilder = New StringBuilder()
        stb.Append("INSERT INTO T4ZGN01 (")
        stb.Append("     DB_JGSFLD_BAN, ")
        stb.Append("     DB_TSYFLD_YMM, ")
        stb.Append("     DB_FILNAM_KNA, ")
        stb.Append("     DB_KKNJHOSKB_BAN, ")
        stb.Append("     DB_TYHRECSYB_COD, ")
        stb.Append("     DB_JGS_BAN, ")
        stb.Append("     DB_JGSNAM_KNJ, ")
        stb.Append("     DB_EXA_YMM, ")
        stb.Append("     DB_MAK_YMD, ")
        stb.Append("     DB_PAG_SUU, ")
        stb.Append("     DB_NUMNAM_KNJ, ")
        stb.Append("     DB_RNRJIK_KNJ) ")
        ' Twelve placeholders, one per column listed above; the extra space inside the list makes
        ' no difference to the SQL.
        stb.Append("VALUES (?, ? , ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)")
        Return stb.ToString()
    End Function

    ''' <summary>
    ''' The three key tests here line up with the three parameters that
    ''' SetDeleteUnitageNotificationHeaderParameters adds, in the same order.
    ''' </summary>
    Private Function CreateDeleteUnitageNotificationHeaderSql() As String
        Dim stb As StringBuilder = New StringBuilder()
        stb.Append("DELETE FROM T4ZGN01 ")
        stb.Append("WHERE ")
        stb.Append("    DB_JGSFLD_BAN = ? ")
        stb.Append("    AND DB_TSYFLD_YMM = ? ")
        stb.Append("    AND DB_FILNAM_KNA = ? ")
        Return stb.ToString()
    End Function

    ''' <summary>
    ''' The seventeen columns are listed in exactly the order in which
    ''' SetInsertUnitageNotificationDetailParameters adds its values.
    ''' </summary>
    Private Function CreateInsertUnitageNotificationDetailSql() As String
        Dim stb As StringBuilder = New StringBuilder()
        stb.Append("INSERT INTO T4ZGN02 (")
        stb.Append("     DB_JGSFLD_BAN, ")
        stb.Append("     DB_TSYFLD_YMM, ")
        stb.Append("     DB_FILNAM_KNA, ")
        stb.Append("     DB_KKNJHOSKB_BAN, ")
        stb.Append("     DB_TYHRECSYB_COD, ")
        stb.Append("     DB_HKS_BAN, ")
        stb.Append("     DB_HHS_BAN, ")
        stb.Append("     DB_HHSNAM_KNA, ")
        stb.Append("     DB_SVSTKY_YMM, ")
        stb.Append("     DB_SVSSYU_COD, ")
        stb.Append("     DB_SVSKMK_COD, ")
        stb.Append("     DB_ZGNTEN_SUU, ")
        stb.Append("     DB_JYU_KNJ, ")
        stb.Append("     DB_NIY1XX_KNJ, ")
        stb.Append("     DB_NIY2XX_KNJ, ")
        stb.Append("     DB_KKT_TNI, ")
        stb.Append("     DB_SKY_TNI) ")
        stb.Append("VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)")
        Return stb.ToString()
    End Function

    ''' <summary>
    ''' Uses the same keys as the header delete but runs against T4ZGN02, so one execution can
    ''' remove many detail rows.
    ''' </summary>
    Private Function CreateDeleteUnitageNotificationDetailsSql() As String
        Dim stb As StringBuilder = New StringBuilder()
        stb.Append("DELETE FROM T4ZGN02 ")
        stb.Append("WHERE ")
        stb.Append("    DB_JGSFLD_BAN = ? ")
        stb.Append("    AND DB_TSYFLD_YMM = ? ")
        stb.Append("    AND DB_FILNAM_KNA = ? ")
        Return stb.ToString()
    End Function

    ''' <summary>
    ''' Among headers with the same DB_EXA_YMM, DB_JGS_BAN decides the order.
    ''' </summary>
    Private Function CreateFindUnitageNotificationHeadersSql() As String
        Dim stb As StringBuilder = New StringBuilder()
        stb.Append("SELECT * FROM T4ZGN01 ")
        stb.Append("WHERE DB_JGSFLD_BAN = ? ")
        stb.Append("ORDER BY DB_EXA_YMM DESC, DB_JGS_BAN")
        Return stb.ToString()
    End Function

    Private Function CreateFindUnitageNotificationHeadersByExaminationYMSql() As String
        Dim stb As StringBuilder = New StringBuilder()
        stb.Append("SELECT * FROM T4ZGN01 ")
        stb.Append("WHERE DB_JGSFLD_BAN = ? ")
        stb.Append("  AND DB_EXA_YMM = ? ")
        Return stb.ToString()
    End Function

    Private Function CreateFindUnitageNotificationDetailsSql() As String
        Dim stb As StringBuilder = New StringBuilder()
        stb.Append("SELECT * FROM T4ZGN02 ")
        stb.Append("WHERE ")
        stb.Append("    DB_JGSFLD_BAN = ? ")
        stb.Append("    AND DB_TSYFLD_YMM = ? ")
        ' A row qualifies only if DB_JGSFLD_BAN matches, DB_TSYFLD_YMM matches and DB_JYU_KNJ
        ' equals one of these five literals. Any other DB_JYU_KNJ value, including NULL, excludes
        ' the row.
        stb.Append("    AND DB_JYU_KNJ IN ('C', 'D', 'E', 'F', 'G') ")
        stb.Append("ORDER BY DB_SVSTKY_YMM, DB_HHS_BAN, DB_SVSSYU_COD, DB_SVSKMK_COD")
        Return stb.ToString()
    End Function

    Private Function CreateFindUnitageNotificationDetailsByHeaderSql() As String
        Dim stb As StringBuilder = New StringBuilder()
        stb.Append("SELECT * FROM T4ZGN02 ")
        stb.Append("WHERE ")
        stb.Append("    DB_JGSFLD_BAN = ? ")
        stb.Append("    AND DB_TSYFLD_YMM = ? ")
        stb.Append("    AND DB_FILNAM_KNA = ? ")
        stb.Append("    AND DB_JYU_KNJ IN ('C', 'D', 'E', 'F', 'G') ")
        ' The test is strictly greater, so rows equal to '201503' are excluded. The cutoff is
        ' written into the SQL rather than bound as a parameter, which is why the overload needs
        ' only three values.
        stb.Append("    AND DB_SVSTKY_YMM > '201503' ")
        stb.Append("ORDER BY DB_SVSTKY_YMM, DB_HHS_BAN, DB_SVSSYU_COD, DB_SVSKMK_COD")
        Return stb.ToString()
    End Function

    Private Sub SetInsertUnitageNotificationHeaderParameters(ByRef command As IDbCommand, ByVal unitageNotification As [TO].UnitageNotificationHeader)
        ' Clearing first guarantees the bound list is exactly these twelve values in placeholder
        ' order, even if the command already carried parameters.
        command.Parameters.Clear()
        command.Parameters.Add(New OleDbParameter("DB_JGSFLD_BAN", DBUtil.ToStr(unitageNotification.GetOfficeNo())))
        command.Parameters.Add(New OleDbParameter("DB_TSYFLD_YMM", DBUtil.ToStr(unitageNotification.GetTargetYM())))
        command.Parameters.Add(New OleDbParameter("DB_FILNAM_KNA", DBUtil.ToStr(unitageNotification.GetFileName())))
        command.Parameters.Add(New OleDbParameter("DB_KKNJHOSKB_BAN", DBUtil.ToStr(unitageNotification.GetStyleNo())))
        command.Parameters.Add(New OleDbParameter("DB_TYHRECSYB_COD", DBUtil.ToStr(unitageNotification.GetReportKind())))
        ' Both DB_JGSFLD_BAN and DB_JGS_BAN are filled from GetOfficeNo, so rows inserted here
        ' always hold the same value in the two columns.
        command.Parameters.Add(New OleDbParameter("DB_JGS_BAN", DBUtil.ToStr(unitageNotification.GetOfficeNo())))
        command.Parameters.Add(New OleDbParameter("DB_JGSNAM_KNJ", DBUtil.ToStr(unitageNotification.GetOfficeName())))
        command.Parameters.Add(New OleDbParameter("DB_EXA_YMM", DBUtil.ToStr(unitageNotification.GetExaminationYM())))
        command.Parameters.Add(New OleDbParameter("DB_MAK_YMD", DBUtil.ToStr(unitageNotification.GetCreateYMD())))
        command.Parameters.Add(New OleDbParameter("DB_PAG_SUU", DBUtil.ToStr(unitageNotification.GetPage())))
        command.Parameters.Add(New OleDbParameter("DB_NUMNAM_KNJ", DBUtil.ToStr(unitageNotification.GetInsuranceAssociationName())))
        command.Parameters.Add(New OleDbParameter("DB_RNRJIK_KNJ", DBUtil.ToStr(unitageNotification.GetInformativeMatter())))
    End Sub

    Private Sub SetDeleteUnitageNotificationHeaderParameters(ByRef command As IDbCommand, ByVal unitageNotification As [TO].UnitageNotificationHeader)
        command.Parameters.Clear()
        command.Parameters.Add(New OleDbParameter("DB_JGSFLD_BAN", DBUtil.ToStr(unitageNotification.GetOfficeNo())))
        command.Parameters.Add(New OleDbParameter("DB_TSYFLD_YMM", DBUtil.ToStr(unitageNotification.GetTargetYM())))
        command.Parameters.Add(New OleDbParameter("DB_FILNAM_KNA", DBUtil.ToStr(unitageNotification.GetFileName())))
    End Sub

    Private Sub SetInsertUnitageNotificationDetailParameters(ByRef command As IDbCommand, ByVal unitageNotification As [TO].UnitageNotificationDetail)
        ' Seventeen values, added in the column order of CreateInsertUnitageNotificationDetailSql.
        ' Inserting or moving one here without the same change there shifts every later value into
        ' the wrong column.
        command.Parameters.Clear()
        command.Parameters.Add(New OleDbParameter("DB_JGSFLD_BAN", DBUtil.ToStr(unitageNotification.GetOfficeNo())))
        command.Parameters.Add(New OleDbParameter("DB_TSYFLD_YMM", DBUtil.ToStr(unitageNotification.GetTargetYM())))
        command.Parameters.Add(New OleDbParameter("DB_FILNAM_KNA", DBUtil.ToStr(unitageNotification.GetFileName())))
        command.Parameters.Add(New OleDbParameter("DB_KKNJHOSKB_BAN", DBUtil.ToStr(unitageNotification.GetStyleNo())))
        command.Parameters.Add(New OleDbParameter("DB_TYHRECSYB_COD", DBUtil.ToStr(unitageNotification.GetReportKind())))
        command.Parameters.Add(New OleDbParameter("DB_HKS_BAN", DBUtil.ToStr(unitageNotification.GetInsuranceNo())))
        command.Parameters.Add(New OleDbParameter("DB_HHS_BAN", DBUtil.ToStr(unitageNotification.GetInsuredNo())))
        command.Parameters.Add(New OleDbParameter("DB_HHSNAM_KNA", DBUtil.ToStr(unitageNotification.GetUserName())))
        command.Parameters.Add(New OleDbParameter("DB_SVSTKY_YMM", DBUtil.ToStr(unitageNotification.GetServiceYM())))
        command.Parameters.Add(New OleDbParameter("DB_SVSSYU_COD", DBUtil.ToStr(unitageNotification.GetServiceKindCode())))
        command.Parameters.Add(New OleDbParameter("DB_SVSKMK_COD", DBUtil.ToStr(unitageNotification.GetServiceItemCode())))
        command.Parameters.Add(New OleDbParameter("DB_ZGNTEN_SUU", DBUtil.ToStr(unitageNotification.GetFluctuationUnitage())))
        command.Parameters.Add(New OleDbParameter("DB_JYU_KNJ", DBUtil.ToStr(unitageNotification.GetAssessmentReason())))
        command.Parameters.Add(New OleDbParameter("DB_NIY1XX_KNJ", DBUtil.ToStr(unitageNotification.GetSubstance1())))
        command.Parameters.Add(New OleDbParameter("DB_NIY2XX_KNJ", DBUtil.ToStr(unitageNotification.GetSubstance2())))
        command.Parameters.Add(New OleDbParameter("DB_KKT_TNI", DBUtil.ToStr(unitageNotification.GetFixationUnitage())))
        command.Parameters.Add(New OleDbParameter("DB_SKY_TNI", DBUtil.ToStr(unitageNotification.GetClaimUnitage())))
    End Sub

    Private Sub SetDeleteUnitageNotificationDetailsParameters(ByRef command As IDbCommand, ByVal unitageNotification As [TO].UnitageNotificationDetail)
        ' The keys come from a single detail; DeleteUnitageNotificationDetails passes the first
        ' list element.
        command.Parameters.Clear()
        command.Parameters.Add(New OleDbParameter("DB_JGSFLD_BAN", DBUtil.ToStr(unitageNotification.GetOfficeNo())))
        command.Parameters.Add(New OleDbParameter("DB_TSYFLD_YMM", DBUtil.ToStr(unitageNotification.GetTargetYM())))
        command.Parameters.Add(New OleDbParameter("DB_FILNAM_KNA", DBUtil.ToStr(unitageNotification.GetFileName())))
    End Sub

    ''' <summary>
    ''' Unlike the write helpers, the find helpers do not clear the collection; they rely on getting
    ''' a newly created command.
    ''' </summary>
    Private Sub SetFindUnitageNotificationHeadersParameters(ByRef command As IDbCommand, ByVal officeNo As String)
        command.Parameters.Add(New OleDbParameter("DB_JGS_BAN", officeNo))
    End Sub

    Private Sub SetFindUnitageNotificationHeadersParameters(ByRef command As IDbCommand, ByVal officeNo As String, ByVal examinationYM As String)
        command.Parameters.Add(New OleDbParameter("DB_JGS_BAN", officeNo))
        command.Parameters.Add(New OleDbParameter("DB_EXA_YMM", examinationYM))
    End Sub

    ''' <summary>
    ''' Parameter names are informational only. Position 1 fills the DB_JGSFLD_BAN test and position
    ''' 2 fills the DB_TSYFLD_YMM test in the detail query.
    ''' </summary>
    Private Sub SetUnitageNotificationDetailsParameters(ByRef command As IDbCommand, ByVal officeNo As String, ByVal targetMonth As String)
        command.Parameters.Add(New OleDbParameter("DB_JGS_BAN", officeNo))
        command.Parameters.Add(New OleDbParameter("DB_TSYFLD_YMM", targetMonth))
    End Sub

    ''' <summary>
    ''' The third value fills the DB_FILNAM_KNA placeholder, which comes before the fixed DB_JYU_KNJ
    ''' and DB_SVSTKY_YMM filters in the SQL.
    ''' </summary>
    Private Sub SetUnitageNotificationDetailsParameters(ByRef command As IDbCommand, ByVal officeNo As String, ByVal targetMonth As String, ByVal fileName As String)
        command.Parameters.Add(New OleDbParameter("DB_JGS_BAN", officeNo))
        command.Parameters.Add(New OleDbParameter("DB_TSYFLD_YMM", targetMonth))
        command.Parameters.Add(New OleDbParameter("DB_FILNAM_KNA", fileName))
    End Sub

    ''' <summary>
    ''' Both header finds use this method. It copies only four columns, so style number, office
    ''' name, page and the other header properties stay as a new header leaves them, even though
    ''' SELECT * fetches them.
    ''' </summary>
    Public Function AssembleUnitageNotificationHeader(ByRef dataReader As IDataReader) As [TO].UnitageNotificationHeader
        Dim unitageNotification As UnitageNotificationHeader = New UnitageNotificationHeader()
        unitageNotification.SetOfficeNo(DBUtil.ToStr(dataReader("DB_JGSFLD_BAN")))
        unitageNotification.SetTargetYM(DBUtil.ToStr(dataReader("DB_TSYFLD_YMM")))
        unitageNotification.SetFileName(DBUtil.ToStr(dataReader("DB_FILNAM_KNA")))
        unitageNotification.SetExaminationYM(DBUtil.ToStr(dataReader("DB_EXA_YMM")))
        Return unitageNotification
    End Function

    ''' <summary>
    ''' Copies the same ten columns that AssembleReexamination reads. File name, style number,
    ''' report kind, fluctuation unitage, DB_JYU_KNJ and the two substance columns are fetched by
    ''' SELECT * but not set on the object.
    ''' </summary>
    Public Function AssembleUnitageNotificationDetail(ByRef dataReader As IDataReader) As [TO].UnitageNotificationDetail
        Dim unitageNotification As UnitageNotificationDetail = New UnitageNotificationDetail()
        unitageNotification.SetOfficeNo(DBUtil.ToStr(dataReader("DB_JGSFLD_BAN")))
        unitageNotification.SetTargetYM(DBUtil.ToStr(dataReader("DB_TSYFLD_YMM")))
        unitageNotification.SetInsuranceNo(DBUtil.ToStr(dataReader("DB_HKS_BAN")))
        unitageNotification.SetInsuredNo(DBUtil.ToStr(dataReader("DB_HHS_BAN")))
        unitageNotification.SetUserName(DBUtil.ToStr(dataReader("DB_HHSNAM_KNA")))
        unitageNotification.SetServiceYM(DBUtil.ToStr(dataReader("DB_SVSTKY_YMM")))
        unitageNotification.SetServiceKindCode(DBUtil.ToStr(dataReader("DB_SVSSYU_COD")))
        unitageNotification.SetServiceItemCode(DBUtil.ToStr(dataReader("DB_SVSKMK_COD")))
        unitageNotification.SetFixationUnitage(DBUtil.ToStr(dataReader("DB_KKT_TNI")))
        unitageNotification.SetClaimUnitage(DBUtil.ToStr(dataReader("DB_SKY_TNI")))
        Return unitageNotification
    End Function

End Class
