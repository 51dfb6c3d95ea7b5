' Maps the header and detail columns of a list to indices starting at 4, with no trailer enum. The
' header layout matches the other DraftMake definitions, including the gap at column 8.
Public Class DraftmakeItkNotPaymentListDefinition

    Enum DraftmakeItkNotPaymentListHeaders
        ExaminationYM = 4                    ' 4:審査年月
        OfficeNo                             ' 5:事業所番号
        OfficeName                           ' 6:事業所名
        CreateYMD                            ' 7:作成年月日
        InsuranceAssociationName = 9         ' 9:保険者名
    End Enum

    ''' <summary>
    ''' The detail enum runs from 4 to 12 without gaps, ending with NotItkPayReason at 12.
    ''' </summary>
    Enum DraftmakeItkNotPaymentListDetails
        ChikiCenOfficeNo = 4                 ' 4:地域包括センター番号
        ChikiCenOfficeName                   ' 5:地域包括センター名
        InsuranceNo                          ' 6:保険者番号
        InsuranceName                        ' 7:保険者名
        InsuredNo                            ' 8:被保険者番号
        InsuredName                          ' 9:利用者名
        ServiceYM                            '10:サービス提供年月
        ServiceKindCode                      '11:サービス種類コード
        NotItkPayReason                      '12:医行対象外の理由
    End Enum

End Class
