' The PrintTax view models of the recipient forms printed copy by copy (see PrintTaxBase).

Public Class PrintTax1098
    Inherits PrintTaxBase(Of PrintTax1098)

    ''' <summary>
    ''' Besides host, the base receives two fixed strings: a form label and a name made of
    ''' "IrsFormData" plus the form number. The label keeps its hyphen ("1098-E"), while the second
    ''' string drops it ("IrsFormData1098E").
    ''' </summary>
    Public Sub New(host As MdiHostVm)
        MyBase.New(host, "1098", "IrsFormData1098")
        ' DataMap is one literal of "key=Column" pairs joined by ';' with no spaces. Here every
        ' key except "Other1_a" ends in '_'. The closing Account_number_, CORRECTED_ and VOID_
        ' pairs recur in every map set in this file. Assigning DataMap after MyBase.New replaces
        ' whatever value the base constructor left in it.
        DataMap = "Mortgage_interest_=AmtMortgageInterest;Outstanding_mortgage_=AmtOutstanding;Mortgage_origination_date_=OriginationDate;Refund_overpaid_interest_=AmtOverPaid;Mortgage_insurance_premiums_=AmtInsurance;Points_paid_=AmtPointPaid;address_securing_property_=PropertyAddress1;Description_property1_=PropertyDesc1;Number_properties_=NumberOfMortgage;Other1_a=Other1;Account_number_=AccountNumber;CORRECTED_=IsCorrected;VOID_=IsVoid"
    End Sub

    ''' <summary>
    ''' Forwards compId, recipId and trans to the inherited PrepareForm unchanged. No argument is
    ''' checked here, so empty ids reach the base as given.
    ''' </summary>
    Public Sub Prepare1098(compId As String, recipId As String, trans As String)
        PrepareForm(compId, recipId, trans)
    End Sub

    ''' <summary>
    ''' Takes the same three ids as Prepare1098 and hands them to the inherited CombineForm. Nothing
    ''' here ties the two calls together, so any required order between preparing and combining
    ''' rests with the caller and the base.
    ''' </summary>
    Public Sub Combined1098(compId As String, recipId As String, trans As String)
        CombineForm(compId, recipId, trans)
    End Sub

    ''' <summary>
    ''' All six strings go to PrintBatch by position. Because every parameter is a String, swapping
    ''' two values at a call site (upDown and leftRight, say) still compiles and reaches the base in
    ''' the wrong slot.
    ''' </summary>
    Public Sub Print1098(output As String, formType As String, upDown As String, leftRight As String, secondForm As String, formsFormat As String)
        PrintBatch(output, formType, upDown, leftRight, secondForm, formsFormat)
    End Sub

    ''' <summary>
    ''' Only an output and a copy go to PrintInstructions. No alignment values take part, unlike
    ''' Print1098.
    ''' </summary>
    Public Sub Print1098Instructions(output As String, copy As String)
        PrintInstructions(output, copy)
    End Sub

    ''' <summary>
    ''' Uses the inherited TableName rather than a literal table name. The printed and not-printed
    ''' methods differ only in the Boolean they pass.
    ''' </summary>
    Public Sub SetPrinted1098(recipId As String, trans As String)
        SetPrintedFlag(TableName, recipId, trans, True)
    End Sub

    Public Sub SetNotPrinted1098(recipId As String, trans As String)
        SetPrintedFlag(TableName, recipId, trans, False)
    End Sub
End Class

''' <summary>
''' The class names itself as PrintTaxBase's type argument. A class copied from this one must change
''' the Of clause as well, or it inherits the other class's base instantiation.
''' </summary>
Public Class PrintTax1098E
    Inherits PrintTaxBase(Of PrintTax1098E)

    ''' <summary>
    ''' No DataMap assignment follows the base call, so for 1098-E DataMap keeps whatever value the
    ''' base constructor gives it. PrintTax1098, by contrast, overwrites it.
    ''' </summary>
    Public Sub New(host As MdiHostVm)
        MyBase.New(host, "1098-E", "IrsFormData1098E")
    End Sub

    Public Sub Prepare1098E(compId As String, recipId As String, trans As String)
        PrepareForm(compId, recipId, trans)
    End Sub

    Public Sub Combined1098E(compId As String, recipId As String, trans As String)
        CombineForm(compId, recipId, trans)
    End Sub

    ''' <summary>
    ''' formType is forwarded next to the label the constructor already gave the base. Nothing here
    ''' checks that the two agree.
    ''' </summary>
    Public Sub Print1098E(output As String, formType As String, upDown As String, leftRight As String, secondForm As String, formsFormat As String)
        PrintBatch(output, formType, upDown, leftRight, secondForm, formsFormat)
    End Sub

    Public Sub Print1098EInstructions(output As String, copy As String)
        PrintInstructions(output, copy)
    End Sub

    ''' <summary>
    ''' SetPrinted1098E passes True and SetNotPrinted1098E passes False for the same recipId and
    ''' trans pair. Calling the second one after the first sets the flag back.
    ''' </summary>
    Public Sub SetPrinted1098E(recipId As String, trans As String)
        SetPrintedFlag(TableName, recipId, trans, True)
    End Sub

    Public Sub SetNotPrinted1098E(recipId As String, trans As String)
        SetPrintedFlag(TableName, recipId, trans, False)
    End Sub
End Class

Public Class PrintTax1098T
    Inherits PrintTaxBase(Of PrintTax1098T)

    Public Sub New(host As MdiHostVm)
        ' The table-style name ends in a lowercase 't' ("IrsFormData1098t") while the label is
        ' "1098-T". Both strings are passed exactly as written.
        MyBase.New(host, "1098-T", "IrsFormData1098t")
        ' This map mixes Amt* columns with Is* columns in one string; the text records no type for
        ' any column. Keys such as "Payments_received_" and "TIN_verification_" keep their exact
        ' spelling and case, since nothing here normalizes them.
        DataMap = "Payments_received_=AmtTuition;Adjustments_prior_year_=AmtAdjustments;Scholarships_grants_=AmtGrants;Adjustments_scholarships_=AmtAdjustPriorYear;includes_amounts_=IsAcademicPeriod;half_time_student_=IsHalfTime;graduate_student_=IsGraduate;contract_reimb_refund_=AmtRefund;Service_Provider_Acct_No_=ServiceProvider;TIN_verification_=IsSolicitedTIN;Account_number_=AccountNumber;CORRECTED_=IsCorrected;VOID_=IsVoid"
    End Sub

    ''' <summary>
    ''' A pass-through like every Prepare method in this file. The only form-specific content of
    ''' this class is the constructor's label, table-style name and DataMap.
    ''' </summary>
    Public Sub Prepare1098T(compId As String, recipId As String, trans As String)
        PrepareForm(compId, recipId, trans)
    End Sub

    Public Sub Combined1098T(compId As String, recipId As String, trans As String)
        CombineForm(compId, recipId, trans)
    End Sub

    Public Sub Print1098T(output As String, formType As String, upDown As String, leftRight As String, secondForm As String, formsFormat As String)
        PrintBatch(output, formType, upDown, leftRight, secondForm, formsFormat)
    End Sub

    Public Sub Print1098TInstructions(output As String, copy As String)
        PrintInstructions(output, copy)
    End Sub

    ''' <summary>
    ''' recipId and trans are passed on as strings without conversion. Any parsing or matching of
    ''' them happens in SetPrintedFlag, not here.
    ''' </summary>
    Public Sub SetPrinted1098T(recipId As String, trans As String)
        SetPrintedFlag(TableName, recipId, trans, True)
    End Sub

    Public Sub SetNotPrinted1098T(recipId As String, trans As String)
        SetPrintedFlag(TableName, recipId, trans, False)
    End Sub
End Class

Public Class PrintTax1099A
    Inherits PrintTaxBase(Of PrintTax1099A)

    Public Sub New(host As MdiHostVm)
        ' As with 1098-E, the constructor body is only the base call, so DataMap is left as the
        ' base constructor set it.
        MyBase.New(host, "1099-A", "IrsFormData1099A")
    End Sub

    Public Sub Prepare1099A(compId As String, recipId As String, trans As String)
        PrepareForm(compId, recipId, trans)
    End Sub

    Public Sub Combined1099A(compId As String, recipId As String, trans As String)
        CombineForm(compId, recipId, trans)
    End Sub

    Public Sub Print1099A(output As String, formType As String, upDown As String, leftRight As String, secondForm As String, formsFormat As String)
        PrintBatch(output, formType, upDown, leftRight, secondForm, formsFormat)
    End Sub

    ''' <summary>
    ''' copy is forwarded as given. PrintTaxForms offers texts such as "Copy B" and "Copy 1", but
    ''' nothing here checks copy against them.
    ''' </summary>
    Public Sub Print1099AInstructions(output As String, copy As String)
        PrintInstructions(output, copy)
    End Sub

    Public Sub SetPrinted1099A(recipId As String, trans As String)
        SetPrintedFlag(TableName, recipId, trans, True)
    End Sub

    Public Sub SetNotPrinted1099A(recipId As String, trans As String)
        SetPrintedFlag(TableName, recipId, trans, False)
    End Sub
End Class

Public Class PrintTax1099B
    Inherits PrintTaxBase(Of PrintTax1099B)

    Public Sub New(host As MdiHostVm)
        ' The table-style name "IrsFormData1099b" uses a lowercase 'b', unlike the label "1099-B".
        MyBase.New(host, "1099-B", "IrsFormData1099b")
        ' This map has two state slots. Keys State_name1_ and State_name2_, together with the _a_
        ' and _b_ identification and tax keys, map to columns State1/StateIdNo1/StateTaxWithheld1
        ' and State2/StateIdNo2/StateTaxWithheld2. The key "FATCA_filiing_requirement_" is spelled
        ' with "filiing", as in 1099-DIV and 1099-R, while 1099-INT and 1099-MISC write "filing".
        ' Each map keeps its own spelling.
        DataMap = "Description_property_=PropertyDescription;Date_acquired_=DateAcquired;Date_sold_=DateSold;Proceeds_=AmtProceeds;Cost_other_basis_=AmtCost;Accrued_market_discount_=AmtMarketDiscount;Wash_loss_disallowed_=AmtWashSales;Short_term_gain_or_loss_=IsShortTerm;Long_term_gain_or_loss_=IsLongTerm;Ordinary_=IsOrdinary;Collectibles_=IsCollectibles;Federal_tax_withheld_=AmtFederalTax;noncovered_security_=IsNoncovered;Gross_proceeds_=IsGrossProceeds;Net_proceeds_=IsNetProceeds;loss_not_allowed_1d_=IsLossNotAllowed;Profit_loss_closed_contracts_=AmtCurrentClosedContract;loss_open_contracts_17_=AmtPriorOpenContract;loss_open_contracts_18_=AmtCurrentOpenContract;Aggregate_profit_loss_contracts_=AmtAggregateProfit;basis_reported_toIRS_=IsIrsReported;Bartering_=AmtBartering;State_name1_=State1;State_identification_a_=StateIdNo1;State_tax_withheld_a_=StateTaxWithheld1;State_name2_=State2;State_identification_b_=StateIdNo2;State_tax_withheld_b_=StateTaxWithheld2;CUSIP_number_=CUSIP;FATCA_filiing_requirement_=IsFATCA;_2nd_TIN_not_=IsSecondTaxIdNoted;Account_number_=AccountNumber;CORRECTED_=IsCorrected;VOID_=IsVoid"
    End Sub

    Public Sub Prepare1099B(compId As String, recipId As String, trans As String)
        PrepareForm(compId, recipId, trans)
    End Sub

    Public Sub Combined1099B(compId As String, recipId As String, trans As String)
        CombineForm(compId, recipId, trans)
    End Sub

    Public Sub Print1099B(output As String, formType As String, upDown As String, leftRight As String, secondForm As String, formsFormat As String)
        PrintBatch(output, formType, upDown, leftRight, secondForm, formsFormat)
    End Sub

    Public Sub Print1099BInstructions(output As String, copy As String)
        PrintInstructions(output, copy)
    End Sub

    ''' <summary>
    ''' The name is SetPrinted99B, not SetPrinted1099B, unlike the 1098 and 1099-C classes. Callers
    ''' must use these exact names.
    ''' </summary>
    Public Sub SetPrinted99B(recipId As String, trans As String)
        SetPrintedFlag(TableName, recipId, trans, True)
    End Sub

    Public Sub SetNotPrinted99B(recipId As String, trans As String)
        SetPrintedFlag(TableName, recipId, trans, False)
    End Sub
End Class

Public Class PrintTax1099C
    Inherits PrintTaxBase(Of PrintTax1099C)

    Public Sub New(host As MdiHostVm)
        MyBase.New(host, "1099-C", "IrsFormData1099c")
        ' Key case varies within one map ("Date_identifiable_" next to "Debtor_liable_"). The
        ' string is stored exactly as written, so case has to be kept when editing.
        DataMap = "Date_identifiable_=EventDate;Amount_debt_discharged_=AmtDebt;Interest_included_=AmtInterest;Debt_description1_=Description1;Debtor_liable_=IsLiable;Identifiable_event_code_=EventCode;Fair_market_value_=AmtFairMarket;Account_number_=AccountNumber;CORRECTED_=IsCorrected;VOID_=IsVoid"
    End Sub

    Public Sub Prepare1099C(compId As String, recipId As String, trans As String)
        PrepareForm(compId, recipId, trans)
    End Sub

    Public Sub Combined1099C(compId As String, recipId As String, trans As String)
        CombineForm(compId, recipId, trans)
    End Sub

    Public Sub Print1099C(output As String, formType As String, upDown As String, leftRight As String, secondForm As String, formsFormat As String)
        PrintBatch(output, formType, upDown, leftRight, secondForm, formsFormat)
    End Sub

    Public Sub Print1099CInstructions(output As String, copy As String)
        PrintInstructions(output, copy)
    End Sub

    ''' <summary>
    ''' Unlike the 1099-B flag methods, these keep the full form number in their names.
    ''' </summary>
    Public Sub SetPrinted1099C(recipId As String, trans As String)
        SetPrintedFlag(TableName, recipId, trans, True)
    End Sub

    Public Sub SetNotPrinted1099C(recipId As String, trans As String)
        SetPrintedFlag(TableName, recipId, trans, False)
    End Sub
End Class

Public Class PrintTax1099Cap
    Inherits PrintTaxBase(Of PrintTax1099Cap)

    Public Sub New(host As MdiHostVm)
        ' The label "1099-CAP" is all capitals, while the class and table-style names use "Cap".
        ' Both strings reach the base unchanged.
        MyBase.New(host, "1099-CAP", "IrsFormData1099Cap")
    End Sub

    Public Sub Prepare1099Cap(compId As String, recipId As String, trans As String)
        PrepareForm(compId, recipId, trans)
    End Sub

    Public Sub Combined1099Cap(compId As String, recipId As String, trans As String)
        CombineForm(compId, recipId, trans)
    End Sub

    ''' <summary>
    ''' Same six-string forwarding as the other Print methods. upDown and leftRight stay strings;
    ''' nothing here parses them as numbers.
    ''' </summary>
    Public Sub Print1099Cap(output As String, formType As String, upDown As String, leftRight As String, secondForm As String, formsFormat As String)
        PrintBatch(output, formType, upDown, leftRight, secondForm, formsFormat)
    End Sub

    Public Sub Print1099CapInstructions(output As String, copy As String)
        PrintInstructions(output, copy)
    End Sub

    Public Sub SetPrinted1099Cap(recipId As String, trans As String)
        SetPrintedFlag(TableName, recipId, trans, True)
    End Sub

    Public Sub SetNotPrinted1099Cap(recipId As String, trans As String)
        SetPrintedFlag(TableName, recipId, trans, False)
    End Sub
End Class

Public Class PrintTax1099Div
    Inherits PrintTaxBase(Of PrintTax1099Div)

    Public Sub New(host As MdiHostVm)
        MyBase.New(host, "1099-DIV", "IrsFormData1099Div")
        ' State keys here use uppercase suffixes ("State_tax_withheld_A_",
        ' "StatePayers_state_no_A_"), and the columns are "StateIDNo1"/"StateIDNo2" with a capital
        ' "ID", whereas 1099-B writes "StateIdNo1". Pairs that look alike across maps are not the
        ' same text.
        DataMap = "Total_ordinary_dividends_=AmtTotalDividends;Qualified_dividends_=AmtQualifiedDividends;capital_gain_distr_=AmtTotalCapital;Urecap_Sec_1250_=AmtSec1250Gain;Section_1202_gain_=AmtSec1202Gain;Collectibles_gain_=AmtCollectibles;Nondividend_distributions_=AmtNonDividend;Federal_tax_withheld_=AmtFederalTax;Section_199A_dividends_=AmtSection199A;Investment_expenses_=AmtExpenses;Foreign_tax_paid_=AmtForeignTax;Foreign_country_USPossession_=CountryPossession;Cash_liquidation_distributions_=AmtCashLiquidation;Noncash_liquidation_distributions_=AmtNonCashLiquidation;Exempt_Interest_dividends_=AmtExemptInterest;bond_Interest_dividends_=AmtBondInterest;StatePayers_state_a1_=State1;StatePayers_state_no_A_=StateIDNo1;State_tax_withheld_A_=StateTaxWithheld1;StatePayers_state_b1_=State2;StatePayers_state_no_B_=StateIDNo2;State_tax_withheld_B_=StateTaxWithheld2;FATCA_filiing_requirement_=IsFATCA;_2nd_TIN_not_=IsSecondTaxIdNoted;Account_number_=AccountNumber;CORRECTED_=IsCorrected;VOID_=IsVoid"
    End Sub

    Public Sub Prepare1099Div(compId As String, recipId As String, trans As String)
        PrepareForm(compId, recipId, trans)
    End Sub

    Public Sub Combined1099Div(compId As String, recipId As String, trans As String)
        CombineForm(compId, recipId, trans)
    End Sub

    Public Sub Print1099Div(output As String, formType As String, upDown As String, leftRight As String, secondForm As String, formsFormat As String)
        PrintBatch(output, formType, upDown, leftRight, secondForm, formsFormat)
    End Sub

    Public Sub Print1099DivInstructions(output As String, copy As String)
        PrintInstructions(output, copy)
    End Sub

    ''' <summary>
    ''' Uses the short names SetPrinted99Div and SetNotPrinted99Div, as 1099-B does, while its
    ''' Prepare and Print methods keep "1099Div".
    ''' </summary>
    Public Sub SetPrinted99Div(recipId As String, trans As String)
        SetPrintedFlag(TableName, recipId, trans, True)
    End Sub

    Public Sub SetNotPrinted99Div(recipId As String, trans As String)
        SetPrintedFlag(TableName, recipId, trans, False)
    End Sub
End Class

Public Class PrintTax1099G
    Inherits PrintTaxBase(Of PrintTax1099G)

    Public Sub New(host As MdiHostVm)
        ' No map is set after the base call, so DataMap for 1099-G is whatever the base
        ' constructor leaves.
        MyBase.New(host, "1099-G", "IrsFormData1099G")
    End Sub

    Public Sub Prepare1099G(compId As String, recipId As String, trans As String)
        PrepareForm(compId, recipId, trans)
    End Sub

    ''' <summary>
    ''' CombineForm receives the same three ids that Prepare1099G passes to PrepareForm. Callers
    ''' that use both must supply matching compId, recipId and trans themselves.
    ''' </summary>
    Public Sub Combined1099G(compId As String, recipId As String, trans As String)
        CombineForm(compId, recipId, trans)
    End Sub

    Public Sub Print1099G(output As String, formType As String, upDown As String, leftRight As String, secondForm As String, formsFormat As String)
        PrintBatch(output, formType, upDown, leftRight, secondForm, formsFormat)
    End Sub

    Public Sub Print1099GInstructions(output As String, copy As String)
        PrintInstructions(output, copy)
    End Sub

    Public Sub SetPrinted1099G(recipId As String, trans As String)
        SetPrintedFlag(TableName, recipId, trans, True)
    End Sub

    Public Sub SetNotPrinted1099G(recipId As String, trans As String)
        SetPrintedFlag(TableName, recipId, trans, False)
    End Sub
End Class

Public Class PrintTax1099Int
    Inherits PrintTaxBase(Of PrintTax1099Int)

    Public Sub New(host As MdiHostVm)
        MyBase.New(host, "1099-INT", "IrsFormData1099Int")
        ' Most right-hand names here lack the Amt prefix the other maps use (InterestIncome,
        ' FederalIncome, ForeignTax), so column names cannot be carried over from another map by
        ' pattern. "Payers_RTN_a_" has no "_b_" partner, unlike the state keys.
        DataMap = "Payers_RTN_a_=PayerRTN;Interest_income_=InterestIncome;Early_withdrawal_penalty_=EarlyWithdrawal;Interest_US_Savings_=USSavingsAndTreas;Federal_tax_withheld_=FederalIncome;Investment_expenses_=Investment;Foreign_tax_paid_=ForeignTax;Foreign_country_USPossession_=ForeignOrUSpossession;Tax_exempt_interest_=TaxExempt;Bond_interest_=SpecifiedPrivate;Market_discount_=MarketDiscount;Bond_premium_=BondPremium;Bond_treasury_obligations_=BondPremiumOnTreasury;Bond_tax_exempt_bond_=BondPremiumOnTaxExempt;Tax_exempt_credit_CUSIP_=TaxExemptAndCUSIPNo;StatePayers_state_a1_=State1;State_identification_a_=StateIDNo1;State_tax_withheld_a_=StateTaxWithheld1;StatePayers_state_b1_=State2;State_identification_b_=StateIDNo2;State_tax_withheld_b_=StateTaxWithheld2;FATCA_filing_requirement_=IsFATCA;_2nd_TIN_not_=IsSecondTaxIdNoted;Account_number_=AccountNumber;CORRECTED_=IsCorrected;VOID_=IsVoid"
    End Sub

    Public Sub Prepare1099Int(compId As String, recipId As String, trans As String)
        PrepareForm(compId, recipId, trans)
    End Sub

    Public Sub Combined1099Int(compId As String, recipId As String, trans As String)
        CombineForm(compId, recipId, trans)
    End Sub

    Public Sub Print1099Int(output As String, formType As String, upDown As String, leftRight As String, secondForm As String, formsFormat As String)
        PrintBatch(output, formType, upDown, leftRight, secondForm, formsFormat)
    End Sub

    Public Sub Print1099IntInstructions(output As String, copy As String)
        PrintInstructions(output, copy)
    End Sub

    ''' <summary>
    ''' The short "99Int" naming matches the 1099-B and 1099-DIV flag methods.
    ''' </summary>
    Public Sub SetPrinted99Int(recipId As String, trans As String)
        SetPrintedFlag(TableName, recipId, trans, True)
    End Sub

    Public Sub SetNotPrinted99Int(recipId As String, trans As String)
        SetPrintedFlag(TableName, recipId, trans, False)
    End Sub
End Class

Public Class PrintTax1099Ltc
    Inherits PrintTaxBase(Of PrintTax1099Ltc)

    Public Sub New(host As MdiHostVm)
        ' The label and the table-style name differ only in the hyphen and in case ("1099-LTC"
        ' against "IrsFormData1099Ltc"). Only the constructor call is made, and DataMap is not
        ' touched.
        MyBase.New(host, "1099-LTC", "IrsFormData1099Ltc")
    End Sub

    Public Sub Prepare1099Ltc(compId As String, recipId As String, trans As String)
        PrepareForm(compId, recipId, trans)
    End Sub

    Public Sub Combined1099Ltc(compId As String, recipId As String, trans As String)
        CombineForm(compId, recipId, trans)
    End Sub

    ''' <summary>
    ''' secondForm and formsFormat pass through untouched, in fifth and sixth position. Any meaning
    ''' they have is applied inside PrintBatch.
    ''' </summary>
    Public Sub Print1099Ltc(output As String, formType As String, upDown As String, leftRight As String, secondForm As String, formsFormat As String)
        PrintBatch(output, formType, upDown, leftRight, secondForm, formsFormat)
    End Sub

    Public Sub Print1099LtcInstructions(output As String, copy As String)
        PrintInstructions(output, copy)
    End Sub

    Public Sub SetPrinted1099Ltc(recipId As String, trans As String)
        SetPrintedFlag(TableName, recipId, trans, True)
    End Sub

    Public Sub SetNotPrinted1099Ltc(recipId As String, trans As String)
        SetPrintedFlag(TableName, recipId, trans, False)
    End Sub
End Class

Public Class PrintTax1099Misc
    Inherits PrintTaxBase(Of PrintTax1099Misc)

    Public Sub New(host As MdiHostVm)
        MyBase.New(host, "1099-MISC", "IrsFormData1099Misc")
        ' Each of the two state blocks has five pairs: filing flag, tax withheld, state code,
        ' payer state number and state income. They map to columns ending in "01" and "02"
        ' (AmtTaxWithheldState01, StateCode02) rather than the "1" and "2" of 1099-B or 1099-DIV.
        DataMap = "Rents_=AmtRent;Royalties_=AmtRoyalties;Other_income_=AmtOtherIncome;Federal_tax_withheld_=AmtFederalIncomeTaxWithheld;Fishing_boat_proceeds_=AmtFishingBoatProceeds;Medical_and_health_=AmtMedicalPayments;Payer_made_direct_=IsSoldResaleProducts5000Plus;Substitute_payments_=AmtSubstitutePayInLieuDivOrInt;Crop_insurance_proceeds_=AmtCropInsuranceProceeds;Gross_proceeds_paid_=AmtGrossProceedsPaidAttorney;Section_409A_deferrals_=AmtSection409ADeferrals;Excess_golden_parachute_=AmtExcessGoldParachutePmt;Nonqualified_deferred_compensation_=AmtSection409AIncome;State_filing_a_=IsStateFiling1;State_tax_withheld_A_=AmtTaxWithheldState01;StatePayers_state_a1_=StateCode01;StatePayers_state_no_A_=PayerStateCode01;State_income_A_=AmtIncomeState01;State_filing_b_=IsStateFiling2;State_tax_withheld_B_=AmtTaxWithheldState02;StatePayers_state_b1_=StateCode02;StatePayers_state_no_B_=PayerStateCode02;State_income_B_=AmtIncomeState02;FATCA_filing_requirement_=IsFATCA;_2nd_TIN_not_=IsSecondTaxIdNoted;Account_number_=AccountNumber;CORRECTED_=IsCorrected;VOID_=IsVoid"
    End Sub

    Public Sub Prepare1099Misc(compId As String, recipId As String, trans As String)
        PrepareForm(compId, recipId, trans)
    End Sub

    Public Sub Combined1099Misc(compId As String, recipId As String, trans As String)
        CombineForm(compId, recipId, trans)
    End Sub

    Public Sub Print1099Misc(output As String, formType As String, upDown As String, leftRight As String, secondForm As String, formsFormat As String)
        PrintBatch(output, formType, upDown, leftRight, secondForm, formsFormat)
    End Sub

    Public Sub Print1099MiscInstructions(output As String, copy As String)
        PrintInstructions(output, copy)
    End Sub

    ''' <summary>
    ''' These flag methods use the short "99Misc" form, as 1099-NEC does.
    ''' </summary>
    Public Sub SetPrinted99Misc(recipId As String, trans As String)
        SetPrintedFlag(TableName, recipId, trans, True)
    End Sub

    Public Sub SetNotPrinted99Misc(recipId As String, trans As String)
        SetPrintedFlag(TableName, recipId, trans, False)
    End Sub
End Class

Public Class PrintTax1099Nec
    Inherits PrintTaxBase(Of PrintTax1099Nec)

    Public Sub New(host As MdiHostVm)
        MyBase.New(host, "1099-NEC", "IrsFormData1099Nec")
        ' The state segment matches 1099-MISC's character for character, as does
        ' "Federal_tax_withheld_=AmtFederalIncomeTaxWithheld". Unlike MISC, this map has no FATCA
        ' pair, so a key added to one of the two maps does not reach the other.
        DataMap = "Nonemployee_compensation_=AmtNonECompensation;Federal_tax_withheld_=AmtFederalIncomeTaxWithheld;State_filing_a_=IsStateFiling1;State_tax_withheld_A_=AmtTaxWithheldState01;StatePayers_state_a1_=StateCode01;StatePayers_state_no_A_=PayerStateCode01;State_income_A_=AmtIncomeState01;State_filing_b_=IsStateFiling2;State_tax_withheld_B_=AmtTaxWithheldState02;StatePayers_state_b1_=StateCode02;StatePayers_state_no_B_=PayerStateCode02;State_income_B_=AmtIncomeState02;_2nd_TIN_not_=IsSecondTaxIdNoted;Account_number_=AccountNumber;CORRECTED_=IsCorrected;VOID_=IsVoid"
    End Sub

    Public Sub Prepare1099Nec(compId As String, recipId As String, trans As String)
        PrepareForm(compId, recipId, trans)
    End Sub

    Public Sub Combined1099Nec(compId As String, recipId As String, trans As String)
        CombineForm(compId, recipId, trans)
    End Sub

    Public Sub Print1099Nec(output As String, formType As String, upDown As String, leftRight As String, secondForm As String, formsFormat As String)
        PrintBatch(output, formType, upDown, leftRight, secondForm, formsFormat)
    End Sub

    Public Sub Print1099NecInstructions(output As String, copy As String)
        PrintInstructions(output, copy)
    End Sub

    ''' <summary>
    ''' SetPrinted99Nec and SetNotPrinted99Nec follow the same short naming as the 1099-MISC pair.
    ''' </summary>
    Public Sub SetPrinted99Nec(recipId As String, trans As String)
        SetPrintedFlag(TableName, recipId, trans, True)
    End Sub

    Public Sub SetNotPrinted99Nec(recipId As String, trans As String)
        SetPrintedFlag(TableName, recipId, trans, False)
    End Sub
End Class

Public Class PrintTax1099Oid
    Inherits PrintTaxBase(Of PrintTax1099Oid)

    Public Sub New(host As MdiHostVm)
        ' No DataMap assignment follows; DataMap for 1099-OID keeps the value from the base
        ' constructor.
        MyBase.New(host, "1099-OID", "IrsFormData1099Oid")
    End Sub

    Public Sub Prepare1099Oid(compId As String, recipId As String, trans As String)
        PrepareForm(compId, recipId, trans)
    End Sub

    Public Sub Combined1099Oid(compId As String, recipId As String, trans As String)
        CombineForm(compId, recipId, trans)
    End Sub

    Public Sub Print1099Oid(output As String, formType As String, upDown As String, leftRight As String, secondForm As String, formsFormat As String)
        PrintBatch(output, formType, upDown, leftRight, secondForm, formsFormat)
    End Sub

    Public Sub Print1099OidInstructions(output As String, copy As String)
        PrintInstructions(output, copy)
    End Sub

    ''' <summary>
    ''' The flag methods use "99Oid" while Prepare1099Oid, Combined1099Oid and Print1099Oid keep the
    ''' full number. Both spellings are live names.
    ''' </summary>
    Public Sub SetPrinted99Oid(recipId As String, trans As String)
        SetPrintedFlag(TableName, recipId, trans, True)
    End Sub

    Public Sub SetNotPrinted99Oid(recipId As String, trans As String)
        SetPrintedFlag(TableName, recipId, trans, False)
    End Sub
End Class

Public Class PrintTax1099Patr
    Inherits PrintTaxBase(Of PrintTax1099Patr)

    Public Sub New(host As MdiHostVm)
        ' The label "1099-PATR" pairs with the table-style name "IrsFormData1099Patr"; only the
        ' hyphen and the case of "PATR" differ.
        MyBase.New(host, "1099-PATR", "IrsFormData1099Patr")
    End Sub

    Public Sub Prepare1099Patr(compId As String, recipId As String, trans As String)
        PrepareForm(compId, recipId, trans)
    End Sub

    Public Sub Combined1099Patr(compId As String, recipId As String, trans As String)
        CombineForm(compId, recipId, trans)
    End Sub

    ''' <summary>
    ''' Every argument is forwarded in order. Any check on output, such as an empty value, happens
    ''' in PrintBatch, not here.
    ''' </summary>
    Public Sub Print1099Patr(output As String, formType As String, upDown As String, leftRight As String, secondForm As String, formsFormat As String)
        PrintBatch(output, formType, upDown, leftRight, secondForm, formsFormat)
    End Sub

    Public Sub Print1099PatrInstructions(output As String, copy As String)
        PrintInstructions(output, copy)
    End Sub

    Public Sub SetPrinted1099Patr(recipId As String, trans As String)
        SetPrintedFlag(TableName, recipId, trans, True)
    End Sub

    Public Sub SetNotPrinted1099Patr(recipId As String, trans As String)
        SetPrintedFlag(TableName, recipId, trans, False)
    End Sub
End Class

Public Class PrintTax1099Q
    Inherits PrintTaxBase(Of PrintTax1099Q)

    Public Sub New(host As MdiHostVm)
        ' A one-letter suffix form with no DataMap of its own, passing "1099-Q" and
        ' "IrsFormData1099Q".
        MyBase.New(host, "1099-Q", "IrsFormData1099Q")
    End Sub

    Public Sub Prepare1099Q(compId As String, recipId As String, trans As String)
        PrepareForm(compId, recipId, trans)
    End Sub

    Public Sub Combined1099Q(compId As String, recipId As String, trans As String)
        CombineForm(compId, recipId, trans)
    End Sub

    Public Sub Print1099Q(output As String, formType As String, upDown As String, leftRight As String, secondForm As String, formsFormat As String)
        PrintBatch(output, formType, upDown, leftRight, secondForm, formsFormat)
    End Sub

    ''' <summary>
    ''' The instructions call ignores the alignment and format values the Print method takes; only
    ''' output and copy are given.
    ''' </summary>
    Public Sub Print1099QInstructions(output As String, copy As String)
        PrintInstructions(output, copy)
    End Sub

    Public Sub SetPrinted1099Q(recipId As String, trans As String)
        SetPrintedFlag(TableName, recipId, trans, True)
    End Sub

    Public Sub SetNotPrinted1099Q(recipId As String, trans As String)
        SetPrintedFlag(TableName, recipId, trans, False)
    End Sub
End Class

Public Class PrintTax1099R
    Inherits PrintTaxBase(Of PrintTax1099R)

    Public Sub New(host As MdiHostVm)
        MyBase.New(host, "1099-R", "IrsFormData1099R")
        ' Besides two state slots, keyed State_ID_ and State_No_ rather than
        ' State_identification_, this map adds two locality slots, a and b. They map to Local1 and
        ' Local2 plus LocalTaxWithheld and LocalDistribution columns. "Other_percentage_" and
        ' "Percentage_of_distribution_" are separate keys, for PercentOther and YourPercentage.
        DataMap = "Gross_distribution_=AmtGrossDistribution;Taxable_amount_=AmtTaxable;Taxable_amount_notDetermined_=IsNotDetermined;Total_distribution_=IsTotalDistribution;Capital_gain_=AmtCapitalGain;Federal_income_=AmtFederalTax;Employee_contributions_=AmtInsurance;Net_unrealized_appreciation_=AmtSecurities;Distribution_codes1_=DistributionCode;IRA_SEP_Simple_=IsIRASEPSIMPLE;Other_=AmtOther;Other_percentage_=PercentOther;Percentage_of_distribution_=YourPercentage;Total_employee_contributions_=AmtTotalContribution;Amt_allocable_IRR_=AmtToIRR;_1styear_desig_RothContrib_=FirstYearOfRoth;FATCA_filiing_requirement_=IsFATCA;Date_of_PMT_=PaymentDate;State_tax_withheld_a_=StateTaxWithheld1;State_ID_a_=State1;State_No_a_=StateIdNo1;State_distribution_a_=StateDistribution1;State_tax_withheld_b_=StateTaxWithheld2;State_ID_b_=State2;State_No_b_=StateIdNo2;State_distribution_b_=StateDistribution2;Local_tax_withheld_a_=LocalTaxWithheld1;name_of_locality_a_=Local1;local_distribution_a_=LocalDistribution1;Local_tax_withheld_b_=LocalTaxWithheld2;name_of_locality_b_=Local2;local_distribution_b_=LocalDistribution2;Account_number_=AccountNumber;CORRECTED_=IsCorrected;VOID_=IsVoid"
    End Sub

    Public Sub Prepare1099R(compId As String, recipId As String, trans As String)
        PrepareForm(compId, recipId, trans)
    End Sub

    Public Sub Combined1099R(compId As String, recipId As String, trans As String)
        CombineForm(compId, recipId, trans)
    End Sub

    Public Sub Print1099R(output As String, formType As String, upDown As String, leftRight As String, secondForm As String, formsFormat As String)
        PrintBatch(output, formType, upDown, leftRight, secondForm, formsFormat)
    End Sub

    Public Sub Print1099RInstructions(output As String, copy As String)
        PrintInstructions(output, copy)
    End Sub

    ''' <summary>
    ''' The flag method names drop "10" ("99R"), unlike Prepare1099R.
    ''' </summary>
    Public Sub SetPrinted99R(recipId As String, trans As String)
        SetPrintedFlag(TableName, recipId, trans, True)
    End Sub

    Public Sub SetNotPrinted99R(recipId As String, trans As String)
        SetPrintedFlag(TableName, recipId, trans, False)
    End Sub
End Class

Public Class PrintTax1099S
    Inherits PrintTaxBase(Of PrintTax1099S)

    Public Sub New(host As MdiHostVm)
        MyBase.New(host, "1099-S", "IrsFormData1099S")
        ' A short map: a date, proceeds, a property description, two Is* columns and the buyer's
        ' real estate tax amount. It then ends with the three pairs that close every map in this
        ' file.
        DataMap = "Date_closing_=ClosingDate;Gross_proceeds_=AmtGrossProceeds;Address_legal_description_=Description1;transferor_received_property_=IsServices;transferor_foreign_person_=IsForeigner;Buyers_realestate_tax_=AmtRealEstateTax;Account_number_=AccountNumber;CORRECTED_=IsCorrected;VOID_=IsVoid"
    End Sub

    Public Sub Prepare1099S(compId As String, recipId As String, trans As String)
        PrepareForm(compId, recipId, trans)
    End Sub

    Public Sub Combined1099S(compId As String, recipId As String, trans As String)
        CombineForm(compId, recipId, trans)
    End Sub

    Public Sub Print1099S(output As String, formType As String, upDown As String, leftRight As String, secondForm As String, formsFormat As String)
        PrintBatch(output, formType, upDown, leftRight, secondForm, formsFormat)
    End Sub

    Public Sub Print1099SInstructions(output As String, copy As String)
        PrintInstructions(output, copy)
    End Sub

    Public Sub SetPrinted1099S(recipId As String, trans As String)
        SetPrintedFlag(TableName, recipId, trans, True)
    End Sub

    Public Sub SetNotPrinted1099S(recipId As String, trans As String)
        SetPrintedFlag(TableName, recipId, trans, False)
    End Sub
End Class

Public Class PrintTax1099Sa
    Inherits PrintTaxBase(Of PrintTax1099Sa)

    Public Sub New(host As MdiHostVm)
        ' The two-letter suffix is written "SA" in the label and "Sa" in the class and table-style
        ' names. No DataMap is set.
        MyBase.New(host, "1099-SA", "IrsFormData1099Sa")
    End Sub

    Public Sub Prepare1099Sa(compId As String, recipId As String, trans As String)
        PrepareForm(compId, recipId, trans)
    End Sub

    Public Sub Combined1099Sa(compId As String, recipId As String, trans As String)
        CombineForm(compId, recipId, trans)
    End Sub

    ''' <summary>
    ''' The six forwarded strings keep their order. Because the parameter names match across all
    ''' classes here, a caller can switch forms by calling a different class with the same values.
    ''' </summary>
    Public Sub Print1099Sa(output As String, formType As String, upDown As String, leftRight As String, secondForm As String, formsFormat As String)
        PrintBatch(output, formType, upDown, leftRight, secondForm, formsFormat)
    End Sub

    Public Sub Print1099SaInstructions(output As String, copy As String)
        PrintInstructions(output, copy)
    End Sub

    Public Sub SetPrinted1099Sa(recipId As String, trans As String)
        SetPrintedFlag(TableName, recipId, trans, True)
    End Sub

    Public Sub SetNotPrinted1099Sa(recipId As String, trans As String)
        SetPrintedFlag(TableName, recipId, trans, False)
    End Sub
End Class

Public Class PrintTaxW2G
    Inherits PrintTaxBase(Of PrintTaxW2G)

    Public Sub New(host As MdiHostVm)
        ' "IrsFormDataW2g" drops the hyphen and lowercases the 'g', while the class and method
        ' names (PrepareW2G, PrintW2G) use an uppercase 'G'.
        MyBase.New(host, "W-2G", "IrsFormDataW2g")
    End Sub

    Public Sub PrepareW2G(compId As String, recipId As String, trans As String)
        PrepareForm(compId, recipId, trans)
    End Sub

    Public Sub CombinedW2G(compId As String, recipId As String, trans As String)
        CombineForm(compId, recipId, trans)
    End Sub

    Public Sub PrintW2G(output As String, formType As String, upDown As String, leftRight As String, secondForm As String, formsFormat As String)
        PrintBatch(output, formType, upDown, leftRight, secondForm, formsFormat)
    End Sub

    Public Sub PrintW2GInstructions(output As String, copy As String)
        PrintInstructions(output, copy)
    End Sub

    ''' <summary>
    ''' Unlike the 1099 flag methods, the W-2G pair puts the form letters right after SetPrinted /
    ''' SetNotPrinted, with no digits shortened.
    ''' </summary>
    Public Sub SetPrintedW2G(recipId As String, trans As String)
        SetPrintedFlag(TableName, recipId, trans, True)
    End Sub

    Public Sub SetNotPrintedW2G(recipId As String, trans As String)
        SetPrintedFlag(TableName, recipId, trans, False)
    End Sub
End Class

Public Class PrintTax3921
    Inherits PrintTaxBase(Of PrintTax3921)

    Public Sub New(host As MdiHostVm)
        ' The label "3921" has no hyphen, so it and the table-style name differ only by the
        ' "IrsFormData" prefix.
        MyBase.New(host, "3921", "IrsFormData3921")
    End Sub

    Public Sub Prepare3921(compId As String, recipId As String, trans As String)
        PrepareForm(compId, recipId, trans)
    End Sub

    Public Sub Combined3921(compId As String, recipId As String, trans As String)
        CombineForm(compId, recipId, trans)
    End Sub

    Public Sub Print3921(output As String, formType As String, upDown As String, leftRight As String, secondForm As String, formsFormat As String)
        PrintBatch(output, formType, upDown, leftRight, secondForm, formsFormat)
    End Sub

    ''' <summary>
    ''' The instruction print takes the same copy string type as the form print path. The copy value
    ''' is not compared to formType or to the label.
    ''' </summary>
    Public Sub Print3921Instructions(output As String, copy As String)
        PrintInstructions(output, copy)
    End Sub

    Public Sub SetPrinted3921(recipId As String, trans As String)
        SetPrintedFlag(TableName, recipId, trans, True)
    End Sub

    Public Sub SetNotPrinted3921(recipId As String, trans As String)
        SetPrintedFlag(TableName, recipId, trans, False)
    End Sub
End Class

Public Class PrintTax3922
    Inherits PrintTaxBase(Of PrintTax3922)

    Public Sub New(host As MdiHostVm)
        ' Like 3921, a purely numeric label, and no DataMap assignment after the base call.
        MyBase.New(host, "3922", "IrsFormData3922")
    End Sub

    Public Sub Prepare3922(compId As String, recipId As String, trans As String)
        PrepareForm(compId, recipId, trans)
    End Sub

    ''' <summary>
    ''' CombineForm gets the ids exactly as given. This class keeps no state of its own between
    ''' Prepare3922 and Combined3922.
    ''' </summary>
    Public Sub Combined3922(compId As String, recipId As String, trans As String)
        CombineForm(compId, recipId, trans)
    End Sub

    Public Sub Print3922(output As String, formType As String, upDown As String, leftRight As String, secondForm As String, formsFormat As String)
        PrintBatch(output, formType, upDown, leftRight, secondForm, formsFormat)
    End Sub

    Public Sub Print3922Instructions(output As String, copy As String)
        PrintInstructions(output, copy)
    End Sub

    Public Sub SetPrinted3922(recipId As String, trans As String)
        SetPrintedFlag(TableName, recipId, trans, True)
    End Sub

    Public Sub SetNotPrinted3922(recipId As String, trans As String)
        SetPrintedFlag(TableName, recipId, trans, False)
    End Sub
End Class

Public Class PrintTax5498
    Inherits PrintTaxBase(Of PrintTax5498)

    Public Sub New(host As MdiHostVm)
        ' Starts the 5498 family; 5498-ESA and 5498-SA follow as separate classes, each with its
        ' own label and table-style name and none with a DataMap.
        MyBase.New(host, "5498", "IrsFormData5498")
    End Sub

    Public Sub Prepare5498(compId As String, recipId As String, trans As String)
        PrepareForm(compId, recipId, trans)
    End Sub

    Public Sub Combined5498(compId As String, recipId As String, trans As String)
        CombineForm(compId, recipId, trans)
    End Sub

    Public Sub Print5498(output As String, formType As String, upDown As String, leftRight As String, secondForm As String, formsFormat As String)
        PrintBatch(output, formType, upDown, leftRight, secondForm, formsFormat)
    End Sub

    ''' <summary>
    ''' Forwards to PrintInstructions without any form-specific value. The form is known only
    ''' through what the base received in the constructor.
    ''' </summary>
    Public Sub Print5498Instructions(output As String, copy As String)
        PrintInstructions(output, copy)
    End Sub

    Public Sub SetPrinted5498(recipId As String, trans As String)
        SetPrintedFlag(TableName, recipId, trans, True)
    End Sub

    Public Sub SetNotPrinted5498(recipId As String, trans As String)
        SetPrintedFlag(TableName, recipId, trans, False)
    End Sub
End Class

Public Class PrintTax5498Esa
    Inherits PrintTaxBase(Of PrintTax5498Esa)

    Public Sub New(host As MdiHostVm)
        ' The label "5498-ESA" becomes "IrsFormData5498Esa": hyphen removed and "ESA" written
        ' "Esa".
        MyBase.New(host, "5498-ESA", "IrsFormData5498Esa")
    End Sub

    Public Sub Prepare5498Esa(compId As String, recipId As String, trans As String)
        PrepareForm(compId, recipId, trans)
    End Sub

    Public Sub Combined5498Esa(compId As String, recipId As String, trans As String)
        CombineForm(compId, recipId, trans)
    End Sub

    ''' <summary>
    ''' upDown and leftRight are usually the two offset fields of a PrintTaxForms alignment text,
    ''' but this class does not read that text itself. The caller supplies the parts.
    ''' </summary>
    Public Sub Print5498Esa(output As String, formType As String, upDown As String, leftRight As String, secondForm As String, formsFormat As String)
        PrintBatch(output, formType, upDown, leftRight, secondForm, formsFormat)
    End Sub

    Public Sub Print5498EsaInstructions(output As String, copy As String)
        PrintInstructions(output, copy)
    End Sub

    Public Sub SetPrinted5498Esa(recipId As String, trans As String)
        SetPrintedFlag(TableName, recipId, trans, True)
    End Sub

    Public Sub SetNotPrinted5498Esa(recipId As String, trans As String)
        SetPrintedFlag(TableName, recipId, trans, False)
    End Sub
End Class

Public Class PrintTax5498Sa
    Inherits PrintTaxBase(Of PrintTax5498Sa)

    Public Sub New(host As MdiHostVm)
        ' The last class here, with the same shape as the rest: a constructor and six public Subs,
        ' all forwarding to base members. "5498-SA" pairs with "IrsFormData5498Sa".
        MyBase.New(host, "5498-SA", "IrsFormData5498Sa")
    End Sub

    Public Sub Prepare5498Sa(compId As String, recipId As String, trans As String)
        PrepareForm(compId, recipId, trans)
    End Sub

    Public Sub Combined5498Sa(compId As String, recipId As String, trans As String)
        CombineForm(compId, recipId, trans)
    End Sub

    Public Sub Print5498Sa(output As String, formType As String, upDown As String, leftRight As String, secondForm As String, formsFormat As String)
        PrintBatch(output, formType, upDown, leftRight, secondForm, formsFormat)
    End Sub

    Public Sub Print5498SaInstructions(output As String, copy As String)
        PrintInstructions(output, copy)
    End Sub

    Public Sub SetPrinted5498Sa(recipId As String, trans As String)
        SetPrintedFlag(TableName, recipId, trans, True)
    End Sub

    ''' <summary>
    ''' SetNotPrinted5498Sa passes False to the same SetPrintedFlag call that SetPrinted5498Sa uses
    ''' with True.
    ''' </summary>
    Public Sub SetNotPrinted5498Sa(recipId As String, trans As String)
        SetPrintedFlag(TableName, recipId, trans, False)
    End Sub
End Class
