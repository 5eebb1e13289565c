/*
 * Prints 2020 1099-R forms onto a PDF template embedded in the assembly, one form slot per page.
 * Both public entry points filter the incoming objects with ExtractOperableItems, turn each form
 * into a FieldData list, and group those lists into pages with FillFormsData. Each page is then
 * applied to a Generate instance built from the embedded template. PrintToPDF returns the result
 * as an in-memory stream, while Print has Generate save files and passes them to Render for
 * printing.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Reflection;
using FireFormCode;
using FireFormData.Forms2020;
using FireFormInterfaces;
using FireFormInterfaces.Forms2020;

namespace LanviLor.Forms2020
{
    [FormType("1099-R")]
    [FormYear(2020)]

    [Print("1099-R-2020-Copy1-FrVwing.pdf")]
    public class Print_1099_R_2020_Copy1_FrVwing : IPrint
    {
        /// <summary>
        /// Manifest resource name of the embedded PDF template. Both PrintToPDF and Print open it
        /// with GetManifestResourceStream, so it must match a resource name in the assembly.
        /// </summary>
        public const string RESOURCE_NAME = "f4d09269-6d90-441b-b027-3be9c9ee4430";

        /// <summary>
        /// Number of form slots on one template page. FillFormsData uses it to decide how many
        /// forms share a page and which suffix each field name gets.
        /// </summary>
        public const int FORMS_PER_PAGE = 1;
        
        /// <summary>
        /// Keeps only objects whose runtime type implements I_1099_R, in their original order.
        /// Other objects are dropped silently, so a list with no matching objects comes back empty
        /// instead of failing.
        /// </summary>
        public List<I_1099_R> ExtractOperableItems(List<object> objects)
        {
            var wantedType = typeof(I_1099_R);
            var output = objects.Where(q => wantedType.IsAssignableFrom(q.GetType())).Select(q => (I_1099_R)q).ToList();

            return output;
        }

        public Stream PrintToPDF(List<object> forms, PrintParameters parameters)
        {
            var formsToPrint = ExtractOperableItems(forms);

            // An empty selection stops here, before the template resource is opened.
            if (formsToPrint.Count == 0)
                throw new Exception("No printable forms found");

            var listData = new List<List<FieldData>>();

            foreach (var item in formsToPrint)
            {
                // The as cast yields null for an I_1099_R that is not a _1099_R, and the
                // ToFieldData call on the next line would then throw.
                var CurrForm = item as _1099_R;
                listData.Add(CurrForm.ToFieldData());
            }

            // With the IRSCopyForRecipient kind, each form fills every slot on its own page;
            // otherwise forms are packed FORMS_PER_PAGE to a page.
            var fullNumberOfDataFormsList = FillFormsData(listData, FORMS_PER_PAGE, parameters.FormKind == PrintParameters.FormKindEnum.IRSCopyForRecipient);

            Assembly asm = Assembly.GetExecutingAssembly();
            var s1099 = asm.GetManifestResourceStream(RESOURCE_NAME);
            
            // The third argument is true only for the DataForIRS_Copy print type.
            var generatePageHelper1099 = new Generate(s1099, parameters.IsDraft, parameters.PrintType == PrintParameters.PrintTypeEnum.DataForIRS_Copy);
            
            // Each entry of the grouped list becomes one page.
            foreach (var formData in fullNumberOfDataFormsList)
            {
                generatePageHelper1099.ApplyDataToPage(formData);
            }
            
            // Save writes to a path, so the PDF goes through a temporary file whose bytes are
            // copied into memory. The position is reset to 0 so the caller reads from the start,
            // and the temporary file is deleted before returning.
            var tempPdf = Path.GetTempFileName();
            generatePageHelper1099.Save(tempPdf);
            var ms = new MemoryStream(File.ReadAllBytes(tempPdf));
            ms.Position = 0;
            File.Delete(tempPdf);

            return ms;
        }

        /// <summary>
        /// Uses the same preparation as PrintToPDF, but the pages are saved as files and sent to
        /// Render with the pre-printed offsets from the parameters instead of being returned.
        /// </summary>
        public void Print(List<object> forms, PrintParameters parameters)
        {
            var formsToPrint = ExtractOperableItems(forms);

            if (formsToPrint.Count == 0)
                throw new Exception("No printable forms found");

            var listData = new List<List<FieldData>>();

            foreach (var item in formsToPrint)
            {
                var CurrForm = item as _1099_R;
                listData.Add(CurrForm.ToFieldData());
            }

            var fullNumberOfDataFormsList = FillFormsData(listData, FORMS_PER_PAGE, parameters.FormKind == PrintParameters.FormKindEnum.IRSCopyForRecipient);

            Assembly asm = Assembly.GetExecutingAssembly();
            var s1099 = asm.GetManifestResourceStream(RESOURCE_NAME);
            
            var generatePageHelper1099 = new Generate(s1099, parameters.IsDraft, parameters.PrintType == PrintParameters.PrintTypeEnum.DataForIRS_Copy);
            
            foreach (var formData in fullNumberOfDataFormsList)
            {
                generatePageHelper1099.ApplyDataToPage(formData);
            }

            var copyForRecipientPfs = generatePageHelper1099.SaveToFiles();
                        
            var render = new Render(copyForRecipientPfs, parameters.PrePrintedOffset, parameters.PrePrintedSizeOffset);
            render.PrintPdf();
        }

        /// <summary>
        /// Builds one FieldData list per page from the per-form lists, cloning every field so the
        /// caller's fields keep their names. Only names containing '#' get a slot number appended.
        /// With numberOfFormsPerPage 1, both branches give every form suffix 1 and a page of its
        /// own.
        /// </summary>
        private List<List<FieldData>> FillFormsData(List<List<FieldData>> data, int numberOfFormsPerPage, bool sameRecipientPerPage)
        {
            var output = new List<List<FieldData>>();
            
            if (sameRecipientPerPage)
            {
                foreach (var dataForm in data)
                {
                    var newDataForm = new List<FieldData>();
                    // In same-recipient mode the form's fields are repeated once per slot, with
                    // suffixes 1 through numberOfFormsPerPage, so a single form fills a whole
                    // page.
                    for (int i = 1; i <= numberOfFormsPerPage; i++)
                    {
                        foreach (var dataField in dataForm)
                        {
                            var newDataField = dataField.Clone();
                            if (newDataField.Name.Contains("#"))
                                newDataField.Name = newDataField.Name + i;
                            
                            newDataForm.Add(newDataField);
                        }
                    }
                                                
                    output.Add(newDataForm);
                    
                }
            }
            else
            {
                
                // index is the slot of the current form on the page being built, and it starts at
                // 1.
                int index = 1;
                var list = new List<FieldData>();
                
                foreach (var dataForm in data)
                {
                    foreach (var dataField in dataForm)
                    {
                        var newDataField = dataField.Clone();
                        if (newDataField.Name.Contains("#"))
                            newDataField.Name = newDataField.Name + index;
                            
                        list.Add(newDataField);
                    }
                    
                    // A page is full once the slot reaches numberOfFormsPerPage. Setting index to
                    // 0 lets the increment below bring it back to 1 for the next page.
                    if (index >= numberOfFormsPerPage)
                    {
                        output.Add(list);
                        index = 0;
                        list = new List<FieldData>();
                    }
                        
                    index++; 
                }

                // Adds a partly filled last page. With one form per page the list is always empty
                // here.
                if (list.Count > 0)
                    output.Add(list);
            }

            return output;
        }
    }
}
