/*
 * Fills an embedded 1098-T PDF template with form data, one form per page, and either returns the
 * document as a stream or sends it to print. PrintToPDF and Print share one path.
 * ExtractOperableItems filters the input, ToFieldData turns each match into field values,
 * FillFormsData groups them into pages, and Generate writes each page into the template loaded
 * from the manifest resource. PrintToPDF then copies the saved document through a temporary file
 * into a MemoryStream, while Print saves files and passes them to Render. Only constants are kept,
 * so calls share no state.
 */
namespace LanviLor.Forms2020
{
    #region Using Directives
    
    using System;
    using System.Collections.Generic;
    using System.IO;
    using System.Linq;
    using System.Reflection;
    using FireFormInterfaces;
    
    #endregion

    [global::FireFormInterfaces.FormType("1098-T")]
    [global::FireFormInterfaces.FormYear(2020)]
    [global::FireFormInterfaces.Print("5181_L18TB-1098T-2020-Backer-FrVwng.pdf")]
    public class Print_5181_L18TB_1098T_2020_Backer_FrVwng : global::FireFormInterfaces.IPrint
    {
         /// <summary>
        /// The resource name for this file.
        /// </summary>
        public const string RESOURCE_NAME = "451e7d09-38e3-42ec-b865-1988fe15fd5d";
        
        /// <summary>
        /// Number of forms sent to the template to be filled in.
        /// </summary>
        public const int FORMS_PER_PAGE = 1;
        
        /// <summary>
        /// Keeps, in input order, only objects whose runtime type implements I_1098_T, dropping the
        /// rest silently. No matches gives an empty list, and a null element makes q.GetType()
        /// throw.
        /// </summary>
        public List<global::FireFormInterfaces.Forms2020.I_1098_T> ExtractOperableItems(List<object> objects)
        {
            Type toCompareType = typeof(global::FireFormInterfaces.Forms2020.I_1098_T);
            
            List<global::FireFormInterfaces.Forms2020.I_1098_T> operableForms =
                (from q in objects
                 where toCompareType.IsAssignableFrom(q.GetType())
                 select (global::FireFormInterfaces.Forms2020.I_1098_T)q).ToList();

            return operableForms;
        }
        
        /// <summary>
        /// Returns the filled PDF as a MemoryStream at position 0, which the caller owns and should
        /// dispose. Throws when no I_1098_T object is present.
        /// </summary>
        public Stream PrintToPDF(List<object> forms, PrintParameters parameters)
        {
            // Convert the forms into the types that are expected by this print class.
            List<global::FireFormInterfaces.Forms2020.I_1098_T> operableForms = ExtractOperableItems(forms);
            
            // Verify that we have forms left over to process.
            if (operableForms.Count == 0)
            {
                throw new Exception("No printable forms found");
            }
            
            List<List<FieldData>> fieldsToApply = new List<List<FieldData>>();
            
            foreach (var form in operableForms)
            {
                // Precondition: each operable item must be the concrete _1098_T class. Another
                // I_1098_T implementation makes the as-cast yield null, and the ToFieldData call
                // then throws NullReferenceException.
                global::FireFormData.Forms2020._1098_T castedForm = form as global::FireFormData.Forms2020._1098_T;
                fieldsToApply.Add(castedForm.ToFieldData());
            }
            
            // Rearrange the data so that it can be set into the print in the correct order.
            List<List<FieldData>> rearrangedData =
                FillFormsData(fieldsToApply, Print_5181_L18TB_1098T_2020_Backer_FrVwng.FORMS_PER_PAGE, parameters.FormKind ==
                              PrintParameters.FormKindEnum.Recipient);
            
            Assembly assembly = Assembly.GetExecutingAssembly();
            
            // GetManifestResourceStream returns null if the executing assembly embeds nothing
            // under exactly this name, so RESOURCE_NAME must match the template resource.
            Stream resource = assembly.GetManifestResourceStream(RESOURCE_NAME);
            
            // The last argument is true only when PrintType holds the enum's default value;
            // IsDraft passes through unchanged.
            Generate pdf = new Generate(resource, parameters.IsDraft,  
                parameters.PrintType == default(PrintParameters.PrintTypeEnum));
            
            // Pages are applied in list order, so the document's pages follow the input's form
            // order.
            foreach (var page in rearrangedData)
            {
                pdf.ApplyDataToPage(page);
            }
            
            string tempPath = Path.GetTempFileName();
            
            pdf.Save(tempPath);
            // Reading the whole file before deleting it keeps the returned stream independent of
            // the temporary file.
            var memoryStream = new MemoryStream(File.ReadAllBytes(tempPath));
            memoryStream.Position = 0;
            File.Delete(tempPath);
            return memoryStream;
        }
        
        /// <summary>
        /// Same steps as PrintToPDF until the document is filled. It then saves it with SaveToFiles
        /// and prints those files through Render using the pre-printed offsets from the parameters;
        /// nothing is returned.
        /// </summary>
        public void Print(List<object> forms, PrintParameters parameters)
        {
            // Convert the forms into the types that are expected by this print class.
            List<global::FireFormInterfaces.Forms2020.I_1098_T> operableForms = ExtractOperableItems(forms);
            
            // Verify that we have forms left over to process.
            if (operableForms.Count == 0)
            {
                throw new Exception("No printable forms found");
            }
            
            List<List<FieldData>> fieldsToApply = new List<List<FieldData>>();
            
            foreach (var form in operableForms)
            {
                global::FireFormData.Forms2020._1098_T castedForm = form as global::FireFormData.Forms2020._1098_T;
                fieldsToApply.Add(castedForm.ToFieldData());
            }
            
            // Rearrange the data so that it can be set into the print in the correct order.
            List<List<FieldData>> rearrangedData =
                FillFormsData(fieldsToApply, Print_5181_L18TB_1098T_2020_Backer_FrVwng.FORMS_PER_PAGE, parameters.FormKind ==
                              PrintParameters.FormKindEnum.Recipient);
            
            Assembly assembly = Assembly.GetExecutingAssembly();
            
            Stream resource = assembly.GetManifestResourceStream(RESOURCE_NAME);
            
            Generate pdf = new Generate(resource, parameters.IsDraft,  
                parameters.PrintType == default(PrintParameters.PrintTypeEnum));
            
            foreach (var page in rearrangedData)
            {
                pdf.ApplyDataToPage(page);
            }
            
            var filesCreated = pdf.SaveToFiles();
            Render render = new Render(filesCreated, parameters.PrePrintedOffset, parameters.PrePrintedSizeOffset);
            render.PrintPdf();
        }
        
        /// <summary>
        /// Turns one field list per form into one field list per page. Each field whose name
        /// contains '#' gets the copy or slot number appended, so forms on a page fill their own
        /// template fields; other fields are added unchanged. Empty input yields an empty result.
        /// </summary>
        private List<List<FieldData>> FillFormsData(List<List<FieldData>> data, int numberOfFormsPerPage,
            bool sameRecipientPerPage)
        {
            List<List<FieldData>> result = new List<List<FieldData>>();
            
            if (sameRecipientPerPage)
            {
                foreach (var recipientFields in data)
                {
                    List<FieldData> oneRecipientPage = new List<FieldData>();
                    
                    // Recipient mode gives each form its own page with numberOfFormsPerPage copies
                    // of its data. With the 1 this class passes, there is a single copy, so a
                    // field named X# becomes X#1 and one form in gives one page out.
                    for (int targetFormNumber = 1; targetFormNumber <= numberOfFormsPerPage; targetFormNumber++)
                    {
                        foreach (var item in recipientFields)
                        {
                            FieldData clone = item.Clone();
                            
                            if (clone.Name.Contains("#"))
                            {
                                clone.Name += targetFormNumber;
                            }
                            
                            oneRecipientPage.Add(clone);
                        }
                    }
                    
                    result.Add(oneRecipientPage);
                }
            }
            else
            {
                // Other modes pack consecutive forms onto shared pages, with formCounter as the
                // form's 1-based slot and its '#' suffix.
                int formCounter = 1;
                List<FieldData> pageOfFormsFieldData = new List<FieldData>();
                
                foreach (var recipientFields in data)
                {
                    foreach (var fieldData in recipientFields)
                    {
                        // Need to add the unique form number end to the field name
                        FieldData clone = fieldData.Clone();
                        
                        if (clone.Name.Contains("#"))
                        {
                            clone.Name += formCounter;
                        }
                        
                        pageOfFormsFieldData.Add(clone);
                    }
                    
                    // With 1 per page, 1 >= 1 holds for every form, so each form is flushed to a
                    // page of its own with '#' fields ending in 1. The reset to 0 followed by the
                    // increment brings the counter back to 1. Both branches therefore produce the
                    // same pages here, and the remainder check below adds nothing.
                    if (formCounter >= numberOfFormsPerPage)
                    {
                        result.Add(pageOfFormsFieldData);
                        formCounter = 0;
                        pageOfFormsFieldData = new List<FieldData>();
                    }
                    
                    formCounter++;
                }
                
                // Add any remaining forms that did not complete the page to the result.
                if (pageOfFormsFieldData.Count > 0)
                {
                    result.Add(pageOfFormsFieldData);
                }
            }
            
            return result;
        }

    }
}
