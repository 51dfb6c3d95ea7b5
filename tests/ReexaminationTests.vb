' The tests register, list and remove reexamination requests for the login office through
' ReexaminationManager, and check the CSV line a request gives for an output month. They share one
' database, so each test that registers a request removes it again and uses its own sequence
' number. The first test's count of 1 depends on that.
Imports Business.Reexamination
Imports Business.Reexamination.TO

''' <summary>
''' Reexamination requests kept through ReexaminationManager, and the CSV line one becomes.
''' </summary>
<TestFixture>
Public Class ReexaminationTests

    ''' <summary>
    ''' All fields but the sequence number are fixed, so two requests built with the same number
    ''' collide as duplicates.
    ''' </summary>
    Private Shared Function NewRequest(ByVal seqNo As Integer) As ReexaminationRequest
        Dim detail As New UnitageNotificationDetail()
        detail.SetOfficeNo(TestSetup.OfficeNo)
        detail.SetTargetYM("202404")
        detail.SetInsuranceNo("00131011")
        detail.SetInsuredNo("0000000001")
        detail.SetServiceYM("202402")
        detail.SetServiceKindCode("11")
        detail.SetServiceItemCode("1111")
        Dim request As New ReexaminationRequest()
        request.SetUnitageNotificationDetail(detail)
        request.SetInvoiceYmmSeqNo(seqNo)
        request.SetStyleNo("J731")
        request.SetRequestUnitage(30)
        request.SetRequestTargetItem("単位数")
        request.SetRequestReason("算定誤り")
        Return request
    End Function

    <Test>
    Public Sub RegistersListsAndRemovesARequestOfTheLoginOffice()
        Dim manager As ReexaminationManager = ReexaminationManager.GetInstance()
        manager.RegistReexamination(NewRequest(1))
        Dim found As IList = manager.GetReexaminations()
        Assert.AreEqual(1, found.Count)
        Dim request As ReexaminationRequest = CType(found(0), ReexaminationRequest)
        Assert.AreEqual(30, request.GetRequestUnitage())
        Assert.AreEqual("0000000001", request.GetUnitageNotificationDetail().GetInsuredNo())

        manager.RemoveReexamination(request)
        Assert.AreEqual(0, manager.GetReexaminations().Count)
    End Sub

    <Test>
    Public Sub ADuplicateRequestFailsWithTheDatabaseMessageAndKeepsTheFirst()
        Dim manager As ReexaminationManager = ReexaminationManager.GetInstance()
        manager.RegistReexamination(NewRequest(2))
        ' The second registration of seqNo 2 must throw with the text of UI message EKD002, not
        ' the raw database error.
        Dim ex As DAO.DAOException = Assert.Throws(Of DAO.DAOException)(Sub() manager.RegistReexamination(NewRequest(2)))
        Assert.AreEqual(Util.Resource.UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), ex.Message)
        Assert.AreEqual(1, manager.GetReexaminations().Count)
        manager.RemoveReexamination(NewRequest(2))
    End Sub

    <Test>
    Public Sub CsvLineTakesTheIdentificationNoValidForTheServiceMonth()
        ' This row maps style J731 to identification 7311 for service months 202401 to 202412.
        ' Service month 202402 falls inside, so the line opens with "7311". The output month
        ' 202405 becomes "20240501", and the target item and the reason are joined into one quoted
        ' field.
        TestSetup.Scalar("INSERT INTO M4ZSKB (DB_YSK_BAN, DB_STA_YMM, DB_END_YMM, DB_SKB_BAN) VALUES ('J731', '202401', '202412', '7311')")
        Assert.AreEqual("""7311"",""20240501"",""1""," & """" & TestSetup.OfficeNo & """,""00131011"",""0000000001"",""202402"",""11"",""1111"",30,""単位数算定誤り""",
                        NewRequest(3).GetCSVData("202405"))
        Dim request As ReexaminationRequest = NewRequest(4)
        ' 202301 lies before the mapped range, so the identification field comes out empty.
        request.GetUnitageNotificationDetail().SetServiceYM("202301")
        Assert.That(request.GetCSVData("202405"), Does.StartWith(""""","))
    End Sub

End Class
