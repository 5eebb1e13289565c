/*
 * Prints 1099-MISC data onto the embedded backer template, either as a returned PDF stream or
 * through Render to a printer. Input objects are filtered to I_1099_MISC and converted to
 * FieldData lists. FillFormsData groups those lists into pages, and Generate applies the pages in
 * order. FORMS_PER_PAGE is 0 here, which shapes what FillFormsData produces in each mode.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Reflection;
using FireFormData.Forms2020;
using FireFormInterfaces;

namespace LanviLor.Forms2020
{
    /// <summary>
    /// These attributes mark the class as the 2020 1099-MISC printer for the named backer PDF.
    /// </summary>
    [FormType("1099-MISC")]
    [FormYear(2020)]
    [Print("5111_LMB-1099MISC-2020-Backer.pdf")]
    public class Print_5111_LMB_1099MISC_2020_Backer : IPrint
    {

        /// <summary>
        /// This manifest resource name locates the template inside the executing assembly.
        /// </summary>
        public const string RESOURCE_NAME = "283a272c-e85a-4c17-87bc-cd16b25faf02";

        /// <summary>
        /// Zero slots per page. In Original mode the copy loop runs no times. Otherwise every form
        /// closes a page immediately.
        /// </summary>
        public const int FORMS_PER_PAGE = 0;

        public List<FireFormInterfaces.Forms2020.I_1099_MISC> ExtractOperableItems(List<object> objects)
        {
            var type = typeof(FireFormInterfaces.Forms2020.I_1099_MISC);
           // Filters by assignability to I_1099_MISC, so subclasses and other implementers are
           // kept in their original order.
           var dtList = objects.Where(q => type.IsAssignableFrom(q.GetType()))
                .Select(q => (FireFormInterfaces.Forms2020.I_1099_MISC) q).ToList();
            return dtList;
        }

        public System.IO.Stream PrintToPDF( List<object> forms, PrintParameters parameters )
        {
            var data = ExtractOperableItems(forms);
            // An input with no 1099-MISC objects stops both entry points before any template is
            // opened.
            if( data.Count == 0 ) throw new Exception("No printable forms found");
            var list = new List<List<FieldData>>();

            foreach (var f in data)
            {
                var form = f as _1099_MISC;
                //Convert the data structure into FieldData 
                list.Add(form.ToFieldData());
            }

            var formDatas = FillFormsData(list, FORMS_PER_PAGE, parameters.FormKind == PrintParameters.FormKindEnum.Original);

            //Read the form document from an embedded resource
            Assembly a = Assembly.GetExecutingAssembly();
            System.IO.Stream myStream = a.GetManifestResourceStream(RESOURCE_NAME);

            // The third argument is true only for the Blank print type. IsDraft is passed through
            // unchanged.
            var g = new Generate(myStream, parameters.IsDraft, parameters.PrintType == PrintParameters.PrintTypeEnum.Blank);

            foreach (var formData in formDatas)
            {
                g.ApplyDataToPage(formData);
            }

            // A temporary file carries the document into a MemoryStream, and the file is deleted
            // once its bytes are held in memory.
            var tempFile = System.IO.Path.GetTempFileName();
            g.Save(tempFile);
            var stream = new System.IO.MemoryStream( System.IO.File.ReadAllBytes( tempFile ) );
            stream.Position = 0;
            System.IO.File.Delete( tempFile );
            return stream;
        }

        /// <summary>
        /// Uses the same page preparation as PrintToPDF, then saves to files and prints them with
        /// the parameter offsets.
        /// </summary>
        public void Print(List<object> forms, PrintParameters parameters)
        {
            var data = ExtractOperableItems(forms);
            if (data.Count == 0) throw new Exception("No printable forms found");
            var list = new List<List<FieldData>>();

            foreach (var f in data)
            {
                var form = f as _1099_MISC;
                //Convert the data structure into FieldData 
                list.Add(form.ToFieldData());
            }

            var formDatas = FillFormsData(list, FORMS_PER_PAGE, parameters.FormKind == PrintParameters.FormKindEnum.Original);

            //Read the form document from an embedded resource
            Assembly a = Assembly.GetExecutingAssembly();
            System.IO.Stream myStream = a.GetManifestResourceStream(RESOURCE_NAME);

            var g = new Generate(myStream, parameters.IsDraft, parameters.PrintType == PrintParameters.PrintTypeEnum.Blank);

            foreach (var formData in formDatas)
            {
                g.ApplyDataToPage(formData);
            }

            var paths = g.SaveToFiles();

            var render = new Render(paths, parameters.PrePrintedOffset, parameters.PrePrintedSizeOffset);
            render.PrintPdf();
        }

        /// <summary>
        /// Builds one cloned FieldData list per page. Names containing # get the slot number
        /// appended.
        /// </summary>
        private List<List<FieldData>> FillFormsData(List<List<FieldData>> data, int numberOfFormsPerPage, bool sameRecipientPerPage)
        {
            var formDatas = new List<List<FieldData>>();
            if (sameRecipientPerPage)
            {
                //Copy data from one page to another 
                foreach (var formData in data)
                {
                    var newData = new List<FieldData>();
                    // With numberOfFormsPerPage 0, this loop never runs. Each form therefore
                    // contributes an empty FieldData list, and formDatas gets one empty page per
                    // form.
                    for (var np = 1; np <= numberOfFormsPerPage; np++)
                    {
                        foreach (var val in formData)
                        {
                            var newVal = val.Clone();
                            //Check if fieled name id dynamic with # 
                            if (newVal.Name.Contains("#")) newVal.Name += np;
                            newData.Add(newVal);
                        }
                    }
                    formDatas.Add(newData);
                }
            } else
            {
                // Tracing with 0 per page: cnt starts at 1, and 1 >= 0 is true, so each form's
                // fields form a page of their own. cnt is reset to 0 and then incremented back to
                // 1, so every # field ends in 1.
                var cnt = 1;
                var newData = new List<FieldData>();
                foreach (var formData in data)
                {
                    foreach (var val in formData)
                    {
                        var newVal = val.Clone();
                        //Check if fieled name id dynamic with # 
                        if (newVal.Name.Contains("#")) newVal.Name += cnt;
                            newData.Add(newVal);
                    }

                    if (cnt >= numberOfFormsPerPage)
                    {
                        formDatas.Add(newData);
                        // Set to 0 so that cnt++ makes the next form start at slot 1.
                        cnt = 0;
                        newData = new List<FieldData>();
                    }
                    cnt++;
                }

                // Here the list is always empty, because each form already closed its page.
                if (newData.Count > 0)
                {
                    formDatas.Add(newData);
                }
                
            }

            return formDatas;
        }

    }
}
