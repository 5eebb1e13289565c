using System;
using System.IO;
using System.Collections.Generic;
using System.Linq;
using System.Reflection;
using LanviLor.Forms2020;
using FireFormData.Forms2020;
using FireFormInterfaces;
using FireFormInterfaces.Forms2020;


namespace LanviLor.Forms2020
{
    /// <summary>
    /// To be able to access print instances in the code through reflection 
    /// all print classes must have the attributes below with proper parameters
    /// </summary>
    [FormType("1099-B")]
    [FormYear((short)2020)]
    [Print("5155_LBC-1099B-2020-Backer.pdf")]
    public class Print_5155_LBC_1099B_2020_Backer : IPrint
    {
        /// <summary>
        /// This string must match the resource file name 
        /// </summary>
        public const string RESOURCE_NAME = "bf60b4d9-58d9-4217-ac2c-799a9275fdba";
        /// <summary>
        /// Contains the number of forms displayed on one page
        /// </summary>
        public const int FORMS_PER_PAGE = 0;

        /// <summary>
        /// This implementation select the operable items from an object list 
        /// </summary>
        /// <param name="objects">the list of objects to be scanned for printable objects</param>
        /// <returns>List of operable objects mathing the form for print type</returns>
        public List<I_1099_B> ExtractOperableItems(List<object> objects)
        {
            Type testType = typeof(I_1099_B);
            // Matches on runtime type, so any class implementing I_1099_B is kept and all other
            // objects are dropped. A null entry throws when GetType is called on it.
            return objects.Where(q => testType.IsAssignableFrom(q.GetType())).Select(q => (I_1099_B)q).ToList();
        }

        public Stream PrintToPDF(List<Object> forms, PrintParameters parameters)
        {
            List<I_1099_B> operable_forms = this.ExtractOperableItems(forms);
            // No matching forms is reported as an error, not as an empty document.
            if (operable_forms.Count == 0)
            {
                throw new Exception("No printable forms found");
            }

            List<List<FieldData>> list = new List<List<FieldData>>();
            foreach (I_1099_B item in operable_forms)
            {
                _1099_B elem = (item as _1099_B);
                list.Add(elem.ToFieldData());
            }
            // Original copies take the same-recipient path. With FORMS_PER_PAGE at 0, that path
            // gives each form a page with no field data.
            List<List<FieldData>> mapSets = this.FillFormsData(list, Print_5155_LBC_1099B_2020_Backer.FORMS_PER_PAGE, parameters.FormKind == PrintParameters.FormKindEnum.Original ? true : false);
            Assembly assembly = Assembly.GetExecutingAssembly();
            // Returns null when no embedded resource has exactly this name, so RESOURCE_NAME must
            // match the embedded template's name.
            Stream s = assembly.GetManifestResourceStream(RESOURCE_NAME);
            Generate a = new Generate(s, parameters.IsDraft, parameters.PrintType == PrintParameters.PrintTypeEnum.Official ? true : false);
            foreach (List<FieldData> pageData in mapSets)
            {
                a.ApplyDataToPage(pageData);
            }
            // Generate saves to a path, so the PDF is read back into memory and the temp file
            // deleted before the stream is returned. The caller owns that stream.
            string tempFile = Path.GetTempFileName();
            a.Save(tempFile);
            MemoryStream bs = new MemoryStream(File.ReadAllBytes(tempFile));
            bs.Position = 0;
            File.Delete(tempFile);
            return bs;
        }
        public void Print(List<Object> forms, PrintParameters parameters)
        {
            List<I_1099_B> operable_forms = this.ExtractOperableItems(forms);
            if (operable_forms.Count == 0)
            {
                throw new Exception("No printable forms found");
            }

            List<List<FieldData>> list = new List<List<FieldData>>();
            foreach (I_1099_B item in operable_forms)
            {
                _1099_B elem = (item as _1099_B);
                list.Add(elem.ToFieldData());
            }
            List<List<FieldData>> mapSets = this.FillFormsData(list, Print_5155_LBC_1099B_2020_Backer.FORMS_PER_PAGE, parameters.FormKind == PrintParameters.FormKindEnum.Original ? true : false);
            Assembly assembly = Assembly.GetExecutingAssembly();
            Stream s = assembly.GetManifestResourceStream(RESOURCE_NAME);
            Generate g = new Generate(s, parameters.IsDraft, parameters.PrintType == PrintParameters.PrintTypeEnum.Official ? true : false);
            foreach (List<FieldData> pageData in mapSets)
            {
                g.ApplyDataToPage(pageData);
            }
            // The saved files go to Render so the pre-printed paper position and size offsets are
            // applied when printing.
            List<string> files = g.SaveToFiles();
            Render render = new Render(files, parameters.PrePrintedOffset, parameters.PrePrintedSizeOffset);
            render.PrintPdf();
        }
        /// <summary>
        /// Distributes the field groups of the forms over the printed pages.
        /// </summary>
        /// <param name="data">Inpsect print code for specific details - generically this list contains a set of groups of fields. </param>
        /// <param name="numberOfFormsPerPage">The number of "like" forms that go on one printed page -copies- </param>
        /// <param name="sameRecipientPerPage"> If we are copies (true) then each "form" X on a page must have the same data for all fields. </param>
        /// <returns></returns>
        private List<List<FieldData>> FillFormsData(List<List<FieldData>> data, int numberOfFormsPerPage, bool sameRecipientPerPage)
        {
            // One field list per printed page. A field name containing "#" gets its slot number
            // appended, so "Box1#" in slot 2 becomes "Box1#2".
            List<List<FieldData>> result = new List<List<FieldData>>();

            if (sameRecipientPerPage)
            {
                foreach (List<FieldData> fields in data)
                {
                    List<FieldData> newFieldList = new List<FieldData>();
                    // With FORMS_PER_PAGE at 0 this loop never runs. Each form still adds a page,
                    // but that page has no fields.
                    for (int num = 1; num <= numberOfFormsPerPage; num++)
                    {
                        foreach (FieldData field in fields)
                        {
                            // Each copy is a clone, so renaming never changes the caller's
                            // FieldData.
                            FieldData newField = field.Clone();
                            if (newField.Name.Contains("#"))
                            {
                                newField.Name = string.Format("{0}{1}", newField.Name, num);
                            }
                            newFieldList.Add(newField);
                        }
                    }
                    result.Add(newFieldList);
                }
            }
            else
            {
                // The slot the next form fills on the current page, starting at 1.
                int num = 1;
                List<FieldData> newFieldList = new List<FieldData>();
                foreach (List<FieldData> fields in data)
                {
                    foreach (FieldData field in fields)
                    {
                        FieldData newField = field.Clone();
                        if (newField.Name.Contains("#"))
                        {
                            newField.Name = string.Format("{0}{1}", newField.Name, num);
                        }
                        newFieldList.Add(newField);
                    }
                    // Resetting to 0 before the increment below starts the next page at slot 1.
                    // With FORMS_PER_PAGE at 0 this is true for every form, so each form gets its
                    // own page and its "#" fields always end in 1.
                    if (num >= numberOfFormsPerPage)
                    {
                        result.Add(newFieldList);
                        num = 0;
                        newFieldList = new List<FieldData>();
                    }
                    num++;
                }
                // Adds the trailing partial page only when it holds fields, so no empty page is
                // added.
                if (newFieldList.Count > 0)
                {
                    result.Add(newFieldList);
                }
            }
            return result;
        }
    } // end of public class Print_5155_LBC_1099B_2020_Backer : IPrint
} // end of namespace LanviLor.Forms2020
