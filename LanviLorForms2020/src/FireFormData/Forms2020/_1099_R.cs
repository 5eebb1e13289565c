/*
 * Holds one record for the form type "1099-R", year 2020: payer, recipient, box amounts, state and
 * local lines. It also checks the record and exports it. String properties cut each value to a
 * fixed length on both set and get, and upper-case state and country, so every path in stores the
 * same text. The explicit IFireFormPayer and IFireFormRecipient members go through those same
 * properties. Validate clears the shared _formErrors list, adds required-field results and then
 * the box rules from FormValidation, and folds the failures into one brace-wrapped string of
 * "field":"messages" pairs plus flags. ToFieldData separately flattens the current values into
 * FieldData entries named with a trailing "#".
 */
using System;
using System.Collections.Generic;
using System.Linq;
using FireFormCode;
using FireFormInterfaces;
using FireFormInterfaces.Forms2020;
using LanviLor;
using FireFormValidations;

namespace FireFormData.Forms2020
{
    /// <summary>
    /// The attributes tie the class to the year 2020, to the type name "1099-R" and to
    /// _1099_R_DatabaseOperations as its data-operation class.
    /// </summary>
    [DataObject]
    [FormYear(2020)]
    [FormType("1099-R")]
    [DataOperationClass(typeof(_1099_R_DatabaseOperations))]
    public class _1099_R : I_1099_R, IId, IFormValidation, IFireFormPayer, IFireFormRecipient
    {
        /// <summary>
        /// Results for the current Validate run: Validate, ValidateTrue and ValidateFalse add to
        /// it, and the grouping step in Validate reads it. It is cleared at the start of each run,
        /// so results never carry over between runs.
        /// </summary>
        private List<ValidatorResult> _formErrors = new List<ValidatorResult>();
        /// <summary>
        /// Static and with no entries, so StateFilingList hands back an empty list.
        /// </summary>
        private static readonly string[] StateFiling = new string[] { };
        /// <summary>
        /// Names of fields whose failures mark the payer block invalid. Validate adds to this set
        /// on each run and never clears it; re-adding a name to a HashSet does nothing, so repeated
        /// runs leave the set the same.
        /// </summary>
        private HashSet<string> _payerFields = new HashSet<string>();
        /// <summary>
        /// Recipient counterpart of the payer set: it is filled the same way in Validate and drives
        /// the isRecipientValid flag.
        /// </summary>
        private HashSet<string> _recipientFields = new HashSet<string>();

        public List<string> StateFilingList()
        {
            // Copies the array into a new list, so a caller that edits the result cannot change
            // the shared static array.
            return new List<string>(StateFiling);
        }


        //Property Data
        public long Id { get; set; }

        private string _PAYERS_TIN_;
        /// <summary>
        /// Every string property with a backing field follows this shape: the setter stores
        /// value?.Truncate(n) and the getter applies the same limit again. A null stays null
        /// because ?. skips the call, and text written through any path reads back within the same
        /// limit, here 11.
        /// </summary>
        public string PAYERS_TIN_
        {
            get
            {
                return _PAYERS_TIN_?.Truncate(11);
            }
            set
            {
                _PAYERS_TIN_ = value?.Truncate(11);
            }
        }

        private string _PAYERS_name_1_;
        public string PAYERS_name_1_
        {
            get
            {
                return _PAYERS_name_1_?.Truncate(250);
            }
            set
            {
                _PAYERS_name_1_ = value?.Truncate(250);
            }
        }

        private string _PAYERS_street_address_1_;
        public string PAYERS_street_address_1_
        {
            get
            {
                return _PAYERS_street_address_1_?.Truncate(250);
            }
            set
            {
                _PAYERS_street_address_1_ = value?.Truncate(250);
            }
        }

        private string _PAYERS_street_address_2_;
        public string PAYERS_street_address_2_
        {
            get
            {
                return _PAYERS_street_address_2_?.Truncate(250);
            }
            set
            {
                _PAYERS_street_address_2_ = value?.Truncate(250);
            }
        }

        private string _PAYERS_city_;
        public string PAYERS_city_
        {
            get
            {
                return _PAYERS_city_?.Truncate(60);
            }
            set
            {
                _PAYERS_city_ = value?.Truncate(60);
            }
        }

        private string _PAYERS_state_;
        public string PAYERS_state_
        {
            get
            {
                // The ?. short-circuits the whole chain, so ToUpper runs only on non-null text.
                // Upper-casing happens after the cut of 25, and it uses the current culture;
                // country and the recipient state and country follow the same pattern.
                return _PAYERS_state_?.Truncate(25).ToUpper();
            }
            set
            {
                _PAYERS_state_ = value?.Truncate(25).ToUpper();
            }
        }

        private string _PAYERS_country_;
        public string PAYERS_country_
        {
            get
            {
                return _PAYERS_country_?.Truncate(100).ToUpper();
            }
            set
            {
                _PAYERS_country_ = value?.Truncate(100).ToUpper();
            }
        }

        private string _PAYERS_postal_code_;
        public string PAYERS_postal_code_
        {
            get
            {
                return _PAYERS_postal_code_?.Truncate(15);
            }
            set
            {
                _PAYERS_postal_code_ = value?.Truncate(15);
            }
        }

        private string _PAYERS_telephone_no_;
        public string PAYERS_telephone_no_
        {
            get
            {
                return _PAYERS_telephone_no_?.Truncate(25);
            }
            set
            {
                _PAYERS_telephone_no_ = value?.Truncate(25);
            }
        }

        private string _Payers_email_;
        public string Payers_email_
        {
            get
            {
                return _Payers_email_?.Truncate(250);
            }
            set
            {
                _Payers_email_ = value?.Truncate(250);
            }
        }

        /// <summary>
        /// The only recipient field that Validate checks directly; the other recipient strings are
        /// limited only by their Truncate lengths.
        /// </summary>
        private string _RECIPIENTS_TIN_;
        public string RECIPIENTS_TIN_
        {
            get
            {
                return _RECIPIENTS_TIN_?.Truncate(11);
            }
            set
            {
                _RECIPIENTS_TIN_ = value?.Truncate(11);
            }
        }

        private string _RECIPIENTS_first_name_;
        public string RECIPIENTS_first_name_
        {
            get
            {
                return _RECIPIENTS_first_name_?.Truncate(250);
            }
            set
            {
                _RECIPIENTS_first_name_ = value?.Truncate(250);
            }
        }

        private string _RECIPIENTS_last_name_;
        public string RECIPIENTS_last_name_
        {
            get
            {
                return _RECIPIENTS_last_name_?.Truncate(250);
            }
            set
            {
                _RECIPIENTS_last_name_ = value?.Truncate(250);
            }
        }

        private string _RECIPIENTS_street_address_1_;
        public string RECIPIENTS_street_address_1_
        {
            get
            {
                return _RECIPIENTS_street_address_1_?.Truncate(250);
            }
            set
            {
                _RECIPIENTS_street_address_1_ = value?.Truncate(250);
            }
        }

        private string _RECIPIENTS_street_address_2_;
        public string RECIPIENTS_street_address_2_
        {
            get
            {
                return _RECIPIENTS_street_address_2_?.Truncate(250);
            }
            set
            {
                _RECIPIENTS_street_address_2_ = value?.Truncate(250);
            }
        }

        private string _RECIPIENTS_city_;
        public string RECIPIENTS_city_
        {
            get
            {
                return _RECIPIENTS_city_?.Truncate(60);
            }
            set
            {
                _RECIPIENTS_city_ = value?.Truncate(60);
            }
        }

        private string _RECIPIENTS_state_;
        public string RECIPIENTS_state_
        {
            get
            {
                return _RECIPIENTS_state_?.Truncate(25).ToUpper();
            }
            set
            {
                _RECIPIENTS_state_ = value?.Truncate(25).ToUpper();
            }
        }

        private string _RECIPIENTS_country_;
        public string RECIPIENTS_country_
        {
            get
            {
                return _RECIPIENTS_country_?.Truncate(100).ToUpper();
            }
            set
            {
                _RECIPIENTS_country_ = value?.Truncate(100).ToUpper();
            }
        }

        private string _RECIPIENTS_ZIP_;
        public string RECIPIENTS_ZIP_
        {
            get
            {
                return _RECIPIENTS_ZIP_?.Truncate(15);
            }
            set
            {
                _RECIPIENTS_ZIP_ = value?.Truncate(15);
            }
        }

        private string _Recipient_email_;
        public string Recipient_email_
        {
            get
            {
                return _Recipient_email_?.Truncate(250);
            }
            set
            {
                _Recipient_email_ = value?.Truncate(250);
            }
        }

        private string _Recipient_phone_;
        public string Recipient_phone_
        {
            get
            {
                return _Recipient_phone_?.Truncate(25);
            }
            set
            {
                _Recipient_phone_ = value?.Truncate(25);
            }
        }

        /// <summary>
        /// Box amounts are nullable, so a blank box and 0 stay distinct. FormValidation tests them
        /// with IsEmpty and IsZero separately, and the Box 1 rule accepts 0 but not a blank.
        /// </summary>
        public decimal? Gross_distribution_ { get; set; }

        public decimal? Taxable_amount_ { get; set; }

        /// <summary>
        /// FormValidation treats this as the alternative to a Box 2a amount. Together with
        /// IRA_SEP_Simple_, it also decides whether Box 2a may be positive.
        /// </summary>
        public bool? Taxable_amount_notDetermined_ { get; set; }

        public bool? Total_distribution_ { get; set; }

        public decimal? Capital_gain_ { get; set; }

        public decimal? Federal_income_ { get; set; }

        public decimal? Employee_contributions_ { get; set; }

        public decimal? Net_unrealized_appreciation_ { get; set; }

        private string _Distribution_codes1_;
        public string Distribution_codes1_
        {
            get
            {
                return _Distribution_codes1_?.Truncate(2);
            }
            set
            {
                _Distribution_codes1_ = value?.Truncate(2);
            }
        }

        public bool? IRA_SEP_Simple_ { get; set; }

        public decimal? Other_ { get; set; }

        /// <summary>
        /// No rule in FormValidation reads either percentage, Total_distribution_ or Date_of_PMT_;
        /// they are only exported by ToFieldData.
        /// </summary>
        public int? Other_percentage_ { get; set; }

        public int? Percentage_of_distribution_ { get; set; }

        public decimal? Total_employee_contributions_ { get; set; }

        public decimal? Amt_allocable_IRR_ { get; set; }

        /// <summary>
        /// C# identifiers cannot start with a digit, hence the leading underscore. ToFieldData
        /// writes this field's key without it, and FormValidation pairs the field with Box 5.
        /// </summary>
        public int? _1styear_desig_RothContrib_ { get; set; }

        /// <summary>
        /// When this is true, FormValidation requires Account_number_ and reports the failure on
        /// both fields.
        /// </summary>
        public bool? FATCA_filiing_requirement_ { get; set; }

        public DateTime? Date_of_PMT_ { get; set; }

        public decimal? State_tax_withheld_a_ { get; set; }

        /// <summary>
        /// State_ID_a_, State_No_a_ and State_distribution_a_ are all required by the Box 14 rule
        /// once State_tax_withheld_a_ has a value; the b set follows the same rule.
        /// </summary>
        private string _State_ID_a_;
        public string State_ID_a_
        {
            get
            {
                return _State_ID_a_?.Truncate(2);
            }
            set
            {
                _State_ID_a_ = value?.Truncate(2);
            }
        }

        private string _State_No_a_;
        public string State_No_a_
        {
            get
            {
                return _State_No_a_?.Truncate(20);
            }
            set
            {
                _State_No_a_ = value?.Truncate(20);
            }
        }

        public decimal? State_distribution_a_ { get; set; }

        public decimal? State_tax_withheld_b_ { get; set; }

        private string _State_ID_b_;
        public string State_ID_b_
        {
            get
            {
                return _State_ID_b_?.Truncate(2);
            }
            set
            {
                _State_ID_b_ = value?.Truncate(2);
            }
        }

        private string _State_No_b_;
        public string State_No_b_
        {
            get
            {
                return _State_No_b_?.Truncate(20);
            }
            set
            {
                _State_No_b_ = value?.Truncate(20);
            }
        }

        public decimal? State_distribution_b_ { get; set; }

        public decimal? Local_tax_withheld_a_ { get; set; }

        private string _name_of_locality_a_;
        public string name_of_locality_a_
        {
            get
            {
                return _name_of_locality_a_?.Truncate(20);
            }
            set
            {
                _name_of_locality_a_ = value?.Truncate(20);
            }
        }

        public decimal? local_distribution_a_ { get; set; }

        public decimal? Local_tax_withheld_b_ { get; set; }

        private string _name_of_locality_b_;
        public string name_of_locality_b_
        {
            get
            {
                return _name_of_locality_b_?.Truncate(20);
            }
            set
            {
                _name_of_locality_b_ = value?.Truncate(20);
            }
        }

        public decimal? local_distribution_b_ { get; set; }

        private string _Account_number_;
        public string Account_number_
        {
            get
            {
                return _Account_number_?.Truncate(20);
            }
            set
            {
                _Account_number_ = value?.Truncate(20);
            }
        }

        /// <summary>
        /// Built on every read and never stored. The object initializer sets all four parts before
        /// Format runs, so the order of the assignments, which differs in the recipient version,
        /// has no effect.
        /// </summary>
        public string PAYERS_city_state_country_zip_ => new CityStateZipCountryFormatter()
        {
            City = this.PAYERS_city_,
            State = this.PAYERS_state_,
            Zip = this.PAYERS_postal_code_,
            Country = this.PAYERS_country_
        }.Format();

        public string RECIPIENTS_city_state_country_zip_ => new CityStateZipCountryFormatter()
        {
            Country = this.RECIPIENTS_country_,
            Zip = this.RECIPIENTS_ZIP_,
            State = this.RECIPIENTS_state_,
            City = this.RECIPIENTS_city_
        }.Format();

        public bool? CORRECTED_ { get; set; }

        public bool? VOID_ { get; set; }

        #region IFireFormPayer implementation

        /// <summary>
        /// Explicit interface members forward to the public properties, so values set through
        /// IFireFormPayer still pass through the same truncation and upper-casing.
        /// </summary>
        string IFireFormPayer.TinNumber
        {
            get => PAYERS_TIN_;
            set => PAYERS_TIN_ = value;
        }

        string IFireFormPayer.Name
        {
            get => PAYERS_name_1_;
            set => PAYERS_name_1_ = value;
        }

        string IFireFormPayer.StreetAddress
        {
            get => PAYERS_street_address_1_;
            set => PAYERS_street_address_1_ = value;
        }

        string IFireFormPayer.StreetAddress2
        {
            get => PAYERS_street_address_2_;
            set => PAYERS_street_address_2_ = value;
        }

        string IFireFormPayer.City
        {
            get => PAYERS_city_;
            set => PAYERS_city_ = value;
        }

        string IFireFormPayer.State
        {
            get => PAYERS_state_;
            set => PAYERS_state_ = value;
        }

        string IFireFormPayer.Country
        {
            get => PAYERS_country_;
            set => PAYERS_country_ = value;
        }

        string IFireFormPayer.PostalCode
        {
            get => PAYERS_postal_code_;
            set => PAYERS_postal_code_ = value;
        }

        string IFireFormPayer.PhoneNumber
        {
            get => PAYERS_telephone_no_;
            set => PAYERS_telephone_no_ = value;
        }

        string IFireFormPayer.Email
        {
            get => Payers_email_;
            set => Payers_email_ = value;
        }

        #endregion

        #region IFireFormRecipient implementation

        /// <summary>
        /// These forward in the same way; PostalCode maps to RECIPIENTS_ZIP_ and PhoneNumber to
        /// Recipient_phone_.
        /// </summary>
        string IFireFormRecipient.TinNumber
        {
            get => RECIPIENTS_TIN_;
            set => RECIPIENTS_TIN_ = value;
        }

        string IFireFormRecipient.FirstName
        {
            get => RECIPIENTS_first_name_;
            set => RECIPIENTS_first_name_ = value;
        }

        string IFireFormRecipient.LastName
        {
            get => RECIPIENTS_last_name_;
            set => RECIPIENTS_last_name_ = value;
        }

        string IFireFormRecipient.StreetAddress1
        {
            get => RECIPIENTS_street_address_1_;
            set => RECIPIENTS_street_address_1_ = value;
        }

        string IFireFormRecipient.StreetAddress2
        {
            get => RECIPIENTS_street_address_2_;
            set => RECIPIENTS_street_address_2_ = value;
        }

        string IFireFormRecipient.City
        {
            get => RECIPIENTS_city_;
            set => RECIPIENTS_city_ = value;
        }

        string IFireFormRecipient.State
        {
            get => RECIPIENTS_state_;
            set => RECIPIENTS_state_ = value;
        }

        string IFireFormRecipient.Country
        {
            get => RECIPIENTS_country_;
            set => RECIPIENTS_country_ = value;
        }

        string IFireFormRecipient.PostalCode
        {
            get => RECIPIENTS_ZIP_;
            set => RECIPIENTS_ZIP_ = value;
        }

        string IFireFormRecipient.Email
        {
            get => Recipient_email_;
            set => Recipient_email_ = value;
        }

        string IFireFormRecipient.PhoneNumber
        {
            get => Recipient_phone_;
            set => Recipient_phone_ = value;
        }

        string IFireFormRecipient.MiddleName
        {
            get => ""; // This recipient doesn't have a middle name field, but the interface requires one.
            // The assigned value is discarded, so anything written through this member reads back
            // as the empty string above; Suffix behaves the same way.
            set
            {
            }
        }

        string IFireFormRecipient.Suffix
        {
            get => ""; // This recipient doesn't have a suffix field, but the interface requires one.
            set
            {
            }
        }
        #endregion

        /// <summary>
        /// Rebuilds the error list from scratch and returns Id, an overall flag and a brace-wrapped
        /// text of quoted pairs. Example: when the FATCA rule is the only one that fails, the text
        /// is { "FATCA_filiing_requirement_":"Account Number is required…",
        /// "Account_number_":"Account Number is required…", "form":"Account Number is required…" }.
        /// Neither field is in the payer or recipient sets, so no block flags appear, and the
        /// overall flag is false.
        /// </summary>
        public ValidationResult Validate()
        {
            // This must run first; otherwise failures from an earlier call would still be reported
            // after the data was corrected.
            _formErrors.Clear();

            // Each Validators result is added as returned, passing or not. Only entries whose
            // IsValid is false are reported by the grouping step below.
            _formErrors.Add(Validators.IsRequired(this.PAYERS_TIN_, nameof(this.PAYERS_TIN_)));
            // Registering the name is what lets a failure on this field set isPayerValid to false.
            // A failing field that is not registered is still reported, just without the block
            // flag.
            _payerFields.Add(nameof(PAYERS_TIN_));
            _formErrors.Add(Validators.IsRequired(PAYERS_name_1_, nameof(PAYERS_name_1_)));
            _formErrors.Add(Validators.Payer_Name(PAYERS_name_1_, nameof(PAYERS_name_1_)));

            _payerFields.Add(nameof(PAYERS_name_1_));

            // Address, city, country, postal code, phone and email get no check here. They are
            // registered, so failures reported under these names would count toward isPayerValid.
            _payerFields.Add(nameof(PAYERS_street_address_1_));
            _payerFields.Add(nameof(PAYERS_street_address_2_));
            _payerFields.Add(nameof(PAYERS_city_));

            _formErrors.Add(Validators.IsRequired(PAYERS_state_, nameof(PAYERS_state_)));
            _formErrors.Add(Validators.Payer_States(PAYERS_state_, nameof(PAYERS_state_)));
            _payerFields.Add(nameof(PAYERS_state_));
            _payerFields.Add(nameof(PAYERS_country_));
            _payerFields.Add(nameof(PAYERS_postal_code_));
            _payerFields.Add(nameof(PAYERS_telephone_no_));
            _payerFields.Add(nameof(Payers_email_));

            // On the recipient side, only the TIN is checked; the remaining names are registered
            // for the isRecipientValid flag.
            _formErrors.Add(Validators.IsRequired(RECIPIENTS_TIN_, nameof(RECIPIENTS_TIN_)));
            _recipientFields.Add(nameof(RECIPIENTS_TIN_));
            _recipientFields.Add(nameof(RECIPIENTS_first_name_));
            _recipientFields.Add(nameof(RECIPIENTS_last_name_));
            _recipientFields.Add(nameof(RECIPIENTS_street_address_1_));
            _recipientFields.Add(nameof(RECIPIENTS_street_address_2_));
            _recipientFields.Add(nameof(RECIPIENTS_city_));
            _recipientFields.Add(nameof(RECIPIENTS_state_));
            _recipientFields.Add(nameof(RECIPIENTS_country_));
            _recipientFields.Add(nameof(RECIPIENTS_ZIP_));
            _recipientFields.Add(nameof(Recipient_email_));
            _recipientFields.Add(nameof(Recipient_phone_));

            // Runs after the required checks, so its results follow them in _formErrors, and its
            // fields come later in the output text. It writes to the same list through
            // ValidateTrue.
            FormValidation();


            bool isValid = true;
            bool isPayerValid = true;
            bool isRecipientValid = true;
            var errorMessages = new List<string>();
            var allFormErrors = new HashSet<string>();

            // Groups failures by field name, in the order of each field's first failure, since
            // LINQ GroupBy keeps that order. A field failed by several rules forms one group; for
            // example, Box 1 can fail both format patterns.
            var groupedErrors = this._formErrors.Where(q => !q.IsValid).GroupBy(q => q.Field, (key, g) => new { field = key, validators = g.ToList() });
            foreach (var errorGroup in groupedErrors)
            {
                // Any failing group clears the overall flag. The payer and recipient flags below
                // change only for registered names, so box-rule failures leave both of them true.
                isValid = false;

                var fieldErrors = new List<string>();
                foreach (var fieldError in errorGroup.validators)
                {
                    // Keeps the same text from being listed twice for one field.
                    if (!fieldErrors.Contains(fieldError.Message))
                    {
                        fieldErrors.Add(fieldError.Message);
                    }

                    // A HashSet, so a text reported on several fields appears once in the "form"
                    // entry. For example, the Box 14 rule reports on State_ID_a_, State_No_a_,
                    // State_distribution_a_ and State_tax_withheld_a_.
                    allFormErrors.Add(fieldError.Message);
                }

                // Per-field messages are joined with "|". An amount whose text is 1.234 fails both
                // format patterns and gives "You can only enter up to 12 numeric characters in Box
                // 1.|Please enter a valid amount in Box 1.".
                var combinedFieldError = string.Join("|", fieldErrors);
                if (this._payerFields.Contains(errorGroup.field))
                {
                    isPayerValid = false;
                }

                if (this._recipientFields.Contains(errorGroup.field))
                {
                    isRecipientValid = false;
                }

                // Each entry takes the form "fieldName":"message1|message2".
                errorMessages.Add($"\"{errorGroup.field}\":\"{combinedFieldError}\"");
            }

            // Flag entries come after all field entries and are added only when false; a missing
            // key means that block had no failure.
            if (!isPayerValid)
            {
                errorMessages.Add($"\"{nameof(isPayerValid)}\":\"false\"");
            }
            if (!isRecipientValid)
            {
                errorMessages.Add($"\"{nameof(isRecipientValid)}\":\"false\"");
            }

            // Empty when nothing failed, in which case the "form" entry is left out.
            var formErrors = string.Join("|", allFormErrors);
            if (formErrors.Length > 0)
            {
                errorMessages.Add($"\"form\":\"{formErrors}\"");
            }
            // Doubled braces are literal, so the text starts with "{ " and ends with " }". With no
            // failures it is "{  }", with two spaces.
            var errorMessageReturnString = $"{{ {string.Join(", ", errorMessages)} }}";

            // isValid is false exactly when at least one result failed. Id is passed through so
            // the caller can match the result to the record.
            ValidationResult result = new ValidationResult(Id, isValid, errorMessageReturnString);
            return result;
        }

        /// <summary>
        /// Holds the box rules in three groups: a 12-digit check for every decimal box property, a
        /// second shape check for the same properties, and cross-field rules. Each ValidateTrue
        /// call states the condition that counts as an error. When that condition is true, a
        /// failure is added for every field name listed after the message.
        /// </summary>
        private void FormValidation()
        {
            // The pattern allows one to ten digits, optionally followed by a point and one or two
            // digits, so at most 12 digits. Example: 1234567890.12 passes, while 12345678901, with
            // eleven whole digits, fails. The !IsEmpty guard keeps a blank box from being flagged
            // here.
            ValidateTrue(!Gross_distribution_.IsEmpty() && !Gross_distribution_.IsMatch(@"^([0-9]{1,10}[.][0-9]{1,2}|[0-9]{1,10}|^$)$"), "You can only enter up to 12 numeric characters in Box 1.", nameof(Gross_distribution_));
            ValidateTrue(!Taxable_amount_.IsEmpty() && !Taxable_amount_.IsMatch(@"^([0-9]{1,10}[.][0-9]{1,2}|[0-9]{1,10}|^$)$"), "You can only enter up to 12 numeric characters in Box 2a.", nameof(Taxable_amount_));
            ValidateTrue(!Capital_gain_.IsEmpty() && !Capital_gain_.IsMatch(@"^([0-9]{1,10}[.][0-9]{1,2}|[0-9]{1,10}|^$)$"), "You can only enter up to 12 numeric characters in Box 3.", nameof(Capital_gain_));
            ValidateTrue(!Federal_income_.IsEmpty() && !Federal_income_.IsMatch(@"^([0-9]{1,10}[.][0-9]{1,2}|[0-9]{1,10}|^$)$"), "You can only enter up to 12 numeric characters in Box 4.", nameof(Federal_income_));
            ValidateTrue(!Employee_contributions_.IsEmpty() && !Employee_contributions_.IsMatch(@"^([0-9]{1,10}[.][0-9]{1,2}|[0-9]{1,10}|^$)$"), "You can only enter up to 12 numeric characters in Box 5.", nameof(Employee_contributions_));
            ValidateTrue(!Net_unrealized_appreciation_.IsEmpty() && !Net_unrealized_appreciation_.IsMatch(@"^([0-9]{1,10}[.][0-9]{1,2}|[0-9]{1,10}|^$)$"), "You can only enter up to 12 numeric characters in Box 6.", nameof(Net_unrealized_appreciation_));
            ValidateTrue(!Other_.IsEmpty() && !Other_.IsMatch(@"^([0-9]{1,10}[.][0-9]{1,2}|[0-9]{1,10}|^$)$"), "You can only enter up to 12 numeric characters in Box 8.", nameof(Other_));
            ValidateTrue(!Total_employee_contributions_.IsEmpty() && !Total_employee_contributions_.IsMatch(@"^([0-9]{1,10}[.][0-9]{1,2}|[0-9]{1,10}|^$)$"), "You can only enter up to 12 numeric characters in Box 9b.", nameof(Total_employee_contributions_));
            ValidateTrue(!Amt_allocable_IRR_.IsEmpty() && !Amt_allocable_IRR_.IsMatch(@"^([0-9]{1,10}[.][0-9]{1,2}|[0-9]{1,10}|^$)$"), "You can only enter up to 12 numeric characters in Box 10.", nameof(Amt_allocable_IRR_));
            ValidateTrue(!State_tax_withheld_a_.IsEmpty() && !State_tax_withheld_a_.IsMatch(@"^([0-9]{1,10}[.][0-9]{1,2}|[0-9]{1,10}|^$)$"), "You can only enter up to 12 numeric characters in Box 14.", nameof(State_tax_withheld_a_));
            ValidateTrue(!State_distribution_a_.IsEmpty() && !State_distribution_a_.IsMatch(@"^([0-9]{1,10}[.][0-9]{1,2}|[0-9]{1,10}|^$)$"), "You can only enter up to 12 numeric characters in Box 16.", nameof(State_distribution_a_));
            ValidateTrue(!Local_tax_withheld_a_.IsEmpty() && !Local_tax_withheld_a_.IsMatch(@"^([0-9]{1,10}[.][0-9]{1,2}|[0-9]{1,10}|^$)$"), "You can only enter up to 12 numeric characters in Box 17.", nameof(Local_tax_withheld_a_));
            ValidateTrue(!local_distribution_a_.IsEmpty() && !local_distribution_a_.IsMatch(@"^([0-9]{1,10}[.][0-9]{1,2}|[0-9]{1,10}|^$)$"), "You can only enter up to 12 numeric characters in Box 19.", nameof(local_distribution_a_));
            // The b lines reuse the a lines' box numbers in their messages, so a and b errors read
            // the same and collapse into one text in the "form" entry.
            ValidateTrue(!State_tax_withheld_b_.IsEmpty() && !State_tax_withheld_b_.IsMatch(@"^([0-9]{1,10}[.][0-9]{1,2}|[0-9]{1,10}|^$)$"), "You can only enter up to 12 numeric characters in Box 14.", nameof(State_tax_withheld_b_));
            ValidateTrue(!State_distribution_b_.IsEmpty() && !State_distribution_b_.IsMatch(@"^([0-9]{1,10}[.][0-9]{1,2}|[0-9]{1,10}|^$)$"), "You can only enter up to 12 numeric characters in Box 16.", nameof(State_distribution_b_));
            ValidateTrue(!Local_tax_withheld_b_.IsEmpty() && !Local_tax_withheld_b_.IsMatch(@"^([0-9]{1,10}[.][0-9]{1,2}|[0-9]{1,10}|^$)$"), "You can only enter up to 12 numeric characters in Box 17.", nameof(Local_tax_withheld_b_));
            ValidateTrue(!local_distribution_b_.IsEmpty() && !local_distribution_b_.IsMatch(@"^([0-9]{1,10}[.][0-9]{1,2}|[0-9]{1,10}|^$)$"), "You can only enter up to 12 numeric characters in Box 19.", nameof(local_distribution_b_));
            // Any number of digits, then optionally a point and one or two digits, with no sign
            // allowed. 12345678901 passes this pattern but fails the 12-digit one, and text with a
            // leading minus matches neither pattern.
            ValidateTrue(!Gross_distribution_.IsEmpty() && !Gross_distribution_.IsMatch(@"^\d+(\.?\d{1,2})?$"), "Please enter a valid amount in Box 1.", nameof(Gross_distribution_));
            ValidateTrue(!Taxable_amount_.IsEmpty() && !Taxable_amount_.IsMatch(@"^\d+(\.?\d{1,2})?$"), "Please enter a valid amount in Box 2a.", nameof(Taxable_amount_));
            ValidateTrue(!Capital_gain_.IsEmpty() && !Capital_gain_.IsMatch(@"^\d+(\.?\d{1,2})?$"), "Please enter a valid amount in Box 3.", nameof(Capital_gain_));
            ValidateTrue(!Federal_income_.IsEmpty() && !Federal_income_.IsMatch(@"^\d+(\.?\d{1,2})?$"), "Please enter a valid amount in Box 4.", nameof(Federal_income_));
            ValidateTrue(!Employee_contributions_.IsEmpty() && !Employee_contributions_.IsMatch(@"^\d+(\.?\d{1,2})?$"), "Please enter a valid amount in Box 5.", nameof(Employee_contributions_));
            ValidateTrue(!Net_unrealized_appreciation_.IsEmpty() && !Net_unrealized_appreciation_.IsMatch(@"^\d+(\.?\d{1,2})?$"), "Please enter a valid amount in Box 6.", nameof(Net_unrealized_appreciation_));
            ValidateTrue(!Other_.IsEmpty() && !Other_.IsMatch(@"^\d+(\.?\d{1,2})?$"), "Please enter a valid amount in Box 8.", nameof(Other_));
            ValidateTrue(!Total_employee_contributions_.IsEmpty() && !Total_employee_contributions_.IsMatch(@"^\d+(\.?\d{1,2})?$"), "Please enter a valid amount in Box 9b.", nameof(Total_employee_contributions_));
            ValidateTrue(!Amt_allocable_IRR_.IsEmpty() && !Amt_allocable_IRR_.IsMatch(@"^\d+(\.?\d{1,2})?$"), "Please enter a valid amount in Box 10.", nameof(Amt_allocable_IRR_));
            ValidateTrue(!State_tax_withheld_a_.IsEmpty() && !State_tax_withheld_a_.IsMatch(@"^\d+(\.?\d{1,2})?$"), "Please enter a valid amount in Box 14.", nameof(State_tax_withheld_a_));
            ValidateTrue(!State_distribution_a_.IsEmpty() && !State_distribution_a_.IsMatch(@"^\d+(\.?\d{1,2})?$"), "Please enter a valid amount in Box 16.", nameof(State_distribution_a_));
            ValidateTrue(!Local_tax_withheld_a_.IsEmpty() && !Local_tax_withheld_a_.IsMatch(@"^\d+(\.?\d{1,2})?$"), "Please enter a valid amount in Box 17.", nameof(Local_tax_withheld_a_));
            ValidateTrue(!local_distribution_a_.IsEmpty() && !local_distribution_a_.IsMatch(@"^\d+(\.?\d{1,2})?$"), "Please enter a valid amount in Box 19.", nameof(local_distribution_a_));
            ValidateTrue(!State_tax_withheld_b_.IsEmpty() && !State_tax_withheld_b_.IsMatch(@"^\d+(\.?\d{1,2})?$"), "Please enter a valid amount in Box 14.", nameof(State_tax_withheld_b_));
            ValidateTrue(!State_distribution_b_.IsEmpty() && !State_distribution_b_.IsMatch(@"^\d+(\.?\d{1,2})?$"), "Please enter a valid amount in Box 16.", nameof(State_distribution_b_));
            ValidateTrue(!Local_tax_withheld_b_.IsEmpty() && !Local_tax_withheld_b_.IsMatch(@"^\d+(\.?\d{1,2})?$"), "Please enter a valid amount in Box 17.", nameof(Local_tax_withheld_b_));
            ValidateTrue(!local_distribution_b_.IsEmpty() && !local_distribution_b_.IsMatch(@"^\d+(\.?\d{1,2})?$"), "Please enter a valid amount in Box 19.", nameof(local_distribution_b_));

            // The failure is recorded on both the checkbox and Account_number_, so each field
            // shows the message.
            ValidateTrue(FATCA_filiing_requirement_.IsTrue() && this.Account_number_.IsEmpty(), "Account Number is required if FATCA Filing Requirement box is checked.", nameof(FATCA_filiing_requirement_), nameof(this.Account_number_));
            // Flags a blank Box 7 distribution code.
            ValidateTrue(Distribution_codes1_.IsEmpty() || Distribution_codes1_.Length > 2, "A valid distribution code is required in Box 7.", nameof(Distribution_codes1_));
            // Only a missing Box 1 is an error here; the format rules above still apply to any
            // value that is present.
            ValidateTrue(Gross_distribution_.IsEmpty(), "There must be an amount in Box 1. You may enter 0.", nameof(Gross_distribution_));
            // A zero Box 2a is exempt. Example: Box 1 of 100 and Box 2a of 150 fails on both
            // fields, while Box 2a of 0 never fails this rule.
            ValidateTrue(!Taxable_amount_.IsZero() && Taxable_amount_.IsGreaterThan(Gross_distribution_), "Amount in Box 2a must be less than or equal to amount in Box 1.", nameof(Gross_distribution_), nameof(Taxable_amount_));
            // If Box 14 (a) has a value, Box 16 must be present and nonzero, and the state number
            // and ID must be filled. Any one missing flags all four fields; for example, tax 50
            // with distribution 0 fails.
            ValidateTrue(!State_tax_withheld_a_.IsEmpty() && (State_distribution_a_.IsEmpty() || State_distribution_a_.IsZero() || State_No_a_.IsEmpty() || State_ID_a_.IsEmpty()), "You must enter values greater than zero in Boxes 15 and 16 if Box 14 is filled out.", nameof(State_ID_a_), nameof(State_No_a_), nameof(State_distribution_a_), nameof(State_tax_withheld_a_));
            ValidateTrue(!State_tax_withheld_b_.IsEmpty() && (State_distribution_b_.IsEmpty() || State_distribution_b_.IsZero() || State_No_b_.IsEmpty() || State_ID_b_.IsEmpty()), "You must enter values greater than zero in Boxes 15 and 16 if Box 14 is filled out.", nameof(State_ID_b_), nameof(State_No_b_), nameof(State_distribution_b_), nameof(State_tax_withheld_b_));

            // Needs either an amount in Box 2a or the Box 2b checkbox set; the failure appears on
            // both fields.
            ValidateTrue(Taxable_amount_.IsEmpty() && !Taxable_amount_notDetermined_.IsTrue(), "Either Box 2a or Box 2b 'Taxable amount not determined' must be completed.", nameof(Taxable_amount_), nameof(Taxable_amount_notDetermined_));
            // A year in Box 11 requires a Box 5 amount.
            ValidateTrue(_1styear_desig_RothContrib_.IsEmpty() == false && Employee_contributions_.IsEmpty(), "Box 5 must be completed if a year is entered in Box 11.", nameof(Employee_contributions_), nameof(_1styear_desig_RothContrib_));
            // With 2b checked, a positive Box 2a is allowed only when the IRA/SEP/SIMPLE box is
            // also checked. The IRA/SEP/SIMPLE rule further down then demands that Box 2a be above
            // 0.
            ValidateTrue(Taxable_amount_.IsEmpty() == false && Taxable_amount_.IsGreaterThan(0) && Taxable_amount_notDetermined_.IsTrue() && IRA_SEP_Simple_.IsTrue() == false, "When Box 2b 'Taxable amount not determined' is checked and Box 7 'IRA/SEP/SIMPLE' is not checked, then Box 2a must be zero or blank.", nameof(Taxable_amount_), nameof(Taxable_amount_notDetermined_), nameof(IRA_SEP_Simple_));
            // With Box 2a at 0 and Box 5 blank, Box 1 must be present and nonzero; all three
            // fields get the message.
            ValidateTrue(Taxable_amount_.IsZero() && Employee_contributions_.IsEmpty() && (Gross_distribution_.IsEmpty() || Gross_distribution_.IsZero()), "If Box 5 is blank, and Box 2a is zero, then Box 1 must be greater than zero.", nameof(Gross_distribution_), nameof(Taxable_amount_), nameof(Employee_contributions_));
            // A Box 3 amount requires Box 2a; the Box 3 rule further down also caps it at the Box
            // 2a amount.
            ValidateTrue(Capital_gain_.IsEmpty() == false && Taxable_amount_.IsEmpty(), "Box 2a must be completed if an amount is entered into Box 3.", nameof(Taxable_amount_), nameof(Capital_gain_));
            // Example: Box 1 of 0, Box 2a of 0 and Box 5 of 0 fails; raising Box 5 to 25 passes.
            ValidateTrue(Gross_distribution_.IsZero() && Taxable_amount_.IsZero() && Employee_contributions_.IsGreaterThan(0) == false, "If Box 1 and Box 2a are zero, then Box 5 must be greater than zero.", nameof(Gross_distribution_), nameof(Taxable_amount_), nameof(Employee_contributions_));
            // With IRA/SEP/SIMPLE checked, Box 2a must be above 0, whether or not 2b is checked.
            ValidateTrue(IRA_SEP_Simple_.IsTrue() && Taxable_amount_.IsGreaterThan(0) == false, "When Box 7 'IRA/SEP/SIMPLE' is checked, Box 2a must be greater than 0.", nameof(Taxable_amount_), nameof(IRA_SEP_Simple_));
            // Local version of the state rule: a Box 17 amount needs a nonzero Box 19 and a
            // locality name. A failure is recorded on all three fields, and the b line repeats it
            // for the second locality.
            ValidateTrue(!Local_tax_withheld_a_.IsEmpty() && (local_distribution_a_.IsEmpty() || local_distribution_a_.IsZero() || name_of_locality_a_.IsEmpty()), "You must enter values greater than zero in Boxes 18 and 19 if Box 17 is filled out.", nameof(Local_tax_withheld_a_), nameof(local_distribution_a_), nameof(name_of_locality_a_));
            ValidateTrue(!Local_tax_withheld_b_.IsEmpty() && (local_distribution_b_.IsEmpty() || local_distribution_b_.IsZero() || name_of_locality_b_.IsEmpty()), "You must enter values greater than zero in Boxes 18 and 19 if Box 17 is filled out.", nameof(Local_tax_withheld_b_), nameof(local_distribution_b_), nameof(name_of_locality_b_));

            // Example: Box 3 of 80 with Box 2a of 60 fails on both fields; equal amounts pass.
            ValidateTrue(Capital_gain_.IsGreaterThan(Taxable_amount_), "Amount in Box 3 must be less than or equal to amount in Box 2a", nameof(Capital_gain_), nameof(Taxable_amount_));
            // Box 5 above 0 with both Box 1 and Box 2a blank fails; filling either one clears this
            // rule.
            ValidateTrue(Employee_contributions_.IsGreaterThan(0) && Gross_distribution_.IsEmpty() && Taxable_amount_.IsEmpty(), "If Box 5 is greater than zero, then Box 1 and Box 2a cannot be blank.", nameof(Employee_contributions_), nameof(Taxable_amount_), nameof(Gross_distribution_));
        }

        /// <summary>
        /// Records one failed ValidatorResult per named field, all with the same message. With no
        /// field names, nothing is added even when the expression is true.
        /// </summary>
        private void ValidateTrue(bool trueExpression, string message, params string[] fields)
        {
            if (trueExpression)
            {
                foreach (var field in fields)
                {
                    this._formErrors.Add(new ValidatorResult(false, message, field));
                }
            }
        }

        /// <summary>
        /// Mirror of ValidateTrue: the failure is recorded when the expression is false.
        /// </summary>
        private void ValidateFalse(bool falseExpression, string message, params string[] fields)
        {
            if (!falseExpression)
            {
                foreach (var field in fields)
                {
                    this._formErrors.Add(new ValidatorResult(false, message, field));
                }
            }
        }
        
        /// <summary>
        /// Flattens the form properties, except Id, plus the two composed address lines into typed
        /// FieldData entries. Each entry's name is the property name with "#" appended. Values are
        /// read through the getters, so they carry the same truncation and upper-casing.
        /// </summary>
        public List<FieldData> ToFieldData()
        {
            var fields = new List<FieldData>();
            fields.Add(new FieldDataString() { Name = nameof(PAYERS_TIN_) + "#", Value = PAYERS_TIN_});
            fields.Add(new FieldDataString() { Name = nameof(PAYERS_name_1_) + "#", Value = PAYERS_name_1_});
            fields.Add(new FieldDataString() { Name = nameof(PAYERS_street_address_1_) + "#", Value = PAYERS_street_address_1_});
            fields.Add(new FieldDataString() { Name = nameof(PAYERS_street_address_2_) + "#", Value = PAYERS_street_address_2_});
            fields.Add(new FieldDataString() { Name = nameof(PAYERS_city_) + "#", Value = PAYERS_city_});
            fields.Add(new FieldDataString() { Name = nameof(PAYERS_state_) + "#", Value = this.PAYERS_state_});
            fields.Add(new FieldDataString() { Name = nameof(PAYERS_country_) + "#", Value = this.PAYERS_country_});
            fields.Add(new FieldDataString() { Name = nameof(PAYERS_postal_code_) + "#", Value = PAYERS_postal_code_});
            fields.Add(new FieldDataString() { Name = nameof(PAYERS_telephone_no_) + "#", Value = PAYERS_telephone_no_});
            fields.Add(new FieldDataString() { Name = nameof(Payers_email_) + "#", Value = Payers_email_});
            fields.Add(new FieldDataString() { Name = nameof(RECIPIENTS_TIN_) + "#", Value = RECIPIENTS_TIN_});
            fields.Add(new FieldDataString() { Name = nameof(RECIPIENTS_first_name_) + "#", Value = RECIPIENTS_first_name_});
            fields.Add(new FieldDataString() { Name = nameof(RECIPIENTS_last_name_) + "#", Value = RECIPIENTS_last_name_});
            fields.Add(new FieldDataString() { Name = nameof(RECIPIENTS_street_address_1_) + "#", Value = RECIPIENTS_street_address_1_});
            fields.Add(new FieldDataString() { Name = nameof(RECIPIENTS_street_address_2_) + "#", Value = RECIPIENTS_street_address_2_});
            fields.Add(new FieldDataString() { Name = nameof(RECIPIENTS_city_) + "#", Value = RECIPIENTS_city_});
            fields.Add(new FieldDataString() { Name = nameof(RECIPIENTS_state_) + "#", Value = RECIPIENTS_state_});
            fields.Add(new FieldDataString() { Name = nameof(RECIPIENTS_country_) + "#", Value = RECIPIENTS_country_});
            fields.Add(new FieldDataString() { Name = nameof(RECIPIENTS_ZIP_) + "#", Value = RECIPIENTS_ZIP_});
            fields.Add(new FieldDataString() { Name = nameof(Recipient_email_) + "#", Value = Recipient_email_});
            fields.Add(new FieldDataString() { Name = nameof(Recipient_phone_) + "#", Value = Recipient_phone_});
            fields.Add(new FieldDataDecimal() { Name = nameof(Gross_distribution_) + "#", Value = Gross_distribution_});
            fields.Add(new FieldDataDecimal() { Name = nameof(Taxable_amount_) + "#", Value = Taxable_amount_});
            fields.Add(new FieldDataBool() { Name = nameof(Taxable_amount_notDetermined_) + "#", Value = Taxable_amount_notDetermined_});
            fields.Add(new FieldDataBool() { Name = nameof(Total_distribution_) + "#", Value = Total_distribution_});
            fields.Add(new FieldDataDecimal() { Name = nameof(Capital_gain_) + "#", Value = Capital_gain_});
            fields.Add(new FieldDataDecimal() { Name = nameof(Federal_income_) + "#", Value = Federal_income_});
            fields.Add(new FieldDataDecimal() { Name = nameof(Employee_contributions_) + "#", Value = Employee_contributions_});
            fields.Add(new FieldDataDecimal() { Name = nameof(Net_unrealized_appreciation_) + "#", Value = Net_unrealized_appreciation_});
            fields.Add(new FieldDataString() { Name = nameof(Distribution_codes1_) + "#", Value = Distribution_codes1_});
            fields.Add(new FieldDataBool() { Name = nameof(IRA_SEP_Simple_) + "#", Value = IRA_SEP_Simple_});
            fields.Add(new FieldDataDecimal() { Name = nameof(Other_) + "#", Value = Other_});
            fields.Add(new FieldDataInt() { Name = nameof(Other_percentage_) + "#", Value = Other_percentage_});
            fields.Add(new FieldDataInt() { Name = nameof(Percentage_of_distribution_) + "#", Value = Percentage_of_distribution_});
            fields.Add(new FieldDataDecimal() { Name = nameof(Total_employee_contributions_) + "#", Value = Total_employee_contributions_});
            fields.Add(new FieldDataDecimal() { Name = nameof(Amt_allocable_IRR_) + "#", Value = Amt_allocable_IRR_});
            // Written out instead of taken from nameof, which would give
            // "_1styear_desig_RothContrib_"; the key drops the underscore the identifier needs.
            fields.Add(new FieldDataInt() { Name = "1styear_desig_RothContrib_#", Value = _1styear_desig_RothContrib_});
            fields.Add(new FieldDataBool() { Name = nameof(FATCA_filiing_requirement_) + "#", Value = FATCA_filiing_requirement_});
            fields.Add(new FieldDataDate() { Name = nameof(Date_of_PMT_) + "#", Value = Date_of_PMT_ });
            fields.Add(new FieldDataDecimal() { Name = nameof(State_tax_withheld_a_) + "#", Value = State_tax_withheld_a_});
            fields.Add(new FieldDataString() { Name = nameof(State_ID_a_) + "#", Value = State_ID_a_});
            fields.Add(new FieldDataString() { Name = nameof(State_No_a_) + "#", Value = State_No_a_});
            fields.Add(new FieldDataDecimal() { Name = nameof(State_distribution_a_) + "#", Value = State_distribution_a_});
            fields.Add(new FieldDataDecimal() { Name = nameof(State_tax_withheld_b_) + "#", Value = State_tax_withheld_b_});
            fields.Add(new FieldDataString() { Name = nameof(State_ID_b_) + "#", Value = State_ID_b_});
            fields.Add(new FieldDataString() { Name = nameof(State_No_b_) + "#", Value = State_No_b_});
            fields.Add(new FieldDataDecimal() { Name = nameof(State_distribution_b_) + "#", Value = State_distribution_b_});
            fields.Add(new FieldDataDecimal() { Name = nameof(Local_tax_withheld_a_) + "#", Value = Local_tax_withheld_a_});
            fields.Add(new FieldDataString() { Name = nameof(name_of_locality_a_) + "#", Value = name_of_locality_a_});
            fields.Add(new FieldDataDecimal() { Name = nameof(local_distribution_a_) + "#", Value = local_distribution_a_});
            fields.Add(new FieldDataDecimal() { Name = nameof(Local_tax_withheld_b_) + "#", Value = Local_tax_withheld_b_});
            fields.Add(new FieldDataString() { Name = nameof(name_of_locality_b_) + "#", Value = name_of_locality_b_});
            fields.Add(new FieldDataDecimal() { Name = nameof(local_distribution_b_) + "#", Value = local_distribution_b_});
            fields.Add(new FieldDataString() { Name = nameof(Account_number_) + "#", Value = Account_number_});
            // Both address lines are composed on each call from the current city, state, ZIP and
            // country values.
            fields.Add(new FieldDataString() { Name = nameof(PAYERS_city_state_country_zip_) + "#", Value = this.PAYERS_city_state_country_zip_ });
            fields.Add(new FieldDataString() { Name = nameof(RECIPIENTS_city_state_country_zip_) + "#", Value = this.RECIPIENTS_city_state_country_zip_ }); 
            fields.Add(new FieldDataBool() { Name = nameof(CORRECTED_) + "#", Value = CORRECTED_});
            fields.Add(new FieldDataBool() { Name = nameof(VOID_) + "#", Value = VOID_});
            return fields;
        }

        /// <summary>
        /// Removes an underscore only when a digit follows it. Example:
        /// "_1styear_desig_RothContrib_" becomes "1styear_desig_RothContrib_", while "_x" and
        /// "PAYERS_TIN_" come back unchanged. Strings shorter than two characters are returned as
        /// given. The value must not be null, because Length is read directly.
        /// </summary>
        private string StripLeadingUnderscore(string value)
        {
            if (value.Length >= 2)
            {
                // Check if the first character is an underscore followed by a digit
                if (value[0] == '_' && char.IsDigit(value[1]))
                {
                    return value.Substring(1); // Strip the leading underscore
                }
            }
            return value; // Return the original string if no stripping is necessary
        }
    }
}
