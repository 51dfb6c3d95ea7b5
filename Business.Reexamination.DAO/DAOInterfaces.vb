' Declares the data-access contracts for reexamination requests and for unitage notification
' headers and details. Write operations take a transaction that the caller opens, commits or rolls
' back. Read operations take a connection and return an untyped IList of transfer objects. The
' implementations shown build each command from that transaction's or connection's own connection,
' so the connection must already be open.
Imports Business.Reexamination.TO
Imports System.Data.OleDb
Imports DAO
Imports Util.Logger
Imports Util.Resource

Public Interface IReexaminationDAO

    Sub InsertReexamination(ByRef tx As System.Data.IDbTransaction, ByVal reexamination As ReexaminationRequest)

    Sub DeleteReexamination(ByRef tx As System.Data.IDbTransaction, ByVal reexamination As ReexaminationRequest)

    Sub DeleteAllReexaminations(ByRef tx As System.Data.IDbTransaction)

    Function FindAllReexaminations(ByRef con As System.Data.IDbConnection) As IList

    Function FindReexaminations(ByRef con As System.Data.IDbConnection, ByVal officeNo As String) As IList

End Interface

Public Interface IUnitageNotificationDAO

    Sub InsertUnitageNotificationHeader(ByRef tx As System.Data.IDbTransaction, ByVal unitageNotificationHeader As [TO].UnitageNotificationHeader)

    Sub DeleteUnitageNotificationHeader(ByRef tx As System.Data.IDbTransaction, ByVal unitageNotificationHeader As [TO].UnitageNotificationHeader)

    Sub InsertUnitageNotificationDetail(ByRef tx As System.Data.IDbTransaction, ByVal unitageNotificationDetail As [TO].UnitageNotificationDetail)

    ''' <summary>
    ''' Although this takes a list, the implementation deletes by the keys of the first element
    ''' only, so the elements are meant to share office number, target month and file name.
    ''' </summary>
    Sub DeleteUnitageNotificationDetails(ByRef tx As System.Data.IDbTransaction, ByVal unitageNotificationDetail As IList)

    Function FindUnitageNotificationHeaders(ByRef con As System.Data.IDbConnection, ByVal officeNo As String) As IList

    Function FindUnitageNotificationHeaders(ByRef con As System.Data.IDbConnection, ByVal officeNo As String, ByVal examinationYM As String) As IList

    Function FindUnitageNotificationDetails(ByRef con As System.Data.IDbConnection, ByVal officeNo As String, ByVal targetMonth As String) As IList

    Function FindUnitageNotificationDetails(ByRef con As System.Data.IDbConnection, ByVal officeNo As String, ByVal targetMonth As String, ByVal fileName As String) As IList
End Interface
