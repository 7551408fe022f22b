namespace Syrono.Models
{
    // Entity classes that no other file holds, named only as the element type of a
    // navigation property by the classes that SyronoWeb's ERPEntities model needs (VS4TEmployee,
    // VS4TEmployee2, VS4TLocation, VS4TOtherIncome) and by the classes those name in turn. Nothing
    // reads or writes a member of them, and no model maps them.
    public class VS4TAPBank { }
    public class VS4TAPDebtAdjust { }
    public class VS4TAPInvoicePay { }
    public class VS4TAPVoucherPay { }
    public class VS4TARAppointment { }
    public class VS4TARDebtAdjust { }
    public class VS4TARVDocRef { }
    public class VS4TARVandReceipt { }
    public class VS4TAssetFixMB { }
    public class VS4TAssetFixReq { }
    public class VS4TAssetFixType { }
    public class VS4TAssetMB { }
    public class VS4TBankCreditCard { }
    public class VS4TBankSlip { }
    public class VS4TCashDepositMB { }
    public class VS4TEmpAmassType { }
    public class VS4TEmpBuddy { }
    public class VS4TEmpChild { }
    public class VS4TEmpCollateFund { }
    public class VS4TEmpCollateral { }
    public class VS4TEmpContact { }
    public class VS4TEmpHisEdu { }
    public class VS4TEmpHisProduce { }
    public class VS4TEmpHisPunish { }
    public class VS4TEmpHisWork { }
    public class VS4TEmpIncomeMB { }
    public class VS4TEmpSlipMB { }
    public class VS4TEmpSpecial { }
    public class VS4TEmpTimeChk { }
    public class VS4TEmpTrainingMB { }
    public class VS4TEmpWorkCountMB { }
    public class VS4TEmpWorkPeriod { }
    public class VS4TExchangeRate { }
    public class VS4TPOSTransferMB { }
    public class VS4TPayment { }
    public class VS4TPaymentType { }
    public class VS4TPosition { }
    public class VS4TTR { }
    public class VS4TWarehouse { }
}
