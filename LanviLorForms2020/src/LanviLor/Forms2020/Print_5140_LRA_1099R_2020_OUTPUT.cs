/*
 * Prints 2020 1099-R forms onto a PDF template embedded in the assembly, with two form slots per
 * page. Both public entry points filter the incoming objects with ExtractOperableItems, convert
 * each form to a FieldData list, and group the lists into pages with FillFormsData. Each page is
 * then applied to a Generate instance built from the embedded template. PrintToPDF hands back an
 * in-memory PDF stream, while Print saves files through Generate and sends them to Render.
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

    [Print("5140_LRA-1099R-2020-OUTPUT.pdf")]
    public class Print_5140_LRA_1099R_2020_OUTPUT : IPrint
    {
        /// <summary>
        /// Manifest resource name of the embedded template that both print paths load, so it must
        /// match a resource name in the assembly.
        /// </summary>
        public const string RESOURCE_NAME = "3d2d6817-e763-4738-8ea2-c8488960675a";

        /// <summary>
        /// Two slots per page. FillFormsData either pairs consecutive forms on one page or repeats
        /// one form in both slots.
        /// </summary>
        public const int FORMS_PER_PAGE = 2;

        /// <summary>
        /// Returns the objects whose runtime type implements I_1099_R, in input order. Other
        /// objects are skipped without error.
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

            // With nothing to print, an exception is thrown before the template is opened.
            if (formsToPrint.Count == 0)
                throw new Exception("No printable forms found");

            var listData = new List<List<FieldData>>();

            foreach (var item in formsToPrint)
            {
                // An I_1099_R that is not a _1099_R becomes null here, and the following
                // ToFieldData call would throw.
                var CurrForm = item as _1099_R;
                listData.Add(CurrForm.ToFieldData());
            }

            // The recipient-copy kind selects same-recipient pages; any other kind packs two
            // different forms per page.
            var fullNumberOfDataFormsList = FillFormsData(listData, FORMS_PER_PAGE, parameters.FormKind == PrintParameters.FormKindEnum.IRSCopyForRecipient);

            Assembly asm = Assembly.GetExecutingAssembly();
            var s1099 = asm.GetManifestResourceStream(RESOURCE_NAME);
            
            // The third argument is true only when PrintType is DataForIRS_Copy.
            var generatePageHelper1099 = new Generate(s1099, parameters.IsDraft, parameters.PrintType == PrintParameters.PrintTypeEnum.DataForIRS_Copy);
            
            // Each grouped list is applied as one page.
            foreach (var formData in fullNumberOfDataFormsList)
            {
                generatePageHelper1099.ApplyDataToPage(formData);
            }
            
            // The PDF is saved to a temporary file and its bytes are copied into a MemoryStream.
            // The stream is rewound to 0 for the caller, and the file is deleted before returning.
            var tempPdf = Path.GetTempFileName();
            generatePageHelper1099.Save(tempPdf);
            var ms = new MemoryStream(File.ReadAllBytes(tempPdf));
            ms.Position = 0;
            File.Delete(tempPdf);

            return ms;
        }

        /// <summary>
        /// Prepares the pages the same way as PrintToPDF, then sends the saved files to Render with
        /// the pre-printed offset and size offset instead of returning a stream.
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
        /// Groups per-form field lists into per-page lists, cloning every field and appending the
        /// slot number only to names containing '#'. For example, three forms in packing mode give
        /// page one with form 1 at suffix 1 and form 2 at suffix 2, and page two with form 3 at
        /// suffix 1.
        /// </summary>
        private List<List<FieldData>> FillFormsData(List<List<FieldData>> data, int numberOfFormsPerPage, bool sameRecipientPerPage)
        {
            var output = new List<List<FieldData>>();
            
            if (sameRecipientPerPage)
            {
                foreach (var dataForm in data)
                {
                    var newDataForm = new List<FieldData>();
                    // In same-recipient mode, each form's fields are added twice, with suffixes 1
                    // and 2, giving one page per form with the same data in both slots.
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
                
                // index tracks which slot the current form occupies, beginning at 1.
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
                    
                    // After the second form the page is complete. index is set to 0 so that the
                    // increment below restarts it at 1.
                    if (index >= numberOfFormsPerPage)
                    {
                        output.Add(list);
                        index = 0;
                        list = new List<FieldData>();
                    }
                        
                    index++; 
                }

                // Adds a half-filled last page, which happens when the number of forms is odd.
                if (list.Count > 0)
                    output.Add(list);
            }

            return output;
        }
    }
}
