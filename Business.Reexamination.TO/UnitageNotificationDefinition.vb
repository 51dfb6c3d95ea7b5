' Maps unit adjustment notice columns to zero-based indices for the header (0 to 11) and detail (0
' to 13) records, counted from 0 without gaps. This detail layout has no insurer name column, so
' the same member name can carry a different index here than in other report classes: ServiceYM is
' 7 here, 8 in ReexaminationDecisionDetails and 9 in ReturnEnumerationDetails.
Public Class UnitageNotificationDefinition

    Enum UnitageNotificationHeaders
        FileFormatRecordKind           '０:ファイル形式レコード種別
        FileFormatRecordNumber         ' 1:ﾌｧｲﾙ形式レコード番号
        StyleNo                        ' 2:様式番号
        ReportKind                     ' 3:帳票種別
        OfficeNo                       ' 4:事業所番号
        OfficeName                     ' 5:事業所名
        ExaminationYM                  ' 6:審査年月
        CreateYMD                      ' 7:作成年月日
        Page                           ' 8:頁
        InsuranceAssociationName       ' 9:保険者名
        CommitteeName                  '10:委員会名
        InformativeMatter              '11:お知らせ事項
    End Enum

    ''' <summary>
    ''' Each detail member from index 4 onward has a same-named field in UnitageNotificationDetail,
    ''' e.g. FluctuationUnitage at 10.
    ''' </summary>
    Enum UnitageNotificationDetails
        FileFormatRecordKind            ' 0:ファイル形式レコード種別
        FileFormatRecordNumber          ' 1:ﾌｧｲﾙ形式レコード番号
        StyleNo                         ' 2:様式番号
        ReportKind                      ' 3:帳票種別
        InsuranceNo                     ' 4:保険者番号
        InsuredNo                       ' 5:被保険者番号
        UserName                        ' 6:利用者名
        ServiceYM                       ' 7:サービス提供年月
        ServiceKindCode                 ' 8:サービス種類コード
        ServiceItemCode                 ' 9:サービス項目コード
        FluctuationUnitage              '10:増減単位数
        AssessmentReason                '11:査定区分
        Substance1                      '12:内容１
        Substance2                      '13:内容２
    End Enum


End Class
