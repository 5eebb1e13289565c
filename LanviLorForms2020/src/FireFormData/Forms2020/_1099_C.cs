/*
 * Holds one 2020 1099-C record. Every string field passes through Truncate with a fixed limit on
 * both set and get, and state, country and event code are also upper-cased, so stored and read
 * values share the same limits. The creditor and debtor fields are also exposed through explicit
 * IFireFormPayer and IFireFormRecipient members that route to the same public properties. Validate
 * clears the shared _formErrors list and appends results from Validators and from FormValidation's
 * cross-field rules. It then groups the failures by field into a brace-wrapped string of quoted
 * name/message pairs, returned in a ValidationResult. ToFieldData flattens the current property
 * values, including the two composed city/state/ZIP/country lines, into a list of named FieldData
 * entries.
 */
namespace FireFormData.Forms2020
{
	using System;
	using System.Collections.Generic;
	using System.Linq;
	using FireFormInterfaces;
	using FireFormValidations;
	using LanviLor;
	using FireFormInterfaces.Forms2020;

	[FormYearAttribute((short)2020), FormType("1099-C")]
	[DataObject, DataOperationClass(typeof(_1099_C_DatabaseOperations))]
	public class _1099_C : FireFormInterfaces.Forms2020.I_1099_C, IId, IFormValidation, IFireFormPayer, IFireFormRecipient
	{
		/// <summary>
		/// Collects ValidatorResult entries, valid and invalid alike, for one Validate run.
		/// Validate clears it first and FormValidation adds to it through ValidateTrue, so calling
		/// FormValidation on its own would mix its errors with those of the previous run.
		/// </summary>
		private List<ValidatorResult> _formErrors = new List<ValidatorResult>();
		/// <summary>
		/// Field names whose failure marks the payer side as invalid in Validate. It is filled on
		/// each Validate call and never cleared, and the set simply ignores the repeated names.
		/// </summary>
		private HashSet<string> _payerFields = new HashSet<string>();
		/// <summary>
		/// Recipient-side counterpart of _payerFields, used the same way to decide
		/// isRecipientValid.
		/// </summary>
		private HashSet<string> _recipientFields = new HashSet<string>();

		/* Backing fields */
		private string _CREDITORS_federal_ID_no_;
		private string _CREDITORS_Name1_;
		private string _CREDITORS_address1_;
		private string _CREDITORS_address2_;
		private string _CREDITORS_city_;
		private string _CREDITORS_state_;
		private string _CREDITORS_country_;
		private string _CREDITORS_ZIP_code_;
		private string _CREDITORS_telephone_number_;
		private string _Creditors_email_;
		private string _DEBTORS_TIN_;
		private string _DEBTORS_Name1_;
		private string _DEBTORS_Name2_;
		private string _DEBTORS_Address1_;
		private string _DEBTORS_Address2_;
		private string _DEBTORS_city_;
		private string _DEBTORS_state_;
		private string _DEBTORS_country_;
		private string _DEBTORS_ZIP_;
		private string _Recipient_email_;
		private string _Recipient_phone_;
		private string _Debt_description1_;
		private string _Identifiable_event_code_;
		private string _Account_number_;

		private static readonly string[] StateFiling = { };

		/// <summary>
		/// Builds a new list from the static array on each call, so a caller that changes the list
		/// cannot alter StateFiling for other instances.
		/// </summary>
		public List<string> StateFilingList() => new List<string>(StateFiling);

		/* Public properties */
		public long Id { get; set; }
		/// <summary>
		/// Truncation runs on both set and get, so a value placed in the backing field by any route
		/// still reads back within the limit. A null value stays null because of the ?. operator.
		/// </summary>
		public string CREDITORS_federal_ID_no_ { get => _CREDITORS_federal_ID_no_?.Truncate(11); set => _CREDITORS_federal_ID_no_ = value?.Truncate(11); }
		public string CREDITORS_Name1_ { get => _CREDITORS_Name1_?.Truncate(250); set => _CREDITORS_Name1_ = value?.Truncate(250); }
		public string CREDITORS_address1_ { get => _CREDITORS_address1_?.Truncate(250); set => _CREDITORS_address1_ = value?.Truncate(250); }
		public string CREDITORS_address2_ { get => _CREDITORS_address2_?.Truncate(250); set => _CREDITORS_address2_ = value?.Truncate(250); }
		public string CREDITORS_city_ { get => _CREDITORS_city_?.Truncate(60); set => _CREDITORS_city_ = value?.Truncate(60); }
		/// <summary>
		/// State and country are also upper-cased on set and on get, so the comparisons in
		/// FormValidation see upper case; for example, "ny" is stored and read as "NY".
		/// </summary>
		public string CREDITORS_state_ { get => _CREDITORS_state_?.Truncate(25).ToUpper(); set => _CREDITORS_state_ = value?.Truncate(25).ToUpper(); }
		public string CREDITORS_country_ { get => _CREDITORS_country_?.Truncate(100).ToUpper(); set => _CREDITORS_country_ = value?.Truncate(100).ToUpper(); }
		public string CREDITORS_ZIP_code_ { get => _CREDITORS_ZIP_code_?.Truncate(15); set => _CREDITORS_ZIP_code_ = value?.Truncate(15); }
		public string CREDITORS_telephone_number_ { get => _CREDITORS_telephone_number_?.Truncate(25); set => _CREDITORS_telephone_number_ = value?.Truncate(25); }
		public string Creditors_email_ { get => _Creditors_email_?.Truncate(250); set => _Creditors_email_ = value?.Truncate(250); }
		public string DEBTORS_TIN_ { get => _DEBTORS_TIN_?.Truncate(11); set => _DEBTORS_TIN_ = value?.Truncate(11); }
		public string DEBTORS_Name1_ { get => _DEBTORS_Name1_?.Truncate(250); set => _DEBTORS_Name1_ = value?.Truncate(250); }
		public string DEBTORS_Name2_ { get => _DEBTORS_Name2_?.Truncate(250); set => _DEBTORS_Name2_ = value?.Truncate(250); }
		public string DEBTORS_Address1_ { get => _DEBTORS_Address1_?.Truncate(250); set => _DEBTORS_Address1_ = value?.Truncate(250); }
		public string DEBTORS_Address2_ { get => _DEBTORS_Address2_?.Truncate(250); set => _DEBTORS_Address2_ = value?.Truncate(250); }
		public string DEBTORS_city_ { get => _DEBTORS_city_?.Truncate(60); set => _DEBTORS_city_ = value?.Truncate(60); }
		public string DEBTORS_state_ { get => _DEBTORS_state_?.Truncate(25).ToUpper(); set => _DEBTORS_state_ = value?.Truncate(25).ToUpper(); }
		public string DEBTORS_country_ { get => _DEBTORS_country_?.Truncate(100).ToUpper(); set => _DEBTORS_country_ = value?.Truncate(100).ToUpper(); }
		public string DEBTORS_ZIP_ { get => _DEBTORS_ZIP_?.Truncate(15); set => _DEBTORS_ZIP_ = value?.Truncate(15); }
		public string Recipient_email_ { get => _Recipient_email_?.Truncate(250); set => _Recipient_email_ = value?.Truncate(250); }
		public string Recipient_phone_ { get => _Recipient_phone_?.Truncate(25); set => _Recipient_phone_ = value?.Truncate(25); }
		/// <summary>
		/// Date, amount and flag properties have no backing field and no truncation. Null means the
		/// box was left empty, which the emptiness checks in FormValidation rely on.
		/// </summary>
		public DateTime? Date_identifiable_ { get; set; }
		public decimal? Amount_debt_discharged_ { get; set; }
		public decimal? Interest_included_ { get; set; }
		public string Debt_description1_ { get => _Debt_description1_?.Truncate(120); set => _Debt_description1_ = value?.Truncate(120); }
		public bool? Debtor_liable_ { get; set; }
		/// <summary>
		/// The event code is cut to two characters and upper-cased, so "a" reads as "A" when
		/// FormValidation compares it with the letters A to H.
		/// </summary>
		public string Identifiable_event_code_ { get => _Identifiable_event_code_?.Truncate(2).ToUpper(); set => _Identifiable_event_code_ = value?.Truncate(2).ToUpper(); }
		public decimal? Fair_market_value_ { get; set; }
		public string Account_number_ { get => _Account_number_?.Truncate(20); set => _Account_number_ = value?.Truncate(20); }
		public bool? CORRECTED_ { get; set; }
		/// <summary>
		/// Builds a new CityStateZipCountryFormatter on each read from the creditor getters, so the
		/// composed line reflects their truncated and upper-cased values. There is no setter, and
		/// ToFieldData reads it as a separate field.
		/// </summary>
		public string CREDITORS_city_state_country_zip_
		{
			get
			{
				CityStateZipCountryFormatter csz = new CityStateZipCountryFormatter();
				csz.City = CREDITORS_city_;
				csz.State = CREDITORS_state_;
				csz.Zip = CREDITORS_ZIP_code_;
				csz.Country = CREDITORS_country_;
				return csz.Format();
			}
		}
		/// <summary>
		/// Debtor counterpart of the composed creditor line, built the same way from the debtor
		/// city, state, ZIP and country getters.
		/// </summary>
		public string DEBTORS_city_state_country_zip_
		{
			get
			{
				CityStateZipCountryFormatter csz = new CityStateZipCountryFormatter();
				csz.City = DEBTORS_city_;
				csz.State = DEBTORS_state_;
				csz.Zip = DEBTORS_ZIP_;
				csz.Country = DEBTORS_country_;
				return csz.Format();
			}
		}
		public bool? VOID_ { get; set; }

		/// <summary>
		/// The explicit payer members map onto the creditor properties and go through their
		/// setters, so values written through IFireFormPayer get the same truncation and
		/// upper-casing.
		/// </summary>
		string IFireFormPayer.TinNumber
		{
			get
			{
				return this.CREDITORS_federal_ID_no_;
			}

			set
			{
				this.CREDITORS_federal_ID_no_ = value;
			}
		}

		string IFireFormPayer.Name
		{
			get
			{
				return this.CREDITORS_Name1_;
			}

			set
			{
				this.CREDITORS_Name1_ = value;
			}
		}

		string IFireFormPayer.StreetAddress
		{
			get
			{
				return this.CREDITORS_address1_;
			}

			set
			{
				this.CREDITORS_address1_ = value;
			}
		}

		string IFireFormPayer.StreetAddress2
		{
			get
			{
				return this.CREDITORS_address2_;
			}

			set
			{
				this.CREDITORS_address2_ = value;
			}
		}

		string IFireFormPayer.City
		{
			get
			{
				return this.CREDITORS_city_;
			}

			set
			{
				this.CREDITORS_city_ = value;
			}
		}

		string IFireFormPayer.State
		{
			get
			{
				return this.CREDITORS_state_;
			}

			set
			{
				this.CREDITORS_state_ = value;
			}
		}

		string IFireFormPayer.Country
		{
			get
			{
				return this.CREDITORS_country_;
			}

			set
			{
				this.CREDITORS_country_ = value;
			}
		}

		string IFireFormPayer.PostalCode
		{
			get
			{
				return this.CREDITORS_ZIP_code_;
			}

			set
			{
				this.CREDITORS_ZIP_code_ = value;
			}
		}

		string IFireFormPayer.PhoneNumber
		{
			get
			{
				return this.CREDITORS_telephone_number_;
			}

			set
			{
				this.CREDITORS_telephone_number_ = value;
			}
		}

		string IFireFormPayer.Email
		{
			get
			{
				return this.Creditors_email_;
			}

			set
			{
				this.Creditors_email_ = value;
			}
		}

		/// <summary>
		/// The explicit recipient members map onto the debtor properties and the recipient contact
		/// properties, again going through their getters and setters.
		/// </summary>
		string IFireFormRecipient.TinNumber 
		{
			get
			{
				return this.DEBTORS_TIN_;
			}

			set
			{
				this.DEBTORS_TIN_ = value;
			}
		}

		/// <summary>
		/// DEBTORS_Name1_ serves as the recipient first name, and DEBTORS_Name2_ below serves as
		/// the last name.
		/// </summary>
		string IFireFormRecipient.FirstName 
		{
			get
			{
				return this.DEBTORS_Name1_;
			}

			set
			{
				this.DEBTORS_Name1_ = value;
			}
		}

		string IFireFormRecipient.LastName 
		{
			get
			{
				return this.DEBTORS_Name2_;
			}

			set
			{
				this.DEBTORS_Name2_ = value;
			}
		}

		string IFireFormRecipient.StreetAddress1 
		{
			get
			{
				return this.DEBTORS_Address1_;
			}

			set
			{
				this.DEBTORS_Address1_ = value;
			}
		}

		string IFireFormRecipient.StreetAddress2 
		{
			get
			{
				return this.DEBTORS_Address2_;
			}

			set
			{
				this.DEBTORS_Address2_ = value;
			}
		}

		string IFireFormRecipient.City 
		{
			get
			{
				return this.DEBTORS_city_;
			}

			set
			{
				this.DEBTORS_city_ = value;
			}
		}

		string IFireFormRecipient.State 
		{
			get
			{
				return this.DEBTORS_state_;
			}

			set
			{
				this.DEBTORS_state_ = value;
			}
		}

		string IFireFormRecipient.Country 
		{
			get
			{
				return this.DEBTORS_country_;
			}

			set
			{
				this.DEBTORS_country_ = value;
			}
		}

		string IFireFormRecipient.PostalCode 
		{
			get
			{
				return this.DEBTORS_ZIP_;
			}

			set
			{
				this.DEBTORS_ZIP_ = value;
			}
		}

		string IFireFormRecipient.Email 
		{
			get
			{
				return this.Recipient_email_;
			}

			set
			{
				this.Recipient_email_ = value;
			}
		}

		string IFireFormRecipient.PhoneNumber 
		{
			get
			{
				return this.Recipient_phone_;
			}

			set
			{
				this.Recipient_phone_ = value;
			}
		}

		/* Non available fields */
		string IFireFormRecipient.MiddleName 
		{
			// MiddleName has no storage: the getter always returns an empty string and the setter
			// discards its value. Suffix below behaves the same way.
			get
			{
				return "";
			}

			set
			{
			}
		}

		string IFireFormRecipient.Suffix 
		{
			get
			{
				return "";
			}

			set
			{
			}
		}

		/// <summary>
		/// Errors are collected first and summarised afterwards. The summary string has one entry
		/// per failing field, then the payer and recipient flags, then a "form" entry joining every
		/// distinct message. isSuccess is true only when no invalid result exists.
		/// </summary>
		public ValidationResult Validate()
		{
			_formErrors.Clear(); // Clear any previous validation errors

			// Each Validators result is added as returned, passing or not, which is why the
			// grouping query below keeps only entries with IsValid false. Adding a name to
			// _payerFields does not validate it; it only means that a failure on that field clears
			// isPayerValid.
			_formErrors.Add(Validators.IsRequired(CREDITORS_federal_ID_no_, "CREDITORS_federal_ID_no_")); _payerFields.Add("CREDITORS_federal_ID_no_");
			_formErrors.Add(Validators.IsRequired(CREDITORS_Name1_, "CREDITORS_Name1_")); _formErrors.Add(Validators.Payer_Name(CREDITORS_Name1_, "CREDITORS_Name1_")); _payerFields.Add("CREDITORS_Name1_");
			// Address, country, telephone and email names are registered without a check here, so
			// they affect isPayerValid only if some other rule reports an error under their names.
			_payerFields.Add("CREDITORS_address1_");
			_payerFields.Add("CREDITORS_address2_");
			_formErrors.Add(Validators.IsRequired(CREDITORS_city_, "CREDITORS_city_")); _payerFields.Add("CREDITORS_city_");
			_formErrors.Add(Validators.IsRequired(CREDITORS_state_, "CREDITORS_state_")); _payerFields.Add("CREDITORS_state_");
			_payerFields.Add("CREDITORS_country_");
			_formErrors.Add(Validators.IsRequired(CREDITORS_ZIP_code_, "CREDITORS_ZIP_code_")); _payerFields.Add("CREDITORS_ZIP_code_");
			_payerFields.Add("CREDITORS_telephone_number_");
			_payerFields.Add("Creditors_email_");

			_formErrors.Add(Validators.IsRequired(DEBTORS_TIN_, "DEBTORS_TIN_")); _recipientFields.Add("DEBTORS_TIN_");
			// Both debtor name lines go through Recipient_Name, and neither gets an IsRequired
			// check here, unlike the creditor name.
			_formErrors.Add(Validators.Recipient_Name(DEBTORS_Name1_, "DEBTORS_Name1_")); _recipientFields.Add("DEBTORS_Name1_");
			_formErrors.Add(Validators.Recipient_Name(DEBTORS_Name2_, "DEBTORS_Name2_")); _recipientFields.Add("DEBTORS_Name2_");
			_recipientFields.Add("DEBTORS_Address1_");
			_recipientFields.Add("DEBTORS_Address2_");
			_recipientFields.Add("DEBTORS_city_");
			_formErrors.Add(Validators.IsRequired(DEBTORS_state_, "DEBTORS_state_")); _recipientFields.Add("DEBTORS_state_");
			_recipientFields.Add("DEBTORS_country_");
			_recipientFields.Add("DEBTORS_ZIP_");
			_recipientFields.Add("Recipient_email_");
			_recipientFields.Add("Recipient_phone_");

			// FormValidation must run after the Clear and before the grouping query, so that its
			// errors land in the same list that is summarised.
			FormValidation();
			bool isSuccess = true;
			bool isPayerValid = true;
			bool isRecipientValid = true;
			List<string> localErrorList = new List<string>();
			HashSet<string> answerYearErrors = new HashSet<string>();
			// Groups the failed results by field name, so a field that failed several checks
			// yields one entry listing its distinct messages.
			var summaryErrors = from q in _formErrors
								where q.IsValid == false
								group q by q.Field into g
								select new { field = g.Key, validators = g.ToList() };
			foreach (var errorGroup in summaryErrors)
			{
				isSuccess = false;
				List<string> messages = new List<string>();

				foreach (ValidatorResult e in errorGroup.validators)
				{
					// Messages are deduplicated per field. A rule attached to two fields, such as
					// the Box 2/Box 3 comparison, still appears once under each field.
					if (!messages.Contains(e.Message))
					{
						messages.Add(e.Message);
					}

					// answerYearErrors gathers every distinct message across all fields for the
					// trailing "form" entry.
					answerYearErrors.Add(e.Message);
				}

				string s = string.Join("|", messages);
				// A field name that is in neither set, such as Debt_description1_, fails the form
				// without touching isPayerValid or isRecipientValid.
				if (this._payerFields.Contains(errorGroup.field))
				{
					isPayerValid = false;
				}

				if (this._recipientFields.Contains(errorGroup.field))
				{
					isRecipientValid = false;
				}

				// Each entry has the shape "field":"msg1|msg2". For example, if the only failure
				// is an empty Box 4, the result is { "Debt_description1_":"Description in Box 4 is
				// required.", "form":"Description in Box 4 is required." }.
				localErrorList.Add($"\"{errorGroup.field}\":\"{s}\"");

			}

			if (!isPayerValid)
			{
				localErrorList.Add($"\"{nameof(isPayerValid)}\":\"false\"");
			}

			if (!isRecipientValid)
			{
				localErrorList.Add($"\"{nameof(isRecipientValid)}\":\"false\"");
			}

			string localErrors = string.Join("|", answerYearErrors);
			if (localErrors.Length > 0)
			{
				localErrorList.Add($"\"form\":\"{localErrors}\"");
			}

			// With no failures the list is empty, the result is "{  }" and isSuccess stays true.
			string result = "{ " + string.Join(", ", localErrorList) + " }";
			return new ValidationResult(this.Id, isSuccess, result);
		}

		/// <summary>
		/// Applies cross-field rules through ValidateTrue, where a true condition records the
		/// failure. The first rule fails Box 6 when Identifiable_event_code_ is empty or is none of
		/// A through H. The second fails Box 4 when the description is empty.
		/// </summary>
		void FormValidation()
		{
			// Box 6 required!
			ValidateTrue(Identifiable_event_code_.IsEmpty() ||
				(!Identifiable_event_code_.IsEqual("A")
				&& !Identifiable_event_code_.IsEqual("B")
				&& !Identifiable_event_code_.IsEqual("C")
				&& !Identifiable_event_code_.IsEqual("D")
				&& !Identifiable_event_code_.IsEqual("E")
				&& !Identifiable_event_code_.IsEqual("F")
				&& !Identifiable_event_code_.IsEqual("G")
				&& !Identifiable_event_code_.IsEqual("H")),
				"A code in Box 6 is required. Code can be A, B, C, D, E, F, G, or H.",
				nameof(Identifiable_event_code_));

			// Box 4 required!
			ValidateTrue(
				Debt_description1_.IsEmpty(),
				"Description in Box 4 is required.",
				nameof(Debt_description1_));

			// Fails both the Box 2 and Box 3 fields when the interest is greater than or equal to
			// the discharged amount, because ValidateTrue adds one error per named field.
			ValidateTrue(
				Interest_included_.IsGreaterThanOrEqualTo(
					Amount_debt_discharged_),
					"The amount in Box 3 must be less than the amount in Box 2.",
					nameof(Interest_included_),
				nameof(Amount_debt_discharged_));

			// Box 3 filled while Box 2 is empty fails both fields. When both are empty this rule
			// passes, and the Box 2 or Box 7 rule below applies instead.
			ValidateTrue(
				!Interest_included_.IsEmpty() && Amount_debt_discharged_.IsEmpty(),
					"Box 2 is required if an amount is entered in Box 3.",
					nameof(Interest_included_),
				nameof(Amount_debt_discharged_));

			// An empty date passes; only a filled date outside the given range is reported.
			ValidateTrue(!Date_identifiable_.IsEmpty()
				&& !Date_identifiable_.IsBetween(
					"01/01/1800",
					"12/31/2020"),
				"Please enter a date between 1/1/1800 and 12/31/2020 in Box 1.",
				nameof(Date_identifiable_));

			// Fails both Box 2 and Box 7 only when neither has a value, so either one alone
			// satisfies the rule.
			ValidateTrue(Amount_debt_discharged_.IsEmpty() && Fair_market_value_.IsEmpty(),
				"Amount is required in Box 2 or Box 7.",
				nameof(Amount_debt_discharged_),
				nameof(Fair_market_value_));

			// The pattern accepts 1 to 10 digits, optionally followed by a point and 1 to 2
			// digits. So 1234567890.12 passes while 12345678901 fails, and empty amounts skip the
			// check.
			ValidateTrue(
				!Amount_debt_discharged_.IsEmpty() && !Amount_debt_discharged_.IsMatch("^([0-9]{1,10}[.][0-9]{1,2}|[0-9]{1,10}|^$)$"),
				"You can only enter up to 12 numeric characters in Box 2.",
				nameof(Amount_debt_discharged_));

			ValidateTrue(
				!Interest_included_.IsEmpty() && !Interest_included_.IsMatch("^([0-9]{1,10}[.][0-9]{1,2}|[0-9]{1,10}|^$)$"),
				"You can only enter up to 12 numeric characters in Box 3.",
				nameof(Interest_included_));

			ValidateTrue(!Fair_market_value_.IsEmpty() && !Fair_market_value_.IsMatch("^([0-9]{1,10}[.][0-9]{1,2}|[0-9]{1,10}|^$)$"),
				"You can only enter up to 12 numeric characters in Box 7.",
				nameof(Fair_market_value_));

			// Here the point is optional inside the group and any number of leading digits is
			// allowed. This rule therefore rejects signs and extra decimal places rather than
			// length: 10.123 and -5 fail, while 10.5 passes.
			ValidateTrue(!Amount_debt_discharged_.IsEmpty() && !Amount_debt_discharged_.IsMatch("^\\d+(\\.?\\d{1,2})?$"),
				"Please enter a valid amount in Box 2.",
				nameof(Amount_debt_discharged_));

			ValidateTrue(!Interest_included_.IsEmpty() && !Interest_included_.IsMatch("^\\d+(\\.?\\d{1,2})?$"),
				"Please enter a valid amount in Box 3.",
				nameof(Interest_included_));

			ValidateTrue(!Fair_market_value_.IsEmpty() && !Fair_market_value_.IsMatch("^\\d+(\\.?\\d{1,2})?$"),
				"Please enter a valid amount in Box 7.",
				nameof(Fair_market_value_));

			// Only a US creditor is checked. The ?. chain makes the state test null when the state
			// is null, and !null != false is true, so a US creditor with no state also fails. A
			// state in the list makes the test false, so "TX" passes while "ON" fails.
			ValidateTrue(CREDITORS_country_?.ToUpper().IsEqual("US") == true && !CREDITORS_state_?.ToUpper().IsMatch(@"^(AL|AK|AZ|AR|CA|CO|CT|DE|DC|FL|GA|HI|ID|IL|IN|IA|KS|KY|LA|ME|MD|MA|MI|MN|MS|MO|MT|NE|NV|NH|NJ|NM|NY|NC|ND|OH|OK|OR|PA|RI|SC|SD|TN|TX|UT|VT|VA|WA|WV|WI|WY|AS|GU|PR|VI|AA|AE|AP|FM|MP|MH|PW)$") != false,
				"Payer state or province is invalid",
				nameof(CREDITORS_state_));

			// The same rule for the debtor, reported under DEBTORS_state_ with the recipient
			// message; a non-US debtor skips it.
			ValidateTrue(DEBTORS_country_?.ToUpper().IsEqual("US") == true && !DEBTORS_state_?.ToUpper().IsMatch(@"^(AL|AK|AZ|AR|CA|CO|CT|DE|DC|FL|GA|HI|ID|IL|IN|IA|KS|KY|LA|ME|MD|MA|MI|MN|MS|MO|MT|NE|NV|NH|NJ|NM|NY|NC|ND|OH|OK|OR|PA|RI|SC|SD|TN|TX|UT|VT|VA|WA|WV|WI|WY|AS|GU|PR|VI|AA|AE|AP|FM|MP|MH|PW)$") != false,
				"Recipient state or province is invalid",
				nameof(DEBTORS_state_));
		}

		/// <summary>
		/// Records one invalid ValidatorResult for each name in fields when the condition holds, so
		/// a multi-field rule shows its message under every listed field in the summary.
		/// </summary>
		private void ValidateTrue(bool trueExpression, string message, params string[] fields)
		{
			if (trueExpression)
			{
				foreach(var field in fields)
				{
					_formErrors.Add(new ValidatorResult(false, message, field));
				}
			}
		}

		/// <summary>
		/// Inverse of ValidateTrue: records the failure when the condition is false, for rules
		/// written as the condition that must hold.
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
		/// Entries come in a fixed order, each named after its property with a trailing #. Each
		/// value is read through the getter, so strings carry the same truncation and upper-casing
		/// as the properties.
		/// </summary>
		public List<FieldData> ToFieldData()
		{
			List<FieldData> list = new List<FieldData>();
			list.Add(new FieldDataString { Name = "CREDITORS_federal_ID_no_#", Value = CREDITORS_federal_ID_no_ });
			list.Add(new FieldDataString { Name = "CREDITORS_Name1_#", Value = CREDITORS_Name1_ });
			list.Add(new FieldDataString { Name = "CREDITORS_address1_#", Value = CREDITORS_address1_ });
			list.Add(new FieldDataString { Name = "CREDITORS_address2_#", Value = CREDITORS_address2_ });
			list.Add(new FieldDataString { Name = "CREDITORS_city_#", Value = CREDITORS_city_ });
			list.Add(new FieldDataString { Name = "CREDITORS_state_#", Value = CREDITORS_state_ });
			list.Add(new FieldDataString { Name = "CREDITORS_country_#", Value = CREDITORS_country_ });
			list.Add(new FieldDataString { Name = "CREDITORS_ZIP_code_#", Value = CREDITORS_ZIP_code_ });
			list.Add(new FieldDataString { Name = "CREDITORS_telephone_number_#", Value = CREDITORS_telephone_number_ });
			list.Add(new FieldDataString { Name = "Creditors_email_#", Value = Creditors_email_ });
			list.Add(new FieldDataString { Name = "DEBTORS_TIN_#", Value = DEBTORS_TIN_ });
			list.Add(new FieldDataString { Name = "DEBTORS_Name1_#", Value = DEBTORS_Name1_ });
			list.Add(new FieldDataString { Name = "DEBTORS_Name2_#", Value = DEBTORS_Name2_ });
			list.Add(new FieldDataString { Name = "DEBTORS_Address1_#", Value = DEBTORS_Address1_ });
			list.Add(new FieldDataString { Name = "DEBTORS_Address2_#", Value = DEBTORS_Address2_ });
			list.Add(new FieldDataString { Name = "DEBTORS_city_#", Value = DEBTORS_city_ });
			list.Add(new FieldDataString { Name = "DEBTORS_state_#", Value = DEBTORS_state_ });
			list.Add(new FieldDataString { Name = "DEBTORS_country_#", Value = DEBTORS_country_ });
			list.Add(new FieldDataString { Name = "DEBTORS_ZIP_#", Value = DEBTORS_ZIP_ });
			list.Add(new FieldDataString { Name = "Recipient_email_#", Value = Recipient_email_ });
			list.Add(new FieldDataString { Name = "Recipient_phone_#", Value = Recipient_phone_ });
			// Dates, amounts and flags use their typed FieldData classes and keep null when the
			// box is empty.
			list.Add(new FieldDataDate { Name = "Date_identifiable_#", Value = Date_identifiable_ });
			list.Add(new FieldDataDecimal { Name = "Amount_debt_discharged_#", Value = Amount_debt_discharged_ });
			list.Add(new FieldDataDecimal { Name = "Interest_included_#", Value = Interest_included_ });
			list.Add(new FieldDataString { Name = "Debt_description1_#", Value = Debt_description1_ });
			list.Add(new FieldDataBool { Name = "Debtor_liable_#", Value = Debtor_liable_ });
			list.Add(new FieldDataString { Name = "Identifiable_event_code_#", Value = Identifiable_event_code_ });
			list.Add(new FieldDataDecimal { Name = "Fair_market_value_#", Value = Fair_market_value_ });
			list.Add(new FieldDataString { Name = "Account_number_#", Value = Account_number_ });
			list.Add(new FieldDataBool { Name = "CORRECTED_#", Value = CORRECTED_ });
			// The composed city/state/ZIP/country lines are computed at this point from the
			// current creditor and debtor values.
			list.Add(new FieldDataString { Name = "CREDITORS_city_state_country_zip_#", Value = CREDITORS_city_state_country_zip_ });
			list.Add(new FieldDataString { Name = "DEBTORS_city_state_country_zip_#", Value = DEBTORS_city_state_country_zip_ });
			list.Add(new FieldDataBool { Name = "VOID_#", Value = VOID_ });
			return list;
		}

		/// <summary>
		/// Removes a leading underscore only when a digit follows it, so "_1099" becomes "1099"
		/// while "_abc" and a lone "_" are returned unchanged. The length test keeps value[1] in
		/// range.
		/// </summary>
		private string StripLeadingUnderscore(string value)
		{
			// Check for a string that is at least two chars long with an underscore followed by a digit
			if ((value.Length >= 2) && (value[0] == '_') && char.IsDigit(value[1]))
				return value.Substring(1);
			return value;
		}

		
	}
}
