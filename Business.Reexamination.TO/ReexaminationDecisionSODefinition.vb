' Names a subset of the reexamination decision columns at the same indices as
' ReexaminationDecisionDefinition, so each member here has the same value as its same-named
' counterpart there. Explicit values restart the count where columns are skipped, and a member
' without one takes the previous value plus one.
Public Class ReexaminationDecisionSODefinition
    ''' <summary>
    ''' Starts at 4 because the four shared leading columns have no member here; CommitteeName still
    ''' ends at 10, as in the full header enum.
    ''' </summary>
    Enum ReexaminationDecisionSOHeaders
        DealYM = 4                               ' 4:処理年月
        OfficeNo                                 ' 5:事業所番号
        OfficeName                               ' 6:事業所名
        CreateYMD                                ' 7:作成年月日
        Page                                     ' 8:頁
        InsuranceAssociationName                 ' 9:保険者名
        CommitteeName                            '10:委員会名
    End Enum

    ''' <summary>
    ''' The restarts at 10, 12 and 17 skip the service kind code at 9, the reason code at 11 and the
    ''' request unitage at 16; e.g. ExaminationUnitage follows FirstClaimUnitage = 14 and so gets
    ''' 15.
    ''' </summary>
    Enum ReexaminationDecisionSODetails
        InsuranceNo = 4                              ' 4:保険者番号
        InsuranceName                                ' 5:保険者名
        InsuredNo                                    ' 6:被保険者番号
        UserName                                     ' 7:利用者名
        ServiceYM                                    ' 8:サービス提供年月
        ServiceKindName = 10                         '10:サービス種類
        ReexaminationReason = 12                     '12:再審査理由
        ReexaminationOutcomeCode                     '13:再審査結果コード
        FirstClaimUnitage                            '14:( 旧)第一証単位数
        ExaminationUnitage                           '15:( 旧)審査単位数
        FixationUnitage = 17                         '17:( 新)確定単位数
        AdjustmentUnitage                            '18:( 新)増減単位数
        InsuranceContribution                        '19:（新）保険給付額
    End Enum

    ''' <summary>
    ''' Covers only the care benefit decision and adjustment columns 7 to 12; requisition columns 4
    ''' to 6 and the special benefit columns 13 to 21 have no member.
    ''' </summary>
    Enum ReexaminationDecisionSOTrailers
        BenefitDecisionNumber = 7                              '  7:（介護給付関係）確定件数
        BenefitDecisionUnitage                                 '  8:（介護給付関係）確定単位数
        BenefitDecisionInsuranceContribution                   '  9:（介護給付関係）確定保険給付額
        BenefitAdjustmentNumber                                ' 10:（介護給付関係）増減件数
        BenefitAdjustmentUnitage                               ' 11:（介護給付関係）増減単位数
        BenefitAdjustmentInsuranceContribution                 ' 12:（介護給付関係）増減保険給付額
    End Enum

End Class
