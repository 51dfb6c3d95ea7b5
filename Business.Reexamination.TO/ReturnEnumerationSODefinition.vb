' Repeats the returned claims list column indices with a single detail layout, so each member has
' the same value as its same-named counterpart in ReturnEnumerationDefinition. The detail enum
' runs from 0 to 15 and the header enum from 0 to 9, both without gaps.
Public Class ReturnEnumerationSODefinition
    Enum ReturnEnumerationSODetails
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
        ''' Index 15 is the same column that ReturnEnumerationDefinition names ServiceKomokuCodeH24.
        ''' </summary>
        ServiceItemCode                         '15:サービス項目コード
    End Enum

    Enum ReturnEnumerationSOHeaders
        ''' <summary>
        ''' The explicit 0 equals the default starting value, so it changes nothing; the later
        ''' members still count up to 9.
        ''' </summary>
        FileFormatRecordKind = 0                '０:ファイル形式レコード種別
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

End Class
