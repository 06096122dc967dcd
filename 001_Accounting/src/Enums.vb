Module Enums

    ''' <summary>
    ''' Delete is -1, Insert is 0 and Update is 1.
    ''' </summary>
    Public Enum TriAction
        Delete = -1
        Insert = 0
        Update = 1
    End Enum

    Public Enum PaymentType
        CHID = 0
        BHID = 1
        RCID = 2
        ORCID = 3
        DcID = 4
        CrID = 5
        HID = 6
        MID = 7
        FrID = 8
    End Enum

    Public Enum SmsType
        Bed
        Person
        Credit
        RCheque
        Invoice
    End Enum

    ''' <summary>
    ''' Values are implicit, starting at 0 in declaration order. Reordering the members changes
    ''' their numbers.
    ''' </summary>
    Public Enum PayChequeState
        UnPassed
        Passed
    End Enum
    ''' <summary>
    ''' Received is 0 through InBank at 4, in declaration order.
    ''' </summary>
    Public Enum RecChequeState
        Received
        Outed
        Passed
        Returned
        InBank
    End Enum
End Module
