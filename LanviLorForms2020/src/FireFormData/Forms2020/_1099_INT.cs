/*
 * Holds one 2020 1099-INT record as nullable properties. Each string setter passes the value
 * through Truncate with a per-field limit, and state and country fields are also upper-cased. The
 * payer and recipient parts are also exposed through the IFireFormPayer and IFireFormRecipient
 * interfaces, which forward to the same properties. Validate clears the shared _formErrors list,
 * fills it with per-field Validators results, then runs FormValidation for box-level rules through
 * ValidateTrue, and folds every failure into one JSON-like error string. ToFieldData reads the
 * same getters to build a list of named values, with a "#" suffix on each name, and does no
 * validation of its own.
 */
using FireFormInterfaces;
using FireFormInterfaces.Forms2020;
using FireFormValidations;
using System;
using System.Collections.Generic;
using System.Linq;

namespace FireFormData.Forms2020;

[FormYear(2020)]
[FormType("1099-INT")]
[DataObject()]
[DataOperationClass(typeof(_1099_INT_DatabaseOperations))]
public class _1099_INT : I_1099_INT, IId, IFormValidation, IFireFormPayer, IFireFormRecipient
{
    /// <summary>
    /// Holds no entries. StateFilingList copies it, so every caller gets a new, empty list that it
    /// can change without touching this shared static array or what other callers receive.
    /// </summary>
    private static readonly string[] StateFiling = new string[0];

    /// <summary>
    /// new List&lt;string&gt;(array) copies the elements into a fresh list on each call; with
    /// StateFiling empty, the result always has Count 0.
    /// </summary>
    public List<string> StateFilingList()
    {
        return new List<string>(StateFiling);
    }
    #region Validators
    /// <summary>
    /// Receives every ValidatorResult from one Validate run, passing and failing alike. Validate
    /// clears it first, so results never carry over between runs. The per-field checks,
    /// FormValidation, ValidateTrue and ValidateFalse all append to it.
    /// </summary>
    private List<ValidatorResult> _formErrors = new List<ValidatorResult>();
    /// <summary>
    /// Holds the names of fields whose failures turn isPayerValid false. Validate fills it on every
    /// run and never clears it, but HashSet.Add ignores a name it already holds, so repeated runs
    /// leave the same contents.
    /// </summary>
    private HashSet<string> _payerFields = new HashSet<string>();
    /// <summary>
    /// The recipient counterpart of _payerFields: a failure on any name listed here turns
    /// isRecipientValid false. Its contents also stay the same across repeated runs.
    /// </summary>
    private HashSet<string> _recipientFields = new HashSet<string>();
    #endregion Validators

    #region IId Interface
    /// <summary>
    /// Get or set the form ID
    /// </summary>
    public long Id { get; set; }
    #endregion

    #region I_1099_INT Fields
    private string? _PAYERS_TIN_;
    /// <summary>
    /// Every string property here follows one pattern: the value goes through Truncate with that
    /// field's limit on both set and get. A null value stays null, because ?. skips the call.
    /// Writes made through the IFireFormPayer or IFireFormRecipient members below land here, so
    /// they get the same treatment.
    /// </summary>
    public string? PAYERS_TIN_
    {
        get => _PAYERS_TIN_?.Truncate(11);
        set => _PAYERS_TIN_ = value?.Truncate(11);
    }
    private string? _PAYERS_name_1_;
    public string? PAYERS_name_1_
    {
        get => _PAYERS_name_1_?.Truncate(250);
        set => _PAYERS_name_1_ = value?.Truncate(250);
    }
    private string? _PAYERS_street_address_1_;
    public string? PAYERS_street_address_1_
    {
        get => _PAYERS_street_address_1_?.Truncate(250);
        set => _PAYERS_street_address_1_ = value?.Truncate(250);
    }
    private string? _PAYERS_street_address_2_;
    public string? PAYERS_street_address_2_
    {
        get => _PAYERS_street_address_2_?.Truncate(250);
        set => _PAYERS_street_address_2_ = value?.Truncate(250);
    }
    private string? _PAYERS_city_;
    public string? PAYERS_city_
    {
        get => _PAYERS_city_?.Truncate(40);
        set => _PAYERS_city_ = value?.Truncate(40);
    }
    private string? _PAYERS_state_;
    public string? PAYERS_state_
    {
        // ToUpper runs after Truncate on both store and read, so lower-case letters come back
        // upper-cased whichever way the value was set. ToUpper follows the current culture.
        get => _PAYERS_state_?.Truncate(25).ToUpper();
        set => _PAYERS_state_ = value?.Truncate(25).ToUpper();
    }
    private string? _PAYERS_country_;
    public string? PAYERS_country_
    {
        // Uses the same Truncate-then-ToUpper step as the state, with a limit of 100.
        get => _PAYERS_country_?.Truncate(100).ToUpper();
        set => _PAYERS_country_ = value?.Truncate(100).ToUpper();
    }
    private string? _PAYERS_postal_code_;
    public string? PAYERS_postal_code_
    {
        get => _PAYERS_postal_code_?.Truncate(15);
        set => _PAYERS_postal_code_ = value?.Truncate(15);
    }
    private string? _PAYERS_telephone_no_;
    public string? PAYERS_telephone_no_
    {
        get => _PAYERS_telephone_no_?.Truncate(25);
        set => _PAYERS_telephone_no_ = value?.Truncate(25);
    }
    private string? _Payer_email_;
    public string? Payer_email_
    {
        get => _Payer_email_?.Truncate(250);
        set => _Payer_email_ = value?.Truncate(250);
    }
    
    /// <summary>
    /// Recipient properties mirror the payer ones. The one difference in limits is the city: 60
    /// here against 40 for the payer.
    /// </summary>
    private string? _RECIPIENTS_TIN_;
    public string? RECIPIENTS_TIN_
    {
        get => _RECIPIENTS_TIN_?.Truncate(11);
        set => _RECIPIENTS_TIN_ = value?.Truncate(11);
    }
    private string? _RECIPIENTS_first_name_;
    public string? RECIPIENTS_first_name_
    {
        get => _RECIPIENTS_first_name_?.Truncate(250);
        set => _RECIPIENTS_first_name_ = value?.Truncate(250);
    }
    private string? _RECIPIENTS_last_name_;
    public string? RECIPIENTS_last_name_
    {
        get => _RECIPIENTS_last_name_?.Truncate(250);
        set => _RECIPIENTS_last_name_ = value?.Truncate(250);
    }
    private string? _RECIPIENTS_street_address_1_;
    public string? RECIPIENTS_street_address_1_
    {
        get => _RECIPIENTS_street_address_1_?.Truncate(250);
        set => _RECIPIENTS_street_address_1_ = value?.Truncate(250);
    }
    private string? _RECIPIENTS_street_address_2_;
    public string? RECIPIENTS_street_address_2_
    {
        get => _RECIPIENTS_street_address_2_?.Truncate(250);
        set => _RECIPIENTS_street_address_2_ = value?.Truncate(250);
    }
    private string? _RECIPIENTS_city_;
    public string? RECIPIENTS_city_
    {
        get => _RECIPIENTS_city_?.Truncate(60);
        set => _RECIPIENTS_city_ = value?.Truncate(60);
    }
    private string? _RECIPIENTS_state_;
    public string? RECIPIENTS_state_
    {
        get => _RECIPIENTS_state_?.Truncate(25).ToUpper();
        set => _RECIPIENTS_state_ = value?.Truncate(25).ToUpper();
    }
    private string? _RECIPIENTS_country_;
    public string? RECIPIENTS_country_
    {
        get => _RECIPIENTS_country_?.Truncate(100).ToUpper();
        set => _RECIPIENTS_country_ = value?.Truncate(100).ToUpper();
    }
    private string? _RECIPIENTS_postal_code_;
    public string? RECIPIENTS_postal_code_
    {
        get => _RECIPIENTS_postal_code_?.Truncate(15);
        set => _RECIPIENTS_postal_code_ = value?.Truncate(15);
    }
    private string? _Recipient_email_;
    public string? Recipient_email_
    {
        get => _Recipient_email_?.Truncate(250);
        set => _Recipient_email_ = value?.Truncate(250);
    }
    private string? _Recipient_phone_;
    public string? Recipient_phone_
    {
        get => _Recipient_phone_?.Truncate(25);
        set => _Recipient_phone_ = value?.Truncate(25);
    }
    /// <summary>
    /// Uses Truncate(30). Neither Validate nor FormValidation checks this field; it only reaches
    /// the output through ToFieldData.
    /// </summary>
    private string? _Payers_RTN_a_;
    public string? Payers_RTN_a_
    {
        get => _Payers_RTN_a_?.Truncate(30);
        set => _Payers_RTN_a_ = value?.Truncate(30);
    }
    /// <summary>
    /// Box amounts are plain nullable decimals with no Truncate step, and null stands for an empty
    /// box. Each amount property in this class is checked by both format rules in FormValidation,
    /// and several are also tied together by the cross-box rules there.
    /// </summary>
    public decimal? Interest_income_ { get; set; }
    public decimal? Early_withdrawal_penalty_ { get; set; }
    public decimal? Interest_US_Savings_ { get; set; }
    public decimal? Federal_tax_withheld_ { get; set; }
    public decimal? Investment_expenses_ { get; set; }
    public decimal? Foreign_tax_paid_ { get; set; }
    /// <summary>
    /// FormValidation requires this text whenever Foreign_tax_paid_ is greater than zero.
    /// </summary>
    private string? _Foreign_country_USPossession_;
    public string? Foreign_country_USPossession_
    {
        get => _Foreign_country_USPossession_?.Truncate(40);
        set => _Foreign_country_USPossession_ = value?.Truncate(40);
    }
    public decimal? Tax_exempt_interest_ { get; set; }
    public decimal? Bond_interest_ { get; set; }
    public decimal? Market_discount_ { get; set; }
    public decimal? Bond_premium_ { get; set; }
    public decimal? Bond_treasury_obligations_ { get; set; }
    public decimal? Bond_tax_exempt_bond_ { get; set; }
    /// <summary>
    /// Kept to 13 characters through Truncate, like the other text fields.
    /// </summary>
    private string? _Tax_exempt_credit_CUSIP_;
    public string? Tax_exempt_credit_CUSIP_
    {
        get => _Tax_exempt_credit_CUSIP_?.Truncate(13);
        set => _Tax_exempt_credit_CUSIP_ = value?.Truncate(13);
    }
    /// <summary>
    /// Unlike the payer and recipient state fields, this one is only upper-cased, with no Truncate
    /// limit. FormValidation needs it, together with State_identification_a_, whenever
    /// State_tax_withheld_a_ has a value.
    /// </summary>
    private string? _StatePayers_state_a1_;
    public string? StatePayers_state_a1_
    {
        get => _StatePayers_state_a1_?.ToUpper();
        set => _StatePayers_state_a1_ = value?.ToUpper();
    }
    private string? _State_identification_a_;
    public string? State_identification_a_
    {
        get => _State_identification_a_?.Truncate(20);
        set => _State_identification_a_ = value?.Truncate(20);
    }
    public decimal? State_tax_withheld_a_ { get; set; }
    /// <summary>
    /// The second state column. FormValidation pairs it with State_identification_b_ and
    /// State_tax_withheld_b_ by the same rule as column a.
    /// </summary>
    private string? _StatePayers_state_b1_;
    public string? StatePayers_state_b1_
    {
        get => _StatePayers_state_b1_?.ToUpper();
        set => _StatePayers_state_b1_ = value?.ToUpper();
    }
    private string? _State_identification_b_;
    public string? State_identification_b_
    {
        get => _State_identification_b_?.Truncate(20);
        set => _State_identification_b_ = value?.Truncate(20);
    }
    public decimal? State_tax_withheld_b_ { get; set; }
    /// <summary>
    /// FormValidation requires this field when FATCA_filing_requirement_ counts as true under
    /// IsTrue.
    /// </summary>
    private string? _Account_number_;
    public string? Account_number_
    {
        get => _Account_number_?.Truncate(20);
        set => _Account_number_ = value?.Truncate(20);
    }
    /// <summary>
    /// Checkboxes are nullable bools and are exported as FieldDataBool.
    /// </summary>
    public bool? FATCA_filing_requirement_ { get; set; }
    /// <summary>
    /// A C# identifier cannot start with a digit, so this name carries a leading underscore.
    /// ToFieldData exports it as "2nd_TIN_not_#".
    /// </summary>
    public bool? _2nd_TIN_not_ { get; set; }
    public bool? CORRECTED_ { get; set; }
    public bool? VOID_ { get; set; }
    /// <summary>
    /// Read-only and without a backing field. Each read builds a new CityStateZipCountryFormatter
    /// from the payer properties, which are already truncated and upper-cased, so the result always
    /// follows their current values.
    /// </summary>
    public string? PAYERS_city_state_country_zip_
    {
        get
        {
            var builder = new CityStateZipCountryFormatter();
            builder.Country = PAYERS_country_;
            builder.Zip = PAYERS_postal_code_;
            builder.State = PAYERS_state_;
            builder.City = PAYERS_city_;
            return builder.Format();
        }
    }

    /// <summary>
    /// Built the same way as the payer line, from the recipient properties. The properties are
    /// assigned in a different order here, but all four are set before Format runs.
    /// </summary>
    public string? RECIPIENTS_city_state_country_zip_
    {
        get
        {
            var builder = new CityStateZipCountryFormatter();
            builder.City = RECIPIENTS_city_;
            builder.State = RECIPIENTS_state_;
            builder.Zip = RECIPIENTS_postal_code_;
            builder.Country = RECIPIENTS_country_;
            return builder.Format();
        }
    }
    #endregion

    #region IFireFormPayer
    /// <summary>
    /// Explicit interface implementation: these members are reachable only through an
    /// IFireFormPayer reference, and each forwards to the matching payer property. Values written
    /// by shared payer code therefore pass through the same Truncate and ToUpper steps as direct
    /// writes. The interface uses non-nullable string while the properties are string?, so a get
    /// can still yield null.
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
        get => Payer_email_;
        set => Payer_email_ = value;
    }
    #endregion
    
    #region IFireFormRecipient

    /// <summary>
    /// Forwards each IFireFormRecipient member to its recipient property in the same way, so
    /// interface writes get the same limits and upper-casing.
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
        get => RECIPIENTS_postal_code_;
        set => RECIPIENTS_postal_code_ = value;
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
    /// <summary>
    /// MiddleName has no storage: get always returns an empty string and set discards the value, so
    /// anything written through the interface is lost.
    /// </summary>
    string IFireFormRecipient.MiddleName 
    {
        get => "";
        set
        {
        }
    }
    /// <summary>
    /// Suffix behaves like MiddleName: it always reads as empty and ignores writes.
    /// </summary>
    string IFireFormRecipient.Suffix 
    {
        get => "";
        set
        {
        }
    }
    #endregion

    #region I_1099_INT Functions
    /// <summary>
    /// Returns a ValidationResult built from Id, an overall flag and the error text. The steps must
    /// stay in this order: clear the old results, run the per-field checks while registering field
    /// names, run FormValidation, then group. Grouping reads both _formErrors and the registered
    /// names, so a check or a registration placed after it would have no effect on the result.
    /// </summary>
    public ValidationResult Validate()
    {
        // Clear out any old validation results
        _formErrors.Clear();

        #region Payers_Validation
        // Each Validators call adds a result whether it passes or fails, and the grouping below
        // keeps only failures. On the payer side, TIN, name and state are checked; the other payer
        // fields are only registered.
        _formErrors.Add(Validators.IsRequired(PAYERS_TIN_, "PAYERS_TIN_"));
        // A failure only turns isPayerValid false if its field name is registered here. Adding a
        // new payer check without registering its field would leave that flag true.
        _payerFields.Add("PAYERS_TIN_");
        _formErrors.Add(Validators.IsRequired(PAYERS_name_1_, "PAYERS_name_1_"));
        _formErrors.Add(Validators.Payer_Name(PAYERS_name_1_, "PAYERS_name_1_"));
        _payerFields.Add("PAYERS_name_1_");
        _payerFields.Add("PAYERS_street_address_1_");
        _payerFields.Add("PAYERS_street_address_2_");
        _payerFields.Add("PAYERS_city_");
        _formErrors.Add(Validators.IsRequired(PAYERS_state_, "PAYERS_state_"));
        _formErrors.Add(Validators.Payer_States(PAYERS_state_, "PAYERS_state_"));
        _payerFields.Add("PAYERS_state_");
        _payerFields.Add("PAYERS_country_");
        _payerFields.Add("PAYERS_postal_code_");
        _payerFields.Add("PAYERS_telephone_no_");
        _payerFields.Add("Payer_email_");
        #endregion

        #region RECIPIENTS_Validation
        // On the recipient side, the TIN is checked as required, both name parts go through
        // Recipient_Name, and the country goes through Recipient_Countries. The rest are only
        // registered in _recipientFields.
        _formErrors.Add(Validators.IsRequired(RECIPIENTS_TIN_, "RECIPIENTS_TIN_"));
        _recipientFields.Add("RECIPIENTS_TIN_");
        _formErrors.Add(Validators.Recipient_Name(RECIPIENTS_first_name_, "RECIPIENTS_first_name_"));
        _recipientFields.Add("RECIPIENTS_first_name_");
        _formErrors.Add(Validators.Recipient_Name(RECIPIENTS_last_name_, "RECIPIENTS_last_name_"));
        _recipientFields.Add("RECIPIENTS_last_name_");
        _recipientFields.Add("RECIPIENTS_street_address_1_");
        _recipientFields.Add("RECIPIENTS_street_address_2_");
        _recipientFields.Add("RECIPIENTS_city_");
        _recipientFields.Add("RECIPIENTS_state_");
        _formErrors.Add(Validators.Recipient_Countries(RECIPIENTS_country_, "RECIPIENTS_country_"));
        _recipientFields.Add("RECIPIENTS_country_");
        _recipientFields.Add("RECIPIENTS_postal_code_");
        _recipientFields.Add("Recipient_email_");
        _recipientFields.Add("Recipient_phone_");
        #endregion

        // Runs after the per-field checks. The fields it reports, such as box amounts, the account
        // number and the state columns, are in neither registered set. Its failures therefore
        // affect isValid and the "form" entry, but never isPayerValid or isRecipientValid.
        FormValidation();

        bool isValid = true;
        bool isPayerValid = true;
        bool isRecipientValid = true;
        List<string> errors = new List<string>();
        HashSet<string> formErrors = new HashSet<string>();
        // Keeps only results whose IsValid is false and groups them by Field. Groups come out in
        // the order each field first failed, so the per-field checks appear before the
        // FormValidation ones.
        var groups = _formErrors.Where(q => !q.IsValid).GroupBy(q => q.Field, (key, g) => new { field = key, validators = g.ToList() });
        foreach (var group in groups)
        {
            isValid = false;
            var fieldErrors = new List<string>();
            foreach (var validator in group.validators)
            {
                // Keeps a message only once per field, so identical messages from two checks on
                // the same field show up a single time in that field's entry.
                if (!fieldErrors.Contains(validator.Message))
                {
                    fieldErrors.Add(validator.Message);
                }
                // Collects each distinct message across all fields. For example, the FATCA rule
                // puts one message on two fields: it appears under both field keys but only once
                // in "form".
                formErrors.Add(validator.Message);
            }
            // A field's messages are joined with "|", e.g. "Amount in Box 9 must be less than
            // amount in Box 8.|A value is required in Box 8 when there is a value in Box 9." for
            // Bond_interest_.
            var fieldErrorsStr = string.Join("|", fieldErrors);
            if (_payerFields.Contains(group.field))
            {
                isPayerValid = false;
            }
            if (_recipientFields.Contains(group.field))
            {
                isRecipientValid = false;
            }
            // Each entry has the shape "field":"messages". The text is inserted exactly as it is,
            // with no escaping step.
            errors.Add($"\"{group.field}\":\"{fieldErrorsStr}\"");
        }
        // The flag entries come after all field entries and carry the string "false"; a flag that
        // is still true adds nothing.
        if (!isPayerValid)
        {
            errors.Add($"\"{"isPayerValid"}\":\"{"false"}\"");
        }
        if (!isRecipientValid)
        {
            errors.Add($"\"{"isRecipientValid"}\":\"{"false"}\"");
        }
        var formErrorsStr = string.Join("|", formErrors);
        // "form" is added only when at least one failure exists, because an empty HashSet joins to
        // an empty string.
        if (formErrorsStr.Length > 0)
        {
            errors.Add($"\"{"form"}\":\"{formErrorsStr}\"");
        }
        // With no failures the text is "{  }" and isValid stays true. If FATCA is checked and the
        // account number is empty, it reads { "FATCA_filing_requirement_":"Account Number is
        // required…", "Account_number_":"Account Number is required…", "form":"Account Number is
        // required…" }.
        var jsonErrors = "{ " + string.Join(", ", errors) + " }";
        ValidationResult validationResult = new ValidationResult(Id, isValid, jsonErrors);
        return validationResult;
    }

    /// <summary>
    /// Holds the amount-format rules and the rules that tie boxes together. Each ValidateTrue call
    /// fires when its condition is true and puts its message on every field it lists.
    /// </summary>
    private void FormValidation()
    {
        ValidateTrue(FATCA_filing_requirement_.IsTrue() && Account_number_.IsEmpty(), "Account Number is required if FATCA Filing Requirement box is checked.", "FATCA_filing_requirement_", "Account_number_");
        // The first pattern matches digits, optionally followed by an optional dot and one or two
        // digits: "100" and "12.5" match, "12.345" does not, and text with a minus sign matches
        // neither pattern. Each amount gets this rule and then the tighter one below.
        ValidateTrue(!Interest_income_.IsEmpty() && !Interest_income_.IsMatch(@"^\d+(\.?\d{1,2})?$"), "Please enter a valid amount in Box 1.", "Interest_income_");
        ValidateTrue(!Early_withdrawal_penalty_.IsEmpty() && !Early_withdrawal_penalty_.IsMatch(@"^\d+(\.?\d{1,2})?$"), "Please enter a valid amount in Box 2.", "Early_withdrawal_penalty_");
        ValidateTrue(!Interest_US_Savings_.IsEmpty() && !Interest_US_Savings_.IsMatch(@"^\d+(\.?\d{1,2})?$"), "Please enter a valid amount in Box 3.", "Interest_US_Savings_");
        ValidateTrue(!Federal_tax_withheld_.IsEmpty() && !Federal_tax_withheld_.IsMatch(@"^\d+(\.?\d{1,2})?$"), "Please enter a valid amount in Box 4.", "Federal_tax_withheld_");
        ValidateTrue(!Investment_expenses_.IsEmpty() && !Investment_expenses_.IsMatch(@"^\d+(\.?\d{1,2})?$"), "Please enter a valid amount in Box 5.", "Investment_expenses_");
        ValidateTrue(!Foreign_tax_paid_.IsEmpty() && !Foreign_tax_paid_.IsMatch(@"^\d+(\.?\d{1,2})?$"), "Please enter a valid amount in Box 6.", "Foreign_tax_paid_");
        ValidateTrue(!Tax_exempt_interest_.IsEmpty() && !Tax_exempt_interest_.IsMatch(@"^\d+(\.?\d{1,2})?$"), "Please enter a valid amount in Box 8.", "Tax_exempt_interest_");
        ValidateTrue(!Bond_interest_.IsEmpty() && !Bond_interest_.IsMatch(@"^\d+(\.?\d{1,2})?$"), "Please enter a valid amount in Box 9.", "Bond_interest_");
        ValidateTrue(!Market_discount_.IsEmpty() && !Market_discount_.IsMatch(@"^\d+(\.?\d{1,2})?$"), "Please enter a valid amount in Box 10.", "Market_discount_");
        ValidateTrue(!Bond_premium_.IsEmpty() && !Bond_premium_.IsMatch(@"^\d+(\.?\d{1,2})?$"), "Please enter a valid amount in Box 11.", "Bond_premium_");
        ValidateTrue(!Bond_treasury_obligations_.IsEmpty() && !Bond_treasury_obligations_.IsMatch(@"^\d+(\.?\d{1,2})?$"), "Please enter a valid amount in Box 12.", "Bond_treasury_obligations_");
        ValidateTrue(!Bond_tax_exempt_bond_.IsEmpty() && !Bond_tax_exempt_bond_.IsMatch(@"^\d+(\.?\d{1,2})?$"), "Please enter a valid amount in Box 13.", "Bond_tax_exempt_bond_");
        ValidateTrue(!State_tax_withheld_a_.IsEmpty() && !State_tax_withheld_a_.IsMatch(@"^\d+(\.?\d{1,2})?$"), "Please enter a valid amount in Box 17a.", "State_tax_withheld_a_");
        ValidateTrue(!State_tax_withheld_b_.IsEmpty() && !State_tax_withheld_b_.IsMatch(@"^\d+(\.?\d{1,2})?$"), "Please enter a valid amount in Box 17b.", "State_tax_withheld_b_");
        // The second pattern allows at most 10 digits, optionally followed by a point and one or
        // two digits. "1234567890.12" matches, while "12345678901" passes the first pattern but
        // fails this one, so that box gets only the "up to 12 numeric characters" message.
        ValidateTrue(!Interest_income_.IsEmpty() && !Interest_income_.IsMatch(@"^([0-9]{1,10}[.][0-9]{1,2}|[0-9]{1,10}|^$)$"), "You can only enter up to 12 numeric characters in Box 1.", "Interest_income_");
        ValidateTrue(!Early_withdrawal_penalty_.IsEmpty() && !Early_withdrawal_penalty_.IsMatch(@"^([0-9]{1,10}[.][0-9]{1,2}|[0-9]{1,10}|^$)$"), "You can only enter up to 12 numeric characters in Box 2.", "Early_withdrawal_penalty_");
        ValidateTrue(!Interest_US_Savings_.IsEmpty() && !Interest_US_Savings_.IsMatch(@"^([0-9]{1,10}[.][0-9]{1,2}|[0-9]{1,10}|^$)$"), "You can only enter up to 12 numeric characters in Box 3.", "Interest_US_Savings_");
        ValidateTrue(!Federal_tax_withheld_.IsEmpty() && !Federal_tax_withheld_.IsMatch(@"^([0-9]{1,10}[.][0-9]{1,2}|[0-9]{1,10}|^$)$"), "You can only enter up to 12 numeric characters in Box 4.", "Federal_tax_withheld_");
        ValidateTrue(!Investment_expenses_.IsEmpty() && !Investment_expenses_.IsMatch(@"^([0-9]{1,10}[.][0-9]{1,2}|[0-9]{1,10}|^$)$"), "You can only enter up to 12 numeric characters in Box 5.", "Investment_expenses_");
        ValidateTrue(!Foreign_tax_paid_.IsEmpty() && !Foreign_tax_paid_.IsMatch(@"^([0-9]{1,10}[.][0-9]{1,2}|[0-9]{1,10}|^$)$"), "You can only enter up to 12 numeric characters in Box 6.", "Foreign_tax_paid_");
        ValidateTrue(!Tax_exempt_interest_.IsEmpty() && !Tax_exempt_interest_.IsMatch(@"^([0-9]{1,10}[.][0-9]{1,2}|[0-9]{1,10}|^$)$"), "You can only enter up to 12 numeric characters in Box 8.", "Tax_exempt_interest_");
        ValidateTrue(!Bond_interest_.IsEmpty() && !Bond_interest_.IsMatch(@"^([0-9]{1,10}[.][0-9]{1,2}|[0-9]{1,10}|^$)$"), "You can only enter up to 12 numeric characters in Box 9.", "Bond_interest_");
        ValidateTrue(!Market_discount_.IsEmpty() && !Market_discount_.IsMatch(@"^([0-9]{1,10}[.][0-9]{1,2}|[0-9]{1,10}|^$)$"), "You can only enter up to 12 numeric characters in Box 10.", "Market_discount_");
        ValidateTrue(!Bond_premium_.IsEmpty() && !Bond_premium_.IsMatch(@"^([0-9]{1,10}[.][0-9]{1,2}|[0-9]{1,10}|^$)$"), "You can only enter up to 12 numeric characters in Box 11.", "Bond_premium_");
        ValidateTrue(!Bond_treasury_obligations_.IsEmpty() && !Bond_treasury_obligations_.IsMatch(@"^([0-9]{1,10}[.][0-9]{1,2}|[0-9]{1,10}|^$)$"), "You can only enter up to 12 numeric characters in Box 12.", "Bond_treasury_obligations_");
        ValidateTrue(!Bond_tax_exempt_bond_.IsEmpty() && !Bond_tax_exempt_bond_.IsMatch(@"^([0-9]{1,10}[.][0-9]{1,2}|[0-9]{1,10}|^$)$"), "You can only enter up to 12 numeric characters in Box 13.", "Bond_tax_exempt_bond_");
        ValidateTrue(!State_tax_withheld_a_.IsEmpty() && !State_tax_withheld_a_.IsMatch(@"^([0-9]{1,10}[.][0-9]{1,2}|[0-9]{1,10}|^$)$"), "You can only enter up to 12 numeric characters in Box 17a.", "State_tax_withheld_a_");
        ValidateTrue(!State_tax_withheld_b_.IsEmpty() && !State_tax_withheld_b_.IsMatch(@"^([0-9]{1,10}[.][0-9]{1,2}|[0-9]{1,10}|^$)$"), "You can only enter up to 12 numeric characters in Box 17b.", "State_tax_withheld_b_");
        // Fires only when all six boxes are empty. The message is put on all six, so each of those
        // keys appears in Validate's output with the same text.
        ValidateTrue(Interest_income_.IsEmpty() && Interest_US_Savings_.IsEmpty() && Tax_exempt_interest_.IsEmpty() && Market_discount_.IsEmpty() && Bond_premium_.IsEmpty() && Bond_tax_exempt_bond_.IsEmpty(), "An amount needs to be entered in at least one of the following Boxes: 1, 3, 8, 10, 11, or 13.", "Interest_income_", "Interest_US_Savings_", "Tax_exempt_interest_", "Market_discount_", "Bond_premium_", "Bond_tax_exempt_bond_");
        // The rule is skipped when Box 2 counts as zero under IsZero. Its failure is recorded on
        // both Box 1 and Box 2.
        ValidateTrue(!Early_withdrawal_penalty_.IsZero() && Early_withdrawal_penalty_.IsGreaterThanOrEqualTo(Interest_income_), "Amount in Box 2 must be less than amount in Box 1.", "Interest_income_", "Early_withdrawal_penalty_");
        // Uses the same shape as the Box 1/Box 2 rule, applied to Box 9 against Box 8.
        ValidateTrue(!Bond_interest_.IsZero() && Bond_interest_.IsGreaterThanOrEqualTo(Tax_exempt_interest_), "Amount in Box 9 must be less than amount in Box 8.", "Bond_interest_", "Tax_exempt_interest_");
        // Compares directly instead of through IsEmpty. With a null amount, the lifted comparison
        // null > 0 is false, so an empty Box 6 never fires this rule; zero and negative amounts
        // don't either.
        ValidateTrue(Foreign_tax_paid_ > 0 && Foreign_country_USPossession_.IsEmpty(), "Box 7 is required when an amount is entered in Box 6.", "Foreign_tax_paid_", "Foreign_country_USPossession_");
        // A Box 9 amount needs a Box 8 amount. A filled Box 9 with an empty Box 8 can also fire
        // the rule above, so Bond_interest_ may carry two messages.
        ValidateTrue(!Bond_interest_.IsEmpty() && Tax_exempt_interest_.IsEmpty(), "A value is required in Box 8 when there is a value in Box 9.", "Bond_interest_", "Tax_exempt_interest_");
        // Box 13 must stay empty if either Box 8 or Box 9 has a value. The message is put on all
        // three fields.
        ValidateTrue(!Bond_tax_exempt_bond_.IsEmpty() && (!Tax_exempt_interest_.IsEmpty() || !Bond_interest_.IsEmpty()), "There is an amount in Box 8 and/or 9, therefore, Box 13 must be blank.", "Bond_interest_", "Bond_tax_exempt_bond_", "Tax_exempt_interest_");
        // A Box 17a amount needs both the state and the identification in column a. Column b
        // reuses the same message, so when both columns fail, the "form" entry still lists it
        // once.
        ValidateTrue(!State_tax_withheld_a_.IsEmpty() && (StatePayers_state_a1_.IsEmpty() || State_identification_a_.IsEmpty()), "You must enter values greater than zero in Boxes 15 and 16 if Box 17 is filled out.", "State_tax_withheld_a_", "StatePayers_state_a1_", "State_identification_a_");
        ValidateTrue(!State_tax_withheld_b_.IsEmpty() && (StatePayers_state_b1_.IsEmpty() || State_identification_b_.IsEmpty()), "You must enter values greater than zero in Boxes 15 and 16 if Box 17 is filled out.", "State_tax_withheld_b_", "StatePayers_state_b1_", "State_identification_b_");
    }
    /// <summary>
    /// When the condition is true, adds one failing ValidatorResult for each listed field. When no
    /// fields are passed, nothing is added even if the condition is true.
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
    /// Mirrors ValidateTrue with the condition inverted: it records failures when falseExpression
    /// is false.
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
    /// Returns the object as a FieldData list where the FieldData.Name is the PDF
    /// form field name to which the data element's Value should be assigned.
    /// </summary>
    public List<LanviLor.FieldData> ToFieldData()
    {
        #region FieldData

        // Builds a new list on each call, in fixed order. Strings become FieldDataString, amounts
        // FieldDataDecimal and checkboxes FieldDataBool, and the two composite address lines come
        // last. Values come through the getters, so they are already truncated and upper-cased,
        // and nulls are passed along unchanged.
        List<LanviLor.FieldData> fieldDataList = new List<LanviLor.FieldData>
        {
            new LanviLor.FieldDataString() 
            { 
                // Names are string literals of the property name plus "#". Renaming a property
                // does not change its exported name, so both must be updated together.
                Name = "PAYERS_TIN_#",
                Value = PAYERS_TIN_
            },
            new LanviLor.FieldDataString() 
            { 
                Name = "PAYERS_name_1_#",
                Value = PAYERS_name_1_
            },
            new LanviLor.FieldDataString() 
            { 
                Name = "PAYERS_street_address_1_#",
                Value = PAYERS_street_address_1_
            },
            new LanviLor.FieldDataString() 
            { 
                Name = "PAYERS_street_address_2_#",
                Value = PAYERS_street_address_2_
            },
            new LanviLor.FieldDataString() 
            { 
                Name = "PAYERS_city_#",
                Value = PAYERS_city_
            },
            new LanviLor.FieldDataString() 
            { 
                Name = "PAYERS_state_#",
                Value = PAYERS_state_
            },
            new LanviLor.FieldDataString() 
            { 
                Name = "PAYERS_country_#",
                Value = PAYERS_country_
            },
            new LanviLor.FieldDataString() 
            { 
                Name = "PAYERS_postal_code_#",
                Value = PAYERS_postal_code_
            },
            new LanviLor.FieldDataString() 
            { 
                Name = "PAYERS_telephone_no_#",
                Value = PAYERS_telephone_no_
            },
            new LanviLor.FieldDataString() 
            { 
                Name = "Payer_email_#",
                Value = Payer_email_
            },
            new LanviLor.FieldDataString() 
            { 
                Name = "RECIPIENTS_TIN_#",
                Value = RECIPIENTS_TIN_
            },
            new LanviLor.FieldDataString() 
            { 
                Name = "RECIPIENTS_first_name_#",
                Value = RECIPIENTS_first_name_
            },
            new LanviLor.FieldDataString() 
            { 
                Name = "RECIPIENTS_last_name_#",
                Value = RECIPIENTS_last_name_
            },
            new LanviLor.FieldDataString() 
            { 
                Name = "RECIPIENTS_street_address_1_#",
                Value = RECIPIENTS_street_address_1_
            },
            new LanviLor.FieldDataString() 
            { 
                Name = "RECIPIENTS_street_address_2_#",
                Value = RECIPIENTS_street_address_2_
            },
            new LanviLor.FieldDataString() 
            { 
                Name = "RECIPIENTS_city_#",
                Value = RECIPIENTS_city_
            },
            new LanviLor.FieldDataString() 
            { 
                Name = "RECIPIENTS_state_#",
                Value = RECIPIENTS_state_
            },
            new LanviLor.FieldDataString() 
            { 
                Name = "RECIPIENTS_country_#",
                Value = RECIPIENTS_country_
            },
            new LanviLor.FieldDataString() 
            { 
                Name = "RECIPIENTS_postal_code_#",
                Value = RECIPIENTS_postal_code_
            },
            new LanviLor.FieldDataString() 
            { 
                Name = "Recipient_email_#",
                Value = Recipient_email_
            },
            new LanviLor.FieldDataString() 
            { 
                Name = "Recipient_phone_#",
                Value = Recipient_phone_
            },
            new LanviLor.FieldDataString() 
            { 
                Name = "Payers_RTN_a_#",
                Value = Payers_RTN_a_
            },
            new LanviLor.FieldDataDecimal() 
            { 
                Name = "Interest_income_#",
                Value = Interest_income_
            },
            new LanviLor.FieldDataDecimal() 
            { 
                Name = "Early_withdrawal_penalty_#",
                Value = Early_withdrawal_penalty_
            },
            new LanviLor.FieldDataDecimal() 
            { 
                Name = "Interest_US_Savings_#",
                Value = Interest_US_Savings_
            },
            new LanviLor.FieldDataDecimal() 
            { 
                Name = "Federal_tax_withheld_#",
                Value = Federal_tax_withheld_
            },
            new LanviLor.FieldDataDecimal() 
            { 
                Name = "Investment_expenses_#",
                Value = Investment_expenses_
            },
            new LanviLor.FieldDataDecimal() 
            { 
                Name = "Foreign_tax_paid_#",
                Value = Foreign_tax_paid_
            },
            new LanviLor.FieldDataString() 
            { 
                Name = "Foreign_country_USPossession_#",
                Value = Foreign_country_USPossession_
            },
            new LanviLor.FieldDataDecimal() 
            { 
                Name = "Tax_exempt_interest_#",
                Value = Tax_exempt_interest_
            },
            new LanviLor.FieldDataDecimal() 
            { 
                Name = "Bond_interest_#",
                Value = Bond_interest_
            },
            new LanviLor.FieldDataDecimal() 
            { 
                Name = "Market_discount_#",
                Value = Market_discount_
            },
            new LanviLor.FieldDataDecimal() 
            { 
                Name = "Bond_premium_#",
                Value = Bond_premium_
            },
            new LanviLor.FieldDataDecimal() 
            { 
                Name = "Bond_treasury_obligations_#",
                Value = Bond_treasury_obligations_
            },
            new LanviLor.FieldDataDecimal() 
            { 
                Name = "Bond_tax_exempt_bond_#",
                Value = Bond_tax_exempt_bond_
            },
            new LanviLor.FieldDataString() 
            { 
                Name = "Tax_exempt_credit_CUSIP_#",
                Value = Tax_exempt_credit_CUSIP_
            },
            new LanviLor.FieldDataString() 
            { 
                Name = "StatePayers_state_a1_#",
                Value = StatePayers_state_a1_
            },
            new LanviLor.FieldDataString() 
            { 
                Name = "State_identification_a_#",
                Value = State_identification_a_
            },
            new LanviLor.FieldDataDecimal() 
            { 
                Name = "State_tax_withheld_a_#",
                Value = State_tax_withheld_a_
            },
            new LanviLor.FieldDataString() 
            { 
                Name = "StatePayers_state_b1_#",
                Value = StatePayers_state_b1_
            },
            new LanviLor.FieldDataString() 
            { 
                Name = "State_identification_b_#",
                Value = State_identification_b_
            },
            new LanviLor.FieldDataDecimal() 
            { 
                Name = "State_tax_withheld_b_#",
                Value = State_tax_withheld_b_
            },
            new LanviLor.FieldDataString() 
            { 
                Name = "Account_number_#",
                Value = Account_number_
            },
            new LanviLor.FieldDataBool() 
            {     
                Name = "FATCA_filing_requirement_#",
                Value = FATCA_filing_requirement_
            },
            new LanviLor.FieldDataBool() 
            {     
                Name = "2nd_TIN_not_#",
                Value = _2nd_TIN_not_
            },
            new LanviLor.FieldDataBool() 
            {     
                Name = "CORRECTED_#",
                Value = CORRECTED_
            },
            new LanviLor.FieldDataBool() 
            {     
                Name = "VOID_#",
                Value = VOID_
            },
            new LanviLor.FieldDataString() 
            { 
                Name = "PAYERS_city_state_country_zip_#",
                Value = PAYERS_city_state_country_zip_
            },
            new LanviLor.FieldDataString() 
            { 
                Name = "RECIPIENTS_city_state_country_zip_#",
                Value = RECIPIENTS_city_state_country_zip_
            }
        };

        #endregion

        // Nothing here calls Validate, so the list is returned whether or not the record passes
        // validation.
        return fieldDataList;
    }
    #endregion

    /// <summary>
    /// Removes the first character only when it is an underscore followed by a digit.
    /// "_2nd_TIN_not_" becomes "2nd_TIN_not_", "_PAYERS" is returned unchanged, and strings shorter
    /// than two characters are returned as they are.
    /// </summary>
    private string StripLeadingUnderscore(string value)
    {
        if(value.Length < 2)
        {
            return value;
        }
        if(value[0] == '_' && char.IsDigit(value[1]))
        {
            return value.Substring(1);
        }
        return value;
    }
}
