''' <summary>
''' Hands out the data access objects of reexamination.
''' </summary>
Public Class ReexaminationDAOFactory

    Public Shared Function GetUnitageNotificationDAO() As IUnitageNotificationDAO
        Return UnitageNotificationDAO.GetInstance()
    End Function

    Public Shared Function GetReexaminationDAO() As IReexaminationDAO
        Return ReexaminationDAO.GetInstance()
    End Function

End Class
