' Shared plumbing for the business and data code: two exception types, connections opened from
' configuration, positional parameter binding, two master-table lookups and the login office.
' Every query uses ? marks bound in call order by DBUtil.AddParameter, so the calls must match the
' marks in number and order. Each master lookup opens its own connection, and Using closes it and
' its reader even when a read fails. OfficeLedger keeps the login office in a process-wide
' instance that registration reads for its key.
Imports System.Configuration

Namespace Business

    ''' <summary>
    ''' Carries a message meant for the user, with the cause kept as the inner exception;
    ''' CarePlanManager throws it for failures that are not a DAOException.
    ''' </summary>
    Public Class BusinessException
        Inherits Exception

        Public Sub New(ByVal message As String, ByVal innerException As Exception)
            MyBase.New(message, innerException)
        End Sub

    End Class

End Namespace

Namespace DAO

    ''' <summary>
    ''' Marks a database failure that has already been logged, so CarePlanManager rethrows it
    ''' without logging again.
    ''' </summary>
    Public Class DAOException
        Inherits Exception

        Public Sub New(ByVal message As String, ByVal innerException As Exception)
            MyBase.New(message, innerException)
        End Sub

    End Class

    ''' <summary>
    ''' Opens connections to the database named by the "Database" connection string of the
    ''' program's configuration. Its providerName is the connection class's assembly-qualified name.
    ''' </summary>
    Public Class ConnectionFactory

        Public Shared Function GetOpenConnection() As IDbConnection
            Dim setting As ConnectionStringSettings = ConfigurationManager.ConnectionStrings("Database")
            ' Type.GetType with True throws when the provider name is no loadable type, and
            ' CreateInstance needs a public constructor without parameters.
            Dim conn As IDbConnection = CType(Activator.CreateInstance(Type.GetType(setting.ProviderName, True)), IDbConnection)
            conn.ConnectionString = setting.ConnectionString
            ' The caller owns the open connection: CarePlanManager closes it in Finally, and the
            ' masters close theirs through Using.
            conn.Open()
            Return conn
        End Function

    End Class

    Public Class DBUtil

        ''' <summary>
        ''' Nothing and DBNull give "", anything else its text.
        ''' </summary>
        Public Shared Function ToStr(ByVal value As Object) As String
            ' For example, DBNull.Value gives "" and 12 gives "12".
            If value Is Nothing OrElse Convert.IsDBNull(value) Then Return ""
            Return value.ToString()
        End Function

        ''' <summary>
        ''' Adds a positional parameter, bound to the next ? of the command text.
        ''' </summary>
        Public Shared Sub AddParameter(ByVal command As IDbCommand, ByVal value As Object)
            ' No name is set, so the month lookup below adds serviceYM twice for its two month
            ' marks.
            Dim parameter As IDbDataParameter = command.CreateParameter()
            parameter.Value = value
            command.Parameters.Add(parameter)
        End Sub

    End Class

End Namespace

Namespace Business.ControlMaster.TO

    Public Class CodeName

        Private ReadOnly code As String
        Private ReadOnly name As String

        Public Sub New(ByVal code As String, ByVal name As String)
            Me.code = code
            Me.name = name
        End Sub

        Public Function GetCode() As String
            Return code
        End Function

        Public Function GetName() As String
            Return name
        End Function

    End Class

    Public Class IdentificationNo

        Private ReadOnly no As String

        Public Sub New(ByVal no As String)
            Me.no = no
        End Sub

        Public Function GetNo() As String
            Return no
        End Function

    End Class

End Namespace

Namespace Business.ControlMaster

    ''' <summary>
    ''' Codes and names of one code kind of the control master (table M4ZCTL).
    ''' </summary>
    Public Class ControlMaster

        ''' <summary>
        ''' Holds no state; each call opens a new connection.
        ''' </summary>
        Private Shared singleton As New ControlMaster()

        Public Shared Function GetInstance() As ControlMaster
            Return singleton
        End Function

        ''' <summary>
        ''' Rows come sorted by DB_COD as CodeName items in an untyped IList; an unknown code kind
        ''' gives an empty list, not Nothing.
        ''' </summary>
        Public Function GetCodeNames(ByVal codeKind As String) As IList
            Dim ret As IList = New ArrayList()
            Using conn As IDbConnection = DAO.ConnectionFactory.GetOpenConnection()
                Dim cmd As IDbCommand = conn.CreateCommand()
                cmd.CommandText = "SELECT DB_COD, DB_CODNAM_KNJ FROM M4ZCTL WHERE DB_CODSYB = ? ORDER BY DB_COD"
                DAO.DBUtil.AddParameter(cmd, codeKind)
                Using reader As IDataReader = cmd.ExecuteReader()
                    While reader.Read()
                        ' A NULL code or name becomes "" through ToStr.
                        ret.Add(New [TO].CodeName(DAO.DBUtil.ToStr(reader("DB_COD")), DAO.DBUtil.ToStr(reader("DB_CODNAM_KNJ"))))
                    End While
                End Using
            End Using
            Return ret
        End Function

    End Class

    ''' <summary>
    ''' Identification numbers by style number, each valid over a range of service months (table
    ''' M4ZSKB).
    ''' </summary>
    Public Class IdentificationNoMaster

        Private Shared singleton As New IdentificationNoMaster()

        Public Shared Function GetInstance() As IdentificationNoMaster
            Return singleton
        End Function

        ''' <summary>
        ''' No row valid for that month gives an IdentificationNo of "".
        ''' </summary>
        Public Function GetIdentificationNoFromStyleNo(ByVal styleNo As String, ByVal serviceYM As String) As [TO].IdentificationNo
            Using conn As IDbConnection = DAO.ConnectionFactory.GetOpenConnection()
                Dim cmd As IDbCommand = conn.CreateCommand()
                ' For month 202404, rows valid 202304 to 202512 and 202404 to 202409 both match;
                ' the descending start puts the 202404 row first.
                cmd.CommandText = "SELECT DB_SKB_BAN FROM M4ZSKB WHERE DB_YSK_BAN = ? AND DB_STA_YMM <= ? AND DB_END_YMM >= ? ORDER BY DB_STA_YMM DESC"
                DAO.DBUtil.AddParameter(cmd, styleNo)
                DAO.DBUtil.AddParameter(cmd, serviceYM)
                DAO.DBUtil.AddParameter(cmd, serviceYM)
                ' ExecuteScalar reads only the first column of the first row, so overlapping
                ' ranges resolve to the latest start.
                Return New [TO].IdentificationNo(DAO.DBUtil.ToStr(cmd.ExecuteScalar()))
            End Using
        End Function

    End Class

End Namespace

Namespace Business.Ledger.MOffice.TO

    Public Class Office

        Private ReadOnly officeNo As String

        Public Sub New(ByVal officeNo As String)
            Me.officeNo = officeNo
        End Sub

        Public Function GetOfficeNo() As String
            Return officeNo
        End Function

    End Class

End Namespace

Namespace Business.Ledger.MOffice

    ''' <summary>
    ''' Holds the office that logged in; every search and registration is made for it.
    ''' </summary>
    Public Class OfficeLedger

        Private Shared singleton As New OfficeLedger()
        ''' <summary>
        ''' Nothing until SetLoginOffice; CarePlanManager reads it on each registration, so a login
        ''' must come first.
        ''' </summary>
        Private loginOffice As [TO].Office

        Public Shared Function GetInstance() As OfficeLedger
            Return singleton
        End Function

        ''' <summary>
        ''' A later call changes the key of every registration made after it.
        ''' </summary>
        Public Sub SetLoginOffice(ByVal office As [TO].Office)
            loginOffice = office
        End Sub

        Public Function GetLoginOffice() As [TO].Office
            Return loginOffice
        End Function

    End Class

End Namespace
