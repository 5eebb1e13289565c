/*
 * Fills a two-slot 1099-MISC PDF template, embedded in the assembly, and returns the result as a
 * stream or prints it. Both public methods keep the 1099-MISC items and build one field list per
 * form. FillFormsData arranges those lists into pages, and each page is applied to a Generate
 * opened on the template. PrintToPDF returns an in-memory copy of the saved PDF, while Print hands
 * the saved files to Render.
 */
using System;
using System.Collections.Generic;
using System.Drawing.Printing;
using System.Linq;
using System.Reflection;
using FireFormInterfaces;
using FireFormInterfaces.Forms2020;
using System.IO;

namespace LanviLor.Forms2020
{
    /// <summary>
    /// The attribute's file name differs from the loaded template, which is the resource named by
    /// RESOURCE_NAME.
    /// </summary>
    [FormType("1099-MISC"), FormYear(2020), Print("5112_LMC_1099MISC_2020_Ouput.pdf")]
    public class Print_5112_LMC_1099MISC_2020_Ouput : IPrint
    {
        public const string RESOURCE_NAME = "8e0d73b0-c905-4d2c-a2d5-614fc88b1aa5";
        /// <summary>
        /// Two form slots per page; the number appended to # fields is 1 or 2.
        /// </summary>
        public const int FORMS_PER_PAGE = 2;


        /// <summary>
        /// Keeps the objects whose runtime type implements I_1099_MISC, preserving order; a null
        /// element throws at GetType.
        /// </summary>
        public List<I_1099_MISC> ExtractOperableItems(List<object> objects)
        {
            Type t = typeof(I_1099_MISC);
            var rtnList = objects.Where(q => t.IsAssignableFrom(q.GetType())).Select(q => (I_1099_MISC)q).ToList();
            return rtnList;
        }


        public Stream PrintToPDF(List<object> forms, PrintParameters parameters)
        {
            var typedForms = ExtractOperableItems(forms);
            if (typedForms.Count == 0)
            {
                // Raised when nothing printable remains after filtering.
                throw new Exception("No printable forms found");
            }

            var data = new List<List<FieldData>>();
            foreach (var form in typedForms)
            {
                // Other implementers of the interface become null through the as cast, and
                // ToFieldData then throws, so only the concrete FireFormData class is accepted.
                FireFormData.Forms2020._1099_MISC parsedForm = form as FireFormData.Forms2020._1099_MISC;
                data.Add(parsedForm.ToFieldData());
            }

            // Recipient kind puts one form in both slots of its own page; other kinds fill both
            // slots with consecutive forms.
            var printPages = FillFormsData(data, FORMS_PER_PAGE, parameters.FormKind == PrintParameters.FormKindEnum.Recipient);


            var resourceAssembly = Assembly.GetExecutingAssembly();
            Stream pdfPageTemplateStream = resourceAssembly.GetManifestResourceStream(RESOURCE_NAME);
            Generate pdf = new Generate(pdfPageTemplateStream, parameters.IsDraft, parameters.PrintType == PrintParameters.PrintTypeEnum.Vertical);
            foreach (var page in printPages)
            {
                pdf.ApplyDataToPage(page);
            }

            //need to write to a temp file

            //have to jump through some hoops to get the right stream
            var tempFileName = Path.GetTempFileName();
            // The PDF goes to a temp file, its bytes are copied into memory, and the file is
            // deleted before the stream is returned.
            pdf.Save(tempFileName);
            MemoryStream completeStream = new MemoryStream(File.ReadAllBytes(tempFileName));
            completeStream.Position = 0;
            File.Delete(tempFileName);

            return completeStream; //return the stream now that the data is in it
        }

        /// <summary>
        /// Uses the same steps as PrintToPDF up to the filled pages, which it then prints.
        /// </summary>
        public void Print(List<object> forms, PrintParameters parameters)
        {
            var typedForms = ExtractOperableItems(forms);
            if (typedForms.Count == 0)
            {
                throw new Exception("No printable forms found");
            }

            var data = new List<List<FieldData>>();
            foreach (var form in typedForms)
            {
                FireFormData.Forms2020._1099_MISC parsedForm = form as FireFormData.Forms2020._1099_MISC;
                data.Add(parsedForm.ToFieldData());
            }

            var printPages = FillFormsData(data, FORMS_PER_PAGE, parameters.FormKind == PrintParameters.FormKindEnum.Recipient);


            var resourceAssembly = Assembly.GetExecutingAssembly();
            Stream pdfPageTemplateStream = resourceAssembly.GetManifestResourceStream(RESOURCE_NAME);
            Generate pdf = new Generate(pdfPageTemplateStream, parameters.IsDraft, parameters.PrintType == PrintParameters.PrintTypeEnum.Vertical);
            foreach (var page in printPages)
            {
                pdf.ApplyDataToPage(page);
            }

            var tempFiles = pdf.SaveToFiles();

            // Render gets the saved files plus the two pre-printed offset values.
            Render renderer = new Render(tempFiles, parameters.PrePrintedOffset, parameters.PrePrintedSizeOffset);
            renderer.PrintPdf();
        }

        /// <summary>
        /// Example with five forms in packed mode: pages one and two hold forms 1-2 and 3-4, and
        /// form 5 alone makes page three through the unfinished-page check. In recipient mode the
        /// same input gives five pages, each with its form's # fields ending in 1 and 2.
        /// </summary>
        private List<List<FieldData>> FillFormsData(List<List<FieldData>> data, int numberOfFormsPerPage, bool sameRecipientPerPage)
        {
            var retVal = new List<List<FieldData>>();
            if (sameRecipientPerPage)
            {
                foreach (var form in data)
                {
                    List<FieldData> formData = new List<FieldData>();
                    for (int i = 1; i <= numberOfFormsPerPage; i++)
                    {
                        foreach (var item in form)
                        {
                            // The renamed entry is the Clone result, not item.
                            FieldData newitem = item.Clone();
                            if (newitem.Name.Contains("#"))
                                newitem.Name = newitem.Name + i;
                            formData.Add(newitem);
                        }
                    }
                    retVal.Add(formData);
                }
            }
            else
            {
                // Slot being filled on the current page, counted from 1.
                int CurrentPage = 1;
                List<FieldData> formData = new List<FieldData>();
                foreach (var form in data)
                {
                    foreach (var item in form)
                    {
                        var newitem = item.Clone();
                        if (newitem.Name.Contains("#"))
                            newitem.Name = newitem.Name + CurrentPage;
                        formData.Add(newitem);
                    }

                    // A full page is stored, and the next form starts again at slot 1 after the
                    // reset and increment.
                    if (CurrentPage >= numberOfFormsPerPage)
                    {
                        retVal.Add(formData);
                        CurrentPage = 0;
                        formData = new List<FieldData>();
                    }
                    CurrentPage++;
                }

                //add any unfinished pages
                if (formData.Count > 0)
                    retVal.Add(formData);
            }
            return retVal;
        }
    }
}
