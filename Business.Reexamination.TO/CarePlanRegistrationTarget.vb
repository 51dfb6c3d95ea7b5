' Maps the columns of the care-plan target list (832) to zero-based indices for the header
' (0 to 9) and detail (0 to 11) records.
Public Class CarePlanRegistrationTarget

    Enum CarePlanTargetHeaders
        FileFormatRecordKind           ' 0:ファイル形式レコード種別
        FileFormatRecordNumber         ' 1:ﾌｧｲﾙ形式レコード番号
        StyleNo                        ' 2:様式番号
        ReportKind                     ' 3:帳票種別
        PrefixNumber                   ' 4:都道府県番号
        OfficeNo                       ' 5:事業所番号
        OfficeName                     ' 6:事業所名
        CreationDate                   ' 7:作成年月日
        Page                           ' 8:頁
        InsuranceAssociationName       ' 9:保険者名
    End Enum

    Enum CarePlanTargetDetails
        FileFormatRecordKind           ' 0:ファイル形式レコード種別
        FileFormatRecordNumber         ' 1:ﾌｧｲﾙ形式レコード番号
        StyleNo                        ' 2:様式番号
        ReportKind                     ' 3:帳票種別
        InsuranceNo                    ' 4:保険者番号
        InsuranceName                  ' 5:保険者名
        InsuredNo                      ' 6:被保険者番号
        UserName                       ' 7:利用者名
        ServiceKindCode                ' 8:サービス種類コード
        ServiceOfficeNo                ' 9:サービス事業所番号
        ServiceStartYM                 '10:サービス提供開始年月
        ServiceEndYM                   '11:サービス提供終了年月
    End Enum

End Class
