/*
 * Tests for the 2020 form printers and for form validation. Misc builds a filled 1099-MISC record,
 * a print class turns a list of records into a PDF through PrintToPDF or into printer output
 * through Print, and Read reopens the PDF stream with PdfSharp. The tests then check the page
 * count, text fields looked up by AcroForm name, or that no annotations are left. The validation
 * tests set or clear properties and look for JSON-like fragments such as "field":"message" in the
 * Message of Validate's result.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Threading;
using FireFormData.Forms2020;
using FireFormInterfaces;
using LanviLor.Forms2020;
using PdfSharp.Pdf;
using PdfSharp.Pdf.AcroForms;
using PdfSharp.Pdf.IO;
using Xunit;

namespace Forms2020.Tests
{
    public class PrintTests
    {
        /// <summary>
        /// Every payer and recipient line is filled so that Validate passes. The lowercase state
        /// "de" lets a later assertion check that the printed address shows "DE".
        /// </summary>
        private static _1099_MISC Misc(string name, decimal rents) => new _1099_MISC
        {
            PAYERS_TIN_ = "12-3456789", PAYERS_name_1_ = "Acme Corp", PAYERS_street_address_1_ = "1 Main St",
            PAYERS_city_ = "Dover", PAYERS_state_ = "de", PAYERS_postal_code_ = "19901",
            RECIPIENTS_TIN_ = "123-45-6789", RECIPIENTS_name_1_ = name, RECIPIENTS_name_2_ = name + " Jr",
            RECIPIENTS_street_address_1_ = "2 Elm St", RECIPIENTS_city_ = "Austin", RECIPIENTS_state_ = "TX",
            RECIPIENTS_postal_code_ = "73301", Rents_ = rents
        };

        private static PdfDocument Read(Stream pdf) => PdfReader.Open(pdf, PdfDocumentOpenMode.Modify);

        /// <summary>
        /// The check is true when any page has a non-empty /Annots array. When a page has no
        /// /Annots, the null-conditional gives a null count, and null &gt; 0 is false.
        /// </summary>
        private static bool HasFields(PdfDocument doc) => doc.Pages.Cast<PdfPage>().Any(p => p.Elements.GetArray("/Annots")?.Elements.Count > 0);

        /// <summary>
        /// A name that is missing, or a field that is not a text field, throws here, so a wrong
        /// field name fails the test instead of comparing against null.
        /// </summary>
        private static string Text(PdfDocument doc, string name) => ((PdfTextField)doc.AcroForm.Fields[name]).Text;

        /// <summary>
        /// Shared settings for a fillable, packed print, used by several tests.
        /// </summary>
        private static readonly PrintParameters Fillable = new PrintParameters
        {
            PrintType = PrintParameters.PrintTypeEnum.Fillable,
            FormKind = PrintParameters.FormKindEnum.Packed
        };

        [Fact]
        public void PrintToPdf_PutsEachRecipientInItsOwnSlot()
        {
            // With the Packed kind, two recipients share one Copy A page, and each lands in its
            // own slot, with fields suffixed #1 and #2.
            var forms = new List<object> { Misc("Ann", 1000m), Misc("Bob", 2500.5m) };

            var doc = Read(new Print_5110_LMA_1099MISC_2020_CopyA_Output().PrintToPDF(forms, Fillable));

            Assert.Equal(1, doc.PageCount);
            Assert.Equal("Ann", Text(doc, "RECIPIENTS_name_1_#1"));
            // Amounts print with two decimals and thousands separators: 1000m gives "1,000.00" and
            // 2500.5m gives "2,500.50".
            Assert.Equal("1,000.00", Text(doc, "Rents_#1"));
            Assert.Equal("Bob", Text(doc, "RECIPIENTS_name_1_#2"));
            Assert.Equal("2,500.50", Text(doc, "Rents_#2"));
            // City, uppercased state and ZIP are joined into one field, and slot #2 repeats the
            // payer's address.
            Assert.Equal("Dover, DE 19901", Text(doc, "PAYERS_city_state_country_zip_#2"));
        }

        [Fact]
        public void PrintToPdf_OriginalKindRepeatsOneRecipientPerPage()
        {
            var forms = new List<object> { Misc("Ann", 1m), Misc("Bob", 2m) };
            // With the Original kind, each recipient gets its own page, and both slots on that
            // page repeat the same recipient. Field names are prefixed page1., page2. and so on,
            // which keeps the pages' fields apart.
            var parameters = new PrintParameters { PrintType = PrintParameters.PrintTypeEnum.Fillable, FormKind = PrintParameters.FormKindEnum.Original };

            var doc = Read(new Print_1099_MISC_CopyB_Copy2_WthInstrctns_2020().PrintToPDF(forms, parameters));

            Assert.Equal(2, doc.PageCount);
            Assert.Equal("Ann", Text(doc, "page1.RECIPIENTS_name_1_#1"));
            Assert.Equal("Ann", Text(doc, "page1.RECIPIENTS_name_1_#2"));
            Assert.Equal("Bob", Text(doc, "page2.RECIPIENTS_name_1_#1"));
            Assert.Equal("Bob", Text(doc, "page2.RECIPIENTS_name_1_#2"));
        }

        [Fact]
        public void PrintToPdf_BackerGivesItsBlankPage()
        {
            var parameters = new PrintParameters { FormKind = PrintParameters.FormKindEnum.Original };

            // For one record, the backer prints a single page that has no form fields.
            var doc = Read(new Print_5111_LMB_1099MISC_2020_Backer().PrintToPDF(new List<object> { Misc("Ann", 1m) }, parameters));

            Assert.Equal(1, doc.PageCount);
            Assert.False(HasFields(doc));
        }

        [Fact]
        public void PrintToPdf_DraftAndFlattenDrawValuesIntoThePage()
        {
            // Flatten together with draft must leave no fields, and the values must show up as
            // extra content streams on the first page.
            var parameters = new PrintParameters { PrintType = PrintParameters.PrintTypeEnum.Flatten, IsDraft = true };

            var doc = Read(new Print_5110_LMA_1099MISC_2020_CopyA_Output().PrintToPDF(new List<object> { Misc("Ann", 1m) }, parameters));

            Assert.False(HasFields(doc));
            Assert.True(doc.Pages[0].Contents.Elements.Count > 1);
        }

        [Fact]
        public void PrintAndPrintToPdf_RejectAnEmptyBatch()
        {
            var print = new Print_5110_LMA_1099MISC_2020_CopyA_Output();
            // A list that holds no form objects counts as an empty batch. Assert.Throws requires
            // the exact type Exception, not a subclass.
            var notForms = new List<object> { "not a form", 42 };

            Assert.Equal("No printable forms found", Assert.Throws<Exception>(() => print.PrintToPDF(notForms, Fillable)).Message);
            Assert.Equal("No printable forms found", Assert.Throws<Exception>(() => print.Print(new List<object>(), Fillable)).Message);
        }

        [Fact]
        public void Print_PutsAPdfInThePrintersOutputFolder()
        {
            // The printer writes PDFs to $HOME/PDF. If HOME is unset, the path becomes the
            // relative folder "PDF".
            var folder = Path.Combine(Environment.GetEnvironmentVariable("HOME") ?? "", "PDF");
            // Files already in the folder are counted, so the test passes only when a new PDF
            // appears.
            var before = Directory.Exists(folder) ? Directory.GetFiles(folder, "*.pdf").Length : 0;

            new Print_5110_LMA_1099MISC_2020_CopyA_Output().Print(new List<object> { Misc("Ann", 1m) },
                new PrintParameters { PrePrintedOffset = new System.Drawing.PointF(9, -4), PrePrintedSizeOffset = new System.Drawing.SizeF(-6, -8) });

            // Print can return before the file exists, so the test polls up to 60 times at 500 ms
            // each, about 30 seconds, and stops once the count rises.
            for (int i = 0; i < 60 && (!Directory.Exists(folder) || Directory.GetFiles(folder, "*.pdf").Length == before); i++)
                Thread.Sleep(500);
            Assert.True(Directory.GetFiles(folder, "*.pdf").Length > before);
        }

        [Fact]
        public void Validate_CatchesAMissingRequiredField()
        {
            var form = Misc("Ann", 1m);
            Assert.True(form.Validate().IsValid);

            // Clearing the payer's TIN must name that field and also mark the payer part as
            // invalid.
            form.PAYERS_TIN_ = null;
            var result = form.Validate();

            Assert.False(result.IsValid);
            Assert.Contains("\"PAYERS_TIN_\":\"This field is required.\"", result.Message);
            Assert.Contains("\"isPayerValid\":\"false\"", result.Message);
        }

        [Fact]
        public void Validate_RequiresTheRecipientsTinAndFirstNameLine()
        {
            var misc = Misc("Ann", 1m);
            misc.RECIPIENTS_name_2_ = null;
            // The second name line is optional. The Message passed to Assert.True is shown if the
            // check fails.
            Assert.True(misc.Validate().IsValid, misc.Validate().Message);

            var student = new _1098_T
            {
                FILERS_employer_ID_no_ = "12-3456789", FILERS_Name1_ = "State College", FILERS_state_ = "TX",
                STUDENTS_TIN_ = "123-45-6789", STUDENTS_Name1_ = "Ann", STUDENTS_address_1_ = "2 Elm St",
                STUDENTS_city_ = "Austin", STUDENTS_state_ = "TX", STUDENTS_country_ = "US", Payments_received_ = 5000m
            };
            Assert.True(student.Validate().IsValid, student.Validate().Message);
            student.STUDENTS_Name1_ = null;
            // On a 1098-T, the student's first name line is required in the same way as the TIN.
            Assert.Contains("\"STUDENTS_Name1_\":\"This field is required.\"", student.Validate().Message);

            // A 1099-B with only payer data and proceeds must report both missing recipient fields
            // and mark the recipient part as invalid.
            var sale = new _1099_B { PAYERS_TIN_ = "12-3456789", PAYERS_name1_ = "Acme Corp", PAYERS_state_ = "DE", Proceeds_ = 100m };
            var result = sale.Validate();
            Assert.Contains("\"RECIPIENTS_TIN_\":\"This field is required.\"", result.Message);
            Assert.Contains("\"RECIPIENTS_name1_\":\"This field is required.\"", result.Message);
            Assert.Contains("\"isRecipientValid\":\"false\"", result.Message);
        }

        [Fact]
        public void Validate_AmountRulesFollowTheirMessages()
        {
            var interest = new _1099_INT
            {
                PAYERS_TIN_ = "12-3456789", PAYERS_name_1_ = "Acme Corp", PAYERS_state_ = "DE",
                RECIPIENTS_TIN_ = "123-45-6789", RECIPIENTS_first_name_ = "Ann", Interest_income_ = 100m, Foreign_tax_paid_ = 0m
            };
            // A zero foreign tax amount together with interest income still passes the amount
            // rules.
            Assert.True(interest.Validate().IsValid, interest.Validate().Message);

            var wages = new W_2
            {
                Employer_ID_number_ = "12-3456789", Employers_Name_ = "Acme Corp", Employers_address_1_ = "1 Main St",
                Employers_city_ = "Dover", Employers_state_ = "DE", Employers_ZIP_code_ = "19901", Employers_country_code_ = "US",
                Employee_social_number_ = "123-45-6789", Employees_first_name_ = "Ann", Employees_last_name_ = "Lee",
                Kind_of_Payer_ = "R", Wages_tips_other_ = 1000m, Medicare_tax_withheld_ = 0m
            };
            Assert.True(wages.Validate().IsValid, wages.Validate().Message);

            // Box 5 (Medicare wages) must be at least Box 3 plus Box 7. Here that sum is 50000 + 0
            // = 50000, while Box 5 is 0, so the rule fails with its message.
            wages.Social_security_wages_ = 50000m;
            wages.Social_security_tips_ = 0m;
            wages.Medicare_wages_tips_ = 0m;
            Assert.Contains("Box 5 must be greater than or equal to the sum of Box 3 and Box 7", wages.Validate().Message);
        }
    }
}
