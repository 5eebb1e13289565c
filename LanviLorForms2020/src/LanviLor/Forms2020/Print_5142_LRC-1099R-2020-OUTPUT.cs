/*
 * Prints 1099-R records onto a PDF template embedded as a manifest resource, either returning the
 * result as an in-memory PDF stream or sending it through Render to a printer. Both classes run
 * the same pipeline: keep the input objects that implement I_1099_R, convert each one to a
 * FieldData list, group those lists into per-page field sets with FillFormsData, then let Generate
 * apply each set to a page. The two classes differ only in their attributes, the resource they
 * load and FORMS_PER_PAGE, which is 2 for the first class and 0 for the second.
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
    /// Lays out two 1099-R records per template page. The Print attribute names a PDF file, but the
    /// template is loaded through RESOURCE_NAME.
    /// </summary>
    [FormType("1099-R")]
    [FormYear(2020)]
    [Print("5142_LRC-1099R-2020-OUTPUT.pdf")]
    public class Print_5142_LRC_1099R_2020_OUTPUT : IPrint
    {
        /// <summary>
        /// Passed to GetManifestResourceStream, so it must match the embedded resource name
        /// exactly; an unmatched name returns null.
        /// </summary>
        public const string RESOURCE_NAME = "ecbc3cbf-6176-44dd-b01e-5f0498173b1d";
        /// <summary>
        /// Sets the highest slot number FillFormsData appends to field names containing '#'.
        /// </summary>
        public const int FORMS_PER_PAGE = 2;

        /// <summary>
        /// Keeps only objects whose runtime type implements I_1099_R and preserves their input
        /// order. A null element throws at GetType.
        /// </summary>
        public List<I_1099_R> ExtractOperableItems(List<object> objects)
        {
            Type type = typeof(I_1099_R);
            List<I_1099_R> _1099_Rs = objects.Where(q => type.IsAssignableFrom(q.GetType())).Select(q => (I_1099_R)q).ToList();

            return _1099_Rs;
        }

        /// <summary>
        /// Builds the filled PDF and returns it as a MemoryStream. Throws when none of the inputs
        /// implements I_1099_R.
        /// </summary>
        public Stream PrintToPDF(List<object> forms, PrintParameters parameters)
        {
            List<I_1099_R> operableItems = ExtractOperableItems(forms);
            if (operableItems.Count == 0)
                throw new Exception("No printable forms found");

            List<List<FieldData>> FormsListData = new List<List<FieldData>>();

            foreach (var form in operableItems)
            {
                // ToFieldData is called on the concrete FireFormData._1099_R type, so each
                // interface item is cast down to that type.
                var inputType = form as FireFormData.Forms2020._1099_R;
                FormsListData.Add(inputType.ToFieldData());
            }

            // InRecipient fills every slot on a page from one record. Any other FormKind packs
            // consecutive records FORMS_PER_PAGE to a page.
            List<List<FieldData>> folledFormsData = FillFormsData(FormsListData, FORMS_PER_PAGE, parameters.FormKind == PrintParameters.FormKindEnum.InRecipient);

            var assem = Assembly.GetExecutingAssembly();
            var resStream = assem.GetManifestResourceStream(RESOURCE_NAME);
            // Generate takes the template stream, the draft flag, and whether the output is meant
            // for printing.
            var generate = new Generate(resStream, parameters.IsDraft, parameters.PrintType == PrintParameters.PrintTypeEnum.ForPrinting);

            // Pages are applied in the order FillFormsData built them.
            foreach (var data in folledFormsData)
            {
                generate.ApplyDataToPage(data);
            }

            // Generate saves to a path, so the PDF goes through a temp file. The file is read
            // fully into memory and then deleted, so the returned stream does not depend on it.
            string tmpPath = Path.GetTempFileName();
            generate.Save(tmpPath);

            MemoryStream ms = new MemoryStream(File.ReadAllBytes(tmpPath));
            ms.Position = 0;

            File.Delete(tmpPath);

            return ms;
        }

        /// <summary>
        /// Prepares the pages the same way as PrintToPDF. It then writes one file per page and
        /// hands those files to Render with the preprinted offsets, and returns nothing.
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

            // The per-page paths returned here are the input Render consumes.
            List<string> perPageFiles = generate.SaveToFiles();

            Render r = new Render(perPageFiles, parameters.PrePrintedOffset, parameters.PrePrintedSizeOffset);
            r.PrintPdf();
        }

        /// <summary>
        /// Turns one field list per record into one field list per page. A field whose name
        /// contains '#' gets a slot number appended, so each copy fills its own set of template
        /// fields. All other fields are cloned unchanged.
        /// </summary>
        private List<List<FieldData>> FillFormsData(List<List<FieldData>> data, int numberOfFormsPerPage, bool sameRecipientPerPage)
        {
            List<List<FieldData>> list = new List<List<FieldData>>();

            // Example with 2 per page: record A becomes a single page holding A's fields twice,
            // with '#' names suffixed 1 and then 2. With 0 per page the inner loop never runs, so
            // each record yields an empty page list.
            if (sameRecipientPerPage)
            {
                foreach (var item in data)
                {
                    List<FieldData> fieldsList = new List<FieldData>();

                    for (int i = 1; i <= numberOfFormsPerPage; i++)
                    {
                        foreach (var field in item)
                        {
                            // Renaming a clone leaves the caller's FieldData untouched, so the
                            // same source field can be reused for every copy.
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
                // counter is the 1-based slot the current record takes on the page being built.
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

                    // Trace with 2 per page and records A, B, C: A gets suffix 1 and B gets suffix
                    // 2, which closes the page. The counter then goes to 0 and is raised to 1, so
                    // C gets suffix 1. With 0 per page this test is true for every record, so each
                    // record is a page by itself with suffix 1.
                    if (counter >= numberOfFormsPerPage)
                    {
                        list.Add(fieldsList);
                        // Reset to 0 because the increment below runs right after it, giving the
                        // next record slot 1.
                        counter = 0;
                        fieldsList = new List<FieldData>();
                    }

                    counter++;

                }

                // Adds a partly filled last page, such as C's in the trace above. Nothing is added
                // when the records fill their pages exactly or no record was given.
                if (fieldsList.Count > 0)
                {
                    list.Add(fieldsList);
                }
            }

            return list;
        }
    }


    /// <summary>
    /// Runs the same pipeline against a different embedded template. Because FORMS_PER_PAGE is 0,
    /// packed mode gives one record per page with suffix 1, and InRecipient mode produces pages
    /// with no fields.
    /// </summary>
    [FormType("1099-R")]
    [FormYear(2020)]
    [Print("5142_LRC-1099R-2020-Backer.pdf")]
    public class Print_5142_LRC_1099R_2020_Backer : IPrint
    {
        /// <summary>
        /// Manifest name of this class's template. It has to match the embedded resource, or
        /// GetManifestResourceStream returns null.
        /// </summary>
        public const string RESOURCE_NAME = "01b579de-e282-4536-a84f-e25871fa7767";
        /// <summary>
        /// A value of 0 makes the per-page counter test pass after every record and skips the copy
        /// loop entirely.
        /// </summary>
        public const int FORMS_PER_PAGE = 0;

        /// <summary>
        /// Filters by runtime type against I_1099_R and keeps the input order; any other object is
        /// dropped without an error.
        /// </summary>
        public List<I_1099_R> ExtractOperableItems(List<object> objects)
        {
            Type type = typeof(I_1099_R);
            List<I_1099_R> _1099_Rs = objects.Where(q => type.IsAssignableFrom(q.GetType())).Select(q => (I_1099_R)q).ToList();

            return _1099_Rs;
        }

        /// <summary>
        /// Returns the filled template as a MemoryStream. An input with no I_1099_R items throws
        /// before any template work starts.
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

            // With FORMS_PER_PAGE at 0, InRecipient yields one empty field list per record and the
            // other kind yields one single-record page per record.
            List<List<FieldData>> folledFormsData = FillFormsData(FormsListData, FORMS_PER_PAGE, parameters.FormKind == PrintParameters.FormKindEnum.InRecipient);

            var assem = Assembly.GetExecutingAssembly();
            var resStream = assem.GetManifestResourceStream(RESOURCE_NAME);
            var generate = new Generate(resStream, parameters.IsDraft, parameters.PrintType == PrintParameters.PrintTypeEnum.ForPrinting);

            foreach (var data in folledFormsData)
            {
                generate.ApplyDataToPage(data);
            }

            // The temp file exists only between Save and the delete below; the stream holds a full
            // in-memory copy of it.
            string tmpPath = Path.GetTempFileName();
            generate.Save(tmpPath);

            MemoryStream ms = new MemoryStream(File.ReadAllBytes(tmpPath));
            ms.Position = 0;

            File.Delete(tmpPath);

            return ms;
        }

        /// <summary>
        /// Same preparation as PrintToPDF, but the pages go to disk as separate files and Render
        /// prints them, applying the preprinted offsets.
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
        /// Same grouping rules as in the first class. Here it is always called with 0, so every
        /// packed page carries one record whose '#' fields end in 1.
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

                    // 0 per page: counter starts at 1, so this check is true for every record.
                    // Each record's fields become a page immediately, and the list is then
                    // replaced with a new one.
                    if (counter >= numberOfFormsPerPage)
                    {
                        list.Add(fieldsList);
                        counter = 0;
                        fieldsList = new List<FieldData>();
                    }

                    counter++;

                }

                // With this class's count the last page is always added inside the loop, so the
                // list is empty here and nothing more is added.
                if (fieldsList.Count > 0)
                {
                    list.Add(fieldsList);
                }
            }

            return list;
        }
    }
}
