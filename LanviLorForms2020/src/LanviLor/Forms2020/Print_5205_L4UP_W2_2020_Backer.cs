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
    /// Class responsible for 5205 L4UP W2 Backer Printing
    /// </summary>
    [FormType("W-2"), FormYear(2020), PrintAttribute("5205_L4UP-W2-2020_Backer.pdf")]
    public class Print_5205_L4UP_W2_2020_Backer : IPrint
    {
        /// <summary>
        /// Resource Name
        /// </summary>
        public const string RESOURCE_NAME = "7e50cdab-0659-49a3-9d0b-46e436aab7c2";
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
            // Any object whose runtime type implements IW_2 is kept.
            var filterType = typeof(IW_2);
            // A null item throws NullReferenceException at GetType. Items not implementing IW_2
            // are discarded silently, and the others keep their order.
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
            // This rejects input without IW_2 items before a template stream or temporary file is
            // opened.
            if (castedForms.Count == 0)
            {
                throw new Exception("No printable forms found");
            }

            // Step 2: Extract all forms' information into a generic list containing field information
            List<List<FieldData>> data = new List<List<FieldData>>();
            foreach (var form in castedForms) // For each one of the forms
            {
                // Only a W_2 survives the 'as' cast. Another IW_2 type becomes null, and the
                // following ToFieldData call throws NullReferenceException.
                W_2 w_2 = form as W_2;
                data.Add(w_2.ToFieldData());
            }

            // Step: Apply necessary operations on the data such as repeating form fields
            var updatedData = this.FillFormsData(data, FORMS_PER_PAGE, parameters.FormKind == PrintParameters.FormKindEnum.Recipient);

            // Step 4: Get the form resource
            var assembly = Assembly.GetExecutingAssembly();
            // A missing resource under this exact manifest name makes the stream null.
            var stream = assembly.GetManifestResourceStream(RESOURCE_NAME);

            // Step 5: Initialize the generator
            var generate = new Generate(stream, parameters.IsDraft, parameters.PrintType == PrintParameters.PrintTypeEnum.Envelope);

            // Step 6: Iterate over the data and apply it to its respective template.
            foreach (var item in updatedData)
            {
                // Each field list from FillFormsData fills one page, in order.
                generate.ApplyDataToPage(item);
            }

            // Step 7: Save the stream to a temporary file, which we convert into an In-Memory MemoryStream for easy access
            string filepath = Path.GetTempFileName();
            generate.Save(filepath);
            // Copying the bytes into a MemoryStream allows the temporary file to be deleted while
            // the caller still holds the data.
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
            // Same preparation as PrintToPDF through step 6; the result is saved to files and
            // printed rather than returned.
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
        /// With FORMS_PER_PAGE of 0, the recipient branch skips its for loop, so each form
        /// contributes an empty field list but still one page. The other branch reaches the limit
        /// on the first form, so each form gets its own page and suffix 1.
        /// </summary>
        private List<List<FieldData>> FillFormsData(List<List<FieldData>> data, int numberOfFormsPerPage, bool sameRecipientPerPage)
        {
            List<List<FieldData>> retData = new List<List<FieldData>>();

            // Set for the Recipient form kind; that path gives every form a page of its own. The
            // else path groups forms by the limit.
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
                            // The number is appended only where the name contains '#', for example
                            // "X#" becomes "X#1". The rename applies to the clone, never to the
                            // original field in pageData.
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

                    // At a limit of 0 this holds after every form. Counter drops to 0 and the
                    // increment below brings it back to 1.
                    if (counter >= numberOfFormsPerPage)
                    {
                        retData.Add(dataReplicated);
                        counter = 0;
                        dataReplicated = new List<FieldData>();
                    }
                    ++counter;
                }
                // Only a non-empty remainder becomes a page, so a page closed by the last form is
                // not followed by a blank one.
                if (dataReplicated.Count > 0)
                {
                    retData.Add(dataReplicated);
                }
            }

            return retData;
        }
   }
}
