/*
 * Fills embedded 1099-R PDF templates for output from a set of form objects, either as a returned
 * PDF stream or as printed pages via Render. Each class filters the inputs to I_1099_R, converts
 * them to FieldData lists and groups the lists into pages with FillFormsData. Generate then
 * applies the pages in order before the result is saved. The classes share this logic and differ
 * in attributes, the resource name and FORMS_PER_PAGE, which is 2 for the OUTPUT class and 0 for
 * the Backer class.
 */
using FireFormInterfaces.Forms2020;
using System;
using System.Collections.Generic;
using System.Data;
using System.IO;
using System.Linq;
using System.Reflection;

using FireFormInterfaces;
using Path = System.IO.Path;

namespace LanviLor.Forms2020
{
    /// <summary>
    /// Places two records, or two copies of one record, on each template page.
    /// </summary>
    [FormType("1099-R")]
    [FormYear(2020)]
    [Print("5143_LRD1-1099R-2020-OUTPUT.pdf")]
    public class Print_5143_LRD1_1099R_2020_OUTPUT : IPrint
    {
        /// <summary>
        /// Name looked up with GetManifestResourceStream; a name that matches no embedded resource
        /// yields a null stream.
        /// </summary>
        public const string RESOURCE_NAME = "349b95ae-0326-454e-9237-54c8113c3cc4";
        /// <summary>
        /// Upper bound of the numeric suffixes appended to '#' fields, which run from 1 to this
        /// value.
        /// </summary>
        public const int FORMS_PER_PAGE = 2;

        /// <summary>
        /// Selects items whose runtime type implements I_1099_R in their original order; a null
        /// item throws when GetType is called.
        /// </summary>
        public List<I_1099_R> ExtractOperableItems(List<object> objects)
        {
            Type type = typeof(I_1099_R);
            List<I_1099_R> _1099_Rs = objects.Where(q => type.IsAssignableFrom(q.GetType())).Select(q => (I_1099_R)q).ToList();

            return _1099_Rs;
        }

        /// <summary>
        /// Produces the filled PDF as a MemoryStream; throws if nothing in the input implements
        /// I_1099_R.
        /// </summary>
        public Stream PrintToPDF(List<object> forms, PrintParameters parameters)
        {
            List<I_1099_R> operableItems = ExtractOperableItems(forms);
            if (operableItems.Count == 0)
                throw new Exception("No printable forms found");

            List<List<FieldData>> FormsListData = new List<List<FieldData>>();

            foreach (var form in operableItems)
            {
                // The cast to the concrete _1099_R type is what gives access to ToFieldData.
                var inputType = form as FireFormData.Forms2020._1099_R;
                FormsListData.Add(inputType.ToFieldData());
            }

            // The FormKind comparison picks the grouping mode: InRecipient repeats one record
            // across a page, and anything else packs records in sequence.
            List<List<FieldData>> folledFormsData = FillFormsData(FormsListData, FORMS_PER_PAGE, parameters.FormKind == PrintParameters.FormKindEnum.InRecipient);

            var assem = Assembly.GetExecutingAssembly();
            var resStream = assem.GetManifestResourceStream(RESOURCE_NAME);
            // The template stream, draft flag and printing flag are fixed for the whole run.
            var generate = new Generate(resStream, parameters.IsDraft, parameters.PrintType == PrintParameters.PrintTypeEnum.ForPrinting);

            foreach (var data in folledFormsData)
            {
                generate.ApplyDataToPage(data);
            }

            // Generate can only save to a path, so the bytes go through a temp file that is
            // removed once they are loaded into memory.
            string tmpPath = Path.GetTempFileName();
            generate.Save(tmpPath);

            MemoryStream ms = new MemoryStream(File.ReadAllBytes(tmpPath));
            ms.Position = 0;

            File.Delete(tmpPath);

            return ms;
        }

        /// <summary>
        /// Runs the same field preparation as PrintToPDF, then saves each page to its own file and
        /// has Render print them using the preprinted offset and size offset.
        /// </summary>
        public void Print(List<object> forms, PrintParameters parameters)
        {
            List<I_1099_R> operableItems = ExtractOperableItems(forms);
            if (operableItems.Count == 0)
                throw new Exception("No printable forms found");

            List<List<FieldData>> FormsListData = new List<List<FieldData>>();

            foreach (var form in operableItems)
            {
                var inputType = form as FireFormData.Forms2020._1099_R;
                FormsListData.Add(inputType.ToFieldData());
            }

            List<List<FieldData>> folledFormsData = FillFormsData(FormsListData, FORMS_PER_PAGE, parameters.FormKind == PrintParameters.FormKindEnum.InRecipient);

            var assem = Assembly.GetExecutingAssembly();
            var resStream = assem.GetManifestResourceStream(RESOURCE_NAME);
            var generate = new Generate(resStream, parameters.IsDraft, parameters.PrintType == PrintParameters.PrintTypeEnum.ForPrinting);

            foreach (var data in folledFormsData)
            {
                generate.ApplyDataToPage(data);
            }

            List<string> perPageFiles = generate.SaveToFiles();

            Render r = new Render(perPageFiles, parameters.PrePrintedOffset, parameters.PrePrintedSizeOffset);
            r.PrintPdf();
        }

        /// <summary>
        /// Builds one merged field list per page. Names containing '#' get the slot number appended
        /// so repeated records do not collide, and all other fields are cloned as they are.
        /// </summary>
        private List<List<FieldData>> FillFormsData(List<List<FieldData>> data, int numberOfFormsPerPage, bool sameRecipientPerPage)
        {
            List<List<FieldData>> list = new List<List<FieldData>>();

            // Example with 2 per page: record A gives one page with A's fields twice, '#' names
            // suffixed 1 and 2. One page is produced per record, whatever the page size.
            if (sameRecipientPerPage)
            {
                foreach (var item in data)
                {
                    List<FieldData> fieldsList = new List<FieldData>();

                    for (int i = 1; i <= numberOfFormsPerPage; i++)
                    {
                        foreach (var field in item)
                        {
                            // The clone is renamed instead of the original, because the same field
                            // is copied once per slot.
                            var newField = field.Clone();

                            if (newField.Name.Contains("#"))
                            {
                                newField.Name = newField.Name + i.ToString();
                            }

                            fieldsList.Add(newField);
                        }
                    }

                    list.Add(fieldsList);
                }
            }
            else
            {
                // Slot number of the current record on the page being filled, starting at 1.
                int counter = 1;
                List<FieldData> fieldsList = new List<FieldData>();
                foreach (var item in data)
                {


                    foreach (var field in item)
                    {


                        var newField = field.Clone();

                        if (newField.Name.Contains("#"))
                        {
                            newField.Name = newField.Name + counter.ToString();
                        }

                        fieldsList.Add(newField);

                    }

                    // Trace with 2 per page and records A, B, C: A takes slot 1 and B takes slot
                    // 2, so the page closes. The counter is set to 0 and raised to 1 below, and C
                    // starts a new page in slot 1.
                    if (counter >= numberOfFormsPerPage)
                    {
                        list.Add(fieldsList);
                        // Set to 0 rather than 1 because counter++ follows immediately.
                        counter = 0;
                        fieldsList = new List<FieldData>();
                    }

                    counter++;

                }

                // Adds the trailing page when the record count is not a multiple of the page size,
                // such as C's page in the trace. An empty input adds nothing.
                if (fieldsList.Count > 0)
                {
                    list.Add(fieldsList);
                }
            }

            return list;
        }
    }


    /// <summary>
    /// Uses the shared pipeline with its own template. FORMS_PER_PAGE of 0 gives one record per
    /// page in packed mode and pages with no fields in InRecipient mode.
    /// </summary>
    [FormType("1099-R")]
    [FormYear(2020)]
    [Print("5143_LRD1-1099R-2020-Backer.pdf")]
    public class Print_5143_LRD1_1099R_2020_Backer : IPrint
    {
        /// <summary>
        /// Embedded template name for this class; a name that finds no resource makes the lookup
        /// return null.
        /// </summary>
        public const string RESOURCE_NAME = "63374b30-3140-4902-869e-6e1042508ac6";
        /// <summary>
        /// With 0, the copy loop never executes and the counter test is true on the first record.
        /// </summary>
        public const int FORMS_PER_PAGE = 0;

        /// <summary>
        /// Keeps I_1099_R implementers in input order and silently skips every other type.
        /// </summary>
        public List<I_1099_R> ExtractOperableItems(List<object> objects)
        {
            Type type = typeof(I_1099_R);
            List<I_1099_R> _1099_Rs = objects.Where(q => type.IsAssignableFrom(q.GetType())).Select(q => (I_1099_R)q).ToList();

            return _1099_Rs;
        }

        /// <summary>
        /// Returns a MemoryStream holding the filled template, or throws when no input implements
        /// I_1099_R.
        /// </summary>
        public Stream PrintToPDF(List<object> forms, PrintParameters parameters)
        {
            List<I_1099_R> operableItems = ExtractOperableItems(forms);
            if (operableItems.Count == 0)
                throw new Exception("No printable forms found");

            List<List<FieldData>> FormsListData = new List<List<FieldData>>();

            foreach (var form in operableItems)
            {
                var inputType = form as FireFormData.Forms2020._1099_R;
                FormsListData.Add(inputType.ToFieldData());
            }

            // Called with 0 per page, so grouping never puts more than one record on a page.
            List<List<FieldData>> folledFormsData = FillFormsData(FormsListData, FORMS_PER_PAGE, parameters.FormKind == PrintParameters.FormKindEnum.InRecipient);

            var assem = Assembly.GetExecutingAssembly();
            var resStream = assem.GetManifestResourceStream(RESOURCE_NAME);
            var generate = new Generate(resStream, parameters.IsDraft, parameters.PrintType == PrintParameters.PrintTypeEnum.ForPrinting);

            foreach (var data in folledFormsData)
            {
                generate.ApplyDataToPage(data);
            }

            string tmpPath = Path.GetTempFileName();
            generate.Save(tmpPath);

            MemoryStream ms = new MemoryStream(File.ReadAllBytes(tmpPath));
            ms.Position = 0;

            File.Delete(tmpPath);

            return ms;
        }

        /// <summary>
        /// Prepares pages as PrintToPDF does, then prints the saved per-page files through Render
        /// with the preprinted offsets.
        /// </summary>
        public void Print(List<object> forms, PrintParameters parameters)
        {
            List<I_1099_R> operableItems = ExtractOperableItems(forms);
            if (operableItems.Count == 0)
                throw new Exception("No printable forms found");

            List<List<FieldData>> FormsListData = new List<List<FieldData>>();

            foreach (var form in operableItems)
            {
                var inputType = form as FireFormData.Forms2020._1099_R;
                FormsListData.Add(inputType.ToFieldData());
            }

            List<List<FieldData>> folledFormsData = FillFormsData(FormsListData, FORMS_PER_PAGE, parameters.FormKind == PrintParameters.FormKindEnum.InRecipient);

            var assem = Assembly.GetExecutingAssembly();
            var resStream = assem.GetManifestResourceStream(RESOURCE_NAME);
            var generate = new Generate(resStream, parameters.IsDraft, parameters.PrintType == PrintParameters.PrintTypeEnum.ForPrinting);

            foreach (var data in folledFormsData)
            {
                generate.ApplyDataToPage(data);
            }

            List<string> perPageFiles = generate.SaveToFiles();

            Render r = new Render(perPageFiles, parameters.PrePrintedOffset, parameters.PrePrintedSizeOffset);
            r.PrintPdf();
        }

        /// <summary>
        /// Shares its grouping logic with the OUTPUT class. With the 0 passed here, each packed
        /// record becomes its own page with '#' fields ending in 1.
        /// </summary>
        private List<List<FieldData>> FillFormsData(List<List<FieldData>> data, int numberOfFormsPerPage, bool sameRecipientPerPage)
        {
            List<List<FieldData>> list = new List<List<FieldData>>();

            if (sameRecipientPerPage)
            {
                foreach (var item in data)
                {
                    List<FieldData> fieldsList = new List<FieldData>();

                    for (int i = 1; i <= numberOfFormsPerPage; i++)
                    {
                        foreach (var field in item)
                        {
                            var newField = field.Clone();

                            if (newField.Name.Contains("#"))
                            {
                                newField.Name = newField.Name + i.ToString();
                            }

                            fieldsList.Add(newField);
                        }
                    }

                    list.Add(fieldsList);
                }
            }
            else
            {
                int counter = 1;
                List<FieldData> fieldsList = new List<FieldData>();
                foreach (var item in data)
                {


                    foreach (var field in item)
                    {


                        var newField = field.Clone();

                        if (newField.Name.Contains("#"))
                        {
                            newField.Name = newField.Name + counter.ToString();
                        }

                        fieldsList.Add(newField);

                    }

                    // With 0 per page and counter starting at 1, every record closes a page at
                    // once, and a fresh list is started after each.
                    if (counter >= numberOfFormsPerPage)
                    {
                        list.Add(fieldsList);
                        counter = 0;
                        fieldsList = new List<FieldData>();
                    }

                    counter++;

                }

                // For this class the loop has already added every page, so this check finds an
                // empty list.
                if (fieldsList.Count > 0)
                {
                    list.Add(fieldsList);
                }
            }

            return list;
        }
    }
}
