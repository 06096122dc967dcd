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

    ''' <summary>
    ''' UsersLog.Status codes passed to InsertToLog, by the part of the program logged; the numbers
    ''' follow the literal codes the other callers pass (0 users, 3 vouchers, 8 persons, 17 goods,
    ''' 23 reports, which frmLogs filters on, 24 credits). The enums after this one are the names
    ''' single forms use for the same codes.
    ''' </summary>
    Public Enum LogType
        Users = 0
        DataBase = 2
        Sanad = 3
        Persons = 8
        Cheque = 11
        Good = 17
        Storage = 21
        Reports = 23
        EditCredit = 24
    End Enum
    Public Enum AccessLogTypes
        گزارش = LogType.Reports
    End Enum
    Public Enum CLogSection
        SEC_GCategory = LogType.Good
    End Enum
    Public Enum CommonLogType
        ChequeEdit = LogType.Cheque
    End Enum
    Public Enum InsertedId
        Attached = LogType.DataBase
    End Enum
    Public Enum LogEventID
        ShowReports = LogType.Reports
    End Enum
    Public Enum Log_Type
        Category = LogType.Good
    End Enum
    Public Enum LogsActionID
        Show = LogType.Users
    End Enum
    Public Enum TT
        Discount = LogType.Sanad
    End Enum
    Public Enum TrackerType
        Abdehkar = LogType.Persons
    End Enum
    Public Enum UsersActivities
        Reports = LogType.Reports
    End Enum
    Public Enum ePart
        Good = LogType.Good
    End Enum
    Public Enum logDocuments
        Taraz = LogType.Reports
    End Enum
    Public Enum msg
        frmBill = LogType.Reports
        frmGoodCard = LogType.Reports
    End Enum
    Public Enum Task
        ShowStorageInCat = LogType.Storage
    End Enum
    Public Enum enuLogType
        Storage = LogType.Storage
    End Enum

    ''' <summary>
    ''' The registry setting Settings\FontStyle is 1 for bold.
    ''' </summary>
    Public Enum CFontStyle
        BOLD = 1
    End Enum
End Module
