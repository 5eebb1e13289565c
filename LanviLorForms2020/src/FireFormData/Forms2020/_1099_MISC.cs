/*
 * Holds one 2020 1099-MISC record (payer, recipient, amount boxes, two state blocks and flags) and
 * turns it into either a validation report or a flat list of named values. String properties pass
 * text through Truncate with a per-field limit on both set and get, and state and country
 * properties also upper-case it. The payer and recipient interfaces forward to those same
 * properties. Validate clears the shared _formErrors list, runs the per-field checks and then
 * FormValidation's cross-field rules, and groups the failures by field into a JSON-style string.
 * ToFieldData reads every property, in a fixed order, into typed FieldData entries named after the
 * property plus '#'.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using FireFormInterfaces;
using FireFormValidations;
using static FireFormInterfaces.Validators;
using FireFormInterfaces.Forms2020;
using LanviLor;

namespace FireFormData.Forms2020
{
    /// <summary>
    /// The attributes tag the class with year 2020 and form type "1099-MISC" and link it to
    /// _1099_MISC_DatabaseOperations. The interfaces give it an Id, a Validate method, and payer
    /// and recipient views over the same backing fields.
    /// </summary>
    [FormYear(2020), FormType("1099-MISC"), DataObject, DataOperationClass(typeof(_1099_MISC_DatabaseOperations))]
	public class _1099_MISC : I_1099_MISC, IId, IFormValidation, IFireFormPayer, IFireFormRecipient
	{
		/// <summary>
		/// Backing fields for the string properties. Only the setters in this class assign them, so
		/// they always hold text that has already passed through Truncate, and through ToUpper
		/// where the property applies it.
		/// </summary>
		private string _PAYERS_TIN_;

		private string _PAYERS_name_1_;

		private string _PAYERS_street_address_1_;

		private string _PAYERS_street_address_2_;

		private string _PAYERS_city_;

		private string _PAYERS_state_;

		private string _PAYERS_country_;

		private string _PAYERS_postal_code_;

		private string _PAYERS_telephone_no_;

		private string _Payer_email_;

		private string _RECIPIENTS_TIN_;

		private string _RECIPIENTS_name_1_;

		private string _RECIPIENTS_name_2_;

		private string _RECIPIENTS_street_address_1_;

		private string _RECIPIENTS_street_address_2_;

		private string _RECIPIENTS_city_;

		private string _RECIPIENTS_state_;

		private string _RECIPIENTS_country_;

		private string _RECIPIENTS_postal_code_;

		private string _Recipient_email_;

		private string _Recipient_phone_;

		/// <summary>
		/// State code for state block A. Unlike most strings here, its property upper-cases the
		/// value but applies no Truncate limit.
		/// </summary>
		private string _StatePayers_state_a1_;

		private string _StatePayers_state_no_A_;

		private string _StatePayers_state_b1_;

		private string _StatePayers_state_no_B_;

		/// <summary>
		/// Account number, passed through Truncate(20) by its property. The FATCA rules in
		/// FormValidation report it when it is empty while FATCA_filing_requirement_ is true.
		/// </summary>
		private string _Account_number_;

        /// <summary>
        /// State codes accepted for direct-to-state filing. FormValidation checks
        /// StatePayers_state_a1_ and StatePayers_state_b1_ against a list built from this array.
        /// </summary>
        private static readonly string[] StateFiling = { "DE", "NC", "OR", "RI", "VA", "VT", "WI" };

        /// <summary>
        /// Returns a new list on every call, so a caller that edits the returned list cannot change
        /// the shared static array.
        /// </summary>
        public List<string> StateFilingList()
        {
            return new List<string>(StateFiling);
        }

        /// <summary>
        /// Record key. Validate copies it into the ValidationResult so a result can be matched back
        /// to its record.
        /// </summary>
        public long Id { get; set; }

        #region I_1099_MISC Members

        /// <summary>
        /// Truncate runs in both the setter and the getter with the same limit, 11 here. The ?.
        /// keeps a null value null instead of calling Truncate on it.
        /// </summary>
        public string PAYERS_TIN_
		{
            get => _PAYERS_TIN_?.Truncate(11);
            set => _PAYERS_TIN_ = value?.Truncate(11);
        }

		/// <summary>
		/// The payer name is capped at 40, while each recipient name line allows 250.
		/// </summary>
		public string PAYERS_name_1_
		{
            get => _PAYERS_name_1_?.Truncate(40);
            set => _PAYERS_name_1_ = value?.Truncate(40);
        }

		public string PAYERS_street_address_1_
		{
            get => _PAYERS_street_address_1_?.Truncate(250);
            set => _PAYERS_street_address_1_ = value?.Truncate(250);
        }

		public string PAYERS_street_address_2_
		{
            get => _PAYERS_street_address_2_?.Truncate(250);
            set => _PAYERS_street_address_2_ = value?.Truncate(250);
        }

		public string PAYERS_city_
		{
            get => _PAYERS_city_?.Truncate(60);
            set => _PAYERS_city_ = value?.Truncate(60);
        }

		public string PAYERS_state_
		{
            // The ?. short-circuits the whole chain, so a null state stays null and ToUpper never
            // runs on null. A value such as "ny" is stored and returned as "NY".
            get => _PAYERS_state_?.Truncate(25).ToUpper();
            set => _PAYERS_state_ = value?.Truncate(25).ToUpper();
        }

		public string PAYERS_country_
		{
            // Same null-safe chain as the state property, with a limit of 100 and the result
            // upper-cased.
            get => _PAYERS_country_?.Truncate(100).ToUpper();
            set => _PAYERS_country_ = value?.Truncate(100).ToUpper();
        }

		public string PAYERS_postal_code_
		{
            get => _PAYERS_postal_code_?.Truncate(15);
            set => _PAYERS_postal_code_ = value?.Truncate(15);
        }

		public string PAYERS_telephone_no_
		{
            get => _PAYERS_telephone_no_?.Truncate(25);
            set => _PAYERS_telephone_no_ = value?.Truncate(25);
        }

		public string Payer_email_
		{
            get => _Payer_email_?.Truncate(50);
            set => _Payer_email_ = value?.Truncate(50);
        }

		public string RECIPIENTS_TIN_
		{
            get => _RECIPIENTS_TIN_?.Truncate(11);
            set => _RECIPIENTS_TIN_ = value?.Truncate(11);
        }

		public string RECIPIENTS_name_1_
		{
            get => _RECIPIENTS_name_1_?.Truncate(250);
            set => _RECIPIENTS_name_1_ = value?.Truncate(250);
        }

		public string RECIPIENTS_name_2_
		{
            get => _RECIPIENTS_name_2_?.Truncate(250);
            set => _RECIPIENTS_name_2_ = value?.Truncate(250);
        }

		public string RECIPIENTS_street_address_1_
		{
            get => _RECIPIENTS_street_address_1_?.Truncate(250);
            set => _RECIPIENTS_street_address_1_ = value?.Truncate(250);
        }

		public string RECIPIENTS_street_address_2_
		{
            get => _RECIPIENTS_street_address_2_?.Truncate(250);
            set => _RECIPIENTS_street_address_2_ = value?.Truncate(250);
        }

		public string RECIPIENTS_city_
		{
            get => _RECIPIENTS_city_?.Truncate(60);
            set => _RECIPIENTS_city_ = value?.Truncate(60);
        }

		public string RECIPIENTS_state_
		{
            get => _RECIPIENTS_state_?.Truncate(25).ToUpper();
            set => _RECIPIENTS_state_ = value?.Truncate(25).ToUpper();
        }

		public string RECIPIENTS_country_
		{
            get => _RECIPIENTS_country_?.Truncate(100).ToUpper();
            set => _RECIPIENTS_country_ = value?.Truncate(100).ToUpper();
        }

		public string RECIPIENTS_postal_code_
		{
            get => _RECIPIENTS_postal_code_?.Truncate(15);
            set => _RECIPIENTS_postal_code_ = value?.Truncate(15);
        }

		public string Recipient_email_
		{
            get => _Recipient_email_?.Truncate(250);
            set => _Recipient_email_ = value?.Truncate(250);
        }

		public string Recipient_phone_
		{
            get => _Recipient_phone_?.Truncate(25);
            set => _Recipient_phone_ = value?.Truncate(25);
        }

		/// <summary>
		/// Amount boxes are nullable, and null means nothing was entered. Validate passes "" for
		/// null to Currency_12_digits. Otherwise it formats the value with two decimals, so 1500m
		/// is checked as "1500.00".
		/// </summary>
		public decimal? Rents_ { get; set; }
		public decimal? Royalties_ { get; set; }
		public decimal? Other_income_ { get; set; }
		public decimal? Federal_tax_withheld_ { get; set; }
		public decimal? Fishing_boat_proceeds_ { get; set; }
		public decimal? Medical_and_health_ { get; set; }
		/// <summary>
		/// Nullable flag. FormValidation reads flags through IsTrue, and several of its rules
		/// branch on this one.
		/// </summary>
		public bool? Payer_made_direct_ { get; set; }
		public decimal? Substitute_payments_ { get; set; }
		public decimal? Crop_insurance_proceeds_ { get; set; }
		public decimal? Gross_proceeds_paid_ { get; set; }
		public decimal? Section_409A_deferrals_ { get; set; }
		public decimal? Excess_golden_parachute_ { get; set; }
		public decimal? Nonqualified_deferred_compensation_ { get; set; }
		/// <summary>
		/// Marks block A for direct-to-state filing. When it is set on an uncorrected form,
		/// FormValidation requires all four block A values and a state code from StateFilingList.
		/// </summary>
		public bool? State_filing_a_ { get; set; }
		public decimal? State_tax_withheld_A_ { get; set; }

		public string StatePayers_state_a1_
		{
            // Applies only ToUpper and no Truncate, so "de" becomes "DE" before IsSupportedState
            // compares it with StateFilingList.
            get => _StatePayers_state_a1_?.ToUpper();
            set => _StatePayers_state_a1_ = value?.ToUpper();
        }

		public string StatePayers_state_no_A_
		{
            // Payer's state number for block A, passed through Truncate(20).
            get => _StatePayers_state_no_A_?.Truncate(20);
            set => _StatePayers_state_no_A_ = value?.Truncate(20);
        }

		public decimal? State_income_A_ { get; set; }
		public bool? State_filing_b_ { get; set; }
		public decimal? State_tax_withheld_B_ { get; set; }

		public string StatePayers_state_b1_
		{
            get => _StatePayers_state_b1_?.ToUpper();
            set => _StatePayers_state_b1_ = value?.ToUpper();
        }

		public string StatePayers_state_no_B_
		{
            get => _StatePayers_state_no_B_?.Truncate(20);
            set => _StatePayers_state_no_B_ = value?.Truncate(20);
        }

		public decimal? State_income_B_ { get; set; }

		public string Account_number_
		{
            get => _Account_number_?.Truncate(20);
            set => _Account_number_ = value?.Truncate(20);
        }

		public bool? FATCA_filing_requirement_ { get; set; }
		public bool? _2nd_TIN_not_ { get; set; }
		/// <summary>
		/// CORRECTED_ decides which FormValidation rules run. VOID_ and _2nd_TIN_not_ are read only
		/// by ToFieldData.
		/// </summary>
		public bool? CORRECTED_ { get; set; }
		public bool? VOID_ { get; set; }

        /// <summary>
        /// Recomputed on every read from the getters, so it reflects the current truncated and
        /// upper-cased values and is never stored. ToFieldData emits it after all stored fields.
        /// </summary>
        public string PAYERS_city_state_country_zip_ => new CityStateZipCountryFormatter
        {
            Country = PAYERS_country_,
            Zip = PAYERS_postal_code_,
            State = PAYERS_state_,
            City = PAYERS_city_
        }.Format();

        /// <summary>
        /// The recipient counterpart. The property order inside the initializer only sets the
        /// formatter's properties before Format runs.
        /// </summary>
        public string RECIPIENTS_city_state_country_zip_ => new CityStateZipCountryFormatter
        {
            City = RECIPIENTS_city_,
            State = RECIPIENTS_state_,
            Zip = RECIPIENTS_postal_code_,
            Country = RECIPIENTS_country_
        }.Format();

        #endregion

        #region IFireFormPayer Members

        /// <summary>
        /// These are explicit implementations, so they are reached only through the interface.
        /// Writes through them still get the same Truncate and ToUpper handling as direct property
        /// writes.
        /// </summary>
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

        #endregion

        #region IFireFormRecipient Members

        string IFireFormRecipient.TinNumber { get => RECIPIENTS_TIN_; set => RECIPIENTS_TIN_ = value; }

        /// <summary>
        /// FirstName and LastName map onto the form's two recipient name lines.
        /// </summary>
        string IFireFormRecipient.FirstName { get => RECIPIENTS_name_1_; set => RECIPIENTS_name_1_ = value; }

        string IFireFormRecipient.LastName { get => RECIPIENTS_name_2_; set => RECIPIENTS_name_2_ = value; }

        /// <summary>
        /// The form has no middle name or suffix field. Reads return "" and writes are dropped, so
        /// a value set through the interface is lost.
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

        #endregion

        #region Validation Helpers
        /// <summary>
        /// Collects every result from one Validate run: first the per-field validators, then the
        /// ValidateTrue failures from FormValidation. Only entries whose IsValid is false count as
        /// failures.
        /// </summary>
        private List<ValidatorResult> _formErrors = new List<ValidatorResult>();
		/// <summary>
		/// Field names whose failures mark the payer, or the recipient, as invalid. Validate fills
		/// the sets and never clears them; re-adding a name to a HashSet changes nothing, so
		/// repeated runs give the same sets.
		/// </summary>
		private HashSet<string> _payerFields = new HashSet<string>();
		private HashSet<string> _recipientFields = new HashSet<string>();
        #endregion

        #region IFormValidation Members

        /// <summary>
        /// Per-field validators come from the statically imported Validators and return results
        /// whether they pass or fail. Validate appends them all to _formErrors, runs
        /// FormValidation, and then builds the message from the failed entries only.
        /// </summary>
        public ValidationResult Validate()
		{
			// Without this, a second Validate call would report the previous run's failures again.
			_formErrors.Clear();

			// PAYER
			_formErrors.Add(IsRequired(PAYERS_TIN_, nameof(PAYERS_TIN_)));
			_payerFields.Add(nameof(PAYERS_TIN_));

			_formErrors.Add(IsRequired(PAYERS_name_1_, nameof(PAYERS_name_1_)));
            // IsRequired and Payer_Name report under the same field name. If both fail with the
            // same message, the output lists it once for that field.
            _formErrors.Add(Payer_Name(PAYERS_name_1_, nameof(PAYERS_name_1_)));
			_payerFields.Add(nameof(PAYERS_name_1_));

			_formErrors.Add(IsRequired(PAYERS_street_address_1_, nameof(PAYERS_street_address_1_)));
			_payerFields.Add(nameof(PAYERS_street_address_1_));
			_payerFields.Add(nameof(PAYERS_street_address_2_));

			_formErrors.Add(IsRequired(PAYERS_city_, nameof(PAYERS_city_)));
			_payerFields.Add(nameof(PAYERS_city_));

			_formErrors.Add(IsRequired(PAYERS_state_, nameof(PAYERS_state_)));
            _formErrors.Add(Payer_States(PAYERS_state_, nameof(PAYERS_state_)));
            _payerFields.Add(nameof(PAYERS_state_));

			// The payer country is registered but has no check here.
			_payerFields.Add(nameof(PAYERS_country_));

            _formErrors.Add(IsRequired(PAYERS_postal_code_, nameof(PAYERS_postal_code_)));
			_payerFields.Add(nameof(PAYERS_postal_code_));

			_payerFields.Add(nameof(PAYERS_telephone_no_));
			_payerFields.Add(nameof(Payer_email_));

			// RECIPIENT			
            _formErrors.Add(IsRequired(RECIPIENTS_TIN_, nameof(RECIPIENTS_TIN_)));
			_recipientFields.Add(nameof(RECIPIENTS_TIN_));

            _formErrors.Add(IsRequired(RECIPIENTS_name_1_, nameof(RECIPIENTS_name_1_)));
            _formErrors.Add(Recipient_Name(RECIPIENTS_name_1_, nameof(RECIPIENTS_name_1_)));
            _recipientFields.Add(nameof(RECIPIENTS_name_1_));

            // The second name line is run through Recipient_Name but not IsRequired.
            _formErrors.Add(Recipient_Name(RECIPIENTS_name_2_, nameof(RECIPIENTS_name_2_)));
            _recipientFields.Add(nameof(RECIPIENTS_name_2_));

            _formErrors.Add(IsRequired(RECIPIENTS_street_address_1_, nameof(RECIPIENTS_street_address_1_)));
			_recipientFields.Add(nameof(RECIPIENTS_street_address_1_));
			_recipientFields.Add(nameof(RECIPIENTS_street_address_2_));

			_formErrors.Add(IsRequired(RECIPIENTS_city_, nameof(RECIPIENTS_city_)));
			_recipientFields.Add(nameof(RECIPIENTS_city_));

			// FormValidation also checks this state against RECIPIENTS_country_ through
			// ValidRecipientState, but only when the form is not corrected.
			_formErrors.Add(IsRequired(RECIPIENTS_state_, nameof(RECIPIENTS_state_)));
			_recipientFields.Add(nameof(RECIPIENTS_state_));

            // The recipient country gets Recipient_Countries but no IsRequired.
            _formErrors.Add(Recipient_Countries(RECIPIENTS_country_, nameof(RECIPIENTS_country_)));
			_recipientFields.Add(nameof(RECIPIENTS_country_));

			_formErrors.Add(IsRequired(RECIPIENTS_postal_code_, nameof(RECIPIENTS_postal_code_)));
			_recipientFields.Add(nameof(RECIPIENTS_postal_code_));

			// Email and phone are registered without any check, and no FormValidation rule names
			// them either.
			_recipientFields.Add(nameof(Recipient_email_));
			_recipientFields.Add(nameof(Recipient_phone_));


			//Rents_
			_formErrors.Add(Currency_12_digits(Rents_?.ToString("0.00") ?? "", nameof(Rents_)));

			//Royalties_
			_formErrors.Add(Currency_12_digits(Royalties_?.ToString("0.00") ?? "", nameof(Royalties_)));

			//Other_income_
			_formErrors.Add(Currency_12_digits(Other_income_?.ToString("0.00") ?? "", nameof(Other_income_)));

			//Federal_tax_withheld_
			_formErrors.Add(Currency_12_digits(Federal_tax_withheld_?.ToString("0.00") ?? "", nameof(Federal_tax_withheld_)));

			//Fishing_boat_proceeds_
			_formErrors.Add(Currency_12_digits(Fishing_boat_proceeds_?.ToString("0.00") ?? "", nameof(Fishing_boat_proceeds_)));

			//Medical_and_health_
			_formErrors.Add(Currency_12_digits(Medical_and_health_?.ToString("0.00") ?? "", nameof(Medical_and_health_)));

			//Substitute_payments_
			_formErrors.Add(Currency_12_digits(Substitute_payments_?.ToString("0.00") ?? "", nameof(Substitute_payments_)));

			//Crop_insurance_proceeds_
			_formErrors.Add(Currency_12_digits(Crop_insurance_proceeds_?.ToString("0.00") ?? "", nameof(Crop_insurance_proceeds_)));

			//Gross_proceeds_paid_
			_formErrors.Add(Currency_12_digits(Gross_proceeds_paid_?.ToString("0.00") ?? "", nameof(Gross_proceeds_paid_)));

			//Section_409A_deferrals_
			_formErrors.Add(Currency_12_digits(Section_409A_deferrals_?.ToString("0.00") ?? "", nameof(Section_409A_deferrals_)));

			//Excess_golden_parachute_
			_formErrors.Add(Currency_12_digits(Excess_golden_parachute_?.ToString("0.00") ?? "", nameof(Excess_golden_parachute_)));

			//Nonqualified_deferred_compensation_
			_formErrors.Add(Currency_12_digits(Nonqualified_deferred_compensation_?.ToString("0.00") ?? "", nameof(Nonqualified_deferred_compensation_)));

			//State_tax_withheld_A_
			_formErrors.Add(Currency_12_digits(State_tax_withheld_A_?.ToString("0.00") ?? "", nameof(State_tax_withheld_A_)));

			//State_income_A_
			_formErrors.Add(Currency_12_digits(State_income_A_?.ToString("0.00") ?? "", nameof(State_income_A_)));

			//State_tax_withheld_B_
			_formErrors.Add(Currency_12_digits(State_tax_withheld_B_?.ToString("0.00") ?? "", nameof(State_tax_withheld_B_)));

			//State_income_B_
			_formErrors.Add(Currency_12_digits(State_income_B_?.ToString("0.00") ?? "", nameof(State_income_B_)));

            //This could be more streamlined and shortened, but it's not in the interest of readability and easy of debugging
            FormValidation();


            // True: Is valid
            // False: Is not valid
            bool isFormValid = true;
			// isFormValid goes false on the first failed field group. The payer and recipient
			// flags go false only when the failed field is in the matching set.
			bool isPayerValid = true;
			bool isRecipientValid = true;

			// allValidations gathers the "name":"value" pairs of the output. allUniqueMessages
			// gathers each distinct failure message across all fields for the "form" entry.
			var allValidations = new List<string>();
			var allUniqueMessages = new HashSet<string>();
			// Keeps only failed results and groups them by Field. GroupBy keeps groups in order of
			// first appearance, so fields are listed in the order their first failure was added.
			var failedValidation = _formErrors
				.Where(q => !q.IsValid)
				.GroupBy(q => q.Field, (key, g) => new { field = key, validators = g.ToList() });
			foreach (var fieldGroup in failedValidation)
			{
				isFormValid = false;
				var allMessages = new List<string>();
				foreach (ValidatorResult result in fieldGroup.validators)
				{
					// Contains keeps this field's messages distinct while preserving their order.
					// When ValidateTrue reports one message for many fields, each field shows it
					// once.
					if (!allMessages.Contains(result.Message))
					{
						allMessages.Add(result.Message);
					}
					// This set is shared across fields, so a message reported for nine fields
					// still appears once in the form entry.
					allUniqueMessages.Add(result.Message);
				}
				// Two distinct messages "A" and "B" for one field become "A|B".
				string messages = string.Join("|", allMessages);

				// Fields in neither set, such as Rents_, leave both flags true.
				if (_payerFields.Contains(fieldGroup.field))
				{
					isPayerValid = false;
				}

				if (_recipientFields.Contains(fieldGroup.field))
				{
					isRecipientValid = false;
				}				

				// Example: a missing payer TIN that fails only IsRequired with message M adds
				// "PAYERS_TIN_":"M" here. The code below then adds "isPayerValid":"false" and
				// "form":"M".
				allValidations.Add($"\"{fieldGroup.field}\":\"{messages}\"");
			}

			// Each flag entry is written only when that flag is false, so a valid payer adds
			// nothing.
			if (!isPayerValid)
			{
				allValidations.Add($"\"{nameof(isPayerValid)}\":\"false\"");
			}

			if (!isRecipientValid)
			{
				allValidations.Add($"\"{nameof(isRecipientValid)}\":\"false\"");
			}
			string allErrorMessages = string.Join("|", allUniqueMessages);

			// With no failures the set is empty and no "form" entry is written.
			if (allErrorMessages.Length > 0)
			{
				allValidations.Add($"\"form\":\"{allErrorMessages}\"");
			}
			// With no failures this yields "{  }" (two spaces), because joining an empty list
			// gives "".
			string jsonMessage = "{ " + string.Join(", ", allValidations) + " }";

			// isFormValid is true exactly when no failed result was collected. The JSON-style
			// string carries the per-field detail.
			return new ValidationResult(this.Id, isFormValid, jsonMessage);
		}

		/// <summary>
		/// Cross-field rules, each a ValidateTrue call whose condition is the error case; when it
		/// holds, one message is recorded for every listed field. The first two rules apply only
		/// when CORRECTED_ is true. The FATCA pair splits on CORRECTED_, so an empty account number
		/// is reported whenever FATCA is true. The rest apply only when CORRECTED_ is not true. The
		/// third rule ignores Federal_tax_withheld_, so an uncorrected form without
		/// Payer_made_direct_ whose only amount is that one fails it. Among these fields, only
		/// RECIPIENTS_state_ is in a payer or recipient set.
		/// </summary>
		private void FormValidation()
		{
			//If Corrected <> ""
			//-> ((Rents <> "0.00" And Rents <> "") OR(Royalties <> "0.00" And Royalties <> "") OR(Other_income <> "0.00" And Other_income <> "") OR(Federal_tax_withheld <> "0.00" And Federal_tax_withheld <> "") OR(Fishing_boat_proceeds <> "0.00" And Fishing_boat_proceeds <> "") OR(Medical_and_health <> "0.00" And Medical_and_health <> "") OR(Substitute_payments <> "0.00" And Substitute_payments <> "")) == False
            ValidateTrue(
				CORRECTED_.IsTrue() && !Federal_tax_withheld_.IsEmpty() &&
				(Rents_.IsEmpty() || Rents_.IsZero()) &&
				(Royalties_.IsEmpty() || Royalties_.IsZero()) &&
				(Other_income_.IsEmpty() || Other_income_.IsZero()) &&
				(Fishing_boat_proceeds_.IsEmpty() || Fishing_boat_proceeds_.IsZero()) &&
				(Medical_and_health_.IsEmpty() || Medical_and_health_.IsZero()) &&
				(Substitute_payments_.IsEmpty() || Substitute_payments_.IsZero()) &&
				(Crop_insurance_proceeds_.IsEmpty() || Crop_insurance_proceeds_.IsZero()) &&
                (Gross_proceeds_paid_.IsEmpty() || Gross_proceeds_paid_.IsZero())
                ,
				"You are required to enter at least one amount greater than 0 in Box 1, 2, 3, 5, 6, 8, 9, or 10 if Box 4 is filled out.",
				nameof(Federal_tax_withheld_),
				nameof(Rents_),
				nameof(Royalties_),
				nameof(Other_income_),
				nameof(Fishing_boat_proceeds_),
				nameof(Medical_and_health_),
				nameof(Substitute_payments_),
				nameof(Crop_insurance_proceeds_),
                nameof(Gross_proceeds_paid_)
                );

            //If Payer_made_direct <> 0
            //-> (Rents = "" AND Royalties = "" AND Other_income = "" AND Federal_tax_withheld = "" AND Fishing_boat_proceeds = "" AND Medical_and_health = "" AND Substitute_payments = "" AND Gross_proceeds_paid = "" AND Section_409A_deferrals = "" AND Excess_golden_parachute = "" AND Nonqualified_deferred_compensation = "" AND State_tax_withheld_A = "" AND State_tax_withheld_B = "" AND State_income_A = "") AND State_income_B= ""
            ValidateTrue(
                CORRECTED_.IsTrue() &&
				Payer_made_direct_.IsTrue() &&
                (!(
				Rents_.IsEmpty() &&
				Royalties_.IsEmpty() &&
				Other_income_.IsEmpty() &&
				Federal_tax_withheld_.IsEmpty() &&
				Fishing_boat_proceeds_.IsEmpty() &&
				Medical_and_health_.IsEmpty() &&
				Substitute_payments_.IsEmpty() &&
				Crop_insurance_proceeds_.IsEmpty() &&
				Gross_proceeds_paid_.IsEmpty() &&
				Section_409A_deferrals_.IsEmpty() &&
				Excess_golden_parachute_.IsEmpty() &&
				Nonqualified_deferred_compensation_.IsEmpty() &&
				State_tax_withheld_A_.IsEmpty() &&
				State_tax_withheld_B_.IsEmpty() &&
				State_income_A_.IsEmpty()) ||
				!State_income_B_.IsEmpty())
                ,
				"You cannot enter a value greater than zero in any monetary field if Box 7 is checked.",
				nameof(Payer_made_direct_),
				nameof(Rents_),
				nameof(Royalties_),
				nameof(Other_income_),
				nameof(Federal_tax_withheld_),
				nameof(Fishing_boat_proceeds_),
				nameof(Medical_and_health_),
				nameof(Substitute_payments_),
				nameof(Crop_insurance_proceeds_),
				nameof(Gross_proceeds_paid_),
				nameof(Section_409A_deferrals_),
				nameof(Excess_golden_parachute_),
				nameof(Nonqualified_deferred_compensation_),
				nameof(State_tax_withheld_A_),
				nameof(State_tax_withheld_B_),
				nameof(State_income_A_),
				nameof(State_income_B_)
			);

			//If Payer_made_direct_ not checked && Rents_ == "" AND Royalties_ == "" AND Other_income_ == "" AND Fishing_boat_proceeds_ == "" AND Medical_and_health_ == "" AND Substitute_payments_ == "" AND Crop_insurance_proceeds_ == "" AND Gross_proceeds_paid_ == "" AND Section_409A_deferrals_ == "" AND Excess_golden_parachute_ == "" AND Nonqualified_deferred_compensation_ == ""
            ValidateTrue(
                !CORRECTED_.IsTrue() &&
                !Payer_made_direct_.IsTrue() &&
                Rents_.IsEmpty() &&
				Royalties_.IsEmpty() &&
				Other_income_.IsEmpty() &&
				Fishing_boat_proceeds_.IsEmpty() &&
				Medical_and_health_.IsEmpty() &&
				Substitute_payments_.IsEmpty() &&
				Crop_insurance_proceeds_.IsEmpty() &&
				Gross_proceeds_paid_.IsEmpty() &&
				Section_409A_deferrals_.IsEmpty() &&
				Excess_golden_parachute_.IsEmpty() &&
				Nonqualified_deferred_compensation_.IsEmpty()
                ,
				"You must enter an amount in either Boxes 1, 2, 3, 5, 6, 8, 9, 10, 12, 13, or 14, or enter True for Box 7.",
				nameof(Payer_made_direct_),
				nameof(Rents_),
				nameof(Royalties_),
				nameof(Other_income_),
				nameof(Fishing_boat_proceeds_),
				nameof(Medical_and_health_),
				nameof(Substitute_payments_),
				nameof(Crop_insurance_proceeds_),
                nameof(Gross_proceeds_paid_),
                nameof(Section_409A_deferrals_),
                nameof(Excess_golden_parachute_),
                nameof(Nonqualified_deferred_compensation_)
			);

			//Rents_ != "" OR Royalties_ != "" OR Other_income_ != "" OR Fishing_boat_proceeds_ != "" OR Medical_and_health_ != "" OR Substitute_payments_ != "" OR Crop_insurance_proceeds_ != "" OR Gross_proceeds_paid_ != "" OR Section_409A_deferrals_ != "" OR Excess_golden_parachute_ != "" OR Nonqualified_deferred_compensation_ != ""
            ValidateTrue(
                !CORRECTED_.IsTrue() &&
                Payer_made_direct_.IsTrue() &&
                (!(Rents_.IsEmpty() &&
                Royalties_.IsEmpty() &&
                Other_income_.IsEmpty() &&
                Fishing_boat_proceeds_.IsEmpty() &&
                Medical_and_health_.IsEmpty() &&
                Substitute_payments_.IsEmpty() &&
                Crop_insurance_proceeds_.IsEmpty() &&
                Gross_proceeds_paid_.IsEmpty() &&
                Section_409A_deferrals_.IsEmpty() &&
                Excess_golden_parachute_.IsEmpty()) ||
                !Nonqualified_deferred_compensation_.IsEmpty())
                ,
				"Boxes 1, 2, 3, 5, 6, 8, 9, 10, 12, 13, and 14 must be blank when Box 7 is True.",
				nameof(Payer_made_direct_),
				nameof(Rents_),
				nameof(Royalties_),
				nameof(Other_income_),
				nameof(Fishing_boat_proceeds_),
				nameof(Medical_and_health_),
				nameof(Substitute_payments_),
				nameof(Crop_insurance_proceeds_),
                nameof(Gross_proceeds_paid_),
                nameof(Section_409A_deferrals_),
                nameof(Excess_golden_parachute_),
                nameof(Nonqualified_deferred_compensation_)
            );

            //If State_tax_withheld_A and is not (StatePayers_state_a1_ and StatePayers_state_no_A_ and State_income_A)
            ValidateTrue(
                !CORRECTED_.IsTrue() && !State_tax_withheld_A_.IsEmpty() && 
                (!(!StatePayers_state_a1_.IsEmpty() && !StatePayers_state_no_A_.IsEmpty()) || State_income_A_.IsEmpty())
                ,
                "You must enter values in Boxes 16 and 17 if Box 15 is filled out",
				nameof(State_tax_withheld_A_),
				nameof(StatePayers_state_a1_),
				nameof(StatePayers_state_no_A_),
				nameof(State_income_A_)
			);

            //If State_tax_withheld_B and is not (StatePayers_state_b1_ and StatePayers_state_no_B_ and State_income_B)
            ValidateTrue(
                !CORRECTED_.IsTrue() && !State_tax_withheld_B_.IsEmpty() &&
                (!(!StatePayers_state_b1_.IsEmpty() && !StatePayers_state_no_B_.IsEmpty()) || State_income_B_.IsEmpty())
                ,
                "You must enter values in Boxes 16 and 17 if Box 15 is filled out",
                nameof(State_tax_withheld_B_),
                nameof(StatePayers_state_b1_),
                nameof(StatePayers_state_no_B_),
                nameof(State_income_B_)
			);

			//If FATCA_filing_requirement_ and not Account_number_:
			ValidateTrue(
                !CORRECTED_.IsTrue() && FATCA_filing_requirement_.IsTrue() && Account_number_.IsEmpty(),
				"Account Number is required if FATCA Filing Requirement is True.",
				nameof(FATCA_filing_requirement_),
				nameof(Account_number_)
            );

            //If FATCA_filing_requirement_ and not Account_number_:
            ValidateTrue(
                CORRECTED_.IsTrue() && FATCA_filing_requirement_.IsTrue() && Account_number_.IsEmpty(),
                "Account Number is required if FATCA Filing Requirement is checked.",
                nameof(FATCA_filing_requirement_),
                nameof(Account_number_)
			);

			//If Not CORRECTED_ -> RECIPIENTS_state_ not null/empty must be one of the following: ALuE GuMP MNP RMI XX AA AE AK AL AP AR AS AZ CA CO CT DC DE FL FM GA GU HI IA ID IL IN KS KY LA MA MD ME MH MI MN MO MP MS MT NC ND NE NH NJ NM NV NY OH OK OR PA PR PW RI SC SD TN TX UT VA VI VT WA WI WV WY AB BC MB ON QC NB NL NS NW NT YT NU PE SN SK.
			ValidateTrue(
                !CORRECTED_.IsTrue() && !Validators.ValidRecipientState(RECIPIENTS_country_, RECIPIENTS_state_),
				"Please enter a valid State or Territory code.",
				nameof(RECIPIENTS_state_)
			);

            //If State_filing_a_
            //-> (State_tax_withheld_A_ = "" OR StatePayers_state_a1_ = "" OR StatePayers_state_no_A_ = "" OR State_income_A_ = "") == False
            //Condition //If State_filing_a_ && not ( State_tax_withheld_A_ and StatePayers_state_a1_ and StatePayers_state_no_A_  and State_income_A_)
            ValidateTrue(
                !CORRECTED_.IsTrue() && State_filing_a_.IsTrue() && 
                (!(!State_tax_withheld_A_.IsEmpty() && !StatePayers_state_a1_.IsEmpty() && !StatePayers_state_no_A_.IsEmpty()) || State_income_A_.IsEmpty())
                ,
				"State tax withheld, State, Payer's state no., and State income cannot be blank for Direct-to-State filing. We support state filing for Delaware, North Carolina, Oregon, Rhode Island, Vermont, Virginia and Wisconsin.",
				nameof(State_filing_a_),
				nameof(State_tax_withheld_A_),
				nameof(StatePayers_state_a1_),
				nameof(StatePayers_state_no_A_),
				nameof(State_income_A_)
			);

			//If State_filing_b_
			//-> (State_tax_withheld_B_ = "" OR StatePayers_state_b1_ = "" OR StatePayers_state_no_B_ = "" OR State_income_B_ = "") == False
            //Condition : If State_filing_b_ && not ( State_tax_withheld_B_ and StatePayers_state_b1_ and StatePayers_state_no_B_  and State_income_B_)
            ValidateTrue(
                !CORRECTED_.IsTrue() && State_filing_b_.IsTrue() && 
                (!(!State_tax_withheld_B_.IsEmpty() && !StatePayers_state_b1_.IsEmpty() && !StatePayers_state_no_B_.IsEmpty()) || State_income_B_.IsEmpty())
                ,
				"State tax withheld, State, Payer's state no., and State income cannot be blank for Direct-to-State filing. We support state filing for Delaware, North Carolina, Oregon, Rhode Island, Vermont, Virginia and Wisconsin.",
                nameof(State_filing_b_),
                nameof(State_tax_withheld_B_),
                nameof(StatePayers_state_b1_),
                nameof(StatePayers_state_no_B_),
                nameof(State_income_B_)
			);

			//If State_filing_a_ <> "" AND StatePayers_state_a1_ <> "" AND StatePayers_state_a1_ not in (DE, NC, OR, RI, VT, VA, WI) –Put error in Box 15: We do not support state filing for your selected state. Please remove ‘TRUE’ or update your state. We support the following states: DE, NC, OR, RI, VT, VA, and WI.
            ValidateTrue(
                !CORRECTED_.IsTrue() && State_filing_a_.IsTrue() && !StatePayers_state_a1_.IsEmpty() && !StatePayers_state_a1_.IsSupportedState(StateFilingList()),
				"We do not support state filing for your selected state. Please remove 'TRUE' or update your state. We support the following states: DE, NC, OR, RI, VT, VA, and WI.",
				nameof(State_filing_a_),
                nameof(StatePayers_state_a1_)
			);

			//If State_filing_b_ <> "" AND StatePayers_state_b1_ <> "" AND StatePayers_state_b1_ not in (DE, NC, OR, RI, VT, VA, WI) –Put error in Box 15: We do not support state filing for your selected state. Please remove ‘TRUE’ or update your state. We support the following states: DE, NC, OR, RI, VT, VA, and WI.
            ValidateTrue(
                !CORRECTED_.IsTrue() && State_filing_b_.IsTrue() && !StatePayers_state_b1_.IsEmpty() && !StatePayers_state_b1_.IsSupportedState(StateFilingList()),
				"We do not support state filing for your selected state. Please remove 'TRUE' or update your state. We support the following states: DE, NC, OR, RI, VT, VA, and WI.",
                nameof(State_filing_b_),
                nameof(StatePayers_state_b1_)
			);
		}

        /// <summary>
        /// Adds a message for each field if trueExpression is true
        /// </summary>
        /// <param name="trueExpression"></param>
        /// <param name="message"></param>
        /// <param name="fields"></param>
        private void ValidateTrue(bool trueExpression, string message, params string[] fields)
        {
            // Nothing is recorded when the condition is false, and nothing is recorded when no
            // field names are passed.
            if (trueExpression)
            {
                foreach (var field in fields)
                {
                    // Each field gets its own failed ValidatorResult carrying the same message.
                    // Validate then shows the message under each field and once in the "form"
                    // entry.
                    _formErrors.Add(new ValidatorResult(false, message, field));
                }
            }
        }

        /// <summary>
        /// Adds a message for each field if falseExpression is false
        /// </summary>
        /// <param name="falseExpression"></param>
        /// <param name="message"></param>
        /// <param name="fields"></param>
        private void ValidateFalse(bool falseExpression, string message, params string[] fields)
        {
            // Mirror of ValidateTrue: records a failure for each field when the expression is
            // false.
            if (!falseExpression)
            {
                foreach (var field in fields)
                {
                    _formErrors.Add(new ValidatorResult(false, message, field));
                }
            }
        }
		#endregion

		#region IDataOperations Members
        /// <summary>
        /// Builds the flat list in a fixed order, reading every value through its getter so
        /// Truncate and ToUpper apply. A property that is null still yields an entry, with a null
        /// Value, rather than being skipped.
        /// </summary>
        public List<FieldData> ToFieldData() {
			List<FieldData> fieldDatas = new List<FieldData>();
			// Each name is the property name with '#' appended, such as "PAYERS_TIN_#".
			fieldDatas.Add(new FieldDataString { Name = "PAYERS_TIN_#", Value = PAYERS_TIN_ });
			fieldDatas.Add(new FieldDataString { Name = "PAYERS_name_1_#", Value = PAYERS_name_1_ });
			fieldDatas.Add(new FieldDataString { Name = "PAYERS_street_address_1_#", Value = PAYERS_street_address_1_ });
			fieldDatas.Add(new FieldDataString { Name = "PAYERS_street_address_2_#", Value = PAYERS_street_address_2_ });
			fieldDatas.Add(new FieldDataString { Name = "PAYERS_city_#", Value = PAYERS_city_ });
			fieldDatas.Add(new FieldDataString { Name = "PAYERS_state_#", Value = PAYERS_state_ });
			fieldDatas.Add(new FieldDataString { Name = "PAYERS_country_#", Value = PAYERS_country_ });
			fieldDatas.Add(new FieldDataString { Name = "PAYERS_postal_code_#", Value = PAYERS_postal_code_ });
			fieldDatas.Add(new FieldDataString { Name = "PAYERS_telephone_no_#", Value = PAYERS_telephone_no_ });
			fieldDatas.Add(new FieldDataString { Name = "Payer_email_#", Value = Payer_email_ });
			fieldDatas.Add(new FieldDataString { Name = "RECIPIENTS_TIN_#", Value = RECIPIENTS_TIN_ });
			fieldDatas.Add(new FieldDataString { Name = "RECIPIENTS_name_1_#", Value = RECIPIENTS_name_1_ });
			fieldDatas.Add(new FieldDataString { Name = "RECIPIENTS_name_2_#", Value = RECIPIENTS_name_2_ });
			fieldDatas.Add(new FieldDataString { Name = "RECIPIENTS_street_address_1_#", Value = RECIPIENTS_street_address_1_ });
			fieldDatas.Add(new FieldDataString { Name = "RECIPIENTS_street_address_2_#", Value = RECIPIENTS_street_address_2_ });
			fieldDatas.Add(new FieldDataString { Name = "RECIPIENTS_city_#", Value = RECIPIENTS_city_ });
			fieldDatas.Add(new FieldDataString { Name = "RECIPIENTS_state_#", Value = RECIPIENTS_state_ });
			fieldDatas.Add(new FieldDataString { Name = "RECIPIENTS_country_#", Value = RECIPIENTS_country_ });
			fieldDatas.Add(new FieldDataString { Name = "RECIPIENTS_postal_code_#", Value = RECIPIENTS_postal_code_ });
			fieldDatas.Add(new FieldDataString { Name = "Recipient_email_#", Value = Recipient_email_ });
			fieldDatas.Add(new FieldDataString { Name = "Recipient_phone_#", Value = Recipient_phone_ });
			// Amounts and flags stay as nullable decimals and bools in typed entries rather than
			// being turned into strings.
			fieldDatas.Add(new FieldDataDecimal { Name = "Rents_#", Value = Rents_ });
			fieldDatas.Add(new FieldDataDecimal { Name = "Royalties_#", Value = Royalties_ });
			fieldDatas.Add(new FieldDataDecimal { Name = "Other_income_#", Value = Other_income_ });
			fieldDatas.Add(new FieldDataDecimal { Name = "Federal_tax_withheld_#", Value = Federal_tax_withheld_ });
			fieldDatas.Add(new FieldDataDecimal { Name = "Fishing_boat_proceeds_#", Value = Fishing_boat_proceeds_ });
			fieldDatas.Add(new FieldDataDecimal { Name = "Medical_and_health_#", Value = Medical_and_health_ });
			fieldDatas.Add(new FieldDataBool { Name = "Payer_made_direct_#", Value = Payer_made_direct_ });
			fieldDatas.Add(new FieldDataDecimal { Name = "Substitute_payments_#", Value = Substitute_payments_ });
			fieldDatas.Add(new FieldDataDecimal { Name = "Crop_insurance_proceeds_#", Value = Crop_insurance_proceeds_ });
			fieldDatas.Add(new FieldDataDecimal { Name = "Gross_proceeds_paid_#", Value = Gross_proceeds_paid_ });
			fieldDatas.Add(new FieldDataDecimal { Name = "Section_409A_deferrals_#", Value = Section_409A_deferrals_ });
			fieldDatas.Add(new FieldDataDecimal { Name = "Excess_golden_parachute_#", Value = Excess_golden_parachute_ });
			fieldDatas.Add(new FieldDataDecimal { Name = "Nonqualified_deferred_compensation_#", Value = Nonqualified_deferred_compensation_ });
			fieldDatas.Add(new FieldDataBool { Name = "State_filing_a_#", Value = State_filing_a_ });
			fieldDatas.Add(new FieldDataDecimal { Name = "State_tax_withheld_A_#", Value = State_tax_withheld_A_ });
			fieldDatas.Add(new FieldDataString { Name = "StatePayers_state_a1_#", Value = StatePayers_state_a1_ });
			fieldDatas.Add(new FieldDataString { Name = "StatePayers_state_no_A_#", Value = StatePayers_state_no_A_ });
			fieldDatas.Add(new FieldDataDecimal { Name = "State_income_A_#", Value = State_income_A_ });
			fieldDatas.Add(new FieldDataBool { Name = "State_filing_b_#", Value = State_filing_b_ });
			fieldDatas.Add(new FieldDataDecimal { Name = "State_tax_withheld_B_#", Value = State_tax_withheld_B_ });
			fieldDatas.Add(new FieldDataString { Name = "StatePayers_state_b1_#", Value = StatePayers_state_b1_ });
			fieldDatas.Add(new FieldDataString { Name = "StatePayers_state_no_B_#", Value = StatePayers_state_no_B_ });
			fieldDatas.Add(new FieldDataDecimal { Name = "State_income_B_#", Value = State_income_B_ });
			fieldDatas.Add(new FieldDataString { Name = "Account_number_#", Value = Account_number_ });
			fieldDatas.Add(new FieldDataBool { Name = "FATCA_filing_requirement_#", Value = FATCA_filing_requirement_ });
			// The property _2nd_TIN_not_ is emitted as "2nd_TIN_not_#", without its leading
			// underscore. This is the same form StripLeadingUnderscore gives for such names.
			fieldDatas.Add(new FieldDataBool { Name = "2nd_TIN_not_#", Value = _2nd_TIN_not_ });
			fieldDatas.Add(new FieldDataBool { Name = "CORRECTED_#", Value = CORRECTED_ });
			fieldDatas.Add(new FieldDataBool { Name = "VOID_#", Value = VOID_ });
			// The two computed address lines come last, after all stored fields.
			fieldDatas.Add(new FieldDataString { Name = "PAYERS_city_state_country_zip_#", Value = PAYERS_city_state_country_zip_ });
			fieldDatas.Add(new FieldDataString { Name = "RECIPIENTS_city_state_country_zip_#", Value = RECIPIENTS_city_state_country_zip_ });
			
			// The caller receives a new list on each call.
			return fieldDatas;
        }
        #endregion

        #region Utility Helpers
        /// <summary>
        /// Drops a leading underscore only when a digit follows it. "_2nd_TIN_not_" becomes
        /// "2nd_TIN_not_", while "_PAYERS" and a lone "_" come back unchanged.
        /// </summary>
        private string StripLeadingUnderscore(string value)
		{
			// This length check lets value[1] be read without going out of range. A null value
			// throws NullReferenceException here.
			if (value.Length >= 2)
			{
				if (value[0] == '_' && Char.IsDigit(value[1]))
				{
					// Substring(1) removes only the single leading underscore.
					return value.Substring(1);
				}
			}

			return value;
		}

        #endregion
    }
}
