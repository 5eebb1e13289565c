/*
 * Produces printed or PDF output of 1098 form data from an embedded one-slot PDF template. Each
 * public method filters the input to IForm1098, converts every form to a FieldData list and lets
 * FillFormsData split those lists into pages. A fresh Generate built from the embedded resource
 * then applies the pages in order. PrintToPDF returns the saved document from memory, while Print
 * saves page files and hands them to Render.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using FireFormData.Forms2020;
using FireFormInterfaces;
using FireFormInterfaces.Forms2020;
using System.Reflection;
using System.IO;




namespace LanviLor.Forms2020
{
    [PrintAttribute("5152_L18C-1098-2020-Backer-FrVwng.pdf")]
    [FormTypeAttribute("1098")]
    [FormYearAttribute(2020)]
    public class Print_5152_L18C_1098_2020_Backer_FrVwng : IPrint
    {
        /// <summary>
        /// Embedded template resource name; the lookup in the print methods needs this exact
        /// string.
        /// </summary>
        public const string RESOURCE_NAME = "d801008a-f8d8-492a-97d4-ae1277c9b829";
        /// <summary>
        /// At one slot per page, each form ends up alone on a page whichever FormKind is chosen,
        /// with its "#" fields suffixed 1.
        /// </summary>
        public const int FORMS_PER_PAGE = 1;

        public List<IForm1098> ExtractOperableItems(List<Object> objects)
        {
            Type correctType = typeof(IForm1098);

            // Only objects whose runtime type implements IForm1098 survive, in original order;
            // null entries throw at q.GetType().
            List<IForm1098> list = objects.Where(q => (correctType.IsAssignableFrom(q.GetType()))).Select(q => (IForm1098)q).ToList();


            return list;
        }


        public Stream PrintToPDF(List<Object> forms, PrintParameters parameters)
        {
            List<IForm1098> operableForms = this.ExtractOperableItems(forms);
            // Empty extraction ends the call with an exception before the template is read.
            if (operableForms.Count == 0)
            {
                throw new Exception("No printable forms found");
            }
            List<List<FieldData>> dataCollection = new List<List<FieldData>>();

            // The explicit foreach cast requires Form1098Data, so other IForm1098 types throw
            // InvalidCastException.
            foreach (Form1098Data f in operableForms)
            {
                dataCollection.Add(f.ToFieldData());
            }
            List<List<FieldData>> fdlc = this.FillFormsData(dataCollection, FORMS_PER_PAGE, parameters.FormKind == PrintParameters.FormKindEnum.Singelwide);

            Assembly a = Assembly.GetExecutingAssembly();
            // Null comes back from GetManifestResourceStream when the resource name is not found.
            Stream s = a.GetManifestResourceStream(RESOURCE_NAME);

            // Draft mode and vector output are set once here and apply to all pages of this call.
            Generate g = new Generate(s, parameters.IsDraft, parameters.PrintType == PrintParameters.PrintTypeEnum.Vector);
            foreach (List<FieldData> data in fdlc)
            {

                g.ApplyDataToPage(data);
            }

            string fileName = Path.GetTempFileName();

            g.Save(fileName);

            // The temp file is only a target for Save; its contents are copied into memory and it
            // is deleted before returning.
            MemoryStream ms = new MemoryStream(File.ReadAllBytes(fileName));
            ms.Position = 0;
            File.Delete(fileName);

            return ms;
        }

        public void Print(List<Object> forms, PrintParameters parameters)
        {
            List<IForm1098> operableForms = this.ExtractOperableItems(forms);
            if (operableForms.Count == 0)
            {
                throw new Exception("No printable forms found");
            }
            List<List<FieldData>> dataCollection = new List<List<FieldData>>();

            foreach (Form1098Data f in operableForms)
            {
                dataCollection.Add(f.ToFieldData());
            }

            List<List<FieldData>> fdlc = this.FillFormsData
                (dataCollection, FORMS_PER_PAGE,
                parameters.FormKind == PrintParameters.FormKindEnum.Singelwide);

            Assembly a = Assembly.GetExecutingAssembly();
            Stream s = a.GetManifestResourceStream(RESOURCE_NAME);

            Generate g = new Generate(s, parameters.IsDraft, parameters.PrintType == PrintParameters.PrintTypeEnum.Vector);
            foreach (List<FieldData> data in fdlc)
            {

                g.ApplyDataToPage(data);
            }

            // Rather than returning a stream, Print saves page files and lets Render print them
            // with the pre-printed offsets.
            List<String> fileNames = g.SaveToFiles();
            Render r = new Render(fileNames, parameters.PrePrintedOffset, parameters.PrePrintedSizeOffset);
            r.PrintPdf();
        }

        /// <summary>
        /// Returns one list per page of cloned fields; a clone whose name contains "#" has its slot
        /// number appended, and the caller's FieldData stays untouched.
        /// </summary>
        private List<List<FieldData>> FillFormsData(List<List<FieldData>> data, int numberOfFormsPerPage, bool sameRecipientPerPage)
        {
            List<List<FieldData>> fdlc = new List<List<FieldData>>();

            if (sameRecipientPerPage)
            {
                //for each taxpayer, we put the taxpayer on every copy of that form until we have enough.
                foreach (var fdl in data)
                {
                    var L = new List<FieldData>();

                    // Runs a single time here because FORMS_PER_PAGE is 1, giving each form one
                    // copy suffixed 1.
                    for (int i = 1; i <= numberOfFormsPerPage; i++)
                    {

                        foreach (var fd in fdl)
                        {
                            FieldData fdCopy = fd.Clone();
                            if (fdCopy.Name.Contains("#"))
                            {
                                fdCopy.Name += i;
                            }
                            L.Add(fdCopy);
                        }
                    }
                    fdlc.Add(L);
                }

            }
            else
            {
                //for each taxpayer, we only put that taxpayer on one copy of the form, and then start the next form (up to numberOfFormsPerPage)
                int i = 1;
                var L = new List<FieldData>();
                foreach (var fdl in data)
                {
                    foreach (var fd in fdl)
                    {
                        FieldData fdCopy = fd.Clone();
                        if (fdCopy.Name.Contains("#"))
                        {
                            fdCopy.Name += i;
                        }
                        L.Add(fdCopy);
                    }

                    // With a limit of 1, every form reaches it immediately and is stored as its
                    // own page.
                    if (i >= numberOfFormsPerPage)
                    {
                        fdlc.Add(L);
                        // Becomes 1 after the increment below, so numbering restarts at the first
                        // slot.
                        i = 0;
                        L = new List<FieldData>();
                    }

                    i++;
                }
                // Catches a page left open by the loop; at 1 per page none remains, so this adds
                // nothing.
                if (L.Count > 0)
                {
                    fdlc.Add(L);
                }
            }
            return fdlc;
        }
    }
}
