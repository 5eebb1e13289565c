/*
 * Fills an embedded PDF template with 1099-S records and either returns the result as an in-memory
 * stream or sends it to print. Both public methods follow one path: ExtractOperableItems filters
 * the input, each record becomes a field list, FillFormsData groups those lists into pages, and
 * Generate applies one page per group. PrintToPDF reads the saved file back into memory, while
 * Print passes the generator's own files to Render.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Reflection;

namespace LanviLor.Forms2020
{
    [FireFormInterfaces.PrintAttribute("5161_LSB-1099S-Backer-2020-FrVwng.pdf")]
    [FireFormInterfaces.FormType("1099-S")]
    [FireFormInterfaces.FormYear(2020)]
    public class Print_5161_LSB_1099S_Backer_2020_FrVwng : IPrint
    {
        /// <summary>
        /// Name of the embedded template resource that both output methods load.
        /// </summary>
        public const string RESOURCE_NAME = "0b946542-6598-48a3-b289-f2756b0b9cb0";
        /// <summary>
        /// FillFormsData uses this as the number of copies per page in recipient mode and as the
        /// page-break count otherwise; at 1, every field whose name contains '#' gets the suffix 1.
        /// </summary>
        public const int FORMS_PER_PAGE = 1;

        /// <summary>
        /// Method to extract list of FireFormInterfaces.Forms2020.I_1099_S from mixed list of FireForm interface types
        /// </summary>
        public List<FireFormInterfaces.Forms2020.I_1099_S> ExtractOperableItems(List<object> objects)
        {
            var typeOp = typeof(FireFormInterfaces.Forms2020.I_1099_S);
            // Keeps, in input order, each object whose runtime type implements I_1099_S; entries
            // must be non-null because GetType is called on each one.
            var operableItems = objects.Where(q=>typeOp.IsAssignableFrom(q.GetType())).Select(q => (FireFormInterfaces.Forms2020.I_1099_S)q).ToList();
            return operableItems;
        }

        /// <summary>
        /// Method to print out PDF in stream for memory usage
        /// </summary>
        public Stream PrintToPDF(List<object> forms, PrintParameters parameters)
        {
            var _1099s = ExtractOperableItems(forms);
            // An empty list, or one with no 1099-S records, throws here before the template is
            // loaded.
            if (_1099s.Count == 0)
            {
                throw new Exception("No printable forms found");
            }

            var allFieldsData = new List<List<FieldData>>();

            foreach (var _1099 in _1099s)
            {
                // ToFieldData is called through the concrete _1099_S type, not through the
                // interface.
                var recordData = (_1099 as FireFormData.Forms2020._1099_S);
                allFieldsData.Add(recordData.ToFieldData());
            }

            var data = FillFormsData(allFieldsData, FORMS_PER_PAGE, parameters.FormKind == PrintParameters.FormKindEnum.Recipient);

            var assembly = Assembly.GetExecutingAssembly();
            Stream resource = assembly.GetManifestResourceStream(RESOURCE_NAME);

            // The draft flag and whether PrintType is Flatten are fixed at construction, before
            // any page data is applied.
            Generate pdf = new Generate(resource, parameters.IsDraft, parameters.PrintType == PrintParameters.PrintTypeEnum.Flatten);
            foreach (var formData in data)
            {
                pdf.ApplyDataToPage(formData);
            }

            // Saving to a temp file and reading it back whole gives a returned stream that holds
            // the full document.
            string tempFileName = Path.GetTempFileName();
            pdf.Save(tempFileName);

            MemoryStream memoryStream = new MemoryStream(File.ReadAllBytes(tempFileName));
            memoryStream.Position = 0;
            // The temp file is removed once its bytes are copied, so the stream the caller
            // receives does not depend on it.
            File.Delete(tempFileName);

            return memoryStream;
        }

        /// <summary>
        /// Method to print out directly if possible
        /// </summary>
        public void Print(List<object> forms, PrintParameters parameters)
        {
            var _1099s = ExtractOperableItems(forms);
            if (_1099s.Count == 0)
            {
                throw new Exception("No printable forms found");
            }

            var allFieldsData = new List<List<FieldData>>();

            foreach (var _1099 in _1099s)
            {
                var recordData = (_1099 as FireFormData.Forms2020._1099_S);
                allFieldsData.Add(recordData.ToFieldData());
            }

            var data = FillFormsData(allFieldsData, FORMS_PER_PAGE, parameters.FormKind == PrintParameters.FormKindEnum.Recipient);

            var assembly = Assembly.GetExecutingAssembly();
            Stream resource = assembly.GetManifestResourceStream(RESOURCE_NAME);

            Generate pdf = new Generate(resource, parameters.IsDraft, parameters.PrintType == PrintParameters.PrintTypeEnum.Flatten);
            foreach (var formData in data)
            {
                pdf.ApplyDataToPage(formData);
            }

            // In this path the generator writes its own files, and Render then prints them with
            // the pre-printed offsets.
            var files = pdf.SaveToFiles();

            Render render = new Render(files, parameters.PrePrintedOffset, parameters.PrePrintedSizeOffset);

            render.PrintPdf();
            return;
        }

        /// <summary>
        /// Method to fill the form data as per form per page
        /// </summary>
        /// <param name="sameRecipientPerPage">Same recipient will be printed in one page</param>
        private List<List<FieldData>> FillFormsData(List<List<FieldData>> data, int numberOfFormsPerPage, bool sameRecipientPerPage)
        {
            // Returns one field list per page; fields are cloned, so renaming them never changes
            // the caller's record lists.
            var listResult = new List<List<FieldData>>();

            //1 by 1 - recipient copy
            if (sameRecipientPerPage)
            {
                foreach (var singleRecord in data)//for each recipient
                {
                    List<FieldData> singlePage = new List<FieldData>();
                    // Recipient mode repeats one record numberOfFormsPerPage times on its own
                    // page; with 1, each record yields exactly one page.
                    for (int formIndex=1;formIndex<=numberOfFormsPerPage;formIndex++)//paging
                    {
                        foreach (var field in singleRecord)//for each field of each recipient
                        {
                            FieldData clonedData = field.Clone();

                            // A '#' in a field name marks a per-copy field: on copy 1 such a name
                            // gets '1' appended, while names without '#' are added unchanged in
                            // every copy.
                            if (clonedData.Name.Contains("#"))
                            {
                                clonedData.Name = clonedData.Name + formIndex;
                            }

                            singlePage.Add(clonedData);
                        }
                    }
                    listResult.Add(singlePage);
                }
            }
            else//side by side - IRS copy
            {
                var counter = 1;
                List<FieldData> singlePage = new List<FieldData>();
                foreach (var singleRecord in data)//for each recipient
                {
                    foreach (var field in singleRecord)//for each field
                    {
                        FieldData clonedData = field.Clone();

                        if (clonedData.Name.Contains("#"))
                        {
                            clonedData.Name = clonedData.Name + (counter);
                        }

                        singlePage.Add(clonedData);
                    }

                    // With 3 per page and 4 records, the suffixes run 1, 2, 3, then the page
                    // closes and counter resets, so record four starts a second page with suffix
                    // 1.
                    if (counter == numberOfFormsPerPage) //page break
                    {
                        listResult.Add(singlePage);//add page to result list
                        counter = 0;
                        singlePage = new List<FieldData>();//flush existing page content
                    }

                    counter++;
                }

                // Adds a partly filled last page; when the records divide evenly this list is
                // empty, so no blank page is added.
                if (singlePage.Count > 0)
                {
                    listResult.Add(singlePage);
                }
            }

            return listResult;
        }
    }
}
