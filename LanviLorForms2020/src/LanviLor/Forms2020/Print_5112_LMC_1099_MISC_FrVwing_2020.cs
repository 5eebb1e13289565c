/*
 * Prints 1099-MISC records onto the embedded template for viewing, either returning a PDF stream
 * or printing through Render. Records are filtered to I_1099_MISC, converted to FieldData lists
 * and split into pages by FillFormsData. Generate applies the pages in order. With one slot per
 * page, both form kinds produce one page per record.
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
    /// These attributes associate the class with the 2020 1099-MISC form and the named viewing PDF.
    /// </summary>
    [FormType("1099-MISC")]
    [FormYear(2020)]
    [Print("5112_LMC-1099-MISC-FrVwing_2020.pdf")]
    public class Print_5112_LMC_1099_MISC_FrVwing_2020 : IPrint
    {

        /// <summary>
        /// Used as the manifest resource name when the template is loaded from this assembly.
        /// </summary>
        public const string RESOURCE_NAME = "d4792a89-fc04-440f-8012-9b3076c7a641";

        /// <summary>
        /// One slot per page. Each form is placed on its own page, and # fields always get slot 1.
        /// </summary>
        public const int FORMS_PER_PAGE = 1;

        public List<FireFormInterfaces.Forms2020.I_1099_MISC> ExtractOperableItems(List<object> objects)
        {
            var type = typeof(FireFormInterfaces.Forms2020.I_1099_MISC);
           // Matches on the runtime type's assignability to I_1099_MISC. Non-matching objects are
           // skipped, and order is preserved.
           var dtList = objects.Where(q => type.IsAssignableFrom(q.GetType()))
                .Select(q => (FireFormInterfaces.Forms2020.I_1099_MISC) q).ToList();
            return dtList;
        }

        public System.IO.Stream PrintToPDF( List<object> forms, PrintParameters parameters )
        {
            var data = ExtractOperableItems(forms);
            // Nothing is generated when the input holds no 1099-MISC objects.
            if( data.Count == 0 ) throw new Exception("No printable forms found");
            var list = new List<List<FieldData>>();

            foreach (var f in data)
            {
                var form = f as _1099_MISC;
                //Convert the data structure into FieldData 
                list.Add(form.ToFieldData());
            }

            // With one slot per page, the Original flag does not change the result: both branches
            // give one page per form.
            var formDatas = FillFormsData(list, FORMS_PER_PAGE, parameters.FormKind == PrintParameters.FormKindEnum.Original);

            //Read the form document from an embedded resource
            Assembly a = Assembly.GetExecutingAssembly();
            System.IO.Stream myStream = a.GetManifestResourceStream(RESOURCE_NAME);

            var g = new Generate(myStream, parameters.IsDraft, parameters.PrintType == PrintParameters.PrintTypeEnum.Blank);

            foreach (var formData in formDatas)
            {
                g.ApplyDataToPage(formData);
            }

            // The temporary file is only a carrier. Its bytes are copied into memory before it is
            // deleted.
            var tempFile = System.IO.Path.GetTempFileName();
            g.Save(tempFile);
            var stream = new System.IO.MemoryStream( System.IO.File.ReadAllBytes( tempFile ) );
            stream.Position = 0;
            System.IO.File.Delete( tempFile );
            return stream;
        }

        /// <summary>
        /// Runs the same preparation as PrintToPDF, then saves to files and prints them using the
        /// pre-printed offsets.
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
        /// Produces one cloned FieldData list per page. Names containing # are suffixed with a slot
        /// number.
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
                    // With numberOfFormsPerPage 1, a single pass runs, so a field x# becomes x#1.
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
                // Here 1 >= 1 holds for every form, so each form closes its own page immediately
                // with slot 1.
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
                        // Reset to 0 because the cnt++ below restores it to 1 for the next form.
                        cnt = 0;
                        newData = new List<FieldData>();
                    }
                    cnt++;
                }

                // With one slot per page, this list is already empty, so nothing more is added.
                if (newData.Count > 0)
                {
                    formDatas.Add(newData);
                }
                
            }

            return formDatas;
        }

    }
}
