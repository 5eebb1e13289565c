/*
 * Places 1098 form data into the two slots of an embedded PDF template, then either returns the
 * filled PDF as a stream or prints it. Both public methods extract IForm1098 items and turn each
 * into a FieldData list. FillFormsData arranges those lists into pages, and Generate applies one
 * page list at a time over the embedded template. Only the two constants are shared between the
 * methods.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Reflection;
using FireFormData.Forms2020;
using FireFormInterfaces;
using FireFormInterfaces.Forms2020;

namespace LanviLor.Forms2020
{
    [FireFormInterfaces.PrintAttribute("5151_L18B-1098-2020-OUPUT.pdf")]
    [FormTypeAttribute("1098")]
    [FormYearAttribute(2020)]
    public class Print_5151_L18B_1098_2020_OUPUT : IPrint
    {
        /// <summary>
        /// Manifest resource name under which the template PDF is embedded in this assembly.
        /// </summary>
        public const string RESOURCE_NAME = "629ab14d-9619-4a7d-80e5-d06155259773";
        /// <summary>
        /// Two slots per page: a single-wide page holds one form twice, otherwise two consecutive
        /// forms share a page.
        /// </summary>
        public const int FORMS_PER_PAGE = 2;


        public List<IForm1098> ExtractOperableItems(List<Object> objects)
        {
            Type correctType = typeof(IForm1098);

            // Runtime type check keeps IForm1098 implementers in input order; a null object throws
            // NullReferenceException at GetType.
            List<IForm1098> list = objects.Where(q => (correctType.IsAssignableFrom(q.GetType()))).Select(q => (IForm1098)q).ToList();


            return list;
        }


        public Stream PrintToPDF(List<Object> forms, PrintParameters parameters)
        {
            List<IForm1098> operableForms = this.ExtractOperableItems(forms);
            if (operableForms.Count == 0)
            {
                // Stops before any PDF work when no input object is a 1098.
                throw new Exception("No printable forms found");
            }
            List<List<FieldData>> dataCollection = new List<List<FieldData>>();

            // Throws InvalidCastException for an IForm1098 that is not a Form1098Data, because
            // foreach applies this explicit cast.
            foreach (Form1098Data f in operableForms)
            {
                dataCollection.Add(f.ToFieldData());
            }
            // FormKind Singelwide picks the repeat-one-form branch of FillFormsData; every other
            // kind packs forms in pairs.
            List<List<FieldData>> fdlc = this.FillFormsData(dataCollection, FORMS_PER_PAGE, parameters.FormKind == PrintParameters.FormKindEnum.Singelwide);

            Assembly a = Assembly.GetExecutingAssembly();
            // A missing resource name yields null from GetManifestResourceStream.
            Stream s = a.GetManifestResourceStream(RESOURCE_NAME);

            Generate g = new Generate(s, parameters.IsDraft, parameters.PrintType == PrintParameters.PrintTypeEnum.Vector);
            foreach (List<FieldData> data in fdlc)
            {

                g.ApplyDataToPage(data);
            }

            string fileName = Path.GetTempFileName();

            g.Save(fileName);

            // Reading all bytes before deleting the temp file leaves the caller a stream that does
            // not depend on the file.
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
            foreach(List<FieldData> data in fdlc)
            {
                
                g.ApplyDataToPage(data);
            }

            // Pages are written to files and printed by Render using the pre-printed position and
            // size offsets; the method returns nothing.
            List<String> fileNames = g.SaveToFiles();
            Render r = new Render(fileNames, parameters.PrePrintedOffset, parameters.PrePrintedSizeOffset);
            r.PrintPdf();
        }

        /// <summary>
        /// Groups per-form FieldData lists into per-page lists, cloning every field so the inputs
        /// stay unchanged; a "#" in a name marks a field that gets its slot number appended.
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

                    // Example at 2 per page: a field named "A#" is cloned as "A#1" and "A#2" on
                    // the same page, so one form fills both slots.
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
                // Example with forms X, Y, Z at 2 per page: X takes suffix 1 and Y suffix 2, and
                // the page closes; Z starts a new page with suffix 1.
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

                    if (i >= numberOfFormsPerPage)
                    {
                        fdlc.Add(L);
                        // Reset to 0 so the increment below restores slot 1 for the next page.
                        i = 0;
                        L = new List<FieldData>();
                    }

                    i++;
                }
                // Adds the last half-filled page, such as the page holding only Z in three-form
                // input; an even form count leaves L empty here.
                if (L.Count > 0)
                {
                    fdlc.Add(L);
                }
            }
            return fdlc;
        }
    }
}
