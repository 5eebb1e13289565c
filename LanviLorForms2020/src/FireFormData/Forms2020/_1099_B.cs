/*
 * Holds one 1099-B record as a set of properties, checks it, and exports it as named field values.
 * Validate first clears the shared error list. It then runs required, payer-name and payer-state
 * checks on the payer and recipient fields, recording which field names belong to each party. Next
 * it runs the form's cross-field rules through ValidateTrue, which appends to the same list.
 * Finally it groups the failures by field and builds a brace-wrapped string of quoted key/value
 * pairs with party flags and a combined message. ToFieldData and the explicit payer and recipient
 * interface members read and write through the same truncating properties.
 */
using FireFormDatabase;
using FireFormInterfaces;
using LanviLor;
using FireFormValidations;
using System;
using System.Collections.Generic;
using System.Linq;
using FireFormInterfaces.Forms2020;

namespace FireFormData.Forms2020
{
    /// <summary>
    /// The attributes tag the class with its form year and form type and link it to a database
    /// operations class. The class implements the form, id, validation, payer and recipient
    /// interfaces, so callers can reach the same data through any of them.
    /// </summary>
    [FormYear(2020), FormType("1099-B"), DataObject, DataOperationClassAttribute(typeof(_1099_B_DatabaseOperations))]
    public class _1099_B : I_1099_B, IId, IFormValidation, IFireFormPayer, IFireFormRecipient
    {
        /// <summary>
        /// Shared by Validate, FormValidation and ValidateTrue for one validation pass. Validate
        /// clears it at the start, so results never carry over from an earlier call. It holds both
        /// passing and failing results; only entries whose IsValid is false reach the output.
        /// </summary>
        private List<ValidatorResult> _formErrors = new List<ValidatorResult>();
        /// <summary>
        /// Names of fields that count as payer data. Validate checks a failing field against this
        /// set to decide isPayerValid. It is refilled on each call but never cleared; because it is
        /// a HashSet, repeated calls leave one copy of each name.
        /// </summary>
        private HashSet<string> _payerFields = new HashSet<string>();
        /// <summary>
        /// Names of fields that count as recipient data, used the same way as the payer set to
        /// decide isRecipientValid. Like the payer set, it only grows, and a HashSet keeps each
        /// name once across repeated Validate calls.
        /// </summary>
        private HashSet<string> _recipientFields = new HashSet<string>();
        /// <summary>
        /// A shared, zero-length array, so StateFilingList returns an empty list for this form.
        /// </summary>
        private static readonly string[] StateFiling = new string[0];

        #region Calculated Fields

        /// <summary>
        /// Builds a new list from the static array on each call, so a caller can add to or remove
        /// from the result without changing the shared array or what later callers receive.
        /// </summary>
        public List<string> StateFilingList()
        {
            return new List<string>(StateFiling);
        }
        /// <summary>
        /// Passed into the ValidationResult that Validate returns, which ties the validation
        /// outcome to this record.
        /// </summary>
        public long Id { get; set; }
        #endregion

        /// <summary>
        /// Runs all checks and packs the failures into a ValidationResult. Payer and recipient
        /// checks run first, then the form rules, and all write into the same error list. Failures
        /// are grouped by field name. Each group becomes a "field":"msg1|msg2" pair with duplicate
        /// messages removed. isPayerValid and isRecipientValid pairs are added only when false, and
        /// a "form" pair joins every distinct message. Example: an empty PAYERS_TIN_ alone yields {
        /// "PAYERS_TIN_":"m", "isPayerValid":"false", "form":"m" }, where m is the required-field
        /// message.
        /// </summary>
        public ValidationResult Validate()
        {
            // Clears the errors from any earlier run. Without this, a second Validate would report
            // old failures again, even after the fields were corrected.
            _formErrors.Clear();

            //Validate payer fields
            _formErrors.Add(Validators.IsRequired(PAYERS_TIN_, nameof(PAYERS_TIN_)));
            // Records the name even when the check passes, so any later failure on this field,
            // from the form rules as well, marks the payer side invalid.
            _payerFields.Add(nameof(PAYERS_TIN_));
            _formErrors.Add(Validators.IsRequired(PAYERS_name1_, nameof(PAYERS_name1_)));
            // The required check and the payer-name check can both fail for the same empty name.
            // They are grouped under one key later, and any repeated message is written once.
            _formErrors.Add(Validators.Payer_Name(PAYERS_name1_, nameof(PAYERS_name1_)));
            // The street, city, country, postal, phone and email fields are not checked here. They
            // are still listed as payer fields so that a form rule flagging them would clear
            // isPayerValid.
            _payerFields.Add(nameof(PAYERS_name1_));            
            _payerFields.Add(nameof(PAYERS_street_address1_));
            _payerFields.Add(nameof(PAYERS_street_address2_));
            _payerFields.Add(nameof(PAYERS_city_));
            _formErrors.Add(Validators.IsRequired(PAYERS_state_, nameof(PAYERS_state_)));
            // The state value reaching these validators has already been truncated and uppercased
            // by the PAYERS_state_ property.
            _formErrors.Add(Validators.Payer_States(PAYERS_state_, nameof(PAYERS_state_)));
            _payerFields.Add(nameof(PAYERS_state_));
            _payerFields.Add(nameof(PAYERS_country_));
            _payerFields.Add(nameof(PAYERS_postal_code_));
            _payerFields.Add(nameof(PAYERS_telephone_number_));
            _payerFields.Add(nameof(LENDERS_email_));

            //Validate recipient fields
            _formErrors.Add(Validators.IsRequired(RECIPIENTS_TIN_, nameof(RECIPIENTS_TIN_)));
            // Only TIN and the first name line are required on the recipient side. The other names
            // below only decide which failures count against isRecipientValid.
            _recipientFields.Add(nameof(RECIPIENTS_TIN_));
            _formErrors.Add(Validators.IsRequired(RECIPIENTS_name1_, nameof(RECIPIENTS_name1_)));
            _recipientFields.Add(nameof(RECIPIENTS_name1_));
            _recipientFields.Add(nameof(RECIPIENTS_name2_));
            _recipientFields.Add(nameof(RECIPIENTS_address1_));
            _recipientFields.Add(nameof(RECIPIENTS_address2_));
            _recipientFields.Add(nameof(RECIPIENTS_city_));
            _recipientFields.Add(nameof(RECIPIENTS_state_));
            _recipientFields.Add(nameof(RECIPIENTS_country_));
            _recipientFields.Add(nameof(RECIPIENTS_ZIP_));
            _recipientFields.Add(nameof(Recipient_email_));
            _recipientFields.Add(nameof(Recipient_phone_));

            // Must run after the payer and recipient checks and before grouping, so that its
            // failures join the same list and fall into the same per-field groups.
            FormValidation();

            //Validation return object
            bool isValid = true;
            bool isPayerValid = true;
            bool isRecipientValid = true;
            List<string> validatorResults = new List<string>();
            HashSet<string> responseStrings = new HashSet<string>();

            // Drops passing results, then groups the failures by field name. A rule that names
            // several fields has already added one result per field, so its message appears under
            // each of those keys. Example: checking both short-term and long-term adds two entries
            // and produces two groups.
            var groupByFields = from q in _formErrors where !q.IsValid group q by q.Field into g select new { field = g.Key, validators = g.ToList() };

            //loop through the list of fields with errors
            foreach (var field in groupByFields)
            {
                //set the result to invalid
                isValid = false;
                //create a new list to hold all the modals that need to display
                List<string> modals = new List<string>();
                // A field can fail several checks. Each message is kept once per field in order,
                // and it is also added to the form-wide set, which removes duplicates across
                // fields.
                foreach (var validator in field.validators)
                {
                    //if the modal is not already in the list, add it
                    if (!modals.Contains(validator.Message))
                    {
                        modals.Add(validator.Message);
                    }
                    // responseStrings is a HashSet, so a message repeated across fields, such as a
                    // multi-field rule's text, appears once in the "form" value.
                    responseStrings.Add(validator.Message);
                }
                //join the messages into a pipe separated text
                string formattedModals = string.Join("|", modals);
                // A field can be in the payer set, the recipient set or neither. Form-rule fields
                // such as Proceeds_ are in neither, so they fail the overall result without
                // touching the party flags.
                if (_payerFields.Contains(field.field))
                {
                    isPayerValid = false;
                }
                if (_recipientFields.Contains(field.field))
                {
                    isRecipientValid = false;
                }
                // The key is the property name and the value is the pipe-joined message list, both
                // wrapped in literal quotes to build the data string below.
                validatorResults.Add($"\"{field.field}\":\"{formattedModals}\"");
            }
            //Add is payer or recipient valid fields
            if (!isPayerValid)
            {
                // nameof gives the literal key "isPayerValid". Only a false value is written; a
                // missing key means the payer fields passed.
                validatorResults.Add($"\"{nameof(isPayerValid)}\":\"false\"");
            }
            if (!isRecipientValid)
            {
                validatorResults.Add($"\"{nameof(isRecipientValid)}\":\"false\"");
            }
            //Create string of all messages from validators
            string messageString = string.Join("|", responseStrings);
            // An empty join means no failures were found, so the "form" key is left out. The data
            // string is then "{  }" and isValid is still true.
            if (messageString.Length > 0)
            {
                validatorResults.Add($"\"form\":\"{messageString}\"");
            }

            //format data dictionary
            string data = "{ " + string.Join(", ", validatorResults) + " }";
            
            //create result obbject
            ValidationResult result = new ValidationResult(Id, isValid, data);
            // isValid is false once any group exists, so the overall result agrees with whether
            // any failure was found.
            return result;
        }

        //Form specific validation
        private void FormValidation()
        {
            // Flags the field only when it has a value that IsEqual matches against none of A, B,
            // D, E or X. An empty field passes. Example: "C" fails each IsEqual, so the error is
            // added.
            ValidateTrue((!Applicable_checkbox_.IsEmpty()) && (!Applicable_checkbox_.IsEqual("A") && !Applicable_checkbox_.IsEqual("B") && !Applicable_checkbox_.IsEqual("D") && !Applicable_checkbox_.IsEqual("E") && !Applicable_checkbox_.IsEqual("X")), "Only values A, B, D, E, or X allowed in the 'Applicable Checkbox on Form 8949' field.", nameof(Applicable_checkbox_));

            // A non-empty acquisition date is flagged when IsBetween rejects it against the two
            // date strings. A missing date passes.
            ValidateTrue((!Date_acquired_.IsEmpty()) && (!Date_acquired_.IsBetween("01/01/1800", "12/31/2020")), "Date in Box 1b must be between 1/1/1800 and 12/31/2020.", nameof(Date_acquired_));

            ValidateTrue((!Date_sold_.IsEmpty()) && (!Date_sold_.IsBetween("01/01/1800", "12/31/2020")), "Date in Box 1c must be between 1/1/1800 and 12/31/2020.", nameof(Date_sold_));

            // FATCA checked with no account number adds this message under both field names, so
            // each shows the error.
            ValidateTrue(((FATCA_filiing_requirement_.IsTrue())) && (Account_number_.IsEmpty()), "Account Number is required if FATCA Filing Requirement box is checked.", new string[] { nameof(FATCA_filiing_requirement_), nameof(Account_number_) });

            // Flags box 7 checked together with a proceeds value that IsZero matches.
            ValidateTrue(((loss_not_allowed_1d_.IsTrue())) && (Proceeds_.IsZero()), "A value greater than zero is required in Box 1d when Box 7 is checked", new string[] { nameof(loss_not_allowed_1d_), nameof(Proceeds_) });

            // Fires only when Ordinary is checked and neither term box is; the case where both
            // term boxes are checked is caught by the next rule.
            ValidateTrue(((Ordinary_.IsTrue())) && ((!Short_term_gain_or_loss_.IsTrue()) && (!Long_term_gain_or_loss_.IsTrue())), "If 'Ordinary' in Box 2 is checked, then you must select either 'Short-term gain or loss' or 'Long-term gain or loss' but not both.", new string[] { nameof(Ordinary_), nameof(Short_term_gain_or_loss_), nameof(Long_term_gain_or_loss_) });

            // Flags both term boxes checked at once and adds the message to both fields.
            ValidateTrue(((Short_term_gain_or_loss_.IsTrue())) && (Long_term_gain_or_loss_.IsTrue()), "Both 'Short-term gain or loss' and 'Long-term gain or loss' are checked; please only check one.", new string[] { nameof(Short_term_gain_or_loss_), nameof(Long_term_gain_or_loss_) });

            ValidateTrue(((Gross_proceeds_.IsTrue())) && (Net_proceeds_.IsTrue()), "Both 'Gross proceeds' and 'Net proceeds' are checked; please check only one.", new string[] { nameof(Gross_proceeds_), nameof(Net_proceeds_) });

            // Pairs the first state tax amount with its own state name and id. Either one empty
            // while the amount is set fails all three fields. The next rule does the same for the
            // second set.
            ValidateTrue((!State_tax_withheld_a_.IsEmpty()) && ((State_name1_.IsEmpty()) || (State_identification_a_.IsEmpty())), "You must enter values in Boxes 14 and 15 when Box 16 is filled out.", new string[] { nameof(State_tax_withheld_a_), nameof(State_name1_), nameof(State_identification_a_) });

            ValidateTrue((!State_tax_withheld_b_.IsEmpty()) && ((State_name2_.IsEmpty()) || (State_identification_b_.IsEmpty())), "You must enter values in Boxes 14 and 15 when Box 16 is filled out.", new string[] { nameof(State_tax_withheld_b_), nameof(State_name2_), nameof(State_identification_b_) });

            // A sale date requires a cost basis value. The message says zero counts, since only an
            // empty basis is flagged here.
            ValidateTrue((!Date_sold_.IsEmpty()) && ((Cost_other_basis_.IsEmpty())), "A value is required in Box 1e when a date is entered in Box 1c. Zero is accepted.", new string[] { nameof(Cost_other_basis_), nameof(Date_sold_) });

            // Fails only when all four amounts are empty. A value in any one of them clears the
            // rule for the whole group.
            ValidateTrue(((Proceeds_.IsEmpty())) && ((Cost_other_basis_.IsEmpty())) && ((Wash_loss_disallowed_.IsEmpty())) && ((Aggregate_profit_loss_contracts_.IsEmpty())), "There must be an amount in one of these Boxes: 1d, 1e, 1g, or 11.", new string[] { nameof(Proceeds_), nameof(Cost_other_basis_), nameof(Wash_loss_disallowed_), nameof(Aggregate_profit_loss_contracts_) });

            // Flags an empty cost basis when both of these boxes are checked.
            ValidateTrue(((Cost_other_basis_.IsEmpty())) && ((basis_reported_toIRS_.IsTrue())) && ((noncovered_security_.IsTrue())), "If Box 12 and Box 5 are checked, then Box 1e must have a value of zero or greater.", new string[] { nameof(Cost_other_basis_), nameof(basis_reported_toIRS_), nameof(noncovered_security_) });

            // Fires when box 11 is not zero and IsGreaterThan or IsLessThan reports it differs
            // from boxes 8, 9 and 10. With 8=100, 9=50, 10=25, a box 11 of 175 passes and 170
            // fails. A box 11 that IsZero matches skips the check entirely.
            ValidateTrue((!Aggregate_profit_loss_contracts_.IsZero()) && ((Aggregate_profit_loss_contracts_.IsGreaterThan(Profit_loss_closed_contracts_, loss_open_contracts_17_, loss_open_contracts_18_)) || (Aggregate_profit_loss_contracts_.IsLessThan(Profit_loss_closed_contracts_, loss_open_contracts_17_, loss_open_contracts_18_))), "Box 11 must be equal to the total of Boxes 8, 9, and 10.", new string[] { nameof(Aggregate_profit_loss_contracts_), nameof(Profit_loss_closed_contracts_), nameof(loss_open_contracts_17_), nameof(loss_open_contracts_18_) });

            // Format check for each amount field in turn: an optional minus, digits, then an
            // optional dot and one or two digits. Example: "1234.56" and "-7" match, but "1.234"
            // does not. Empty amounts skip the check.
            ValidateTrue((!Proceeds_.IsEmpty()) && (!Proceeds_.IsMatch("^-?\\d+(\\.?\\d{1,2})?$")), "Please enter a valid amount in Box 1d.", new string[] { nameof(Proceeds_) });

            ValidateTrue((!Cost_other_basis_.IsEmpty()) && (!Cost_other_basis_.IsMatch("^-?\\d+(\\.?\\d{1,2})?$")), "Please enter a valid amount in Box 1e.", new string[] { nameof(Cost_other_basis_) });

            ValidateTrue((!Accrued_market_discount_.IsEmpty()) && (!Accrued_market_discount_.IsMatch("^-?\\d+(\\.?\\d{1,2})?$")), "Please enter a valid amount in Box 1f.", new string[] { nameof(Accrued_market_discount_) });

            ValidateTrue((!Wash_loss_disallowed_.IsEmpty()) && (!Wash_loss_disallowed_.IsMatch("^-?\\d+(\\.?\\d{1,2})?$")), "Please enter a valid amount in Box 1g.", new string[] { nameof(Wash_loss_disallowed_) });

            ValidateTrue((!Federal_tax_withheld_.IsEmpty()) && (!Federal_tax_withheld_.IsMatch("^-?\\d+(\\.?\\d{1,2})?$")), "Please enter a valid amount in Box 4.", new string[] { nameof(Federal_tax_withheld_) });

            ValidateTrue((!Profit_loss_closed_contracts_.IsEmpty()) && (!Profit_loss_closed_contracts_.IsMatch("^-?\\d+(\\.?\\d{1,2})?$")), "Please enter a valid amount in Box 8.", new string[] { nameof(Profit_loss_closed_contracts_) });

            ValidateTrue((!loss_open_contracts_17_.IsEmpty()) && (!loss_open_contracts_17_.IsMatch("^-?\\d+(\\.?\\d{1,2})?$")), "Please enter a valid amount in Box 9.", new string[] { nameof(loss_open_contracts_17_) });

            ValidateTrue((!loss_open_contracts_18_.IsEmpty()) && (!loss_open_contracts_18_.IsMatch("^-?\\d+(\\.?\\d{1,2})?$")), "Please enter a valid amount in Box 10.", new string[] { nameof(loss_open_contracts_18_) });

            ValidateTrue((!Aggregate_profit_loss_contracts_.IsEmpty()) && (!Aggregate_profit_loss_contracts_.IsMatch("^-?\\d+(\\.?\\d{1,2})?$")), "Please enter a valid amount in Box 11.", new string[] { nameof(Aggregate_profit_loss_contracts_) });

            ValidateTrue((!Bartering_.IsEmpty()) && (!Bartering_.IsMatch("^-?\\d+(\\.?\\d{1,2})?$")), "Please enter a valid amount in Box 13.", new string[] { nameof(Bartering_) });

            ValidateTrue((!State_tax_withheld_a_.IsEmpty()) && (!State_tax_withheld_a_.IsMatch("^-?\\d+(\\.?\\d{1,2})?$")), "Please enter a valid amount in Box 16.", new string[] { nameof(State_tax_withheld_a_) });

            ValidateTrue((!State_tax_withheld_b_.IsEmpty()) && (!State_tax_withheld_b_.IsMatch("^-?\\d+(\\.?\\d{1,2})?$")), "Please enter a valid amount in Box 16.", new string[] { nameof(State_tax_withheld_b_) });

            // Length check for each amount field: at most 10 integer digits with one or two
            // decimals, or up to 10 digits alone. Example: 1234567890.12 (12 digits) passes, but
            // 12345678901 (11 integer digits) fails. A value can fail both this check and the
            // format check above, giving two messages for one field.
            ValidateTrue((!Proceeds_.IsEmpty()) && (!Proceeds_.IsMatch("^-?([0-9]{1,10}[.][0-9]{1,2}|[0-9]{1,10}|^$)$")), "You can only enter up to 12 numeric characters in Box 1d.", new string[] { nameof(Proceeds_) });

            ValidateTrue((!Cost_other_basis_.IsEmpty()) && (!Cost_other_basis_.IsMatch("^-?([0-9]{1,10}[.][0-9]{1,2}|[0-9]{1,10}|^$)$")), "You can only enter up to 12 numeric characters in Box 1e.", new string[] { nameof(Cost_other_basis_) });

            ValidateTrue((!Accrued_market_discount_.IsEmpty()) && (!Accrued_market_discount_.IsMatch("^-?([0-9]{1,10}[.][0-9]{1,2}|[0-9]{1,10}|^$)$")), "You can only enter up to 12 numeric characters in Box 1f.", new string[] { nameof(Accrued_market_discount_) });

            ValidateTrue((!Wash_loss_disallowed_.IsEmpty()) && (!Wash_loss_disallowed_.IsMatch("^-?([0-9]{1,10}[.][0-9]{1,2}|[0-9]{1,10}|^$)$")), "You can only enter up to 12 numeric characters in Box 1g.", new string[] { nameof(Wash_loss_disallowed_) });

            ValidateTrue((!Federal_tax_withheld_.IsEmpty()) && (!Federal_tax_withheld_.IsMatch("^-?([0-9]{1,10}[.][0-9]{1,2}|[0-9]{1,10}|^$)$")), "You can only enter up to 12 numeric characters in Box 4.", new string[] { nameof(Federal_tax_withheld_) });

            ValidateTrue((!Profit_loss_closed_contracts_.IsEmpty()) && (!Profit_loss_closed_contracts_.IsMatch("^-?([0-9]{1,10}[.][0-9]{1,2}|[0-9]{1,10}|^$)$")), "You can only enter up to 12 numeric characters in Box 8.", new string[] { nameof(Profit_loss_closed_contracts_) });

            ValidateTrue((!loss_open_contracts_17_.IsEmpty()) && (!loss_open_contracts_17_.IsMatch("^-?([0-9]{1,10}[.][0-9]{1,2}|[0-9]{1,10}|^$)$")), "You can only enter up to 12 numeric characters in Box 9.", new string[] { nameof(loss_open_contracts_17_) });

            ValidateTrue((!loss_open_contracts_18_.IsEmpty()) && (!loss_open_contracts_18_.IsMatch("^-?([0-9]{1,10}[.][0-9]{1,2}|[0-9]{1,10}|^$)$")), "You can only enter up to 12 numeric characters in Box 10.", new string[] { nameof(loss_open_contracts_18_) });

            ValidateTrue((!Aggregate_profit_loss_contracts_.IsEmpty()) && (!Aggregate_profit_loss_contracts_.IsMatch("^-?([0-9]{1,10}[.][0-9]{1,2}|[0-9]{1,10}|^$)$")), "You can only enter up to 12 numeric characters in Box 11.", new string[] { nameof(Aggregate_profit_loss_contracts_) });

            ValidateTrue((!Bartering_.IsEmpty()) && (!Bartering_.IsMatch("^-?([0-9]{1,10}[.][0-9]{1,2}|[0-9]{1,10}|^$)$")), "You can only enter up to 12 numeric characters in Box 13.", new string[] { nameof(Bartering_) });

            ValidateTrue((!State_tax_withheld_a_.IsEmpty()) && (!State_tax_withheld_a_.IsMatch("^-?([0-9]{1,10}[.][0-9]{1,2}|[0-9]{1,10}|^$)$")), "You can only enter up to 12 numeric characters in Box 16.", new string[] { nameof(State_tax_withheld_a_) });

            ValidateTrue((!State_tax_withheld_b_.IsEmpty()) && (!State_tax_withheld_b_.IsMatch("^-?([0-9]{1,10}[.][0-9]{1,2}|[0-9]{1,10}|^$)$")), "You can only enter up to 12 numeric characters in Box 16.", new string[] { nameof(State_tax_withheld_b_) });

            // Applies when any of boxes 8–11 has a value. It then fails if any listed box 1b–13
            // field is filled or checked, or the applicable checkbox is set. Example: box 8 = 100
            // with proceeds = 50 fires, and the message is added under all 22 named fields, so
            // each shows it.
            ValidateTrue((!(Profit_loss_closed_contracts_.IsEmpty()) || !(loss_open_contracts_17_.IsEmpty()) || !(loss_open_contracts_18_.IsEmpty()) || !(Aggregate_profit_loss_contracts_.IsEmpty())) && (!((Date_acquired_.IsEmpty()) && (Date_sold_.IsEmpty()) && (Proceeds_.IsEmpty()) && (Cost_other_basis_.IsEmpty()) && (Accrued_market_discount_.IsEmpty()) && (Wash_loss_disallowed_.IsEmpty()) && (!Short_term_gain_or_loss_.IsTrue()) && (!Long_term_gain_or_loss_.IsTrue()) && (!Ordinary_.IsTrue()) && (!Collectibles_.IsTrue()) && (!QOF_.IsTrue()) && (!noncovered_security_.IsTrue()) && (!Gross_proceeds_.IsTrue()) && (!Net_proceeds_.IsTrue()) && (!loss_not_allowed_1d_.IsTrue()) && (!basis_reported_toIRS_.IsTrue()) && (Bartering_.IsEmpty())) || (!Applicable_checkbox_.IsEmpty())), "If Boxes 8, 9, 10, and 11 are completed, then Boxes 1b-3, 5-7, 12-13, and 'Applicable checkbox on Form 8949' should not be used.", new string[] { nameof(Profit_loss_closed_contracts_), nameof(loss_open_contracts_17_), nameof(loss_open_contracts_18_), nameof(Aggregate_profit_loss_contracts_), nameof(Date_acquired_), nameof(Date_sold_), nameof(Proceeds_), nameof(Cost_other_basis_), nameof(Accrued_market_discount_), nameof(Wash_loss_disallowed_), nameof(Short_term_gain_or_loss_), nameof(Long_term_gain_or_loss_), nameof(Ordinary_), nameof(Collectibles_), nameof(QOF_), nameof(noncovered_security_), nameof(Gross_proceeds_), nameof(Net_proceeds_), nameof(loss_not_allowed_1d_), nameof(basis_reported_toIRS_), nameof(Bartering_), nameof(Applicable_checkbox_) });
        }

        //check if a condition is true, if so then add the errors to the list of errors
        private void ValidateTrue(bool trueExpression, string message, params string[] fields)
        {
            // Nothing is added when the condition is false, so a rule that passes leaves no entry.
            // Only failures are recorded, each as an invalid result per named field.
            if (trueExpression)
            {
                // params lets a caller pass one field name directly or an array. With an empty
                // array, the condition adds no entry at all.
                foreach (var field in fields)
                {
                    _formErrors.Add(new ValidatorResult(false, message, field));
                }
            }
        }

        //check if a condition is false, if so then add the errors to the list of errors
        private void ValidateFalse(bool falseExpression, string message, params string[] fields)
        {
            // Mirror of ValidateTrue: an invalid result is added per field when the expression is
            // false rather than true.
            if (!falseExpression)
            {
                foreach (var field in fields)
                {
                    _formErrors.Add(new ValidatorResult(false, message, field));
                }
            }
        }

        /// <summary>
        /// Lists each stored property, plus the two formatted address lines, as typed name/value
        /// entries in a fixed order. The value type picks the entry class: strings, dates, decimals
        /// or booleans. Each name is the property name plus a "#" suffix.
        /// </summary>
        public List<FieldData> ToFieldData()
        {


            List<FieldData> result = new List<FieldData>();
            // Values are read through the properties, so string values arrive already truncated
            // and the payer state already uppercased.
            result.Add(new FieldDataString() { Name = "PAYERS_TIN_#", Value = PAYERS_TIN_ });
            result.Add(new FieldDataString() { Name = "PAYERS_name1_#", Value = PAYERS_name1_ });
            result.Add(new FieldDataString() { Name = "PAYERS_street_address1_#", Value = PAYERS_street_address1_ });
            result.Add(new FieldDataString() { Name = "PAYERS_street_address2_#", Value = PAYERS_street_address2_ });
            result.Add(new FieldDataString() { Name = "PAYERS_city_#", Value = PAYERS_city_ });
            result.Add(new FieldDataString() { Name = "PAYERS_state_#", Value = PAYERS_state_ });
            result.Add(new FieldDataString() { Name = "PAYERS_country_#", Value = PAYERS_country_ });
            result.Add(new FieldDataString() { Name = "PAYERS_postal_code_#", Value = PAYERS_postal_code_ });
            result.Add(new FieldDataString() { Name = "PAYERS_telephone_number_#", Value = PAYERS_telephone_number_ });
            result.Add(new FieldDataString() { Name = "LENDERS_email_#", Value = LENDERS_email_ });
            result.Add(new FieldDataString() { Name = "RECIPIENTS_TIN_#", Value = RECIPIENTS_TIN_ });
            result.Add(new FieldDataString() { Name = "RECIPIENTS_name1_#", Value = RECIPIENTS_name1_ });
            result.Add(new FieldDataString() { Name = "RECIPIENTS_name2_#", Value = RECIPIENTS_name2_ });
            result.Add(new FieldDataString() { Name = "RECIPIENTS_address1_#", Value = RECIPIENTS_address1_ });
            result.Add(new FieldDataString() { Name = "RECIPIENTS_address2_#", Value = RECIPIENTS_address2_ });
            result.Add(new FieldDataString() { Name = "RECIPIENTS_city_#", Value = RECIPIENTS_city_ });
            result.Add(new FieldDataString() { Name = "RECIPIENTS_state_#", Value = RECIPIENTS_state_ });
            result.Add(new FieldDataString() { Name = "RECIPIENTS_country_#", Value = RECIPIENTS_country_ });
            result.Add(new FieldDataString() { Name = "RECIPIENTS_ZIP_#", Value = RECIPIENTS_ZIP_ });
            result.Add(new FieldDataString() { Name = "Recipient_email_#", Value = Recipient_email_ });
            result.Add(new FieldDataString() { Name = "Recipient_phone_#", Value = Recipient_phone_ });
            result.Add(new FieldDataString() { Name = "Applicable_checkbox_#", Value = Applicable_checkbox_ });
            result.Add(new FieldDataString() { Name = "Description_property_#", Value = Description_property_ });
            result.Add(new FieldDataDate() { Name = "Date_acquired_#", Value = Date_acquired_ });
            result.Add(new FieldDataDate() { Name = "Date_sold_#", Value = Date_sold_ });
            result.Add(new FieldDataDecimal() { Name = "Proceeds_#", Value = Proceeds_ });
            result.Add(new FieldDataDecimal() { Name = "Cost_other_basis_#", Value = Cost_other_basis_ });
            result.Add(new FieldDataDecimal() { Name = "Accrued_market_discount_#", Value = Accrued_market_discount_ });
            result.Add(new FieldDataDecimal() { Name = "Wash_loss_disallowed_#", Value = Wash_loss_disallowed_ });
            result.Add(new FieldDataBool() { Name = "Short_term_gain_or_loss_#", Value = Short_term_gain_or_loss_ });
            result.Add(new FieldDataBool() { Name = "Long_term_gain_or_loss_#", Value = Long_term_gain_or_loss_ });
            result.Add(new FieldDataBool() { Name = "Ordinary_#", Value = Ordinary_ });
            result.Add(new FieldDataBool() { Name = "Collectibles_#", Value = Collectibles_ });
            result.Add(new FieldDataBool() { Name = "QOF_#", Value = QOF_ });
            result.Add(new FieldDataDecimal() { Name = "Federal_tax_withheld_#", Value = Federal_tax_withheld_ });
            result.Add(new FieldDataBool() { Name = "noncovered_security_#", Value = noncovered_security_ });
            result.Add(new FieldDataBool() { Name = "Gross_proceeds_#", Value = Gross_proceeds_ });
            result.Add(new FieldDataBool() { Name = "Net_proceeds_#", Value = Net_proceeds_ });
            result.Add(new FieldDataBool() { Name = "loss_not_allowed_1d_#", Value = loss_not_allowed_1d_ });
            result.Add(new FieldDataDecimal() { Name = "Profit_loss_closed_contracts_#", Value = Profit_loss_closed_contracts_ });
            result.Add(new FieldDataDecimal() { Name = "loss_open_contracts_17_#", Value = loss_open_contracts_17_ });
            result.Add(new FieldDataDecimal() { Name = "loss_open_contracts_18_#", Value = loss_open_contracts_18_ });
            result.Add(new FieldDataDecimal() { Name = "Aggregate_profit_loss_contracts_#", Value = Aggregate_profit_loss_contracts_ });
            result.Add(new FieldDataBool() { Name = "basis_reported_toIRS_#", Value = basis_reported_toIRS_ });
            result.Add(new FieldDataDecimal() { Name = "Bartering_#", Value = Bartering_ });
            result.Add(new FieldDataString() { Name = "State_name1_#", Value = State_name1_ });
            result.Add(new FieldDataString() { Name = "State_identification_a_#", Value = State_identification_a_ });
            result.Add(new FieldDataDecimal() { Name = "State_tax_withheld_a_#", Value = State_tax_withheld_a_ });
            result.Add(new FieldDataString() { Name = "State_name2_#", Value = State_name2_ });
            result.Add(new FieldDataString() { Name = "State_identification_b_#", Value = State_identification_b_ });
            result.Add(new FieldDataDecimal() { Name = "State_tax_withheld_b_#", Value = State_tax_withheld_b_ });
            result.Add(new FieldDataString() { Name = "Account_number_#", Value = Account_number_ });
            result.Add(new FieldDataString() { Name = "CUSIP_number_#", Value = CUSIP_number_ });
            result.Add(new FieldDataBool() { Name = "FATCA_filiing_requirement_#", Value = FATCA_filiing_requirement_ });
            // The name drops the property's leading underscore. A C# identifier cannot start with
            // a digit, so the property is named _2nd_TIN_not_ while the exported name starts with
            // "2nd".
            result.Add(new FieldDataBool() { Name = "2nd_TIN_not_#", Value = _2nd_TIN_not_ });
            result.Add(new FieldDataBool() { Name = "CORRECTED_#", Value = CORRECTED_ });
            result.Add(new FieldDataBool() { Name = "VOID_#", Value = VOID_ });
            // Computed entries: each read builds the combined city/state/country/postal string
            // from the current fields.
            result.Add(new FieldDataString() { Name = "PAYERS_city_state_country_zip_#", Value = PAYERS_city_state_country_zip_ });
            result.Add(new FieldDataString() { Name = "RECIPIENTS_city_state_country_zip_#", Value = RECIPIENTS_city_state_country_zip_ });

            return result;
        }

        #region Properties

        /// <summary>
        /// Both the setter and the getter cut the value to 11 characters; a null stays null through
        /// the ?. operator. Because the interface members and ToFieldData go through this property,
        /// none of them sees a longer TIN.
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
        private string _PAYERS_TIN_;
        /// <summary>
        /// Same pattern as the TIN, with a 250-character limit that applies to the name checks in
        /// Validate.
        /// </summary>
        public string PAYERS_name1_
        {
            get
            {
                return _PAYERS_name1_?.Truncate(250);
            }
            set
            {
                _PAYERS_name1_ = value?.Truncate(250);
            }
        }
        private string _PAYERS_name1_;
        public string PAYERS_street_address1_
        {
            get
            {
                return _PAYERS_street_address1_?.Truncate(250);
            }
            set
            {
                _PAYERS_street_address1_ = value?.Truncate(250);
            }
        }
        private string _PAYERS_street_address1_;
        public string PAYERS_street_address2_
        {
            get
            {
                return _PAYERS_street_address2_?.Truncate(250);
            }
            set
            {
                _PAYERS_street_address2_ = value?.Truncate(250);
            }
        }
        private string _PAYERS_street_address2_;
        /// <summary>
        /// City is limited to 60 characters, and that shortened value is what the formatted address
        /// line uses.
        /// </summary>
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
        private string _PAYERS_city_;
        /// <summary>
        /// Cut to 25 characters, then uppercased on both write and read, so "ny" is stored and
        /// returned as "NY" before Payer_States checks it.
        /// </summary>
        public string PAYERS_state_
        {
            get
            {
                return _PAYERS_state_?.Truncate(25)?.ToUpper();
            }
            set
            {
                _PAYERS_state_ = value?.Truncate(25)?.ToUpper();
            }
        }
        private string _PAYERS_state_;
        public string PAYERS_country_
        {
            get
            {
                return _PAYERS_country_?.Truncate(100);
            }
            set
            {
                _PAYERS_country_ = value?.Truncate(100);
            }
        }
        private string _PAYERS_country_;
        /// <summary>
        /// Postal code is limited to 15 characters; the formatted payer address passes it in as the
        /// Zip value.
        /// </summary>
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
        private string _PAYERS_postal_code_;
        public string PAYERS_telephone_number_
        {
            get
            {
                return _PAYERS_telephone_number_?.Truncate(25);
            }
            set
            {
                _PAYERS_telephone_number_ = value?.Truncate(25);
            }
        }
        private string _PAYERS_telephone_number_;
        /// <summary>
        /// Limited to 250 characters. This email is listed as payer data in Validate and is exposed
        /// through the payer interface's Email member.
        /// </summary>
        public string LENDERS_email_
        {
            get
            {
                return _LENDERS_email_?.Truncate(250);
            }
            set
            {
                _LENDERS_email_ = value?.Truncate(250);
            }
        }
        private string _LENDERS_email_;
        /// <summary>
        /// Same 11-character limit as the payer TIN, applied on both write and read.
        /// </summary>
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
        private string _RECIPIENTS_TIN_;
        public string RECIPIENTS_name1_
        {
            get
            {
                return _RECIPIENTS_name1_?.Truncate(250);
            }
            set
            {
                _RECIPIENTS_name1_ = value?.Truncate(250);
            }
        }
        private string _RECIPIENTS_name1_;
        public string RECIPIENTS_name2_
        {
            get
            {
                return _RECIPIENTS_name2_?.Truncate(250);
            }
            set
            {
                _RECIPIENTS_name2_ = value?.Truncate(250);
            }
        }
        private string _RECIPIENTS_name2_;
        public string RECIPIENTS_address1_
        {
            get
            {
                return _RECIPIENTS_address1_?.Truncate(250);
            }
            set
            {
                _RECIPIENTS_address1_ = value?.Truncate(250);
            }
        }
        private string _RECIPIENTS_address1_;
        public string RECIPIENTS_address2_
        {
            get
            {
                return _RECIPIENTS_address2_?.Truncate(250);
            }
            set
            {
                _RECIPIENTS_address2_ = value?.Truncate(250);
            }
        }
        private string _RECIPIENTS_address2_;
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
        private string _RECIPIENTS_city_;
        /// <summary>
        /// Limited to 25 characters but, unlike the payer state, not uppercased, so the recipient
        /// state is kept in the case it was entered.
        /// </summary>
        public string RECIPIENTS_state_
        {
            get
            {
                return _RECIPIENTS_state_?.Truncate(25);
            }
            set
            {
                _RECIPIENTS_state_ = value?.Truncate(25);
            }
        }
        private string _RECIPIENTS_state_;
        public string RECIPIENTS_country_
        {
            get
            {
                return _RECIPIENTS_country_?.Truncate(100);
            }
            set
            {
                _RECIPIENTS_country_ = value?.Truncate(100);
            }
        }
        private string _RECIPIENTS_country_;
        /// <summary>
        /// Limited to 15 characters; the formatted recipient address passes it in as the Zip value.
        /// </summary>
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
        private string _RECIPIENTS_ZIP_;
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
        private string _Recipient_email_;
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
        private string _Recipient_phone_;
        /// <summary>
        /// No length limit or case change. Its allowed values are checked only by the A/B/D/E/X
        /// rule in FormValidation.
        /// </summary>
        public string Applicable_checkbox_
        {
            get;set;
        }
        /// <summary>
        /// The description is cut to 39 characters on both write and read.
        /// </summary>
        public string Description_property_
        {
            get
            {
                return _Description_property_?.Truncate(39);
            }
            set
            {
                _Description_property_ = value?.Truncate(39);
            }
        }
        private string _Description_property_;
        /// <summary>
        /// The dates, amounts and checkboxes below are nullable with no limits here; the
        /// FormValidation rules check their presence, range and format.
        /// </summary>
        public DateTime? Date_acquired_
        {
            get;set;
        }
        public DateTime? Date_sold_
        {
            get;set;
        }
        /// <summary>
        /// Box 1d proceeds. FormValidation checks it for format, length, the box 7 rule and the box
        /// 8–11 exclusion rule.
        /// </summary>
        public decimal? Proceeds_
        {
            get;set;
        }
        public decimal? Cost_other_basis_
        {
            get;set;
        }
        public decimal? Accrued_market_discount_
        {
            get;set;
        }
        public decimal? Wash_loss_disallowed_
        {
            get;set;
        }
        public bool? Short_term_gain_or_loss_
        {
            get;set;
        }
        public bool? Long_term_gain_or_loss_
        {
            get;set;
        }
        public bool? Ordinary_
        {
            get;set;
        }
        public bool? Collectibles_
        {
            get;set;
        }
        public bool? QOF_
        {
            get;set;
        }
        public decimal? Federal_tax_withheld_
        {
            get;set;
        }
        public bool? noncovered_security_
        {
            get;set;
        }
        public bool? Gross_proceeds_
        {
            get;set;
        }
        public bool? Net_proceeds_
        {
            get;set;
        }
        public bool? loss_not_allowed_1d_
        {
            get;set;
        }
        public decimal? Profit_loss_closed_contracts_
        {
            get;set;
        }
        public decimal? loss_open_contracts_17_
        {
            get;set;
        }
        public decimal? loss_open_contracts_18_
        {
            get;set;
        }
        /// <summary>
        /// Box 11 total, compared in FormValidation against boxes 8, 9 and 10 whenever it is not
        /// zero.
        /// </summary>
        public decimal? Aggregate_profit_loss_contracts_
        {
            get;set;
        }
        public bool? basis_reported_toIRS_
        {
            get;set;
        }
        public decimal? Bartering_
        {
            get;set;
        }
        /// <summary>
        /// State code is cut to 2 characters; the first state set pairs this with
        /// State_identification_a_ and State_tax_withheld_a_.
        /// </summary>
        public string State_name1_
        {
            get
            {
                return _State_name1_?.Truncate(2);
            }
            set
            {
                _State_name1_ = value?.Truncate(2);
            }
        }
        private string _State_name1_;
        public string State_identification_a_
        {
            get
            {
                return _State_identification_a_?.Truncate(20);
            }
            set
            {
                _State_identification_a_ = value?.Truncate(20);
            }
        }
        private string _State_identification_a_;
        public decimal? State_tax_withheld_a_
        {
            get;set;
        }
        /// <summary>
        /// The second state set pairs this with State_identification_b_ and State_tax_withheld_b_,
        /// checked by its own rule.
        /// </summary>
        public string State_name2_
        {
            get
            {
                return _State_name2_?.Truncate(2);
            }
            set
            {
                _State_name2_ = value?.Truncate(2);
            }
        }
        private string _State_name2_;
        public string State_identification_b_
        {
            get
            {
                return _State_identification_b_?.Truncate(20);
            }
            set
            {
                _State_identification_b_ = value?.Truncate(20);
            }
        }
        private string _State_identification_b_;
        public decimal? State_tax_withheld_b_
        {
            get;set;
        }
        /// <summary>
        /// Limited to 20 characters; FormValidation requires it whenever the FATCA box is checked.
        /// </summary>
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
        private string _Account_number_;
        /// <summary>
        /// Limited to 13 characters, with truncation on both write and read.
        /// </summary>
        public string CUSIP_number_
        {
            get
            {
                return _CUSIP_number_?.Truncate(13);
            }
            set
            {
                _CUSIP_number_ = value?.Truncate(13);
            }
        }
        private string _CUSIP_number_;
        public bool? FATCA_filiing_requirement_
        {
            get;set;
        }
        /// <summary>
        /// The leading underscore makes the name a legal identifier; ToFieldData exports it without
        /// the underscore.
        /// </summary>
        public bool? _2nd_TIN_not_
        {
            get;set;
        }
        public bool? CORRECTED_
        {
            get;set;
        }
        public bool? VOID_
        {
            get;set;
        }
        
        /// <summary>
        /// Read-only and not stored. Each read creates a formatter filled from the current,
        /// already-truncated payer city, state, postal code and country, so the result follows
        /// later edits to those fields.
        /// </summary>
        public string PAYERS_city_state_country_zip_
        {
            get
            {
                CityStateZipCountryFormatter _city_state_country_zip_
                    = new CityStateZipCountryFormatter();
                _city_state_country_zip_.City = PAYERS_city_;
                _city_state_country_zip_.State = PAYERS_state_;
                _city_state_country_zip_.Zip = PAYERS_postal_code_;
                _city_state_country_zip_.Country = PAYERS_country_;
                return _city_state_country_zip_.Format();
            }
        }
        
        /// <summary>
        /// Built the same way from the recipient fields. Here the state keeps its entered case,
        /// since the recipient state property does not uppercase.
        /// </summary>
        public string RECIPIENTS_city_state_country_zip_
        {
            get
            {
                CityStateZipCountryFormatter _city_state_country_zip_
                    = new CityStateZipCountryFormatter();
                _city_state_country_zip_.City = RECIPIENTS_city_;
                _city_state_country_zip_.State = RECIPIENTS_state_;
                _city_state_country_zip_.Zip = RECIPIENTS_ZIP_;
                _city_state_country_zip_.Country = RECIPIENTS_country_;
                return _city_state_country_zip_.Format();
            }
        }
        

        #endregion Properties


        #region IFirePayer interface

        /// <summary>
        /// Explicit members map the generic payer names onto this form's properties. Reads and
        /// writes through the interface pass through the same truncation and uppercasing.
        /// </summary>
        string IFireFormPayer.TinNumber { get => PAYERS_TIN_; set => PAYERS_TIN_ = value; }
        string IFireFormPayer.Name { get => PAYERS_name1_; set => PAYERS_name1_ = value; }
        string IFireFormPayer.StreetAddress { get => PAYERS_street_address1_; set => PAYERS_street_address1_ = value; }
        string IFireFormPayer.StreetAddress2 { get => PAYERS_street_address2_; set => PAYERS_street_address2_ = value; }
        string IFireFormPayer.City { get => PAYERS_city_; set => PAYERS_city_ = value; }
        string IFireFormPayer.State { get => PAYERS_state_; set => PAYERS_state_ = value; }
        string IFireFormPayer.Country { get => PAYERS_country_; set => PAYERS_country_ = value; }
        string IFireFormPayer.PostalCode { get => PAYERS_postal_code_; set => PAYERS_postal_code_ = value; }
        string IFireFormPayer.PhoneNumber { get => PAYERS_telephone_number_; set => PAYERS_telephone_number_ = value; }
        /// <summary>
        /// On this form, the interface's Email member maps to LENDERS_email_.
        /// </summary>
        string IFireFormPayer.Email { get => LENDERS_email_; set => LENDERS_email_ = value; }

        #endregion IFirePayer interface

        #region IFireFormRecipient interface

        string IFireFormRecipient.TinNumber { get => RECIPIENTS_TIN_; set => RECIPIENTS_TIN_ = value; }
        /// <summary>
        /// The recipient's first and last name members map to the two recipient name lines.
        /// </summary>
        string IFireFormRecipient.FirstName { get => RECIPIENTS_name1_; set => RECIPIENTS_name1_ = value; }
        string IFireFormRecipient.LastName { get => RECIPIENTS_name2_; set => RECIPIENTS_name2_ = value; }
        string IFireFormRecipient.StreetAddress1 { get => RECIPIENTS_address1_; set => RECIPIENTS_address1_ = value; }
        string IFireFormRecipient.StreetAddress2 { get => RECIPIENTS_address2_; set => RECIPIENTS_address2_ = value; }
        string IFireFormRecipient.City { get => RECIPIENTS_city_; set => RECIPIENTS_city_ = value; }
        string IFireFormRecipient.State { get => RECIPIENTS_state_; set => RECIPIENTS_state_ = value; }
        string IFireFormRecipient.Country { get => RECIPIENTS_country_; set => RECIPIENTS_country_ = value; }
        string IFireFormRecipient.PostalCode { get => RECIPIENTS_ZIP_; set => RECIPIENTS_ZIP_ = value; }
        string IFireFormRecipient.Email { get => Recipient_email_; set => Recipient_email_ = value; }
        string IFireFormRecipient.PhoneNumber { get => Recipient_phone_; set => Recipient_phone_ = value; }
        /// <summary>
        /// This form has no middle name or suffix fields. These members read as an empty string,
        /// and their setters discard any value written.
        /// </summary>
        string IFireFormRecipient.MiddleName { get => ""; set { } }
        string IFireFormRecipient.Suffix { get => ""; set { } }

        #endregion IFireFormRecipient interface

        /// <summary>
        /// Drops a leading underscore only when a digit follows it: "_2nd" becomes "2nd", while
        /// "_a" and strings shorter than two characters come back unchanged. The value must not be
        /// null, since Length is read before any check.
        /// </summary>
        private string StripLeadingUnderscore(string value)
        {
            if (value.Length < 2)
                return value;
            if (value[0] == '_' && char.IsDigit(value[1]))
                return value.Substring(1);
            return value;
        }

    }
}
