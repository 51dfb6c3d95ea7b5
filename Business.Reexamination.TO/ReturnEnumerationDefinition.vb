' Maps each column of a returned claims list to its zero-based index, with one enum for the header
' record and one for the detail record. Members without an explicit value take the previous value
' plus one.
Public Class ReturnEnumerationDefinition

    Enum ReturnEnumerationHeaders
        FileFormatRecordKind                    '０:ファイル形式レコード種別
        FileFormatRecordNumber                  ' 1:ﾌｧｲﾙ形式レコード番号
        StyleNo                                 ' 2:様式番号
        ReportKind                              ' 3:帳票種別
        OfficeNo                                ' 4:事業所番号
        OfficeName                              ' 5:事業所名
        ExaminationYM                           ' 6:審査年月
        CreateYMD                               ' 7:作成年月日
        Page                                    ' 8:頁
        InsuranceAssociationName                ' 9:保険者名
    End Enum

    ''' <summary>
    ''' Detail members 0 to 15 follow one after another; the H24 members then restart at 11 and
    ''' share values with the older names, from UnitageH24 = Unitage = 11 through RemarksH24 =
    ''' Remarks = 14. Both names read the same column, and Enum.ToString or GetName on such a value
    ''' may return either name.
    ''' </summary>
    Enum ReturnEnumerationDetails
        FileFormatRecordKind                    '０:ファイル形式レコード種別
        FileFormatRecordNumber                  ' 1:ﾌｧｲﾙ形式レコード番号
        StyleNo                                 ' 2:様式番号
        ReportKind                              ' 3:帳票種別
        InsuranceNo                             ' 4:保険者番号
        InsuranceName                           ' 5:保険者名
        InsuredNo                               ' 6:被保険者番号
        UserName                                ' 7:利用者名
        Kind                                    ' 8:種別
        ServiceYM                               ' 9:サービス提供年月
        ServiceKindCode                         '10:サービス種類コード
        Unitage                                 '11:単位数
        Reason                                  '12:理由
        Substance                               '13:内容
        Remarks                                 '14:備考
        ''' <summary>
        ''' Follows Remarks = 14, so its value is 15.
        ''' </summary>
        ServiceKomokuCodeH24                    '15:サービス項目コード
        UnitageH24 = 11                         '11:単位数
        ReasonH24                               '12:理由
        SubstanceH24                            '13:内容
        RemarksH24                              '14:備考
    End Enum

End Class
