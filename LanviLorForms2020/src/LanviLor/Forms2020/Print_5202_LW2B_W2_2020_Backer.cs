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
    /// Class responsible for printing the backer page for the W-2 PDF for the 2020 tax year.
    /// </summary>
    [FormType("W-2"), FormYear(2020), PrintAttribute("5202_LW2B_W2_2020_Backer.pdf")]
    public class Print_5202_LW2B_W2_2020_Backer : IPrint
    {
        /// <summary>
        /// Resource Name
        /// </summary>
        public const string RESOURCE_NAME = "743ae765-c74a-4748-8014-dc0cbe8c7afd";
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
            // The filter tests the runtime type, so every IW_2 implementation is accepted, not
            // just W_2.
            var filterType = typeof(IW_2);
            // GetType throws NullReferenceException on a null element. Non-IW_2 elements are
            // skipped without notice, and the order of the rest is kept.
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
            // Throwing here, before any template or temporary file is touched, means an input
            // holding no IW_2 items never produces output.
            if (castedForms.Count == 0)
            {
                throw new Exception("No printable forms found");
            }

            // Step 2: Extract all forms' information into a generic list containing field information
            List<List<FieldData>> data = new List<List<FieldData>>();
            foreach (var form in castedForms) // For each one of the forms
            {
                // For an IW_2 that is not a W_2 the cast gives null, and ToFieldData on the next
                // line throws NullReferenceException.
                W_2 w_2 = form as W_2;
                data.Add(w_2.ToFieldData());
            }

            // Step: Apply necessary operations on the data such as repeating form fields
            var updatedData = this.FillFormsData(data, FORMS_PER_PAGE, parameters.FormKind == PrintParameters.FormKindEnum.Recipient);

            // Step 4: Get the form resource
            var assembly = Assembly.GetExecutingAssembly();
            // GetManifestResourceStream gives null if the assembly embeds no resource by this
            // exact name.
            var stream = assembly.GetManifestResourceStream(RESOURCE_NAME);

            // Step 5: Initialize the generator
            var generate = new Generate(stream, parameters.IsDraft, parameters.PrintType == PrintParameters.PrintTypeEnum.Envelope);

            // Step 6: Iterate over the data and apply it to its respective template.
            foreach (var item in updatedData)
            {
                // One page is filled per list from FillFormsData, in list order.
                generate.ApplyDataToPage(item);
            }

            // Step 7: Save the stream to a temporary file, which we convert into an In-Memory MemoryStream for easy access
            string filepath = Path.GetTempFileName();
            generate.Save(filepath);
            MemoryStream outStream = new MemoryStream(File.ReadAllBytes(filepath));
            // Setting Position to 0 means the caller reads the PDF from its first byte.
            outStream.Position = 0;
            // Deleting is possible because the whole file was already copied into the
            // MemoryStream.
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
            // This method shares steps 1 to 6 with PrintToPDF; only the destination changes.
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
        /// FORMS_PER_PAGE is 0 here. In recipient mode the for loop never runs, so each form yields
        /// an empty field list but still adds one page. Otherwise 1 &gt;= 0 holds at once, so each
        /// form gets a page of its own with '#' fields suffixed 1.
        /// </summary>
        private List<List<FieldData>> FillFormsData(List<List<FieldData>> data, int numberOfFormsPerPage, bool sameRecipientPerPage)
        {
            List<List<FieldData>> retData = new List<List<FieldData>>();

            // True only for the Recipient form kind. That branch repeats one form per page, while
            // the other branch packs forms together.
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
                            // A suffix is appended only to names containing '#', as in "X#"
                            // becoming "X#1". The rename is applied to the value returned by
                            // Clone, not to the field in pageData.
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

                    // With a limit of 0 this is true after every form. Setting counter to 0 and
                    // the increment below return it to 1 for the next form.
                    if (counter >= numberOfFormsPerPage)
                    {
                        retData.Add(dataReplicated);
                        counter = 0;
                        dataReplicated = new List<FieldData>();
                    }
                    ++counter;
                }
                // Adds the last partly filled page. If the final form already closed a page, the
                // list is empty and nothing is added.
                if (dataReplicated.Count > 0)
                {
                    retData.Add(dataReplicated);
                }
            }

            return retData;
        }
    }
}
