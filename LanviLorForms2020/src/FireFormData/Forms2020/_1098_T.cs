/*
 * Holds one 2020 1098-T record: filer and student identity, address and contact strings, the
 * nullable box amounts and check-box flags, and the record Id. String properties pass both
 * incoming and outgoing values through Truncate with a per-field limit and keep null as null, and
 * state and country values are also upper-cased. The explicit IFireFormPayer and
 * IFireFormRecipient members route generic payer and recipient access onto the filer and student
 * properties, so writes through them get the same limits. Validation and field export are in the
 * other parts of this partial class.
 */
using FireFormInterfaces;
using FireFormInterfaces.Forms2020;
using System;

namespace FireFormData.Forms2020
{
    [FormTypeAttribute("1098-T")]
    [FormYearAttribute((short) 2020)]
    [DataObject]
    [DataOperationClass(typeof(_1098_T_DatabaseOperations))]
    public partial class _1098_T : I_1098_T, IId, IFormValidation
    {
        /// <summary>
        /// Backing stores for the string properties below; the shown code reads and writes them
        /// only through those properties, which apply the length limits.
        /// </summary>
        private string _FILERS_employer_ID_no_;
        private string _FILERS_Name1_;
        private string _FILERS_address_1_;
        private string _FILERS_address_2_;
        private string _FILERS_city_;
        private string _FILERS_state_;
        private string _FILERS_country_;
        private string _FILERS_ZIP_code_;
        private string _FILERS_telephone_number_;
        private string _FILERS_email_;
        private string _STUDENTS_TIN_;
        private string _STUDENTS_Name1_;
        private string _STUDENTS_Name2_;
        private string _STUDENTS_address_1_;
        private string _STUDENTS_address_2_;
        private string _STUDENTS_city_;
        private string _STUDENTS_state_;
        private string _STUDENTS_country_;
        private string _STUDENTS_ZIP_;
        private string _Recipient_email_;
        private string _Recipient_phone_;
        private string _Service_Provider_Acct_No_;

        /// <summary>
        /// Record key; Validate passes it into the ValidationResult so a result can be matched back
        /// to this record.
        /// </summary>
        public long Id { get; set; }
        /// <summary>
        /// Each string property applies the same limit on set and on get, here 20, and a null value
        /// skips Truncate entirely, so null stays distinct from an empty string.
        /// </summary>
        public string FILERS_employer_ID_no_ { get => _FILERS_employer_ID_no_ == null ? null : _FILERS_employer_ID_no_.Truncate(20); set => _FILERS_employer_ID_no_ = value == null ? null : value.Truncate(20); }
        public string FILERS_Name1_ { get => _FILERS_Name1_ == null ? null : _FILERS_Name1_.Truncate(40); set => _FILERS_Name1_ = value == null ? null : value.Truncate(40); }
        public string FILERS_address_1_ { get => _FILERS_address_1_ == null ? null : _FILERS_address_1_.Truncate(250); set => _FILERS_address_1_ = value == null ? null : value.Truncate(250); }
        public string FILERS_address_2_ { get => _FILERS_address_2_ == null ? null : _FILERS_address_2_.Truncate(250); set => _FILERS_address_2_ = value == null ? null : value.Truncate(250); }
        public string FILERS_city_ { get => _FILERS_city_ == null ? null : _FILERS_city_.Truncate(60); set => _FILERS_city_ = value == null ? null : value.Truncate(60); }
        /// <summary>
        /// State is limited to 25 and then upper-cased on both paths, so a stored "ny" reads back
        /// as "NY"; country on the next line follows the same rule with a limit of 100.
        /// </summary>
        public string FILERS_state_ { get => _FILERS_state_ == null ? null : _FILERS_state_.Truncate(25).ToUpper(); set => _FILERS_state_ = value == null ? null : value.Truncate(25).ToUpper(); }
        public string FILERS_country_ { get => _FILERS_country_ == null ? null : _FILERS_country_.Truncate(100).ToUpper(); set => _FILERS_country_ = value == null ? null : value.Truncate(100).ToUpper(); }
        public string FILERS_ZIP_code_ { get => _FILERS_ZIP_code_ == null ? null : _FILERS_ZIP_code_.Truncate(15); set => _FILERS_ZIP_code_ = value == null ? null : value.Truncate(15); }
        public string FILERS_telephone_number_ { get => _FILERS_telephone_number_ == null ? null : _FILERS_telephone_number_.Truncate(25); set => _FILERS_telephone_number_ = value == null ? null : value.Truncate(25); }
        public string FILERS_email_ { get => _FILERS_email_ == null ? null : _FILERS_email_.Truncate(250); set => _FILERS_email_ = value == null ? null : value.Truncate(250); }
        /// <summary>
        /// Student TIN is held to 11 characters, while the filer's employer ID above allows 20.
        /// </summary>
        public string STUDENTS_TIN_ { get => _STUDENTS_TIN_ == null ? null : _STUDENTS_TIN_.Truncate(11); set => _STUDENTS_TIN_ = value == null ? null : value.Truncate(11); }
        /// <summary>
        /// Nullable flags keep three states; ToFieldData passes null through unchanged, so an unset
        /// flag is not turned into false here.
        /// </summary>
        public bool? TIN_verification_ { get; set; }
        public string STUDENTS_Name1_ { get => _STUDENTS_Name1_ == null ? null : _STUDENTS_Name1_.Truncate(250); set => _STUDENTS_Name1_ = value == null ? null : value.Truncate(250); }
        public string STUDENTS_Name2_ { get => _STUDENTS_Name2_ == null ? null : _STUDENTS_Name2_.Truncate(250); set => _STUDENTS_Name2_ = value == null ? null : value.Truncate(250); }
        public string STUDENTS_address_1_ { get => _STUDENTS_address_1_ == null ? null : _STUDENTS_address_1_.Truncate(250); set => _STUDENTS_address_1_ = value == null ? null : value.Truncate(250); }
        public string STUDENTS_address_2_ { get => _STUDENTS_address_2_ == null ? null : _STUDENTS_address_2_.Truncate(250); set => _STUDENTS_address_2_ = value == null ? null : value.Truncate(250); }
        /// <summary>
        /// Student city allows 250 characters where the filer city allows 60; the student ZIP
        /// likewise allows 25 against the filer's 15.
        /// </summary>
        public string STUDENTS_city_ { get => _STUDENTS_city_ == null ? null : _STUDENTS_city_.Truncate(250); set => _STUDENTS_city_ = value == null ? null : value.Truncate(250); }
        public string STUDENTS_state_ { get => _STUDENTS_state_ == null ? null : _STUDENTS_state_.Truncate(25).ToUpper(); set => _STUDENTS_state_ = value == null ? null : value.Truncate(25).ToUpper(); }
        public string STUDENTS_country_ { get => _STUDENTS_country_ == null ? null : _STUDENTS_country_.Truncate(100).ToUpper(); set => _STUDENTS_country_ = value == null ? null : value.Truncate(100).ToUpper(); }
        public string STUDENTS_ZIP_ { get => _STUDENTS_ZIP_ == null ? null : _STUDENTS_ZIP_.Truncate(25); set => _STUDENTS_ZIP_ = value == null ? null : value.Truncate(25); }
        public string Recipient_email_ { get => _Recipient_email_ == null ? null : _Recipient_email_.Truncate(250); set => _Recipient_email_ = value == null ? null : value.Truncate(250); }
        public string Recipient_phone_ { get => _Recipient_phone_ == null ? null : _Recipient_phone_.Truncate(25); set => _Recipient_phone_ = value == null ? null : value.Truncate(25); }
        /// <summary>
        /// Box amounts are nullable decimals with no limit applied here; FormValidation checks
        /// their form and requires at least one of them.
        /// </summary>
        public decimal? Payments_received_ { get; set; }
        public decimal? Adjustments_prior_year_ { get; set; }
        public decimal? Scholarships_grants_ { get; set; }
        public decimal? Adjustments_scholarships_ { get; set; }
        public bool? includes_amounts_ { get; set; }
        public bool? half_time_student_ { get; set; }
        public bool? graduate_student_ { get; set; }
        public decimal? contract_reimb_refund_ { get; set; }
        /// <summary>
        /// Service provider account number is limited to 20 characters, the same as the filer's
        /// employer ID.
        /// </summary>
        public string Service_Provider_Acct_No_ { get => _Service_Provider_Acct_No_ == null ? null : _Service_Provider_Acct_No_.Truncate(20); set => _Service_Provider_Acct_No_ = value == null ? null : value.Truncate(20); }
        /// <summary>
        /// CORRECTED_ and VOID_ are plain nullable flags with no rule in FormValidation; they only
        /// travel out through ToFieldData.
        /// </summary>
        public bool? CORRECTED_ { get; set; }
        public bool? VOID_ { get; set; }
        /// <summary>
        /// IFireFormPayer members write through the FILERS_ properties rather than the backing
        /// fields, so generic payer code gets the same truncation and upper-casing.
        /// </summary>
        string IFireFormPayer.TinNumber { get => FILERS_employer_ID_no_; set => FILERS_employer_ID_no_ = value; }
        string IFireFormPayer.Name { get => FILERS_Name1_; set => FILERS_Name1_ = value; }
        string IFireFormPayer.StreetAddress { get => FILERS_address_1_; set => FILERS_address_1_= value; }
        string IFireFormPayer.StreetAddress2 { get => FILERS_address_2_; set => FILERS_address_2_ = value; }
        string IFireFormPayer.City { get => FILERS_city_; set => FILERS_city_ = value; }
        string IFireFormPayer.State { get => FILERS_state_; set => FILERS_state_ = value; }
        string IFireFormPayer.Country { get => FILERS_country_; set => FILERS_country_ = value; }
        string IFireFormPayer.PostalCode { get => FILERS_ZIP_code_; set => FILERS_ZIP_code_ = value; }
        string IFireFormPayer.PhoneNumber { get => FILERS_telephone_number_; set => FILERS_telephone_number_ = value; }
        string IFireFormPayer.Email { get => FILERS_email_; set => FILERS_email_ = value; }
        /// <summary>
        /// IFireFormRecipient members map onto the STUDENTS_ properties and the recipient email and
        /// phone, again through the property setters.
        /// </summary>
        string IFireFormRecipient.TinNumber { get => STUDENTS_TIN_; set => STUDENTS_TIN_ = value; }
        /// <summary>
        /// FirstName maps to STUDENTS_Name1_ and LastName to STUDENTS_Name2_, so generic code that
        /// splits a name fills the two student name lines in that order.
        /// </summary>
        string IFireFormRecipient.FirstName { get => STUDENTS_Name1_; set => STUDENTS_Name1_ = value; }
        string IFireFormRecipient.LastName { get => STUDENTS_Name2_; set => STUDENTS_Name2_ = value; }
        string IFireFormRecipient.StreetAddress1 { get => STUDENTS_address_1_; set => STUDENTS_address_1_= value; }
        string IFireFormRecipient.StreetAddress2 { get => STUDENTS_address_2_; set => STUDENTS_address_2_ = value; }
        string IFireFormRecipient.City { get => STUDENTS_city_; set => STUDENTS_city_ = value; }
        string IFireFormRecipient.State { get => STUDENTS_state_; set => STUDENTS_state_ = value; }
        string IFireFormRecipient.Country { get => STUDENTS_country_; set => STUDENTS_country_ = value; }
        string IFireFormRecipient.PostalCode { get => STUDENTS_ZIP_; set => STUDENTS_ZIP_ = value; }
        string IFireFormRecipient.Email { get => Recipient_email_; set => Recipient_email_ = value; }
        string IFireFormRecipient.PhoneNumber { get => Recipient_phone_; set => Recipient_phone_ = value; }
        /// <summary>
        /// MiddleName and Suffix have no storage: reads always give an empty string and writes are
        /// dropped.
        /// </summary>
        string IFireFormRecipient.MiddleName { get => ""; set { } }
        string IFireFormRecipient.Suffix { get => ""; set { } }

    }
}
