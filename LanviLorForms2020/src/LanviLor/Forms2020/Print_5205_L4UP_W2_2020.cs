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
    /// Class responsible for 5205 L4UP W2 Printing
    /// </summary>
    [FormType("W-2"), FormYear(2020), PrintAttribute("5205_L4UP-W2-2020.pdf")]
    public class Print_5205_L4UP_W2_2020 : IPrint
    {
        /// <summary>
        /// Resource Name
        /// </summary>
        public const string RESOURCE_NAME = "05b459a0-00e6-42f5-becf-f74766709530";
        /// <summary>
        /// Forms Per Page Configuration
        /// </summary>
        public const int FORMS_PER_PAGE = 0;

        /// <summary>
        /// Extracts Operable Items of the List of Object Interfaces into a List of our Object Data Implementations
        /// </summary>
        /// <param name="objects">List of form objects</param>
        /// <returns>List of Forms</returns>
        public List<IW_2> ExtractOperableItems(List<object> objects)
        {
            // The filter checks the runtime type, so any class implementing IW_2 passes.
            var filterType = typeof(IW_2);
            // A null entry makes GetType throw NullReferenceException. Entries of other types are
            // dropped silently, and the rest stay in input order.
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
            // The exception comes before any template loading, so a list with no IW_2 items is
            // rejected instead of printing nothing.
            if (castedForms.Count == 0)
            {
                throw new Exception("No printable forms found");
            }

            // Step 2: Extract all forms' information into a generic list containing field information
            List<List<FieldData>> data = new List<List<FieldData>>();
            foreach (var form in castedForms) // For each one of the forms
            {
                // For an IW_2 that is not a W_2 the cast yields null, and the ToFieldData call on
                // the next line throws NullReferenceException.
                W_2 w_2 = form as W_2;
                data.Add(w_2.ToFieldData());
            }

            // Step: Apply necessary operations on the data such as repeating form fields
            var updatedData = this.FillFormsData(data, FORMS_PER_PAGE, parameters.FormKind == PrintParameters.FormKindEnum.Recipient);

            // Step 4: Get the form resource
            var assembly = Assembly.GetExecutingAssembly();
            // The stream is null if the assembly embeds no resource under exactly this name.
            var stream = assembly.GetManifestResourceStream(RESOURCE_NAME);

            // Step 5: Initialize the generator
            var generate = new Generate(stream, parameters.IsDraft, parameters.PrintType == PrintParameters.PrintTypeEnum.Envelope);

            // Step 6: Iterate over the data and apply it to its respective template.
            foreach (var item in updatedData)
            {
                // Pages are filled in the order of updatedData, one page per field list.
                generate.ApplyDataToPage(item);
            }

            // Step 7: Save the stream to a temporary file, which we convert into an In-Memory MemoryStream for easy access
            string filepath = Path.GetTempFileName();
            generate.Save(filepath);
            // The full file is copied into memory so the temporary file can be removed before the
            // stream is returned.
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
            // Steps 1 to 6 repeat PrintToPDF; the generated pages are then saved to files and
            // printed instead of returned.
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
        /// This class sets FORMS_PER_PAGE to 0. Recipient mode then runs its for loop zero times,
        /// giving each form an empty field list that still counts as a page. Non-recipient mode
        /// closes a page after every form, so each form sits alone with '#' fields suffixed 1.
        /// </summary>
        private List<List<FieldData>> FillFormsData(List<List<FieldData>> data, int numberOfFormsPerPage, bool sameRecipientPerPage)
        {
            List<List<FieldData>> retData = new List<List<FieldData>>();

            // The Recipient form kind takes this branch, one page per form. Every other form kind
            // shares pages between forms.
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
                            // Only field names containing '#' receive the copy or slot number, as
                            // in "X#1". Other names are copied unchanged.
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

                    // 1 >= 0 is always true at the limit of 0, so every form ends its page here.
                    // The reset to 0 and the following increment leave counter at 1.
                    if (counter >= numberOfFormsPerPage)
                    {
                        retData.Add(dataReplicated);
                        counter = 0;
                        dataReplicated = new List<FieldData>();
                    }
                    ++counter;
                }
                // Adds a trailing partial page. An empty list, left when the last form closed a
                // page, is not added, so no blank page is produced.
                if (dataReplicated.Count > 0)
                {
                    retData.Add(dataReplicated);
                }
            }

            return retData;
        }
   }
}
