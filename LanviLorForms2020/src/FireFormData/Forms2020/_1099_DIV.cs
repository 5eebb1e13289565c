/*
 * Holds one 2020 1099-DIV record with payer, recipient, amount, state and checkbox values, checks
 * it against the form's rules, and flattens it into named field values. Most text setters pass the
 * value through Truncate with a per-field limit, and state and country fields also through
 * ToUpper; the getters run the same call again on read. Validate clears the shared _formErrors
 * list, adds required-field checks, then calls FormValidation, whose rules go through ValidateTrue
 * and add one failed ValidatorResult per named field. Validate then groups those results into a
 * JSON-like string wrapped in a ValidationResult. ToFieldData reads every property under its name
 * plus '#', and explicit IFireFormPayer and IFireFormRecipient members map generic names onto the
 * same properties.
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
    /// Class-level attributes carry the form year, the form type string and the operations class;
    /// nothing in this class reads them itself.
    /// </summary>
    [FormYear(2020)]
    [FormType("1099-DIV")]
    [DataOperationClass(typeof(_1099_DIV_DatabaseOperations))]
    [DataObject]
    public class _1099_DIV : I_1099_DIV, IId, IFormValidation, IFireFormPayer, IFireFormRecipient
    {
        #region Fire Form Data

        /// <summary>
        /// Passed as the first argument of the ValidationResult built at the end of Validate, so
        /// the result can be tied back to this record.
        /// </summary>
        public long Id { get; set; }

        #endregion

        #region Payers

        /// <summary>
        /// Backing fields are only written through their property setters, so they always hold a
        /// value that has already passed through the setter's Truncate and ToUpper calls.
        /// </summary>
        private string _PAYERS_TIN_;
        /// <summary>
        /// Uses the same limit of 11 as RECIPIENTS_TIN_; the getter repeats the setter's Truncate
        /// call on read.
        /// </summary>
        public string PAYERS_TIN_
        {
            get { return _PAYERS_TIN_?.Truncate(11); }
            set { _PAYERS_TIN_ = value?.Truncate(11); }
        }


        private string _PAYERS_name_1_;
        public string PAYERS_name_1_
        {
            get { return _PAYERS_name_1_?.Truncate(250); }
            set { _PAYERS_name_1_ = value?.Truncate(250); }
        }

        /// <summary>
        /// The limit here is 40, while PAYERS_street_address_2_ and both recipient street lines use
        /// 250, so limits differ per field and between payer and recipient.
        /// </summary>
        private string _PAYERS_street_address_1_;
        public string PAYERS_street_address_1_
        {
            get { return _PAYERS_street_address_1_?.Truncate(40); }
            set { _PAYERS_street_address_1_ = value?.Truncate(40); }
        }

        private string _PAYERS_street_address_2_;
        public string PAYERS_street_address_2_
        {
            get { return _PAYERS_street_address_2_?.Truncate(250); }
            set { _PAYERS_street_address_2_ = value?.Truncate(250); }
        }

        private string _PAYERS_city_;
        public string PAYERS_city_
        {
            get { return _PAYERS_city_?.Truncate(60); }
            set { _PAYERS_city_ = value?.Truncate(60); }
        }
        private string _PAYERS_state_;
        /// <summary>
        /// The ?. operator short-circuits the whole Truncate(...).ToUpper() chain, so null stays
        /// null with no exception; any other value is cased with String.ToUpper(), which follows
        /// the current culture.
        /// </summary>
        public string PAYERS_state_
        {
            get { return _PAYERS_state_?.Truncate(25).ToUpper(); }
            set { _PAYERS_state_ = value?.Truncate(25).ToUpper(); }
        }

        private string _PAYERS_country_;
        /// <summary>
        /// Country gets the same null-safe Truncate then ToUpper treatment as state, with a limit
        /// of 100.
        /// </summary>
        public string PAYERS_country_
        {
            get { return _PAYERS_country_?.Truncate(100).ToUpper(); }
            set { _PAYERS_country_ = value?.Truncate(100).ToUpper(); }
        }
        private string _PAYERS_postal_code_;
        public string PAYERS_postal_code_
        {
            get { return _PAYERS_postal_code_?.Truncate(15); }
            set { _PAYERS_postal_code_ = value?.Truncate(15); }
        }

        private string _PAYERS_telephone_no_;
        public string PAYERS_telephone_no_
        {
            get { return _PAYERS_telephone_no_?.Truncate(25); }
            set { _PAYERS_telephone_no_ = value?.Truncate(25); }
        }
        private string _Payer_email_;
        public string Payer_email_
        {
            get { return _Payer_email_?.Truncate(250); }
            set { _Payer_email_ = value?.Truncate(250); }
        }

        #endregion

        #region Recipients

        private string _RECIPIENTS_TIN_;
        /// <summary>
        /// IsRequired runs on this field in Validate, and IFireFormRecipient.TinNumber reads and
        /// writes through this property.
        /// </summary>
        public string RECIPIENTS_TIN_
        {
            get { return _RECIPIENTS_TIN_?.Truncate(11); }
            set { _RECIPIENTS_TIN_ = value?.Truncate(11); }
        }


        private string _RECIPIENTS_name_1_;
        /// <summary>
        /// Mapped to IFireFormRecipient.FirstName, while RECIPIENTS_name_2_ is mapped to LastName.
        /// </summary>
        public string RECIPIENTS_name_1_
        {
            get { return _RECIPIENTS_name_1_?.Truncate(250); }
            set { _RECIPIENTS_name_1_ = value?.Truncate(250); }
        }

        private string _RECIPIENTS_name_2_;
        public string RECIPIENTS_name_2_
        {
            get { return _RECIPIENTS_name_2_?.Truncate(250); }
            set { _RECIPIENTS_name_2_ = value?.Truncate(250); }
        }

        private string _RECIPIENTS_street_address_1_;
        public string RECIPIENTS_street_address_1_
        {
            get { return _RECIPIENTS_street_address_1_?.Truncate(250); }
            set { _RECIPIENTS_street_address_1_ = value?.Truncate(250); }
        }

        private string _RECIPIENTS_street_address_2_;
        public string RECIPIENTS_street_address_2_
        {
            get { return _RECIPIENTS_street_address_2_?.Truncate(250); }
            set { _RECIPIENTS_street_address_2_ = value?.Truncate(250); }
        }

        private string _RECIPIENTS_city_;
        public string RECIPIENTS_city_
        {
            get { return _RECIPIENTS_city_?.Truncate(60); }
            set { _RECIPIENTS_city_ = value?.Truncate(60); }
        }

        private string _RECIPIENTS_state_;
        public string RECIPIENTS_state_
        {
            get { return _RECIPIENTS_state_?.Truncate(25).ToUpper(); }
            set { _RECIPIENTS_state_ = value?.Truncate(25).ToUpper(); }
        }

        private string _RECIPIENTS_country_;
        public string RECIPIENTS_country_
        {
            get { return _RECIPIENTS_country_?.Truncate(100).ToUpper(); }
            set { _RECIPIENTS_country_ = value?.Truncate(100).ToUpper(); }
        }

        private string _RECIPIENTS_postal_code_;
        public string RECIPIENTS_postal_code_
        {
            get { return _RECIPIENTS_postal_code_?.Truncate(15); }
            set { _RECIPIENTS_postal_code_ = value?.Truncate(15); }
        }
        private string _Recipient_email_;
        public string Recipient_email_
        {
            get { return _Recipient_email_?.Truncate(250); }
            set { _Recipient_email_ = value?.Truncate(250); }
        }

        private string _Recipient_phone_;
        public string Recipient_phone_
        {
            get { return _Recipient_phone_?.Truncate(25); }
            set { _Recipient_phone_ = value?.Truncate(25); }
        }

        #endregion

        #region Financial Info
        /// <summary>
        /// Amounts are nullable, so an untouched box stays null rather than 0; FormValidation
        /// decides blank or zero through IsEmpty and IsZero, and ToFieldData passes the nullable
        /// value on as is.
        /// </summary>
        public decimal? Total_ordinary_dividends_ { get; set; }
        public decimal? Qualified_dividends_ { get; set; }
        public decimal? capital_gain_distr_ { get; set; }
        public decimal? Urecap_Sec_1250_ { get; set; }
        public decimal? Section_1202_gain_ { get; set; }
        public decimal? Collectibles_gain_ { get; set; }
        public decimal? Nondividend_distributions_ { get; set; }
        public decimal? Federal_tax_withheld_ { get; set; }
        public decimal? Section_199A_dividends_ { get; set; }
        public decimal? Investment_expenses_ { get; set; }
        public decimal? Foreign_tax_paid_ { get; set; }
        private string _Foreign_country_USPossession_;
        /// <summary>
        /// This is the only text field in the amounts region, with a limit of 16. It is checked
        /// against Foreign_tax_paid_ by a pair of rules in FormValidation.
        /// </summary>
        public string Foreign_country_USPossession_
        {
            get { return _Foreign_country_USPossession_?.Truncate(16); }
            set { _Foreign_country_USPossession_ = value?.Truncate(16); }
        }
        public decimal? Cash_liquidation_distributions_ { get; set; }
        public decimal? Noncash_liquidation_distributions_ { get; set; }
        public decimal? Exempt_Interest_dividends_ { get; set; }
        public decimal? bond_Interest_dividends_ { get; set; }

        private string _StatePayers_state_a1_;
        /// <summary>
        /// Only ToUpper is applied here, with no Truncate limit, unlike StatePayers_state_no_A_,
        /// which is cut to 20.
        /// </summary>
        public string StatePayers_state_a1_
        {
            get { return _StatePayers_state_a1_?.ToUpper(); }
            set { _StatePayers_state_a1_ = value?.ToUpper(); }
        }
        private string _StatePayers_state_no_A_;
        public string StatePayers_state_no_A_
        {
            get { return _StatePayers_state_no_A_?.Truncate(20); }
            set { _StatePayers_state_no_A_ = value?.Truncate(20); }
        }
        /// <summary>
        /// Forms a trio with StatePayers_state_a1_ and StatePayers_state_no_A_; the B trio below
        /// mirrors it, and both trios share the same Box 15 messages.
        /// </summary>
        public decimal? State_tax_withheld_A_ { get; set; }
        private string _StatePayers_state_b1_;
        public string StatePayers_state_b1_
        {
            get { return _StatePayers_state_b1_?.ToUpper(); }
            set { _StatePayers_state_b1_ = value?.ToUpper(); }
        }
        private string _StatePayers_state_no_B_;
        public string StatePayers_state_no_B_
        {
            get { return _StatePayers_state_no_B_?.Truncate(20); }
            set { _StatePayers_state_no_B_ = value?.Truncate(20); }
        }
        public decimal? State_tax_withheld_B_ { get; set; }
        private string _Account_number_;
        /// <summary>
        /// FormValidation requires this value when FATCA_filiing_requirement_ is set.
        /// </summary>
        public string Account_number_
        {
            get { return _Account_number_?.Truncate(20); }
            set { _Account_number_ = value?.Truncate(20); }
        }

        #endregion

        #region Boolean values
        /// <summary>
        /// Nullable flags; ToFieldData emits each as FieldDataBool. _2nd_TIN_not_ needs its leading
        /// underscore because a C# identifier cannot start with a digit.
        /// </summary>
        public bool? FATCA_filiing_requirement_ { get; set; }
        public bool? _2nd_TIN_not_ { get; set; }
        public bool? CORRECTED_ { get; set; }
        public bool? VOID_ { get; set; }
        #endregion

        #region Logic
        /// <summary>
        /// Has a getter only, so it is derived and never stored. A new formatter is filled from the
        /// current recipient city, state, postal code and country on every read.
        /// </summary>
        public string RECIPIENTS_city_state_country_zip_
        {
            get
            {
                var cityStateZipCountryFormatter = new CityStateZipCountryFormatter();
                cityStateZipCountryFormatter.City = RECIPIENTS_city_;
                cityStateZipCountryFormatter.State = RECIPIENTS_state_;
                cityStateZipCountryFormatter.Zip = RECIPIENTS_postal_code_;
                cityStateZipCountryFormatter.Country = RECIPIENTS_country_;

                return cityStateZipCountryFormatter.Format();
            }
        }
        /// <summary>
        /// Same composition as the recipient line, built from the payer's already truncated and
        /// upper-cased values each time it is read.
        /// </summary>
        public string PAYERS_city_state_country_zip_
        {
            get
            {
                var cityStateZipCountryFormatter = new CityStateZipCountryFormatter();
                cityStateZipCountryFormatter.Country = PAYERS_country_;
                cityStateZipCountryFormatter.Zip = PAYERS_postal_code_;
                cityStateZipCountryFormatter.State = PAYERS_state_;
                cityStateZipCountryFormatter.City = PAYERS_city_;

                return cityStateZipCountryFormatter.Format();
            }
        }

        /**
         * Ad-hoc interface implementation
         */
        string IFireFormPayer.TinNumber { get { return this.PAYERS_TIN_; } set { this.PAYERS_TIN_ = value; } }
        /// <summary>
        /// Explicit interface members are reachable only through an IFireFormPayer reference. Each
        /// one forwards to the public property, so the same Truncate and ToUpper steps apply
        /// whichever way a value is set.
        /// </summary>
        string IFireFormPayer.Name { get { return this.PAYERS_name_1_; } set { this.PAYERS_name_1_ = value; } }
        string IFireFormPayer.StreetAddress { get { return this.PAYERS_street_address_1_; } set { this.PAYERS_street_address_1_ = value; } }
        string IFireFormPayer.StreetAddress2 { get { return this.PAYERS_street_address_2_; } set { this.PAYERS_street_address_2_ = value; } }
        string IFireFormPayer.City { get { return this.PAYERS_city_; } set { this.PAYERS_city_ = value; } }
        string IFireFormPayer.State { get { return this.PAYERS_state_; } set { this.PAYERS_state_ = value; } }
        string IFireFormPayer.Country { get { return this.PAYERS_country_; } set { this.PAYERS_country_ = value; } }
        string IFireFormPayer.PostalCode { get { return this.PAYERS_postal_code_; } set { this.PAYERS_postal_code_ = value; } }
        string IFireFormPayer.PhoneNumber { get { return this.PAYERS_telephone_no_; } set { this.PAYERS_telephone_no_ = value; } }
        string IFireFormPayer.Email { get { return this.Payer_email_; } set { this.Payer_email_ = value; } }


        /// <summary>
        /// Recipient mapping follows the payer pattern, with RECIPIENTS_name_1_ as FirstName and
        /// RECIPIENTS_name_2_ as LastName.
        /// </summary>
        string IFireFormRecipient.TinNumber { get { return this.RECIPIENTS_TIN_; } set { this.RECIPIENTS_TIN_ = value; } }
        string IFireFormRecipient.FirstName { get { return this.RECIPIENTS_name_1_; } set { this.RECIPIENTS_name_1_ = value; } }
        string IFireFormRecipient.LastName { get { return this.RECIPIENTS_name_2_; } set { this.RECIPIENTS_name_2_ = value; } }
        string IFireFormRecipient.StreetAddress1 { get { return this.RECIPIENTS_street_address_1_; } set { this.RECIPIENTS_street_address_1_ = value; } }
        string IFireFormRecipient.StreetAddress2 { get { return this.RECIPIENTS_street_address_2_; } set { this.RECIPIENTS_street_address_2_ = value; } }
        string IFireFormRecipient.City { get { return this.RECIPIENTS_city_; } set { this.RECIPIENTS_city_ = value; } }
        string IFireFormRecipient.State { get { return this.RECIPIENTS_state_; } set { this.RECIPIENTS_state_ = value; } }
        string IFireFormRecipient.Country { get { return this.RECIPIENTS_country_; } set { this.RECIPIENTS_country_ = value; } }
        string IFireFormRecipient.PostalCode { get { return this.RECIPIENTS_postal_code_; } set { this.RECIPIENTS_postal_code_ = value; } }
        string IFireFormRecipient.Email { get { return this.Recipient_email_; } set { this.Recipient_email_ = value; } }
        string IFireFormRecipient.PhoneNumber { get { return this.Recipient_phone_; } set { this.Recipient_phone_ = value; } }
        /// <summary>
        /// MiddleName and Suffix have no backing storage: the getter always returns an empty string
        /// and the setter discards its value.
        /// </summary>
        string IFireFormRecipient.MiddleName { get { return ""; } set { } }
        string IFireFormRecipient.Suffix { get { return ""; } set { } }
        #endregion

        #region Validator
        /// <summary>
        /// Order matters: the error list is reset, payer and recipient checks are added,
        /// FormValidation appends the rule failures, and only then is the list aggregated. Any new
        /// check must be added before the aggregation loop or it will not appear in the result.
        /// </summary>
        public ValidationResult Validate()
        {
            // Without this reset, results from an earlier call would stay in the shared list and
            // be reported again. The field-name sets are not cleared, but as HashSets they simply
            // ignore names added a second time.
            _formErrors.Clear();

            /**
            * Payer validators
            */
            _formErrors.Add(Validators.IsRequired(PAYERS_TIN_, nameof(PAYERS_TIN_)));
            // Registering a name here means any failed result keyed to that field turns
            // isPayerValid false during aggregation.
            _payerFields.Add(nameof(PAYERS_TIN_));

            // The name gets two checks, both keyed to the same field. If both fail, their messages
            // end up joined with '|' in one entry.
            _formErrors.Add(Validators.IsRequired(PAYERS_name_1_, nameof(PAYERS_name_1_)));
            _formErrors.Add(Validators.Payer_Name(PAYERS_name_1_, nameof(PAYERS_name_1_)));
            _payerFields.Add(nameof(PAYERS_name_1_));

            // These payer fields get no check here; they are registered only so that an error
            // keyed to them would still count against the payer.
            _payerFields.Add(nameof(PAYERS_street_address_1_));
            _payerFields.Add(nameof(PAYERS_street_address_2_));
            _payerFields.Add(nameof(PAYERS_city_));

            _formErrors.Add(Validators.IsRequired(PAYERS_state_, nameof(PAYERS_state_)));
            _formErrors.Add(Validators.Payer_States(PAYERS_state_, nameof(PAYERS_state_)));
            _payerFields.Add(nameof(PAYERS_state_));

            _payerFields.Add(nameof(PAYERS_country_));
            _payerFields.Add(nameof(PAYERS_postal_code_));
            _payerFields.Add(nameof(PAYERS_telephone_no_));
            _payerFields.Add(nameof(Payer_email_));

            /**
            * Recipient validators
            */
            _formErrors.Add(Validators.IsRequired(RECIPIENTS_TIN_, nameof(RECIPIENTS_TIN_)));
            // The recipient TIN is the only recipient field with a check here; the rest are only
            // registered in _recipientFields.
            _recipientFields.Add(nameof(RECIPIENTS_TIN_));

            _recipientFields.Add(nameof(RECIPIENTS_name_1_));
            _recipientFields.Add(nameof(RECIPIENTS_name_2_));

            _recipientFields.Add(nameof(RECIPIENTS_street_address_1_));
            _recipientFields.Add(nameof(RECIPIENTS_street_address_2_));
            _recipientFields.Add(nameof(RECIPIENTS_city_));
            _recipientFields.Add(nameof(RECIPIENTS_state_));
            _recipientFields.Add(nameof(RECIPIENTS_country_));
            _recipientFields.Add(nameof(RECIPIENTS_postal_code_));
            _recipientFields.Add(nameof(Recipient_email_));
            _recipientFields.Add(nameof(Recipient_phone_));

            /**
             * Form specific validators (non-required fields, boolean validators, etc.)
             */
            FormValidation();

            /**
             * Read the validators and create validator result JSON
             */
            bool isValid = true;
            // All three flags start true and are only ever turned false by the grouping loop
            // below.
            bool isPayerValid = true;
            bool isRecipientValid = true;
            // fieldResultArray collects "key":"value" fragments for the final string, and
            // formErrorList, being a HashSet, keeps each distinct message once across all fields.
            var fieldResultArray = new List<string>();
            var formErrorList = new HashSet<string>();

            // Passing results are dropped and the failures are grouped by field name. For example,
            // three failures on Total_ordinary_dividends_ and one on PAYERS_TIN_ give two groups.
            var fieldErrorGroup =
                _formErrors
                .Where(q => !q.IsValid)
                .GroupBy(
                    q => q.Field,
                    (key, g) => new { Field = key, Validators = g.ToList() }
                );

            // Any failing group at all makes the whole form invalid.
            foreach (var fieldErrors in fieldErrorGroup)
            {
                isValid = false;

                var messageArray = new List<string>();

                foreach (var validator in fieldErrors.Validators)
                {
                    // A message already seen for this field is skipped, so a field that receives
                    // the same message twice shows it only once.
                    if (!messageArray.Contains(validator.Message))
                    {
                        messageArray.Add(validator.Message);
                    }

                    formErrorList.Add(validator.Message);
                }

                // For example, two different failures on PAYERS_name_1_ become "first
                // message|second message".
                var fieldMessages = string.Join("|", messageArray);

                // A field in neither set, such as any amount box, only clears isValid and leaves
                // both party flags true.
                if (_payerFields.Contains(fieldErrors.Field))
                {
                    isPayerValid = false;
                }

                if (_recipientFields.Contains(fieldErrors.Field))
                {
                    isRecipientValid = false;
                }

                // Produces a fragment such as "PAYERS_TIN_":"message", using the field name as the
                // key.
                fieldResultArray.Add($"\"{fieldErrors.Field}\":\"{fieldMessages}\"");
            }

            // The party flags are added after all field entries, and only when false; a valid
            // party adds no key at all.
            if (!isPayerValid)
            {
                fieldResultArray.Add($"\"{nameof(isPayerValid)}\":\"false\"");
            }

            if (!isRecipientValid)
            {
                fieldResultArray.Add($"\"{nameof(isRecipientValid)}\":\"false\"");
            }

            //summarized messages
            var formMessages = string.Join("|", formErrorList);

            // The "form" key holds every distinct message joined with '|', and is left out when
            // nothing failed.
            if (formMessages.Length > 0)
            {
                fieldResultArray.Add($"\"form\":\"{formMessages}\"");
            }

            // The result looks like { "PAYERS_TIN_":"msg", "isPayerValid":"false", "form":"msg" },
            // or "{  }" when every check passed.
            var validationResult = "{ " + string.Join(", ", fieldResultArray) + " }";

            // The string is wrapped together with the record Id and the overall flag.
            var res = new ValidationResult(this.Id, isValid, validationResult);

            return res;
        }

        /// <summary>
        /// Each ValidateTrue call passes its failure condition as the first argument. The groups
        /// are: the FATCA and account rule, amount format checks, amount length checks, and
        /// cross-box rules. The first cross-box rule fires only when Boxes 1a, 2a, 3, 9, 10 and 11
        /// are all empty, and then puts its message on all six fields.
        /// </summary>
        private void FormValidation()
        {
            // Fires only when the FATCA flag passes IsTrue and the account number IsEmpty; the
            // message is then recorded on both fields.
            ValidateTrue(
                this.FATCA_filiing_requirement_.IsTrue() &&
                this.Account_number_.IsEmpty(),
                "Account Number is required if FATCA Filing Requirement box is checked.",
                nameof(FATCA_filiing_requirement_),
                nameof(Account_number_));

            // ---- Numeric validations ---- //
            var decimalExpression = @"^\d+(\.?\d{1,2})?$";

            // The pattern accepts digits optionally followed by an optional dot and one or two
            // digits: "1234.5" and "1234.56" match, while "12.345" and "-5" do not. Each check is
            // skipped when the box IsEmpty, so a blank box is never a format error.
            ValidateTrue(
                !this.Total_ordinary_dividends_.IsEmpty() &&
                !this.Total_ordinary_dividends_.IsMatch(decimalExpression),
                "Please enter a valid amount in Box 1a.",
                nameof(Total_ordinary_dividends_));

            ValidateTrue(
                !this.Qualified_dividends_.IsEmpty() &&
                !this.Qualified_dividends_.IsMatch(decimalExpression),
                "Please enter a valid amount in Box 1b.",
                nameof(Qualified_dividends_));

            ValidateTrue(
                !this.capital_gain_distr_.IsEmpty() &&
                !this.capital_gain_distr_.IsMatch(decimalExpression),
                "Please enter a valid amount in Box 2a.",
                nameof(capital_gain_distr_));

            ValidateTrue(
                !this.Urecap_Sec_1250_.IsEmpty() &&
                !this.Urecap_Sec_1250_.IsMatch(decimalExpression),
                "Please enter a valid amount in Box 2b.",
                nameof(Urecap_Sec_1250_));

            ValidateTrue(
                !this.Section_1202_gain_.IsEmpty() &&
                !this.Section_1202_gain_.IsMatch(decimalExpression),
                "Please enter a valid amount in Box 2c.",
                nameof(Section_1202_gain_));

            ValidateTrue(
                !this.Collectibles_gain_.IsEmpty() &&
                !this.Collectibles_gain_.IsMatch(decimalExpression),
                "Please enter a valid amount in Box 2d.",
                nameof(Collectibles_gain_));

            ValidateTrue(
                !this.Nondividend_distributions_.IsEmpty() &&
                !this.Nondividend_distributions_.IsMatch(decimalExpression),
                "Please enter a valid amount in Box 3.",
                nameof(Nondividend_distributions_));

            ValidateTrue(
                !this.Federal_tax_withheld_.IsEmpty() &&
                !this.Federal_tax_withheld_.IsMatch(decimalExpression),
                "Please enter a valid amount in Box 4.",
                nameof(Federal_tax_withheld_));

            ValidateTrue(
                !this.Section_199A_dividends_.IsEmpty() &&
                !this.Section_199A_dividends_.IsMatch(decimalExpression),
                "Please enter a valid amount in Box 5.",
                nameof(Section_199A_dividends_));

            ValidateTrue(
                !this.Investment_expenses_.IsEmpty() &&
                !this.Investment_expenses_.IsMatch(decimalExpression),
                "Please enter a valid amount in Box 6.",
                nameof(Investment_expenses_));

            ValidateTrue(
                !this.Foreign_tax_paid_.IsEmpty() &&
                !this.Foreign_tax_paid_.IsMatch(decimalExpression),
                "Please enter a valid amount in Box 7.",
                nameof(Foreign_tax_paid_));

            ValidateTrue(
                !this.Cash_liquidation_distributions_.IsEmpty() &&
                !this.Cash_liquidation_distributions_.IsMatch(decimalExpression),
                "Please enter a valid amount in Box 9.",
                nameof(Cash_liquidation_distributions_));

            ValidateTrue(
                !this.Noncash_liquidation_distributions_.IsEmpty() &&
                !this.Noncash_liquidation_distributions_.IsMatch(decimalExpression),
                "Please enter a valid amount in Box 10.",
                nameof(Noncash_liquidation_distributions_));

            ValidateTrue(
                !this.Exempt_Interest_dividends_.IsEmpty() &&
                !this.Exempt_Interest_dividends_.IsMatch(decimalExpression),
                "Please enter a valid amount in Box 11.",
                nameof(Exempt_Interest_dividends_));

            ValidateTrue(
                !this.bond_Interest_dividends_.IsEmpty() &&
                !this.bond_Interest_dividends_.IsMatch(decimalExpression),
                "Please enter a valid amount in Box 12.",
                nameof(bond_Interest_dividends_));

            // State A and state B tax share the "Box 15" message, but each result is keyed to its
            // own field, so each gets its own entry.
            ValidateTrue(
                !this.State_tax_withheld_A_.IsEmpty() &&
                !this.State_tax_withheld_A_.IsMatch(decimalExpression),
                "Please enter a valid amount in Box 15.",
                nameof(State_tax_withheld_A_));
            ValidateTrue(
               !this.State_tax_withheld_B_.IsEmpty() &&
               !this.State_tax_withheld_B_.IsMatch(decimalExpression),
               "Please enter a valid amount in Box 15.",
               nameof(State_tax_withheld_B_));

            // ---- Input Length validations ---- //
            var decimalLengthExpression = @"^([0-9]{1,10}[.][0-9]{1,2}|[0-9]{1,10}|^$)$";

            // This pattern allows 1 to 10 digits, optionally followed by a dot and 1 or 2 digits,
            // or an empty string. "1234567890.12" (12 digits) matches, while "12345678901" (11
            // whole digits) fails. A value that breaks both patterns collects both messages under
            // its field.
            ValidateTrue(
                !this.Total_ordinary_dividends_.IsEmpty() &&
                !this.Total_ordinary_dividends_.IsMatch(decimalLengthExpression),
                "You can only enter up to 12 numeric characters in Box 1a.",
                nameof(Total_ordinary_dividends_));

            ValidateTrue(
                !this.Qualified_dividends_.IsEmpty() &&
                !this.Qualified_dividends_.IsMatch(decimalLengthExpression),
                "You can only enter up to 12 numeric characters in Box 1b.",
                nameof(Qualified_dividends_));

            ValidateTrue(
                !this.capital_gain_distr_.IsEmpty() &&
                !this.capital_gain_distr_.IsMatch(decimalLengthExpression),
                "You can only enter up to 12 numeric characters in Box 2a.",
                nameof(capital_gain_distr_));

            ValidateTrue(
                !this.Urecap_Sec_1250_.IsEmpty() &&
                !this.Urecap_Sec_1250_.IsMatch(decimalLengthExpression),
                "You can only enter up to 12 numeric characters in Box 2b.",
                nameof(Urecap_Sec_1250_));

            ValidateTrue(
                !this.Section_1202_gain_.IsEmpty() &&
                !this.Section_1202_gain_.IsMatch(decimalLengthExpression),
                "You can only enter up to 12 numeric characters in Box 2c.",
                nameof(Section_1202_gain_));

            ValidateTrue(
                !this.Collectibles_gain_.IsEmpty() &&
                !this.Collectibles_gain_.IsMatch(decimalLengthExpression),
                "You can only enter up to 12 numeric characters in Box 2d.",
                nameof(Collectibles_gain_));

            ValidateTrue(
                !this.Nondividend_distributions_.IsEmpty() &&
                !this.Nondividend_distributions_.IsMatch(decimalLengthExpression),
                "You can only enter up to 12 numeric characters in Box 3.",
                nameof(Nondividend_distributions_));

            ValidateTrue(
                !this.Federal_tax_withheld_.IsEmpty() &&
                !this.Federal_tax_withheld_.IsMatch(decimalLengthExpression),
                "You can only enter up to 12 numeric characters in Box 4.",
                nameof(Federal_tax_withheld_));

            ValidateTrue(
                !this.Section_199A_dividends_.IsEmpty() &&
                !this.Section_199A_dividends_.IsMatch(decimalLengthExpression),
                "You can only enter up to 12 numeric characters in Box 5.",
                nameof(Section_199A_dividends_));

            ValidateTrue(
                !this.Investment_expenses_.IsEmpty() &&
                !this.Investment_expenses_.IsMatch(decimalLengthExpression),
                "You can only enter up to 12 numeric characters in Box 6.",
                nameof(Investment_expenses_));

            ValidateTrue(
                !this.Foreign_tax_paid_.IsEmpty() &&
                !this.Foreign_tax_paid_.IsMatch(decimalLengthExpression),
                "You can only enter up to 12 numeric characters in Box 7.",
                nameof(Foreign_tax_paid_));

            ValidateTrue(
                !this.Cash_liquidation_distributions_.IsEmpty() &&
                !this.Cash_liquidation_distributions_.IsMatch(decimalLengthExpression),
                "You can only enter up to 12 numeric characters in Box 9.",
                nameof(Cash_liquidation_distributions_));

            ValidateTrue(
                !this.Noncash_liquidation_distributions_.IsEmpty() &&
                !this.Noncash_liquidation_distributions_.IsMatch(decimalLengthExpression),
                "You can only enter up to 12 numeric characters in Box 10.",
                nameof(Noncash_liquidation_distributions_));

            ValidateTrue(
                !this.Exempt_Interest_dividends_.IsEmpty() &&
                !this.Exempt_Interest_dividends_.IsMatch(decimalLengthExpression),
                "You can only enter up to 12 numeric characters in Box 11.",
                nameof(Exempt_Interest_dividends_));

            ValidateTrue(
                !this.bond_Interest_dividends_.IsEmpty() &&
                !this.bond_Interest_dividends_.IsMatch(decimalLengthExpression),
                "You can only enter up to 12 numeric characters in Box 12.",
                nameof(bond_Interest_dividends_));

            ValidateTrue(
                !this.State_tax_withheld_A_.IsEmpty() &&
                !this.State_tax_withheld_A_.IsMatch(decimalLengthExpression),
                "You can only enter up to 12 numeric characters in Box 15.",
                nameof(State_tax_withheld_A_));
            ValidateTrue(
              !this.State_tax_withheld_B_.IsEmpty() &&
              !this.State_tax_withheld_B_.IsMatch(decimalLengthExpression),
              "You can only enter up to 12 numeric characters in Box 15.",
              nameof(State_tax_withheld_B_));

            // ---- Numeric Comparison validations ---- //
            ValidateTrue(
                this.Total_ordinary_dividends_.IsEmpty() &&
                this.capital_gain_distr_.IsEmpty() &&
                this.Nondividend_distributions_.IsEmpty() &&
                this.Cash_liquidation_distributions_.IsEmpty() &&
                this.Noncash_liquidation_distributions_.IsEmpty() &&
                this.Exempt_Interest_dividends_.IsEmpty(),
                "An amount needs to be entered in at least one of the following Boxes: 1a, 2a, 3, 9, 10, or 11.",
                nameof(Total_ordinary_dividends_),
                nameof(capital_gain_distr_),
                nameof(Nondividend_distributions_),
                nameof(Cash_liquidation_distributions_),
                nameof(Noncash_liquidation_distributions_),
                nameof(Exempt_Interest_dividends_)
            );

            // Skipped when Box 1b IsZero. Otherwise it fires when IsGreaterThan reports 1b above
            // 1a, and the message goes on both fields.
            ValidateTrue(
                !this.Qualified_dividends_.IsZero() &&
                this.Qualified_dividends_.IsGreaterThan(this.Total_ordinary_dividends_),
                "Amount in Box 1b must be less than or equal to amount in Box 1a.",
                nameof(Total_ordinary_dividends_),
                nameof(Qualified_dividends_)
            );

            // This rule and the next are complementary: a nonzero Box 7 needs Box 8 text, and text
            // in Box 8 needs a nonzero Box 7. Both attach their message to both fields.
            ValidateTrue(
                !this.Foreign_tax_paid_.IsZero() &&
                this.Foreign_country_USPossession_.IsEmpty(),
                "Box 8 is required when there is a value in Box 7",
                nameof(Foreign_tax_paid_),
                nameof(Foreign_country_USPossession_)
            );

            ValidateTrue(
                this.Foreign_tax_paid_.IsZero() &&
                !this.Foreign_country_USPossession_.IsEmpty(),
                "A value greater than 0 is required in Box 7 when Box 8 is filled out",
                nameof(Foreign_tax_paid_),
                nameof(Foreign_country_USPossession_)
            );

            // Fires when state A tax is present but the state or the state number IsEmpty; all
            // three fields of the A trio receive the message.
            ValidateTrue(
                !this.State_tax_withheld_A_.IsEmpty() &&
                (
                    this.StatePayers_state_a1_.IsEmpty() || this.StatePayers_state_no_A_.IsEmpty()
                ),
                "You must enter values greater than zero in Boxes 13 and 14 if Box 15 is filled out.",
                nameof(State_tax_withheld_A_),
                nameof(StatePayers_state_a1_), nameof(StatePayers_state_no_A_)
            );
            // Mirrors the A-trio rule for the B trio, with the identical message.
            ValidateTrue(
                !this.State_tax_withheld_B_.IsEmpty() &&
                (
                    this.StatePayers_state_b1_.IsEmpty() || this.StatePayers_state_no_B_.IsEmpty()
                ),
                "You must enter values greater than zero in Boxes 13 and 14 if Box 15 is filled out.",
                nameof(State_tax_withheld_B_),
                nameof(StatePayers_state_b1_), nameof(StatePayers_state_no_B_)
            );

            // Box 2a is checked with IsLessThan against the array of Boxes 2b, 2c and 2d, and the
            // check is skipped when 2a IsZero. The message goes on all four fields.
            ValidateTrue(
                !this.capital_gain_distr_.IsZero() &&
                this.capital_gain_distr_.IsLessThan(new[] { this.Urecap_Sec_1250_, this.Section_1202_gain_, this.Collectibles_gain_ }),
                    "Sum of Boxes 2b, 2c, and 2d cannot be greater than value in Box 2a.",
                    nameof(capital_gain_distr_),
                    nameof(Urecap_Sec_1250_), nameof(Section_1202_gain_), nameof(Collectibles_gain_)
                );
        }


        /// <summary>
        /// Adds one failed ValidatorResult per field name, and nothing at all when the condition is
        /// false. The six-box rule therefore adds six entries, which group into six field keys
        /// while formErrorList keeps the message once.
        /// </summary>
        private void ValidateTrue(bool trueExpression, string message, params string[] fields)
        {
            if (trueExpression)
            {
                foreach (var field in fields)
                {
                    _formErrors.Add(new ValidatorResult(false, message, field));
                }
            }
        }

        /// <summary>
        /// Inverse of ValidateTrue: the results are added when the expression is false.
        /// </summary>
        private void ValidateFalse(bool falseExpression, string message, params string[] fields)
        {
            if (!falseExpression)
            {
                foreach (var field in fields)
                {
                    _formErrors.Add(new ValidatorResult(false, message, field));
                }
            }
        }
        /// <summary>
        /// _formErrors is shared by Validate, FormValidation and both Validate helpers, and holds
        /// the results of the latest Validate call once it has run.
        /// </summary>
        private List<ValidatorResult> _formErrors = new List<ValidatorResult>();
        /// <summary>
        /// These sets hold property names, not values, and are matched by exact string against
        /// ValidatorResult.Field during aggregation.
        /// </summary>
        private HashSet<string> _payerFields = new HashSet<string>();
        private HashSet<string> _recipientFields = new HashSet<string>();

        #endregion

        /// <summary>
        /// Every value is read through its getter, so truncated and upper-cased text and freshly
        /// formatted address lines are emitted. Names are the property name plus '#', with a
        /// FieldData subtype matching each property's type.
        /// </summary>
        public List<FieldData> ToFieldData()
        {
            var data = new List<FieldData>();
            data.Add(new FieldDataString { Name = nameof(PAYERS_TIN_) + "#", Value = PAYERS_TIN_ });
            data.Add(new FieldDataString { Name = nameof(PAYERS_name_1_) + "#", Value = PAYERS_name_1_ });
            data.Add(new FieldDataString { Name = nameof(PAYERS_street_address_1_) + "#", Value = PAYERS_street_address_1_ });
            data.Add(new FieldDataString { Name = nameof(PAYERS_street_address_2_) + "#", Value = PAYERS_street_address_2_ });
            data.Add(new FieldDataString { Name = nameof(PAYERS_city_) + "#", Value = PAYERS_city_ });
            data.Add(new FieldDataString { Name = nameof(PAYERS_state_) + "#", Value = PAYERS_state_ });
            data.Add(new FieldDataString { Name = nameof(PAYERS_country_) + "#", Value = PAYERS_country_ });
            data.Add(new FieldDataString { Name = nameof(PAYERS_postal_code_) + "#", Value = PAYERS_postal_code_ });
            data.Add(new FieldDataString { Name = nameof(PAYERS_telephone_no_) + "#", Value = PAYERS_telephone_no_ });
            data.Add(new FieldDataString { Name = nameof(Payer_email_) + "#", Value = Payer_email_ });

            data.Add(new FieldDataString { Name = nameof(RECIPIENTS_TIN_) + "#", Value = RECIPIENTS_TIN_ });
            data.Add(new FieldDataString { Name = nameof(RECIPIENTS_name_1_) + "#", Value = RECIPIENTS_name_1_ });
            data.Add(new FieldDataString { Name = nameof(RECIPIENTS_name_2_) + "#", Value = RECIPIENTS_name_2_ });
            data.Add(new FieldDataString { Name = nameof(RECIPIENTS_street_address_1_) + "#", Value = RECIPIENTS_street_address_1_ });
            data.Add(new FieldDataString { Name = nameof(RECIPIENTS_street_address_2_) + "#", Value = RECIPIENTS_street_address_2_ });
            data.Add(new FieldDataString { Name = nameof(RECIPIENTS_city_) + "#", Value = RECIPIENTS_city_ });
            data.Add(new FieldDataString { Name = nameof(RECIPIENTS_state_) + "#", Value = RECIPIENTS_state_ });
            data.Add(new FieldDataString { Name = nameof(RECIPIENTS_country_) + "#", Value = RECIPIENTS_country_ });
            data.Add(new FieldDataString { Name = nameof(RECIPIENTS_postal_code_) + "#", Value = RECIPIENTS_postal_code_ });
            data.Add(new FieldDataString { Name = nameof(Recipient_email_) + "#", Value = Recipient_email_ });
            data.Add(new FieldDataString { Name = nameof(Recipient_phone_) + "#", Value = Recipient_phone_ });

            data.Add(new FieldDataDecimal { Name = nameof(Total_ordinary_dividends_) + "#", Value = this.Total_ordinary_dividends_ });
            data.Add(new FieldDataDecimal { Name = nameof(Qualified_dividends_) + "#", Value = this.Qualified_dividends_ });
            data.Add(new FieldDataDecimal { Name = nameof(capital_gain_distr_) + "#", Value = this.capital_gain_distr_ });
            data.Add(new FieldDataDecimal { Name = nameof(Urecap_Sec_1250_) + "#", Value = this.Urecap_Sec_1250_ });
            data.Add(new FieldDataDecimal { Name = nameof(Section_1202_gain_) + "#", Value = this.Section_1202_gain_ });
            data.Add(new FieldDataDecimal { Name = nameof(Collectibles_gain_) + "#", Value = this.Collectibles_gain_ });
            data.Add(new FieldDataDecimal { Name = nameof(Nondividend_distributions_) + "#", Value = this.Nondividend_distributions_ });
            data.Add(new FieldDataDecimal { Name = nameof(Federal_tax_withheld_) + "#", Value = this.Federal_tax_withheld_ });
            data.Add(new FieldDataDecimal { Name = nameof(Section_199A_dividends_) + "#", Value = this.Section_199A_dividends_ });
            data.Add(new FieldDataDecimal { Name = nameof(Investment_expenses_) + "#", Value = this.Investment_expenses_ });
            data.Add(new FieldDataDecimal { Name = nameof(Foreign_tax_paid_) + "#", Value = this.Foreign_tax_paid_ });
            // Box 8 is the one string entry among the decimal amounts, so it uses FieldDataString.
            data.Add(new FieldDataString { Name = nameof(Foreign_country_USPossession_) + "#", Value = this.Foreign_country_USPossession_ });
            data.Add(new FieldDataDecimal { Name = nameof(Cash_liquidation_distributions_) + "#", Value = this.Cash_liquidation_distributions_ });
            data.Add(new FieldDataDecimal { Name = nameof(Noncash_liquidation_distributions_) + "#", Value = this.Noncash_liquidation_distributions_ });
            data.Add(new FieldDataDecimal { Name = nameof(Exempt_Interest_dividends_) + "#", Value = this.Exempt_Interest_dividends_ });
            data.Add(new FieldDataDecimal { Name = nameof(bond_Interest_dividends_) + "#", Value = this.bond_Interest_dividends_ });
            data.Add(new FieldDataString { Name = nameof(StatePayers_state_a1_) + "#", Value = this.StatePayers_state_a1_ });
            data.Add(new FieldDataString { Name = nameof(StatePayers_state_no_A_) + "#", Value = this.StatePayers_state_no_A_ });
            data.Add(new FieldDataDecimal { Name = nameof(State_tax_withheld_A_) + "#", Value = this.State_tax_withheld_A_ });
            data.Add(new FieldDataString { Name = nameof(StatePayers_state_b1_) + "#", Value = this.StatePayers_state_b1_ });
            data.Add(new FieldDataString { Name = nameof(StatePayers_state_no_B_) + "#", Value = this.StatePayers_state_no_B_ });
            data.Add(new FieldDataDecimal { Name = nameof(State_tax_withheld_B_) + "#", Value = this.State_tax_withheld_B_ });
            data.Add(new FieldDataString { Name = nameof(Account_number_) + "#", Value = this.Account_number_ });
            data.Add(new FieldDataBool { Name = nameof(FATCA_filiing_requirement_) + "#", Value = this.FATCA_filiing_requirement_ });
            // A literal is used instead of nameof, because nameof would give "_2nd_TIN_not_" with
            // its leading underscore.
            data.Add(new FieldDataBool { Name = "2nd_TIN_not_#", Value = this._2nd_TIN_not_ });
            data.Add(new FieldDataBool { Name = nameof(CORRECTED_) + "#", Value = this.CORRECTED_ });
            data.Add(new FieldDataBool { Name = nameof(VOID_) + "#", Value = this.VOID_ });

            // Derived lines are computed at this call from the current city, state, postal code
            // and country values.
            data.Add(new FieldDataString { Name = nameof(RECIPIENTS_city_state_country_zip_) + "#", Value = this.RECIPIENTS_city_state_country_zip_ });
            data.Add(new FieldDataString { Name = nameof(PAYERS_city_state_country_zip_) + "#", Value = this.PAYERS_city_state_country_zip_ });
            return data;
        }

        /*
         * Just a helper for move scrambling fields for PDF output
         */
        string StripLeadingUnderscore(string value)
        {
            // the minimum length to contain a leading underscore and a first digit character
            if (value.Length < 2)
            {
                return value;
            }

            // strip leading underscore if the first char is an underscore and the
            //  second char is a digit (e.g. "_1234567890" becomes "1234567890")
            if (value[0] == '_' && Char.IsDigit(value[1]))
            {
                // Only the first character is removed: "_2nd_TIN_not_" becomes "2nd_TIN_not_",
                // while "__1" stays unchanged because its second character is not a digit.
                return value.Substring(1);
            }

            return value;
        }


        /// <summary>
        /// A static, zero-length array shared by all instances.
        /// </summary>
        private static readonly string[] StateFiling = new string[0];


        /// <summary>
        /// Returns a new list on every call, so a caller can change it without touching the shared
        /// array; as the array is empty, the list is always empty.
        /// </summary>
        public List<string> StateFilingList()
        {
            return new List<string>(StateFiling);
        }
    }
}
