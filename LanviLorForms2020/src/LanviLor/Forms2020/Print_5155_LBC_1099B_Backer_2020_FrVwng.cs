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
    [Print("5155_LBC-1099B-Backer-2020-FrVwng.pdf")]
    public class Print_5155_LBC_1099B_Backer_2020_FrVwng : IPrint
    {
        /// <summary>
        /// This string must match the resource file name 
        /// </summary>
        public const string RESOURCE_NAME = "0f948d3c-61ce-4dd0-8cba-def02d2d5a6a";
        /// <summary>
        /// Contains the number of forms displayed on one page
        /// </summary>
        public const int FORMS_PER_PAGE = 1;

        /// <summary>
        /// This implementation select the operable items from an object list 
        /// </summary>
        /// <param name="objects">the list of objects to be scanned for printable objects</param>
        /// <returns>List of operable objects mathing the form for print type</returns>
        public List<I_1099_B> ExtractOperableItems(List<object> objects)
        {
            Type testType = typeof(I_1099_B);
            // Selection is by runtime type, so every object implementing I_1099_B is kept and all
            // others are silently dropped. A null entry throws when GetType is called.
            return objects.Where(q => testType.IsAssignableFrom(q.GetType())).Select(q => (I_1099_B)q).ToList();
        }

        public Stream PrintToPDF(List<Object> forms, PrintParameters parameters)
        {
            List<I_1099_B> operable_forms = this.ExtractOperableItems(forms);
            // An empty selection raises an error instead of producing an empty PDF.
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
            // Original copies take the same-recipient path, filling every slot of a page with one
            // form. Other kinds pack different forms per page.
            List<List<FieldData>> mapSets = this.FillFormsData(list, Print_5155_LBC_1099B_Backer_2020_FrVwng.FORMS_PER_PAGE, parameters.FormKind == PrintParameters.FormKindEnum.Original ? true : false);
            Assembly assembly = Assembly.GetExecutingAssembly();
            // Null is returned when no embedded resource has exactly this name, so RESOURCE_NAME
            // must match the embedded template.
            Stream s = assembly.GetManifestResourceStream(RESOURCE_NAME);
            Generate a = new Generate(s, parameters.IsDraft, parameters.PrintType == PrintParameters.PrintTypeEnum.Official ? true : false);
            foreach (List<FieldData> pageData in mapSets)
            {
                a.ApplyDataToPage(pageData);
            }
            // Generate saves to a file, so the PDF is loaded into memory and the temp file removed
            // before returning. The caller owns the returned stream.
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
            List<List<FieldData>> mapSets = this.FillFormsData(list, Print_5155_LBC_1099B_Backer_2020_FrVwng.FORMS_PER_PAGE, parameters.FormKind == PrintParameters.FormKindEnum.Original ? true : false);
            Assembly assembly = Assembly.GetExecutingAssembly();
            Stream s = assembly.GetManifestResourceStream(RESOURCE_NAME);
            Generate g = new Generate(s, parameters.IsDraft, parameters.PrintType == PrintParameters.PrintTypeEnum.Official ? true : false);
            foreach (List<FieldData> pageData in mapSets)
            {
                g.ApplyDataToPage(pageData);
            }
            // Render prints from the saved files and applies the pre-printed position and size
            // offsets.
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
            // Holds one field list per printed page. Fields whose names contain "#" get their slot
            // number appended so each copy binds to its own template field. With FORMS_PER_PAGE at
            // 1, "Box1#" becomes "Box1#1".
            List<List<FieldData>> result = new List<List<FieldData>>();

            if (sameRecipientPerPage)
            {
                foreach (List<FieldData> fields in data)
                {
                    List<FieldData> newFieldList = new List<FieldData>();
                    // Every slot repeats the same form's data, so there is one page per form.
                    for (int num = 1; num <= numberOfFormsPerPage; num++)
                    {
                        foreach (FieldData field in fields)
                        {
                            // Cloning means the renaming never changes the caller's FieldData.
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
                // The slot the next form occupies on the current page, starting at 1.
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
                    // The page is full and is flushed. The reset to 0 plus the increment below
                    // restarts at slot 1. With 3 per page and 7 forms this gives pages of 3, 3 and
                    // 1 forms.
                    if (num >= numberOfFormsPerPage)
                    {
                        result.Add(newFieldList);
                        num = 0;
                        newFieldList = new List<FieldData>();
                    }
                    num++;
                }
                // Adds the trailing partial page. It is skipped after an even split, so no empty
                // page is emitted.
                if (newFieldList.Count > 0)
                {
                    result.Add(newFieldList);
                }
            }
            return result;
        }
    } // end of public class Print_5155_LBC_1099B_Backer_2020_FrVwng : IPrint
} // end of namespace LanviLor.Forms2020
