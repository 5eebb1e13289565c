/*
 * Turns 1099-R records into pages on an embedded PDF template and either hands back an in-memory
 * PDF or saves the pages to files for Render. PrintToPDF and Print share one pipeline:
 * ExtractOperableItems picks the records, each is turned into a field list, and FillFormsData
 * splits those lists into pages. Each page is then applied in sequence to a Generate opened on the
 * template. In FillFormsData, any field whose name contains '#' gets its slot number appended, so
 * each copy on a page has its own field names.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Reflection;
using FireFormData.Forms2020;
using FireFormInterfaces;
using FireFormInterfaces.Forms2020;

namespace LanviLor.Forms2020
{
    [FormType("1099-R")]
    [FormYear(2020)]
    [Print("5141_LRB-1099R-2020-FrVwng.pdf")]
    public class Print_5141_LRB_1099R_2020_FrVwng : IPrint
    {
        /// <summary>
        /// Manifest resource looked up in the executing assembly. If no resource has this exact
        /// name, the template stream is null.
        /// </summary>
        public const string RESOURCE_NAME = "b1415a39-8f23-47fd-abc3-b7fa73c84300";
        /// <summary>
        /// A single slot per page means each record fills one page and its '#' fields end in 1,
        /// whichever FillFormsData mode runs.
        /// </summary>
        public const int FORMS_PER_PAGE = 1;
        /// <summary>
        /// Filters by runtime type, keeping the original order. Anything not implementing I_1099_R
        /// is skipped without error, but a null element makes GetType throw.
        /// </summary>
        public List<I_1099_R> ExtractOperableItems(List<object> objects)
        {
            Type wantedType = typeof(I_1099_R);

            List<I_1099_R> _1099RObjects = objects.Where(q => wantedType.IsAssignableFrom(q.GetType())).Select(q => ((I_1099_R)q)).ToList();

            return _1099RObjects;
        }

        public Stream PrintToPDF(List<object> forms, PrintParameters parameters)
        {
            List<I_1099_R> _1099RObjects = ExtractOperableItems(forms);

            if (_1099RObjects.Count == 0)
            {
                throw new Exception("No printable forms found");
            }

            List<List<FieldData>> clearedForms = new List<List<FieldData>>();

            foreach (var form in _1099RObjects)
            {
                _1099_R _1099RObj = form as _1099_R;
                clearedForms.Add(_1099RObj.ToFieldData());
            }

            // The ReplicaForms kind copies one record into all slots of its page. Otherwise
            // records fill the slots one after another.
            List<List<FieldData>> formsToPrint = FillFormsData(clearedForms, FORMS_PER_PAGE, parameters.FormKind == PrintParameters.FormKindEnum.ReplicaForms);

            Assembly assembly = Assembly.GetExecutingAssembly();

            Stream pdfTemplateStream = assembly.GetManifestResourceStream(RESOURCE_NAME);

            Generate generate = new Generate(
                pdfTemplateStream,
                parameters.IsDraft,
                parameters.PrintType == PrintParameters.PrintTypeEnum.Consolidated);

            foreach (var pageData in formsToPrint)
            {
                generate.ApplyDataToPage(pageData);
            }

            // Get a temporary file name
            string tmpFile = Path.GetTempFileName();

            // Save the PDF to the temporary file
            generate.Save(tmpFile);

            // Reading the file into a byte array means the stream no longer depends on the
            // temporary file, which is deleted next. The position is reset so reading starts at
            // byte zero.
            var pdfStream = new MemoryStream(File.ReadAllBytes(tmpFile));
            pdfStream.Position = 0;

            // Delete the temporary file
            File.Delete(tmpFile);

            return pdfStream;
        }

        /// <summary>
        /// Builds the pages just as PrintToPDF does. Generate then writes them to files, and Render
        /// receives those paths together with the pre-printed offset values.
        /// </summary>
        public void Print(List<object> forms, PrintParameters parameters)
        {
            List<I_1099_R> _1099RObjects = ExtractOperableItems(forms);
            if (_1099RObjects.Count == 0)
            {
                throw new Exception("No printable forms found");
            }

            List<List<FieldData>> clearedForms = new List<List<FieldData>>();

            foreach (var form in _1099RObjects)
            {
                _1099_R _1099RObj = form as _1099_R;
                clearedForms.Add(_1099RObj.ToFieldData());
            }

            List<List<FieldData>> formsToPrint = FillFormsData(clearedForms, FORMS_PER_PAGE, parameters.FormKind == PrintParameters.FormKindEnum.ReplicaForms);

            Assembly assembly = Assembly.GetExecutingAssembly();

            Stream pdfTemplateStream = assembly.GetManifestResourceStream(RESOURCE_NAME);

            Generate generate = new Generate(
                pdfTemplateStream,
                parameters.IsDraft,
                parameters.PrintType == PrintParameters.PrintTypeEnum.Consolidated);

            foreach (var pageData in formsToPrint)
            {
                generate.ApplyDataToPage(pageData);
            }

            List<string> pdfFilePaths = generate.SaveToFiles();

            Render render = new Render(pdfFilePaths, parameters.PrePrintedOffset, parameters.PrePrintedSizeOffset);
            render.PrintPdf();
        }

        /// <summary>
        /// Worked case in packing mode with two slots and three records: record one is numbered 1,
        /// record two is numbered 2 and completes page one, and record three is numbered 1 and is
        /// added as page two once the loop ends.
        /// </summary>
        private List<List<FieldData>> FillFormsData(List<List<FieldData>> data, int numberOfFormsPerPage, bool sameRecipientPerPage)
        {
            List<List<FieldData>> formsData = new List<List<FieldData>>();

            if (sameRecipientPerPage)
            {
                foreach (var formFields in data)
                {
                    List<FieldData> fillFormData = new List<FieldData>();

                    for (int i = 1; i <= numberOfFormsPerPage; i++)
                    {
                        foreach (FieldData field in formFields)
                        {
                            var clonedField = field.Clone();

                            // Names without '#' are copied as they are. A name such as 'Box#'
                            // becomes 'Box#1' in slot one.
                            if (clonedField.Name.Contains("#"))
                            {
                                clonedField.Name = clonedField.Name + i;
                            }

                            fillFormData.Add(clonedField);
                        }
                    }

                    formsData.Add(fillFormData);
                }
            }
            else
            {
                int i = 1;
                List<FieldData> fillFormData = new List<FieldData>();

                foreach (var formFields in data)
                {
                    foreach (FieldData field in formFields)
                    {
                        var clonedField = field.Clone();

                        if (clonedField.Name.Contains("#"))
                        {
                            clonedField.Name = clonedField.Name + i;
                        }

                        fillFormData.Add(clonedField);
                    }

                    if (i >= numberOfFormsPerPage)
                    {
                        formsData.Add(fillFormData);
                        // The counter drops to 0 here so that the increment below restarts it at 1
                        // on the new page.
                        i = 0;
                        fillFormData = new List<FieldData>();
                    }

                    i++;
                }

                // Keeps a final page that did not fill up. With one slot per page this list is
                // empty by now.
                if (fillFormData.Count > 0)
                {
                    formsData.Add(fillFormData);
                }
            }

            return formsData;
        }
    }
}
