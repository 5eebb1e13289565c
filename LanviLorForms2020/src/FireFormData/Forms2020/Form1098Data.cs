/*
 * Holds the values of a 2020 form 1098, passing each text field through Truncate with a per-field
 * limit, and also upper-casing state and country, on every set and every get. The LENDERS_ fields
 * are also exposed through IFireFormPayer, and the BORROWERS_ fields through IFireFormRecipient.
 * These explicit interface members route to the same properties, so both views share one set of
 * backing fields and the same limits. Validate clears the error list, records the required-TIN
 * results, runs the box rules in FormValidation through ValidateTrue, and then groups the failures
 * by field into one brace-wrapped, JSON-style message string. ToFieldData flattens the current
 * values, including two composed city/state/country/zip lines, into typed FieldData entries.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using FireFormInterfaces;
using FireFormInterfaces.Forms2020;
using LanviLor;
using FireFormValidations;

namespace FireFormData.Forms2020
{
    #region Form data

    /// <summary>
    /// The attributes tag the class with year 2020 and form type "1098", mark it as a DataObject,
    /// and name _1098_DatabaseOperations as its data-operation class.
    /// </summary>
    [FormYear((short)2020)]
    [FormType("1098")]
    [DataObject]
    [DataOperationClass(typeof(_1098_DatabaseOperations))]
    public class Form1098Data : IForm1098, IId, IFormValidation, IFireFormPayer, IFireFormRecipient
    {
        #region fields
        /// <summary>
        /// Backing fields for the lender's identity and contact data. They are only written through
        /// their properties, so they already hold Truncate'd values. The getters apply the same
        /// limit again when reading.
        /// </summary>
        private string _LENDERS_TIN_;
        private string _LENDERS_name1_;
        private string _LENDERS_street_address1_;
        private string _LENDERS_street_address2_;
        private string _LENDERS_city_;
        private string _LENDERS_state_;
        private string _LENDERS_country_;
        private string _LENDERS_postal_code_;
        private string _LENDERS_telephone_number_;
        private string _LENDERS_email_;
        /// <summary>
        /// Backing fields for the borrower. name1 and name2 surface as FirstName and LastName
        /// through IFireFormRecipient.
        /// </summary>
        private string _BORROWERS_TIN_;
        private string _BORROWERS_name1_;
        private string _BORROWERS_name2_;
        private string _BORROWERS_address1_;
        private string _BORROWERS_address2_;
        private string _BORROWERS_city_;
        private string _BORROWERS_state_;
        private string _BORROWERS_country_;
        private string _BORROWERS_ZIP_;
        private string _Borrowers_phone_;
        private string _Borrowers_email_;
        /// <summary>
        /// Free-text box values with small limits: 39 for the description and Other1_a, and 20 for
        /// the account number.
        /// </summary>
        private string _Description_property1_;
        private string _Other1_a;
        private string _Account_number_;

        /// <summary>
        /// Rebuilt by every Validate call. It holds both the passing and the failing
        /// ValidatorResult entries, and only the entries with IsValid == false reach the message.
        /// </summary>
        private List<ValidatorResult> _formErrors = new List<ValidatorResult>();
        /// <summary>
        /// Field names whose errors set isPayerValid to false. Validate adds to this set on every
        /// call and never clears it, so repeat calls are harmless because the HashSet ignores
        /// duplicate names.
        /// </summary>
        private HashSet<string> _payerFields = new HashSet<string>();
        /// <summary>
        /// Same role as _payerFields, but a match here clears isRecipientValid.
        /// </summary>
        private HashSet<string> _recipientFields = new HashSet<string>();

        /// <summary>
        /// Gets a copy of the state filing list.
        /// </summary>
        public List<string> StateFilingList()
        {
            // Returns a new list each time, so callers can change the result without touching the
            // shared static array. That array is declared with no entries, so the list is always
            // empty.
            return new List<string>(StateFiling);
        }
        
        /// <summary>
        /// The state filing list.
        /// </summary>
        private readonly static string[] StateFiling = { };
    #region Payer/Filer information
    /// <summary>
    /// Copied into the ValidationResult that Validate returns. It is not written by ToFieldData.
    /// </summary>
    public long Id { get; set; }

    /// <summary>
    /// The limit of 11 is applied on set and again on get. A null value stays null because of the
    /// ?. operator and is never passed to Truncate.
    /// </summary>
    public string LENDERS_TIN_ { get { return _LENDERS_TIN_?.Truncate(11);  } set { _LENDERS_TIN_ = value?.Truncate(11); } }

    public string LENDERS_name1_ { get { return _LENDERS_name1_?.Truncate(250);  } set { _LENDERS_name1_ = value?.Truncate(250); } }

    public string LENDERS_street_address1_ { get { return _LENDERS_street_address1_?.Truncate(250); } set { _LENDERS_street_address1_ = value?.Truncate(250); } }

    public string LENDERS_street_address2_ { get { return _LENDERS_street_address2_?.Truncate(250); } set { _LENDERS_street_address2_ = value?.Truncate(250); } }

    public string LENDERS_city_ { get { return _LENDERS_city_?.Truncate(60);  } set { _LENDERS_city_ = value?.Truncate(60);  } }

    /// <summary>
    /// State and country are upper-cased after truncation in both directions, so a value set as
    /// "ca" reads back as "CA". ToUpper uses the current culture.
    /// </summary>
    public string LENDERS_state_ { get { return _LENDERS_state_?.Truncate(25)?.ToUpper();  } set { _LENDERS_state_ = value?.Truncate(25)?.ToUpper();  } }

    public string LENDERS_country_ { get { return _LENDERS_country_?.Truncate(100)?.ToUpper();  } set { _LENDERS_country_ = value?.Truncate(100)?.ToUpper();  } }

    public string LENDERS_postal_code_ { get { return _LENDERS_postal_code_?.Truncate(15);  } set { _LENDERS_postal_code_ = value?.Truncate(15);  } }

    public string LENDERS_telephone_number_ { get { return _LENDERS_telephone_number_?.Truncate(25); } set { _LENDERS_telephone_number_ = value?.Truncate(25); } }

    public string LENDERS_email_ { get { return _LENDERS_email_?.Truncate(250); } set { _LENDERS_email_ = value?.Truncate(250); } }

    #endregion
    #region Recipient/Payee information
    /// <summary>
    /// Borrower properties follow the same pattern as the lender ones: a null value passes through
    /// untouched, and any other value is Truncate'd on both set and get.
    /// </summary>
    public string BORROWERS_TIN_ { get { return _BORROWERS_TIN_?.Truncate(11);  } set { _BORROWERS_TIN_ = value?.Truncate(11);  } }

    public string BORROWERS_name1_ { get { return _BORROWERS_name1_?.Truncate(250);  } set { _BORROWERS_name1_ = value?.Truncate(250);  } }

    public string BORROWERS_name2_ { get { return _BORROWERS_name2_?.Truncate(250); } set { _BORROWERS_name2_ = value?.Truncate(250); } }

    public string BORROWERS_address1_ { get { return _BORROWERS_address1_?.Truncate(250); } set { _BORROWERS_address1_ = value?.Truncate(250); } }

    public string BORROWERS_address2_ { get { return _BORROWERS_address2_?.Truncate(250); } set { _BORROWERS_address2_ = value?.Truncate(250); } }

    public string BORROWERS_city_ { get { return _BORROWERS_city_?.Truncate(60);  } set { _BORROWERS_city_ = value?.Truncate(60);  } }

    /// <summary>
    /// Upper-cased the same way as LENDERS_state_. The composed BORROWERS_city_state_country_zip_
    /// line reads the upper-cased form.
    /// </summary>
    public string BORROWERS_state_ { get { return _BORROWERS_state_?.Truncate(25)?.ToUpper();  } set { _BORROWERS_state_ = value?.Truncate(25)?.ToUpper();  } }

    public string BORROWERS_country_ { get { return _BORROWERS_country_?.Truncate(100)?.ToUpper();  } set { _BORROWERS_country_ = value?.Truncate(100)?.ToUpper();  } }

    public string BORROWERS_ZIP_ { get { return _BORROWERS_ZIP_?.Truncate(15); } set { _BORROWERS_ZIP_ = value?.Truncate(15); } }

    public string Borrowers_phone_ { get { return _Borrowers_phone_?.Truncate(25);  } set { _Borrowers_phone_ = value?.Truncate(25);  } }

    public string Borrowers_email_ { get { return _Borrowers_email_?.Truncate(250);  } set { _Borrowers_email_ = value?.Truncate(250);  } }
    #endregion
    #region Borrower/General information
    /// <summary>
    /// Money boxes have no truncation. Their format is enforced only by the regular-expression
    /// rules in FormValidation: Box 1 here, then Boxes 2, 4, 5 and 6.
    /// </summary>
    public decimal? Mortgage_interest_ { get; set; }

    public decimal? Outstanding_mortgage_ { get; set; }

    public DateTime? Mortgage_origination_date_ { get; set; }

    public decimal? Refund_overpaid_interest_ { get; set; }

    public decimal? Mortgage_insurance_premiums_ { get; set; }

    public decimal? Points_paid_ { get; set; }

    /// <summary>
    /// Box 7 in the validation messages. Its truthiness decides whether Box 8
    /// (Description_property1_) must be filled or left blank.
    /// </summary>
    public bool? address_securing_property_ { get; set; }

    /// <summary>
    /// Box 8. The 39 limit is applied before the emptiness check in FormValidation, so any
    /// non-empty value counts as filled.
    /// </summary>
    public string Description_property1_ { get { return _Description_property1_?.Truncate(39); } set { _Description_property1_ = value?.Truncate(39); } }

    /// <summary>
    /// Box 9. Its allowed lower bound depends on CORRECTED_: at least 2 normally, at least 1 when
    /// corrected, and at most 9999 in both cases.
    /// </summary>
    public int? Number_properties_ { get; set; }

    public string Other1_a { get { return _Other1_a?.Truncate(39); } set { _Other1_a = value?.Truncate(39); } }

    public DateTime? Mortgage_acquisition_date_ { get; set; }

    public string Account_number_ { get { return _Account_number_?.Truncate(20); } set { _Account_number_ = value?.Truncate(20); } }

    /// <summary>
    /// Besides being exported, this flag only affects the Box 9 range rules.
    /// </summary>
    public bool? CORRECTED_ { get; set; }
     #endregion
    #region FormVariation fields
    /// <summary>
    /// Gets the borrowers_city_state_country_zip_.
    /// </summary>
    public string BORROWERS_city_state_country_zip_
    {
        get
        {
            // A fresh formatter is built on each read from the already truncated and upper-cased
            // borrower properties, so the result always reflects the current values. The layout
            // comes from CityStateZipCountryFormatter.Format.
            var f = new CityStateZipCountryFormatter();
            f.City = BORROWERS_city_;
            f.State = BORROWERS_state_;
            f.Zip = BORROWERS_ZIP_;
            f.Country = BORROWERS_country_;

            return f.Format();
        }
    }

    /// <summary>
    /// Gets the lenders_city_state_country_zip_.
    /// </summary>
    public string LENDERS_city_state_country_zip_
    {
        get
        {
            // The lender's postal code is fed into the formatter's Zip slot, mirroring
            // BORROWERS_ZIP_ on the borrower side.
            var f = new CityStateZipCountryFormatter();
            f.City = LENDERS_city_;
            f.State = LENDERS_state_;
            f.Zip = LENDERS_postal_code_;
            f.Country = LENDERS_country_;
            return f.Format();
        }
    }
    #endregion
    /// <summary>
    /// Gets or sets the void_.
    /// </summary>
    public bool? VOID_ { get; set; }
        
    #endregion

    #region IFireFormPayer

    /// <summary>
    /// Explicit implementations map each payer member onto the matching LENDERS_ property, so reads
    /// and writes through the interface still go through the same Truncate and ToUpper rules.
    /// </summary>
    string IFireFormPayer.TinNumber { get { return LENDERS_TIN_; } set { LENDERS_TIN_ = value; } }

    string IFireFormPayer.Name { get { return LENDERS_name1_; } set { LENDERS_name1_ = value; } }

    string IFireFormPayer.StreetAddress { get { return LENDERS_street_address1_; } set { LENDERS_street_address1_ = value; } }

    string IFireFormPayer.StreetAddress2 { get { return LENDERS_street_address2_; } set { LENDERS_street_address2_ = value; } }

    string IFireFormPayer.City { get { return LENDERS_city_; } set { LENDERS_city_ = value; } }

    string IFireFormPayer.State { get { return LENDERS_state_; } set { LENDERS_state_ = value; } }

    string IFireFormPayer.Country { get { return LENDERS_country_; } set { LENDERS_country_ = value; } }

    string IFireFormPayer.PostalCode { get { return LENDERS_postal_code_; } set { LENDERS_postal_code_ = value; } }
    
    string IFireFormPayer.PhoneNumber { get { return LENDERS_telephone_number_; } set { LENDERS_telephone_number_ = value; } }

    string IFireFormPayer.Email { get { return LENDERS_email_; } set { LENDERS_email_ = value; } }

    #endregion
    #region IFireFormRecipient

    /// <summary>
    /// Recipient members map onto the BORROWERS_ and Borrowers_ properties. The rule about going
    /// through the property setters applies here as well.
    /// </summary>
    string IFireFormRecipient.TinNumber { get { return BORROWERS_TIN_; } set { BORROWERS_TIN_ = value; } }

    /// <summary>
    /// FirstName is backed by BORROWERS_name1_ and LastName by BORROWERS_name2_.
    /// </summary>
    string IFireFormRecipient.FirstName { get { return BORROWERS_name1_; } set { BORROWERS_name1_ = value; } }

    string IFireFormRecipient.LastName { get { return BORROWERS_name2_; } set { BORROWERS_name2_ = value; } }

    string IFireFormRecipient.StreetAddress1 { get { return BORROWERS_address1_; } set { BORROWERS_address1_ = value; } }

    string IFireFormRecipient.StreetAddress2 { get { return BORROWERS_address2_; } set { BORROWERS_address2_ = value; } }

    string IFireFormRecipient.City { get { return BORROWERS_city_; } set { BORROWERS_city_ = value; } }

    string IFireFormRecipient.State { get { return BORROWERS_state_; } set { BORROWERS_state_ = value; } }

    string IFireFormRecipient.Country { get { return BORROWERS_country_; } set { BORROWERS_country_ = value; } }

    string IFireFormRecipient.PostalCode { get { return BORROWERS_ZIP_; } set { BORROWERS_ZIP_ = value; } }

    string IFireFormRecipient.PhoneNumber { get { return Borrowers_phone_; } set { Borrowers_phone_ = value; } }

    string IFireFormRecipient.Email { get { return Borrowers_email_; } set { Borrowers_email_ = value; } }

    /// <summary>
    /// MiddleName and Suffix have no storage. Reads always return an empty string, and writes are
    /// discarded.
    /// </summary>
    string IFireFormRecipient.MiddleName { get { return ""; } set { } }

    string IFireFormRecipient.Suffix { get { return ""; } set { } }
    #endregion

    #region FormValidation
    /// <summary>
    /// Builds a ValidationResult from Id, an overall flag and a message string. For a form with no
    /// failures, valid stays true and the message is "{  }", because joining an empty list yields
    /// an empty string between the braces.
    /// </summary>
    public ValidationResult Validate()
    {
      // Clearing first keeps errors from an earlier call from reappearing after the data has been
      // fixed.
      _formErrors.Clear();

      // Form specific required payer fields for validation
      _formErrors.Add(Validators.IsRequired(LENDERS_TIN_, "LENDERS_TIN_"));
      // Only the TIN is checked for presence here. The other names are added so that errors on
      // those fields from FormValidation still mark the payer side invalid.
      _payerFields.Add("LENDERS_TIN_");
      _payerFields.Add("LENDERS_name1_");
      _payerFields.Add("LENDERS_street_address1_");
      _payerFields.Add("LENDERS_street_address2_");
      _payerFields.Add("LENDERS_city_");
      _payerFields.Add("LENDERS_state_");
      _payerFields.Add("LENDERS_country_");
      _payerFields.Add("LENDERS_postal_code_");
      _payerFields.Add("LENDERS_telephone_number_");
      _payerFields.Add("LENDERS_email_");


      // Form specific required recipient fields for validation
      _formErrors.Add(Validators.IsRequired(BORROWERS_TIN_, "BORROWERS_TIN_"));
      // Same rule as the payer block: only BORROWERS_TIN_ is required, and the rest of the names
      // only classify errors as recipient errors.
      _recipientFields.Add("BORROWERS_TIN_");
      _recipientFields.Add("BORROWERS_name1_");
      _recipientFields.Add("BORROWERS_name2_");
      _recipientFields.Add("BORROWERS_address1_");
      _recipientFields.Add("BORROWERS_address2_");
      _recipientFields.Add("BORROWERS_city_");
      _recipientFields.Add("BORROWERS_state_");
      _recipientFields.Add("BORROWERS_country_");
      _recipientFields.Add("BORROWERS_ZIP_");
      _recipientFields.Add("Borrowers_phone_");
      _recipientFields.Add("Borrowers_email_");


      // Runs after the required checks, so its entries follow them in _formErrors. The grouping
      // below keeps the order in which each field first appears.
      FormValidation();

      // valid flips to false as soon as any failing group exists. The two side flags only flip
      // when the failing field is in the matching name set.
      var valid = true;
      var isPayerValid = true;
      var isRecipientValid = true;
      var formErrorMessageList = new List<string>();
      var formErrorMessageSet = new HashSet<string>();

      // Group errors into dictionary by field name
      var groupedErrors = from validator in _formErrors
                          where validator.IsValid == false
                          group validator by validator.Field into g
                          select new
                          {
                            // Each group gathers every failing ValidatorResult for one field name,
                            // so a field that breaks two rules has both in one group.
                            field = g.Key,
                            validators = g.ToList()
                          };

      // Load the dictionarys into a json formatted message
      foreach (var group in groupedErrors)
      {
        // Any group at all means a failure, because only invalid results were grouped.
        valid = false;

        var errorMessageList = new List<string>();

        foreach (var validator in group.validators)
        {
          // Repeated messages on the same field are kept once. For example, a field that broke the
          // same rule twice still shows the message once.
          if (!errorMessageList.Contains(validator.Message))
            errorMessageList.Add(validator.Message);

          // The set collects each distinct message across all fields, for the combined "form"
          // entry.
          formErrorMessageSet.Add(validator.Message);
        }

        // Example: a Box 1 value that fails both amount patterns yields "You can only enter up to
        // 12 numeric characters in Box 1.|Please enter a valid amount in Box 1.".
        var errorMessages = string.Join("|", errorMessageList);

        // Membership in these sets is checked by exact field name. A failing field that is in
        // neither set affects only valid and the messages.
        if (_payerFields.Contains(group.field))
        {
          isPayerValid = false;
        }

        if (_recipientFields.Contains(group.field))
        {
          isRecipientValid = false;
        }

        // Writes one "field":"messages" pair. The messages are inserted as they are.
        formErrorMessageList.Add($"\"{group.field}\":\"{errorMessages}\"");
      }

      // The side flags are added as the string "false", not as a boolean, and only when that side
      // failed.
      if (!isPayerValid)
      {
        formErrorMessageList.Add($"\"{"isPayerValid"}\":\"{"false"}\"");
      }

      if (!isRecipientValid)
      {
        formErrorMessageList.Add($"\"{"isRecipientValid"}\":\"{"false"}\"");
      }

      // Load all form messages into json message
      var formMessages = string.Join("|", formErrorMessageSet);

      // The "form" entry is added only when at least one message exists. Example for a missing Box
      // 2 only: { "Outstanding_mortgage_":"Box 2 is required.", "form":"Box 2 is required." }.
      if(formMessages.Length > 0)
      {
        formErrorMessageList.Add($"\"{"form"}\":\"{formMessages}\"");
      }

      // Pairs are joined with ", " inside braces with a space on each side. The result is built by
      // string concatenation, not by a JSON serializer.
      var messages = "{ " + string.Join(", ", formErrorMessageList) + " }";

      // Return the validation result
      ValidationResult result = new ValidationResult(Id, valid, messages);

      return result;
    }

  /// <summary>
  /// Validate fields.
  /// </summary>
  private void FormValidation()
  {
    
            // Size rule: the value must match up to 10 digits, optionally followed by a dot and 1
            // or 2 decimals, which is where "12 numeric characters" comes from. For example,
            // "1234567890.12" matches and "12345678901" does not. An empty amount skips the check
            // because of the IsEmpty guard.
            ValidateTrue(
                !Mortgage_interest_.IsEmpty() &&
                !Mortgage_interest_.IsMatch("^([0-9]{1,10}[.][0-9]{1,2}|[0-9]{1,10}|^$)$"),
                "You can only enter up to 12 numeric characters in Box 1.",
                new string[] { "Mortgage_interest_" }
          );

            ValidateTrue(
                !Outstanding_mortgage_.IsEmpty() &&
                !Outstanding_mortgage_.IsMatch("^([0-9]{1,10}[.][0-9]{1,2}|[0-9]{1,10}|^$)$"),
                "You can only enter up to 12 numeric characters in Box 2.",
                new string[] { "Outstanding_mortgage_" }
          );

            ValidateTrue(
                !Refund_overpaid_interest_.IsEmpty() &&
                !Refund_overpaid_interest_.IsMatch("^([0-9]{1,10}[.][0-9]{1,2}|[0-9]{1,10}|^$)$"),
                "You can only enter up to 12 numeric characters in Box 4.",
                new string[] { "Refund_overpaid_interest_" }
          );

            ValidateTrue(
                !Mortgage_insurance_premiums_.IsEmpty() &&
                !Mortgage_insurance_premiums_.IsMatch("^([0-9]{1,10}[.][0-9]{1,2}|[0-9]{1,10}|^$)$"),
                "You can only enter up to 12 numeric characters in Box 5.",
                new string[] { "Mortgage_insurance_premiums_" }
          );

            ValidateTrue(
                !Points_paid_.IsEmpty() &&
                !Points_paid_.IsMatch("^([0-9]{1,10}[.][0-9]{1,2}|[0-9]{1,10}|^$)$"),
                "You can only enter up to 12 numeric characters in Box 6.",
                new string[] { "Points_paid_" }
          );

            // Format rule: one or more digits, optionally followed by an optional dot and 1 or 2
            // digits. Neither pattern accepts a sign, so text beginning with "-" fails both, and
            // both messages land on the same field.
            ValidateTrue(
                !Mortgage_interest_.IsEmpty() &&
                !Mortgage_interest_.IsMatch("^\\d+(\\.?\\d{1,2})?$"),
                "Please enter a valid amount in Box 1.",
                new string[] { "Mortgage_interest_" }
          );

            ValidateTrue(
                !Outstanding_mortgage_.IsEmpty() &&
                !Outstanding_mortgage_.IsMatch("^\\d+(\\.?\\d{1,2})?$"),
                "Please enter a valid amount in Box 2.",
                new string[] { "Outstanding_mortgage_" }
          );

            ValidateTrue(
                !Refund_overpaid_interest_.IsEmpty() &&
                !Refund_overpaid_interest_.IsMatch("^\\d+(\\.?\\d{1,2})?$"),
                "Please enter a valid amount in Box 4.",
                new string[] { "Refund_overpaid_interest_" }
          );

            ValidateTrue(
                !Mortgage_insurance_premiums_.IsEmpty() &&
                !Mortgage_insurance_premiums_.IsMatch("^\\d+(\\.?\\d{1,2})?$"),
                "Please enter a valid amount in Box 5.",
                new string[] { "Mortgage_insurance_premiums_" }
          );

            ValidateTrue(
                !Points_paid_.IsEmpty() &&
                !Points_paid_.IsMatch("^\\d+(\\.?\\d{1,2})?$"),
                "Please enter a valid amount in Box 6.",
                new string[] { "Points_paid_" }
          );

            // Box 2 is the only amount box that must be present.
            ValidateTrue(
                Outstanding_mortgage_.IsEmpty(),
                "Box 2 is required.",
                new string[] { "Outstanding_mortgage_" }
          );

            // Unlike Box 11, this rule has no IsEmpty guard. Whether a blank Box 3 passes depends
            // on how IsBetween handles a null date.
            ValidateTrue(
                !Mortgage_origination_date_.IsBetween("01/01/1800", "12/31/2020"),
                "Please enter a date between 1/1/1800 and 12/31/2020 in Box 3.",
                new string[] { "Mortgage_origination_date_" }
          );

            // This rule and the next together require Box 8 exactly when Box 7 is not true. The
            // error is attached to both fields, so both show it and both appear in the grouped
            // message.
            ValidateTrue(
                address_securing_property_.IsTrue() &&
                !Description_property1_.IsEmpty(),
                "Box 8 must be blank if Box 7 is True.",
                new string[] { "address_securing_property_", "Description_property1_" }
          );

            // A Box 7 that is null or false falls on this side whenever IsTrue is false, and then
            // Box 8 must hold text.
            ValidateTrue(
                !address_securing_property_.IsTrue() &&
                Description_property1_.IsEmpty(),
                "Box 8 is required if Box 7 is not True.",
                new string[] { "address_securing_property_", "Description_property1_" }
          );

            // For a form that is not corrected, Box 9 may be blank or from 2 to 9999. For example,
            // 1 fails here, while 1 on a corrected form passes the next rule.
            ValidateTrue(
                !CORRECTED_.IsTrue() &&
                !Number_properties_.IsEmpty() &&
                (Number_properties_.IsLessThan(2m) || Number_properties_.IsGreaterThan(9999m)),
                "Box 9 must be greater than 1 but less than 10000, or left blank.",
                new string[] { "Number_properties_" }
          );

            // For a corrected form, the lower bound drops to 1, so 0 still fails and 1 to 9999
            // pass.
            ValidateTrue(
                CORRECTED_.IsTrue() &&
                !Number_properties_.IsEmpty() &&
                (Number_properties_.IsLessThan(1m) || Number_properties_.IsGreaterThan(9999m)),
                "Box 9 must be greater than zero or blank.",
                new string[] { "Number_properties_" }
          );

            // Box 11 is optional. It is checked against the same 1800 to 2020 range only when a
            // date is present.
            ValidateTrue(
                !Mortgage_acquisition_date_.IsEmpty() &&
                !Mortgage_acquisition_date_.IsBetween("01/01/1800", "12/31/2020"),
                "Date in Box 11 must be between 1/1/1800 - 12/31/2020 if entered.",
                new string[] { "Mortgage_acquisition_date_" }
          );

    } // End FormValidation

      
      
  /// <summary>
  /// Adds an error for each field when the expression is true.
  /// </summary>
  /// <param name="trueExpression">Expression that flags an error when it evaluates to true.</param>
  /// <param name="message">Message to display if expression evaluates to true.</param>
  /// <param name="fields">The fields to display the message in.</param>
  private void ValidateTrue(bool trueExpression, string message, params string[] fields)
    {

      // One ValidatorResult is added per listed field, each with IsValid false. A two-field rule
      // therefore produces two entries that group under two different field names.
      if (trueExpression)
      {
        foreach(string f in fields)
        {
          _formErrors.Add(new ValidatorResult(false, message, f));
        }
      }
    }

    /// <summary>
    /// Adds an error for each field when the expression is false.
    /// </summary>
    /// <param name="falseExpression">Expression that flags an error when it evaluates to false.</param>
    /// <param name="message">Message to display if expression evaluates to false.</param>
    /// <param name="fields">The fields to display the message in.</param>
    private void ValidateFalse(bool falseExpression, string message, params string[] fields)
    {

      // The inverse of ValidateTrue: entries are added when the expression is false. The per-field
      // expansion is the same.
      if (!falseExpression)
      {
        foreach(string f in fields)
        {
          _formErrors.Add(new ValidatorResult(false, message, f));
        }
      }
    }


    #endregion

    /// <summary>
    /// Serializes this object into a list of FieldData objects.
    /// </summary>
    /// <returns>List of FieldData</returns>
    public List<FieldData> ToFieldData()
    {

      // Each entry's Name is the property name followed by "#". The FieldData subtype follows the
      // property type: string, decimal, date, bool or int. Values are read through the property
      // getters, so the exported strings carry the same truncation and upper-casing. Id is not
      // exported.
      List<FieldData> FieldDatas = new List<FieldData>
      {
    new FieldDataString
    {
      Name = "LENDERS_TIN_#",
		  Value = LENDERS_TIN_,
						 },
		new FieldDataString
    {
      Name = "LENDERS_name1_#",
		  Value = LENDERS_name1_,
						 },
		new FieldDataString
    {
      Name = "LENDERS_street_address1_#",
		  Value = LENDERS_street_address1_,
						 },
		new FieldDataString
    {
      Name = "LENDERS_street_address2_#",
		  Value = LENDERS_street_address2_,
						 },
		new FieldDataString
    {
      Name = "LENDERS_city_#",
		  Value = LENDERS_city_,
						 },
		new FieldDataString
    {
      Name = "LENDERS_state_#",
		  Value = LENDERS_state_,
						 },
		new FieldDataString
    {
      Name = "LENDERS_country_#",
		  Value = LENDERS_country_,
						 },
		new FieldDataString
    {
      Name = "LENDERS_postal_code_#",
		  Value = LENDERS_postal_code_,
						 },
		new FieldDataString
    {
      Name = "LENDERS_telephone_number_#",
		  Value = LENDERS_telephone_number_,
						 },
		new FieldDataString
    {
      Name = "LENDERS_email_#",
		  Value = LENDERS_email_,
						 },
		new FieldDataString
    {
      Name = "BORROWERS_TIN_#",
		  Value = BORROWERS_TIN_,
						 },
		new FieldDataString
    {
      Name = "BORROWERS_name1_#",
		  Value = BORROWERS_name1_,
						 },
		new FieldDataString
    {
      Name = "BORROWERS_name2_#",
		  Value = BORROWERS_name2_,
						 },
		new FieldDataString
    {
      Name = "BORROWERS_address1_#",
		  Value = BORROWERS_address1_,
						 },
		new FieldDataString
    {
      Name = "BORROWERS_address2_#",
		  Value = BORROWERS_address2_,
						 },
		new FieldDataString
    {
      Name = "BORROWERS_city_#",
		  Value = BORROWERS_city_,
						 },
		new FieldDataString
    {
      Name = "BORROWERS_state_#",
		  Value = BORROWERS_state_,
						 },
		new FieldDataString
    {
      Name = "BORROWERS_country_#",
		  Value = BORROWERS_country_,
						 },
		new FieldDataString
    {
      Name = "BORROWERS_ZIP_#",
		  Value = BORROWERS_ZIP_,
						 },
		new FieldDataString
    {
      Name = "Borrowers_phone_#",
		  Value = Borrowers_phone_,
						 },
		new FieldDataString
    {
      Name = "Borrowers_email_#",
		  Value = Borrowers_email_,
						 },
		new FieldDataDecimal
    {
      Name = "Mortgage_interest_#",
		  Value = Mortgage_interest_,
						 },
		new FieldDataDecimal
    {
      Name = "Outstanding_mortgage_#",
		  Value = Outstanding_mortgage_,
						 },
		new FieldDataDate
    {
      Name = "Mortgage_origination_date_#",
		  Value = Mortgage_origination_date_,
						 },
		new FieldDataDecimal
    {
      Name = "Refund_overpaid_interest_#",
		  Value = Refund_overpaid_interest_,
						 },
		new FieldDataDecimal
    {
      Name = "Mortgage_insurance_premiums_#",
		  Value = Mortgage_insurance_premiums_,
						 },
		new FieldDataDecimal
    {
      Name = "Points_paid_#",
		  Value = Points_paid_,
						 },
		new FieldDataBool
    {
      Name = "address_securing_property_#",
		  Value = address_securing_property_,
						 },
		new FieldDataString
    {
      Name = "Description_property1_#",
		  Value = Description_property1_,
						 },
		new FieldDataInt
    {
      Name = "Number_properties_#",
		  Value = Number_properties_,
						 },
		new FieldDataString
    {
      Name = "Other1_a#",
		  Value = Other1_a,
						 },
		new FieldDataDate
    {
      Name = "Mortgage_acquisition_date_#",
		  Value = Mortgage_acquisition_date_,
						 },
		
		new FieldDataString
    {
      Name = "Account_number_#",
		  Value = Account_number_,
						 },
		
		new FieldDataBool
    {
      Name = "CORRECTED_#",
		  Value = CORRECTED_,
    },
		new FieldDataString
    {
      Name = "BORROWERS_city_state_country_zip_#",
		  Value = BORROWERS_city_state_country_zip_,
    },
		new FieldDataString
    {
      Name = "LENDERS_city_state_country_zip_#",
		  Value = LENDERS_city_state_country_zip_,
},
		
		new FieldDataBool
    {
      Name = "VOID_#",
		  Value = VOID_,
						 },
		
                                                              };


			
                                                    



      // The list is newly built on each call, so changing it does not affect the form.
      return FieldDatas;
    }
    /// <summary>
    /// Removes a leading underscore that is followed by a digit.
    /// </summary>
    /// <param name="value"></param>
    /// <returns></returns>
    private string StripLeadingUnderscore(string value)
    {
      // value must not be null, because Length is read directly. For example, "_1a" becomes "1a",
      // while "_a" and "_" are returned unchanged.
      if (value.Length >= 2)
      {
        if (value[0] == '_' && Char.IsDigit(value[1]))
        {
          return value.Substring(1);
        }
      }

      return value;
    }
  }
    #endregion
}
