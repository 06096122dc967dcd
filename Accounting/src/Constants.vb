''' <summary>
''' Holds the fixed user-facing texts of the program as constants grouped in nested structures:
''' message-box texts, a number format and a digit list, and display labels for transaction
''' directions, cheque states and payment types. No member computes anything; every value is fixed
''' at compile time and read by name, for example msgText.EmptyAmount. Messages whose names start
''' with Permitted end with two line breaks and a question, so they read as a yes/no prompt.
''' </summary>
Module Constants
    ''' <summary>
    ''' Message texts for message boxes; each is one compile-time string, and multi-line ones are
    ''' joined with vbNewLine, which is itself a constant, so the + joins still produce a Const.
    ''' </summary>
    Friend Structure msgText
        Public Const FarsTitle = "حسابداری فارس"
        Public Const IllegalAccess = "شما مجوز لازم براي دسترسي به اين قسمت را نداريد"
        Public Const CanNotInsertMoreDocuments = "در نسخه نمایشی نمی توانید بیش از این سند ایجاد نمایید"
        ''' <summary>
        ''' The first line names the refused action and the second gives the reason, split by a
        ''' single vbNewLine.
        ''' </summary>
        Public Const CanNotUpdateOrDeleteLockedDocs = "امکان اصلاح/حذف این سند وجود ندارد" + vbNewLine + "این سند قفل شده است"
        Public Const CanNotUpdateDeletedRecords = "امکان اصلاح این رکورد وجود ندارد" + vbNewLine + "این رکورد توسط کاربر دیگری حذف شده است"
        Public Const DuplicatedCode = "کد ' وارد شده تکراری است '"
        Public Const DuplicatedName = "نام' وارد شده تکراری است '"
        ''' <summary>
        ''' Two vbNewLine in a row leave a blank line between the statement and the closing
        ''' question.
        ''' </summary>
        Public Const PermittedDuplicatedName = "نام  وارد شده تکراری است" + vbNewLine + vbNewLine + "آیا ادامه می دهید؟"
        Public Const SerialPortIsBusy = "پورت انتخاب شده توسط برنامه دیگری اشغال است" + vbNewLine + "لطفا پورت را آزاد کرده و مجددا سعی کنید"
        Public Const NoGoodItemSelected = "هیچ کالایی انتخاب نشده است"
        Public Const NoPersonSelected = "هیچ شخصی انتخاب نشده است"
        Public Const EmptySerialNo = "شماره سريال وارد نشده است"
        Public Const EmptyAmount = "مبلغ وارد نشده است"
        Public Const DuplicatedSerialNo = "شماره سريال وارد شده تکراری است"
        Public Const PermittedDuplicatedSerialNo = "شماره سريال وارد شده تکراری است" + vbNewLine + vbNewLine + "آیا ادامه می دهید؟"
        Public Const DuplicatedInVoiceCode = "شماره فاكتور وارد شده تكراري است"
        Public Const PermittedEnoughCash = "موجودی صندوق کافی نیست" + vbNewLine + vbNewLine + "آیا ادامه می دهید؟"
        Public Const PermittedEnoughBank = "موجودی بانک کافی نیست" + vbNewLine + vbNewLine + "آیا ادامه می دهید؟"
        Public Const PermittedPersonCredit = "بدهی این شخص از سقف اعتباری خواهد گذشت" + vbNewLine + vbNewLine + "آیا ادامه می دهید؟"
        ''' <summary>
        ''' The line-continuation underscore keeps the whole expression one constant; the text ends
        ''' with the same blank line and closing question as the other Permitted messages.
        ''' </summary>
        Public Const PermittedReStoreDataBase = "با انجام اين عمل کليه اطلاعات حسابداري حذف خواهد شد و" + vbNewLine + _
                                                "اطلاعات شما به اطلاعات تاريخ نسخه پشتيبان بر مي گردد" + vbNewLine + vbNewLine + "آيا اين كار انجام شود؟"
        Public Const PermittedChequeNo = "شماره چک وارد شده تکراری است" + vbNewLine + vbNewLine + "آیا ادامه می دهید؟"
        Public Const NoNameEntered = "'نام' وارد نشده است"
        Public Const DeleteRowWarning = "آیا مطمئن به حذف ردیف انتخاب شده هستید؟"
        Public Const NoConnectionEstablished = "امکان برقراری ارتباط با فایل حاوی اطلاعات وجود ندارد"
        Public Const CanNotAttachDB = "امکان اتصال فایل حاوی اطلاعات وجود ندارد"
        Public Const ErroInLoadingData = "خطایی در روند مشاهده اطلاعات به وجود آمده است" + vbNewLine + "اطلاعات قابل مشاهده نیست"
        Public Const ErrorInSavingData = "خطایی در روند ثبت اطلاعات به وجود آمده است" + vbNewLine + "اطلاعات ثبت نشد"
        Public Const ImpossibleToCreditToAnonymous = "امکان پرداخت/دریافت اعتباری به شخص متفرقه وجود ندارد"
        Public Const InValidInvCodeRange = "محدوده شماره فاکتور صحیح نیست"
        Public Const DuplicatedInvCodeRange = "محدوده شماره فاکتور تکراری است"
        Public Const AnotherCheque = "آیا مایل به وارد کردن چک دیگری هستید؟"
        Public Const DuplicatedOpticalProps = "مشخصات اپتیکال وارد شده تکراری است"
        Public Const NoPermittedBank = "امكان وارد نمودن اطلاعات در اين بانک وجود ندارد"
        ''' <summary>
        ''' Built like the other Permitted prompts: the statement, a blank line, then the question.
        ''' </summary>
        Public Const PermittedUpdateDBVersion = "نسخه نرم افزار بالاتر از نسخه پایگاه داده می باشد و جهت کارکرد صحیح نرم افزار می بایست بروزرسانی انجام گردد" + _
                                                vbNewLine + vbNewLine + "بروزرسانی پایگاه داده انجام پذیرد؟"

    End Structure


    ''' <summary>
    ''' Number-related constants kept beside the message texts.
    ''' </summary>
    Friend Structure Numbers
        ''' <summary>
        ''' Groups thousands and shows up to four decimals, dropping trailing zeros, and always
        ''' prints at least one integer digit; for example 1234567.5 becomes "1,234,567.5", 0.12345
        ''' becomes "0.1235" and 0 becomes "0".
        ''' </summary>
        Public Const NumberFormat = "###,0.####"
        ''' <summary>
        ''' The ten ASCII digits in order, so a digit's position in this string equals its value,
        ''' and a character counts as a digit exactly when it occurs here.
        ''' </summary>
        Public Const IntNumbers = "0123456789"
    End Structure


    ''' <summary>
    ''' Display labels for the two directions of a transaction, named by the bookkeeping terms Bed
    ''' and Bes.
    ''' </summary>
    Structure AmaliatText
        Public Const Bed = "دریافت"
        Public Const Bes = "پرداخت"
    End Structure

    ''' <summary>
    ''' Labels for received-cheque states; Received to InBank carry the member names of the
    ''' RecChequeState enum, and Null adds a "none" choice that has no enum member.
    ''' </summary>
    Structure RecChequeStateText
        Public Const Null = "هیچکدام"
        Public Const Received = "دریافت شده"
        Public Const Outed = "خرج شده"
        Public Const Passed = "پاس شده"
        Public Const Returned = "برگشت خورده"
        Public Const InBank = "نزد بانک"
    End Structure

    ''' <summary>
    ''' Labels for paid-cheque states; Passed and UnPassed match the PayChequeState enum, and Null
    ''' again adds a "none" choice.
    ''' </summary>
    Structure PayChequeStateText
        Public Const Null = "هیچکدام"
        Public Const Passed = "پاس شده"
        Public Const UnPassed = "پاس نشده"
    End Structure

    ''' <summary>
    ''' Twelve payment-type labels; the PaymentType enum has nine members, so labels and enum
    ''' members do not pair one to one.
    ''' </summary>
    Structure PaymentTypeText
        Public Const Cash = "نقدی"
        Public Const PCheque = "پرداخت چک/سند بانکی"
        Public Const Fish = "دریافت فیش بانکی"
        Public Const PChequeReturned = "مرجوع چک پرداختی"
        Public Const RCheque = "دریافت چک"
        Public Const RChequeReturned = "مرجوع چک خرجی"
        Public Const RChequeOut = "خرج چک"
        Public Const Credit = "اعتباری"
        Public Const DisCount = "تخفیف"
        Public Const Hazineh = "هزینه/درآمد"
        Public Const Money = "سرمایه"
        Public Const Furniture = "اموال"
    End Structure


End Module
