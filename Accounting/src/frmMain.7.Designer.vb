Partial Class frmMain
    Inherits Telerik.WinControls.UI.RadForm

    Friend WithEvents rmnuGGInsert As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents rmnuGGroups2 As Telerik.WinControls.UI.RadDropDownButtonElement
    Friend WithEvents rmnuGGInsert2 As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents RadRibbonBarGroup18 As Telerik.WinControls.UI.RadRibbonBarGroup
    Friend WithEvents rmnuFurniture As Telerik.WinControls.UI.RadDropDownButtonElement
    Friend WithEvents rmnuFrInsert As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents RadRibbonBarGroup16 As Telerik.WinControls.UI.RadRibbonBarGroup
    Friend WithEvents rmnuCashs As Telerik.WinControls.UI.RadDropDownButtonElement
    Friend WithEvents rmnuCInsert As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents RadRibbonBarGroup17 As Telerik.WinControls.UI.RadRibbonBarGroup
    Friend WithEvents rmnuFCTC As Telerik.WinControls.UI.RadDropDownButtonElement
    Friend WithEvents rmnuFCTCInsert As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents rmnuInFact As Telerik.WinControls.UI.RadButtonElement
    Friend WithEvents rmnuInFacts As Telerik.WinControls.UI.RadButtonElement
    Friend WithEvents rmnuOutFact As Telerik.WinControls.UI.RadButtonElement
    Friend WithEvents rmnuOutFacts As Telerik.WinControls.UI.RadButtonElement
    Friend WithEvents rmnuFrType As Telerik.WinControls.UI.RadDropDownButtonElement
    Friend WithEvents RadRibbonBarGroup1 As Telerik.WinControls.UI.RadRibbonBarGroup
    Friend WithEvents rmnuFTInsert As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents RadRibbonBarGroup19 As Telerik.WinControls.UI.RadRibbonBarGroup
    Friend WithEvents rmnuPersons As Telerik.WinControls.UI.RadDropDownButtonElement
    Friend WithEvents rmnuPInsert As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents rmnuPHistory As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents RadRibbonBarGroup20 As Telerik.WinControls.UI.RadRibbonBarGroup
    Friend WithEvents rmnuMoney As Telerik.WinControls.UI.RadDropDownButtonElement
    Friend WithEvents rmnuMInsert As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents RadRibbonBarGroup21 As Telerik.WinControls.UI.RadRibbonBarGroup
    Friend WithEvents rmnuEqInsert As Telerik.WinControls.UI.RadDropDownButtonElement
    Friend WithEvents rmnuEqulize As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents rmnuPGroups As Telerik.WinControls.UI.RadDropDownButtonElement
    Friend WithEvents rmnuPGInsert As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents RadRibbonBarGroup22 As Telerik.WinControls.UI.RadRibbonBarGroup
    Friend WithEvents rmnuAsnInsert As Telerik.WinControls.UI.RadDropDownButtonElement
    Friend WithEvents rmnuAssurance As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents rmnuBCPrint As Telerik.WinControls.UI.RadButtonElement
    Friend WithEvents rmnuParts As Telerik.WinControls.UI.RadDropDownButtonElement
    Friend WithEvents rmnuPtInsert As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents rmnuDocGroup As Telerik.WinControls.UI.RadRibbonBarGroup
    Friend WithEvents rmnuSndInsert As Telerik.WinControls.UI.RadDropDownButtonElement
    Friend WithEvents rmnuDocs As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents RadRibbonBarGroup26 As Telerik.WinControls.UI.RadRibbonBarGroup
    Friend WithEvents rmnuHInsert As Telerik.WinControls.UI.RadDropDownButtonElement
    Friend WithEvents rmnuHHistory As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents RadRibbonBarGroup27 As Telerik.WinControls.UI.RadRibbonBarGroup
End Class
