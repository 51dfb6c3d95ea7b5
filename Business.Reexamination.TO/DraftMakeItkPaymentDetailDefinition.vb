' Maps header, detail and trailer columns to indices starting at 4. The header matches the other
' DraftMake definitions, with column 8 skipped.
Public Class DraftMakeItkPaymentDetailDefinition

    Enum DraftMakeItkPaymentDetailHeaders
        ExaminationYM = 4                    ' 4:審査年月
        OfficeNo                             ' 5:事業所番号
        OfficeName                           ' 6:事業所名
        CreateYMD                            ' 7:作成年月日
        InsuranceAssociationName = 9         ' 9:保険者名
    End Enum

    ''' <summary>
    ''' The detail enum runs from 4 to 13 without gaps.
    ''' </summary>
    Enum DraftMakeItkPaymentDetailDetails
        ChikiCenOfficeNo = 4                 ' 4:地域包括センター番号
        ChikiCenOfficeName                   ' 5:地域包括センター名
        InsuranceNo                          ' 6:保険者番号
        InsuranceName                        ' 7:保険者名
        InsuredNo                            ' 8:被保険者番号
        InsuredName                          ' 9:利用者名
        ServiceYM                            '10:サービス提供年月
        ServiceKindCode                      '11:サービス種類コード
        DraftMakeItkPay                      '12:下書き作成・医行金額
        ReferenceColumn                      '13:参考欄
    End Enum

    ''' <summary>
    ''' Three trailer enums each hold a single total at index 4, each giving a different name to
    ''' that same column.
    ''' </summary>
    Enum DraftMakeItkPaymentDetailTrailers1
        DraMakItkPaySP = 4           ' 4:介護予防給付費 合計
    End Enum
    Enum DraftMakeItkPaymentDetailTrailers2
        DraMakItkPayCM = 4           ' 4:居宅給付費 合計
    End Enum
    Enum DraftMakeItkPaymentDetailTrailers3
        TotDraMakItkPay = 4           ' 4:下書き作成・医行金額 合計
    End Enum

End Class
