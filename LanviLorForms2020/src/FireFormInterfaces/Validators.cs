using System;
using System.Collections.Generic;
using System.Globalization;
using System.Linq;
using System.Text.RegularExpressions;

namespace FireFormInterfaces
{
    /// <summary>
    /// Field checks shared by the form data classes. Each returns one result for the named field;
    /// an empty value passes every check but IsRequired and Employee_First_Name.
    /// </summary>
    public static class Validators
    {
        private static readonly string[] UsStates =
        {
            "AL", "AK", "AZ", "AR", "CA", "CO", "CT", "DE", "DC", "FL", "GA", "HI", "ID", "IL", "IN", "IA", "KS", "KY",
            "LA", "ME", "MD", "MA", "MI", "MN", "MS", "MO", "MT", "NE", "NV", "NH", "NJ", "NM", "NY", "NC", "ND", "OH",
            "OK", "OR", "PA", "RI", "SC", "SD", "TN", "TX", "UT", "VT", "VA", "WA", "WV", "WI", "WY", "AS", "GU", "PR",
            "VI", "AA", "AE", "AP", "FM", "MP", "MH", "PW"
        };

        private static readonly string[] CanadianProvinces = { "AB", "BC", "MB", "NB", "NL", "NS", "NT", "NU", "ON", "PE", "QC", "SK", "YT" };

        private const string NameCharacters = @"^[A-Za-z0-9 &\-',.()#/]*$";

        public static ValidatorResult IsRequired(string value, string field) =>
            Check(!string.IsNullOrWhiteSpace(value), "This field is required.", field);

        public static ValidatorResult Payer_Name(string value, string field) =>
            Check(Matches(value, NameCharacters), "The payer name may hold only letters, numbers, spaces and & - ' , . ( ) # /.", field);

        public static ValidatorResult Employer_Name(string value, string field) =>
            Check(Matches(value, NameCharacters), "The employer name may hold only letters, numbers, spaces and & - ' , . ( ) # /.", field);

        public static ValidatorResult Recipient_Name(string value, string field) =>
            Check(Matches(value, NameCharacters), "The name may hold only letters, numbers, spaces and & - ' , . ( ) # /.", field);

        public static ValidatorResult Employee_First_Name(string value, string field) =>
            Check(!string.IsNullOrWhiteSpace(value) && Matches(value, @"^[A-Za-z \-'.]*$"), "Please enter the employee's first name using letters only.", field);

        public static ValidatorResult Recipient_Middle_Initial(string value, string field) =>
            Check(Matches(value, "^[A-Za-z]?$"), "The middle initial must be a single letter.", field);

        public static ValidatorResult Payer_States(string value, string field) =>
            Check(string.IsNullOrWhiteSpace(value) || UsStates.Contains(value.Trim().ToUpper()), "Please enter a valid State or Territory code.", field);

        public static ValidatorResult Recipient_Countries(string value, string field) =>
            Check(Matches(value, "^[A-Za-z]{2}$|^$"), "Please enter a valid two-letter country code.", field);

        public static ValidatorResult Currency_12_digits(string value, string field) =>
            Check(Matches(value, @"^(-?[0-9]{1,10}([.][0-9]{1,2})?)?$"), "You can only enter up to 12 numeric characters.", field);

        /// <summary>Box b of the W-3: 941 (R), 943 (A), 944 (F), CT-1 (X), Household (H), Military (M), Medicare government (Q).</summary>
        public static ValidatorResult Kind_of_Payer(string value, string field) =>
            Check(Matches(value, "^[RAFXHMQ]?$"), "Kind of Payer must be R, A, F, X, H, M or Q.", field);

        /// <summary>W-3 kind of employer: none apply (N), 501c non-government (T), state/local (S), state/local 501c (Y), federal (F).</summary>
        public static ValidatorResult Kind_of_Employer(string value, string field) =>
            Check(Matches(value, "^[NTSYF]?$"), "Kind of Employer must be N, T, S, Y or F.", field);

        /// <summary>An empty state passes; a US or Canadian recipient needs its country's code.</summary>
        public static bool ValidRecipientState(string country, string state)
        {
            if (string.IsNullOrWhiteSpace(state)) return true;
            state = state.Trim().ToUpper();
            country = (country ?? "").Trim().ToUpper();
            if (country == "" || country == "US" || country == "USA") return UsStates.Contains(state);
            if (country == "CA" || country == "CANADA") return CanadianProvinces.Contains(state);
            return true;
        }

        private static bool Matches(string value, string pattern) =>
            Regex.IsMatch((value ?? "").Trim(), pattern);

        private static ValidatorResult Check(bool isValid, string message, string field) =>
            new ValidatorResult(isValid, isValid ? "" : message, field);
    }

    /// <summary>Small tests the data classes run on their values.</summary>
    public static class Extensions
    {
        public static string Truncate(this string value, int maxLength) =>
            value.Length <= maxLength ? value : value.Substring(0, maxLength);

        public static bool IsTrue(this bool? value) => value == true;

        public static bool IsEmpty(this string value) => string.IsNullOrWhiteSpace(value);
        public static bool IsEmpty(this decimal? value) => !value.HasValue;
        public static bool IsEmpty(this int? value) => !value.HasValue;
        public static bool IsEmpty(this DateTime? value) => !value.HasValue;

        public static bool IsZero(this decimal? value) => value == 0m;

        public static bool IsEqual(this string value, string other) =>
            value != null && string.Equals(value.Trim(), other, StringComparison.OrdinalIgnoreCase);
        public static bool IsEqual(this decimal? value, decimal other) => value == other;

        /// <summary>Matches the value as text ("" when empty), so "^$" in a pattern lets an empty value pass.</summary>
        public static bool IsMatch(this string value, string pattern) => Regex.IsMatch(value ?? "", pattern);
        public static bool IsMatch(this decimal? value, string pattern) =>
            Regex.IsMatch(value?.ToString(CultureInfo.InvariantCulture) ?? "", pattern);

        /// <summary>The comparisons hold against the sum of the others (an empty one counts as 0); an empty value compares false.</summary>
        public static bool IsGreaterThan(this decimal? value, params decimal?[] others) => value.HasValue && value > Sum(others);
        public static bool IsGreaterThanOrEqualTo(this decimal? value, params decimal?[] others) => value.HasValue && value >= Sum(others);
        public static bool IsLessThan(this decimal? value, params decimal?[] others) => value.HasValue && value < Sum(others);
        public static bool IsGreaterThan(this int? value, params decimal?[] others) => ((decimal?)value).IsGreaterThan(others);
        public static bool IsLessThan(this int? value, params decimal?[] others) => ((decimal?)value).IsLessThan(others);

        /// <summary>Inclusive; the bounds are month/day/year text.</summary>
        public static bool IsBetween(this DateTime? value, string from, string to) =>
            value.HasValue
            && value.Value.Date >= DateTime.ParseExact(from, "MM/dd/yyyy", CultureInfo.InvariantCulture)
            && value.Value.Date <= DateTime.ParseExact(to, "MM/dd/yyyy", CultureInfo.InvariantCulture);

        public static bool IsSupportedState(this string state, List<string> supportedStates) =>
            state != null && supportedStates.Contains(state.Trim().ToUpper());

        private static decimal Sum(decimal?[] values) => values.Sum(v => v ?? 0m);
    }

    /// <summary>Joins a city, state, ZIP and country into one address line, such as "DOVER, DE 19901".</summary>
    public class CityStateZipCountryFormatter
    {
        public string City { get; set; }
        public string State { get; set; }
        public string Zip { get; set; }
        public string Country { get; set; }

        /// <summary>Empty parts are left out; the country is added only when it isn't the US.</summary>
        public string Format()
        {
            string stateZip = string.Join(" ", new[] { State, Zip }.Where(p => !string.IsNullOrWhiteSpace(p)).Select(p => p.Trim()));
            string country = string.IsNullOrWhiteSpace(Country) || new[] { "US", "USA", "UNITED STATES" }.Contains(Country.Trim().ToUpper()) ? null : Country.Trim();
            return string.Join(", ", new[] { City?.Trim(), stateZip, country }.Where(p => !string.IsNullOrWhiteSpace(p)));
        }
    }
}
