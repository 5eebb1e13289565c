/*
 * Produces 1099-B output from an embedded PDF template, returned either as a MemoryStream or
 * printed through Render. Both public methods take input objects of type I_1099_B and convert each
 * to a list of fields. FillFormsData packs those lists into page lists, and each page list is
 * applied to a Generate object loaded from the resource. FORMS_PER_PAGE is 1, so in either layout
 * each form fills exactly one page and its '#' fields are numbered 1.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Reflection;

namespace LanviLor.Forms2020
{
    [FireFormInterfaces.FormType("1099-B"), FireFormInterfaces.FormYear((short) 2020), FireFormInterfaces.Print("5154_LBB-1099B-2020-FrVwng.pdf")]
    public class Print_5154_LBB_1099B_2020_FrVwng : IPrint
    {
        /// <summary>
        /// Name of the embedded template resource; GetManifestResourceStream gives null if nothing
        /// by this name is embedded.
        /// </summary>
        public const string RESOURCE_NAME = "48ace429-c53f-49b3-a85e-f0e09d4af440";
        public const int FORMS_PER_PAGE = 1;

        public List<FireFormInterfaces.Forms2020.I_1099_B> ExtractOperableItems(List<object> objects)
        {
            Type t = typeof(FireFormInterfaces.Forms2020.I_1099_B);
            // Filters by runtime type with IsAssignableFrom and keeps the input order; a null
            // element throws at GetType().
            var result = objects.Where(q => t.IsAssignableFrom(q.GetType())).Select(q => (FireFormInterfaces.Forms2020.I_1099_B)q).ToList();
            return result;
        }

        public Stream PrintToPDF(List<object> forms, PrintParameters parameters)
        {
            var operableItems = ExtractOperableItems(forms);

            // An empty result stops both output methods with an Exception before any template
            // work.
            if (operableItems.Count == 0)
                throw new Exception("No printable forms found");

            var formsData = new List<List<FieldData>>();

            foreach (var f in operableItems)
            {
                // The as-cast assumes every item is a _1099_B; any other I_1099_B implementation
                // becomes null, and ToFieldData then throws.
                FireFormData.Forms2020._1099_B fwrapper = f as FireFormData.Forms2020._1099_B;
                formsData.Add(fwrapper.ToFieldData());
            }

            // The per-recipient layout is used only when FormKind is SmartVersion.
            List<List<FieldData>> allData = FillFormsData(formsData, FORMS_PER_PAGE, parameters.FormKind == PrintParameters.FormKindEnum.SmartVersion);

            var source = Assembly.GetExecutingAssembly().GetManifestResourceStream(RESOURCE_NAME);
            Generate g = new Generate(source, parameters.IsDraft, parameters.PrintType == PrintParameters.PrintTypeEnum.Printer);

            foreach (var d in allData)
            {
                g.ApplyDataToPage(d);
            }

            // The document is saved to a temp path, read back into memory and deleted, so the
            // returned stream does not depend on the file.
            string tempFilePath = Path.GetTempFileName();

            g.Save(tempFilePath);
            MemoryStream file = new MemoryStream(File.ReadAllBytes(tempFilePath));
            file.Position = 0;
            File.Delete(tempFilePath);

            return file;
        }

        public void Print(List<object> forms, PrintParameters parameters)
        {
            var operableItems = ExtractOperableItems(forms);

            if (operableItems.Count == 0)
                throw new Exception("No printable forms found");

            var formsData = new List<List<FieldData>>();

            foreach (var f in operableItems)
            {
                FireFormData.Forms2020._1099_B fwrapper = f as FireFormData.Forms2020._1099_B;
                formsData.Add(fwrapper.ToFieldData());
            }

            List<List<FieldData>> allData = FillFormsData(formsData, FORMS_PER_PAGE, parameters.FormKind == PrintParameters.FormKindEnum.SmartVersion);

            var source = Assembly.GetExecutingAssembly().GetManifestResourceStream(RESOURCE_NAME);
            Generate g = new Generate(source, parameters.IsDraft, parameters.PrintType == PrintParameters.PrintTypeEnum.Printer);

            foreach (var d in allData)
            {
                g.ApplyDataToPage(d);
            }

            List<string> files = g.SaveToFiles();
            // Only this printer path passes PrePrintedOffset and PrePrintedSizeOffset, together
            // with the files that SaveToFiles wrote.
            Render r = new Render(files, parameters.PrePrintedOffset, parameters.PrePrintedSizeOffset);
            r.PrintPdf();
        }

        /// <summary>
        /// Groups per-form field lists into page lists and numbers every field whose name contains
        /// '#'. Renames are applied to Clone() results, so the entries in data keep their names.
        /// </summary>
        private List<List<FieldData>> FillFormsData(List<List<FieldData>> data, int numberOfFormsPerPage, bool sameRecipientPerPage)
        {
            var results = new List<List<FieldData>>();

            if (sameRecipientPerPage)
            {
                foreach (var d in data)
                {
                    var sameData = new List<FieldData>();
                    // One copy per slot; with 1 slot each form gives a page holding a single copy
                    // of its fields, numbered 1.
                    for (int i = 1; i <= numberOfFormsPerPage; i++)
                    {
                        foreach (var field in d)
                        {
                            FieldData f = field.Clone();
                            // The slot number is appended, e.g. "Qty#" becomes "Qty#1"; other
                            // names are copied unchanged.
                            if (f.Name.Contains("#"))
                                f.Name = f.Name + i;
                            sameData.Add(f);
                        }
                    }
                    results.Add(sameData);
                }
            }
            else
            {
                int index = 1;
                var pageData = new List<FieldData>();
                foreach (var d in data)
                {
                    foreach (var field in d)
                    {
                        FieldData f = field.Clone();
                        if (f.Name.Contains("#"))
                            f.Name = f.Name + index;
                        pageData.Add(f);
                    }

                    // With 1 per page this is true for every form. The page is closed, and index
                    // goes 0 then 1, so every form gets its own page and slot 1.
                    if (index >= numberOfFormsPerPage)
                    {
                        results.Add(pageData);
                        index = 0;
                        pageData = new List<FieldData>();
                    }

                    index++;
                }
                // Because each page is closed in the loop when the count is 1, this list is always
                // empty here.
                if (pageData.Count > 0)
                    results.Add(pageData);
            }

            return results;
        }
    }

}
