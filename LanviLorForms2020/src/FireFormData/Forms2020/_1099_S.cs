/*
 * Holds the data for one 1099-S form: filer (payer) and transferor (recipient) details, closing
 * date, amounts, checkboxes and a property description. It also checks that data and exports it as
 * named field values. String properties pass their values through Truncate on both set and get,
 * and state and country values are also upper-cased. Validate clears the shared error list, adds
 * per-field required and format results, then calls FormValidation for rules that span several
 * boxes. It then groups the failures by field into a JSON-style string. ToFieldData reads the same
 * properties to produce a list of name/value entries whose names carry a trailing "#".
 */
using System;
using System.Collections.Generic;
using FireFormInterfaces;
using System.Linq;
using FireFormInterfaces.Forms2020;
using LanviLor;
using FireFormValidations;

namespace FireFormData.Forms2020
{
	/// <summary>
	/// The attributes tie the class to year 2020 and form type "1099-S" and name
	/// _1099_S_DatabaseOperations as its data-operation class. The explicit IFireFormPayer and
	/// IFireFormRecipient members further down map generic payer/recipient names onto the filer and
	/// transferor properties.
	/// </summary>
	[FormYear(2020), FormType("1099-S"), DataObject, DataOperationClass(typeof(_1099_S_DatabaseOperations))]
	public class _1099_S : I_1099_S, IId, IFormValidation, IFireFormPayer, IFireFormRecipient {
		/// <summary>
		/// Backing fields for the string properties; they are read and written only through the
		/// properties, which apply the Truncate limits.
		/// </summary>
		private string _FILERS_federal_ID_no_;
		private string _FILERS_Name1_;
		private string _FILERS_address1_;
		private string _FILERS_address2_;
		private string _FILERS_city_;
		private string _FILERS_state_;
		private string _FILERS_country_code_;
		private string _FILERS_ZIP_code_;
		private string _FILERS_telephone_number_;
		private string _FILERS_email_;
		private string _TRANSFERORS_TIN_;
		private string _TRANSFERORS_Name1_;
		private string _TRANSFERORS_Name2_;
		private string _TRANSFERORS_Address1_;
		private string _TRANSFERORS_Address2_;
		private string _TRANSFERORS_city_;
		private string _TRANSFERORS_state_;
		private string _TRANSFERORS_country_;
		private string _TRANSFERORS_ZIP_;
		private string _TRANSFERORS_email_;
		private string _TRANSFERORS_phone_;
		private string _Address_legal_description_;
		private string _Account_number_;
		/// <summary>
		/// Per-call validation state: _formErrors is cleared at the start of each Validate. The two
		/// sets record which field names belong to the payer and recipient sections so that
		/// failures can be attributed to them. Because they are sets and are not cleared, re-adding
		/// the same names on later calls changes nothing.
		/// </summary>
		private List<ValidatorResult> _formErrors = new List<ValidatorResult>();
		private HashSet<string> _payerFields = new HashSet<string>();
		private HashSet<string> _recipientFields = new HashSet<string>();

		/// <summary>
		/// Returns a new, empty list each call, since the source array has no elements.
		/// </summary>
		public List<string> StateFilingList() {
			var stateFiling = new string[] { };
			return new List<string>( stateFiling );
		}

		#region Public properties

		/// <summary>
		/// Record key; Validate passes it into the ValidationResult so callers can match the result
		/// to this form.
		/// </summary>
		public long Id { get; set; }

		/// <remarks><summary>
		/// Payer's information\nFederal identification no.
		///</summary></remarks>
		public string FILERS_federal_ID_no_ { get => _FILERS_federal_ID_no_?.Truncate(11); set => _FILERS_federal_ID_no_ = value?.Truncate(11); }

		/// <remarks><summary>
		/// Name
		///</summary></remarks>
		public string FILERS_Name1_ { get => _FILERS_Name1_?.Truncate(250); set => _FILERS_Name1_ = value?.Truncate(250); }

		/// <remarks><summary>
		/// Address
		///</summary></remarks>
		public string FILERS_address1_ { get => _FILERS_address1_?.Truncate(250); set => _FILERS_address1_ = value?.Truncate(250); }

		/// <remarks><summary>
		/// Address Line 2
		///</summary></remarks>
		public string FILERS_address2_ { get => _FILERS_address2_?.Truncate(250); set => _FILERS_address2_ = value?.Truncate(250); }

		/// <remarks><summary>
		/// City
		///</summary></remarks>
		public string FILERS_city_ { get => _FILERS_city_?.Truncate(60); set => _FILERS_city_ = value?.Truncate(60); }

		/// <remarks><summary>
		/// State (XX)
		///</summary></remarks>
		public string FILERS_state_ { get => _FILERS_state_?.Truncate(25).ToUpper(); set => _FILERS_state_ = value?.Truncate(25).ToUpper(); }

		/// <remarks><summary>
		/// Country code
		///</summary></remarks>
		public string FILERS_country_code_ { get => _FILERS_country_code_?.Truncate(100).ToUpper(); set => _FILERS_country_code_ = value?.Truncate(100).ToUpper(); }

		/// <remarks><summary>
		/// ZIP code
		///</summary></remarks>
		public string FILERS_ZIP_code_ { get => _FILERS_ZIP_code_?.Truncate(15); set => _FILERS_ZIP_code_ = value?.Truncate(15); }

		/// <remarks><summary>
		/// Telephone no.
		///</summary></remarks>
		public string FILERS_telephone_number_ { get => _FILERS_telephone_number_?.Truncate(25); set => _FILERS_telephone_number_ = value?.Truncate(25); }

		/// <remarks><summary>
		/// Email
		///</summary></remarks>
		public string FILERS_email_ { get => _FILERS_email_?.Truncate(250); set => _FILERS_email_ = value?.Truncate(250); }

		/// <remarks><summary>
		/// TRANSFEROR'S identification no.\nTIN
		///</summary></remarks>
		public string TRANSFERORS_TIN_ { get => _TRANSFERORS_TIN_?.Truncate(11); set => _TRANSFERORS_TIN_ = value?.Truncate(11); }

		/// <remarks><summary>
		/// Name
		///</summary></remarks>
		public string TRANSFERORS_Name1_ { get => _TRANSFERORS_Name1_?.Truncate(250); set => _TRANSFERORS_Name1_ = value?.Truncate(250); }

		/// <remarks><summary>
		/// Name
		///</summary></remarks>
		public string TRANSFERORS_Name2_ { get => _TRANSFERORS_Name2_?.Truncate(250); set => _TRANSFERORS_Name2_ = value?.Truncate(250); }

		/// <remarks><summary>
		/// Address
		///</summary></remarks>
		public string TRANSFERORS_Address1_ { get => _TRANSFERORS_Address1_?.Truncate(250); set => _TRANSFERORS_Address1_ = value?.Truncate(250); }

		/// <remarks><summary>
		/// Address Line 2
		///</summary></remarks>
		public string TRANSFERORS_Address2_ { get => _TRANSFERORS_Address2_?.Truncate(250); set => _TRANSFERORS_Address2_ = value?.Truncate(250); }

		/// <remarks><summary>
		/// City
		///</summary></remarks>
		public string TRANSFERORS_city_ { get => _TRANSFERORS_city_?.Truncate(60); set => _TRANSFERORS_city_ = value?.Truncate(60); }

		/// <remarks><summary>
		/// State (XX)
		///</summary></remarks>
		public string TRANSFERORS_state_ { get => _TRANSFERORS_state_?.Truncate(25).ToUpper(); set => _TRANSFERORS_state_ = value?.Truncate(25).ToUpper(); }

		/// <remarks><summary>
		/// Country code
		///</summary></remarks>
		public string TRANSFERORS_country_ { get => _TRANSFERORS_country_?.Truncate(100).ToUpper(); set => _TRANSFERORS_country_ = value?.Truncate(100).ToUpper(); }

		/// <remarks><summary>
		/// ZIP code
		///</summary></remarks>
		public string TRANSFERORS_ZIP_ { get => _TRANSFERORS_ZIP_?.Truncate(15); set => _TRANSFERORS_ZIP_ = value?.Truncate(15); }

		/// <remarks><summary>
		/// Email
		///</summary></remarks>
		public string TRANSFERORS_email_ { get => _TRANSFERORS_email_?.Truncate(250); set => _TRANSFERORS_email_ = value?.Truncate(250); }

		/// <remarks><summary>
		/// Telephone No.
		///</summary></remarks>
		public string TRANSFERORS_phone_ { get => _TRANSFERORS_phone_?.Truncate(25); set => _TRANSFERORS_phone_ = value?.Truncate(25); }

		/// <remarks><summary>
		/// Date of closing
		///</summary></remarks>
		public DateTime? Date_closing_ { get; set; }

		/// <remarks><summary>
		/// Gross proceeds
		///</summary></remarks>
		public decimal? Gross_proceeds_ { get; set; }

		/// <remarks><summary>
		/// Address or legal description
		///</summary></remarks>
		public string Address_legal_description_ { get => _Address_legal_description_?.Truncate(120); set => _Address_legal_description_ = value?.Truncate(120); }

		/// <remarks><summary>
		/// Transferor received property for use as a residence
		///</summary></remarks>
		public bool? transferor_received_property_ { get; set; }

		/// <remarks><summary>
		/// Transferor foreign person
		///</summary></remarks>
		public bool? transferor_foreign_person_ { get; set; }

		/// <remarks><summary>
		/// Buyer's part of real estate tax
		///</summary></remarks>
		public decimal? Buyers_realestate_tax_ { get; set; }

		/// <remarks><summary>
		/// Account number
		///</summary></remarks>
		public string Account_number_ { get => _Account_number_?.Truncate(20); set => _Account_number_ = value?.Truncate(20); }

		/// <remarks><summary>
		/// CORRECTED (if checked)
		///</summary></remarks>
		public bool? CORRECTED_ { get; set; }

		/// <remarks><summary>
		/// VOID (if checked)
		///</summary></remarks>
		public bool? VOID_ { get; set; }

		/// <summary>
		/// Built on each read from the already truncated and upper-cased filer getters, so it
		/// reflects the stored values after those rules. It is a read-only value and is exported by
		/// ToFieldData but not validated.
		/// </summary>
		public string FILERS_city_state_country_zip_ => new CityStateZipCountryFormatter() { City = FILERS_city_, State = FILERS_state_, Zip = FILERS_ZIP_code_, Country = FILERS_country_code_ }.Format();

		/// <summary>
		/// Same composition for the transferor. The country comes from TRANSFERORS_country_, which
		/// is upper-cased like the filer country code.
		/// </summary>
		public string TRANSFERORS_city_state_country_zip_ => new CityStateZipCountryFormatter() { City = TRANSFERORS_city_, State = TRANSFERORS_state_, Zip = TRANSFERORS_ZIP_, Country = TRANSFERORS_country_ }.Format();

		#endregion

		#region IFireFormsPayer implementations
		/// <summary>
		/// Explicit interface members route through the public properties, so writes through
		/// IFireFormPayer get the same Truncate and upper-case handling as direct writes.
		/// </summary>
		string IFireFormPayer.TinNumber { get => FILERS_federal_ID_no_; set => FILERS_federal_ID_no_ = value; }
		string IFireFormPayer.Name { get => FILERS_Name1_; set => FILERS_Name1_ = value; }
		string IFireFormPayer.StreetAddress { get => FILERS_address1_; set => FILERS_address1_ = value; }
		string IFireFormPayer.StreetAddress2 { get => FILERS_address2_; set => FILERS_address2_ = value; }
		string IFireFormPayer.City { get => FILERS_city_; set => FILERS_city_ = value; }
		/// <summary>
		/// State written through the interface is upper-cased by FILERS_state_, for example "ny" is
		/// stored as "NY".
		/// </summary>
		string IFireFormPayer.State { get => FILERS_state_; set => FILERS_state_ = value; }
		string IFireFormPayer.Country { get => FILERS_country_code_; set => FILERS_country_code_ = value; }
		string IFireFormPayer.PostalCode { get => FILERS_ZIP_code_; set => FILERS_ZIP_code_ = value; }
		string IFireFormPayer.PhoneNumber { get => FILERS_telephone_number_; set => FILERS_telephone_number_ = value; }
		string IFireFormPayer.Email { get => FILERS_email_; set => FILERS_email_ = value; }
		#endregion IFireFormsPayer implementations

		#region IFireFormsRecipient implementations
		/// <summary>
		/// Recipient TIN maps to TRANSFERORS_TIN_, the one transferor field that Validate marks as
		/// required.
		/// </summary>
		string IFireFormRecipient.TinNumber { get => TRANSFERORS_TIN_; set => TRANSFERORS_TIN_ = value; }
		/// <summary>
		/// FirstName and LastName map to the two transferor name lines in order: Name1 is read as
		/// first name and Name2 as last name.
		/// </summary>
		string IFireFormRecipient.FirstName { get => TRANSFERORS_Name1_; set => TRANSFERORS_Name1_ = value; }
		string IFireFormRecipient.LastName { get => TRANSFERORS_Name2_; set => TRANSFERORS_Name2_ = value; }
		string IFireFormRecipient.StreetAddress1 { get => TRANSFERORS_Address1_; set => TRANSFERORS_Address1_ = value; }
		string IFireFormRecipient.StreetAddress2 { get => TRANSFERORS_Address2_; set => TRANSFERORS_Address2_ = value; }
		string IFireFormRecipient.City { get => TRANSFERORS_city_; set => TRANSFERORS_city_ = value; }
		string IFireFormRecipient.State { get => TRANSFERORS_state_; set => TRANSFERORS_state_ = value; }
		string IFireFormRecipient.Country { get => TRANSFERORS_country_; set => TRANSFERORS_country_ = value; }
		string IFireFormRecipient.PostalCode { get => TRANSFERORS_ZIP_; set => TRANSFERORS_ZIP_ = value; }
		string IFireFormRecipient.Email { get => TRANSFERORS_email_; set => TRANSFERORS_email_ = value; }
		string IFireFormRecipient.PhoneNumber { get => TRANSFERORS_phone_; set => TRANSFERORS_phone_ = value; }
		/// <summary>
		/// MiddleName and Suffix have no backing storage: reads always give an empty string and
		/// writes are discarded.
		/// </summary>
		string IFireFormRecipient.MiddleName { get => ""; set { } }
		string IFireFormRecipient.Suffix { get => ""; set { } }
		#endregion IFireFormsRecipient implementations

		#region Form Validation
		/// <summary>
		/// Validates individual properties as defined in the view model. Also calls
		/// FormValidation for cross-property validations defined by each specific form.
		/// </summary>
		/// <returns>ValidationResult containing state and message.</returns>
		public ValidationResult Validate() {
			// Clearing first keeps results from earlier calls out of this run. Without it, errors
			// already corrected would still be reported.
			_formErrors.Clear();

			#region Payer Required Fields
			// Each Validators call adds its result to the list whether or not it passes. Only
			// entries with IsValid false are used when the output is built.
			_formErrors.Add(Validators.IsRequired(FILERS_federal_ID_no_, "FILERS_federal_ID_no_"));
			_payerFields.Add("FILERS_federal_ID_no_");

			_formErrors.Add(Validators.IsRequired(FILERS_Name1_, "FILERS_Name1_"));
			// The name gets two checks. If both fail, the field ends up with two messages joined
			// by "|".
			_formErrors.Add(Validators.Payer_Name(FILERS_Name1_, "FILERS_Name1_"));
			_payerFields.Add("FILERS_Name1_");

			//
			// Optional
			//
			_payerFields.Add("FILERS_address1_");

			//
			// Optional
			//
			_payerFields.Add("FILERS_address2_");

			//
			// Optional
			//
			_payerFields.Add("FILERS_city_");

			// State is both required and checked by Payer_States. For example, an empty state can
			// fail both, giving "FILERS_state_":"msgA|msgB" if the messages differ.
			_formErrors.Add(Validators.IsRequired(FILERS_state_, "FILERS_state_"));
			_formErrors.Add(Validators.Payer_States(FILERS_state_, "FILERS_state_"));
			_payerFields.Add("FILERS_state_");

			//
			// Optional
			//
			_payerFields.Add("FILERS_country_code_");

			//
			// Optional
			//
			_payerFields.Add("FILERS_ZIP_code_");

			//
			// Optional
			//
			_payerFields.Add("FILERS_telephone_number_");

			//
			// Optional
			//
			_payerFields.Add("FILERS_email_");

			#endregion

			#region Recipient Required Fields
			// The only required transferor field checked here. The other transferor names are
			// registered only so that a cross-field error on them would mark the recipient section
			// invalid.
			_formErrors.Add(Validators.IsRequired(TRANSFERORS_TIN_, "TRANSFERORS_TIN_"));
			_recipientFields.Add("TRANSFERORS_TIN_");

			//
			// Optional
			//
			_recipientFields.Add("TRANSFERORS_Name1_");

			//
			// Optional
			//
			_recipientFields.Add("TRANSFERORS_Name2_");

			//
			// Optional
			//
			_recipientFields.Add("TRANSFERORS_Address1_");

			//
			// Optional
			//
			_recipientFields.Add("TRANSFERORS_Address2_");

			//
			// Optional
			//
			_recipientFields.Add("TRANSFERORS_city_");

			//
			// Optional
			//
			_recipientFields.Add("TRANSFERORS_state_");

			//
			// Optional
			//
			_recipientFields.Add("TRANSFERORS_country_");

			//
			// Optional
			//
			_recipientFields.Add("TRANSFERORS_ZIP_");

			//
			// Optional
			//
			_recipientFields.Add("TRANSFERORS_email_");

			//
			// Optional
			//
			_recipientFields.Add("TRANSFERORS_phone_");

			#endregion

			// Runs after the per-field checks so that its errors land in the same list and are
			// grouped together with them.
			FormValidation();

			var jsonFormErrors = new List<string>();
			var formMessages = new HashSet<string>();

			// noErrors stays true only if no invalid result exists at all. The two section flags
			// turn false only when a failing field is in the matching name set.
			var noErrors = true;
			var isPayerValid = true;
			var isRecipientValid = true;

			// Keeps failing results only and groups them by field name. A field with several
			// failed checks becomes one group holding all its results.
			var groupedFormErrors = from q in _formErrors where q.IsValid == false group q by q.Field into g select new { field = g.Key, validators = g.ToList() };

			foreach (var fieldGroup in groupedFormErrors) {
				noErrors = false;
				var error = new List<string>();

				foreach (var validator in fieldGroup.validators) {
					// Removes duplicate messages within one field, for example when the same
					// message was added twice for a field, while keeping their first-seen order.
					if (!error.Contains(validator.Message)) {
						error.Add(validator.Message);
					}
					// Collects every distinct message across all fields for the form-level
					// summary. The HashSet drops repeats, so the box 2/box 6 message that is added
					// for two fields appears once here.
					formMessages.Add(validator.Message);
				}

				var message = string.Join("|", error);

				// A field can count for the payer, the recipient or neither. Fields such as
				// Date_closing_ belong to neither set, so their errors leave both section flags
				// true.
				if (_payerFields.Contains(fieldGroup.field)) {
					isPayerValid = false;
				}

				if (_recipientFields.Contains(fieldGroup.field)) {
					isRecipientValid = false;
				}

				// Emits one "field":"messages" pair per failing field. Messages are inserted as
				// they are, between quotes.
				jsonFormErrors.Add($"\"{fieldGroup.field}\":\"{message}\"");
			}

			if (!isPayerValid) {
				jsonFormErrors.Add($"\"isPayerValid\":\"false\"");
			}

			if (!isRecipientValid) {
				jsonFormErrors.Add($"\"isRecipientValid\":\"false\"");
			}

			// All distinct messages joined by "|". It is only emitted when at least one failure
			// exists, so a valid form yields "{  }".
			var formMessage = string.Join("|", formMessages);
			if (formMessage.Length > 0) {
				jsonFormErrors.Add($"\"form\":\"{formMessage}\"");
			}

			// For example, a missing closing date alone gives { "Date_closing_":"Date in Box 1 is
			// required.", "form":"Date in Box 1 is required." }.
			var jsonErrors = "{ " + string.Join(", ", jsonFormErrors) + " }";

			return new ValidationResult(Id, noErrors, jsonErrors);
		}

		/// <summary>
		/// This is the main function to specifically code cross-property validations.
		/// The IFormValidation interface requires a Validate() method to call this method.
		/// 
		/// The "fields" parameters require a list of the names of form properties that should
		/// be flagged as having errors. The names must match exactly as written in the view model.
		/// Provided no Required validation is done here - required checks should be done as part
		/// of the viewmodel when defining the property.
		/// </summary>
		private void FormValidation() {
			// Each rule below adds one invalid result per listed field when its condition is true.
			// Rules can fire together, and the results are grouped later in Validate.
			ValidateTrue(Date_closing_.IsEmpty(), "Date in Box 1 is required.", nameof(Date_closing_));
			ValidateTrue(Address_legal_description_.IsEmpty(), "Address in Box 3 is required.", nameof(Address_legal_description_));
			// Fails only when both amounts are empty. The message is then attached to both
			// Gross_proceeds_ and Buyers_realestate_tax_, so both fields show it.
			ValidateTrue(Gross_proceeds_.IsEmpty() && Buyers_realestate_tax_.IsEmpty(), "There must be a value in Box 2 or Box 6. You may enter 0.", nameof(Gross_proceeds_), nameof(Buyers_realestate_tax_));
			// Fires when Box 2 holds exactly zero and the residence flag is not true (false or
			// null). For example, Gross_proceeds_ = 0 with the flag unset flags both fields; the
			// same zero with the flag true passes.
			ValidateTrue(!transferor_received_property_.IsTrue() && !Gross_proceeds_.IsEmpty() && Gross_proceeds_.IsEqual(0.0M), "Box 4 must be checked when zero is entered in Box 2.", nameof(Gross_proceeds_), nameof(transferor_received_property_));
			// Range check only runs when a date exists, so an empty date reports just the required
			// message from the earlier rule.
			ValidateTrue(!Date_closing_.IsEmpty() && !Date_closing_.IsBetween("01/01/1800", "12/31/2020"), "Date in Box 1 must be between 1/1/1800 and 12/31/2020.", nameof(Date_closing_));
			// The pattern allows an optional minus, then one to ten digits, optionally followed by
			// a point and one or two digits. For example, 1234567890.12 passes, while an
			// eleven-digit whole part such as 12345678901 fails.
			ValidateTrue(!Gross_proceeds_.IsEmpty() && !Gross_proceeds_.IsMatch(@"^-?([0-9]{1,10}[.][0-9]{1,2}|[0-9]{1,10}|^$)$"), "You can only enter up to 12 numeric characters in Box 2.", nameof(Gross_proceeds_));
			ValidateTrue(!Buyers_realestate_tax_.IsEmpty() && !Buyers_realestate_tax_.IsMatch(@"^-?([0-9]{1,10}[.][0-9]{1,2}|[0-9]{1,10}|^$)$"), "You can only enter up to 12 numeric characters in Box 6.", nameof(Buyers_realestate_tax_));
			// A looser second format check, with no digit limit before the point and at most two
			// decimals. A value with three decimals such as 10.125 fails both this and the length
			// rule, so Box 2 then carries two messages.
			ValidateTrue(!Gross_proceeds_.IsEmpty() && !Gross_proceeds_.IsMatch(@"^-?\d+(\.?\d{1,2})?$"), "Please enter a valid amount in Box 2.", nameof(Gross_proceeds_));
			ValidateTrue(!Buyers_realestate_tax_.IsEmpty() && !Buyers_realestate_tax_.IsMatch(@"^-?\d+(\.?\d{1,2})?$"), "Please enter a valid amount in Box 6.", nameof(Buyers_realestate_tax_));
		}

		/// <summary>
		/// Flags an error when the trueExpression is true.
		/// </summary>
		/// <param name="trueExpression">Expression that returns true or false</param>
		/// <param name="message">The error message to display</param>
		/// <param name="fields">List of field names (strings)</param>
		private void ValidateTrue(bool trueExpression, string message, params string[] fields) {
			// When the condition is false, nothing is added. When it is true, one result is added
			// per name in fields, all with the same message.
			if (trueExpression) {
				foreach (var field in fields) {
					_formErrors.Add(new ValidatorResult(false, message, field));
				}
			}
		}

		/// <summary>
		/// Flags an error when the falseExpression is false.
		/// </summary>
		/// <param name="falseExpression">Expression that returns true or false</param>
		/// <param name="message">The error message to display</param>
		/// <param name="fields">List of field names (strings)</param>
		private void ValidateFalse(bool falseExpression, string message, params string[] fields) {
			// Mirror of ValidateTrue: adds one result per field name when the expression is false
			// instead of true.
			if (!falseExpression) {
				foreach (var field in fields) {
					_formErrors.Add(new ValidatorResult(false, message, field));
				}
			}
		}
		#endregion

		#region FIELDNAME Support

		/// <summary>
		/// Builds a fresh list on each call, typed by value kind (string, date, decimal, bool).
		/// Each entry is named after its property plus "#". Values come from the getters, so
		/// strings appear after Truncate and upper-casing.
		/// </summary>
		public List<FieldData> ToFieldData() {
			List<FieldData> fieldData = new List<FieldData>();
			fieldData.Add(new FieldDataString() { Name = "FILERS_federal_ID_no_#", Value = FILERS_federal_ID_no_ });
			fieldData.Add(new FieldDataString() { Name = "FILERS_Name1_#", Value = FILERS_Name1_ });
			fieldData.Add(new FieldDataString() { Name = "FILERS_address1_#", Value = FILERS_address1_ });
			fieldData.Add(new FieldDataString() { Name = "FILERS_address2_#", Value = FILERS_address2_ });
			fieldData.Add(new FieldDataString() { Name = "FILERS_city_#", Value = FILERS_city_ });
			fieldData.Add(new FieldDataString() { Name = "FILERS_state_#", Value = FILERS_state_ });
			fieldData.Add(new FieldDataString() { Name = "FILERS_country_code_#", Value = FILERS_country_code_ });
			fieldData.Add(new FieldDataString() { Name = "FILERS_ZIP_code_#", Value = FILERS_ZIP_code_ });
			fieldData.Add(new FieldDataString() { Name = "FILERS_telephone_number_#", Value = FILERS_telephone_number_ });
			fieldData.Add(new FieldDataString() { Name = "FILERS_email_#", Value = FILERS_email_ });
			fieldData.Add(new FieldDataString() { Name = "TRANSFERORS_TIN_#", Value = TRANSFERORS_TIN_ });
			fieldData.Add(new FieldDataString() { Name = "TRANSFERORS_Name1_#", Value = TRANSFERORS_Name1_ });
			fieldData.Add(new FieldDataString() { Name = "TRANSFERORS_Name2_#", Value = TRANSFERORS_Name2_ });
			fieldData.Add(new FieldDataString() { Name = "TRANSFERORS_Address1_#", Value = TRANSFERORS_Address1_ });
			fieldData.Add(new FieldDataString() { Name = "TRANSFERORS_Address2_#", Value = TRANSFERORS_Address2_ });
			fieldData.Add(new FieldDataString() { Name = "TRANSFERORS_city_#", Value = TRANSFERORS_city_ });
			fieldData.Add(new FieldDataString() { Name = "TRANSFERORS_state_#", Value = TRANSFERORS_state_ });
			fieldData.Add(new FieldDataString() { Name = "TRANSFERORS_country_#", Value = TRANSFERORS_country_ });
			fieldData.Add(new FieldDataString() { Name = "TRANSFERORS_ZIP_#", Value = TRANSFERORS_ZIP_ });
			fieldData.Add(new FieldDataString() { Name = "TRANSFERORS_email_#", Value = TRANSFERORS_email_ });
			fieldData.Add(new FieldDataString() { Name = "TRANSFERORS_phone_#", Value = TRANSFERORS_phone_ });
			fieldData.Add(new FieldDataDate() { Name = "Date_closing_#", Value = Date_closing_ });
			fieldData.Add(new FieldDataDecimal() { Name = "Gross_proceeds_#", Value = Gross_proceeds_ });
			fieldData.Add(new FieldDataString() { Name = "Address_legal_description_#", Value = Address_legal_description_ });
			fieldData.Add(new FieldDataBool() { Name = "transferor_received_property_#", Value = transferor_received_property_ });
			fieldData.Add(new FieldDataBool() { Name = "transferor_foreign_person_#", Value = transferor_foreign_person_ });
			fieldData.Add(new FieldDataDecimal() { Name = "Buyers_realestate_tax_#", Value = Buyers_realestate_tax_ });
			fieldData.Add(new FieldDataString() { Name = "Account_number_#", Value = Account_number_ });
			fieldData.Add(new FieldDataBool() { Name = "CORRECTED_#", Value = CORRECTED_ });
			fieldData.Add(new FieldDataBool() { Name = "VOID_#", Value = VOID_ });
			// The two combined address lines are computed on each call from the formatter rather
			// than read from stored fields.
			fieldData.Add(new FieldDataString() { Name = "FILERS_city_state_country_zip_#", Value = FILERS_city_state_country_zip_ });
			fieldData.Add(new FieldDataString() { Name = "TRANSFERORS_city_state_country_zip_#", Value = TRANSFERORS_city_state_country_zip_ });
			return fieldData;
		}
		#endregion

		#region Strip leading underscore from model property name.
		/// <summary>
		/// Strips the leading underscore and number of Model Property
		/// that was added due to variable names not being able to start
		/// with a number, i.e. '_1099DIV_Total_capital_gain_distributions'.
		/// </summary>
		/// <param name="value"></param>
		/// <returns></returns>
		private string StripLeadingUnderscore(string value) {
			// Strings shorter than two characters are returned as they are. The value must not be
			// null, since Length is read first.
			if (value.Length < 2) {
				return value;
			}

			// Only drops the underscore when a digit follows. For example, "_1099DIV_x" becomes
			// "1099DIV_x", while "_abc" is returned unchanged.
			if (value[0] == '_' && char.IsDigit(value[1])) {
				return value.Substring(1);
			}

			return value;
		}
		#endregion
	}
}
