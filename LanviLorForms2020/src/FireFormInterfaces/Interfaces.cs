using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using System.Drawing;
using System.IO;

namespace FireFormInterfaces
{
    /// <summary>A print class: fills its template with the forms it takes from a list.</summary>
    public interface IPrint
    {
        Stream PrintToPDF(List<object> forms, PrintParameters parameters);
        void Print(List<object> forms, PrintParameters parameters);
    }

    public class PrintParameters
    {
        /// <summary>
        /// The print classes pass "PrintType is the first member" (by one of its names, or as
        /// default) to Generate, which then flattens the filled fields into the page.
        /// </summary>
        public enum PrintTypeEnum
        {
            Flatten,
            AllInOne = Flatten, Blank = Flatten, Consolidated = Flatten, Continuous = Flatten, Copy = Flatten,
            DataForIRS_Copy = Flatten, Direct = Flatten, DirectPrintReplace = Flatten, Envelope = Flatten,
            ForPrinting = Flatten, Multiple = Flatten, Official = Flatten, PrePrinted = Flatten, Printer = Flatten,
            PrinterShop = Flatten, StandAlone = Flatten, Stapled = Flatten, Straight = Flatten, TwoPerPage = Flatten,
            Update = Flatten, USPS = Flatten, Vector = Flatten, Vertical = Flatten,
            /// <summary>The fields stay fillable in the output.</summary>
            Fillable
        }

        /// <summary>
        /// The print classes repeat one recipient in every slot of a page for the second member
        /// (under any of its names); the first packs different recipients into the slots.
        /// </summary>
        public enum FormKindEnum
        {
            Packed,
            Recipient,
            Aggregate = Recipient, Copy = Recipient, CopyA = Recipient, Copy_B = Recipient, ForRecord = Recipient,
            FromPersonsPerPage = Recipient, InRecipient = Recipient, Instructions = Recipient,
            IRSCopyForRecipient = Recipient, Normal = Recipient, Original = Recipient,
            PayerRecBy_FirstDate = Recipient, Printer = Recipient, ReplicaForms = Recipient,
            Singelwide = Recipient, Single = Recipient, SmartVersion = Recipient, StandAlone = Recipient
        }

        public PrintTypeEnum PrintType { get; set; }
        public FormKindEnum FormKind { get; set; }
        /// <summary>Marks every page as a draft.</summary>
        public bool IsDraft { get; set; }
        /// <summary>Moves the printed page right and down by this many points, for pre-printed paper.</summary>
        public PointF PrePrintedOffset { get; set; }
        /// <summary>Grows (or with negative values shrinks) the printed page by this many points.</summary>
        public SizeF PrePrintedSizeOffset { get; set; }
    }

    public interface IId
    {
        long Id { get; set; }
    }

    public interface IFormValidation
    {
        ValidationResult Validate();
    }

    public interface IFireFormPayer
    {
        string TinNumber { get; set; }
        string Name { get; set; }
        string StreetAddress { get; set; }
        string StreetAddress2 { get; set; }
        string City { get; set; }
        string State { get; set; }
        string Country { get; set; }
        string PostalCode { get; set; }
        string PhoneNumber { get; set; }
        string Email { get; set; }
    }

    public interface IFireFormRecipient
    {
        string TinNumber { get; set; }
        string FirstName { get; set; }
        string MiddleName { get; set; }
        string LastName { get; set; }
        string Suffix { get; set; }
        string StreetAddress1 { get; set; }
        string StreetAddress2 { get; set; }
        string City { get; set; }
        string State { get; set; }
        string Country { get; set; }
        string PostalCode { get; set; }
        string PhoneNumber { get; set; }
        string Email { get; set; }
    }

    /// <summary>The open SQL Server connection, and its transaction, a database operations class works in.</summary>
    public interface IDatabaseConnection
    {
        SqlConnection Connection { get; }
        SqlTransaction Transaction { get; }
    }

    public interface IDatabaseOperations
    {
        void SetEncryptionMethods(Func<string, string> encrypt, Func<string, string> decrypt);
        void SetConnection(IDatabaseConnection connection);
        DatabaseOperationResult Select(List<object> dataItems);
        DatabaseOperationResult Insert(List<object> dataItems);
        DatabaseOperationResult Update(List<object> dataItems);
        DatabaseOperationResult Delete(List<object> dataItems);
        List<object> ExtractOperableItems(List<object> objects);
    }

    public class DatabaseOperationResult
    {
        public DatabaseOperationResult(bool success, Exception exception, string sql)
        {
            Success = success;
            Exception = exception;
            Sql = sql;
        }

        public bool Success { get; }
        public Exception Exception { get; }
        public string Sql { get; }
    }

    /// <summary>The outcome of one check on one field.</summary>
    public class ValidatorResult
    {
        public ValidatorResult(bool isValid, string message, string field)
        {
            IsValid = isValid;
            Message = message;
            Field = field;
        }

        public bool IsValid { get; }
        public string Message { get; }
        public string Field { get; }
    }

    /// <summary>The outcome of a form's Validate: Message is the JSON of the failing fields.</summary>
    public class ValidationResult
    {
        public ValidationResult(long id, bool isValid, string message)
        {
            Id = id;
            IsValid = isValid;
            Message = message;
        }

        public long Id { get; }
        public bool IsValid { get; }
        public string Message { get; }
    }
}
