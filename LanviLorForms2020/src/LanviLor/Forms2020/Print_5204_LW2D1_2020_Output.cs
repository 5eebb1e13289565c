using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Reflection;
using FireFormInterfaces;
using FireFormInterfaces.Forms2020;
using FireFormData.Forms2020;

namespace LanviLor.Forms2020
{
    /// <summary>
    /// Class responsible for 5204 LW2D1 (Recipient) Printing
    /// </summary>
    [FormType("W-2"), FormYear(2020), PrintAttribute("5204_LW2D1-2020_Output.pdf")]
    public class Print_5204_LW2D1_2020_Output : IPrint
    {
        /// <summary>
        /// Resource Name
        /// </summary>
        public const string RESOURCE_NAME = "485bdbae-20a6-49d8-9d59-bd48cfda42d2";
        /// <summary>
        /// Forms Per Page Configuration
        /// </summary>
        public const int FORMS_PER_PAGE = 2;

        /// <summary>
        /// Extracts Operable Items of the List of Object Interfaces into a List of our Object Data Implementations
        /// </summary>
        /// <param name="objects">List of form objects</param>
        /// <returns>List of Forms</returns>
        public List<IW_2> ExtractOperableItems(List<object> objects)
        {
            // The type test uses the runtime type of each element, so any class implementing IW_2
            // passes the filter.
            var filterType = typeof(IW_2);
            // A null element throws NullReferenceException from GetType. Elements not implementing
            // IW_2 are dropped without notice, and the input order is kept.
            var list = objects.Where(q => filterType.IsAssignableFrom(q.GetType())).Select(q => (IW_2)q).ToList();

            return list;
        }

        /// <summary>
        /// Function that is called by the driver to initiate the printing of some form.
        /// </summary>
        /// <param name="forms">Objects that will fill the form</param>
        /// <param name="parameters">Parameters used during the printing process</param>
        /// <returns>A stream of the PDF</returns>
        public Stream PrintToPDF(List<object> forms, PrintParameters parameters)
        {
            var castedForms = ExtractOperableItems(forms); // Step 1: Restrict supported forms
            // This check runs before the template is loaded, so an input without IW_2 items raises
            // an exception rather than giving an empty document.
            if (castedForms.Count == 0)
            {
                throw new Exception("No printable forms found");
            }

            // Step 2: Extract all forms' information into a generic list containing field information
            List<List<FieldData>> data = new List<List<FieldData>>();
            foreach (var form in castedForms) // For each one of the forms
            {
                // The 'as' cast yields null for any IW_2 implementation other than W_2, and the
                // next line then throws NullReferenceException, so only W_2 instances reach
                // ToFieldData.
                W_2 w_2 = form as W_2;
                data.Add(w_2.ToFieldData());
            }

            // Step: Apply necessary operations on the data such as repeating form fields
            var updatedData = this.FillFormsData(data, FORMS_PER_PAGE, parameters.FormKind == PrintParameters.FormKindEnum.Recipient);

            // Step 4: Get the form resource
            var assembly = Assembly.GetExecutingAssembly();
            // GetManifestResourceStream returns null when no resource with exactly this manifest
            // name is embedded, so RESOURCE_NAME must match the embedded template.
            var stream = assembly.GetManifestResourceStream(RESOURCE_NAME);

            // Step 5: Initialize the generator
            var generate = new Generate(stream, parameters.IsDraft, parameters.PrintType == PrintParameters.PrintTypeEnum.Envelope);

            // Step 6: Iterate over the data and apply it to its respective template.
            foreach (var item in updatedData)
            {
                // Each list returned by FillFormsData fills one page, so the page count equals the
                // number of those lists.
                generate.ApplyDataToPage(item);
            }

            // Step 7: Save the stream to a temporary file, which we convert into an In-Memory MemoryStream for easy access
            string filepath = Path.GetTempFileName();
            // GetTempFileName creates the file as well as choosing its name.
            generate.Save(filepath);
            // Reading all bytes into memory lets the temporary file be deleted before returning,
            // so the returned stream does not depend on it.
            MemoryStream outStream = new MemoryStream(File.ReadAllBytes(filepath));
            outStream.Position = 0;
            File.Delete(filepath);
            return outStream;
        }

        /// <summary>
        /// Function that is called by the driver to initiate the direct printing of some form.
        /// </summary>
        /// <param name="forms">Objects that will fill the form</param>
        /// <param name="parameters">Parameters used during the printing process</param>
        public void Print(List<object> forms, PrintParameters parameters)
        {
            // Steps 1 to 6 match PrintToPDF; only the output differs, with pages saved to files
            // and sent to a printer.
            var castedForms = ExtractOperableItems(forms); // Step 1: Restrict supported forms
            if (castedForms.Count == 0)
            {
                throw new Exception("No printable forms found");
            }

            // Step 2: Extract all forms' information into a generic list containing field information
            List<List<FieldData>> data = new List<List<FieldData>>();
            foreach (var form in castedForms) // For each one of the forms
            {
                W_2 w_2 = form as W_2;
                data.Add(w_2.ToFieldData());
            }

            // Step: Apply necessary operations on the data such as repeating form fields
            var updatedData = this.FillFormsData(data, FORMS_PER_PAGE, parameters.FormKind == PrintParameters.FormKindEnum.Recipient);

            // Step 4: Get the form resource
            var assembly = Assembly.GetExecutingAssembly();
            var stream = assembly.GetManifestResourceStream(RESOURCE_NAME);

            // Step 5: Initialize the generator
            var generate = new Generate(stream, parameters.IsDraft, parameters.PrintType == PrintParameters.PrintTypeEnum.Envelope);

            // Step 6: Iterate over the data and apply it to its respective template.
            foreach (var item in updatedData)
            {
                generate.ApplyDataToPage(item);
            }

            // Step 7: Save the generated pages to files.
            var filepaths = generate.SaveToFiles();

            // Step 8: Send to printer
            Render render = new Render(filepaths, parameters.PrePrintedOffset, parameters.PrePrintedSizeOffset);
            render.PrintPdf();
        }

        /// <summary>
        /// Groups field lists into page lists. Names containing '#' get a suffix marking the slot
        /// on the page. With FORMS_PER_PAGE of 2, recipient mode gives each form its own page with
        /// two copies suffixed 1 and 2. Otherwise three forms give pages [form1 as 1, form2 as 2]
        /// and [form3 as 1].
        /// </summary>
        private List<List<FieldData>> FillFormsData(List<List<FieldData>> data, int numberOfFormsPerPage, bool sameRecipientPerPage)
        {
            List<List<FieldData>> retData = new List<List<FieldData>>();

            // When true, each form is repeated numberOfFormsPerPage times on a page of its own.
            // When false, consecutive forms share a page.
            if (sameRecipientPerPage)
            {
                // For each section of data:
                foreach (var pageData in data)
                {
                    // Create a new set of data containing the page data that will be replicated.
                    List<FieldData> dataReplicated = new List<FieldData>();

                    // Iterate between 1 to numberOfFormsPerPage and replicate data
                    for (int i = 1; i <= numberOfFormsPerPage; ++i)
                    {
                        // Iterate over pageData elements
                        foreach (var field in pageData)
                        {
                            FieldData newField = field.Clone();
                            // Only names containing '#' are suffixed, so "X#" becomes "X#1",
                            // "X#2". Other fields appear once per copy under the same name.
                            if (newField.Name.Contains("#"))
                            {
                                newField.Name = newField.Name + i;
                            }
                            dataReplicated.Add(newField);
                        }
                    }

                    // Add page data to the new set of data.
                    retData.Add(dataReplicated);
                }
            }
            else
            {
                // Check numberOfForms per page and format/bundle them accordingly.
                int counter = 1;
                List<FieldData> dataReplicated = new List<FieldData>();
                foreach (var pageData in data)
                {
                    foreach (var field in pageData)
                    {
                        FieldData newField = field.Clone();
                        if (newField.Name.Contains("#"))
                        {
                            newField.Name = newField.Name + counter;
                        }
                        dataReplicated.Add(newField);
                    }

                    // Closes a page once it holds numberOfFormsPerPage forms. Resetting counter to
                    // 0, followed by the increment below, starts the next page at suffix 1.
                    if (counter >= numberOfFormsPerPage)
                    {
                        retData.Add(dataReplicated);
                        counter = 0;
                        dataReplicated = new List<FieldData>();
                    }
                    ++counter;
                }
                // Keeps a final partial page, as with form 3 of 3 at two per page. When the count
                // divides evenly the list is empty, so no blank page is added.
                if (dataReplicated.Count > 0)
                {
                    retData.Add(dataReplicated);
                }
            }

            return retData;
        }
   }
}
