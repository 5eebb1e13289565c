/*
 * Turns W-2 form objects into filled pages of an embedded PDF template with one form per page,
 * then either returns the result as an in-memory PDF or sends it to printing. PrintToPDF and Print
 * take the same path: ExtractOperableItems keeps the IW_2 items, each one becomes a field list,
 * FillFormsData groups them into pages, and a Generate instance built from the template stream
 * fills one page per group. The methods differ only in output: a temp file read back into a
 * stream, or files passed to Render.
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
    [PrintAttribute("5203_LW2C_W2-2020_Backer_FrVwing.pdf")]
    [FormYear(2020)]
    public class Print_5203_LW2C_W2_2020_Backer_FrVwing : IPrint
    {
        /// <summary>
        /// Name of the embedded template resource read by GetManifestResourceStream; it must match
        /// the manifest resource name exactly, or that call returns null.
        /// </summary>
        public const string RESOURCE_NAME = "637ba3fc-2458-414c-a6f2-c0bd9d875a2a";
        /// <summary>
        /// One slot per page, so every form gets its own page, and every '#' field is suffixed with
        /// 1 in both modes of FillFormsData.
        /// </summary>
        public const int FORMS_PER_PAGE = 1;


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

            // The Recipient kind selects the repeat-per-page branch of FillFormsData; with a
            // single slot, both branches give one page per form with the same field names.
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
        /// Builds one field list per output page. A '#' field gets its slot number appended, while
        /// a field without '#' keeps its name.
        /// </summary>
        List<List<FieldData>> FillFormsData(List<List<FieldData>> data, int numberOfFormsPerPage, bool sameRecipientPerPage)
        {
            List<List<FieldData>> ret = new List<List<FieldData>>();
            if (sameRecipientPerPage)
            {
                foreach (var page in data)
                {
                    List<FieldData> dataPage = new List<FieldData>();
                    // With one slot this runs once: "X#" becomes "X#1".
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
                    // With one slot, this holds after every form. Each form closes its page, and
                    // the counter goes 1, 0, 1, so 3 forms give 3 pages, each with "X#1".
                    if (nextFormIndex >= (numberOfFormsPerPage))
                    {
                        ret.Add(dataPage);
                        nextFormIndex = 0;
                        dataPage = new List<FieldData>();
                    }
                    nextFormIndex++;
                }
                // Adds a last, partly filled page; with one slot the page is always flushed in the
                // loop, so nothing is added here.
                if (dataPage.Count > 0)
                {
                    ret.Add(dataPage);
                }
            }
            return ret;
        }
    }
}
