/*
 * Fills an embedded PDF template with 1098 form data, then either returns the result as an
 * in-memory stream or hands it on to printing. Both public methods do the same steps: keep the
 * IForm1098 items, turn each into a field list, group the lists into pages with FillFormsData, and
 * apply each page to a Generate built on the template. A Copy A form kind selects the
 * one-recipient-per-page grouping, and any other kind packs successive forms onto pages. With one
 * slot per page, both groupings give each form its own page, with its "#" names ending in 1.
 */
using System;
using System.IO;
using System.Collections.Generic;
using System.Data;
using System.Linq;
using System.Reflection;
using FireFormCode;
using FireFormInterfaces.Forms2020;

namespace LanviLor.Forms2020 {
    /// <summary>
    /// The attributes tag the class with form type 1098, year 2020 and a template file name.
    /// </summary>
    [FireFormInterfaces.FormType("1098")]
    [FireFormInterfaces.FormYear(2020)]
    [FireFormInterfaces.Print("5151_L18B-1098-2020-Backer-FrVwng.pdf")]
    public class Print_5151_L18B_1098_2020_Backer_FrVwng : IPrint
    {
        /// <summary>
        /// Manifest resource name of the PDF template. GetManifestResourceStream returns null when
        /// no resource of this name is embedded.
        /// </summary>
        public const string RESOURCE_NAME = "c3b2bd65-eaf7-4817-a269-1d8217cdcebd";
        /// <summary>
        /// Slots per page. At 1, a page closes after every form, so three forms give three pages.
        /// </summary>
        public const Int32 FORMS_PER_PAGE = 1;

        /// <summary>
        /// Keeps, in input order, each item whose runtime type implements IForm1098. A null entry
        /// throws from GetType.
        /// </summary>
        public List<IForm1098> ExtractOperableItems(List<Object> objects)
        {
            Type instanceType = typeof(IForm1098);
            List<IForm1098> returnValue = objects.Where(q => instanceType.IsAssignableFrom(q.GetType())).Select(q => (IForm1098)q).ToList();

            return (returnValue);
        }

        /// <summary>
        /// Throws when nothing printable is found. Otherwise it builds the pages the same way Print
        /// does, but returns the saved PDF as a stream.
        /// </summary>
        public Stream PrintToPDF(List<Object> forms, PrintParameters parameters)
        {
            List<IForm1098> despecifiedList = ExtractOperableItems(forms);

            if (despecifiedList.Count == 0)
            {
                throw new Exception("No printable forms found");
            }

            List<List<FieldData>> data = new List<List<FieldData>>();
            foreach (var q in despecifiedList)
            {
                // An IForm1098 that is not a Form1098Data becomes null here, and ToFieldData then
                // throws NullReferenceException.
                Form1098Data form = (q as Form1098Data);
                data.Add(form.ToFieldData());
            }

            int numberOfFormsPerPage = FORMS_PER_PAGE;
            bool sameRecipientPerPage = (parameters.FormKind == PrintParameters.FormKindEnum.CopyA);

            var dataToPrint = FillFormsData(data, numberOfFormsPerPage, sameRecipientPerPage);

            Assembly asm = Assembly.GetExecutingAssembly();
            Stream pdfStream = asm.GetManifestResourceStream(RESOURCE_NAME);

            Generate generator = new Generate(pdfStream, parameters.IsDraft, parameters.PrintType == PrintParameters.PrintTypeEnum.AllInOne);

            foreach (var page in dataToPrint)
            {
                generator.ApplyDataToPage(page);
            }

            // GetTempFileName creates the file. Its bytes are copied into memory so the file can
            // be deleted before the stream is returned.
            var tempFilename = Path.GetTempFileName();
            generator.Save(tempFilename);

            var returnValue = new MemoryStream(File.ReadAllBytes(tempFilename));
            returnValue.Position = 0;
            File.Delete(tempFilename);

            return returnValue;
        }

        /// <summary>
        /// Builds the same pages as PrintToPDF, then passes the saved file paths and the
        /// pre-printed offsets to Render.
        /// </summary>
        public void Print(List<Object> forms, PrintParameters parameters)
        {
            List<IForm1098> despecifiedList = ExtractOperableItems(forms);

            if (despecifiedList.Count == 0)
            {
                throw new Exception("No printable forms found");
            }

            List<List<FieldData>> data = new List<List<FieldData>>();
            foreach (var q in despecifiedList)
            {
                Form1098Data form = (q as Form1098Data);
                data.Add(form.ToFieldData());
            }

            int numberOfFormsPerPage = FORMS_PER_PAGE;
            bool sameRecipientPerPage = (parameters.FormKind == PrintParameters.FormKindEnum.CopyA);

            var dataToPrint = FillFormsData(data, numberOfFormsPerPage, sameRecipientPerPage);

            Assembly asm = Assembly.GetExecutingAssembly();
            Stream pdfStream = asm.GetManifestResourceStream(RESOURCE_NAME);

            Generate generator = new Generate(pdfStream, parameters.IsDraft, parameters.PrintType == PrintParameters.PrintTypeEnum.AllInOne);

            foreach (var page in dataToPrint)
            {
                generator.ApplyDataToPage(page);
            }

            List<string> filePaths = generator.SaveToFiles();

            Render _renderer = new Render(filePaths, parameters.PrePrintedOffset, parameters.PrePrintedSizeOffset);

            _renderer.PrintPdf();
        }
        
        /// <summary>
        /// Returns one field list per page. For Copy A, each form gets one page, with its fields
        /// copied once per slot. Otherwise forms fill the slots in order, and a final partial page
        /// is kept.
        /// </summary>
        private List<List<FieldData>> FillFormsData(List<List<FieldData>> data, Int32 numberOfFormsPerPage, bool sameRecipientPerPage)
        {
            List<List<FieldData>> result = new List<List<FieldData>>();

            if (sameRecipientPerPage)
            {
                foreach (List<FieldData> form in data)
                {
                    List<FieldData> formData = new List<FieldData>();
                    for (int i = 1; i <= numberOfFormsPerPage; i++)
                    {
                        foreach (FieldData field in form)
                        {
                            FieldData newFd = field.Clone();
                            // A "#" in a name marks a per-slot field, so the slot number is
                            // appended: "Amt#" in slot 1 becomes "Amt#1".
                            if (newFd.Name.Contains("#"))
                            {
                                newFd.Name = newFd.Name + i;
                            }
                            formData.Add(newFd);
                        }
                    }
                    result.Add(formData);
                }
            }
            else
            {
                // i is the 1-based slot of the current form. Setting it to 0 and then incrementing
                // restarts it at 1 on the next page.
                Int32 i = 1;
                List<FieldData> formData = new List<FieldData>();
                foreach (List<FieldData> form in data)
                {
                    foreach (FieldData field in form)
                    {
                        FieldData newFd = field.Clone();
                        if (newFd.Name.Contains("#"))
                        {
                            newFd.Name = newFd.Name + i;
                        }
                        formData.Add(newFd);
                    }
                    if (i >= numberOfFormsPerPage)
                    {
                        result.Add(formData);
                        i = 0;
                        formData = new List<FieldData>();
                    }
                    i++;
                }
                // Keeps a last page that was started but not filled. A page whose forms all had
                // empty field lists is dropped.
                if (formData.Count > 0)
                {
                    result.Add(formData);
                }
            }

            return result;
        }

    }

}
