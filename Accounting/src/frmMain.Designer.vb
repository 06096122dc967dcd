Partial Class frmMain
    Inherits Telerik.WinControls.UI.RadForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.mnuMain = New System.Windows.Forms.MenuStrip()
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBackUp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuReStore = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator25 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFirstD = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator21 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuNewYear = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuYear = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuDLock = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator40 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuCHUser = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuTopics = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator31 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFrInsert = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFurniture = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator26 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFTInsert = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFrType = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuInVoice = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuInFact = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuInFacts = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuInFactP = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuInFactsP = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuOutFact = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOutFacts = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOutFactP = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOutFactsP = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuInFactM = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuInFactsM = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator17 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuOutFactM = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOutFactsM = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator28 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuStoreReceipt = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuStoreReceipts = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator38 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFromStorageToStorage = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFromStorageToStorageList = New System.Windows.Forms.ToolStripMenuItem()
        Me.tssFromStorageToStorage = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuRcpInsert = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuReceipt = New System.Windows.Forms.ToolStripMenuItem()
        Me.tssRental = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuRental = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRentals = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPerson = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPInsert = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPersons = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPHistory = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuMInsert = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMoney = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuEqInsert = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEqulize = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuAsnInsert = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAssurance = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator29 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuPGInsert = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPGroups = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuGood = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuGInsert = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuGoods = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuSInsert = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuStorage = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator18 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuGGInsert = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuGGroups = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator35 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuGGInsert2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuGGroups2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuBCPrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHazineh = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHInsert = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHHistory = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuHTInsert = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHType = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCash = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCInsert = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCashs = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFCTCInsert = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFCTC = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBank = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBInsert = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBanks = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFInsert = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFiches = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFBTB = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFBTC = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuPCheque = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRCheque = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPart = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPtInsert = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuParts = New System.Windows.Forms.ToolStripMenuItem()
        Me.تنظيماتToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMgInsert = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMessages = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator27 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuUInsert = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuUsers = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuSettings = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCover = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator41 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuCallerIDSettings = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDoc = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSndInsert = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDocs = New System.Windows.Forms.ToolStripMenuItem()
        Me.گزارشToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFormal = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSHistory = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBSheet = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLedger = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLCash = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLBank = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuGoodR = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuGoodT = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLPCheque = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLRCheque = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLHazineh = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator32 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuPDetails = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBill = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator23 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFormalBenefit = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator24 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuPerBed = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator36 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuDiscounts = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPayments = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCredits = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator22 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuCharge = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator34 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuGHistory = New System.Windows.Forms.ToolStripMenuItem()
        Me.tssGHistory = New System.Windows.Forms.ToolStripSeparator()
        Me.خريدوفروشToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBought = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSold = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuGroupByGood = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuGroupByDate = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuGroupByPerson = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator42 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuInOut = New System.Windows.Forms.ToolStripMenuItem()
        Me.tssInOut = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuIn = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOut = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator33 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuInActive = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuBenefit = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator20 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuMarketing = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator30 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuSanad = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRemoveAllDocs = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator50 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuUserLogs = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuInvoiceQ = New System.Windows.Forms.ToolStripMenuItem()
        Me.lblAlarm = New System.Windows.Forms.Label()
        Me.stsMain = New System.Windows.Forms.StatusStrip()
        Me.lblUName = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblNow = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblYear = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tlsMain = New System.Windows.Forms.ToolStrip()
        Me.btnInFact = New System.Windows.Forms.ToolStripButton()
        Me.btnOutFact = New System.Windows.Forms.ToolStripButton()
        Me.btnHInsert = New System.Windows.Forms.ToolStripButton()
        Me.btnEqInsert = New System.Windows.Forms.ToolStripButton()
        Me.btnFInsert = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator19 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnCash = New System.Windows.Forms.ToolStripButton()
        Me.btnBank = New System.Windows.Forms.ToolStripButton()
        Me.btnGood = New System.Windows.Forms.ToolStripButton()
        Me.btnPerson = New System.Windows.Forms.ToolStripButton()
        Me.btnPCheque = New System.Windows.Forms.ToolStripButton()
        Me.btnRCheque = New System.Windows.Forms.ToolStripButton()
        Me.btnBenefit = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.btnExit = New System.Windows.Forms.ToolStripButton()
        Me.tmr = New System.Windows.Forms.Timer(Me.components)
        Me.nfy = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.dtp = New FreeControls.PersianDateTimePicker()
        Me.RadDock1 = New Telerik.WinControls.UI.Docking.RadDock()
        Me.DocumentContainer1 = New Telerik.WinControls.UI.Docking.DocumentContainer()
        Me.FluentDarkTheme1 = New Telerik.WinControls.Themes.FluentDarkTheme()
        Me.RadRibbonBarTop = New Telerik.WinControls.UI.RadRibbonBar()
        Me.rmnuQuickTab = New Telerik.WinControls.UI.RibbonTab()
        Me.RibbonGroup_میانبردستورات = New Telerik.WinControls.UI.RadRibbonBarGroup()
        Me.rbtnInFact = New Telerik.WinControls.UI.RadButtonElement()
        Me.rbtnOutFact = New Telerik.WinControls.UI.RadButtonElement()
        Me.rbtnHInsert = New Telerik.WinControls.UI.RadButtonElement()
        Me.rbtnEqInsert = New Telerik.WinControls.UI.RadButtonElement()
        Me.rbtnFInsert = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadRibbonBarGroup24 = New Telerik.WinControls.UI.RadRibbonBarGroup()
        Me.rbtnCash = New Telerik.WinControls.UI.RadButtonElement()
        Me.rbtnBank = New Telerik.WinControls.UI.RadButtonElement()
        Me.rbtnPCheque = New Telerik.WinControls.UI.RadButtonElement()
        Me.rbtnRCheque = New Telerik.WinControls.UI.RadButtonElement()
        Me.rbtnBenefit = New Telerik.WinControls.UI.RadButtonElement()
        Me.rbtnGood = New Telerik.WinControls.UI.RadButtonElement()
        Me.rbtnPerson = New Telerik.WinControls.UI.RadButtonElement()
        Me.rmnuFile = New Telerik.WinControls.UI.RibbonTab()
        Me.RadRibbonBarGroup2 = New Telerik.WinControls.UI.RadRibbonBarGroup()
        Me.rmnuBackUp = New Telerik.WinControls.UI.RadButtonElement()
        Me.rmnuReStore = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadRibbonBarGroup3 = New Telerik.WinControls.UI.RadRibbonBarGroup()
        Me.rmnuFirstD = New Telerik.WinControls.UI.RadButtonElement()
        Me.rmnuDLock = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadRibbonBarGroup4 = New Telerik.WinControls.UI.RadRibbonBarGroup()
        Me.rmnuNewYear = New Telerik.WinControls.UI.RadButtonElement()
        Me.rmnuYear = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadRibbonBarGroup5 = New Telerik.WinControls.UI.RadRibbonBarGroup()
        Me.rmnuCHUser = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadRibbonBarGroup6 = New Telerik.WinControls.UI.RadRibbonBarGroup()
        Me.rmnuTopics = New Telerik.WinControls.UI.RadButtonElement()
        Me.rmnuInvoice = New Telerik.WinControls.UI.RibbonTab()
        Me.RadRibbonBarGroup7 = New Telerik.WinControls.UI.RadRibbonBarGroup()
        Me.rmnuInFact = New Telerik.WinControls.UI.RadButtonElement()
        Me.rmnuOutFact = New Telerik.WinControls.UI.RadButtonElement()
        Me.rmnuInFactP = New Telerik.WinControls.UI.RadButtonElement()
        Me.rmnuOutFactP = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadRibbonBarGroup23 = New Telerik.WinControls.UI.RadRibbonBarGroup()
        Me.rmnuInFacts = New Telerik.WinControls.UI.RadButtonElement()
        Me.rmnuOutFacts = New Telerik.WinControls.UI.RadButtonElement()
        Me.rmnuInFactsP = New Telerik.WinControls.UI.RadButtonElement()
        Me.rmnuOutFactsP = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadRibbonBarGroup8 = New Telerik.WinControls.UI.RadRibbonBarGroup()
        Me.rmnuInFactM = New Telerik.WinControls.UI.RadDropDownButtonElement()
        Me.rmnuInFactsM = New Telerik.WinControls.UI.RadMenuItem()
        Me.rmnuOutFactM = New Telerik.WinControls.UI.RadDropDownButtonElement()
        Me.rmnuOutFactsM = New Telerik.WinControls.UI.RadMenuItem()
        Me.RibbonGroup_Storage = New Telerik.WinControls.UI.RadRibbonBarGroup()
        Me.rmnuStoreReceipt = New Telerik.WinControls.UI.RadDropDownButtonElement()
        Me.rmnuStoreReceipts = New Telerik.WinControls.UI.RadMenuItem()
        Me.rmnuFromStorageToStorage = New Telerik.WinControls.UI.RadDropDownButtonElement()
        Me.rmnuFromStorageToStorageList = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadRibbonBarGroup10 = New Telerik.WinControls.UI.RadRibbonBarGroup()
        Me.RadRibbonBarGroup100 = New Telerik.WinControls.UI.RadRibbonBarGroup()
        Me.rmnuRcpInsert = New Telerik.WinControls.UI.RadDropDownButtonElement()
        Me.rmnuReceipt = New Telerik.WinControls.UI.RadMenuItem()
        Me.rmnuCategoryInsert = New Telerik.WinControls.UI.RadDropDownButtonElement()
        Me.rmnuCategory = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadRibbonBarGroup11 = New Telerik.WinControls.UI.RadRibbonBarGroup()
        Me.rmnuRental = New Telerik.WinControls.UI.RadDropDownButtonElement()
        Me.rmnuRentals = New Telerik.WinControls.UI.RadMenuItem()
        Me.rmnuProperty = New Telerik.WinControls.UI.RibbonTab()
        Me.RadRibbonBarGroup18 = New Telerik.WinControls.UI.RadRibbonBarGroup()
        Me.rmnuFurniture = New Telerik.WinControls.UI.RadDropDownButtonElement()
        Me.rmnuFrInsert = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadRibbonBarGroup1 = New Telerik.WinControls.UI.RadRibbonBarGroup()
        Me.rmnuFrType = New Telerik.WinControls.UI.RadDropDownButtonElement()
        Me.rmnuFTInsert = New Telerik.WinControls.UI.RadMenuItem()
        Me.rmnuPerson = New Telerik.WinControls.UI.RibbonTab()
        Me.RadRibbonBarGroup19 = New Telerik.WinControls.UI.RadRibbonBarGroup()
        Me.rmnuPersons = New Telerik.WinControls.UI.RadDropDownButtonElement()
        Me.rmnuPInsert = New Telerik.WinControls.UI.RadMenuItem()
        Me.rmnuPHistory = New Telerik.WinControls.UI.RadMenuItem()
        Me.rmnuPGroups = New Telerik.WinControls.UI.RadDropDownButtonElement()
        Me.rmnuPGInsert = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadRibbonBarGroup20 = New Telerik.WinControls.UI.RadRibbonBarGroup()
        Me.rmnuMoney = New Telerik.WinControls.UI.RadDropDownButtonElement()
        Me.rmnuMInsert = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadRibbonBarGroup21 = New Telerik.WinControls.UI.RadRibbonBarGroup()
        Me.rmnuEqInsert = New Telerik.WinControls.UI.RadDropDownButtonElement()
        Me.rmnuEqulize = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadRibbonBarGroup22 = New Telerik.WinControls.UI.RadRibbonBarGroup()
        Me.rmnuAsnInsert = New Telerik.WinControls.UI.RadDropDownButtonElement()
        Me.rmnuAssurance = New Telerik.WinControls.UI.RadMenuItem()
        Me.rmnuGoods = New Telerik.WinControls.UI.RibbonTab()
        Me.RadRibbonBarGroup12 = New Telerik.WinControls.UI.RadRibbonBarGroup()
        Me.rmnuGood = New Telerik.WinControls.UI.RadDropDownButtonElement()
        Me.rmnuGInsert = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadRibbonBarGroup13 = New Telerik.WinControls.UI.RadRibbonBarGroup()
        Me.rmnuStorage = New Telerik.WinControls.UI.RadDropDownButtonElement()
        Me.rmnuSInsert = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadRibbonBarGroup14 = New Telerik.WinControls.UI.RadRibbonBarGroup()
        Me.rmnuGGroups = New Telerik.WinControls.UI.RadDropDownButtonElement()
        Me.rmnuGGInsert = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadRibbonBarGroup15 = New Telerik.WinControls.UI.RadRibbonBarGroup()
        Me.rmnuBCPrint = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadRibbonBarGroup9 = New Telerik.WinControls.UI.RadRibbonBarGroup()
        Me.rmnuGGroups2 = New Telerik.WinControls.UI.RadDropDownButtonElement()
        Me.rmnuGGInsert2 = New Telerik.WinControls.UI.RadMenuItem()
        Me.rmnuCostIncome = New Telerik.WinControls.UI.RibbonTab()
        Me.RadRibbonBarGroup26 = New Telerik.WinControls.UI.RadRibbonBarGroup()
        Me.rmnuHInsert = New Telerik.WinControls.UI.RadDropDownButtonElement()
        Me.rmnuHHistory = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadRibbonBarGroup27 = New Telerik.WinControls.UI.RadRibbonBarGroup()
        Me.rmnuHType = New Telerik.WinControls.UI.RadDropDownButtonElement()
        Me.rmnuHTInsert = New Telerik.WinControls.UI.RadMenuItem()
        Me.rmnuCash = New Telerik.WinControls.UI.RibbonTab()
        Me.RadRibbonBarGroup16 = New Telerik.WinControls.UI.RadRibbonBarGroup()
        Me.rmnuCashs = New Telerik.WinControls.UI.RadDropDownButtonElement()
        Me.rmnuCInsert = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadRibbonBarGroup17 = New Telerik.WinControls.UI.RadRibbonBarGroup()
        Me.rmnuFCTC = New Telerik.WinControls.UI.RadDropDownButtonElement()
        Me.rmnuFCTCInsert = New Telerik.WinControls.UI.RadMenuItem()
        Me.rmnuHdrBank = New Telerik.WinControls.UI.RibbonTab()
        Me.RadRibbonBarGroup28 = New Telerik.WinControls.UI.RadRibbonBarGroup()
        Me.rmnuBanks = New Telerik.WinControls.UI.RadDropDownButtonElement()
        Me.rmnuBInsert = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadRibbonBarGroup29 = New Telerik.WinControls.UI.RadRibbonBarGroup()
        Me.rmnuFInsert = New Telerik.WinControls.UI.RadDropDownButtonElement()
        Me.rmnuFiches = New Telerik.WinControls.UI.RadMenuItem()
        Me.rmnuFBTB = New Telerik.WinControls.UI.RadButtonElement()
        Me.rmnuFBTC = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadRibbonBarGroup30 = New Telerik.WinControls.UI.RadRibbonBarGroup()
        Me.rmnuPCheque = New Telerik.WinControls.UI.RadButtonElement()
        Me.rmnuRCheque = New Telerik.WinControls.UI.RadButtonElement()
        Me.rmnuHdrSetting = New Telerik.WinControls.UI.RibbonTab()
        Me.RadRibbonBarGroup31 = New Telerik.WinControls.UI.RadRibbonBarGroup()
        Me.rmnuMessages = New Telerik.WinControls.UI.RadDropDownButtonElement()
        Me.rmnuMgInsert = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadRibbonBarGroup32 = New Telerik.WinControls.UI.RadRibbonBarGroup()
        Me.rmnuUsers = New Telerik.WinControls.UI.RadDropDownButtonElement()
        Me.rmnuUInsert = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadRibbonBarGroup40 = New Telerik.WinControls.UI.RadRibbonBarGroup()
        Me.rmnuParts = New Telerik.WinControls.UI.RadDropDownButtonElement()
        Me.rmnuPtInsert = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadRibbonBarGroup33 = New Telerik.WinControls.UI.RadRibbonBarGroup()
        Me.rmnuSettings = New Telerik.WinControls.UI.RadButtonElement()
        Me.rmnuCover = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadRibbonBarGroup34 = New Telerik.WinControls.UI.RadRibbonBarGroup()
        Me.rmnuCallerIDSettings = New Telerik.WinControls.UI.RadButtonElement()
        Me.rmnuDoc = New Telerik.WinControls.UI.RibbonTab()
        Me.rmnuDocGroup = New Telerik.WinControls.UI.RadRibbonBarGroup()
        Me.rmnuSndInsert = New Telerik.WinControls.UI.RadDropDownButtonElement()
        Me.rmnuDocs = New Telerik.WinControls.UI.RadMenuItem()
        Me.rmnuReport = New Telerik.WinControls.UI.RibbonTab()
        Me.rmnuFormal = New Telerik.WinControls.UI.RadRibbonBarGroup()
        Me.rmnuSHistory = New Telerik.WinControls.UI.RadButtonElement()
        Me.rmnuBSheet = New Telerik.WinControls.UI.RadButtonElement()
        Me.rmnuLedger = New Telerik.WinControls.UI.RadDropDownButtonElement()
        Me.rmnuLCash = New Telerik.WinControls.UI.RadMenuItem()
        Me.rmnuLBank = New Telerik.WinControls.UI.RadMenuItem()
        Me.rmnuGoodR = New Telerik.WinControls.UI.RadMenuItem()
        Me.rmnuGoodT = New Telerik.WinControls.UI.RadMenuItem()
        Me.rmnuLPCheque = New Telerik.WinControls.UI.RadMenuItem()
        Me.rmnuLRCheque = New Telerik.WinControls.UI.RadMenuItem()
        Me.rmnuLHazineh = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadRibbonBarButtonGroup1 = New Telerik.WinControls.UI.RadRibbonBarButtonGroup()
        Me.rmnuBill = New Telerik.WinControls.UI.RadButtonElement()
        Me.rmnuPDetails = New Telerik.WinControls.UI.RadButtonElement()
        Me.rmnuFormalBeneit = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadRibbonBarGroup35 = New Telerik.WinControls.UI.RadRibbonBarGroup()
        Me.RadRibbonBarButtonGroup3 = New Telerik.WinControls.UI.RadRibbonBarButtonGroup()
        Me.rmnuPerBed = New Telerik.WinControls.UI.RadButtonElement()
        Me.rmnuCharge = New Telerik.WinControls.UI.RadButtonElement()
        Me.rmnuGHistory = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadRibbonBarGroup36 = New Telerik.WinControls.UI.RadRibbonBarGroup()
        Me.RadRibbonBarButtonGroup2 = New Telerik.WinControls.UI.RadRibbonBarButtonGroup()
        Me.rmnuDiscounts = New Telerik.WinControls.UI.RadButtonElement()
        Me.rmnuPayments = New Telerik.WinControls.UI.RadButtonElement()
        Me.rmnuCredits = New Telerik.WinControls.UI.RadButtonElement()
        Me.rmnuخریدوفروش = New Telerik.WinControls.UI.RadDropDownButtonElement()
        Me.rmnuBought = New Telerik.WinControls.UI.RadMenuItem()
        Me.rmnuSold = New Telerik.WinControls.UI.RadMenuItem()
        Me.rmnuGroupByGood = New Telerik.WinControls.UI.RadMenuItem()
        Me.rmnuGroupByDate = New Telerik.WinControls.UI.RadMenuItem()
        Me.rmnuGroupByPerson = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadMenuSeparatorItem14 = New Telerik.WinControls.UI.RadMenuSeparatorItem()
        Me.rmnuInOut = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadMenuSeparatorItem38 = New Telerik.WinControls.UI.RadMenuSeparatorItem()
        Me.rmnuIn = New Telerik.WinControls.UI.RadMenuItem()
        Me.rmnuOut = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadRibbonBarGroup37 = New Telerik.WinControls.UI.RadRibbonBarGroup()
        Me.RadRibbonBarButtonGroup4 = New Telerik.WinControls.UI.RadRibbonBarButtonGroup()
        Me.rmnuInActive = New Telerik.WinControls.UI.RadButtonElement()
        Me.rmnuBenefit = New Telerik.WinControls.UI.RadButtonElement()
        Me.rmnuMarketing = New Telerik.WinControls.UI.RadButtonElement()
        Me.rmnuUserLogs = New Telerik.WinControls.UI.RadButtonElement()
        Me.rmnuInvoiceQ = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadRibbonBarGroup38 = New Telerik.WinControls.UI.RadRibbonBarGroup()
        Me.rmnuSanad = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadRibbonBarGroup39 = New Telerik.WinControls.UI.RadRibbonBarGroup()
        Me.rmnuRemoveAllDocs = New Telerik.WinControls.UI.RadButtonElement()
        Me.pbxMain = New System.Windows.Forms.PictureBox()
        Me.mnuMain.SuspendLayout()
        Me.stsMain.SuspendLayout()
        Me.tlsMain.SuspendLayout()
        CType(Me.RadDock1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadDock1.SuspendLayout()
        CType(Me.DocumentContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadRibbonBarTop, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxMain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'mnuMain
        '
        Me.mnuMain.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.mnuMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.ToolStripMenuItem2, Me.mnuInVoice, Me.mnuPerson, Me.mnuGood, Me.mnuHazineh, Me.mnuCash, Me.mnuBank, Me.mnuPart, Me.تنظيماتToolStripMenuItem, Me.mnuDoc, Me.گزارشToolStripMenuItem})
        Me.mnuMain.Location = New System.Drawing.Point(0, 0)
        Me.mnuMain.Name = "mnuMain"
        Me.mnuMain.Size = New System.Drawing.Size(1194, 25)
        Me.mnuMain.TabIndex = 0
        Me.mnuMain.Text = "MenuStrip1"
        Me.mnuMain.Visible = False
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuBackUp, Me.mnuReStore, Me.ToolStripSeparator25, Me.mnuFirstD, Me.ToolStripSeparator21, Me.mnuNewYear, Me.mnuYear, Me.ToolStripSeparator11, Me.mnuDLock, Me.ToolStripSeparator40, Me.mnuCHUser, Me.ToolStripSeparator13, Me.mnuTopics, Me.ToolStripSeparator31, Me.mnuExit})
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Size = New System.Drawing.Size(55, 21)
        Me.mnuFile.Text = "پرونده"
        '
        'mnuBackUp
        '
        Me.mnuBackUp.Name = "mnuBackUp"
        Me.mnuBackUp.Size = New System.Drawing.Size(177, 22)
        Me.mnuBackUp.Text = "ذخیره اطلاعات"
        '
        'mnuReStore
        '
        Me.mnuReStore.Name = "mnuReStore"
        Me.mnuReStore.Size = New System.Drawing.Size(177, 22)
        Me.mnuReStore.Text = "بازیابی اطلاعات"
        '
        'ToolStripSeparator25
        '
        Me.ToolStripSeparator25.Name = "ToolStripSeparator25"
        Me.ToolStripSeparator25.Size = New System.Drawing.Size(174, 6)
        '
        'mnuFirstD
        '
        Me.mnuFirstD.Name = "mnuFirstD"
        Me.mnuFirstD.Size = New System.Drawing.Size(177, 22)
        Me.mnuFirstD.Text = "سند افتتاحيه"
        '
        'ToolStripSeparator21
        '
        Me.ToolStripSeparator21.Name = "ToolStripSeparator21"
        Me.ToolStripSeparator21.Size = New System.Drawing.Size(174, 6)
        '
        'mnuNewYear
        '
        Me.mnuNewYear.Name = "mnuNewYear"
        Me.mnuNewYear.Size = New System.Drawing.Size(177, 22)
        Me.mnuNewYear.Text = "سال مالی جدید"
        '
        'mnuYear
        '
        Me.mnuYear.Name = "mnuYear"
        Me.mnuYear.Size = New System.Drawing.Size(177, 22)
        Me.mnuYear.Text = "انتخاب سال مالی"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(174, 6)
        '
        'mnuDLock
        '
        Me.mnuDLock.Name = "mnuDLock"
        Me.mnuDLock.Size = New System.Drawing.Size(177, 22)
        Me.mnuDLock.Text = "قفل کردن اسناد"
        '
        'ToolStripSeparator40
        '
        Me.ToolStripSeparator40.Name = "ToolStripSeparator40"
        Me.ToolStripSeparator40.Size = New System.Drawing.Size(174, 6)
        '
        'mnuCHUser
        '
        Me.mnuCHUser.Name = "mnuCHUser"
        Me.mnuCHUser.Size = New System.Drawing.Size(177, 22)
        Me.mnuCHUser.Text = "تغییر کاربر"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(174, 6)
        '
        'mnuTopics
        '
        Me.mnuTopics.Name = "mnuTopics"
        Me.mnuTopics.Size = New System.Drawing.Size(177, 22)
        Me.mnuTopics.Text = "سر فصل ها"
        '
        'ToolStripSeparator31
        '
        Me.ToolStripSeparator31.Name = "ToolStripSeparator31"
        Me.ToolStripSeparator31.Size = New System.Drawing.Size(174, 6)
        '
        'mnuExit
        '
        Me.mnuExit.Name = "mnuExit"
        Me.mnuExit.Size = New System.Drawing.Size(177, 22)
        Me.mnuExit.Text = "خروج"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFrInsert, Me.mnuFurniture, Me.ToolStripSeparator26, Me.mnuFTInsert, Me.mnuFrType})
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(48, 21)
        Me.ToolStripMenuItem2.Text = "اموال"
        '
        'mnuFrInsert
        '
        Me.mnuFrInsert.Name = "mnuFrInsert"
        Me.mnuFrInsert.Size = New System.Drawing.Size(173, 22)
        Me.mnuFrInsert.Text = "اموال جدید"
        '
        'mnuFurniture
        '
        Me.mnuFurniture.Name = "mnuFurniture"
        Me.mnuFurniture.Size = New System.Drawing.Size(173, 22)
        Me.mnuFurniture.Text = "لیست اموال"
        '
        'ToolStripSeparator26
        '
        Me.ToolStripSeparator26.Name = "ToolStripSeparator26"
        Me.ToolStripSeparator26.Size = New System.Drawing.Size(170, 6)
        '
        'mnuFTInsert
        '
        Me.mnuFTInsert.Name = "mnuFTInsert"
        Me.mnuFTInsert.Size = New System.Drawing.Size(173, 22)
        Me.mnuFTInsert.Text = "تعریف نوع اموال"
        '
        'mnuFrType
        '
        Me.mnuFrType.Name = "mnuFrType"
        Me.mnuFrType.Size = New System.Drawing.Size(173, 22)
        Me.mnuFrType.Text = "لیست انواع اموال"
        '
        'mnuInVoice
        '
        Me.mnuInVoice.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuInFact, Me.mnuInvoiceQ, Me.mnuInFacts, Me.ToolStripMenuItem7, Me.ToolStripSeparator16, Me.mnuOutFact, Me.mnuOutFacts, Me.ToolStripMenuItem1, Me.ToolStripSeparator2, Me.mnuInFactM, Me.mnuInFactsM, Me.ToolStripSeparator17, Me.mnuOutFactM, Me.mnuOutFactsM, Me.ToolStripSeparator28, Me.mnuStoreReceipt, Me.mnuStoreReceipts, Me.ToolStripSeparator38, Me.mnuFromStorageToStorage, Me.mnuFromStorageToStorageList, Me.tssFromStorageToStorage, Me.mnuRcpInsert, Me.mnuReceipt, Me.tssRental, Me.mnuRental, Me.mnuRentals})
        Me.mnuInVoice.Name = "mnuInVoice"
        Me.mnuInVoice.Size = New System.Drawing.Size(96, 21)
        Me.mnuInVoice.Text = "خرید و فروش"
        '
        'mnuInFact
        '
        Me.mnuInFact.Name = "mnuInFact"
        Me.mnuInFact.ShortcutKeyDisplayString = "Ctrl + خ"
        Me.mnuInFact.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.mnuInFact.Size = New System.Drawing.Size(306, 22)
        Me.mnuInFact.Text = "خرید"
        '
        'mnuInFacts
        '
        Me.mnuInFacts.Name = "mnuInFacts"
        Me.mnuInFacts.ShortcutKeyDisplayString = "Ctrl + Alt + خ"
        Me.mnuInFacts.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Alt) _
            Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.mnuInFacts.Size = New System.Drawing.Size(306, 22)
        Me.mnuInFacts.Text = "ليست فاکتورهاي خريد"
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuInFactP, Me.mnuInFactsP})
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(306, 22)
        Me.ToolStripMenuItem7.Text = "پيش فاكتور خريد"
        '
        'mnuInFactP
        '
        Me.mnuInFactP.Name = "mnuInFactP"
        Me.mnuInFactP.Size = New System.Drawing.Size(194, 22)
        Me.mnuInFactP.Text = "پيش فاكتور"
        '
        'mnuInFactsP
        '
        Me.mnuInFactsP.Name = "mnuInFactsP"
        Me.mnuInFactsP.Size = New System.Drawing.Size(194, 22)
        Me.mnuInFactsP.Text = "ليست پيش فاكتورها"
        '
        'ToolStripSeparator16
        '
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        Me.ToolStripSeparator16.Size = New System.Drawing.Size(303, 6)
        '
        'mnuOutFact
        '
        Me.mnuOutFact.Name = "mnuOutFact"
        Me.mnuOutFact.ShortcutKeyDisplayString = "Ctrl + ف"
        Me.mnuOutFact.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.T), System.Windows.Forms.Keys)
        Me.mnuOutFact.Size = New System.Drawing.Size(306, 22)
        Me.mnuOutFact.Text = "فروش"
        '
        'mnuOutFacts
        '
        Me.mnuOutFacts.Name = "mnuOutFacts"
        Me.mnuOutFacts.ShortcutKeyDisplayString = "Ctrl + Alt + ف"
        Me.mnuOutFacts.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Alt) _
            Or System.Windows.Forms.Keys.T), System.Windows.Forms.Keys)
        Me.mnuOutFacts.Size = New System.Drawing.Size(306, 22)
        Me.mnuOutFacts.Text = "ليست فاكتورهاي فروش"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuOutFactP, Me.mnuOutFactsP})
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(306, 22)
        Me.ToolStripMenuItem1.Text = "پیش فاکتور فروش"
        '
        'mnuOutFactP
        '
        Me.mnuOutFactP.Name = "mnuOutFactP"
        Me.mnuOutFactP.Size = New System.Drawing.Size(194, 22)
        Me.mnuOutFactP.Text = "پیش فاکتور"
        '
        'mnuOutFactsP
        '
        Me.mnuOutFactsP.Name = "mnuOutFactsP"
        Me.mnuOutFactsP.Size = New System.Drawing.Size(194, 22)
        Me.mnuOutFactsP.Text = "لیست پیش فاکتورها"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(303, 6)
        '
        'mnuInFactM
        '
        Me.mnuInFactM.Name = "mnuInFactM"
        Me.mnuInFactM.Size = New System.Drawing.Size(306, 22)
        Me.mnuInFactM.Text = "برگشت از خرید"
        '
        'mnuInFactsM
        '
        Me.mnuInFactsM.Name = "mnuInFactsM"
        Me.mnuInFactsM.Size = New System.Drawing.Size(306, 22)
        Me.mnuInFactsM.Text = "فاكتورهاي برگشت از خرید"
        '
        'ToolStripSeparator17
        '
        Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
        Me.ToolStripSeparator17.Size = New System.Drawing.Size(303, 6)
        '
        'mnuOutFactM
        '
        Me.mnuOutFactM.Name = "mnuOutFactM"
        Me.mnuOutFactM.ShortcutKeyDisplayString = "Ctrl + ب"
        Me.mnuOutFactM.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.mnuOutFactM.Size = New System.Drawing.Size(306, 22)
        Me.mnuOutFactM.Text = "برگشت از فروش"
        '
        'mnuOutFactsM
        '
        Me.mnuOutFactsM.Name = "mnuOutFactsM"
        Me.mnuOutFactsM.Size = New System.Drawing.Size(306, 22)
        Me.mnuOutFactsM.Text = "فاكتورهاي برگشت از فروش"
        '
        'ToolStripSeparator28
        '
        Me.ToolStripSeparator28.Name = "ToolStripSeparator28"
        Me.ToolStripSeparator28.Size = New System.Drawing.Size(303, 6)
        '
        'mnuStoreReceipt
        '
        Me.mnuStoreReceipt.Name = "mnuStoreReceipt"
        Me.mnuStoreReceipt.Size = New System.Drawing.Size(306, 22)
        Me.mnuStoreReceipt.Text = "رسید انبار"
        Me.mnuStoreReceipt.Visible = False
        '
        'mnuStoreReceipts
        '
        Me.mnuStoreReceipts.Name = "mnuStoreReceipts"
        Me.mnuStoreReceipts.Size = New System.Drawing.Size(306, 22)
        Me.mnuStoreReceipts.Text = "لیست رسیدهای انبار"
        Me.mnuStoreReceipts.Visible = False
        '
        'ToolStripSeparator38
        '
        Me.ToolStripSeparator38.Name = "ToolStripSeparator38"
        Me.ToolStripSeparator38.Size = New System.Drawing.Size(303, 6)
        Me.ToolStripSeparator38.Visible = False
        '
        'mnuFromStorageToStorage
        '
        Me.mnuFromStorageToStorage.Enabled = False
        Me.mnuFromStorageToStorage.Name = "mnuFromStorageToStorage"
        Me.mnuFromStorageToStorage.Size = New System.Drawing.Size(306, 22)
        Me.mnuFromStorageToStorage.Text = "انتقال از انبار به انبار"
        '
        'mnuFromStorageToStorageList
        '
        Me.mnuFromStorageToStorageList.Enabled = False
        Me.mnuFromStorageToStorageList.Name = "mnuFromStorageToStorageList"
        Me.mnuFromStorageToStorageList.Size = New System.Drawing.Size(306, 22)
        Me.mnuFromStorageToStorageList.Text = "لیست انتقال از انبار به انبار"
        '
        'tssFromStorageToStorage
        '
        Me.tssFromStorageToStorage.Name = "tssFromStorageToStorage"
        Me.tssFromStorageToStorage.Size = New System.Drawing.Size(303, 6)
        '
        'mnuRcpInsert
        '
        Me.mnuRcpInsert.Name = "mnuRcpInsert"
        Me.mnuRcpInsert.Size = New System.Drawing.Size(306, 22)
        Me.mnuRcpInsert.Text = "رسید تعمیرات"
        '
        'mnuReceipt
        '
        Me.mnuReceipt.Name = "mnuReceipt"
        Me.mnuReceipt.Size = New System.Drawing.Size(306, 22)
        Me.mnuReceipt.Text = "لیست رسیدها"
        '
        'tssRental
        '
        Me.tssRental.Name = "tssRental"
        Me.tssRental.Size = New System.Drawing.Size(303, 6)
        Me.tssRental.Visible = False
        '
        'mnuRental
        '
        Me.mnuRental.Name = "mnuRental"
        Me.mnuRental.Size = New System.Drawing.Size(306, 22)
        Me.mnuRental.Text = "اجاره نامه"
        Me.mnuRental.Visible = False
        '
        'mnuRentals
        '
        Me.mnuRentals.Name = "mnuRentals"
        Me.mnuRentals.Size = New System.Drawing.Size(306, 22)
        Me.mnuRentals.Text = "لیست اجاره نامه ها"
        Me.mnuRentals.Visible = False
        '
        'mnuPerson
        '
        Me.mnuPerson.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuPInsert, Me.mnuPersons, Me.mnuPHistory, Me.ToolStripSeparator6, Me.mnuMInsert, Me.mnuMoney, Me.ToolStripSeparator, Me.mnuEqInsert, Me.mnuEqulize, Me.ToolStripSeparator10, Me.mnuAsnInsert, Me.mnuAssurance, Me.ToolStripSeparator29, Me.mnuPGInsert, Me.mnuPGroups})
        Me.mnuPerson.Name = "mnuPerson"
        Me.mnuPerson.Size = New System.Drawing.Size(67, 21)
        Me.mnuPerson.Text = "اشخاص"
        '
        'mnuPInsert
        '
        Me.mnuPInsert.Name = "mnuPInsert"
        Me.mnuPInsert.Size = New System.Drawing.Size(309, 22)
        Me.mnuPInsert.Text = "شخص جدید"
        '
        'mnuPersons
        '
        Me.mnuPersons.Name = "mnuPersons"
        Me.mnuPersons.ShortcutKeyDisplayString = "Ctrl + ش"
        Me.mnuPersons.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.mnuPersons.Size = New System.Drawing.Size(309, 22)
        Me.mnuPersons.Text = "لیست اشخاص"
        '
        'mnuPHistory
        '
        Me.mnuPHistory.Name = "mnuPHistory"
        Me.mnuPHistory.Size = New System.Drawing.Size(309, 22)
        Me.mnuPHistory.Text = "(ليست حساب اشخاص (با جزئیات فاکتور"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(306, 6)
        '
        'mnuMInsert
        '
        Me.mnuMInsert.Name = "mnuMInsert"
        Me.mnuMInsert.Size = New System.Drawing.Size(309, 22)
        Me.mnuMInsert.Text = "سرمايه جديد"
        '
        'mnuMoney
        '
        Me.mnuMoney.Name = "mnuMoney"
        Me.mnuMoney.Size = New System.Drawing.Size(309, 22)
        Me.mnuMoney.Text = "ليست سرمايه"
        '
        'ToolStripSeparator
        '
        Me.ToolStripSeparator.Name = "ToolStripSeparator"
        Me.ToolStripSeparator.Size = New System.Drawing.Size(306, 6)
        '
        'mnuEqInsert
        '
        Me.mnuEqInsert.Name = "mnuEqInsert"
        Me.mnuEqInsert.ShortcutKeyDisplayString = "Ctrl + د"
        Me.mnuEqInsert.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.mnuEqInsert.Size = New System.Drawing.Size(309, 22)
        Me.mnuEqInsert.Text = "دریافت و پرداخت"
        '
        'mnuEqulize
        '
        Me.mnuEqulize.Name = "mnuEqulize"
        Me.mnuEqulize.Size = New System.Drawing.Size(309, 22)
        Me.mnuEqulize.Text = "لیست دریافت و پرداخت"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(306, 6)
        '
        'mnuAsnInsert
        '
        Me.mnuAsnInsert.Name = "mnuAsnInsert"
        Me.mnuAsnInsert.Size = New System.Drawing.Size(309, 22)
        Me.mnuAsnInsert.Text = "چک/سند ضمانت"
        '
        'mnuAssurance
        '
        Me.mnuAssurance.Name = "mnuAssurance"
        Me.mnuAssurance.Size = New System.Drawing.Size(309, 22)
        Me.mnuAssurance.Text = "لیست چکها/اسناد ضمانتی"
        '
        'ToolStripSeparator29
        '
        Me.ToolStripSeparator29.Name = "ToolStripSeparator29"
        Me.ToolStripSeparator29.Size = New System.Drawing.Size(306, 6)
        '
        'mnuPGInsert
        '
        Me.mnuPGInsert.Name = "mnuPGInsert"
        Me.mnuPGInsert.Size = New System.Drawing.Size(309, 22)
        Me.mnuPGInsert.Text = "گروه جدید"
        '
        'mnuPGroups
        '
        Me.mnuPGroups.Name = "mnuPGroups"
        Me.mnuPGroups.Size = New System.Drawing.Size(309, 22)
        Me.mnuPGroups.Text = "لیست گروه اشخاص"
        '
        'mnuGood
        '
        Me.mnuGood.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuGInsert, Me.mnuGoods, Me.ToolStripSeparator1, Me.mnuSInsert, Me.mnuStorage, Me.ToolStripSeparator18, Me.mnuGGInsert, Me.mnuGGroups, Me.ToolStripSeparator35, Me.mnuGGInsert2, Me.mnuGGroups2, Me.ToolStripSeparator14, Me.mnuBCPrint})
        Me.mnuGood.Name = "mnuGood"
        Me.mnuGood.Size = New System.Drawing.Size(40, 21)
        Me.mnuGood.Text = "کالا"
        '
        'mnuGInsert
        '
        Me.mnuGInsert.Name = "mnuGInsert"
        Me.mnuGInsert.Size = New System.Drawing.Size(206, 22)
        Me.mnuGInsert.Text = "کالای جدید"
        '
        'mnuGoods
        '
        Me.mnuGoods.Name = "mnuGoods"
        Me.mnuGoods.ShortcutKeyDisplayString = "Ctrl + ل"
        Me.mnuGoods.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.G), System.Windows.Forms.Keys)
        Me.mnuGoods.Size = New System.Drawing.Size(206, 22)
        Me.mnuGoods.Text = "لیست کالاها"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(203, 6)
        '
        'mnuSInsert
        '
        Me.mnuSInsert.Name = "mnuSInsert"
        Me.mnuSInsert.Size = New System.Drawing.Size(206, 22)
        Me.mnuSInsert.Text = "انبار جدید"
        '
        'mnuStorage
        '
        Me.mnuStorage.Name = "mnuStorage"
        Me.mnuStorage.Size = New System.Drawing.Size(206, 22)
        Me.mnuStorage.Text = "لیست انبارها"
        '
        'ToolStripSeparator18
        '
        Me.ToolStripSeparator18.Name = "ToolStripSeparator18"
        Me.ToolStripSeparator18.Size = New System.Drawing.Size(203, 6)
        '
        'mnuGGInsert
        '
        Me.mnuGGInsert.Name = "mnuGGInsert"
        Me.mnuGGInsert.Size = New System.Drawing.Size(206, 22)
        Me.mnuGGInsert.Text = "گروه جديد"
        '
        'mnuGGroups
        '
        Me.mnuGGroups.Name = "mnuGGroups"
        Me.mnuGGroups.Size = New System.Drawing.Size(206, 22)
        Me.mnuGGroups.Text = "ليست گروه کالا"
        '
        'ToolStripSeparator35
        '
        Me.ToolStripSeparator35.Name = "ToolStripSeparator35"
        Me.ToolStripSeparator35.Size = New System.Drawing.Size(203, 6)
        Me.ToolStripSeparator35.Visible = False
        '
        'mnuGGInsert2
        '
        Me.mnuGGInsert2.Name = "mnuGGInsert2"
        Me.mnuGGInsert2.Size = New System.Drawing.Size(206, 22)
        Me.mnuGGInsert2.Text = "گروه دوم"
        Me.mnuGGInsert2.Visible = False
        '
        'mnuGGroups2
        '
        Me.mnuGGroups2.Name = "mnuGGroups2"
        Me.mnuGGroups2.Size = New System.Drawing.Size(206, 22)
        Me.mnuGGroups2.Text = "ليست گروه دوم کالا"
        Me.mnuGGroups2.Visible = False
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(203, 6)
        '
        'mnuBCPrint
        '
        Me.mnuBCPrint.Name = "mnuBCPrint"
        Me.mnuBCPrint.Size = New System.Drawing.Size(206, 22)
        Me.mnuBCPrint.Text = "چاپ بارکد"
        '
        'mnuHazineh
        '
        Me.mnuHazineh.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHInsert, Me.mnuHHistory, Me.ToolStripSeparator3, Me.mnuHTInsert, Me.mnuHType})
        Me.mnuHazineh.Name = "mnuHazineh"
        Me.mnuHazineh.Size = New System.Drawing.Size(87, 21)
        Me.mnuHazineh.Text = "هزینه/درآمد"
        '
        'mnuHInsert
        '
        Me.mnuHInsert.Name = "mnuHInsert"
        Me.mnuHInsert.ShortcutKeyDisplayString = "Ctrl + ه"
        Me.mnuHInsert.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.I), System.Windows.Forms.Keys)
        Me.mnuHInsert.Size = New System.Drawing.Size(230, 22)
        Me.mnuHInsert.Text = "هزینه/درآمد جدید"
        '
        'mnuHHistory
        '
        Me.mnuHHistory.Name = "mnuHHistory"
        Me.mnuHHistory.Size = New System.Drawing.Size(230, 22)
        Me.mnuHHistory.Text = "لیست هزینه/درآمدها"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(227, 6)
        '
        'mnuHTInsert
        '
        Me.mnuHTInsert.Name = "mnuHTInsert"
        Me.mnuHTInsert.Size = New System.Drawing.Size(230, 22)
        Me.mnuHTInsert.Text = "تعریف نوع هزینه/درآمد"
        '
        'mnuHType
        '
        Me.mnuHType.Name = "mnuHType"
        Me.mnuHType.Size = New System.Drawing.Size(230, 22)
        Me.mnuHType.Text = "لیست انواع هزینه/درآمد"
        '
        'mnuCash
        '
        Me.mnuCash.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCInsert, Me.mnuCashs, Me.ToolStripSeparator4, Me.mnuFCTCInsert, Me.mnuFCTC})
        Me.mnuCash.Name = "mnuCash"
        Me.mnuCash.Size = New System.Drawing.Size(62, 21)
        Me.mnuCash.Text = "صندوق"
        '
        'mnuCInsert
        '
        Me.mnuCInsert.Name = "mnuCInsert"
        Me.mnuCInsert.Size = New System.Drawing.Size(239, 22)
        Me.mnuCInsert.Text = "صندوق جدید"
        '
        'mnuCashs
        '
        Me.mnuCashs.Name = "mnuCashs"
        Me.mnuCashs.ShortcutKeyDisplayString = "Ctrl + ص"
        Me.mnuCashs.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.W), System.Windows.Forms.Keys)
        Me.mnuCashs.Size = New System.Drawing.Size(239, 22)
        Me.mnuCashs.Text = "لیست صندوق ها"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(236, 6)
        '
        'mnuFCTCInsert
        '
        Me.mnuFCTCInsert.Name = "mnuFCTCInsert"
        Me.mnuFCTCInsert.Size = New System.Drawing.Size(239, 22)
        Me.mnuFCTCInsert.Text = "انتقال"
        '
        'mnuFCTC
        '
        Me.mnuFCTC.Name = "mnuFCTC"
        Me.mnuFCTC.Size = New System.Drawing.Size(239, 22)
        Me.mnuFCTC.Text = "لیست انتقالات"
        '
        'mnuBank
        '
        Me.mnuBank.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuBInsert, Me.mnuBanks, Me.ToolStripSeparator5, Me.mnuFInsert, Me.mnuFiches, Me.ToolStripSeparator8, Me.mnuFBTB, Me.ToolStripSeparator9, Me.mnuFBTC, Me.ToolStripSeparator7, Me.mnuPCheque, Me.mnuRCheque})
        Me.mnuBank.Name = "mnuBank"
        Me.mnuBank.Size = New System.Drawing.Size(46, 21)
        Me.mnuBank.Text = "بانک"
        '
        'mnuBInsert
        '
        Me.mnuBInsert.Name = "mnuBInsert"
        Me.mnuBInsert.Size = New System.Drawing.Size(217, 22)
        Me.mnuBInsert.Text = "بانک جدید"
        '
        'mnuBanks
        '
        Me.mnuBanks.Name = "mnuBanks"
        Me.mnuBanks.ShortcutKeyDisplayString = "Ctrl + Shift + ب"
        Me.mnuBanks.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
            Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.mnuBanks.Size = New System.Drawing.Size(217, 22)
        Me.mnuBanks.Text = "لیست بانکها"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(214, 6)
        '
        'mnuFInsert
        '
        Me.mnuFInsert.Name = "mnuFInsert"
        Me.mnuFInsert.ShortcutKeyDisplayString = "Ctrl + ح"
        Me.mnuFInsert.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.mnuFInsert.Size = New System.Drawing.Size(217, 22)
        Me.mnuFInsert.Text = "واریز به حساب"
        '
        'mnuFiches
        '
        Me.mnuFiches.Name = "mnuFiches"
        Me.mnuFiches.Size = New System.Drawing.Size(217, 22)
        Me.mnuFiches.Text = "لیست واریز به حساب ها"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(214, 6)
        '
        'mnuFBTB
        '
        Me.mnuFBTB.Name = "mnuFBTB"
        Me.mnuFBTB.Size = New System.Drawing.Size(217, 22)
        Me.mnuFBTB.Text = "انتقال از بانک به بانک"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(214, 6)
        '
        'mnuFBTC
        '
        Me.mnuFBTC.Name = "mnuFBTC"
        Me.mnuFBTC.Size = New System.Drawing.Size(217, 22)
        Me.mnuFBTC.Text = "انتقال از بانک به صندوق"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(214, 6)
        '
        'mnuPCheque
        '
        Me.mnuPCheque.Name = "mnuPCheque"
        Me.mnuPCheque.Size = New System.Drawing.Size(217, 22)
        Me.mnuPCheque.Text = "چکهای پرداختی"
        '
        'mnuRCheque
        '
        Me.mnuRCheque.Name = "mnuRCheque"
        Me.mnuRCheque.Size = New System.Drawing.Size(217, 22)
        Me.mnuRCheque.Text = "چکهای دریافتی"
        '
        'mnuPart
        '
        Me.mnuPart.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuPtInsert, Me.mnuParts})
        Me.mnuPart.Name = "mnuPart"
        Me.mnuPart.Size = New System.Drawing.Size(52, 21)
        Me.mnuPart.Text = "بخش"
        '
        'mnuPtInsert
        '
        Me.mnuPtInsert.Name = "mnuPtInsert"
        Me.mnuPtInsert.Size = New System.Drawing.Size(158, 22)
        Me.mnuPtInsert.Text = "بخش جدید"
        '
        'mnuParts
        '
        Me.mnuParts.Name = "mnuParts"
        Me.mnuParts.Size = New System.Drawing.Size(158, 22)
        Me.mnuParts.Text = "لیست بخشها"
        '
        'تنظيماتToolStripMenuItem
        '
        Me.تنظيماتToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuMgInsert, Me.mnuMessages, Me.ToolStripSeparator27, Me.mnuUInsert, Me.mnuUsers, Me.ToolStripSeparator15, Me.mnuSettings, Me.mnuCover, Me.ToolStripSeparator41, Me.mnuCallerIDSettings})
        Me.تنظيماتToolStripMenuItem.Name = "تنظيماتToolStripMenuItem"
        Me.تنظيماتToolStripMenuItem.Size = New System.Drawing.Size(68, 21)
        Me.تنظيماتToolStripMenuItem.Text = "تنظيمات"
        '
        'mnuMgInsert
        '
        Me.mnuMgInsert.Name = "mnuMgInsert"
        Me.mnuMgInsert.Size = New System.Drawing.Size(193, 22)
        Me.mnuMgInsert.Text = "پیام جدید"
        '
        'mnuMessages
        '
        Me.mnuMessages.Name = "mnuMessages"
        Me.mnuMessages.Size = New System.Drawing.Size(193, 22)
        Me.mnuMessages.Text = "لیست پیام ها"
        '
        'ToolStripSeparator27
        '
        Me.ToolStripSeparator27.Name = "ToolStripSeparator27"
        Me.ToolStripSeparator27.Size = New System.Drawing.Size(190, 6)
        '
        'mnuUInsert
        '
        Me.mnuUInsert.Name = "mnuUInsert"
        Me.mnuUInsert.Size = New System.Drawing.Size(193, 22)
        Me.mnuUInsert.Text = "کاربر جدید"
        '
        'mnuUsers
        '
        Me.mnuUsers.Name = "mnuUsers"
        Me.mnuUsers.Size = New System.Drawing.Size(193, 22)
        Me.mnuUsers.Text = "لیست کاربران"
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        Me.ToolStripSeparator15.Size = New System.Drawing.Size(190, 6)
        '
        'mnuSettings
        '
        Me.mnuSettings.Name = "mnuSettings"
        Me.mnuSettings.Size = New System.Drawing.Size(193, 22)
        Me.mnuSettings.Text = "تنظيمات برنامه"
        '
        'mnuCover
        '
        Me.mnuCover.Name = "mnuCover"
        Me.mnuCover.Size = New System.Drawing.Size(193, 22)
        Me.mnuCover.Text = "تنظيمات ظاهر برنامه"
        '
        'ToolStripSeparator41
        '
        Me.ToolStripSeparator41.Name = "ToolStripSeparator41"
        Me.ToolStripSeparator41.Size = New System.Drawing.Size(190, 6)
        '
        'mnuCallerIDSettings
        '
        Me.mnuCallerIDSettings.Name = "mnuCallerIDSettings"
        Me.mnuCallerIDSettings.Size = New System.Drawing.Size(193, 22)
        Me.mnuCallerIDSettings.Text = "تنظیمات کالرآیدی"
        '
        'mnuDoc
        '
        Me.mnuDoc.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSndInsert, Me.mnuDocs})
        Me.mnuDoc.Name = "mnuDoc"
        Me.mnuDoc.Size = New System.Drawing.Size(53, 21)
        Me.mnuDoc.Text = "اسناد"
        '
        'mnuSndInsert
        '
        Me.mnuSndInsert.Enabled = False
        Me.mnuSndInsert.Name = "mnuSndInsert"
        Me.mnuSndInsert.Size = New System.Drawing.Size(193, 22)
        Me.mnuSndInsert.Text = "سند متفرقه"
        '
        'mnuDocs
        '
        Me.mnuDocs.Enabled = False
        Me.mnuDocs.Name = "mnuDocs"
        Me.mnuDocs.Size = New System.Drawing.Size(193, 22)
        Me.mnuDocs.Text = "لیست اسناد متفرقه"
        '
        'گزارشToolStripMenuItem
        '
        Me.گزارشToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFormal, Me.ToolStripSeparator24, Me.mnuPerBed, Me.ToolStripSeparator36, Me.mnuDiscounts, Me.mnuPayments, Me.mnuCredits, Me.ToolStripSeparator22, Me.mnuCharge, Me.ToolStripSeparator34, Me.mnuGHistory, Me.tssGHistory, Me.خريدوفروشToolStripMenuItem, Me.ToolStripSeparator33, Me.mnuInActive, Me.ToolStripSeparator12, Me.mnuBenefit, Me.ToolStripSeparator20, Me.mnuMarketing, Me.mnuUserLogs, Me.ToolStripSeparator30, Me.mnuSanad, Me.mnuRemoveAllDocs})
        Me.گزارشToolStripMenuItem.Name = "گزارشToolStripMenuItem"
        Me.گزارشToolStripMenuItem.Size = New System.Drawing.Size(58, 21)
        Me.گزارشToolStripMenuItem.Text = "گزارش"
        '
        'mnuFormal
        '
        Me.mnuFormal.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSHistory, Me.mnuBSheet, Me.mnuLedger, Me.ToolStripSeparator32, Me.mnuPDetails, Me.mnuBill, Me.ToolStripSeparator23, Me.mnuFormalBenefit})
        Me.mnuFormal.Name = "mnuFormal"
        Me.mnuFormal.Size = New System.Drawing.Size(277, 22)
        Me.mnuFormal.Text = "گزارشات رسمی"
        '
        'mnuSHistory
        '
        Me.mnuSHistory.Enabled = False
        Me.mnuSHistory.Name = "mnuSHistory"
        Me.mnuSHistory.Size = New System.Drawing.Size(201, 22)
        Me.mnuSHistory.Text = "دفتر روزنامه"
        '
        'mnuBSheet
        '
        Me.mnuBSheet.Enabled = False
        Me.mnuBSheet.Name = "mnuBSheet"
        Me.mnuBSheet.Size = New System.Drawing.Size(201, 22)
        Me.mnuBSheet.Text = "ترازنامه"
        '
        'mnuLedger
        '
        Me.mnuLedger.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuLCash, Me.mnuLBank, Me.mnuGoodR, Me.mnuGoodT, Me.mnuLPCheque, Me.mnuLRCheque, Me.mnuLHazineh})
        Me.mnuLedger.Enabled = False
        Me.mnuLedger.Name = "mnuLedger"
        Me.mnuLedger.Size = New System.Drawing.Size(201, 22)
        Me.mnuLedger.Text = "دفتر کل"
        '
        'mnuLCash
        '
        Me.mnuLCash.Name = "mnuLCash"
        Me.mnuLCash.Size = New System.Drawing.Size(161, 22)
        Me.mnuLCash.Text = "صندوق"
        '
        'mnuLBank
        '
        Me.mnuLBank.Name = "mnuLBank"
        Me.mnuLBank.Size = New System.Drawing.Size(161, 22)
        Me.mnuLBank.Text = "بانک"
        '
        'mnuGoodR
        '
        Me.mnuGoodR.Name = "mnuGoodR"
        Me.mnuGoodR.Size = New System.Drawing.Size(161, 22)
        Me.mnuGoodR.Text = "(کالا (ريالی"
        '
        'mnuGoodT
        '
        Me.mnuGoodT.Name = "mnuGoodT"
        Me.mnuGoodT.Size = New System.Drawing.Size(161, 22)
        Me.mnuGoodT.Text = "(کالا (تعدادی"
        '
        'mnuLPCheque
        '
        Me.mnuLPCheque.Name = "mnuLPCheque"
        Me.mnuLPCheque.Size = New System.Drawing.Size(161, 22)
        Me.mnuLPCheque.Text = "اسناد پرداختی"
        '
        'mnuLRCheque
        '
        Me.mnuLRCheque.Name = "mnuLRCheque"
        Me.mnuLRCheque.Size = New System.Drawing.Size(161, 22)
        Me.mnuLRCheque.Text = "اسناد وصولی"
        '
        'mnuLHazineh
        '
        Me.mnuLHazineh.Name = "mnuLHazineh"
        Me.mnuLHazineh.Size = New System.Drawing.Size(161, 22)
        Me.mnuLHazineh.Text = "هزینه/درآمد"
        '
        'ToolStripSeparator32
        '
        Me.ToolStripSeparator32.Name = "ToolStripSeparator32"
        Me.ToolStripSeparator32.Size = New System.Drawing.Size(198, 6)
        '
        'mnuPDetails
        '
        Me.mnuPDetails.Enabled = False
        Me.mnuPDetails.Name = "mnuPDetails"
        Me.mnuPDetails.Size = New System.Drawing.Size(201, 22)
        Me.mnuPDetails.Text = "دفتر تفصيلي اشخاص"
        '
        'mnuBill
        '
        Me.mnuBill.Enabled = False
        Me.mnuBill.Name = "mnuBill"
        Me.mnuBill.Size = New System.Drawing.Size(201, 22)
        Me.mnuBill.Text = "صورتحساب شخص"
        '
        'ToolStripSeparator23
        '
        Me.ToolStripSeparator23.Name = "ToolStripSeparator23"
        Me.ToolStripSeparator23.Size = New System.Drawing.Size(198, 6)
        '
        'mnuFormalBenefit
        '
        Me.mnuFormalBenefit.Enabled = False
        Me.mnuFormalBenefit.Name = "mnuFormalBenefit"
        Me.mnuFormalBenefit.Size = New System.Drawing.Size(201, 22)
        Me.mnuFormalBenefit.Text = "صورت سود و زیان"
        '
        'ToolStripSeparator24
        '
        Me.ToolStripSeparator24.Name = "ToolStripSeparator24"
        Me.ToolStripSeparator24.Size = New System.Drawing.Size(274, 6)
        '
        'mnuPerBed
        '
        Me.mnuPerBed.Name = "mnuPerBed"
        Me.mnuPerBed.Size = New System.Drawing.Size(277, 22)
        Me.mnuPerBed.Text = "ليست بدهكاران"
        '
        'ToolStripSeparator36
        '
        Me.ToolStripSeparator36.Name = "ToolStripSeparator36"
        Me.ToolStripSeparator36.Size = New System.Drawing.Size(274, 6)
        '
        'mnuDiscounts
        '
        Me.mnuDiscounts.Name = "mnuDiscounts"
        Me.mnuDiscounts.Size = New System.Drawing.Size(277, 22)
        Me.mnuDiscounts.Text = "تخفيف ها"
        '
        'mnuPayments
        '
        Me.mnuPayments.Name = "mnuPayments"
        Me.mnuPayments.Size = New System.Drawing.Size(277, 22)
        Me.mnuPayments.Text = "کلیه پرداختها و دریافتها"
        '
        'mnuCredits
        '
        Me.mnuCredits.Name = "mnuCredits"
        Me.mnuCredits.Size = New System.Drawing.Size(277, 22)
        Me.mnuCredits.Text = "بدهی/ طلب های سررسيد دار"
        '
        'ToolStripSeparator22
        '
        Me.ToolStripSeparator22.Name = "ToolStripSeparator22"
        Me.ToolStripSeparator22.Size = New System.Drawing.Size(274, 6)
        '
        'mnuCharge
        '
        Me.mnuCharge.Name = "mnuCharge"
        Me.mnuCharge.Size = New System.Drawing.Size(277, 22)
        Me.mnuCharge.Text = "هزينه ها/درآمدها"
        '
        'ToolStripSeparator34
        '
        Me.ToolStripSeparator34.Name = "ToolStripSeparator34"
        Me.ToolStripSeparator34.Size = New System.Drawing.Size(274, 6)
        '
        'mnuGHistory
        '
        Me.mnuGHistory.Name = "mnuGHistory"
        Me.mnuGHistory.Size = New System.Drawing.Size(277, 22)
        Me.mnuGHistory.Text = "موجودي كالاهای دارای ویژگی"
        Me.mnuGHistory.Visible = False
        '
        'tssGHistory
        '
        Me.tssGHistory.Name = "tssGHistory"
        Me.tssGHistory.Size = New System.Drawing.Size(274, 6)
        Me.tssGHistory.Visible = False
        '
        'خريدوفروشToolStripMenuItem
        '
        Me.خريدوفروشToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuBought, Me.mnuSold, Me.ToolStripSeparator42, Me.mnuInOut, Me.tssInOut, Me.mnuIn, Me.mnuOut})
        Me.خريدوفروشToolStripMenuItem.Name = "خريدوفروشToolStripMenuItem"
        Me.خريدوفروشToolStripMenuItem.Size = New System.Drawing.Size(277, 22)
        Me.خريدوفروشToolStripMenuItem.Text = "خريد و فروش"
        '
        'mnuBought
        '
        Me.mnuBought.Name = "mnuBought"
        Me.mnuBought.Size = New System.Drawing.Size(221, 22)
        Me.mnuBought.Text = "خريد ها"
        '
        'mnuSold
        '
        Me.mnuSold.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuGroupByGood, Me.mnuGroupByDate, Me.mnuGroupByPerson})
        Me.mnuSold.Name = "mnuSold"
        Me.mnuSold.Size = New System.Drawing.Size(221, 22)
        Me.mnuSold.Text = "فروش ها"
        '
        'mnuGroupByGood
        '
        Me.mnuGroupByGood.Name = "mnuGroupByGood"
        Me.mnuGroupByGood.Size = New System.Drawing.Size(172, 22)
        Me.mnuGroupByGood.Text = "بر اساس کالا"
        '
        'mnuGroupByDate
        '
        Me.mnuGroupByDate.Name = "mnuGroupByDate"
        Me.mnuGroupByDate.Size = New System.Drawing.Size(172, 22)
        Me.mnuGroupByDate.Text = "بر اساس تاریخ"
        '
        'mnuGroupByPerson
        '
        Me.mnuGroupByPerson.Name = "mnuGroupByPerson"
        Me.mnuGroupByPerson.Size = New System.Drawing.Size(172, 22)
        Me.mnuGroupByPerson.Text = "بر اساس شخص"
        '
        'ToolStripSeparator42
        '
        Me.ToolStripSeparator42.Name = "ToolStripSeparator42"
        Me.ToolStripSeparator42.Size = New System.Drawing.Size(218, 6)
        Me.ToolStripSeparator42.Visible = False
        '
        'mnuInOut
        '
        Me.mnuInOut.Name = "mnuInOut"
        Me.mnuInOut.Size = New System.Drawing.Size(221, 22)
        Me.mnuInOut.Text = "رسیدها و حواله های انبار"
        Me.mnuInOut.Visible = False
        '
        'tssInOut
        '
        Me.tssInOut.Name = "tssInOut"
        Me.tssInOut.Size = New System.Drawing.Size(218, 6)
        '
        'mnuIn
        '
        Me.mnuIn.Name = "mnuIn"
        Me.mnuIn.Size = New System.Drawing.Size(221, 22)
        Me.mnuIn.Text = "خريد و برگشت از خريد"
        '
        'mnuOut
        '
        Me.mnuOut.Name = "mnuOut"
        Me.mnuOut.Size = New System.Drawing.Size(221, 22)
        Me.mnuOut.Text = "فروش و برگشت از فروش"
        '
        'ToolStripSeparator33
        '
        Me.ToolStripSeparator33.Name = "ToolStripSeparator33"
        Me.ToolStripSeparator33.Size = New System.Drawing.Size(274, 6)
        '
        'mnuInActive
        '
        Me.mnuInActive.Name = "mnuInActive"
        Me.mnuInActive.Size = New System.Drawing.Size(277, 22)
        Me.mnuInActive.Text = "كالاهاي راكد"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(274, 6)
        '
        'mnuBenefit
        '
        Me.mnuBenefit.Name = "mnuBenefit"
        Me.mnuBenefit.Size = New System.Drawing.Size(277, 22)
        Me.mnuBenefit.Text = "سود و زیان"
        '
        'ToolStripSeparator20
        '
        Me.ToolStripSeparator20.Name = "ToolStripSeparator20"
        Me.ToolStripSeparator20.Size = New System.Drawing.Size(274, 6)
        '
        'mnuMarketing
        '
        Me.mnuMarketing.Name = "mnuMarketing"
        Me.mnuMarketing.Size = New System.Drawing.Size(277, 22)
        Me.mnuMarketing.Text = "گزارش کار بازاریاب"
        '
        'ToolStripSeparator30
        '
        Me.ToolStripSeparator30.Name = "ToolStripSeparator30"
        Me.ToolStripSeparator30.Size = New System.Drawing.Size(274, 6)
        '
        'mnuSanad
        '
        Me.mnuSanad.Name = "mnuSanad"
        Me.mnuSanad.Size = New System.Drawing.Size(277, 22)
        Me.mnuSanad.Text = "ليست اسناد"
        '
        'mnuRemoveAllDocs
        '
        Me.mnuRemoveAllDocs.Name = "mnuRemoveAllDocs"
        Me.mnuRemoveAllDocs.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
            Or System.Windows.Forms.Keys.F12), System.Windows.Forms.Keys)
        Me.mnuRemoveAllDocs.Size = New System.Drawing.Size(277, 22)
        Me.mnuRemoveAllDocs.Text = "Remove All Docs"
        Me.mnuRemoveAllDocs.Visible = False
        '
        'mnuInvoiceQ
        '
        Me.mnuInvoiceQ.Name = "mnuInvoiceQ"
        Me.mnuInvoiceQ.Size = New System.Drawing.Size(277, 22)
        Me.mnuInvoiceQ.Text = "فاکتور سریع"
        '
        'mnuUserLogs
        '
        Me.mnuUserLogs.Name = "mnuUserLogs"
        Me.mnuUserLogs.Size = New System.Drawing.Size(277, 22)
        Me.mnuUserLogs.Text = "فعالیت کاربران"
        '
        'lblAlarm
        '
        Me.lblAlarm.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblAlarm.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.lblAlarm.Font = New System.Drawing.Font("B Yekan", 14.0!)
        Me.lblAlarm.ForeColor = System.Drawing.Color.Red
        Me.lblAlarm.Location = New System.Drawing.Point(408, 650)
        Me.lblAlarm.Name = "lblAlarm"
        Me.lblAlarm.Size = New System.Drawing.Size(322, 88)
        Me.lblAlarm.TabIndex = 20
        Me.lblAlarm.Text = "در حال بررسی بانکهای اطلاعاتی لطفا صبر کنید"
        Me.lblAlarm.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblAlarm.Visible = False
        '
        'stsMain
        '
        Me.stsMain.BackColor = System.Drawing.Color.Black
        Me.stsMain.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stsMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblUName, Me.lblNow, Me.lblYear})
        Me.stsMain.Location = New System.Drawing.Point(0, 777)
        Me.stsMain.Name = "stsMain"
        Me.stsMain.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.stsMain.Size = New System.Drawing.Size(1194, 22)
        Me.stsMain.TabIndex = 2
        Me.stsMain.Text = "StatusStrip1"
        '
        'lblUName
        '
        Me.lblUName.ActiveLinkColor = System.Drawing.Color.Black
        Me.lblUName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUName.Name = "lblUName"
        Me.lblUName.Size = New System.Drawing.Size(55, 17)
        Me.lblUName.Text = "کاربر فعال:"
        Me.lblUName.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblNow
        '
        Me.lblNow.DoubleClickEnabled = True
        Me.lblNow.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNow.IsLink = True
        Me.lblNow.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.lblNow.LinkColor = System.Drawing.Color.White
        Me.lblNow.Name = "lblNow"
        Me.lblNow.Size = New System.Drawing.Size(29, 17)
        Me.lblNow.Text = "Text"
        Me.lblNow.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblYear
        '
        Me.lblYear.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblYear.Name = "lblYear"
        Me.lblYear.Size = New System.Drawing.Size(81, 17)
        Me.lblYear.Text = "سال مالی جاری"
        Me.lblYear.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'tlsMain
        '
        Me.tlsMain.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tlsMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnInFact, Me.btnOutFact, Me.btnHInsert, Me.btnEqInsert, Me.btnFInsert, Me.ToolStripSeparator19, Me.btnCash, Me.btnBank, Me.btnGood, Me.btnPerson, Me.btnPCheque, Me.btnRCheque, Me.btnBenefit, Me.ToolStripLabel1, Me.btnExit})
        Me.tlsMain.Location = New System.Drawing.Point(0, 0)
        Me.tlsMain.Name = "tlsMain"
        Me.tlsMain.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.tlsMain.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.tlsMain.Size = New System.Drawing.Size(1194, 33)
        Me.tlsMain.TabIndex = 18
        Me.tlsMain.Text = "ToolStrip1"
        Me.tlsMain.Visible = False
        '
        'btnInFact
        '
        Me.btnInFact.AutoSize = False
        Me.btnInFact.BackgroundImage = CType(resources.GetObject("btnInFact.BackgroundImage"), System.Drawing.Image)
        Me.btnInFact.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnInFact.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnInFact.ForeColor = System.Drawing.Color.Blue
        Me.btnInFact.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnInFact.Name = "btnInFact"
        Me.btnInFact.Size = New System.Drawing.Size(35, 30)
        Me.btnInFact.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnInFact.ToolTipText = "خريد"
        '
        'btnOutFact
        '
        Me.btnOutFact.AutoSize = False
        Me.btnOutFact.BackgroundImage = CType(resources.GetObject("btnOutFact.BackgroundImage"), System.Drawing.Image)
        Me.btnOutFact.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnOutFact.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOutFact.ForeColor = System.Drawing.Color.Blue
        Me.btnOutFact.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnOutFact.Name = "btnOutFact"
        Me.btnOutFact.Size = New System.Drawing.Size(35, 30)
        Me.btnOutFact.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnOutFact.ToolTipText = "فروش"
        '
        'btnHInsert
        '
        Me.btnHInsert.AutoSize = False
        Me.btnHInsert.BackgroundImage = CType(resources.GetObject("btnHInsert.BackgroundImage"), System.Drawing.Image)
        Me.btnHInsert.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnHInsert.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHInsert.ForeColor = System.Drawing.Color.Blue
        Me.btnHInsert.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnHInsert.Name = "btnHInsert"
        Me.btnHInsert.Size = New System.Drawing.Size(35, 30)
        Me.btnHInsert.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnHInsert.ToolTipText = "هزينه/درآمد"
        '
        'btnEqInsert
        '
        Me.btnEqInsert.AutoSize = False
        Me.btnEqInsert.BackgroundImage = CType(resources.GetObject("btnEqInsert.BackgroundImage"), System.Drawing.Image)
        Me.btnEqInsert.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnEqInsert.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEqInsert.ForeColor = System.Drawing.Color.Blue
        Me.btnEqInsert.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnEqInsert.Name = "btnEqInsert"
        Me.btnEqInsert.Size = New System.Drawing.Size(35, 30)
        Me.btnEqInsert.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnEqInsert.ToolTipText = "دریافت و پرداخت"
        '
        'btnFInsert
        '
        Me.btnFInsert.AutoSize = False
        Me.btnFInsert.BackgroundImage = CType(resources.GetObject("btnFInsert.BackgroundImage"), System.Drawing.Image)
        Me.btnFInsert.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnFInsert.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFInsert.ForeColor = System.Drawing.Color.Blue
        Me.btnFInsert.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnFInsert.Name = "btnFInsert"
        Me.btnFInsert.Size = New System.Drawing.Size(35, 30)
        Me.btnFInsert.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnFInsert.ToolTipText = "واريز به حساب"
        '
        'ToolStripSeparator19
        '
        Me.ToolStripSeparator19.ForeColor = System.Drawing.Color.Red
        Me.ToolStripSeparator19.Name = "ToolStripSeparator19"
        Me.ToolStripSeparator19.Size = New System.Drawing.Size(6, 33)
        '
        'btnCash
        '
        Me.btnCash.AutoSize = False
        Me.btnCash.BackgroundImage = CType(resources.GetObject("btnCash.BackgroundImage"), System.Drawing.Image)
        Me.btnCash.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnCash.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCash.ForeColor = System.Drawing.Color.Blue
        Me.btnCash.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnCash.Name = "btnCash"
        Me.btnCash.Size = New System.Drawing.Size(35, 30)
        Me.btnCash.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnCash.ToolTipText = "صندوق ها"
        '
        'btnBank
        '
        Me.btnBank.AutoSize = False
        Me.btnBank.BackgroundImage = CType(resources.GetObject("btnBank.BackgroundImage"), System.Drawing.Image)
        Me.btnBank.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnBank.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBank.ForeColor = System.Drawing.Color.Blue
        Me.btnBank.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnBank.Name = "btnBank"
        Me.btnBank.Size = New System.Drawing.Size(35, 30)
        Me.btnBank.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnBank.ToolTipText = "بانک ها"
        '
        'btnGood
        '
        Me.btnGood.AutoSize = False
        Me.btnGood.BackgroundImage = CType(resources.GetObject("btnGood.BackgroundImage"), System.Drawing.Image)
        Me.btnGood.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnGood.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGood.ForeColor = System.Drawing.Color.Blue
        Me.btnGood.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnGood.Name = "btnGood"
        Me.btnGood.Size = New System.Drawing.Size(35, 30)
        Me.btnGood.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnGood.ToolTipText = "كالاها"
        '
        'btnPerson
        '
        Me.btnPerson.AutoSize = False
        Me.btnPerson.BackgroundImage = CType(resources.GetObject("btnPerson.BackgroundImage"), System.Drawing.Image)
        Me.btnPerson.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnPerson.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPerson.ForeColor = System.Drawing.Color.Blue
        Me.btnPerson.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnPerson.Name = "btnPerson"
        Me.btnPerson.Size = New System.Drawing.Size(35, 30)
        Me.btnPerson.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnPerson.ToolTipText = "اشخاص"
        '
        'btnPCheque
        '
        Me.btnPCheque.AutoSize = False
        Me.btnPCheque.BackgroundImage = CType(resources.GetObject("btnPCheque.BackgroundImage"), System.Drawing.Image)
        Me.btnPCheque.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnPCheque.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPCheque.ForeColor = System.Drawing.Color.Blue
        Me.btnPCheque.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnPCheque.Name = "btnPCheque"
        Me.btnPCheque.Size = New System.Drawing.Size(35, 30)
        Me.btnPCheque.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnPCheque.ToolTipText = "چكهای پرداختی"
        '
        'btnRCheque
        '
        Me.btnRCheque.AutoSize = False
        Me.btnRCheque.BackgroundImage = CType(resources.GetObject("btnRCheque.BackgroundImage"), System.Drawing.Image)
        Me.btnRCheque.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnRCheque.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRCheque.ForeColor = System.Drawing.Color.Blue
        Me.btnRCheque.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnRCheque.Name = "btnRCheque"
        Me.btnRCheque.Size = New System.Drawing.Size(35, 30)
        Me.btnRCheque.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnRCheque.ToolTipText = "چكهای در يافتی"
        '
        'btnBenefit
        '
        Me.btnBenefit.AutoSize = False
        Me.btnBenefit.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnBenefit.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBenefit.ForeColor = System.Drawing.Color.Blue
        Me.btnBenefit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnBenefit.Name = "btnBenefit"
        Me.btnBenefit.Size = New System.Drawing.Size(35, 30)
        Me.btnBenefit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnBenefit.ToolTipText = "سود و زیان"
        Me.btnBenefit.Visible = False
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripLabel1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(11, 30)
        Me.ToolStripLabel1.Text = " "
        '
        'btnExit
        '
        Me.btnExit.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btnExit.AutoSize = False
        Me.btnExit.BackgroundImage = CType(resources.GetObject("btnExit.BackgroundImage"), System.Drawing.Image)
        Me.btnExit.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnExit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnExit.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExit.ForeColor = System.Drawing.Color.Red
        Me.btnExit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(35, 30)
        Me.btnExit.Text = "خروج"
        Me.btnExit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tmr
        '
        Me.tmr.Interval = 60000
        '
        'nfy
        '
        Me.nfy.BalloonTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.nfy.Icon = CType(resources.GetObject("nfy.Icon"), System.Drawing.Icon)
        '
        'dtp
        '
        Me.dtp.BackColor = System.Drawing.Color.White
        Me.dtp.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.dtp.Location = New System.Drawing.Point(375, 279)
        Me.dtp.Name = "dtp"
        Me.dtp.Size = New System.Drawing.Size(100, 18)
        Me.dtp.TabIndex = 22
        Me.dtp.Text = "PersianDateTimePicker1"
        Me.dtp.Value = CType(resources.GetObject("dtp.Value"), FreeControls.PersianDate)
        Me.dtp.Visible = False
        '
        'RadDock1
        '
        Me.RadDock1.AutoDetectMdiChildren = True
        Me.RadDock1.Controls.Add(Me.DocumentContainer1)
        Me.RadDock1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RadDock1.DocumentManager.DocumentInsertOrder = Telerik.WinControls.UI.Docking.DockWindowInsertOrder.ToBack
        Me.RadDock1.EnableImmediateResize = True
        Me.RadDock1.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.RadDock1.IsCleanUpTarget = True
        Me.RadDock1.Location = New System.Drawing.Point(0, 173)
        Me.RadDock1.MainDocumentContainer = Me.DocumentContainer1
        Me.RadDock1.MdiChildrenDockType = Telerik.WinControls.UI.Docking.DockType.ToolWindow
        Me.RadDock1.Name = "RadDock1"
        Me.RadDock1.Padding = New System.Windows.Forms.Padding(0)
        Me.RadDock1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RadDock1.RootElement.MinSize = New System.Drawing.Size(25, 25)
        Me.RadDock1.ShowDocumentCloseButton = True
        Me.RadDock1.Size = New System.Drawing.Size(1194, 604)
        Me.RadDock1.SplitterWidth = 8
        Me.RadDock1.TabIndex = 30
        Me.RadDock1.TabStop = False
        Me.RadDock1.ThemeName = "FluentDark"
        Me.RadDock1.ToolWindowInsertOrder = Telerik.WinControls.UI.Docking.DockWindowInsertOrder.InFront
        '
        'DocumentContainer1
        '
        Me.DocumentContainer1.BackgroundImage = CType(resources.GetObject("DocumentContainer1.BackgroundImage"), System.Drawing.Image)
        Me.DocumentContainer1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.DocumentContainer1.EnableImmediateResize = True
        Me.DocumentContainer1.Name = "DocumentContainer1"
        '
        '
        '
        Me.DocumentContainer1.RootElement.MinSize = New System.Drawing.Size(25, 25)
        Me.DocumentContainer1.SizeInfo.AbsoluteSize = New System.Drawing.Size(1041, 200)
        Me.DocumentContainer1.SizeInfo.SizeMode = Telerik.WinControls.UI.Docking.SplitPanelSizeMode.Fill
        Me.DocumentContainer1.SizeInfo.SplitterCorrection = New System.Drawing.Size(56, 0)
        Me.DocumentContainer1.SplitterWidth = 8
        Me.DocumentContainer1.TabIndex = 2
        Me.DocumentContainer1.ThemeName = "FluentDark"
        '
        'RadRibbonBarTop
        '
        Me.RadRibbonBarTop.CommandTabs.AddRange(New Telerik.WinControls.RadItem() {Me.rmnuQuickTab, Me.rmnuFile, Me.rmnuInvoice, Me.rmnuProperty, Me.rmnuPerson, Me.rmnuGoods, Me.rmnuCostIncome, Me.rmnuCash, Me.rmnuHdrBank, Me.rmnuHdrSetting, Me.rmnuDoc, Me.rmnuReport})
        Me.RadRibbonBarTop.ExitButton.ButtonElement.ShowBorder = False
        Me.RadRibbonBarTop.ExitButton.Text = "خروج از برنامه"
        Me.RadRibbonBarTop.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.RadRibbonBarTop.LocalizationSettings.LayoutModeText = "ریبون ساده"
        Me.RadRibbonBarTop.Location = New System.Drawing.Point(0, 0)
        Me.RadRibbonBarTop.Name = "RadRibbonBarTop"
        Me.RadRibbonBarTop.OptionsButton.ButtonElement.ShowBorder = False
        Me.RadRibbonBarTop.OptionsButton.Text = "تنظیمات"
        Me.RadRibbonBarTop.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RadRibbonBarTop.ShowLayoutModeButton = True
        Me.RadRibbonBarTop.SimplifiedHeight = 100
        Me.RadRibbonBarTop.Size = New System.Drawing.Size(1194, 173)
        Me.RadRibbonBarTop.StartButtonImage = CType(resources.GetObject("RadRibbonBarTop.StartButtonImage"), System.Drawing.Image)
        Me.RadRibbonBarTop.TabIndex = 13
        Me.RadRibbonBarTop.Text = "نرم افزار حسابداری فارس"
        Me.RadRibbonBarTop.ThemeName = "FluentDark"
        '
        'rmnuQuickTab
        '
        Me.rmnuQuickTab.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.rmnuQuickTab.IsSelected = True
        Me.rmnuQuickTab.Items.AddRange(New Telerik.WinControls.RadItem() {Me.RibbonGroup_میانبردستورات, Me.RadRibbonBarGroup24})
        Me.rmnuQuickTab.Name = "rmnuQuickTab"
        Me.rmnuQuickTab.Text = "میانبر"
        Me.rmnuQuickTab.UseMnemonic = False
        '
        'RibbonGroup_میانبردستورات
        '
        Me.RibbonGroup_میانبردستورات.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.RibbonGroup_میانبردستورات.Items.AddRange(New Telerik.WinControls.RadItem() {Me.rbtnInFact, Me.rbtnOutFact, Me.rbtnHInsert, Me.rbtnEqInsert, Me.rbtnFInsert})
        Me.RibbonGroup_میانبردستورات.Name = "RibbonGroup_میانبردستورات"
        Me.RibbonGroup_میانبردستورات.Text = "دستورات"
        '
        'rbtnInFact
        '
        Me.rbtnInFact.Image = My.Resources.Resources.shopping_cart_48
        Me.rbtnInFact.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.rbtnInFact.Name = "rbtnInFact"
        Me.rbtnInFact.Text = "خرید"
        Me.rbtnInFact.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'rbtnOutFact
        '
        Me.rbtnOutFact.Image = My.Resources.Resources.sale_48
        Me.rbtnOutFact.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.rbtnOutFact.Name = "rbtnOutFact"
        Me.rbtnOutFact.Text = "فروش"
        Me.rbtnOutFact.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'rbtnHInsert
        '
        Me.rbtnHInsert.Image = My.Resources.Resources._248_48
        Me.rbtnHInsert.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.rbtnHInsert.Name = "rbtnHInsert"
        Me.rbtnHInsert.Text = "هزینه درآمد"
        Me.rbtnHInsert.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'rbtnEqInsert
        '
        Me.rbtnEqInsert.Image = My.Resources.Resources._237_48
        Me.rbtnEqInsert.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.rbtnEqInsert.Name = "rbtnEqInsert"
        Me.rbtnEqInsert.Text = "دریافت و پرداخت"
        Me.rbtnEqInsert.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'rbtnFInsert
        '
        Me.rbtnFInsert.Image = My.Resources.Resources._2_48
        Me.rbtnFInsert.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.rbtnFInsert.Name = "rbtnFInsert"
        Me.rbtnFInsert.Text = "واریز به حساب"
        Me.rbtnFInsert.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'RadRibbonBarGroup24
        '
        Me.RadRibbonBarGroup24.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.RadRibbonBarGroup24.Items.AddRange(New Telerik.WinControls.RadItem() {Me.rbtnCash, Me.rbtnBank, Me.rbtnPCheque, Me.rbtnRCheque, Me.rbtnBenefit, Me.rbtnGood, Me.rbtnPerson})
        Me.RadRibbonBarGroup24.Name = "RadRibbonBarGroup24"
        Me.RadRibbonBarGroup24.Text = "گزارشات"
        '
        'rbtnCash
        '
        Me.rbtnCash.Image = My.Resources.Resources._175_48
        Me.rbtnCash.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.rbtnCash.Name = "rbtnCash"
        Me.rbtnCash.Text = "صندوق ها"
        Me.rbtnCash.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'rbtnBank
        '
        Me.rbtnBank.Image = My.Resources.Resources._226_48
        Me.rbtnBank.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.rbtnBank.Name = "rbtnBank"
        Me.rbtnBank.Text = "بانک ها"
        Me.rbtnBank.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'rbtnPCheque
        '
        Me.rbtnPCheque.Image = My.Resources.Resources._159_48
        Me.rbtnPCheque.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.rbtnPCheque.Name = "rbtnPCheque"
        Me.rbtnPCheque.Text = "چک های پرداختی"
        Me.rbtnPCheque.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'rbtnRCheque
        '
        Me.rbtnRCheque.Image = My.Resources.Resources._110_48
        Me.rbtnRCheque.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.rbtnRCheque.Name = "rbtnRCheque"
        Me.rbtnRCheque.Text = "چک های دریافتی"
        Me.rbtnRCheque.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'rbtnBenefit
        '
        Me.rbtnBenefit.Image = My.Resources.Resources._216_48
        Me.rbtnBenefit.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.rbtnBenefit.Name = "rbtnBenefit"
        Me.rbtnBenefit.Text = "سود و زیان"
        Me.rbtnBenefit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'rbtnGood
        '
        Me.rbtnGood.Image = My.Resources.Resources._202_48
        Me.rbtnGood.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.rbtnGood.Name = "rbtnGood"
        Me.rbtnGood.Text = "کالاها"
        Me.rbtnGood.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'rbtnPerson
        '
        Me.rbtnPerson.Image = My.Resources.Resources._160_48
        Me.rbtnPerson.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.rbtnPerson.Name = "rbtnPerson"
        Me.rbtnPerson.Text = "اشخاص"
        Me.rbtnPerson.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'rmnuFile
        '
        Me.rmnuFile.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.rmnuFile.Items.AddRange(New Telerik.WinControls.RadItem() {Me.RadRibbonBarGroup2, Me.RadRibbonBarGroup3, Me.RadRibbonBarGroup4, Me.RadRibbonBarGroup5, Me.RadRibbonBarGroup6})
        Me.rmnuFile.Name = "rmnuFile"
        Me.rmnuFile.Text = "پرونده"
        Me.rmnuFile.UseMnemonic = False
        '
        'RadRibbonBarGroup2
        '
        Me.RadRibbonBarGroup2.CustomFont = "None"
        Me.RadRibbonBarGroup2.CustomFontSize = 12.0!
        Me.RadRibbonBarGroup2.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.RadRibbonBarGroup2.Items.AddRange(New Telerik.WinControls.RadItem() {Me.rmnuBackUp, Me.rmnuReStore})
        Me.RadRibbonBarGroup2.Name = "RadRibbonBarGroup2"
        Me.RadRibbonBarGroup2.Text = "داده"
        '
        'rmnuBackUp
        '
        Me.rmnuBackUp.Image = My.Resources.Resources.save_floppy_48
        Me.rmnuBackUp.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.rmnuBackUp.Name = "rmnuBackUp"
        Me.rmnuBackUp.Text = "ذخیره اطلاعات"
        Me.rmnuBackUp.TextAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.rmnuBackUp.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'rmnuReStore
        '
        Me.rmnuReStore.Image = My.Resources.Resources.F_Hrd_storage_48x48
        Me.rmnuReStore.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.rmnuReStore.Name = "rmnuReStore"
        Me.rmnuReStore.Text = "بازیابی اطلاعات"
        Me.rmnuReStore.TextAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.rmnuReStore.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'RadRibbonBarGroup3
        '
        Me.RadRibbonBarGroup3.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.RadRibbonBarGroup3.Items.AddRange(New Telerik.WinControls.RadItem() {Me.rmnuFirstD, Me.rmnuDLock})
        Me.RadRibbonBarGroup3.Name = "RadRibbonBarGroup3"
        Me.RadRibbonBarGroup3.Text = "سند"
        '
        'rmnuFirstD
        '
        Me.rmnuFirstD.Image = My.Resources.Resources.doc_googledocs_48
        Me.rmnuFirstD.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.rmnuFirstD.Name = "rmnuFirstD"
        Me.rmnuFirstD.Text = "سند افتتاحیه"
        Me.rmnuFirstD.TextAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.rmnuFirstD.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'rmnuDLock
        '
        Me.rmnuDLock.Image = My.Resources.Resources.F_Bus_archive_red_F_Ovl_ov_lock_48x48
        Me.rmnuDLock.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.rmnuDLock.Name = "rmnuDLock"
        Me.rmnuDLock.Text = "قفل کردن اسناد"
        Me.rmnuDLock.TextAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.rmnuDLock.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'RadRibbonBarGroup4
        '
        Me.RadRibbonBarGroup4.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.RadRibbonBarGroup4.Items.AddRange(New Telerik.WinControls.RadItem() {Me.rmnuNewYear, Me.rmnuYear})
        Me.RadRibbonBarGroup4.Name = "RadRibbonBarGroup4"
        Me.RadRibbonBarGroup4.Text = "سال مالی"
        '
        'rmnuNewYear
        '
        Me.rmnuNewYear.Image = My.Resources.Resources._218
        Me.rmnuNewYear.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.rmnuNewYear.Name = "rmnuNewYear"
        Me.rmnuNewYear.Text = "سال مالی جدید"
        Me.rmnuNewYear.TextAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.rmnuNewYear.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'rmnuYear
        '
        Me.rmnuYear.Image = My.Resources.Resources._22_48
        Me.rmnuYear.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.rmnuYear.Name = "rmnuYear"
        Me.rmnuYear.Text = "انتخاب سال مالی"
        Me.rmnuYear.TextAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.rmnuYear.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'RadRibbonBarGroup5
        '
        Me.RadRibbonBarGroup5.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.RadRibbonBarGroup5.Items.AddRange(New Telerik.WinControls.RadItem() {Me.rmnuCHUser})
        Me.RadRibbonBarGroup5.Name = "RadRibbonBarGroup5"
        Me.RadRibbonBarGroup5.Text = "کاربر"
        '
        'rmnuCHUser
        '
        Me.rmnuCHUser.Image = Nothing
        Me.rmnuCHUser.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.rmnuCHUser.Name = "rmnuCHUser"
        Me.rmnuCHUser.Text = "تغییر کاربر"
        Me.rmnuCHUser.TextAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.rmnuCHUser.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'RadRibbonBarGroup6
        '
        Me.RadRibbonBarGroup6.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.RadRibbonBarGroup6.Items.AddRange(New Telerik.WinControls.RadItem() {Me.rmnuTopics})
        Me.RadRibbonBarGroup6.Name = "RadRibbonBarGroup6"
        Me.RadRibbonBarGroup6.Text = " "
        '
        'rmnuTopics
        '
        Me.rmnuTopics.Image = My.Resources.Resources.G_Cor_Organize_48x48
        Me.rmnuTopics.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.rmnuTopics.Name = "rmnuTopics"
        Me.rmnuTopics.Text = "سرفصل ها"
        Me.rmnuTopics.TextAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.rmnuTopics.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'rmnuInvoice
        '
        Me.rmnuInvoice.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.rmnuInvoice.IsSelected = False
        Me.rmnuInvoice.Items.AddRange(New Telerik.WinControls.RadItem() {Me.RadRibbonBarGroup7, Me.RadRibbonBarGroup23, Me.RadRibbonBarGroup8, Me.RibbonGroup_Storage, Me.RadRibbonBarGroup100, Me.RadRibbonBarGroup10, Me.RadRibbonBarGroup11})
        Me.rmnuInvoice.Name = "rmnuInvoice"
        Me.rmnuInvoice.Text = "خرید و فروش"
        Me.rmnuInvoice.UseMnemonic = False
        '
        'RadRibbonBarGroup7
        '
        Me.RadRibbonBarGroup7.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.RadRibbonBarGroup7.Items.AddRange(New Telerik.WinControls.RadItem() {Me.rmnuInFact, Me.rmnuOutFact, Me.rmnuInvoiceQ, Me.rmnuInFactP, Me.rmnuOutFactP})
        Me.RadRibbonBarGroup7.Name = "RadRibbonBarGroup7"
        Me.RadRibbonBarGroup7.Text = "خرید | فروش"
        '
        'rmnuInFact
        '
        Me.rmnuInFact.CanFocus = True
        Me.rmnuInFact.ClickMode = Telerik.WinControls.ClickMode.Release
        Me.rmnuInFact.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.rmnuInFact.Image = My.Resources.Resources.shopping_cart_48
        Me.rmnuInFact.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.rmnuInFact.Name = "rmnuInFact"
        Me.rmnuInFact.Text = "فاکتور خرید"
        Me.rmnuInFact.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'rmnuOutFact
        '
        Me.rmnuOutFact.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.rmnuOutFact.Image = My.Resources.Resources.sale_48
        Me.rmnuOutFact.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.rmnuOutFact.Name = "rmnuOutFact"
        Me.rmnuOutFact.Text = "فاکتور فروش"
        Me.rmnuOutFact.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'rmnuInFactP
        '
        Me.rmnuInFactP.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.rmnuInFactP.Image = My.Resources.Resources._105_48
        Me.rmnuInFactP.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.rmnuInFactP.Name = "rmnuInFactP"
        Me.rmnuInFactP.Text = "پیش فاکتور خرید"
        Me.rmnuInFactP.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'rmnuOutFactP
        '
        Me.rmnuOutFactP.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.rmnuOutFactP.Image = My.Resources.Resources._214_48
        Me.rmnuOutFactP.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.rmnuOutFactP.Name = "rmnuOutFactP"
        Me.rmnuOutFactP.Text = "پیش فاکتور فروش"
        Me.rmnuOutFactP.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'RadRibbonBarGroup23
        '
        Me.RadRibbonBarGroup23.Items.AddRange(New Telerik.WinControls.RadItem() {Me.rmnuInFacts, Me.rmnuOutFacts, Me.rmnuInFactsP, Me.rmnuOutFactsP})
        Me.RadRibbonBarGroup23.Name = "RadRibbonBarGroup23"
        Me.RadRibbonBarGroup23.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.RadRibbonBarGroup23.Text = " "
        Me.RadRibbonBarGroup23.TextOrientation = System.Windows.Forms.Orientation.Horizontal
        '
        'rmnuInFacts
        '
        Me.rmnuInFacts.Name = "rmnuInFacts"
        Me.rmnuInFacts.Text = "لیست فاکتور خرید"
        Me.rmnuInFacts.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'rmnuOutFacts
        '
        Me.rmnuOutFacts.Name = "rmnuOutFacts"
        Me.rmnuOutFacts.Text = "لیست فاکتور فروش"
        '
        'rmnuInFactsP
        '
        Me.rmnuInFactsP.Name = "rmnuInFactsP"
        Me.rmnuInFactsP.Text = "لیست پیش فاکتور خرید"
        '
        'rmnuOutFactsP
        '
        Me.rmnuOutFactsP.Name = "rmnuOutFactsP"
        Me.rmnuOutFactsP.Text = "لیست پیش فاکتور فروش"
        '
        'RadRibbonBarGroup8
        '
        Me.RadRibbonBarGroup8.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.RadRibbonBarGroup8.Items.AddRange(New Telerik.WinControls.RadItem() {Me.rmnuInFactM, Me.rmnuOutFactM})
        Me.RadRibbonBarGroup8.Name = "RadRibbonBarGroup8"
        Me.RadRibbonBarGroup8.Text = "برگشت"
        '
        'rmnuInFactM
        '
        Me.rmnuInFactM.ArrowButtonMinSize = New System.Drawing.Size(12, 12)
        Me.rmnuInFactM.ArrowPosition = Telerik.WinControls.UI.DropDownButtonArrowPosition.Left
        Me.rmnuInFactM.DropDownDirection = Telerik.WinControls.UI.RadDirection.Down
        Me.rmnuInFactM.ExpandArrowButton = False
        Me.rmnuInFactM.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.rmnuInFactM.Image = CType(resources.GetObject("rmnuInFactM.Image"), System.Drawing.Image)
        Me.rmnuInFactM.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.rmnuInFactM.Items.AddRange(New Telerik.WinControls.RadItem() {Me.rmnuInFactsM})
        Me.rmnuInFactM.Name = "rmnuInFactM"
        Me.rmnuInFactM.Text = "برگشت از خرید"
        Me.rmnuInFactM.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'rmnuInFactsM
        '
        Me.rmnuInFactsM.Name = "rmnuInFactsM"
        Me.rmnuInFactsM.Text = "لیست فاکتور برگشت از خرید"
        '
        'rmnuOutFactM
        '
        Me.rmnuOutFactM.ArrowButtonMinSize = New System.Drawing.Size(12, 12)
        Me.rmnuOutFactM.ArrowPosition = Telerik.WinControls.UI.DropDownButtonArrowPosition.Left
        Me.rmnuOutFactM.DropDownDirection = Telerik.WinControls.UI.RadDirection.Down
        Me.rmnuOutFactM.ExpandArrowButton = False
        Me.rmnuOutFactM.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.rmnuOutFactM.Image = My.Resources.Resources.sale_cancel_48
        Me.rmnuOutFactM.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.rmnuOutFactM.Items.AddRange(New Telerik.WinControls.RadItem() {Me.rmnuOutFactsM})
        Me.rmnuOutFactM.Name = "rmnuOutFactM"
        Me.rmnuOutFactM.Text = "برگشت از فروش"
        Me.rmnuOutFactM.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'rmnuOutFactsM
        '
        Me.rmnuOutFactsM.Name = "rmnuOutFactsM"
        Me.rmnuOutFactsM.Text = "لیست فاکتور برگشت از فروش"
        '
        'RibbonGroup_Storage
        '
        Me.RibbonGroup_Storage.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.RibbonGroup_Storage.Items.AddRange(New Telerik.WinControls.RadItem() {Me.rmnuStoreReceipt, Me.rmnuFromStorageToStorage})
        Me.RibbonGroup_Storage.Name = "RibbonGroup_Storage"
        Me.RibbonGroup_Storage.Text = "عملیات انبار"
        '
        'rmnuStoreReceipt
        '
        Me.rmnuStoreReceipt.ArrowButtonMinSize = New System.Drawing.Size(12, 12)
        Me.rmnuStoreReceipt.ArrowPosition = Telerik.WinControls.UI.DropDownButtonArrowPosition.Left
        Me.rmnuStoreReceipt.DropDownDirection = Telerik.WinControls.UI.RadDirection.Down
        Me.rmnuStoreReceipt.ExpandArrowButton = False
        Me.rmnuStoreReceipt.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.rmnuStoreReceipt.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.rmnuStoreReceipt.Items.AddRange(New Telerik.WinControls.RadItem() {Me.rmnuStoreReceipts})
        Me.rmnuStoreReceipt.Name = "rmnuStoreReceipt"
        Me.rmnuStoreReceipt.Text = "رسید انبار"
        Me.rmnuStoreReceipt.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.rmnuStoreReceipt.Visibility = Telerik.WinControls.ElementVisibility.Hidden
        '
        'rmnuStoreReceipts
        '
        Me.rmnuStoreReceipts.Name = "rmnuStoreReceipts"
        Me.rmnuStoreReceipts.Text = "لیست رسید انبار"
        Me.rmnuStoreReceipts.Visibility = Telerik.WinControls.ElementVisibility.Hidden
        '
        'rmnuFromStorageToStorage
        '
        Me.rmnuFromStorageToStorage.ArrowButtonMinSize = New System.Drawing.Size(12, 12)
        Me.rmnuFromStorageToStorage.ArrowPosition = Telerik.WinControls.UI.DropDownButtonArrowPosition.Left
        Me.rmnuFromStorageToStorage.DropDownDirection = Telerik.WinControls.UI.RadDirection.Down
        Me.rmnuFromStorageToStorage.Enabled = False
        Me.rmnuFromStorageToStorage.ExpandArrowButton = False
        Me.rmnuFromStorageToStorage.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.rmnuFromStorageToStorage.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.rmnuFromStorageToStorage.Items.AddRange(New Telerik.WinControls.RadItem() {Me.rmnuFromStorageToStorageList})
        Me.rmnuFromStorageToStorage.Name = "rmnuFromStorageToStorage"
        Me.rmnuFromStorageToStorage.Text = "انتقال از انبار به انبار"
        Me.rmnuFromStorageToStorage.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'rmnuFromStorageToStorageList
        '
        Me.rmnuFromStorageToStorageList.Name = "rmnuFromStorageToStorageList"
        Me.rmnuFromStorageToStorageList.Text = "لیست انتقال از انبار به انبار"
        '
        'RadRibbonBarGroup10
        '
        Me.RadRibbonBarGroup10.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.RadRibbonBarGroup10.Items.AddRange(New Telerik.WinControls.RadItem() {Me.rmnuRcpInsert})
        Me.RadRibbonBarGroup10.Name = "RadRibbonBarGroup10"
        Me.RadRibbonBarGroup10.Text = " تعمیرات"
        '
        'RadRibbonBarGroup100
        '
        Me.RadRibbonBarGroup100.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.RadRibbonBarGroup100.Items.AddRange(New Telerik.WinControls.RadItem() {Me.rmnuCategoryInsert})
        Me.RadRibbonBarGroup100.Name = "RadRibbonBarGroup100"
        Me.RadRibbonBarGroup100.Text = "دسته بندی"
        '
        'rmnuRcpInsert
        '
        Me.rmnuRcpInsert.ArrowButtonMinSize = New System.Drawing.Size(12, 12)
        Me.rmnuRcpInsert.ArrowPosition = Telerik.WinControls.UI.DropDownButtonArrowPosition.Left
        Me.rmnuRcpInsert.DropDownDirection = Telerik.WinControls.UI.RadDirection.Down
        Me.rmnuRcpInsert.ExpandArrowButton = False
        Me.rmnuRcpInsert.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.rmnuRcpInsert.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.rmnuRcpInsert.Items.AddRange(New Telerik.WinControls.RadItem() {Me.rmnuReceipt})
        Me.rmnuRcpInsert.Name = "rmnuRcpInsert"
        Me.rmnuRcpInsert.Text = "رسید تعمیرات"
        Me.rmnuRcpInsert.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'rmnuReceipt
        '
        Me.rmnuReceipt.Name = "rmnuReceipt"
        Me.rmnuReceipt.Text = "لیست رسید تعمیرات"
        Me.rmnuReceipt.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'rmnuCategoryInsert
        '
        Me.rmnuCategoryInsert.ArrowButtonMinSize = New System.Drawing.Size(12, 12)
        Me.rmnuCategoryInsert.ArrowPosition = Telerik.WinControls.UI.DropDownButtonArrowPosition.Left
        Me.rmnuCategoryInsert.DropDownDirection = Telerik.WinControls.UI.RadDirection.Down
        Me.rmnuCategoryInsert.ExpandArrowButton = False
        Me.rmnuCategoryInsert.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.rmnuCategoryInsert.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.rmnuCategoryInsert.Items.AddRange(New Telerik.WinControls.RadItem() {Me.rmnuCategory})
        Me.rmnuCategoryInsert.Name = "rmnuCategoryInsert"
        Me.rmnuCategoryInsert.Text = "تعریف دسته بندی"
        Me.rmnuCategoryInsert.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'rmnuCategory
        '
        Me.rmnuCategory.Name = "rmnuCategory"
        Me.rmnuCategory.Text = "لیست دسته بندی"
        Me.rmnuCategory.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'RadRibbonBarGroup11
        '
        Me.RadRibbonBarGroup11.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.RadRibbonBarGroup11.Items.AddRange(New Telerik.WinControls.RadItem() {Me.rmnuRental})
        Me.RadRibbonBarGroup11.Name = "RadRibbonBarGroup11"
        Me.RadRibbonBarGroup11.Text = "اجاره نامه"
        '
        'rmnuRental
        '
        Me.rmnuRental.ArrowButtonMinSize = New System.Drawing.Size(12, 12)
        Me.rmnuRental.ArrowPosition = Telerik.WinControls.UI.DropDownButtonArrowPosition.Left
        Me.rmnuRental.DropDownDirection = Telerik.WinControls.UI.RadDirection.Down
        Me.rmnuRental.ExpandArrowButton = False
        Me.rmnuRental.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.rmnuRental.Image = My.Resources.Resources._133_48
        Me.rmnuRental.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.rmnuRental.Items.AddRange(New Telerik.WinControls.RadItem() {Me.rmnuRentals})
        Me.rmnuRental.Name = "rmnuRental"
        Me.rmnuRental.Text = "اجاره نامه"
        Me.rmnuRental.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'rmnuRentals
        '
        Me.rmnuRentals.Name = "rmnuRentals"
        Me.rmnuRentals.Text = "لیست اجاره نامه ها"
        '
        'rmnuProperty
        '
        Me.rmnuProperty.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.rmnuProperty.IsSelected = False
        Me.rmnuProperty.Items.AddRange(New Telerik.WinControls.RadItem() {Me.RadRibbonBarGroup18, Me.RadRibbonBarGroup1})
        Me.rmnuProperty.Name = "rmnuProperty"
        Me.rmnuProperty.Text = "اموال"
        Me.rmnuProperty.UseMnemonic = False
        '
        'RadRibbonBarGroup18
        '
        Me.RadRibbonBarGroup18.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.RadRibbonBarGroup18.Items.AddRange(New Telerik.WinControls.RadItem() {Me.rmnuFurniture})
        Me.RadRibbonBarGroup18.Name = "RadRibbonBarGroup18"
        Me.RadRibbonBarGroup18.Text = " "
        '
        'rmnuFurniture
        '
        Me.rmnuFurniture.ArrowButtonMinSize = New System.Drawing.Size(12, 12)
        Me.rmnuFurniture.ArrowPosition = Telerik.WinControls.UI.DropDownButtonArrowPosition.Left
        Me.rmnuFurniture.DropDownDirection = Telerik.WinControls.UI.RadDirection.Down
        Me.rmnuFurniture.ExpandArrowButton = False
        Me.rmnuFurniture.Image = My.Resources.Resources._78_48
        Me.rmnuFurniture.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.rmnuFurniture.Items.AddRange(New Telerik.WinControls.RadItem() {Me.rmnuFrInsert})
        Me.rmnuFurniture.Name = "rmnuFurniture"
        Me.rmnuFurniture.Text = "لیست اموال"
        Me.rmnuFurniture.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'rmnuFrInsert
        '
        Me.rmnuFrInsert.Name = "rmnuFrInsert"
        Me.rmnuFrInsert.Text = "اموال جدید"
        Me.rmnuFrInsert.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'RadRibbonBarGroup1
        '
        Me.RadRibbonBarGroup1.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.RadRibbonBarGroup1.Items.AddRange(New Telerik.WinControls.RadItem() {Me.rmnuFrType})
        Me.RadRibbonBarGroup1.Name = "RadRibbonBarGroup1"
        Me.RadRibbonBarGroup1.Text = " "
        '
        'rmnuFrType
        '
        Me.rmnuFrType.ArrowButtonMinSize = New System.Drawing.Size(12, 12)
        Me.rmnuFrType.ArrowPosition = Telerik.WinControls.UI.DropDownButtonArrowPosition.Left
        Me.rmnuFrType.DropDownDirection = Telerik.WinControls.UI.RadDirection.Down
        Me.rmnuFrType.ExpandArrowButton = False
        Me.rmnuFrType.Image = My.Resources.Resources._162_48
        Me.rmnuFrType.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.rmnuFrType.Items.AddRange(New Telerik.WinControls.RadItem() {Me.rmnuFTInsert})
        Me.rmnuFrType.Name = "rmnuFrType"
        Me.rmnuFrType.Text = "لیست نوع اموال"
        Me.rmnuFrType.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'rmnuFTInsert
        '
        Me.rmnuFTInsert.Name = "rmnuFTInsert"
        Me.rmnuFTInsert.Text = "نوع اموال جدید"
        '
        'rmnuPerson
        '
        Me.rmnuPerson.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.rmnuPerson.IsSelected = False
        Me.rmnuPerson.Items.AddRange(New Telerik.WinControls.RadItem() {Me.RadRibbonBarGroup19, Me.RadRibbonBarGroup20, Me.RadRibbonBarGroup21, Me.RadRibbonBarGroup22})
        Me.rmnuPerson.Name = "rmnuPerson"
        Me.rmnuPerson.Text = "اشخاص"
        Me.rmnuPerson.UseMnemonic = False
        '
        'RadRibbonBarGroup19
        '
        Me.RadRibbonBarGroup19.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.RadRibbonBarGroup19.Items.AddRange(New Telerik.WinControls.RadItem() {Me.rmnuPersons, Me.rmnuPGroups})
        Me.RadRibbonBarGroup19.Name = "RadRibbonBarGroup19"
        Me.RadRibbonBarGroup19.Text = " "
        '
        'rmnuPersons
        '
        Me.rmnuPersons.ArrowButtonMinSize = New System.Drawing.Size(12, 12)
        Me.rmnuPersons.ArrowPosition = Telerik.WinControls.UI.DropDownButtonArrowPosition.Left
        Me.rmnuPersons.DropDownDirection = Telerik.WinControls.UI.RadDirection.Down
        Me.rmnuPersons.ExpandArrowButton = False
        Me.rmnuPersons.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.rmnuPersons.Image = My.Resources.Resources._160_48
        Me.rmnuPersons.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.rmnuPersons.Items.AddRange(New Telerik.WinControls.RadItem() {Me.rmnuPInsert, Me.rmnuPHistory})
        Me.rmnuPersons.Name = "rmnuPersons"
        Me.rmnuPersons.Text = "لیست اشخاص"
        Me.rmnuPersons.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'rmnuPInsert
        '
        Me.rmnuPInsert.Name = "rmnuPInsert"
        Me.rmnuPInsert.Text = "شخص جدید"
        '
        'rmnuPHistory
        '
        Me.rmnuPHistory.Name = "rmnuPHistory"
        Me.rmnuPHistory.Text = "لیست حساب اشخاص" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[جزییات فاکتور]"
        '
        'rmnuPGroups
        '
        Me.rmnuPGroups.ArrowButtonMinSize = New System.Drawing.Size(12, 12)
        Me.rmnuPGroups.ArrowPosition = Telerik.WinControls.UI.DropDownButtonArrowPosition.Left
        Me.rmnuPGroups.DropDownDirection = Telerik.WinControls.UI.RadDirection.Down
        Me.rmnuPGroups.ExpandArrowButton = False
        Me.rmnuPGroups.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.rmnuPGroups.Image = My.Resources.Resources._162_48
        Me.rmnuPGroups.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.rmnuPGroups.Items.AddRange(New Telerik.WinControls.RadItem() {Me.rmnuPGInsert})
        Me.rmnuPGroups.Name = "rmnuPGroups"
        Me.rmnuPGroups.Text = "لیست گروه اشخاص"
        Me.rmnuPGroups.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'rmnuPGInsert
        '
        Me.rmnuPGInsert.Name = "rmnuPGInsert"
        Me.rmnuPGInsert.Text = "گروه اشخاص جدید"
        '
        'RadRibbonBarGroup20
        '
        Me.RadRibbonBarGroup20.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.RadRibbonBarGroup20.Items.AddRange(New Telerik.WinControls.RadItem() {Me.rmnuMoney})
        Me.RadRibbonBarGroup20.Name = "RadRibbonBarGroup20"
        Me.RadRibbonBarGroup20.Text = " "
        '
        'rmnuMoney
        '
        Me.rmnuMoney.ArrowButtonMinSize = New System.Drawing.Size(12, 12)
        Me.rmnuMoney.ArrowPosition = Telerik.WinControls.UI.DropDownButtonArrowPosition.Left
        Me.rmnuMoney.DropDownDirection = Telerik.WinControls.UI.RadDirection.Down
        Me.rmnuMoney.ExpandArrowButton = False
        Me.rmnuMoney.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.rmnuMoney.Image = My.Resources.Resources._78_48
        Me.rmnuMoney.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.rmnuMoney.Items.AddRange(New Telerik.WinControls.RadItem() {Me.rmnuMInsert})
        Me.rmnuMoney.Name = "rmnuMoney"
        Me.rmnuMoney.Text = "لیست سرمایه"
        Me.rmnuMoney.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'rmnuMInsert
        '
        Me.rmnuMInsert.Name = "rmnuMInsert"
        Me.rmnuMInsert.Text = "سرمایه جدید"
        '
        'RadRibbonBarGroup21
        '
        Me.RadRibbonBarGroup21.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.RadRibbonBarGroup21.Items.AddRange(New Telerik.WinControls.RadItem() {Me.rmnuEqInsert})
        Me.RadRibbonBarGroup21.Name = "RadRibbonBarGroup21"
        Me.RadRibbonBarGroup21.Text = " "
        '
        'rmnuEqInsert
        '
        Me.rmnuEqInsert.ArrowButtonMinSize = New System.Drawing.Size(12, 12)
        Me.rmnuEqInsert.ArrowPosition = Telerik.WinControls.UI.DropDownButtonArrowPosition.Left
        Me.rmnuEqInsert.DropDownDirection = Telerik.WinControls.UI.RadDirection.Down
        Me.rmnuEqInsert.ExpandArrowButton = False
        Me.rmnuEqInsert.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.rmnuEqInsert.Image = My.Resources.Resources._237_48
        Me.rmnuEqInsert.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.rmnuEqInsert.Items.AddRange(New Telerik.WinControls.RadItem() {Me.rmnuEqulize})
        Me.rmnuEqInsert.Name = "rmnuEqInsert"
        Me.rmnuEqInsert.Text = "دریافت و پرداخت"
        Me.rmnuEqInsert.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'rmnuEqulize
        '
        Me.rmnuEqulize.Name = "rmnuEqulize"
        Me.rmnuEqulize.Text = "لیست دریافت و پرداخت"
        '
        'RadRibbonBarGroup22
        '
        Me.RadRibbonBarGroup22.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.RadRibbonBarGroup22.Items.AddRange(New Telerik.WinControls.RadItem() {Me.rmnuAsnInsert})
        Me.RadRibbonBarGroup22.Name = "RadRibbonBarGroup22"
        Me.RadRibbonBarGroup22.Text = " "
        '
        'rmnuAsnInsert
        '
        Me.rmnuAsnInsert.ArrowButtonMinSize = New System.Drawing.Size(12, 12)
        Me.rmnuAsnInsert.ArrowPosition = Telerik.WinControls.UI.DropDownButtonArrowPosition.Left
        Me.rmnuAsnInsert.DropDownDirection = Telerik.WinControls.UI.RadDirection.Down
        Me.rmnuAsnInsert.ExpandArrowButton = False
        Me.rmnuAsnInsert.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.rmnuAsnInsert.Image = My.Resources.Resources._156_48
        Me.rmnuAsnInsert.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.rmnuAsnInsert.Items.AddRange(New Telerik.WinControls.RadItem() {Me.rmnuAssurance})
        Me.rmnuAsnInsert.Name = "rmnuAsnInsert"
        Me.rmnuAsnInsert.Text = "چک|سند ضمانتی"
        Me.rmnuAsnInsert.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'rmnuAssurance
        '
        Me.rmnuAssurance.Name = "rmnuAssurance"
        Me.rmnuAssurance.Text = "لیست چک|اسناد ضمانتی"
        '
        'rmnuGoods
        '
        Me.rmnuGoods.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.rmnuGoods.IsSelected = False
        Me.rmnuGoods.Items.AddRange(New Telerik.WinControls.RadItem() {Me.RadRibbonBarGroup12, Me.RadRibbonBarGroup13, Me.RadRibbonBarGroup14, Me.RadRibbonBarGroup15, Me.RadRibbonBarGroup9})
        Me.rmnuGoods.Name = "rmnuGoods"
        Me.rmnuGoods.Text = "کالا"
        Me.rmnuGoods.UseMnemonic = False
        '
        'RadRibbonBarGroup12
        '
        Me.RadRibbonBarGroup12.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.RadRibbonBarGroup12.Items.AddRange(New Telerik.WinControls.RadItem() {Me.rmnuGood})
        Me.RadRibbonBarGroup12.Name = "RadRibbonBarGroup12"
        Me.RadRibbonBarGroup12.Text = ""
        '
        'rmnuGood
        '
        Me.rmnuGood.ArrowButtonMinSize = New System.Drawing.Size(12, 12)
        Me.rmnuGood.ArrowPosition = Telerik.WinControls.UI.DropDownButtonArrowPosition.Left
        Me.rmnuGood.DropDownDirection = Telerik.WinControls.UI.RadDirection.Down
        Me.rmnuGood.ExpandArrowButton = False
        Me.rmnuGood.Image = My.Resources.Resources._202_48
        Me.rmnuGood.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.rmnuGood.Items.AddRange(New Telerik.WinControls.RadItem() {Me.rmnuGInsert})
        Me.rmnuGood.Name = "rmnuGood"
        Me.rmnuGood.Text = "لیست کالا ها"
        Me.rmnuGood.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.rmnuGood.UseCompatibleTextRendering = False
        '
        'rmnuGInsert
        '
        Me.rmnuGInsert.Name = "rmnuGInsert"
        Me.rmnuGInsert.Text = "کالای جدید"
        Me.rmnuGInsert.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.rmnuGInsert.UseCompatibleTextRendering = False
        '
        'RadRibbonBarGroup13
        '
        Me.RadRibbonBarGroup13.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.RadRibbonBarGroup13.Items.AddRange(New Telerik.WinControls.RadItem() {Me.rmnuStorage})
        Me.RadRibbonBarGroup13.Name = "RadRibbonBarGroup13"
        Me.RadRibbonBarGroup13.Text = ""
        '
        'rmnuStorage
        '
        Me.rmnuStorage.ArrowButtonMinSize = New System.Drawing.Size(12, 12)
        Me.rmnuStorage.ArrowPosition = Telerik.WinControls.UI.DropDownButtonArrowPosition.Left
        Me.rmnuStorage.DropDownDirection = Telerik.WinControls.UI.RadDirection.Down
        Me.rmnuStorage.ExpandArrowButton = False
        Me.rmnuStorage.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.rmnuStorage.Items.AddRange(New Telerik.WinControls.RadItem() {Me.rmnuSInsert})
        Me.rmnuStorage.Name = "rmnuStorage"
        Me.rmnuStorage.Text = "لیست انبارها"
        Me.rmnuStorage.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.rmnuStorage.UseCompatibleTextRendering = False
        '
        'rmnuSInsert
        '
        Me.rmnuSInsert.Name = "rmnuSInsert"
        Me.rmnuSInsert.Text = "انبار جدید"
        Me.rmnuSInsert.UseCompatibleTextRendering = False
        '
        'RadRibbonBarGroup14
        '
        Me.RadRibbonBarGroup14.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.RadRibbonBarGroup14.Items.AddRange(New Telerik.WinControls.RadItem() {Me.rmnuGGroups})
        Me.RadRibbonBarGroup14.Name = "RadRibbonBarGroup14"
        Me.RadRibbonBarGroup14.Text = ""
        '
        'rmnuGGroups
        '
        Me.rmnuGGroups.ArrowButtonMinSize = New System.Drawing.Size(12, 12)
        Me.rmnuGGroups.ArrowPosition = Telerik.WinControls.UI.DropDownButtonArrowPosition.Left
        Me.rmnuGGroups.DropDownDirection = Telerik.WinControls.UI.RadDirection.Down
        Me.rmnuGGroups.ExpandArrowButton = False
        Me.rmnuGGroups.Image = My.Resources.Resources._162_48
        Me.rmnuGGroups.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.rmnuGGroups.Items.AddRange(New Telerik.WinControls.RadItem() {Me.rmnuGGInsert})
        Me.rmnuGGroups.Name = "rmnuGGroups"
        Me.rmnuGGroups.Text = "لیست گروه کالا"
        Me.rmnuGGroups.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'rmnuGGInsert
        '
        Me.rmnuGGInsert.Name = "rmnuGGInsert"
        Me.rmnuGGInsert.Text = "گروه کالا جدید"
        Me.rmnuGGInsert.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'RadRibbonBarGroup15
        '
        Me.RadRibbonBarGroup15.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.RadRibbonBarGroup15.Items.AddRange(New Telerik.WinControls.RadItem() {Me.rmnuBCPrint})
        Me.RadRibbonBarGroup15.Name = "RadRibbonBarGroup15"
        Me.RadRibbonBarGroup15.Text = " "
        '
        'rmnuBCPrint
        '
        Me.rmnuBCPrint.Image = My.Resources.Resources.F_Bus_barcode_48x48
        Me.rmnuBCPrint.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.rmnuBCPrint.Name = "rmnuBCPrint"
        Me.rmnuBCPrint.Text = "چاپ بارکد"
        Me.rmnuBCPrint.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'RadRibbonBarGroup9
        '
        Me.RadRibbonBarGroup9.Items.AddRange(New Telerik.WinControls.RadItem() {Me.rmnuGGroups2})
        Me.RadRibbonBarGroup9.Name = "RadRibbonBarGroup9"
        Me.RadRibbonBarGroup9.Text = " "
        Me.RadRibbonBarGroup9.Visibility = Telerik.WinControls.ElementVisibility.Hidden
        '
        'rmnuGGroups2
        '
        Me.rmnuGGroups2.ArrowButtonMinSize = New System.Drawing.Size(12, 12)
        Me.rmnuGGroups2.ArrowPosition = Telerik.WinControls.UI.DropDownButtonArrowPosition.Left
        Me.rmnuGGroups2.DropDownDirection = Telerik.WinControls.UI.RadDirection.Down
        Me.rmnuGGroups2.ExpandArrowButton = False
        Me.rmnuGGroups2.Items.AddRange(New Telerik.WinControls.RadItem() {Me.rmnuGGInsert2})
        Me.rmnuGGroups2.Name = "rmnuGGroups2"
        Me.rmnuGGroups2.Text = "لیست گروه کالا دوم"
        Me.rmnuGGroups2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.rmnuGGroups2.Visibility = Telerik.WinControls.ElementVisibility.Hidden
        '
        'rmnuGGInsert2
        '
        Me.rmnuGGInsert2.Name = "rmnuGGInsert2"
        Me.rmnuGGInsert2.Text = "گروه کالا دوم جدید"
        Me.rmnuGGInsert2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'rmnuCostIncome
        '
        Me.rmnuCostIncome.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.rmnuCostIncome.Items.AddRange(New Telerik.WinControls.RadItem() {Me.RadRibbonBarGroup26, Me.RadRibbonBarGroup27})
        Me.rmnuCostIncome.Name = "rmnuCostIncome"
        Me.rmnuCostIncome.Text = "هزینه | درآمد"
        Me.rmnuCostIncome.UseMnemonic = False
        '
        'RadRibbonBarGroup26
        '
        Me.RadRibbonBarGroup26.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.RadRibbonBarGroup26.Items.AddRange(New Telerik.WinControls.RadItem() {Me.rmnuHInsert})
        Me.RadRibbonBarGroup26.Name = "RadRibbonBarGroup26"
        Me.RadRibbonBarGroup26.Text = " "
        '
        'rmnuHInsert
        '
        Me.rmnuHInsert.ArrowButtonMinSize = New System.Drawing.Size(12, 12)
        Me.rmnuHInsert.ArrowPosition = Telerik.WinControls.UI.DropDownButtonArrowPosition.Left
        Me.rmnuHInsert.DropDownDirection = Telerik.WinControls.UI.RadDirection.Down
        Me.rmnuHInsert.ExpandArrowButton = False
        Me.rmnuHInsert.Image = My.Resources.Resources._248_48
        Me.rmnuHInsert.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.rmnuHInsert.Items.AddRange(New Telerik.WinControls.RadItem() {Me.rmnuHHistory})
        Me.rmnuHInsert.Name = "rmnuHInsert"
        Me.rmnuHInsert.Text = "هزینه درآمد"
        Me.rmnuHInsert.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'rmnuHHistory
        '
        Me.rmnuHHistory.Name = "rmnuHHistory"
        Me.rmnuHHistory.Text = "لیست هزینه درآمد"
        '
        'RadRibbonBarGroup27
        '
        Me.RadRibbonBarGroup27.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.RadRibbonBarGroup27.Items.AddRange(New Telerik.WinControls.RadItem() {Me.rmnuHType})
        Me.RadRibbonBarGroup27.Name = "RadRibbonBarGroup27"
        Me.RadRibbonBarGroup27.Text = " "
        '
        'rmnuHType
        '
        Me.rmnuHType.ArrowButtonMinSize = New System.Drawing.Size(12, 12)
        Me.rmnuHType.ArrowPosition = Telerik.WinControls.UI.DropDownButtonArrowPosition.Left
        Me.rmnuHType.DropDownDirection = Telerik.WinControls.UI.RadDirection.Down
        Me.rmnuHType.ExpandArrowButton = False
        Me.rmnuHType.Image = My.Resources.Resources._162_48
        Me.rmnuHType.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.rmnuHType.Items.AddRange(New Telerik.WinControls.RadItem() {Me.rmnuHTInsert})
        Me.rmnuHType.Name = "rmnuHType"
        Me.rmnuHType.Text = "لیست نوع هزینه درآمد"
        Me.rmnuHType.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'rmnuHTInsert
        '
        Me.rmnuHTInsert.Name = "rmnuHTInsert"
        Me.rmnuHTInsert.Text = "نوع هزینه درآمد جدید"
        '
        'rmnuCash
        '
        Me.rmnuCash.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.rmnuCash.IsSelected = False
        Me.rmnuCash.Items.AddRange(New Telerik.WinControls.RadItem() {Me.RadRibbonBarGroup16, Me.RadRibbonBarGroup17})
        Me.rmnuCash.Name = "rmnuCash"
        Me.rmnuCash.Text = "صندوق"
        Me.rmnuCash.UseMnemonic = False
        '
        'RadRibbonBarGroup16
        '
        Me.RadRibbonBarGroup16.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.RadRibbonBarGroup16.Items.AddRange(New Telerik.WinControls.RadItem() {Me.rmnuCashs})
        Me.RadRibbonBarGroup16.Name = "RadRibbonBarGroup16"
        Me.RadRibbonBarGroup16.Text = " "
        '
        'rmnuCashs
        '
        Me.rmnuCashs.ArrowButtonMinSize = New System.Drawing.Size(12, 12)
        Me.rmnuCashs.ArrowPosition = Telerik.WinControls.UI.DropDownButtonArrowPosition.Left
        Me.rmnuCashs.DropDownDirection = Telerik.WinControls.UI.RadDirection.Down
        Me.rmnuCashs.ExpandArrowButton = False
        Me.rmnuCashs.Image = My.Resources.Resources._175_48
        Me.rmnuCashs.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.rmnuCashs.Items.AddRange(New Telerik.WinControls.RadItem() {Me.rmnuCInsert})
        Me.rmnuCashs.Name = "rmnuCashs"
        Me.rmnuCashs.Text = "لیست صندوق ها"
        Me.rmnuCashs.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'rmnuCInsert
        '
        Me.rmnuCInsert.Name = "rmnuCInsert"
        Me.rmnuCInsert.Text = "صندوق جدید"
        '
        'RadRibbonBarGroup17
        '
        Me.RadRibbonBarGroup17.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.RadRibbonBarGroup17.Items.AddRange(New Telerik.WinControls.RadItem() {Me.rmnuFCTC})
        Me.RadRibbonBarGroup17.Name = "RadRibbonBarGroup17"
        Me.RadRibbonBarGroup17.Text = " "
        '
        'rmnuFCTC
        '
        Me.rmnuFCTC.ArrowButtonMinSize = New System.Drawing.Size(12, 12)
        Me.rmnuFCTC.ArrowPosition = Telerik.WinControls.UI.DropDownButtonArrowPosition.Left
        Me.rmnuFCTC.DropDownDirection = Telerik.WinControls.UI.RadDirection.Down
        Me.rmnuFCTC.ExpandArrowButton = False
        Me.rmnuFCTC.Image = My.Resources.Resources._185_48
        Me.rmnuFCTC.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.rmnuFCTC.Items.AddRange(New Telerik.WinControls.RadItem() {Me.rmnuFCTCInsert})
        Me.rmnuFCTC.Name = "rmnuFCTC"
        Me.rmnuFCTC.Text = "لیست نقل و انتقالات"
        Me.rmnuFCTC.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'rmnuFCTCInsert
        '
        Me.rmnuFCTCInsert.Name = "rmnuFCTCInsert"
        Me.rmnuFCTCInsert.Text = "انتقال جدید"
        '
        'rmnuHdrBank
        '
        Me.rmnuHdrBank.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.rmnuHdrBank.IsSelected = False
        Me.rmnuHdrBank.Items.AddRange(New Telerik.WinControls.RadItem() {Me.RadRibbonBarGroup28, Me.RadRibbonBarGroup29, Me.RadRibbonBarGroup30})
        Me.rmnuHdrBank.Name = "rmnuHdrBank"
        Me.rmnuHdrBank.Text = "بانک"
        Me.rmnuHdrBank.UseMnemonic = False
        '
        'RadRibbonBarGroup28
        '
        Me.RadRibbonBarGroup28.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.RadRibbonBarGroup28.Items.AddRange(New Telerik.WinControls.RadItem() {Me.rmnuBanks})
        Me.RadRibbonBarGroup28.Name = "RadRibbonBarGroup28"
        Me.RadRibbonBarGroup28.Text = " "
        '
        'rmnuBanks
        '
        Me.rmnuBanks.ArrowButtonMinSize = New System.Drawing.Size(12, 12)
        Me.rmnuBanks.ArrowPosition = Telerik.WinControls.UI.DropDownButtonArrowPosition.Left
        Me.rmnuBanks.DropDownDirection = Telerik.WinControls.UI.RadDirection.Down
        Me.rmnuBanks.ExpandArrowButton = False
        Me.rmnuBanks.Image = My.Resources.Resources._226_48
        Me.rmnuBanks.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.rmnuBanks.Items.AddRange(New Telerik.WinControls.RadItem() {Me.rmnuBInsert})
        Me.rmnuBanks.Name = "rmnuBanks"
        Me.rmnuBanks.Text = "لیست بانک ها"
        Me.rmnuBanks.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'rmnuBInsert
        '
        Me.rmnuBInsert.Name = "rmnuBInsert"
        Me.rmnuBInsert.Text = "بانک جدید"
        '
        'RadRibbonBarGroup29
        '
        Me.RadRibbonBarGroup29.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.RadRibbonBarGroup29.Items.AddRange(New Telerik.WinControls.RadItem() {Me.rmnuFInsert, Me.rmnuFBTB, Me.rmnuFBTC})
        Me.RadRibbonBarGroup29.Name = "RadRibbonBarGroup29"
        Me.RadRibbonBarGroup29.Text = "واریز | انتقال"
        '
        'rmnuFInsert
        '
        Me.rmnuFInsert.ArrowButtonMinSize = New System.Drawing.Size(12, 12)
        Me.rmnuFInsert.ArrowPosition = Telerik.WinControls.UI.DropDownButtonArrowPosition.Left
        Me.rmnuFInsert.DropDownDirection = Telerik.WinControls.UI.RadDirection.Down
        Me.rmnuFInsert.ExpandArrowButton = False
        Me.rmnuFInsert.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.rmnuFInsert.Image = My.Resources.Resources._2_48
        Me.rmnuFInsert.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.rmnuFInsert.Items.AddRange(New Telerik.WinControls.RadItem() {Me.rmnuFiches})
        Me.rmnuFInsert.Name = "rmnuFInsert"
        Me.rmnuFInsert.Text = "واریز به حساب"
        Me.rmnuFInsert.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'rmnuFiches
        '
        Me.rmnuFiches.Name = "rmnuFiches"
        Me.rmnuFiches.Text = "لیست واریز به حساب"
        '
        'rmnuFBTB
        '
        Me.rmnuFBTB.Image = My.Resources.Resources.F_Mny_bank_transfer_48x48
        Me.rmnuFBTB.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.rmnuFBTB.Name = "rmnuFBTB"
        Me.rmnuFBTB.Text = "انتقال از بانک به بانک"
        Me.rmnuFBTB.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'rmnuFBTC
        '
        Me.rmnuFBTC.Image = My.Resources.Resources._87_48
        Me.rmnuFBTC.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.rmnuFBTC.Name = "rmnuFBTC"
        Me.rmnuFBTC.Text = "انتقال از بانک به صندوق"
        Me.rmnuFBTC.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'RadRibbonBarGroup30
        '
        Me.RadRibbonBarGroup30.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.RadRibbonBarGroup30.Items.AddRange(New Telerik.WinControls.RadItem() {Me.rmnuPCheque, Me.rmnuRCheque})
        Me.RadRibbonBarGroup30.Name = "RadRibbonBarGroup30"
        Me.RadRibbonBarGroup30.Text = "چک"
        '
        'rmnuPCheque
        '
        Me.rmnuPCheque.Image = My.Resources.Resources._159_48
        Me.rmnuPCheque.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.rmnuPCheque.Name = "rmnuPCheque"
        Me.rmnuPCheque.Text = "چک های پرداختی"
        Me.rmnuPCheque.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'rmnuRCheque
        '
        Me.rmnuRCheque.Image = My.Resources.Resources._110_48
        Me.rmnuRCheque.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.rmnuRCheque.Name = "rmnuRCheque"
        Me.rmnuRCheque.Text = "چک های دریافتی"
        Me.rmnuRCheque.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'rmnuHdrSetting
        '
        Me.rmnuHdrSetting.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.rmnuHdrSetting.IsSelected = False
        Me.rmnuHdrSetting.Items.AddRange(New Telerik.WinControls.RadItem() {Me.RadRibbonBarGroup31, Me.RadRibbonBarGroup32, Me.RadRibbonBarGroup40, Me.RadRibbonBarGroup33, Me.RadRibbonBarGroup34})
        Me.rmnuHdrSetting.Name = "rmnuHdrSetting"
        Me.rmnuHdrSetting.Text = "تنظیمات"
        Me.rmnuHdrSetting.UseMnemonic = False
        '
        'RadRibbonBarGroup31
        '
        Me.RadRibbonBarGroup31.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.RadRibbonBarGroup31.Items.AddRange(New Telerik.WinControls.RadItem() {Me.rmnuMessages})
        Me.RadRibbonBarGroup31.Name = "RadRibbonBarGroup31"
        Me.RadRibbonBarGroup31.Text = " "
        '
        'rmnuMessages
        '
        Me.rmnuMessages.ArrowButtonMinSize = New System.Drawing.Size(12, 12)
        Me.rmnuMessages.ArrowPosition = Telerik.WinControls.UI.DropDownButtonArrowPosition.Left
        Me.rmnuMessages.DropDownDirection = Telerik.WinControls.UI.RadDirection.Down
        Me.rmnuMessages.ExpandArrowButton = False
        Me.rmnuMessages.Image = My.Resources.Resources.mail_48
        Me.rmnuMessages.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.rmnuMessages.Items.AddRange(New Telerik.WinControls.RadItem() {Me.rmnuMgInsert})
        Me.rmnuMessages.Name = "rmnuMessages"
        Me.rmnuMessages.Text = "پیام ها"
        Me.rmnuMessages.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'rmnuMgInsert
        '
        Me.rmnuMgInsert.Name = "rmnuMgInsert"
        Me.rmnuMgInsert.Text = "پیام جدید"
        '
        'RadRibbonBarGroup32
        '
        Me.RadRibbonBarGroup32.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.RadRibbonBarGroup32.Items.AddRange(New Telerik.WinControls.RadItem() {Me.rmnuUsers})
        Me.RadRibbonBarGroup32.Name = "RadRibbonBarGroup32"
        Me.RadRibbonBarGroup32.Text = " "
        '
        'rmnuUsers
        '
        Me.rmnuUsers.ArrowButtonMinSize = New System.Drawing.Size(12, 12)
        Me.rmnuUsers.ArrowPosition = Telerik.WinControls.UI.DropDownButtonArrowPosition.Left
        Me.rmnuUsers.DropDownDirection = Telerik.WinControls.UI.RadDirection.Down
        Me.rmnuUsers.ExpandArrowButton = False
        Me.rmnuUsers.Image = My.Resources.Resources.Usr_group_3_48x48
        Me.rmnuUsers.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.rmnuUsers.Items.AddRange(New Telerik.WinControls.RadItem() {Me.rmnuUInsert})
        Me.rmnuUsers.Name = "rmnuUsers"
        Me.rmnuUsers.Text = "کاربران"
        Me.rmnuUsers.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'rmnuUInsert
        '
        Me.rmnuUInsert.Name = "rmnuUInsert"
        Me.rmnuUInsert.Text = "کاربر جدید"
        '
        'RadRibbonBarGroup40
        '
        Me.RadRibbonBarGroup40.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.RadRibbonBarGroup40.Items.AddRange(New Telerik.WinControls.RadItem() {Me.rmnuParts})
        Me.RadRibbonBarGroup40.Name = "RadRibbonBarGroup40"
        Me.RadRibbonBarGroup40.Text = " "
        '
        'rmnuParts
        '
        Me.rmnuParts.ArrowButtonMinSize = New System.Drawing.Size(12, 12)
        Me.rmnuParts.ArrowPosition = Telerik.WinControls.UI.DropDownButtonArrowPosition.Left
        Me.rmnuParts.DropDownDirection = Telerik.WinControls.UI.RadDirection.Down
        Me.rmnuParts.ExpandArrowButton = False
        Me.rmnuParts.Image = My.Resources.Resources.G_Cor_Organize_48x48
        Me.rmnuParts.Items.AddRange(New Telerik.WinControls.RadItem() {Me.rmnuPtInsert})
        Me.rmnuParts.Name = "rmnuParts"
        Me.rmnuParts.Text = "بخش ها"
        Me.rmnuParts.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'rmnuPtInsert
        '
        Me.rmnuPtInsert.Name = "rmnuPtInsert"
        Me.rmnuPtInsert.Text = "بخش جدید"
        '
        'RadRibbonBarGroup33
        '
        Me.RadRibbonBarGroup33.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.RadRibbonBarGroup33.Items.AddRange(New Telerik.WinControls.RadItem() {Me.rmnuSettings, Me.rmnuCover})
        Me.RadRibbonBarGroup33.Name = "RadRibbonBarGroup33"
        Me.RadRibbonBarGroup33.Text = " "
        '
        'rmnuSettings
        '
        Me.rmnuSettings.Image = My.Resources.Resources.options_48x48
        Me.rmnuSettings.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.rmnuSettings.Name = "rmnuSettings"
        Me.rmnuSettings.Text = "تنظیمات برنامه"
        Me.rmnuSettings.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'rmnuCover
        '
        Me.rmnuCover.Image = My.Resources.Resources.G_Eml_Settings_48x48
        Me.rmnuCover.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.rmnuCover.Name = "rmnuCover"
        Me.rmnuCover.Text = "تنظیمات ظاهر"
        Me.rmnuCover.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'RadRibbonBarGroup34
        '
        Me.RadRibbonBarGroup34.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.RadRibbonBarGroup34.Items.AddRange(New Telerik.WinControls.RadItem() {Me.rmnuCallerIDSettings})
        Me.RadRibbonBarGroup34.Name = "RadRibbonBarGroup34"
        Me.RadRibbonBarGroup34.Text = " "
        '
        'rmnuCallerIDSettings
        '
        Me.rmnuCallerIDSettings.Image = My.Resources.Resources._17_48
        Me.rmnuCallerIDSettings.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.rmnuCallerIDSettings.Name = "rmnuCallerIDSettings"
        Me.rmnuCallerIDSettings.Text = "تنظیمات Caller ID"
        Me.rmnuCallerIDSettings.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'rmnuDoc
        '
        Me.rmnuDoc.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.rmnuDoc.IsSelected = False
        Me.rmnuDoc.Items.AddRange(New Telerik.WinControls.RadItem() {Me.rmnuDocGroup})
        Me.rmnuDoc.Name = "rmnuDoc"
        Me.rmnuDoc.Text = "اسناد"
        Me.rmnuDoc.UseMnemonic = False
        '
        'rmnuDocGroup
        '
        Me.rmnuDocGroup.Items.AddRange(New Telerik.WinControls.RadItem() {Me.rmnuSndInsert})
        Me.rmnuDocGroup.Name = "rmnuDocGroup"
        Me.rmnuDocGroup.Text = " "
        '
        'rmnuSndInsert
        '
        Me.rmnuSndInsert.ArrowButtonMinSize = New System.Drawing.Size(12, 12)
        Me.rmnuSndInsert.ArrowPosition = Telerik.WinControls.UI.DropDownButtonArrowPosition.Left
        Me.rmnuSndInsert.DropDownDirection = Telerik.WinControls.UI.RadDirection.Down
        Me.rmnuSndInsert.Enabled = False
        Me.rmnuSndInsert.ExpandArrowButton = False
        Me.rmnuSndInsert.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.rmnuSndInsert.Image = My.Resources.Resources.F_Bus_archive_colorful_48x48
        Me.rmnuSndInsert.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.rmnuSndInsert.Items.AddRange(New Telerik.WinControls.RadItem() {Me.rmnuDocs})
        Me.rmnuSndInsert.Name = "rmnuSndInsert"
        Me.rmnuSndInsert.Text = "سند متفرقه"
        Me.rmnuSndInsert.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'rmnuDocs
        '
        Me.rmnuDocs.Name = "rmnuDocs"
        Me.rmnuDocs.Text = "لیست اسناد متفرقه"
        '
        'rmnuReport
        '
        Me.rmnuReport.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.rmnuReport.Items.AddRange(New Telerik.WinControls.RadItem() {Me.rmnuFormal, Me.RadRibbonBarGroup35, Me.RadRibbonBarGroup36, Me.RadRibbonBarGroup37, Me.RadRibbonBarGroup38, Me.RadRibbonBarGroup39})
        Me.rmnuReport.Name = "rmnuReport"
        Me.rmnuReport.Text = "گزارش"
        Me.rmnuReport.UseMnemonic = False
        '
        'rmnuFormal
        '
        Me.rmnuFormal.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.rmnuFormal.Items.AddRange(New Telerik.WinControls.RadItem() {Me.rmnuSHistory, Me.rmnuBSheet, Me.rmnuLedger, Me.RadRibbonBarButtonGroup1})
        Me.rmnuFormal.Name = "rmnuFormal"
        Me.rmnuFormal.Text = "گزارشات رسمی"
        '
        'rmnuSHistory
        '
        Me.rmnuSHistory.Enabled = False
        Me.rmnuSHistory.Image = My.Resources.Resources.F_Web_news_48x48
        Me.rmnuSHistory.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.rmnuSHistory.Name = "rmnuSHistory"
        Me.rmnuSHistory.Text = "دفتر روزنامه"
        Me.rmnuSHistory.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'rmnuBSheet
        '
        Me.rmnuBSheet.Enabled = False
        Me.rmnuBSheet.Image = My.Resources.Resources._225_48
        Me.rmnuBSheet.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.rmnuBSheet.Name = "rmnuBSheet"
        Me.rmnuBSheet.Text = "ترازنامه"
        Me.rmnuBSheet.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'rmnuLedger
        '
        Me.rmnuLedger.ArrowButtonMinSize = New System.Drawing.Size(12, 12)
        Me.rmnuLedger.ArrowPosition = Telerik.WinControls.UI.DropDownButtonArrowPosition.Left
        Me.rmnuLedger.DropDownDirection = Telerik.WinControls.UI.RadDirection.Down
        Me.rmnuLedger.Enabled = False
        Me.rmnuLedger.ExpandArrowButton = False
        Me.rmnuLedger.Image = My.Resources.Resources._99_48
        Me.rmnuLedger.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.rmnuLedger.Items.AddRange(New Telerik.WinControls.RadItem() {Me.rmnuLCash, Me.rmnuLBank, Me.rmnuGoodR, Me.rmnuGoodT, Me.rmnuLPCheque, Me.rmnuLRCheque, Me.rmnuLHazineh})
        Me.rmnuLedger.Name = "rmnuLedger"
        Me.rmnuLedger.Text = "دفتر کل"
        Me.rmnuLedger.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'rmnuLCash
        '
        Me.rmnuLCash.Name = "rmnuLCash"
        Me.rmnuLCash.Text = "صندوق"
        '
        'rmnuLBank
        '
        Me.rmnuLBank.Name = "rmnuLBank"
        Me.rmnuLBank.Text = "بانک"
        '
        'rmnuGoodR
        '
        Me.rmnuGoodR.Name = "rmnuGoodR"
        Me.rmnuGoodR.Text = "کالا (ریالی)"
        '
        'rmnuGoodT
        '
        Me.rmnuGoodT.Name = "rmnuGoodT"
        Me.rmnuGoodT.Text = "کالا (تعدادی)"
        '
        'rmnuLPCheque
        '
        Me.rmnuLPCheque.Name = "rmnuLPCheque"
        Me.rmnuLPCheque.Text = "اسناد پرداختی"
        '
        'rmnuLRCheque
        '
        Me.rmnuLRCheque.Name = "rmnuLRCheque"
        Me.rmnuLRCheque.Text = "اسناد وصولی"
        '
        'rmnuLHazineh
        '
        Me.rmnuLHazineh.Name = "rmnuLHazineh"
        Me.rmnuLHazineh.Text = "هزینه | درآمد"
        '
        'RadRibbonBarButtonGroup1
        '
        Me.RadRibbonBarButtonGroup1.Enabled = False
        Me.RadRibbonBarButtonGroup1.Items.AddRange(New Telerik.WinControls.RadItem() {Me.rmnuBill, Me.rmnuPDetails, Me.rmnuFormalBeneit})
        Me.RadRibbonBarButtonGroup1.Name = "RadRibbonBarButtonGroup1"
        Me.RadRibbonBarButtonGroup1.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.RadRibbonBarButtonGroup1.Padding = New System.Windows.Forms.Padding(1)
        Me.RadRibbonBarButtonGroup1.ShowBorder = False
        Me.RadRibbonBarButtonGroup1.Text = "RadRibbonBarButtonGroup1"
        '
        'rmnuBill
        '
        Me.rmnuBill.Name = "rmnuBill"
        Me.rmnuBill.ShowBorder = False
        Me.rmnuBill.Text = "صورتحساب شخص"
        '
        'rmnuPDetails
        '
        Me.rmnuPDetails.Name = "rmnuPDetails"
        Me.rmnuPDetails.ShowBorder = False
        Me.rmnuPDetails.Text = "دفتر تفصیلی اشخاص"
        '
        'rmnuFormalBeneit
        '
        Me.rmnuFormalBeneit.Name = "rmnuFormalBeneit"
        Me.rmnuFormalBeneit.ShowBorder = False
        Me.rmnuFormalBeneit.Text = "صورت سود و زیان"
        '
        'RadRibbonBarGroup35
        '
        Me.RadRibbonBarGroup35.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.RadRibbonBarGroup35.Items.AddRange(New Telerik.WinControls.RadItem() {Me.RadRibbonBarButtonGroup3})
        Me.RadRibbonBarGroup35.Name = "RadRibbonBarGroup35"
        Me.RadRibbonBarGroup35.Text = " "
        '
        'RadRibbonBarButtonGroup3
        '
        Me.RadRibbonBarButtonGroup3.Items.AddRange(New Telerik.WinControls.RadItem() {Me.rmnuPerBed, Me.rmnuCharge, Me.rmnuGHistory})
        Me.RadRibbonBarButtonGroup3.Name = "RadRibbonBarButtonGroup3"
        Me.RadRibbonBarButtonGroup3.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.RadRibbonBarButtonGroup3.Padding = New System.Windows.Forms.Padding(1)
        Me.RadRibbonBarButtonGroup3.ShowBorder = False
        Me.RadRibbonBarButtonGroup3.Text = "RadRibbonBarButtonGroup3"
        '
        'rmnuPerBed
        '
        Me.rmnuPerBed.Name = "rmnuPerBed"
        Me.rmnuPerBed.ShowBorder = False
        Me.rmnuPerBed.Text = "بدهکاران"
        '
        'rmnuCharge
        '
        Me.rmnuCharge.Name = "rmnuCharge"
        Me.rmnuCharge.ShowBorder = False
        Me.rmnuCharge.Text = "هزینه ها | درآمدها"
        '
        'rmnuGHistory
        '
        Me.rmnuGHistory.Name = "rmnuGHistory"
        Me.rmnuGHistory.ShowBorder = False
        Me.rmnuGHistory.Text = "موجودی کالاهای دارای ویژگی"
        '
        'RadRibbonBarGroup36
        '
        Me.RadRibbonBarGroup36.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.RadRibbonBarGroup36.Items.AddRange(New Telerik.WinControls.RadItem() {Me.RadRibbonBarButtonGroup2, Me.rmnuخریدوفروش})
        Me.RadRibbonBarGroup36.Name = "RadRibbonBarGroup36"
        Me.RadRibbonBarGroup36.Text = " "
        '
        'RadRibbonBarButtonGroup2
        '
        Me.RadRibbonBarButtonGroup2.Items.AddRange(New Telerik.WinControls.RadItem() {Me.rmnuDiscounts, Me.rmnuPayments, Me.rmnuCredits})
        Me.RadRibbonBarButtonGroup2.Name = "RadRibbonBarButtonGroup2"
        Me.RadRibbonBarButtonGroup2.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.RadRibbonBarButtonGroup2.Padding = New System.Windows.Forms.Padding(1)
        Me.RadRibbonBarButtonGroup2.ShowBorder = False
        Me.RadRibbonBarButtonGroup2.Text = "RadRibbonBarButtonGroup2"
        '
        'rmnuDiscounts
        '
        Me.rmnuDiscounts.Name = "rmnuDiscounts"
        Me.rmnuDiscounts.ShowBorder = False
        Me.rmnuDiscounts.Text = "تخفیف ها"
        '
        'rmnuPayments
        '
        Me.rmnuPayments.Name = "rmnuPayments"
        Me.rmnuPayments.ShowBorder = False
        Me.rmnuPayments.Text = "کلیه پرداختها و دریافتها"
        '
        'rmnuCredits
        '
        Me.rmnuCredits.Name = "rmnuCredits"
        Me.rmnuCredits.ShowBorder = False
        Me.rmnuCredits.Text = "بدهی|طلب های سررسیددار"
        '
        'rmnuخریدوفروش
        '
        Me.rmnuخریدوفروش.ArrowButtonMinSize = New System.Drawing.Size(12, 12)
        Me.rmnuخریدوفروش.ArrowPosition = Telerik.WinControls.UI.DropDownButtonArrowPosition.Left
        Me.rmnuخریدوفروش.DropDownDirection = Telerik.WinControls.UI.RadDirection.Down
        Me.rmnuخریدوفروش.ExpandArrowButton = False
        Me.rmnuخریدوفروش.Items.AddRange(New Telerik.WinControls.RadItem() {Me.rmnuBought, Me.rmnuSold, Me.RadMenuSeparatorItem14, Me.rmnuInOut, Me.RadMenuSeparatorItem38, Me.rmnuIn, Me.rmnuOut})
        Me.rmnuخریدوفروش.Name = "rmnuخریدوفروش"
        Me.rmnuخریدوفروش.Text = "خرید و فروش"
        '
        'rmnuBought
        '
        Me.rmnuBought.Name = "rmnuBought"
        Me.rmnuBought.Text = "خرید ها"
        '
        'rmnuSold
        '
        Me.rmnuSold.Items.AddRange(New Telerik.WinControls.RadItem() {Me.rmnuGroupByGood, Me.rmnuGroupByDate, Me.rmnuGroupByPerson})
        Me.rmnuSold.Name = "rmnuSold"
        Me.rmnuSold.Text = "فروش ها"
        '
        'rmnuGroupByGood
        '
        Me.rmnuGroupByGood.Name = "rmnuGroupByGood"
        Me.rmnuGroupByGood.Text = "براساس کالا"
        '
        'rmnuGroupByDate
        '
        Me.rmnuGroupByDate.Name = "rmnuGroupByDate"
        Me.rmnuGroupByDate.Text = "براساس تاریخ"
        '
        'rmnuGroupByPerson
        '
        Me.rmnuGroupByPerson.Name = "rmnuGroupByPerson"
        Me.rmnuGroupByPerson.Text = "براساس شخص"
        '
        'RadMenuSeparatorItem14
        '
        Me.RadMenuSeparatorItem14.Name = "RadMenuSeparatorItem14"
        Me.RadMenuSeparatorItem14.Text = "seprator"
        Me.RadMenuSeparatorItem14.TextAlignment = System.Drawing.ContentAlignment.MiddleLeft
        '
        'rmnuInOut
        '
        Me.rmnuInOut.Name = "rmnuInOut"
        Me.rmnuInOut.Text = "رسیدها و حواله های انبار"
        Me.rmnuInOut.Visibility = Telerik.WinControls.ElementVisibility.Hidden
        '
        'RadMenuSeparatorItem38
        '
        Me.RadMenuSeparatorItem38.Name = "RadMenuSeparatorItem38"
        Me.RadMenuSeparatorItem38.Text = "RadMenuSeparatorItem38"
        Me.RadMenuSeparatorItem38.TextAlignment = System.Drawing.ContentAlignment.MiddleLeft
        '
        'rmnuIn
        '
        Me.rmnuIn.Name = "rmnuIn"
        Me.rmnuIn.Text = "خرید و برگشت از خرید"
        '
        'rmnuOut
        '
        Me.rmnuOut.Name = "rmnuOut"
        Me.rmnuOut.Text = "فروش و برگشت از فروش"
        '
        'RadRibbonBarGroup37
        '
        Me.RadRibbonBarGroup37.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.RadRibbonBarGroup37.Items.AddRange(New Telerik.WinControls.RadItem() {Me.RadRibbonBarButtonGroup4})
        Me.RadRibbonBarGroup37.Name = "RadRibbonBarGroup37"
        Me.RadRibbonBarGroup37.Text = " "
        '
        'RadRibbonBarButtonGroup4
        '
        Me.RadRibbonBarButtonGroup4.Items.AddRange(New Telerik.WinControls.RadItem() {Me.rmnuInActive, Me.rmnuBenefit, Me.rmnuMarketing, Me.rmnuUserLogs})
        Me.RadRibbonBarButtonGroup4.Name = "RadRibbonBarButtonGroup4"
        Me.RadRibbonBarButtonGroup4.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.RadRibbonBarButtonGroup4.Padding = New System.Windows.Forms.Padding(1)
        Me.RadRibbonBarButtonGroup4.ShowBorder = False
        Me.RadRibbonBarButtonGroup4.Text = "RadRibbonBarButtonGroup4"
        '
        'rmnuInActive
        '
        Me.rmnuInActive.Name = "rmnuInActive"
        Me.rmnuInActive.ShowBorder = False
        Me.rmnuInActive.Text = "کالاهای راکد"
        '
        'rmnuBenefit
        '
        Me.rmnuBenefit.Image = Nothing
        Me.rmnuBenefit.Name = "rmnuBenefit"
        Me.rmnuBenefit.ShowBorder = False
        Me.rmnuBenefit.Text = "سود و زیان"
        '
        'rmnuMarketing
        '
        Me.rmnuMarketing.Name = "rmnuMarketing"
        Me.rmnuMarketing.ShowBorder = False
        Me.rmnuMarketing.Text = "گزارش کار بازاریاب"
        '
        'rmnuUserLogs
        '
        Me.rmnuUserLogs.Name = "rmnuUserLogs"
        Me.rmnuUserLogs.ShowBorder = False
        Me.rmnuUserLogs.Text = "گزارش فعالیت کاربران"
        '
        'rmnuInvoiceQ
        '
        Me.rmnuInvoiceQ.Name = "rmnuInvoiceQ"
        Me.rmnuInvoiceQ.ShowBorder = False
        Me.rmnuInvoiceQ.Text = "فاکتور سریع"
        Me.rmnuInvoiceQ.CanFocus = True
        Me.rmnuInvoiceQ.ClickMode = Telerik.WinControls.ClickMode.Release
        Me.rmnuInvoiceQ.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.rmnuInvoiceQ.Image = My.Resources.Resources.shopping_cart_48
        Me.rmnuInvoiceQ.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        '
        'RadRibbonBarGroup38
        '
        Me.RadRibbonBarGroup38.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.RadRibbonBarGroup38.Items.AddRange(New Telerik.WinControls.RadItem() {Me.rmnuSanad})
        Me.RadRibbonBarGroup38.Name = "RadRibbonBarGroup38"
        Me.RadRibbonBarGroup38.Text = " "
        '
        'rmnuSanad
        '
        Me.rmnuSanad.Image = My.Resources.Resources.F_Bus_archive_48x48
        Me.rmnuSanad.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.rmnuSanad.Name = "rmnuSanad"
        Me.rmnuSanad.Text = "اسناد"
        Me.rmnuSanad.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'RadRibbonBarGroup39
        '
        Me.RadRibbonBarGroup39.Items.AddRange(New Telerik.WinControls.RadItem() {Me.rmnuRemoveAllDocs})
        Me.RadRibbonBarGroup39.Name = "RadRibbonBarGroup39"
        Me.RadRibbonBarGroup39.Text = " "
        '
        'rmnuRemoveAllDocs
        '
        Me.rmnuRemoveAllDocs.Image = My.Resources.Resources.F_Bus_archive_red_F_Ovl_ov_burn2_48x48
        Me.rmnuRemoveAllDocs.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.rmnuRemoveAllDocs.Name = "rmnuRemoveAllDocs"
        Me.rmnuRemoveAllDocs.Text = "Remove All Docs"
        Me.rmnuRemoveAllDocs.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.rmnuRemoveAllDocs.Visibility = Telerik.WinControls.ElementVisibility.Hidden
        '
        'pbxMain
        '
        Me.pbxMain.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.pbxMain.Location = New System.Drawing.Point(574, 27)
        Me.pbxMain.Name = "pbxMain"
        Me.pbxMain.Size = New System.Drawing.Size(1, 1)
        Me.pbxMain.TabIndex = 16
        Me.pbxMain.TabStop = False
        Me.pbxMain.Visible = False
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.ClientSize = New System.Drawing.Size(1194, 799)
        Me.Controls.Add(Me.RadDock1)
        Me.Controls.Add(Me.RadRibbonBarTop)
        Me.Controls.Add(Me.dtp)
        Me.Controls.Add(Me.pbxMain)
        Me.Controls.Add(Me.stsMain)
        Me.Controls.Add(Me.lblAlarm)
        Me.Controls.Add(Me.mnuMain)
        Me.Controls.Add(Me.tlsMain)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.mnuMain
        Me.Name = "frmMain"
        Me.RootElement.ApplyShapeToControl = True
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Tag = "00000000000000Demo"
        Me.Text = "نرم افزار حسابداری فارس"
        Me.ThemeName = "FluentDark"
        Me.TopMost = True
        Me.mnuMain.ResumeLayout(False)
        Me.mnuMain.PerformLayout()
        Me.stsMain.ResumeLayout(False)
        Me.stsMain.PerformLayout()
        Me.tlsMain.ResumeLayout(False)
        Me.tlsMain.PerformLayout()
        CType(Me.RadDock1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadDock1.ResumeLayout(False)
        CType(Me.DocumentContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadRibbonBarTop, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxMain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
