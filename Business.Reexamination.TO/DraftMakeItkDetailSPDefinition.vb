' Uses the same indices as DraftMakeItkDetailCMDefinition, with SP in place of CM in two member
' names. Columns 0 to 3 get no member, so each enum starts at an explicit 4.
Public Class DraftMakeItkDetailSPDefinition

    ''' <summary>
    ''' The explicit 9 skips column 8, so CreateYMD is 7 and InsuranceAssociationName is 9.
    ''' </summary>
    Enum DraftMakeItkDetailSPHeaders
        ExaminationYM = 4                    ' 4:審査年月
        OfficeNo                             ' 5:事業所番号
        OfficeName                           ' 6:事業所名
        CreateYMD                            ' 7:作成年月日
        InsuranceAssociationName = 9         ' 9:保険者名
    End Enum

    ''' <summary>
    ''' The detail enum runs from 4 to 15 without gaps after the explicit 4.
    ''' </summary>
    Enum DraftMakeItkDetailSPDetails
        ChikiCenOfficeNo = 4                 ' 4:地域包括センター番号
        ChikiCenOfficeName                   ' 5:地域包括センター名
        InsuranceNo                          ' 6:保険者番号
        InsuranceName                        ' 7:保険者名
        InsuredNo                            ' 8:被保険者番号
        InsuredName                          ' 9:利用者名
        ServiceYM                            '10:サービス提供年月
        DraMakItkGakSP                       '11:介護予防給付費
        DraMakItkGak                         '12:計画費用額
        ItkPayment                           '13:診療報酬支払額
        DraMakItkGakNotPay                   '14:下書き作成・医行対象外
        ReferenceColumn                      '15:参考欄
    End Enum

    ''' <summary>
    ''' Trailer totals 4 to 7 line up with detail columns 11 to 14 at an offset of 7, e.g.
    ''' TotItkPayment 6 against ItkPayment 13.
    ''' </summary>
    Enum DraftMakeItkDetailSPTrailers
        TotDraMakItkGakSP = 4                ' 4:計
        TotDraMakItkGak                      ' 5:計
        TotItkPayment                        ' 6:計
        TotDraMakItkGakNotPay                ' 7:計
    End Enum

End Class
