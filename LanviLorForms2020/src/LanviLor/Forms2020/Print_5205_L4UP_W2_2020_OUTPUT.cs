/*
 * Turns W-2 form objects into filled pages of an embedded PDF template that holds four forms per
 * page, then either returns the result as an in-memory PDF or sends it to printing. PrintToPDF and
 * Print take the same path: ExtractOperableItems keeps the IW_2 items, each one becomes a field
 * list, FillFormsData groups those lists into pages, and a Generate instance built from the
 * template stream fills one page per group. The methods differ only in output: a temp file read
 * back into a stream, or files passed to Render.
 */
namespace LanviLor.Forms2020
{
    using System;
    using System.Collections.Generic;
    using System.IO;
    using System.Linq;
    using System.Reflection;
    using FireFormData.Forms2020;
    using FireFormInterfaces.Forms2020;
    using FireFormInterfaces;

    [FormType("W-2")]
    [PrintAttribute("5205_L4UP-W2-2020_OUTPUT.pdf")]
    [FormYear(2020)]
    public class Print_5205_L4UP_W2_2020_OUTPUT : IPrint
    {
        /// <summary>
        /// Name of the embedded template resource read by GetManifestResourceStream; it must match
        /// the manifest resource name exactly, or that call returns null.
        /// </summary>
        public const string RESOURCE_NAME = "8ab93966-0b11-436e-ab5f-fcbacc69ff8d";
        /// <summary>
        /// Number of form slots on one template page; FillFormsData uses it to number the '#'
        /// fields and to decide when a page is full.
        /// </summary>
        public const int FORMS_PER_PAGE = 4;


        /// <summary>
        /// Keeps, in input order, every object whose runtime type implements IW_2 and drops the
        /// rest; a null element makes q.GetType() throw NullReferenceException.
        /// </summary>
        public List<IW_2> ExtractOperableItems(List<object> objects)
        {
            var targetType = typeof(IW_2);
            var query = objects
                .Where(q => targetType.IsAssignableFrom(q.GetType()))
                .Select(q => (IW_2)q)
                .ToList();
            return query;
        }

        public Stream PrintToPDF(List<object> forms, PrintParameters parameters)
        {
            var found = ExtractOperableItems(forms);

            // Thrown before the template is loaded, so an input with no IW_2 items never produces
            // an empty document.
            if (found.Count == 0)
            {
                throw new Exception("No printable forms found");
            }

            List<List<FieldData>> pagesFormData = new List<List<FieldData>>();
            foreach (var form in found)
            {
                // Each found item must be an instance of W_2; for any other IW_2 type the as-cast
                // yields null.
                var form2key = form as FireFormData.Forms2020.W_2;
                pagesFormData.Add(form2key.ToFieldData());
            }

            // The Recipient kind repeats each form in all four slots of its own page, and any
            // other kind packs consecutive forms four to a page.
            var formData = FillFormsData(pagesFormData, FORMS_PER_PAGE, parameters.FormKind == PrintParameters.FormKindEnum.Recipient);
            var asm = Assembly.GetExecutingAssembly();
            var stream = asm.GetManifestResourceStream(RESOURCE_NAME);
            var generator = new Generate(stream, parameters.IsDraft, parameters.PrintType == PrintParameters.PrintTypeEnum.Straight);
            foreach (var page in formData)
            {
                generator.ApplyDataToPage(page);
            }
            // Save writes to a path, so the output goes through a temp file that is read fully
            // into memory and deleted before returning; the caller owns the returned MemoryStream.
            var output = System.IO.Path.GetTempFileName();
            generator.Save(output);
            var resultStream = new MemoryStream(File.ReadAllBytes(output));
            resultStream.Position = 0;
            File.Delete(output);
            return resultStream;
        }

        public void Print(List<object> forms, PrintParameters parameters)
        {
            var found = ExtractOperableItems(forms);

            if (found.Count == 0)
            {
                throw new Exception("No printable forms found");
            }

            List<List<FieldData>> pagesFormData = new List<List<FieldData>>();
            foreach (var form in found)
            {
                var form2key = form as FireFormData.Forms2020.W_2;
                pagesFormData.Add(form2key.ToFieldData());
            }

            var formData = FillFormsData(pagesFormData, FORMS_PER_PAGE, parameters.FormKind == PrintParameters.FormKindEnum.Recipient);
            var asm = Assembly.GetExecutingAssembly();
            var stream = asm.GetManifestResourceStream(RESOURCE_NAME);
            var generator = new Generate(stream, parameters.IsDraft, parameters.PrintType == PrintParameters.PrintTypeEnum.Straight);
            foreach (var page in formData)
            {
                generator.ApplyDataToPage(page);
            }
            // Unlike PrintToPDF, the filled pages go to files that Render prints with the
            // pre-printed offsets; nothing is returned.
            var outputs = generator.SaveToFiles();
            var render = new Render(outputs, parameters.PrePrintedOffset, parameters.PrePrintedSizeOffset);
            render.PrintPdf();
        }

        /// <summary>
        /// Builds one field list per output page. A '#' field gets its slot number appended so that
        /// each copy or form lands in its own slot, while a field without '#' keeps its name and is
        /// added once per copy or form.
        /// </summary>
        List<List<FieldData>> FillFormsData(List<List<FieldData>> data, int numberOfFormsPerPage, bool sameRecipientPerPage)
        {
            List<List<FieldData>> ret = new List<List<FieldData>>();
            if (sameRecipientPerPage)
            {
                foreach (var page in data)
                {
                    List<FieldData> dataPage = new List<FieldData>();
                    // With 4 slots, a field "X#" from one form appears as "X#1" through "X#4" on
                    // the same page.
                    for (var i = 1; i <= numberOfFormsPerPage; i++)
                    {
                        foreach (var field in page)
                        {
                            var field2 = field.Clone();
                            if (field2.Name.Contains("#"))
                            {
                                field2.Name += i;
                            }
                            dataPage.Add(field2);
                        }
                    }
                    ret.Add(dataPage);
                }

            }
            else
            {
                // Slot number for the next form on the current page, starting at 1.
                var nextFormIndex = 1;
                var dataPage = new List<FieldData>();
                foreach (var page in data)
                {
                    foreach (var field in page)
                    {
                        var field2 = field.Clone();
                        if (field2.Name.Contains("#"))
                        {
                            field2.Name += nextFormIndex;
                        }
                        dataPage.Add(field2);
                    }
                    // With 4 slots and 5 forms: forms 1 to 4 take slots 1 to 4, and form 4 closes
                    // page one. The counter is reset to 0, then incremented to 1, so form 5 starts
                    // page two in slot 1.
                    if (nextFormIndex >= (numberOfFormsPerPage))
                    {
                        ret.Add(dataPage);
                        nextFormIndex = 0;
                        dataPage = new List<FieldData>();
                    }
                    nextFormIndex++;
                }
                // Adds the last, partly filled page, such as form 5 alone. When the last form
                // fills slot 4, dataPage is empty here and no blank page is added.
                if (dataPage.Count > 0)
                {
                    ret.Add(dataPage);
                }
            }
            return ret;
        }
    }
}
