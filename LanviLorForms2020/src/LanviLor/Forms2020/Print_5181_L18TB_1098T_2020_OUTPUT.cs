 using System;
using System.Collections.Generic;
using System.Linq;
using System.Reflection;
using FireFormData.Forms2020;
using System.IO;
using FireForm_Code;
using PDFFill;

using FireFormInterfaces;
using FireFormInterfaces.Forms2020;

namespace LanviLor.Forms2020
{
    /// <summary>
    /// Fills the embedded 1098-T template with three forms per page. It either returns the filled
    /// PDF as a stream or sends it to the printer.
    /// </summary>
    [FormType("1098-T")]
    [FormYear((short)2020)]
    [Print("5181_L18TB-1098T-2020-OUTPUT.pdf")]
    public class Print_5181_L18TB_1098T_2020_OUTPUT : IPrint
    {
        public const string RESOURCE_NAME = "41b780a6-d6e1-4a1b-a31c-598a626381c7";
        /// <summary>
        /// The slot numbers 1 to this value are appended to field names containing "#". This value
        /// sets both how many recipients share a page and the highest suffix used.
        /// </summary>
        public const int FORMS_PER_PAGE = 3;

        /// <summary>
        /// Extract the printable forms from the given list of objects.
        /// </summary>
        /// <param name="objects">The list of obejcts containing printable forms.</param>
        /// <returns>A list containing the concrete form objects.</returns>
        public List<I_1098_T> ExtractOperableItems(List<object> objects)
        {
            Type interfaceType = typeof(I_1098_T);
            // Matching is by runtime type, so a null entry throws here instead of being skipped.
            // Objects of other types are dropped silently.
            List<I_1098_T> objs = objects.Where(q => interfaceType.IsAssignableFrom(q.GetType())).Select(q => (I_1098_T)q).ToList();
            return objs;
        }

        /// <summary>
        /// Print the given forms to the specified output.
        /// </summary>
        /// <param name="forms">List of forms to print.</param>
        /// <param name="parameters">Additional printing parameters.</param>
        public Stream PrintToPDF(List<object> forms, PrintParameters parameters)
        {
            List<I_1098_T> objs = ExtractOperableItems(forms);
            // An empty selection throws instead of producing a blank document.
            if (objs.Count == 0)
            {
                throw new Exception("No printable forms found");
            }


            List<List<FieldData>> flattenData = new List<List<FieldData>>();

            foreach (I_1098_T obj in objs)
            {
                // Only the concrete _1098_T type is handled. Any other I_1098_T implementation
                // gives null here, and ToFieldData then throws.
                _1098_T item = obj as _1098_T;
                flattenData.Add(item.ToFieldData());
            }


            //Print numberOfForms per page
            var filledData = FillFormsData(flattenData, Print_5181_L18TB_1098T_2020_OUTPUT.FORMS_PER_PAGE, parameters.FormKind == PrintParameters.FormKindEnum.Printer);

            Assembly assembly = Assembly.GetExecutingAssembly();
            // The name must match the embedded resource exactly. GetManifestResourceStream returns
            // null when it does not.
            Stream resourceStream = assembly.GetManifestResourceStream(RESOURCE_NAME);

            var pdf = new Generate(resourceStream, parameters.IsDraft, parameters.PrintType == PrintParameters.PrintTypeEnum.Copy);
            foreach (var page in filledData)
            {
                pdf.ApplyDataToPage(page);
            }
            // The PDF is saved to a temp file and read fully into memory, so the file can be
            // deleted before the stream is returned.
            var tempPath = System.IO.Path.GetTempFileName();
            pdf.Save(tempPath);
            var s = new MemoryStream(File.ReadAllBytes(tempPath));
            s.Position = 0;
            File.Delete(tempPath);

            return s;
        
        }

        /// <summary>
        /// Print the given forms to the specified output.
        /// </summary>
        /// <param name="forms">List of forms to print.</param>
        /// <param name="parameters">Additional printing parameters.</param>
        public void Print(List<object> forms, PrintParameters parameters)
        {
            List<I_1098_T> objs = ExtractOperableItems(forms);
            if (objs.Count == 0)
            {
                throw new Exception("No printable forms found");
            }


            List<List<FieldData>> flattenData = new List<List<FieldData>>();

            foreach (I_1098_T obj in objs)
            {
                _1098_T item = obj as _1098_T;
                flattenData.Add(item.ToFieldData());
            }


            //Print numberOfForms per page
            var filledData = FillFormsData(flattenData, Print_5181_L18TB_1098T_2020_OUTPUT.FORMS_PER_PAGE, parameters.FormKind == PrintParameters.FormKindEnum.Printer);

            Assembly assembly = Assembly.GetExecutingAssembly();
            Stream resourceStream = assembly.GetManifestResourceStream(RESOURCE_NAME);

            var pdf = new Generate(resourceStream, parameters.IsDraft, parameters.PrintType == PrintParameters.PrintTypeEnum.Copy);
            foreach (var page in filledData)
            {
                pdf.ApplyDataToPage(page);
            }
            // This path prints from saved files rather than a stream. The pre-printed offsets
            // adjust the output for the printer.
            var files = pdf.SaveToFiles();
            var r = new Render(files, parameters.PrePrintedOffset, parameters.PrePrintedSizeOffset);
            r.PrintPdf();

        }

        /// <summary>
        /// Fills a template data structure with the flattened data structure to generate the pages with.
        /// </summary>
        /// <param name="data">Data to fill the model with.</param>
        /// <param name="numberOfFormsPerPage">The number of forms to fit per page.</param>
        /// <returns>A list of pages with a list of data for that page.</returns>
        private List<List<FieldData>> FillFormsData(List<List<FieldData>> data, int numberOfFormsPerPage, bool sameRecipientPerPage)
        {
            List<List<FieldData>> pagesData = new List<List<FieldData>>();

            //Fills the same data on each page.
            if (sameRecipientPerPage)
            {
                // In printer mode each recipient gets its own page with the same data in every
                // slot. For example, 2 recipients give 2 pages, each with slots 1 to 3 filled.
                foreach (List<FieldData> formFlat in data)
                {
                    List<FieldData> pageFormData = new List<FieldData>();
                    for (int i = 1; i <= numberOfFormsPerPage; i++)
                    {
                        foreach (FieldData f in formFlat)
                        {
                            // The rename happens on the clone because f is reused for every slot.
                            // Renaming f itself would stack suffixes, e.g. "Name#" would become
                            // "Name#12".
                            FieldData tempData = f.Clone();

                            // Only "#" fields are slot specific, so "Name#" becomes "Name#2" in
                            // slot 2. Other fields are added unchanged once per slot, so with
                            // three slots they appear three times in the page list.
                            if (tempData.Name.Contains("#"))
                            {
                                tempData.Name = tempData.Name + i;
                            }

                            pageFormData.Add(tempData);
                        }
                    }
                    pagesData.Add(pageFormData);
                }
            }
            //Fills data out in order
            else
            {
                // This holds the slot number for the next recipient, running from 1 to
                // numberOfFormsPerPage.
                int numToFillPerPage = 1;
                List<FieldData> pageFormData = new List<FieldData>();
                foreach (List<FieldData> formFlat in data)
                {
                    foreach (FieldData f in formFlat)
                    {
                        FieldData tempData = f.Clone();

                        if (tempData.Name.Contains("#"))
                        {
                            tempData.Name = tempData.Name + numToFillPerPage;
                        }

                        pageFormData.Add(tempData);
                    }

                    // The page closes after its last slot. Resetting to 0 before the increment
                    // below starts the next page at slot 1. For example, 7 recipients give pages
                    // of 3, 3 and 1, and the last page fills slot 1 only.
                    if (numToFillPerPage >= numberOfFormsPerPage)
                    {
                        pagesData.Add(pageFormData);
                        numToFillPerPage = 0;
                        pageFormData = new List<FieldData>();
                    }
                    numToFillPerPage++;
                }

                // This keeps a partly filled last page. When the count divides evenly the list is
                // empty and no blank page is added.
                if (pageFormData.Count > 0)
                {
                    pagesData.Add(pageFormData);
                }
            }

            return pagesData;
        }
    }
}
