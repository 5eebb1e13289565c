/*
 * Holds one 2020 W-2 record, normalises its values as they are set and read, checks them, and
 * flattens them into named values. String properties cut input to a fixed length on both set and
 * get, and some also upper-case it. The payer and recipient interfaces forward to those same
 * properties, so the same limits apply through every path. Validate clears the shared _formErrors
 * list, appends results from per-field validators, and then runs FormValidation, whose box rules
 * add entries through ValidateTrue. It then groups the failures by field into a JSON-style string
 * inside a ValidationResult. The _payerFields and _recipientFields sets are filled during that
 * same call and decide the section flags, while ToFieldData reads the current property values into
 * typed name/value pairs.
 */
using FireFormInterfaces;
using FireFormInterfaces.Forms2020;
using LanviLor;
using FireFormValidations;
using System;
using System.Collections.Generic;
using System.Linq;

namespace FireFormData.Forms2020
{
    /// <summary>
    /// The attributes tie this type to tax year 2020 and form "W-2", and name the class that
    /// handles its storage.
    /// </summary>
    [FormYear(2020)]
    [FormType("W-2")]
    [DataObject]
    [DataOperationClass(typeof(W_2_DatabaseOperations))]
    public class W_2 : IId, IW_2, IFormValidation, IFireFormPayer, IFireFormRecipient
    {
        /// <summary>
        /// Holds every validator result, valid or not, because IsRequired results are added
        /// unconditionally. Only entries with IsValid false reach the JSON.
        /// </summary>
        List<ValidatorResult> _formErrors = new List<ValidatorResult>();
        /// <summary>
        /// Field names that decide isPayerValid and isRecipientValid. They are filled during
        /// Validate, so they are empty until it has run once.
        /// </summary>
        HashSet<string> _payerFields = new HashSet<string>();
        /// <summary>
        /// Counterpart of _payerFields for the employee side: a failure reported under any name in
        /// this set turns isRecipientValid false. Both sets are instance fields, so they keep their
        /// contents from one Validate call to the next.
        /// </summary>
        HashSet<string> _recipientFields = new HashSet<string>();

        /// <summary>
        /// Returns a fresh copy each call, so callers cannot change the shared static StateFiling
        /// array.
        /// </summary>
        public List<string> StateFilingList() => new List<string>(StateFiling);
        

        /// <summary>
        /// Passed into the ValidationResult that Validate returns, so a result can be matched to
        /// its record. No validator or box rule reads it, and ToFieldData leaves it out.
        /// </summary>
        public long Id { get; set; }
        /// <summary>
        /// Serves as IFireFormPayer.TinNumber. Validate checks it with IsRequired and registers it
        /// as a payer field, so a failing result under this name turns isPayerValid false as well
        /// as the form flag.
        /// </summary>
        public String Employer_ID_number_
        {
            // Limits are applied on set and again on read, so returned values never exceed 11
            // characters however the backing field was filled.
            get { return _Employer_ID_number_?.Truncate(11); }
            set { _Employer_ID_number_ = value?.Truncate(11); }
        }
        /// <summary>
        /// Only this property's setter writes the field. ToFieldData, Validate and the interface
        /// members all read through the property, so they see the truncated value.
        /// </summary>
        string _Employer_ID_number_;

        /// <summary>
        /// Exposed as IFireFormPayer.Name. Validate runs IsRequired and Employer_Name on it, and
        /// both results are reported under this property's name.
        /// </summary>
        public String Employers_Name_
        {
            get { return _Employers_Name_?.Truncate(250); }
            // Worked case: a 300-character name is stored as its first 250 characters. A null
            // stays null because the ?. operator skips Truncate, so clearing the property never
            // throws.
            set { _Employers_Name_ = value?.Truncate(250); }
        }
        string _Employers_Name_;

        public String Employers_address_1_
        {
            get { return _Employers_address_1_?.Truncate(250); }
            set { _Employers_address_1_ = value?.Truncate(250); }
        }
        string _Employers_address_1_;

        public String Employers_address_2_
        {
            get { return _Employers_address_2_?.Truncate(250); }
            set { _Employers_address_2_ = value?.Truncate(250); }
        }
        string _Employers_address_2_;

        /// <summary>
        /// Cut to 60 characters. Besides its own IsRequired check, it is one of the four inputs to
        /// Employers_City_State_Zip_, which Validate also checks with IsRequired.
        /// </summary>
        public String Employers_city_
        {
            get { return _Employers_city_?.Truncate(60); }
            set { _Employers_city_ = value?.Truncate(60); }
        }
        string _Employers_city_;

        /// <summary>
        /// Validate reads this through the getter, so Payer_States receives the value already cut
        /// to 25 characters and upper-cased.
        /// </summary>
        public String Employers_state_
        {
            // Stored and returned in upper case after cutting to 25 characters, so state
            // comparisons elsewhere see one casing.
            get { return _Employers_state_?.Truncate(25).ToUpper(); }
            set { _Employers_state_ = value?.Truncate(25).ToUpper(); }
        }
        string _Employers_state_;

        /// <summary>
        /// Kept as a string of up to 15 characters rather than a number, so leading zeros and
        /// hyphens survive as entered. Validate only checks that it is present.
        /// </summary>
        public String Employers_ZIP_code_
        {
            get { return _Employers_ZIP_code_?.Truncate(15); }
            set { _Employers_ZIP_code_ = value?.Truncate(15); }
        }
        string _Employers_ZIP_code_;

        /// <summary>
        /// Maps to IFireFormPayer.Country and is required in Validate. It is upper-cased like the
        /// state before it reaches the combined city/state/ZIP formatter.
        /// </summary>
        public String Employers_country_code_
        {
            get { return _Employers_country_code_?.Truncate(100).ToUpper(); }
            set { _Employers_country_code_ = value?.Truncate(100).ToUpper(); }
        }
        string _Employers_country_code_;

        public String Payers_phone_
        {
            get { return _Payers_phone_?.Truncate(25); }
            set { _Payers_phone_ = value?.Truncate(25); }
        }
        string _Payers_phone_;

        public String Payer_email_
        {
            get { return _Payer_email_?.Truncate(250); }
            set { _Payer_email_ = value?.Truncate(250); }
        }
        string _Payer_email_;

        /// <summary>
        /// Maps to IFireFormRecipient.TinNumber and has the same 11-character cap as the employer
        /// number. Validate requires it and registers it as the first recipient field.
        /// </summary>
        public String Employee_social_number_
        {
            get { return _Employee_social_number_?.Truncate(11); }
            set { _Employee_social_number_ = value?.Truncate(11); }
        }
        string _Employee_social_number_;

        /// <summary>
        /// Exposed as IFireFormRecipient.FirstName. It is checked by Employee_First_Name and
        /// Recipient_Name rather than by IsRequired.
        /// </summary>
        public String Employees_first_name_
        {
            get { return _Employees_first_name_?.Truncate(250); }
            set { _Employees_first_name_ = value?.Truncate(250); }
        }
        string _Employees_first_name_;

        /// <summary>
        /// Allows up to 250 characters. Validate checks it only with Recipient_Middle_Initial, and
        /// IFireFormRecipient exposes it as MiddleName.
        /// </summary>
        public String Employees_initial_
        {
            get { return _Employees_initial_?.Truncate(250); }
            set { _Employees_initial_ = value?.Truncate(250); }
        }
        string _Employees_initial_;

        /// <summary>
        /// Exposed as IFireFormRecipient.LastName. It is checked by both IsRequired and
        /// Recipient_Name, so a blank last name can produce two messages joined with '|'.
        /// </summary>
        public String Employees_last_name_
        {
            get { return _Employees_last_name_?.Truncate(250); }
            set { _Employees_last_name_ = value?.Truncate(250); }
        }
        string _Employees_last_name_;

        /// <summary>
        /// The suffix is registered as a recipient field, but no validator or box rule reports
        /// under its name.
        /// </summary>
        public String Employees_suffix_
        {
            get { return _Employees_suffix_?.Truncate(25); }
            set { _Employees_suffix_ = value?.Truncate(25); }
        }
        string _Employees_suffix_;

        /// <summary>
        /// No validator reports under the employee address fields, unlike the employer ones, where
        /// the street, city, state, ZIP and country are each required.
        /// </summary>
        public String Employees_address_1_
        {
            get { return _Employees_address_1_?.Truncate(250); }
            set { _Employees_address_1_ = value?.Truncate(250); }
        }
        string _Employees_address_1_;

        public String Employees_address_2_
        {
            get { return _Employees_address_2_?.Truncate(250); }
            set { _Employees_address_2_ = value?.Truncate(250); }
        }
        string _Employees_address_2_;

        public String Employees_city_
        {
            get { return _Employees_city_?.Truncate(60); }
            set { _Employees_city_ = value?.Truncate(60); }
        }
        string _Employees_city_;

        /// <summary>
        /// Same 25-character cut and upper-casing as Employers_state_, but no state-list check like
        /// Payer_States is applied to the employee side.
        /// </summary>
        public String Employees_state_
        {
            get { return _Employees_state_?.Truncate(25).ToUpper(); }
            set { _Employees_state_ = value?.Truncate(25).ToUpper(); }
        }
        string _Employees_state_;

        public String Employees_ZIP_code_
        {
            get { return _Employees_ZIP_code_?.Truncate(15); }
            set { _Employees_ZIP_code_ = value?.Truncate(15); }
        }
        string _Employees_ZIP_code_;

        /// <summary>
        /// The employee country has no _code_ in its name, unlike the employer one. It is read by
        /// IFireFormRecipient.Country and by the employee city/state/ZIP formatter.
        /// </summary>
        public String Employees_country_
        {
            get { return _Employees_country_?.Truncate(100).ToUpper(); }
            set { _Employees_country_ = value?.Truncate(100).ToUpper(); }
        }
        string _Employees_country_;

        public String Recipient_phone_
        {
            get { return _Recipient_phone_?.Truncate(25); }
            set { _Recipient_phone_ = value?.Truncate(25); }
        }
        string _Recipient_phone_;

        public String Recipient_email_
        {
            // The recipient email is cut to 50 characters, shorter than the payer's 250.
            get { return _Recipient_email_?.Truncate(50); }
            set { _Recipient_email_ = value?.Truncate(50); }
        }
        string _Recipient_email_;

        /// <summary>
        /// Belongs to neither field set, and no validator or box rule reports under it. It only
        /// passes through ToFieldData.
        /// </summary>
        public String Control_number_
        {
            get { return _Control_number_?.Truncate(50); }
            set { _Control_number_ = value?.Truncate(50); }
        }
        string _Control_number_;

        /// <summary>
        /// Box amounts are nullable, so blank and zero stay distinct. Several rules treat "zero or
        /// blank" alike through IsZero and IsEmpty.
        /// </summary>
        public decimal? Wages_tips_other_ { get; set; }
        /// <summary>
        /// The messages in FormValidation call this Box 2. The next five properties are Boxes 3, 4,
        /// 5, 6 and 7 in that order, and Wages_tips_other_ above is Box 1.
        /// </summary>
        public decimal? Federal_tax_withheld_ { get; set; }
        public decimal? Social_security_wages_ { get; set; }
        /// <summary>
        /// Box 4. FormValidation caps it at 8,537.40 and requires it to be below Box 3 plus Box 7.
        /// For kinds Q and X it must be zero or blank.
        /// </summary>
        public decimal? Social_security_withheld_ { get; set; }
        /// <summary>
        /// Box 5. Unless the payer kind is Q or X, it is compared against Box 3 plus Box 7, and it
        /// is the upper bound for Box 6.
        /// </summary>
        public decimal? Medicare_wages_tips_ { get; set; }
        public decimal? Medicare_tax_withheld_ { get; set; }
        /// <summary>
        /// Box 7 pairs with Box 3 in every sum rule: the 137,700 cap, the 2,200 minimum for kind H,
        /// and the Box 4 and Box 5 comparisons.
        /// </summary>
        public decimal? Social_security_tips_ { get; set; }

        /// <summary>
        /// Allocated tips (Box 8) and dependent care benefits (Box 10) get only the two format
        /// checks. No cross-box rule reads them.
        /// </summary>
        public decimal? Allocated_tips_ { get; set; }
        public decimal? Dependent_care_benefits_ { get; set; }
        /// <summary>
        /// No rule in FormValidation names this amount, and it gets no format check. It only
        /// appears in ToFieldData.
        /// </summary>
        public decimal? Nonqualified_457_ { get; set; }
        /// <summary>
        /// Box 12 codes are upper-cased on set and read, so "ff" matches the "FF" checks in
        /// FormValidation.
        /// </summary>
        public string _12_code_a_ { get => __12_code_a_?.ToUpper(); set { __12_code_a_ = value?.ToUpper(); } }
        string __12_code_a_;
        /// <summary>
        /// Slot a's amount is the only Box 12 amount counted by the "at least one amount" rule.
        /// Amounts b, c and d are not listed there.
        /// </summary>
        public decimal? _12_amt_a_ { get; set; }
        /// <summary>
        /// Slots b, c and d repeat slot a: an upper-cased code paired with a nullable amount,
        /// checked by the same code list, pairing rule and FF cap.
        /// </summary>
        public string _12_code_b_ { get => __12_code_b_?.ToUpper(); set { __12_code_b_ = value?.ToUpper(); } }
        string __12_code_b_;
        public decimal? _12_amt_b_ { get; set; }
        public string _12_code_c_ { get => __12_code_c_?.ToUpper(); set { __12_code_c_ = value?.ToUpper(); } }
        string __12_code_c_;
        public decimal? _12_amt_c_ { get; set; }
        public string _12_code_d_ { get => __12_code_d_?.ToUpper(); set { __12_code_d_ = value?.ToUpper(); } }
        string __12_code_d_;
        public decimal? _12_amt_d_ { get; set; }
        /// <summary>
        /// These nullable flags appear in no rule in FormValidation. ToFieldData emits them as
        /// FieldDataBool, so null stays distinct from false.
        /// </summary>
        public bool? Statutory_employee_ { get; set; }
        public bool? Retirement_plan_ { get; set; }
        public bool? Thirdparty_sick_pay_ { get; set; }

        /// <summary>
        /// Text label for the Box 14a amount. Only the amount is validated: it counts toward the
        /// Box 2 limit and the "at least one amount" rule, while the label is simply cut to 25
        /// characters.
        /// </summary>
        public String Other_a_
        {
            get { return _Other_a_?.Truncate(25); }
            set { _Other_a_ = value?.Truncate(25); }
        }
        string _Other_a_;

        public decimal? Other_amt_a_ { get; set; }

        public String Other_b_
        {
            get { return _Other_b_?.Truncate(25); }
            set { _Other_b_ = value?.Truncate(25); }
        }
        string _Other_b_;

        public decimal? Other_amt_b_ { get; set; }

        public String Other_c_
        {
            get { return _Other_c_?.Truncate(25); }
            set { _Other_c_ = value?.Truncate(25); }
        }
        string _Other_c_;

        public decimal? Other_amt_c_ { get; set; }
        /// <summary>
        /// When set, this flag together with StatePayers_state_a1_ decides whether the state ID,
        /// state wages and state tax become required.
        /// </summary>
        public bool? State_filing_a_ { get; set; }

        public String StatePayers_state_a1_
        {
            // Only two characters are kept, so this holds a postal abbreviation. That is the form
            // IsSupportedState compares against StateFiling.
            get { return _StatePayers_state_a1_?.Truncate(2).ToUpper(); }
            set { _StatePayers_state_a1_ = value?.Truncate(2).ToUpper(); }
        }
        string _StatePayers_state_a1_;

        /// <summary>
        /// Box 15a for slot a. It is required only when State_filing_a_ is true and
        /// StatePayers_state_a1_ is one of the StateFiling codes, and it is capped at 20
        /// characters.
        /// </summary>
        public String Employers_state_ID_no_a_
        {
            get { return _Employers_state_ID_no_a_?.Truncate(20); }
            set { _Employers_state_ID_no_a_ = value?.Truncate(20); }
        }
        string _Employers_state_ID_no_a_;

        /// <summary>
        /// Box 16a in the messages; the next line is Box 17a. Both are required together with the
        /// state ID under the same supported-state condition, and 16a also counts toward the "at
        /// least one amount" rule.
        /// </summary>
        public decimal? State_wages_tips_a_ { get; set; }
        public decimal? State_income_tax_a_ { get; set; }
        /// <summary>
        /// Boxes 18a and 19a get only the numeric format checks. No rule ties them to the state
        /// amounts or to Locality_name_a_.
        /// </summary>
        public decimal? Local_wages_tips_a_ { get; set; }
        public decimal? Local_income_tax_a_ { get; set; }

        /// <summary>
        /// Locality name, capped at 15 characters. No rule checks it.
        /// </summary>
        public String Locality_name_a_
        {
            get { return _Locality_name_a_?.Truncate(15); }
            set { _Locality_name_a_ = value?.Truncate(15); }
        }
        string _Locality_name_a_;

        /// <summary>
        /// Second state slot. Each slot-a state rule has a copy that reads this flag together with
        /// the b state, ID and amounts.
        /// </summary>
        public bool? State_filing_b_ { get; set; }

        public String StatePayers_state_b1_
        {
            get { return _StatePayers_state_b1_?.Truncate(2).ToUpper(); }
            set { _StatePayers_state_b1_ = value?.Truncate(2).ToUpper(); }
        }
        string _StatePayers_state_b1_;

        public String Employers_state_ID_no_b_
        {
            get { return _Employers_state_ID_no_b_?.Truncate(20); }
            set { _Employers_state_ID_no_b_ = value?.Truncate(20); }
        }
        string _Employers_state_ID_no_b_;

        public decimal? State_wages_tips_b_ { get; set; }
        public decimal? State_income_tax_b_ { get; set; }
        public decimal? Local_wages_tips_b_ { get; set; }
        public decimal? Local_income_tax_b_ { get; set; }

        public String Locality_name_b_
        {
            get { return _Locality_name_b_?.Truncate(15); }
            set { _Locality_name_b_ = value?.Truncate(15); }
        }
        string _Locality_name_b_;
        /// <summary>
        /// Compared against "H", "Q" and "X" in FormValidation. It is validated by Kind_of_Payer in
        /// Validate and is not a payer or recipient field.
        /// </summary>
        public string Kind_of_Payer_ { get; set; }
        /// <summary>
        /// Checked only by the Kind_of_Employer validator in Validate. None of the box rules in
        /// FormValidation read it, and it is in neither field set.
        /// </summary>
        public string Kind_of_Employer_ { get; set; }
        /// <summary>
        /// This flag and Void_ are carried into ToFieldData but never read by Validate or
        /// FormValidation.
        /// </summary>
        public bool? Terminating_Business_ { get; set; }
        public bool? Void_ { get; set; }
        /// <summary>
        /// Computed on every read with a new formatter. Nothing is stored, so it always reflects
        /// the current employer address fields.
        /// </summary>
        public string Employers_City_State_Zip_ { 
            get
            {
                var cszc = new CityStateZipCountryFormatter();
                cszc.Country = Employers_country_code_;
                cszc.Zip = Employers_ZIP_code_;
                cszc.State = Employers_state_;
                cszc.City = Employers_city_;
                
                // Whatever Format returns for these inputs is what the IsRequired check in
                // Validate sees, because that check reads this getter rather than the separate
                // fields.
                return cszc.Format();
            }
        }
        /// <summary>
        /// Built the same way from the employee fields, but Validate does not check this combined
        /// value.
        /// </summary>
        public string Employees_City_State_Zip_ { 
            get
            {
                var cszc = new CityStateZipCountryFormatter();
                cszc.City = Employees_city_;
                cszc.State = Employees_state_;
                cszc.Zip = Employees_ZIP_code_;
                cszc.Country = Employees_country_;
                
                return cszc.Format();
            }
        }
        
        /// <summary>
        /// Supported direct state filing codes. The state-filing messages in FormValidation list
        /// these states by name, so they must change together.
        /// </summary>
        static readonly string[] StateFiling = new [] {"DE", "GA", "IL", "MI"};

        /// <summary>
        /// Explicit interface members forward to the public properties, so the same truncation and
        /// upper-casing applies through IFireFormPayer.
        /// </summary>
        string IFireFormPayer.TinNumber 
        { 
            get => Employer_ID_number_;
            set => Employer_ID_number_ = value;
        }
        string IFireFormPayer.Name 
        { 
            get => Employers_Name_;
            set => Employers_Name_ = value;
        }
        string IFireFormPayer.StreetAddress 
        { 
            get => Employers_address_1_;
            set => Employers_address_1_ = value;
        }
        string IFireFormPayer.StreetAddress2 
        { 
            get => Employers_address_2_;
            set => Employers_address_2_ = value;
        }
        string IFireFormPayer.City 
        { 
            get => Employers_city_;
            set => Employers_city_ = value;
        }
        string IFireFormPayer.State 
        { 
            get => Employers_state_;
            set => Employers_state_ = value;
        }
        string IFireFormPayer.PostalCode 
        { 
            get => Employers_ZIP_code_;
            set => Employers_ZIP_code_ = value;
        }
        string IFireFormPayer.Country 
        { 
            get => Employers_country_code_;
            set => Employers_country_code_ = value;
        }
        /// <summary>
        /// Phone and email map to the payer-named properties Payers_phone_ and Payer_email_. Those
        /// properties have no validator.
        /// </summary>
        string IFireFormPayer.PhoneNumber 
        { 
            get => Payers_phone_;
            set => Payers_phone_ = value;
        }
        string IFireFormPayer.Email 
        { 
            get => Payer_email_;
            set => Payer_email_ = value;
        }
        /// <summary>
        /// Recipient interface members map onto the employee properties, including the middle name
        /// onto Employees_initial_.
        /// </summary>
        string IFireFormRecipient.TinNumber 
        { 
            get => Employee_social_number_;
            set => Employee_social_number_ = value;
        }
        string IFireFormRecipient.FirstName 
        { 
            get => Employees_first_name_;
            set => Employees_first_name_ = value;
        }
        string IFireFormRecipient.MiddleName 
        { 
            get => Employees_initial_;
            set => Employees_initial_ = value;
        }
        string IFireFormRecipient.LastName 
        { 
            get => Employees_last_name_;
            set => Employees_last_name_ = value;
        }
        string IFireFormRecipient.Suffix 
        { 
            get => Employees_suffix_;
            set => Employees_suffix_ = value;
        }
        string IFireFormRecipient.StreetAddress1 
        { 
            get => Employees_address_1_;
            set => Employees_address_1_ = value;
        }
        string IFireFormRecipient.StreetAddress2 
        { 
            get => Employees_address_2_;
            set => Employees_address_2_ = value;
        }
        string IFireFormRecipient.City 
        { 
            get => Employees_city_;
            set => Employees_city_ = value;
        }
        string IFireFormRecipient.State 
        { 
            get => Employees_state_;
            set => Employees_state_ = value;
        }
        string IFireFormRecipient.PostalCode 
        { 
            get => Employees_ZIP_code_;
            set => Employees_ZIP_code_ = value;
        }
        string IFireFormRecipient.Country 
        { 
            get => Employees_country_;
            set => Employees_country_ = value;
        }
        string IFireFormRecipient.PhoneNumber 
        { 
            get => Recipient_phone_;
            set => Recipient_phone_ = value;
        }
        /// <summary>
        /// Recipient email maps to Recipient_email_, so a value set through this interface is cut
        /// to 50 characters, like one set directly.
        /// </summary>
        string IFireFormRecipient.Email 
        { 
            get => Recipient_email_;
            set => Recipient_email_ = value;
        }

        /// <summary>
        /// Runs the field validators, then the box rules, then folds the failures into a
        /// ValidationResult. That result carries this record's Id, a flag that is false when any
        /// result is invalid, and the JSON-style text built below.
        /// </summary>
        public ValidationResult Validate()
        {
            // Errors are rebuilt on every call. The field-name sets are not cleared, but being
            // HashSets, repeated calls add no duplicates.
            _formErrors.Clear();
            // Each validator returns a ValidatorResult that is appended as is. The
            // _payerFields.Add on the next line is what lets a failure here also affect
            // isPayerValid.
            _formErrors.Add(FireFormInterfaces.Validators.IsRequired(Employer_ID_number_, nameof(Employer_ID_number_)));
            _payerFields.Add(nameof(Employer_ID_number_));
            _formErrors.Add(FireFormInterfaces.Validators.IsRequired(Employers_Name_, nameof(Employers_Name_)));
            // Employer_Name runs after IsRequired. When both fail with different messages, the
            // IsRequired message comes first in this field's joined text, because grouping keeps
            // insertion order.
            _formErrors.Add(FireFormInterfaces.Validators.Employer_Name(Employers_Name_, nameof(Employers_Name_)));
            _payerFields.Add(nameof(Employers_Name_));
            _formErrors.Add(FireFormInterfaces.Validators.IsRequired(Employers_address_1_, nameof(Employers_address_1_)));
            _payerFields.Add(nameof(Employers_address_1_));
            _payerFields.Add(nameof(Employers_address_2_));
            _formErrors.Add(FireFormInterfaces.Validators.IsRequired(Employers_city_, nameof(Employers_city_)));
            _payerFields.Add(nameof(Employers_city_));
            _formErrors.Add(FireFormInterfaces.Validators.IsRequired(Employers_state_, nameof(Employers_state_)));
            // The employer state passes IsRequired and Payer_States separately, so it can collect
            // two messages under one field.
            _formErrors.Add(FireFormInterfaces.Validators.Payer_States(Employers_state_, nameof(Employers_state_)));
            _payerFields.Add(nameof(Employers_state_));
            _formErrors.Add(FireFormInterfaces.Validators.IsRequired(Employers_ZIP_code_, nameof(Employers_ZIP_code_)));
            _payerFields.Add(nameof(Employers_ZIP_code_));
            // The country code is required. Together with the city, state and ZIP checks, it means
            // each of the four formatter inputs has its own required result besides the combined
            // one below.
            _formErrors.Add(FireFormInterfaces.Validators.IsRequired(Employers_country_code_, nameof(Employers_country_code_)));
            _payerFields.Add(nameof(Employers_country_code_));
            // Phone and email join the payer set without a validator of their own.
            _payerFields.Add(nameof(Payers_phone_));
            _payerFields.Add(nameof(Payer_email_));
            // The recipient section starts here. From this point names go into _recipientFields
            // instead of _payerFields.
            _formErrors.Add(FireFormInterfaces.Validators.IsRequired(Employee_social_number_, nameof(Employee_social_number_)));
            _recipientFields.Add(nameof(Employee_social_number_));
            // The first name goes through Employee_First_Name and Recipient_Name rather than
            // IsRequired, unlike the last name below.
            _formErrors.Add(FireFormInterfaces.Validators.Employee_First_Name(Employees_first_name_, nameof(Employees_first_name_)));
            _formErrors.Add(FireFormInterfaces.Validators.Recipient_Name(Employees_first_name_, nameof(Employees_first_name_)));
            _recipientFields.Add(nameof(Employees_first_name_));
            // No IsRequired call is made on the middle initial, so leaving it blank depends only
            // on what Recipient_Middle_Initial accepts.
            _formErrors.Add(FireFormInterfaces.Validators.Recipient_Middle_Initial(Employees_initial_, nameof(Employees_initial_)));
            _recipientFields.Add(nameof(Employees_initial_));
            _formErrors.Add(FireFormInterfaces.Validators.IsRequired(Employees_last_name_, nameof(Employees_last_name_)));
            _formErrors.Add(FireFormInterfaces.Validators.Recipient_Name(Employees_last_name_, nameof(Employees_last_name_)));
            _recipientFields.Add(nameof(Employees_last_name_));
            // From the suffix to the email, the employee fields are registered without any
            // validator call.
            _recipientFields.Add(nameof(Employees_suffix_));
            _recipientFields.Add(nameof(Employees_address_1_));
            _recipientFields.Add(nameof(Employees_address_2_));
            _recipientFields.Add(nameof(Employees_city_));
            _recipientFields.Add(nameof(Employees_state_));
            _recipientFields.Add(nameof(Employees_ZIP_code_));
            _recipientFields.Add(nameof(Employees_country_));
            _recipientFields.Add(nameof(Recipient_phone_));
            _recipientFields.Add(nameof(Recipient_email_));
            
            _formErrors.Add(FireFormInterfaces.Validators.Kind_of_Payer(Kind_of_Payer_, nameof(Kind_of_Payer_)));
            // Like Kind_of_Payer_, Kind_of_Employer_ is in neither field set, so a failure here
            // changes isFormValid and the "form" entry but not the section flags.
            _formErrors.Add(FireFormInterfaces.Validators.Kind_of_Employer(Kind_of_Employer_, nameof(Kind_of_Employer_)));
            // Checks the formatted city/state/ZIP/country string produced by the getter, not a
            // stored value, so the error is reported under the computed property's name.
            _formErrors.Add(FireFormInterfaces.Validators.IsRequired(Employers_City_State_Zip_, nameof(Employers_City_State_Zip_)));

            // Must run after the field checks above and before the grouping loop below, because it
            // appends its failures to the same _formErrors list.
            FormValidation();
            // All three flags start true and are only set to false inside the loop, so a run with
            // no failures leaves them true.
            var isFormValid = true;
            var isPayerValid = true;
            var isRecipientValid = true;
            // Each entry is a quoted name/value fragment. The fragments are joined into the final
            // object after the loop, in the order they were added.
            List<string> jsonResults = new List<string>();
            // Separate from the _formErrors field: this local set holds message strings for the
            // "form" entry, not validator results.
            HashSet<string> formErrors = new HashSet<string>();
            
            // Only failed results are used, grouped by field name. LINQ GroupBy keeps keys in the
            // order they first appear, so JSON entries follow the order in which Validate and
            // FormValidation added their checks.
            foreach (var item in _formErrors.Where( q => !q.IsValid).GroupBy( q => q.Field, (key, g) => new {field = key, validators = g.ToList()}))
            {
                // Any failing group makes the whole form invalid, whether or not its field belongs
                // to a section set.
                isFormValid = false;
                // A List with a Contains check keeps the messages in first-seen order while
                // removing repeats, which the HashSet used for the form-wide messages does not
                // guarantee.
                var errors = new List<string>();
                foreach (var validator in item.validators)
                {
                    // One field can fail the same rule twice when two rules share a message, such
                    // as the Box 12 messages. Duplicates are dropped so each message appears once
                    // per field.
                    if(!errors.Contains(validator.Message))
                        errors.Add(validator.Message);
                    // Collects distinct messages across all fields for the "form" entry. A rule
                    // tagging nine fields adds nine per-field entries but only one message here. A
                    // HashSet gives no ordering guarantee for this list.
                    formErrors.Add(validator.Message);
                }
                
                // Messages for one field are joined with '|'. For example, two failures on
                // Employers_Name_ give "Employers_Name_":"first|second".
                var errorMessages = string.Join("|", errors);
                // Section flags only turn false for fields registered in _payerFields or
                // _recipientFields. Box amounts and Kind_of_Payer_ affect isFormValid alone.
                if( _payerFields.Contains(item.field)) isPayerValid = false;
                if( _recipientFields.Contains(item.field)) isRecipientValid = false;
                // The field name becomes the key and the joined messages the value, each placed
                // between literal quote characters.
                jsonResults.Add($"\"{item.field}\":\"{errorMessages}\"");
            }
            // A section flag is emitted only when it is false, as the string "false", and only
            // after all field entries.
            if(!isPayerValid)
                jsonResults.Add($"\"{nameof(isPayerValid)}\":\"false\"");
            if(!isRecipientValid)
                jsonResults.Add($"\"{nameof(isRecipientValid)}\":\"false\"");
            // The form-wide messages are joined with the same '|' separator as the per-field ones.
            // With no failures the set is empty and the "form" entry is left out.
            var temp = string.Join("|",formErrors);
            if(temp.Length > 0)
                jsonResults.Add($"\"form\":\"{temp}\"");

            // With no errors this yields "{  }" and isFormValid stays true. With one failing field
            // and one section flag it looks like { "Employers_city_":"msg",
            // "isPayerValid":"false", "form":"msg" }.
            var json = "{ " + string.Join(", ", jsonResults) + " }";

            var vr = new ValidationResult(Id, isFormValid, json);
            return vr;
        }
        /// <summary>
        /// Box-level rules. Each ValidateTrue call is written as the condition that makes the form
        /// invalid.
        /// </summary>
        void FormValidation()
        {
            // Must Enter at least one amount
            ValidateTrue(
                Wages_tips_other_.IsEmpty() && 
                Social_security_wages_.IsEmpty() &&
                Medicare_wages_tips_.IsEmpty() &&
                _12_amt_a_.IsEmpty() &&
                Other_amt_a_.IsEmpty() && 
                Other_amt_b_.IsEmpty() && 
                Other_amt_c_.IsEmpty() &&
                State_wages_tips_a_.IsEmpty() &&
                State_wages_tips_b_.IsEmpty(), 
                "An amount needs to be entered in at least one of the following Boxes: 1, 3, 5, 12a, 14, or 16.", 
                nameof(Wages_tips_other_), nameof(Social_security_wages_), nameof(Medicare_wages_tips_), nameof(_12_amt_a_), nameof(Other_amt_a_), nameof(Other_amt_b_), nameof(Other_amt_c_), nameof(State_wages_tips_a_), nameof(State_wages_tips_b_));

            // Amount in Box 6 must be less than amount in Box 5. 

            ValidateTrue(
                !Social_security_withheld_.IsZero() && Social_security_withheld_.IsGreaterThan(8537.40m),
                "Social Security Tax withheld (Box 4) cannot exceed $8,537.40.", 
                nameof(Social_security_withheld_));


            // Flags Box 6 when it is equal to or above Box 5, or when Box 5 is empty and Box 6 is
            // above zero. Example: Box 5 1000.00 with Box 6 1000.00 fails; with 999.99 it
            // passes.
            ValidateTrue(
                (!Medicare_tax_withheld_.IsZero() && Medicare_tax_withheld_.IsGreaterThanOrEqualTo(0) && Medicare_wages_tips_.IsEmpty()) || 
                    (!Medicare_tax_withheld_.IsZero() && Medicare_tax_withheld_.IsGreaterThanOrEqualTo(Medicare_wages_tips_)), 
                "Amount in Box 6 must be less than amount in Box 5; if Medicare wages and tips (Box 5) is zero, then Medicare tax withheld (Box 6) must also be zero.", 
                nameof(Medicare_wages_tips_), nameof(Medicare_tax_withheld_));

            // A valid code must be entered and a corresponding value must be entered
            ValidateTrue(
                !_12_code_a_.IsEmpty() && !_12_amt_a_.IsGreaterThanOrEqualTo(0),
                "A corresponding value must be entered if a code is entered in Box 12a, 12b, 12c, or 12d. A value of zero is allowed.", 
                nameof(_12_code_a_), nameof(_12_amt_a_));

            // Same as 12a: the error needs a code present and an amount that is not at least zero.
            // A zero amount is accepted.
            ValidateTrue(
                !_12_code_b_.IsEmpty() && !_12_amt_b_.IsGreaterThanOrEqualTo(0),
                "A corresponding value must be entered if a code is entered in Box 12a, 12b, 12c, or 12d. A value of zero is allowed.", 
                nameof(_12_code_b_), nameof(_12_amt_b_));
                
            // Slot c of the code/amount pairing rule. The error is recorded under both the code
            // and the amount name, so both boxes show the message.
            ValidateTrue(
                !_12_code_c_.IsEmpty() && !_12_amt_c_.IsGreaterThanOrEqualTo(0),
                "A corresponding value must be entered if a code is entered in Box 12a, 12b, 12c, or 12d. A value of zero is allowed.", 
                nameof(_12_code_c_), nameof(_12_amt_c_));

            // Slot d of the pairing rule. All four slots share one message text, so the "form"
            // entry lists it once however many slots fail.
            ValidateTrue(
                !_12_code_d_.IsEmpty() && !_12_amt_d_.IsGreaterThanOrEqualTo(0),
                "A corresponding value must be entered if a code is entered in Box 12a, 12b, 12c, or 12d. A value of zero is allowed.", 
                nameof(_12_code_d_), nameof(_12_amt_d_));

            // Box 4 must be zero or blank if both Boxes 3 and 7 equal zero or are blank.
            ValidateTrue(
                (Social_security_wages_.IsZero() && Social_security_tips_.IsZero()) && !Social_security_withheld_.IsZero(), 
                "Box 4 must be zero or blank if the sum of Box 3 and Box 7 equal zero or are blank.", 
                nameof(Social_security_tips_), nameof(Social_security_wages_), nameof(Social_security_withheld_));

            // Amount in Box 4 must be less than sum of Box 3 and Box 7.
            ValidateTrue(
                !Social_security_withheld_.IsZero() && Social_security_withheld_.IsGreaterThanOrEqualTo(Social_security_wages_, Social_security_tips_), 
                "Amount in Box 4 must be less than sum of Box 3 and Box 7.", 
                nameof(Social_security_tips_), nameof(Social_security_wages_), nameof(Social_security_withheld_));

            // Sum of Box 3 and Box 7 must not be greater than $137,700
            ValidateTrue(
                ((decimal?)137700).IsLessThan(Social_security_wages_, Social_security_tips_), 
                "The sum of Box 3 and Box 7 must not be greater than $137,700.", 
                nameof(Social_security_wages_), nameof(Social_security_tips_));

            // Amount in Box 2 must be less than or equal to amount in Box 1 plus Box 14.
            ValidateTrue(
                !Federal_tax_withheld_.IsZero() && Federal_tax_withheld_.IsGreaterThan(Wages_tips_other_, Other_amt_a_, Other_amt_b_, Other_amt_c_),
                "Amount in Box 2 must be less than or equal to amount in Box 1 plus Box 14.", 
                nameof(Federal_tax_withheld_), nameof(Wages_tips_other_), nameof(Other_amt_a_), nameof(Other_amt_b_), nameof(Other_amt_c_));

            // For payer kind H: flags Box 3 plus Box 7 under 2,200 when both are at least zero.
            // Example: 1,500 + 500 = 2,000 fails; 1,700 + 500 = 2,200 passes.
            ValidateTrue(
                Kind_of_Payer_.IsEqual("H") && Social_security_wages_.IsGreaterThanOrEqualTo(0) && Social_security_tips_.IsGreaterThanOrEqualTo(0) && ((decimal?)2200).IsGreaterThan(Social_security_wages_, Social_security_tips_),
                "Box 3 and Box 7 amount entered is less than the current year minimum of $2,200. Enter zeros in Boxes 3, 4 and 7.", 
                nameof(Social_security_wages_), nameof(Social_security_tips_), nameof(Kind_of_Payer_));
         
            // For payer kind H, Box 5 may be zero or at least 2,200. For example, 1,999.99 fails.
            ValidateTrue(
                Kind_of_Payer_.IsEqual("H") && !Medicare_wages_tips_.IsZero() && Medicare_wages_tips_.IsLessThan(2200m),
                "Box 5 is less than the current year minimum of $2,200. Enter at least $2,200 or 0 in Medicare Wages.", 
                nameof(Medicare_wages_tips_), nameof(Kind_of_Payer_));

            // For payer kinds other than Q and X: flags a nonzero Box 5 below Box 3 plus Box 7, or
            // a zero Box 5 while Box 3 or Box 7 is above zero. Example: 50,000 + 2,000 with
            // Box 5 51,000 fails.
            ValidateTrue(
                (!Kind_of_Payer_.IsEqual("Q") && !Kind_of_Payer_.IsEqual("X")) && 
                    (!(Medicare_wages_tips_.IsZero() || !Medicare_wages_tips_.IsLessThan(Social_security_wages_, Social_security_tips_)) ||
                    (Medicare_wages_tips_.IsZero() && (Social_security_wages_.IsGreaterThan(0) || Social_security_tips_.IsGreaterThan(0)))), 
                "Box 5 must be greater than or equal to the sum of Box 3 and Box 7 when Medicare govt. emp. or CT-1 is not the Kind of Payer.", 
                nameof(Medicare_wages_tips_), nameof(Social_security_wages_), nameof(Social_security_tips_), nameof(Kind_of_Payer_));

            // Payer kinds Q and X must leave the social security boxes 3, 4 and 7 zero or blank.
            // This rule and the next two each cover one box.
            ValidateTrue(
                (Kind_of_Payer_.IsEqual("Q") || Kind_of_Payer_.IsEqual("X")) && !Social_security_wages_.IsZero(),
                "When Medicare govt. emp. or CT-1 is selected for Kind of Payer, Box 3 must be zero or blank.",
                nameof(Social_security_wages_), nameof(Kind_of_Payer_));

            // Box 7 counterpart of the Box 3 rule above for kinds Q and X, reported under
            // Social_security_tips_ and Kind_of_Payer_.
            ValidateTrue(
                (Kind_of_Payer_.IsEqual("Q") || Kind_of_Payer_.IsEqual("X")) && !Social_security_tips_.IsZero(),
                "When Medicare govt. emp. or CT-1 is selected for Kind of Payer, Box 7 must be zero or blank.", 
                nameof(Social_security_tips_), nameof(Kind_of_Payer_));

            // Box 4 counterpart. Kind_of_Payer_ is named on all three rules, so a kind-Q payer
            // with Boxes 3, 4 and 7 all filled gets three different messages joined under
            // Kind_of_Payer_.
            ValidateTrue(
                (Kind_of_Payer_.IsEqual("Q") || Kind_of_Payer_.IsEqual("X")) && !Social_security_withheld_.IsZero(),
                "When Medicare govt. emp. or CT-1 is selected for Kind of Payer, Box 4 must be zero or blank.",
                nameof(Social_security_withheld_), nameof(Kind_of_Payer_));

            // Only kind X also requires the Medicare boxes 5 and 6 to be zero or blank. Kind Q
            // keeps them.
            ValidateTrue(
                Kind_of_Payer_.IsEqual("X") && !Medicare_wages_tips_.IsZero(),
                "When CT-1 is selected for Kind of Payer, Box 5 must be zero or blank.", 
                nameof(Medicare_wages_tips_), nameof(Kind_of_Payer_));

            // Box 6 counterpart of the kind-X Box 5 rule just above. A kind-Q payer passes both of
            // these.
            ValidateTrue(
                Kind_of_Payer_.IsEqual("X") && !Medicare_tax_withheld_.IsZero(),
                "When CT-1 is selected for Kind of Payer, Box 6 must be zero or blank.", 
                nameof(Medicare_tax_withheld_), nameof(Kind_of_Payer_));

            // Code FF caps that Box 12 amount at 10,600. 10,600.00 passes and 10,600.01 fails. The
            // check is repeated for slots b, c and d.
            ValidateTrue(
                _12_code_a_.IsEqual("FF") && _12_amt_a_.IsGreaterThan(10600m),
                "The maximum amount in Box 12 cannot exceed $10,600 when code FF is selected.", 
                nameof(_12_code_a_), nameof(_12_amt_a_));

            ValidateTrue(
                _12_code_b_.IsEqual("FF") && _12_amt_b_.IsGreaterThan(10600m),
                "The maximum amount in Box 12 cannot exceed $10,600 when code FF is selected.", 
                nameof(_12_code_b_), nameof(_12_amt_b_));

            ValidateTrue(
                _12_code_c_.IsEqual("FF") && _12_amt_c_.IsGreaterThan(10600m),
                "The maximum amount in Box 12 cannot exceed $10,600 when code FF is selected.", 
                nameof(_12_code_c_), nameof(_12_amt_c_));

            // Each slot is capped on its own. An FF amount of 12,000 in slot d fails here even if
            // slots a to c hold smaller FF amounts.
            ValidateTrue(
                _12_code_d_.IsEqual("FF") && _12_amt_d_.IsGreaterThan(10600m),
                "The maximum amount in Box 12 cannot exceed $10,600 when code FF is selected.", 
                nameof(_12_code_d_), nameof(_12_amt_d_));

            // If state filing is selected for a supported state then Box 15 State field, box 15a the Employer's state ID, Box 16a; state wages and 17a; state income tax need to be populated
            ValidateTrue(
            State_filing_a_.IsTrue() && !StatePayers_state_a1_.IsEmpty() && StatePayers_state_a1_.IsSupportedState(StateFilingList()) && 
                    ( Employers_state_ID_no_a_.IsEmpty() || State_wages_tips_a_.IsEmpty() || State_income_tax_a_.IsEmpty()), 
            "State, Employer’s state ID number, State wages, tips, etc., and State income tax cannot be blank when filing directly with the state. We support state filing for Delaware (DE), Georgia (GA), Illinois (IL) and Michigan (MI).", 
            nameof(State_filing_a_), nameof(StatePayers_state_a1_), nameof(Employers_state_ID_no_a_), nameof(State_wages_tips_a_), nameof(State_income_tax_a_));

            // Applies only when filing is ticked and the state is one of StateFiling. Any of ID,
            // state wages or state tax being blank then fails. Unsupported states are caught by
            // the later rule.
            ValidateTrue(
                State_filing_b_.IsTrue() && !StatePayers_state_b1_.IsEmpty() && StatePayers_state_b1_.IsSupportedState(StateFilingList()) && 
                    (Employers_state_ID_no_b_.IsEmpty() || State_wages_tips_b_.IsEmpty() || State_income_tax_b_.IsEmpty()), 
                "State, Employer’s state ID number, State wages, tips, etc., and State income tax cannot be blank when filing directly with the state. We support state filing for Delaware (DE), Georgia (GA), Illinois (IL) and Michigan (MI).", 
                nameof(State_filing_b_), nameof(StatePayers_state_b1_), nameof(Employers_state_ID_no_b_), nameof(State_wages_tips_b_), nameof(State_income_tax_b_));

            // validate 11 numeric characters
            ValidateTrue(
                !Wages_tips_other_.IsEmpty() && !Wages_tips_other_.IsMatch("^([0-9]{1,9}[.][0-9]{1,2}|[0-9]{1,11}|^$)$"),
                "You can only enter up to 11 numeric characters in Box 1.",
                nameof(Wages_tips_other_));
            // Accepts up to 9 digits with 1–2 decimals, or up to 11 digits with no point.
            // 123456789.12 passes; 1234567890.5 fails. There is no minus sign, so negative values
            // fail.
            ValidateTrue(
                !Federal_tax_withheld_.IsEmpty() && !Federal_tax_withheld_.IsMatch("^([0-9]{1,9}[.][0-9]{1,2}|[0-9]{1,11}|^$)$"),
                "You can only enter up to 11 numeric characters in Box 2.",
                nameof(Federal_tax_withheld_));
            // Box 3 format check. Text such as 10.123 fails both the decimal alternative and the
            // digits-only one, so it is reported here.
            ValidateTrue(
                !Social_security_wages_.IsEmpty() && !Social_security_wages_.IsMatch("^([0-9]{1,9}[.][0-9]{1,2}|[0-9]{1,11}|^$)$"),
                "You can only enter up to 11 numeric characters in Box 3.",
                nameof(Social_security_wages_));
            ValidateTrue(
                !Social_security_withheld_.IsEmpty() && !Social_security_withheld_.IsMatch("^([0-9]{1,9}[.][0-9]{1,2}|[0-9]{1,11}|^$)$"),
                "You can only enter up to 11 numeric characters in Box 4.",
                nameof(Social_security_withheld_));
            ValidateTrue(
                !Medicare_wages_tips_.IsEmpty() && !Medicare_wages_tips_.IsMatch("^([0-9]{1,9}[.][0-9]{1,2}|[0-9]{1,11}|^$)$"),
                "You can only enter up to 11 numeric characters in Box 5.",
                nameof(Medicare_wages_tips_));
            ValidateTrue(
                !Medicare_tax_withheld_.IsEmpty() && !Medicare_tax_withheld_.IsMatch("^([0-9]{1,9}[.][0-9]{1,2}|[0-9]{1,11}|^$)$"),
                "You can only enter up to 11 numeric characters in Box 6.",
                nameof(Medicare_tax_withheld_));
            // The format checks follow the box numbers through Box 7, Box 8, Box 10, 12a–d, 14a–c,
            // 16a/b, 17a/b, 18a/b and 19a/b. Nonqualified_457_ gets no format check.
            ValidateTrue(
                !Social_security_tips_.IsEmpty() && !Social_security_tips_.IsMatch("^([0-9]{1,9}[.][0-9]{1,2}|[0-9]{1,11}|^$)$"),
                "You can only enter up to 11 numeric characters in Box 7.",
                nameof(Social_security_tips_));
            // The !IsEmpty guard short-circuits the &&, so IsMatch is never called when IsEmpty
            // reports true.
            ValidateTrue(
                !Allocated_tips_.IsEmpty() && !Allocated_tips_.IsMatch("^([0-9]{1,9}[.][0-9]{1,2}|[0-9]{1,11}|^$)$"),
                "You can only enter up to 11 numeric characters in Box 8.",
                nameof(Allocated_tips_));
            ValidateTrue(
                !Dependent_care_benefits_.IsEmpty() && !Dependent_care_benefits_.IsMatch("^([0-9]{1,9}[.][0-9]{1,2}|[0-9]{1,11}|^$)$"),
                "You can only enter up to 11 numeric characters in Box 10.",
                nameof(Dependent_care_benefits_));
            // Box 12 amounts are format-checked even when their code is blank. The pairing rule
            // earlier only covers a code without an amount, not an amount without a code.
            ValidateTrue(
                !_12_amt_a_.IsEmpty() && !_12_amt_a_.IsMatch("^([0-9]{1,9}[.][0-9]{1,2}|[0-9]{1,11}|^$)$"),
                "You can only enter up to 11 numeric characters in Box 12a.",
                nameof(_12_amt_a_));
            ValidateTrue(
                !_12_amt_b_.IsEmpty() && !_12_amt_b_.IsMatch("^([0-9]{1,9}[.][0-9]{1,2}|[0-9]{1,11}|^$)$"),
                "You can only enter up to 11 numeric characters in Box 12b.",
                nameof(_12_amt_b_));
            ValidateTrue(
                !_12_amt_c_.IsEmpty() && !_12_amt_c_.IsMatch("^([0-9]{1,9}[.][0-9]{1,2}|[0-9]{1,11}|^$)$"),
                "You can only enter up to 11 numeric characters in Box 12c.",
                nameof(_12_amt_c_));
            ValidateTrue(
                !_12_amt_d_.IsEmpty() && !_12_amt_d_.IsMatch("^([0-9]{1,9}[.][0-9]{1,2}|[0-9]{1,11}|^$)$"),
                "You can only enter up to 11 numeric characters in Box 12d.",
                nameof(_12_amt_d_));
            ValidateTrue(
                !Other_amt_a_.IsEmpty() && !Other_amt_a_.IsMatch("^([0-9]{1,9}[.][0-9]{1,2}|[0-9]{1,11}|^$)$"),
                "You can only enter up to 11 numeric characters in Box 14a.",
                nameof(Other_amt_a_));
            ValidateTrue(
                !Other_amt_b_.IsEmpty() && !Other_amt_b_.IsMatch("^([0-9]{1,9}[.][0-9]{1,2}|[0-9]{1,11}|^$)$"),
                "You can only enter up to 11 numeric characters in Box 14b.",
                nameof(Other_amt_b_));
            ValidateTrue(
                !Other_amt_c_.IsEmpty() && !Other_amt_c_.IsMatch("^([0-9]{1,9}[.][0-9]{1,2}|[0-9]{1,11}|^$)$"),
                "You can only enter up to 11 numeric characters in Box 14c.",
                nameof(Other_amt_c_));
            // State wage format checks run whatever the state-filing flags say, so an amount in an
            // unfiled slot is still checked.
            ValidateTrue(
                !State_wages_tips_a_.IsEmpty() && !State_wages_tips_a_.IsMatch("^([0-9]{1,9}[.][0-9]{1,2}|[0-9]{1,11}|^$)$"),
                "You can only enter up to 11 numeric characters in Box 16a.",
                nameof(State_wages_tips_a_));
            ValidateTrue(
                !State_wages_tips_b_.IsEmpty() && !State_wages_tips_b_.IsMatch("^([0-9]{1,9}[.][0-9]{1,2}|[0-9]{1,11}|^$)$"),
                "You can only enter up to 11 numeric characters in Box 16b.",
                nameof(State_wages_tips_b_));
            ValidateTrue(
                !State_income_tax_a_.IsEmpty() && !State_income_tax_a_.IsMatch("^([0-9]{1,9}[.][0-9]{1,2}|[0-9]{1,11}|^$)$"),
                "You can only enter up to 11 numeric characters in Box 17a.",
                nameof(State_income_tax_a_));
            ValidateTrue(
                !State_income_tax_b_.IsEmpty() && !State_income_tax_b_.IsMatch("^([0-9]{1,9}[.][0-9]{1,2}|[0-9]{1,11}|^$)$"),
                "You can only enter up to 11 numeric characters in Box 17b.",
                nameof(State_income_tax_b_));
            // Local boxes 18 and 19 have only this format check and the one in the next block.
            ValidateTrue(
                !Local_wages_tips_a_.IsEmpty() && !Local_wages_tips_a_.IsMatch("^([0-9]{1,9}[.][0-9]{1,2}|[0-9]{1,11}|^$)$"),
                "You can only enter up to 11 numeric characters in Box 18a.",
                nameof(Local_wages_tips_a_));
            ValidateTrue(
                !Local_wages_tips_b_.IsEmpty() && !Local_wages_tips_b_.IsMatch("^([0-9]{1,9}[.][0-9]{1,2}|[0-9]{1,11}|^$)$"),
                "You can only enter up to 11 numeric characters in Box 18b.",
                nameof(Local_wages_tips_b_));
            ValidateTrue(
                !Local_income_tax_a_.IsEmpty() && !Local_income_tax_a_.IsMatch("^([0-9]{1,9}[.][0-9]{1,2}|[0-9]{1,11}|^$)$"),
                "You can only enter up to 11 numeric characters in Box 19a.",
                nameof(Local_income_tax_a_));
            ValidateTrue(
                !Local_income_tax_b_.IsEmpty() && !Local_income_tax_b_.IsMatch("^([0-9]{1,9}[.][0-9]{1,2}|[0-9]{1,11}|^$)$"),
                "You can only enter up to 11 numeric characters in Box 19b.",
                nameof(Local_income_tax_b_));

            // validate up to two decimal places
            ValidateTrue(
                !Wages_tips_other_.IsEmpty() && !Wages_tips_other_.IsMatch("^\\d+(\\.?\\d{1,2})?$"),
                "Please enter a valid amount in Box 1.",
                nameof(Wages_tips_other_));
            // Digits with an optional point and one or two decimals. 1234, 1234.5 and 1234.56
            // pass; 12.345 fails.
            ValidateTrue(
                !Federal_tax_withheld_.IsEmpty() && !Federal_tax_withheld_.IsMatch("^\\d+(\\.?\\d{1,2})?$"),
                "Please enter a valid amount in Box 2.",
                nameof(Federal_tax_withheld_));
            // The second pattern allows any number of whole digits. 123456789012 passes here and
            // is caught only by the 11-character check above, so both checks can report different
            // messages on the same field.
            ValidateTrue(
                !Social_security_wages_.IsEmpty() && !Social_security_wages_.IsMatch("^\\d+(\\.?\\d{1,2})?$"),
                "Please enter a valid amount in Box 3.",
                nameof(Social_security_wages_));
            // Because the point inside the group is optional, a whole number like 250 passes on
            // \d+ alone.
            ValidateTrue(
                !Social_security_withheld_.IsEmpty() && !Social_security_withheld_.IsMatch("^\\d+(\\.?\\d{1,2})?$"),
                "Please enter a valid amount in Box 4.",
                nameof(Social_security_withheld_));
            ValidateTrue(
                !Medicare_wages_tips_.IsEmpty() && !Medicare_wages_tips_.IsMatch("^\\d+(\\.?\\d{1,2})?$"),
                "Please enter a valid amount in Box 5.",
                nameof(Medicare_wages_tips_));
            ValidateTrue(
                !Medicare_tax_withheld_.IsEmpty() && !Medicare_tax_withheld_.IsMatch("^\\d+(\\.?\\d{1,2})?$"),
                "Please enter a valid amount in Box 6.",
                nameof(Medicare_tax_withheld_));
            ValidateTrue(
                !Social_security_tips_.IsEmpty() && !Social_security_tips_.IsMatch("^\\d+(\\.?\\d{1,2})?$"),
                "Please enter a valid amount in Box 7.",
                nameof(Social_security_tips_));
            ValidateTrue(
                !Allocated_tips_.IsEmpty() && !Allocated_tips_.IsMatch("^\\d+(\\.?\\d{1,2})?$"),
                "Please enter a valid amount in Box 8.",
                nameof(Allocated_tips_));
            ValidateTrue(
                !Dependent_care_benefits_.IsEmpty() && !Dependent_care_benefits_.IsMatch("^\\d+(\\.?\\d{1,2})?$"),
                "Please enter a valid amount in Box 10.",
                nameof(Dependent_care_benefits_));
            // Box 12 amounts reach this check regardless of their code, like the 11-character
            // check above.
            ValidateTrue(
                !_12_amt_a_.IsEmpty() && !_12_amt_a_.IsMatch("^\\d+(\\.?\\d{1,2})?$"),
                "Please enter a valid amount in Box 12a.",
                nameof(_12_amt_a_));
            ValidateTrue(
                !_12_amt_b_.IsEmpty() && !_12_amt_b_.IsMatch("^\\d+(\\.?\\d{1,2})?$"),
                "Please enter a valid amount in Box 12b.",
                nameof(_12_amt_b_));
            ValidateTrue(
                !_12_amt_c_.IsEmpty() && !_12_amt_c_.IsMatch("^\\d+(\\.?\\d{1,2})?$"),
                "Please enter a valid amount in Box 12c.",
                nameof(_12_amt_c_));
            ValidateTrue(
                !_12_amt_d_.IsEmpty() && !_12_amt_d_.IsMatch("^\\d+(\\.?\\d{1,2})?$"),
                "Please enter a valid amount in Box 12d.",
                nameof(_12_amt_d_));
            ValidateTrue(
                !Other_amt_a_.IsEmpty() && !Other_amt_a_.IsMatch("^\\d+(\\.?\\d{1,2})?$"),
                "Please enter a valid amount in Box 14a.",
                nameof(Other_amt_a_));
            ValidateTrue(
                !Other_amt_b_.IsEmpty() && !Other_amt_b_.IsMatch("^\\d+(\\.?\\d{1,2})?$"),
                "Please enter a valid amount in Box 14b.",
                nameof(Other_amt_b_));
            ValidateTrue(
                !Other_amt_c_.IsEmpty() && !Other_amt_c_.IsMatch("^\\d+(\\.?\\d{1,2})?$"),
                "Please enter a valid amount in Box 14c.",
                nameof(Other_amt_c_));
            ValidateTrue(
                !State_wages_tips_a_.IsEmpty() && !State_wages_tips_a_.IsMatch("^\\d+(\\.?\\d{1,2})?$"),
                "Please enter a valid amount in Box 16a.",
                nameof(State_wages_tips_a_));
            ValidateTrue(
                !State_wages_tips_b_.IsEmpty() && !State_wages_tips_b_.IsMatch("^\\d+(\\.?\\d{1,2})?$"),
                "Please enter a valid amount in Box 16b.",
                nameof(State_wages_tips_b_));
            // State tax format checks mirror the state wage ones and likewise ignore
            // State_filing_a_ and State_filing_b_.
            ValidateTrue(
                !State_income_tax_a_.IsEmpty() && !State_income_tax_a_.IsMatch("^\\d+(\\.?\\d{1,2})?$"),
                "Please enter a valid amount in Box 17a.",
                nameof(State_income_tax_a_));
            ValidateTrue(
                !State_income_tax_b_.IsEmpty() && !State_income_tax_b_.IsMatch("^\\d+(\\.?\\d{1,2})?$"),
                "Please enter a valid amount in Box 17b.",
                nameof(State_income_tax_b_));
            ValidateTrue(
                !Local_wages_tips_a_.IsEmpty() && !Local_wages_tips_a_.IsMatch("^\\d+(\\.?\\d{1,2})?$"),
                "Please enter a valid amount in Box 18a.",
                nameof(Local_wages_tips_a_));
            ValidateTrue(
                !Local_wages_tips_b_.IsEmpty() && !Local_wages_tips_b_.IsMatch("^\\d+(\\.?\\d{1,2})?$"),
                "Please enter a valid amount in Box 18b.",
                nameof(Local_wages_tips_b_));
            ValidateTrue(
                !Local_income_tax_a_.IsEmpty() && !Local_income_tax_a_.IsMatch("^\\d+(\\.?\\d{1,2})?$"),
                "Please enter a valid amount in Box 19a.",
                nameof(Local_income_tax_a_));
            // Last format check. The supported-state rules that follow read only the flags and
            // state codes, not these amounts.
            ValidateTrue(
                !Local_income_tax_b_.IsEmpty() && !Local_income_tax_b_.IsMatch("^\\d+(\\.?\\d{1,2})?$"),
                "Please enter a valid amount in Box 19b.",
                nameof(Local_income_tax_b_));

            // validate supported state
            ValidateTrue(
            State_filing_a_.IsTrue() && !StatePayers_state_a1_.IsEmpty() && !StatePayers_state_a1_.IsSupportedState(StateFilingList()),
            "We do not support state filing for your selected state. Please remove 'TRUE' or update your state. We support the following states: DE, GA, IL, and MI.",
            nameof(State_filing_a_), nameof(StatePayers_state_a1_));

            // Filing ticked for a state outside StateFiling fails. A blank state skips this rule
            // and the required-fields rule above.
            ValidateTrue(
                State_filing_b_.IsTrue() && !StatePayers_state_b1_.IsEmpty() && !StatePayers_state_b1_.IsSupportedState(StateFilingList()),
                "We do not support state filing for your selected state. Please remove 'TRUE' or update your state. We support the following states: DE, GA, IL, and MI.",
                nameof(State_filing_b_), nameof(StatePayers_state_b1_));

            // validate box 12's value
            ValidateTrue(
                !_12_code_a_.IsEqual("A") && !_12_code_a_.IsEqual("B") && !_12_code_a_.IsEqual("C") && !_12_code_a_.IsEqual("D")
                            && !_12_code_a_.IsEqual("E") && !_12_code_a_.IsEqual("F") && !_12_code_a_.IsEqual("G") && !_12_code_a_.IsEqual("H")
                            && !_12_code_a_.IsEqual("J") && !_12_code_a_.IsEqual("K") && !_12_code_a_.IsEqual("L") && !_12_code_a_.IsEqual("M")
                            && !_12_code_a_.IsEqual("N") && !_12_code_a_.IsEqual("P") && !_12_code_a_.IsEqual("Q") && !_12_code_a_.IsEqual("R")
                            && !_12_code_a_.IsEqual("S") && !_12_code_a_.IsEqual("T") && !_12_code_a_.IsEqual("V") && !_12_code_a_.IsEqual("W")
                            && !_12_code_a_.IsEqual("Y") && !_12_code_a_.IsEqual("Z") && !_12_code_a_.IsEqual("AA") && !_12_code_a_.IsEqual("BB")
                            && !_12_code_a_.IsEqual("CC") && !_12_code_a_.IsEqual("DD") && !_12_code_a_.IsEqual("EE") && !_12_code_a_.IsEqual("FF")
                            && !_12_code_a_.IsEqual("GG") && !_12_code_a_.IsEqual("HH") && !_12_code_a_.IsEmpty(),
                "Please enter a valid value in Box 12.",
                nameof(_12_code_a_));

            // Accepted codes are A–H, J–N, P–T, V, W, Y, Z and AA–HH. I, O, U and X are not in the
            // list. A blank code passes this rule.
            ValidateTrue(
                !_12_code_b_.IsEqual("A") && !_12_code_b_.IsEqual("B") && !_12_code_b_.IsEqual("C") && !_12_code_b_.IsEqual("D")
                            && !_12_code_b_.IsEqual("E") && !_12_code_b_.IsEqual("F") && !_12_code_b_.IsEqual("G") && !_12_code_b_.IsEqual("H")
                            && !_12_code_b_.IsEqual("J") && !_12_code_b_.IsEqual("K") && !_12_code_b_.IsEqual("L") && !_12_code_b_.IsEqual("M")
                            && !_12_code_b_.IsEqual("N") && !_12_code_b_.IsEqual("P") && !_12_code_b_.IsEqual("Q") && !_12_code_b_.IsEqual("R")
                            && !_12_code_b_.IsEqual("S") && !_12_code_b_.IsEqual("T") && !_12_code_b_.IsEqual("V") && !_12_code_b_.IsEqual("W")
                            && !_12_code_b_.IsEqual("Y") && !_12_code_b_.IsEqual("Z") && !_12_code_b_.IsEqual("AA") && !_12_code_b_.IsEqual("BB")
                            && !_12_code_b_.IsEqual("CC") && !_12_code_b_.IsEqual("DD") && !_12_code_b_.IsEqual("EE") && !_12_code_b_.IsEqual("FF")
                            && !_12_code_b_.IsEqual("GG") && !_12_code_b_.IsEqual("HH") && !_12_code_b_.IsEmpty(),
                "Please enter a valid value in Box 12.",
                nameof(_12_code_b_));

            // Slot c code list, identical to slots a and b. It reports only under the code name,
            // so this slot's amount box gets no message from this rule.
            ValidateTrue(
                !_12_code_c_.IsEqual("A") && !_12_code_c_.IsEqual("B") && !_12_code_c_.IsEqual("C") && !_12_code_c_.IsEqual("D")
                            && !_12_code_c_.IsEqual("E") && !_12_code_c_.IsEqual("F") && !_12_code_c_.IsEqual("G") && !_12_code_c_.IsEqual("H")
                            && !_12_code_c_.IsEqual("J") && !_12_code_c_.IsEqual("K") && !_12_code_c_.IsEqual("L") && !_12_code_c_.IsEqual("M")
                            && !_12_code_c_.IsEqual("N") && !_12_code_c_.IsEqual("P") && !_12_code_c_.IsEqual("Q") && !_12_code_c_.IsEqual("R")
                            && !_12_code_c_.IsEqual("S") && !_12_code_c_.IsEqual("T") && !_12_code_c_.IsEqual("V") && !_12_code_c_.IsEqual("W")
                            && !_12_code_c_.IsEqual("Y") && !_12_code_c_.IsEqual("Z") && !_12_code_c_.IsEqual("AA") && !_12_code_c_.IsEqual("BB")
                            && !_12_code_c_.IsEqual("CC") && !_12_code_c_.IsEqual("DD") && !_12_code_c_.IsEqual("EE") && !_12_code_c_.IsEqual("FF")
                            && !_12_code_c_.IsEqual("GG") && !_12_code_c_.IsEqual("HH") && !_12_code_c_.IsEmpty(),
                "Please enter a valid value in Box 12.",
                nameof(_12_code_c_));

            // Slot d. Each slot spells the accepted codes out separately, so a change to the
            // accepted list has to be made in all four places.
            ValidateTrue(
                !_12_code_d_.IsEqual("A") && !_12_code_d_.IsEqual("B") && !_12_code_d_.IsEqual("C") && !_12_code_d_.IsEqual("D")
                            && !_12_code_d_.IsEqual("E") && !_12_code_d_.IsEqual("F") && !_12_code_d_.IsEqual("G") && !_12_code_d_.IsEqual("H")
                            && !_12_code_d_.IsEqual("J") && !_12_code_d_.IsEqual("K") && !_12_code_d_.IsEqual("L") && !_12_code_d_.IsEqual("M")
                            && !_12_code_d_.IsEqual("N") && !_12_code_d_.IsEqual("P") && !_12_code_d_.IsEqual("Q") && !_12_code_d_.IsEqual("R")
                            && !_12_code_d_.IsEqual("S") && !_12_code_d_.IsEqual("T") && !_12_code_d_.IsEqual("V") && !_12_code_d_.IsEqual("W")
                            && !_12_code_d_.IsEqual("Y") && !_12_code_d_.IsEqual("Z") && !_12_code_d_.IsEqual("AA") && !_12_code_d_.IsEqual("BB")
                            && !_12_code_d_.IsEqual("CC") && !_12_code_d_.IsEqual("DD") && !_12_code_d_.IsEqual("EE") && !_12_code_d_.IsEqual("FF")
                            && !_12_code_d_.IsEqual("GG") && !_12_code_d_.IsEqual("HH") && !_12_code_d_.IsEmpty(),
                "Please enter a valid value in Box 12.",
                nameof(_12_code_d_));
        }

        /// <summary>
        /// Core rule helper: the expression describes the failing case, so true means an error. The
        /// same message is recorded once for every field named, so a single rule can mark several
        /// boxes at once. For example, the "at least one amount" rule marks nine fields.
        /// </summary>
        void ValidateTrue(bool trueExpression, string message, params string[] fields)
        {
            // When the expression is false nothing is added, so passing box rules leave no trace
            // in _formErrors, unlike the IsRequired results appended in Validate.
            if (trueExpression)
            {
                // With no field names given, a failing rule would add nothing and so would not
                // mark the form invalid.
                foreach (string s in fields)
                {
                    // Each entry is created with IsValid false, so every entry added here survives
                    // the filter in Validate and reaches the JSON.
                    _formErrors.Add(new ValidatorResult(false, message, s));
                }
            }
        }

        /// <summary>
        /// Inverse of ValidateTrue: records the message for each field when the expression is
        /// false.
        /// </summary>
        void ValidateFalse(bool falseExpression, string message, params string[] fields)
        {
            // The input is negated, so ValidateFalse(x, ...) records the same entries as
            // ValidateTrue(!x, ...).
            if (!falseExpression)
            {
                foreach (string s in fields)
                {
                    _formErrors.Add(new ValidatorResult(false, message, s));
                }
            }
        }

        /// <summary>
        /// Each Name is the property name with a trailing '#'. Box 12 names drop the leading
        /// underscore that C# needs before a digit, e.g. _12_code_a_ becomes "12_code_a_#".
        /// </summary>
        public List<FieldData> ToFieldData()
        {
            // Builds a new list on each call, so callers can change it without touching the form.
            var data = new List<FieldData>();
            // Values come through the getters, so strings arrive truncated, and upper-cased where
            // the property does that.
            data.Add(new FieldDataString() { Name = "Employer_ID_number_#", Value = Employer_ID_number_ });
            data.Add(new FieldDataString() { Name = "Employers_Name_#", Value = Employers_Name_ });
            data.Add(new FieldDataString() { Name = "Employers_address_1_#", Value = Employers_address_1_ });
            data.Add(new FieldDataString() { Name = "Employers_address_2_#", Value = Employers_address_2_ });
            data.Add(new FieldDataString() { Name = "Employers_city_#", Value = Employers_city_ });
            data.Add(new FieldDataString() { Name = "Employers_state_#", Value = Employers_state_ });
            data.Add(new FieldDataString() { Name = "Employers_ZIP_code_#", Value = Employers_ZIP_code_ });
            data.Add(new FieldDataString() { Name = "Employers_country_code_#", Value = Employers_country_code_ });
            data.Add(new FieldDataString() { Name = "Payers_phone_#", Value = Payers_phone_ });
            data.Add(new FieldDataString() { Name = "Payer_email_#", Value = Payer_email_ });
            data.Add(new FieldDataString() { Name = "Employee_social_number_#", Value = Employee_social_number_ });
            data.Add(new FieldDataString() { Name = "Employees_first_name_#", Value = Employees_first_name_ });
            data.Add(new FieldDataString() { Name = "Employees_initial_#", Value = Employees_initial_ });
            data.Add(new FieldDataString() { Name = "Employees_last_name_#", Value = Employees_last_name_ });
            data.Add(new FieldDataString() { Name = "Employees_suffix_#", Value = Employees_suffix_ });
            data.Add(new FieldDataString() { Name = "Employees_address_1_#", Value = Employees_address_1_ });
            data.Add(new FieldDataString() { Name = "Employees_address_2_#", Value = Employees_address_2_ });
            data.Add(new FieldDataString() { Name = "Employees_city_#", Value = Employees_city_ });
            data.Add(new FieldDataString() { Name = "Employees_state_#", Value = Employees_state_ });
            data.Add(new FieldDataString() { Name = "Employees_ZIP_code_#", Value = Employees_ZIP_code_ });
            data.Add(new FieldDataString() { Name = "Employees_country_#", Value = Employees_country_ });
            data.Add(new FieldDataString() { Name = "Recipient_phone_#", Value = Recipient_phone_ });
            data.Add(new FieldDataString() { Name = "Recipient_email_#", Value = Recipient_email_ });
            data.Add(new FieldDataString() { Name = "Control_number_#", Value = Control_number_ });
            // Amounts switch to FieldDataDecimal, keeping null where a box is blank.
            data.Add(new FieldDataDecimal() { Name = "Wages_tips_other_#", Value = Wages_tips_other_ });
            data.Add(new FieldDataDecimal() { Name = "Federal_tax_withheld_#", Value = Federal_tax_withheld_ });
            data.Add(new FieldDataDecimal() { Name = "Social_security_wages_#", Value = Social_security_wages_ });
            data.Add(new FieldDataDecimal() { Name = "Social_security_withheld_#", Value = Social_security_withheld_ });
            data.Add(new FieldDataDecimal() { Name = "Medicare_wages_tips_#", Value = Medicare_wages_tips_ });
            data.Add(new FieldDataDecimal() { Name = "Medicare_tax_withheld_#", Value = Medicare_tax_withheld_ });
            data.Add(new FieldDataDecimal() { Name = "Social_security_tips_#", Value = Social_security_tips_ });
            data.Add(new FieldDataDecimal() { Name = "Allocated_tips_#", Value = Allocated_tips_ });
            data.Add(new FieldDataDecimal() { Name = "Dependent_care_benefits_#", Value = Dependent_care_benefits_ });
            data.Add(new FieldDataDecimal() { Name = "Nonqualified_457_#", Value = Nonqualified_457_ });
            // Box 12 codes are strings and their amounts decimals, alternated slot by slot in a,
            // b, c, d order.
            data.Add(new FieldDataString() { Name = "12_code_a_#", Value = _12_code_a_ });
            data.Add(new FieldDataDecimal() { Name = "12_amt_a_#", Value = _12_amt_a_ });
            data.Add(new FieldDataString() { Name = "12_code_b_#", Value = _12_code_b_ });
            data.Add(new FieldDataDecimal() { Name = "12_amt_b_#", Value = _12_amt_b_ });
            data.Add(new FieldDataString() { Name = "12_code_c_#", Value = _12_code_c_ });
            data.Add(new FieldDataDecimal() { Name = "12_amt_c_#", Value = _12_amt_c_ });
            data.Add(new FieldDataString() { Name = "12_code_d_#", Value = _12_code_d_ });
            data.Add(new FieldDataDecimal() { Name = "12_amt_d_#", Value = _12_amt_d_ });
            data.Add(new FieldDataBool() { Name = "Statutory_employee_#", Value = Statutory_employee_ });
            data.Add(new FieldDataBool() { Name = "Retirement_plan_#", Value = Retirement_plan_ });
            data.Add(new FieldDataBool() { Name = "Thirdparty_sick_pay_#", Value = Thirdparty_sick_pay_ });
            data.Add(new FieldDataString() { Name = "Other_a_#", Value = Other_a_ });
            data.Add(new FieldDataDecimal() { Name = "Other_amt_a_#", Value = Other_amt_a_ });
            data.Add(new FieldDataString() { Name = "Other_b_#", Value = Other_b_ });
            data.Add(new FieldDataDecimal() { Name = "Other_amt_b_#", Value = Other_amt_b_ });
            data.Add(new FieldDataString() { Name = "Other_c_#", Value = Other_c_ });
            data.Add(new FieldDataDecimal() { Name = "Other_amt_c_#", Value = Other_amt_c_ });
            // State slot a's flag, state, ID, amounts and locality, in declaration order. Slot b
            // follows with the same layout.
            data.Add(new FieldDataBool() { Name = "State_filing_a_#", Value = State_filing_a_ });
            data.Add(new FieldDataString() { Name = "StatePayers_state_a1_#", Value = StatePayers_state_a1_ });
            data.Add(new FieldDataString() { Name = "Employers_state_ID_no_a_#", Value = Employers_state_ID_no_a_ });
            data.Add(new FieldDataDecimal() { Name = "State_wages_tips_a_#", Value = State_wages_tips_a_ });
            data.Add(new FieldDataDecimal() { Name = "State_income_tax_a_#", Value = State_income_tax_a_ });
            data.Add(new FieldDataDecimal() { Name = "Local_wages_tips_a_#", Value = Local_wages_tips_a_ });
            data.Add(new FieldDataDecimal() { Name = "Local_income_tax_a_#", Value = Local_income_tax_a_ });
            data.Add(new FieldDataString() { Name = "Locality_name_a_#", Value = Locality_name_a_ });
            data.Add(new FieldDataBool() { Name = "State_filing_b_#", Value = State_filing_b_ });
            data.Add(new FieldDataString() { Name = "StatePayers_state_b1_#", Value = StatePayers_state_b1_ });
            data.Add(new FieldDataString() { Name = "Employers_state_ID_no_b_#", Value = Employers_state_ID_no_b_ });
            data.Add(new FieldDataDecimal() { Name = "State_wages_tips_b_#", Value = State_wages_tips_b_ });
            data.Add(new FieldDataDecimal() { Name = "State_income_tax_b_#", Value = State_income_tax_b_ });
            data.Add(new FieldDataDecimal() { Name = "Local_wages_tips_b_#", Value = Local_wages_tips_b_ });
            data.Add(new FieldDataDecimal() { Name = "Local_income_tax_b_#", Value = Local_income_tax_b_ });
            data.Add(new FieldDataString() { Name = "Locality_name_b_#", Value = Locality_name_b_ });
            // Kind_of_Payer_ is passed as stored. Unlike the Box 12 codes, its setter does not
            // upper-case.
            data.Add(new FieldDataString() { Name = "Kind_of_Payer_#", Value = Kind_of_Payer_ });
            data.Add(new FieldDataString() { Name = "Kind_of_Employer_#", Value = Kind_of_Employer_ });
            data.Add(new FieldDataBool() { Name = "Terminating_Business_#", Value = Terminating_Business_ });


            data.Add(new FieldDataBool() { Name = "Void_#", Value = Void_ });
            // Both combined address strings are computed at this point from the current address
            // fields.
            data.Add(new FieldDataString() { Name = "Employers_City_State_Zip_#", Value = Employers_City_State_Zip_ });

            data.Add(new FieldDataString() { Name = "Employees_City_State_Zip_#", Value = Employees_City_State_Zip_ });

            // The list holds one entry per form property except Id, in declaration order, followed
            // by the two combined address strings.
            return data;
        }

        /// <summary>
        /// Removes an underscore only when a digit follows it. "_12_amt_a_" gives "12_amt_a_"; "_a"
        /// and single characters are returned unchanged. A null value throws on Length.
        /// </summary>
        string StripLeadingUnderscore(string value)
        {
            // A value shorter than two characters cannot be an underscore followed by a digit, and
            // this check also keeps value[1] in range.
            if (value.Length < 2)
                return value;
            if (value[0] == '_' && char.IsDigit(value[1]))
            {
                // Only the first character is removed, so "_12_code_a_" keeps its inner
                // underscores.
                return value.Substring(1);
            }

            return value;
        }
    }
    
}
