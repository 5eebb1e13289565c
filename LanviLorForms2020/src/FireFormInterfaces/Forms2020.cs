/*
 * Declares, for each form handled here, one interface that lists the get/set properties of a form
 * record, named after the form's boxes. Amounts are decimal?, check boxes bool?, a few whole
 * numbers int?, dates DateTime? and the rest strings, so any box can be left empty as null. Every
 * interface that has members also has a non-nullable long Id. Only I_1099_MISC carries
 * DataInterface and MaxLength limits, and four interfaces declare no members at all. The
 * Extensions helpers fit these types: IsEmpty is true for a null value or a blank string, and
 * IsTrue holds only for true.
 */
using System;
using System.ComponentModel.DataAnnotations;

namespace FireFormInterfaces.Forms2020
{
    // Each form interface holds the members the database operations classes read and write through it.
    [DataInterface]
    public interface I_1099_MISC
    {
        /// <summary>
        /// The bool? type gives each check box three states: true, false and null. IsTrue reports
        /// only true as set, so an unset box (null) and a cleared box (false) read the same way
        /// there.
        /// </summary>
        bool? _2nd_TIN_not_ { get; set; }
        /// <summary>
        /// MaxLength comes from System.ComponentModel.DataAnnotations and only records the limit on
        /// the member. If a caller fits a value with Truncate(20), a 25-character account number
        /// keeps its first 20 characters and a shorter one stays whole.
        /// </summary>
        [MaxLength(20)] string Account_number_ { get; set; }
        bool? CORRECTED_ { get; set; }
        decimal? Crop_insurance_proceeds_ { get; set; }
        decimal? Excess_golden_parachute_ { get; set; }
        bool? FATCA_filing_requirement_ { get; set; }
        decimal? Federal_tax_withheld_ { get; set; }
        decimal? Fishing_boat_proceeds_ { get; set; }
        decimal? Gross_proceeds_paid_ { get; set; }
        /// <summary>
        /// Id is the only non-nullable member, so every record carries a number even before it is
        /// saved. It has the same shape as IId.Id, but this interface does not extend IId.
        /// </summary>
        long Id { get; set; }
        decimal? Medical_and_health_ { get; set; }
        decimal? Nonqualified_deferred_compensation_ { get; set; }
        decimal? Other_income_ { get; set; }
        /// <summary>
        /// The payer email is limited to 50 characters, while Recipient_email_ below allows 250.
        /// </summary>
        [MaxLength(50)] string Payer_email_ { get; set; }
        bool? Payer_made_direct_ { get; set; }
        /// <summary>
        /// For a payer whose city is "Toronto", state "ON", postal code "M5V 2T6" and country "CA",
        /// CityStateZipCountryFormatter would give "Toronto, ON M5V 2T6, CA". With country "US", or
        /// no country, the line ends after the postal code.
        /// </summary>
        [MaxLength(60)] string PAYERS_city_ { get; set; }
        /// <summary>
        /// The country allows 100 characters, but Recipient_Countries accepts only two letters or
        /// an empty value. For example, "CA" passes and "CAN" fails.
        /// </summary>
        [MaxLength(100)] string PAYERS_country_ { get; set; }
        [MaxLength(40)] string PAYERS_name_1_ { get; set; }
        [MaxLength(15)] string PAYERS_postal_code_ { get; set; }
        [MaxLength(25)] string PAYERS_state_ { get; set; }
        [MaxLength(250)] string PAYERS_street_address_1_ { get; set; }
        [MaxLength(250)] string PAYERS_street_address_2_ { get; set; }
        [MaxLength(25)] string PAYERS_telephone_no_ { get; set; }
        /// <summary>
        /// Eleven characters fit a nine-digit number written with hyphens, such as 123-45-6789.
        /// </summary>
        [MaxLength(11)] string PAYERS_TIN_ { get; set; }
        [MaxLength(250)] string Recipient_email_ { get; set; }
        [MaxLength(25)] string Recipient_phone_ { get; set; }
        [MaxLength(60)] string RECIPIENTS_city_ { get; set; }
        [MaxLength(100)] string RECIPIENTS_country_ { get; set; }
        [MaxLength(250)] string RECIPIENTS_name_1_ { get; set; }
        [MaxLength(250)] string RECIPIENTS_name_2_ { get; set; }
        [MaxLength(15)] string RECIPIENTS_postal_code_ { get; set; }
        /// <summary>
        /// ValidRecipientState checks this state against the country. ("US", "ON") fails because ON
        /// is not in the US list, ("CA", "ON") passes, and an empty state or any other country
        /// passes.
        /// </summary>
        [MaxLength(25)] string RECIPIENTS_state_ { get; set; }
        [MaxLength(250)] string RECIPIENTS_street_address_1_ { get; set; }
        [MaxLength(250)] string RECIPIENTS_street_address_2_ { get; set; }
        [MaxLength(11)] string RECIPIENTS_TIN_ { get; set; }
        /// <summary>
        /// Currency_12_digits accepts at most ten whole digits, an optional minus sign and up to
        /// two decimals. So 1234567890.12 passes and 12345678901 fails. Its Matches trims the text,
        /// so for an amount to pass it must be turned into text without grouping separators.
        /// </summary>
        decimal? Rents_ { get; set; }
        decimal? Royalties_ { get; set; }
        decimal? Section_409A_deferrals_ { get; set; }
        /// <summary>
        /// The a/b suffixes pair the state columns. State_filing_a_, State_income_A_,
        /// State_tax_withheld_A_ and StatePayers_state_no_A_ form the first set, and the b/B
        /// members form the second.
        /// </summary>
        bool? State_filing_a_ { get; set; }
        bool? State_filing_b_ { get; set; }
        decimal? State_income_A_ { get; set; }
        decimal? State_income_B_ { get; set; }
        decimal? State_tax_withheld_A_ { get; set; }
        decimal? State_tax_withheld_B_ { get; set; }
        /// <summary>
        /// Unlike the state numbers below, the two state fields here carry no MaxLength.
        /// </summary>
        string StatePayers_state_a1_ { get; set; }
        string StatePayers_state_b1_ { get; set; }
        [MaxLength(20)] string StatePayers_state_no_A_ { get; set; }
        [MaxLength(20)] string StatePayers_state_no_B_ { get; set; }
        decimal? Substitute_payments_ { get; set; }
        bool? VOID_ { get; set; }
    }

    /// <summary>
    /// A reference typed as one of these empty interfaces exposes none of a record's fields. Code
    /// holding one must cast it to a concrete type to read any values.
    /// </summary>
    public interface I_1099_NEC { }

    public interface I_1099_DIV { }

    public interface I_1099_INT { }

    public interface I_1099_B { }

    /// <summary>
    /// None of the members from here to the end of the file carries MaxLength, so no length limit
    /// is recorded on them.
    /// </summary>
    public interface I_1099_C
    {
        string Account_number_ { get; set; }
        decimal? Amount_debt_discharged_ { get; set; }
        bool? CORRECTED_ { get; set; }
        string CREDITORS_address1_ { get; set; }
        string CREDITORS_address2_ { get; set; }
        string CREDITORS_city_ { get; set; }
        string CREDITORS_country_ { get; set; }
        string Creditors_email_ { get; set; }
        string CREDITORS_federal_ID_no_ { get; set; }
        string CREDITORS_Name1_ { get; set; }
        string CREDITORS_state_ { get; set; }
        string CREDITORS_telephone_number_ { get; set; }
        string CREDITORS_ZIP_code_ { get; set; }
        /// <summary>
        /// IsBetween(value, "01/01/2020", "12/31/2020") compares only the date part. So 12/31/2020
        /// at 15:00 passes, and a null date fails. Each bound must be exact MM/dd/yyyy text,
        /// otherwise ParseExact throws.
        /// </summary>
        DateTime? Date_identifiable_ { get; set; }
        string Debt_description1_ { get; set; }
        bool? Debtor_liable_ { get; set; }
        string DEBTORS_Address1_ { get; set; }
        string DEBTORS_Address2_ { get; set; }
        string DEBTORS_city_ { get; set; }
        string DEBTORS_country_ { get; set; }
        string DEBTORS_Name1_ { get; set; }
        string DEBTORS_Name2_ { get; set; }
        string DEBTORS_state_ { get; set; }
        string DEBTORS_TIN_ { get; set; }
        string DEBTORS_ZIP_ { get; set; }
        decimal? Fair_market_value_ { get; set; }
        long Id { get; set; }
        string Identifiable_event_code_ { get; set; }
        decimal? Interest_included_ { get; set; }
        string Recipient_email_ { get; set; }
        string Recipient_phone_ { get; set; }
        bool? VOID_ { get; set; }
    }

    public interface I_1099_R
    {
        /// <summary>
        /// The int? members work with IsGreaterThan and IsLessThan by being converted to decimal?.
        /// For example, Percentage_of_distribution_ of 101 is greater than 100, and a null value
        /// compares false either way.
        /// </summary>
        int? _1styear_desig_RothContrib_ { get; set; }
        string Account_number_ { get; set; }
        decimal? Amt_allocable_IRR_ { get; set; }
        decimal? Capital_gain_ { get; set; }
        bool? CORRECTED_ { get; set; }
        DateTime? Date_of_PMT_ { get; set; }
        string Distribution_codes1_ { get; set; }
        decimal? Employee_contributions_ { get; set; }
        bool? FATCA_filiing_requirement_ { get; set; }
        decimal? Federal_income_ { get; set; }
        decimal? Gross_distribution_ { get; set; }
        long Id { get; set; }
        bool? IRA_SEP_Simple_ { get; set; }
        decimal? local_distribution_a_ { get; set; }
        decimal? local_distribution_b_ { get; set; }
        decimal? Local_tax_withheld_a_ { get; set; }
        decimal? Local_tax_withheld_b_ { get; set; }
        string name_of_locality_a_ { get; set; }
        string name_of_locality_b_ { get; set; }
        decimal? Net_unrealized_appreciation_ { get; set; }
        decimal? Other_ { get; set; }
        int? Other_percentage_ { get; set; }
        string PAYERS_city_ { get; set; }
        string PAYERS_country_ { get; set; }
        string Payers_email_ { get; set; }
        string PAYERS_name_1_ { get; set; }
        string PAYERS_postal_code_ { get; set; }
        string PAYERS_state_ { get; set; }
        string PAYERS_street_address_1_ { get; set; }
        string PAYERS_street_address_2_ { get; set; }
        string PAYERS_telephone_no_ { get; set; }
        string PAYERS_TIN_ { get; set; }
        int? Percentage_of_distribution_ { get; set; }
        string Recipient_email_ { get; set; }
        string Recipient_phone_ { get; set; }
        string RECIPIENTS_city_ { get; set; }
        string RECIPIENTS_country_ { get; set; }
        /// <summary>
        /// This form splits the recipient into first and last name, where the other forms use name
        /// 1 and name 2.
        /// </summary>
        string RECIPIENTS_first_name_ { get; set; }
        string RECIPIENTS_last_name_ { get; set; }
        string RECIPIENTS_state_ { get; set; }
        string RECIPIENTS_street_address_1_ { get; set; }
        string RECIPIENTS_street_address_2_ { get; set; }
        string RECIPIENTS_TIN_ { get; set; }
        string RECIPIENTS_ZIP_ { get; set; }
        decimal? State_distribution_a_ { get; set; }
        decimal? State_distribution_b_ { get; set; }
        string State_ID_a_ { get; set; }
        string State_ID_b_ { get; set; }
        string State_No_a_ { get; set; }
        string State_No_b_ { get; set; }
        decimal? State_tax_withheld_a_ { get; set; }
        decimal? State_tax_withheld_b_ { get; set; }
        decimal? Taxable_amount_ { get; set; }
        bool? Taxable_amount_notDetermined_ { get; set; }
        bool? Total_distribution_ { get; set; }
        decimal? Total_employee_contributions_ { get; set; }
        bool? VOID_ { get; set; }
    }

    /// <summary>
    /// On this form the payer side is named FILERS and the payee side TRANSFERORS, rather than
    /// PAYERS and RECIPIENTS.
    /// </summary>
    public interface I_1099_S
    {
        string Account_number_ { get; set; }
        string Address_legal_description_ { get; set; }
        decimal? Buyers_realestate_tax_ { get; set; }
        bool? CORRECTED_ { get; set; }
        DateTime? Date_closing_ { get; set; }
        string FILERS_address1_ { get; set; }
        string FILERS_address2_ { get; set; }
        string FILERS_city_ { get; set; }
        string FILERS_country_code_ { get; set; }
        string FILERS_email_ { get; set; }
        string FILERS_federal_ID_no_ { get; set; }
        string FILERS_Name1_ { get; set; }
        string FILERS_state_ { get; set; }
        string FILERS_telephone_number_ { get; set; }
        string FILERS_ZIP_code_ { get; set; }
        decimal? Gross_proceeds_ { get; set; }
        long Id { get; set; }
        bool? transferor_foreign_person_ { get; set; }
        bool? transferor_received_property_ { get; set; }
        string TRANSFERORS_Address1_ { get; set; }
        string TRANSFERORS_Address2_ { get; set; }
        string TRANSFERORS_city_ { get; set; }
        string TRANSFERORS_country_ { get; set; }
        string TRANSFERORS_email_ { get; set; }
        string TRANSFERORS_Name1_ { get; set; }
        string TRANSFERORS_Name2_ { get; set; }
        string TRANSFERORS_phone_ { get; set; }
        string TRANSFERORS_state_ { get; set; }
        string TRANSFERORS_TIN_ { get; set; }
        string TRANSFERORS_ZIP_ { get; set; }
        bool? VOID_ { get; set; }
    }

    public interface IW_2
    {
        /// <summary>
        /// Box 12 holds four code/amount pairs, lettered a to d, each pair sharing its letter.
        /// </summary>
        decimal? _12_amt_a_ { get; set; }
        decimal? _12_amt_b_ { get; set; }
        decimal? _12_amt_c_ { get; set; }
        decimal? _12_amt_d_ { get; set; }
        string _12_code_a_ { get; set; }
        string _12_code_b_ { get; set; }
        string _12_code_c_ { get; set; }
        string _12_code_d_ { get; set; }
        decimal? Allocated_tips_ { get; set; }
        /// <summary>
        /// String and string name the same type, System.String, so members declared either way are
        /// alike.
        /// </summary>
        String Control_number_ { get; set; }
        decimal? Dependent_care_benefits_ { get; set; }
        String Employee_social_number_ { get; set; }
        String Employees_address_1_ { get; set; }
        String Employees_address_2_ { get; set; }
        String Employees_city_ { get; set; }
        String Employees_country_ { get; set; }
        /// <summary>
        /// Employee_First_Name is the one check besides IsRequired that fails on an empty value. It
        /// allows only letters, spaces, hyphens, apostrophes and periods, so "Mary-Ann" passes and
        /// "Mary2" fails.
        /// </summary>
        String Employees_first_name_ { get; set; }
        /// <summary>
        /// Recipient_Middle_Initial accepts one letter or nothing, so "J" passes and "JR" fails.
        /// </summary>
        String Employees_initial_ { get; set; }
        String Employees_last_name_ { get; set; }
        String Employees_state_ { get; set; }
        String Employees_suffix_ { get; set; }
        String Employees_ZIP_code_ { get; set; }
        String Employer_ID_number_ { get; set; }
        String Employers_address_1_ { get; set; }
        String Employers_address_2_ { get; set; }
        String Employers_city_ { get; set; }
        String Employers_country_code_ { get; set; }
        String Employers_Name_ { get; set; }
        String Employers_state_ { get; set; }
        String Employers_state_ID_no_a_ { get; set; }
        String Employers_state_ID_no_b_ { get; set; }
        String Employers_ZIP_code_ { get; set; }
        decimal? Federal_tax_withheld_ { get; set; }
        long Id { get; set; }
        /// <summary>
        /// The Kind_of_Employer and Kind_of_Payer checks accept one letter from their sets, or an
        /// empty value. They trim the text but do not uppercase it, so "r" fails Kind_of_Payer
        /// while "R" passes.
        /// </summary>
        string Kind_of_Employer_ { get; set; }
        string Kind_of_Payer_ { get; set; }
        decimal? Local_income_tax_a_ { get; set; }
        decimal? Local_income_tax_b_ { get; set; }
        decimal? Local_wages_tips_a_ { get; set; }
        decimal? Local_wages_tips_b_ { get; set; }
        String Locality_name_a_ { get; set; }
        String Locality_name_b_ { get; set; }
        decimal? Medicare_tax_withheld_ { get; set; }
        decimal? Medicare_wages_tips_ { get; set; }
        decimal? Nonqualified_457_ { get; set; }
        String Other_a_ { get; set; }
        decimal? Other_amt_a_ { get; set; }
        decimal? Other_amt_b_ { get; set; }
        decimal? Other_amt_c_ { get; set; }
        String Other_b_ { get; set; }
        String Other_c_ { get; set; }
        String Payer_email_ { get; set; }
        String Payers_phone_ { get; set; }
        String Recipient_email_ { get; set; }
        String Recipient_phone_ { get; set; }
        bool? Retirement_plan_ { get; set; }
        decimal? Social_security_tips_ { get; set; }
        decimal? Social_security_wages_ { get; set; }
        decimal? Social_security_withheld_ { get; set; }
        bool? State_filing_a_ { get; set; }
        bool? State_filing_b_ { get; set; }
        decimal? State_income_tax_a_ { get; set; }
        decimal? State_income_tax_b_ { get; set; }
        decimal? State_wages_tips_a_ { get; set; }
        decimal? State_wages_tips_b_ { get; set; }
        String StatePayers_state_a1_ { get; set; }
        String StatePayers_state_b1_ { get; set; }
        bool? Statutory_employee_ { get; set; }
        bool? Terminating_Business_ { get; set; }
        bool? Thirdparty_sick_pay_ { get; set; }
        /// <summary>
        /// This member is spelled Void_, while the other forms use VOID_. Names are case-sensitive
        /// in C#, so code looking up VOID_ by name will not find it here.
        /// </summary>
        bool? Void_ { get; set; }
        decimal? Wages_tips_other_ { get; set; }
    }

    public interface IForm1098
    {
        string Account_number_ { get; set; }
        bool? address_securing_property_ { get; set; }
        string BORROWERS_address1_ { get; set; }
        string BORROWERS_address2_ { get; set; }
        string BORROWERS_city_ { get; set; }
        string BORROWERS_country_ { get; set; }
        string Borrowers_email_ { get; set; }
        string BORROWERS_name1_ { get; set; }
        string BORROWERS_name2_ { get; set; }
        string Borrowers_phone_ { get; set; }
        string BORROWERS_state_ { get; set; }
        string BORROWERS_TIN_ { get; set; }
        string BORROWERS_ZIP_ { get; set; }
        bool? CORRECTED_ { get; set; }
        string Description_property1_ { get; set; }
        long Id { get; set; }
        string LENDERS_city_ { get; set; }
        string LENDERS_country_ { get; set; }
        string LENDERS_email_ { get; set; }
        string LENDERS_name1_ { get; set; }
        string LENDERS_postal_code_ { get; set; }
        string LENDERS_state_ { get; set; }
        string LENDERS_street_address1_ { get; set; }
        string LENDERS_street_address2_ { get; set; }
        string LENDERS_telephone_number_ { get; set; }
        string LENDERS_TIN_ { get; set; }
        DateTime? Mortgage_acquisition_date_ { get; set; }
        decimal? Mortgage_insurance_premiums_ { get; set; }
        decimal? Mortgage_interest_ { get; set; }
        DateTime? Mortgage_origination_date_ { get; set; }
        /// <summary>
        /// Number_properties_ is int?, so IsGreaterThan(1) is true for 2 and false for 1 or null.
        /// </summary>
        int? Number_properties_ { get; set; }
        /// <summary>
        /// Other1_a has no trailing underscore, unlike most members here, so name-based lookups
        /// must use it exactly as written.
        /// </summary>
        string Other1_a { get; set; }
        decimal? Outstanding_mortgage_ { get; set; }
        decimal? Points_paid_ { get; set; }
        decimal? Refund_overpaid_interest_ { get; set; }
        bool? VOID_ { get; set; }
    }

    public interface I_1098_T
    {
        decimal? Adjustments_prior_year_ { get; set; }
        decimal? Adjustments_scholarships_ { get; set; }
        decimal? contract_reimb_refund_ { get; set; }
        bool? CORRECTED_ { get; set; }
        string FILERS_address_1_ { get; set; }
        string FILERS_address_2_ { get; set; }
        string FILERS_city_ { get; set; }
        string FILERS_country_ { get; set; }
        string FILERS_email_ { get; set; }
        string FILERS_employer_ID_no_ { get; set; }
        string FILERS_Name1_ { get; set; }
        string FILERS_state_ { get; set; }
        string FILERS_telephone_number_ { get; set; }
        string FILERS_ZIP_code_ { get; set; }
        bool? graduate_student_ { get; set; }
        bool? half_time_student_ { get; set; }
        long Id { get; set; }
        bool? includes_amounts_ { get; set; }
        decimal? Payments_received_ { get; set; }
        string Recipient_email_ { get; set; }
        string Recipient_phone_ { get; set; }
        decimal? Scholarships_grants_ { get; set; }
        string Service_Provider_Acct_No_ { get; set; }
        string STUDENTS_address_1_ { get; set; }
        string STUDENTS_address_2_ { get; set; }
        string STUDENTS_city_ { get; set; }
        string STUDENTS_country_ { get; set; }
        string STUDENTS_Name1_ { get; set; }
        string STUDENTS_Name2_ { get; set; }
        string STUDENTS_state_ { get; set; }
        string STUDENTS_TIN_ { get; set; }
        string STUDENTS_ZIP_ { get; set; }
        bool? TIN_verification_ { get; set; }
        bool? VOID_ { get; set; }
    }

    /// <summary>
    /// Each bool? in the first block is one form-type check box, named by its form and a suffix.
    /// The remaining members are the filer's contact details and totals.
    /// </summary>
    public interface IForm1096DataObject
    {
        bool? _1097_btc_50 { get; set; }
        bool? _1098_81 { get; set; }
        bool? _1098_c_78 { get; set; }
        bool? _1098_e_84 { get; set; }
        bool? _1098_f_03 { get; set; }
        bool? _1098_q_74 { get; set; }
        bool? _1098_t_83 { get; set; }
        bool? _1099_a_80 { get; set; }
        bool? _1099_b_79 { get; set; }
        bool? _1099_c_85 { get; set; }
        bool? _1099_cap_73 { get; set; }
        bool? _1099_div_91 { get; set; }
        bool? _1099_g_86 { get; set; }
        bool? _1099_int_92 { get; set; }
        bool? _1099_k_10 { get; set; }
        bool? _1099_ls_16 { get; set; }
        bool? _1099_ltc_93 { get; set; }
        bool? _1099_misc_95 { get; set; }
        bool? _1099_nec_71 { get; set; }
        bool? _1099_oid_96 { get; set; }
        bool? _1099_patr_97 { get; set; }
        bool? _1099_q_31 { get; set; }
        bool? _1099_qa_1a { get; set; }
        bool? _1099_r_98 { get; set; }
        bool? _1099_s_75 { get; set; }
        bool? _1099_sa_94 { get; set; }
        bool? _1099_sb_43 { get; set; }
        bool? _1099Misc_NEC { get; set; }
        bool? _3921_25 { get; set; }
        bool? _3922_26 { get; set; }
        bool? _5498_28 { get; set; }
        bool? _5498_esa_72 { get; set; }
        bool? _5498_qa_2a { get; set; }
        bool? _5498_sa_27 { get; set; }
        string Email_address { get; set; }
        string Employer_Identification_Number { get; set; }
        string Employers_contact_person { get; set; }
        string Fax_number { get; set; }
        decimal? Federal_tax_withheld { get; set; }
        string FILERS_address2 { get; set; }
        string FILERS_address_1 { get; set; }
        string FILERS_city_ { get; set; }
        string FILERS_country_ { get; set; }
        string FILERS_name1 { get; set; }
        string FILERS_name2 { get; set; }
        string FILERS_state_ { get; set; }
        string FILERS_zip_ { get; set; }
        long Id { get; set; }
        string Select_Payer { get; set; }
        string Social_security_number { get; set; }
        string Telephone_number { get; set; }
        /// <summary>
        /// The total amount is a decimal?, while Total_number_forms is held as text. A count read
        /// from it therefore needs parsing before any sum or comparison.
        /// </summary>
        decimal? Total_amount_Form_1096 { get; set; }
        string Total_number_forms { get; set; }
        bool? w_2g_32 { get; set; }
    }
}
