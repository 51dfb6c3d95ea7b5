' Maps each column of a reexamination decision report to its zero-based index, with one enum each
' for the header, detail and trailer records. No member has an explicit value, so each value is
' its position in the list, and inserting, removing or reordering a member shifts the index of
' every later member. All three enums open with the same four columns 0 to 3.
' ReexaminationDecisionSODefinition repeats a subset of these indices with explicit values, so the
' two classes must change together.
Public Class ReexaminationDecisionDefinition
    ''' <summary>
    ''' Header columns run from 0 to 10 without gaps, e.g. DealYM is the fifth member and so has
    ''' value 4.
    ''' </summary>
    Enum ReexaminationDecisionHeaders
        FileFormatRecordKind                 '０:ファイル形式レコード種別
        FileFormatRecordNumber               ' 1:ﾌｧｲﾙ形式レコード番号
        StyleNo                              ' 2:様式番号
        ReportKind                           ' 3:帳票種別
        DealYM                               ' 4:処理年月
        OfficeNo                             ' 5:事業所番号
        OfficeName                           ' 6:事業所名
        CreateYMD                            ' 7:作成年月日
        Page                                 ' 8:頁
        InsuranceAssociationName             ' 9:保険者名
        CommitteeName                        '10:委員会名
    End Enum

    ''' <summary>
    ''' Detail columns run from 0 to 19 without gaps; codes and their names sit in adjacent pairs (9
    ''' and 10, 11 and 12), so each code's index is one less than its name's index.
    ''' </summary>
    Enum ReexaminationDecisionDetails
        FileFormatRecordKind                 ' 0:ファイル形式レコード種別
        FileFormatRecordNumber               ' 1:ﾌｧｲﾙ形式レコード番号
        StyleNo                              ' 2:様式番号
        ReportKind                           ' 3:帳票種別
        InsuranceNo                          ' 4:保険者番号
        InsuranceName                        ' 5:保険者名
        InsuredNo                            ' 6:被保険者番号
        UserName                             ' 7:利用者名
        ServiceYM                            ' 8:サービス提供年月
        ServiceKindCode                      ' 9:サービス種類コード
        ServiceKindName                      '10:サービス種類
        ReexaminationReasonCode              '11:再審査理由コード
        ReexaminationReason                  '12:再審査理由
        ReexaminationOutcomeCode             '13:再審査結果コード
        ''' <summary>
        ''' The unitage block 14 to 19 is contiguous: the two old values at 14 and 15 are followed
        ''' directly by the four new values, so RequestUnitage is 16 and InsuranceContribution is
        ''' 19.
        ''' </summary>
        FirstClaimUnitage                    '14:( 旧)第一証単位数
        ExaminationUnitage                   '15:( 旧)審査単位数
        RequestUnitage                       '16:( 新)請求単位数
        FixationUnitage                      '17:( 新)確定単位数
        AdjustmentUnitage                    '18:( 新)増減単位数
        InsuranceContribution                '19:（新）保険給付額
    End Enum

    ''' <summary>
    ''' Columns 4 to 21 form two groups of nine, care benefits then special benefits. Each group
    ''' splits into requisition, decision and adjustment triples of count, unitage and insurance
    ''' contribution. A member's index is 4 + 9 × group + 3 × triple + position, e.g.
    ''' ExpensiveServiceDecisionUnitage = 4 + 9 + 3 + 1 = 17.
    ''' </summary>
    Enum ReexaminationDecisionTrailers
        FileFormatRecordKind                                   '  0:ファイル形式レコード種別
        FileFormatRecordNumber                                 '  1:ﾌｧｲﾙ形式レコード番号
        StyleNo                                                '  2:様式番号
        ReportKind                                             '  3:帳票種別
        BenefitRequisitionNumber                               '  4:（介護給付関係）請求件数
        BenefitRequisitionUnitage                              '  5:（介護給付関係）請求単位数
        BenefitRequisitionInsuranceContribution                '  6:（介護給付関係）請求保険給付額
        BenefitDecisionNumber                                  '  7:（介護給付関係）確定件数
        BenefitDecisionUnitage                                 '  8:（介護給付関係）確定単位数
        BenefitDecisionInsuranceContribution                   '  9:（介護給付関係）確定保険給付額
        BenefitAdjustmentNumber                                ' 10:（介護給付関係）増減件数
        BenefitAdjustmentUnitage                               ' 11:（介護給付関係）増減単位数
        BenefitAdjustmentInsuranceContribution                 ' 12:（介護給付関係）増減保険給付額
        ExpensiveServiceRequisitionNumber                      ' 13:（特例給付関係）請求件数
        ExpensiveServiceRequisitionUnitage                     ' 14:（特例給付関係）請求単位数
        ExpensiveServiceRequisitionInsuranceContribution       ' 15:（特例給付関係）請求保険給付額
        ExpensiveServiceDecisionNumber                         ' 16:（特例給付関係）確定件数
        ExpensiveServiceDecisionUnitage                        ' 17:（特例給付関係）確定単位数
        ExpensiveServiceDecisionInsuranceContribution          ' 18:（特例給付関係）確定保険給付額
        ExpensiveServiceAdjustmentNumber                       ' 19:（特例給付関係）増減件数
        ExpensiveServiceAdjustmentUnitage                      ' 20:（特例給付関係）増減単位数
        ExpensiveServiceAdjustmentInsuranceContribution        ' 21:（特例給付関係）増減保険給付額
    End Enum

End Class
