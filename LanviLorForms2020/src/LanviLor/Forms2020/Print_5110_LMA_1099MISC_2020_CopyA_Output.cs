/*
 * Fills the embedded two-slot 1099-MISC template from a mixed object list and returns a PDF stream
 * or prints it. Both public methods keep the 1099-MISC items, turn each into a field list, and
 * pair those lists into pages with FillFormsData. They then apply every page to a Generate built
 * from the template. PrintToPDF reads the saved PDF back into memory, while Print passes the saved
 * files to Render.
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
    /// The Print attribute names a PDF file, but the template actually loaded is the resource named
    /// by RESOURCE_NAME.
    /// </summary>
    [FormType("1099-MISC"), FormYear(2020), Print("5110_LMA-1099MISC-2020_CopyA_Output.pdf")]
    public class Print_5110_LMA_1099MISC_2020_CopyA_Output : IPrint
    {
        public const string RESOURCE_NAME = "e7ac62d1-48a1-4d18-95c0-5f9dc9721d85";
        /// <summary>
        /// Two slots per page: FillFormsData stores a page after every second form in packed mode,
        /// and it appends 1 or 2 to field names containing #.
        /// </summary>
        public const int FORMS_PER_PAGE = 2;

        

        /// <summary>
        /// Filters by runtime type, in input order; objects that do not implement I_1099_MISC are
        /// dropped, and a null element throws.
        /// </summary>
        public List<I_1099_MISC> ExtractOperableItems(List<object> objects)
        {
            Type t = typeof(I_1099_MISC);
            var rtnList = objects.Where(q=>t.IsAssignableFrom(q.GetType())).Select(q => (I_1099_MISC)q).ToList();
            return rtnList;
        }
        
        
        public Stream PrintToPDF(List<object> forms, PrintParameters parameters)
        {
            var typedForms = ExtractOperableItems(forms);
            if (typedForms.Count == 0)
            {
                // Raised when the input holds no 1099-MISC item at all.
                throw new Exception("No printable forms found");
            }

            var data = new List<List<FieldData>>();
            foreach (var form in typedForms)
            {
                // The as cast needs the concrete FireFormData class; any other implementer of the
                // interface becomes null, and ToFieldData then throws.
                FireFormData.Forms2020._1099_MISC parsedForm = form as FireFormData.Forms2020._1099_MISC;
                data.Add(parsedForm.ToFieldData());
            }

            // Recipient kind gives each form a page with the form in both slots; other kinds place
            // two different forms per page.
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
            // Save writes to a path, so the bytes are read back into a MemoryStream and the temp
            // file is removed before the stream is returned.
            pdf.Save(tempFileName);
            MemoryStream completeStream = new MemoryStream(File.ReadAllBytes(tempFileName));
            completeStream.Position = 0;
            File.Delete(tempFileName);

            return completeStream; //return the stream now that the data is in it
        }

        /// <summary>
        /// Uses the same page preparation as PrintToPDF, but prints the result instead of returning
        /// a stream.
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

            // The pre-printed offset values in the parameters are passed to Render with the saved
            // page files.
            Render renderer = new Render(tempFiles, parameters.PrePrintedOffset, parameters.PrePrintedSizeOffset);
            renderer.PrintPdf();
        }

        /// <summary>
        /// Example in packed mode with three forms: the first two forms fill slots 1 and 2 of page
        /// one, and the third fills slot 1 of page two, which is added after the loop as an
        /// unfinished page. In recipient mode the same input gives three pages, each holding its
        /// form's fields twice.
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
                            // Renaming is done on the Clone result rather than on item.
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
                // Slot counter for the page being filled, starting at 1.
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

                    // After slot 2 is filled the page is stored; the reset to 0 and the increment
                    // below send the next form to slot 1.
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
