/*
 * Holds one 2020 Form 1099-NEC record: payer and recipient identity, box amounts, two state blocks
 * and the corrected/void flags, each string held in a private field and passed through Truncate on
 * both set and get. Validate rebuilds the shared _formErrors list from per-field Validators calls
 * and cross-field rules added through ValidateTrue, then turns the failures into a JSON-like
 * message string. ToFieldData flattens the same values into "#"-suffixed FieldData entries. The
 * explicit IFireFormPayer and IFireFormRecipient members route generic payer and recipient access
 * onto the form's own properties.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using FireFormInterfaces;
using FireFormInterfaces.Forms2020;
using LanviLor;

namespace FireFormData.Forms2020
{
    /// <summary>
    /// A 2020 Form 1099-NEC, in the pattern of its sibling _1099_MISC: box 1 nonemployee
    /// compensation, box 4 federal tax withheld, boxes 5-7 for two states.
    /// </summary>
    [FormYear(2020), FormType("1099-NEC"), DataObject]
    public class _1099_NEC : I_1099_NEC, IId, IFormValidation, IFireFormPayer, IFireFormRecipient
    {
        /// <summary>
        /// State codes accepted by the state-filing rules in Validate; the error message there
        /// spells out the same seven codes as literal text, so a change here needs that text
        /// changed to match.
        /// </summary>
        private static readonly string[] StateFiling = { "DE", "NC", "OR", "RI", "VA", "VT", "WI" };

        /// <summary>
        /// Backing stores for the payer properties; they are only written through the setters, so a
        /// non-null stored value has already gone through Truncate.
        /// </summary>
        private string _payerTin, _payerName, _payerStreet1, _payerStreet2, _payerCity, _payerState, _payerCountry, _payerZip, _payerPhone, _payerEmail;
        private string _recipientTin, _recipientName1, _recipientName2, _recipientStreet1, _recipientStreet2, _recipientCity, _recipientState, _recipientCountry, _recipientZip, _recipientEmail, _recipientPhone;
        /// <summary>
        /// Two-letter state codes, state ID numbers and the account number for the two state blocks
        /// (A and B).
        /// </summary>
        private string _stateA, _stateNoA, _stateB, _stateNoB, _accountNumber;

        /// <summary>
        /// Passed into the ValidationResult so the result can be matched back to this record.
        /// </summary>
        public long Id { get; set; }

        /// <summary>
        /// The ?. makes null pass through as null on both get and set, and the same Truncate length
        /// is applied in each direction.
        /// </summary>
        public string PAYERS_TIN_ { get => _payerTin?.Truncate(11); set => _payerTin = value?.Truncate(11); }
        public string PAYERS_name_1_ { get => _payerName?.Truncate(40); set => _payerName = value?.Truncate(40); }
        public string PAYERS_street_address_1_ { get => _payerStreet1?.Truncate(250); set => _payerStreet1 = value?.Truncate(250); }
        public string PAYERS_street_address_2_ { get => _payerStreet2?.Truncate(250); set => _payerStreet2 = value?.Truncate(250); }
        public string PAYERS_city_ { get => _payerCity?.Truncate(60); set => _payerCity = value?.Truncate(60); }
        /// <summary>
        /// ToUpper runs after Truncate, and the ?. chain skips both when the value is null; codes
        /// are stored upper-cased, so later comparisons see e.g. "nc" as "NC".
        /// </summary>
        public string PAYERS_state_ { get => _payerState?.Truncate(25).ToUpper(); set => _payerState = value?.Truncate(25).ToUpper(); }
        public string PAYERS_country_ { get => _payerCountry?.Truncate(100).ToUpper(); set => _payerCountry = value?.Truncate(100).ToUpper(); }
        public string PAYERS_postal_code_ { get => _payerZip?.Truncate(15); set => _payerZip = value?.Truncate(15); }
        public string PAYERS_telephone_no_ { get => _payerPhone?.Truncate(25); set => _payerPhone = value?.Truncate(25); }
        public string Payer_email_ { get => _payerEmail?.Truncate(50); set => _payerEmail = value?.Truncate(50); }

        public string RECIPIENTS_TIN_ { get => _recipientTin?.Truncate(11); set => _recipientTin = value?.Truncate(11); }
        public string RECIPIENTS_name_1_ { get => _recipientName1?.Truncate(250); set => _recipientName1 = value?.Truncate(250); }
        public string RECIPIENTS_name_2_ { get => _recipientName2?.Truncate(250); set => _recipientName2 = value?.Truncate(250); }
        public string RECIPIENTS_street_address_1_ { get => _recipientStreet1?.Truncate(250); set => _recipientStreet1 = value?.Truncate(250); }
        public string RECIPIENTS_street_address_2_ { get => _recipientStreet2?.Truncate(250); set => _recipientStreet2 = value?.Truncate(250); }
        public string RECIPIENTS_city_ { get => _recipientCity?.Truncate(60); set => _recipientCity = value?.Truncate(60); }
        public string RECIPIENTS_state_ { get => _recipientState?.Truncate(25).ToUpper(); set => _recipientState = value?.Truncate(25).ToUpper(); }
        public string RECIPIENTS_country_ { get => _recipientCountry?.Truncate(100).ToUpper(); set => _recipientCountry = value?.Truncate(100).ToUpper(); }
        public string RECIPIENTS_postal_code_ { get => _recipientZip?.Truncate(15); set => _recipientZip = value?.Truncate(15); }
        public string Recipient_email_ { get => _recipientEmail?.Truncate(250); set => _recipientEmail = value?.Truncate(250); }
        public string Recipient_phone_ { get => _recipientPhone?.Truncate(25); set => _recipientPhone = value?.Truncate(25); }

        public decimal? Nonemployee_compensation_ { get; set; }
        public decimal? Federal_tax_withheld_ { get; set; }
        public bool? State_filing_a_ { get; set; }
        public decimal? State_tax_withheld_A_ { get; set; }
        /// <summary>
        /// Truncate(2) then ToUpper, so a state code is at most the two characters kept by
        /// Truncate, in upper case.
        /// </summary>
        public string StatePayers_state_a1_ { get => _stateA?.Truncate(2).ToUpper(); set => _stateA = value?.Truncate(2).ToUpper(); }
        public string StatePayers_state_no_A_ { get => _stateNoA?.Truncate(20); set => _stateNoA = value?.Truncate(20); }
        public decimal? State_income_A_ { get; set; }
        public bool? State_filing_b_ { get; set; }
        public decimal? State_tax_withheld_B_ { get; set; }
        public string StatePayers_state_b1_ { get => _stateB?.Truncate(2).ToUpper(); set => _stateB = value?.Truncate(2).ToUpper(); }
        public string StatePayers_state_no_B_ { get => _stateNoB?.Truncate(20); set => _stateNoB = value?.Truncate(20); }
        public decimal? State_income_B_ { get; set; }
        public string Account_number_ { get => _accountNumber?.Truncate(20); set => _accountNumber = value?.Truncate(20); }
        /// <summary>
        /// The leading underscore is needed because a C# identifier cannot start with a digit;
        /// ToFieldData writes this box as "2nd_TIN_not_#" without it.
        /// </summary>
        public bool? _2nd_TIN_not_ { get; set; }
        public bool? CORRECTED_ { get; set; }
        public bool? VOID_ { get; set; }

        /// <summary>
        /// Built fresh on every read from the already truncated and upper-cased city, state, postal
        /// code and country, so it always reflects the current values.
        /// </summary>
        public string PAYERS_city_state_country_zip_ => new CityStateZipCountryFormatter
            { City = PAYERS_city_, State = PAYERS_state_, Zip = PAYERS_postal_code_, Country = PAYERS_country_ }.Format();

        public string RECIPIENTS_city_state_country_zip_ => new CityStateZipCountryFormatter
            { City = RECIPIENTS_city_, State = RECIPIENTS_state_, Zip = RECIPIENTS_postal_code_, Country = RECIPIENTS_country_ }.Format();

        string IFireFormPayer.TinNumber { get => PAYERS_TIN_; set => PAYERS_TIN_ = value; }
        string IFireFormPayer.Name { get => PAYERS_name_1_; set => PAYERS_name_1_ = value; }
        string IFireFormPayer.StreetAddress { get => PAYERS_street_address_1_; set => PAYERS_street_address_1_ = value; }
        string IFireFormPayer.StreetAddress2 { get => PAYERS_street_address_2_; set => PAYERS_street_address_2_ = value; }
        string IFireFormPayer.City { get => PAYERS_city_; set => PAYERS_city_ = value; }
        string IFireFormPayer.State { get => PAYERS_state_; set => PAYERS_state_ = value; }
        string IFireFormPayer.Country { get => PAYERS_country_; set => PAYERS_country_ = value; }
        string IFireFormPayer.PostalCode { get => PAYERS_postal_code_; set => PAYERS_postal_code_ = value; }
        string IFireFormPayer.PhoneNumber { get => PAYERS_telephone_no_; set => PAYERS_telephone_no_ = value; }
        string IFireFormPayer.Email { get => Payer_email_; set => Payer_email_ = value; }

        string IFireFormRecipient.TinNumber { get => RECIPIENTS_TIN_; set => RECIPIENTS_TIN_ = value; }
        string IFireFormRecipient.FirstName { get => RECIPIENTS_name_1_; set => RECIPIENTS_name_1_ = value; }
        string IFireFormRecipient.LastName { get => RECIPIENTS_name_2_; set => RECIPIENTS_name_2_ = value; }
        /// <summary>
        /// The form has no middle-name or suffix box: reads return an empty string and writes are
        /// discarded.
        /// </summary>
        string IFireFormRecipient.MiddleName { get => ""; set { } }
        string IFireFormRecipient.Suffix { get => ""; set { } }
        string IFireFormRecipient.StreetAddress1 { get => RECIPIENTS_street_address_1_; set => RECIPIENTS_street_address_1_ = value; }
        string IFireFormRecipient.StreetAddress2 { get => RECIPIENTS_street_address_2_; set => RECIPIENTS_street_address_2_ = value; }
        string IFireFormRecipient.City { get => RECIPIENTS_city_; set => RECIPIENTS_city_ = value; }
        string IFireFormRecipient.State { get => RECIPIENTS_state_; set => RECIPIENTS_state_ = value; }
        string IFireFormRecipient.Country { get => RECIPIENTS_country_; set => RECIPIENTS_country_ = value; }
        string IFireFormRecipient.PostalCode { get => RECIPIENTS_postal_code_; set => RECIPIENTS_postal_code_ = value; }
        string IFireFormRecipient.Email { get => Recipient_email_; set => Recipient_email_ = value; }
        string IFireFormRecipient.PhoneNumber { get => Recipient_phone_; set => Recipient_phone_ = value; }

        /// <summary>
        /// Instance state shared by Validate and ValidateTrue; Validate clears it first, so it
        /// holds only the results of the latest call.
        /// </summary>
        private readonly List<ValidatorResult> _formErrors = new List<ValidatorResult>();
        /// <summary>
        /// A failure on any of these fields adds "isPayerValid":"false" to the message. Fields in
        /// neither set, such as the amounts and state boxes, show up only under their own key and
        /// in "form".
        /// </summary>
        private static readonly HashSet<string> PayerFields = new HashSet<string>
            { nameof(PAYERS_TIN_), nameof(PAYERS_name_1_), nameof(PAYERS_street_address_1_), nameof(PAYERS_city_), nameof(PAYERS_state_), nameof(PAYERS_postal_code_) };
        private static readonly HashSet<string> RecipientFields = new HashSet<string>
            { nameof(RECIPIENTS_TIN_), nameof(RECIPIENTS_name_1_), nameof(RECIPIENTS_name_2_), nameof(RECIPIENTS_street_address_1_), nameof(RECIPIENTS_city_), nameof(RECIPIENTS_state_), nameof(RECIPIENTS_country_), nameof(RECIPIENTS_postal_code_) };

        /// <summary>Same rules and JSON message as _1099_MISC.Validate, for the 1099-NEC boxes.</summary>
        public ValidationResult Validate()
        {
            // Without this, errors from an earlier call would stay in the list and keep the form
            // invalid after the data was corrected.
            _formErrors.Clear();
            _formErrors.Add(Validators.IsRequired(PAYERS_TIN_, nameof(PAYERS_TIN_)));
            _formErrors.Add(Validators.IsRequired(PAYERS_name_1_, nameof(PAYERS_name_1_)));
            // Both a presence check and a name-format check are recorded for the same field; a
            // failure from either makes the field fail, and their distinct messages are joined
            // with "|".
            _formErrors.Add(Validators.Payer_Name(PAYERS_name_1_, nameof(PAYERS_name_1_)));
            _formErrors.Add(Validators.IsRequired(PAYERS_street_address_1_, nameof(PAYERS_street_address_1_)));
            _formErrors.Add(Validators.IsRequired(PAYERS_city_, nameof(PAYERS_city_)));
            _formErrors.Add(Validators.IsRequired(PAYERS_state_, nameof(PAYERS_state_)));
            _formErrors.Add(Validators.Payer_States(PAYERS_state_, nameof(PAYERS_state_)));
            _formErrors.Add(Validators.IsRequired(PAYERS_postal_code_, nameof(PAYERS_postal_code_)));
            _formErrors.Add(Validators.IsRequired(RECIPIENTS_TIN_, nameof(RECIPIENTS_TIN_)));
            _formErrors.Add(Validators.Recipient_Name(RECIPIENTS_name_1_, nameof(RECIPIENTS_name_1_)));
            _formErrors.Add(Validators.IsRequired(RECIPIENTS_name_1_, nameof(RECIPIENTS_name_1_)));
            _formErrors.Add(Validators.Recipient_Name(RECIPIENTS_name_2_, nameof(RECIPIENTS_name_2_)));
            _formErrors.Add(Validators.IsRequired(RECIPIENTS_street_address_1_, nameof(RECIPIENTS_street_address_1_)));
            _formErrors.Add(Validators.IsRequired(RECIPIENTS_city_, nameof(RECIPIENTS_city_)));
            _formErrors.Add(Validators.IsRequired(RECIPIENTS_state_, nameof(RECIPIENTS_state_)));
            _formErrors.Add(Validators.Recipient_Countries(RECIPIENTS_country_, nameof(RECIPIENTS_country_)));
            _formErrors.Add(Validators.IsRequired(RECIPIENTS_postal_code_, nameof(RECIPIENTS_postal_code_)));
            // Each amount is formatted with two decimals in the current culture before the digit
            // check, e.g. 1234.5 becomes "1234.50"; a null amount becomes "", so only amounts that
            // are present are checked.
            foreach (var (value, name) in new[] { (Nonemployee_compensation_, nameof(Nonemployee_compensation_)), (Federal_tax_withheld_, nameof(Federal_tax_withheld_)),
                (State_tax_withheld_A_, nameof(State_tax_withheld_A_)), (State_income_A_, nameof(State_income_A_)), (State_tax_withheld_B_, nameof(State_tax_withheld_B_)), (State_income_B_, nameof(State_income_B_)) })
                _formErrors.Add(Validators.Currency_12_digits(value?.ToString("0.00") ?? "", name));

            // This and every rule below apply only when CORRECTED_ is not true, so a corrected
            // form skips all the cross-field rules while the per-field checks above still run.
            ValidateTrue(!CORRECTED_.IsTrue() && Nonemployee_compensation_.IsEmpty(),
                "You must enter an amount in Box 1.", nameof(Nonemployee_compensation_));
            ValidateTrue(!CORRECTED_.IsTrue() && !Validators.ValidRecipientState(RECIPIENTS_country_, RECIPIENTS_state_),
                "Please enter a valid State or Territory code.", nameof(RECIPIENTS_state_));
            // If box 5 state tax is present but any of the state code, state number or state
            // income is empty, the same message is recorded against all four fields so each is
            // flagged.
            ValidateTrue(!CORRECTED_.IsTrue() && !State_tax_withheld_A_.IsEmpty() && (StatePayers_state_a1_.IsEmpty() || StatePayers_state_no_A_.IsEmpty() || State_income_A_.IsEmpty()),
                "You must enter values in Boxes 6 and 7 if Box 5 is filled out", nameof(State_tax_withheld_A_), nameof(StatePayers_state_a1_), nameof(StatePayers_state_no_A_), nameof(State_income_A_));
            ValidateTrue(!CORRECTED_.IsTrue() && !State_tax_withheld_B_.IsEmpty() && (StatePayers_state_b1_.IsEmpty() || StatePayers_state_no_B_.IsEmpty() || State_income_B_.IsEmpty()),
                "You must enter values in Boxes 6 and 7 if Box 5 is filled out", nameof(State_tax_withheld_B_), nameof(StatePayers_state_b1_), nameof(StatePayers_state_no_B_), nameof(State_income_B_));
            // Runs only when state filing is requested for block A and a state code is given; a
            // code outside StateFiling, e.g. "CA", flags both the flag and the state field.
            ValidateTrue(!CORRECTED_.IsTrue() && State_filing_a_.IsTrue() && !StatePayers_state_a1_.IsEmpty() && !StatePayers_state_a1_.IsSupportedState(StateFiling.ToList()),
                "We do not support state filing for your selected state. Please remove 'TRUE' or update your state. We support the following states: DE, NC, OR, RI, VT, VA, and WI.", nameof(State_filing_a_), nameof(StatePayers_state_a1_));
            ValidateTrue(!CORRECTED_.IsTrue() && State_filing_b_.IsTrue() && !StatePayers_state_b1_.IsEmpty() && !StatePayers_state_b1_.IsSupportedState(StateFiling.ToList()),
                "We do not support state filing for your selected state. Please remove 'TRUE' or update your state. We support the following states: DE, NC, OR, RI, VT, VA, and WI.", nameof(State_filing_b_), nameof(StatePayers_state_b1_));

            // Only failing results are kept, grouped by field name, so a field with several
            // failures becomes one group.
            var failed = _formErrors.Where(q => !q.IsValid).GroupBy(q => q.Field).ToList();
            // Each group becomes a "field":"msg1|msg2" pair with repeated messages removed.
            // Example: PAYERS_TIN_ failing with "X" and RECIPIENTS_state_ with "Y" gives entries
            // for both fields, then both validity flags, then "form":"X|Y".
            var entries = failed.Select(g => $"\"{g.Key}\":\"{string.Join("|", g.Select(r => r.Message).Distinct())}\"").ToList();
            if (failed.Any(g => PayerFields.Contains(g.Key))) entries.Add("\"isPayerValid\":\"false\"");
            if (failed.Any(g => RecipientFields.Contains(g.Key))) entries.Add("\"isRecipientValid\":\"false\"");
            // Every distinct failure message across all fields, joined with "|"; the "form" entry
            // is added only when at least one rule failed.
            string all = string.Join("|", failed.SelectMany(g => g.Select(r => r.Message)).Distinct());
            if (all.Length > 0) entries.Add($"\"form\":\"{all}\"");
            // The form is valid only when no group failed; with no failures the message is just "{
            // }".
            return new ValidationResult(Id, failed.Count == 0, "{ " + string.Join(", ", entries) + " }");
        }

        /// <summary>
        /// Records one failing ValidatorResult per listed field when the condition holds, and
        /// nothing otherwise, so one rule can mark several fields at once.
        /// </summary>
        private void ValidateTrue(bool trueExpression, string message, params string[] fields)
        {
            if (trueExpression)
                foreach (var field in fields)
                    _formErrors.Add(new ValidatorResult(false, message, field));
        }

        /// <summary>Every box as a "#"-suffixed field name, as the print classes expect.</summary>
        public List<FieldData> ToFieldData()
        {
            // The separate city, state, postal code and country values are sent only through the
            // combined strings. The emails, the recipient phone and the two state-filing flags are
            // not included.
            return new List<FieldData>
            {
                new FieldDataString { Name = "PAYERS_TIN_#", Value = PAYERS_TIN_ },
                new FieldDataString { Name = "PAYERS_name_1_#", Value = PAYERS_name_1_ },
                new FieldDataString { Name = "PAYERS_street_address_1_#", Value = PAYERS_street_address_1_ },
                new FieldDataString { Name = "PAYERS_street_address_2_#", Value = PAYERS_street_address_2_ },
                new FieldDataString { Name = "PAYERS_telephone_no_#", Value = PAYERS_telephone_no_ },
                new FieldDataString { Name = "PAYERS_city_state_country_zip_#", Value = PAYERS_city_state_country_zip_ },
                new FieldDataString { Name = "RECIPIENTS_TIN_#", Value = RECIPIENTS_TIN_ },
                new FieldDataString { Name = "RECIPIENTS_name_1_#", Value = RECIPIENTS_name_1_ },
                new FieldDataString { Name = "RECIPIENTS_name_2_#", Value = RECIPIENTS_name_2_ },
                new FieldDataString { Name = "RECIPIENTS_street_address_1_#", Value = RECIPIENTS_street_address_1_ },
                new FieldDataString { Name = "RECIPIENTS_street_address_2_#", Value = RECIPIENTS_street_address_2_ },
                new FieldDataString { Name = "RECIPIENTS_city_state_country_zip_#", Value = RECIPIENTS_city_state_country_zip_ },
                new FieldDataString { Name = "Account_number_#", Value = Account_number_ },
                new FieldDataBool { Name = "2nd_TIN_not_#", Value = _2nd_TIN_not_ },
                new FieldDataBool { Name = "CORRECTED_#", Value = CORRECTED_ },
                new FieldDataBool { Name = "VOID_#", Value = VOID_ },
                new FieldDataDecimal { Name = "Nonemployee_compensation_#", Value = Nonemployee_compensation_ },
                new FieldDataDecimal { Name = "Federal_tax_withheld_#", Value = Federal_tax_withheld_ },
                new FieldDataDecimal { Name = "State_tax_withheld_A_#", Value = State_tax_withheld_A_ },
                new FieldDataString { Name = "StatePayers_state_a1_#", Value = StatePayers_state_a1_ },
                new FieldDataString { Name = "StatePayers_state_no_A_#", Value = StatePayers_state_no_A_ },
                new FieldDataDecimal { Name = "State_income_A_#", Value = State_income_A_ },
                new FieldDataDecimal { Name = "State_tax_withheld_B_#", Value = State_tax_withheld_B_ },
                new FieldDataString { Name = "StatePayers_state_b1_#", Value = StatePayers_state_b1_ },
                new FieldDataString { Name = "StatePayers_state_no_B_#", Value = StatePayers_state_no_B_ },
                new FieldDataDecimal { Name = "State_income_B_#", Value = State_income_B_ },
            };
        }
    }
}
