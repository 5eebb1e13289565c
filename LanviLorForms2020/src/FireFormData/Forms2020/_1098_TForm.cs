/*
 * Validates a 1098-T record and flattens it into named field values. Validate clears the shared
 * error list, adds required-field and state results, records which field names belong to the payer
 * and to the recipient, then calls FormValidation, which appends failures for box amounts and
 * cross-box rules through ValidateTrue. The collected failures are grouped by field into a
 * JSON-style string that also flags the payer or recipient section as invalid and lists each
 * distinct message under "form". ToFieldData separately emits each property as a typed FieldData
 * entry named with a trailing #, plus the two combined address lines.
 */
using FireFormInterfaces;
using LanviLor;
using FireFormValidations;
using System.Collections.Generic;
using System.Linq;


namespace FireFormData.Forms2020
{
    public partial class _1098_T : IFireFormPayer, IFireFormRecipient
    {

        /// <summary>
        /// Per-instance error list shared by Validate, FormValidation and ValidateTrue; Validate
        /// clears it first, so each call reports only the current values.
        /// </summary>
        private List<ValidatorResult> _formErrors = new List<ValidatorResult>();
        /// <summary>
        /// Field names whose failure marks the payer or recipient section invalid; they are filled
        /// during Validate and never cleared, but re-adding a name to a set has no effect, so
        /// repeated calls keep the same contents.
        /// </summary>
        private HashSet<string> _payerFields = new HashSet<string>();
        private HashSet<string> _recipientFields = new HashSet<string>();

        /// <summary>
        /// Returns the record Id, an overall valid flag and the error string; the flag turns false
        /// as soon as any collected result has IsValid false.
        /// </summary>
        public ValidationResult Validate()
        {
            _formErrors.Clear();


            // Results from Validators are added whether or not they pass; only those with IsValid
            // false are picked up when grouping below.
            _formErrors.Add(Validators.IsRequired(FILERS_employer_ID_no_, "FILERS_employer_ID_no_"));
            _payerFields.Add("FILERS_employer_ID_no_");

            _payerFields.Add("FILERS_Name1_");

            _payerFields.Add("FILERS_address_1_");
            _payerFields.Add("FILERS_address_2_");

            _payerFields.Add("FILERS_city_");
            // The filer state gets two results, required and Payer_States; if both fail, their
            // messages are joined with | under FILERS_state_.
            _formErrors.Add(Validators.IsRequired(FILERS_state_, "FILERS_state_"));
            _formErrors.Add(Validators.Payer_States(FILERS_state_, "FILERS_state_"));

            _payerFields.Add("FILERS_state_");
            _payerFields.Add("FILERS_country_");
            _payerFields.Add("FILERS_ZIP_code_");

            _payerFields.Add("FILERS_telephone_number_");

            _payerFields.Add("FILERS_email_");



            // Recipient checks require the TIN, first name line, first address line, city, state
            // and country; the second name and address lines, ZIP, email and phone are only
            // registered.
            _formErrors.Add(Validators.IsRequired(STUDENTS_TIN_, "STUDENTS_TIN_"));
            _recipientFields.Add("STUDENTS_TIN_");

            _recipientFields.Add("STUDENTS_Name1_");
            _formErrors.Add(Validators.IsRequired(STUDENTS_Name1_, "STUDENTS_Name1_"));
            _recipientFields.Add("STUDENTS_Name2_");
            _formErrors.Add(Validators.IsRequired(STUDENTS_address_1_, "STUDENTS_address_1_"));
            _recipientFields.Add("STUDENTS_address_1_");
            _recipientFields.Add("STUDENTS_address_2_");
            _formErrors.Add(Validators.IsRequired(STUDENTS_city_, "STUDENTS_city_"));
            _recipientFields.Add("STUDENTS_city_");
            _formErrors.Add(Validators.IsRequired(STUDENTS_state_, "STUDENTS_state_"));
            _recipientFields.Add("STUDENTS_state_");
            _formErrors.Add(Validators.IsRequired(STUDENTS_country_, "STUDENTS_country_"));
            _recipientFields.Add("STUDENTS_country_");
            _recipientFields.Add("STUDENTS_ZIP_");


            _recipientFields.Add("Recipient_email_");

            _recipientFields.Add("Recipient_phone_");
            // FormValidation must run after the required checks and before the grouping, because
            // it appends to the same list the grouping reads.
            FormValidation();


            var valid = true;
            var isPayer = true;
            var isRecipient = true;
            var err = new List<string>();
            var errString = new HashSet<string>();
            // Keeps failing results only and groups them by Field, each group holding its results
            // in the order they were added.
            var formErrors = _formErrors.Where(q => !q.IsValid).GroupBy(q => q.Field, (key, g) => new { field = key, validators = g.ToList() });
            foreach (var error in formErrors)
            {
                valid = false;
                var errList = new List<string>();
                foreach (var validator in error.validators)
                {
                    // Within one field a message is listed once even if several checks produced
                    // it; errString removes repeats the same way across all fields.
                    if (!errList.Contains(validator.Message)) { errList.Add(validator.Message); }

                    errString.Add(validator.Message);
                }

                var mes = string.Join("|", errList);
                // A field may belong to neither set, as the box amounts and includes_amounts_ do,
                // in which case it affects valid but not the section flags.
                if (_payerFields.Contains(error.field)) { isPayer = false; }
                if (_recipientFields.Contains(error.field)) { isRecipient = false; }
                err.Add(string.Format("\"{0}\":\"{1}\"", error.field, mes));
            }

            if (!isPayer) { err.Add(string.Format("\"{0}\":\"{1}\"", "isPayerValid", "false")); }
            if (!isRecipient) { err.Add(string.Format("\"{0}\":\"{1}\"", "isRecipientValid", "false")); }

            // Example: Box 7 set, every amount empty and all else passing gives Payments_received_
            // "An amount is required...|Box 1 is required if Box 7 is True.", the other four boxes
            // and includes_amounts_ one message each, and form holding the two messages once each.
            var f = string.Join("|", errString);
            // The form entry is added only when at least one collected message text is non-empty.
            if (f.Length > 0)
            {
                err.Add(string.Format("\"{0}\":\"{1}\"", "form", f));
            }

            // Result shape: { "field":"msg|msg", ..., "isPayerValid":"false",
            // "isRecipientValid":"false", "form":"..." }; with no failures the string is "{  }".
            var errs = "{ " + string.Join(", ", err) + " }";


            var result = new ValidationResult(Id, valid, errs);
            return result;
        }


        /// <summary>
        /// Adds box-amount failures in three passes. The first five checks allow at most 10 digits,
        /// optionally followed by a point and one or two digits; the next five allow any digit
        /// count with up to two decimals, so 12345678901 fails only the first while 1.234 fails
        /// both and gets both messages. Empty amounts skip both passes; the next rule adds one
        /// message to all five box fields when every one is empty, and the last adds to Box 7 and
        /// Box 1 when Box 7 is set and Box 1 is empty.
        /// </summary>
        private void FormValidation()
        {
            //Box 1 validation
            ValidateTrue(!Payments_received_.IsEmpty() && !Payments_received_.IsMatch(@"^([0-9]{1,10}[.][0-9]{1,2}|[0-9]{1,10}|^$)$"),
                "You can only enter up to 12 numeric characters in Box 1.", "Payments_received_");
            //Box 4 validation
            ValidateTrue(!Adjustments_prior_year_.IsEmpty() && !Adjustments_prior_year_.IsMatch(@"^([0-9]{1,10}[.][0-9]{1,2}|[0-9]{1,10}|^$)$"),
                "You can only enter up to 12 numeric characters in Box 4.", "Adjustments_prior_year_");
            //Box 5 validation
            ValidateTrue(!Scholarships_grants_.IsEmpty() && !Scholarships_grants_.IsMatch(@"^([0-9]{1,10}[.][0-9]{1,2}|[0-9]{1,10}|^$)$"),
                "You can only enter up to 12 numeric characters in Box 5.", "Scholarships_grants_");
            //Box 6 validation
            ValidateTrue(!Adjustments_scholarships_.IsEmpty() && !Adjustments_scholarships_.IsMatch(@"^([0-9]{1,10}[.][0-9]{1,2}|[0-9]{1,10}|^$)$"),
                "You can only enter up to 12 numeric characters in Box 6.", "Adjustments_scholarships_");
            //Box 10 validation
            ValidateTrue(!contract_reimb_refund_.IsEmpty() && !contract_reimb_refund_.IsMatch(@"^([0-9]{1,10}[.][0-9]{1,2}|[0-9]{1,10}|^$)$"),
                "You can only enter up to 12 numeric characters in Box 10.", "contract_reimb_refund_");
            // Box 1 Valid Number
            ValidateTrue(!Payments_received_.IsEmpty() && !Payments_received_.IsMatch(@"^\d+(\.?\d{1,2})?$"),
                "Please enter a valid amount in Box 1.", "Payments_received_");
            // Box 4 Valid Number
            ValidateTrue(!Adjustments_prior_year_.IsEmpty() && !Adjustments_prior_year_.IsMatch(@"^\d+(\.?\d{1,2})?$"),
                "Please enter a valid amount in Box 4.", "Adjustments_prior_year_");
            // Box 5 Valid Number
            ValidateTrue(!Scholarships_grants_.IsEmpty() && !Scholarships_grants_.IsMatch(@"^\d+(\.?\d{1,2})?$"),
                "Please enter a valid amount in Box 5.", "Scholarships_grants_");
            // Box 6 Valid Number
            ValidateTrue(!Adjustments_scholarships_.IsEmpty() && !Adjustments_scholarships_.IsMatch(@"^\d+(\.?\d{1,2})?$"),
                "Please enter a valid amount in Box 6.", "Adjustments_scholarships_");
            // Box 10 Valid Number
            ValidateTrue(!contract_reimb_refund_.IsEmpty() && !contract_reimb_refund_.IsMatch(@"^\d+(\.?\d{1,2})?$"),
                "Please enter a valid amount in Box 10.", "contract_reimb_refund_");
            //Amounts are required in boxes 1,4,5,or 6 or 10
            ValidateTrue(Payments_received_.IsEmpty() && Adjustments_prior_year_.IsEmpty() && Scholarships_grants_.IsEmpty() &&
                Adjustments_scholarships_.IsEmpty() && contract_reimb_refund_.IsEmpty(), "An amount is required in at least one of Boxes 1, 4, 5, 6, or 10.",
                "Payments_received_", "Adjustments_prior_year_", "Scholarships_grants_", "Adjustments_scholarships_", "contract_reimb_refund_");
            //If box 7 is checked then box 1 must have an amount
            ValidateTrue((includes_amounts_.IsTrue() && Payments_received_.IsEmpty()),
                "Box 1 is required if Box 7 is True.", "includes_amounts_", "Payments_received_");

        }

        /// <summary>
        /// Adds one failed result per listed field when the condition holds, all with the same
        /// message, so a multi-field rule shows under each field; a false condition or no fields
        /// adds nothing.
        /// </summary>
        private void ValidateTrue(bool trueExpression, string message, params string[] fields)
        {
            if (trueExpression)
            {
                foreach (var f in fields)
                {
                    _formErrors.Add(new ValidatorResult(false, message, f));
                }
            }
        }

        /// <summary>
        /// The inverse of ValidateTrue: adds the failures when the expression is false.
        /// </summary>
        private void ValidateFalse(bool falseExpression, string message, params string[] fields)
        {
            if (!falseExpression)
            {
                foreach (var f in fields)
                {
                    _formErrors.Add(new ValidatorResult(false, message, f));
                }

            }
        }
        /// <summary>
        /// Builds a new list on every call; string values go through the property getters, so they
        /// arrive cut to their limits with state and country upper-cased, and nullable bools and
        /// decimals keep null.
        /// </summary>
        public List<FieldData> ToFieldData()
        {
            var fields = new List<FieldData>();

            // Every entry name is the property name plus #, in the order the properties are
            // declared.
            fields.Add(new FieldDataString
            {
                Name = "FILERS_employer_ID_no_#",
                Value = FILERS_employer_ID_no_
            });
            fields.Add(new FieldDataString
            {
                Name = "FILERS_Name1_#",
                Value = FILERS_Name1_
            });
            fields.Add(new FieldDataString
            {
                Name = "FILERS_address_1_#",
                Value = FILERS_address_1_
            });
            fields.Add(new FieldDataString
            {
                Name = "FILERS_address_2_#",
                Value = FILERS_address_2_
            });
            fields.Add(new FieldDataString
            {
                Name = "FILERS_city_#",
                Value = FILERS_city_
            });
            fields.Add(new FieldDataString
            {
                Name = "FILERS_state_#",
                Value = FILERS_state_
            });
            fields.Add(new FieldDataString
            {
                Name = "FILERS_country_#",
                Value = FILERS_country_
            });
            fields.Add(new FieldDataString
            {
                Name = "FILERS_ZIP_code_#",
                Value = FILERS_ZIP_code_
            });
            fields.Add(new FieldDataString
            {
                Name = "FILERS_telephone_number_#",
                Value = FILERS_telephone_number_
            });
            fields.Add(new FieldDataString
            {
                Name = "FILERS_email_#",
                Value = FILERS_email_
            });
            fields.Add(new FieldDataString
            {
                Name = "STUDENTS_TIN_#",
                Value = STUDENTS_TIN_
            });
            fields.Add(new FieldDataBool
            {
                Name = "TIN_verification_#",
                Value = TIN_verification_
            });
            fields.Add(new FieldDataString
            {
                Name = "STUDENTS_Name1_#",
                Value = STUDENTS_Name1_
            });
            fields.Add(new FieldDataString
            {
                Name = "STUDENTS_Name2_#",
                Value = STUDENTS_Name2_
            });
            fields.Add(new FieldDataString
            {
                Name = "STUDENTS_address_1_#",
                Value = STUDENTS_address_1_
            });
            fields.Add(new FieldDataString
            {
                Name = "STUDENTS_address_2_#",
                Value = STUDENTS_address_2_
            });
            fields.Add(new FieldDataString
            {
                Name = "STUDENTS_city_#",
                Value = STUDENTS_city_
            });
            fields.Add(new FieldDataString
            {
                Name = "STUDENTS_state_#",
                Value = STUDENTS_state_
            });
            fields.Add(new FieldDataString
            {
                Name = "STUDENTS_country_#",
                Value = STUDENTS_country_
            });
            fields.Add(new FieldDataString
            {
                Name = "STUDENTS_ZIP_#",
                Value = STUDENTS_ZIP_
            });
            fields.Add(new FieldDataString
            {
                Name = "Recipient_email_#",
                Value = Recipient_email_
            });
            fields.Add(new FieldDataString
            {
                Name = "Recipient_phone_#",
                Value = Recipient_phone_
            });
            fields.Add(new FieldDataDecimal
            {
                Name = "Payments_received_#",
                Value = Payments_received_
            });
            fields.Add(new FieldDataDecimal
            {
                Name = "Adjustments_prior_year_#",
                Value = Adjustments_prior_year_
            });
            fields.Add(new FieldDataDecimal
            {
                Name = "Scholarships_grants_#",
                Value = Scholarships_grants_
            });
            fields.Add(new FieldDataDecimal
            {
                Name = "Adjustments_scholarships_#",
                Value = Adjustments_scholarships_
            });
            fields.Add(new FieldDataBool
            {
                Name = "includes_amounts_#",
                Value = includes_amounts_
            });
            fields.Add(new FieldDataBool
            {
                Name = "half_time_student_#",
                Value = half_time_student_
            });
            fields.Add(new FieldDataBool
            {
                Name = "graduate_student_#",
                Value = graduate_student_
            });
            fields.Add(new FieldDataDecimal
            {
                Name = "contract_reimb_refund_#",
                Value = contract_reimb_refund_
            });
            fields.Add(new FieldDataString
            {
                Name = "Service_Provider_Acct_No_#",
                Value = Service_Provider_Acct_No_
            });
            fields.Add(new FieldDataBool
            {
                Name = "CORRECTED_#",
                Value = CORRECTED_
            });
            fields.Add(new FieldDataBool
            {
                Name = "VOID_#",
                Value = VOID_
            });

            // The combined address lines are appended last and are computed by the formatter at
            // the time of this call.
            fields.Add(new FieldDataString()
            {
                Name = "STUDENTS_city_state_country_zip_#",
                Value = STUDENTS_city_state_country_zip_
            });

            fields.Add(new FieldDataString()
            {
                Name = "FILERS_city_state_country_zip_#",
                Value = FILERS_city_state_country_zip_
            });

            return fields;
        }

        /// <summary>
        /// Removes a leading underscore only when a digit follows it, so "_1098" becomes "1098"
        /// while "_ab" and "_" come back unchanged; the value must not be null, since its Length is
        /// read first.
        /// </summary>
        private string StripLeadingUnderscore(string value)
        {
            if (value.Length >= 2)
            {
                if (value[0] == '_' && char.IsDigit(value[1]))
                {
                    return value.Substring(1);
                }


            }
            return value;
        }


    }
}
