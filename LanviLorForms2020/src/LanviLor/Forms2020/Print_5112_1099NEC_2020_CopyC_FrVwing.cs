/*
 * Fills an embedded 1099-NEC PDF template with one form per page and either returns the document
 * as a stream or sends it to a printer. Both public entry points share the same first steps. They
 * keep the I_1099_NEC items, convert each to FieldData, group the lists into pages with
 * FillFormsData, and apply each page to one Generate instance in order. With a single slot per
 * page, each field name containing "#" gets the suffix 1.
 */
using FireFormData.Forms2020;
using FireFormInterfaces;
using FireFormInterfaces.Forms2020;
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;

using System.Reflection;
using LanviLor;

namespace LanviLor.Forms2020
{
    /// <summary>
    /// The attributes tag the class with a form type, a year and a template file name. The template
    /// bytes come from the resource named below.
    /// </summary>
    [FormType("1099-NEC")]
    [FormYear(2020)]
	[Print("5112-1099NEC-2020_CopyC_FrVwing.pdf")] // Name of file to print from
	public class Print_5112_1099NEC_2020_CopyC_FrVwing : IPrint
    {
        /// <summary>
        /// Name of the embedded template resource. GetManifestResourceStream returns null when the
        /// assembly has no resource by this name.
        /// </summary>
        public const string RESOURCE_NAME = "655309d5-e2e9-4d61-9eba-a6d2b9c579b5";
        /// <summary>
        /// A single slot per page makes both FillFormsData branches yield one page per input form.
        /// </summary>
        public const int FORMS_PER_PAGE = 1;

        /// <summary>
        /// Selects the objects whose type implements I_1099_NEC, in the order given. Anything else
        /// is left out without an error.
        /// </summary>
        public List<I_1099_NEC> ExtractOperableItems(List<object> objects)
        {
            var type = typeof(I_1099_NEC);
            return (from q in objects
                    where type.IsAssignableFrom(q.GetType())
                    select (I_1099_NEC)q).ToList();
        }

        /// <summary>
        /// Returns the filled PDF in memory. It throws when the input contains no 1099-NEC item.
        /// </summary>
        public Stream PrintToPDF(List<object> forms, PrintParameters parameters)
        {
            var operableForms = ExtractOperableItems(forms);
            if (operableForms.Count == 0)
                throw new Exception("No printable forms found");

            var fieldReps = new List<List<FieldData>>();
            foreach (var op in operableForms)
            {
                // Each item is cast to _1099_NEC, and its ToFieldData list is added in input
                // order.
                var form = op as _1099_NEC;
                fieldReps.Add(form.ToFieldData());
            }

            // FormKind Copy_B chooses the repeat-per-page branch, and any other kind chooses the
            // packing branch. For one slot, both give the same pages.
            var filledReps = FillFormsData(fieldReps, FORMS_PER_PAGE, parameters.FormKind == PrintParameters.FormKindEnum.Copy_B);

            var asm = Assembly.GetExecutingAssembly();
            var resourceStream = asm.GetManifestResourceStream(RESOURCE_NAME);

            // The draft and pre-printed settings are fixed at construction and apply to every page
            // added later.
            var pdf = new Generate(resourceStream, parameters.IsDraft, parameters.PrintType == PrintParameters.PrintTypeEnum.PrePrinted);

            foreach (var rep in filledReps)
            {
                pdf.ApplyDataToPage(rep);
            }

            // Output passes through a temporary file, which is read back whole and deleted before
            // returning. The caller disposes of the stream.
            var tempPath = Path.GetTempFileName();

            pdf.Save(tempPath);

            var ms = new MemoryStream(File.ReadAllBytes(tempPath));
            // Resets the position so the stream is read from its first byte.
            ms.Position = 0;
            File.Delete(tempPath);
            return ms;
        }

        public void Print(List<object> forms, PrintParameters parameters)
        {
            List<I_1099_NEC> operableForms = ExtractOperableItems(forms);
            if (operableForms.Count == 0)
                throw new Exception("No printable forms found");

            var fieldReps = new List<List<FieldData>>();
            foreach (var op in operableForms)
            {
                var form = op as _1099_NEC;
                fieldReps.Add(form.ToFieldData());
            }
            var filledReps = FillFormsData(fieldReps, FORMS_PER_PAGE, parameters.FormKind == PrintParameters.FormKindEnum.Copy_B);

            var asm = Assembly.GetExecutingAssembly();
            var resourceStream = asm.GetManifestResourceStream(RESOURCE_NAME);

            var pdf = new Generate(resourceStream, parameters.IsDraft, parameters.PrintType == PrintParameters.PrintTypeEnum.PrePrinted);

            foreach (var rep in filledReps)
            {
                pdf.ApplyDataToPage(rep);
            }

            // Print saves the pages to files and passes them to Render with the pre-printed
            // offsets, instead of returning a stream.
            var pdfFiles = pdf.SaveToFiles();

            var printer = new Render(pdfFiles, parameters.PrePrintedOffset, parameters.PrePrintedSizeOffset);
            printer.PrintPdf();
        }

        /// <summary>
        /// Converts per-form field lists into per-page lists of clones, leaving the input fields'
        /// names untouched. A "#" in a name causes the slot number to be appended.
        /// </summary>
        private List<List<FieldData>> FillFormsData(List<List<FieldData>> data, int numberOfFormsPerPage, bool sameRecipientPerPage)
        {
            var result = new List<List<FieldData>>();

            // Copy B branch: each form gets a new page with one cloned set of fields per slot.
            // With 1 slot, form A gives one set with "#" names ending in 1.
            if (sameRecipientPerPage == true)
            {
                foreach (var item in data)
                {
                    var page = new List<FieldData>();
                    for (var i = 1; i <= numberOfFormsPerPage; i++)
                    {
                        foreach (var field in item)
                        {
                            FieldData newData = field.Clone();

                            if (newData.Name.Contains("#"))
                                newData.Name += i;

                            page.Add(newData);
                        }
                    }
                    result.Add(page);
                }
            }
            else
            {
                // Packing branch: c is the slot the next form takes. With 1 slot, form A takes
                // slot 1 and closes the page, c goes back to 1, and form B repeats that on a new
                // page.
                var c = 1;
                var p = new List<FieldData>();
                foreach (var item in data)
                {
                    foreach (var field in item)
                    {
                        FieldData newData = field.Clone();

                        if (newData.Name.Contains("#"))
                            newData.Name += c;

                        p.Add(newData);
                    }
                    if (c >= numberOfFormsPerPage)
                    {
                        result.Add(p);
                        // c is set to 0 here because the c++ below brings it back to 1.
                        c = 0;
                        p = new List<FieldData>();
                    }
                    c++;
                }

                // Adds a last page that is only partly filled. With one slot, nothing remains
                // here, and an empty input yields an empty result.
                if (p.Count > 0)
                {
                    result.Add(p);
                }
            }
            return result;
        }
    }
}
